' Stop-bit choices, serialized as one, two, none and onepointfive. Integer values follow
' declaration order, so one is 0.
Option Explicit On
Option Strict On

Namespace XsdPreferences
<System.Serializable()> Public Enum dataStopBitType
    <System.Xml.Serialization.XmlEnumAttribute("one")> [one]

    <System.Xml.Serialization.XmlEnumAttribute("two")> [two]

    <System.Xml.Serialization.XmlEnumAttribute("none")> [none]

    <System.Xml.Serialization.XmlEnumAttribute("onepointfive")> [onepointfive]
End Enum
End Namespace
