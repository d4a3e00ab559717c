' Maps an XML index of map files onto classes for XmlSerializer, built the same way as the GPX
' index. indexedMapsType carries version and creator attributes and one indexedMap element per
' entry. Each indexedMapType holds a selected flag, metadata with name, description, bounds and
' extensions, map and image filenames, the map file date, nested size, datum and projection preset
' elements, and a milliseconds value. Public p-prefixed fields hold the XML mapping and same-named
' properties are XmlIgnore wrappers; value-type fields are written only when their ...Specified
' flag is raised, which the property setters do, and getters for child objects create empty
' instances on first read that then appear as empty elements on save.
Imports System.Xml.Serialization

Namespace XsdIndexedMaps

<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
<System.Serializable()>
Public Class indexedMapTypeCollection
    Inherits System.Collections.ArrayList

    ''' <summary>
    ''' Returns the instance passed in, so a caller can add and then fill it; the inherited
    ''' Add(Object) stays available because of Overloads.
    ''' </summary>
    Public Overloads Function Add(obj As indexedMapType) As indexedMapType
        MyBase.Add(obj)
        Return (obj)
    End Function

    'li aggiungo senza parametri perchè ho un tipo di oggetto complesso.
    Public Overloads Function Add() As indexedMapType
        ' Appends a new empty entry whose child objects are still Nothing and whose date is not
        ' yet flagged, and returns it for filling in.
        Return Add(New indexedMapType)
    End Function

    ''' <summary>
    ''' Index may range from 0 to Count, where Count appends; other values throw
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Public Sub Insert(index As Integer, obj As indexedMapType)
        MyBase.Insert(index, obj)
    End Sub

    ''' <summary>
    ''' Removes the first element equal to obj, which, since indexedMapType has no Equals override,
    ''' means the same instance; an absent entry is ignored.
    ''' </summary>
    Public Sub Remove(obj As indexedMapType)
        MyBase.Remove(obj)
    End Sub

    ''' <summary>
    ''' Typed view over the ArrayList indexer; DirectCast throws InvalidCastException if a value of
    ''' another type was stored through the inherited Object members.
    ''' </summary>
    Default Public Shadows Property Item(index As Integer) As indexedMapType
        Get
            Return DirectCast(MyBase.Item(index), indexedMapType)
        End Get

        Set(value As indexedMapType)
            MyBase.Item(index) = value
        End Set
    End Property
End Class

''' <summary>
''' Content of the indexedMaps root element; all list-style members go through indexedMapCollection,
''' so the list is created on demand and never seen as Nothing.
''' </summary>
<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
<System.Serializable()>
<System.Xml.Serialization.XmlType(TypeName:="indexedMapsType", [Namespace]:="http://www.okmap.it/xsd/indexedMaps/2/1")>
Public Class indexedMapsType
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="version", DataType:="string")>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pversion As String

    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="creator", DataType:="string")>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pcreator As String

    ''' <summary>
    ''' Each list item becomes a sibling indexedMap element directly under the root, with no wrapper
    ''' element around them; a Nothing list writes none.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="indexedMap", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Type:=GetType(indexedMapType), [Namespace]:="http://www.okmap.it/xsd/indexedMaps/2/1")>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pindexedMapCollection As indexedMapTypeCollection

    ''' <summary>
    ''' DispId -4 is the COM enumerator id, so COM clients and Visual Basic For Each can loop over
    ''' the entries; changing the list during the loop makes the enumerator throw
    ''' InvalidOperationException.
    ''' </summary>
    <System.Runtime.InteropServices.DispId(-4)>
    Public Function [GetEnumerator]() As System.Collections.IEnumerator
        Return indexedMapCollection.GetEnumerator
    End Function

    Public Function Add(obj As indexedMapType) As indexedMapType
        Return (indexedMapCollection.Add(obj))
    End Function

    ''' <summary>
    ''' Read-only indexer; writing needs indexedMapCollection(index) = value, and a bad index throws
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Default Public ReadOnly Property Item(index As Integer) As indexedMapType
        Get
            Return indexedMapCollection.Item(index)
        End Get
    End Property

    ''' <summary>
    ''' Reading Count on a fresh object returns 0 and leaves an empty list in pindexedMapCollection.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property Count() As Integer
        Get
            Return indexedMapCollection.Count
        End Get
    End Property

    Public Sub Clear()
        indexedMapCollection.Clear()
    End Sub

    ''' <summary>
    ''' Finds the entry by position, then removes by value: if the same instance sits at positions 1
    ''' and 3, Remove(3) returns it and removes position 1.
    ''' </summary>
    Public Function Remove(index As Integer) As indexedMapType
        Dim element As indexedMapType = indexedMapCollection.Item(index)
        indexedMapCollection.Remove(element)
        Return element
    End Function

    ''' <summary>
    ''' obj must be an indexedMapType or Nothing; anything else makes DirectCast throw
    ''' InvalidCastException.
    ''' </summary>
    Public Sub Remove(obj As Object)
        indexedMapCollection.Remove(DirectCast(obj, indexedMapType))
    End Sub

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property version() As String
        Get
            Return pversion
        End Get
        Set(value As String)
            pversion = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property creator() As String
        Get
            Return pcreator
        End Get
        Set(value As String)
            pcreator = value
        End Set
    End Property

    ''' <summary>
    ''' Lazy getter; assigning Nothing is accepted, and the next read substitutes a new empty list.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property indexedMapCollection() As indexedMapTypeCollection
        Get
            If pindexedMapCollection Is Nothing Then
                pindexedMapCollection = New indexedMapTypeCollection()
            End If
            Return pindexedMapCollection
        End Get
        Set(value As indexedMapTypeCollection)
            pindexedMapCollection = value
        End Set
    End Property
