Option Strict Off
Option Explicit On

Imports System
Imports System.Diagnostics
Imports System.Xml.Serialization
Imports System.ComponentModel

Namespace ORS.LUS
    
    ''' <summary>
    ''' A point of interest with root POI. It has optional attribute-list, GML point and address
    ''' elements, plus ID, name, phone and description attributes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
     System.Xml.Serialization.XmlRootAttribute("POI", Namespace:="http://www.opengis.net/xls", IsNullable:=false)>  _
    Public Class PointOfInterestType
        Inherits AbstractPOIType
        
        Private __POIAttributeList As POIAttributeListType
        
        Private __Point As PointType
        
        Private __Address As AddressType
        
        Private __ID As String
        
        Private __POIName As String
        
        Private __phoneNumber As String
        
        Private __description As String
        
        ''' <summary>
        ''' Serialized view that returns the raw field, so Nothing leaves the POIAttributeList
        ''' element out.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("POIAttributeList", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _POIAttributeList() As POIAttributeListType
            Get
                Return Me.__POIAttributeList
            End Get
            Set
                Me.__POIAttributeList = value
            End Set
        End Property

        ''' <summary>
        ''' Code view ignored by the serializer. Reading it creates an empty list, which
        ''' _POIAttributeList then writes as an element. Read it only when the list should appear in
        ''' the output.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
         Public Property POIAttributeList() As POIAttributeListType
            Get
                If (Me.__POIAttributeList Is Nothing) Then
                    Me.__POIAttributeList = New POIAttributeListType
                End If
                Return Me.__POIAttributeList
            End Get
            Set(ByVal value As POIAttributeListType)
                Me.__POIAttributeList = value
            End Set
        End Property

        ''' <summary>
        ''' Written in the GML namespace, unlike the other elements here, which use the OpenLS
        ''' namespace.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Point", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.opengis.net/gml")> _
        Public Property _Point() As PointType
            Get
                Return Me.__Point
            End Get
            Set
                Me.__Point = value
            End Set
        End Property

        ''' <summary>
        ''' Same lazy creation: reading Point on a POI that has none adds an empty gml:Point to the
        ''' XML.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
         Public Property Point() As PointType
            Get
                If (Me.__Point Is Nothing) Then
                    Me.__Point = New PointType
                End If
                Return Me.__Point
            End Get
            Set(ByVal value As PointType)
                Me.__Point = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("Address", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _Address() As AddressType
            Get
                Return Me.__Address
            End Get
            Set
                Me.__Address = value
            End Set
        End Property

        ''' <summary>
        ''' Reading this creates an empty AddressType that then appears as an Address element. Test
        ''' _Address for Nothing to check whether an address is present.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
         Public Property Address() As AddressType
            Get
                If (Me.__Address Is Nothing) Then
                    Me.__Address = New AddressType
                End If
                Return Me.__Address
            End Get
            Set(ByVal value As AddressType)
                Me.__Address = value
            End Set
        End Property

        ''' <summary>
        ''' ID, POIName, phoneNumber and description are optional string attributes, each omitted
        ''' when Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property ID() As String
            Get
                Return Me.__ID
            End Get
            Set
                Me.__ID = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property POIName() As String
            Get
                Return Me.__POIName
            End Get
            Set
                Me.__POIName = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property phoneNumber() As String
            Get
                Return Me.__phoneNumber
            End Get
            Set
                Me.__phoneNumber = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property description() As String
            Get
                Return Me.__description
            End Get
            Set
                Me.__description = value
            End Set
        End Property

        ''' <summary>
        ''' Same output as the inherited version, since both serialize the runtime type.
        ''' </summary>
        Public Overrides ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property
        
        ''' <summary>
        ''' Shadows the base reader. It expects a POI root element and returns the concrete type.
        ''' </summary>
        Public Shadows Shared Function FromXml(ByVal Xml As String) As PointOfInterestType
            Return CType(Serializer.FromXml(Xml, GetType(PointOfInterestType)),PointOfInterestType)
        End Function
        
        ''' <summary>
        ''' The empty setter is needed for XmlSerializer to write this fixed xsi:schemaLocation.
        ''' Values read in are discarded.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
        Public Overrides Property schemaLocation() As String
            Get
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
            End Get
            Set
            End Set
        End Property
    End Class
End Namespace
