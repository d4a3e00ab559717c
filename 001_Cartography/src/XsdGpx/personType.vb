Namespace XsdGpx
    ''' <summary>
    ''' A person with one name, one e-mail address and one link; email and link are single objects,
    ''' not collections.
    ''' </summary>
    <System.Serializable(), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.topografix.com/GPX/1/1", TypeName:="personType"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class personType
        Inherits Object

        ''' <summary>
        ''' Name is a plain string with IsNullable False, so a Nothing name writes no element. Its
        ''' property creates no value when read.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("name", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", IsNullable:=False, Namespace:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pname As System.String

        ''' <summary>
        ''' GetType ties the email element to emailType in the GPX 1.1 namespace. The fields are
        ''' declared in the order name, email, link, and the serializer writes the elements in that
        ''' same order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("email", GetType(emailType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pemail As emailType

        <System.Xml.Serialization.XmlElementAttribute("link", GetType(linkType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public plink As linkType

        ''' <summary>
        ''' Unlike email and link, name is a plain pass-through. Reading it never adds an element to
        ''' the output.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property name() As System.String
            Get
                Return Me.pname
            End Get
            Set(ByVal Value As System.String)
                Me.pname = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property email() As emailType
            Get
                ' Reading email or link creates an empty object, which is then serialized as an
                ' element with no content. Test the p-field for Nothing to check presence.
                If (Me.pemail Is Nothing) Then
                    Me.pemail = New emailType
                End If
                Return Me.pemail
            End Get
            Set(ByVal Value As emailType)
                ' Assigning Nothing drops the email element from the output, including an empty
                ' one created by an earlier read of the getter.
                Me.pemail = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property link() As linkType
            Get
                ' Link uses the same lazy creation as email, so test plink rather than link when
                ' checking whether a link is present.
                If (Me.plink Is Nothing) Then
                    Me.plink = New linkType
                End If
                ' The getter returns the stored instance, so changes made to its members are
                ' written out without a call to the setter.
                Return Me.plink
            End Get
            Set(ByVal Value As linkType)
                ' Setting Nothing clears plink, and no link element is written afterwards.
                Me.plink = Value
            End Set
        End Property
    End Class


End Namespace
