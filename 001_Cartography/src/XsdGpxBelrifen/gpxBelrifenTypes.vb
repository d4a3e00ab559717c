' XML-serializable types for extension elements of GPX data. extensionsType keeps, through
' XmlAnyElement, every child element that has no member of its own, so those elements are read and
' written back unchanged. trackProxCircleType holds a width in metres and a gpx_style fill. The
' serializer reads and writes the public p-prefixed fields; the XmlIgnore properties wrap them for
' code.
Imports System.Diagnostics.CodeAnalysis
Imports System.Xml.Serialization
Imports System.Xml.Schema
Imports System.ComponentModel

Namespace XsdGpxBelrifen

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="extensionsType", [Namespace]:="http://www.belrifen.it/xsd/gpx_belrifen/1/1"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Public Class extensionsType

        '''<remarks/>
        <System.Xml.Serialization.XmlAnyElementAttribute()> _
        Public Any() As System.Xml.XmlElement

    End Class

    ''' <summary>
    ''' XmlSerializer pairs pwidthMeters with the Boolean field named after it plus "Specified":
    ''' widthMeters is written only while that flag is True, and reading sets it when the element is
    ''' present.
    ''' </summary>
    <SerializableAttribute(), _
    CodeAnalysis.SuppressMessageAttribute("Microsoft.Design", "CA1034:NestedTypesShouldNotBeVisible"), _
    CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1019:DefineAccessorsForAttributeArguments"), _
    XmlTypeAttribute(TypeName:="trackProxCircleType", [Namespace]:="http://www.belrifen.it/xsd/gpx_belrifen/1/1"), _
    EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
    Public Class trackProxCircleType

        '''<remarks/>
        <XmlElementAttribute(ElementName:="widthMeters", IsNullable:=False, Form:=XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/gpx_belrifen/1/1"), _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public pwidthMeters As Decimal

        '''<remarks/>
        <XmlIgnoreAttribute, _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public pwidthMetersSpecified As Boolean

        '''<remarks/>
        <XmlElementAttribute(Type:=GetType(XsdGpxStyle.fill), ElementName:="fill", IsNullable:=False, Form:=XmlSchemaForm.Qualified, [Namespace]:="http://www.topografix.com/GPX/gpx_style/0/2"), _
         EditorBrowsableAttribute(EditorBrowsableState.Advanced)> _
        Public pfill As XsdGpxStyle.fill

        ''' <remarks/>
        <XmlIgnore()> _
        Public Property widthMeters() As Decimal
            Get
                Return Me.pwidthMeters
            End Get
            Set(ByVal value As Decimal)
                ' Setting through the property marks the width as present, so even a width of 0 is
                ' written; assigning pwidthMeters directly does not.
                Me.pwidthMeters = value
                Me.pwidthMetersSpecified = True
            End Set
        End Property

        '''<remarks/>
        <XmlIgnore()> _
        Public Property fill() As XsdGpxStyle.fill
            Get
                ' The first read creates an empty fill, so from then on a fill element is written;
                ' a fill set to Nothing is left out again.
                If Me.pfill Is Nothing Then Me.pfill = New XsdGpxStyle.fill
                Return Me.pfill
            End Get
            Set(ByVal value As XsdGpxStyle.fill)
                Me.pfill = value
            End Set
        End Property
    End Class

End Namespace
