' Object model that XmlSerializer uses to read and write map data in the osm XML layout. The osm
' root holds bounds, node, way and relation entries as flat, repeated child elements, each kept in
' an ArrayList subclass with a typed Add, Insert, Remove and indexer. The public p-prefixed fields
' are what gets serialized and the properties are XmlIgnore wrappers. Value-typed attributes are
' written only while their ...Specified flag is True, and property setters raise those flags.
' osmBasicType carries the shared id, version, changeset, timestamp and user attributes, and osm's
' collection properties create empty lists on first read so callers can add to them directly.
Namespace XsdOsm

#Region " COLLECTIONS "

	''' <summary>
	''' Typed wrapper over ArrayList for nd items. The members use Shadows, not Overrides, so they
	''' apply only when the variable is typed as ndCollection. Through an ArrayList or IList
	''' reference the untyped base methods run and accept any object, and the typed indexer's CType
	''' then throws InvalidCastException when it reads such an entry.
	''' </summary>
	<System.SerializableAttribute(),
	System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
	Public Class ndCollection : Inherits ArrayList

		''' <summary>
		''' Returns the same instance it was given, so a caller can append and keep configuring it
		''' in one expression. Nothing is accepted and stored as a null entry, as ArrayList allows.
		''' </summary>
		Public Shadows Function Add(obj As nd) As nd
			MyBase.Add(obj)
			Return obj
		End Function

		''' <summary>
		''' Builds a new nd with its parameterless constructor, appends it at index Count - 1 and
		''' returns it, so the new entry can be filled through the returned reference.
		''' </summary>
		Public Shadows Function Add() As nd
			Return Me.Add(New nd)
		End Function

		Public Shadows Sub Insert(index As Integer, obj As nd)
			MyBase.Insert(index, obj)
		End Sub

		''' <summary>
		''' Removes only the first entry that ArrayList's Equals comparison matches, and does
		''' nothing when there is no match.
		''' </summary>
		Public Shadows Sub Remove(obj As nd)
			MyBase.Remove(obj)
		End Sub

		''' <summary>
		''' index must lie in 0 to Count - 1, or ArrayList throws ArgumentOutOfRangeException. The
		''' getter casts the stored object back to nd.
		''' </summary>
		Default Public Shadows Property Item(index As Integer) As nd
			Get
				Return CType(MyBase.Item(index), nd)
			End Get
			Set(value As nd)
				MyBase.Item(index) = value
			End Set
		End Property

	End Class

#End Region

