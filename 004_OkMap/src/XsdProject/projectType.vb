' Maps the root project type of a project document and the typed lists it uses for repeated
' entries. projectType carries two attributes and a set of child elements, each held in a public
' p-prefixed field that XmlSerializer reads and writes. Its XmlIgnore properties create the child
' object or list on first read. The list classes wrap ArrayList with typed indexer, Add, Insert
' and Remove members, so code can fill a project through calls such as mapCollection.Add() and
' then serialize it. Each repeated child is written as a run of sibling elements, with no wrapper
' element around them.
Imports System.Xml
Imports System.XML.Serialization

Namespace XsdProject

	''' <summary>
	''' Version and creator become attributes of the project element. The remaining fields become
	''' child elements in the project namespace.
	''' </summary>
	<Serializable(), _
		 System.Xml.Serialization.XmlType(Namespace:="http://www.belrifen.it/xsd/project/1/1", TypeName:="projectType"), _
		 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
 Public Class projectType

		''' <summary>
		''' An attribute whose value is Nothing is left out of the output. These strings have no
		''' default, so a project built in code has neither attribute until they are set.
		''' </summary>
		<System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="version", DataType:="string"), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public pversion As String
		<System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="creator", DataType:="string"), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public pcreator As String

		<System.Xml.Serialization.XmlElementAttribute("metadata", Type:=GetType(metadataType), ElementName:="metadata", form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.belrifen.it/xsd/project/1/1"), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public pmetadata As metadataType
		''' <summary>
		''' XmlElement on a collection field makes XmlSerializer write each item as its own map
		''' element directly under the project, with no enclosing list element. On reading, each map
		''' element becomes a mapType added to the list. webMap, gpx, photo and toponym below work
		''' the same way.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute("map", Type:=GetType(mapType), ElementName:="map", form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.belrifen.it/xsd/project/1/1"), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public pmapCollection As mapTypeCollection
		<System.Xml.Serialization.XmlElementAttribute("webMap", Type:=GetType(webMapType), ElementName:="webMap", form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.belrifen.it/xsd/project/1/1"), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public pwebMapCollection As webMapTypeCollection
		<System.Xml.Serialization.XmlElementAttribute("gpx", Type:=GetType(gpxType), ElementName:="gpx", form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.belrifen.it/xsd/project/1/1"), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public pgpxCollection As gpxTypeCollection
		<System.Xml.Serialization.XmlElementAttribute("photo", Type:=GetType(photoType), ElementName:="photo", form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.belrifen.it/xsd/project/1/1"), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public pphotoCollection As photoTypeCollection
		<System.Xml.Serialization.XmlElementAttribute("toponym", Type:=GetType(toponymType), ElementName:="toponym", form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.belrifen.it/xsd/project/1/1"), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public ptoponymCollection As toponymTypeCollection
		<System.Xml.Serialization.XmlElementAttribute("extensions", Type:=GetType(extensionsType), ElementName:="extensions", form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.belrifen.it/xsd/project/1/1"), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> Public pextensions As extensionsType
		<System.Xml.Serialization.XmlIgnoreAttribute()> _
		Public Property version() As String
			Get
				version = pversion
			End Get
			Set(ByVal value As String)
				pversion = value
			End Set
		End Property
		<System.Xml.Serialization.XmlIgnoreAttribute()> _
		Public Property creator() As String
			Get
				creator = pcreator
			End Get
			Set(ByVal value As String)
				pcreator = value
			End Set
		End Property
		<System.Xml.Serialization.XmlIgnoreAttribute()> _
		Public Property metadata() As metadataType
			Get
				' Reading metadata on a project that has none stores an empty metadataType, which
				' then appears as an element on the next save. The extensions property behaves the
				' same way.
				If pmetadata Is Nothing Then pmetadata = New metadataType
				metadata = pmetadata
			End Get
			Set(ByVal value As metadataType)
				pmetadata = value
			End Set
		End Property
		<System.Xml.Serialization.XmlIgnoreAttribute()> _
		Public Property mapCollection() As mapTypeCollection
			Get
				' An empty flattened list writes no elements, so creating the list here does not
				' change the output. It lets callers write mapCollection.Add() without checking
				' for Nothing.
				If pmapCollection Is Nothing Then pmapCollection = New mapTypeCollection
				mapCollection = pmapCollection
			End Get
			Set(ByVal value As mapTypeCollection)
				' Nothing may be assigned here; the next read replaces it with a new empty list.
				pmapCollection = value
			End Set
		End Property
		<System.Xml.Serialization.XmlIgnoreAttribute()> _
		Public Property webMapCollection() As webMapTypeCollection
			Get
				If pwebMapCollection Is Nothing Then pwebMapCollection = New webMapTypeCollection
				webMapCollection = pwebMapCollection
			End Get
			Set(ByVal value As webMapTypeCollection)
				pwebMapCollection = value
			End Set
		End Property
		<System.Xml.Serialization.XmlIgnoreAttribute()> _
		Public Property gpxCollection() As gpxTypeCollection
			Get
				If pgpxCollection Is Nothing Then pgpxCollection = New gpxTypeCollection
				gpxCollection = pgpxCollection
			End Get
			Set(ByVal value As gpxTypeCollection)
				pgpxCollection = value
			End Set
		End Property
		<System.Xml.Serialization.XmlIgnoreAttribute()> _
		Public Property photoCollection() As photoTypeCollection
			Get
				If pphotoCollection Is Nothing Then pphotoCollection = New photoTypeCollection
				photoCollection = pphotoCollection
			End Get
			Set(ByVal value As photoTypeCollection)
				pphotoCollection = value
			End Set
		End Property
		<System.Xml.Serialization.XmlIgnoreAttribute()> _
		Public Property toponymCollection() As toponymTypeCollection
			Get
				If ptoponymCollection Is Nothing Then ptoponymCollection = New toponymTypeCollection
				toponymCollection = ptoponymCollection
			End Get
			Set(ByVal value As toponymTypeCollection)
				ptoponymCollection = value
			End Set
		End Property
		<System.Xml.Serialization.XmlIgnoreAttribute()> _
		Public Property extensions() As extensionsType
			Get
				If pextensions Is Nothing Then pextensions = New extensionsType
				extensions = pextensions
			End Get
			Set(ByVal value As extensionsType)
				pextensions = value
			End Set
		End Property
	End Class

		''' <summary>
		''' Typed view over ArrayList for linkType items. Every collection class below follows the
		''' same pattern with its own item type.
		''' </summary>
		<Serializable(), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public Class linkTypeCollection
		Inherits System.Collections.ArrayList

		Default Public Property Item(ByVal index As Integer) As linkType
			Get
				' The untyped ArrayList members stay callable because these overloads do not hide
				' them. If one of them stored an element of another type, this CType throws
				' InvalidCastException. A stored Nothing comes back as Nothing.
				Return CType(MyBase.Item(index), linkType)
			End Get
			Set(ByVal Value As linkType)
				' The index must lie between 0 and Count-1, otherwise ArrayList throws
				' ArgumentOutOfRangeException. Setting an item cannot grow the list.
				MyBase.Item(index) = Value
			End Set
		End Property

		Public Overloads Function Add(ByVal obj As linkType) As linkType
			' Returns the object it received, so a caller can add an item and keep configuring it
			' in one expression.
			MyBase.Add((obj))
			Return obj
		End Function

		Public Overloads Function Add() As linkType
			' Creates a default linkType, appends it and returns it. For example, on an empty list
			' the new item lands at index 0 and Count becomes 1.
			Return Add(New linkType)
		End Function

		Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As linkType)
			' An index equal to Count appends the item. Larger values throw
			' ArgumentOutOfRangeException.
			MyBase.Insert(index, obj)
		End Sub

		Public Overloads Sub Remove(ByVal obj As linkType)
			' Removes the first element that matches obj under ArrayList's equality comparison. If
			' nothing matches, nothing happens and no error is raised.
			MyBase.Remove(obj)
		End Sub
	End Class
		''' <summary>
		''' Same typed ArrayList wrapper, holding loadMapType items.
		''' </summary>
		<Serializable(), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public Class loadMapTypeCollection
		Inherits System.Collections.ArrayList

		Default Public Property Item(ByVal index As Integer) As loadMapType
			Get
				Return CType(MyBase.Item(index), loadMapType)
			End Get
			Set(ByVal Value As loadMapType)
				MyBase.Item(index) = Value
			End Set
		End Property

		Public Overloads Function Add(ByVal obj As loadMapType) As loadMapType
			MyBase.Add((obj))
			Return obj
		End Function

		Public Overloads Function Add() As loadMapType
			Return Add(New loadMapType)
		End Function

		Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As loadMapType)
			MyBase.Insert(index, obj)
		End Sub

		Public Overloads Sub Remove(ByVal obj As loadMapType)
			MyBase.Remove(obj)
		End Sub
	End Class
		''' <summary>
		''' Typed list behind projectType.photoCollection; each item is written as a photo element.
		''' </summary>
		<Serializable(), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public Class photoTypeCollection
		Inherits System.Collections.ArrayList

		Default Public Property Item(ByVal index As Integer) As photoType
			Get
				Return CType(MyBase.Item(index), photoType)
			End Get
			Set(ByVal Value As photoType)
				MyBase.Item(index) = Value
			End Set
		End Property

		Public Overloads Function Add(ByVal obj As photoType) As photoType
			MyBase.Add((obj))
			Return obj
		End Function

		Public Overloads Function Add() As photoType
			' Appends a new default photoType and returns it, so the caller fills in the entry
			' after it is already in the list.
			Return Add(New photoType)
		End Function

		Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As photoType)
			MyBase.Insert(index, obj)
		End Sub

		Public Overloads Sub Remove(ByVal obj As photoType)
			MyBase.Remove(obj)
		End Sub
	End Class
		''' <summary>
		''' Typed list behind projectType.mapCollection; each item is written as a map element.
		''' </summary>
		<Serializable(), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public Class mapTypeCollection
		Inherits System.Collections.ArrayList

		Default Public Property Item(ByVal index As Integer) As mapType
			Get
				Return CType(MyBase.Item(index), mapType)
			End Get
			Set(ByVal Value As mapType)
				MyBase.Item(index) = Value
			End Set
		End Property

		Public Overloads Function Add(ByVal obj As mapType) As mapType
			MyBase.Add((obj))
			Return obj
		End Function

		Public Overloads Function Add() As mapType
			Return Add(New mapType)
		End Function

		Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As mapType)
			MyBase.Insert(index, obj)
		End Sub

		Public Overloads Sub Remove(ByVal obj As mapType)
			MyBase.Remove(obj)
		End Sub
	End Class

		''' <summary>
		''' Typed list behind projectType.webMapCollection; each item is written as a webMap
		''' element.
		''' </summary>
		<Serializable(), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public Class webMapTypeCollection
		Inherits System.Collections.ArrayList

		Default Public Property Item(ByVal index As Integer) As webMapType
			Get
				Return CType(MyBase.Item(index), webMapType)
			End Get
			Set(ByVal Value As webMapType)
				MyBase.Item(index) = Value
			End Set
		End Property

		Public Overloads Function Add(ByVal obj As webMapType) As webMapType
			MyBase.Add((obj))
			Return obj
		End Function

		Public Overloads Function Add() As webMapType
			Return Add(New webMapType)
		End Function

		Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As webMapType)
			MyBase.Insert(index, obj)
		End Sub

		Public Overloads Sub Remove(ByVal obj As webMapType)
			MyBase.Remove(obj)
		End Sub
	End Class
		''' <summary>
		''' Typed list behind projectType.gpxCollection; each item is written as a gpx element.
		''' </summary>
		<Serializable(), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public Class gpxTypeCollection
		Inherits System.Collections.ArrayList

		Default Public Property Item(ByVal index As Integer) As gpxType
			Get
				Return CType(MyBase.Item(index), gpxType)
			End Get
			Set(ByVal Value As gpxType)
				MyBase.Item(index) = Value
			End Set
		End Property

		Public Overloads Function Add(ByVal obj As gpxType) As gpxType
			MyBase.Add((obj))
			Return obj
		End Function

		Public Overloads Function Add() As gpxType
			Return Add(New gpxType)
		End Function

		Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As gpxType)
			MyBase.Insert(index, obj)
		End Sub

		Public Overloads Sub Remove(ByVal obj As gpxType)
			MyBase.Remove(obj)
		End Sub
	End Class
		''' <summary>
		''' Typed list behind projectType.toponymCollection; each item is written as a toponym
		''' element.
		''' </summary>
		<Serializable(), _
	 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Public Class toponymTypeCollection
		Inherits System.Collections.ArrayList

		Default Public Property Item(ByVal index As Integer) As toponymType
			Get
				Return CType(MyBase.Item(index), toponymType)
			End Get
			Set(ByVal Value As toponymType)
				MyBase.Item(index) = Value
			End Set
		End Property

		Public Overloads Function Add(ByVal obj As toponymType) As toponymType
			MyBase.Add((obj))
			Return obj
		End Function

		Public Overloads Function Add() As toponymType
			Return Add(New toponymType)
		End Function

		Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As toponymType)
			MyBase.Insert(index, obj)
		End Sub

		''' <summary>
		''' The same reference can be added more than once. Each call removes just one occurrence,
		''' the earliest in the list.
		''' </summary>
		Public Overloads Sub Remove(ByVal obj As toponymType)
			MyBase.Remove(obj)
		End Sub
	End Class

End Namespace
