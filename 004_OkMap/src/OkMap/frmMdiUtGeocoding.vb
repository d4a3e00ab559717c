' A docked tool window that turns a typed place description into coordinates with a geocoding
' lookup, and turns coordinates entered in the coordinate control into a place description with
' reverse geocoding. Both directions go through cntCoordinate, which holds the point in radians in
' its reference datum and is refreshed with PerformConversions. Text results land in lblResult or
' txtSearch. The two Friend fields must be set before the form loads, and a selection dialog can
' also supply the point. Every handler passes unexpected exceptions to FatalError and then ends
' the application.
Option Explicit On
Option Strict On

Imports Cartography
Imports Cartography.Functions
Imports Cartography.FunctionsGeo
Imports Cartography.FunctionsCoord

Namespace OkMap
Friend Class frmMdiUtGeocoding
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' Read in Form_Load and again in cmdSelCoordinates_Click, so they should be assigned before
    ''' the form is shown. They become the control's DatumMet and ProjectionMet and the dialog's
    ''' mDatumMet and mProjectionMet.
    ''' </summary>
    Friend mDatumAlt As XsdDatums.datumType
    Friend mProjectionAlt As XsdMap.projectionType

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        'Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent

    End Sub


#End Region

#Region "Load, Closing"

    ''' <summary>
    ''' Sets up the control with the first tab, gStdDatum as reference datum and the decimal digits
    ''' from preferences, then clears all fields.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            'initialization
            cntCoordinate.TabSelected = 0

            ' datum
            cntCoordinate.DatumRif = gStdDatum
            cntCoordinate.DatumMet = mDatumAlt
            'projection
            cntCoordinate.ProjectionMet = mProjectionAlt

            'set number of decimal digits
            cntCoordinate.DecimalDeg = gPreferences.general.viewDecimalDeg
            cntCoordinate.DecimalMin = gPreferences.general.viewDecimalMin
            cntCoordinate.DecimalSec = gPreferences.general.viewDecimalSec
            cntCoordinate.DecimalMet = gPreferences.general.viewDecimalMet
            cntCoordinate.DecimalRad = gPreferences.general.viewDecimalRad

            'Initialize fields
            ResetOutput()
        Catch ex As Exception
            ' The same pattern appears in every handler: the exception is wrapped, reported by
            ' FatalError, and End stops the whole application, so no error here is recoverable.
            Dim excp As New WinForm.ErrorMessage(ex)
            FatalError(excp)
            End
        End Try
    End Sub

    ''' <summary>
    ''' The layout is saved on every close, including the close triggered by cmdClose.
    ''' </summary>
    Private Sub frmMdiUtGeocoding_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            'Salvataggio layout
            FunctionsFrm.SaveLayout(Me, "")

        Catch ex As Exception
            Dim excp As New WinForm.ErrorMessage(ex)
            FatalError(excp)
            End
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Try
            ResetOutput()
            Me.Close()
        Catch ex As Exception
            Dim excp As New WinForm.ErrorMessage(ex)
            FatalError(excp)
            End
        End Try
    End Sub

    ''' <summary>
    ''' Clears the result label and every coordinate field. Each geocoding run calls it first so
    ''' that coordinates from an earlier lookup never sit next to a new result.
    ''' </summary>
    Private Sub ResetOutput()
        Try
            lblResult.Text = ""
            cntCoordinate.ResetAll()
        Catch ex As Exception
            Dim excp As New WinForm.ErrorMessage(ex)
            FatalError(excp)
            End
        End Try
    End Sub

    ''' <summary>
    ''' Clears only the text side and leaves the coordinate fields alone, because reverse geocoding
    ''' reads them next.
    ''' </summary>
    Private Sub ResetInput()
        Try
            txtSearch.Text = ""
            lblResult.Text = ""
        Catch ex As Exception
            Dim excp As New WinForm.ErrorMessage(ex)
            FatalError(excp)
            End
        End Try
    End Sub

#End Region

#Region "Text Search"

    ''' <summary>
    ''' Any key, not only Enter, clears the output, so editing the search text discards coordinates
    ''' that no longer match it. Enter reuses the button handler directly.
    ''' </summary>
    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        Try
            ResetOutput()
            If e.KeyCode = Keys.Enter Then
                cmdGeocoding_Click(cmdGeocoding, New System.EventArgs)
            End If

        Catch ex As Exception
            Dim excp As New WinForm.ErrorMessage(ex)
            FatalError(excp)
            End
        End Try
    End Sub

    Private Sub cmdGeocoding_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGeocoding.Click
        Try
            ResetOutput()

            ' Whitespace-only text counts as empty and stops here with a message.
            If txtSearch.Text.Trim = "" Then
                txtSearch.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor

            Dim objGeocodingOutput As GeocodingOutput
            objGeocodingOutput = FunctionsGeo.Geocoding(txtSearch.Text, gPreferences.proxy.host, gPreferences.proxy.port, gPreferences.proxy.userName, gPreferences.proxy.password)

            ' A non-empty ErrorText marks a failed lookup. The cursor is restored before the
            ' message box so the user is not left with a wait cursor while reading it.
            If Not String.IsNullOrEmpty(objGeocodingOutput.ErrorText) Then
                Me.Cursor = Cursors.Default
                MessageBox.Show(objGeocodingOutput.ErrorText, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            'conversion from wgs84 geografiche gradi to rif datum rad
            cntCoordinate.DatumRif = gStdDatum
            cntCoordinate.LongitudeRad = DegToRad(objGeocodingOutput.Longitude)
            cntCoordinate.LatitudeRad = DegToRad(objGeocodingOutput.Latitude)
            cntCoordinate.PerformConversions(3)

            Dim objInverseGeocodingOutput As InverseGeocodingOutput
            ' The found point is looked up again so the label shows the service's name for that
            ' point rather than echoing the typed text.
            objInverseGeocodingOutput = FunctionsGeo.InverseGeocoding(cntCoordinate.LongitudeDeg, cntCoordinate.LatitudeDeg, gPreferences.proxy.host, gPreferences.proxy.port, gPreferences.proxy.userName, gPreferences.proxy.password)

            If Not String.IsNullOrEmpty(objInverseGeocodingOutput.ErrorText) Then
                Me.Cursor = Cursors.Default
                MessageBox.Show(objInverseGeocodingOutput.ErrorText, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            lblResult.Text = objInverseGeocodingOutput.PlaceText

        Catch ex As Exception
            Dim excp As New WinForm.ErrorMessage(ex)
            FatalError(excp)
            End
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The coordinates come from whichever tab the user filled in. An exception during conversion
    ''' is treated as invalid input rather than a fatal error.
    ''' </summary>
    Private Sub cmdReverseGeocoding_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReverseGeocoding.Click
        Try
            ResetInput()

            'conversion into internal system (radians wgs84)
            Try
                cntCoordinate.PerformConversions(cntCoordinate.TabSelected)
            Catch
                cntCoordinate.Focus()
                MessageBox.Show(My.Resources.Messages.InvalidCoord, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

            ' Double.MinValue in either axis means the control holds no usable coordinate. Or
            ' evaluates both sides, which has no effect here.
            If cntCoordinate.LongitudeRad = Double.MinValue Or cntCoordinate.LatitudeRad = Double.MinValue Then
                cntCoordinate.Focus()
                MessageBox.Show(My.Resources.Messages.InvalidCoord, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            Dim objInverseGeocodingOutput As InverseGeocodingOutput
            objInverseGeocodingOutput = FunctionsGeo.InverseGeocoding(cntCoordinate.LongitudeDeg, cntCoordinate.LatitudeDeg, gPreferences.proxy.host, gPreferences.proxy.port, gPreferences.proxy.userName, gPreferences.proxy.password)

            If Not String.IsNullOrEmpty(objInverseGeocodingOutput.ErrorText) Then
                Me.Cursor = Cursors.Default
                MessageBox.Show(objInverseGeocodingOutput.ErrorText, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' The place text goes into the search box, so pressing the geocoding button afterwards
            ' runs the lookup the other way.
            txtSearch.Text = objInverseGeocodingOutput.PlaceText

        Catch ex As Exception
            Dim excp As New WinForm.ErrorMessage(ex)
            FatalError(excp)
            End
        End Try
    End Sub

#End Region

#Region "Coordinate System"

    ''' <summary>
    ''' The fields are validated and converted first, so the dialog opens on the point currently
    ''' shown.
    ''' </summary>
    Private Sub cmdSelCoordinates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelCoordinates.Click
        Try
            'validate fields
            If Not cntCoordinate.ValidateFields(cntCoordinate.TabSelected) Then
                cntCoordinate.Focus()
                Exit Sub
            End If

            'do conversions
            cntCoordinate.PerformConversions(cntCoordinate.TabSelected)

            Dim objSelCoord As New frmSelectCoord
            ' The coordinates passed are in the control's DatumRif, so the dialog works in it too.
            objSelCoord.mDatumRif = cntCoordinate.DatumRif
            objSelCoord.mDatumMet = mDatumAlt
            objSelCoord.mProjectionMet = mProjectionAlt
            objSelCoord.mLongitudeRad = cntCoordinate.LongitudeRad
            objSelCoord.mLatitudeRad = cntCoordinate.LatitudeRad
            objSelCoord.ShowDialog()

            ' If the dialog leaves Double.MinValue in either field, the control keeps its current
            ' coordinates.
            If Not (objSelCoord.mLongitudeRad = Double.MinValue) And Not (objSelCoord.mLatitudeRad = Double.MinValue) Then
                Dim c1 As New GeoCoordRad(objSelCoord.mLongitudeRad, objSelCoord.mLatitudeRad, 0)
                ' The dialog works in objSelCoord.mDatumRif. The chosen point is converted back into
                ' the control's reference datum before it is stored. Height is set to 0 because only
                ' the horizontal position is used.
                Dim c2 As GeoCoordRad = Cartography.Functions.ConvDatum(c1, objSelCoord.mDatumRif, cntCoordinate.DatumRif)

                'set new coordinate
                cntCoordinate.LongitudeRad = c2.Longitude
                cntCoordinate.LatitudeRad = c2.Latitude
                ' Refreshes the displayed values from the newly stored radians, as after a
                ' geocoding lookup.
                cntCoordinate.PerformConversions(3)
            End If

        Catch ex As Exception
            Dim excp As New WinForm.ErrorMessage(ex)
            FatalError(excp)
            End
        End Try
    End Sub

#End Region

End Class
End Namespace