#Region " ELEMENTS "

	''' <summary>
	''' Same typed-ArrayList pattern for tag items, with the same Shadows caveat: only calls made
	''' through a tagCollection-typed reference are type-checked.
	''' </summary>
	<System.SerializableAttribute(),
	System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
	Public Class tagCollection : Inherits ArrayList

		Public Shadows Function Add(obj As tag) As tag
			MyBase.Add(obj)
			Return obj
		End Function

		Public Shadows Function Add() As tag
			Return Me.Add(New tag)
		End Function

		Public Shadows Sub Insert(index As Integer, obj As tag)
			MyBase.Insert(index, obj)
		End Sub

		Public Shadows Sub Remove(obj As tag)
			MyBase.Remove(obj)
		End Sub

		Default Public Shadows Property Item(index As Integer) As tag
			Get
				Return CType(MyBase.Item(index), tag)
			End Get
			Set(value As tag)
				MyBase.Item(index) = value
			End Set
		End Property

	End Class

	''' <summary>
	''' osm maps this list to repeated bounds elements, so each entry becomes one bounds element,
	''' written in list order.
	''' </summary>
	<System.SerializableAttribute(),
	System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
	Public Class boundsTypeCollection : Inherits ArrayList

		Public Shadows Function Add(obj As boundsType) As boundsType
			MyBase.Add(obj)
			Return obj
		End Function

		Public Shadows Function Add() As boundsType
			Return Me.Add(New boundsType)
		End Function

		Public Shadows Sub Insert(index As Integer, obj As boundsType)
			MyBase.Insert(index, obj)
		End Sub

		Public Shadows Sub Remove(obj As boundsType)
			MyBase.Remove(obj)
		End Sub

		Default Public Shadows Property Item(index As Integer) As boundsType
			Get
				Return CType(MyBase.Item(index), boundsType)
			End Get
			Set(value As boundsType)
				MyBase.Item(index) = value
			End Set
		End Property

	End Class

	''' <summary>
	''' Backs osm's way elements. Insert shifts later entries up by one, so Insert(0, w) makes w the
	''' first way element written.
	''' </summary>
	<System.SerializableAttribute(),
	System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
	Public Class wayCollection : Inherits ArrayList

		Public Shadows Function Add(obj As way) As way
			MyBase.Add(obj)
			Return obj
		End Function

		Public Shadows Function Add() As way
			Return Me.Add(New way)
		End Function

		Public Shadows Sub Insert(index As Integer, obj As way)
			MyBase.Insert(index, obj)
		End Sub

		Public Shadows Sub Remove(obj As way)
			MyBase.Remove(obj)
		End Sub

		Default Public Shadows Property Item(index As Integer) As way
			Get
				Return CType(MyBase.Item(index), way)
			End Get
			Set(value As way)
				MyBase.Item(index) = value
			End Set
		End Property

	End Class

	''' <summary>
	''' Backs osm's relation elements. Add() returns the new relation already appended, so it is the
	''' last relation element written.
	''' </summary>
	<System.SerializableAttribute(),
	System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
	Public Class relationCollection : Inherits ArrayList

		Public Shadows Function Add(obj As relation) As relation
			MyBase.Add(obj)
			Return obj
		End Function

		Public Shadows Function Add() As relation
			Return Me.Add(New relation)
		End Function

		Public Shadows Sub Insert(index As Integer, obj As relation)
			MyBase.Insert(index, obj)
		End Sub

		Public Shadows Sub Remove(obj As relation)
			MyBase.Remove(obj)
		End Sub

		Default Public Shadows Property Item(index As Integer) As relation
			Get
				Return CType(MyBase.Item(index), relation)
			End Get
			Set(value As relation)
				MyBase.Item(index) = value
			End Set
		End Property

	End Class

	''' <summary>
	''' Typed list of member items, with the same Add, Insert, Remove and indexer behaviour as the
	''' other collections here.
	''' </summary>
	<System.SerializableAttribute(),
	System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
	Public Class memberCollection : Inherits ArrayList

		Public Shadows Function Add(obj As member) As member
			MyBase.Add(obj)
			Return obj
		End Function

		Public Shadows Function Add() As member
			Return Me.Add(New member)
		End Function

		Public Shadows Sub Insert(index As Integer, obj As member)
			MyBase.Insert(index, obj)
		End Sub

		Public Shadows Sub Remove(obj As member)
			MyBase.Remove(obj)
		End Sub

		Default Public Shadows Property Item(index As Integer) As member
			Get
				Return CType(MyBase.Item(index), member)
			End Get
			Set(value As member)
				MyBase.Item(index) = value
			End Set
		End Property

	End Class

	''' <summary>
	''' Backs osm's node elements. No duplicate check is made, so adding the same node instance
	''' twice makes it serialize twice.
	''' </summary>
	<System.SerializableAttribute(),
	System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
	Public Class nodeCollection : Inherits ArrayList

		Public Shadows Function Add(obj As node) As node
			MyBase.Add(obj)
			Return obj
		End Function

		Public Shadows Function Add() As node
			Return Me.Add(New node)
		End Function

		Public Shadows Sub Insert(index As Integer, obj As node)
			MyBase.Insert(index, obj)
		End Sub

		Public Shadows Sub Remove(obj As node)
			MyBase.Remove(obj)
		End Sub

		Default Public Shadows Property Item(index As Integer) As node
			Get
				Return CType(MyBase.Item(index), node)
			End Get
			Set(value As node)
				MyBase.Item(index) = value
			End Set
		End Property

	End Class

	''' <summary>
	''' A rectangle given as four decimal attributes, each with its own Specified flag. A new
	''' boundsType writes an empty bounds element, and one with only minlat assigned writes only
	''' that attribute.
	''' </summary>
	<System.SerializableAttribute(),
	System.Xml.Serialization.XmlTypeAttribute(TypeName:="boundsType"),
	System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
	Public Class boundsType

#Region " MEMBERS "

		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="minlat", DataType:="decimal")>
		Public pminlat As Decimal

		''' <summary>
		''' Gates the minlat attribute; the serializer pairs it with the field pminlat by name and
		''' sets it True when the input carries minlat.
		''' </summary>
		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public pminlatSpecified As Boolean

		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="minlon", DataType:="decimal")>
		Public pminlon As Decimal

		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public pminlonSpecified As Boolean

		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="maxlat", DataType:="decimal")>
		Public pmaxlat As Decimal

		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public pmaxlatSpecified As Boolean

		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="maxlon", DataType:="decimal")>
		Public pmaxlon As Decimal

		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public pmaxlonSpecified As Boolean

#End Region

#Region " PROPERTIES "

		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public Property minlat() As Decimal
			Get
				Return Me.pminlat
			End Get
			Set
				' Every setter in boundsType raises its flag, so assigning 0 still emits
				' minlat="0".
				Me.pminlat = Value
				Me.pminlatSpecified = True
			End Set
		End Property

		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public Property minlon() As Decimal
			Get
				Return Me.pminlon
			End Get
			Set
				Me.pminlon = Value
				Me.pminlonSpecified = True
			End Set
		End Property

		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public Property maxlat() As Decimal
			Get
				Return Me.pmaxlat
			End Get
			Set
				Me.pmaxlat = Value
				Me.pmaxlatSpecified = True
			End Set
		End Property

		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public Property maxlon() As Decimal
			Get
				Return Me.pmaxlon
			End Get
			Set
				Me.pmaxlon = Value
				Me.pmaxlonSpecified = True
			End Set
		End Property

#End Region

	End Class

	''' <summary>
	''' Shared attribute set used by derived element types. Value-typed attributes have Specified
	''' flags, while user and uid are plain strings that appear whenever they are non-null. id is a
	''' ULong mapped to unsignedLong, so a negative id in the input makes deserialization throw.
	''' </summary>
	<System.SerializableAttribute(),
	System.Xml.Serialization.XmlTypeAttribute(TypeName:="osmBasicType"),
	System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
	Public Class osmBasicType

