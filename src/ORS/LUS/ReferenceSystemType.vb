Option Strict Off
Option Explicit On

Imports System
Imports System.Diagnostics
Imports System.Xml.Serialization
Imports System.ComponentModel

Namespace ORS.LUS
    
    ''' <summary>
    ''' ReferenceSystem root holding any mix of SIC, NAICS and NACE entries.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
     System.Xml.Serialization.XmlRootAttribute("ReferenceSystem", Namespace:="http://www.opengis.net/xls", IsNullable:=false)>  _
    Public Class ReferenceSystemType

        Private __Items As AbstractNamedReferenceSystemCollection

        ''' <summary>
        ''' Each entry's element name follows its runtime type, with no wrapper and no xsi:type. For
        ''' example, one SICType followed by one NACEType writes SIC then NACE in collection order.
        ''' Other subclasses cannot be written.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("SIC", GetType(SICType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified), _
         System.Xml.Serialization.XmlElementAttribute("NAICS", GetType(NAICSType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified), _
         System.Xml.Serialization.XmlElementAttribute("NACE", GetType(NACEType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _Items() As AbstractNamedReferenceSystem()
            Get
                Return AbstractNamedReferenceSystemCollection.ToArray(Me.__Items)
            End Get
            Set(ByVal value() As AbstractNamedReferenceSystem)
                Me.__Items = AbstractNamedReferenceSystemCollection.FromArray(value)
            End Set
        End Property

        ''' <summary>
        ''' Code view ignored by the serializer. It creates an empty collection on first read.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
         Public Property Items() As AbstractNamedReferenceSystemCollection
            Get
                If (Me.__Items Is Nothing) Then
                    Me.__Items = New AbstractNamedReferenceSystemCollection
                End If
                Return Me.__Items
            End Get
            Set(ByVal value As AbstractNamedReferenceSystemCollection)
                Me.__Items = value
            End Set
        End Property

        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property

        Public Overloads Shared Function FromXml(ByVal Xml As String) As ReferenceSystemType
            Return CType(Serializer.FromXml(Xml, GetType(ReferenceSystemType)), ReferenceSystemType)
        End Function

        ''' <summary>
        ''' XmlSerializer only writes properties with a setter. The empty setter keeps this fixed
        ''' xsi:schemaLocation in the output and drops values read in.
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
