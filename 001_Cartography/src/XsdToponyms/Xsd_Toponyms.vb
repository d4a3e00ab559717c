' Maps toponym XML documents onto classes for XmlSerializer, with toponyms as the root element,
' toponymType for name, type, position and drawing attributes, and personType nesting emailType
' and linkType as child elements. Each XML item is bound to a public p-prefixed field, and a
' same-named property marked XmlIgnore gives code an accessor without a second XML mapping.
' Optional numeric and boolean attributes of toponymType pair with a Specified flag, so the
' serializer writes such an attribute only when its flag is True and sets the flag when it reads
' one. The property setters raise these flags, so assigning a field directly leaves the flag False
' and the value is dropped on write. Every namespace literal here equals SchemaVersion in this
' namespace, and changing one means changing all of them.
Imports System.Xml
Imports System.Xml.Schema
Imports System.Xml.Serialization
Imports System.ComponentModel
#If _ExcludeParentSchema <> 1 Then
Namespace XsdToponyms
    ''' <summary>
    ''' Holds an href attribute and text and type child elements, all strings, and a null one is
    ''' simply not written.
    ''' </summary>
    <System.Serializable(),  _
     XmlType(TypeName:="linkType", [Namespace]:="http://www.belrifen.it/xsd/toponyms/1/1"),  _
     EditorBrowsable(EditorBrowsableState.Advanced)>  _
    Public Class linkType

        ''' <summary>
        ''' XmlSerializer maps only public members, so the p-fields stay public; EditorBrowsable
        ''' Advanced asks editors that honour it to hide them from member lists.
        ''' </summary>
        <XmlAttribute(AttributeName:="href", DataType:="anyURI"),  _
         EditorBrowsable(EditorBrowsableState.Advanced)>  _
        Public phref As String

        ''' <summary>
        ''' IsNullable False makes a null ptext disappear from the output instead of being written
        ''' as a nil element, and Qualified form puts the element in the toponyms namespace.
        ''' </summary>
        <XmlElement(ElementName:="text", IsNullable:=False, DataType:="string", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/toponyms/1/1"),  _
         EditorBrowsable(EditorBrowsableState.Advanced)>  _
        Public ptext As String

        <XmlElement(ElementName:="type", IsNullable:=False, DataType:="string", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/toponyms/1/1"),  _
         EditorBrowsable(EditorBrowsableState.Advanced)>  _
        Public ptype As String

        ''' <summary>
        ''' XmlIgnore stops the serializer from mapping this property as a second href; it only
        ''' forwards to phref.
        ''' </summary>
        <XmlIgnore()>  _
        Public Property href As String
            Get
                Return phref
            End Get
            Set(value As String)
                phref = value
            End Set
        End Property
        <XmlIgnore()>  _
        Public Property text As String
            Get
                Return ptext
            End Get
            Set(value As String)
                ptext = value
            End Set
        End Property
        <XmlIgnore()>  _
        Public Property type As String
            Get
                Return ptype
            End Get
            Set(value As String)
                ptype = value
            End Set
        End Property
    End Class
    ''' <summary>
    ''' Holds two string attributes, id and domain, with no joining or checking, and a null one is
    ''' not written.
    ''' </summary>
    <System.Serializable(),  _
     XmlType(TypeName:="emailType", [Namespace]:="http://www.belrifen.it/xsd/toponyms/1/1"),  _
     EditorBrowsable(EditorBrowsableState.Advanced)>  _
    Public Class emailType

        <XmlAttribute(AttributeName:="id", DataType:="string"),  _
         EditorBrowsable(EditorBrowsableState.Advanced)>  _
        Public pid As String

        <XmlAttribute(AttributeName:="domain", DataType:="string"),  _
         EditorBrowsable(EditorBrowsableState.Advanced)>  _
        Public pdomain As String

        <XmlIgnore()>  _
        Public Property id As String
            Get
                Return pid
            End Get
            Set(value As String)
                pid = value
            End Set
        End Property
        <XmlIgnore()>  _
        Public Property domain As String
            Get
                Return pdomain
            End Get
            Set(value As String)
                pdomain = value
            End Set
        End Property
    End Class
    ''' <summary>
    ''' Groups a name element with one optional email element and one optional link element, each
    ''' bound by the XmlElement type argument to its class.
    ''' </summary>
    <System.Serializable(),  _
     XmlType(TypeName:="personType", [Namespace]:="http://www.belrifen.it/xsd/toponyms/1/1"),  _
     EditorBrowsable(EditorBrowsableState.Advanced)>  _
    Public Class personType

        <XmlElement(ElementName:="name", IsNullable:=False, DataType:="string", Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/toponyms/1/1"),  _
         EditorBrowsable(EditorBrowsableState.Advanced)>  _
        Public pname As String

        ''' <summary>
        ''' The GetType argument fixes the element's class, and a null pemail writes no email
        ''' element because IsNullable is False.
        ''' </summary>
        <XmlElement(GetType(emailType), ElementName:="email", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/toponyms/1/1"),  _
         EditorBrowsable(EditorBrowsableState.Advanced)>  _
        Public pemail As emailType

        <XmlElement(GetType(linkType), ElementName:="link", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/toponyms/1/1"),  _
         EditorBrowsable(EditorBrowsableState.Advanced)>  _
        Public plink As linkType

        <XmlIgnore()>  _
        Public Property name As String
            Get
                Return pname
            End Get
            Set(value As String)
                pname = value
            End Set
        End Property
        ''' <summary>
        ''' The getter creates an empty emailType on first read, so callers never get Nothing; after
        ''' that pemail is non-null and serialization writes an email element with no attributes.
        ''' </summary>
        <XmlIgnore()>  _
        Public Property email As emailType
            Get
                If pemail Is Nothing Then
                    pemail = New emailType
                End If
                Return pemail
            End Get
            Set(value As emailType)
                pemail = value
            End Set
        End Property
        ''' <summary>
        ''' Uses the same lazy creation as email, so reading link leaves a linkType in plink, which
        ''' serializes as a link element with no children if nothing was set on it.
        ''' </summary>
        <XmlIgnore()>  _
        Public Property link As linkType
            Get
                If plink Is Nothing Then
                    plink = New linkType
                End If
                Return plink
            End Get
            Set(value As linkType)
                plink = value
            End Set
        End Property
    End Class
    ''' <summary>
    ''' Holds string name and type attributes plus optional decimal, boolean and integer attributes;
    ''' value types can't be Nothing, so each of those pairs with a Specified flag marking its
    ''' presence.
    ''' </summary>
    <System.Serializable(),  _
     XmlType(TypeName:="toponymType", [Namespace]:="http://www.belrifen.it/xsd/toponyms/1/1"),  _
     EditorBrowsable(EditorBrowsableState.Advanced)>  _
    Public Class toponymType

        <XmlAttribute(AttributeName:="name", DataType:="string"),  _
         EditorBrowsable(EditorBrowsableState.Advanced)>  _
        Public pname As String

        <XmlAttribute(AttributeName:="type1", DataType:="string"),  _
         EditorBrowsable(EditorBrowsableState.Advanced)>  _
        Public ptype1 As String

        <XmlAttribute(AttributeName:="type2", DataType:="string"),  _
         EditorBrowsable(EditorBrowsableState.Advanced)>  _
        Public ptype2 As String

        <XmlAttribute(AttributeName:="type3", DataType:="string"),  _
         EditorBrowsable(EditorBrowsableState.Advanced)>  _
        Public ptype3 As String

        ''' <summary>
        ''' A document without lat leaves plat at 0 and platSpecified False, which is the only way
        ''' to tell a missing lat from lat="0".
        ''' </summary>
        <XmlAttribute(AttributeName:="lat", DataType:="decimal"),  _
         EditorBrowsable(EditorBrowsableState.Advanced)>  _
        Public plat As Decimal

        ''' <summary>
        ''' XmlIgnore keeps the flag out of the XML, and XmlSerializer still links it to plat by the
        ''' field name plus Specified.
        ''' </summary>
        <XmlIgnore(),  _
         EditorBrowsable(EditorBrowsableState.Advanced)>  _
        Public platSpecified As Boolean

        <XmlAttribute(AttributeName:="lon", DataType:="decimal"),  _
         EditorBrowsable(EditorBrowsableState.Advanced)>  _
        Public plon As Decimal

        <XmlIgnore(),  _
         EditorBrowsable(EditorBrowsableState.Advanced)>  _
        Public plonSpecified As Boolean

        <XmlAttribute(AttributeName:="ele", DataType:="decimal"),  _
         EditorBrowsable(EditorBrowsableState.Advanced)>  _
        Public pele As Decimal

        <XmlIgnore(),  _
         EditorBrowsable(EditorBrowsableState.Advanced)>  _
        Public peleSpecified As Boolean

        ''' <summary>
        ''' While the flag is False, visible is not written, so a reader can tell an absent visible
        ''' from an explicit false.
        ''' </summary>
        <XmlAttribute(AttributeName:="visible", DataType:="boolean"),  _
         EditorBrowsable(EditorBrowsableState.Advanced)>  _
        Public pvisible As Boolean

        <XmlIgnore(),  _
         EditorBrowsable(EditorBrowsableState.Advanced)>  _
        Public pvisibleSpecified As Boolean

        <XmlAttribute(AttributeName:="selected", DataType:="boolean"),  _
         EditorBrowsable(EditorBrowsableState.Advanced)>  _
        Public pselected As Boolean

        <XmlIgnore(),  _
         EditorBrowsable(EditorBrowsableState.Advanced)>  _
        Public pselectedSpecified As Boolean

        <XmlAttribute(AttributeName:="mtPixDraw", DataType:="decimal"),  _
         EditorBrowsable(EditorBrowsableState.Advanced)>  _
        Public pmtPixDraw As Decimal

        <XmlIgnore(),  _
         EditorBrowsable(EditorBrowsableState.Advanced)>  _
        Public pmtPixDrawSpecified As Boolean

        ''' <summary>
        ''' int maps to Integer, so an XML value beyond Integer range makes deserialization fail.
        ''' </summary>
        <XmlAttribute(AttributeName:="textShiftX", DataType:="int"),  _
         EditorBrowsable(EditorBrowsableState.Advanced)>  _
        Public ptextShiftX As Integer

        <XmlIgnore(),  _
         EditorBrowsable(EditorBrowsableState.Advanced)>  _
        Public ptextShiftXSpecified As Boolean

        <XmlAttribute(AttributeName:="textShiftY", DataType:="int"),  _
         EditorBrowsable(EditorBrowsableState.Advanced)>  _
        Public ptextShiftY As Integer

        <XmlIgnore(),  _
         EditorBrowsable(EditorBrowsableState.Advanced)>  _
        Public ptextShiftYSpecified As Boolean

        <XmlAttribute(AttributeName:="textRotation", DataType:="decimal"),  _
         EditorBrowsable(EditorBrowsableState.Advanced)>  _
        Public ptextRotation As Decimal

        <XmlIgnore(),  _
         EditorBrowsable(EditorBrowsableState.Advanced)>  _
        Public ptextRotationSpecified As Boolean

        ''' <summary>
        ''' name and the three type properties forward with no flag, because a null string already
        ''' marks a missing attribute.
        ''' </summary>
        <XmlIgnore()>  _
        Public Property name As String
            Get
                Return pname
            End Get
            Set(value As String)
                pname = value
            End Set
        End Property
        <XmlIgnore()>  _
        Public Property type1 As String
            Get
                Return ptype1
            End Get
            Set(value As String)
                ptype1 = value
            End Set
        End Property
        <XmlIgnore()>  _
        Public Property type2 As String
            Get
                Return ptype2
            End Get
            Set(value As String)
                ptype2 = value
            End Set
        End Property
        <XmlIgnore()>  _
        Public Property type3 As String
            Get
                Return ptype3
            End Get
            Set(value As String)
                ptype3 = value
            End Set
        End Property
        ''' <summary>
        ''' Setting lat raises platSpecified even for 0, so lat = 0 is written as lat="0". Nothing
        ''' here lowers the flag again; set platSpecified to False to drop the attribute.
        ''' </summary>
        <XmlIgnore()>  _
        Public Property lat As Decimal
            Get
                Return plat
            End Get
            Set(value As Decimal)
                plat = value
                platSpecified = True
            End Set
        End Property
        ''' <summary>
        ''' Follows the same pattern as lat; for example, setting lat and lon but not ele on a new
        ''' object writes lat and lon only.
        ''' </summary>
        <XmlIgnore()>  _
        Public Property lon As Decimal
            Get
                Return plon
            End Get
            Set(value As Decimal)
                plon = value
                plonSpecified = True
            End Set
        End Property
        <XmlIgnore()>  _
        Public Property ele As Decimal
            Get
                Return pele
            End Get
            Set(value As Decimal)
                pele = value
                peleSpecified = True
            End Set
        End Property
        ''' <summary>
        ''' Setting visible = False still writes visible="false", because the setter makes the flag
        ''' True.
        ''' </summary>
        <XmlIgnore()>  _
        Public Property visible As Boolean
            Get
                Return pvisible
            End Get
            Set(value As Boolean)
                pvisible = value
                pvisibleSpecified = True
            End Set
        End Property
        <XmlIgnore()>  _
        Public Property selected As Boolean
            Get
                Return pselected
            End Get
            Set(value As Boolean)
                pselected = value
                pselectedSpecified = True
            End Set
        End Property
        <XmlIgnore()>  _
        Public Property mtPixDraw As Decimal
            Get
                Return pmtPixDraw
            End Get
            Set(value As Decimal)
                pmtPixDraw = value
                pmtPixDrawSpecified = True
            End Set
        End Property
        ''' <summary>
        ''' textShiftX and textShiftY follow the same rule with int attributes; the getter returns 0
        ''' when the attribute was absent, so check the Specified field to tell absent from zero.
        ''' </summary>
        <XmlIgnore()>  _
        Public Property textShiftX As Integer
            Get
                Return ptextShiftX
            End Get
            Set(value As Integer)
                ptextShiftX = value
                ptextShiftXSpecified = True
            End Set
        End Property
        <XmlIgnore()>  _
        Public Property textShiftY As Integer
            Get
                Return ptextShiftY
            End Get
            Set(value As Integer)
                ptextShiftY = value
                ptextShiftYSpecified = True
            End Set
        End Property
        <XmlIgnore()>  _
        Public Property textRotation As Decimal
            Get
                Return ptextRotation
            End Get
            Set(value As Decimal)
                ptextRotation = value
                ptextRotationSpecified = True
            End Set
        End Property
    End Class
    ''' <summary>
    ''' XmlRoot names the document element toponyms in the toponyms namespace and adds nothing else
    ''' to toponymsType, so an XmlSerializer built for this class reads and writes whole documents.
    ''' </summary>
    <System.Serializable(),  _
     XmlRoot(ElementName:="toponyms", [Namespace]:="http://www.belrifen.it/xsd/toponyms/1/1", IsNullable:=False)>  _
    Public Class toponyms
        Inherits toponymsType
    End Class
    End Namespace
#End If
