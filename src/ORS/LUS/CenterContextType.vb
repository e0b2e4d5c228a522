Imports System.Xml.Serialization

Namespace ORS.LUS
    '''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class CenterContextType
    
    ''' <summary>
    ''' While Nothing, no CenterPoint element is written.
    ''' </summary>
    Private __CenterPoint As PointType
    
    ''' <summary>
    ''' Scale details in document order. A DisplayScale or DPI entry is an integer held as a String,
    ''' and a Radius entry is a RadiusType.
    ''' </summary>
    Private __Items As ZenvoRo.ORS.LUS.ObjectCollection
    
    ''' <summary>
    ''' Runs parallel to __Items and gives each item's element name. This is required because
    ''' DisplayScale and DPI are both Strings.
    ''' </summary>
    Private __ItemsElementName As ZenvoRo.ORS.LUS.ItemsChoiceType1Collection
    
    Private __azimuth As String
    
    Private __SRS As String
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("CenterPoint", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property _CenterPoint() As PointType
        Get
            Return Me.__CenterPoint
        End Get
        Set
            Me.__CenterPoint = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property CenterPoint() As PointType
        Get
            ' Reading CenterPoint creates an empty PointType, which will then be written. Use
            ' _CenterPoint to check for presence without that side effect.
            If (Me.__CenterPoint Is Nothing) Then
                Me.__CenterPoint = New PointType
            End If
            Return Me.__CenterPoint
        End Get
        Set
            Me.__CenterPoint = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("DisplayScale", GetType(String), DataType:="integer", Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
     System.Xml.Serialization.XmlElementAttribute("Radius", GetType(RadiusType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
     System.Xml.Serialization.XmlElementAttribute("DPI", GetType(String), DataType:="integer", Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
     System.Xml.Serialization.XmlChoiceIdentifierAttribute("_ItemsElementName")>  _
    Public Property _Items() As Object()
        Get
            ' For example, Items {"25000", "96"} come out as DisplayScale and DPI only when the
            ' matching ItemsElementName entries name them in that order. A RadiusType item still
            ' needs its own name entry at its position.
            Return ZenvoRo.ORS.LUS.ObjectCollection.ToArray(Me.__Items)
        End Get
        Set
            Me.__Items = ZenvoRo.ORS.LUS.ObjectCollection.FromArray(Value)
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property Items() As ZenvoRo.ORS.LUS.ObjectCollection
        Get
            ' Created on first read, so callers can add items without a Nothing check.
            If (Me.__Items Is Nothing) Then
                Me.__Items = New ZenvoRo.ORS.LUS.ObjectCollection
            End If
            Return Me.__Items
        End Get
        Set
            Me.__Items = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.Xml.Serialization.XmlElementAttribute("ItemsElementName", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property _ItemsElementName() As ZenvoRo.ORS.LUS.ItemsChoiceType1()
        Get
            ' XmlIgnore keeps the names from being written as separate elements. The serializer
            ' still reads them as the choice identifier for _Items, so keep one entry per item, in
            ' the same order.
            Return ZenvoRo.ORS.LUS.ItemsChoiceType1Collection.ToArray(Me.__ItemsElementName)
        End Get
        Set
            Me.__ItemsElementName = ZenvoRo.ORS.LUS.ItemsChoiceType1Collection.FromArray(Value)
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ItemsElementName() As ItemsChoiceType1Collection
        Get
            ' Add a name here for every item added to Items.
            If (Me.__ItemsElementName Is Nothing) Then
                Me.__ItemsElementName = New  ItemsChoiceType1Collection
            End If
            Return Me.__ItemsElementName
        End Get
        Set
            Me.__ItemsElementName = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer")>  _
    Public Property azimuth() As String
        Get
            ' An xs:integer kept as text. It is left out while Nothing.
            Return Me.__azimuth
        End Get
        Set
            Me.__azimuth = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property SRS() As String
        Get
            ' Omitted while Nothing.
            Return Me.__SRS
        End Get
        Set
            Me.__SRS = value
        End Set
    End Property
    
    Public Overridable ReadOnly Property Xml() As String
        Get
            ' Me.GetType passes the actual type of the instance to the serializer.
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    
    Public Shared Function FromXml(ByVal Xml As String) As CenterContextType
      ' CType fails with InvalidCastException if the result is not a CenterContextType.
      Return CType(Serializer.FromXml(Xml, GetType(CenterContextType)), CenterContextType)
    End Function
End Class
End Namespace
