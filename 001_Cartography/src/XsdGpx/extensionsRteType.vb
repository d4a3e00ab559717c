' Models a route extensions element carrying a style line, a style text block and an options
' block, each from a namespace other than the GPX one. XmlSerializer reads and writes the three
' public fields as qualified child elements. The matching properties are hidden from the
' serializer and create an empty child object the first time they are read. Extension children
' under any other name or namespace have no member here, so the serializer skips them on read and
' they are not written back.
Namespace XsdGpx
    <System.Serializable(), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.topografix.com/GPX/1/1", TypeName:="extensionsRteType"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class extensionsRteType
        Inherits Object

        ''' <summary>
        ''' With IsNullable False, a field left as Nothing produces no element at all rather than an
        ''' xsi:nil one.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("line", GetType(Cartography.XsdGpxStyle.line), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.topografix.com/GPX/gpx_style/0/2"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pline As Cartography.XsdGpxStyle.line

        <System.Xml.Serialization.XmlElementAttribute("text", GetType(Cartography.XsdGpxStyle.text), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.topografix.com/GPX/gpx_style/0/2"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public ptext As Cartography.XsdGpxStyle.text

        <System.Xml.Serialization.XmlElementAttribute("rteoptions", GetType(Cartography.XsdGpxOkmap.rteoptions), Form:=System.Xml.Schema.XmlSchemaForm.Qualified, IsNullable:=False, Namespace:="http://www.okmap.it/xsd/gpx_okmap/1/1"), _
         System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public prteoptions As Cartography.XsdGpxOkmap.rteoptions

        ''' <summary>
        ''' Reading this property while pline is Nothing stores a new empty line, so a later
        ''' serialization writes an empty line element. Test pline directly to check for presence
        ''' without that side effect.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property line() As Cartography.XsdGpxStyle.line
            Get
                If (Me.pline Is Nothing) Then
                    Me.pline = New Cartography.XsdGpxStyle.line
                End If
                Return Me.pline
            End Get
            Set(ByVal Value As Cartography.XsdGpxStyle.line)
                Me.pline = Value
            End Set
        End Property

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

        ''' <summary>
        ''' This uses the same lazy creation as line. Assigning Nothing removes the element from the
        ''' output until the getter is read again.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property rteoptions() As Cartography.XsdGpxOkmap.rteoptions
            Get
                If (Me.prteoptions Is Nothing) Then
                    Me.prteoptions = New Cartography.XsdGpxOkmap.rteoptions
                End If
                Return Me.prteoptions
            End Get
            Set(ByVal Value As Cartography.XsdGpxOkmap.rteoptions)
                Me.prteoptions = Value
            End Set
        End Property
    End Class


End Namespace
