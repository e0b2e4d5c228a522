Option Strict Off
Option Explicit On

Imports System
Imports System.Diagnostics
Imports System.Xml.Serialization
Imports System.ComponentModel

Namespace ORS.LUS
    
    ''' <summary>
    ''' Common base of the SIC, NAICS and NACE code sets, so one list can hold any of the three.
    ''' XmlInclude registers them for xsi:type handling.
    ''' </summary>
    <System.Xml.Serialization.XmlIncludeAttribute(GetType(NACEType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(NAICSType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SICType)),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
     System.Xml.Serialization.XmlRootAttribute("_NamedReferenceSystem", Namespace:="http://www.opengis.net/xls", IsNullable:=false)>  _
    Public MustInherit Class AbstractNamedReferenceSystem
        
        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property
        
        ''' <summary>
        ''' This is Shared, so it is not polymorphic, and the subclasses shadow it with typed
        ''' versions. Reading through this type needs an xsi:type that names an included subclass.
        ''' </summary>
        Public Shared Function FromXml(ByVal Xml As String) As AbstractNamedReferenceSystem
            Return CType(Serializer.FromXml(Xml, GetType(AbstractNamedReferenceSystem)),AbstractNamedReferenceSystem)
        End Function
    End Class
End Namespace
