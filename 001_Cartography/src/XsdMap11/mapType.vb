Imports Cartography.XsdMap

Namespace XsdMap11

    ''' <summary>
    ''' Content of a map 1.1 file, read only to be converted to the current map format. metadata,
    ''' size, proj, grid and altGrid use the XsdMap classes, as the 1.1 collections do.
    ''' </summary>
    <System.Serializable(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="mapType", [Namespace]:="http://www.belrifen.it/xsd/map/1/1"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class mapType

        ''' <summary>
        ''' The fields carry the XML mapping and the matching properties are marked XmlIgnore, so
        ''' XmlSerializer reads and writes each value once, through the field; a new mapped value
        ''' needs its attributes on a public field, not on a property.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="version", DataType:="string"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pversion As String

        ''' <summary>
        ''' An absent creator attribute leaves this field Nothing, and the creator property then
        ''' returns Nothing, because string values get no default.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="creator", DataType:="string"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pcreator As String

        ''' <summary>
        ''' Element fields are written in the order they are declared here, so moving a field
        ''' changes the element order of any document this class writes; IsNullable False means a
        ''' Nothing field is left out rather than written as a nil element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(metadataType), ElementName:="metadata", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pmetadata As metadataType

        ''' <summary>
        ''' When the filename element is absent this stays Nothing; unlike the complex members, the
        ''' filename property does not replace it with a default.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="filename", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/map/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pfilename As String

        <System.Xml.Serialization.XmlElementAttribute(GetType(sizeType), ElementName:="size", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public psize As sizeType

        ''' <summary>
        ''' The datum and projectionPredef strings are stored as read, with no check against proj,
        ''' so any consistency between them is left to the code that converts this map.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(ElementName:="datum", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/map/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pdatum As String

        <System.Xml.Serialization.XmlElementAttribute(ElementName:="projectionPredef", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/map/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pprojectionPredef As String

        ''' <summary>
        ''' projType is qualified with XsdMap here, while the other complex members name their types
        ''' without a namespace.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(XsdMap.projType), ElementName:="proj", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pproj As XsdMap.projType

        ''' <summary>
        ''' gridType and altGridType are mapped to separate elements, so a file can hold either,
        ''' both or neither, each of which is read on its own.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(GetType(gridType), ElementName:="grid", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pgrid As gridType

        <System.Xml.Serialization.XmlElementAttribute(GetType(altGridType), ElementName:="altGrid", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public paltGrid As altGridType

        <System.Xml.Serialization.XmlElementAttribute(GetType(grefType), ElementName:="gref", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pgref As grefType

        <System.Xml.Serialization.XmlElementAttribute(GetType(vectType), ElementName:="vect", IsNullable:=False, Form:=System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/map/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pvect As vectType

        ''' <summary>
        ''' version is a plain pass-through to pversion with no default: an older file without the
        ''' attribute yields Nothing, and callers must handle that.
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

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property metadata() As metadataType
            Get
                ' The getter creates an empty metadataType on first read, so it never returns
                ' Nothing. That object stays in the field: after reading metadata on a new mapType
                ' and then serializing it, the output holds an empty metadata element. To test
                ' whether the file had metadata, check pmetadata instead.
                If (Me.pmetadata Is Nothing) Then
                    Me.pmetadata = New metadataType
                End If
                Return Me.pmetadata
            End Get
            Set(ByVal Value As metadataType)
                ' Setting Nothing clears the field, but the next read of metadata puts a new empty
                ' object back.
                Me.pmetadata = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property filename() As String
            Get
                ' filename returns whatever was read, including Nothing when the element was
                ' missing.
                Return Me.pfilename
            End Get
            Set(ByVal Value As String)
                Me.pfilename = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property size() As sizeType
            Get
                ' Like metadata, size is created lazily. Reading it during conversion cannot fail
                ' on a missing element, but it silently stands in an empty sizeType whose values
                ' are the type's defaults.
                If (Me.psize Is Nothing) Then
                    Me.psize = New sizeType
                End If
                Return Me.psize
            End Get
            Set(ByVal Value As sizeType)
                Me.psize = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property datum() As String
            Get
                ' datum has no default, so a missing element comes through as Nothing.
                Return Me.pdatum
            End Get
            Set(ByVal Value As String)
                Me.pdatum = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property projectionPredef() As String
            Get
                ' projectionPredef is returned unchanged; an empty element gives an empty string
                ' and an absent one gives Nothing.
                Return Me.pprojectionPredef
            End Get
            Set(ByVal Value As String)
                Me.pprojectionPredef = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property proj() As XsdMap.projType
            Get
                ' A new projType is created when the file had no proj element, so the caller
                ' always gets an object, though it may carry no projection data; pproj tells
                ' whether one was read.
                If (Me.pproj Is Nothing) Then
                    Me.pproj = New XsdMap.projType
                End If
                Return Me.pproj
            End Get
            Set(ByVal Value As XsdMap.projType)
                Me.pproj = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property grid() As gridType
            Get
                ' grid is created lazily on first read, so a check of grid itself can never tell
                ' that the file had no grid; test pgrid for that.
                If (Me.pgrid Is Nothing) Then
                    Me.pgrid = New gridType
                End If
                Return Me.pgrid
            End Get
            Set(ByVal Value As gridType)
                Me.pgrid = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property altGrid() As altGridType
            Get
                ' altGrid behaves like grid: the first read of an absent element stores a new
                ' empty altGridType, which a later serialization would write out.
                If (Me.paltGrid Is Nothing) Then
                    Me.paltGrid = New altGridType
                End If
                Return Me.paltGrid
            End Get
            Set(ByVal Value As altGridType)
                Me.paltGrid = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property gref() As grefType
            Get
                ' gref is filled on first access, so calling code can reach its members without a
                ' null check; presence in the source file shows only through pgref.
                If (Me.pgref Is Nothing) Then
                    Me.pgref = New grefType
                End If
                Return Me.pgref
            End Get
            Set(ByVal Value As grefType)
                Me.pgref = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property vect() As vectType
            Get
                ' vect is the last lazily created member; as with the others, reading it has the
                ' side effect of storing a new object that persists in the instance.
                If (Me.pvect Is Nothing) Then
                    Me.pvect = New vectType
                End If
                Return Me.pvect
            End Get
            Set(ByVal Value As vectType)
                Me.pvect = Value
            End Set
        End Property
    End Class

End Namespace
