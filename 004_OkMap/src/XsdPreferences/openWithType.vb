' Three choices serialized under their own names. XmlSerializer throws when a file holds any other
' text here.
Option Explicit On
Option Strict On

Namespace XsdPreferences
<System.Serializable()> Public Enum openWithType
    <System.Xml.Serialization.XmlEnumAttribute("Photo")> [Photo]

    <System.Xml.Serialization.XmlEnumAttribute("PhotoLegacy")> [PhotoLegacy]

    <System.Xml.Serialization.XmlEnumAttribute("AssociatedApp")> [AssociatedApp]
End Enum
End Namespace
