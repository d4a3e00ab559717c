' Maps an XML index of GPX files onto classes that XmlSerializer can read and write. indexedGpxs
' is the root element: it holds version and creator attributes and one indexedGpx element per
' indexed file, and each entry has its own attributes, file details, counts and a metadata element
' with bounds and free-form extensions. Only the public p-prefixed fields carry XML mapping
' attributes; the same-named properties are marked XmlIgnore and exist for code, so each value is
' written once. Number, date, boolean and decimal fields pair with a ...Specified flag that their
' property setters raise, so such a value reaches the XML only after it is assigned, and on
' reading the serializer raises the flag for each member present. Getters for child objects and
' for the entry list create an empty instance on first read, so just reading metadata, bounds or
' extensions makes an empty element appear on the next save.
Imports System.Xml.Serialization

Namespace XsdIndexedGpxs

''' <summary>
'''Classe per la serializzazione in formato xml di una lista di files gpx indicizzati.
''' </summary>
<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
<System.Serializable()>
Public Class indexedGpxTypeCollection
    Inherits System.Collections.ArrayList

    ''' <summary>
    ''' Lets callers append without casting and hands back the same instance so it can be filled
    ''' after adding; because it is declared Overloads, the inherited Add(Object) stays callable and
    ''' accepts values of any type.
    ''' </summary>
    Public Overloads Function Add(obj As indexedGpxType) As indexedGpxType
        MyBase.Add(obj)
        Return (obj)
    End Function

    'li aggiungo senza parametri perchè ho un tipo di oggetto complesso.
    Public Overloads Function Add() As indexedGpxType
        ' Appends a newly constructed, empty entry and returns it, so a caller can write
        ' coll.Add().gpxFilename = name in one step; the new entry's file date already holds the
        ' construction time but is not flagged for output.
        Return Add(New indexedGpxType)
    End Function

    ''' <summary>
    ''' Valid positions run from 0 to Count; index = Count appends at the end, and anything outside
    ''' that range makes ArrayList throw ArgumentOutOfRangeException.
    ''' </summary>
    Public Sub Insert(index As Integer, obj As indexedGpxType)
        MyBase.Insert(index, obj)
    End Sub

    ''' <summary>
    ''' ArrayList.Remove compares with Equals, which for indexedGpxType, having no override, means
    ''' the same instance; it drops only the first match and does nothing when the entry is absent.
    ''' </summary>
    Public Sub Remove(obj As indexedGpxType)
        MyBase.Remove(obj)
    End Sub

    ''' <summary>
    ''' Shadows replaces ArrayList's Object-typed indexer for callers holding this type, so reads
    ''' come back typed; DirectCast throws InvalidCastException if a value of another type was
    ''' stored through the inherited Object overloads, and an index below 0 or at or past Count
    ''' throws ArgumentOutOfRangeException.
    ''' </summary>
    Default Public Shadows Property Item(index As Integer) As indexedGpxType
        Get
            Return DirectCast(MyBase.Item(index), indexedGpxType)
        End Get

        Set(value As indexedGpxType)
            MyBase.Item(index) = value
        End Set
    End Property
End Class

