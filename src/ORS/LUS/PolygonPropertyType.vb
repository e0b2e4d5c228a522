Namespace ORS.LUS
''' <summary>
''' Wrapper that holds a single Polygon child element, with the same raw and lazy accessor pair used
''' by the other wrapper types.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/gml")> _
Public Class PolygonPropertyType


    Private __Polygon As PolygonType


    ''' <summary>
    ''' The serializer reads and writes this field directly, so an unset polygon is simply omitted.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Polygon", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
     Public Property _Polygon() As PolygonType
        Get
            Return Me.__Polygon
        End Get
        Set(ByVal value As PolygonType)
            Me.__Polygon = value
        End Set
    End Property

    ''' <summary>
    ''' The first read stores a new PolygonType, which from then on is serialized as a Polygon
    ''' element even if nothing was filled in.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Polygon() As PolygonType
        Get
            If (Me.__Polygon Is Nothing) Then
                Me.__Polygon = New PolygonType
            End If
            Return Me.__Polygon
        End Get
        Set(ByVal value As PolygonType)
            Me.__Polygon = value
        End Set
    End Property


    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType())
        End Get
    End Property

    ''' <summary>
    ''' CType yields Nothing when the serializer returns Nothing. Any other result that is not a
    ''' PolygonPropertyType throws InvalidCastException.
    ''' </summary>
    Public Shared Function FromXml(ByVal Xml As String) As PolygonPropertyType
        Return CType(Serializer.FromXml(Xml, GetType(PolygonPropertyType)), PolygonPropertyType)
    End Function
End Class
End Namespace
