Namespace ORS.LUS
''' <summary>
''' Root GeocodeRequest element. Its addresses are written as repeated Address elements, and every
''' written request also carries the fixed xsi:schemaLocation attribute.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"), _
 System.Xml.Serialization.XmlRootAttribute("GeocodeRequest", [Namespace]:="http://www.opengis.net/xls", IsNullable:=False)> _
Public Class GeocodeRequestType
    Inherits AbstractRequestParametersType


    Private __Address As AddressTypeCollection




    ''' <summary>
    ''' Serializer-facing view of the addresses. Each get builds a new array from the collection and
    ''' each set replaces the collection, so code should add addresses through Address rather than
    ''' by editing this array.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Address", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
     Public Property _Address() As AddressType()
        Get
            Return AddressTypeCollection.ToArray(__Address)
        End Get
        Set(ByVal value As AddressType())
            Me.__Address = AddressTypeCollection.FromArray(value)
        End Set
    End Property

    ''' <summary>
    ''' Creates an empty collection on first read, so callers can call Address.Add without a Nothing
    ''' check.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property Address() As AddressTypeCollection
        Get
            If (Me.__Address Is Nothing) Then
                Me.__Address = New AddressTypeCollection
            End If
            Return Me.__Address
        End Get
        Set(ByVal value As AddressTypeCollection)
            Me.__Address = value
        End Set
    End Property


    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType())
        End Get
    End Property

    Public Shared Shadows Function FromXml(ByVal Xml As String) As GeocodeRequestType
        Return CType(Serializer.FromXml(Xml, GetType(GeocodeRequestType)), GeocodeRequestType)
    End Function


    ''' <summary>
    ''' The getter returns a constant and the setter discards its value. A value read from incoming
    ''' XML is therefore dropped, and outgoing XML always carries this location.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute([Namespace]:="http://www.w3.org/2001/XMLSchema-instance")> _
    Public Overridable Property schemaLocation() As String
        Get
            Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class
End Namespace
