Namespace ORS.LUS
''' <summary>
''' One geocoded result: a GML Point, the matched Address and a GeocodeMatchCode. Each is exposed
''' twice, once as a raw property the serializer uses and once as a lazily created property for
''' code.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls")> _
Public Class GeocodedAddressType


    Private __Point As PointType
    Private __Address As AddressType
    Private __GeocodeMatchCode As GeocodingQOSType

    ''' <summary>
    ''' Returns the field as it is, so a Point that was never set or read through Point stays
    ''' Nothing and no Point element is written. This element is in the GML namespace, unlike its
    ''' siblings.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Point", [Namespace]:="http://www.opengis.net/gml", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
     Public Property _Point() As PointType
        Get
            Return Me.__Point
        End Get
        Set(ByVal value As PointType)
            Me.__Point = value
        End Set
    End Property

    ''' <summary>
    ''' Reading this property, even only to inspect it, stores a new empty PointType. After that
    ''' _Point is no longer Nothing, and an empty Point element will be serialized.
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
        Set(ByVal value As AddressType)
            Me.__Address = value
        End Set
    End Property

    ''' <summary>
    ''' Same lazy creation as Point: the first read of Address while the field is Nothing creates an
    ''' AddressType that will then be written out.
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

    <System.Xml.Serialization.XmlElementAttribute("GeocodeMatchCode", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)> _
     Public Property _GeocodeMatchCode() As GeocodingQOSType
        Get
            Return Me.__GeocodeMatchCode
        End Get
        Set(ByVal value As GeocodingQOSType)
            Me.__GeocodeMatchCode = value
        End Set
    End Property

    ''' <summary>
    ''' Code that only needs to know whether a match code arrived should test _GeocodeMatchCode,
    ''' since this getter never returns Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property GeocodeMatchCode() As GeocodingQOSType
        Get
            If (Me.__GeocodeMatchCode Is Nothing) Then
                Me.__GeocodeMatchCode = New GeocodingQOSType
            End If
            Return Me.__GeocodeMatchCode
        End Get
        Set(ByVal value As GeocodingQOSType)
            Me.__GeocodeMatchCode = value
        End Set
    End Property


    Public Overridable ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType())
        End Get
    End Property

    Public Shared Function FromXml(ByVal Xml As String) As GeocodedAddressType
        Return CType(Serializer.FromXml(Xml, GetType(GeocodedAddressType)), GeocodedAddressType)
    End Function
End Class
End Namespace
