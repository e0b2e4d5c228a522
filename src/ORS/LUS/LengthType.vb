Namespace ORS.LUS
''' <summary>
''' GML length measure used for ArcByCenterPointType.radius. It adds nothing to MeasureType beyond
''' XML conversion, so the unit and number travel as the uom attribute and the text content.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/gml")> _
Public Class LengthType
    Inherits MeasureType


    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType())
        End Get
    End Property

    ''' <summary>
    ''' Returns a LengthType rather than the base MeasureType.
    ''' </summary>
    Public Shared Shadows Function FromXml(ByVal Xml As String) As LengthType
        Return CType(Serializer.FromXml(Xml, GetType(LengthType)), LengthType)
    End Function
End Class
End Namespace
