' Classes that XmlSerializer binds to a feature-catalogue schema, where each person, email and
' feature element maps onto a small class. Each public p-prefixed field carries the XML mapping
' and is what the serializer reads and writes. The property with the same name minus the prefix is
' marked XmlIgnore and only wraps that field for code. A value-type field has a companion
' ...Specified flag that decides whether its element is emitted; the property setters raise it, so
' code that writes the field directly must set the flag itself. Reference-typed properties create
' an empty child on first read, so even reading one makes an element appear in later output.
Namespace XsdOpenStreetMapFeatures

#Region " ELEMENTS "

	''' <summary>
	''' Two string attributes with no Specified flags: the serializer writes each attribute whenever
	''' its string is not Nothing and leaves it out otherwise, so a freshly created emailType
	''' serializes as an email element with no attributes.
	''' </summary>
	<System.SerializableAttribute(),
	System.Xml.Serialization.XmlTypeAttribute(TypeName:="emailType", [Namespace]:="http://www.belrifen.it/xsd/openStreetMapFeatures/1/1"),
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
	Public Class emailType

#Region " MEMBERS "

		''' <summary>
		''' The serializer reads and writes this field as the id attribute; the id property below is
		''' ignored, so the value appears only once in the XML.
		''' </summary>
		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="id", DataType:="string")>
		Public pid As String

		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="domain", DataType:="string")>
		Public pdomain As String

#End Region

#Region " PROPERTIES "

		''' <summary>
		''' Plain pass-through to pid; assigning Nothing removes the attribute from the next
		''' serialization.
		''' </summary>
		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public Property id() As String
			Get
				Return Me.pid
			End Get
			Set
				Me.pid = Value
			End Set
		End Property

		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public Property domain() As String
			Get
				Return Me.pdomain
			End Get
			Set
				Me.pdomain = Value
			End Set
		End Property

#End Region

	End Class

	''' <summary>
	''' Maps a person to three child elements qualified with the feature namespace. Because of
	''' IsNullable:=False, a field left as Nothing produces no element at all, rather than one
	''' marked nil.
	''' </summary>
	<System.Serializable(),
	System.Xml.Serialization.XmlTypeAttribute(TypeName:="personType", [Namespace]:="http://www.belrifen.it/xsd/openStreetMapFeatures/1/1"),
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
	Public Class personType

