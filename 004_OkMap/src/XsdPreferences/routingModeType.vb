' Three routing choices serialized under their own names. XmlSerializer throws when a file holds
' any other text here.
Option Explicit On
Option Strict On

Namespace XsdPreferences
<System.Serializable()> Public Enum routingModeType
    <System.Xml.Serialization.XmlEnumAttribute("Track")> [Track]

    <System.Xml.Serialization.XmlEnumAttribute("TrackWaypoints")> [TrackWaypoints]

    <System.Xml.Serialization.XmlEnumAttribute("Route")> [Route]
End Enum
End Namespace
