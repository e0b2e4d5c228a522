Namespace ORS.LUS
''' <summary>
''' Root GeocodeResponseList element. It carries any number of GeocodedAddress elements plus a count
''' attribute that is stored separately from them.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"), _
 System.Xml.Serialization.XmlRootAttribute("GeocodeResponseList", [Namespace]:="http://www.opengis.net/xls", IsNullable:=False)> _
Public Class GeocodeResponseListType


    Private __GeocodedAddress As GeocodedAddressTypeCollection

    Private __numberOfGeocodedAddresses As String


    ''' <summary>
    ''' Rebuilds the array from the collection on each get. On set, a Nothing array still leaves an
    ''' empty collection behind, because FromArray never returns Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("GeocodedAddress", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
     Public Property _GeocodedAddress() As GeocodedAddressType()
        Get
            Return GeocodedAddressTypeCollection.ToArray(__GeocodedAddress)
        End Get
        Set(ByVal value As GeocodedAddressType())
            Me.__GeocodedAddress = GeocodedAddressTypeCollection.FromArray(value)
        End Set
    End Property

    ''' <summary>
    ''' Lazily creates the collection, so results can be added or looped over without a Nothing
    ''' check.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property GeocodedAddress() As GeocodedAddressTypeCollection
        Get
            If (Me.__GeocodedAddress Is Nothing) Then
                Me.__GeocodedAddress = New GeocodedAddressTypeCollection
            End If
            Return Me.__GeocodedAddress
        End Get
        Set(ByVal value As GeocodedAddressTypeCollection)
            Me.__GeocodedAddress = value
        End Set
    End Property


    ''' <summary>
    ''' Kept as a string and never derived from GeocodedAddress, so adding two addresses leaves this
    ''' value unchanged. Whoever builds a response sets it, and while it is Nothing the attribute is
    ''' left out.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="nonNegativeInteger")> _
    Public Property numberOfGeocodedAddresses() As String
        Get
            Return Me.__numberOfGeocodedAddresses
        End Get
        Set(ByVal value As String)
            Me.__numberOfGeocodedAddresses = value
        End Set
    End Property


    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType())
        End Get
    End Property

Public Shared Function FromXml(ByVal Xml As String) As GeocodeResponseListType
        Return CType(Serializer.FromXml(Xml, GetType(GeocodeResponseListType)), GeocodeResponseListType)
    End Function
End Class
End Namespace
