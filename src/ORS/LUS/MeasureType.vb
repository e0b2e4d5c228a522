Namespace ORS.LUS
''' <summary>
''' Number-with-unit element: uom is an attribute and the number is the element's text. The
''' XmlInclude entries let the serializer accept LengthType and AngleType wherever a MeasureType is
''' declared.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/gml"), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(LengthType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AngleType))> _
Public Class MeasureType

Private __uom As String

Private __Value As String

<System.Xml.Serialization.XmlAttributeAttribute(DataType:="anyURI")> _
Public Property uom() As String
    Get
        Return Me.__uom
    End Get
    Set(ByVal value As String)
        Me.__uom = value
    End Set
End Property

''' <summary>
''' Held as a string and stored without parsing or range checks, so a radius of 500 is written as
''' the element text 500.
''' </summary>
<System.Xml.Serialization.XmlTextAttribute()> _
Public Property Value() As String
    Get
        Return Me.__Value
    End Get
    Set(ByVal value As String)
        Me.__Value = value
    End Set
End Property


Public Overridable ReadOnly Property Xml() As String
    Get
        Return Serializer.ToXml(Me, Me.GetType())
    End Get
End Property

Public Shared Function FromXml(ByVal Xml As String) As MeasureType
    Return CType(Serializer.FromXml(Xml, GetType(MeasureType)), MeasureType)
End Function
End Class
End Namespace
