Option Explicit On
Option Infer Off
Option Strict On

Namespace XsdPreferences
''' <summary>
''' Root of the preferences document: XmlSerializer reads and writes the public p-prefixed fields,
''' and the properties further down are marked XmlIgnore. The type name and namespace URI must stay
''' as they are for existing preference files to load into this class.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(TypeName:="preferencesType", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), _
 System.Serializable()> _
Public Class preferencesType

    ''' <summary>
    ''' Written as an attribute on the root element. A Nothing value is left out of the output, and
    ''' a file without the attribute loads back as Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="version", DataType:="string"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pversion As String

    ''' <summary>
    ''' Like pversion, the creator attribute is optional on the root element. A file without it
    ''' deserializes with this field left Nothing, and saving while it is Nothing writes no creator
    ''' attribute. DataType "string" maps it to xs:string, so the text is written as given, with no
    ''' format check.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="creator", DataType:="string"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pcreator As String

    ''' <summary>
    ''' The element name and namespace in this attribute are what bind saved files to this field.
    ''' Change either and an existing file's element is no longer matched, so the field stays
    ''' Nothing after loading. The same holds for every element field below.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("metadata", Namespace:="http://www.okmap.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Type:=GetType(metadataType)), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pmetadata As metadataType

    ''' <summary>
    ''' IsNullable False means a Nothing registration produces no element at all, rather than an
    ''' element marked nil. Reading that file back leaves pregistration Nothing until the
    ''' registration property creates an empty one.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("registration", Namespace:="http://www.okmap.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Type:=GetType(registrationType)), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pregistration As registrationType

    ''' <summary>
    ''' The field preview binds to the "review" element. The leading p is the naming used by every
    ''' field here, and the XML only ever sees the element name given in this attribute, not the
    ''' field name.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("review", Namespace:="http://www.okmap.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Type:=GetType(reviewType)), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public preview As reviewType

    ''' <summary>
    ''' Form Qualified puts the general element in the root's namespace. A general element in any
    ''' other namespace, or in none, does not match this field and is passed over as an unknown
    ''' element when the file is read.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("general", Namespace:="http://www.okmap.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Type:=GetType(generalType)), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pgeneral As generalType

    ''' <summary>
    ''' The Type argument names viewType, the same type the field declares, so the serializer builds
    ''' its mapping for viewType when it reads or writes this element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("view", Namespace:="http://www.okmap.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Type:=GetType(viewType)), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pview As viewType

    ''' <summary>
    ''' A loaded file with no proxy element leaves this field Nothing. Code that must tell "never
    ''' saved" apart from "saved empty" has to test this field directly, because the proxy property
    ''' never returns Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("proxy", Namespace:="http://www.okmap.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Type:=GetType(proxyType)), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pproxy As proxyType

    ''' <summary>
    ''' The element is named "maps" while its type is mapType. Renaming the type leaves the XML
    ''' unchanged as long as this attribute still says "maps".
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("maps", Namespace:="http://www.okmap.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Type:=GetType(mapType)), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pmaps As mapType

    <System.Xml.Serialization.XmlElementAttribute("webMaps", Namespace:="http://www.okmap.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Type:=GetType(webMapType)), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pwebMaps As webMapType

    ''' <summary>
    ''' The tiling section is independent of maps and webMaps. Each element can be present or absent
    ''' in a file without affecting how the others load.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("tiling", Namespace:="http://www.okmap.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Type:=GetType(tilingType)), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public ptiling As tilingType

    ''' <summary>
    ''' demAv and demNa are separate elements bound to separate types. Either one can appear in a
    ''' file without the other, and each missing one stays Nothing after loading.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("demAv", Namespace:="http://www.okmap.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Type:=GetType(demAvType)), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pdemAv As demAvType

    <System.Xml.Serialization.XmlElementAttribute("demNa", Namespace:="http://www.okmap.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Type:=GetType(demNaType)), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pdemNa As demNaType

    <System.Xml.Serialization.XmlElementAttribute("initDir", Namespace:="http://www.okmap.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Type:=GetType(initDirType)), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pinitDir As initDirType

    ''' <summary>
    ''' The element is "gpx", and only this attribute ties it to gpxType. A file that spells the
    ''' name with different case does not match, because XML element names are case sensitive.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("gpx", Namespace:="http://www.okmap.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Type:=GetType(gpxType)), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pgpx As gpxType

    <System.Xml.Serialization.XmlElementAttribute("waypoint", Namespace:="http://www.okmap.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Type:=GetType(waypointType)), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pwaypoint As waypointType

    <System.Xml.Serialization.XmlElementAttribute("route", Namespace:="http://www.okmap.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Type:=GetType(routeType)), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public proute As routeType

    ''' <summary>
    ''' waypoint, route and track are three sibling sections under the root, each with its own field
    ''' and its own lazy property. None of them is nested inside another.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("track", Namespace:="http://www.okmap.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Type:=GetType(trackType)), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public ptrack As trackType

    <System.Xml.Serialization.XmlElementAttribute("statistic", Namespace:="http://www.okmap.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Type:=GetType(statisticType)), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pstatistic As statisticType

    <System.Xml.Serialization.XmlElementAttribute("altProfile", Namespace:="http://www.okmap.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Type:=GetType(altProfileType)), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public paltProfile As altProfileType

    <System.Xml.Serialization.XmlElementAttribute("toponym", Namespace:="http://www.okmap.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Type:=GetType(toponymType)), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public ptoponym As toponymType

    <System.Xml.Serialization.XmlElementAttribute("photo", Namespace:="http://www.okmap.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Type:=GetType(photoType)), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pphoto As photoType

    <System.Xml.Serialization.XmlElementAttribute("mapIcon", Namespace:="http://www.okmap.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Type:=GetType(mapIconType)), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pmapIcon As mapIconType

    <System.Xml.Serialization.XmlElementAttribute("mapComment", Namespace:="http://www.okmap.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Type:=GetType(mapCommentType)), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pmapComment As mapCommentType

    <System.Xml.Serialization.XmlElementAttribute("vectorial", Namespace:="http://www.okmap.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Type:=GetType(vectorialType)), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pvectorial As vectorialType

    <System.Xml.Serialization.XmlElementAttribute("georef", Namespace:="http://www.okmap.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Type:=GetType(georefType)), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pgeoref As georefType

    ''' <summary>
    ''' distance and shortDistance are two distinct elements with two distinct types. A value saved
    ''' under one is never read into the other.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("distance", Namespace:="http://www.okmap.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Type:=GetType(distanceType)), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pdistance As distanceType

    <System.Xml.Serialization.XmlElementAttribute("shortDistance", Namespace:="http://www.okmap.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Type:=GetType(shortDistanceType)), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pshortDistance As shortDistanceType

    <System.Xml.Serialization.XmlElementAttribute("elevation", Namespace:="http://www.okmap.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Type:=GetType(elevationType)), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pelevation As elevationType

    ''' <summary>
    ''' The rate element maps to rateType. Like every section here, it is written only when prate
    ''' holds an instance at save time.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("rate", Namespace:="http://www.okmap.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Type:=GetType(rateType)), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public prate As rateType

    <System.Xml.Serialization.XmlElementAttribute("area", Namespace:="http://www.okmap.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Type:=GetType(areaType)), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public parea As areaType

    <System.Xml.Serialization.XmlElementAttribute("speed", Namespace:="http://www.okmap.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Type:=GetType(speedType)), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pspeed As speedType

    <System.Xml.Serialization.XmlElementAttribute("course", Namespace:="http://www.okmap.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Type:=GetType(courseType)), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pcourse As courseType

    <System.Xml.Serialization.XmlElementAttribute("weight", Namespace:="http://www.okmap.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Type:=GetType(weightType)), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pweight As weightType

    <System.Xml.Serialization.XmlElementAttribute("temperature", Namespace:="http://www.okmap.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Type:=GetType(temperatureType)), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public ptemperature As temperatureType

    ''' <summary>
    ''' routing and navigation are sibling sections. Loading one says nothing about whether the
    ''' other was present in the file.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("routing", Namespace:="http://www.okmap.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Type:=GetType(routingType)), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public prouting As routingType

    <System.Xml.Serialization.XmlElementAttribute("navigation", Namespace:="http://www.okmap.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Type:=GetType(navigationType)), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pnavigation As navigationType

    <System.Xml.Serialization.XmlElementAttribute("compass", Namespace:="http://www.okmap.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Type:=GetType(compassType)), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pcompass As compassType

    <System.Xml.Serialization.XmlElementAttribute("satellites", Namespace:="http://www.okmap.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Type:=GetType(satellitesType)), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public psatellites As satellitesType

    ''' <summary>
    ''' gpsSerial is stored under its own element. An older file that lacks it loads with this field
    ''' Nothing, and the other sections still load normally.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("gpsSerial", Namespace:="http://www.okmap.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Type:=GetType(gpsSerialType)), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pgpsSerial As gpsSerialType

    <System.Xml.Serialization.XmlElementAttribute("nmea", Namespace:="http://www.okmap.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Type:=GetType(nmeaType)), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pnmea As nmeaType

    <System.Xml.Serialization.XmlElementAttribute("listener", Namespace:="http://www.okmap.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Type:=GetType(listenerType)), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public plistener As listenerType

    <System.Xml.Serialization.XmlElementAttribute("talker", Namespace:="http://www.okmap.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Type:=GetType(talkerType)), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public ptalker As talkerType

    ''' <summary>
    ''' The webserver element is bound the same way as its neighbours, with a qualified name in the
    ''' root namespace, no nil marker and a fixed type.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("webserver", Namespace:="http://www.okmap.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Type:=GetType(webserverType)), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pwebserver As webserverType

    ''' <summary>
    ''' psounds is the last section before extensions. A sounds element missing from a file means
    ''' this field stays Nothing until the sounds property is read.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("sounds", Namespace:="http://www.okmap.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Type:=GetType(soundsType)), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public psounds As soundsType

    ''' <summary>
    ''' The declared type is extensionsType2, and the Type argument names the same type. Both must
    ''' change together or the serializer's mapping no longer matches the field.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("extensions", Namespace:="http://www.okmap.it/xsd/preferences/1/1", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Type:=GetType(extensionsType2)), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pextensions As extensionsType2

    ''' <summary>
    ''' XmlSerializer needs a public parameterless constructor. This one creates no sections, so
    ''' after construction every section field is Nothing until it is loaded from XML or read
    ''' through its property.
    ''' </summary>
    Public Sub New()
        ' Only the base Object constructor runs here. There are no field initializers in the
        ' class, so every field, the two attribute strings included, starts as Nothing.
        MyBase.New()
    End Sub


#Region "Property 'Helper'"
    ''' <summary>
    ''' XmlIgnore keeps these helper properties out of the XML, so each value is written once,
    ''' through its field.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property version() As String
        Get
            ' Unlike the section getters, this one creates nothing. A file without a version
            ' attribute gives back Nothing here, so callers comparing versions must handle Nothing
            ' themselves.
            Dim ret As String = Me.pversion
            ' The value is returned as it is stored. A String cannot be changed in place, so a
            ' caller cannot alter the saved version through the result.
            Return ret
        End Get
        Set(ByVal value As String)
            ' The value is stored as given, with no format check. The next save writes exactly
            ' this text as the version attribute, or omits the attribute when the value is
            ' Nothing.
            Me.pversion = value
        End Set
    End Property

    ''' <summary>
    ''' Same as version: no default is supplied, and the root attribute is omitted while the value
    ''' is Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property creator() As String
        Get
            ' Reading creator has no side effect on the saved output. This is unlike reading any
            ' section property, which can add an element.
            Dim ret As String = Me.pcreator
            Return ret
        End Get
        Set(ByVal value As String)
            ' Setting creator to Nothing drops the attribute from the next save. Any other string
            ' is written unchanged.
            Me.pcreator = value
        End Set
    End Property

    ''' <summary>
    ''' This is the pattern used by every section property below. The getter never returns Nothing,
    ''' because it creates an empty section on first read.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property metadata() As metadataType
        Get
            ' Creation happens on read, so merely reading a section makes it non-Nothing. It is
            ' then written as an element on the next save, even if nothing in it was changed.
            If Me.pmetadata Is Nothing Then
                ' The object created here is the section with its type's own defaults. For
                ' example, loading a file that holds only general, then reading metadata, then
                ' saving, gives a file with both general and metadata elements.
                Me.pmetadata = New metadataType()
            End If

            ' The stored instance itself is returned, not a copy. Changes made through the result
            ' go straight into what is saved.
            Dim ret As metadataType = Me.pmetadata
            Return ret
        End Get
        Set(ByVal Value As metadataType)
            ' The assigned object is stored by reference. A caller who keeps that object and
            ' changes it later changes what is saved. Assigning Nothing removes the metadata
            ' element from the next save, unless the getter runs in between.
            Me.pmetadata = Value
        End Set
    End Property

    ''' <summary>
    ''' Same lazy creation and Nothing handling as metadata. Reading it creates an empty
    ''' registration section that will then be serialized.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property registration() As registrationType
        Get
            ' The test reads the field, not the property. Calling registration here would call
            ' this same getter again without end.
            If Me.pregistration Is Nothing Then
                Me.pregistration = New registrationType()
            End If

            ' The result is the stored instance itself, so a change made through it goes into what
            ' is saved. Two calls in a row return the same object.
            Dim ret As registrationType = Me.pregistration
            Return ret
        End Get
        Set(ByVal Value As registrationType)
            ' Replacing the section discards the earlier instance as far as saving goes. Code
            ' still holding the old object can keep changing it, but those changes are no longer
            ' written.
            Me.pregistration = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property review() As reviewType
        Get
            ' A loaded file without a review element leaves preview Nothing. The first read here
            ' fills it, so after that this branch is skipped until Nothing is assigned again.
            If Me.preview Is Nothing Then
                Me.preview = New reviewType()
            End If

            ' Returning the field after the check ensures the result is never Nothing, whatever
            ' the file contained.
            Dim ret As reviewType = Me.preview
            Return ret
        End Get
        Set(ByVal Value As reviewType)
            Me.preview = Value
        End Set
    End Property

    ''' <summary>
    ''' Same pattern as metadata. Code can read general.something without a null check, but doing so
    ''' adds a general element to the next saved file.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property general() As generalType
        Get
            If Me.pgeneral Is Nothing Then
                Me.pgeneral = New generalType()
            End If

            ' Callers may chain general.member directly. By this point pgeneral has been loaded,
            ' assigned or just created.
            Dim ret As generalType = Me.pgeneral
            Return ret
        End Get
        Set(ByVal Value As generalType)
            Me.pgeneral = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property view() As viewType
        Get
            ' Reading view, even only to test one of its values, makes pview non-Nothing, so the
            ' view element is part of the next save.
            If Me.pview Is Nothing Then
                Me.pview = New viewType()
            End If

            Dim ret As viewType = Me.pview
            Return ret
        End Get
        Set(ByVal Value As viewType)
            Me.pview = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property proxy() As proxyType
        Get
            ' When the file had no proxy element, the instance created here holds proxyType's
            ' defaults. Those defaults are then written out on save, even though the user never
            ' set them.
            If Me.pproxy Is Nothing Then
                Me.pproxy = New proxyType()
            End If

            Dim ret As proxyType = Me.pproxy
            Return ret
        End Get
        Set(ByVal Value As proxyType)
            ' Assigning Nothing here and not reading proxy again before saving leaves proxy out of
            ' the file. That is the only way to stop a proxy element that was created or loaded
            ' from being saved.
            Me.pproxy = Value
        End Set
    End Property

    ''' <summary>
    ''' The property is named maps and the element is "maps", but the type is mapType. The singular
    ''' type name does not affect the XML.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property maps() As mapType
        Get
            If Me.pmaps Is Nothing Then
                ' mapType's constructor supplies whatever starting values the maps section has
                ' when the file did not include it.
                Me.pmaps = New mapType()
            End If

            Dim ret As mapType = Me.pmaps
            Return ret
        End Get
        Set(ByVal Value As mapType)
            Me.pmaps = Value
        End Set
    End Property

    ''' <summary>
    ''' The element is "webMaps" and the type is webMapType. Only the element name in the field
    ''' attribute matters for the file format.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property webMaps() As webMapType
        Get
            If Me.pwebMaps Is Nothing Then
                ' The webMaps element will appear in the next save once this line has run.
                Me.pwebMaps = New webMapType()
            End If

            Dim ret As webMapType = Me.pwebMaps
            Return ret
        End Get
        Set(ByVal Value As webMapType)
            Me.pwebMaps = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property tiling() As tilingType
        Get
            ' The creation happens at most once per Nothing state of the field. Later reads return
            ' the same tiling object.
            If Me.ptiling Is Nothing Then
                Me.ptiling = New tilingType()
            End If

            Dim ret As tilingType = Me.ptiling
            Return ret
        End Get
        Set(ByVal Value As tilingType)
            Me.ptiling = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property demAv() As demAvType
        Get
            ' demAv and demNa are created independently. Reading one does not create the other.
            If Me.pdemAv Is Nothing Then
                Me.pdemAv = New demAvType()
            End If

            Dim ret As demAvType = Me.pdemAv
            Return ret
        End Get
        Set(ByVal Value As demAvType)
            Me.pdemAv = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property demNa() As demNaType
        Get
            If Me.pdemNa Is Nothing Then
                Me.pdemNa = New demNaType()
            End If

            Dim ret As demNaType = Me.pdemNa
            Return ret
        End Get
        Set(ByVal Value As demNaType)
            Me.pdemNa = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property initDir() As initDirType
        Get
            ' A file missing initDir yields a default initDirType here on the first read, and that
            ' default is saved with the next write.
            If Me.pinitDir Is Nothing Then
                Me.pinitDir = New initDirType()
            End If

            Dim ret As initDirType = Me.pinitDir
            Return ret
        End Get
        Set(ByVal Value As initDirType)
            Me.pinitDir = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property gpx() As gpxType
        Get
            ' gpx gets the same lazy creation as the other sections. A caller cannot learn from
            ' this property whether the file had a gpx element.
            If Me.pgpx Is Nothing Then
                Me.pgpx = New gpxType()
            End If

            Dim ret As gpxType = Me.pgpx
            Return ret
        End Get
        Set(ByVal Value As gpxType)
            Me.pgpx = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property waypoint() As waypointType
        Get
            ' waypoint, route and track each check only their own field, so reading one of them
            ' never affects the others' presence in the output.
            If Me.pwaypoint Is Nothing Then
                Me.pwaypoint = New waypointType()
            End If

            Dim ret As waypointType = Me.pwaypoint
            Return ret
        End Get
        Set(ByVal Value As waypointType)
            Me.pwaypoint = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property route() As routeType
        Get
            If Me.proute Is Nothing Then
                Me.proute = New routeType()
            End If

            Dim ret As routeType = Me.proute
            Return ret
        End Get
        Set(ByVal Value As routeType)
            Me.proute = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property track() As trackType
        Get
            If Me.ptrack Is Nothing Then
                Me.ptrack = New trackType()
            End If

            Dim ret As trackType = Me.ptrack
            Return ret
        End Get
        Set(ByVal Value As trackType)
            ' The assigned track object is not copied. Sharing one instance between two
            ' preferences objects makes both save the same data.
            Me.ptrack = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property statistic() As statisticType
        Get
            ' After this line pstatistic is never Nothing, so the statistic element is included in
            ' the next save.
            If Me.pstatistic Is Nothing Then
                Me.pstatistic = New statisticType()
            End If

            Dim ret As statisticType = Me.pstatistic
            Return ret
        End Get
        Set(ByVal Value As statisticType)
            Me.pstatistic = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property altProfile() As altProfileType
        Get
            If Me.paltProfile Is Nothing Then
                Me.paltProfile = New altProfileType()
            End If

            Dim ret As altProfileType = Me.paltProfile
            Return ret
        End Get
        Set(ByVal Value As altProfileType)
            Me.paltProfile = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property toponym() As toponymType
        Get
            ' Reading toponym adds the section to the output even when the caller only looks at a
            ' value and changes nothing.
            If Me.ptoponym Is Nothing Then
                Me.ptoponym = New toponymType()
            End If

            Dim ret As toponymType = Me.ptoponym
            Return ret
        End Get
        Set(ByVal Value As toponymType)
            Me.ptoponym = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property photo() As photoType
        Get
            If Me.pphoto Is Nothing Then
                Me.pphoto = New photoType()
            End If

            Dim ret As photoType = Me.pphoto
            Return ret
        End Get
        Set(ByVal Value As photoType)
            Me.pphoto = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property mapIcon() As mapIconType
        Get
            If Me.pmapIcon Is Nothing Then
                Me.pmapIcon = New mapIconType()
            End If

            Dim ret As mapIconType = Me.pmapIcon
            Return ret
        End Get
        Set(ByVal Value As mapIconType)
            Me.pmapIcon = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property mapComment() As mapCommentType
        Get
            If Me.pmapComment Is Nothing Then
                ' mapComment is created on demand like mapIcon, and separately from it.
                Me.pmapComment = New mapCommentType()
            End If

            Dim ret As mapCommentType = Me.pmapComment
            Return ret
        End Get
        Set(ByVal Value As mapCommentType)
            Me.pmapComment = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property vectorial() As vectorialType
        Get
            ' A default vectorialType is built when the field is empty, whether it was never
            ' loaded or was cleared by the setter.
            If Me.pvectorial Is Nothing Then
                Me.pvectorial = New vectorialType()
            End If

            Dim ret As vectorialType = Me.pvectorial
            Return ret
        End Get
        Set(ByVal Value As vectorialType)
            Me.pvectorial = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property georef() As georefType
        Get
            If Me.pgeoref Is Nothing Then
                Me.pgeoref = New georefType()
            End If

            Dim ret As georefType = Me.pgeoref
            Return ret
        End Get
        Set(ByVal Value As georefType)
            Me.pgeoref = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property distance() As distanceType
        Get
            ' distance and shortDistance are filled independently. Each getter checks and creates
            ' only its own field.
            If Me.pdistance Is Nothing Then
                Me.pdistance = New distanceType()
            End If

            Dim ret As distanceType = Me.pdistance
            Return ret
        End Get
        Set(ByVal Value As distanceType)
            Me.pdistance = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property shortDistance() As shortDistanceType
        Get
            If Me.pshortDistance Is Nothing Then
                Me.pshortDistance = New shortDistanceType()
            End If

            Dim ret As shortDistanceType = Me.pshortDistance
            Return ret
        End Get
        Set(ByVal Value As shortDistanceType)
            Me.pshortDistance = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property elevation() As elevationType
        Get
            ' Reading elevation after loading an older file that lacks it produces elevationType's
            ' defaults. Those defaults, not values from any file, are then saved.
            If Me.pelevation Is Nothing Then
                Me.pelevation = New elevationType()
            End If

            Dim ret As elevationType = Me.pelevation
            Return ret
        End Get
        Set(ByVal Value As elevationType)
            Me.pelevation = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property rate() As rateType
        Get
            If Me.prate Is Nothing Then
                Me.prate = New rateType()
            End If

            Dim ret As rateType = Me.prate
            Return ret
        End Get
        Set(ByVal Value As rateType)
            Me.prate = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property area() As areaType
        Get
            ' area behaves like its neighbours: the first read creates the section, and every
            ' later read returns that same object.
            If Me.parea Is Nothing Then
                Me.parea = New areaType()
            End If

            Dim ret As areaType = Me.parea
            Return ret
        End Get
        Set(ByVal Value As areaType)
            Me.parea = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property speed() As speedType
        Get
            If Me.pspeed Is Nothing Then
                Me.pspeed = New speedType()
            End If

            Dim ret As speedType = Me.pspeed
            Return ret
        End Get
        Set(ByVal Value As speedType)
            Me.pspeed = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property course() As courseType
        Get
            If Me.pcourse Is Nothing Then
                Me.pcourse = New courseType()
            End If

            Dim ret As courseType = Me.pcourse
            Return ret
        End Get
        Set(ByVal Value As courseType)
            Me.pcourse = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property weight() As weightType
        Get
            If Me.pweight Is Nothing Then
                Me.pweight = New weightType()
            End If

            Dim ret As weightType = Me.pweight
            Return ret
        End Get
        Set(ByVal Value As weightType)
            Me.pweight = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property temperature() As temperatureType
        Get
            ' The check is on ptemperature alone. An existing instance is never replaced by the
            ' getter, so values already set on it survive further reads.
            If Me.ptemperature Is Nothing Then
                Me.ptemperature = New temperatureType()
            End If

            Dim ret As temperatureType = Me.ptemperature
            Return ret
        End Get
        Set(ByVal Value As temperatureType)
            Me.ptemperature = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property routing() As routingType
        Get
            If Me.prouting Is Nothing Then
                Me.prouting = New routingType()
            End If

            Dim ret As routingType = Me.prouting
            Return ret
        End Get
        Set(ByVal Value As routingType)
            Me.prouting = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property navigation() As navigationType
        Get
            ' navigation is created here only when it is empty. routing and compass are not
            ' touched by this getter.
            If Me.pnavigation Is Nothing Then
                Me.pnavigation = New navigationType()
            End If

            Dim ret As navigationType = Me.pnavigation
            Return ret
        End Get
        Set(ByVal Value As navigationType)
            Me.pnavigation = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property compass() As compassType
        Get
            If Me.pcompass Is Nothing Then
                Me.pcompass = New compassType()
            End If

            Dim ret As compassType = Me.pcompass
            Return ret
        End Get
        Set(ByVal Value As compassType)
            Me.pcompass = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property satellites() As satellitesType
        Get
            ' A satellites element absent from the file becomes a default satellitesType at this
            ' point and is written on the next save.
            If Me.psatellites Is Nothing Then
                Me.psatellites = New satellitesType()
            End If

            Dim ret As satellitesType = Me.psatellites
            Return ret
        End Get
        Set(ByVal Value As satellitesType)
            Me.psatellites = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property gpsSerial() As gpsSerialType
        Get
            ' gpsSerial settings missing from a loaded file are replaced by gpsSerialType's
            ' defaults on first access, not at load time.
            If Me.pgpsSerial Is Nothing Then
                Me.pgpsSerial = New gpsSerialType()
            End If

            Dim ret As gpsSerialType = Me.pgpsSerial
            Return ret
        End Get
        Set(ByVal Value As gpsSerialType)
            Me.pgpsSerial = Value
        End Set
    End Property

    ''' <summary>
    ''' As with the other sections, a nmea element missing from a loaded file is replaced by a
    ''' default nmeaType on first read.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property nmea() As nmeaType
        Get
            If Me.pnmea Is Nothing Then
                Me.pnmea = New nmeaType()
            End If

            Dim ret As nmeaType = Me.pnmea
            Return ret
        End Get
        Set(ByVal Value As nmeaType)
            Me.pnmea = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property listener() As listenerType
        Get
            ' listener and talker are separate sections. Creating one here does nothing to the
            ' other.
            If Me.plistener Is Nothing Then
                Me.plistener = New listenerType()
            End If

            Dim ret As listenerType = Me.plistener
            Return ret
        End Get
        Set(ByVal Value As listenerType)
            Me.plistener = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property talker() As talkerType
        Get
            If Me.ptalker Is Nothing Then
                Me.ptalker = New talkerType()
            End If

            Dim ret As talkerType = Me.ptalker
            Return ret
        End Get
        Set(ByVal Value As talkerType)
            Me.ptalker = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property webserver() As webserverType
        Get
            ' The webserver section appears in the saved file from the first read onward, even if
            ' only default values were read.
            If Me.pwebserver Is Nothing Then
                Me.pwebserver = New webserverType()
            End If

            Dim ret As webserverType = Me.pwebserver
            Return ret
        End Get
        Set(ByVal Value As webserverType)
            Me.pwebserver = Value
        End Set
    End Property

    ''' <summary>
    ''' Last of the sound and device sections. Assigning Nothing and then reading it again yields a
    ''' fresh soundsType with that type's defaults.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property sounds() As soundsType
        Get
            If Me.psounds Is Nothing Then
                Me.psounds = New soundsType()
            End If

            Dim ret As soundsType = Me.psounds
            Return ret
        End Get
        Set(ByVal Value As soundsType)
            Me.psounds = Value
        End Set
    End Property

    ''' <summary>
    ''' Uses the same lazy creation as the other sections. Reading it creates an empty
    ''' extensionsType2, so an extensions element appears on the next save.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property extensions() As extensionsType2
        Get
            If Me.pextensions Is Nothing Then
                ' extensionsType2 is created with its own defaults, the same way each section is
                ' created in the getters above.
                Me.pextensions = New extensionsType2()
            End If

            ' The instance returned is the one the serializer will write, so additions made
            ' through it appear in the extensions element of the next save.
            Dim ret As extensionsType2 = Me.pextensions
            Return ret
        End Get
        Set(ByVal Value As extensionsType2)
            ' Assigning Nothing leaves the extensions element out of the next save, unless the
            ' getter is called first.
            Me.pextensions = Value
        End Set
    End Property
#End Region

End Class
End Namespace
