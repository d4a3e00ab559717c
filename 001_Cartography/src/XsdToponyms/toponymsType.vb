Namespace XsdToponyms

    ''' <summary>
    ''' Same layout as the presets and symbols lists: version and creator attributes, plus repeated
    ''' toponym children with no wrapper element.
    ''' </summary>
    <System.Serializable(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="toponymsType", [Namespace]:="http://www.belrifen.it/xsd/toponyms/1/1"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class toponymsType

        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="version", DataType:="string"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pversion As String

        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="creator", DataType:="string"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pcreator As String

        ''' <summary>
        ''' Nothing and an empty collection both write no toponym elements. The getter below creates
        ''' the collection on first read so callers can add to it directly.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(toponymType), ElementName:="toponym", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/toponyms/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public ptoponymCollection As toponymTypeCollection

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property version() As String
            Get
                Return Me.pversion
            End Get
            Set(ByVal Value As String)
                Me.pversion = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property creator() As String
            Get
                Return Me.pcreator
            End Get
            Set(ByVal Value As String)
                Me.pcreator = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property toponymCollection() As toponymTypeCollection
            Get
                If (Me.ptoponymCollection Is Nothing) Then
                    Me.ptoponymCollection = New toponymTypeCollection
                End If
                Return Me.ptoponymCollection
            End Get
            Set(ByVal Value As toponymTypeCollection)
                Me.ptoponymCollection = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A typed view over ArrayList, where Add and the default Item take and return toponymType. The
    ''' inherited members still accept any object, and reading such an item through Item throws
    ''' InvalidCastException.
    ''' </summary>
    <System.Serializable(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class toponymTypeCollection
        Inherits System.Collections.ArrayList

        ''' <summary>
        ''' Returns its argument, so a caller can add a new toponymType and keep working with it in
        ''' one step.
        ''' </summary>
        Public Overloads Function Add(ByVal obj As toponymType) As toponymType
            MyBase.Add(obj)
            Return obj
        End Function

        ''' <summary>
        ''' Shadows, so the typed getter applies only through a toponymTypeCollection reference;
        ''' through an ArrayList reference, items come back as Object.
        ''' </summary>
        Default Public Shadows Property Item(ByVal index As Integer) As toponymType
            Get
                Return CType(MyBase.Item(index), toponymType)
            End Get
            Set(ByVal Value As toponymType)
                MyBase.Item(index) = Value
            End Set
        End Property
    End Class

End Namespace
