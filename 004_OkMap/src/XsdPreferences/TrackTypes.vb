' Defines the XML-serializable data classes for track and statistic preferences. trackType holds
' track display and processing settings and nests proxCircleType, trackBandType and
' trackBearingType; statisticType holds separate statistic settings. Each class keeps its data in
' public fields that carry the XmlSerializer element mappings, and exposes the same data again
' through properties marked XmlIgnore, so each element is mapped only once. Value-type fields are
' paired with a Boolean ...Specified field: the serializer checks it before writing the element
' and sets it when the element is read, and the property setters raise it. Properties over nested
' objects create an empty instance on first read.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Drawing.Imaging
Imports System.Diagnostics
Imports System.Security.Permissions
Imports System.Windows.Forms
Imports System.Windows.Forms.VisualStyles

Imports Microsoft.Win32

Imports System.Xml

Namespace XsdPreferences
''' <summary>
''' Element names are qualified with the preferences namespace, except line and text, which use the
''' GPX style namespace and are typed as the Cartography.XsdGpxStyle classes. Assigning a field
''' directly bypasses the property logic. For example, pnameMaxLen = 40 without also setting
''' pnameMaxLenSpecified leaves the element out of the written XML, so code outside deserialization
''' has to go through the properties for a value to be saved.
''' </summary>
<System.SerializableAttribute(),
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="trackType", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1"),
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
Public Class trackType

    ''' <summary>
    ''' XmlSerializer pairs this field with pnameMaxLenSpecified by name, which is the member name
    ''' plus Specified. The int is written only while that flag is True. When a document lacks the
    ''' element, loading leaves the field at 0 and the flag False.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("nameMaxLen", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1"),
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pnameMaxLen As Integer

    ''' <summary>
    ''' XmlIgnore keeps the flag itself out of the XML. The serializer only consults it before
    ''' writing pnameMaxLen and sets it to True when the element is found on load. Every
    ''' ...Specified field in this file follows this same pairing.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(),
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pnameMaxLenSpecified As Boolean

    ''' <summary>
    ''' Strings get no Specified flag. With IsNullable False, a Nothing value is simply omitted on
    ''' write, and a missing element leaves the field Nothing after reading. An empty string is
    ''' still written, as an empty element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("endPosBitmap", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1"),
      System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pendPosBitmap As String

    ''' <summary>
    ''' Nested style object mapped into the GPX style namespace rather than the preferences one, and
    ''' omitted on write while Nothing. Reading the line property fills this field, after which a
    ''' line element is written even if none of its values were changed.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("line", GetType(Cartography.XsdGpxStyle.line), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"),
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pline As Cartography.XsdGpxStyle.line

    ''' <summary>
    ''' Handled the same way as pline: omitted while Nothing and created on demand by the text
    ''' property.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("text", GetType(Cartography.XsdGpxStyle.text), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"),
      System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public ptext As Cartography.XsdGpxStyle.text

    ''' <summary>
    ''' Holds the nested proxCircleType, whose own widthMeters and fill follow the same presence
    ''' rules inside the proxCircle element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("proxCircle", GetType(proxCircleType), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1"),
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pproxCircle As proxCircleType

    ''' <summary>
    ''' Nested band settings. trackBandType has the same members as proxCircleType but is mapped to
    ''' its own XML type name, so changes to one type do not touch the other.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("band", GetType(trackBandType), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1"),
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pband As trackBandType

    ''' <summary>
    ''' Nested bearing settings, which consist only of a GPX style line element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("bearing", GetType(trackBearingType), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1"),
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pbearing As trackBearingType

    ''' <summary>
    ''' Written as xs:decimal text, and only when pfreeHandMetersSpecified is True, which the
    ''' freeHandMeters setter ensures.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("freeHandMeters", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1"),
    System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pfreeHandMeters As Decimal

    <System.Xml.Serialization.XmlIgnoreAttribute(),
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pfreeHandMetersSpecified As Boolean

    ''' <summary>
    ''' No flag. The element is omitted while the field is Nothing, as with pendPosBitmap.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("coloringAccordingTo", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1"),
      System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pcoloringAccordingTo As String

    ''' <summary>
    ''' Kept as a plain int. No colour conversion happens in this class, so the number is
    ''' interpreted only by the code that reads it.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("slopeSolidColor", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1"),
      System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pslopeSolidColor As Integer

    <System.Xml.Serialization.XmlIgnoreAttribute(),
      System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pslopeSolidColorSpecified As Boolean

    ''' <summary>
    ''' The simplify, cluster, spacing and smoothing values from here on are independent optional
    ''' pairs. Each one's presence in the XML depends only on its own flag, so setting
    ''' simplifyTolerance does not make simplifyMaxPoints appear.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("simplifyTolerance", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1"),
      System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public psimplifyTolerance As Decimal

    <System.Xml.Serialization.XmlIgnoreAttribute(),
      System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public psimplifyToleranceSpecified As Boolean

    <System.Xml.Serialization.XmlElementAttribute("simplifyMaxPoints", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1"),
      System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public psimplifyMaxPoints As Integer

    <System.Xml.Serialization.XmlIgnoreAttribute(),
      System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public psimplifyMaxPointsSpecified As Boolean

    <System.Xml.Serialization.XmlElementAttribute("clusterPoints", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1"),
      System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pclusterPoints As Integer

    <System.Xml.Serialization.XmlIgnoreAttribute(),
      System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pclusterPointsSpecified As Boolean

    ''' <summary>
    ''' Decimal like simplifyTolerance. The serializer applies no range check, so a negative radius
    ''' in the document loads as is.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("clusterRadius", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1"),
      System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pclusterRadius As Decimal

    <System.Xml.Serialization.XmlIgnoreAttribute(),
      System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pclusterRadiusSpecified As Boolean

    <System.Xml.Serialization.XmlElementAttribute("pointsSpacing", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1"),
      System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public ppointsSpacing As Decimal

    <System.Xml.Serialization.XmlIgnoreAttribute(),
      System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public ppointsSpacingSpecified As Boolean

    ''' <summary>
    ''' Last field and flag pair of trackType. A document without smoothingPoints reads back as 0
    ''' with psmoothingPointsSpecified False.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("smoothingPoints", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1"),
      System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public psmoothingPoints As Integer

    <System.Xml.Serialization.XmlIgnoreAttribute(),
      System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public psmoothingPointsSpecified As Boolean

    ''' <summary>
    ''' Marked XmlIgnore so the serializer does not map a second nameMaxLen element alongside the
    ''' field. The getter returns 0 when the element was absent, and callers can tell that apart
    ''' from an explicit 0 only through pnameMaxLenSpecified.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property nameMaxLen() As Integer
        Get
            Return pnameMaxLen
        End Get
        Set(ByVal value As Integer)
            pnameMaxLen = value
            ' Marks the value as present even for 0. After nameMaxLen = 0 the XML contains a
            ' nameMaxLen element with 0, whereas an untouched object writes none.
            pnameMaxLenSpecified = True
        End Set
    End Property

    ''' <summary>
    ''' Plain pass-through with no flag. Assigning Nothing removes the element from the next write.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property endPosBitmap() As String
        Get
            Return pendPosBitmap
        End Get
        Set(ByVal value As String)
            pendPosBitmap = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property line() As Cartography.XsdGpxStyle.line
        Get
            ' Lazy creation. When no line element was loaded, the first read returns a new empty
            ' style object and stores it, so later reads and edits reach the same instance and it
            ' is written on the next save.
            If pline Is Nothing Then
                pline = New Cartography.XsdGpxStyle.line()
            End If
            Return pline
        End Get
        Set(ByVal value As Cartography.XsdGpxStyle.line)
            ' Nothing is accepted and drops the element from the output. The next getter call then
            ' recreates an empty object.
            pline = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property text() As Cartography.XsdGpxStyle.text
        Get
            ' Same lazy creation as line. Even a read-only look at text therefore adds an empty
            ' text element to the next save.
            If ptext Is Nothing Then
                ptext = New Cartography.XsdGpxStyle.text()
            End If
            Return ptext
        End Get
        Set(ByVal value As Cartography.XsdGpxStyle.text)
            ptext = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property proxCircle() As proxCircleType
        Get
            ' Creates the proximity circle on first access, so callers can set its width without a
            ' prior New.
            If pproxCircle Is Nothing Then
                pproxCircle = New proxCircleType()
            End If
            Return pproxCircle
        End Get
        Set(ByVal value As proxCircleType)
            pproxCircle = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property band() As trackBandType
        Get
            ' Same on-demand creation for the band. Its nested fill is created only when the
            ' band's own fill getter runs.
            If pband Is Nothing Then
                pband = New trackBandType()
            End If
            Return pband
        End Get
        Set(ByVal value As trackBandType)
            pband = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property bearing() As trackBearingType
        Get
            ' Same on-demand creation for the bearing, whose line getter in turn creates the line.
            If pbearing Is Nothing Then
                pbearing = New trackBearingType()
            End If
            Return pbearing
        End Get
        Set(ByVal value As trackBearingType)
            pbearing = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property freeHandMeters() As Decimal
        Get
            Return pfreeHandMeters
        End Get
        Set(ByVal value As Decimal)
            pfreeHandMeters = value
            ' The flag is raised together with the value so the setting survives a save, including
            ' a value of 0.
            pfreeHandMetersSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property coloringAccordingTo() As String
        Get
            ' No validation here. Any text, including Nothing, is returned exactly as it was
            ' stored or loaded.
            Return pcoloringAccordingTo
        End Get
        Set(ByVal value As String)
            pcoloringAccordingTo = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property slopeSolidColor() As Integer
        Get
            Return pslopeSolidColor
        End Get
        Set(ByVal value As Integer)
            pslopeSolidColor = value
            ' Raising the flag makes slopeSolidColor appear in the XML from the next save,
            ' whatever colour number was set.
            pslopeSolidColorSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property simplifyTolerance() As Decimal
        Get
            Return psimplifyTolerance
        End Get
        Set(ByVal value As Decimal)
            psimplifyTolerance = value
            ' Same flag rule as freeHandMeters. Once set, the flag stays True until the field is
            ' written directly, because no property clears it.
            psimplifyToleranceSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property simplifyMaxPoints() As Integer
        Get
            Return psimplifyMaxPoints
        End Get
        Set(ByVal value As Integer)
            psimplifyMaxPoints = value
            ' Setting any int, including negative values, marks simplifyMaxPoints as present. This
            ' class enforces no range.
            psimplifyMaxPointsSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property clusterPoints() As Integer
        Get
            Return pclusterPoints
        End Get
        Set(ByVal value As Integer)
            pclusterPoints = value
            ' Flag raised so clusterPoints is written even if set to 0.
            pclusterPointsSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property clusterRadius() As Decimal
        Get
            Return pclusterRadius
        End Get
        Set(ByVal value As Decimal)
            pclusterRadius = value
            ' Flag raised so clusterRadius is written even if set to 0.
            pclusterRadiusSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property pointsSpacing() As Decimal
        Get
            Return ppointsSpacing
        End Get
        Set(ByVal value As Decimal)
            ppointsSpacing = value
            ' Flag raised so pointsSpacing is written even if set to 0.
            ppointsSpacingSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property smoothingPoints() As Integer
        Get
            Return psmoothingPoints
        End Get
        Set(ByVal value As Integer)
            psmoothingPoints = value
            ' Flag raised so smoothingPoints is written even if set to 0.
            psmoothingPointsSpecified = True
        End Set
    End Property

End Class

End Namespace


Namespace XsdPreferences
''' <summary>
''' Proximity circle settings: a width in metres and a GPX style fill, nested inside trackType's
''' proxCircle element. Its fields and properties follow the same flag and lazy-creation rules as
''' trackType.
''' </summary>
<System.SerializableAttribute(),
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="proxCircleType", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1"),
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
Public Class proxCircleType

    ''' <summary>
    ''' Qualified in the preferences namespace, while pfill below uses the GPX style namespace, so a
    ''' single proxCircle element mixes child namespaces.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("widthMeters", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1"),
      System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pwidthMeters As Decimal

    <System.Xml.Serialization.XmlIgnoreAttribute(),
      System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pwidthMetersSpecified As Boolean

    ''' <summary>
    ''' Omitted while Nothing. It becomes non-Nothing, and is therefore written, as soon as the fill
    ''' getter is read.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("fill", GetType(Cartography.XsdGpxStyle.fill), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"),
      System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pfill As Cartography.XsdGpxStyle.fill

    ''' <summary>
    ''' Zero and negative widths are accepted and flagged as specified. No range check is made here.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property widthMeters() As Decimal
        Get
            Return pwidthMeters
        End Get
        Set(ByVal value As Decimal)
            pwidthMeters = value
            pwidthMetersSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property fill() As Cartography.XsdGpxStyle.fill
        Get
            ' Because every getter in the chain creates its object on demand, an expression such
            ' as track.proxCircle.fill never meets Nothing, even on a freshly constructed
            ' trackType.
            If pfill Is Nothing Then
                pfill = New Cartography.XsdGpxStyle.fill()
            End If
            Return pfill
        End Get
        Set(ByVal value As Cartography.XsdGpxStyle.fill)
            pfill = value
        End Set
    End Property

End Class

End Namespace

Namespace XsdPreferences
''' <summary>
''' Band settings with the same two members as proxCircleType, nested in trackType's band element.
''' They are serialized under their own XML type name with the same flag and lazy-creation rules.
''' </summary>
<System.SerializableAttribute(),
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="trackBandType", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1"),
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
Public Class trackBandType

    ''' <summary>
    ''' Same decimal and flag pairing as proxCircleType.pwidthMeters. It is written only while
    ''' pwidthMetersSpecified is True.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("widthMeters", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1"),
      System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pwidthMeters As Decimal

    <System.Xml.Serialization.XmlIgnoreAttribute(),
      System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pwidthMetersSpecified As Boolean

    <System.Xml.Serialization.XmlElementAttribute("fill", GetType(Cartography.XsdGpxStyle.fill), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"),
      System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pfill As Cartography.XsdGpxStyle.fill

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property widthMeters() As Decimal
        Get
            Return pwidthMeters
        End Get
        Set(ByVal value As Decimal)
            ' Setting the width also sets pwidthMetersSpecified, so a band width of 0 is written
            ' explicitly rather than dropped.
            pwidthMeters = value
            pwidthMetersSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property fill() As Cartography.XsdGpxStyle.fill
        Get
            ' Created on first access, which also makes the fill element appear in the next save.
            If pfill Is Nothing Then
                pfill = New Cartography.XsdGpxStyle.fill()
            End If
            Return pfill
        End Get
        Set(ByVal value As Cartography.XsdGpxStyle.fill)
            pfill = value
        End Set
    End Property

End Class

End Namespace

Namespace XsdPreferences
''' <summary>
''' Bearing settings containing only a GPX style line, so that the bearing element in trackType
''' wraps a nested line element from the GPX style namespace.
''' </summary>
<System.SerializableAttribute(),
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="trackBearingType", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1"),
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
Public Class trackBearingType

    <System.Xml.Serialization.XmlElementAttribute("line", GetType(Cartography.XsdGpxStyle.line), IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"),
      System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pline As Cartography.XsdGpxStyle.line

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property line() As Cartography.XsdGpxStyle.line
        Get
            ' Lazy creation as in trackType.line, so bearing.line never returns Nothing.
            If pline Is Nothing Then
                pline = New Cartography.XsdGpxStyle.line()
            End If
            Return pline
        End Get
        Set(ByVal value As Cartography.XsdGpxStyle.line)
            pline = value
        End Set
    End Property

End Class

End Namespace

Namespace XsdPreferences

''' <summary>
''' Statistic settings, each stored as one optional element. Unlike trackType, this class nests no
''' objects, so none of its getters create anything and every property is a direct read of its
''' field.
''' </summary>
<System.SerializableAttribute(),
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="statisticType", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1"),
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
Public Class statisticType

    ''' <summary>
    ''' String without a flag. It is written only while not Nothing, and nothing here restricts
    ''' which text is accepted.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("activity", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1"),
      System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pactivity As String

    ''' <summary>
    ''' Decimal with a Specified flag, like the others in this class. This class attaches no unit to
    ''' the value and does no conversion.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("flatWalkSpeed", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1"),
      System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pflatWalkSpeed As Decimal

    <System.Xml.Serialization.XmlIgnoreAttribute(),
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pflatWalkSpeedSpecified As Boolean

    <System.Xml.Serialization.XmlElementAttribute("bodyWeight", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1"),
      System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pbodyWeight As Decimal

    <System.Xml.Serialization.XmlIgnoreAttribute(),
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pbodyWeightSpecified As Boolean

    <System.Xml.Serialization.XmlElementAttribute("backpackWeight", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1"),
      System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pbackpackWeight As Decimal

    <System.Xml.Serialization.XmlIgnoreAttribute(),
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pbackpackWeightSpecified As Boolean

    <System.Xml.Serialization.XmlElementAttribute("flatBikeSpeed", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1"),
      System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pflatBikeSpeed As Decimal

    <System.Xml.Serialization.XmlIgnoreAttribute(),
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pflatBikeSpeedSpecified As Boolean

    <System.Xml.Serialization.XmlElementAttribute("bikeWeight", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1"),
      System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pbikeWeight As Decimal

    <System.Xml.Serialization.XmlIgnoreAttribute(),
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pbikeWeightSpecified As Boolean

    <System.Xml.Serialization.XmlElementAttribute("averageCarSpeed", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1"),
      System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public paverageCarSpeed As Decimal

    <System.Xml.Serialization.XmlIgnoreAttribute(),
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public paverageCarSpeedSpecified As Boolean

    ''' <summary>
    ''' Loaded as decimal text. An absent element leaves 0 and a False flag, which readers can check
    ''' before treating 0 as a real setting.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("distanceForSlope", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1"),
      System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pdistanceForSlope As Decimal

    <System.Xml.Serialization.XmlIgnoreAttribute(),
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pdistanceForSlopeSpecified As Boolean

    <System.Xml.Serialization.XmlElementAttribute("demResolution", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1"),
      System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pdemResolution As Decimal

    <System.Xml.Serialization.XmlIgnoreAttribute(),
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pdemResolutionSpecified As Boolean

    <System.Xml.Serialization.XmlElementAttribute("maxObstacleDistance", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1"),
      System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pmaxObstacleDistance As Decimal

    <System.Xml.Serialization.XmlIgnoreAttribute(),
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pmaxObstacleDistanceSpecified As Boolean

    ''' <summary>
    ''' For a Boolean the flag carries more weight. A stored False and an absent element both read
    ''' back as False, and only pwoodlandPresenceSpecified tells them apart.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("woodlandPresence", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.belrifen.it/xsd/preferences/1/1"),
      System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pwoodlandPresence As Boolean

    <System.Xml.Serialization.XmlIgnoreAttribute(),
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pwoodlandPresenceSpecified As Boolean

    ''' <summary>
    ''' Pass-through with no flag. Assigning Nothing removes the activity element from the next
    ''' write.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property activity() As String
        Get
            Return pactivity
        End Get
        Set(ByVal value As String)
            pactivity = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property flatWalkSpeed() As Decimal
        Get
            Return pflatWalkSpeed
        End Get
        Set(ByVal value As Decimal)
            pflatWalkSpeed = value
            ' Flag raised with the value, the same pattern used by every value-type setter in this
            ' class.
            pflatWalkSpeedSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property bodyWeight() As Decimal
        Get
            Return pbodyWeight
        End Get
        Set(ByVal value As Decimal)
            pbodyWeight = value
            pbodyWeightSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property backpackWeight() As Decimal
        Get
            Return pbackpackWeight
        End Get
        Set(ByVal value As Decimal)
            pbackpackWeight = value
            pbackpackWeightSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property flatBikeSpeed() As Decimal
        Get
            Return pflatBikeSpeed
        End Get
        Set(ByVal value As Decimal)
            pflatBikeSpeed = value
            pflatBikeSpeedSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property bikeWeight() As Decimal
        Get
            Return pbikeWeight
        End Get
        Set(ByVal value As Decimal)
            pbikeWeight = value
            pbikeWeightSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property averageCarSpeed() As Decimal
        Get
            Return paverageCarSpeed
        End Get
        Set(ByVal value As Decimal)
            paverageCarSpeed = value
            paverageCarSpeedSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property distanceForSlope() As Decimal
        Get
            Return pdistanceForSlope
        End Get
        Set(ByVal value As Decimal)
            pdistanceForSlope = value
            ' Marks distanceForSlope present even when set to 0, so a saved file records the
            ' explicit value.
            pdistanceForSlopeSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property demResolution() As Decimal
        Get
            Return pdemResolution
        End Get
        Set(ByVal value As Decimal)
            pdemResolution = value
            pdemResolutionSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property maxObstacleDistance() As Decimal
        Get
            Return pmaxObstacleDistance
        End Get
        Set(ByVal value As Decimal)
            pmaxObstacleDistance = value
            pmaxObstacleDistanceSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property woodlandPresence() As Boolean
        Get
            Return pwoodlandPresence
        End Get
        Set(ByVal value As Boolean)
            pwoodlandPresence = value
            ' Setting False still marks the element as present, so the XML gets an explicit false
            ' rather than no woodlandPresence element.
            pwoodlandPresenceSpecified = True
        End Set
    End Property

End Class


End Namespace
