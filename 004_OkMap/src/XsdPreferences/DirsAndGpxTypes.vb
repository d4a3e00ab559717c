' Defines the preference types that XmlSerializer reads and writes for start-up directories, an
' auto-loaded map, server keys, GPX settings and the display of waypoints and routes. Each type
' holds its data in public p-prefixed fields that carry the XML element mapping. Each type also
' has a same-named property marked XmlIgnore, so every element is written once, from the field.
' For value-type fields, a paired Specified flag decides whether the element is written. Property
' setters raise that flag. Getters of reference-type members create an empty instance on first
' read instead of returning Nothing.
Imports System.IO
Imports System.Xml.Serialization

Namespace XsdPreferences

#Region "XsdClass"
  ''' <summary>
  ''' Impostazione directory iniziale
  ''' </summary>
  <Serializable(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), XmlTypeAttribute([Namespace]:="http://www.okmap.it/xsd/preferences/1/1")> _
  Public Class initDirType
    ''' <summary>
    ''' Directory iniziale apertura okp
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("okp", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pokp As String
    ''' <summary>
    ''' Directory iniziale apertura mappa
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("map", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pmap As String
    ''' <summary>
    ''' Directory iniziale apertura gpx
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("gpx", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pgpx As String
    ''' <summary>
    ''' Directory iniziale apertura ortofoto
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("top", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public ptop As String
    ''' <summary>
    ''' Directory iniziale apertura foto
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("pho", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public ppho As String
    ''' <summary>
    ''' Directory iniziale apertura shp
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("shp", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pshp As String
    ''' <summary>
    ''' Directory iniziale apertura iex
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("iex", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public piex As String

    ''' <summary>
    ''' XmlIgnore keeps this public property out of the XML; without it the serializer would also
    ''' write an okp element for the property, next to the one from pokp. The same pattern applies
    ''' to every wrapper property below.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property okp() As String
      Get
        ' Returns Nothing when the okp element was absent from the loaded XML; no default
        ' directory is supplied here.
        Return Me.pokp
      End Get
      Set(value As String)
        ' Stores the path as given, with no existence check; assigning Nothing makes the
        ' serializer drop the okp element on the next save.
        Me.pokp = value
      End Set
    End Property

    ''' <summary>
    ''' Wraps pmap, the element named map; loadMapType has its own separate map member with the same
    ''' element name.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property map() As String
      Get
        ' Nothing when the map element was not in the preferences file.
        Return Me.pmap
      End Get
      Set(value As String)
        Me.pmap = value
      End Set
    End Property

    ''' <summary>
    ''' Wraps pgpx, the starting folder written as the gpx element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property gpx() As String
      Get
        Return Me.pgpx
      End Get
      Set(value As String)
        Me.pgpx = value
      End Set
    End Property

    ''' <summary>
    ''' Wraps ptop, written as the element named top.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property top() As String
      Get
        Return Me.ptop
      End Get
      Set(value As String)
        Me.ptop = value
      End Set
    End Property

    ''' <summary>
    ''' Wraps ppho, written as the element named pho.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property pho() As String
      Get
        Return Me.ppho
      End Get
      Set(value As String)
        Me.ppho = value
      End Set
    End Property

    ''' <summary>
    ''' Wraps pshp, written as the element named shp.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property shp() As String
      Get
        Return Me.pshp
      End Get
      Set(value As String)
        Me.pshp = value
      End Set
    End Property

    ''' <summary>
    ''' Wraps piex, written as the element named iex.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property iex() As String
      Get
        Return Me.piex
      End Get
      Set(value As String)
        ' Like the other directory setters, stores the value unchecked; an empty string is still
        ' written as an empty element, while Nothing omits it.
        Me.piex = value
      End Set
    End Property
  End Class

  ''' <summary>
  ''' Mappa di airone da caricare automaticamente all'apertura
  ''' </summary>
  <Serializable(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), XmlTypeAttribute([Namespace]:="http://www.okmap.it/xsd/preferences/1/1")> _
  Public Class loadMapType

    ''' <summary>
    ''' Tyep Oziexplorer, Okmap, Rmap
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("type", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public ptype As String
    ''' <summary>
    ''' Mappa
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("map", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pmap As String
    ''' <summary>
    ''' Percentuale di trasparenza 0 <--> 1
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("opacity", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public popacity As Decimal
    ''' <summary>
    ''' XmlSerializer pairs this flag with popacity by name: while False, no opacity element is
    ''' written. On load it becomes True only if the element was present. This is needed because a
    ''' Decimal cannot be Nothing, so an absent opacity would otherwise be indistinguishable from an
    ''' explicit 0.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> Public popacitySpecified As Boolean

    ''' <summary>
    ''' Valore zIndex da applicare alla mappa. -1 Puntino in substrato
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("zIndex", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pzIndex As Integer
    ''' <summary>
    ''' Same pairing for pzIndex: a file without zIndex loads as pzIndex = 0 with this flag False. A
    ''' stored 0 or -1 loads with the flag True.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> Public pzIndexSpecified As Boolean

    ''' <summary>
    ''' Wraps ptype; the value is kept as free text and is not checked against any list of map kinds
    ''' here.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property type() As String
      Get
        Return Me.ptype
      End Get
      Set(value As String)
        ' Assigning Nothing omits the type element on save, since it is a reference member with
        ' IsNullable False.
        Me.ptype = value
      End Set
    End Property

    ''' <summary>
    ''' Map reference for this auto-load entry, kept in its own pmap, separate from the directory
    ''' pmap of initDirType.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property map() As String
      Get
        Return Me.pmap
      End Get
      Set(value As String)
        Me.pmap = value
      End Set
    End Property

    ''' <summary>
    ''' Reading this does not tell whether opacity was ever set; check popacitySpecified for that.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property opacity() As Decimal
      Get
        ' Returns 0 when opacity was never loaded or assigned, because the Decimal field keeps its
        ' default.
        Return Me.popacity
      End Get
      Set(value As Decimal)
        ' The value is stored without clamping, so a value outside the range in the field's
        ' comment, such as 1.5, is kept and saved unchanged.
        Me.popacity = value
        ' Raising the flag after the store makes sure the element is saved even for 0. Example:
        ' opacity = 0 is written as an opacity element of 0. Setting popacity = 0.5 directly,
        ' without this setter, leaves the flag False and the value is silently not saved.
        Me.popacitySpecified = True
      End Set
    End Property

    ''' <summary>
    ''' Paired with pzIndexSpecified in the same way as opacity.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property zIndex() As Integer
      Get
        ' Returns 0 when no zIndex was loaded or assigned; callers that need to tell this apart
        ' from an explicit 0 must read pzIndexSpecified.
        Return Me.pzIndex
      End Get
      Set(value As Integer)
        ' Any Integer is accepted, including -1 and other negative values.
        Me.pzIndex = value
        ' Without this, a zIndex assigned through the property would be lost on save whenever the
        ' flag was still False from loading.
        Me.pzIndexSpecified = True
      End Set
    End Property
  End Class

  ''' <summary>
  ''' Chiavi di accesso per il server
  ''' </summary>
  <Serializable(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), XmlTypeAttribute([Namespace]:="http://www.okmap.it/xsd/preferences/1/1")> _
  Public Class apiKeysType


    ''' <summary>
    ''' Server di riferimeno wms,wmts,tms,gx
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("group", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pgroup As String

    ''' <summary>
    ''' Cgiave di accesso al server
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("apiKey", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public papiKey As String

    ''' <summary>
    ''' Wraps pgroup, the server group this key belongs to; one instance holds exactly one group and
    ''' key pair.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property group() As String
      Get
        ' Nothing when the group element was missing from the file.
        Return Me.pgroup
      End Get
      Set(value As String)
        ' The group text is not checked against the kinds listed in the field's comment.
        Me.pgroup = value
      End Set
    End Property

    ''' <summary>
    ''' Wraps papiKey; the serializer writes it as the text of the apiKey element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property apiKey() As String
      Get
        ' Returns the key exactly as read from the XML element, with no transformation.
        Return Me.papiKey
      End Get
      Set(value As String)
        ' Assigning Nothing removes the apiKey element from the next save.
        Me.papiKey = value
      End Set
    End Property
  End Class

  ''' <summary>
  ''' Impostazioni gpx
  ''' </summary>
  <Serializable(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), XmlTypeAttribute([Namespace]:="http://www.okmap.it/xsd/preferences/1/1")> _
  Public Class gpxType


    ''' <summary>
    ''' Anagrafica dei percord gpx
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("gpxDir", GetType(dirType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pgpxDirCollection As dirTypeCollection


    ''' <summary>
    ''' formati gpx
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("fileFormat", GetType(String), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pfileFormatCollection As fileFormatCollection
    ''' <summary>
    ''' Azione consigliata su gpx. 0 Interogativo, 1 disegna, 2 offre solo disegna.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("actionGpx", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pactionGpx As Integer
    ''' <summary>
    ''' Controls writing of actionGpx; an absent element loads as 0 with this flag False. Callers
    ''' that treat 0 as one of the documented choices should check this flag first.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> Public pactionGpxSpecified As Boolean
    ''' <summary>
    ''' Impostazioni grafica delle 3 linne
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("line", GetType(Cartography.XsdGpxStyle.line), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2", IsNullable:=False), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pline As Cartography.XsdGpxStyle.line
    ''' <summary>
    ''' Impostazini disegno testo
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("text", GetType(Cartography.XsdGpxStyle.text), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2", IsNullable:=False), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public ptext As Cartography.XsdGpxStyle.text


    ''' <summary>
    ''' Wraps the gpxDir items. The field attribute maps each item to a gpxDir element of type
    ''' dirType in the preferences namespace.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property gpxDirCollection() As dirTypeCollection
      Get
        ' Lazy creation lets callers add items right away without a Nothing check, even when no
        ' gpxDir element was loaded.
        If Me.pgpxDirCollection Is Nothing Then
          ' The new collection is kept in the field, so later reads return the same instance and
          ' items added to it are saved.
          Me.pgpxDirCollection = New dirTypeCollection
        End If
        ' After any read, the field is no longer Nothing, whether or not it has items.
        Return Me.pgpxDirCollection
      End Get
      Set(value As dirTypeCollection)
        Me.pgpxDirCollection = value
      End Set
    End Property

    ''' <summary>
    ''' Wraps the fileFormat strings, which the field attribute maps to fileFormat elements.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property fileFormatCollection() As fileFormatCollection
      Get
        ' Like gpxDirCollection, created on first read so callers never receive Nothing.
        If Me.pfileFormatCollection Is Nothing Then
          Me.pfileFormatCollection = New fileFormatCollection
        End If
        Return Me.pfileFormatCollection
      End Get
      Set(value As fileFormatCollection)
        ' The setter accepts Nothing; the next getter call then replaces it with a new empty
        ' collection.
        Me.pfileFormatCollection = value
      End Set
    End Property

    ''' <summary>
    ''' No range check is made here, so values other than the three in the field's comment are
    ''' stored and saved as given.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property actionGpx() As Integer
      Get
        ' Returns 0 when actionGpx was absent, the same as an explicit 0; only pactionGpxSpecified
        ' tells them apart.
        Return Me.pactionGpx
      End Get
      Set(value As Integer)
        Me.pactionGpx = value
        ' Ensures the chosen action is saved even when it is 0, the Integer default.
        Me.pactionGpxSpecified = True
      End Set
    End Property

    ''' <summary>
    ''' The line style is written in the GPX style namespace given on pline, not in the preferences
    ''' namespace.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property line() As Cartography.XsdGpxStyle.line
      Get
        ' Reading this getter has a side effect on saving: a previously absent line becomes an
        ' empty instance, which the serializer then writes as a line element.
        If Me.pline Is Nothing Then
          Me.pline = New Cartography.XsdGpxStyle.line
        End If
        Return Me.pline
      End Get
      Set(value As Cartography.XsdGpxStyle.line)
        ' Assigning Nothing removes the line element from the output until the getter recreates
        ' it.
        Me.pline = value
      End Set
    End Property

    ''' <summary>
    ''' Text style, also in the GPX style namespace.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property text() As Cartography.XsdGpxStyle.text
      Get
        ' As with line, the first read creates an empty text object, which is saved afterwards
        ' even if nothing in it is changed.
        If Me.ptext Is Nothing Then
          Me.ptext = New Cartography.XsdGpxStyle.text
        End If
        Return Me.ptext
      End Get
      Set(value As Cartography.XsdGpxStyle.text)
        Me.ptext = value
      End Set
    End Property

  End Class
#End Region

#Region "waypoint e route"

  ''' <summary>
  ''' Visibilità  waypoint e route
  ''' </summary>
  <Serializable(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), XmlTypeAttribute([Namespace]:="http://www.okmap.it/xsd/preferences/1/1")> _
  Public Class waypointType

    ''' <summary>
    ''' Numero di carateri da visualizzare per la descrizione del waypoint
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("nameMaxLen", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pnameMaxLen As Integer
    ''' <summary>
    ''' Pairs with pnameMaxLen: a missing nameMaxLen loads as 0 with this flag False, rather than
    ''' meaning a maximum length of zero.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> Public pnameMaxLenSpecified As Boolean
    ''' <summary>
    ''' Nome bitmap da utilizzare
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("posBitmap", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pposBitmap As String

    ''' <summary>
    ''' Proxìmità  delle associazioni waypoint modifica = 0
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("proxCircle", GetType(proxCircleType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pproxCircle As proxCircleType


    ''' <summary>
    ''' Distanza in metri per suonare l'allarme
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("soundDistance", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public psoundDistance As Decimal
    ''' <summary>
    ''' Pairs with psoundDistance; without it, an absent alarm distance would load as an explicit 0
    ''' metres.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> Public psoundDistanceSpecified As Boolean

    ''' <summary>
    ''' Se = true grupppa i poitn in un clustert in presenza di heavy operation
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("showCluster", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pshowCluster As Boolean
    ''' <summary>
    ''' For a Boolean, the flag separates three states: False with the flag True, True with the flag
    ''' True, and not present in the file, which reads as False with the flag False.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore(), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pshowClusterSpecified As Boolean


    ''' <summary>
    ''' Impostazini disegno testo
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("text", GetType(Cartography.XsdGpxStyle.text), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2", IsNullable:=False), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public ptext As Cartography.XsdGpxStyle.text


    ''' <summary>
    ''' The length is stored as given; nothing here rejects 0 or negative values.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property nameMaxLen() As Integer
      Get
        Return Me.pnameMaxLen
      End Get
      Set(value As Integer)
        Me.pnameMaxLen = value
        ' The flag is raised so that a limit set in code is saved, including 0.
        Me.pnameMaxLenSpecified = True
      End Set
    End Property

    ''' <summary>
    ''' Only the bitmap name is kept; the image is not loaded or checked here.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property posBitmap() As String
      Get
        Return Me.pposBitmap
      End Get
      Set(value As String)
        ' Nothing omits posBitmap on save; an empty string writes an empty element.
        Me.pposBitmap = value
      End Set
    End Property

    ''' <summary>
    ''' Proximity settings are kept in a proxCircleType instance, created on demand.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property proxCircle() As proxCircleType
      Get
        ' First read creates an empty proxCircleType, which is then saved as a proxCircle element.
        If Me.pproxCircle Is Nothing Then
          Me.pproxCircle = New proxCircleType
        End If
        Return Me.pproxCircle
      End Get
      Set(value As proxCircleType)
        Me.pproxCircle = value
      End Set
    End Property

    ''' <summary>
    ''' Distance in metres; the setter keeps the Decimal unchanged, with no rounding or sign check.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property soundDistance() As Decimal
      Get
        Return Me.psoundDistance
      End Get
      Set(value As Decimal)
        Me.psoundDistance = value
        ' Raising the flag makes a distance set in code be saved even when it is 0.
        Me.psoundDistanceSpecified = True
      End Set
    End Property

    ''' <summary>
    ''' Read psowClusterSpecified to know whether this False came from the file or from the default.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property showCluster() As Boolean
      Get
        Return Me.pshowCluster
      End Get
      Set(value As Boolean)
        Me.pshowCluster = value
        ' Once set through this property, the showCluster element is always written, even for
        ' False.
        Me.pshowClusterSpecified = True
      End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property text() As Cartography.XsdGpxStyle.text
      Get
        ' Reading creates an empty text style, as in gpxType.text.
        If Me.ptext Is Nothing Then
          Me.ptext = New Cartography.XsdGpxStyle.text
        End If
        Return Me.ptext
      End Get
      Set(value As Cartography.XsdGpxStyle.text)
        Me.ptext = value
      End Set
    End Property
  End Class

  ''' <summary>
  ''' Visibilità  route
  ''' </summary>
  <Serializable(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), XmlTypeAttribute([Namespace]:="http://www.okmap.it/xsd/preferences/1/1")> _
  Public Class routeType
    ''' <summary>
    ''' Numero di carateri da visualizzare per la descrizione del route
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("nameMaxLen", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pnameMaxLen As Integer
    ''' <summary>
    ''' Same pairing as in waypointType: an absent nameMaxLen loads as 0 with this flag False.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> Public pnameMaxLenSpecified As Boolean
    ''' <summary>
    ''' Nome bitmap da utilizzare per punto iniziale e punto finale sul tracciato
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("posBitmap", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.okmap.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pposBitmap As String

    ''' <summary>
    ''' Proxìmìtà  delle associazini route modifica = 0
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("proxCircle", GetType(proxCircleType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/preferences/1/1", IsNullable:=False), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pproxCircle As proxCircleType    

    ''' <summary>
    ''' Impostazioni grafica delle 3 linne
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("line", GetType(Cartography.XsdGpxStyle.line), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2", IsNullable:=False), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pline As Cartography.XsdGpxStyle.line
    ''' <summary>
    ''' Impostazini disegno testo
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("text", GetType(Cartography.XsdGpxStyle.text), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2", IsNullable:=False), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public ptext As Cartography.XsdGpxStyle.text

    ''' <summary>
    ''' Mirrors waypointType.nameMaxLen, but sets the route's own limit.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property nameMaxLen() As Integer
      Get
        Return Me.pnameMaxLen
      End Get
      Set(value As Integer)
        Me.pnameMaxLen = value
        ' Without the flag, a route limit set in code would not be saved.
        Me.pnameMaxLenSpecified = True
      End Set
    End Property

    ''' <summary>
    ''' Bitmap name for the route, stored and saved as plain text.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property posBitmap() As String
      Get
        Return Me.pposBitmap
      End Get
      Set(value As String)
        Me.pposBitmap = value
      End Set
    End Property

    ''' <summary>
    ''' Separate from the waypoint proxCircle instance; changing one does not affect the other.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property proxCircle() As proxCircleType
      Get
        ' The first read creates the instance, so a proxCircle element appears on the next save.
        If Me.pproxCircle Is Nothing Then
          Me.pproxCircle = New proxCircleType
        End If
        Return Me.pproxCircle
      End Get
      Set(value As proxCircleType)
        Me.pproxCircle = value
      End Set
    End Property

    ''' <summary>
    ''' Unlike waypointType, routes also carry a line style, written in the GPX style namespace.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property line() As Cartography.XsdGpxStyle.line
      Get
        ' Created on first read, after which an empty line element is saved.
        If Me.pline Is Nothing Then
          Me.pline = New Cartography.XsdGpxStyle.line
        End If
        Return Me.pline
      End Get
      Set(value As Cartography.XsdGpxStyle.line)
        Me.pline = value
      End Set
    End Property

    ''' <summary>
    ''' Text style for route labels, separate from the waypoint and gpxType text instances.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property text() As Cartography.XsdGpxStyle.text
      Get
        ' The first read creates the instance, so a text element appears on the next save even if
        ' nothing in it is set.
        If Me.ptext Is Nothing Then
          Me.ptext = New Cartography.XsdGpxStyle.text
        End If
        Return Me.ptext
      End Get
      Set(value As Cartography.XsdGpxStyle.text)
        Me.ptext = value
      End Set
    End Property

  End Class

#End Region


End Namespace
