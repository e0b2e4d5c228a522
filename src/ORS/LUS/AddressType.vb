Namespace ORS.LUS
'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
 System.SerializableAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlRootAttribute("Address", [Namespace]:="http://www.opengis.net/xls", IsNullable:=false)>  _
Public Class AddressType
    Inherits AbstractAddressType
    
    ''' <summary>
    ''' Holds the address parts in document order. Each entry is a String, a NamedPlaceType or a
    ''' StreetAddressType, and is paired by position with an entry in __ItemsElementName.
    ''' </summary>
    Private __Items As ZenvoRo.ORS.LUS.ObjectCollection
    
    ''' <summary>
    ''' This list runs parallel to __Items: entry i names the element written for item i. Only these
    ''' names can tell a PostalCode string from a freeFormAddress string, because both items are
    ''' plain Strings.
    ''' </summary>
    Private __ItemsElementName As ZenvoRo.ORS.LUS.ItemsChoiceTypeCollection
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("PostalCode", GetType(String), Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
     System.Xml.Serialization.XmlElementAttribute("Place", GetType(NamedPlaceType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
     System.Xml.Serialization.XmlChoiceIdentifierAttribute("_ItemsElementName"),  _
     System.Xml.Serialization.XmlElementAttribute("freeFormAddress", GetType(String), Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
     System.Xml.Serialization.XmlElementAttribute("StreetAddress", GetType(StreetAddressType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property _Items() As Object()
        Get
            ' XmlSerializer reads and writes the parts through this array. With the choice
            ' identifier set, each item's element name comes from the matching _ItemsElementName
            ' entry. For example, items {"10115", a StreetAddressType} need two name entries in
            ' that same order, one for PostalCode and one for StreetAddress.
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
            ' Creates the collection on first read, so callers can add parts without checking for
            ' Nothing first.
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
    Public Property _ItemsElementName() As ZenvoRo.ORS.LUS.ItemsChoiceType()
        Get
            ' XmlIgnore stops the names from being written as elements of their own. The
            ' serializer still uses this member as the choice identifier named on _Items, so it
            ' must hold exactly one entry per item, in the same order.
            Return ZenvoRo.ORS.LUS.ItemsChoiceTypeCollection.ToArray(Me.__ItemsElementName)
        End Get
        Set
            Me.__ItemsElementName = ZenvoRo.ORS.LUS.ItemsChoiceTypeCollection.FromArray(Value)
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ItemsElementName() As ZenvoRo.ORS.LUS.ItemsChoiceTypeCollection
        Get
            ' Created lazily, like Items. Add a name here each time an item is added there, or the
            ' two lists fall out of step.
            If (Me.__ItemsElementName Is Nothing) Then
                Me.__ItemsElementName = New ZenvoRo.ORS.LUS.ItemsChoiceTypeCollection
            End If
            Return Me.__ItemsElementName
        End Get
        Set
            Me.__ItemsElementName = value
        End Set
    End Property
    
    Public Overrides ReadOnly Property Xml() As String
        Get
            ' Passes the runtime type, so a subclass instance is written with its own type rather
            ' than as AddressType.
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    
    Public Shared Function FromXml(ByVal Xml As String) As AddressType
      ' CType throws InvalidCastException if the result is not an AddressType. A Nothing result
      ' comes back as Nothing.
      Return CType(Serializer.FromXml(Xml, GetType(AddressType)), AddressType)
    End Function
End Class

End Namespace
