Option Strict Off
Option Explicit On

Imports System
Imports System.Diagnostics
Imports System.Xml.Serialization
Imports System.ComponentModel

Namespace ORS.LUS
    
    ''' <summary>
    ''' Standalone list of POI info pairs with root POIInfoList.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
     System.Xml.Serialization.XmlRootAttribute("POIInfoList", Namespace:="http://www.opengis.net/xls", IsNullable:=false)>  _
    Public Class POIInfoListType
        
        Private __POIInfo As POIInfoTypeCollection
        
        ''' <summary>
        ''' There is no XmlArray wrapper, so each entry is a direct POIInfo child of the root. For
        ''' example, three entries write three sibling POIInfo elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("POIInfo", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
        Public Property _POIInfo() As POIInfoType()
            Get
                Return POIInfoTypeCollection.ToArray(Me.__POIInfo)
            End Get
            Set
                Me.__POIInfo = POIInfoTypeCollection.FromArray(value)
            End Set
        End Property

        ''' <summary>
        ''' Ignored by the serializer. It creates an empty collection on first read, so callers can
        ''' add entries directly.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
         Public Property POIInfo() As POIInfoTypeCollection
            Get
                If (Me.__POIInfo Is Nothing) Then
                    Me.__POIInfo = New POIInfoTypeCollection
                End If
                Return Me.__POIInfo
            End Get
            Set(ByVal value As POIInfoTypeCollection)
                Me.__POIInfo = value
            End Set
        End Property

        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property
        
        Public Overloads Shared Function FromXml(ByVal Xml As String) As POIInfoListType
            Return CType(Serializer.FromXml(Xml, GetType(POIInfoListType)),POIInfoListType)
        End Function
        
        ''' <summary>
        ''' The empty setter is required for XmlSerializer to write this fixed xsi:schemaLocation.
        ''' Values read in are discarded.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
        Public Overridable Property schemaLocation() As String
            Get
                Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
            End Get
            Set
            End Set
        End Property
    End Class
End Namespace
