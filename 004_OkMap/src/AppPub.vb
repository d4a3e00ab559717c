Option Explicit On
Option Strict On


Public Module AppPub

''' <summary>
''' Typed wrapper over ArrayList whose members take and return gpxFileType. The list still stores
''' Object, so an item of another type added through an ArrayList-typed reference only fails later,
''' when the typed indexer casts it.
''' </summary>
<Serializable()> Public Class gpxFileTypeCollection
    Inherits System.Collections.ArrayList

    ''' <summary>
    ''' Appends obj and returns the same reference, so a caller can add an item and keep configuring
    ''' it in one expression. Nothing is accepted and stored as an element.
    ''' </summary>
    Public Function Add(ByVal obj As gpxFileType) As gpxFileType
        MyBase.Add(obj)
        Add = obj
    End Function

    ''' <summary>
    ''' Creates an empty gpxFileType and appends it through the typed Add. Its document and file
    ''' name start as Nothing and its flag starts as False.
    ''' </summary>
    Public Function Add() As gpxFileType
        Add = Add(New gpxFileType)
    End Function

    Public Sub Insert(ByVal index As Integer, ByVal obj As gpxFileType)
        MyBase.Insert(index, obj)
    End Sub

    ''' <summary>
    ''' ArrayList.Remove drops the first element equal to obj. gpxFileType does not override Equals,
    ''' so the match is by reference, and nothing happens when obj is absent.
    ''' </summary>
    Public Sub Remove(ByVal obj As gpxFileType)
        MyBase.Remove(obj)
    End Sub

    ''' <summary>
    ''' Shadows hides the Object indexer, so callers on this type get gpxFileType without casting.
    ''' DirectCast throws InvalidCastException for an element of another type, and an index outside
    ''' 0..Count-1 throws ArgumentOutOfRangeException.
    ''' </summary>
    Default Public Shadows Property Item(ByVal index As Integer) As gpxFileType
        Get
            Return DirectCast(MyBase.Item(index), gpxFileType)
        End Get
        Set(ByVal Value As gpxFileType)
            MyBase.Item(index) = Value
        End Set
    End Property

End Class

<Serializable()> Public Class gpxsType
    Private pgpxFileCollection As gpxFileTypeCollection

    Private pcurrentGpx As Integer

    Public Property gpxFileCollection() As gpxFileTypeCollection
        Get
            ' The collection is created on first read, so this getter never returns Nothing.
            ' Setting Nothing only makes the next read build a new empty collection.
            If (Me.pgpxFileCollection Is Nothing) Then
                Me.pgpxFileCollection = New gpxFileTypeCollection
            End If
            Return (Me.pgpxFileCollection)
        End Get
        Set(ByVal value As gpxFileTypeCollection)
            Me.pgpxFileCollection = value
        End Set
    End Property

    ''' <summary>
    ''' Stored index with no check against gpxFileCollection.Count. It is 0 even when the collection
    ''' is empty, so callers must check bounds before passing it to Item.
    ''' </summary>
    Public Property currentGpx() As Integer
        Get
            Return Me.pcurrentGpx
        End Get
        Set(ByVal Value As Integer)
            Me.pcurrentGpx = Value
        End Set
    End Property

End Class

''' <summary>
''' Holds one entry: the deserialized gpx object, its file name string and a modified flag. The
''' properties only store values; nothing here loads, saves or sets the flag.
''' </summary>
<Serializable()> Public Class gpxFileType
    Private pgpxs As Cartography.XsdGpx.gpx
    Private pfileNameGpx As String
    Private pflModGpx As Boolean

    Public Property gpxs() As Cartography.XsdGpx.gpx
        Get
            Return pgpxs
        End Get
        Set(ByVal Value As Cartography.XsdGpx.gpx)
            pgpxs = Value
        End Set
    End Property

    Public Property fileNameGpx() As String
        Get
            Return pfileNameGpx
        End Get
        Set(ByVal Value As String)
            pfileNameGpx = Value
        End Set
    End Property

    Public Property flModGpx() As Boolean
        Get
            Return pflModGpx
        End Get
        Set(ByVal Value As Boolean)
            pflModGpx = Value
        End Set
    End Property

End Class

