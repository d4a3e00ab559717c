' Holds a set of on/off display preferences as a plain data object that XmlSerializer maps to and
' from a viewType element in the preferences schema namespace. Each setting is a public Boolean
' field written as a qualified child element. Each field is paired with a same-named field ending
' in "Specified", which the serializer checks to decide whether the element is emitted and sets
' when the element is read. The wrapper properties at the end are hidden from the serializer, and
' their setters store the value and raise the matching Specified flag, so anything assigned
' through a property is written on the next save. Loading bypasses the properties and fills the
' fields directly.
Imports System
Imports System.ComponentModel
Imports System.Xml
Imports System.Xml.Schema
Imports System.Xml.Serialization


Namespace XsdPreferences
    
    ''' <summary>
    ''' Serializable lets field-based serializers copy every field, values and flags alike. XmlType
    ''' fixes the schema type name and namespace used wherever this class is mapped, independent of
    ''' the VB class name. There is no constructor, so every field starts False, and a new instance
    ''' serializes as an empty viewType element until some setting is assigned through a property or
    ''' has its flag raised.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="viewType", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class viewType
        
        ''' <summary>
        ''' First of the value fields, all of which share this attribute pattern. DataType "boolean"
        ''' makes the serializer write the text "true" or "false". On reading, XmlConvert rules
        ''' apply, which also accept "1" and "0", so
        ''' &lt;viewNavProxCircle&gt;1&lt;/viewNavProxCircle&gt; loads as True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="viewNavProxCircle", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewNavProxCircle As Boolean
        
        ''' <summary>
        ''' XmlSerializer treats a Boolean member named after another member plus "Specified" as
        ''' that member's presence flag, and XmlIgnore keeps the flag itself out of the XML. If the
        ''' pairing were lost, pviewNavProxCircle would be written on every save, because a
        ''' non-nullable Boolean has no other way to be left out.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewNavProxCircleSpecified As Boolean
        
        ''' <summary>
        ''' After a read, absence and an explicit false look the same in this field. A missing
        ''' viewNavBearing element leaves it False with its flag False, while
        ''' &lt;viewNavBearing&gt;false&lt;/viewNavBearing&gt; leaves it False with its flag True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="viewNavBearing", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewNavBearing As Boolean
        
        ''' <summary>
        ''' The serializer sets this True only when the viewNavBearing element is present in the
        ''' input, so after a load it tells whether the file carried this setting at all.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewNavBearingSpecified As Boolean
        
        ''' <summary>
        ''' XmlSerializer writes the elements in the order it reflects these fields, which here
        ''' follows their declaration, so moving this field moves viewMapsBounds within the written
        ''' viewType element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="viewMapsBounds", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewMapsBounds As Boolean
        
        ''' <summary>
        ''' On save, False here drops viewMapsBounds whatever its value. With pviewMapsBounds True
        ''' and this flag False, nothing is written, and reloading that file gives False for the
        ''' setting.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewMapsBoundsSpecified As Boolean
        
        ''' <summary>
        ''' The XML is matched against ElementName, not the field name. Renaming pviewMapsLab leaves
        ''' files unaffected as long as its Specified partner is renamed with it, but editing the
        ''' "viewMapsLab" string makes existing files load this setting as unspecified.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="viewMapsLab", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewMapsLab As Boolean
        
        ''' <summary>
        ''' Assigning pviewMapsLab directly, rather than through the viewMapsLab property, leaves
        ''' this flag as it was, so the new value reaches the file only if the flag is already True.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewMapsLabSpecified As Boolean
        
        ''' <summary>
        ''' IsNullable false means no xsi:nil is ever written for viewGpxBounds. A Boolean cannot
        ''' hold Nothing in any case, so absence is expressed only through pviewGpxBoundsSpecified.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="viewGpxBounds", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewGpxBounds As Boolean
        
        ''' <summary>
        ''' Because the class is Serializable, field-level serialization carries this flag along
        ''' with the value, so a copy made that way omits or writes viewGpxBounds exactly as the
        ''' source would.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewGpxBoundsSpecified As Boolean
        
        ''' <summary>
        ''' Form Qualified with the namespace argument places viewGpxLab in the preferences
        ''' namespace. An unqualified viewGpxLab element in the input does not match this field, is
        ''' passed over by the serializer, and leaves both fields False.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="viewGpxLab", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewGpxLab As Boolean
        
        ''' <summary>
        ''' Comparing two instances setting by setting needs both fields, because equal pviewGpxLab
        ''' values with different flags still produce different XML.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewGpxLabSpecified As Boolean
        
        ''' <summary>
        ''' False, the Boolean default, is what a fresh instance or a file lacking viewDemBounds
        ''' reports. No DefaultValue attribute is declared, so a caller that wants another fallback
        ''' has to test pviewDemBoundsSpecified and apply it itself.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="viewDemBounds", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewDemBounds As Boolean
        
        ''' <summary>
        ''' No member of this class ever sets a Specified flag back to False. Once viewDemBounds has
        ''' been assigned through its property, the element is written on every later save of this
        ''' instance unless this field is cleared directly.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewDemBoundsSpecified As Boolean
        
        ''' <summary>
        ''' The pair this field forms with pviewDemLabSpecified is independent of pviewDemBounds, so
        ''' either setting can be present in a file without the other.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="viewDemLab", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewDemLab As Boolean
        
        ''' <summary>
        ''' Paired with pviewDemLab by spelling alone: the serializer looks for exactly pviewDemLab
        ''' followed by "Specified", so both names must change together.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewDemLabSpecified As Boolean
        
        ''' <summary>
        ''' EditorBrowsable Advanced is set on the class and on every field but on none of the
        ''' properties. It hides the raw storage from code completion when advanced members are
        ''' filtered, leaving the viewNorth property as the visible way in.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="viewNorth", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewNorth As Boolean
        
        ''' <summary>
        ''' Round-trip example: loading &lt;viewNorth&gt;false&lt;/viewNorth&gt; sets this True and
        ''' pviewNorth False. Saving the same object then writes the element back, so an explicit
        ''' false is preserved.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewNorthSpecified As Boolean
        
        ''' <summary>
        ''' This is a public field because the serializer maps public fields directly. The
        ''' same-named viewScale property is XmlIgnore, so this field is the only member carrying
        ''' the viewScale element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="viewScale", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewScale As Boolean
        
        ''' <summary>
        ''' Whether viewScale is written depends on this flag alone; the serializer does not compare
        ''' pviewScale with any default value.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewScaleSpecified As Boolean
        
        ''' <summary>
        ''' Each setting is stored independently. This class enforces no link between pviewWaypoints
        ''' and pviewWaypointsProxCircle or pviewWaypointsLab, so any of them may be present or
        ''' absent in a file.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="viewWaypoints", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewWaypoints As Boolean
        
        ''' <summary>
        ''' Example: an instance where only viewWaypoints was assigned True serializes to a viewType
        ''' element holding just &lt;viewWaypoints&gt;true&lt;/viewWaypoints&gt;, because every
        ''' other flag is still False.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewWaypointsSpecified As Boolean
        
        ''' <summary>
        ''' Given declaration order, viewWaypointsProxCircle is written between viewWaypoints and
        ''' viewRoutes. viewWaypointsLab is declared much later, after the track fields.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="viewWaypointsProxCircle", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewWaypointsProxCircle As Boolean
        
        ''' <summary>
        ''' Deserialization sets this alongside pviewWaypointsProxCircle by writing the fields
        ''' themselves, so no property setter runs during a load.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewWaypointsProxCircleSpecified As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="viewRoutes", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewRoutes As Boolean
        
        ''' <summary>
        ''' Starting False is what keeps viewRoutes out of the output for a newly created instance.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewRoutesSpecified As Boolean
        
        ''' <summary>
        ''' The field name is the element name with a p prefix, and the wrapper property takes the
        ''' bare element name. The XML itself depends only on the ElementName string.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="viewRoutesWptProxCircle", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewRoutesWptProxCircle As Boolean
        
        ''' <summary>
        ''' Raised only by the viewRoutesWptProxCircle setter or by a load that finds the element;
        ''' nothing else in this class touches it.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewRoutesWptProxCircleSpecified As Boolean
        
        ''' <summary>
        ''' The track settings are pviewTracks plus the Pos, ProxCircle, Band, Bearing and, further
        ''' down, Lab variants. Each has its own element and flag, and the serializer relates none
        ''' of them to each other.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="viewTracks", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewTracks As Boolean
        
        ''' <summary>
        ''' If a file may lack viewTracks, check this flag before relying on pviewTracks; False here
        ''' means pviewTracks only holds the default.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewTracksSpecified As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="viewTracksPos", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewTracksPos As Boolean
        
        ''' <summary>
        ''' Example: setting viewTracksPos = True through the property makes this True, so the next
        ''' save writes &lt;viewTracksPos&gt;true&lt;/viewTracksPos&gt;.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewTracksPosSpecified As Boolean
        
        ''' <summary>
        ''' One of four ProxCircle settings, alongside the Nav, Waypoints and RoutesWpt ones. Each
        ''' is stored under its own element, and none affects the others here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="viewTracksProxCircle", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewTracksProxCircle As Boolean
        
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewTracksProxCircleSpecified As Boolean
        
        ''' <summary>
        ''' Written as "true" or "false" text under viewTracksBand, and only while
        ''' pviewTracksBandSpecified is True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="viewTracksBand", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewTracksBand As Boolean
        
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewTracksBandSpecified As Boolean
        
        ''' <summary>
        ''' Shares only part of its name with pviewNavBearing; the two are separate elements with
        ''' separate flags.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="viewTracksBearing", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewTracksBearing As Boolean
        
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewTracksBearingSpecified As Boolean
        
        ''' <summary>
        ''' Declared after the track fields, so in written XML viewWaypointsLab follows
        ''' viewTracksBearing rather than the other waypoint settings.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="viewWaypointsLab", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewWaypointsLab As Boolean
        
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewWaypointsLabSpecified As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="viewRoutesLab", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewRoutesLab As Boolean
        
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewRoutesLabSpecified As Boolean
        
        ''' <summary>
        ''' Third in the row of waypoint, route and track Lab fields. Each of the three is saved or
        ''' omitted on its own flag.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="viewTracksLab", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewTracksLab As Boolean
        
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewTracksLabSpecified As Boolean
        
        ''' <summary>
        ''' A file that holds viewToponyms but nothing else loads with only this pair set; every
        ''' other field stays False/False.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="viewToponyms", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewToponyms As Boolean
        
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewToponymsSpecified As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="viewPhotos", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewPhotos As Boolean
        
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewPhotosSpecified As Boolean
        
        ''' <summary>
        ''' viewMapIcons and viewMapComments are separate elements, so saving one of them never
        ''' writes or clears the other.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="viewMapIcons", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewMapIcons As Boolean
        
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewMapIconsSpecified As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="viewMapComments", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewMapComments As Boolean
        
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewMapCommentsSpecified As Boolean
        
        ''' <summary>
        ''' Holds the viewVectData element value; pviewVectLab below is independent of it in both
        ''' storage and serialization.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="viewVectData", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewVectData As Boolean
        
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewVectDataSpecified As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="viewVectLab", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewVectLab As Boolean
        
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewVectLabSpecified As Boolean
        
        ''' <summary>
        ''' The grid settings come in two triples, GridLatLon and GridMet, each with a base, Sub and
        ''' Lab field. The WebGrid fields below repeat those six names with a Web prefix, and each
        ''' of the twelve is serialized on its own.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="viewGridLatLon", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewGridLatLon As Boolean
        
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewGridLatLonSpecified As Boolean
        
        ''' <summary>
        ''' Independent of pviewGridLatLon in storage. A file may hold viewGridLatLonSub true while
        ''' viewGridLatLon is absent, and this class loads it exactly that way.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="viewGridLatLonSub", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewGridLatLonSub As Boolean
        
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewGridLatLonSubSpecified As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="viewGridLatLonLab", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewGridLatLonLab As Boolean
        
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewGridLatLonLabSpecified As Boolean
        
        ''' <summary>
        ''' First field of the Met grid triple, serialized under viewGridMet and governed only by
        ''' pviewGridMetSpecified.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="viewGridMet", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewGridMet As Boolean
        
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewGridMetSpecified As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="viewGridMetSub", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewGridMetSub As Boolean
        
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewGridMetSubSpecified As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="viewGridMetLab", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewGridMetLab As Boolean
        
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewGridMetLabSpecified As Boolean
        
        ''' <summary>
        ''' A different element from viewGridLatLon, so changing one never alters the other's value
        ''' or flag.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="viewWebGridLatLon", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewWebGridLatLon As Boolean
        
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewWebGridLatLonSpecified As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="viewWebGridLatLonSub", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewWebGridLatLonSub As Boolean
        
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewWebGridLatLonSubSpecified As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="viewWebGridLatLonLab", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewWebGridLatLonLab As Boolean
        
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewWebGridLatLonLabSpecified As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="viewWebGridMet", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewWebGridMet As Boolean
        
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewWebGridMetSpecified As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="viewWebGridMetSub", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewWebGridMetSub As Boolean
        
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewWebGridMetSubSpecified As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="viewWebGridMetLab", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewWebGridMetLab As Boolean
        
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewWebGridMetLabSpecified As Boolean
        
        ''' <summary>
        ''' viewDistanceLab and the viewAreaLab pair after it follow the same pattern and are
        ''' written next to each other in declaration order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="viewDistanceLab", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewDistanceLab As Boolean
        
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewDistanceLabSpecified As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="viewAreaLab", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewAreaLab As Boolean
        
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewAreaLabSpecified As Boolean
        
        ''' <summary>
        ''' Loaded from viewGeoRef when present; absent input leaves the value and its flag False.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="viewGeoRef", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewGeoRef As Boolean
        
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewGeoRefSpecified As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="viewAutoInfo", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewAutoInfo As Boolean
        
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewAutoInfoSpecified As Boolean
        
        ''' <summary>
        ''' Like every value field, this has no range beyond True/False. The only extra state is
        ''' whether pviewLockObjOnMapSpecified marks it for writing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="viewLockObjOnMap", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewLockObjOnMap As Boolean
        
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewLockObjOnMapSpecified As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="viewCenterMapOnNav", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewCenterMapOnNav As Boolean
        
        ''' <summary>
        ''' Last of the Specified flags. A new setting needs both a value field with this attribute
        ''' pattern and a matching Specified field, or the serializer will write it on every save.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pviewCenterMapOnNavSpecified As Boolean
        
        ''' <summary>
        ''' Public wrapper over pviewNavProxCircle. XmlIgnore is needed because without it the
        ''' property would claim the same element name as the field and clash with it in the
        ''' serializer's mapping.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property viewNavProxCircle() As Boolean
            Get
                ' Returns the stored value without consulting the flag, so an unspecified setting
                ' reads as False. Callers that must tell a default from an explicit false have to
                ' read pviewNavProxCircleSpecified.
                Dim retVal As Boolean = Me.pviewNavProxCircle
                Return retVal
            End Get
            Set
                Me.pviewNavProxCircle = value
                ' Raised even when the new value is False or equals the old one: viewNavProxCircle
                ' = False on a fresh instance still makes the next save write
                ' <viewNavProxCircle>false</viewNavProxCircle>.
                Me.pviewNavProxCircleSpecified = true
            End Set
        End Property
        
        ''' <summary>
        ''' Same shape as every wrapper that follows. No change notification is raised, since the
        ''' class implements no notification interface.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property viewNavBearing() As Boolean
            Get
                Dim retVal As Boolean = Me.pviewNavBearing
                Return retVal
            End Get
            Set
                Me.pviewNavBearing = value
                Me.pviewNavBearingSpecified = true
            End Set
        End Property
        
        ''' <summary>
        ''' Of the members here, only this setter both changes the value and guarantees that
        ''' viewMapsBounds is saved.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property viewMapsBounds() As Boolean
            Get
                Dim retVal As Boolean = Me.pviewMapsBounds
                Return retVal
            End Get
            Set
                Me.pviewMapsBounds = value
                Me.pviewMapsBoundsSpecified = true
            End Set
        End Property
        
        ''' <summary>
        ''' No property lets viewMapsLab become unspecified again. To omit it from the next save,
        ''' set pviewMapsLabSpecified to False directly.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property viewMapsLab() As Boolean
            Get
                Dim retVal As Boolean = Me.pviewMapsLab
                Return retVal
            End Get
            Set
                Me.pviewMapsLab = value
                Me.pviewMapsLabSpecified = true
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property viewGpxBounds() As Boolean
            Get
                Dim retVal As Boolean = Me.pviewGpxBounds
                Return retVal
            End Get
            Set
                Me.pviewGpxBounds = value
                Me.pviewGpxBoundsSpecified = true
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property viewGpxLab() As Boolean
            Get
                ' Returns pviewGpxLab as the serializer left it after a load, with no conversion
                ' beyond the Boolean parsing done while reading.
                Dim retVal As Boolean = Me.pviewGpxLab
                Return retVal
            End Get
            Set
                Me.pviewGpxLab = value
                Me.pviewGpxLabSpecified = true
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property viewDemBounds() As Boolean
            Get
                Dim retVal As Boolean = Me.pviewDemBounds
                Return retVal
            End Get
            Set
                Me.pviewDemBounds = value
                Me.pviewDemBoundsSpecified = true
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property viewDemLab() As Boolean
            Get
                Dim retVal As Boolean = Me.pviewDemLab
                Return retVal
            End Get
            Set
                Me.pviewDemLab = value
                Me.pviewDemLabSpecified = true
            End Set
        End Property
        
        ''' <summary>
        ''' Example: after viewNorth = True, both pviewNorth and pviewNorthSpecified are True, and
        ''' reading viewNorth returns True.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property viewNorth() As Boolean
            Get
                Dim retVal As Boolean = Me.pviewNorth
                Return retVal
            End Get
            Set
                Me.pviewNorth = value
                Me.pviewNorthSpecified = true
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property viewScale() As Boolean
            Get
                Dim retVal As Boolean = Me.pviewScale
                Return retVal
            End Get
            Set
                Me.pviewScale = value
                ' Setting the flag in the same setter ties persistence to assignment, so a value
                ' changed here cannot be left out of the next save by accident.
                Me.pviewScaleSpecified = true
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property viewWaypoints() As Boolean
            Get
                Dim retVal As Boolean = Me.pviewWaypoints
                Return retVal
            End Get
            Set
                Me.pviewWaypoints = value
                Me.pviewWaypointsSpecified = true
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property viewWaypointsProxCircle() As Boolean
            Get
                Dim retVal As Boolean = Me.pviewWaypointsProxCircle
                Return retVal
            End Get
            Set
                Me.pviewWaypointsProxCircle = value
                Me.pviewWaypointsProxCircleSpecified = true
            End Set
        End Property
        
        ''' <summary>
        ''' The getter ignores pviewRoutesSpecified, so loading a file without viewRoutes and
        ''' loading one holding false both make this return False.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property viewRoutes() As Boolean
            Get
                Dim retVal As Boolean = Me.pviewRoutes
                Return retVal
            End Get
            Set
                Me.pviewRoutes = value
                Me.pviewRoutesSpecified = true
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property viewRoutesWptProxCircle() As Boolean
            Get
                Dim retVal As Boolean = Me.pviewRoutesWptProxCircle
                Return retVal
            End Get
            Set
                Me.pviewRoutesWptProxCircle = value
                Me.pviewRoutesWptProxCircleSpecified = true
            End Set
        End Property
        
        ''' <summary>
        ''' Setting this leaves pviewTracksPos, pviewTracksProxCircle and the other track fields
        ''' untouched, because each wrapper writes only its own pair.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property viewTracks() As Boolean
            Get
                Dim retVal As Boolean = Me.pviewTracks
                Return retVal
            End Get
            Set
                Me.pviewTracks = value
                Me.pviewTracksSpecified = true
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property viewTracksPos() As Boolean
            Get
                Dim retVal As Boolean = Me.pviewTracksPos
                Return retVal
            End Get
            Set
                Me.pviewTracksPos = value
                Me.pviewTracksPosSpecified = true
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property viewTracksProxCircle() As Boolean
            Get
                Dim retVal As Boolean = Me.pviewTracksProxCircle
                Return retVal
            End Get
            Set
                Me.pviewTracksProxCircle = value
                Me.pviewTracksProxCircleSpecified = true
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property viewTracksBand() As Boolean
            Get
                Dim retVal As Boolean = Me.pviewTracksBand
                Return retVal
            End Get
            Set
                Me.pviewTracksBand = value
                Me.pviewTracksBandSpecified = true
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property viewTracksBearing() As Boolean
            Get
                Dim retVal As Boolean = Me.pviewTracksBearing
                Return retVal
            End Get
            Set
                Me.pviewTracksBearing = value
                Me.pviewTracksBearingSpecified = true
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property viewWaypointsLab() As Boolean
            Get
                Dim retVal As Boolean = Me.pviewWaypointsLab
                Return retVal
            End Get
            Set
                Me.pviewWaypointsLab = value
                Me.pviewWaypointsLabSpecified = true
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property viewRoutesLab() As Boolean
            Get
                Dim retVal As Boolean = Me.pviewRoutesLab
                Return retVal
            End Get
            Set
                Me.pviewRoutesLab = value
                Me.pviewRoutesLabSpecified = true
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property viewTracksLab() As Boolean
            Get
                Dim retVal As Boolean = Me.pviewTracksLab
                Return retVal
            End Get
            Set
                Me.pviewTracksLab = value
                Me.pviewTracksLabSpecified = true
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property viewToponyms() As Boolean
            Get
                Dim retVal As Boolean = Me.pviewToponyms
                Return retVal
            End Get
            Set
                Me.pviewToponyms = value
                Me.pviewToponymsSpecified = true
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property viewPhotos() As Boolean
            Get
                Dim retVal As Boolean = Me.pviewPhotos
                Return retVal
            End Get
            Set
                Me.pviewPhotos = value
                Me.pviewPhotosSpecified = true
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property viewMapIcons() As Boolean
            Get
                Dim retVal As Boolean = Me.pviewMapIcons
                Return retVal
            End Get
            Set
                Me.pviewMapIcons = value
                Me.pviewMapIconsSpecified = true
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property viewMapComments() As Boolean
            Get
                Dim retVal As Boolean = Me.pviewMapComments
                Return retVal
            End Get
            Set
                Me.pviewMapComments = value
                Me.pviewMapCommentsSpecified = true
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property viewVectData() As Boolean
            Get
                Dim retVal As Boolean = Me.pviewVectData
                Return retVal
            End Get
            Set
                Me.pviewVectData = value
                Me.pviewVectDataSpecified = true
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property viewVectLab() As Boolean
            Get
                Dim retVal As Boolean = Me.pviewVectLab
                Return retVal
            End Get
            Set
                Me.pviewVectLab = value
                Me.pviewVectLabSpecified = true
            End Set
        End Property
        
        ''' <summary>
        ''' Example: viewGridLatLon = True followed by viewGridLatLonSub = False writes both
        ''' elements, true then false. viewGridLatLonLab stays out of the XML until it is assigned.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property viewGridLatLon() As Boolean
            Get
                Dim retVal As Boolean = Me.pviewGridLatLon
                Return retVal
            End Get
            Set
                Me.pviewGridLatLon = value
                Me.pviewGridLatLonSpecified = true
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property viewGridLatLonSub() As Boolean
            Get
                Dim retVal As Boolean = Me.pviewGridLatLonSub
                Return retVal
            End Get
            Set
                Me.pviewGridLatLonSub = value
                Me.pviewGridLatLonSubSpecified = true
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property viewGridLatLonLab() As Boolean
            Get
                Dim retVal As Boolean = Me.pviewGridLatLonLab
                Return retVal
            End Get
            Set
                Me.pviewGridLatLonLab = value
                Me.pviewGridLatLonLabSpecified = true
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property viewGridMet() As Boolean
            Get
                Dim retVal As Boolean = Me.pviewGridMet
                Return retVal
            End Get
            Set
                Me.pviewGridMet = value
                Me.pviewGridMetSpecified = true
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property viewGridMetSub() As Boolean
            Get
                Dim retVal As Boolean = Me.pviewGridMetSub
                Return retVal
            End Get
            Set
                Me.pviewGridMetSub = value
                Me.pviewGridMetSubSpecified = true
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property viewGridMetLab() As Boolean
            Get
                Dim retVal As Boolean = Me.pviewGridMetLab
                Return retVal
            End Get
            Set
                Me.pviewGridMetLab = value
                Me.pviewGridMetLabSpecified = true
            End Set
        End Property
        
        ''' <summary>
        ''' The Web grid wrappers write only their own fields, so assigning this leaves
        ''' pviewGridLatLon and its flag unchanged.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property viewWebGridLatLon() As Boolean
            Get
                Dim retVal As Boolean = Me.pviewWebGridLatLon
                Return retVal
            End Get
            Set
                Me.pviewWebGridLatLon = value
                Me.pviewWebGridLatLonSpecified = true
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property viewWebGridLatLonSub() As Boolean
            Get
                Dim retVal As Boolean = Me.pviewWebGridLatLonSub
                Return retVal
            End Get
            Set
                Me.pviewWebGridLatLonSub = value
                Me.pviewWebGridLatLonSubSpecified = true
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property viewWebGridLatLonLab() As Boolean
            Get
                Dim retVal As Boolean = Me.pviewWebGridLatLonLab
                Return retVal
            End Get
            Set
                Me.pviewWebGridLatLonLab = value
                Me.pviewWebGridLatLonLabSpecified = true
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property viewWebGridMet() As Boolean
            Get
                Dim retVal As Boolean = Me.pviewWebGridMet
                Return retVal
            End Get
            Set
                Me.pviewWebGridMet = value
                Me.pviewWebGridMetSpecified = true
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property viewWebGridMetSub() As Boolean
            Get
                Dim retVal As Boolean = Me.pviewWebGridMetSub
                Return retVal
            End Get
            Set
                Me.pviewWebGridMetSub = value
                Me.pviewWebGridMetSubSpecified = true
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property viewWebGridMetLab() As Boolean
            Get
                Dim retVal As Boolean = Me.pviewWebGridMetLab
                Return retVal
            End Get
            Set
                Me.pviewWebGridMetLab = value
                Me.pviewWebGridMetLabSpecified = true
            End Set
        End Property
        
        ''' <summary>
        ''' Assigning viewDistanceLab marks only this setting for saving; viewAreaLab keeps whatever
        ''' flag it already had.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property viewDistanceLab() As Boolean
            Get
                Dim retVal As Boolean = Me.pviewDistanceLab
                Return retVal
            End Get
            Set
                Me.pviewDistanceLab = value
                Me.pviewDistanceLabSpecified = true
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property viewAreaLab() As Boolean
            Get
                Dim retVal As Boolean = Me.pviewAreaLab
                Return retVal
            End Get
            Set
                Me.pviewAreaLab = value
                Me.pviewAreaLabSpecified = true
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property viewGeoRef() As Boolean
            Get
                Dim retVal As Boolean = Me.pviewGeoRef
                Return retVal
            End Get
            Set
                Me.pviewGeoRef = value
                Me.pviewGeoRefSpecified = true
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property viewAutoInfo() As Boolean
            Get
                Dim retVal As Boolean = Me.pviewAutoInfo
                Return retVal
            End Get
            Set
                Me.pviewAutoInfo = value
                Me.pviewAutoInfoSpecified = true
            End Set
        End Property
        
        ''' <summary>
        ''' The property reads and writes the same storage the serializer uses, so a value set here
        ''' and a value loaded from viewLockObjOnMap are interchangeable.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property viewLockObjOnMap() As Boolean
            Get
                Dim retVal As Boolean = Me.pviewLockObjOnMap
                Return retVal
            End Get
            Set
                Me.pviewLockObjOnMap = value
                Me.pviewLockObjOnMapSpecified = true
            End Set
        End Property
        
        ''' <summary>
        ''' Last wrapper. A new setting needs a property in this same form, whose setter raises the
        ''' matching Specified field, plus its field pair above.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property viewCenterMapOnNav() As Boolean
            Get
                Dim retVal As Boolean = Me.pviewCenterMapOnNav
                Return retVal
            End Get
            Set
                Me.pviewCenterMapOnNav = value
                ' Without this line, a viewCenterMapOnNav value assigned to a fresh instance would
                ' be kept in memory but never reach the saved XML.
                Me.pviewCenterMapOnNavSpecified = true
            End Set
        End Property
    End Class
End Namespace
