Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Net.Http
Imports WinForm
Imports WinForm.Cartesius
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports gView.GridExtensions
Imports gView.GridExtensions.OpenLocationCode

Partial Public Class Coordinate
    Inherits System.Windows.Forms.UserControl

#Region "Events"

    Public Shadows Event ContextMenuStripOpening As ContextMenuStripOpeningEventHandler
    Public Shadows Event ContextMenuStripItemClicked As ContextMenuStripItemClickedEventHandler

#End Region

#Region "Properties"

    ''' <summary>
    ''' Index of the tab to show. The setter always selects a tab: any value outside 0 to TabCount -
    ''' 1 falls back to the first tab.
    ''' </summary>
    Public Property TabSelected() As Integer
        Get
            Return mSelTab
        End Get
        Set(ByVal Value As Integer)
            ' Out-of-range values are not rejected. With 5 tabs, 7 or -1 both select tab 0, and
            ' the getter then returns 0, not the value passed in.
            If Value >= 0 And Value <= Me.TabControl1.TabCount - 1 Then
                mSelTab = Value
            Else
                mSelTab = 0
            End If
            ' Setting SelectedIndex raises the TabControl's SelectedIndexChanged event when the
            ' index actually changes.
            Me.TabControl1.SelectedIndex = mSelTab
        End Set
    End Property

    ''' <summary>
    ''' Default hemisphere letter for latitudes. The same letter also goes to the UTM north/south
    ''' box.
    ''' </summary>
    Public Property DefNorthSouth() As String
        Get
            Return mDefNorthSouth
        End Get
        Set(ByVal value As String)
            ' The setter immediately overwrites the hemisphere shown in every latitude box and the
            ' UTM box, even if those boxes already hold a coordinate.
            mDefNorthSouth = value
            DegcboLatitudeNS.Text = mDefNorthSouth
            DMMcboLatitudeNS.Text = mDefNorthSouth
            DMScboLatitudeNS.Text = mDefNorthSouth
            UTMcboNSZone.Text = mDefNorthSouth
        End Set
    End Property

    ''' <summary>
    ''' Default hemisphere letter for longitudes, used in the decimal, DMM and DMS boxes.
    ''' </summary>
    Public Property DefEastWest() As String
        Get
            Return mDefEastWest
        End Get
        Set(ByVal value As String)
            ' This also overwrites the current east/west choice in all three boxes at once.
            mDefEastWest = value
            DegcboLongitudeEW.Text = mDefEastWest
            DMMcboLongitudeEW.Text = mDefEastWest
            DMScboLongitudeEW.Text = mDefEastWest
        End Set
    End Property

    ''' <summary>
    ''' Read-only mode for the whole control. Every input box on every tab is switched together.
    ''' </summary>
    Public Property OnlyRead() As Boolean
        Get
            Return mOnlyRead
        End Get
        Set(ByVal Value As Boolean)
            'il testo viene reso in sola lettura
            mOnlyRead = Value

            'in sola lettura le TextBox
            DegtxtLatitudeDeg.ReadOnly = mOnlyRead
            ' TextBoxes use ReadOnly, so their text can still be selected and copied.
            DegtxtLongitudeDeg.ReadOnly = mOnlyRead

            'disattiva le ComboBox
            DegcboLongitudeEW.Enabled = Not mOnlyRead
            ' ComboBox has no ReadOnly property, so the hemisphere and zone boxes are disabled
            ' instead.
            DegcboLatitudeNS.Enabled = Not mOnlyRead

            DMMtxtLatitudeDeg.ReadOnly = mOnlyRead
            DMMtxtLatitudeMin.ReadOnly = mOnlyRead
            DMMtxtLongitudeDeg.ReadOnly = mOnlyRead
            DMMtxtLongitudeMin.ReadOnly = mOnlyRead

            DMMcboLongitudeEW.Enabled = Not mOnlyRead
            DMMcboLatitudeNS.Enabled = Not mOnlyRead

            DMStxtLatitudeDeg.ReadOnly = mOnlyRead
            DMStxtLatitudeMin.ReadOnly = mOnlyRead
            DMStxtLatitudeSec.ReadOnly = mOnlyRead
            DMStxtLongitudeDeg.ReadOnly = mOnlyRead
            DMStxtLongitudeMin.ReadOnly = mOnlyRead
            DMStxtLongitudeSec.ReadOnly = mOnlyRead

            DMScboLongitudeEW.Enabled = Not mOnlyRead
            DMScboLatitudeNS.Enabled = Not mOnlyRead

            RadtxtLatitudeRad.ReadOnly = mOnlyRead
            RadtxtLongitudeRad.ReadOnly = mOnlyRead

            UTMtxtEasting.ReadOnly = mOnlyRead
            UTMtxtNorthing.ReadOnly = mOnlyRead
            UTMcboZone.Enabled = Not mOnlyRead
            UTMcboNSZone.Enabled = Not mOnlyRead

            ECEFtxtX.ReadOnly = mOnlyRead
            ECEFtxtY.ReadOnly = mOnlyRead
            ECEFtxtZ.ReadOnly = mOnlyRead

            OLCtxtCode.ReadOnly = mOnlyRead
            OLCtxtPlace.ReadOnly = mOnlyRead

            GeoReftxtQ15Deg.ReadOnly = mOnlyRead
            GeoReftxtQ1Deg.ReadOnly = mOnlyRead
            GeoReftxtLongitude.ReadOnly = mOnlyRead
            GeoReftxtLatitude.ReadOnly = mOnlyRead

            USNGtxtZone.ReadOnly = mOnlyRead
            USNGtxtSQ100000.ReadOnly = mOnlyRead
            USNGtxtX.ReadOnly = mOnlyRead
            USNGtxtY.ReadOnly = mOnlyRead

            MGRStxtZone.ReadOnly = mOnlyRead
            MGRStxtSQ100000.ReadOnly = mOnlyRead
            MGRStxtX.ReadOnly = mOnlyRead
            MGRStxtY.ReadOnly = mOnlyRead

            BNGtxtZone.ReadOnly = mOnlyRead
            BNGtxtX.ReadOnly = mOnlyRead
            BNGtxtY.ReadOnly = mOnlyRead

            IGtxtZone.ReadOnly = mOnlyRead
            IGtxtX.ReadOnly = mOnlyRead
            IGtxtY.ReadOnly = mOnlyRead

            MetrictxtEasting.ReadOnly = mOnlyRead
            MetrictxtNorthing.ReadOnly = mOnlyRead
        End Set
    End Property

    ''' <summary>
    ''' The setter only stores the value; nothing on screen changes here.
    ''' </summary>
    Public Property Theme() As String
        Get
            Return mTheme
        End Get
        Set(ByVal value As String)
            mTheme = value
        End Set
    End Property

    ''' <summary>
    ''' The proxy properties only store their values; setting them opens no connection.
    ''' </summary>
    Public Property ProxyHost() As String
        Get
            Return mProxyHost
        End Get
        Set(ByVal value As String)
            mProxyHost = value
        End Set
    End Property

    Public Property ProxyPort() As Integer
        Get
            Return mProxyPort
        End Get
        Set(ByVal value As Integer)
            mProxyPort = value
        End Set
    End Property

    Public Property ProxyUserName() As String
        Get
            Return mProxyUserName
        End Get
        Set(ByVal value As String)
            mProxyUserName = value
        End Set
    End Property

    Public Property ProxyPassword() As String
        Get
            Return mProxyPassword
        End Get
        Set(ByVal value As String)
            mProxyPassword = value
        End Set
    End Property

    ''' <summary>
    ''' Imposta o ricava il datum standard utilizzato per la visualizzazione delle coordinate (usualmente il WGS84)
    ''' </summary>
    Public Property DatumStd() As XsdDatums.datumType
        Get
            ' The datum and projection properties only store their values. Coordinates already
            ' shown are not converted again.
            Return mDatumStd
        End Get
        Set(ByVal Value As XsdDatums.datumType)
            mDatumStd = Value
        End Set
    End Property

    ''' <summary>
    ''' Imposta o ricava il datum di riferimento per la UTM (solitamente il 23AAM)
    ''' </summary>
    Public Property DatumRif() As XsdDatums.datumType
        Get
            Return mDatumRif
        End Get
        Set(ByVal Value As XsdDatums.datumType)
            mDatumRif = Value
        End Set
    End Property

    ''' <summary>
    ''' Imposta o ricava il datum in cui è espressa la cartografia tecnica
    ''' </summary>
    Public Property DatumMet() As XsdDatums.datumType
        Get
            Return mDatumMet
        End Get
        Set(ByVal Value As XsdDatums.datumType)
            mDatumMet = Value
        End Set
    End Property

    ''' <summary>
    ''' Imposta o ricava la proiezione in cui è espressa la cartografia tecnica
    ''' </summary>
    Public Property ProjectionMet() As XsdMap.projectionType
        Get
            Return mProjectionMet
        End Get
        Set(ByVal Value As XsdMap.projectionType)
            mProjectionMet = Value
        End Set
    End Property

    ''' <summary>
    ''' Imposta o ricava la stringa consigliata per poter lavorare con la cartografia tecnica (dove incollare le coordinate Est/Nord)
    ''' </summary>
    Public Property MetricAdvise() As String
        Get
            Return mMetricAdvise
        End Get
        Set(ByVal Value As String)
            mMetricAdvise = Value
        End Set
    End Property

    ''' <summary>
    ''' The Decimal* properties only store a count of decimal places. Text already in the boxes is
    ''' not reformatted when they change.
    ''' </summary>
    Public Property DecimalDeg() As Integer
        Get
            Return mDecimalDeg
        End Get
        Set(ByVal Value As Integer)
            mDecimalDeg = Value
        End Set
    End Property

    Public Property DecimalMin() As Integer
        Get
            Return mDecimalMin
        End Get
        Set(ByVal Value As Integer)
            mDecimalMin = Value
        End Set
    End Property

    Public Property DecimalSec() As Integer
        Get
            Return mDecimalSec
        End Get
        Set(ByVal Value As Integer)
            mDecimalSec = Value
        End Set
    End Property

    Public Property DecimalRad() As Integer
        Get
            Return mDecimalRad
        End Get
        Set(ByVal Value As Integer)
            mDecimalRad = Value
        End Set
    End Property

    Public Property DecimalMet() As Integer
        Get
            Return mDecimalMet
        End Get
        Set(ByVal Value As Integer)
            mDecimalMet = Value
        End Set
    End Property

    'Degrees
    Public Property LongitudeDeg() As Double
        Get
            'se la casella è vuota ricava double.min
            If DegtxtLongitudeDeg.Text = "" Then
                ' An empty box reads as Double.MinValue, so callers must test for that value and
                ' not 0, which is a valid coordinate. Only exactly empty text counts as unset;
                ' blanks or non-numeric text make the conversion throw InvalidCastException. The
                ' box holds the magnitude and the E/W box the sign, and any text other than "W"
                ' counts as east.
                Return Double.MinValue
            End If

            'casella non vuota ricava la longitudine in gradi
            Return CType(DegtxtLongitudeDeg.Text, Double) * CType(IIf(DegcboLongitudeEW.Text = "W", -1, 1), Double)
        End Get
        Set(ByVal Value As Double)
            'se l'grandezza è Double.MinValue ripulisce le caselle
            If Value = Double.MinValue Then
                ' Clearing the value also resets the hemisphere to DefEastWest, so a later entry
                ' starts from the default.
                DegtxtLongitudeDeg.Text = ""
                DegcboLongitudeEW.Text = mDefEastWest
            Else
                ' Zero matches neither branch, so the hemisphere box keeps its previous letter.
                ' The getter still returns 0 whichever letter is shown.
                If Value > 0 Then
                    DegcboLongitudeEW.Text = "E"
                ElseIf Value < 0 Then
                    DegcboLongitudeEW.Text = "W"
                End If
                ' Example: -12.25 sets "W" and the text "12.25", and reading it back gives 12.25 *
                ' -1 = -12.25. Writing and reading both use the current culture, so the text
                ' round-trips on the same machine (a decimal comma under Italian settings).
                DegtxtLongitudeDeg.Text = Math.Abs(Value).ToString
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same scheme as LongitudeDeg, with N/S. Any text other than "S" counts as north; for example
    ''' -45.5 shows "S" and "45.5".
    ''' </summary>
    Public Property LatitudeDeg() As Double
        Get
            'se la casella è vuota ricava double.min
            If DegtxtLatitudeDeg.Text = "" Then
                Return Double.MinValue
            End If

            'casella non vuota ricava la latitudine in gradi
            Return CType(DegtxtLatitudeDeg.Text, Double) * CType(IIf(DegcboLatitudeNS.Text = "S", -1, 1), Double)
        End Get
        Set(ByVal Value As Double)
            'se l'grandezza è Double.MinValue ripulisce le caselle
            If Value = Double.MinValue Then
                DegtxtLatitudeDeg.Text = ""
                DegcboLatitudeNS.Text = mDefNorthSouth
            Else
                If Value > 0 Then
                    DegcboLatitudeNS.Text = "N"
                ElseIf Value < 0 Then
                    DegcboLatitudeNS.Text = "S"
                End If
                DegtxtLatitudeDeg.Text = Math.Abs(Value).ToString
            End If
        End Set
    End Property

    ''' <summary>
    ''' Whole degrees of the DMM form. Integer.MinValue means empty. Text with a fraction is rounded
    ''' by the conversion, so "12.7" reads as 13.
    ''' </summary>
    Public Property LongitudeDMMDeg() As Integer
        Get
            'se la casella è vuota ricava Integer.min
            If DMMtxtLongitudeDeg.Text = "" Then
                Return Integer.MinValue
            End If

            'casella non vuota ricava la longitudine in gradi
            Return CType(DMMtxtLongitudeDeg.Text, Integer) * CType(IIf(DMMcboLongitudeEW.Text = "W", -1, 1), Integer)
        End Get
        Set(ByVal Value As Integer)
            'se l'grandezza è Integer.MinValue ripulisce le caselle
            If Value = Integer.MinValue Then
                ' The sentinel is tested before Math.Abs runs, because Math.Abs(Integer.MinValue)
                ' throws OverflowException.
                DMMcboLongitudeEW.Text = mDefEastWest
                DMMtxtLongitudeDeg.Text = ""
            Else
                'casella non vuota
                If Value > 0 Then
                    DMMcboLongitudeEW.Text = "E"
                ElseIf Value < 0 Then
                    DMMcboLongitudeEW.Text = "W"
                End If
                DMMtxtLongitudeDeg.Text = Math.Abs(Value).ToString
            End If
        End Set
    End Property

    ''' <summary>
    ''' Minutes carry no hemisphere; the sign of the position comes only from the degrees box. For
    ''' 0°30' W the degrees value is 0, and setting 0 leaves the E/W box unchanged, so the sign
    ''' rests on the letter already shown.
    ''' </summary>
    Public Property LongitudeDMMMin() As Double
        Get
            'se la casella è vuota ricava Double.min
            If DMMtxtLongitudeMin.Text = "" Then
                Return Double.MinValue
            End If

            'casella non vuota ricava la longitudine in minuti decimali
            Return CType(DMMtxtLongitudeMin.Text, Double)
        End Get
        Set(ByVal Value As Double)
            'se l'grandezza è Double.MinValue ripulisce le caselle
            If Value = Double.MinValue Then
                DMMtxtLongitudeMin.Text = ""
            Else
                ' A negative value is written as is, with its minus sign, and is not folded into
                ' the hemisphere box.
                DMMtxtLongitudeMin.Text = Value.ToString
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same scheme as LongitudeDMMDeg, with N/S and DefNorthSouth.
    ''' </summary>
    Public Property LatitudeDMMDeg() As Integer
        Get
            'se la casella è vuota ricava Integer.min
            If DMMtxtLatitudeDeg.Text = "" Then
                Return Integer.MinValue
            End If

            'casella non vuota ricava la latitudine in gradi
            Return CType(DMMtxtLatitudeDeg.Text, Integer) * CType(IIf(DMMcboLatitudeNS.Text = "S", -1, 1), Integer)
        End Get
        Set(ByVal Value As Integer)
            'se l'grandezza è Integer.MinValue ripulisce le caselle
            If Value = Integer.MinValue Then
                DMMtxtLatitudeDeg.Text = ""
                DMMcboLatitudeNS.Text = mDefNorthSouth
            Else
                'casella non vuota
                If Value > 0 Then
                    DMMcboLatitudeNS.Text = "N"
                ElseIf Value < 0 Then
                    DMMcboLatitudeNS.Text = "S"
                End If
                DMMtxtLatitudeDeg.Text = Math.Abs(Value).ToString
            End If
        End Set
    End Property

    ''' <summary>
    ''' Unsigned minutes, as in LongitudeDMMMin. The sign comes only from the latitude degrees box.
    ''' </summary>
    Public Property LatitudeDMMMin() As Double
        Get
            'se la casella è vuota ricava Double.min
            If DMMtxtLatitudeMin.Text = "" Then
                Return Double.MinValue
            End If

            'casella non vuota ricava la latitudine in minuti decimali
            Return CType(DMMtxtLatitudeMin.Text, Double)
        End Get
        Set(ByVal Value As Double)
            'se l'grandezza è Double.MinValue ripulisce le caselle
            If Value = Double.MinValue Then
                DMMtxtLatitudeMin.Text = ""
            Else
                DMMtxtLatitudeMin.Text = Value.ToString
            End If
        End Set
    End Property

    ''' <summary>
    ''' Whole degrees of the DMS form, with the same sentinel, rounding and zero-hemisphere
    ''' behaviour as LongitudeDMMDeg.
    ''' </summary>
    Public Property LongitudeDMSDeg() As Integer
        Get
            'se la casella è vuota ricava Integer.min
            If DMStxtLongitudeDeg.Text = "" Then
                Return Integer.MinValue
            End If

            'casella non vuota ricava la longitudine in gradi
            Return CType(DMStxtLongitudeDeg.Text, Integer) * CType(IIf(DMScboLongitudeEW.Text = "W", -1, 1), Integer)
        End Get
        Set(ByVal Value As Integer)
            'se l'grandezza è Integer.MinValue ripulisce le caselle
            If Value = Integer.MinValue Then
                DMStxtLongitudeDeg.Text = ""
                DMScboLongitudeEW.Text = mDefEastWest
            Else
                'casella non vuota
                If Value > 0 Then
                    DMScboLongitudeEW.Text = "E"
                ElseIf Value < 0 Then
                    DMScboLongitudeEW.Text = "W"
                End If
                DMStxtLongitudeDeg.Text = Math.Abs(Value).ToString
            End If
        End Set
    End Property

    ''' <summary>
    ''' DMS minutes are Integer, unlike DMM minutes, so text like "30.5" is rounded on reading.
    ''' Integer.MinValue means empty.
    ''' </summary>
    Public Property LongitudeDMSMin() As Integer
        Get
            'se la casella è vuota ricava Integer.min
            If DMStxtLongitudeMin.Text = "" Then
                Return Integer.MinValue
            End If

            'casella non vuota ricava la longitudine in minuti
            Return CType(DMStxtLongitudeMin.Text, Integer)
        End Get
        Set(ByVal Value As Integer)
            'se l'grandezza è Integer.MinValue ripulisce le caselle
            If Value = Integer.MinValue Then
                DMStxtLongitudeMin.Text = ""
            Else
                'casella non vuota
                DMStxtLongitudeMin.Text = Value.ToString
            End If
        End Set
    End Property

    ''' <summary>
    ''' Seconds are Double and unsigned. Double.MinValue means empty.
    ''' </summary>
    Public Property LongitudeDMSSec() As Double
        Get
            'se la casella è vuota ricava Double.min
            If DMStxtLongitudeSec.Text = "" Then
                Return Double.MinValue
            End If

            'casella non vuota ricava la longitudine in secondi
            Return CType(DMStxtLongitudeSec.Text, Double)
        End Get
        Set(ByVal Value As Double)
            'se l'grandezza è Double.MinValue ripulisce le caselle
            If Value = Double.MinValue Then
                DMStxtLongitudeSec.Text = ""
            Else
                'casella non vuota
                DMStxtLongitudeSec.Text = Value.ToString
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same scheme as LongitudeDMSDeg, with N/S.
    ''' </summary>
    Public Property LatitudeDMSDeg() As Integer
        Get
            'se la casella è vuota ricava Integer.min
            If DMStxtLatitudeDeg.Text = "" Then
                Return Integer.MinValue
            End If

            'casella non vuota ricava la latitudine in gradi
            Return CType(DMStxtLatitudeDeg.Text, Integer) * CType(IIf(DMScboLatitudeNS.Text = "S", -1, 1), Integer)
        End Get
        Set(ByVal Value As Integer)
            'se l'grandezza è Integer.MinValue ripulisce le caselle
            If Value = Integer.MinValue Then
                DMStxtLatitudeDeg.Text = ""
                DMScboLatitudeNS.Text = mDefNorthSouth
            Else
                'casella non vuota
                If Value > 0 Then
                    DMScboLatitudeNS.Text = "N"
                ElseIf Value < 0 Then
                    DMScboLatitudeNS.Text = "S"
                End If
                DMStxtLatitudeDeg.Text = Math.Abs(Value).ToString
            End If
        End Set
    End Property

    Public Property LatitudeDMSMin() As Integer
        Get
            'se la casella è vuota ricava Integer.min
            If DMStxtLatitudeMin.Text = "" Then
                Return Integer.MinValue
            End If

            'casella non vuota ricava la latitudine in minuti
            Return CType(DMStxtLatitudeMin.Text, Integer)
        End Get
        Set(ByVal Value As Integer)
            'se l'grandezza è Integer.MinValue ripulisce le caselle
            If Value = Integer.MinValue Then
                DMStxtLatitudeMin.Text = ""
            Else
                'casella non vuota
                DMStxtLatitudeMin.Text = Value.ToString
            End If
        End Set
    End Property

    Public Property LatitudeDMSSec() As Double
        Get
            'se la casella è vuota ricava Double.min
            If DMStxtLatitudeSec.Text = "" Then
                Return Double.MinValue
            End If

            'casella non vuota ricava la latitudine in secondi
            Return CType(DMStxtLatitudeSec.Text, Double)
        End Get
        Set(ByVal Value As Double)
            'se l'grandezza è Double.MinValue ripulisce le caselle
            If Value = Double.MinValue Then
                DMStxtLatitudeSec.Text = ""
            Else
                'casella non vuota
                DMStxtLatitudeSec.Text = Value.ToString
            End If
        End Set
    End Property

    ''' <summary>
    ''' Radians have no hemisphere box, so the sign stays in the text itself; -0.5 is shown as
    ''' "-0.5". Double.MinValue means empty.
    ''' </summary>
    Public Property LongitudeRad() As Double
        Get
            'se la casella è vuota ricava double.min
            If RadtxtLongitudeRad.Text = "" Then
                Return Double.MinValue
            End If

            'casella non vuota ricava la longitudine in radianti
            Return CType(RadtxtLongitudeRad.Text, Double)
        End Get
        Set(ByVal Value As Double)
            'se l'grandezza è Double.MinValue ripulisce le caselle
            If Value = Double.MinValue Then
                RadtxtLongitudeRad.Text = ""
            Else
                RadtxtLongitudeRad.Text = Value.ToString
            End If
        End Set
    End Property

    Public Property LatitudeRad() As Double
        Get
            'se la casella è vuota ricava double.min
            If RadtxtLatitudeRad.Text = "" Then
                Return Double.MinValue
            End If

            'casella non vuota ricava la latitudine in radianti
            Return CType(RadtxtLatitudeRad.Text, Double)
        End Get
        Set(ByVal Value As Double)
            'se l'grandezza è Double.MinValue ripulisce le caselle
            If Value = Double.MinValue Then
                RadtxtLatitudeRad.Text = ""
            Else
                RadtxtLatitudeRad.Text = Value.ToString
            End If
        End Set
    End Property

    ''' <summary>
    ''' Easting only. The zone number and the N/S letter live in separate boxes and are read through
    ''' ZoneUTM and ZoneNSUTM.
    ''' </summary>
    Public Property LongitudeUTM() As Double
        Get
            'se la casella è vuota ricava double.min
            If UTMtxtEasting.Text = "" Then
                Return Double.MinValue
            End If

            'casella non vuota ricava la coordinata Est
            Return CType(UTMtxtEasting.Text, Double)
        End Get
        Set(ByVal Value As Double)
            'se l'grandezza è Double.MinValue ripulisce le caselle
            If Value = Double.MinValue Then
                UTMtxtEasting.Text = ""
            Else
                UTMtxtEasting.Text = Value.ToString
            End If
        End Set
    End Property

    ''' <summary>
    ''' Northing, with the same empty-box sentinel as the easting.
    ''' </summary>
    Public Property LatitudeUTM() As Double
        Get
            'se la casella è vuota ricava double.min
            If UTMtxtNorthing.Text = "" Then
                Return Double.MinValue
            End If

            'casella non vuota ricava la coordinata Nord
            Return CType(UTMtxtNorthing.Text, Double)
        End Get
        Set(ByVal Value As Double)
            'se l'grandezza è Double.MinValue ripulisce le caselle
            If Value = Double.MinValue Then
                UTMtxtNorthing.Text = ""
            Else
                UTMtxtNorthing.Text = Value.ToString
            End If
        End Set
    End Property

    Public Property ZoneUTM() As String
        Get
            Return UTMcboZone.Text
        End Get
        Set(ByVal Value As String)
            ' Value must not be Nothing, because ToString is called on it.
            UTMcboZone.Text = Value.ToString
        End Set
    End Property

    ''' <summary>
    ''' The getter converts the box text to Char, so only its first character survives. If the box
    ''' holds "North", the getter returns "N".
    ''' </summary>
    Public Property ZoneNSUTM() As Char
        Get
            Return UTMcboNSZone.Text
        End Get
        Set(ByVal Value As Char)
            UTMcboNSZone.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' ECEF values are signed and the sign stays in the text. Double.MinValue means empty. Same
    ''' scheme for Y and Z.
    ''' </summary>
    Public Property XECEF() As Double
        Get
            'se la casella è vuota ricava Double.min
            If ECEFtxtX.Text = "" Then
                Return Double.MinValue
            End If

            'casella non vuota ricava la ECEF
            Return CType(ECEFtxtX.Text, Double)
        End Get
        Set(value As Double)
            'se l'grandezza è Double.min ripulisce le caselle
            If value = Double.MinValue Then
                ECEFtxtX.Text = ""
            Else
                'casella non vuota
                ECEFtxtX.Text = value.ToString
            End If
        End Set
    End Property

    Public Property YECEF() As Double
        Get
            'se la casella è vuota ricava Double.min
            If ECEFtxtY.Text = "" Then
                Return Double.MinValue
            End If

            'casella non vuota ricava la ECEF
            Return CType(ECEFtxtY.Text, Double)
        End Get
        Set(value As Double)
            'se l'grandezza è Double.min ripulisce le caselle
            If value = Double.MinValue Then
                ECEFtxtY.Text = ""
            Else
                'casella non vuota
                ECEFtxtY.Text = value.ToString
            End If
        End Set
    End Property

    Public Property ZECEF() As Double
        Get
            'se la casella è vuota ricava Double.min
            If ECEFtxtZ.Text = "" Then
                Return Double.MinValue
            End If

            'casella non vuota ricava la ECEF
            Return CType(ECEFtxtZ.Text, Double)
        End Get
        Set(value As Double)
            'se l'grandezza è Double.min ripulisce le caselle
            If value = Double.MinValue Then
                ECEFtxtZ.Text = ""
            Else
                'casella non vuota
                ECEFtxtZ.Text = value.ToString
            End If
        End Set
    End Property

    ''' <summary>
    ''' The code is passed through as text, with no check or decoding here.
    ''' </summary>
    Public Property CodeOLC() As String
        Get
            Return OLCtxtCode.Text
        End Get
        Set(ByVal Value As String)
            OLCtxtCode.Text = Value
        End Set
    End Property

    Public Property PlaceOLC() As String
        Get
            Return OLCtxtPlace.Text
        End Get
        Set(ByVal Value As String)
            OLCtxtPlace.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting Nothing throws, because ToString is called on the value. The same holds for the
    ''' other string setters that call Value.ToString.
    ''' </summary>
    Public Property Q15DegGeoRef() As String
        Get
            Return GeoReftxtQ15Deg.Text
        End Get
        Set(ByVal Value As String)
            GeoReftxtQ15Deg.Text = Value.ToString
        End Set
    End Property

    Public Property Q1DegGeoRef() As String
        Get
            Return GeoReftxtQ1Deg.Text
        End Get
        Set(ByVal Value As String)
            GeoReftxtQ1Deg.Text = Value.ToString
        End Set
    End Property

    ''' <summary>
    ''' Short.MinValue means empty. Text outside -32768 to 32767 makes the conversion throw
    ''' OverflowException.
    ''' </summary>
    Public Property LongitudeGeoRef() As Short
        Get
            'se la casella è vuota ricava Short.min
            If GeoReftxtLongitude.Text = "" Then
                Return Short.MinValue
            End If

            'casella non vuota ricava la longitudine in gradi
            Return CType(GeoReftxtLongitude.Text, Short)
        End Get
        Set(ByVal Value As Short)
            'se la grandezza è in Short.min ripulisce le caselle
            If Value = Short.MinValue Then
                GeoReftxtLongitude.Text = ""
            Else
                GeoReftxtLongitude.Text = Value.ToString
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same scheme as LongitudeGeoRef.
    ''' </summary>
    Public Property LatitudeGeoRef() As Short
        Get
            'se la casella è vuota ricava Short.min
            If GeoReftxtLatitude.Text = "" Then
                Return Short.MinValue
            End If

            'casella non vuota ricava la latitudine in gradi
            Return CType(GeoReftxtLatitude.Text, Short)
        End Get
        Set(ByVal Value As Short)
            'se l'grandezza è Short.min ripulisce le caselle
            If Value = Short.MinValue Then
                GeoReftxtLatitude.Text = ""
            Else
                GeoReftxtLatitude.Text = Value.ToString
            End If
        End Set
    End Property

    Public Property ZoneUSNG() As String
        Get
            Return USNGtxtZone.Text
        End Get
        Set(ByVal Value As String)
            USNGtxtZone.Text = Value.ToString
        End Set
    End Property

    Public Property SQ100000USNG() As String
        Get
            Return USNGtxtSQ100000.Text
        End Get
        Set(ByVal Value As String)
            USNGtxtSQ100000.Text = Value.ToString
        End Set
    End Property

    ''' <summary>
    ''' Integer.MinValue means empty. Text with a fraction is rounded on reading. The same applies
    ''' to YUSNG and to the MGRS, BNG and IG X/Y properties.
    ''' </summary>
    Public Property XUSNG() As Integer
        Get
            'se la casella è vuota ricava Integer.min
            If USNGtxtX.Text = "" Then
                Return Integer.MinValue
            End If

            'casella non vuota ricava la X
            Return CType(USNGtxtX.Text, Integer)
        End Get
        Set(ByVal Value As Integer)
            'se l'grandezza è Integer.min ripulisce le caselle
            If Value = Integer.MinValue Then
                USNGtxtX.Text = ""
            Else
                'casella non vuota
                USNGtxtX.Text = Value.ToString
            End If
        End Set
    End Property

    Public Property YUSNG() As Integer
        Get
            'se la casella è vuota ricava Integer.min
            If USNGtxtY.Text = "" Then
                Return Integer.MinValue
            End If

            'casella non vuota ricava la Y
            Return CType(USNGtxtY.Text, Integer)
        End Get
        Set(ByVal Value As Integer)
            'se l'grandezza è Integer.min ripulisce le caselle
            If Value = Integer.MinValue Then
                USNGtxtY.Text = ""
            Else
                'casella non vuota
                USNGtxtY.Text = Value.ToString
            End If
        End Set
    End Property

    Public Property ZoneMGRS() As String
        Get
            Return MGRStxtZone.Text
        End Get
        Set(ByVal Value As String)
            MGRStxtZone.Text = Value.ToString
        End Set
    End Property

    Public Property SQ100000MGRS() As String
        Get
            Return MGRStxtSQ100000.Text
        End Get
        Set(ByVal Value As String)
            MGRStxtSQ100000.Text = Value.ToString
        End Set
    End Property

    Public Property XMGRS() As Integer
        Get
            'se la casella è vuota ricava Integer.min
            If MGRStxtX.Text = "" Then
                Return Integer.MinValue
            End If

            'casella non vuota ricava la X
            Return CType(MGRStxtX.Text, Integer)
        End Get
        Set(ByVal Value As Integer)
            'se l'grandezza è Integer.min ripulisce le caselle
            If Value = Integer.MinValue Then
                MGRStxtX.Text = ""
            Else
                'casella non vuota
                MGRStxtX.Text = Value.ToString
            End If
        End Set
    End Property

    Public Property YMGRS() As Integer
        Get
            'se la casella è vuota ricava Integer.min
            If MGRStxtY.Text = "" Then
                Return Integer.MinValue
            End If

            'casella non vuota ricava la Y
            Return CType(MGRStxtY.Text, Integer)
        End Get
        Set(ByVal Value As Integer)
            'se l'grandezza è Integer.min ripulisce le caselle
            If Value = Integer.MinValue Then
                MGRStxtY.Text = ""
            Else
                'casella non vuota
                MGRStxtY.Text = Value.ToString
            End If
        End Set
    End Property

    ''' <summary>
    ''' The zone is plain text and is not checked against the X/Y values.
    ''' </summary>
    Public Property ZoneBNG() As String
        Get
            Return BNGtxtZone.Text
        End Get
        Set(ByVal Value As String)
            BNGtxtZone.Text = Value.ToString
        End Set
    End Property

    Public Property XBNG() As Integer
        Get
            'se la casella è vuota ricava Integer.min
            If BNGtxtX.Text = "" Then
                Return Integer.MinValue
            End If

            'casella non vuota ricava la X
            Return CType(BNGtxtX.Text, Integer)
        End Get
        Set(ByVal Value As Integer)
            'se l'grandezza è Integer.min ripulisce le caselle
            If Value = Integer.MinValue Then
                BNGtxtX.Text = ""
            Else
                'casella non vuota
                BNGtxtX.Text = Value.ToString
            End If
        End Set
    End Property

    Public Property YBNG() As Integer
        Get
            'se la casella è vuota ricava Integer.min
            If BNGtxtY.Text = "" Then
                Return Integer.MinValue
            End If

            'casella non vuota ricava la Y
            Return CType(BNGtxtY.Text, Integer)
        End Get
        Set(ByVal Value As Integer)
            'se l'grandezza è Integer.min ripulisce le caselle
            If Value = Integer.MinValue Then
                BNGtxtY.Text = ""
            Else
                'casella non vuota
                BNGtxtY.Text = Value.ToString
            End If
        End Set
    End Property

    Public Property ZoneIG() As String
        Get
            Return IGtxtZone.Text
        End Get
        Set(ByVal Value As String)
            IGtxtZone.Text = Value.ToString
        End Set
    End Property

    Public Property XIG() As Integer
        Get
            'se la casella è vuota ricava Integer.min
            If IGtxtX.Text = "" Then
                Return Integer.MinValue
            End If

            'casella non vuota ricava la X
            Return CType(IGtxtX.Text, Integer)
        End Get
        Set(ByVal Value As Integer)
            'se l'grandezza è Integer.min ripulisce le caselle
            If Value = Integer.MinValue Then
                IGtxtX.Text = ""
            Else
                'casella non vuota
                IGtxtX.Text = Value.ToString
            End If
        End Set
    End Property

    Public Property YIG() As Integer
        Get
            'se la casella è vuota ricava Integer.min
            If IGtxtY.Text = "" Then
                Return Integer.MinValue
            End If

            'casella non vuota ricava la Y
            Return CType(IGtxtY.Text, Integer)
        End Get
        Set(ByVal Value As Integer)
            'se l'grandezza è Integer.min ripulisce le caselle
            If Value = Integer.MinValue Then
                IGtxtY.Text = ""
            Else
                'casella non vuota
                IGtxtY.Text = Value.ToString
            End If
        End Set
    End Property

    ''' <summary>
    ''' Local map metres use the same Double.MinValue sentinel and the same culture-dependent text
    ''' as the other Double fields.
    ''' </summary>
    Public Property MetX() As Double
        Get
            'se la casella è vuota ricava double.min
            If MetrictxtEasting.Text = "" Then
                Return Double.MinValue
            End If

            'casella non vuota ricava la coordinata Est
            Return CType(MetrictxtEasting.Text, Double)
        End Get
        Set(ByVal Value As Double)
            'se l'grandezza è Double.MinValue ripulisce le caselle
            If Value = Double.MinValue Then
                MetrictxtEasting.Text = ""
            Else
                MetrictxtEasting.Text = Value.ToString
            End If
        End Set
    End Property

    Public Property MetY() As Double
        Get
            'se la casella è vuota ricava double.min
            If MetrictxtNorthing.Text = "" Then
                Return Double.MinValue
            End If

            'casella non vuota ricava la coordinata Nord
            Return CType(MetrictxtNorthing.Text, Double)
        End Get
        Set(ByVal Value As Double)
            'se l'grandezza è Double.MinValue ripulisce le caselle
            If Value = Double.MinValue Then
                MetrictxtNorthing.Text = ""
            Else
                MetrictxtNorthing.Text = Value.ToString
            End If
        End Set
    End Property

#End Region

End Class