#Region " MEMBERS "

		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlElement(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, ElementName:="name", IsNullable:=False, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/openStreetMapFeatures/1/1")>
		Public pname As String

		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlElement(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, ElementName:="email", IsNullable:=False, Type:=GetType(emailType), [Namespace]:="http://www.belrifen.it/xsd/openStreetMapFeatures/1/1")>
		Public pemail As emailType

		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlElement(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, ElementName:="link", IsNullable:=False, Type:=GetType(linkType), [Namespace]:="http://www.belrifen.it/xsd/openStreetMapFeatures/1/1")>
		Public plink As linkType

#End Region

#Region " PROPERTIES "

		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public Property name() As String
			Get
				Return Me.pname
			End Get
			Set
				Me.pname = Value
			End Set
		End Property

		''' <summary>
		''' Creates an empty emailType on first read, so person.email.domain = x never meets a null
		''' reference. After any read, even a check, pemail is non-null and an email element is
		''' written, possibly with no attributes. To test for absence without that side effect,
		''' check pemail Is Nothing.
		''' </summary>
		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public Property email() As emailType
			Get
				If (Me.pemail Is Nothing) Then
					Me.pemail = New emailType
				End If
				Return Me.pemail
			End Get
			Set
				Me.pemail = Value
			End Set
		End Property

		''' <summary>
		''' Same lazy creation as email, using linkType's parameterless constructor; reading link
		''' therefore commits a link element to the output.
		''' </summary>
		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public Property link() As linkType
			Get
				If (Me.plink Is Nothing) Then
					Me.plink = New linkType
				End If
				Return Me.plink
			End Get
			Set
				Me.plink = Value
			End Set
		End Property

#End Region

	End Class

	''' <summary>
	''' One feature entry: key and value strings, four boolean flags (node, way, area, relation), a
	''' description, an integer sort key, two decimal values and line, fill and text styles.
	''' Booleans, Integer and Decimal cannot be Nothing, so each is paired with a Specified flag.
	''' With the flag False the element is skipped on write; on read, the serializer sets the flag
	''' True only when the element was present.
	''' </summary>
	<System.Serializable(),
	System.Xml.Serialization.XmlTypeAttribute(TypeName:="featureType", [Namespace]:="http://www.belrifen.it/xsd/openStreetMapFeatures/1/1"),
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
	Public Class featureType

#Region " MEMBERS "

		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlElement(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, ElementName:="key", IsNullable:=False, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/openStreetMapFeatures/1/1")>
		Public pkey As String

		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlElement(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, ElementName:="value", IsNullable:=False, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/openStreetMapFeatures/1/1")>
		Public pvalue As String

		''' <summary>
		''' The serializer pairs pnodeSpecified with this field by the field's name (pnode +
		''' Specified), not the property's. Renaming either side breaks the pairing, and the node
		''' element would then always be written.
		''' </summary>
		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlElement(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, ElementName:="node", IsNullable:=False, DataType:="boolean", [Namespace]:="http://www.belrifen.it/xsd/openStreetMapFeatures/1/1")>
		Public pnode As Boolean

		''' <summary>
		''' Example: on a new featureType where node is never assigned, no node element is written;
		''' after node = False, the output holds &lt;node&gt;false&lt;/node&gt;.
		''' </summary>
		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public pnodeSpecified As Boolean

		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlElement(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, ElementName:="way", IsNullable:=False, DataType:="boolean", [Namespace]:="http://www.belrifen.it/xsd/openStreetMapFeatures/1/1")>
		Public pway As Boolean

		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public pwaySpecified As Boolean

		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlElement(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, ElementName:="area", IsNullable:=False, DataType:="boolean", [Namespace]:="http://www.belrifen.it/xsd/openStreetMapFeatures/1/1")>
		Public parea As Boolean

		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public pareaSpecified As Boolean

		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlElement(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, ElementName:="relation", IsNullable:=False, DataType:="boolean", [Namespace]:="http://www.belrifen.it/xsd/openStreetMapFeatures/1/1")>
		Public prelation As Boolean

		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public prelationSpecified As Boolean

		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlElement(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, ElementName:="desc", IsNullable:=False, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/openStreetMapFeatures/1/1")>
		Public pdesc As String

		''' <summary>
		''' porderKey defaults to 0, so a 0 read back cannot be told apart from a missing orderKey
		''' element without checking porderKeySpecified.
		''' </summary>
		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlElement(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, ElementName:="orderKey", IsNullable:=False, DataType:="int", [Namespace]:="http://www.belrifen.it/xsd/openStreetMapFeatures/1/1")>
		Public porderKey As Integer

		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public porderKeySpecified As Boolean

		''' <summary>
		''' Mapped to the XSD decimal type, so the value is written and parsed in culture-invariant
		''' form (0.5, never 0,5), whatever the thread culture is.
		''' </summary>
		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlElement(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, ElementName:="mtPixDraw", IsNullable:=False, DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/openStreetMapFeatures/1/1")>
		Public pmtPixDraw As Decimal

		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public pmtPixDrawSpecified As Boolean

		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlElement(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, ElementName:="mtPixDrawLabel", IsNullable:=False, DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/openStreetMapFeatures/1/1")>
		Public pmtPixDrawLabel As Decimal

		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public pmtPixDrawLabelSpecified As Boolean

		''' <summary>
		''' These three style elements are qualified with the style namespace instead of the feature
		''' namespace. A document must put them in that namespace inside the featureType element, or
		''' they are not bound.
		''' </summary>
		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlElement(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, ElementName:="line", IsNullable:=False, Type:=GetType(Global.Cartography.XsdGpxStyle.line), [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2")>
		Public pline As Global.Cartography.XsdGpxStyle.line

		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlElement(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, ElementName:="fill", IsNullable:=False, Type:=GetType(Global.Cartography.XsdGpxStyle.fill), [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2")>
		Public pfill As Global.Cartography.XsdGpxStyle.fill

		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlElement(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, ElementName:="text", IsNullable:=False, Type:=GetType(Global.Cartography.XsdGpxStyle.text), [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2")>
		Public ptext As Global.Cartography.XsdGpxStyle.text

#End Region

#Region " PROPERTIES "

		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public Property key() As String
			Get
				Return Me.pkey
			End Get
			Set
				Me.pkey = Value
			End Set
		End Property

		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public Property value() As String
			Get
				Return Me.pvalue
			End Get
			Set
				Me.pvalue = Value
			End Set
		End Property

		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public Property node() As Boolean
			Get
				Return Me.pnode
			End Get
			Set
				Me.pnode = Value
				Me.pnodeSpecified = True
			End Set
		End Property

		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public Property way() As Boolean
			Get
				Return Me.pway
			End Get
			Set
				Me.pway = Value
				Me.pwaySpecified = True
			End Set
		End Property

		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public Property area() As Boolean
			Get
				Return Me.parea
			End Get
			Set
				Me.parea = Value
				Me.pareaSpecified = True
			End Set
		End Property

		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public Property relation() As Boolean
			Get
				Return Me.prelation
			End Get
			Set
				Me.prelation = Value
				Me.prelationSpecified = True
			End Set
		End Property

		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public Property desc() As String
			Get
				Return Me.pdesc
			End Get
			Set
				Me.pdesc = Value
			End Set
		End Property

		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public Property orderKey() As Integer
			Get
				Return Me.porderKey
			End Get
			Set
				' Assigning 0 still writes <orderKey>0</orderKey>, because the flag is raised
				' whatever the value.
				Me.porderKey = Value
				Me.porderKeySpecified = True
			End Set
		End Property

		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public Property mtPixDraw() As Decimal
			Get
				Return Me.pmtPixDraw
			End Get
			Set
				Me.pmtPixDraw = Value
				Me.pmtPixDrawSpecified = True
			End Set
		End Property

		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public Property mtPixDrawLabel() As Decimal
			Get
				Return Me.pmtPixDrawLabel
			End Get
			Set
				Me.pmtPixDrawLabel = Value
				Me.pmtPixDrawLabelSpecified = True
			End Set
		End Property

		''' <summary>
		''' Creates an empty line style on first read, the same way fill and text do below. Any read
		''' therefore causes a line element to be serialized.
		''' </summary>
		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public Property line() As Global.Cartography.XsdGpxStyle.line
			Get
				If (Me.pline Is Nothing) Then
					Me.pline = New Global.Cartography.XsdGpxStyle.line
				End If
				Return Me.pline
			End Get
			Set
				Me.pline = Value
			End Set
		End Property

		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public Property fill() As Global.Cartography.XsdGpxStyle.fill
			Get
				If (Me.pfill Is Nothing) Then
					Me.pfill = New Global.Cartography.XsdGpxStyle.fill
				End If
				Return Me.pfill
			End Get
			Set
				Me.pfill = Value
			End Set
		End Property

		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public Property text() As Global.Cartography.XsdGpxStyle.text
			Get
				If (Me.ptext Is Nothing) Then
					Me.ptext = New Global.Cartography.XsdGpxStyle.text
				End If
				Return Me.ptext
			End Get
			Set
				Me.ptext = Value
			End Set
		End Property

#End Region

	End Class

	''' <summary>
	''' Declares only the root element name and namespace; every member comes from
	''' openStreetMapFeaturesType. A serializer built on this class reads and writes whole documents
	''' whose root is openStreetMapFeatures.
	''' </summary>
	<System.Serializable(),
	System.Xml.Serialization.XmlRootAttribute(ElementName:="openStreetMapFeatures", [Namespace]:="http://www.belrifen.it/xsd/openStreetMapFeatures/1/1", IsNullable:=False)>
	Public Class openStreetMapFeatures
		Inherits openStreetMapFeaturesType

	End Class

#End Region

End Namespace
