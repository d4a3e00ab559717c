Namespace XsdProjectionPresets

    ''' <summary>
    ''' Maps the presets list through XmlType only, so the name of the element it appears under
    ''' comes from whatever member or root refers to it. Its version and creator become attributes,
    ''' and each preset becomes a repeated projectionPreset child.
    ''' </summary>
    <System.Serializable(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="projectionPresetsType", [Namespace]:="http://www.belrifen.it/xsd/projectionPresets/1/1"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class projectionPresetsType

        ''' <summary>
        ''' Both string attributes are omitted when Nothing, and no format is checked for version.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="version", DataType:="string"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pversion As String

        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="creator", DataType:="string"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pcreator As String

        ''' <summary>
        ''' XmlElement on a collection, with no XmlArray, writes the presets as repeated
        ''' projectionPreset elements directly under this element with no wrapper. A Nothing field
        ''' and an empty collection therefore both produce no preset elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(projectionPresetType), ElementName:="projectionPreset", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/projectionPresets/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pprojectionPresetCollection As projectionPresetTypeCollection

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
        Public Property projectionPresetCollection() As projectionPresetTypeCollection
            Get
                ' Lazy creation lets callers Add straight away. Because an empty collection writes
                ' nothing, creating it here does not change the output.
                If (Me.pprojectionPresetCollection Is Nothing) Then
                    Me.pprojectionPresetCollection = New projectionPresetTypeCollection
                End If
                Return Me.pprojectionPresetCollection
            End Get
            Set(ByVal Value As projectionPresetTypeCollection)
                Me.pprojectionPresetCollection = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' An ArrayList with a typed Add and a typed Item on top. The inherited untyped members still
    ''' accept any object, and the typed Item getter throws InvalidCastException for an element that
    ''' is not a projectionPresetType.
    ''' </summary>
    <System.Serializable(), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class projectionPresetTypeCollection
        Inherits System.Collections.ArrayList

        ''' <summary>
        ''' Returns the instance passed in, so a caller can create, add and keep a reference to an
        ''' item in one expression.
        ''' </summary>
        Public Overloads Function Add(ByVal obj As projectionPresetType) As projectionPresetType
            MyBase.Add(obj)
            Return obj
        End Function

        ''' <summary>
        ''' Shadows rather than Overrides, so code that holds the list as an ArrayList calls the
        ''' base Item and gets Object back.
        ''' </summary>
        Default Public Shadows Property Item(ByVal index As Integer) As projectionPresetType
            Get
                Return CType(MyBase.Item(index), projectionPresetType)
            End Get
            Set(ByVal Value As projectionPresetType)
                MyBase.Item(index) = Value
            End Set
        End Property
    End Class

    <System.Serializable(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="linkType", [Namespace]:="http://www.belrifen.it/xsd/projectionPresets/1/1"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class linkType

        ''' <summary>
        ''' The anyURI data type is held in a String and written as the href attribute, which is
        ''' omitted when Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="href", DataType:="anyURI"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public phref As String

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property href() As String
            Get
                Return Me.phref
            End Get
            Set(ByVal Value As String)
                Me.phref = Value
            End Set
        End Property
    End Class

    <System.Serializable(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="emailType", [Namespace]:="http://www.belrifen.it/xsd/projectionPresets/1/1"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class emailType

        ''' <summary>
        ''' id and domain are two separate string attributes, each omitted when Nothing; nothing in
        ''' this class joins or validates them.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="id", DataType:="string"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pid As String

        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="domain", DataType:="string"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pdomain As String

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property id() As String
            Get
                Return Me.pid
            End Get
            Set(ByVal Value As String)
                Me.pid = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property domain() As String
            Get
                Return Me.pdomain
            End Get
            Set(ByVal Value As String)
                Me.pdomain = Value
            End Set
        End Property
    End Class

End Namespace
