Namespace XsdGpx
    ''' <summary>
    ''' Track extensions, shaped like the route ones but holding trkoptions. Elements from
    ''' namespaces not listed here are skipped on read, so a load and save drops them.
    ''' </summary>
    <System.Serializable(), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.topografix.com/GPX/1/1", TypeName:="extensionsTrkType"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class extensionsTrkType
        Inherits Object

        ''' <summary>
        ''' The line and text elements belong to the gpx_style 0.2 namespace, while trkoptions
        ''' belongs to a separate namespace. Each field is matched by its element name and namespace
        ''' together, and each holds a single object rather than a collection.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("line", GetType(Cartography.XsdGpxStyle.line), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.topografix.com/GPX/gpx_style/0/2"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pline As Cartography.XsdGpxStyle.line

        <System.Xml.Serialization.XmlElementAttribute("text", GetType(Cartography.XsdGpxStyle.text), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.topografix.com/GPX/gpx_style/0/2"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public ptext As Cartography.XsdGpxStyle.text

        ''' <summary>
        ''' IsNullable False on all three fields means a field left as Nothing is written as no
        ''' element at all. Only the getters below turn an absent element into an empty one.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("trkoptions", GetType(Cartography.XsdGpxOkmap.trkoptions), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.okmap.it/xsd/gpx_okmap/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public ptrkoptions As Cartography.XsdGpxOkmap.trkoptions

        ''' <summary>
        ''' XmlIgnore keeps these properties out of serialization, so each element is written once,
        ''' from its p-field, and never a second time through the property.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property line() As Cartography.XsdGpxStyle.line
            Get
                ' Each getter creates its object on first read. A non-null field is always
                ' serialized, so reading line, text or trkoptions adds an empty element on the
                ' next write.
                If (Me.pline Is Nothing) Then
                    Me.pline = New Cartography.XsdGpxStyle.line
                End If
                Return Me.pline
            End Get
            Set(ByVal Value As Cartography.XsdGpxStyle.line)
                ' The setter accepts Nothing, which clears the field so the line element is
                ' dropped on the next write. This is how to undo an empty element created by
                ' reading the getter.
                Me.pline = Value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property text() As Cartography.XsdGpxStyle.text
            Get
                ' Text follows the same pattern as line: any read, even one made only to test a
                ' member, leaves a text element behind for the next write.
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
        Public Property trkoptions() As Cartography.XsdGpxOkmap.trkoptions
            Get
                ' To check whether a track carries trkoptions without creating one, test
                ' ptrkoptions for Nothing directly instead of calling this getter.
                If (Me.ptrkoptions Is Nothing) Then
                    Me.ptrkoptions = New Cartography.XsdGpxOkmap.trkoptions
                End If
                ' The getter returns the instance stored in the field, so changes made through it
                ' are serialized without calling the setter.
                Return Me.ptrkoptions
            End Get
            Set(ByVal Value As Cartography.XsdGpxOkmap.trkoptions)
                Me.ptrkoptions = Value
            End Set
        End Property
    End Class


End Namespace
