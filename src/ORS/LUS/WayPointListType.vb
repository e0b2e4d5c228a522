Imports System.Xml.Serialization

Namespace ORS.LUS
    '''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls"),  _
 System.Xml.Serialization.XmlRootAttribute("WayPointList", [Namespace]:="http://www.opengis.net/xls", IsNullable:=false),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class WayPointListType
    
    ''' <summary>
    ''' While Nothing, no StartPoint element is written.
    ''' </summary>
    Private __StartPoint As WayPointType
    
    ''' <summary>
    ''' Each way point in this list is written as its own repeated ViaPoint element. An empty or
    ''' Nothing list writes none.
    ''' </summary>
    Private __ViaPoint As WayPointTypeCollection
    
    ''' <summary>
    ''' While Nothing, no EndPoint element is written.
    ''' </summary>
    Private __EndPoint As WayPointType
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("StartPoint", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property _StartPoint() As WayPointType
        Get
            Return Me.__StartPoint
        End Get
        Set
            Me.__StartPoint = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property StartPoint() As WayPointType
        Get
            ' Reading StartPoint creates a WayPointType whose stop is already True, and that point
            ' will then be written. Use _StartPoint to check whether a start exists.
            If (Me.__StartPoint Is Nothing) Then
                Me.__StartPoint = New WayPointType
            End If
            Return Me.__StartPoint
        End Get
        Set
            Me.__StartPoint = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("ViaPoint", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property _ViaPoint() As WayPointType()
        Get
            ' The array form the serializer uses. Reading XML fills __ViaPoint from whatever
            ' ViaPoint elements were present, in order.
            Return ZenvoRo.ORS.LUS.WayPointTypeCollection.ToArray(Me.__ViaPoint)
        End Get
        Set
            Me.__ViaPoint = ZenvoRo.ORS.LUS.WayPointTypeCollection.FromArray(Value)
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ViaPoint() As ZenvoRo.ORS.LUS.WayPointTypeCollection
        Get
            ' Created on first read, so via points can be added without a Nothing check.
            If (Me.__ViaPoint Is Nothing) Then
                Me.__ViaPoint = New ZenvoRo.ORS.LUS.WayPointTypeCollection
            End If
            Return Me.__ViaPoint
        End Get
        Set
            Me.__ViaPoint = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("EndPoint", Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
    Public Property _EndPoint() As WayPointType
        Get
            Return Me.__EndPoint
        End Get
        Set
            Me.__EndPoint = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property EndPoint() As WayPointType
        Get
            ' Like StartPoint, reading EndPoint creates a point with stop True that will be
            ' written. Test _EndPoint instead when only checking.
            If (Me.__EndPoint Is Nothing) Then
                Me.__EndPoint = New WayPointType
            End If
            Return Me.__EndPoint
        End Get
        Set
            Me.__EndPoint = value
        End Set
    End Property
    
    Public Overridable ReadOnly Property Xml() As String
        Get
            ' Passes the runtime type to the serializer.
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    
    Public Shared Function FromXml(ByVal Xml As String) As WayPointListType
      ' CType throws if the XML does not produce a WayPointListType.
      Return CType(Serializer.FromXml(Xml, GetType(WayPointListType)), WayPointListType)
    End Function
    
    ''' <summary>
    ''' Written as xsi:schemaLocation with a fixed value. The empty setter discards values read from
    ''' XML but keeps the property writable, as XmlSerializer requires.
    ''' </summary>
    <XmlAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
    Public Overridable Property schemaLocation() As String
        Get
            Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
        End Get
        Set(ByVal Value As String)
        End Set
    End Property
End Class
End Namespace
