Namespace ORS.LUS
'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlRootAttribute("GeocodeMatchCode", [Namespace]:="http://www.opengis.net/xls", IsNullable:=false)>  _
Public Class GeocodingQOSType
    
    ''' <summary>
    ''' Paired with __accuracySpecified through the "Specified" naming rule of XmlSerializer. The
    ''' accuracy attribute is written only while that flag is True.
    ''' </summary>
    Private __accuracy As Single
    
    ''' <summary>
    ''' False on a new instance, so no accuracy attribute is written until accuracy is set.
    ''' </summary>
    Private __accuracySpecified As Boolean
    
    Private __matchType As String
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property accuracy() As Single
        Get
            Return Me.__accuracy
        End Get
        Set
            Me.__accuracy = value
            ' Any assignment, even 0, marks the attribute as present, so it will be written. When
            ' reading XML, the serializer's own assignment sets the flag the same way. Set
            ' accuracySpecified to False afterwards to leave the attribute out again.
            Me.accuracySpecified = true
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property accuracySpecified() As Boolean
        Get
            Return Me.__accuracySpecified
        End Get
        Set
            Me.__accuracySpecified = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property matchType() As String
        Get
            Return Me.__matchType
        End Get
        Set
            ' A Nothing matchType writes no attribute. Unlike accuracy, it needs no separate flag.
            Me.__matchType = value
        End Set
    End Property
    
    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    
    Public Shared Function FromXml(ByVal Xml As String) As GeocodingQOSType
        ' CType throws if the XML turns out to be some other type.
        Return CType(Serializer.FromXml(Xml, GetType(GeocodingQOSType)), GeocodingQOSType)
    End Function
End Class

End Namespace
