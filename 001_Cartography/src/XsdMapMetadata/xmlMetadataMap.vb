' Supplies serialization classes for map metadata documents. These are typed ArrayList wrappers
' for two Double coefficient lists, links and grefpnt entries, plus person and email records
' mapped onto XML through System.Xml.Serialization attributes in the namespace from
' Declarations.SchemaVersion. personType, emailType and linkTypeCollection repeat the datum
' metadata classes of the same names but live in their own namespace, so they are separate .NET
' types bound to a different XML namespace. As there, public fields carry the XML mapping, and
' XmlIgnore properties wrap them, with object-valued getters creating an empty instance on first
' read.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System
Imports System.Xml.Serialization

Namespace XsdMapMetadata
''' <summary>
''' Because this namespace string differs from the datum schema's, personType and emailType here
''' write elements in a different XML namespace from their datum counterparts.
''' </summary>
Public Module Declarations
    'VB can't, apparently, inherit constants from interfaces or base classes (don't know why), so I need to declare them explicitly here
    Public Const SchemaVersion As String = "http://www.geoschemas.example/xsd/map/1/1"
End Module

''' <summary>
''' Keeps Double values boxed as Object in the ArrayList: typed members box on the way in and unbox
''' on the way out.
''' </summary>
<Serializable()> <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> Public Class invCoeffCollection
    Inherits System.Collections.ArrayList

    Public Function Add(ByVal obj As Double) As Double
        MyBase.Add(obj)
        Return obj
    End Function
    ''' <summary>
    ''' Nothing converted to Double is 0.0, so this appends 0.0 and returns 0.0.
    ''' </summary>
    Public Function Add() As Double
        Return Add(Nothing)
    End Function
    Public Sub Insert(ByVal index As Integer, ByVal obj As Double)
        MyBase.Insert(index, obj)
    End Sub
    ''' <summary>
    ''' The value is boxed and ArrayList matches with Equals, so this removes the first element
    ''' numerically equal to obj. Removing 1.5 from [1.5, 2, 1.5] leaves [2, 1.5], and a value not
    ''' present leaves the list unchanged.
    ''' </summary>
    Public Overloads Sub Remove(ByVal obj As Double)
        MyBase.Remove(obj)
    End Sub
    ''' <summary>
    ''' Option Strict Off lets the getter convert the stored Object to Double using Visual Basic's
    ''' run-time conversion rules.
    ''' </summary>
    Default Public Overloads Property Item(ByVal index As Integer) As Double
        Get
            Return MyBase.Item(index)
        End Get
        Set(ByVal Value As Double)
            MyBase.Item(index) = Value
        End Set
    End Property
End Class
''' <summary>
''' Same behaviour as invCoeffCollection, held as a separate type for the other coefficient list.
''' </summary>
<Serializable()> <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> Public Class forCoeffCollection
    Inherits System.Collections.ArrayList

    Public Function Add(ByVal obj As Double) As Double
        MyBase.Add(obj)
        Return obj
    End Function
    ''' <summary>
    ''' Appends 0.0, the Double value of Nothing, and returns it.
    ''' </summary>
    Public Function Add() As Double
        Return Add(Nothing)
    End Function
    Public Sub Insert(ByVal index As Integer, ByVal obj As Double)
        MyBase.Insert(index, obj)
    End Sub
    Public Overloads Sub Remove(ByVal obj As Double)
        MyBase.Remove(obj)
    End Sub
    Default Public Overloads Property Item(ByVal index As Integer) As Double
        Get
            Return MyBase.Item(index)
        End Get
        Set(ByVal Value As Double)
            MyBase.Item(index) = Value
        End Set
    End Property
End Class
''' <summary>
''' Typed list of this namespace's linkType items. Add() appends a new one and returns it for
''' filling.
''' </summary>
<Serializable()> <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> Public Class linkTypeCollection
    Inherits System.Collections.ArrayList

Public Function Add(ByVal obj As linkType) As linkType
    MyBase.Add(obj)
    Return obj
End Function
Public Function Add() As linkType
    Return Add(New linkType)
End Function
Public Sub Insert(ByVal index As Integer, ByVal obj As linkType)
    MyBase.Insert(index, obj)
End Sub
Public Overloads Sub Remove(ByVal obj As linkType)
    MyBase.Remove(obj)
End Sub
Default Public Overloads Property Item(ByVal index As Integer) As linkType
    Get
        Return MyBase.Item(index)
    End Get
    Set(ByVal Value As linkType)
        MyBase.Item(index) = Value
    End Set
End Property

End Class
''' <summary>
''' Typed list for grefpnt entries. Add() builds a grefpntType with its parameterless constructor,
''' appends it and returns it.
''' </summary>
<Serializable()> <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> Public Class grefpntTypeCollection
    Inherits System.Collections.ArrayList

Public Function Add(ByVal obj As grefpntType) As grefpntType
    MyBase.Add(obj)
    Return obj
End Function
Public Function Add() As grefpntType
    Return Add(New grefpntType)
End Function
Public Sub Insert(ByVal index As Integer, ByVal obj As grefpntType)
    MyBase.Insert(index, obj)
End Sub
Public Overloads Sub Remove(ByVal obj As grefpntType)
    MyBase.Remove(obj)
End Sub
''' <summary>
''' The stored Object is cast to grefpntType on read, and an item of another type throws
''' InvalidCastException.
''' </summary>
Default Public Overloads Property Item(ByVal index As Integer) As grefpntType
    Get
        Return MyBase.Item(index)
    End Get
    Set(ByVal Value As grefpntType)
        MyBase.Item(index) = Value
    End Set
End Property

End Class
''' <summary>
''' Person record in the map namespace: name, email and link as qualified child elements, each
''' omitted while its field is Nothing.
''' </summary>
<Serializable()> <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> <System.Xml.Serialization.XmlType(TypeName:="personType", [Namespace]:=Declarations.SchemaVersion)> Public Class personType

<System.Xml.Serialization.XmlElement(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", ElementName:="name", IsNullable:=False, [Namespace]:=Declarations.SchemaVersion)> <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> Public pname As String

<System.Xml.Serialization.XmlElement(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Type:=GetType(emailType), ElementName:="email", IsNullable:=False, [Namespace]:=Declarations.SchemaVersion)> <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> Public pemail As emailType

<System.Xml.Serialization.XmlElement(Form:=System.Xml.Schema.XmlSchemaForm.Qualified, Type:=GetType(linkType), ElementName:="link", IsNullable:=False, [Namespace]:=Declarations.SchemaVersion)> <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> Public plink As linkType
    <System.Xml.Serialization.XmlIgnore()>
    Public Property name() As String
        Get
            Return Me.pname
        End Get
        Set(ByVal value As String)
            Me.pname = value
        End Set
    End Property
    ''' <summary>
    ''' Reading email creates an empty emailType when none is set, so an email element is then
    ''' written even with no attributes filled.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>
    Public Property email() As emailType
        Get
            If (Me.pemail Is Nothing) Then
                Me.pemail = New emailType
            End If
            Return Me.pemail
        End Get
        Set(ByVal value As emailType)
            Me.pemail = value
        End Set
    End Property
    ''' <summary>
    ''' Same lazy creation: reading link makes an empty link element appear in the output.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>
    Public Property link() As linkType
        Get
            If (Me.plink Is Nothing) Then
                Me.plink = New linkType
            End If
            Return Me.plink
        End Get
        Set(ByVal value As linkType)
            Me.plink = value
        End Set
    End Property
End Class

''' <summary>
''' Email held as unqualified id and domain attributes, with no element content.
''' </summary>
<Serializable()> <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> <System.Xml.Serialization.XmlType(TypeName:="emailType", [Namespace]:=Declarations.SchemaVersion)> Public Class emailType

<System.Xml.Serialization.XmlAttribute(Form:=System.Xml.Schema.XmlSchemaForm.None, AttributeName:="id", DataType:="string")> <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> Public pid As String

<System.Xml.Serialization.XmlAttribute(Form:=System.Xml.Schema.XmlSchemaForm.None, AttributeName:="domain", DataType:="string")> <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)> Public pdomain As String
    <System.Xml.Serialization.XmlIgnore()>
    Public Property id() As String
        Get
            Return Me.pid
        End Get
        Set(ByVal value As String)
            Me.pid = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnore()>
    Public Property domain() As String
        Get
            Return Me.pdomain
        End Get
        Set(ByVal value As String)
            Me.pdomain = value
        End Set
    End Property
End Class
End Namespace