''' <summary>
''' Content of the root element: its collection-style members all go through the
''' indexedGpxCollection property rather than the field, so none of them meets a null list, and
''' together they let the root object be used directly as the list of entries.
''' </summary>
<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
<System.Serializable()>
<System.Xml.Serialization.XmlType(TypeName:="indexedGpxsType", [Namespace]:="http://www.okmap.it/xsd/indexedGpxs/1/1")>
Public Class indexedGpxsType
    ''' <summary>
    ''' Mapped to the version attribute; a Nothing value leaves the attribute out of the output.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="version", DataType:="string")>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pversion As String

    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="creator", DataType:="string")>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pcreator As String

    ''' <summary>
    ''' XmlElement on a list field writes each entry as its own indexedGpx element directly under
    ''' the root, with no wrapping element; an empty or Nothing list writes none.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="indexedGpx", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Type:=GetType(indexedGpxType), [Namespace]:="http://www.okmap.it/xsd/indexedGpxs/1/1")>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pindexedGpxCollection As indexedGpxTypeCollection

    ''' <summary>
    ''' DispId -4 is the standard COM id for an enumerator, letting COM clients loop over the
    ''' entries, and Visual Basic For Each also finds this public method; changing the list while
    ''' the enumerator is in use makes the ArrayList enumerator throw InvalidOperationException on
    ''' its next step.
    ''' </summary>
    <System.Runtime.InteropServices.DispId(-4)>
    Public Function GetEnumerator() As System.Collections.IEnumerator
        Return indexedGpxCollection.GetEnumerator()
    End Function

    ''' <summary>
    ''' Goes through the property so the list is created on first use, and returns the same instance
    ''' that was passed in.
    ''' </summary>
    Public Function Add(obj As indexedGpxType) As indexedGpxType
        Return (indexedGpxCollection.Add(obj))
    End Function

    ''' <summary>
    ''' Read-only, so replacing an entry needs indexedGpxCollection(index) = value; out-of-range
    ''' indexes throw ArgumentOutOfRangeException.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>
    Default Public ReadOnly Property Item(index As Integer) As indexedGpxType
        Get
            Return indexedGpxCollection(index)
        End Get
    End Property

    ''' <summary>
    ''' On an object that never had a list this returns 0 and, as a side effect of the lazy getter,
    ''' leaves an empty list in the field.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>
    Public ReadOnly Property Count() As Integer
        Get
            Return indexedGpxCollection.Count
        End Get
    End Property

    Public Sub Clear()
        indexedGpxCollection.Clear()
    End Sub

    ''' <summary>
    ''' Looks the entry up by position, then removes it by value, so the removal hits the first
    ''' position holding that same instance: with one object stored at positions 0 and 2, Remove(2)
    ''' returns it and takes out position 0.
    ''' </summary>
    Public Function Remove(index As Integer) As indexedGpxType
        Dim element As indexedGpxType = indexedGpxCollection(index)
        indexedGpxCollection.Remove(element)
        Return element
    End Function

    ''' <summary>
    ''' DirectCast throws InvalidCastException when obj is neither an indexedGpxType nor Nothing;
    ''' Nothing is passed on to ArrayList.Remove, which removes the first Nothing entry if there is
    ''' one.
    ''' </summary>
    Public Sub Remove(obj As Object)
        indexedGpxCollection.Remove(DirectCast(obj, indexedGpxType))
    End Sub

    ''' <summary>
    ''' XmlIgnore here and on the other wrappers keeps the serializer from mapping each value a
    ''' second time, since the backing field already carries the mapping.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>
    Public Property version() As String
        Get
            Return pversion
        End Get
        Set(value As String)
            pversion = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>
    Public Property creator() As String
        Get
            Return pcreator
        End Get
        Set(value As String)
            pcreator = value
        End Set
    End Property

    ''' <summary>
    ''' Creates an empty list on first read, so callers never get Nothing; assigning Nothing is
    ''' allowed, and the next read replaces it with a new empty list.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>
    Public Property indexedGpxCollection() As indexedGpxTypeCollection
        Get
            If pindexedGpxCollection Is Nothing Then
                pindexedGpxCollection = New indexedGpxTypeCollection()
            End If
            Return pindexedGpxCollection
        End Get
        Set(value As indexedGpxTypeCollection)
            pindexedGpxCollection = value
        End Set
    End Property
End Class

