' Models an extensions element with a style text block, an options block and a track point
' extension, each bound to its own namespace. XmlSerializer binds to the three public fields as
' qualified child elements. The properties are hidden from the serializer; they hand back the same
' objects and create an empty one on first read. Any extension child outside these three names and
' namespaces has no member here, so it is skipped on read and is not written back.
Namespace XsdGpx
    <System.Serializable(), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.topografix.com/GPX/1/1", TypeName:="extensionsWptType"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class extensionsWptType
        Inherits Object

        <System.Xml.Serialization.XmlElementAttribute("text", GetType(Cartography.XsdGpxStyle.text), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.topografix.com/GPX/gpx_style/0/2"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public ptext As Cartography.XsdGpxStyle.text

        <System.Xml.Serialization.XmlElementAttribute("wptoptions", GetType(Cartography.XsdGpxOkmap.wptoptions), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.okmap.it/xsd/gpx_okmap/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pwptoptions As Cartography.XsdGpxOkmap.wptoptions

        ''' <summary>
        ''' Matching uses both the element name and this namespace. An element called
        ''' TrackPointExtension in any other namespace does not bind here and is skipped.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("TrackPointExtension", GetType(Cartography.XsdTrackPointExtension.TrackPointExtension), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.garmin.com/xmlschemas/TrackPointExtension/v2"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pTrackPointExtension As Cartography.XsdTrackPointExtension.TrackPointExtension

        ''' <summary>
        ''' Even callers that only read get a new text object stored, and that object then appears
        ''' in the output as an empty element.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property text() As Cartography.XsdGpxStyle.text
            Get
                If (Me.ptext Is Nothing) Then
                    Me.ptext = New Cartography.XsdGpxStyle.text
                End If
                Return Me.ptext
            End Get
            Set(ByVal Value As Cartography.XsdGpxStyle.text)
                Me.ptext = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property wptoptions() As Cartography.XsdGpxOkmap.wptoptions
            Get
                If (Me.pwptoptions Is Nothing) Then
                    Me.pwptoptions = New Cartography.XsdGpxOkmap.wptoptions
                End If
                Return Me.pwptoptions
            End Get
            Set(ByVal Value As Cartography.XsdGpxOkmap.wptoptions)
                Me.pwptoptions = Value
            End Set
        End Property

        ''' <summary>
        ''' Reading this on a point with no extension creates one, which then serializes as an empty
        ''' element. Check pTrackPointExtension for Nothing when you only want to test presence.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property TrackPointExtension() As Cartography.XsdTrackPointExtension.TrackPointExtension
            Get
                If (Me.pTrackPointExtension Is Nothing) Then
                    Me.pTrackPointExtension = New Cartography.XsdTrackPointExtension.TrackPointExtension
                End If
                Return Me.pTrackPointExtension
            End Get
            Set(ByVal Value As Cartography.XsdTrackPointExtension.TrackPointExtension)
                Me.pTrackPointExtension = Value
            End Set
        End Property
    End Class


End Namespace
