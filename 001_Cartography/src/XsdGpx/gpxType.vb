Namespace XsdGpx

    ''' <summary>
    ''' Content of a gpx element: version and creator attributes, then metadata, waypoints, routes,
    ''' tracks and extensions in the GPX 1.1 order. The root element is the gpx class.
    ''' </summary>
    <System.Serializable(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="gpxType", [Namespace]:="http://www.topografix.com/GPX/1/1"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class gpxType

        ''' <summary>
        ''' version and creator are attributes of the gpx element, not child elements. Nothing here
        ''' fills them in, and the serializer leaves out either one while it is Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="version", DataType:="string"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pversion As String

        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="creator", DataType:="string"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pcreator As String

        ''' <summary>
        ''' XmlSerializer writes these fields in declaration order: metadata, wpt, rte, trk,
        ''' extensions. Moving a declaration changes the element order written. A pmetadata of
        ''' Nothing writes no metadata element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(metadataType), ElementName:="metadata", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pmetadata As metadataType

        ''' <summary>
        ''' Each waypoint is written as a wpt element directly under gpx, with no wrapper. The
        ''' GetType argument names the item type of the untyped ArrayList.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(wptType), ElementName:="wpt", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pwptCollection As wptTypeCollection

        ''' <summary>
        ''' Routes and tracks follow the same pattern as waypoints, as repeated rte and trk
        ''' elements. Each collection is written only when it holds items.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(rteType), ElementName:="rte", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public prteCollection As rteTypeCollection

        <System.Xml.Serialization.XmlElementAttribute(GetType(trkType), ElementName:="trk", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public ptrkCollection As trkTypeCollection

        ''' <summary>
        ''' extensionsType2 carries arbitrary child elements in its Any array. Those elements pass
        ''' through reading and writing without being interpreted.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(extensionsType2), ElementName:="extensions", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pextensions As extensionsType2

        ''' <summary>
        ''' version and creator are plain pass-throughs with no check on the version text.
        ''' </summary>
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

        ''' <summary>
        ''' Reading metadata creates an empty metadataType, and the serializer works on the field.
        ''' As a result, reading the property only to test it makes an empty metadata element appear
        ''' on the next write. Compare pmetadata to Nothing to test without that effect.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property metadata() As metadataType
            Get
                If (Me.pmetadata Is Nothing) Then
                    Me.pmetadata = New metadataType
                End If
                Return Me.pmetadata
            End Get
            Set(ByVal Value As metadataType)
                Me.pmetadata = Value
            End Set
        End Property

        ''' <summary>
        ''' Like the other collection getters, this one creates an empty collection on first read.
        ''' Unlike metadata and extensions, an empty collection writes nothing, so reading it has no
        ''' effect on the output.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property wptCollection() As wptTypeCollection
            Get
                If (Me.pwptCollection Is Nothing) Then
                    Me.pwptCollection = New wptTypeCollection
                End If
                Return Me.pwptCollection
            End Get
            Set(ByVal Value As wptTypeCollection)
                Me.pwptCollection = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property rteCollection() As rteTypeCollection
            Get
                If (Me.prteCollection Is Nothing) Then
                    Me.prteCollection = New rteTypeCollection
                End If
                Return Me.prteCollection
            End Get
            Set(ByVal Value As rteTypeCollection)
                Me.prteCollection = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property trkCollection() As trkTypeCollection
            Get
                If (Me.ptrkCollection Is Nothing) Then
                    Me.ptrkCollection = New trkTypeCollection
                End If
                Return Me.ptrkCollection
            End Get
            Set(ByVal Value As trkTypeCollection)
                Me.ptrkCollection = Value
            End Set
        End Property

        ''' <summary>
        ''' A read of extensions leaves an empty extensionsType2 in the field. That is written as an
        ''' empty extensions element, as with metadata.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property extensions() As extensionsType2
            Get
                If (Me.pextensions Is Nothing) Then
                    Me.pextensions = New extensionsType2
                End If
                Return Me.pextensions
            End Get
            Set(ByVal Value As extensionsType2)
                Me.pextensions = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Metadata of a GPX file; bounds holds the extent of its points.
    ''' </summary>
    <System.Serializable(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="metadataType", [Namespace]:="http://www.topografix.com/GPX/1/1"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class metadataType

        ''' <summary>
        ''' name and desc are plain text elements written in field order. Each is left out while
        ''' Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="name", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pname As String

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="desc", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pdesc As String

        <System.Xml.Serialization.XmlElementAttribute(GetType(personType), ElementName:="author", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pauthor As personType

        <System.Xml.Serialization.XmlElementAttribute(GetType(copyrightType), ElementName:="copyright", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pcopyright As copyrightType

        ''' <summary>
        ''' Links are repeated link elements with no wrapper, in list order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(linkType), ElementName:="link", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public plinkCollection As linkTypeCollection

        ''' <summary>
        ''' ptime is a value type, so it can never be Nothing. ptimeSpecified, found by the
        ''' serializer through the field name plus "Specified", decides whether the time element is
        ''' written. On reading, the serializer sets it True when time is present.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="time", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="dateTime", [Namespace]:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public ptime As DateTime

        ''' <summary>
        ''' XmlIgnore keeps the flag itself from being written as an element. It is still public so
        ''' callers can clear it.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute(), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public ptimeSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="keywords", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pkeywords As String

        ''' <summary>
        ''' bounds holds one boundsType element. A pbounds of Nothing writes no bounds element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(boundsType), ElementName:="bounds", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pbounds As boundsType

        <System.Xml.Serialization.XmlElementAttribute(GetType(extensionsType2), ElementName:="extensions", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pextensions As extensionsType2

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property name() As String
            Get
                Return Me.pname
            End Get
            Set(ByVal Value As String)
                Me.pname = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property desc() As String
            Get
                Return Me.pdesc
            End Get
            Set(ByVal Value As String)
                Me.pdesc = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property author() As personType
            Get
                If (Me.pauthor Is Nothing) Then
                    Me.pauthor = New personType
                End If
                Return Me.pauthor
            End Get
            Set(ByVal Value As personType)
                Me.pauthor = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property copyright() As copyrightType
            Get
                If (Me.pcopyright Is Nothing) Then
                    Me.pcopyright = New copyrightType
                End If
                Return Me.pcopyright
            End Get
            Set(ByVal Value As copyrightType)
                Me.pcopyright = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property linkCollection() As linkTypeCollection
            Get
                If (Me.plinkCollection Is Nothing) Then
                    Me.plinkCollection = New linkTypeCollection
                End If
                Return Me.plinkCollection
            End Get
            Set(ByVal Value As linkTypeCollection)
                Me.plinkCollection = Value
            End Set
        End Property

        ''' <summary>
        ''' The getter returns ptime whatever the flag holds, so a file without time reads as the
        ''' default DateTime. Setting the property marks time as present, even for that default
        ''' value. Assigning ptime directly does not.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property time() As DateTime
            Get
                Return Me.ptime
            End Get
            Set(ByVal Value As DateTime)
                Me.ptime = Value
                ' This line is what makes a value assigned through the property appear in the
                ' output. To drop time again, set ptimeSpecified to False.
                Me.ptimeSpecified = True
            End Set
        End Property

        ''' <summary>
        ''' keywords is a single string stored as given. Any splitting into separate keywords is
        ''' left to the caller.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property keywords() As String
            Get
                Return Me.pkeywords
            End Get
            Set(ByVal Value As String)
                Me.pkeywords = Value
            End Set
        End Property

        ''' <summary>
        ''' As with author, reading bounds creates an empty boundsType. That object is then written
        ''' as an empty bounds element.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property bounds() As boundsType
            Get
                If (Me.pbounds Is Nothing) Then
                    Me.pbounds = New boundsType
                End If
                Return Me.pbounds
            End Get
            Set(ByVal Value As boundsType)
                Me.pbounds = Value
            End Set
        End Property

        ''' <summary>
        ''' Reading extensions stores an empty extensionsType2, which is then written as an empty
        ''' extensions element.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property extensions() As extensionsType2
            Get
                If (Me.pextensions Is Nothing) Then
                    Me.pextensions = New extensionsType2
                End If
                Return Me.pextensions
            End Get
            Set(ByVal Value As extensionsType2)
                Me.pextensions = Value
            End Set
        End Property
    End Class

End Namespace
