' Maps the relation, way, node, tag, member and nd XML elements onto classes that XmlSerializer
' reads and writes through their public p-prefixed fields, while the like-named properties marked
' XmlIgnore give code a typed view of the same storage. Repeated child elements of relation, way
' and node go into collection fields whose property getters create an empty collection on first
' read, so callers can add children without a null check. Optional numeric attributes pair a value
' field with a Boolean ...Specified field. The serializer writes such an attribute only when its
' flag is true, and the property setters raise that flag, so values should be assigned through the
' properties or the flag set by hand.
Option Strict Off
Option Explicit On

Imports System.Xml.Serialization

Namespace XsdOsm
''' <summary>
''' Each tag and member child of a relation element lands in ptagCollection or pmemberCollection,
''' chosen by the element name bound in each field's attribute, and each list keeps the order in
''' which the serializer met its children.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlRootAttribute(ElementName:="relation", IsNullable:=false)>  _
Public Class relation
    Inherits osmBasicType
    
    ''' <summary>
    ''' Public so XmlSerializer can fill it; EditorBrowsable Advanced hides it from ordinary member
    ''' lists and steers callers to the tagCollection property.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(tag), ElementName:="tag", IsNullable:=false), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public ptagCollection As tagCollection
    
    <System.Xml.Serialization.XmlElementAttribute(GetType(member), ElementName:="member", IsNullable:=false), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pmemberCollection As memberCollection
    
    ''' <summary>
    ''' After the first read this never returns Nothing, because a missing field is replaced by an
    ''' empty collection; assigning Nothing drops the current list, and the next read makes a fresh
    ''' empty one.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property tagCollection() As tagCollection
        Get
            If (Me.ptagCollection Is Nothing) Then
                Me.ptagCollection = New tagCollection
            End If
            Return Me.ptagCollection
        End Get
        Set
            Me.ptagCollection = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property memberCollection() As memberCollection
        Get
            If (Me.pmemberCollection Is Nothing) Then
                Me.pmemberCollection = New memberCollection
            End If
            Return Me.pmemberCollection
        End Get
        Set
            Me.pmemberCollection = value
        End Set
    End Property
End Class

''' <summary>
''' Same layout as relation, but the second list holds nd children, each naming one referenced id
''' through its ref attribute.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlRootAttribute(ElementName:="way", IsNullable:=false)>  _
Public Class way
    Inherits osmBasicType
    
    <System.Xml.Serialization.XmlElementAttribute(GetType(tag), ElementName:="tag", IsNullable:=false), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public ptagCollection As tagCollection
    
    ''' <summary>
    ''' nd elements are appended one by one as they are read, so this list keeps their document
    ''' order.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(GetType(nd), ElementName:="nd", IsNullable:=false), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pndCollection As ndCollection
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property tagCollection() As tagCollection
        Get
            If (Me.ptagCollection Is Nothing) Then
                Me.ptagCollection = New tagCollection
            End If
            Return Me.ptagCollection
        End Get
        Set
            Me.ptagCollection = value
        End Set
    End Property
    
    ''' <summary>
    ''' Lazily creates the list like tagCollection, so reading it on a way with no nd children
    ''' yields an empty list rather than Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property ndCollection() As ndCollection
        Get
            If (Me.pndCollection Is Nothing) Then
                Me.pndCollection = New ndCollection
            End If
            Return Me.pndCollection
        End Get
        Set
            Me.pndCollection = value
        End Set
    End Property
End Class

