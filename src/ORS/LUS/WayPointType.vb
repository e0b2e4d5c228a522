Imports System.Xml.Serialization

Namespace ORS.LUS
    '''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"),  _
 System.Xml.Serialization.XmlRootAttribute("StartPoint", [Namespace]:="http://www.opengis.net/xls", IsNullable:=false),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class WayPointType
    Inherits AbstractWayPointType
    
    ''' <summary>
    ''' Written as a _POI element when it holds an AbstractPOIType, or as an Address element when it
    ''' holds an AddressType. The runtime type decides which.
    ''' </summary>
    Private __Item As AbstractLocationType
    
    ''' <summary>
    ''' While Nothing, no GeocodeMatchCode element is written.
    ''' </summary>
    Private __GeocodeMatchCode As GeocodingQOSType
    
    ''' <summary>
    ''' A Boolean attribute with no Specified flag, so it is always written.
    ''' </summary>
    Private __stop As Boolean
    
    ''' <summary>
    ''' XmlSerializer calls this constructor before reading attributes. A way point whose XML lacks
    ''' a stop attribute therefore comes back with stop True rather than False.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.stop = true
    End Sub
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("_POI", GetType(AbstractPOIType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified),  _
     System.Xml.Serialization.XmlElementAttribute("Address", GetType(AddressType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property Item() As AbstractLocationType
        Get
            Return Me.__Item
        End Get
        Set
            Me.__Item = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("GeocodeMatchCode", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property _GeocodeMatchCode() As GeocodingQOSType
        Get
            Return Me.__GeocodeMatchCode
        End Get
        Set
            Me.__GeocodeMatchCode = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property GeocodeMatchCode() As GeocodingQOSType
        Get
            ' Reading GeocodeMatchCode creates an empty GeocodingQOSType that will then be
            ' written. Use _GeocodeMatchCode to test for one.
            If (Me.__GeocodeMatchCode Is Nothing) Then
                Me.__GeocodeMatchCode = New GeocodingQOSType
            End If
            Return Me.__GeocodeMatchCode
        End Get
        Set
            Me.__GeocodeMatchCode = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property [stop]() As Boolean
        Get
            Return Me.__stop
        End Get
        Set
            Me.__stop = value
        End Set
    End Property
    
    Public Overrides ReadOnly Property Xml() As String
        Get
            ' Me.GetType passes the concrete type to the serializer.
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    
    Public Shared Shadows Function FromXml(ByVal Xml As String) As WayPointType
      ' The XmlRoot on this class is StartPoint. FromXml expects that root, and Xml writes it,
      ' even for a via point or end point.
      Return CType(Serializer.FromXml(Xml, GetType(WayPointType)), WayPointType)
    End Function
End Class
End Namespace
