Option Strict Off
Option Explicit On

Imports System
Imports System.Diagnostics
Imports System.Xml.Serialization
Imports System.ComponentModel

Namespace ORS.LUS

    ''' <summary>
    ''' Street address: an optional street locator plus a list of street names.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"), _
     System.Xml.Serialization.XmlRootAttribute("StreetAddress", Namespace:="http://www.opengis.net/xls", IsNullable:=False)> _
    Public Class StreetAddressType

        Private __Item As AbstractStreetLocatorType

        Private __Street As StreetNameTypeCollection

        ''' <summary>
        ''' The element name follows the runtime type, so a BuildingLocatorType writes Building. A
        ''' _StreetLocation element can only be read with an xsi:type naming an included subclass,
        ''' since the base is MustInherit.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("_StreetLocation", GetType(AbstractStreetLocatorType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified), _
         System.Xml.Serialization.XmlElementAttribute("Building", GetType(BuildingLocatorType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property Item() As AbstractStreetLocatorType
            Get
                Return Me.__Item
            End Get
            Set(ByVal value As AbstractStreetLocatorType)
                Me.__Item = value
            End Set
        End Property

        ''' <summary>
        ''' Each street name is its own Street element with no wrapper, so two names write two
        ''' sibling Street elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Street", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _Street() As StreetNameType()
            Get
                Return StreetNameTypeCollection.ToArray(Me.__Street)
            End Get
            Set(ByVal value() As StreetNameType)
                Me.__Street = StreetNameTypeCollection.FromArray(value)
            End Set
        End Property

        ''' <summary>
        ''' Ignored by the serializer. It creates an empty collection on first read so callers can
        ''' add names directly.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property Street() As StreetNameTypeCollection
            Get
                If (Me.__Street Is Nothing) Then
                    Me.__Street = New StreetNameTypeCollection
                End If
                Return Me.__Street
            End Get
            Set(ByVal value As StreetNameTypeCollection)
                Me.__Street = value
            End Set
        End Property

        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        Public Overloads Shared Function FromXml(ByVal Xml As String) As StreetAddressType
            Return CType(Serializer.FromXml(Xml, GetType(StreetAddressType)), StreetAddressType)
        End Function

        ''' <summary>
        ''' The empty setter lets XmlSerializer write this fixed xsi:schemaLocation. Values read in
        ''' are discarded.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
        Public Overridable Property schemaLocation() As String
            Get
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
            End Get
            Set(ByVal value As String)

            End Set
        End Property
    End Class
End Namespace
