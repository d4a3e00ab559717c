' Models a GPX track segment: a list of trkpt elements, each mapped to wptType, and an optional
' extensions block whose children are kept as raw XML. XmlSerializer binds to the two public
' fields. The properties are hidden from it and create the list or the block on first read.
Namespace XsdGpx
    <System.Serializable(), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.topografix.com/GPX/1/1", TypeName:="trksegType"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class trksegType
        Inherits Object

        ''' <summary>
        ''' This is a flattened list, so points appear as sibling trkpt elements in collection order
        ''' with no wrapper.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("trkpt", GetType(wptType), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public ptrkptCollection As wptTypeCollection

        <System.Xml.Serialization.XmlElementAttribute("extensions", GetType(extensionsType23), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pextensions As extensionsType23

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property trkptCollection() As wptTypeCollection
            Get
                If (Me.ptrkptCollection Is Nothing) Then
                    Me.ptrkptCollection = New wptTypeCollection
                End If
                Return Me.ptrkptCollection
            End Get
            Set(ByVal Value As wptTypeCollection)
                Me.ptrkptCollection = Value
            End Set
        End Property

        ''' <summary>
        ''' Reading this creates an empty extensions object, which then serializes as an empty
        ''' extensions element. Test pextensions for Nothing to check presence without that effect.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property extensions() As extensionsType23
            Get
                If (Me.pextensions Is Nothing) Then
                    Me.pextensions = New extensionsType23
                End If
                Return Me.pextensions
            End Get
            Set(ByVal Value As extensionsType23)
                Me.pextensions = Value
            End Set
        End Property
    End Class


End Namespace
