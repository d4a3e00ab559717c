Option Strict On
Option Explicit On

Namespace OkMap.XsdTips

''' <summary>
''' The author of a tips document: a name, an e-mail address and a link, as the metadata in
''' Namespace_xsd_tips.vb reads them.
''' </summary>
<Global.System.Serializable()> _
<Global.System.Xml.Serialization.XmlTypeAttribute(TypeName:="personType", [Namespace]:="http://www.maptips.example/xsd/tips/1/1")> _
Public Class personType

    ''' <summary>
    ''' Serialized as the qualified name element of the tips namespace; the element name, not the
    ''' field name, fixes the file format.
    ''' </summary>
    <Global.System.Xml.Serialization.XmlElementAttribute(ElementName:="name", [Namespace]:="http://www.maptips.example/xsd/tips/1/1", Form:=Global.System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False)> _
    Public pname As String

    ''' <summary>
    ''' IsNullable False means a Nothing value leaves the email element out of the saved document
    ''' instead of writing it as nil.
    ''' </summary>
    <Global.System.Xml.Serialization.XmlElementAttribute(ElementName:="email", [Namespace]:="http://www.maptips.example/xsd/tips/1/1", Form:=Global.System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False)> _
    Public pemail As emailType

    <Global.System.Xml.Serialization.XmlElementAttribute(ElementName:="link", [Namespace]:="http://www.maptips.example/xsd/tips/1/1", Form:=Global.System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False)> _
    Public plink As linkType

    ''' <summary>
    ''' XmlIgnore keeps the serializer mapping only pname; otherwise this property and the field
    ''' would both claim the name element.
    ''' </summary>
    <Global.System.Xml.Serialization.XmlIgnore()> _
    Public Property name() As String
        Get
            Return Me.pname
        End Get
        Set(ByVal value As String)
            ' No check is made: assigning Nothing here drops the name element on the next save.
            Me.pname = value
        End Set
    End Property

    <Global.System.Xml.Serialization.XmlIgnore()> _
    Public Property email() As emailType
        Get
            Return Me.pemail
        End Get
        Set(ByVal value As emailType)
            Me.pemail = value
        End Set
    End Property

    <Global.System.Xml.Serialization.XmlIgnore()> _
    Public Property link() As linkType
        Get
            Return Me.plink
        End Get
        Set(ByVal value As linkType)
            Me.plink = value
        End Set
    End Property

End Class

''' <summary>Typed list of the links of a tips document.</summary>
<Global.System.Serializable()> _
Public Class linkTypeCollection
    Inherits Global.System.Collections.ArrayList

    ''' <summary>
    ''' Returns the added link itself instead of the index ArrayList.Add gives, so one expression
    ''' can both store a link and keep using it.
    ''' </summary>
    Public Overloads Function Add(ByVal obj As linkType) As linkType
        MyBase.Add(obj)
        Return obj
    End Function

    Default Public Shadows Property Item(ByVal index As Integer) As linkType
        Get
            ' DirectCast throws InvalidCastException if the stored item is not a linkType, and
            ' ArrayList throws ArgumentOutOfRangeException for an index outside 0 to Count - 1.
            Return DirectCast(MyBase.Item(index), linkType)
        End Get
        Set(ByVal value As linkType)
            MyBase.Item(index) = value
        End Set
    End Property

End Class

End Namespace
