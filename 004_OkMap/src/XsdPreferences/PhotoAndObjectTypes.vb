' Defines the XML-serializable preference settings for photos, map icons, map comments, vector
' drawing, pie shapes, georeferencing and distance measurement. Each class keeps its data in
' public fields with a "p" prefix, and those fields are what XmlSerializer reads and writes, as
' qualified elements. Most elements are in the preferences namespace; line, fill and text come
' from the Cartography gpx_style types and use that schema's namespace instead. The public
' properties are marked XmlIgnore and only wrap the fields. Their setters set the matching
' Specified flags, which decide whether value-type elements are written. Getters for nested
' objects create an empty instance the first time they are read, so vectorialType, georefType and
' distanceType always hand out a usable child.
Imports Cartography
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Xml.Schema
Imports System.ComponentModel
Namespace XsdPreferences
''' <summary>
''' Maps to the schema type photoType. There is no XmlRoot, so this class is serialized as the
''' content of some parent element rather than as a document of its own. Serializable also allows
''' runtime serialization, and the EditorBrowsable Advanced setting hides the class from default
''' IntelliSense lists.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.belrifen.it/xsd/preferences/1/1", TypeName:="photoType"), _
 System.SerializableAttribute(), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class photoType
	
	''' <summary>
	''' Serialized field for the directory string. A reference type needs no Specified flag: with
	''' IsNullable false, a Nothing value makes XmlSerializer leave the element out, and an absent
	''' element leaves the field as Nothing after reading.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute("directory", DataType:="string", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.belrifen.it/xsd/preferences/1/1"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public pdirectory As String
	
	''' <summary>
	''' XmlIgnore keeps this wrapper from being written a second time next to pdirectory. Get and
	''' Set pass straight through, so a value is only saved if it ends up in the field.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	Public Property directory As String
		Get
			Dim returnValue As String = Me.pdirectory
			Return returnValue
		End Get
		Set
			Me.pdirectory = value
		End Set
	End Property
	''' <summary>
	''' String element saved under the name posBitmap. It stays Nothing, and is left out of the
	''' output, until something assigns it.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute("posBitmap", DataType:="string", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.belrifen.it/xsd/preferences/1/1"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public pposBitmap As String
	
	<System.Xml.Serialization.XmlIgnore()> _
	Public Property posBitmap As String
		Get
			Dim returnValue As String = Me.pposBitmap
			Return returnValue
		End Get
		Set
			Me.pposBitmap = value
		End Set
	End Property
	''' <summary>
	''' The hexBinary data type makes XmlSerializer write the byte array as hexadecimal text, two
	''' characters per byte, so a three-byte array becomes six characters. A Nothing array omits the
	''' element.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute("frameColor", DataType:="hexBinary", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.belrifen.it/xsd/preferences/1/1"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public pframeColor As Byte()
	
	''' <summary>
	''' Returns the stored array itself, not a copy, so a caller that changes its bytes also changes
	''' what gets saved.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	Public Property frameColor As Byte()
		Get
			Dim returnValue As Byte() = Me.pframeColor
			Return returnValue
		End Get
		Set
			Me.pframeColor = value
		End Set
	End Property
	''' <summary>
	''' An Integer can never be Nothing, so whether this element is present is controlled only by
	''' ppreviewWidthSpecified, not by the value.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute("previewWidth", DataType:="int", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.belrifen.it/xsd/preferences/1/1"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public ppreviewWidth As Integer
	
	''' <summary>
	''' This follows the XmlSerializer convention for a field named after another field plus
	''' "Specified". On write, previewWidth is emitted only when the flag is True. On read, the flag
	''' becomes True when the element is present. It starts False on a new object.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public ppreviewWidthSpecified As Boolean
	
	''' <summary>
	''' Use the property rather than the field. The setter also raises the Specified flag, while
	''' assigning ppreviewWidth directly leaves the flag False and the value is dropped on the next
	''' save.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	Public Property previewWidth As Integer
		Get
			Dim returnValue As Integer = Me.ppreviewWidth
			Return returnValue
		End Get
		Set
			Me.ppreviewWidth = value
			' The flag goes up for any value, zero included. Setting previewWidth = 0 writes a 0
			' element, while never setting it writes no element at all.
			Me.ppreviewWidthSpecified = true
		End Set
	End Property
	''' <summary>
	''' Second preview width, handled exactly like previewWidth: an int element guarded by its own
	''' Specified flag.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute("previewGEWidth", DataType:="int", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.belrifen.it/xsd/preferences/1/1"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public ppreviewGEWidth As Integer
	
	''' <summary>
	''' Write flag for previewGEWidth. It is False until the setter runs or the element is read from
	''' XML.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public ppreviewGEWidthSpecified As Boolean
	
	''' <summary>
	''' The setter pairs the value with its flag, so saving keeps any width assigned through this
	''' property.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	Public Property previewGEWidth As Integer
		Get
			Dim returnValue As Integer = Me.ppreviewGEWidth
			Return returnValue
		End Get
		Set
			Me.ppreviewGEWidth = value
			Me.ppreviewGEWidthSpecified = true
		End Set
	End Property
	''' <summary>
	''' Boolean element. Because of the Specified flag, an explicit False is saved as the text
	''' false, while a value never set is saved as no element at all.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute("showPreview", DataType:="boolean", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.belrifen.it/xsd/preferences/1/1"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public pshowPreview As Boolean
	
	''' <summary>
	''' Emission flag for showPreview. A deserialized object missing the element keeps both this
	''' flag and the value False.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public pshowPreviewSpecified As Boolean
	
	''' <summary>
	''' Setting this property to False still marks the value as specified, so the False survives a
	''' save.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	Public Property showPreview As Boolean
		Get
			Dim returnValue As Boolean = Me.pshowPreview
			Return returnValue
		End Get
		Set
			Me.pshowPreview = value
			Me.pshowPreviewSpecified = true
		End Set
	End Property
	''' <summary>
	''' Boolean element written only when porientedSpecified is True.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute("oriented", DataType:="boolean", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.belrifen.it/xsd/preferences/1/1"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public poriented As Boolean
	
	''' <summary>
	''' Write flag for poriented. It is raised by the oriented setter or by reading the element.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public porientedSpecified As Boolean
	
	''' <summary>
	''' Assigning through this property is the only path in this class that raises
	''' porientedSpecified besides deserialization.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	Public Property oriented As Boolean
		Get
			Dim returnValue As Boolean = Me.poriented
			Return returnValue
		End Get
		Set
			Me.poriented = value
			Me.porientedSpecified = true
		End Set
	End Property
	''' <summary>
	''' Boolean element whose presence depends on pshowClusterSpecified.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute("showCluster", DataType:="boolean", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.belrifen.it/xsd/preferences/1/1"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public pshowCluster As Boolean
	
	''' <summary>
	''' Write flag for pshowCluster. It defaults to False.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public pshowClusterSpecified As Boolean
	
	''' <summary>
	''' The setter raises pshowClusterSpecified along with the value.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	Public Property showCluster As Boolean
		Get
			Dim returnValue As Boolean = Me.pshowCluster
			Return returnValue
		End Get
		Set
			Me.pshowCluster = value
			Me.pshowClusterSpecified = true
		End Set
	End Property
	''' <summary>
	''' No DataType is given, so the serializer takes the element's form from openWithType itself.
	''' The field is paired with a Specified flag like the value-type settings above.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute("openWith", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.belrifen.it/xsd/preferences/1/1"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public popenWith As openWithType
	
	''' <summary>
	''' Write flag for popenWith. It stays False until the openWith setter runs or the element is
	''' read.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public popenWithSpecified As Boolean
	
	''' <summary>
	''' The setter stores the value and raises popenWithSpecified. The getter returns the field
	''' unchanged, with no default created.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	Public Property openWith As openWithType
		Get
			Dim returnValue As openWithType = Me.popenWith
			Return returnValue
		End Get
		Set
			Me.popenWith = value
			Me.popenWithSpecified = true
		End Set
	End Property
	
End Class

''' <summary>
''' Holds a single bitmap string. A Nothing value produces an element with no child content.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.belrifen.it/xsd/preferences/1/1", TypeName:="mapIconType"), _
 System.SerializableAttribute(), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class mapIconType
	
	''' <summary>
	''' Same mapping as photoType.pposBitmap, but a separate field on a separate class, so the two
	''' settings are independent.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute("posBitmap", DataType:="string", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.belrifen.it/xsd/preferences/1/1"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public pposBitmap As String
	
	''' <summary>
	''' Plain pass-through wrapper that the serializer ignores.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	Public Property posBitmap As String
		Get
			Dim returnValue As String = Me.pposBitmap
			Return returnValue
		End Get
		Set
			Me.pposBitmap = value
		End Set
	End Property
	
End Class

''' <summary>
''' Groups a size with line, fill and text styles taken from the gpx_style schema. All four are
''' reference types, so none of them needs a Specified flag.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.belrifen.it/xsd/preferences/1/1", TypeName:="mapCommentType"), _
 System.SerializableAttribute(), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class mapCommentType
	
	''' <summary>
	''' Nested sizeType element in the preferences namespace. The GetType argument names the type
	''' the serializer maps to this element.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute("size", GetType(sizeType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.belrifen.it/xsd/preferences/1/1"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public psize As sizeType
	
	''' <summary>
	''' The element is named line, but it is qualified with the gpx_style namespace rather than the
	''' preferences one. A reader matching only the local name and the preferences namespace would
	''' miss it.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute("line", GetType(Cartography.XsdGpxStyle.line), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.topografix.com/GPX/gpx_style/0/2"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public pline As Cartography.XsdGpxStyle.line
	
	''' <summary>
	''' Fill style element, also in the gpx_style namespace.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute("fill", GetType(Cartography.XsdGpxStyle.fill), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.topografix.com/GPX/gpx_style/0/2"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public pfill As Cartography.XsdGpxStyle.fill
	
	''' <summary>
	''' Text style element in the gpx_style namespace.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute("text", GetType(Cartography.XsdGpxStyle.text), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.topografix.com/GPX/gpx_style/0/2"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public ptext As Cartography.XsdGpxStyle.text
	
	''' <summary>
	''' The getter never returns Nothing. If psize is empty, a new default sizeType is stored first.
	''' Reading size on an object loaded without a size element therefore adds an empty size element
	''' to the next save.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	Public Property size As sizeType
		Get
			' Lazy creation. Assigning Nothing through the setter and then reading brings back a
			' fresh default instance, not Nothing.
			If (Me.psize Is Nothing) Then
				Me.psize = new sizeType
			End If
			Dim returnValue As sizeType = Me.psize
			Return returnValue
		End Get
		Set
			Me.psize = value
		End Set
	End Property
	
	''' <summary>
	''' Same lazy pattern as size: the first read stores and returns a new line.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	Public Property line As Cartography.XsdGpxStyle.line
		Get
			If (Me.pline Is Nothing) Then
				Me.pline = new Cartography.XsdGpxStyle.line
			End If
			Dim returnValue As Cartography.XsdGpxStyle.line = Me.pline
			Return returnValue
		End Get
		Set
			Me.pline = value
		End Set
	End Property
	
	''' <summary>
	''' First read stores and returns a new fill, which is then serialized.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	Public Property fill As Cartography.XsdGpxStyle.fill
		Get
			If (Me.pfill Is Nothing) Then
				Me.pfill = new Cartography.XsdGpxStyle.fill
			End If
			Dim returnValue As Cartography.XsdGpxStyle.fill = Me.pfill
			Return returnValue
		End Get
		Set
			Me.pfill = value
		End Set
	End Property
	
	''' <summary>
	''' First read stores and returns a new text style.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	Public Property text As Cartography.XsdGpxStyle.text
		Get
			If (Me.ptext Is Nothing) Then
				Me.ptext = new Cartography.XsdGpxStyle.text
			End If
			Dim returnValue As Cartography.XsdGpxStyle.text = Me.ptext
			Return returnValue
		End Get
		Set
			Me.ptext = value
		End Set
	End Property
	
End Class

''' <summary>
''' Vector drawing settings: a name length, a background colour, gpx_style line, fill and text, a
''' text rotation and a nested pie shape.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.belrifen.it/xsd/preferences/1/1", TypeName:="vectorialType"), _
 System.SerializableAttribute(), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class vectorialType
	
	''' <summary>
	''' Integer element saved only when pnameMaxLenSpecified is True.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute("nameMaxLen", DataType:="int", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.belrifen.it/xsd/preferences/1/1"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public pnameMaxLen As Integer
	
	''' <summary>
	''' Write flag for pnameMaxLen. The nameMaxLen setter raises it.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public pnameMaxLenSpecified As Boolean
	
	''' <summary>
	''' Byte array written as hexBinary text. It has no Specified flag, so the element is present
	''' exactly when the array is not Nothing.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute("mapBackColor", DataType:="hexBinary", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.belrifen.it/xsd/preferences/1/1"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public pmapBackColor As Byte()
	
	''' <summary>
	''' Line style in the gpx_style namespace, created on first read by the line property.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute("line", GetType(Cartography.XsdGpxStyle.line), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.topografix.com/GPX/gpx_style/0/2"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public pline As Cartography.XsdGpxStyle.line
	
	<System.Xml.Serialization.XmlElementAttribute("fill", GetType(Cartography.XsdGpxStyle.fill), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.topografix.com/GPX/gpx_style/0/2"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public pfill As Cartography.XsdGpxStyle.fill
	
	<System.Xml.Serialization.XmlElementAttribute("text", GetType(Cartography.XsdGpxStyle.text), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.topografix.com/GPX/gpx_style/0/2"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public ptext As Cartography.XsdGpxStyle.text
	
	''' <summary>
	''' Decimal element. XmlSerializer writes it in invariant, culture-independent notation, and it
	''' appears only when ptextRotationSpecified is True.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute("textRotation", DataType:="decimal", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.belrifen.it/xsd/preferences/1/1"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public ptextRotation As Decimal
	
	''' <summary>
	''' Write flag for ptextRotation. It defaults to False, so a rotation of zero that was never set
	''' is omitted.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public ptextRotationSpecified As Boolean
	
	''' <summary>
	''' Nested pieType element. Like the style objects, it is filled in lazily by its property.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute("pie", GetType(pieType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.belrifen.it/xsd/preferences/1/1"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public ppie As pieType
	
	''' <summary>
	''' The setter raises pnameMaxLenSpecified for any value, including 0.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	Public Property nameMaxLen As Integer
		Get
			Dim returnValue As Integer = Me.pnameMaxLen
			Return returnValue
		End Get
		Set
			Me.pnameMaxLen = value
			Me.pnameMaxLenSpecified = true
		End Set
	End Property
	
	''' <summary>
	''' Plain wrapper. It returns the stored array reference and creates no default.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	Public Property mapBackColor As Byte()
		Get
			Dim returnValue As Byte() = Me.pmapBackColor
			Return returnValue
		End Get
		Set
			Me.pmapBackColor = value
		End Set
	End Property
	
	''' <summary>
	''' Same lazy pattern as mapCommentType.line, kept in this class's own pline field.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	Public Property line As Cartography.XsdGpxStyle.line
		Get
			' Creating the line here means any caller that only reads vectorialType.line also
			' causes a line element to be saved.
			If (Me.pline Is Nothing) Then
				Me.pline = new Cartography.XsdGpxStyle.line
			End If
			Dim returnValue As Cartography.XsdGpxStyle.line = Me.pline
			Return returnValue
		End Get
		Set
			Me.pline = value
		End Set
	End Property
	
	''' <summary>
	''' On first read, fill is stored as a new instance.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	Public Property fill As Cartography.XsdGpxStyle.fill
		Get
			If (Me.pfill Is Nothing) Then
				Me.pfill = new Cartography.XsdGpxStyle.fill
			End If
			Dim returnValue As Cartography.XsdGpxStyle.fill = Me.pfill
			Return returnValue
		End Get
		Set
			Me.pfill = value
		End Set
	End Property
	
	''' <summary>
	''' On first read, text is stored as a new instance.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	Public Property text As Cartography.XsdGpxStyle.text
		Get
			If (Me.ptext Is Nothing) Then
				Me.ptext = new Cartography.XsdGpxStyle.text
			End If
			Dim returnValue As Cartography.XsdGpxStyle.text = Me.ptext
			Return returnValue
		End Get
		Set
			Me.ptext = value
		End Set
	End Property
	
	''' <summary>
	''' The setter records the rotation and marks it for output. Assigning ptextRotation directly
	''' would not be saved.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	Public Property textRotation As Decimal
		Get
			Dim returnValue As Decimal = Me.ptextRotation
			Return returnValue
		End Get
		Set
			Me.ptextRotation = value
			Me.ptextRotationSpecified = true
		End Set
	End Property
	
	''' <summary>
	''' The getter never returns Nothing. A missing pie is replaced by a new pieType whose five
	''' numeric values all have their Specified flags False, so that new pie serializes with no
	''' child elements.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	Public Property pie As pieType
		Get
			' Lazy creation of the nested pie.
			If (Me.ppie Is Nothing) Then
				Me.ppie = new pieType
			End If
			Dim returnValue As pieType = Me.ppie
			Return returnValue
		End Get
		Set
			Me.ppie = value
		End Set
	End Property
	
End Class

''' <summary>
''' Five numeric pie settings: start angle, total angle, ray, circles and parts. Each field is
''' paired with its own Specified flag, so any subset of them can be omitted from the XML.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.belrifen.it/xsd/preferences/1/1", TypeName:="pieType"), _
 System.SerializableAttribute(), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class pieType
	
	''' <summary>
	''' Double element, written only when pstartAngleDegSpecified is True.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute("startAngleDeg", DataType:="double", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.belrifen.it/xsd/preferences/1/1"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public pstartAngleDeg As Double
	
	''' <summary>
	''' Write flag for pstartAngleDeg.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public pstartAngleDegSpecified As Boolean
	
	''' <summary>
	''' Double element guarded by ptotAngleDegSpecified.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute("totAngleDeg", DataType:="double", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.belrifen.it/xsd/preferences/1/1"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public ptotAngleDeg As Double
	
	''' <summary>
	''' Write flag for ptotAngleDeg.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public ptotAngleDegSpecified As Boolean
	
	''' <summary>
	''' Double element guarded by praySpecified.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute("ray", DataType:="double", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.belrifen.it/xsd/preferences/1/1"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public pray As Double
	
	''' <summary>
	''' Write flag for pray.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public praySpecified As Boolean
	
	''' <summary>
	''' Integer element guarded by pcirclesSpecified.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute("circles", DataType:="int", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.belrifen.it/xsd/preferences/1/1"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public pcircles As Integer
	
	''' <summary>
	''' Write flag for pcircles.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public pcirclesSpecified As Boolean
	
	''' <summary>
	''' Integer element guarded by ppartsSpecified.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute("parts", DataType:="int", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.belrifen.it/xsd/preferences/1/1"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public pparts As Integer
	
	''' <summary>
	''' Write flag for pparts.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public ppartsSpecified As Boolean
	
	''' <summary>
	''' The setter stores the angle and raises its flag, so even 0.0 is then written out. The getter
	''' returns 0.0 both for an explicit zero and for a value never set, so callers that need to
	''' tell the two apart must check pstartAngleDegSpecified.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	Public Property startAngleDeg As Double
		Get
			Dim returnValue As Double = Me.pstartAngleDeg
			Return returnValue
		End Get
		Set
			Me.pstartAngleDeg = value
			Me.pstartAngleDegSpecified = true
		End Set
	End Property
	
	''' <summary>
	''' Same value-plus-flag setter as startAngleDeg.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	Public Property totAngleDeg As Double
		Get
			Dim returnValue As Double = Me.ptotAngleDeg
			Return returnValue
		End Get
		Set
			Me.ptotAngleDeg = value
			Me.ptotAngleDegSpecified = true
		End Set
	End Property
	
	''' <summary>
	''' The setter marks ray for output.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	Public Property ray As Double
		Get
			Dim returnValue As Double = Me.pray
			Return returnValue
		End Get
		Set
			Me.pray = value
			Me.praySpecified = true
		End Set
	End Property
	
	''' <summary>
	''' The setter marks circles for output.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	Public Property circles As Integer
		Get
			Dim returnValue As Integer = Me.pcircles
			Return returnValue
		End Get
		Set
			Me.pcircles = value
			Me.pcirclesSpecified = true
		End Set
	End Property
	
	''' <summary>
	''' The setter marks parts for output.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	Public Property parts As Integer
		Get
			Dim returnValue As Integer = Me.pparts
			Return returnValue
		End Get
		Set
			Me.pparts = value
			Me.ppartsSpecified = true
		End Set
	End Property
	
End Class

''' <summary>
''' Georeferencing settings: two bitmap strings, a decimal warning threshold and a nested
''' georefLabType that is created lazily.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.belrifen.it/xsd/preferences/1/1", TypeName:="georefType"), _
 System.SerializableAttribute(), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class georefType
	
	''' <summary>
	''' String element, left out when Nothing.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute("posBitmap", DataType:="string", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.belrifen.it/xsd/preferences/1/1"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public pposBitmap As String
	
	''' <summary>
	''' A second, independent bitmap string, also left out when Nothing.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute("posBitmapWarn", DataType:="string", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.belrifen.it/xsd/preferences/1/1"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public pposBitmapWarn As String
	
	''' <summary>
	''' Decimal element, written only when pgcpWarningThresholdSpecified is True.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute("gcpWarningThreshold", DataType:="decimal", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.belrifen.it/xsd/preferences/1/1"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public pgcpWarningThreshold As Decimal
	
	''' <summary>
	''' Write flag for pgcpWarningThreshold. It defaults to False.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public pgcpWarningThresholdSpecified As Boolean
	
	''' <summary>
	''' Nested georefLabType element in the preferences namespace.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute("georefLab", GetType(georefLabType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.belrifen.it/xsd/preferences/1/1"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public pgeorefLab As georefLabType
	
	<System.Xml.Serialization.XmlIgnore()> _
	Public Property posBitmap As String
		Get
			Dim returnValue As String = Me.pposBitmap
			Return returnValue
		End Get
		Set
			Me.pposBitmap = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlIgnore()> _
	Public Property posBitmapWarn As String
		Get
			Dim returnValue As String = Me.pposBitmapWarn
			Return returnValue
		End Get
		Set
			Me.pposBitmapWarn = value
		End Set
	End Property
	
	''' <summary>
	''' The setter raises the Specified flag, so the threshold is saved even when it is 0.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	Public Property gcpWarningThreshold As Decimal
		Get
			Dim returnValue As Decimal = Me.pgcpWarningThreshold
			Return returnValue
		End Get
		Set
			Me.pgcpWarningThreshold = value
			Me.pgcpWarningThresholdSpecified = true
		End Set
	End Property
	
	''' <summary>
	''' The getter never returns Nothing. It stores a new georefLabType on first read, which then
	''' appears in the saved XML.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	Public Property georefLab As georefLabType
		Get
			' Lazy creation of the nested lab settings.
			If (Me.pgeorefLab Is Nothing) Then
				Me.pgeorefLab = new georefLabType
			End If
			Dim returnValue As georefLabType = Me.pgeorefLab
			Return returnValue
		End Get
		Set
			Me.pgeorefLab = value
		End Set
	End Property
	
End Class

''' <summary>
''' Distance measurement settings: gpx_style line and text, vis and notVis sub-objects, two boolean
''' options, a unit given both as an integer id and as a string, and a decimal count.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.belrifen.it/xsd/preferences/1/1", TypeName:="distanceType"), _
 System.SerializableAttribute(), _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
Public Class distanceType
	
	''' <summary>
	''' Line style in the gpx_style namespace, created lazily by its property.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute("line", GetType(Cartography.XsdGpxStyle.line), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.topografix.com/GPX/gpx_style/0/2"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public pline As Cartography.XsdGpxStyle.line
	
	''' <summary>
	''' Text style in the gpx_style namespace.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute("text", GetType(Cartography.XsdGpxStyle.text), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.topografix.com/GPX/gpx_style/0/2"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public ptext As Cartography.XsdGpxStyle.text
	
	''' <summary>
	''' Nested distanceVisType element.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute("vis", GetType(distanceVisType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.belrifen.it/xsd/preferences/1/1"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public pvis As distanceVisType
	
	''' <summary>
	''' Nested distanceNotVisType element. It is a separate instance from vis, and each is created
	''' on its own first read.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute("notVis", GetType(distanceNotVisType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.belrifen.it/xsd/preferences/1/1"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public pnotVis As distanceNotVisType
	
	''' <summary>
	''' Boolean element guarded by pconsiderCurvatureSpecified, so False and absent are kept
	''' distinct.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute("considerCurvature", DataType:="boolean", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.belrifen.it/xsd/preferences/1/1"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public pconsiderCurvature As Boolean
	
	''' <summary>
	''' Write flag for pconsiderCurvature.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public pconsiderCurvatureSpecified As Boolean
	
	''' <summary>
	''' Boolean element guarded by pconsiderRefractionSpecified.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute("considerRefraction", DataType:="boolean", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.belrifen.it/xsd/preferences/1/1"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public pconsiderRefraction As Boolean
	
	''' <summary>
	''' Write flag for pconsiderRefraction.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public pconsiderRefractionSpecified As Boolean
	
	''' <summary>
	''' Integer unit id with a Specified flag. It is stored independently of punit, and nothing here
	''' keeps the two consistent.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute("idUnit", DataType:="int", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.belrifen.it/xsd/preferences/1/1"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public pidUnit As Integer
	
	''' <summary>
	''' Write flag for pidUnit.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public pidUnitSpecified As Boolean
	
	''' <summary>
	''' Unit string. As a reference type it has no flag and is omitted when Nothing.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute("unit", DataType:="string", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.belrifen.it/xsd/preferences/1/1"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public punit As String
	
	''' <summary>
	''' Integer element named decimal. The field needs the p prefix because the bare name is a
	''' Visual Basic keyword.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute("decimal", DataType:="int", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=false, Namespace:="http://www.belrifen.it/xsd/preferences/1/1"), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public pdecimal As Integer
	
	''' <summary>
	''' Write flag for pdecimal.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public pdecimalSpecified As Boolean
	
	''' <summary>
	''' The getter stores and returns a new line when none is set.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	Public Property line As Cartography.XsdGpxStyle.line
		Get
			If (Me.pline Is Nothing) Then
				Me.pline = new Cartography.XsdGpxStyle.line
			End If
			Dim returnValue As Cartography.XsdGpxStyle.line = Me.pline
			Return returnValue
		End Get
		Set
			Me.pline = value
		End Set
	End Property
	
	''' <summary>
	''' The getter stores and returns a new text style when none is set.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	Public Property text As Cartography.XsdGpxStyle.text
		Get
			If (Me.ptext Is Nothing) Then
				Me.ptext = new Cartography.XsdGpxStyle.text
			End If
			Dim returnValue As Cartography.XsdGpxStyle.text = Me.ptext
			Return returnValue
		End Get
		Set
			Me.ptext = value
		End Set
	End Property
	
	''' <summary>
	''' Reading vis on a loaded object that lacked the element adds an empty vis element to the next
	''' save.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	Public Property vis As distanceVisType
		Get
			If (Me.pvis Is Nothing) Then
				Me.pvis = new distanceVisType
			End If
			Dim returnValue As distanceVisType = Me.pvis
			Return returnValue
		End Get
		Set
			Me.pvis = value
		End Set
	End Property
	
	''' <summary>
	''' Same lazy creation, for notVis.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	Public Property notVis As distanceNotVisType
		Get
			If (Me.pnotVis Is Nothing) Then
				Me.pnotVis = new distanceNotVisType
			End If
			Dim returnValue As distanceNotVisType = Me.pnotVis
			Return returnValue
		End Get
		Set
			Me.pnotVis = value
		End Set
	End Property
	
	''' <summary>
	''' The setter raises pconsiderCurvatureSpecified, so an explicit False is written out.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	Public Property considerCurvature As Boolean
		Get
			Dim returnValue As Boolean = Me.pconsiderCurvature
			Return returnValue
		End Get
		Set
			Me.pconsiderCurvature = value
			Me.pconsiderCurvatureSpecified = true
		End Set
	End Property
	
	''' <summary>
	''' The setter raises pconsiderRefractionSpecified.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	Public Property considerRefraction As Boolean
		Get
			Dim returnValue As Boolean = Me.pconsiderRefraction
			Return returnValue
		End Get
		Set
			Me.pconsiderRefraction = value
			Me.pconsiderRefractionSpecified = true
		End Set
	End Property
	
	''' <summary>
	''' The setter marks the unit id for output. The unit string is left untouched.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	Public Property idUnit As Integer
		Get
			Dim returnValue As Integer = Me.pidUnit
			Return returnValue
		End Get
		Set
			Me.pidUnit = value
			Me.pidUnitSpecified = true
		End Set
	End Property
	
	''' <summary>
	''' Plain wrapper with no flag and no default.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	Public Property unit As String
		Get
			Dim returnValue As String = Me.punit
			Return returnValue
		End Get
		Set
			Me.punit = value
		End Set
	End Property
	
	''' <summary>
	''' The brackets escape the Decimal keyword so it can be used as a property name. The setter
	''' raises pdecimalSpecified like the other value-type properties.
	''' </summary>
	<System.Xml.Serialization.XmlIgnore()> _
	Public Property [decimal] As Integer
		Get
			Dim returnValue As Integer = Me.pdecimal
			Return returnValue
		End Get
		Set
			Me.pdecimal = value
			Me.pdecimalSpecified = true
		End Set
	End Property
	
End Class

End Namespace
