' Maps OpenStreetMap relation and member XML onto classes for XmlSerializer. Each attribute is
' stored in a public p-prefixed field, which the serializer reads and writes. Code uses a
' same-named XmlIgnore property that wraps that field. The value-type setters also raise the
' matching pXSpecified flag. The serializer checks that flag to decide whether to emit the
' attribute, and sets it itself when the attribute is read. relation inherits the shared
' attributes from osmBasicType and adds lazily created tag and member lists.
Imports System.Xml.Serialization
Imports System.Xml
Imports System.Drawing


Namespace OkMap.XsdOsm

#Region "osm"


''' <summary>
''' Holds the attributes shared by OpenStreetMap elements, and relation derives from it. The
''' serializer skips the XmlIgnore properties, so every new attribute needs its own serialized
''' field. A value-type attribute also needs its own Specified flag, or it is always written, even
''' as 0 or False.
''' </summary>
<Serializable()>
<XmlType(TypeName:="osmBasicType")>
<System.ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
Public Class osmBasicType

    <XmlIgnore()> Public Property id As ULong
        Get
            Return pid
        End Get
        Set(ByVal value As ULong)
            pid = value
            ' Marks id as present; pidSpecified starts False, so without this line id is never
            ' written.
            pidSpecified = True
        End Set
    End Property

    <XmlAttribute(AttributeName:="id", DataType:="unsignedLong")>
    <System.ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
    Public pid As ULong
    ''' <summary>
    ''' The name is pid plus Specified, so XmlSerializer pairs this flag with pid. False drops the
    ''' attribute on write, and reading XML sets it True when id was present.
    ''' </summary>
    <XmlIgnore()>
    <System.ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
    Public pidSpecified As Boolean

    <XmlIgnore()> Public Property visible As Boolean
        Get
            Return pvisible
        End Get
        Set(ByVal value As Boolean)
            pvisible = value
            pvisibleSpecified = True
        End Set
    End Property

    <XmlAttribute(AttributeName:="visible", DataType:="boolean")>
    <System.ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
    Public pvisible As Boolean
    <XmlIgnore()>
    <System.ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
    Public pvisibleSpecified As Boolean

    <XmlIgnore()> Public Property version As Integer
        Get
            Return pversion
        End Get
        Set(ByVal value As Integer)
            pversion = value
            pversionSpecified = True
        End Set
    End Property
    <XmlAttribute(AttributeName:="version", DataType:="int")>
    <System.ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
    Public pversion As Integer
    <XmlIgnore()>
    <System.ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
    Public pversionSpecified As Boolean

    <XmlIgnore()> Public Property changeset As Integer
        Get
            Return pchangeset
        End Get
        Set(ByVal value As Integer)
            pchangeset = value
            pchangesetSpecified = True
        End Set
    End Property
    <XmlAttribute(AttributeName:="changeset", DataType:="int")>
    <System.ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
    Public pchangeset As Integer
    <XmlIgnore()>
    <System.ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
    Public pchangesetSpecified As Boolean

    <XmlIgnore()> Public Property timestamp As Date
        Get
            Return ptimestamp
        End Get
        Set(ByVal value As Date)
            ptimestamp = value
            ptimestampSpecified = True
        End Set
    End Property
    ''' <summary>
    ''' Presents the stored local time as UTC. For example, in a UTC+2 zone, assigning 10:00 UTC
    ''' stores 12:00 local in ptimestamp, and the getter turns that back into 10:00. Both accessors
    ''' share ptimestamp with timestamp, so either property can be used to set the value.
    ''' </summary>
    <XmlIgnore()> Public Property timestampUtc As Date
        Get
            Return ptimestamp.ToUniversalTime
        End Get
        Set(ByVal value As Date)
            ptimestamp = value.ToLocalTime
            ptimestampSpecified = True
        End Set
    End Property
    <XmlAttribute(AttributeName:="timestamp", DataType:="dateTime")>
    <System.ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
    Public ptimestamp As Date
    <XmlIgnore()>
    <System.ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
    Public ptimestampSpecified As Boolean

    ''' <summary>
    ''' Reference-type attributes such as user and uid have no Specified flag; the serializer simply
    ''' omits them while they are Nothing.
    ''' </summary>
    <XmlIgnore()> Public Property user As String
        Get
            Return puser
        End Get
        Set(ByVal value As String)
            puser = value
        End Set
    End Property
    <XmlAttribute(AttributeName:="user", DataType:="string")>
    <System.ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
    Public puser As String

    <XmlIgnore()> Public Property uid As String
        Get
            Return puid
        End Get
        Set(ByVal value As String)
            puid = value
        End Set
    End Property
    <XmlAttribute(AttributeName:="uid", DataType:="string")>
    <System.ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
    Public puid As String

    Public Sub New()

        ' Seeds the time with the current local time but leaves ptimestampSpecified False. A new
        ' object therefore writes no timestamp until timestamp or timestampUtc is assigned.
        ptimestamp = Date.Now

    End Sub

End Class

''' <summary>
''' Builds a relation element from the inherited attributes plus child tag and member elements,
''' written from the p-prefixed fields.
''' </summary>
<Serializable()>
<XmlRoot(ElementName:="relation", IsNullable:=False)>
Public Class relation : Inherits osmBasicType

    ''' <summary>
    ''' The serializer works on this field directly, under the element name tag. It may be Nothing,
    ''' and then no tag elements are written.
    ''' </summary>
    <XmlElement(ElementName:="tag", Type:=GetType(tag), IsNullable:=False)>
    <System.ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
    Public ptagCollection As tagCollection

    <XmlIgnore()> Public Property tagCollection As tagCollection
        Get
            ' Creates an empty list on first read, so callers can add tags without a null check.
            ' Merely reading the property replaces a Nothing field with an empty list.
            If ptagCollection Is Nothing Then ptagCollection = New tagCollection
            Return ptagCollection
        End Get
        Set(ByVal value As tagCollection)
            ptagCollection = value
        End Set
    End Property

    <XmlElement(ElementName:="member", Type:=GetType(member), IsNullable:=False)>
    <System.ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
    Public pmemberCollection As memberCollection

    <XmlIgnore()> Public Property memberCollection As memberCollection
        Get
            ' Creates the list lazily in the same way as tagCollection, so reading the property is
            ' enough to start adding members.
            If pmemberCollection Is Nothing Then pmemberCollection = New memberCollection
            Return pmemberCollection
        End Get
        Set(ByVal value As memberCollection)
            pmemberCollection = value
        End Set
    End Property

End Class

''' <summary>
''' A relation member written as attributes only. type and ref follow the Specified pattern of
''' osmBasicType, and role follows the Nothing-means-omitted pattern of user.
''' </summary>
<Serializable()>
<XmlRoot(ElementName:="member", IsNullable:=False)>
Public Class member

    <XmlIgnore()> Public Property type As type
        Get
            Return ptype
        End Get
        Set(ByVal value As type)
            ptype = value
            ptypeSpecified = True
        End Set
    End Property
    <XmlAttribute(AttributeName:="type")>
    <System.ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
    Public ptype As type
    <XmlIgnore()>
    <System.ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
    Public ptypeSpecified As Boolean

    <XmlIgnore()> Public Property ref As ULong
        Get
            Return pref
        End Get
        Set(ByVal value As ULong)
            pref = value
            ' Without this flag ref is left out of the output even when it holds a nonzero id.
            prefSpecified = True
        End Set
    End Property
    <XmlAttribute(AttributeName:="ref", DataType:="unsignedLong")>
    <System.ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
    Public pref As ULong
    <XmlIgnore()>
    <System.ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
    Public prefSpecified As Boolean

    <XmlIgnore()> Public Property role As String
        Get
            Return prole
        End Get
        Set(ByVal value As String)
            prole = value
        End Set
    End Property
    <XmlAttribute(AttributeName:="role", DataType:="string")>
    <System.ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
    Public prole As String

End Class

#End Region

''' <summary>
''' Has the same module name as XsdOpenStreetMapFeatures.Declarations; only the namespace tells the
''' two SchemaVersion constants apart, so code that imports both must qualify the name.
''' </summary>
Public Module Declarations

    Public Const SchemaVersion As String = ""

End Module

End Namespace
