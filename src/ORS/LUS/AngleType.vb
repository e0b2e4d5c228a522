Imports System.Xml.Serialization
Namespace ORS.LUS
''' <summary>
''' GML angle measure. All its data, the uom attribute and the text value, comes from MeasureType,
''' and this class only adds XML conversion bound to its own type.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/gml")> _
Public Class AngleType
    Inherits MeasureType


    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType())
        End Get
    End Property

    ''' <summary>
    ''' Shadows the shared MeasureType.FromXml, so the call returns an AngleType rather than the
    ''' base type.
    ''' </summary>
    Public Shared Shadows Function FromXml(ByVal Xml As String) As AngleType
        Return CType(Serializer.FromXml(Xml, GetType(AngleType)), AngleType)
    End Function
End Class
End Namespace


Namespace ORS.LUS
''' <summary>
''' Separate angle type in the xls namespace. The CLR name differs from the GML class, but TypeName
''' keeps the XML type name as AngleType, and the root element is Angle.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="AngleType", [Namespace]:="http://www.opengis.net/xls"), _
 System.Xml.Serialization.XmlRootAttribute("Angle", [Namespace]:="http://www.opengis.net/xls", IsNullable:=False)> _
Public Class AngleType1
    Inherits AbstractMeasureType


    Private __uom As String

    ''' <summary>
    ''' The serializer also runs this constructor, so an incoming Angle element with no uom
    ''' attribute keeps DecimalDegrees as its unit.
    ''' </summary>
    Public Sub New()
        MyBase.new()

        Me.uom = "DecimalDegrees"
    End Sub

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property uom() As String
        Get
            Return Me.__uom
        End Get
        Set(ByVal value As String)
            Me.__uom = value
        End Set
    End Property


    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType())
        End Get
    End Property

    Public Shared Shadows Function FromXml(ByVal Xml As String) As AngleType1
        Return CType(Serializer.FromXml(Xml, GetType(AngleType1)), AngleType1)
    End Function
End Class
End Namespace
