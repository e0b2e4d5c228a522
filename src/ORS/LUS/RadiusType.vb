Imports System.Xml.Serialization

Namespace ORS.LUS
    '''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class RadiusType
    
    ''' <summary>
    ''' As an enum, unit is always written, holding the enum's default value if never set.
    ''' </summary>
    Private __unit As DistanceUnitType
    
    ''' <summary>
    ''' Written as the element's text, so 2.5 becomes the content "2.5". As a Decimal it is always
    ''' written, and 0 appears as "0".
    ''' </summary>
    Private __Value As Decimal
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property unit() As DistanceUnitType
        Get
            Return Me.__unit
        End Get
        Set
            Me.__unit = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTextAttribute()>  _
    Public Property Value() As Decimal
        Get
            Return Me.__Value
        End Get
        Set
            Me.__Value = value
        End Set
    End Property
    
    Public Overridable ReadOnly Property Xml() As String
        Get
            ' Passes the runtime type to the serializer.
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    
    Public Shared Function FromXml(ByVal Xml As String) As RadiusType
      ' CType throws if the parsed object is not a RadiusType.
      Return CType(Serializer.FromXml(Xml, GetType(RadiusType)), RadiusType)
    End Function
End Class
End Namespace