End Class

''' <summary>
''' One indexed map: version, creator and selected as attributes of indexedMap, and the other mapped
''' fields as child elements.
''' </summary>
<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
<System.Serializable()>
<System.Xml.Serialization.XmlType(TypeName:="indexedMapType", [Namespace]:="http://www.okmap.it/xsd/indexedMaps/2/1")>
Public Class indexedMapType
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="version", DataType:="string")>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pversion As String

    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="creator", DataType:="string")>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pcreator As String

    ''' <summary>
    ''' Paired by name with pselectedSpecified: the attribute is written only while that flag is
    ''' True, and the serializer raises the flag when it reads a document that has the attribute.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="selected", DataType:="boolean")>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pselected As Boolean

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pselectedSpecified As Boolean

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="metadata", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Type:=GetType(metadataType), [Namespace]:="http://www.okmap.it/xsd/indexedMaps/2/1")>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pmetadata As metadataType

    ''' <summary>
    ''' String elements here are omitted when Nothing, so an entry without an image writes no
    ''' imgFilename element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="mapFilename", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.okmap.it/xsd/indexedMaps/2/1")>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pmapFilename As String

    ''' <summary>
    ''' Defaults to the construction time but stays unwritten until pmapFileDateSpecified is raised;
    ''' after loading a document without mapFileDate the field keeps that construction time.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="mapFileDate", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="dateTime", [Namespace]:="http://www.okmap.it/xsd/indexedMaps/2/1")>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pmapFileDate As System.DateTime = Date.Now
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pmapFileDateSpecified As Boolean

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="imgFilename", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.okmap.it/xsd/indexedMaps/2/1")>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pimgFilename As String

    ''' <summary>
    ''' size, datum and projectionPreset are omitted while their fields are Nothing; reading the
    ''' matching property creates an empty instance, which is then written.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="size", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Type:=GetType(sizeType), [Namespace]:="http://www.okmap.it/xsd/indexedMaps/2/1")>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public psize As sizeType

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="datum", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Type:=GetType(datumType), [Namespace]:="http://www.okmap.it/xsd/indexedMaps/2/1")>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pdatum As datumType

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="projectionPreset", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Type:=GetType(projectionPresetType), [Namespace]:="http://www.okmap.it/xsd/indexedMaps/2/1")>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pprojectionPreset As projectionPresetType

    ''' <summary>
    ''' Written only when pmillisecondsSpecified is True, which the milliseconds setter raises for
    ''' any value, 0 included.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="milliseconds", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.okmap.it/xsd/indexedMaps/2/1")>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pmilliseconds As Integer
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pmillisecondsSpecified As Boolean

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property version() As String
        Get
            Return pversion
        End Get
        Set(value As String)
            pversion = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property creator() As String
        Get
            Return pcreator
        End Get
        Set(value As String)
            pcreator = value
        End Set
    End Property

    ''' <summary>
    ''' Assigning False still raises the flag, so an explicit False is written as selected="false",
    ''' while an untouched entry writes no attribute.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property selected() As Boolean
        Get
            Return pselected
        End Get
        Set(value As Boolean)
            pselected = value
            pselectedSpecified = True
        End Set
    End Property

    ''' <summary>
    ''' Creates and keeps an empty metadataType on first read, so just inspecting metadata adds a
    ''' metadata element to the next save.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property metadata() As metadataType
        Get
            If pmetadata Is Nothing Then
                pmetadata = New metadataType()
            End If
            Return pmetadata
        End Get
        Set(value As metadataType)
            pmetadata = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property mapFilename() As String
        Get
            Return pmapFilename
        End Get
        Set(value As String)
            pmapFilename = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property mapFileDate() As System.DateTime
        Get
            Return pmapFileDate
        End Get
        Set(value As System.DateTime)
            pmapFileDate = value
            pmapFileDateSpecified = True
        End Set
    End Property

    ''' <summary>
    ''' Keeps local time in the field and converts on each read: in a zone two hours ahead of UTC,
    ''' setting 08:00 UTC stores 10:00 local and reading gives 08:00 UTC back; ToLocalTime takes a
    ''' value of Kind Unspecified as UTC.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property mapFileDateUtc() As System.DateTime
        Get
            Return pmapFileDate.ToUniversalTime
        End Get
        Set(value As System.DateTime)
            pmapFileDate = value.ToLocalTime()
            pmapFileDateSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property imgFilename() As String
        Get
            Return pimgFilename
        End Get
        Set(value As String)
            pimgFilename = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property size() As sizeType
        Get
            If psize Is Nothing Then
                psize = New sizeType()
            End If
            Return psize
        End Get
        Set(value As sizeType)
            psize = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property datum() As datumType
        Get
            If pdatum Is Nothing Then
                pdatum = New datumType()
            End If
            Return pdatum
        End Get
        Set(value As datumType)
            pdatum = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property projectionPreset() As projectionPresetType
        Get
            If pprojectionPreset Is Nothing Then
                pprojectionPreset = New projectionPresetType()
            End If
            Return pprojectionPreset
        End Get
        Set(value As projectionPresetType)
            pprojectionPreset = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property milliseconds() As Integer
        Get
            Return pmilliseconds
        End Get
        Set(value As Integer)
            pmilliseconds = value
            pmillisecondsSpecified = True
        End Set
    End Property

End Class

''' <summary>
''' Metadata of a map entry: unlike the GPX class of the same name in the other namespace, it adds
''' name and desc strings ahead of bounds and extensions.
''' </summary>
<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
<System.Serializable()>
<System.Xml.Serialization.XmlType(TypeName:="metadataType", [Namespace]:="http://www.okmap.it/xsd/indexedMaps/2/1")>
Public Class metadataType
    ''' <summary>
    ''' name and desc are plain strings with no Specified flag; each element is written only when
    ''' its field is not Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="name", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.okmap.it/xsd/indexedMaps/2/1")>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pname As String

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="desc", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.okmap.it/xsd/indexedMaps/2/1")>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pdesc As String

    ''' <summary>
    ''' Omitted while Nothing; the bounds getter creates an empty boundsType, which is then written.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="bounds", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Type:=GetType(boundsType), [Namespace]:="http://www.okmap.it/xsd/indexedMaps/2/1")>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pbounds As boundsType

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="extensions", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Type:=GetType(extensionsType), [Namespace]:="http://www.okmap.it/xsd/indexedMaps/2/1")>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pextensions As extensionsType

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property name() As String
        Get
            Return pname
        End Get
        Set(value As String)
            pname = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property desc() As String
        Get
            Return pdesc
        End Get
        Set(value As String)
            pdesc = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property bounds() As boundsType
        Get
            If pbounds Is Nothing Then
                pbounds = New boundsType()
            End If
            Return pbounds
        End Get
        Set(value As boundsType)
            pbounds = value
        End Set
    End Property

    ''' <summary>
    ''' Like bounds, the first read creates an empty extensionsType, so an extensions element is
    ''' written from then on.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property extensions() As extensionsType
        Get
            If pextensions Is Nothing Then
                pextensions = New extensionsType()
            End If
            Return pextensions
        End Get
        Set(value As extensionsType)
            pextensions = value
        End Set
    End Property
End Class

End Namespace