''' <summary>
''' Adds no members and carries gpxsType's collection and index under its own serializable type.
''' </summary>
<Serializable()> Public Class gpxFiles
    Inherits gpxsType
End Class

''' <summary>
''' Same typed-ArrayList pattern as gpxFileTypeCollection, with the same cast behaviour and
''' by-reference Remove, for toponymFileType.
''' </summary>
<Serializable()> Public Class toponymFileTypeCollection
    Inherits System.Collections.ArrayList

    Public Function Add(ByVal obj As toponymFileType) As toponymFileType
        MyBase.Add(obj)
        Add = obj
    End Function

    Public Function Add() As toponymFileType
        Add = Add(New toponymFileType)
    End Function

    Public Sub Insert(ByVal index As Integer, ByVal obj As toponymFileType)
        MyBase.Insert(index, obj)
    End Sub

    Public Sub Remove(ByVal obj As toponymFileType)
        MyBase.Remove(obj)
    End Sub

    Default Public Shadows Property Item(ByVal index As Integer) As toponymFileType
        Get
            Return DirectCast(MyBase.Item(index), toponymFileType)
        End Get
        Set(ByVal Value As toponymFileType)
            MyBase.Item(index) = Value
        End Set
    End Property

End Class

<Serializable()> Public Class toponymsType
    Private ptoponymFileCollection As toponymFileTypeCollection
    Private pcurrentTop As Integer

    Public Property toponymFileCollection() As toponymFileTypeCollection
        Get
            ' Lazy creation works as in gpxsType, and currentTop is likewise unchecked against
            ' Count.
            If (Me.ptoponymFileCollection Is Nothing) Then
                Me.ptoponymFileCollection = New toponymFileTypeCollection
            End If
            Return (Me.ptoponymFileCollection)
        End Get
        Set(ByVal value As toponymFileTypeCollection)
            Me.ptoponymFileCollection = value
        End Set
    End Property

    Public Property currentTop() As Integer
        Get
            Return Me.pcurrentTop
        End Get
        Set(ByVal Value As Integer)
            Me.pcurrentTop = Value
        End Set
    End Property
End Class

<Serializable()> Public Class toponymFileType
    Private ptoponyms As Cartography.XsdToponyms.toponyms
    Private pfileNameTop As String
    Private pflModTop As Boolean

    Public Property toponyms() As Cartography.XsdToponyms.toponyms
        Get
            Return ptoponyms
        End Get
        Set(ByVal Value As Cartography.XsdToponyms.toponyms)
            ptoponyms = Value
        End Set
    End Property

    Public Property fileNameTop() As String
        Get
            Return pfileNameTop
        End Get
        Set(ByVal Value As String)
            pfileNameTop = Value
        End Set
    End Property

    Public Property flModTop() As Boolean
        Get
            Return pflModTop
        End Get
        Set(ByVal Value As Boolean)
            pflModTop = Value
        End Set
    End Property

End Class

<Serializable()> Public Class toponymFiles
    Inherits toponymsType
End Class

''' <summary>
''' Photo version of the typed collection; it behaves like gpxFileTypeCollection.
''' </summary>
<Serializable()> Public Class photoFileTypeCollection
    Inherits System.Collections.ArrayList

    Public Function Add(ByVal obj As photoFileType) As photoFileType
        MyBase.Add(obj)
        Add = obj
    End Function

    Public Function Add() As photoFileType
        Add = Add(New photoFileType)
    End Function

    Public Sub Insert(ByVal index As Integer, ByVal obj As photoFileType)
        MyBase.Insert(index, obj)
    End Sub

    Public Sub Remove(ByVal obj As photoFileType)
        MyBase.Remove(obj)
    End Sub

    Default Public Shadows Property Item(ByVal index As Integer) As photoFileType
        Get
            Return DirectCast(MyBase.Item(index), photoFileType)
        End Get
        Set(ByVal Value As photoFileType)
            MyBase.Item(index) = Value
        End Set
    End Property

End Class

<Serializable()> Public Class photosType
    Private pphotoFileCollection As photoFileTypeCollection
    Private pcurrentPho As Integer

    Public Property photoFileCollection() As photoFileTypeCollection
        Get
            ' Lazy creation works as in gpxsType, and this class does not keep currentPho within
            ' the collection's bounds.
            If (Me.pphotoFileCollection Is Nothing) Then
                Me.pphotoFileCollection = New photoFileTypeCollection
            End If
            Return (Me.pphotoFileCollection)
        End Get
        Set(ByVal value As photoFileTypeCollection)
            Me.pphotoFileCollection = value
        End Set
    End Property

    Public Property currentPho() As Integer
        Get
            Return Me.pcurrentPho
        End Get
        Set(ByVal Value As Integer)
            Me.pcurrentPho = Value
        End Set
    End Property
End Class

<Serializable()> Public Class photoFileType
    Private pphotos As Cartography.XsdPhotos.photos
    Private pfileNamePho As String
    Private pflModPho As Boolean

    Public Property photos() As Cartography.XsdPhotos.photos
        Get
            Return pphotos
        End Get
        Set(ByVal Value As Cartography.XsdPhotos.photos)
            pphotos = Value
        End Set
    End Property

    Public Property fileNamePho() As String
        Get
            Return pfileNamePho
        End Get
        Set(ByVal Value As String)
            pfileNamePho = Value
        End Set
    End Property

    Public Property flModPho() As Boolean
        Get
            Return pflModPho
        End Get
        Set(ByVal Value As Boolean)
            pflModPho = Value
        End Set
    End Property

End Class

<Serializable()> Public Class photoFiles
    Inherits photosType
End Class

End Module
