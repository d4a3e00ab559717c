' Maps a ribbon settings XML document onto XmlSerializer classes. ribbonSettingsType holds version
' and creator attributes, a metadata block, a ribbonMinimized flag, repeated ribbonQuickMenu
' entries and extensions, all qualified in the ribbon settings namespace. Two ArrayList subclasses
' give typed Add, Insert, Remove and indexer access to the repeated ribbonQuickMenu and link
' elements. The public p-prefixed fields are what the serializer maps, while the XmlIgnore
' properties wrap them, create missing objects on first read and mark optional values as present
' when they are set.
Imports System.Xml.Serialization
Imports System.Xml.Schema
Imports System.ComponentModel

Namespace XsdRibbonSettings
''' <summary>
''' Typed view over ArrayList for ribbonQuickMenu entries. Inherited untyped members such as
''' AddRange accept any object, and the indexer's cast throws InvalidCastException when it reads one
''' that is not a ribbonQuickMenuType.
''' </summary>
<System.Serializable(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class ribbonQuickMenuTypeCollection
    Inherits System.Collections.ArrayList
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Overloads Function Add(obj As ribbonQuickMenuType) As ribbonQuickMenuType
        MyBase.Add(obj)
        Return obj
    End Function
    
    ''' <summary>
    ''' Appends a new empty entry through the typed Add and returns it so the caller can fill it in.
    ''' </summary>
    Public Overloads Function Add() As ribbonQuickMenuType
        Return Me.Add(New ribbonQuickMenuType)
    End Function
    
    Public Overloads Sub Insert(index As Integer, obj As ribbonQuickMenuType)
        MyBase.Insert(index, obj)
    End Sub
    
    Public Overloads Sub Remove(obj As ribbonQuickMenuType)
        MyBase.Remove(obj)
    End Sub
    
    ''' <summary>
    ''' The index must be 0 to Count - 1, otherwise ArgumentOutOfRangeException is thrown.
    ''' </summary>
    Default Public Shadows Property Item(index As Integer) As ribbonQuickMenuType
        Get
            Return CType(MyBase.Item(index),ribbonQuickMenuType)
        End Get
        Set
            MyBase.Item(index) = value
        End Set
    End Property
End Class

''' <summary>
''' The same typed wrapper for linkType. Remove goes by reference, so it removes only the first
''' occurrence and ignores items that are not present.
''' </summary>
<System.Serializable(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class linkTypeCollection
    Inherits System.Collections.ArrayList
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Overloads Function Add(obj As linkType) As linkType
        MyBase.Add(obj)
        Return obj
    End Function
    
    Public Overloads Function Add() As linkType
        Return Me.Add(New linkType)
    End Function
    
    Public Overloads Sub Insert(index As Integer, obj As linkType)
        MyBase.Insert(index, obj)
    End Sub
    
    Public Overloads Sub Remove(obj As linkType)
        MyBase.Remove(obj)
    End Sub
    
    Default Public Shadows Property Item(index As Integer) As linkType
        Get
            Return CType(MyBase.Item(index),linkType)
        End Get
        Set
            MyBase.Item(index) = value
        End Set
    End Property
End Class

''' <summary>
''' Holds the content of the ribbon settings document. IsNullable false on its elements means fields
''' left as Nothing are omitted rather than written as nil elements.
''' </summary>
<System.Serializable(),  _
 System.Xml.Serialization.XmlTypeAttribute([TypeName]:="ribbonSettingsType",  _
   [Namespace]:="http://www.belrifen.it/xsd/ribbonSettings/1/1"),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class ribbonSettingsType
    
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="version",  _
     DataType:="string"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pversion As String
    
    <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="creator",  _
     DataType:="string"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pcreator As String
    
    <System.Xml.Serialization.XmlElementAttribute(GetType(metadataType),  _
     ElementName:="metadata", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified,  _
     [Namespace]:="http://www.belrifen.it/xsd/ribbonSettings/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pmetadata As metadataType
    
    ''' <summary>
    ''' After reading, pribbonMinimizedSpecified tells an explicit False in the file apart from a
    ''' missing ribbonMinimized element, since both leave this field False.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="ribbonMinimized", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean",  _
     [Namespace]:="http://www.belrifen.it/xsd/ribbonSettings/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pribbonMinimized As Boolean
    
    ''' <summary>
    ''' XmlSerializer matches this flag to pribbonMinimized by name. It starts False, so a new
    ''' object writes no ribbonMinimized element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pribbonMinimizedSpecified As Boolean
    
    <System.Xml.Serialization.XmlElementAttribute(GetType(ribbonQuickMenuType),  _
     ElementName:="ribbonQuickMenu", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified,  _
     [Namespace]:="http://www.belrifen.it/xsd/ribbonSettings/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pribbonQuickMenuCollection As ribbonQuickMenuTypeCollection
    
    <System.Xml.Serialization.XmlElementAttribute(GetType(extensionsType),  _
     ElementName:="extensions", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified,  _
     [Namespace]:="http://www.belrifen.it/xsd/ribbonSettings/1/1"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public pextensions As extensionsType
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property version() As String
        Get
            Return Me.pversion
        End Get
        Set
            Me.pversion = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property creator() As String
        Get
            Return Me.pcreator
        End Get
        Set
            Me.pcreator = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property metadata() As metadataType
        Get
            If (IsNothing(Me.pmetadata) = true) Then
                Me.pmetadata = New metadataType
            End If
            Return Me.pmetadata
        End Get
        Set
            Me.pmetadata = value
        End Set
    End Property
    
    ''' <summary>
    ''' Setting this property, even to False, marks the flag as present so that it is written on the
    ''' next save.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ribbonMinimized() As Boolean
        Get
            Return Me.pribbonMinimized
        End Get
        Set
            Me.pribbonMinimized = value
            Me.pribbonMinimizedSpecified = true
        End Set
    End Property
    
    ''' <summary>
    ''' Lazy creation only spares callers a Nothing check; an empty list still produces no
    ''' ribbonQuickMenu elements.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property ribbonQuickMenuCollection() As ribbonQuickMenuTypeCollection
        Get
            If (IsNothing(Me.pribbonQuickMenuCollection) = true) Then
                Me.pribbonQuickMenuCollection = New ribbonQuickMenuTypeCollection
            End If
            Return Me.pribbonQuickMenuCollection
        End Get
        Set
            Me.pribbonQuickMenuCollection = value
        End Set
    End Property
    
    ''' <summary>
    ''' Reading this property leaves an empty extensionsType that is then written as an empty
    ''' extensions element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property extensions() As extensionsType
        Get
            If (IsNothing(Me.pextensions) = true) Then
                Me.pextensions = New extensionsType
            End If
            Return Me.pextensions
        End Get
        Set
            Me.pextensions = value
        End Set
    End Property
End Class

End Namespace
