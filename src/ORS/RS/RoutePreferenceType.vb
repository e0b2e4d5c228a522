Imports System.Xml.Serialization

Namespace ORS.RS
''' <summary>
''' Route preference of a DetermineRouteRequest; RouteWorker asks Pedestrian for the foot route,
''' else Fastest. The serialized texts equal the member names.
''' </summary>
<System.SerializableAttribute()> _
<XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls")> _
Public Enum RoutePreferenceType

    Fastest

    Pedestrian
End Enum

''' <summary>
''' Style of a requested route map: the whole route or one maneuver.
''' </summary>
<System.SerializableAttribute()> _
<XmlTypeAttribute([Namespace]:="http://www.opengis.net/xls")> _
Public Enum RouteMapStyleType

    Overview

    Maneuver
End Enum

End Namespace
