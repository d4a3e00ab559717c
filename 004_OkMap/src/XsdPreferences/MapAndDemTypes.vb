Imports System.Xml
Imports System.Xml.Serialization

Namespace XsdPreferences
''' <summary>
''' Holds proxy host, port and credentials. XmlType fixes the schema type name and namespace
''' independently of the class name, and EditorBrowsable Advanced hides the raw fields from default
''' IntelliSense listings.
''' </summary>
<System.SerializableAttribute(),
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", TypeName:="proxyType"), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
Public Class proxyType

    ''' <summary>
    ''' The serializer writes this field as a qualified host element. With IsNullable False, a
    ''' Nothing value produces no element at all rather than an element marked xsi:nil, so absent
    ''' and unset look the same on load.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="host", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public phost As String

    ''' <summary>
    ''' Integer defaults to 0 and has no null state, so whether a port element is written depends
    ''' entirely on pportSpecified.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="port", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pport As Integer

    ''' <summary>
    ''' XmlSerializer pairs a public Boolean named after a member plus Specified with that member.
    ''' When it is False, port is left out of the output, and on load the serializer sets it to True
    ''' only if a port element was present. XmlIgnore keeps the flag itself out of the XML.
    ''' </summary>
    <XmlIgnore(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pportSpecified As Boolean

    ''' <summary>
    ''' Strings need no Specified flag, because Nothing already suppresses the element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="userName", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public puserName As String

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="password", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public ppassword As String

    ''' <summary>
    ''' Pass-through accessor; XmlIgnore stops the serializer from emitting a second host element
    ''' for the property next to the field.
    ''' </summary>
    <XmlIgnore()>
    Public Property host As String
        Get
            Return Me.phost
        End Get
        Set(ByVal Value As String)
            Me.phost = Value
        End Set
    End Property

    ''' <summary>
    ''' Reading returns 0 both for a file without a port element and for an explicit 0, so check
    ''' pportSpecified when the difference matters.
    ''' </summary>
    <XmlIgnore()>
    Public Property port As Integer
        Get
            Return Me.pport
        End Get
        Set(ByVal Value As Integer)
            Me.pport = Value
            ' Raising the flag here is what makes the value reach the file, for example port =
            ' 8080 yields a port element with 8080, and port = 0 still writes 0. The setter never
            ' lowers the flag, so only clearing pportSpecified directly drops the element again.
            Me.pportSpecified = True
        End Set
    End Property

    ''' <summary>
    ''' Plain pass-through to puserName; a Nothing value written here removes the userName element
    ''' on the next save.
    ''' </summary>
    <XmlIgnore()>
    Public Property userName As String
        Get
            Return Me.puserName
        End Get
        Set(ByVal Value As String)
            Me.puserName = Value
        End Set
    End Property

    ''' <summary>
    ''' Plain pass-through to ppassword, serialized as an ordinary string element like the other
    ''' fields.
    ''' </summary>
    <XmlIgnore()>
    Public Property password As String
        Get
            Return Me.ppassword
        End Get
        Set(ByVal Value As String)
            Me.ppassword = Value
        End Set
    End Property

End Class

''' <summary>
''' Map drawing preferences: directories, file formats, line and text styles, compass and scale
''' settings, and sizing options.
''' </summary>
<System.SerializableAttribute(),
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", TypeName:="mapType"), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
Public Class mapType

    ''' <summary>
    ''' XmlElement on a collection field with item type dirType writes each item as its own mapDir
    ''' element directly inside the map element, with no wrapper element; an empty or Nothing
    ''' collection writes no mapDir element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(dirType), ElementName:="mapDir", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pmapDirCollection As dirTypeCollection

    ''' <summary>
    ''' Items are strings, and each one becomes a separate fileFormat element in list order.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(String), ElementName:="fileFormat", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pfileFormatCollection As fileFormatCollection

    <XmlIgnore()>
    Public Property mapDirCollection As dirTypeCollection
        Get
            ' Lazy creation means the getter never returns Nothing, so callers can add items
            ' straight away.
            If (Me.pmapDirCollection Is Nothing) Then
                Me.pmapDirCollection = New dirTypeCollection
            End If
            Return Me.pmapDirCollection
        End Get
        Set(ByVal Value As dirTypeCollection)
            ' The setter accepts Nothing; the next read of the property then creates a new empty
            ' collection, discarding nothing further since the old reference is already gone.
            Me.pmapDirCollection = Value
        End Set
    End Property

    <XmlIgnore()>
    Public Property fileFormatCollection As fileFormatCollection
        Get
            If (Me.pfileFormatCollection Is Nothing) Then
                Me.pfileFormatCollection = New fileFormatCollection
            End If
            Return Me.pfileFormatCollection
        End Get
        Set(ByVal Value As fileFormatCollection)
            Me.pfileFormatCollection = Value
        End Set
    End Property

    ''' <summary>
    ''' The line element lives in the GPX style namespace rather than the preferences namespace, so
    ''' its qualified name differs from its sibling elements.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(Cartography.XsdGpxStyle.line), ElementName:="line", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pline As Cartography.XsdGpxStyle.line

    <XmlIgnore()>
    Public Property line As Cartography.XsdGpxStyle.line
        Get
            ' Once this getter has run, pline is non-null and a line element is written on the
            ' next save, even if nothing was set on the new object.
            If (Me.pline Is Nothing) Then
                Me.pline = New Cartography.XsdGpxStyle.line
            End If
            Return Me.pline
        End Get
        Set(ByVal Value As Cartography.XsdGpxStyle.line)
            Me.pline = Value
        End Set
    End Property

    ''' <summary>
    ''' Same pattern as pline: a text element qualified in the style namespace, created on first
    ''' read.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(Cartography.XsdGpxStyle.text), ElementName:="text", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public ptext As Cartography.XsdGpxStyle.text

    <XmlIgnore()>
    Public Property text As Cartography.XsdGpxStyle.text
        Get
            If (Me.ptext Is Nothing) Then
                Me.ptext = New Cartography.XsdGpxStyle.text
            End If
            Return Me.ptext
        End Get
        Set(ByVal Value As Cartography.XsdGpxStyle.text)
            Me.ptext = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored and written as given; the string is not interpreted or checked here.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="northBitmap", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pnorthBitmap As String

    <XmlIgnore()>
    Public Property northBitmap As String
        Get
            Return Me.pnorthBitmap
        End Get
        Set(ByVal Value As String)
            Me.pnorthBitmap = Value
        End Set
    End Property

    ''' <summary>
    ''' Nested section whose own text child also lives in the style namespace.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(scaleType), ElementName:="scale", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pscale As scaleType

    <XmlIgnore()>
    Public Property scale As scaleType
        Get
            ' Reading mapType.scale.text creates both the scaleType here and its text object, so
            ' both elements then appear in the saved document.
            If (Me.pscale Is Nothing) Then
                Me.pscale = New scaleType
            End If
            Return Me.pscale
        End Get
        Set(ByVal Value As scaleType)
            Me.pscale = Value
        End Set
    End Property

    ''' <summary>
    ''' Kept as a plain string; any format check happens outside these classes.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="compassColor", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pcompassColor As String

    <XmlIgnore()>
    Public Property compassColor As String
        Get
            Return Me.pcompassColor
        End Get
        Set(ByVal Value As String)
            Me.pcompassColor = Value
        End Set
    End Property

    ''' <summary>
    ''' Integer written as objScalePercent only while pobjScalePercentSpecified is True; any Integer
    ''' is stored as given.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="objScalePercent", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pobjScalePercent As Integer

    <XmlIgnore(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pobjScalePercentSpecified As Boolean

    <XmlIgnore()>
    Public Property objScalePercent As Integer
        Get
            Return Me.pobjScalePercent
        End Get
        Set(ByVal Value As Integer)
            Me.pobjScalePercent = Value
            ' An unset value reads as 0 with the flag False; setting 100 writes objScalePercent
            ' 100 and leaves the flag raised.
            Me.pobjScalePercentSpecified = True
        End Set
    End Property

    ''' <summary>
    ''' Integer written as forceDPI only while pforceDPISpecified is True.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="forceDPI", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pforceDPI As Integer

    <XmlIgnore(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pforceDPISpecified As Boolean

    <XmlIgnore()>
    Public Property forceDPI As Integer
        Get
            Return Me.pforceDPI
        End Get
        Set(ByVal Value As Integer)
            Me.pforceDPI = Value
            ' After load, pforceDPISpecified False with pforceDPI 0 means the element was absent,
            ' whereas True with 0 means the file held an explicit 0.
            Me.pforceDPISpecified = True
        End Set
    End Property

    ''' <summary>
    ''' Serialized as the passwordEkmz string element; Nothing omits it.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="passwordEkmz", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public ppasswordEkmz As String

    <XmlIgnore()>
    Public Property passwordEkmz As String
        Get
            Return Me.ppasswordEkmz
        End Get
        Set(ByVal Value As String)
            Me.ppasswordEkmz = Value
        End Set
    End Property

End Class

''' <summary>
''' Web map preferences: lists of loadMap and apiKeys entries, a preview zoom, and tile cache
''' settings.
''' </summary>
<System.SerializableAttribute(),
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", TypeName:="webMapType"), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
Public Class webMapType

    ''' <summary>
    ''' Each loadMapType item is written as a separate loadMap element without a wrapper, in
    ''' collection order.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(loadMapType), ElementName:="loadMap", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public ploadMapCollection As loadMapTypeCollection

    ''' <summary>
    ''' Each apiKeysType item is written as a separate apiKeys element without a wrapper.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(apiKeysType), ElementName:="apiKeys", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public papiKeysCollection As apiKeysTypeCollection

    <XmlIgnore()>
    Public Property loadMapCollection As loadMapTypeCollection
        Get
            ' First read creates an empty list, so the property never returns Nothing.
            If (Me.ploadMapCollection Is Nothing) Then
                Me.ploadMapCollection = New loadMapTypeCollection
            End If
            Return Me.ploadMapCollection
        End Get
        Set(ByVal Value As loadMapTypeCollection)
            Me.ploadMapCollection = Value
        End Set
    End Property

    <XmlIgnore()>
    Public Property apiKeysCollection As apiKeysTypeCollection
        Get
            ' Same lazy creation as loadMapCollection; assigning Nothing just causes a new empty
            ' list on the next read.
            If (Me.papiKeysCollection Is Nothing) Then
                Me.papiKeysCollection = New apiKeysTypeCollection
            End If
            Return Me.papiKeysCollection
        End Get
        Set(ByVal Value As apiKeysTypeCollection)
            Me.papiKeysCollection = Value
        End Set
    End Property

    ''' <summary>
    ''' Integer written as previewZoom only when ppreviewZoomSpecified is True.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="previewZoom", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public ppreviewZoom As Integer

    <XmlIgnore(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public ppreviewZoomSpecified As Boolean

    <XmlIgnore()>
    Public Property previewZoom As Integer
        Get
            Return Me.ppreviewZoom
        End Get
        Set(ByVal Value As Integer)
            Me.ppreviewZoom = Value
            Me.ppreviewZoomSpecified = True
        End Set
    End Property

    ''' <summary>
    ''' Boolean defaults to False, so without the Specified flag an explicit false could not be told
    ''' apart from a missing element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="EnableTileCaching", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pEnableTileCaching As Boolean

    <XmlIgnore(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pEnableTileCachingSpecified As Boolean

    <XmlIgnore()>
    Public Property EnableTileCaching As Boolean
        Get
            Return Me.pEnableTileCaching
        End Get
        Set(ByVal Value As Boolean)
            Me.pEnableTileCaching = Value
            ' Setting False still raises the flag, so EnableTileCaching = False writes an element
            ' holding false rather than omitting it.
            Me.pEnableTileCachingSpecified = True
        End Set
    End Property

    ''' <summary>
    ''' The element name is matched case by case on load, so changing ElementName would make
    ''' existing files lose this value, while renaming the field alone would not.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="TileCacheMaxSizeMB", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pTileCacheMaxSizeMB As Integer

    <XmlIgnore(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pTileCacheMaxSizeMBSpecified As Boolean

    <XmlIgnore()>
    Public Property TileCacheMaxSizeMB As Integer
        Get
            Return Me.pTileCacheMaxSizeMB
        End Get
        Set(ByVal Value As Integer)
            Me.pTileCacheMaxSizeMB = Value
            ' Setting 500 writes TileCacheMaxSizeMB 500; any Integer, including negatives, is
            ' stored as given.
            Me.pTileCacheMaxSizeMBSpecified = True
        End Set
    End Property

End Class

''' <summary>
''' Settings used when producing tiles: image format, quality, transparency, order, zoom range,
''' resize filter and tile count.
''' </summary>
<System.SerializableAttribute(),
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", TypeName:="tilingType"), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
Public Class tilingType

    ''' <summary>
    ''' Stored as a free string; no list of allowed formats is enforced here.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="tilImageFormat", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public ptilImageFormat As String

    <XmlIgnore()>
    Public Property tilImageFormat As String
        Get
            Return Me.ptilImageFormat
        End Get
        Set(ByVal Value As String)
            Me.ptilImageFormat = Value
        End Set
    End Property

    ''' <summary>
    ''' Integer written as tilJpegQuality only once its Specified flag is raised; the value is not
    ''' clamped.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="tilJpegQuality", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public ptilJpegQuality As Integer

    <XmlIgnore(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public ptilJpegQualitySpecified As Boolean

    <XmlIgnore()>
    Public Property tilJpegQuality As Integer
        Get
            Return Me.ptilJpegQuality
        End Get
        Set(ByVal Value As Integer)
            Me.ptilJpegQuality = Value
            Me.ptilJpegQualitySpecified = True
        End Set
    End Property

    ''' <summary>
    ''' Plain string element tilScaleJnx; Nothing omits it.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="tilScaleJnx", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public ptilScaleJnx As String

    <XmlIgnore()>
    Public Property tilScaleJnx As String
        Get
            Return Me.ptilScaleJnx
        End Get
        Set(ByVal Value As String)
            Me.ptilScaleJnx = Value
        End Set
    End Property

    ''' <summary>
    ''' Integer with Specified flag; an unset value reads as 0 with the flag False.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="tilTransparency", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public ptilTransparency As Integer

    <XmlIgnore(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public ptilTransparencySpecified As Boolean

    <XmlIgnore()>
    Public Property tilTransparency As Integer
        Get
            Return Me.ptilTransparency
        End Get
        Set(ByVal Value As Integer)
            Me.ptilTransparency = Value
            Me.ptilTransparencySpecified = True
        End Set
    End Property

    ''' <summary>
    ''' Integer with Specified flag, written as tilDrawOrder once set.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="tilDrawOrder", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public ptilDrawOrder As Integer

    <XmlIgnore(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public ptilDrawOrderSpecified As Boolean

    <XmlIgnore()>
    Public Property tilDrawOrder As Integer
        Get
            Return Me.ptilDrawOrder
        End Get
        Set(ByVal Value As Integer)
            Me.ptilDrawOrder = Value
            Me.ptilDrawOrderSpecified = True
        End Set
    End Property

    ''' <summary>
    ''' tilZoomMin and tilZoomMax each carry their own flag, so a file may hold one without the
    ''' other.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="tilZoomMin", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public ptilZoomMin As Integer

    <XmlIgnore(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public ptilZoomMinSpecified As Boolean

    <XmlIgnore()>
    Public Property tilZoomMin As Integer
        Get
            Return Me.ptilZoomMin
        End Get
        Set(ByVal Value As Integer)
            Me.ptilZoomMin = Value
            Me.ptilZoomMinSpecified = True
        End Set
    End Property

    ''' <summary>
    ''' No ordering between minimum and maximum is enforced here; a maximum below the minimum is
    ''' stored and written unchanged.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="tilZoomMax", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public ptilZoomMax As Integer

    <XmlIgnore(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public ptilZoomMaxSpecified As Boolean

    <XmlIgnore()>
    Public Property tilZoomMax As Integer
        Get
            Return Me.ptilZoomMax
        End Get
        Set(ByVal Value As Integer)
            Me.ptilZoomMax = Value
            Me.ptilZoomMaxSpecified = True
        End Set
    End Property

    ''' <summary>
    ''' Plain string element tilResizeFilter; its value is not checked here.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="tilResizeFilter", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public ptilResizeFilter As String

    <XmlIgnore()>
    Public Property tilResizeFilter As String
        Get
            Return Me.ptilResizeFilter
        End Get
        Set(ByVal Value As String)
            Me.ptilResizeFilter = Value
        End Set
    End Property

    ''' <summary>
    ''' Integer written as tilGarminMaxTiles only after its property is set or the element was
    ''' loaded.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="tilGarminMaxTiles", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public ptilGarminMaxTiles As Integer

    <XmlIgnore(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public ptilGarminMaxTilesSpecified As Boolean

    <XmlIgnore()>
    Public Property tilGarminMaxTiles As Integer
        Get
            Return Me.ptilGarminMaxTiles
        End Get
        Set(ByVal Value As Integer)
            Me.ptilGarminMaxTiles = Value
            Me.ptilGarminMaxTilesSpecified = True
        End Set
    End Property

End Class

''' <summary>
''' Wraps a single text style element for the scale; mapType.scale holds one of these.
''' </summary>
<System.SerializableAttribute(),
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", TypeName:="scaleType"), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
Public Class scaleType

    <System.Xml.Serialization.XmlElementAttribute(GetType(Cartography.XsdGpxStyle.text), ElementName:="text", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public ptext As Cartography.XsdGpxStyle.text

    <XmlIgnore()>
    Public Property text As Cartography.XsdGpxStyle.text
        Get
            ' Lazy creation here combines with mapType.scale, so one read of the chain
            ' materializes two nested elements.
            If (Me.ptext Is Nothing) Then
                Me.ptext = New Cartography.XsdGpxStyle.text
            End If
            Return Me.ptext
        End Get
        Set(ByVal Value As Cartography.XsdGpxStyle.text)
            Me.ptext = Value
        End Set
    End Property

End Class


''' <summary>
''' demAvType section: two directory paths, a subdirectory switch, priority and interpolation
''' strings, and line and text styles.
''' </summary>
<System.SerializableAttribute(),
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", TypeName:="demAvType"), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
Public Class demAvType

    ''' <summary>
    ''' Directory path kept as a string and written as directorySRTM; existence is not checked here.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="directorySRTM", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pdirectorySRTM As String

    <XmlIgnore()>
    Public Property directorySRTM As String
        Get
            Return Me.pdirectorySRTM
        End Get
        Set(ByVal Value As String)
            Me.pdirectorySRTM = Value
        End Set
    End Property

    ''' <summary>
    ''' Second directory path, written as directoryOthers; Nothing omits the element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="directoryOthers", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pdirectoryOthers As String

    <XmlIgnore()>
    Public Property directoryOthers As String
        Get
            Return Me.pdirectoryOthers
        End Get
        Set(ByVal Value As String)
            Me.pdirectoryOthers = Value
        End Set
    End Property

    ''' <summary>
    ''' Boolean with a Specified flag, so directoryOthersSubdir False is written only after being
    ''' set explicitly.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="directoryOthersSubdir", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pdirectoryOthersSubdir As Boolean

    <XmlIgnore(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pdirectoryOthersSubdirSpecified As Boolean

    <XmlIgnore()>
    Public Property directoryOthersSubdir As Boolean
        Get
            Return Me.pdirectoryOthersSubdir
        End Get
        Set(ByVal Value As Boolean)
            Me.pdirectoryOthersSubdir = Value
            ' Once raised, the flag stays True; later assignments only change the written value.
            Me.pdirectoryOthersSubdirSpecified = True
        End Set
    End Property

    ''' <summary>
    ''' Kept as a string and written as given; its allowed values are decided outside these classes.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="priority", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public ppriority As String

    <XmlIgnore()>
    Public Property priority As String
        Get
            Return Me.ppriority
        End Get
        Set(ByVal Value As String)
            Me.ppriority = Value
        End Set
    End Property

    ''' <summary>
    ''' String element interpolation; Nothing omits it.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="interpolation", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pinterpolation As String

    <XmlIgnore()>
    Public Property interpolation As String
        Get
            Return Me.pinterpolation
        End Get
        Set(ByVal Value As String)
            Me.pinterpolation = Value
        End Set
    End Property

    ''' <summary>
    ''' Line style in the style namespace, created on first read like the one in mapType.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(Cartography.XsdGpxStyle.line), ElementName:="line", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pline As Cartography.XsdGpxStyle.line

    <XmlIgnore()>
    Public Property line As Cartography.XsdGpxStyle.line
        Get
            If (Me.pline Is Nothing) Then
                Me.pline = New Cartography.XsdGpxStyle.line
            End If
            Return Me.pline
        End Get
        Set(ByVal Value As Cartography.XsdGpxStyle.line)
            Me.pline = Value
        End Set
    End Property

    ''' <summary>
    ''' Text style in the style namespace; reading it forces a text element into the next save.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(Cartography.XsdGpxStyle.text), ElementName:="text", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public ptext As Cartography.XsdGpxStyle.text

    <XmlIgnore()>
    Public Property text As Cartography.XsdGpxStyle.text
        Get
            If (Me.ptext Is Nothing) Then
                Me.ptext = New Cartography.XsdGpxStyle.text
            End If
            Return Me.ptext
        End Get
        Set(ByVal Value As Cartography.XsdGpxStyle.text)
            Me.ptext = Value
        End Set
    End Property

End Class

''' <summary>
''' demNaType section: holds only the line and text style pair, with the same lazy creation as
''' demAvType.
''' </summary>
<System.SerializableAttribute(),
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.belrifen.it/xsd/preferences/1/1", TypeName:="demNaType"), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
Public Class demNaType

    <System.Xml.Serialization.XmlElementAttribute(GetType(Cartography.XsdGpxStyle.line), ElementName:="line", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pline As Cartography.XsdGpxStyle.line

    <XmlIgnore()>
    Public Property line As Cartography.XsdGpxStyle.line
        Get
            ' Getter never returns Nothing; the created line object is then serialized even when
            ' left untouched.
            If (Me.pline Is Nothing) Then
                Me.pline = New Cartography.XsdGpxStyle.line
            End If
            Return Me.pline
        End Get
        Set(ByVal Value As Cartography.XsdGpxStyle.line)
            Me.pline = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(GetType(Cartography.XsdGpxStyle.text), ElementName:="text", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2", IsNullable:=False), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public ptext As Cartography.XsdGpxStyle.text

    <XmlIgnore()>
    Public Property text As Cartography.XsdGpxStyle.text
        Get
            ' Same lazy creation for the text style, so reading text alone is enough to make its
            ' element appear on save.
            If (Me.ptext Is Nothing) Then
                Me.ptext = New Cartography.XsdGpxStyle.text
            End If
            Return Me.ptext
        End Get
        Set(ByVal Value As Cartography.XsdGpxStyle.text)
            Me.ptext = Value
        End Set
    End Property
End Class

End Namespace
