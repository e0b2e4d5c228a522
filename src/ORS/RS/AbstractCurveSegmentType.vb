Option Explicit On
Option Strict On

Imports System.Xml

Imports ZenvoRo.ORS.RS
Imports ZenvoRo.ORS.XLS
Imports ZenvoRo.ORS.GML

Namespace ORS.RS
''' <summary>
''' Abstract base for curve segments such as arcs and circles, with no data of its own. Its
''' XmlInclude attributes let the XML serializer read and write those subclasses when only this base
''' type is known.
''' </summary>
<System.Serializable(), _
System.Xml.Serialization.XmlIncludeAttribute(GetType(CircleByCenterPointType)), _
System.Xml.Serialization.XmlIncludeAttribute(GetType(ArcByCenterPointType)), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/gml")> _
Public MustInherit Class AbstractCurveSegmentType

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
    End Sub

    Public Overridable ReadOnly Property Xml() As String
        Get
            ' Passes the runtime type, not this base type, so a subclass instance is written with
            ' all its own fields.
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property

    Public Shared Function FromXml(ByVal Xml As String) As AbstractCurveSegmentType
        ' The CType throws InvalidCastException if the result is not a curve segment.
        Return CType(Serializer.FromXml(Xml, GetType(AbstractCurveSegmentType)), AbstractCurveSegmentType)
    End Function

End Class

End Namespace
