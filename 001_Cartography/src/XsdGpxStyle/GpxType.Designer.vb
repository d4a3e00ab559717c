Imports System.Xml.Serialization
Imports System.Xml.Schema
Imports System.ComponentModel

Namespace XsdGpxStyle

    <System.SerializableAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class dashTypeCollection
        Inherits System.Collections.ArrayList

        Public Overloads Function Add(ByVal obj As dashType) As dashType
            MyBase.Add(obj)
            Return obj
        End Function

        Public Overloads Function Add() As dashType
            Return Add(New dashType())
        End Function

        Public Overloads Sub Insert(ByVal index As Integer, ByVal obj As dashType)
            MyBase.Insert(index, obj)
        End Sub

        Public Overloads Sub Remove(ByVal obj As dashType)
            MyBase.Remove(obj)
        End Sub

        Default Public Shadows Property Item(ByVal index As Integer) As dashType
            Get
                Return CType(MyBase.Item(index), dashType)
            End Get
            Set
                MyBase.Item(index) = value
            End Set
        End Property
    End Class

    <System.SerializableAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="lineType", [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2")>  _
    Public Class lineType

        <System.Xml.Serialization.XmlElementAttribute("color", DataType:="hexBinary", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pcolor() As Byte

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property color() As Byte()
            Get
                Return Me.pcolor
            End Get
            Set
                Me.pcolor = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("opacity", DataType:="decimal", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public popacity As Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public popacitySpecified As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property opacity() As Decimal
            Get
                Return Me.popacity
            End Get
            Set
                Me.popacity = value
                Me.popacitySpecified = true
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("width", DataType:="decimal", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pwidth As Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pwidthSpecified As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property width() As Decimal
            Get
                Return Me.pwidth
            End Get
            Set
                Me.pwidth = value
                Me.pwidthSpecified = true
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("pattern", DataType:="string", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public ppattern As String

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property pattern() As String
            Get
                Return Me.ppattern
            End Get
            Set
                Me.ppattern = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("linecap", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public plinecap As linecapType

        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public plinecapSpecified As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property linecap() As linecapType
            Get
                Return Me.plinecap
            End Get
            Set
                Me.plinecap = value
                Me.plinecapSpecified = true
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("dasharray", GetType(dasharrayType), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pdasharray As dasharrayType

        <System.Xml.Serialization.XmlElementAttribute("extensions", GetType(extensionsType), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pextensions As extensionsType

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property dasharray() As dasharrayType
            Get
                If (Me.pdasharray Is Nothing) Then
                    Me.pdasharray = New dasharrayType()
                End If
                Return Me.pdasharray
            End Get
            Set
                Me.pdasharray = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property extensions() As extensionsType
            Get
                If (Me.pextensions Is Nothing) Then
                    Me.pextensions = New extensionsType()
                End If
                Return Me.pextensions
            End Get
            Set
                Me.pextensions = value
            End Set
        End Property
    End Class

    <System.SerializableAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="fillType", [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2")>  _
    Public Class fillType

        <System.Xml.Serialization.XmlElementAttribute("color", DataType:="hexBinary", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pcolor() As Byte

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property color() As Byte()
            Get
                Return Me.pcolor
            End Get
            Set
                Me.pcolor = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("opacity", DataType:="decimal", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public popacity As Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public popacitySpecified As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property opacity() As Decimal
            Get
                Return Me.popacity
            End Get
            Set
                Me.popacity = value
                Me.popacitySpecified = true
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("pattern", DataType:="string", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public ppattern As String

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property pattern() As String
            Get
                Return Me.ppattern
            End Get
            Set
                Me.ppattern = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("extensions", GetType(extensionsType), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pextensions As extensionsType

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property extensions() As extensionsType
            Get
                If (Me.pextensions Is Nothing) Then
                    Me.pextensions = New extensionsType()
                End If
                Return Me.pextensions
            End Get
            Set
                Me.pextensions = value
            End Set
        End Property
    End Class

    <System.SerializableAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="textType", [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2")>  _
    Public Class textType

        <System.Xml.Serialization.XmlElementAttribute("color", DataType:="hexBinary", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pcolor() As Byte

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property color() As Byte()
            Get
                Return Me.pcolor
            End Get
            Set
                Me.pcolor = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("opacity", DataType:="decimal", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public popacity As Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public popacitySpecified As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property opacity() As Decimal
            Get
                Return Me.popacity
            End Get
            Set
                Me.popacity = value
                Me.popacitySpecified = true
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("font", GetType(fontType), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pfont As fontType

        <System.Xml.Serialization.XmlElementAttribute("align", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public palign As alignType

        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public palignSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute("vertical-align", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pvertical_align As vertical_alignType

        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pvertical_alignSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute("extensions", GetType(extensionsType), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pextensions As extensionsType

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property font() As fontType
            Get
                If (Me.pfont Is Nothing) Then
                    Me.pfont = New fontType()
                End If
                Return Me.pfont
            End Get
            Set
                Me.pfont = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property align() As alignType
            Get
                Return Me.palign
            End Get
            Set
                Me.palign = value
                Me.palignSpecified = true
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property vertical_align() As vertical_alignType
            Get
                Return Me.pvertical_align
            End Get
            Set
                Me.pvertical_align = value
                Me.pvertical_alignSpecified = true
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property extensions() As extensionsType
            Get
                If (Me.pextensions Is Nothing) Then
                    Me.pextensions = New extensionsType()
                End If
                Return Me.pextensions
            End Get
            Set
                Me.pextensions = value
            End Set
        End Property
    End Class

    <System.SerializableAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="fontType", [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2")>  _
    Public Class fontType

        <System.Xml.Serialization.XmlElementAttribute("family", GetType(fontFamilyType), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pfamily As fontFamilyType

        <System.Xml.Serialization.XmlElementAttribute("size", DataType:="decimal", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public psize As Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public psizeSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute("weight", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pweight As weightType

        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pweightSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute("style", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pstyle As styleType

        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pstyleSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute("text-transform", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public ptext_transform As textTransformType

        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public ptext_transformSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute("extensions", GetType(extensionsType), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pextensions As extensionsType

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property family() As fontFamilyType
            Get
                If (Me.pfamily Is Nothing) Then
                    Me.pfamily = New fontFamilyType()
                End If
                Return Me.pfamily
            End Get
            Set
                Me.pfamily = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property size() As Decimal
            Get
                Return Me.psize
            End Get
            Set
                Me.psize = value
                Me.psizeSpecified = true
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property weight() As weightType
            Get
                Return Me.pweight
            End Get
            Set
                Me.pweight = value
                Me.pweightSpecified = true
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property style() As styleType
            Get
                Return Me.pstyle
            End Get
            Set
                Me.pstyle = value
                Me.pstyleSpecified = true
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property text_transform() As textTransformType
            Get
                Return Me.ptext_transform
            End Get
            Set
                Me.ptext_transform = value
                Me.ptext_transformSpecified = true
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property extensions() As extensionsType
            Get
                If (Me.pextensions Is Nothing) Then
                    Me.pextensions = New extensionsType()
                End If
                Return Me.pextensions
            End Get
            Set
                Me.pextensions = value
            End Set
        End Property
    End Class

    <System.SerializableAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="fontFamilyType", [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2")>  _
    Public Class fontFamilyType

        <System.Xml.Serialization.XmlAttributeAttribute("generic"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pgeneric As genericFontFamilyType

        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pgenericSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute("face", DataType:="string", IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pface As String

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property generic() As genericFontFamilyType
            Get
                Return Me.pgeneric
            End Get
            Set
                Me.pgeneric = value
                Me.pgenericSpecified = true
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property face() As String
            Get
                Return Me.pface
            End Get
            Set
                Me.pface = value
            End Set
        End Property
    End Class

    <System.SerializableAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="dasharrayType", [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2")>  _
    Public Class dasharrayType

        <System.Xml.Serialization.XmlElementAttribute("dash", GetType(dashType), IsNullable:=false, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pdashCollection As dashTypeCollection

        <System.Runtime.InteropServices.DispIdAttribute(- 4)>  _
        Public Function GetEnumerator() As System.Collections.IEnumerator
            Return Me.dashCollection.GetEnumerator
        End Function

        Public Function Add(ByVal obj As dashType) As dashType
            Return Me.dashCollection.Add(obj)
        End Function

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Default Public ReadOnly Property Item(ByVal index As Integer) As dashType
            Get
                Return CType(Me.dashCollection.Item(index),dashType)
            End Get
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.dashCollection.Count
            End Get
        End Property

        Public Sub Clear()
            Me.dashCollection.Clear
        End Sub

        Public Function Remove(ByVal index As Integer) As dashType
            Dim t As dashType = Me.Item(index)
            Remove = t
            Me.dashCollection.Remove(t)
        End Function

        Public Sub Remove(ByVal obj As Object)
            Me.dashCollection.Remove(CType(obj,dashType))
        End Sub

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property dashCollection() As dashTypeCollection
            Get
                If (Me.pdashCollection Is Nothing) Then
                    Me.pdashCollection = New dashTypeCollection()
                End If
                Return Me.pdashCollection
            End Get
            Set
                Me.pdashCollection = value
            End Set
        End Property
    End Class

    <System.SerializableAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="dashType", [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2")>  _
    Public Class dashType

        <System.Xml.Serialization.XmlAttributeAttribute("mark", DataType:="decimal"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pmark As Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pmarkSpecified As Boolean

        <System.Xml.Serialization.XmlAttributeAttribute("space", DataType:="decimal"),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pspace As Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute(),  _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public pspaceSpecified As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property mark() As Decimal
            Get
                Return Me.pmark
            End Get
            Set
                Me.pmark = value
                Me.pmarkSpecified = true
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property space() As Decimal
            Get
                Return Me.pspace
            End Get
            Set
                Me.pspace = value
                Me.pspaceSpecified = true
            End Set
        End Property
    End Class

    <System.SerializableAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="extensionsType", [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2")>  _
    Public Class extensionsType

        <System.Xml.Serialization.XmlAnyElementAttribute()>  _
        Public Any() As System.Xml.XmlElement
    End Class

    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlRootAttribute("line", [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2", IsNullable:=false)>  _
    Public Class line
        Inherits lineType
    End Class

    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlRootAttribute("fill", [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2", IsNullable:=false)>  _
    Public Class fill
        Inherits fillType
    End Class

    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlRootAttribute("text", [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2", IsNullable:=false)>  _
    Public Class text
        Inherits textType
    End Class

End Namespace
