Namespace ORS.LUS
''' <summary>
''' Full circle with the same members and constructor defaults as ArcByCenterPointType, including
''' interpolation marked as specified and numArc "1". It adds only XML conversion bound to its own
''' type.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/gml")> _
Public Class CircleByCenterPointType
    Inherits ArcByCenterPointType


    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType())
        End Get
    End Property

    ''' <summary>
    ''' Shadows the base FromXml, so the result is typed as CircleByCenterPointType.
    ''' </summary>
    Public Shared Shadows Function FromXml(ByVal Xml As String) As CircleByCenterPointType
        Return CType(Serializer.FromXml(Xml, GetType(CircleByCenterPointType)), CircleByCenterPointType)
    End Function
End Class
End Namespace