''' <summary>
'''Classe per la serializzazione in formato xml delle informazioni collegate ad un file gpx indicizzato.
''' </summary>
<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
<System.Serializable()>
<System.Xml.Serialization.XmlType(TypeName:="indexedGpxType", [Namespace]:="http://www.okmap.it/xsd/indexedGpxs/1/1")>
Public Class indexedGpxType
    ''' <summary>
    ''' One indexed file: version, creator and selected become attributes of the indexedGpx element,
    ''' and the remaining mapped fields become child elements.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="version", DataType:="string")>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pversion As String

    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="creator", DataType:="string")>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pcreator As String

    ''' <summary>
    ''' XmlSerializer pairs this field with pselectedSpecified by name: the selected attribute is
    ''' written only while that flag is True, so the default False is left out rather than written
    ''' as "false".
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="selected", DataType:="boolean")>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pselected As Boolean

    ''' <summary>
    ''' On reading, the serializer sets this to True when the attribute is present and leaves it
    ''' False otherwise, which lets code tell an absent attribute from an explicit false.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pselectedSpecified As Boolean

    ''' <summary>
    ''' Left out of the output while Nothing; reading the metadata property is enough to create it.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="metadata", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Type:=GetType(metadataType), [Namespace]:="http://www.okmap.it/xsd/indexedGpxs/1/1")>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pmetadata As metadataType

    ''' <summary>
    ''' String elements with IsNullable False are omitted when Nothing, so an entry with no filename
    ''' or format writes no gpxFilename or gpxFileFormat element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="gpxFilename", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/indexedGpxs/1/1", DataType:="string")>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pgpxFilename As String

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="gpxFileFormat", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/indexedGpxs/1/1", DataType:="string")>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pgpxFileFormat As String

    ''' <summary>
    ''' Set to the local time at construction, but pgpxFileDateSpecified starts False, so this
    ''' default is never written; after reading a document without gpxFileDate the field still holds
    ''' the construction time rather than a file date.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="gpxFileDate", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/indexedGpxs/1/1", DataType:="dateTime")>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pgpxFileDate As System.DateTime = System.DateTime.Now
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pgpxFileDateSpecified As Boolean

    ''' <summary>
    ''' The counts follow the same flag rule: numWpt, numRte and numTrk appear only once set through
    ''' their properties or with their flag raised by hand.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="numWpt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/indexedGpxs/1/1", DataType:="int")>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pnumWpt As Integer
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pnumWptSpecified As Boolean

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="numRte", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/indexedGpxs/1/1", DataType:="int")>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pnumRte As Integer
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pnumRteSpecified As Boolean

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="numTrk", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/indexedGpxs/1/1", DataType:="int")>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pnumTrk As Integer
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pnumTrkSpecified As Boolean

    ''' <summary>
    ''' Written only when pmillisecondsSpecified is True, which the milliseconds setter raises for
    ''' any value.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="milliseconds", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.okmap.it/xsd/indexedGpxs/1/1", DataType:="int")>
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
    ''' The setter raises the flag even for False, so assigning selected = False writes
    ''' selected="false", while never assigning it writes nothing.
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
    ''' First read creates an empty metadataType and keeps it, which makes an empty metadata element
    ''' appear on save even if nothing is assigned to it.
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
    Public Property gpxFilename() As String
        Get
            Return pgpxFilename
        End Get
        Set(value As String)
            pgpxFilename = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property gpxFileFormat() As String
        Get
            Return pgpxFileFormat
        End Get
        Set(value As String)
            pgpxFileFormat = value
        End Set
    End Property

    ''' <summary>
    ''' Setting the date marks it for output; the assigned value keeps the DateTime Kind it was
    ''' given.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property gpxFileDate() As System.DateTime
        Get
            Return pgpxFileDate
        End Get
        Set(value As System.DateTime)
            pgpxFileDate = value
            pgpxFileDateSpecified = True
        End Set
    End Property

    ''' <summary>
    ''' Stores local time and converts on each read: in a zone one hour ahead of UTC, setting 10:00
    ''' UTC stores 11:00 local and reading returns 10:00 UTC. ToLocalTime treats a value of Kind
    ''' Unspecified as UTC and leaves a Local value unchanged.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property gpxFileDateUtc() As System.DateTime
        Get
            Return pgpxFileDate.ToUniversalTime
        End Get
        Set(value As System.DateTime)
            pgpxFileDate = value.ToLocalTime()
            pgpxFileDateSpecified = True
        End Set
    End Property

    ''' <summary>
    ''' Assigning any value, 0 included, marks the count for output; the property offers no way to
    ''' unmark it, only clearing pnumWptSpecified does.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property numWpt() As Integer
        Get
            Return pnumWpt
        End Get
        Set(value As Integer)
            pnumWpt = value
            pnumWptSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property numRte() As Integer
        Get
            Return pnumRte
        End Get
        Set(value As Integer)
            pnumRte = value
            pnumRteSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property numTrk() As Integer
        Get
            Return pnumTrk
        End Get
        Set(value As Integer)
            pnumTrk = value
            pnumTrkSpecified = True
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
''' Metadata of a GPX entry: it holds only bounds and extensions, each created empty on first read
''' through its property.
''' </summary>
<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
<System.Serializable()>
<System.Xml.Serialization.XmlType(TypeName:="metadataType", [Namespace]:="http://www.okmap.it/xsd/indexedGpxs/1/1")>
Public Class metadataType
    ''' <summary>
    ''' Omitted while Nothing; once created through the bounds getter it is written even if no
    ''' coordinate was set, as an element with no attributes.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="bounds", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Type:=GetType(boundsType), [Namespace]:="http://www.okmap.it/xsd/indexedGpxs/1/1")>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pbounds As boundsType

    <System.Xml.Serialization.XmlElementAttribute(ElementName:="extensions", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Type:=GetType(extensionsType), [Namespace]:="http://www.okmap.it/xsd/indexedGpxs/1/1")>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pextensions As extensionsType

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

