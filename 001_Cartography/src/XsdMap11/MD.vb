' Declares the XML-serialization types for map items (single points, multi-points, poly-lines,
' polygons and pie sectors) and for georeference data, all bound to one schema namespace.
' XmlSerializer reads and writes only the public p-prefixed fields, which their attributes map to
' XML attributes or qualified child elements. The matching public properties are marked XmlIgnore
' and serve as the API for code. Each value-type field is paired with a ...Specified flag that
' decides whether the serializer emits it; property setters raise that flag, so a value assigned
' through a property is written, while a value assigned straight to a field is not unless the flag
' is also set. Object and collection getters create an empty instance on first read, so callers
' never get Nothing back, but that new instance is then included in the output.
Imports System.Xml.Serialization
Imports System.Xml

Namespace XsdMap11


''' <summary>
''' A standalone point whose decimal coordinates are written as x and y attributes, together with
''' label, visible and selected attributes. Unlike pntType it carries a label and a visibility flag,
''' and every member is an attribute, so the element has no child content.
''' </summary>
<Serializable()> _
<XmlType(TypeName:="pointType", [Namespace]:="http://www.belrifen.it/xsd/map/1/1")> _
<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class pointType

    ''' <summary>
    ''' XmlSerializer maps this field to the x attribute. It is written only while pxSpecified is
    ''' True, and reading a document that has the attribute sets both the value and the flag.
    ''' </summary>
    <XmlAttributeAttribute(AttributeName:="x", DataType:="decimal")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public px As Decimal

    ''' <summary>
    ''' XmlSerializer links this flag to px through its name-plus-Specified convention, and
    ''' XmlIgnore keeps the flag itself out of the XML. It starts False, so a newly constructed
    ''' point omits x instead of writing x="0".
    ''' </summary>
    <XmlIgnoreAttribute()> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pxSpecified As Boolean

    <XmlAttributeAttribute(AttributeName:="y", DataType:="decimal")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public py As Decimal

    <XmlIgnoreAttribute()> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pySpecified As Boolean

    ''' <summary>
    ''' This string attribute has no Specified partner, so whether it is written depends only on
    ''' whether the field is Nothing.
    ''' </summary>
    <XmlAttributeAttribute(AttributeName:="label", DataType:="string")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public plabel As String

    ''' <summary>
    ''' The default value of this Boolean is False, so only pvisibleSpecified tells "not given"
    ''' apart from an explicit false.
    ''' </summary>
    <XmlAttributeAttribute(AttributeName:="visible", DataType:="boolean")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pvisible As Boolean

    <XmlIgnoreAttribute()> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pvisibleSpecified As Boolean

    <XmlAttributeAttribute(AttributeName:="selected", DataType:="boolean")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pselected As Boolean

    <XmlIgnoreAttribute()> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pselectedSpecified As Boolean


    ''' <summary>
    ''' The properties are XmlIgnore so the serializer does not also emit them as elements next to
    ''' the attribute fields. Setting x stores the value and raises pxSpecified. For example, p.x =
    ''' 12.5 on a new point makes the output carry x="12.5", while a y that was never set stays
    ''' absent.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property x() As Decimal
        Get
            x = Me.px
        End Get
        Set(ByVal value As Decimal)
            Me.px = value
            Me.pxSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property y() As Decimal
        Get
            y = Me.py
        End Get
        Set(ByVal value As Decimal)
            Me.py = value
            Me.pySpecified = True
        End Set
    End Property

    ''' <summary>
    ''' The label setter raises no flag, because the presence of the label attribute follows from
    ''' the field being Nothing or not.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property label() As String
        Get
            label = Me.plabel
        End Get
        Set(ByVal value As String)
            Me.plabel = value
        End Set
    End Property

    ''' <summary>
    ''' Setting visible = False still raises pvisibleSpecified, so visible="false" is written
    ''' explicitly. To drop the attribute again, the flag must be cleared on the field.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property visible() As Boolean
        Get
            visible = Me.pvisible
        End Get
        Set(ByVal value As Boolean)
            Me.pvisible = value
            Me.pvisibleSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property selected() As Boolean
        Get
            selected = Me.pselected
        End Get
        Set(ByVal value As Boolean)
            Me.pselected = value
            Me.pselectedSpecified = True
        End Set
    End Property


End Class

''' <summary>
''' A labelled group of points with a bounds child element and a flat sequence of points elements.
''' The label, visible and selected attributes work exactly as on pointType, but the points
''' themselves are pntType.
''' </summary>
<Serializable()> _
<XmlType(TypeName:="multiPointType", [Namespace]:="http://www.belrifen.it/xsd/map/1/1")> _
<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class multiPointType

    <XmlAttributeAttribute(AttributeName:="label", DataType:="string")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public plabel As String

    <XmlAttributeAttribute(AttributeName:="visible", DataType:="boolean")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pvisible As Boolean

    <XmlIgnoreAttribute()> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pvisibleSpecified As Boolean

    <XmlAttributeAttribute(AttributeName:="selected", DataType:="boolean")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pselected As Boolean

    <XmlIgnoreAttribute()> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pselectedSpecified As Boolean

    ''' <summary>
    ''' With IsNullable:=False, a Nothing field is left out of the output instead of being written
    ''' as a nil element.
    ''' </summary>
    <XmlElement("bounds", Type:=GetType(vboundsType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/1/1", IsNullable:=False)> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pbounds As vboundsType

    ''' <summary>
    ''' XmlElement, not XmlArray, is used on this collection, so each pntType item is written as its
    ''' own points element directly inside this element, with no wrapper. On read, each points
    ''' element found is added to the collection.
    ''' </summary>
    <XmlElement("points", Type:=GetType(pntType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/1/1", IsNullable:=False)> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public ppointsCollection As pntTypeCollection

    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property label() As String
        Get
            label = Me.plabel
        End Get
        Set(ByVal value As String)
            Me.plabel = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property visible() As Boolean
        Get
            visible = Me.pvisible
        End Get
        Set(ByVal value As Boolean)
            Me.pvisible = value
            Me.pvisibleSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property selected() As Boolean
        Get
            selected = Me.pselected
        End Get
        Set(ByVal value As Boolean)
            Me.pselected = value
            Me.pselectedSpecified = True
        End Set
    End Property

    ''' <summary>
    ''' This getter never returns Nothing: the first read creates and keeps an empty vboundsType.
    ''' That stored object is then serialized as a bounds element, so merely reading this property
    ''' changes the output. Assign Nothing to remove it; the next read then creates a fresh one.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property bounds() As vboundsType
        Get
            If (Me.pbounds Is Nothing) Then
                Me.pbounds = New vboundsType
            End If
            bounds = Me.pbounds
        End Get
        Set(ByVal value As vboundsType)
            Me.pbounds = value
        End Set
    End Property

    ''' <summary>
    ''' The collection is created lazily like bounds, and the getter returns the stored collection,
    ''' so adding to it changes what is serialized. An empty collection writes no points elements,
    ''' so here the lazy creation does not change the output.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property pointsCollection() As pntTypeCollection
        Get
            If (Me.ppointsCollection Is Nothing) Then
                Me.ppointsCollection = New pntTypeCollection
            End If
            pointsCollection = Me.ppointsCollection
        End Get
        Set(ByVal value As pntTypeCollection)
            Me.ppointsCollection = value
        End Set
    End Property
End Class

''' <summary>
''' A lightweight point used inside collections and as the pie's point. It has only x, y and
''' selected attributes, each with its own Specified flag, and no label or visibility.
''' </summary>
<Serializable()> _
<XmlType(TypeName:="pntType", [Namespace]:="http://www.belrifen.it/xsd/map/1/1")> _
<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class pntType

    <XmlAttributeAttribute(AttributeName:="x", DataType:="decimal")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public px As Decimal

    <XmlIgnoreAttribute()> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pxSpecified As Boolean

    <XmlAttributeAttribute(AttributeName:="y", DataType:="decimal")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public py As Decimal

    <XmlIgnoreAttribute()> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pySpecified As Boolean


    <XmlAttributeAttribute(AttributeName:="selected", DataType:="boolean")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pselected As Boolean

    <XmlIgnoreAttribute()> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pselectedSpecified As Boolean

    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property x() As Decimal
        Get
            x = Me.px
        End Get
        Set(ByVal value As Decimal)
            Me.px = value
            Me.pxSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property y() As Decimal
        Get
            y = Me.py
        End Get
        Set(ByVal value As Decimal)
            Me.py = value
            Me.pySpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property selected() As Boolean
        Get
            selected = Me.pselected
        End Get
        Set(ByVal value As Boolean)
            Me.pselected = value
            Me.pselectedSpecified = True
        End Set
    End Property



End Class


''' <summary>
''' A georeference block holding a sequence of grefpnt control points and two sequences of doubles,
''' forCoeff and invCoeff. All three are written as repeated child elements without wrappers, and
''' each getter creates its collection on first read. Nothing in this class ties the number of
''' coefficients to the number of points.
''' </summary>
<Serializable()> _
<XmlType(TypeName:="grefType", [Namespace]:="http://www.belrifen.it/xsd/map/1/1")> _
<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class grefType


    ''' <summary>
    ''' Each grefpntType in the collection becomes a grefpnt element carrying x, y, lon and lat as
    ''' child elements.
    ''' </summary>
    <XmlElement("grefpnt", Type:=GetType(grefpntType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/1/1", IsNullable:=False)> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pgrefpntCollection As grefpntTypeCollection

    ''' <summary>
    ''' Type:=GetType(Double) together with DataType double tells the serializer that each item of
    ''' this collection is a Double. Each item is written as a forCoeff element whose text is one
    ''' number.
    ''' </summary>
    <XmlElement("forCoeff", Type:=GetType(Double), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/1/1", IsNullable:=False, DataType:="double")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pforCoeffCollection As forCoeffCollection

    ''' <summary>
    ''' Works the same way as forCoeff, producing invCoeff elements; nothing here requires the two
    ''' sequences to have equal length.
    ''' </summary>
    <XmlElement("invCoeff", Type:=GetType(Double), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/1/1", IsNullable:=False, DataType:="double")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pinvCoeffCollection As invCoeffCollection

    ''' <summary>
    ''' The getters on this class return the live stored collections, so callers fill them in place.
    ''' Assigning a collection replaces the stored one outright.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property grefpntCollection() As grefpntTypeCollection
        Get
            If (Me.pgrefpntCollection Is Nothing) Then
                Me.pgrefpntCollection = New grefpntTypeCollection
            End If
            grefpntCollection = Me.pgrefpntCollection
        End Get
        Set(ByVal value As grefpntTypeCollection)
            Me.pgrefpntCollection = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property forCoeffCollection() As forCoeffCollection
        Get
            If (Me.pforCoeffCollection Is Nothing) Then
                Me.pforCoeffCollection = New forCoeffCollection
            End If
            forCoeffCollection = Me.pforCoeffCollection
        End Get
        Set(ByVal value As forCoeffCollection)
            Me.pforCoeffCollection = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property invCoeffCollection() As invCoeffCollection
        Get
            If (Me.pinvCoeffCollection Is Nothing) Then
                Me.pinvCoeffCollection = New invCoeffCollection
            End If
            invCoeffCollection = Me.pinvCoeffCollection
        End Get
        Set(ByVal value As invCoeffCollection)
            Me.pinvCoeffCollection = value
        End Set
    End Property
End Class

''' <summary>
''' One control point that pairs integer x and y with decimal lon and lat. Unlike the map point
''' types, all four values are child elements, not attributes, and each has a Specified flag. A
''' grefpnt built without setting lat, for example, writes no lat element at all.
''' </summary>
<Serializable()> _
<XmlType(TypeName:="grefpntType", [Namespace]:="http://www.belrifen.it/xsd/map/1/1")> _
<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class grefpntType

    ''' <summary>
    ''' DataType int maps this Int32 to the schema int type. The element is written only while
    ''' pxSpecified is True.
    ''' </summary>
    <XmlElement("x", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/1/1", IsNullable:=False, DataType:="int")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public px As Int32

    <XmlIgnoreAttribute()> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pxSpecified As Boolean

    <XmlElement("y", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/1/1", IsNullable:=False, DataType:="int")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public py As Int32

    <XmlIgnoreAttribute()> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pySpecified As Boolean

    ''' <summary>
    ''' A Decimal element with DataType decimal, so the value is written as base-10 text and reads
    ''' back as the same decimal.
    ''' </summary>
    <XmlElement("lon", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/1/1", IsNullable:=False, DataType:="decimal")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public plon As Decimal

    <XmlIgnoreAttribute()> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public plonSpecified As Boolean

    <XmlElement("lat", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/1/1", IsNullable:=False, DataType:="decimal")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public plat As Decimal

    <XmlIgnoreAttribute()> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public platSpecified As Boolean

    ''' <summary>
    ''' The setters on this class raise the matching Specified flag. For example, setting lon = 9.19
    ''' and then lat = 45.46 produces lon and lat elements, while x and y, if left untouched, stay
    ''' out of the output.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property x() As Int32
        Get
            x = Me.px
        End Get
        Set(ByVal value As Int32)
            Me.px = value
            Me.pxSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property y() As Int32
        Get
            y = Me.py
        End Get
        Set(ByVal value As Int32)
            Me.py = value
            Me.pySpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property lon() As Decimal
        Get
            lon = Me.plon
        End Get
        Set(ByVal value As Decimal)
            Me.plon = value
            Me.plonSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property lat() As Decimal
        Get
            lat = Me.plat
        End Get
        Set(ByVal value As Decimal)
            Me.plat = value
            Me.platSpecified = True
        End Set
    End Property


End Class


''' <summary>
''' A labelled line made of parts, where each part is a sequence of points, plus a bounds element.
''' Its fields and accessors match polygonType member for member, so the two serialize differently
''' only in their XML type name.
''' </summary>
<Serializable()> _
<XmlType(TypeName:="polyLineType", [Namespace]:="http://www.belrifen.it/xsd/map/1/1")> _
<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class polyLineType

    <XmlAttributeAttribute(AttributeName:="label", DataType:="string")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public plabel As String

    <XmlAttributeAttribute(AttributeName:="visible", DataType:="boolean")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pvisible As Boolean

    <XmlIgnoreAttribute()> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pvisibleSpecified As Boolean

    <XmlAttributeAttribute(AttributeName:="selected", DataType:="boolean")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pselected As Boolean

    <XmlIgnoreAttribute()> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pselectedSpecified As Boolean

    ''' <summary>
    ''' The bounds element is of type vboundsType. As on the other shapes, IsNullable False means a
    ''' Nothing field is left out.
    ''' </summary>
    <XmlElement("bounds", Type:=GetType(vboundsType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/1/1", IsNullable:=False)> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pbounds As vboundsType

    ''' <summary>
    ''' Each partType is written as a separate parts element directly inside the polyline, and each
    ''' part holds its own points elements, which gives two levels of nesting for points.
    ''' </summary>
    <XmlElement("parts", Type:=GetType(partType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/1/1", IsNullable:=False)> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public ppartsCollection As partTypeCollection


    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property label() As String
        Get
            label = Me.plabel
        End Get
        Set(ByVal value As String)
            Me.plabel = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property visible() As Boolean
        Get
            visible = Me.pvisible
        End Get
        Set(ByVal value As Boolean)
            Me.pvisible = value
            Me.pvisibleSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property selected() As Boolean
        Get
            selected = Me.pselected
        End Get
        Set(ByVal value As Boolean)
            Me.pselected = value
            Me.pselectedSpecified = True
        End Set
    End Property

    ''' <summary>
    ''' Reading this property creates an empty bounds object that will then be serialized. Code that
    ''' only needs to inspect bounds can check pbounds directly to avoid adding one.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property bounds() As vboundsType
        Get
            If (Me.pbounds Is Nothing) Then
                Me.pbounds = New vboundsType
            End If
            bounds = Me.pbounds
        End Get
        Set(ByVal value As vboundsType)
            Me.pbounds = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the live parts collection, creating it on first read; parts added here become parts
    ''' elements the next time the object is serialized.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property partsCollection() As partTypeCollection
        Get
            If (Me.ppartsCollection Is Nothing) Then
                Me.ppartsCollection = New partTypeCollection
            End If
            partsCollection = Me.ppartsCollection
        End Get
        Set(ByVal value As partTypeCollection)
            Me.ppartsCollection = value
        End Set
    End Property

End Class

''' <summary>
''' Has the same shape as polyLineType (the label, visible and selected attributes, a bounds element
''' and repeated parts elements) under the polygonType schema name. The code neither closes a part
''' nor checks how many points it has.
''' </summary>
<Serializable()> _
<XmlType(TypeName:="polygonType", [Namespace]:="http://www.belrifen.it/xsd/map/1/1")> _
<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class polygonType

    <XmlAttributeAttribute(AttributeName:="label", DataType:="string")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public plabel As String

    <XmlAttributeAttribute(AttributeName:="visible", DataType:="boolean")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pvisible As Boolean

    <XmlIgnoreAttribute()> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pvisibleSpecified As Boolean

    <XmlAttributeAttribute(AttributeName:="selected", DataType:="boolean")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pselected As Boolean

    <XmlIgnoreAttribute()> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pselectedSpecified As Boolean

    <XmlElement("bounds", Type:=GetType(vboundsType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/1/1", IsNullable:=False)> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pbounds As vboundsType

    ''' <summary>
    ''' As on polyLineType, parts are unwrapped repeated elements, so a polygon with two parts
    ''' yields two sibling parts elements, each listing its own points.
    ''' </summary>
    <XmlElement("parts", Type:=GetType(partType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/1/1", IsNullable:=False)> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public ppartsCollection As partTypeCollection


    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property label() As String
        Get
            label = Me.plabel
        End Get
        Set(ByVal value As String)
            Me.plabel = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property visible() As Boolean
        Get
            visible = Me.pvisible
        End Get
        Set(ByVal value As Boolean)
            Me.pvisible = value
            Me.pvisibleSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property selected() As Boolean
        Get
            selected = Me.pselected
        End Get
        Set(ByVal value As Boolean)
            Me.pselected = value
            Me.pselectedSpecified = True
        End Set
    End Property

    ''' <summary>
    ''' Because of the lazy creation, a polygon that is read only for its bounds will afterwards be
    ''' serialized with a bounds element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property bounds() As vboundsType
        Get
            If (Me.pbounds Is Nothing) Then
                Me.pbounds = New vboundsType
            End If
            bounds = Me.pbounds
        End Get
        Set(ByVal value As vboundsType)
            Me.pbounds = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property partsCollection() As partTypeCollection
        Get
            If (Me.ppartsCollection Is Nothing) Then
                Me.ppartsCollection = New partTypeCollection
            End If
            partsCollection = Me.ppartsCollection
        End Get
        Set(ByVal value As partTypeCollection)
            Me.ppartsCollection = value
        End Set
    End Property

End Class

''' <summary>
''' One part of a poly-line or polygon. Its serialized content is only the points sequence, and the
''' class also offers list-style members that delegate to pointsCollection. Each of those members
''' goes through the lazy property, so using one on a new part first creates an empty collection and
''' never meets Nothing.
''' </summary>
<Serializable()> _
<XmlType(TypeName:="partType", [Namespace]:="http://www.belrifen.it/xsd/map/1/1")> _
<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class partType
    ''' <summary>
    ''' DispId -4 is the standard COM enumerator dispatch id, which lets COM clients loop over a
    ''' part with For Each. .NET callers get the enumerator of the underlying collection.
    ''' </summary>
    <Runtime.InteropServices.DispIdAttribute(-4)> _
    Public Function GetEnumerator() As System.Collections.IEnumerator
        GetEnumerator = Me.pointsCollection.GetEnumerator
    End Function

    ''' <summary>
    ''' Appends the point to the underlying collection and returns whatever that collection's Add
    ''' returns.
    ''' </summary>
    Public Function Add(ByVal obj As pntType) As pntType
        Add = Me.pointsCollection.Add(obj)
    End Function

    ''' <summary>
    ''' This is the default property, so part(i) reads a point by index. XmlIgnore keeps this
    ''' property out of the serialized form, and any index checking is left to the collection.
    ''' </summary>
    <Xml.Serialization.XmlIgnoreAttribute()> _
    Public ReadOnly Default Property Item(ByVal index As Integer) As pntType
        Get
            Item = Me.pointsCollection.Item(index)
        End Get
    End Property

    <Xml.Serialization.XmlIgnoreAttribute()> _
    Public ReadOnly Property Count() As Integer
        Get
            ' On a new part, reading Count creates the empty collection and returns 0.
            Count = Me.pointsCollection.Count
        End Get
    End Property

    ''' <summary>
    ''' Empties the stored collection in place, so any other reference to that same collection
    ''' object sees the change.
    ''' </summary>
    Public Sub Clear()
        Me.pointsCollection.Clear()
    End Sub

    ''' <summary>
    ''' Removes a point by position in two steps: it fetches the point at index, then removes that
    ''' object. The removed point is returned to the caller.
    ''' </summary>
    Public Function Remove(ByVal index As Integer) As pntType
        Dim obj As pntType
        obj = Me.pointsCollection.Item(index)
        Remove = obj
        ' Removal is by object, not by index, so when the same point object occurs more than once,
        ' the collection's own Remove decides which entry goes.
        Me.pointsCollection.Remove(obj)
    End Function

    ''' <summary>
    ''' Accepts Object and converts it with CType, so an argument that is not a pntType throws
    ''' InvalidCastException before the collection is touched; Nothing converts to Nothing and is
    ''' passed on.
    ''' </summary>
    Public Sub Remove(ByVal obj As Object)
        Me.pointsCollection.Remove(CType(obj, pntType))
    End Sub


    ''' <summary>
    ''' This is the only member of the class the serializer sees, since the others are methods or
    ''' XmlIgnore properties. A part is therefore written as its points elements alone.
    ''' </summary>
    <XmlElement("points", Type:=GetType(pntType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/1/1", IsNullable:=False)> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public ppointsCollection As pntTypeCollection


    ''' <summary>
    ''' Every list-style member above relies on this lazy getter. Assigning Nothing is allowed and
    ''' only makes the next access create a new empty collection.
    ''' </summary>
    <Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property pointsCollection() As pntTypeCollection
        Get
            If (Me.ppointsCollection Is Nothing) Then
                Me.ppointsCollection = New pntTypeCollection
            End If
            pointsCollection = Me.ppointsCollection
        End Get
        Set(ByVal value As pntTypeCollection)
            Me.ppointsCollection = value
        End Set
    End Property


End Class

''' <summary>
''' A pie or sector shape with label, visible and selected attributes, then bounds, a point, start
''' and total angles, a ray value, and integer circles and parts counts as child elements. Here
''' parts is a plain Integer, not the sequence of point parts used by polyLineType. Each numeric
''' value has a Specified flag that its setter raises, so a pie with only ray set writes a ray
''' element and none of the angle or count elements.
''' </summary>
<Serializable()> _
<XmlType(TypeName:="pieType", [Namespace]:="http://www.belrifen.it/xsd/map/1/1")> _
<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class pieType

    <XmlAttributeAttribute(AttributeName:="label", DataType:="string")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public plabel As String

    <XmlAttributeAttribute(AttributeName:="visible", DataType:="boolean")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pvisible As Boolean

    <XmlIgnoreAttribute()> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pvisibleSpecified As Boolean

    <XmlAttributeAttribute(AttributeName:="selected", DataType:="boolean")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pselected As Boolean

    <XmlIgnoreAttribute()> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pselectedSpecified As Boolean

    <XmlElement("bounds", Type:=GetType(vboundsType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/1/1", IsNullable:=False)> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pbounds As vboundsType

    ''' <summary>
    ''' A single pntType child named point, whose x, y and selected are attributes with their own
    ''' Specified flags. A point created by the lazy getter is therefore serialized as an empty
    ''' point element until its values are set.
    ''' </summary>
    <XmlElement("point", Type:=GetType(pntType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/1/1", IsNullable:=False)> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public ppoint As pntType

    ''' <summary>
    ''' A Double element. No unit or range is enforced here, so any value the caller sets, including
    ''' a negative one, is written as it is.
    ''' </summary>
    <XmlElement("startAngle", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/1/1", IsNullable:=False, DataType:="double")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pstartAngle As Double

    <XmlIgnoreAttribute()> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pstartAngleSpecified As Boolean

    <XmlElement("totAngle", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/1/1", IsNullable:=False, DataType:="double")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public ptotAngle As Double

    <XmlIgnoreAttribute()> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public ptotAngleSpecified As Boolean

    <XmlElement("ray", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/1/1", IsNullable:=False, DataType:="double")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pray As Double

    <XmlIgnoreAttribute()> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public praySpecified As Boolean

    ''' <summary>
    ''' An integer element with DataType int. A value of 0 can be told apart from an absent element
    ''' only through pcirclesSpecified.
    ''' </summary>
    <XmlElement("circles", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/1/1", IsNullable:=False, DataType:="int")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pcircles As Integer

    <XmlIgnoreAttribute()> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pcirclesSpecified As Boolean

    ''' <summary>
    ''' This element has the same name as the parts sequence on polyLineType and polygonType but
    ''' holds one int, so code that reads parts must know which type it is dealing with.
    ''' </summary>
    <XmlElement("parts", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/1/1", IsNullable:=False, DataType:="int")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public pparts As Integer

    <XmlIgnoreAttribute()> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public ppartsSpecified As Boolean

    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property label() As String
        Get
            label = Me.plabel
        End Get
        Set(ByVal value As String)
            Me.plabel = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property visible() As Boolean
        Get
            visible = Me.pvisible
        End Get
        Set(ByVal value As Boolean)
            Me.pvisible = value
            Me.pvisibleSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property selected() As Boolean
        Get
            selected = Me.pselected
        End Get
        Set(ByVal value As Boolean)
            Me.pselected = value
            Me.pselectedSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property bounds() As vboundsType
        Get
            If (Me.pbounds Is Nothing) Then
                Me.pbounds = New vboundsType
            End If
            bounds = Me.pbounds
        End Get
        Set(ByVal value As vboundsType)
            Me.pbounds = value
        End Set
    End Property

    ''' <summary>
    ''' Creates an empty pntType on first read. Setting point.x through this getter therefore both
    ''' creates the point and marks its x as specified.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property point() As pntType
        Get
            If (Me.ppoint Is Nothing) Then
                Me.ppoint = New pntType
            End If
            point = Me.ppoint
        End Get
        Set(ByVal value As pntType)
            Me.ppoint = value
        End Set
    End Property

    ''' <summary>
    ''' The angle and size setters store the value and raise the flag. For example, startAngle = 30
    ''' and totAngle = 90 produce startAngle and totAngle elements alongside any other values that
    ''' were set.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property startAngle() As Double
        Get
            startAngle = Me.pstartAngle
        End Get
        Set(ByVal value As Double)
            Me.pstartAngle = value
            Me.pstartAngleSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property totAngle() As Double
        Get
            totAngle = Me.ptotAngle
        End Get
        Set(ByVal value As Double)
            Me.ptotAngle = value
            Me.ptotAngleSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property ray() As Double
        Get
            ray = Me.pray
        End Get
        Set(ByVal value As Double)
            Me.pray = value
            Me.praySpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property circles() As Integer
        Get
            circles = Me.pcircles
        End Get
        Set(ByVal value As Integer)
            Me.pcircles = value
            Me.pcirclesSpecified = True
        End Set
    End Property

    ''' <summary>
    ''' Sets the integer parts count and marks it for output. This count is separate from any
    ''' partType objects.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> Public Property parts() As Integer
        Get
            parts = Me.pparts
        End Get
        Set(ByVal value As Integer)
            Me.pparts = value
            Me.ppartsSpecified = True
        End Set
    End Property


End Class

End Namespace
