' Maps documents of a datums XML schema onto objects for XmlSerializer. datumsType holds version
' and creator as attributes, one metadata block, repeated datum elements kept in a
' datumTypeCollection, and free-form extensions; metadataType repeats link elements through a
' linkTypeCollection. Public fields carry the XML mapping while XmlIgnore properties wrap them,
' creating child objects on first read and setting the time Specified flag on write. The two
' collection classes derive from ArrayList and add typed Add, Insert, Remove and an indexer on top
' of it.
Namespace XsdDatums

    ''' <summary>
    ''' Adds typed overloads only; ArrayList's own Add(Object) and Insert(Integer, Object) remain
    ''' callable, so the list can still receive objects of other types.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class linkTypeCollection
        Inherits System.Collections.ArrayList

        ''' <summary>
        ''' Returns its argument so a caller can add and configure an item in one expression; the
        ''' index that ArrayList.Add reports is discarded.
        ''' </summary>
        Public Overloads Function Add(ByVal obj As linkType) As linkType
            MyBase.Add(obj)
            Return obj
        End Function

        ''' <summary>
        ''' Creates, appends and returns a blank linkType, so coll.Add().href = value fills in the
        ''' new last item.
        ''' </summary>
        Public Overloads Function Add() As linkType
            Return Add(New linkType)
        End Function

        ''' <summary>
        ''' Throws ArgumentOutOfRangeException when index is below 0 or above Count; an index equal
        ''' to Count appends.
        ''' </summary>
        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As linkType)
            MyBase.Insert(index, obj)
        End Sub

        ''' <summary>
        ''' Removes only the first item equal to obj under Equals and does nothing when obj is
        ''' absent.
        ''' </summary>
        Public Overloads Sub Remove(ByVal obj As linkType)
            MyBase.Remove(obj)
        End Sub

        ''' <summary>
        ''' Shadows hides the Object-typed indexer only when the list is used through this type;
        ''' through an ArrayList reference the base indexer applies and no cast happens.
        ''' </summary>
        Default Public Shadows Property Item(ByVal index As Integer) As linkType
            Get
                ' CType throws InvalidCastException if a non-linkType reached the list through the
                ' base methods; an index outside 0 to Count - 1 throws
                ' ArgumentOutOfRangeException.
                Return CType(MyBase.Item(index), linkType)
            End Get
            Set(ByVal value As linkType)
                MyBase.Item(index) = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Same pattern as linkTypeCollection, typed to datumType, and used to hold the repeated datum
    ''' elements of datumsType.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class datumTypeCollection
        Inherits System.Collections.ArrayList

        ''' <summary>
        ''' Returns the added item for chaining; the position ArrayList.Add reports is dropped.
        ''' </summary>
        Public Overloads Function Add(ByVal obj As datumType) As datumType
            MyBase.Add(obj)
            Return obj
        End Function

        ''' <summary>
        ''' Appends a new empty datumType and returns it so the caller can fill it in place.
        ''' </summary>
        Public Overloads Function Add() As datumType
            Return Add(New datumType)
        End Function

        ''' <summary>
        ''' Accepts index 0 to Count; any other index throws ArgumentOutOfRangeException.
        ''' </summary>
        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As datumType)
            MyBase.Insert(index, obj)
        End Sub

        ''' <summary>
        ''' Removes the first Equals match only; a missing item is ignored.
        ''' </summary>
        Public Overloads Sub Remove(ByVal obj As datumType)
            MyBase.Remove(obj)
        End Sub

        Default Public Shadows Property Item(ByVal index As Integer) As datumType
            Get
                ' Fails with InvalidCastException when an element of another type was stored
                ' through the untyped base methods.
                Return CType(MyBase.Item(index), datumType)
            End Get
            Set(ByVal value As datumType)
                MyBase.Item(index) = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' version and creator become attributes of the element this type is mapped to; metadata, each
    ''' datum and extensions become qualified child elements in the datums namespace.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="datumsType", [Namespace]:="http://www.geoschemas.example/xsd/datums/1/1"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class datumsType

        ''' <summary>
        ''' A null version writes no version attribute; the text is not checked here.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="version", DataType:="string"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pversion As String

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property version() As String
            Get
                Return Me.pversion
            End Get
            Set(ByVal value As String)
                Me.pversion = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="creator", DataType:="string"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pcreator As String

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property creator() As String
            Get
                Return Me.pcreator
            End Get
            Set(ByVal value As String)
                Me.pcreator = value
            End Set
        End Property

        ''' <summary>
        ''' Null until assigned or read through metadata; while null no metadata element is written.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(metadataType), ElementName:="metadata", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        [Namespace]:="http://www.geoschemas.example/xsd/datums/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pmetadata As metadataType

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property metadata() As metadataType
            Get
                ' Reading metadata creates an empty metadataType, so a later write always contains
                ' a metadata element.
                If (Me.pmetadata Is Nothing) Then
                    Me.pmetadata = New metadataType
                End If
                Return Me.pmetadata
            End Get
            Set(ByVal value As metadataType)
                Me.pmetadata = value
            End Set
        End Property

        ''' <summary>
        ''' Each datum is written as a separate datum element directly under the parent; an empty
        ''' collection and Nothing both produce no datum elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(datumType), ElementName:="datum", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        [Namespace]:="http://www.geoschemas.example/xsd/datums/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pdatumCollection As datumTypeCollection

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property datumCollection() As datumTypeCollection
            Get
                ' Created on demand so callers can call datumCollection.Add() without a null
                ' check.
                If (Me.pdatumCollection Is Nothing) Then
                    Me.pdatumCollection = New datumTypeCollection
                End If
                Return Me.pdatumCollection
            End Get
            Set(ByVal value As datumTypeCollection)
                Me.pdatumCollection = value
            End Set
        End Property

        ''' <summary>
        ''' These extensions sit directly under datumsType, apart from the extensions inside
        ''' metadata.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(extensionsType), ElementName:="extensions", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        [Namespace]:="http://www.geoschemas.example/xsd/datums/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pextensions As extensionsType

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property extensions() As extensionsType
            Get
                ' Reading extensions materializes an empty extensions element on the next write.
                If (Me.pextensions Is Nothing) Then
                    Me.pextensions = New extensionsType
                End If
                Return Me.pextensions
            End Get
            Set(ByVal value As extensionsType)
                Me.pextensions = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Same layout as the metadata type of the conversion-units schema but bound to the datums
    ''' namespace, so XML written by one class is not read back by the other.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="metadataType", [Namespace]:="http://www.geoschemas.example/xsd/datums/1/1"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class metadataType

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="name", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        DataType:="string", [Namespace]:="http://www.geoschemas.example/xsd/datums/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pname As String

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property name() As String
            Get
                Return Me.pname
            End Get
            Set(ByVal value As String)
                Me.pname = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="desc", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        DataType:="string", [Namespace]:="http://www.geoschemas.example/xsd/datums/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pdesc As String

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property desc() As String
            Get
                Return Me.pdesc
            End Get
            Set(ByVal value As String)
                Me.pdesc = value
            End Set
        End Property

        ''' <summary>
        ''' Null writes no author element; reading author below creates one.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(personType), ElementName:="author", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        [Namespace]:="http://www.geoschemas.example/xsd/datums/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pauthor As personType

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property author() As personType
            Get
                ' Reading author on a fresh object creates an empty personType, which then
                ' serializes as an empty author element.
                If (Me.pauthor Is Nothing) Then
                    Me.pauthor = New personType
                End If
                Return Me.pauthor
            End Get
            Set(ByVal value As personType)
                Me.pauthor = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(copyrightType), ElementName:="copyright", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        [Namespace]:="http://www.geoschemas.example/xsd/datums/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pcopyright As copyrightType

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property copyright() As copyrightType
            Get
                If (Me.pcopyright Is Nothing) Then
                    Me.pcopyright = New copyrightType
                End If
                Return Me.pcopyright
            End Get
            Set(ByVal value As copyrightType)
                Me.pcopyright = value
            End Set
        End Property

        ''' <summary>
        ''' XmlElementAttribute on the collection writes each linkType as a repeated link element
        ''' with no wrapper.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(linkType), ElementName:="link", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        [Namespace]:="http://www.geoschemas.example/xsd/datums/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public plinkCollection As linkTypeCollection

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property linkCollection() As linkTypeCollection
            Get
                If (Me.plinkCollection Is Nothing) Then
                    Me.plinkCollection = New linkTypeCollection
                End If
                Return Me.plinkCollection
            End Get
            Set(ByVal value As linkTypeCollection)
                Me.plinkCollection = value
            End Set
        End Property

        ''' <summary>
        ''' Initialized to the local time of construction but not written while ptimeSpecified is
        ''' False.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="time", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        DataType:="dateTime", [Namespace]:="http://www.geoschemas.example/xsd/datums/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public ptime As DateTime = DateTime.Now

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property time() As DateTime
            Get
                Return Me.ptime
            End Get
            Set(ByVal value As DateTime)
                ' Setting the flag here is what makes time appear in output; a direct write to
                ' ptime does not.
                Me.ptime = value
                Me.ptimeSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' XmlSerializer links this flag to ptime by name: False omits time on write, and reading a
        ''' document with time sets it True.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public ptimeSpecified As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property timeUtc() As DateTime
            Get
                ' ToUniversalTime treats Unspecified as local, so a stored 14:00 on a UTC+2
                ' machine reads as 12:00.
                Return Me.ptime.ToUniversalTime
            End Get
            Set(ByVal value As DateTime)
                ' ToLocalTime treats Unspecified as UTC and leaves Local unchanged, so an
                ' Unspecified 12:00 is stored as 14:00 at UTC+2.
                Me.ptime = value.ToLocalTime
                Me.ptimeSpecified = True
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="keywords", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        DataType:="string", [Namespace]:="http://www.geoschemas.example/xsd/datums/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pkeywords As String

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property keywords() As String
            Get
                Return Me.pkeywords
            End Get
            Set(ByVal value As String)
                Me.pkeywords = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Type:=GetType(extensionsType), ElementName:="extensions", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        [Namespace]:="http://www.geoschemas.example/xsd/datums/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pextensions As extensionsType

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property extensions() As extensionsType
            Get
                ' Reading extensions creates an empty holder, so an empty extensions element is
                ' written afterwards.
                If (Me.pextensions Is Nothing) Then
                    Me.pextensions = New extensionsType
                End If
                Return Me.pextensions
            End Get
            Set(ByVal value As extensionsType)
                Me.pextensions = value
            End Set
        End Property
    End Class

    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="extensionsType", [Namespace]:="http://www.geoschemas.example/xsd/datums/1/1"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class extensionsType

        ''' <summary>
        ''' Collects every child element of extensions on read and writes each back as it stands;
        ''' Nothing yields an empty extensions element.
        ''' </summary>
        <System.Xml.Serialization.XmlAnyElementAttribute()> _
        Public Any() As System.Xml.XmlElement

    End Class

    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="copyrightType", [Namespace]:="http://www.geoschemas.example/xsd/datums/1/1"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class copyrightType

        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="author", DataType:="string"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pauthor As String

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property author() As String
            Get
                Return Me.pauthor
            End Get
            Set(ByVal value As String)
                Me.pauthor = value
            End Set
        End Property

        ''' <summary>
        ''' Held as a String tagged gYear; this class does not convert or parse the year.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="year", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        DataType:="gYear", [Namespace]:="http://www.geoschemas.example/xsd/datums/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pyear As String

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property year() As String
            Get
                Return Me.pyear
            End Get
            Set(ByVal value As String)
                Me.pyear = value
            End Set
        End Property

        ''' <summary>
        ''' anyURI held as a String; nothing here checks that the text is a URI.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="license", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, _
        DataType:="anyURI", [Namespace]:="http://www.geoschemas.example/xsd/datums/1/1"), _
        System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public plicense As String

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property license() As String
            Get
                Return Me.plicense
            End Get
            Set(ByVal value As String)
                Me.plicense = value
            End Set
        End Property
    End Class

End Namespace
