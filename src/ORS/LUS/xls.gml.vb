Option Explicit On 
Option Strict On

Imports System.ComponentModel

Namespace ORS.LUS

''' <summary>
''' Altitude element. All of its content comes from DistanceType; this class adds only its own root
''' name and the fixed schema location.
''' </summary>
<Serializable(), System.Diagnostics.DebuggerStepThrough(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
 Xml.Serialization.XmlRoot("Altitude", Namespace:="http://www.opengis.net/xls", IsNullable:=False), _
 Xml.Serialization.XmlType(Namespace:="http://www.opengis.net/xls"), _
 DesignerCategory("code")> _
Public Class AltitudeType
   Inherits DistanceType

   Public Sub New()
      MyBase.New()
   End Sub
   ''' <summary>
   ''' Uses the runtime type, so members inherited from DistanceType are written too.
   ''' </summary>
   Public Overrides ReadOnly Property Xml() As String
      Get
         Return Serializer.ToXml(Me, Me.GetType)
      End Get
   End Property
   Public Shadows Shared Function FromXml(ByVal Xml As String) As AltitudeType
      Return CType(Serializer.FromXml(Xml, GetType(AltitudeType)), AltitudeType)
   End Function
   ''' <summary>
   ''' Fixed location written on every Altitude element; an assigned value is discarded.
   ''' </summary>
   <Xml.Serialization.XmlAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
   Public Overridable Property schemaLocation() As String
      Get
         Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
      End Get
      Set(ByVal Value As String)
      End Set
   End Property
End Class

''' <summary>
''' Speed element: a measure inherited from AbstractMeasureType plus a unit attribute.
''' </summary>
<Serializable(), System.Diagnostics.DebuggerStepThrough(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
 Xml.Serialization.XmlRoot("Speed", Namespace:="http://www.opengis.net/xls", IsNullable:=False), _
 Xml.Serialization.XmlType(Namespace:="http://www.opengis.net/xls"), _
 DesignerCategory("code")> _
Public Class SpeedType
    Inherits AbstractMeasureType

    ''' <summary>
    ''' Starts at KPH. As an enum it is always written, so a speed whose unit was never set reports
    ''' KPH.
    ''' </summary>
    Private __uom As SpeedUnitType = SpeedUnitType.KPH
    Public Sub New()
        MyBase.New()
    End Sub
    <Xml.Serialization.XmlAttribute()> _
    Public Property uom() As SpeedUnitType
Get
                   Return Me.__uom
               End Get
               Set(ByVal Value As SpeedUnitType)
                   Me.__uom = Value
               End Set
   End Property

   Public Overrides ReadOnly Property Xml() As String
      Get
         Return Serializer.ToXml(Me, Me.GetType)
      End Get
   End Property
   Public Shadows Shared Function FromXml(ByVal Xml As String) As SpeedType
      Return CType(Serializer.FromXml(Xml, GetType(SpeedType)), SpeedType)
   End Function
End Class
    
''' <summary>
''' Time stamp made of a start and an optional duration. XmlInclude lets a member typed
''' TimeStampType carry a TimeType, which is written with an xsi:type.
''' </summary>
<Serializable(), System.Diagnostics.DebuggerStepThrough(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
 Xml.Serialization.XmlRoot("TimeStamp", Namespace:="http://www.opengis.net/xls", IsNullable:=False), _
 Xml.Serialization.XmlType(Namespace:="http://www.opengis.net/xls"), _
 DesignerCategory("code"), _
 Xml.Serialization.XmlInclude(GetType(TimeType))> _
Public Class TimeStampType
''' <summary>
''' Date is a value type, so begin is always written. An unset stamp writes the Date default,
''' midnight on 1 January of year 1.
''' </summary>
Private __begin As Date
   Private __duration As String
   Public Sub New()
      MyBase.New()
   End Sub
  <Xml.Serialization.XmlAttribute()> _
  Public Property begin() As Date
Get
Return Me.__begin
End Get
Set(ByVal Value As Date)
Me.__begin = Value
End Set
End Property
''' <summary>
''' Text typed xs:duration, such as "PT1H30M". Nothing leaves the attribute out; the format is not
''' checked here.
''' </summary>
<Xml.Serialization.XmlAttribute(DataType:="duration")> _
  Public Property duration() As String
Get
Return Me.__duration
End Get
Set(ByVal Value As String)
Me.__duration = Value
End Set
End Property

Public Overridable ReadOnly Property Xml() As String
Get
Return Serializer.ToXml(Me, Me.GetType)
End Get
End Property
Public Shared Function FromXml(ByVal Xml As String) As TimeStampType
Return CType(Serializer.FromXml(Xml, GetType(TimeStampType)), TimeStampType)
End Function
''' <summary>
''' Same ignored-setter rule as the other message types: the constant is always written.
''' </summary>
<Xml.Serialization.XmlAttribute(Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
  Public Overridable Property schemaLocation() As String
Get
   Return "http://www.opengis.net/xls http://schemas.opengis.net/ols/1.1.0/LocationUtilityService.xsd"
End Get
Set(ByVal Value As String)
End Set
End Property
End Class

''' <summary>
''' Time element: everything a TimeStamp has, plus an offset from UTC. The schema location is
''' inherited from TimeStampType.
''' </summary>
<Serializable(), System.Diagnostics.DebuggerStepThrough(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("Director", "0.0.57.0"), _
 Xml.Serialization.XmlRoot("Time", Namespace:="http://www.opengis.net/xls", IsNullable:=False), _
 Xml.Serialization.XmlType(Namespace:="http://www.opengis.net/xls"), _
 DesignerCategory("code")> _
Public Class TimeType
    Inherits TimeStampType

    Private __utcOffset As String
    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Text typed xs:integer, so it may be negative, for example "-5". Nothing leaves the attribute
    ''' out.
    ''' </summary>
    <Xml.Serialization.XmlAttribute(DataType:="integer")> _
    Public Property utcOffset() As String
        Get
            Return Me.__utcOffset
        End Get
        Set(ByVal Value As String)
            Me.__utcOffset = Value
        End Set
    End Property

    Public Overrides ReadOnly Property Xml() As String
        Get
            Return Serializer.ToXml(Me, Me.GetType)
        End Get
    End Property
    ''' <summary>
    ''' Shadows the base's shared FromXml so a TimeType is returned directly.
    ''' </summary>
    Public Shadows Shared Function FromXml(ByVal Xml As String) As TimeType
        Return CType(Serializer.FromXml(Xml, GetType(TimeType)), TimeType)
    End Function
End Class


End Namespace
