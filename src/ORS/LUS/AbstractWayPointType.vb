Imports System.Xml.Serialization

Namespace ORS.LUS
    '''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"),  _
 System.Xml.Serialization.XmlRootAttribute("_WayPoint", [Namespace]:="http://www.opengis.net/xls", IsNullable:=false),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(WayPointType))>  _
Public MustInherit Class AbstractWayPointType
    
    Public Overridable ReadOnly Property Xml() As String
        Get
            ' Me.GetType means a WayPointType writes its own members and root element, not just
            ' this empty base.
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    
    Public Shared Function FromXml(ByVal Xml As String) As AbstractWayPointType
        ' This MustInherit type cannot be created directly. The input needs an xsi:type naming
        ' WayPointType, made known by the XmlInclude, under a _WayPoint root.
        Return CType(Serializer.FromXml(Xml, GetType(AbstractWayPointType)), AbstractWayPointType)
    End Function
    
    ''' <summary>
    ''' The fixed schema location. The empty setter drops values read from XML while still letting
    ''' XmlSerializer write the attribute.
    ''' </summary>
    <XmlAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
    Public Overridable Property schemaLocation() As String
        Get
            Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
        End Get
        Set(ByVal Value As String)
        End Set
    End Property
End Class
End Namespace