''' <summary>
''' Unlike relation and way, node exposes its tags directly: the collection-style members below all
''' forward to the tagCollection property, so a node can be indexed, counted and enumerated as if it
''' were its own tag list.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlRootAttribute(ElementName:="node", IsNullable:=false)>  _
Public Class node
    Inherits osmBasicType
    
    ''' <summary>
    ''' Held as Single, which keeps about seven significant decimal digits; for a two-digit latitude
    ''' that leaves roughly five reliable decimals, and further digits may change on a round trip.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="lat", DataType:="float"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public plat As Single
    
    ''' <summary>
    ''' When false the serializer leaves out the lat attribute; on reading it becomes true only if
    ''' the attribute was present, so a node without lat reads back with plat 0 and this flag false.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public platSpecified As Boolean
    
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="lon", DataType:="float"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public plon As Single
    
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public plonSpecified As Boolean
    
    ''' <summary>
    ''' No Specified flag here: a Nothing value is what keeps the action attribute out of the
    ''' output.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="action", DataType:="string"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public paction As String
    
    <System.Xml.Serialization.XmlElementAttribute(GetType(tag), ElementName:="tag", IsNullable:=false), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public ptagCollection As tagCollection
    
    ''' <summary>
    ''' DispId -4 marks this as the COM enumeration member, and the method also lets VB For Each
    ''' walk the node's tags.
    ''' </summary>
    <System.Runtime.InteropServices.DispIdAttribute(-4)>  _
    Public Function GetEnumerator() As System.Collections.IEnumerator
        Return Me.tagCollection.GetEnumerator
    End Function
    
    ''' <summary>
    ''' Goes through the property, so the tag list is created if needed, and returns whatever the
    ''' collection's Add returns.
    ''' </summary>
    Public Function Add(obj As tag) As tag
        Return Me.tagCollection.Add(obj)
    End Function
    
    ''' <summary>
    ''' Default property, so node(i) yields the i-th tag; valid indexes are those of the tag list.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Default ReadOnly Property Item(index As Integer) As tag
        Get
            Return Me.tagCollection(index)
        End Get
    End Property
    
    ''' <summary>
    ''' Reading Count on a node that has no tags creates the empty collection and returns 0.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>  _
    Public ReadOnly Property Count() As Integer
        Get
            Return Me.tagCollection.Count
        End Get
    End Property
    
    Public Sub Clear()
        Me.tagCollection.Clear
    End Sub
    
    ''' <summary>
    ''' Reads the tag at index first so it can be returned, then removes that tag object from the
    ''' list by value rather than by position.
    ''' </summary>
    Public Function Remove(index As Integer) As tag
        Dim list As tagCollection = Me.tagCollection
        Remove = list(index)
        list.Remove(list(index))
    End Function
    
    ''' <summary>
    ''' CType throws InvalidCastException when obj is not a tag; Nothing passes through the cast
    ''' unchanged.
    ''' </summary>
    Public Sub Remove(obj As Object)
        Me.tagCollection.Remove(CType(obj, tag))
    End Sub
    
    ''' <summary>
    ''' Setting through this property marks the attribute as present, so even an assigned 0 is
    ''' written out.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property lat() As Single
        Get
            Return Me.plat
        End Get
        Set
            Me.plat = value
            Me.platSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property lon() As Single
        Get
            Return Me.plon
        End Get
        Set
            Me.plon = value
            Me.plonSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property action() As String
        Get
            Return Me.paction
        End Get
        Set
            Me.paction = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property tagCollection() As tagCollection
        Get
            If (Me.ptagCollection Is Nothing) Then
                Me.ptagCollection = New tagCollection
            End If
            Return Me.ptagCollection
        End Get
        Set
            Me.ptagCollection = value
        End Set
    End Property
End Class

''' <summary>
''' A key/value pair held in two string attributes; a Nothing key or value leaves that attribute out
''' when written.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlRootAttribute(ElementName:="tag", IsNullable:=false)>  _
Public Class tag
    
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="k", DataType:="string"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pk As String
    
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="v", DataType:="string"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pv As String
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property k() As String
        Get
            Return Me.pk
        End Get
        Set
            Me.pk = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property v() As String
        Get
            Return Me.pv
        End Get
        Set
            Me.pv = value
        End Set
    End Property
End Class

''' <summary>
''' The type and ref attributes follow the Specified-flag rule, while role, a string, is omitted
''' only when it is Nothing.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlRootAttribute(ElementName:="member", IsNullable:=false)>  _
Public Class member
    
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="type"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public ptype As type
    
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public ptypeSpecified As Boolean
    
    ''' <summary>
    ''' unsignedLong maps to ULong, so a negative ref in the document fails to deserialize instead
    ''' of wrapping around.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="ref", DataType:="unsignedLong"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pref As ULong
    
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public prefSpecified As Boolean
    
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="role", DataType:="string"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public prole As String
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property type() As type
        Get
            Return Me.ptype
        End Get
        Set
            Me.ptype = value
            Me.ptypeSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property ref() As ULong
        Get
            Return Me.pref
        End Get
        Set
            Me.pref = value
            Me.prefSpecified = true
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property role() As String
        Get
            Return Me.prole
        End Get
        Set
            Me.prole = value
        End Set
    End Property
End Class

''' <summary>
''' Holds only a reference id; while prefSpecified is false the ref attribute is not written, even
''' though pref then reads as 0.
''' </summary>
<System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlRootAttribute(ElementName:="nd", IsNullable:=false)>  _
Public Class nd
    
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="ref", DataType:="unsignedLong"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pref As ULong
    
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public prefSpecified As Boolean
    
    ''' <summary>
    ''' Assigning ref, including 0, sets prefSpecified so the attribute is written.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>  _
    Public Property ref() As ULong
        Get
            Return Me.pref
        End Get
        Set
            Me.pref = value
            Me.prefSpecified = true
        End Set
    End Property
End Class


End Namespace
