Option Strict Off
Option Explicit On

Imports System
Imports System.Diagnostics
Imports System.Xml.Serialization
Imports System.ComponentModel

Namespace ORS.LUS
    
    ''' <summary>
    ''' Attribute list of a POI: reference-system codes and name/value info pairs, each group inside
    ''' its own wrapper element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.opengis.net/xls"),  _
     System.Xml.Serialization.XmlRootAttribute("POIAttributeList", Namespace:="http://www.opengis.net/xls", IsNullable:=false)>  _
    Public Class POIAttributeListType
        
        Private __ReferenceSystem As AbstractNamedReferenceSystemCollection
        
        Private __POIInfoList As POIInfoTypeCollection
        
        ''' <summary>
        ''' Serializer-facing view. Entries go inside a ReferenceSystem wrapper, each as a
        ''' _NamedReferenceSystem element whose xsi:type names SIC, NAICS or NACE.
        ''' ReferenceSystemType instead writes SIC, NAICS and NACE elements directly.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("_NamedReferenceSystem", IsNullable:=false),  _
         System.Xml.Serialization.XmlArrayAttribute("ReferenceSystem")> _
        Public Property _ReferenceSystem() As AbstractNamedReferenceSystem()
            Get
                Return AbstractNamedReferenceSystemCollection.ToArray(Me.__ReferenceSystem)
            End Get
            Set
                Me.__ReferenceSystem = AbstractNamedReferenceSystemCollection.FromArray(value)
            End Set
        End Property

        ''' <summary>
        ''' Code-facing view that the serializer ignores. The getter creates an empty collection on
        ''' first read, so reading it changes what _ReferenceSystem sees.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
         Public Property ReferenceSystem() As AbstractNamedReferenceSystemCollection
            Get
                If (Me.__ReferenceSystem Is Nothing) Then
                    Me.__ReferenceSystem = New AbstractNamedReferenceSystemCollection
                End If
                Return Me.__ReferenceSystem
            End Get
            Set(ByVal value As AbstractNamedReferenceSystemCollection)
                Me.__ReferenceSystem = value
            End Set
        End Property

        ''' <summary>
        ''' Entries are written as POIInfo elements inside a POIInfoList wrapper. POIInfoListType
        ''' writes them without a wrapper.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute("POIInfoList"),  _
         System.Xml.Serialization.XmlArrayItemAttribute("POIInfo", IsNullable:=false)> _
        Public Property _POIInfoList() As POIInfoType()
            Get
                Return POIInfoTypeCollection.ToArray(Me.__POIInfoList)
            End Get
            Set
                Me.__POIInfoList = POIInfoTypeCollection.FromArray(value)
            End Set
        End Property

        ''' <summary>
        ''' Creates an empty collection on first read, so callers can add entries without a null
        ''' check.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
         Public Property POIInfoList() As POIInfoTypeCollection
            Get
                If (Me.__POIInfoList Is Nothing) Then
                    Me.__POIInfoList = New POIInfoTypeCollection
                End If
                Return Me.__POIInfoList
            End Get
            Set(ByVal value As POIInfoTypeCollection)
                Me.__POIInfoList = value
            End Set
        End Property

        Public Overridable ReadOnly Property Xml() As String
            Get
                Return Serializer.ToXml(Me, Me.GetType())
            End Get
        End Property
        
        Public Overloads Shared Function FromXml(ByVal Xml As String) As POIAttributeListType
            Return CType(Serializer.FromXml(Xml, GetType(POIAttributeListType)),POIAttributeListType)
        End Function
    End Class
End Namespace