#Region " MEMBERS "

		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="id", DataType:="unsignedLong")>
		Public pid As ULong

		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public pidSpecified As Boolean

		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="visible", DataType:="boolean")>
		Public pvisible As Boolean

		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public pvisibleSpecified As Boolean

		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="version", DataType:="int")>
		Public pversion As Integer

		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public pversionSpecified As Boolean

		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="changeset", DataType:="int")>
		Public pchangeset As Integer

		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public pchangesetSpecified As Boolean

		''' <summary>
		''' Mapped to xs:dateTime. How the value is written depends on its DateTime.Kind: a Local
		''' value carries the machine's UTC offset, while a Utc value ends in Z.
		''' </summary>
		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="timestamp", DataType:="dateTime")>
		Public ptimestamp As DateTime

		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public ptimestampSpecified As Boolean

		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="user", DataType:="string")>
		Public puser As String

		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="uid", DataType:="string")>
		Public puid As String

#End Region

#Region " PROPERTIES "

		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public Property id() As ULong
			Get
				Return Me.pid
			End Get
			Set
				Me.pid = Value
				Me.pidSpecified = True
			End Set
		End Property

		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public Property visible() As Boolean
			Get
				Return Me.pvisible
			End Get
			Set
				Me.pvisible = Value
				Me.pvisibleSpecified = True
			End Set
		End Property

		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public Property version() As Integer
			Get
				Return Me.pversion
			End Get
			Set
				Me.pversion = Value
				Me.pversionSpecified = True
			End Set
		End Property

		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public Property changeset() As Integer
			Get
				Return Me.pchangeset
			End Get
			Set
				Me.pchangeset = Value
				Me.pchangesetSpecified = True
			End Set
		End Property

		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public Property timestamp() As DateTime
			Get
				Return Me.ptimestamp
			End Get
			Set
				Me.ptimestamp = Value
				Me.ptimestampSpecified = True
			End Set
		End Property

		''' <summary>
		''' A UTC view over the same stored field, ignored by the serializer. Reading converts with
		''' ToUniversalTime and writing converts with ToLocalTime. Example at UTC+2: assigning 10:00
		''' with Kind Utc stores 12:00 Local, and reading timestampUtc gives back 10:00. A value
		''' with Kind Unspecified is treated as local by the getter and as UTC by the setter.
		''' </summary>
		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public Property timestampUtc() As DateTime
			Get
				Return Me.ptimestamp.ToUniversalTime()
			End Get
			Set
				Me.ptimestamp = Value.ToLocalTime()
				Me.ptimestampSpecified = True
			End Set
		End Property

		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public Property user() As String
			Get
				Return Me.puser
			End Get
			Set
				Me.puser = Value
			End Set
		End Property

		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public Property uid() As String
			Get
				Return Me.puid
			End Get
			Set
				Me.puid = Value
			End Set
		End Property

#End Region

		''' <summary>
		''' Seeds ptimestamp with the current local time but leaves ptimestampSpecified False. A new
		''' object therefore writes no timestamp attribute until timestamp or timestampUtc is
		''' assigned. During deserialization this constructor runs first; a timestamp attribute in
		''' the input then replaces the value and raises the flag.
		''' </summary>
		Public Sub New()
			Me.ptimestamp = DateTime.Now
		End Sub

	End Class

	''' <summary>
	''' Root element named osm with no namespace. The four collection fields use XmlElement rather
	''' than XmlArray, so their items sit directly under osm as repeated bounds, node, way and
	''' relation elements with no wrapper. Each Type argument names the class that its element name
	''' binds to.
	''' </summary>
	<System.SerializableAttribute(),
	System.Xml.Serialization.XmlRootAttribute(ElementName:="osm", IsNullable:=False)>
	Public Class osm

