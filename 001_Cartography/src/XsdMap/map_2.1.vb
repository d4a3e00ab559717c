' Defines how a theme element of the map 2.1 schema, its bounding rectangle and the map document
' root are mapped to classes for XmlSerializer. Each XML attribute or element is backed by a
' public p-prefixed field that carries the serialization attributes, while the matching public
' properties are marked XmlIgnore and serve as the interface for code. Optional value-typed items
' pair their field with a ...Specified flag: the serializer reads that flag to decide whether to
' write the item, and sets it when it reads one. The property setters raise these flags, and the
' getters for reference-typed and collection properties create an empty instance on first read.
' The typed collection classes come from the imported XsdMap11 namespace.
Imports Cartography.XsdMap11

Namespace XsdMap


''' <summary>
''' Maps the class to the XML type themeType in the map 2.1 namespace. XmlSerializer works only on
''' the public p-fields, because every property is XmlIgnore. Renaming a field therefore does not
''' change the XML, provided the field and its ...Specified partner keep matching names. Changing an
''' AttributeName or ElementName, however, stops existing files from reading back. EditorBrowsable
''' Advanced hides the members from default IntelliSense lists.
''' </summary>
<Serializable(), System.Xml.Serialization.XmlTypeAttribute(TypeName:="themeType", Namespace:="http://www.belrifen.it/xsd/map/2/1" _
),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class themeType   '


'ATTRIBUTES
    'attribute desc
    '''	<summary>
    '''	attribute desc	 (desc)
    '''	</summary>
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="desc", DataType:="string"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pdesc As String


    'attribute shapevis
    '''	<summary>
    '''	attribute shapevis	 (shapevis)
    '''	</summary>
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="shapevis", DataType:="boolean"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pshapevis As Boolean


    ''' <summary>
    ''' XmlSerializer pairs this flag with pshapevis by name (member name plus Specified). When the
    ''' flag is False, the shapevis attribute is left out entirely; when it is True, the attribute
    ''' is written even if the value is False. On reading, the serializer sets the flag True only if
    ''' the attribute was present, so pshapevis False with this flag False means the attribute was
    ''' absent, not that it was false. XmlIgnore keeps the flag itself out of the XML.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pshapevisSpecified As Boolean


    'attribute labelvis
    '''	<summary>
    '''	attribute labelvis	 (labelvis)
    '''	</summary>
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="labelvis", DataType:="boolean"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public plabelvis As Boolean


    ''' <summary>
    ''' Same pairing for labelvis. Writing plabelvis directly leaves this flag False, so the value
    ''' is dropped on save unless this flag is also set or the labelvis property is used instead.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public plabelvisSpecified As Boolean


    'attribute selected
    '''	<summary>
    '''	attribute selected	 (selected)
    '''	</summary>
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="selected", DataType:="boolean"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pselected As Boolean


    ''' <summary>
    ''' Controls whether the selected attribute is written. A newly constructed theme has this flag
    ''' False, so selected is omitted until the property is assigned.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pselectedSpecified As Boolean


    '<choice maxOccurs="unbounded">
    'element bounds
    '''	<summary>
    '''	element bounds	 (bounds [vboundsType])
    '''	</summary>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(vboundsType), ElementName:="bounds", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.belrifen.it/xsd/map/2/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pbounds As vboundsType


    'element orderKey
    '''	<summary>
    '''	element orderKey	 (orderKey [Int32])
    '''	</summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="orderKey", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", Namespace:="http://www.belrifen.it/xsd/map/2/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public porderKey As Integer


    ''' <summary>
    ''' Controls whether the orderKey element is written. Because Integer defaults to 0, this flag
    ''' is the only way to tell a stored 0 from a file with no orderKey at all.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public porderKeySpecified As Boolean


    'element mtPixDraw
    '''	<summary>
    '''	element mtPixDraw	 (mtPixDraw [Decimal])
    '''	</summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="mtPixDraw", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", Namespace:="http://www.belrifen.it/xsd/map/2/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pmtPixDraw As Decimal


    ''' <summary>
    ''' Controls whether mtPixDraw is written. When the element is missing from a file, this flag
    ''' stays False and pmtPixDraw keeps Decimal's default of 0.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pmtPixDrawSpecified As Boolean


    'element mtPixDrawLabel
    '''	<summary>
    '''	element mtPixDrawLabel	 (mtPixDrawLabel [Decimal])
    '''	</summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="mtPixDrawLabel", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", Namespace:="http://www.belrifen.it/xsd/map/2/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pmtPixDrawLabel As Decimal


    ''' <summary>
    ''' Controls mtPixDrawLabel independently of mtPixDraw, so either element can appear in a file
    ''' without the other.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pmtPixDrawLabelSpecified As Boolean


    'element line
    '''	<summary>
    '''	element line	 (line [line])
    '''	</summary>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(Global.Cartography.XsdGpxStyle.line), ElementName:="line", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.topografix.com/GPX/gpx_style/0/2"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pline As Global.Cartography.XsdGpxStyle.line


    'element fill
    '''	<summary>
    '''	element fill	 (fill [fill])
    '''	</summary>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(Global.Cartography.XsdGpxStyle.fill), ElementName:="fill", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.topografix.com/GPX/gpx_style/0/2"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pfill As Global.Cartography.XsdGpxStyle.fill


    'element text
    '''	<summary>
    '''	element text	 (text [text])
    '''	</summary>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(Global.Cartography.XsdGpxStyle.text), ElementName:="text", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.topografix.com/GPX/gpx_style/0/2"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public ptext As Global.Cartography.XsdGpxStyle.text


    'element textShiftX
    '''	<summary>
    '''	element textShiftX	 (textShiftX [Int32])
    '''	</summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="textShiftX", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", Namespace:="http://www.belrifen.it/xsd/map/2/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public ptextShiftX As Integer


    ''' <summary>
    ''' Controls textShiftX only. The X and Y shift flags are separate, so a file may carry just one
    ''' of the two offsets.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public ptextShiftXSpecified As Boolean


    'element textShiftY
    '''	<summary>
    '''	element textShiftY	 (textShiftY [Int32])
    '''	</summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="textShiftY", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", Namespace:="http://www.belrifen.it/xsd/map/2/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public ptextShiftY As Integer


    ''' <summary>
    ''' Controls textShiftY. If only textShiftY was read, ptextShiftX stays 0 and its own flag stays
    ''' False.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public ptextShiftYSpecified As Boolean


    'element textRotation
    '''	<summary>
    '''	element textRotation	 (textRotation [Decimal])
    '''	</summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="textRotation", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", Namespace:="http://www.belrifen.it/xsd/map/2/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public ptextRotation As Decimal


    ''' <summary>
    ''' Controls textRotation, which is written as an xs:decimal element only while this flag is
    ''' True.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public ptextRotationSpecified As Boolean


    'element points
    '''	<summary>
    '''	element points	 (points [pointType])
    '''	</summary>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(pointType), ElementName:="points", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.belrifen.it/xsd/map/2/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public ppointsCollection As pointTypeCollection


    'element multiPoints
    '''	<summary>
    '''	element multiPoints	 (multiPoints [multiPointType])
    '''	</summary>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(multiPointType), ElementName:="multiPoints", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.belrifen.it/xsd/map/2/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pmultiPointsCollection As multiPointTypeCollection


    'element polyLines
    '''	<summary>
    '''	element polyLines	 (polyLines [polyLineType])
    '''	</summary>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(polyLineType), ElementName:="polyLines", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.belrifen.it/xsd/map/2/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public ppolyLinesCollection As polyLineTypeCollection


    'element polygons
    '''	<summary>
    '''	element polygons	 (polygons [polygonType])
    '''	</summary>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(polygonType), ElementName:="polygons", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.belrifen.it/xsd/map/2/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public ppolygonsCollection As polygonTypeCollection


    'element pies
    '''	<summary>
    '''	element pies	 (pies [pieType])
    '''	</summary>
    <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(pieType), ElementName:="pies", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace:="http://www.belrifen.it/xsd/map/2/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public ppiesCollection As pieTypeCollection
    '</choice>


