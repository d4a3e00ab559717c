' Defines the serializable classes that hold one theme of a map document. XmlSerializer reads and
' writes the public p-prefixed fields, and the same-named properties are marked XmlIgnore so they
' act only as a code-facing wrapper. Value-typed fields have a paired Specified flag that decides
' whether the serializer writes them. Each property setter raises that flag. Reference-typed
' getters create the object on first read, so callers can chain into them without checking for
' Nothing.
Imports System.ComponentModel
Imports System.Xml.Schema
Imports System.Xml.Serialization

Namespace XsdMap11

''' <summary>
''' A theme carries its own description, visibility and selection flags, draw limits, drawing style
''' and five geometry lists. Its fields are the serialized state; the properties below only forward
''' to them.
''' </summary>
<Serializable(), _
 XmlType(TypeName:="themeType", [Namespace]:="http://www.belrifen.it/xsd/map/1/1"), _
 EditorBrowsable(EditorBrowsableState.Advanced)> _
Public Class themeType

    ''' <summary>
    ''' Has no Specified partner: when pdesc is Nothing the attribute is left out, and when it is an
    ''' empty string an empty attribute is written.
    ''' </summary>
    <XmlAttribute(AttributeName:="desc", DataType:="string"), EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public pdesc As String

    <XmlAttribute(AttributeName:="shapevis", DataType:="boolean"), EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public pshapevis As Boolean

    ''' <summary>
    ''' XmlSerializer pairs this flag with pshapevis by name. It writes shapevis only while the flag
    ''' is True, and sets the flag when the attribute is present on read. Without the flag, False
    ''' could not be told apart from absent.
    ''' </summary>
    <XmlIgnore(), EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public pshapevisSpecified As Boolean

    <XmlAttribute(AttributeName:="labelvis", DataType:="boolean"), EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public plabelvis As Boolean

    <XmlIgnore(), EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public plabelvisSpecified As Boolean

    <XmlAttribute(AttributeName:="selected", DataType:="boolean"), EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public pselected As Boolean

    <XmlIgnore(), EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public pselectedSpecified As Boolean

    ''' <summary>
    ''' IsNullable:=False means a Nothing pbounds produces no bounds element at all, rather than an
    ''' element marked as nil.
    ''' </summary>
    <XmlElement([Type]:=GetType(vboundsType), ElementName:="bounds", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/1/1"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public pbounds As vboundsType

    ''' <summary>
    ''' An int element with a Specified flag, so an orderKey of 0 set through the property is
    ''' written as &lt;orderKey&gt;0&lt;/orderKey&gt;, while an untouched 0 is omitted.
    ''' </summary>
    <XmlElement(ElementName:="orderKey", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.belrifen.it/xsd/map/1/1"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public porderKey As Integer

    <XmlIgnore(), EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public porderKeySpecified As Boolean

    ''' <summary>
    ''' Decimal keeps the exact digits of the XML value (for example 0.25) without binary rounding.
    ''' pmtPixDrawLabel below follows the same Specified rule.
    ''' </summary>
    <XmlElement(ElementName:="mtPixDraw", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/map/1/1"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public pmtPixDraw As Decimal

    <XmlIgnore(), EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public pmtPixDrawSpecified As Boolean

    <XmlElement(ElementName:="mtPixDrawLabel", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/map/1/1"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public pmtPixDrawLabel As Decimal

    <XmlIgnore(), EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public pmtPixDrawLabelSpecified As Boolean

    ''' <summary>
    ''' The line, fill and text style elements belong to a different XML namespace from the rest of
    ''' the theme. Their types come from the XsdGpxStyle classes, so a child element has to match
    ''' both the local name and that namespace to be read into these fields.
    ''' </summary>
    <XmlElement([Type]:=GetType(Global.Cartography.XsdGpxStyle.line), ElementName:="line", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public pline As Global.Cartography.XsdGpxStyle.line

    <XmlElement([Type]:=GetType(Global.Cartography.XsdGpxStyle.fill), ElementName:="fill", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public pfill As Global.Cartography.XsdGpxStyle.fill

    <XmlElement([Type]:=GetType(Global.Cartography.XsdGpxStyle.text), ElementName:="text", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public ptext As Global.Cartography.XsdGpxStyle.text

    <XmlElement(ElementName:="textRotation", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/map/1/1"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public ptextRotation As Decimal

    <XmlIgnore(), EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public ptextRotationSpecified As Boolean

    ''' <summary>
    ''' XmlElement on a collection makes each item a repeated points sibling with no wrapper
    ''' element. Three pointType items therefore become three points elements, and a Nothing
    ''' collection writes none.
    ''' </summary>
    <XmlElement([Type]:=GetType(pointType), ElementName:="points", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/1/1"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public ppointsCollection As pointTypeCollection

    <XmlElement([Type]:=GetType(multiPointType), ElementName:="multiPoints", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/1/1"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public pmultiPointsCollection As multiPointTypeCollection

    <XmlElement([Type]:=GetType(polyLineType), ElementName:="polyLines", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/1/1"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public ppolyLinesCollection As polyLineTypeCollection

    <XmlElement([Type]:=GetType(polygonType), ElementName:="polygons", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/1/1"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public ppolygonsCollection As polygonTypeCollection

    <XmlElement([Type]:=GetType(pieType), ElementName:="pies", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/1/1"), _
     EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public ppiesCollection As pieTypeCollection

    <XmlIgnore()> _
    Public Property desc() As String
        Get
            Return Me.pdesc
        End Get
        Set(ByVal value As String)
            Me.pdesc = value
        End Set
    End Property

    <XmlIgnore()> _
    Public Property shapevis() As Boolean
        Get
            Return Me.pshapevis
        End Get
        Set(ByVal value As Boolean)
            ' Assigning through the property raises the flag, so the value is written even when it
            ' is False. Writing pshapevis directly leaves the flag as it was.
            Me.pshapevis = value
            Me.pshapevisSpecified = true
        End Set
    End Property

    <XmlIgnore()> _
    Public Property labelvis() As Boolean
        Get
            Return Me.plabelvis
        End Get
        Set(ByVal value As Boolean)
            Me.plabelvis = value
            Me.plabelvisSpecified = true
        End Set
    End Property

    <XmlIgnore()> _
    Public Property selected() As Boolean
        Get
            Return Me.pselected
        End Get
        Set(ByVal value As Boolean)
            Me.pselected = value
            Me.pselectedSpecified = true
        End Set
    End Property

    <XmlIgnore()> _
    Public Property bounds() As vboundsType
        Get
            ' Reading bounds creates an empty vboundsType. From then on pbounds is no longer
            ' Nothing, so a later serialize writes a bounds element even if no coordinate was set.
            ' Code that only wants to test for bounds should read pbounds.
            If (Me.pbounds Is nothing) Then
                Me.pbounds = new vboundsType
            End If
            Return Me.pbounds
        End Get
        Set(ByVal value As vboundsType)
            Me.pbounds = value
        End Set
    End Property

    <XmlIgnore()> _
    Public Property orderKey() As Integer
        Get
            Return Me.porderKey
        End Get
        Set(ByVal value As Integer)
            Me.porderKey = value
            Me.porderKeySpecified = true
        End Set
    End Property

    <XmlIgnore()> _
    Public Property mtPixDraw() As Decimal
        Get
            Return Me.pmtPixDraw
        End Get
        Set(ByVal value As Decimal)
            Me.pmtPixDraw = value
            Me.pmtPixDrawSpecified = true
        End Set
    End Property

    <XmlIgnore()> _
    Public Property mtPixDrawLabel() As Decimal
        Get
            Return Me.pmtPixDrawLabel
        End Get
        Set(ByVal value As Decimal)
            Me.pmtPixDrawLabel = value
            Me.pmtPixDrawLabelSpecified = true
        End Set
    End Property

    <XmlIgnore()> _
    Public Property line() As Global.Cartography.XsdGpxStyle.line
        Get
            ' The line, fill and text getters create the style object in the same way, so reading
            ' any of them adds that element to the output.
            If (Me.pline Is nothing) Then
                Me.pline = new Global.Cartography.XsdGpxStyle.line
            End If
            Return Me.pline
        End Get
        Set(ByVal value As Global.Cartography.XsdGpxStyle.line)
            Me.pline = value
        End Set
    End Property

    <XmlIgnore()> _
    Public Property fill() As Global.Cartography.XsdGpxStyle.fill
        Get
            If (Me.pfill Is nothing) Then
                Me.pfill = new Global.Cartography.XsdGpxStyle.fill
            End If
            Return Me.pfill
        End Get
        Set(ByVal value As Global.Cartography.XsdGpxStyle.fill)
            Me.pfill = value
        End Set
    End Property

    <XmlIgnore()> _
    Public Property text() As Global.Cartography.XsdGpxStyle.text
        Get
            If (Me.ptext Is nothing) Then
                Me.ptext = new Global.Cartography.XsdGpxStyle.text
            End If
            Return Me.ptext
        End Get
        Set(ByVal value As Global.Cartography.XsdGpxStyle.text)
            Me.ptext = value
        End Set
    End Property

    <XmlIgnore()> _
    Public Property textRotation() As Decimal
        Get
            Return Me.ptextRotation
        End Get
        Set(ByVal value As Decimal)
            Me.ptextRotation = value
            Me.ptextRotationSpecified = true
        End Set
    End Property

    <XmlIgnore()> _
    Public Property pointsCollection() As pointTypeCollection
        Get
            ' The first read returns a new empty collection that callers can Add to. Once it
            ' exists it stays attached, but an empty collection still writes no points elements.
            If (Me.ppointsCollection Is nothing) Then
                Me.ppointsCollection = new pointTypeCollection
            End If
            Return Me.ppointsCollection
        End Get
        Set(ByVal value As pointTypeCollection)
            Me.ppointsCollection = value
        End Set
    End Property

    <XmlIgnore()> _
    Public Property multiPointsCollection() As multiPointTypeCollection
        Get
            If (Me.pmultiPointsCollection Is nothing) Then
                Me.pmultiPointsCollection = new multiPointTypeCollection
            End If
            Return Me.pmultiPointsCollection
        End Get
        Set(ByVal value As multiPointTypeCollection)
            Me.pmultiPointsCollection = value
        End Set
    End Property

    <XmlIgnore()> _
    Public Property polyLinesCollection() As polyLineTypeCollection
        Get
            If (Me.ppolyLinesCollection Is nothing) Then
                Me.ppolyLinesCollection = new polyLineTypeCollection
            End If
            Return Me.ppolyLinesCollection
        End Get
        Set(ByVal value As polyLineTypeCollection)
            Me.ppolyLinesCollection = value
        End Set
    End Property

    <XmlIgnore()> _
    Public Property polygonsCollection() As polygonTypeCollection
        Get
            If (Me.ppolygonsCollection Is nothing) Then
                Me.ppolygonsCollection = new polygonTypeCollection
            End If
            Return Me.ppolygonsCollection
        End Get
        Set(ByVal value As polygonTypeCollection)
            Me.ppolygonsCollection = value
        End Set
    End Property

    <XmlIgnore()> _
    Public Property piesCollection() As pieTypeCollection
        Get
            If (Me.ppiesCollection Is nothing) Then
                Me.ppiesCollection = new pieTypeCollection
            End If
            Return Me.ppiesCollection
        End Get
        Set(ByVal value As pieTypeCollection)
            Me.ppiesCollection = value
        End Set
    End Property
End Class

''' <summary>
''' Holds an extent as four decimal attributes. Each attribute is written only when its Specified
''' flag is True, so a partial bounds, such as minx and maxx only, serializes with just those two
''' attributes.
''' </summary>
<Serializable(), _
 XmlType(TypeName:="vboundsType", [Namespace]:="http://www.belrifen.it/xsd/map/1/1"), _
 EditorBrowsable(EditorBrowsableState.Advanced)> _
Public Class vboundsType

    <XmlAttribute(AttributeName:="minx", DataType:="decimal"), EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public pminx As Decimal

    ''' <summary>
    ''' Set to True by the serializer when minx is present on read, or by the minx setter. A minx of
    ''' 0 with this flag False is treated as absent, not as zero.
    ''' </summary>
    <XmlIgnore(), EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public pminxSpecified As Boolean

    <XmlAttribute(AttributeName:="miny", DataType:="decimal"), EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public pminy As Decimal

    <XmlIgnore(), EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public pminySpecified As Boolean

    <XmlAttribute(AttributeName:="maxx", DataType:="decimal"), EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public pmaxx As Decimal

    <XmlIgnore(), EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public pmaxxSpecified As Boolean

    <XmlAttribute(AttributeName:="maxy", DataType:="decimal"), EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public pmaxy As Decimal

    <XmlIgnore(), EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public pmaxySpecified As Boolean

    <XmlIgnore()> _
    Public Property minx() As Decimal
        Get
            Return Me.pminx
        End Get
        Set(ByVal value As Decimal)
            Me.pminx = value
            ' The flag is raised after the value is stored, so reading minx back always returns
            ' the value that will be written. The other three setters follow the same order.
            Me.pminxSpecified = true
        End Set
    End Property

    <XmlIgnore()> _
    Public Property miny() As Decimal
        Get
            Return Me.pminy
        End Get
        Set(ByVal value As Decimal)
            Me.pminy = value
            Me.pminySpecified = true
        End Set
    End Property

    <XmlIgnore()> _
    Public Property maxx() As Decimal
        Get
            Return Me.pmaxx
        End Get
        Set(ByVal value As Decimal)
            Me.pmaxx = value
            Me.pmaxxSpecified = true
        End Set
    End Property

    <XmlIgnore()> _
    Public Property maxy() As Decimal
        Get
            Return Me.pmaxy
        End Get
        Set(ByVal value As Decimal)
            Me.pmaxy = value
            Me.pmaxySpecified = true
        End Set
    End Property
End Class

''' <summary>
''' Adds no members; it only gives mapType the root element name map in the map namespace. This lets
''' XmlSerializer read and write a whole document whose top element is map.
''' </summary>
<Serializable(), _
 System.Xml.Serialization.XmlRootAttribute("map", [Namespace]:="http://www.belrifen.it/xsd/map/1/1", IsNullable:=false)> _
Public Class map
    Inherits mapType
End Class

End Namespace
