' Declares the style schema namespace constant and seven enums for alignment, fonts, line caps,
' text case and weight. Each member is tied by XmlEnum to the exact text XmlSerializer reads and
' writes. An XML value outside an enum's list makes deserialization fail, so a value added to the
' schema needs a matching member here.
Imports System.Xml.Schema
Imports System.Xml.Serialization
#If _ExcludeParentSchema <> 1 Then
Namespace XsdGpxStyle
Public Module Declarations
	Public Const SchemaVersion = "http://www.topografix.com/GPX/gpx_style/0/2"
End Module
<System.SerializableAttribute()> _
Public Enum alignType
	<XmlEnum(Name:="left")> left
	<XmlEnum(Name:="center")> center
	<XmlEnum(Name:="right")> right
End Enum

<System.SerializableAttribute()> _
Public Enum genericFontFamilyType
	<XmlEnum(Name:="serif")> serif
	''' <summary>
	''' The underscore is there because VB names can't contain a hyphen; XmlEnum keeps the XML text
	''' as sans-serif.
	''' </summary>
	<XmlEnum(Name:="sans-serif")> sans_serif
	<XmlEnum(Name:="cursive")> cursive
	<XmlEnum(Name:="fantasy")> fantasy
	<XmlEnum(Name:="monospace")> monospace
End Enum

<System.SerializableAttribute()> _
Public Enum linecapType
	<XmlEnum(Name:="butt")> butt
	<XmlEnum(Name:="round")> round
	<XmlEnum(Name:="square")> square
End Enum

<System.SerializableAttribute()> _
Public Enum styleType
	<XmlEnum(Name:="normal")> normal
	<XmlEnum(Name:="italic")> italic
End Enum

<System.SerializableAttribute()> _
Public Enum textTransformType
	<XmlEnum(Name:="capitalize")> capitalize
	<XmlEnum(Name:="uppercase")> uppercase
	<XmlEnum(Name:="lowercase")> lowercase
	<XmlEnum(Name:="none")> none
End Enum

<System.SerializableAttribute()> _
Public Enum vertical_alignType
	<XmlEnum(Name:="top")> top
	<XmlEnum(Name:="center")> center
	<XmlEnum(Name:="bottom")> bottom
End Enum

<System.SerializableAttribute()> _
Public Enum weightType
	<XmlEnum(Name:="normal")> normal
	<XmlEnum(Name:="bold")> bold
End Enum

End Namespace
#End If
