' Lists the parity choices none, odd, even, mark and space, with XmlEnum fixing their lowercase
' XML text. Integer values follow declaration order, so odd is 0.
Option Explicit On
Option Strict On

Namespace XsdPreferences
<System.Serializable()> Public Enum dataParityType
    <System.Xml.Serialization.XmlEnumAttribute("odd")> [odd]

    <System.Xml.Serialization.XmlEnumAttribute("even")> [even]

    <System.Xml.Serialization.XmlEnumAttribute("mark")> [mark]

    <System.Xml.Serialization.XmlEnumAttribute("none")> [none]

    <System.Xml.Serialization.XmlEnumAttribute("space")> [space]
End Enum
End Namespace
