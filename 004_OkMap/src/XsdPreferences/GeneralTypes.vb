' Holds the general section of a preferences XML document as objects that XmlSerializer reads and
' writes. generalType is that section's content, and customColorsType is a nested list of integer
' colours. Serialization goes through the public p-prefixed fields, which carry the element names,
' XSD data types and the shared preferences namespace; the same-named properties are marked
' XmlIgnore and exist for application code. For each value-type field with a companion
' ...Specified flag, the serializer writes the element only when the flag is true and sets the
' flag when it reads the element, and the properties set the flag whenever they assign. Nested
' settings objects and the colour list are created lazily by property getters, so reading one from
' code makes it non-Nothing and therefore written on the next save.
Option Strict On
Option Explicit On

Imports System.xml.serialization
Imports System

Namespace XsdPreferences

''' <summary>
''' The XmlType name and namespace must match the schema's generalType so this class can sit inside
''' a larger preferences document. EditorBrowsable Advanced only hides members from default
''' IntelliSense lists and has no effect on the XML. Serializable concerns runtime formatters, not
''' XmlSerializer.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.mapsuite.example/xsd/preferences/1/1", TypeName:="generalType"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class generalType
    
    ''' <summary>
    ''' Strings have no Specified companion. With IsNullable false, a Nothing value is left out of
    ''' the XML rather than written as a nil element, and an element that is absent when reading
    ''' leaves the field Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("language", DataType:="string", [Namespace]:="http://www.mapsuite.example/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, ElementName:="language"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public planguage As  _
            String
    
    ''' <summary>
    ''' For this and the other flagged value types, the element is written only when the matching
    ''' Specified field is true. A freshly constructed object therefore writes no
    ''' restoreLastSessionOnStartup element at all, even though the field reads False.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("restoreLastSessionOnStartup", DataType:="boolean", [Namespace]:="http://www.mapsuite.example/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, ElementName:="restoreLastSessionOnStartup"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public prestoreLastSessionOnStartup As  _
            Boolean
    
    ''' <summary>
    ''' XmlSerializer pairs this flag with the field above by the rule "member name plus Specified".
    ''' Renaming one without the other breaks the pairing, and the element would then be written on
    ''' every save. XmlIgnore keeps the flag itself out of the XML.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public prestoreLastSessionOnStartupSpecified As  _
            Boolean
    
    ''' <summary>
    ''' Example: setting checkNewVersion = False through the property sets both fields, so the file
    ''' gets a checkNewVersion element holding false. Assigning pcheckNewVersion directly leaves the
    ''' flag False, and nothing is written.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("checkNewVersion", DataType:="boolean", [Namespace]:="http://www.mapsuite.example/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, ElementName:="checkNewVersion"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pcheckNewVersion As  _
            Boolean
    
    ''' <summary>
    ''' After reading a file that lacks checkNewVersion, this flag stays False and pcheckNewVersion
    ''' keeps its default False. Only this flag tells an explicit false apart from a missing value.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pcheckNewVersionSpecified As  _
            Boolean
    
    ''' <summary>
    ''' Same flagged-boolean pattern. A boolean element holding text other than true, false, 1 or 0
    ''' makes deserialization fail instead of falling back to a default.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("fileManagerOnStartup", DataType:="boolean", [Namespace]:="http://www.mapsuite.example/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, ElementName:="fileManagerOnStartup"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pfileManagerOnStartup As  _
            Boolean
    
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pfileManagerOnStartupSpecified As  _
            Boolean
    
    ''' <summary>
    ''' The XML element is named receiveBelriFenRemoteDataOnStartup while the field and property use
    ''' a different name. Files are matched on the element name, so that string is what must stay
    ''' unchanged for existing preference files to load this value.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("receiveBelriFenRemoteDataOnStartup", DataType:="boolean", [Namespace]:="http://www.mapsuite.example/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, ElementName:="receiveBelriFenRemoteDataOnStartup"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public preceiveOkMapRemoteDataOnStartup As  _
            Boolean
    
    ''' <summary>
    ''' Its name follows the field, not the element, because the Specified pairing is made on member
    ''' names rather than XML names.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public preceiveOkMapRemoteDataOnStartupSpecified As  _
            Boolean
    
    ''' <summary>
    ''' Element name and field name differ only by the p prefix, as for most settings here. Casing
    ''' matters: XML names are case-sensitive, so a file with gpsWithProprietaryProtocol would not
    ''' fill this field.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("GPSWithProprietaryProtocol", DataType:="boolean", [Namespace]:="http://www.mapsuite.example/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, ElementName:="GPSWithProprietaryProtocol"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pGPSWithProprietaryProtocol As  _
            Boolean
    
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pGPSWithProprietaryProtocolSpecified As  _
            Boolean
    
    <System.Xml.Serialization.XmlElementAttribute("mapSettingsOnLoad", DataType:="boolean", [Namespace]:="http://www.mapsuite.example/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, ElementName:="mapSettingsOnLoad"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pmapSettingsOnLoad As  _
            Boolean
    
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pmapSettingsOnLoadSpecified As  _
            Boolean
    
    ''' <summary>
    ''' If askBeforeExit is missing from the file, this field and paskBeforeExitSpecified both stay
    ''' False after reading.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("askBeforeExit", DataType:="boolean", [Namespace]:="http://www.mapsuite.example/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, ElementName:="askBeforeExit"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public paskBeforeExit As  _
            Boolean
    
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public paskBeforeExitSpecified As  _
            Boolean
    
    <System.Xml.Serialization.XmlElementAttribute("undoRedoOnGpxChanges", DataType:="boolean", [Namespace]:="http://www.mapsuite.example/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, ElementName:="undoRedoOnGpxChanges"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pundoRedoOnGpxChanges As  _
            Boolean
    
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pundoRedoOnGpxChangesSpecified As  _
            Boolean
    
    ''' <summary>
    ''' This is stored as free text. The class keeps whatever string is read or assigned and checks
    ''' it against no set of allowed values, so any interpretation happens in the code that reads
    ''' it.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("behaviorOnFileOutsideChanged", DataType:="string", [Namespace]:="http://www.mapsuite.example/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, ElementName:="behaviorOnFileOutsideChanged"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pbehaviorOnFileOutsideChanged As  _
            String
    
    <System.Xml.Serialization.XmlElementAttribute("behaviorOnLoadingGpx", DataType:="string", [Namespace]:="http://www.mapsuite.example/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, ElementName:="behaviorOnLoadingGpx"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pbehaviorOnLoadingGpx As  _
            String
    
    ''' <summary>
    ''' Each of the three viewDegree integers has its own Specified flag, so any subset can appear
    ''' in a file. A missing one reads back as 0 with its flag False.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("viewDegree", DataType:="int", [Namespace]:="http://www.mapsuite.example/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, ElementName:="viewDegree"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pviewDegree As  _
            Integer
    
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pviewDegreeSpecified As  _
            Boolean
    
    <System.Xml.Serialization.XmlElementAttribute("viewDegree2", DataType:="int", [Namespace]:="http://www.mapsuite.example/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, ElementName:="viewDegree2"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pviewDegree2 As  _
            Integer
    
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pviewDegree2Specified As  _
            Boolean
    
    <System.Xml.Serialization.XmlElementAttribute("viewDegree3", DataType:="int", [Namespace]:="http://www.mapsuite.example/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, ElementName:="viewDegree3"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pviewDegree3 As  _
            Integer
    
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pviewDegree3Specified As  _
            Boolean
    
    ''' <summary>
    ''' An int element whose text is not a valid 32-bit integer, such as 3.5 or a value above
    ''' 2147483647, makes the whole deserialization fail rather than being rounded or clipped.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("defBoxCoordTab", DataType:="int", [Namespace]:="http://www.mapsuite.example/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, ElementName:="defBoxCoordTab"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pdefBoxCoordTab As  _
            Integer
    
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pdefBoxCoordTabSpecified As  _
            Boolean
    
    ''' <summary>
    ''' defNorthSouth and defEastWest are strings, unlike the int settings around them. Their
    ''' presence in the output depends only on whether they are Nothing, not on a flag.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("defNorthSouth", DataType:="string", [Namespace]:="http://www.mapsuite.example/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, ElementName:="defNorthSouth"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pdefNorthSouth As  _
            String
    
    <System.Xml.Serialization.XmlElementAttribute("defEastWest", DataType:="string", [Namespace]:="http://www.mapsuite.example/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, ElementName:="defEastWest"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pdefEastWest As  _
            String
    
    ''' <summary>
    ''' The viewDecimal group is five independent int settings, each with its own flag. Setting one
    ''' through its property does not mark the others, so a save writes only those that were read or
    ''' assigned.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("viewDecimalDeg", DataType:="int", [Namespace]:="http://www.mapsuite.example/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, ElementName:="viewDecimalDeg"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pviewDecimalDeg As  _
            Integer
    
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pviewDecimalDegSpecified As  _
            Boolean
    
    <System.Xml.Serialization.XmlElementAttribute("viewDecimalMin", DataType:="int", [Namespace]:="http://www.mapsuite.example/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, ElementName:="viewDecimalMin"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pviewDecimalMin As  _
            Integer
    
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pviewDecimalMinSpecified As  _
            Boolean
    
    <System.Xml.Serialization.XmlElementAttribute("viewDecimalSec", DataType:="int", [Namespace]:="http://www.mapsuite.example/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, ElementName:="viewDecimalSec"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pviewDecimalSec As  _
            Integer
    
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pviewDecimalSecSpecified As  _
            Boolean
    
    <System.Xml.Serialization.XmlElementAttribute("viewDecimalRad", DataType:="int", [Namespace]:="http://www.mapsuite.example/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, ElementName:="viewDecimalRad"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pviewDecimalRad As  _
            Integer
    
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pviewDecimalRadSpecified As  _
            Boolean
    
    <System.Xml.Serialization.XmlElementAttribute("viewDecimalMet", DataType:="int", [Namespace]:="http://www.mapsuite.example/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, ElementName:="viewDecimalMet"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pviewDecimalMet As  _
            Integer
    
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pviewDecimalMetSpecified As  _
            Boolean
    
    ''' <summary>
    ''' Decimal with xsd:decimal keeps the text's digits exactly, with no binary floating-point
    ''' rounding. For example, homeLon read as 7.6862 is held as exactly 7.6862 and written back the
    ''' same way.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("homeLon", DataType:="decimal", [Namespace]:="http://www.mapsuite.example/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, ElementName:="homeLon"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public phomeLon As  _
            Decimal
    
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public phomeLonSpecified As  _
            Boolean
    
    ''' <summary>
    ''' homeLat and homeLon have separate flags, so a file can hold one without the other. A home
    ''' position is complete only when both phomeLonSpecified and phomeLatSpecified are true.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("homeLat", DataType:="decimal", [Namespace]:="http://www.mapsuite.example/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, ElementName:="homeLat"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public phomeLat As  _
            Decimal
    
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public phomeLatSpecified As  _
            Boolean
    
    ''' <summary>
    ''' theme is written only when non-Nothing. The value round-trips as text with no checking here.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("theme", DataType:="string", [Namespace]:="http://www.mapsuite.example/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, ElementName:="theme"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public ptheme As  _
            String
    
    ''' <summary>
    ''' Scale of the forms in percent, as FunctionsResolution takes it; 100 when the file has none.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("scalePercent", DataType:="int", [Namespace]:="http://www.mapsuite.example/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, ElementName:="scalePercent"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pscalePercent As  _
            Integer = 100
    
    ''' <summary>
    ''' Complex elements give their type through Type:=GetType(...) and have no Specified flag. A
    ''' Nothing field writes no gridLon element, and any non-Nothing object is written as a nested
    ''' element containing its own members.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("gridLon", [Namespace]:="http://www.mapsuite.example/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Type:=GetType(gridLonType)),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pgridLon As  _
            gridLonType
    
    <System.Xml.Serialization.XmlElementAttribute("gridLat", [Namespace]:="http://www.mapsuite.example/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Type:=GetType(gridLatType)),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pgridLat As  _
            gridLatType
    
    ''' <summary>
    ''' gridStdLon and gridStdLat are separate objects from gridLon and gridLat. Each is created,
    ''' read and written on its own.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("gridStdLon", [Namespace]:="http://www.mapsuite.example/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Type:=GetType(gridStdLonType)),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pgridStdLon As  _
            gridStdLonType
    
    <System.Xml.Serialization.XmlElementAttribute("gridStdLat", [Namespace]:="http://www.mapsuite.example/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Type:=GetType(gridStdLatType)),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pgridStdLat As  _
            gridStdLatType
    
    <System.Xml.Serialization.XmlElementAttribute("gridLonLatLab", [Namespace]:="http://www.mapsuite.example/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Type:=GetType(gridLonLatLabType)),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pgridLonLatLab As  _
            gridLonLatLabType
    
    ''' <summary>
    ''' Although it sits among the grid objects, this is a plain int with a flag. It follows the
    ''' value-type rule (written only when flagged) rather than the rule for nested objects.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("gridLonLatCoordFormat", DataType:="int", [Namespace]:="http://www.mapsuite.example/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, ElementName:="gridLonLatCoordFormat"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pgridLonLatCoordFormat As  _
            Integer
    
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pgridLonLatCoordFormatSpecified As  _
            Boolean
    
    ''' <summary>
    ''' gridNorth, gridEast and gridMetLab follow the same nested-object rule as the
    ''' longitude/latitude grid elements above them.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("gridNorth", [Namespace]:="http://www.mapsuite.example/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Type:=GetType(gridNorthType)),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pgridNorth As  _
            gridNorthType
    
    <System.Xml.Serialization.XmlElementAttribute("gridEast", [Namespace]:="http://www.mapsuite.example/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Type:=GetType(gridEastType)),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pgridEast As  _
            gridEastType
    
    <System.Xml.Serialization.XmlElementAttribute("gridMetLab", [Namespace]:="http://www.mapsuite.example/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Type:=GetType(gridMetLabType)),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pgridMetLab As  _
            gridMetLabType
    
    <System.Xml.Serialization.XmlElementAttribute("defProj", [Namespace]:="http://www.mapsuite.example/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Type:=GetType(defProjType)),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pdefProj As  _
            defProjType
    
    ''' <summary>
    ''' customColors points at the wrapper class at the end of the file. The wrapper, not this
    ''' class, owns the list of colour integers.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("customColors", [Namespace]:="http://www.mapsuite.example/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Type:=GetType(customColorsType)),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pcustomColors As  _
            customColorsType
    
    ''' <summary>
    ''' statusBarMode is stored as a bare integer. This class assigns no meaning to particular
    ''' values and accepts any Integer.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("statusBarMode", DataType:="int", [Namespace]:="http://www.mapsuite.example/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, ElementName:="statusBarMode"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pstatusBarMode As  _
            Integer
    
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pstatusBarModeSpecified As  _
            Boolean
    
    ''' <summary>
    ''' Unlike the flagged value-type properties, the string properties only copy the value; there
    ''' is no flag to maintain. Assigning Nothing is how a string setting is dropped from the next
    ''' save.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property language() As String
        Get
            Return Me.planguage
        End Get
        Set
            Me.planguage = value
        End Set
    End Property
    
    ''' <summary>
    ''' Each setter whose field has a Specified companion sets that flag alongside the value, and
    ''' none of these setters ever clears it. Once assigned, even False keeps the element in the
    ''' output until code resets the Specified field directly.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property restoreLastSessionOnStartup() As Boolean
        Get
            ' The getter ignores the flag. For an absent element it returns False, which looks the
            ' same here as an explicitly stored false.
            Return Me.prestoreLastSessionOnStartup
        End Get
        Set
            Me.prestoreLastSessionOnStartup = value
            Me.prestoreLastSessionOnStartupSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property checkNewVersion() As Boolean
        Get
            Return Me.pcheckNewVersion
        End Get
        Set
            Me.pcheckNewVersion = value
            Me.pcheckNewVersionSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property fileManagerOnStartup() As Boolean
        Get
            Return Me.pfileManagerOnStartup
        End Get
        Set
            Me.pfileManagerOnStartup = value
            Me.pfileManagerOnStartupSpecified = true
        End Set
    End Property
    
    ''' <summary>
    ''' The property carries the field's name. The differing XML name exists only in the field's
    ''' attribute, so code and files use two different names for the same setting.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property receiveOkMapRemoteDataOnStartup() As Boolean
        Get
            Return Me.preceiveOkMapRemoteDataOnStartup
        End Get
        Set
            Me.preceiveOkMapRemoteDataOnStartup = value
            Me.preceiveOkMapRemoteDataOnStartupSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property GPSWithProprietaryProtocol() As Boolean
        Get
            Return Me.pGPSWithProprietaryProtocol
        End Get
        Set
            Me.pGPSWithProprietaryProtocol = value
            Me.pGPSWithProprietaryProtocolSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property mapSettingsOnLoad() As Boolean
        Get
            Return Me.pmapSettingsOnLoad
        End Get
        Set
            Me.pmapSettingsOnLoad = value
            Me.pmapSettingsOnLoadSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property askBeforeExit() As Boolean
        Get
            Return Me.paskBeforeExit
        End Get
        Set
            Me.paskBeforeExit = value
            Me.paskBeforeExitSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property undoRedoOnGpxChanges() As Boolean
        Get
            Return Me.pundoRedoOnGpxChanges
        End Get
        Set
            Me.pundoRedoOnGpxChanges = value
            Me.pundoRedoOnGpxChangesSpecified = true
        End Set
    End Property
    
    ''' <summary>
    ''' A plain pass-through. Any string, including one the rest of the program does not recognise,
    ''' is stored and later saved unchanged.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property behaviorOnFileOutsideChanged() As String
        Get
            Return Me.pbehaviorOnFileOutsideChanged
        End Get
        Set
            Me.pbehaviorOnFileOutsideChanged = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property behaviorOnLoadingGpx() As String
        Get
            Return Me.pbehaviorOnLoadingGpx
        End Get
        Set
            Me.pbehaviorOnLoadingGpx = value
        End Set
    End Property
    
    ''' <summary>
    ''' Returns 0 when the file had no viewDegree element. Check pviewDegreeSpecified when 0 could
    ''' also be a real value.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property viewDegree() As Integer
        Get
            Return Me.pviewDegree
        End Get
        Set
            Me.pviewDegree = value
            Me.pviewDegreeSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property viewDegree2() As Integer
        Get
            Return Me.pviewDegree2
        End Get
        Set
            Me.pviewDegree2 = value
            Me.pviewDegree2Specified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property viewDegree3() As Integer
        Get
            Return Me.pviewDegree3
        End Get
        Set
            Me.pviewDegree3 = value
            Me.pviewDegree3Specified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property defBoxCoordTab() As Integer
        Get
            Return Me.pdefBoxCoordTab
        End Get
        Set
            Me.pdefBoxCoordTab = value
            Me.pdefBoxCoordTabSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property defNorthSouth() As String
        Get
            Return Me.pdefNorthSouth
        End Get
        Set
            Me.pdefNorthSouth = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property defEastWest() As String
        Get
            Return Me.pdefEastWest
        End Get
        Set
            Me.pdefEastWest = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property viewDecimalDeg() As Integer
        Get
            Return Me.pviewDecimalDeg
        End Get
        Set
            Me.pviewDecimalDeg = value
            Me.pviewDecimalDegSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property viewDecimalMin() As Integer
        Get
            Return Me.pviewDecimalMin
        End Get
        Set
            Me.pviewDecimalMin = value
            Me.pviewDecimalMinSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property viewDecimalSec() As Integer
        Get
            Return Me.pviewDecimalSec
        End Get
        Set
            Me.pviewDecimalSec = value
            Me.pviewDecimalSecSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property viewDecimalRad() As Integer
        Get
            Return Me.pviewDecimalRad
        End Get
        Set
            Me.pviewDecimalRad = value
            Me.pviewDecimalRadSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property viewDecimalMet() As Integer
        Get
            Return Me.pviewDecimalMet
        End Get
        Set
            Me.pviewDecimalMet = value
            Me.pviewDecimalMetSpecified = true
        End Set
    End Property
    
    ''' <summary>
    ''' Setting homeLon marks only phomeLonSpecified. homeLat must be assigned separately for both
    ''' coordinates to be saved.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property homeLon() As Decimal
        Get
            Return Me.phomeLon
        End Get
        Set
            Me.phomeLon = value
            Me.phomeLonSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property homeLat() As Decimal
        Get
            Return Me.phomeLat
        End Get
        Set
            Me.phomeLat = value
            Me.phomeLatSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property theme() As String
        Get
            Return Me.ptheme
        End Get
        Set
            Me.ptheme = value
        End Set
    End Property
    
    ''' <summary>
    ''' scalePercent is the only Integer here without a Specified flag. Its setter touches nothing
    ''' else, and the value is written on every save, including the initial 100 of an object that
    ''' was never changed.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property scalePercent() As Integer
        Get
            Return Me.pscalePercent
        End Get
        Set
            Me.pscalePercent = value
        End Set
    End Property
    
    ''' <summary>
    ''' The getter creates an empty gridLonType on first read and stores it. Merely reading gridLon
    ''' from code therefore makes the field non-Nothing, and the next save writes a gridLon element
    ''' even if none of its members were changed.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property gridLon() As gridLonType
        Get
            If (Me.pgridLon Is Nothing) Then
                Me.pgridLon = New gridLonType
            End If
            Return Me.pgridLon
        End Get
        Set
            ' Assigning Nothing removes the element from the next save, but only until the next
            ' get, which puts a new empty object back.
            Me.pgridLon = value
        End Set
    End Property
    
    ''' <summary>
    ''' Same lazy creation as gridLon. The object returned is the stored instance, so changes made
    ''' to it are what the next save writes.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property gridLat() As gridLatType
        Get
            If (Me.pgridLat Is Nothing) Then
                Me.pgridLat = New gridLatType
            End If
            Return Me.pgridLat
        End Get
        Set
            Me.pgridLat = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property gridStdLon() As gridStdLonType
        Get
            If (Me.pgridStdLon Is Nothing) Then
                Me.pgridStdLon = New gridStdLonType
            End If
            Return Me.pgridStdLon
        End Get
        Set
            Me.pgridStdLon = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property gridStdLat() As gridStdLatType
        Get
            If (Me.pgridStdLat Is Nothing) Then
                Me.pgridStdLat = New gridStdLatType
            End If
            Return Me.pgridStdLat
        End Get
        Set
            Me.pgridStdLat = value
        End Set
    End Property
    
    ''' <summary>
    ''' Lazily created like the other grid objects. Code that only wants to test whether a file
    ''' contained gridLonLatLab must look at pgridLonLatLab, because this getter never returns
    ''' Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property gridLonLatLab() As gridLonLatLabType
        Get
            If (Me.pgridLonLatLab Is Nothing) Then
                Me.pgridLonLatLab = New gridLonLatLabType
            End If
            Return Me.pgridLonLatLab
        End Get
        Set
            Me.pgridLonLatLab = value
        End Set
    End Property
    
    ''' <summary>
    ''' Setting this marks pgridLonLatCoordFormatSpecified, so the value is written even when it is
    ''' 0.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property gridLonLatCoordFormat() As Integer
        Get
            Return Me.pgridLonLatCoordFormat
        End Get
        Set
            Me.pgridLonLatCoordFormat = value
            Me.pgridLonLatCoordFormatSpecified = true
        End Set
    End Property
    
    ''' <summary>
    ''' Reading gridNorth, gridEast or gridMetLab, even just to inspect it, commits that element to
    ''' the next save.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property gridNorth() As gridNorthType
        Get
            If (Me.pgridNorth Is Nothing) Then
                Me.pgridNorth = New gridNorthType
            End If
            Return Me.pgridNorth
        End Get
        Set
            Me.pgridNorth = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property gridEast() As gridEastType
        Get
            If (Me.pgridEast Is Nothing) Then
                Me.pgridEast = New gridEastType
            End If
            Return Me.pgridEast
        End Get
        Set
            Me.pgridEast = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property gridMetLab() As gridMetLabType
        Get
            If (Me.pgridMetLab Is Nothing) Then
                Me.pgridMetLab = New gridMetLabType
            End If
            Return Me.pgridMetLab
        End Get
        Set
            Me.pgridMetLab = value
        End Set
    End Property
    
    ''' <summary>
    ''' defProj follows the same lazy pattern. A getter call on a preferences object loaded from a
    ''' file without defProj yields a fresh default defProjType rather than Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property defProj() As defProjType
        Get
            If (Me.pdefProj Is Nothing) Then
                Me.pdefProj = New defProjType
            End If
            Return Me.pdefProj
        End Get
        Set
            Me.pdefProj = value
        End Set
    End Property
    
    ''' <summary>
    ''' Reading customColors to add a colour creates the wrapper, and so a customColors element on
    ''' the next save, even if no colour is added. The wrapper's own list is created lazily one
    ''' level further down.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property customColors() As customColorsType
        Get
            If (Me.pcustomColors Is Nothing) Then
                Me.pcustomColors = New customColorsType
            End If
            Return Me.pcustomColors
        End Get
        Set
            Me.pcustomColors = value
        End Set
    End Property
    
    ''' <summary>
    ''' statusBarMode is the last flagged setting. Assigning it marks pstatusBarModeSpecified so the
    ''' value is saved.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property statusBarMode() As Integer
        Get
            Return Me.pstatusBarMode
        End Get
        Set
            Me.pstatusBarMode = value
            Me.pstatusBarModeSpecified = true
        End Set
    End Property
End Class

''' <summary>
''' Written as an element whose children are the customColor integers. It exposes list-style members
''' that all forward to one inner collection.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.mapsuite.example/xsd/preferences/1/1", TypeName:="customColorsType"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class customColorsType
    Inherits Object
    
    ''' <summary>
    ''' XmlElement with GetType(Integer) makes each Integer item a customColor element placed
    ''' directly inside customColors, with no extra wrapper element between them. An empty
    ''' collection writes an empty customColors element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("customColor", GetType(Integer), DataType:="int", [Namespace]:="http://www.mapsuite.example/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, ElementName:="customColor"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pcustomColorCollection As  _
            customColorCollection
    
    ''' <summary>
    ''' DispId(-4) marks this as the COM enumeration member, so COM callers can iterate the colours
    ''' with For Each. Enumeration is delegated entirely to the inner collection.
    ''' </summary>
    <System.Runtime.InteropServices.DispId(-4)>  _
    Public Function GetEnumerator() As System.Collections.IEnumerator
        Return Me.customColorCollection.GetEnumerator
    End Function
    
    ''' <summary>
    ''' Add, Item, Count and Clear all go through the customColorCollection property. The inner list
    ''' is therefore created on first use, and none of them meet a Nothing field. Add returns
    ''' whatever the inner collection's Add returns.
    ''' </summary>
    Public Function Add(Byval obj As Integer) As Integer
        Return Me.customColorCollection.Add(obj)
    End Function
    
    ''' <summary>
    ''' Read-only indexer. There is no way to overwrite a colour in place through this wrapper; that
    ''' needs the inner collection from the customColorCollection property.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Default Public ReadOnly Property Item(Byval index As Integer) As Integer
        Get
            Return Me.customColorCollection(index)
        End Get
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property Count() As Integer
        Get
            Return Me.customColorCollection.Count
        End Get
    End Property
    
    ''' <summary>
    ''' Clear empties the list but keeps the wrapper non-Nothing, so a save after Clear still writes
    ''' an empty customColors element rather than omitting it.
    ''' </summary>
    Public Sub Clear()
        Me.customColorCollection.Clear
    End Sub
    
    ''' <summary>
    ''' Looks up the value at index before removing anything, so a bad index fails in the lookup and
    ''' the list is left as it was. The removal is then by value. For example, with colours {255, 0,
    ''' 255}, Remove(2) reads 255 and asks the collection to remove 255; which of the two equal
    ''' entries goes depends on that collection's Remove.
    ''' </summary>
    Public Function Remove(Byval index As Integer) As Integer
        Dim returnVal As Integer = Me(index)
        ' Assigning to the function name sets the return value early. The removal on the next line
        ' still runs before the function returns.
        Remove = returnVal
        Me.customColorCollection.Remove(returnVal)
    End Function
    
    ''' <summary>
    ''' Overload resolution sends an Integer argument to the index overload above, so removing by
    ''' value needs the value typed as Object. With Option Strict On, CInt is needed here: it turns
    ''' Nothing into 0, rounds a Double 2.5 to 2, and throws for text it cannot convert.
    ''' </summary>
    Public Sub Remove(Byval obj As Object)
        Me.customColorCollection.Remove(CInt(obj))
    End Sub
    
    ''' <summary>
    ''' XmlSerializer works on pcustomColorCollection directly, not on this property. Setting the
    ''' property replaces the whole list, and setting Nothing makes the next access create an empty
    ''' one.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property customColorCollection() As customColorCollection
        Get
            If (Me.pcustomColorCollection Is Nothing) Then
                Me.pcustomColorCollection = New customColorCollection
            End If
            Return Me.pcustomColorCollection
        End Get
        Set
            Me.pcustomColorCollection = value
        End Set
    End Property
End Class

End Namespace