#Region " MEMBERS "

		''' <summary>
		''' Document-level version as a decimal with a Specified flag. For example, version = 0.6D
		''' writes version="0.6"; left unassigned, no version attribute is written.
		''' </summary>
		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="version", DataType:="decimal")>
		Public pversion As Decimal

		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public pversionSpecified As Boolean

		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="generator", DataType:="string")>
		Public pgenerator As String

		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="copyright", DataType:="string")>
		Public pcopyright As String

		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="attribution", DataType:="string")>
		Public pattribution As String

		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="license", DataType:="string")>
		Public plicense As String

		''' <summary>
		''' Holds boundsType entries read from every bounds element under osm; it stays Nothing
		''' after reading when the input has none.
		''' </summary>
		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlElement(Type:=GetType(boundsType), ElementName:="bounds", IsNullable:=False)>
		Public pboundsCollection As boundsTypeCollection

		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlElement(Type:=GetType(node), ElementName:="node", IsNullable:=False)>
		Public pnodeCollection As nodeCollection

		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlElement(Type:=GetType(way), ElementName:="way", IsNullable:=False)>
		Public pwayCollection As wayCollection

		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlElement(Type:=GetType(relation), ElementName:="relation", IsNullable:=False)>
		Public prelationCollection As relationCollection

#End Region

#Region " PROPERTIES "

		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public Property version() As Decimal
			Get
				Return Me.pversion
			End Get
			Set
				Me.pversion = Value
				Me.pversionSpecified = True
			End Set
		End Property

		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public Property generator() As String
			Get
				Return Me.pgenerator
			End Get
			Set
				Me.pgenerator = Value
			End Set
		End Property

		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public Property copyright() As String
			Get
				Return Me.pcopyright
			End Get
			Set
				Me.pcopyright = Value
			End Set
		End Property

		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public Property attribution() As String
			Get
				Return Me.pattribution
			End Get
			Set
				Me.pattribution = Value
			End Set
		End Property

		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public Property license() As String
			Get
				Return Me.plicense
			End Get
			Set
				Me.plicense = Value
			End Set
		End Property

		''' <summary>
		''' Creates an empty collection on first read so callers can call Add directly. An empty
		''' collection produces no elements, so reading this property does not change the serialized
		''' output.
		''' </summary>
		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public Property boundsCollection() As boundsTypeCollection
			Get
				If (Me.pboundsCollection Is Nothing) Then
					Me.pboundsCollection = New boundsTypeCollection
				End If
				Return Me.pboundsCollection
			End Get
			Set
				' Assigning Nothing is allowed, but the next read replaces it with a fresh empty
				' list. References to the old list then no longer affect this object.
				Me.pboundsCollection = Value
			End Set
		End Property

		''' <summary>
		''' Same lazy creation for node entries; after deserializing a document with no node
		''' elements, the first read returns an empty nodeCollection.
		''' </summary>
		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public Property nodeCollection() As nodeCollection
			Get
				If (Me.pnodeCollection Is Nothing) Then
					Me.pnodeCollection = New nodeCollection
				End If
				Return Me.pnodeCollection
			End Get
			Set
				Me.pnodeCollection = Value
			End Set
		End Property

		''' <summary>
		''' Same lazy creation for way entries; code that holds the returned list sees later Add
		''' calls reflected in what osm serializes.
		''' </summary>
		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public Property wayCollection() As wayCollection
			Get
				If (Me.pwayCollection Is Nothing) Then
					Me.pwayCollection = New wayCollection
				End If
				Return Me.pwayCollection
			End Get
			Set
				Me.pwayCollection = Value
			End Set
		End Property

		''' <summary>
		''' Same lazy creation for relation entries; assigning a new relationCollection replaces the
		''' whole set of relation elements written.
		''' </summary>
		<System.Xml.Serialization.XmlIgnoreAttribute()>
		Public Property relationCollection() As relationCollection
			Get
				If (Me.prelationCollection Is Nothing) Then
					Me.prelationCollection = New relationCollection
				End If
				Return Me.prelationCollection
			End Get
			Set
				Me.prelationCollection = Value
			End Set
		End Property

#End Region

	End Class

#End Region

	'
	' http://www.openstreetmap.org/whyjoin#
	' http://wiki.openstreetmap.org/wiki/Elements
	' http://wiki.openstreetmap.org/wiki/Attributes#Mandatory_attributes_for_actions
	' http://wiki.openstreetmap.org/wiki/Tags#Primary_features
	' http://okfn.org/wiki/Sandbox/SpatialDataExportBySector
	' http://story.blender.org/52/
	' http://www.opengeodata.org/?page_id=186
	'

End Namespace
