' Shows a dockable coordinate dialog where the user either types a point into the coordinate
' control or searches a place name, which is geocoded through the OpenStreetMap services and then
' reverse geocoded to show the matched place. Before showing the form, the caller sets the datum,
' projection, read-only flag and the starting longitude and latitude in radians through the Friend
' fields. Form_Load copies these into the control and then sets both coordinate fields to
' Double.MinValue, so after the form closes they hold a result only if Accept succeeded.
' Unexpected exceptions in every handler go to App.FatalError and the application ends.
Option Explicit On
Option Strict On
Imports WeifenLuo.WinFormsUI.Docking
Imports WinForm

Friend Class frmSelectCoord
    Inherits DockContent

    ''' <summary>
    ''' Scales the form with ResizeFormResolution and applies the preferred theme after the designer
    ''' has built the controls, so both act on the finished control tree.
    ''' </summary>
    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        FunctionsResolution.ResizeFormResolution(Me, 100)
        FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)
    End Sub

    ''' <summary>
    ''' Reference datum of the caller's coordinates, shown in the control and used by Accept as the
    ''' target of the datum conversion.
    ''' </summary>
    Friend mDatumRif As Cartography.XsdDatums.datumType
    ''' <summary>
    ''' Datum for the metric output, passed to the control as read-only.
    ''' </summary>
    Friend mDatumMet As Cartography.XsdDatums.datumType
    Friend mProjectionMet As Cartography.XsdMap.projectionType
    ''' <summary>
    ''' When True, the form only displays the coordinate: search and Accept/Cancel are hidden, Close
    ''' is shown, and the control is locked.
    ''' </summary>
    Friend mReadOnly As Boolean = False


    ''' <summary>
    ''' Both fields are input before Load and output after Accept, in radians on mDatumRif;
    ''' Double.MinValue is the "not set" value on both sides.
    ''' </summary>
    Friend mLatitudeRad As Double
    Friend mLongitudeRad As Double

    ''' <summary>
    ''' Load has to finish setting up the control (datum, decimals, proxy) before it assigns
    ''' coordinates, because the control's conversions read those settings.
    ''' </summary>
    Private Sub Form_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' Set the Link to be like a LinkLabel with a LinkData.
            lnkNominatim.Links.Clear()
            ' One link spans the whole label text and carries that same text as LinkData, so a
            ' click opens whatever the label displays.
            lnkNominatim.Links.Add(0, lnkNominatim.Text.Length, lnkNominatim.Text)
            ' Default tab selected.
            cntCoordinate.TabSelected = App.gPreferences.general.defBoxCoordTab
            ' Default N/S.
            cntCoordinate.DefNorthSouth = App.gPreferences.general.defNorthSouth
            ' Default E/W.
            cntCoordinate.DefEastWest = App.gPreferences.general.defEastWest
            ' Read only.
            cntCoordinate.OnlyRead = mReadOnly
            ' Theme.
            cntCoordinate.Theme = App.gPreferences.general.theme
            ' Datum input, only view.
            cntCoordinate.DatumRif = mDatumRif
            ' Datum output, but readonly.
            cntCoordinate.DatumMet = mDatumMet
            ' Projection, readonly
            cntCoordinate.ProjectionMet = mProjectionMet
            ' Set Metric coordinate Advise.
            cntCoordinate.MetricAdvise = My.Resources.Messages.MetricCoordNotAvailable
            ' Set units of measure.
            cntCoordinate.DecimalDeg = App.gPreferences.general.viewDecimalDeg
            ' Digits shown for degrees, minutes, seconds, metres and radians all come from the
            ' general preferences.
            cntCoordinate.DecimalMin = App.gPreferences.general.viewDecimalMin
            cntCoordinate.DecimalSec = App.gPreferences.general.viewDecimalSec
            cntCoordinate.DecimalMet = App.gPreferences.general.viewDecimalMet
            cntCoordinate.DecimalRad = App.gPreferences.general.viewDecimalRad
            ' Proxy settings.
            cntCoordinate.ProxyHost = App.gPreferences.proxy.host
            ' The control receives the proxy settings too, so any network calls it makes go
            ' through the same proxy as this form's geocoding.
            cntCoordinate.ProxyPort = App.gPreferences.proxy.port
            cntCoordinate.ProxyUserName = App.gPreferences.proxy.userName
            cntCoordinate.ProxyPassword = App.gPreferences.proxy.password
            ' Std datum.
            cntCoordinate.DatumStd = App.gStdDatum
            ' Context menu opening and item clicks are handled by shared handlers in
            ' FunctionsCoordMenu, not by this form.
            AddHandler cntCoordinate.ContextMenuStripOpening, AddressOf FunctionsCoordMenu.cntCoordinate_ContextMenuStripOpening
            AddHandler cntCoordinate.ContextMenuStripItemClicked, AddressOf FunctionsCoordMenu.cntCoordinate_ContextMenuStripItemClicked
            ' Only if initialized.
            If mLongitudeRad <> Double.MinValue And mLatitudeRad <> Double.MinValue Then
                ' Longitude.
                cntCoordinate.LongitudeRad = mLongitudeRad
                ' Latitude.
                cntCoordinate.LatitudeRad = mLatitudeRad
                ' Conversions.
                cntCoordinate.PerformConversions(3)
            End If
            ' Both fields are cleared right after use, so closing through Cancel or Close, or
            ' closing the window, leaves them at Double.MinValue and the caller can tell that
            ' nothing was accepted.
            mLongitudeRad = Double.MinValue
            mLatitudeRad = Double.MinValue
            ' Controls.
            lblPlace.Visible = Not mReadOnly
            ' Search and place lookup are visible only in editable mode.
            lnkNominatim.Visible = Not mReadOnly
            txtSearch.Visible = Not mReadOnly
            ' Buttons.
            cmdCancel.Visible = Not mReadOnly
            cmdAccept.Visible = Not mReadOnly
            ' Exactly one exit path is shown: Close when read-only, Accept and Cancel otherwise.
            cmdClose.Visible = mReadOnly
            ' In read-only mode the title becomes the Coordinates resource text.
            If mReadOnly Then Text = My.Resources.Messages.Coordinates
            ' Focus.
            cntCoordinate.Focus()
        Catch ex As Exception
            ' Errors during setup are fatal: they are reported, then End stops the application.
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Clears the place label and every field of the coordinate control, so old results never sit
    ''' beside a new search.
    ''' </summary>
    Private Sub ResetOutput()
        Try
            ' Risultato.
            lblResult.Text = ""
            ' Coordinates.
            cntCoordinate.ResetAll()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Clears the search box and the place label, leaving the coordinate control as it is.
    ''' </summary>
    Private Sub ResetInput()
        Try
            ' Search.
            txtSearch.Text = ""
            ' Risultato.
            lblResult.Text = ""
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Each key press in the search box clears the previous output, so any coordinate or place
    ''' still shown can only come from the current text once it is searched.
    ''' </summary>
    Private Sub txtSearch_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        Try
            ' Reset Output only.
            ResetOutput()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Searching runs when the box loses focus; in order it does a forward geocode, loads the point
    ''' into the control, then reverse geocodes that point to get a display name.
    ''' </summary>
    Private Sub txtSearch_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.LostFocus
        Try
            ' Blank or whitespace-only text does nothing, and it returns before the wait cursor is
            ' set.
            If txtSearch.Text.Trim = "" Then Exit Sub
            ' Reset output only.
            ResetOutput()
            ' Wait cursor.
            Cursor = Cursors.WaitCursor
            ' Search with OpenStreetMap API.
            Dim GeocodingOutput As Cartography.FunctionsGeo.GeocodingOutput = Cartography.FunctionsGeo.Geocoding(txtSearch.Text,
                                                                                                                 App.gPreferences.proxy.host,
                                                                                                                 App.gPreferences.proxy.port,
                                                                                                                 App.gPreferences.proxy.userName,
                                                                                                                 App.gPreferences.proxy.password)
            ' Manage Error.
            If Not String.IsNullOrEmpty(GeocodingOutput.ErrorText) Then
                ' Restore default mouse cursor.
                Cursor = Cursors.Default
                ' Show result.
                MessageBox.Show(GeocodingOutput.ErrorText, Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Exit sub.
                Exit Sub
            End If
            ' Datum wgs in degree.
            cntCoordinate.DatumRif = App.gStdDatum
            ' Longitude.
            cntCoordinate.LongitudeRad = Cartography.Functions.DegToRad(GeocodingOutput.Longitude)
            ' Latitude.
            cntCoordinate.LatitudeRad = Cartography.Functions.DegToRad(GeocodingOutput.Latitude)
            ' Conversions.
            cntCoordinate.PerformConversions(3)
            ' Inverse Geocoding
            Dim InverseGeocodingOutput As Cartography.FunctionsGeo.InverseGeocodingOutput = Cartography.FunctionsGeo.InverseGeocoding(cntCoordinate.LongitudeDeg,
                                                                                                                                      cntCoordinate.LatitudeDeg,
                                                                                                                                      App.gPreferences.proxy.host,
                                                                                                                                      App.gPreferences.proxy.port,
                                                                                                                                      App.gPreferences.proxy.userName,
                                                                                                                                      App.gPreferences.proxy.password)
            ' Manage Error.
            If Not String.IsNullOrEmpty(InverseGeocodingOutput.ErrorText) Then
                ' Restore default mouse cursor.
                Cursor = Cursors.Default
                ' Show result.
                MessageBox.Show(InverseGeocodingOutput.ErrorText, Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Exit sub.
                Exit Sub
            End If
            ' Place name.
            lblResult.Text = InverseGeocodingOutput.PlaceText
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            ' Restore default mouse cursor.
            Cursor = Cursors.Default
        End Try
    End Sub


    ''' <summary>
    ''' Reverse geocodes whatever coordinate is now in the control, whether typed or found, and
    ''' shows the place name.
    ''' </summary>
    Private Sub cmdReverseGeocoding_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReverseGeocoding.Click
        Try
            ' Validate fields.
            If Not cntCoordinate.ValidateFields(cntCoordinate.TabSelected) Then
                ' Set focus.
                cntCoordinate.Focus()
                ' Esce.
                Exit Sub
            End If
            ' Se non definito esce.
            If cntCoordinate.LongitudeRad = Double.MinValue Or cntCoordinate.LatitudeRad = Double.MinValue Then
                ' Set focus.
                cntCoordinate.Focus()
                ' Show result.
                MessageBox.Show(My.Resources.Messages.InvalidCoord, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' The wait cursor is set only after both checks pass; Finally restores it on every
            ' exit.
            Cursor = Cursors.WaitCursor
            ' Inverse Geocoding
            Dim InverseGeocodingOutput As Cartography.FunctionsGeo.InverseGeocodingOutput = Cartography.FunctionsGeo.InverseGeocoding(cntCoordinate.LongitudeDeg,
                                                                                                                                      cntCoordinate.LatitudeDeg,
                                                                                                                                      App.gPreferences.proxy.host,
                                                                                                                                      App.gPreferences.proxy.port,
                                                                                                                                      App.gPreferences.proxy.userName,
                                                                                                                                      App.gPreferences.proxy.password)
            ' Manage Error.
            If Not String.IsNullOrEmpty(InverseGeocodingOutput.ErrorText) Then
                ' Restore default mouse cursor.
                Cursor = Cursors.Default
                ' Show result.
                MessageBox.Show(InverseGeocodingOutput.ErrorText, Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Exit sub.
                Exit Sub
            End If
            ' Place name.
            lblResult.Text = InverseGeocodingOutput.PlaceText
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            ' Restore default mouse cursor.
            Cursor = Cursors.Default
        End Try
    End Sub


    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Try
            ' Close form.
            Close()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            ' Close form.
            Close()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Accept validates the active tab, converts the point to the caller's datum, stores it in the
    ''' Friend fields and closes.
    ''' </summary>
    Private Sub cmdAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAccept.Click
        Try
            ' Validate fields.
            If Not cntCoordinate.ValidateFields(cntCoordinate.TabSelected) Then
                ' Set focus.
                cntCoordinate.Focus()
                ' Esce.
                Exit Sub
            End If
            ' Se non definito esce.
            If cntCoordinate.LongitudeRad = Double.MinValue Or cntCoordinate.LatitudeRad = Double.MinValue Then
                ' Set focus.
                cntCoordinate.Focus()
                ' Show result.
                MessageBox.Show(My.Resources.Messages.Required, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' Longitude.
            Dim geoCoord As Cartography.FunctionsCoord.GeoCoordRad = Cartography.Functions.ConvDatum(New Cartography.FunctionsCoord.GeoCoordRad(cntCoordinate.LongitudeRad,
                                                                                                                                                  cntCoordinate.LatitudeRad,
                                                                                                                                                  0),
                                                                                                     cntCoordinate.DatumRif,
                                                                                                     mDatumRif)
            ' Only the converted longitude and latitude are returned to the caller; the converted
            ' height is dropped.
            mLongitudeRad = geoCoord.Longitude
            ' Latitude.
            mLatitudeRad = geoCoord.Latitude
            ' Close form.
            Close()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Marks the link visited, then asks the shell to open the label's text; a failure to open only
    ''' shows a message and is not fatal.
    ''' </summary>
    Private Sub lnkNominatim_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkNominatim.LinkClicked
        Try
            ' Change the color of the link text by setting LinkVisited 
            ' to True.
            lnkNominatim.Links(lnkNominatim.Links.IndexOf(e.Link)).Visited = True
            ' Display the appropriate link based on the value of the 
            ' LinkData property of the Link object.
            Try
                Process.Start(e.Link.LinkData.ToString)
            Catch ex As Exception
                ' Show result.
                MessageBox.Show(My.Resources.Messages.InvalidHref.Replace("{0}", e.Link.LinkData.ToString), Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Catch ex As Exception
            ' Only errors outside the inner Process.Start attempt, such as while marking the link
            ' visited, reach this fatal handler.
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
End Class
