Imports System.Xml.Serialization

Namespace ORS.LUS
    '''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"),  _
 System.Xml.Serialization.XmlRootAttribute("RouteSummary", [Namespace]:="http://www.opengis.net/xls", IsNullable:=false),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class RouteSummaryType
    Inherits AbstractRouteSummaryType
    
    Public Overrides ReadOnly Property Xml() As String
        Get
            ' Same body as the base. The override keeps the runtime type passed on calls made
            ' through a base reference.
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    
    ''' <summary>
    ''' Shadows hides the base's shared FromXml. RouteSummaryType.FromXml therefore parses a
    ''' RouteSummary root directly and returns the derived type, with no xsi:type needed.
    ''' </summary>
    Public Shared Shadows Function FromXml(ByVal Xml As String) As RouteSummaryType
      Return CType(Serializer.FromXml(Xml, GetType(RouteSummaryType)), RouteSummaryType)
    End Function
    
    ''' <summary>
    ''' Repeats the fixed value from the base. The empty setter ignores incoming values.
    ''' </summary>
    <XmlAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
    Public Overrides Property schemaLocation() As String
        Get
            Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
        End Get
        Set(ByVal Value As String)
        End Set
    End Property
End Class
End Namespace