'ATTRIBUTES
    'attribute desc
    '''	<summary>
    '''	attribute desc	 (desc)
    '''	</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property desc As String
        Get
            ' desc has no Specified flag. The attribute is written whenever pdesc is not Nothing,
            ' so assigning Nothing removes it from the output.
            Dim result As [String] = Me.pdesc
            Return result
        End Get
        Set(ByVal value As String)
            Me.pdesc = value
        End Set
    End Property

    'attribute shapevis
    '''	<summary>
    '''	attribute shapevis	 (shapevis)
    '''	</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property shapevis As Boolean
        Get
            Return Me.pshapevis
        End Get
        Set(ByVal value As Boolean)
            Me.pshapevis = value
            ' The flag is raised on every assignment, so even assigning the default value emits
            ' the attribute. For example, a new theme given shapevis = False writes
            ' shapevis="false", while a theme whose shapevis is never touched writes nothing. The
            ' property offers no way to clear the flag again; to drop the attribute, set
            ' pshapevisSpecified to False directly.
            Me.pshapevisSpecified = True
        End Set
    End Property

    'attribute labelvis
    '''	<summary>
    '''	attribute labelvis	 (labelvis)
    '''	</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property labelvis As Boolean
        Get
            Return Me.plabelvis
        End Get
        Set(ByVal value As Boolean)
            Me.plabelvis = value
            ' As with shapevis, the flag stays True after any assignment; clear plabelvisSpecified
            ' to omit labelvis again.
            Me.plabelvisSpecified = True
        End Set
    End Property

    'attribute selected
    '''	<summary>
    '''	attribute selected	 (selected)
    '''	</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property selected As Boolean
        Get
            Return Me.pselected
        End Get
        Set(ByVal value As Boolean)
            Me.pselected = value
            ' Assigning selected, even to False, makes the attribute appear in the next save.
            Me.pselectedSpecified = True
        End Set
    End Property

    '<choice maxOccurs="unbounded">
    'element bounds
    '''	<summary>
    '''	element bounds	 (bounds [vboundsType])
    '''	</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property bounds As vboundsType
        Get
            ' Reading bounds on a theme without one creates and stores an empty vboundsType. A
            ' mere read is therefore enough to make a bounds element appear on the next save, with
            ' no attributes, since all of its flags start False. To check whether bounds exist
            ' without this side effect, test pbounds Is Nothing.
            If pbounds Is Nothing Then
                pbounds = New vboundsType
            End If
            Return pbounds
        End Get
        Set(ByVal Value As vboundsType)
            ' Assigning Nothing removes the bounds element from the output, but the next read of
            ' the property recreates an empty one.
            pbounds = Value
        End Set
    End Property

    'element orderKey
    '''	<summary>
    '''	element orderKey	 (orderKey [Int32])
    '''	</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property orderKey As Integer
        Get
            Return Me.porderKey
        End Get
        Set(ByVal value As Integer)
            Me.porderKey = value
            ' Assigning 0 still marks orderKey as present, so the output contains an orderKey
            ' element with the value 0.
            Me.porderKeySpecified = True
        End Set
    End Property

    'element mtPixDraw
    '''	<summary>
    '''	element mtPixDraw	 (mtPixDraw [Decimal])
    '''	</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property mtPixDraw As Decimal
        Get
            Dim result As [Decimal] = Me.pmtPixDraw
            Return result
        End Get
        Set(ByVal value As Decimal)
            Me.pmtPixDraw = value
            ' After any assignment the mtPixDraw element is always written, including for the
            ' value 0.
            Me.pmtPixDrawSpecified = True
        End Set
    End Property

    'element mtPixDrawLabel
    '''	<summary>
    '''	element mtPixDrawLabel	 (mtPixDrawLabel [Decimal])
    '''	</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property mtPixDrawLabel As Decimal
        Get
            Dim result As [Decimal] = Me.pmtPixDrawLabel
            Return result
        End Get
        Set(ByVal value As Decimal)
            Me.pmtPixDrawLabel = value
            ' The flag is raised independently of mtPixDraw's flag, so setting only this property
            ' writes only mtPixDrawLabel.
            Me.pmtPixDrawLabelSpecified = True
        End Set
    End Property

    'element line
    '''	<summary>
    '''	element line	 (line [line])
    '''	</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property line As Global.Cartography.XsdGpxStyle.line
        Get
            ' Uses the same lazy creation as bounds. The first read allocates an empty line object
            ' from the GPX style types, and that object is then written as a line element in the
            ' GPX style namespace rather than the map namespace.
            If Me.pline Is Nothing Then
                Me.pline = New Global.Cartography.XsdGpxStyle.line
            End If
            Return Me.pline
        End Get
        Set(ByVal Value As Global.Cartography.XsdGpxStyle.line)
            Me.pline = Value
        End Set
    End Property

    'element fill
    '''	<summary>
    '''	element fill	 (fill [fill])
    '''	</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property fill As Global.Cartography.XsdGpxStyle.fill
        Get
            ' The first read creates an empty fill object, which is then written on save; test
            ' pfill Is Nothing to check for presence instead.
            If Me.pfill Is Nothing Then
                Me.pfill = New Global.Cartography.XsdGpxStyle.fill
            End If
            Return Me.pfill
        End Get
        Set(ByVal Value As Global.Cartography.XsdGpxStyle.fill)
            Me.pfill = Value
        End Set
    End Property

    'element text
    '''	<summary>
    '''	element text	 (text [text])
    '''	</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property text As Global.Cartography.XsdGpxStyle.text
        Get
            ' The first read creates an empty text object, which is written as a text element in
            ' the GPX style namespace.
            If Me.ptext Is Nothing Then
                Me.ptext = New Global.Cartography.XsdGpxStyle.text
            End If
            Return Me.ptext
        End Get
        Set(ByVal Value As Global.Cartography.XsdGpxStyle.text)
            Me.ptext = Value
        End Set
    End Property

    'element textShiftX
    '''	<summary>
    '''	element textShiftX	 (textShiftX [Int32])
    '''	</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property textShiftX As Integer
        Get
            Return Me.ptextShiftX
        End Get
        Set(ByVal value As Integer)
            Me.ptextShiftX = value
            ' Marks textShiftX as present; textShiftY is unaffected.
            Me.ptextShiftXSpecified = True
        End Set
    End Property

    'element textShiftY
    '''	<summary>
    '''	element textShiftY	 (textShiftY [Int32])
    '''	</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property textShiftY As Integer
        Get
            Return Me.ptextShiftY
        End Get
        Set(ByVal value As Integer)
            Me.ptextShiftY = value
            ' Marks textShiftY as present; textShiftX is unaffected.
            Me.ptextShiftYSpecified = True
        End Set
    End Property

    'element textRotation
    '''	<summary>
    '''	element textRotation	 (textRotation [Decimal])
    '''	</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property textRotation As Decimal
        Get
            Dim result As [Decimal] = Me.ptextRotation
            Return result
        End Get
        Set(ByVal value As Decimal)
            Me.ptextRotation = value
            ' Any assignment, including 0, causes textRotation to be written.
            Me.ptextRotationSpecified = True
        End Set
    End Property

    'element points
    '''	<summary>
    '''	element points	 (points [pointType])
    '''	</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property pointsCollection As pointTypeCollection
        Get
            ' Returns the live list the serializer reads from, creating it empty if needed. Items
            ' added through it are written as consecutive points elements directly inside the
            ' theme element, with no wrapping element. An empty list writes nothing, so the lazy
            ' creation here does not change the output.
            If ppointsCollection Is Nothing Then
                ppointsCollection = New pointTypeCollection
            End If
            Return ppointsCollection
        End Get
        Set(ByVal value As pointTypeCollection)
            ' Assigning Nothing is allowed; the next read of the property replaces it with a new
            ' empty list.
            ppointsCollection = value
        End Set
    End Property

    'element multiPoints
    '''	<summary>
    '''	element multiPoints	 (multiPoints [multiPointType])
    '''	</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property multiPointsCollection As multiPointTypeCollection
        Get
            ' Each item of the returned list is written as its own multiPoints element; the getter
            ' creates the list on first use.
            If pmultiPointsCollection Is Nothing Then
                pmultiPointsCollection = New multiPointTypeCollection
            End If
            Return pmultiPointsCollection
        End Get
        Set(ByVal value As multiPointTypeCollection)
            pmultiPointsCollection = value
        End Set
    End Property

    'element polyLines
    '''	<summary>
    '''	element polyLines	 (polyLines [polyLineType])
    '''	</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property polyLinesCollection As polyLineTypeCollection
        Get
            ' Each item is written as a polyLines element; the list is created empty on first
            ' access.
            If ppolyLinesCollection Is Nothing Then
                ppolyLinesCollection = New polyLineTypeCollection
            End If
            Return ppolyLinesCollection
        End Get
        Set(ByVal value As polyLineTypeCollection)
            ppolyLinesCollection = value
        End Set
    End Property

    'element polygons
    '''	<summary>
    '''	element polygons	 (polygons [polygonType])
    '''	</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property polygonsCollection As polygonTypeCollection
        Get
            ' Each item is written as a polygons element; reading the property on a theme without
            ' polygons leaves an empty list, which adds nothing to the XML.
            If ppolygonsCollection Is Nothing Then
                ppolygonsCollection = New polygonTypeCollection
            End If
            Return ppolygonsCollection
        End Get
        Set(ByVal value As polygonTypeCollection)
            ppolygonsCollection = value
        End Set
    End Property

    'element pies
    '''	<summary>
    '''	element pies	 (pies [pieType])
    '''	</summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property piesCollection As pieTypeCollection
        Get
            ' Each item is written as a pies element. On save, XmlSerializer emits members in
            ' field declaration order (bounds, orderKey, and so on, then points, multiPoints,
            ' polyLines, polygons and pies). A file that interleaves these elements under the
            ' unbounded choice therefore comes back with them regrouped by kind.
            If ppiesCollection Is Nothing Then
                ppiesCollection = New pieTypeCollection
            End If
            Return ppiesCollection
        End Get
        Set(ByVal value As pieTypeCollection)
            ppiesCollection = value
        End Set
    End Property
    '</choice>

End Class
'''<summary>
'''A simple type containing information about the bounds of a certain (polygon) feature
'''</summary>
<Serializable(), System.Xml.Serialization.XmlTypeAttribute(TypeName:="vboundsType", [Namespace]:="http://www.belrifen.it/xsd/map/2/1"), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class vboundsType   '

    'attribute minx
    '''	<summary>
    '''	attribute minx	 (minx)
    '''	</summary>
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="minx", DataType:="decimal"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pminx As Decimal
    ''' <summary>
    ''' Each of the four coordinates has its own flag, so a partly filled rectangle, such as one
    ''' with only minx and maxx, writes just those two attributes. Nothing in this class checks that
    ''' a minimum does not exceed its maximum.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pminxSpecified As Boolean
    'attribute miny
    '''	<summary>
    '''	attribute miny	 (miny)
    '''	</summary>
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="miny", DataType:="decimal"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pminy As Decimal
    ''' <summary>
    ''' Controls whether the miny attribute is written; it is set True on reading only when miny was
    ''' present.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pminySpecified As Boolean
    'attribute maxx
    '''	<summary>
    '''	attribute maxx	 (maxx)
    '''	</summary>
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="maxx", DataType:="decimal"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pmaxx As Decimal
    ''' <summary>
    ''' Controls whether the maxx attribute is written.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pmaxxSpecified As Boolean
    'attribute maxy
    '''	<summary>
    '''	attribute maxy	 (maxy)
    '''	</summary>
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="maxy", DataType:="decimal"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pmaxy As Decimal
    ''' <summary>
    ''' Controls whether the maxy attribute is written.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pmaxySpecified As Boolean

    ''' <summary> 
    ''' attribute minx
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property minx As Decimal
        Get
            Dim result As [Decimal] = Me.pminx
            Return result
        End Get
        Set(ByVal value As Decimal)
            Me.pminx = value
            ' Setting minx through the property marks it as present, so minx = 0 still writes
            ' minx="0".
            Me.pminxSpecified = True
        End Set
    End Property
    ''' <summary> 
    ''' attribute miny
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property miny As Decimal
        Get
            Dim result As [Decimal] = Me.pminy
            Return result
        End Get
        Set(ByVal value As Decimal)
            Me.pminy = value
            ' Marks miny as present, independently of the other three coordinates.
            Me.pminySpecified = True
        End Set
    End Property
    ''' <summary> 
    ''' attribute maxx
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property maxx As Decimal
        Get
            Dim result As [Decimal] = Me.pmaxx
            Return result
        End Get
        Set(ByVal value As Decimal)
            Me.pmaxx = value
            ' Marks maxx as present.
            Me.pmaxxSpecified = True
        End Set
    End Property
    ''' <summary> 
    ''' attribute maxy
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property maxy As Decimal
        Get
            Dim result As [Decimal] = Me.pmaxy
            Return result
        End Get
        Set(ByVal value As Decimal)
            Me.pmaxy = value
            ' Marks maxy as present; a rectangle filled through all four properties writes all
            ' four attributes.
            Me.pmaxySpecified = True
        End Set
    End Property
End Class

''' <summary>
''' Adds no members of its own. Its XmlRoot attribute lets XmlSerializer read and write a whole
''' document whose root element is map in the map 2.1 namespace, with the element contents defined
''' by the base type.
''' </summary>
<Serializable(), System.Xml.Serialization.XmlRootAttribute("map", Namespace:="http://www.belrifen.it/xsd/map/2/1", IsNullable:=False)> _
Public Class map
    Inherits mapType
End Class

End Namespace
