Namespace XsdProjectionPresets
    '''<remarks/>
    <Global.System.SerializableAttribute()> _
    <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    <Global.System.Xml.Serialization.XmlTypeAttribute(TypeName:="personType", [Namespace]:="http://www.belrifen.it/xsd/projectionPresets/1/1")> _
    Public Class personType

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlElementAttribute(ElementName:="name", IsNullable:=false, Form:=Global.System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/projectionPresets/1/1")> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pname As String

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlElementAttribute(GetType(emailType), ElementName:="email", IsNullable:=false, Form:=Global.System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/projectionPresets/1/1")> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pemail As emailType

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlElementAttribute(GetType(linkType), ElementName:="link", IsNullable:=false, Form:=Global.System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/projectionPresets/1/1")> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public plink As linkType

        ''' <remarks/>
        <Global.System.Xml.Serialization.XmlIgnore()> _
        Public Property name() As String
            Get
                Return Me.pname
            End Get
            Set(ByVal value As String)
                Me.pname = value
            End Set
        End Property

        ''' <remarks/>
        <Global.System.Xml.Serialization.XmlIgnore()> _
        Public Property email() As emailType
            Get
                If (Me.pemail Is Nothing) Then
                    Me.pemail = New emailType
                End If
                Return Me.pemail
            End Get
            Set(ByVal value As emailType)
                Me.pemail = value
            End Set
        End Property

        ''' <remarks/>
        <Global.System.Xml.Serialization.XmlIgnore()> _
        Public Property link() As linkType
            Get
                If (Me.plink Is Nothing) Then
                    Me.plink = New linkType
                End If
                Return Me.plink
            End Get
            Set(ByVal value As linkType)
                Me.plink = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <Global.System.SerializableAttribute()> _
    <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    <Global.System.Xml.Serialization.XmlTypeAttribute(TypeName:="projectionPresetType", [Namespace]:="http://www.belrifen.it/xsd/projectionPresets/1/1")> _
    Public Class projectionPresetType

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlElementAttribute(ElementName:="idProjectionPreset", IsNullable:=false, Form:=Global.System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.belrifen.it/xsd/projectionPresets/1/1")> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pidProjectionPreset As Integer

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlIgnoreAttribute()> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pidProjectionPresetSpecified As Boolean

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlElementAttribute(ElementName:="name", IsNullable:=false, Form:=Global.System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/projectionPresets/1/1")> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pname As String

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlElementAttribute(ElementName:="idProjectionConv", IsNullable:=false, Form:=Global.System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.belrifen.it/xsd/projectionPresets/1/1")> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pidProjectionConv As Integer

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlIgnoreAttribute()> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pidProjectionConvSpecified As Boolean

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlElementAttribute(ElementName:="projectionConv", IsNullable:=false, Form:=Global.System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/projectionPresets/1/1")> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pprojectionConv As String

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlElementAttribute(ElementName:="idArea", IsNullable:=false, Form:=Global.System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.belrifen.it/xsd/projectionPresets/1/1")> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pidArea As Integer

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlIgnoreAttribute()> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pidAreaSpecified As Boolean

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlElementAttribute(ElementName:="area", IsNullable:=false, Form:=Global.System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/projectionPresets/1/1")> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public parea As String

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlElementAttribute(ElementName:="idDatum", IsNullable:=false, Form:=Global.System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.belrifen.it/xsd/projectionPresets/1/1")> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pidDatum As Integer

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlIgnoreAttribute()> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pidDatumSpecified As Boolean

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlElementAttribute(ElementName:="datum", IsNullable:=false, Form:=Global.System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/projectionPresets/1/1")> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pdatum As String

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlElementAttribute(GetType(projectionType), ElementName:="projection", IsNullable:=false, Form:=Global.System.Xml.Schema.XmlSchemaForm.Qualified, [Namespace]:="http://www.belrifen.it/xsd/projectionPresets/1/1")> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pprojection As projectionType

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlElementAttribute(ElementName:="deprecated", IsNullable:=false, Form:=Global.System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="boolean", [Namespace]:="http://www.belrifen.it/xsd/projectionPresets/1/1")> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pdeprecated As Boolean

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlIgnoreAttribute()> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pdeprecatedSpecified As Boolean

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlElementAttribute(ElementName:="nameECW", IsNullable:=false, Form:=Global.System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/projectionPresets/1/1")> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pnameECW As String

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlElementAttribute(ElementName:="nameOzi", IsNullable:=false, Form:=Global.System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/projectionPresets/1/1")> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pnameOzi As String

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlElementAttribute(ElementName:="nameCompeGPS", IsNullable:=false, Form:=Global.System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/projectionPresets/1/1")> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pnameCompeGPS As String

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlElementAttribute(ElementName:="nameTrackMaker", IsNullable:=false, Form:=Global.System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/projectionPresets/1/1")> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pnameTrackMaker As String

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlElementAttribute(ElementName:="nameOruxMap", IsNullable:=false, Form:=Global.System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/projectionPresets/1/1")> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pnameOruxMap As String

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlElementAttribute(ElementName:="nameOkMap11", IsNullable:=false, Form:=Global.System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/projectionPresets/1/1")> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pnameOkMap11 As String

        ''' <remarks/>
        <Global.System.Xml.Serialization.XmlIgnore()> _
        Public Property idProjectionPreset() As Integer
            Get
                Return Me.pidProjectionPreset
            End Get
            Set(ByVal value As Integer)
                Me.pidProjectionPreset = value
                Me.pidProjectionPresetSpecified = True
            End Set
        End Property

        ''' <remarks/>
        <Global.System.Xml.Serialization.XmlIgnore()> _
        Public Property name() As String
            Get
                Return Me.pname
            End Get
            Set(ByVal value As String)
                Me.pname = value
            End Set
        End Property

        ''' <remarks/>
        <Global.System.Xml.Serialization.XmlIgnore()> _
        Public Property idProjectionConv() As Integer
            Get
                Return Me.pidProjectionConv
            End Get
            Set(ByVal value As Integer)
                Me.pidProjectionConv = value
                Me.pidProjectionConvSpecified = True
            End Set
        End Property

        ''' <remarks/>
        <Global.System.Xml.Serialization.XmlIgnore()> _
        Public Property projectionConv() As String
            Get
                Return Me.pprojectionConv
            End Get
            Set(ByVal value As String)
                Me.pprojectionConv = value
            End Set
        End Property

        ''' <remarks/>
        <Global.System.Xml.Serialization.XmlIgnore()> _
        Public Property idArea() As Integer
            Get
                Return Me.pidArea
            End Get
            Set(ByVal value As Integer)
                Me.pidArea = value
                Me.pidAreaSpecified = True
            End Set
        End Property

        ''' <remarks/>
        <Global.System.Xml.Serialization.XmlIgnore()> _
        Public Property area() As String
            Get
                Return Me.parea
            End Get
            Set(ByVal value As String)
                Me.parea = value
            End Set
        End Property

        ''' <remarks/>
        <Global.System.Xml.Serialization.XmlIgnore()> _
        Public Property idDatum() As Integer
            Get
                Return Me.pidDatum
            End Get
            Set(ByVal value As Integer)
                Me.pidDatum = value
                Me.pidDatumSpecified = True
            End Set
        End Property

        ''' <remarks/>
        <Global.System.Xml.Serialization.XmlIgnore()> _
        Public Property datum() As String
            Get
                Return Me.pdatum
            End Get
            Set(ByVal value As String)
                Me.pdatum = value
            End Set
        End Property

        ''' <remarks/>
        <Global.System.Xml.Serialization.XmlIgnore()> _
        Public Property projection() As projectionType
            Get
                If (Me.pprojection Is Nothing) Then
                    Me.pprojection = New projectionType
                End If
                Return Me.pprojection
            End Get
            Set(ByVal value As projectionType)
                Me.pprojection = value
            End Set
        End Property

        ''' <remarks/>
        <Global.System.Xml.Serialization.XmlIgnore()> _
        Public Property deprecated() As Boolean
            Get
                Return Me.pdeprecated
            End Get
            Set(ByVal value As Boolean)
                Me.pdeprecated = value
                Me.pdeprecatedSpecified = True
            End Set
        End Property

        ''' <remarks/>
        <Global.System.Xml.Serialization.XmlIgnore()> _
        Public Property nameECW() As String
            Get
                Return Me.pnameECW
            End Get
            Set(ByVal value As String)
                Me.pnameECW = value
            End Set
        End Property

        ''' <remarks/>
        <Global.System.Xml.Serialization.XmlIgnore()> _
        Public Property nameOzi() As String
            Get
                Return Me.pnameOzi
            End Get
            Set(ByVal value As String)
                Me.pnameOzi = value
            End Set
        End Property

        ''' <remarks/>
        <Global.System.Xml.Serialization.XmlIgnore()> _
        Public Property nameCompeGPS() As String
            Get
                Return Me.pnameCompeGPS
            End Get
            Set(ByVal value As String)
                Me.pnameCompeGPS = value
            End Set
        End Property

        ''' <remarks/>
        <Global.System.Xml.Serialization.XmlIgnore()> _
        Public Property nameTrackMaker() As String
            Get
                Return Me.pnameTrackMaker
            End Get
            Set(ByVal value As String)
                Me.pnameTrackMaker = value
            End Set
        End Property

        ''' <remarks/>
        <Global.System.Xml.Serialization.XmlIgnore()> _
        Public Property nameOruxMap() As String
            Get
                Return Me.pnameOruxMap
            End Get
            Set(ByVal value As String)
                Me.pnameOruxMap = value
            End Set
        End Property

        ''' <remarks/>
        <Global.System.Xml.Serialization.XmlIgnore()> _
        Public Property nameOkMap11() As String
            Get
                Return Me.pnameOkMap11
            End Get
            Set(ByVal value As String)
                Me.pnameOkMap11 = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <Global.System.SerializableAttribute()> _
    <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    <Global.System.Xml.Serialization.XmlTypeAttribute(TypeName:="projectionType", [Namespace]:="http://www.belrifen.it/xsd/projectionPresets/1/1")> _
    Public Class projectionType

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlElementAttribute(ElementName:="idProjection", IsNullable:=false, Form:=Global.System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.belrifen.it/xsd/projectionPresets/1/1")> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pidProjection As Integer

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlIgnoreAttribute()> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pidProjectionSpecified As Boolean

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlElementAttribute(ElementName:="name", IsNullable:=false, Form:=Global.System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/projectionPresets/1/1")> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pname As String

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlElementAttribute(ElementName:="falseEasting", IsNullable:=false, Form:=Global.System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/projectionPresets/1/1")> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pfalseEasting As Decimal

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlIgnoreAttribute()> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pfalseEastingSpecified As Boolean

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlElementAttribute(ElementName:="falseNorthing", IsNullable:=false, Form:=Global.System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/projectionPresets/1/1")> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pfalseNorthing As Decimal

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlIgnoreAttribute()> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pfalseNorthingSpecified As Boolean

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlElementAttribute(ElementName:="idUnit", IsNullable:=false, Form:=Global.System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="int", [Namespace]:="http://www.belrifen.it/xsd/projectionPresets/1/1")> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pidUnit As Integer

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlIgnoreAttribute()> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pidUnitSpecified As Boolean

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlElementAttribute(ElementName:="unit", IsNullable:=false, Form:=Global.System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="string", [Namespace]:="http://www.belrifen.it/xsd/projectionPresets/1/1")> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public punit As String

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlElementAttribute(ElementName:="centerLon", IsNullable:=false, Form:=Global.System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/projectionPresets/1/1")> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pcenterLon As Decimal

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlIgnoreAttribute()> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pcenterLonSpecified As Boolean

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlElementAttribute(ElementName:="centerLat", IsNullable:=false, Form:=Global.System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/projectionPresets/1/1")> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pcenterLat As Decimal

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlIgnoreAttribute()> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pcenterLatSpecified As Boolean

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlElementAttribute(ElementName:="scaleX", IsNullable:=false, Form:=Global.System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/projectionPresets/1/1")> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pscaleX As Decimal

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlIgnoreAttribute()> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pscaleXSpecified As Boolean

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlElementAttribute(ElementName:="scaleY", IsNullable:=false, Form:=Global.System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/projectionPresets/1/1")> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pscaleY As Decimal

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlIgnoreAttribute()> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pscaleYSpecified As Boolean

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlElementAttribute(ElementName:="centerLineAzimuth", IsNullable:=false, Form:=Global.System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/projectionPresets/1/1")> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pcenterLineAzimuth As Decimal

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlIgnoreAttribute()> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pcenterLineAzimuthSpecified As Boolean

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlElementAttribute(ElementName:="centerLineBearing", IsNullable:=false, Form:=Global.System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/projectionPresets/1/1")> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pcenterLineBearing As Decimal

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlIgnoreAttribute()> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pcenterLineBearingSpecified As Boolean

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlElementAttribute(ElementName:="firstStdLat", IsNullable:=false, Form:=Global.System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/projectionPresets/1/1")> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pfirstStdLat As Decimal

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlIgnoreAttribute()> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public pfirstStdLatSpecified As Boolean

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlElementAttribute(ElementName:="secondStdLat", IsNullable:=false, Form:=Global.System.Xml.Schema.XmlSchemaForm.Qualified, DataType:="decimal", [Namespace]:="http://www.belrifen.it/xsd/projectionPresets/1/1")> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public psecondStdLat As Decimal

        '''<remarks/>
        <Global.System.Xml.Serialization.XmlIgnoreAttribute()> _
        <Global.System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public psecondStdLatSpecified As Boolean

        ''' <remarks/>
        <Global.System.Xml.Serialization.XmlIgnore()> _
        Public Property idProjection() As Integer
            Get
                Return Me.pidProjection
            End Get
            Set(ByVal value As Integer)
                Me.pidProjection = value
                Me.pidProjectionSpecified = True
            End Set
        End Property

        ''' <remarks/>
        <Global.System.Xml.Serialization.XmlIgnore()> _
        Public Property name() As String
            Get
                Return Me.pname
            End Get
            Set(ByVal value As String)
                Me.pname = value
            End Set
        End Property

        ''' <remarks/>
        <Global.System.Xml.Serialization.XmlIgnore()> _
        Public Property falseEasting() As Decimal
            Get
                Return Me.pfalseEasting
            End Get
            Set(ByVal value As Decimal)
                Me.pfalseEasting = value
                Me.pfalseEastingSpecified = True
            End Set
        End Property

        ''' <remarks/>
        <Global.System.Xml.Serialization.XmlIgnore()> _
        Public Property falseNorthing() As Decimal
            Get
                Return Me.pfalseNorthing
            End Get
            Set(ByVal value As Decimal)
                Me.pfalseNorthing = value
                Me.pfalseNorthingSpecified = True
            End Set
        End Property

        ''' <remarks/>
        <Global.System.Xml.Serialization.XmlIgnore()> _
        Public Property idUnit() As Integer
            Get
                Return Me.pidUnit
            End Get
            Set(ByVal value As Integer)
                Me.pidUnit = value
                Me.pidUnitSpecified = True
            End Set
        End Property

        ''' <remarks/>
        <Global.System.Xml.Serialization.XmlIgnore()> _
        Public Property unit() As String
            Get
                Return Me.punit
            End Get
            Set(ByVal value As String)
                Me.punit = value
            End Set
        End Property

        ''' <remarks/>
        <Global.System.Xml.Serialization.XmlIgnore()> _
        Public Property centerLon() As Decimal
            Get
                Return Me.pcenterLon
            End Get
            Set(ByVal value As Decimal)
                Me.pcenterLon = value
                Me.pcenterLonSpecified = True
            End Set
        End Property

        ''' <remarks/>
        <Global.System.Xml.Serialization.XmlIgnore()> _
        Public Property centerLat() As Decimal
            Get
                Return Me.pcenterLat
            End Get
            Set(ByVal value As Decimal)
                Me.pcenterLat = value
                Me.pcenterLatSpecified = True
            End Set
        End Property

        ''' <remarks/>
        <Global.System.Xml.Serialization.XmlIgnore()> _
        Public Property scaleX() As Decimal
            Get
                Return Me.pscaleX
            End Get
            Set(ByVal value As Decimal)
                Me.pscaleX = value
                Me.pscaleXSpecified = True
            End Set
        End Property

        ''' <remarks/>
        <Global.System.Xml.Serialization.XmlIgnore()> _
        Public Property scaleY() As Decimal
            Get
                Return Me.pscaleY
            End Get
            Set(ByVal value As Decimal)
                Me.pscaleY = value
                Me.pscaleYSpecified = True
            End Set
        End Property

        ''' <remarks/>
        <Global.System.Xml.Serialization.XmlIgnore()> _
        Public Property centerLineAzimuth() As Decimal
            Get
                Return Me.pcenterLineAzimuth
            End Get
            Set(ByVal value As Decimal)
                Me.pcenterLineAzimuth = value
                Me.pcenterLineAzimuthSpecified = True
            End Set
        End Property

        ''' <remarks/>
        <Global.System.Xml.Serialization.XmlIgnore()> _
        Public Property centerLineBearing() As Decimal
            Get
                Return Me.pcenterLineBearing
            End Get
            Set(ByVal value As Decimal)
                Me.pcenterLineBearing = value
                Me.pcenterLineBearingSpecified = True
            End Set
        End Property

        ''' <remarks/>
        <Global.System.Xml.Serialization.XmlIgnore()> _
        Public Property firstStdLat() As Decimal
            Get
                Return Me.pfirstStdLat
            End Get
            Set(ByVal value As Decimal)
                Me.pfirstStdLat = value
                Me.pfirstStdLatSpecified = True
            End Set
        End Property

        ''' <remarks/>
        <Global.System.Xml.Serialization.XmlIgnore()> _
        Public Property secondStdLat() As Decimal
            Get
                Return Me.psecondStdLat
            End Get
            Set(ByVal value As Decimal)
                Me.psecondStdLat = value
                Me.psecondStdLatSpecified = True
            End Set
        End Property
    End Class

    ''' <remarks/>
    <Global.System.SerializableAttribute()> _
    <System.Xml.Serialization.XmlRootAttribute(ElementName:="projectionPresets", [Namespace]:="http://www.belrifen.it/xsd/projectionPresets/1/1", IsNullable:=false)> _
    Public Class projectionPresets
        Inherits projectionPresetsType
    End Class
End Namespace
