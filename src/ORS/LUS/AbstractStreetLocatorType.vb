Option Strict Off
Option Explicit On

Imports System
Imports System.Diagnostics
Imports System.Xml.Serialization
Imports System.ComponentModel

Namespace ORS.LUS
    
    ''' <summary>
    ''' Base for street locators, with BuildingLocatorType as the only included subclass. The root
    ''' name _StreetLocation matches the element StreetAddressType uses for this base type.
    ''' </summary>
    <System.Xml.Serialization.XmlIncludeAttribute(GetType(BuildingLocatorType)),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
     System.Xml.Serialization.XmlRootAttribute("_StreetLocation", Namespace:="http://www.opengis.net/xls", IsNullable:=false)>  _
    Public MustInherit Class AbstractStreetLocatorType
        
        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property
        
        ''' <summary>
        ''' The base cannot be created, so the input must carry an xsi:type naming
        ''' BuildingLocatorType.
        ''' </summary>
        Public Shared Function FromXml(ByVal Xml As String) As AbstractStreetLocatorType
            Return CType(Serializer.FromXml(Xml, GetType(AbstractStreetLocatorType)),AbstractStreetLocatorType)
        End Function
    End Class
End Namespace
