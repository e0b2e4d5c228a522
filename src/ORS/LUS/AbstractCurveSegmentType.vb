Namespace ORS.LUS
''' <summary>
''' MustInherit base for curve segments. The XmlInclude entries tell the serializer about the arc
''' and circle subclasses, so it can write and read them where this base type is declared.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/gml"), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ArcByCenterPointType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CircleByCenterPointType))> _
Public MustInherit Class AbstractCurveSegmentType


    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType())
        End Get
    End Property

    ''' <summary>
    ''' Because this class cannot be instantiated, a non-Nothing result is always one of the derived
    ''' segment types.
    ''' </summary>
    Public Shared Function FromXml(ByVal Xml As String) As AbstractCurveSegmentType
        Return CType(Serializer.FromXml(Xml, GetType(AbstractCurveSegmentType)), AbstractCurveSegmentType)
    End Function
End Class
End Namespace
