Option Strict Off
Option Explicit On

Imports System
Imports System.Diagnostics
Imports System.Xml.Serialization
Imports System.ComponentModel

Namespace ORS.LUS
    
    ''' <summary>
    ''' Base of points of interest. Only PointOfInterestType is included, so no other subclass can
    ''' be written or read through this type.
    ''' </summary>
    <System.Xml.Serialization.XmlIncludeAttribute(GetType(PointOfInterestType)),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
     System.Xml.Serialization.XmlRootAttribute("_POI", Namespace:="http://www.opengis.net/xls", IsNullable:=false)>  _
    Public MustInherit Class AbstractPOIType
        Inherits AbstractLocationType

        ''' <summary>
        ''' Me.GetType() serializes the full runtime type, so a PointOfInterestType writes all of
        ''' its own members.
        ''' </summary>
        Public Overrides ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        Public Shadows Shared Function FromXml(ByVal Xml As String) As AbstractPOIType
            Return CType(Serializer.FromXml(Xml, GetType(AbstractPOIType)), AbstractPOIType)
        End Function

        ''' <summary>
        ''' Fixed xsi:schemaLocation. The setter must exist for the attribute to be written, and it
        ''' ignores assigned values.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
        Public Overrides Property schemaLocation() As String
            Get
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
            End Get
            Set(value As String)
            End Set
        End Property
    End Class
End Namespace