''' <summary>
''' XmlAnyElement gathers every child element of extensions into Any on reading and writes them back
''' unchanged on saving, so extension content of any schema survives a load and save; Any stays
''' Nothing when there are none.
''' </summary>
<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
<System.Serializable()>
<System.Xml.Serialization.XmlType(TypeName:="extensionsType", [Namespace]:="http://www.okmap.it/xsd/indexedGpxs/1/1")>
Public Class extensionsType
    <System.Xml.Serialization.XmlAnyElementAttribute()>
    Public Any() As System.Xml.XmlElement
End Class

''' <summary>
''' Four decimal attributes, each with its own Specified flag, so any subset of the four can be
''' present in the XML.
''' </summary>
<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
<System.Serializable()>
<System.Xml.Serialization.XmlType(TypeName:="boundsType", [Namespace]:="http://www.okmap.it/xsd/indexedGpxs/1/1")>
Public Class boundsType
    ''' <summary>
    ''' The serializer formats decimals without regard to the current culture, so 45.5 is written as
    ''' "45.5" even where the culture uses a comma.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="minlat", DataType:="decimal")>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pminlat As Decimal

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pminlatSpecified As Boolean

    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="minlon", DataType:="decimal")>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pminlon As Decimal

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pminlonSpecified As Boolean

    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="maxlat", DataType:="decimal")>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pmaxlat As Decimal

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pmaxlatSpecified As Boolean

    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="maxlon", DataType:="decimal")>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pmaxlon As Decimal

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public pmaxlonSpecified As Boolean

    ''' <summary>
    ''' As with the other setters, assigning raises the flag; setting only minlat and maxlat writes
    ''' just those two attributes.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property minlat() As Decimal
        Get
            Return pminlat
        End Get
        Set(value As Decimal)
            pminlat = value
            pminlatSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property minlon() As Decimal
        Get
            Return pminlon
        End Get
        Set(value As Decimal)
            pminlon = value
            pminlonSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property maxlat() As Decimal
        Get
            Return pmaxlat
        End Get
        Set(value As Decimal)
            pmaxlat = value
            pmaxlatSpecified = True
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public Property maxlon() As Decimal
        Get
            Return pmaxlon
        End Get
        Set(value As Decimal)
            pmaxlon = value
            pmaxlonSpecified = True
        End Set
    End Property
End Class

''' <summary>
''' Classe per la serializzazione in formato xml delle informazioni collegate alla lista di files gpx indicizzati.
''' </summary>
<System.Serializable()>
<System.Xml.Serialization.XmlRootAttribute(ElementName:="indexedGpxs", [Namespace]:="http://www.okmap.it/xsd/indexedGpxs/1/1", IsNullable:=False)>
Public Class indexedGpxs
    Inherits indexedGpxsType

End Class

End Namespace
