' Builds a layered web map from configured map servers, shows it in a WebView2 page and saves the
' rendered view as an image plus a georeferenced map file. Layers live in Dataset1.LoadMaps,
' filled from preferences and edited in grdLoadMaps, with ZIndex as stacking order.
' cmdGetImage_Click fills the HTML template, writes it to a temp file and navigates there. The
' page replies with 'rendercomplete', whose centre, corners and zoom RenderComplete keeps in the
' mWebMap fields for cmdSave_Click to capture the view and georeference its four corners.
' Form_Load waits for the WebView2 setup that the constructor starts asynchronously.
Imports System.ComponentModel
Imports System.IO
Imports Cartography
Imports WinForm
Imports Functions = Cartography.Functions
Imports Microsoft.Web.WebView2.Core

''' --------------------------------------------------------------------------------
''' <summary>
''' Attivazione utilita'
''' </summary>
''' <remarks></remarks>
''' --------------------------------------------------------------------------------
<System.Runtime.InteropServices.ComVisible(True)> _
<System.Security.Permissions.PermissionSet(System.Security.Permissions.SecurityAction.Demand, Name:="FullTrust")> 
Public Class frmMdiUtMapsServer
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Istanzia la form
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------------
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        ' --- INIZIALIZZA WEBVIEW -----
        InitializeWebView2()
        ' --- INIZIALIZZA WEBVIEW -----

        'Inizializzo la risoluzione corribondente al DPI 
        WinForm.FunctionsResolution.ResizeFormResolution(Me, 100)

        ' Carica tema della form
        WinForm.FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)


    End Sub

    ''' <summary>
    ''' Name of the ZIndex column. It is the binding source's sort expression and the sort argument
    ''' of every DataTable.Select on LoadMaps. Appending " desc" gives the descending order
    ''' cmdAddWebMap_Click uses to find the highest value. Renaming the column means changing this
    ''' string and the literal "ZIndex" indexers used elsewhere in the form.
    ''' </summary>
    Dim cSortZIndex As String = "ZIndex"

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Carica la form
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Every handler in this form follows the same pattern: an unexpected exception is passed
        ' to FatalError and End then terminates the whole process. A failure here, such as a
        ' template file that does not exist, closes the application rather than only this window.
        Try

            ' === INIT FORM ===============================================
            '
            ' ---------------------------------------------------------------------------------

            ' --- CARICA LAYOUT FINESTRA ------------------------------------------------------------------------------------------------------------------------------
            FunctionsFrm.LoadLayout(Me, "")
            ' --- CARICA LAYOUT FINESTRA ------------------------------------------------------------------------------------------------------------------------------

            ' --- ORDINAMENTO -----------------------------------------------------------------------------------------------------------------------------------------
            LoadMapsBindingSource.Sort = cSortZIndex
            ' Only cell and row validation are wired for grdLoadMaps here. Sorting the binding
            ' source by ZIndex makes grid row order follow ZIndex, and the move-up and move-down
            ' buttons rely on that when they compare the current row with the first and last grid
            ' rows.
            AddHandler grdLoadMaps.CellValidating, AddressOf DataGridViewCellValidating
            AddHandler grdLoadMaps.RowValidating, AddressOf DataGridViewRowValidating
            ' --- ORDINAMENTO -----------------------------------------------------------------------------------------------------------------------------------------

            ' --- CARICA CONFIGURAZIONE WEB MAPS -----------------------------------------------------------------------------------------------------------------------
            Dataset1.LoadMaps.Clear()
            ' Rebuilds the layer table from preferences. Only entries whose type equals
            ' App.cTypeWebMap and whose map name is found among App.gMapsServers are kept;
            ' anything else is dropped without a message. Stored ZIndex values are copied
            ' unchanged, so gaps such as 1, 3, 7 can appear, and cmdGetImage_Click renumbers them
            ' consecutively before rendering.
            Dim mLoadMap As XsdPreferences.loadMapType
            Dim lrow As DataRow
            For Each mLoadMap In App.gPreferences.webMaps.loadMapCollection
                If mLoadMap.type = App.cTypeWebMap Then
                    If Not IsNothing(FunctionsXml.GetMapServer(App.gMapsServers, mLoadMap.map)) Then
                        lrow = Dataset1.LoadMaps.NewRow()
                        lrow("Type") = mLoadMap.type
                        lrow("Map") = mLoadMap.map
                        lrow("Opacity") = mLoadMap.opacity
                        lrow("ZIndex") = mLoadMap.zIndex
                        Dataset1.LoadMaps.Rows.Add(lrow)
                    End If
                End If
            Next

            ' AcceptChanges marks all loaded rows Unchanged, so the grid starts with no pending
            ' edits.
            Dataset1.AcceptChanges()
            ' --- CARICA CONFIGURAZIONE WEB MAPS -----------------------------------------------------------------------------------------------------------------------

            ' --- CARICA COORDINATE RIFERIMENTO -----------------------------------------------------------------------------------------------------------------------

            ' Imposta la scheda da visualizzare all'apertura della form
            cntCoordinate1.TabSelected = App.gPreferences.general.defBoxCoordTab

            ' Imposta proprieta' controllo elaborazioni coordinate
            cntCoordinate1.DefNorthSouth = App.gPreferences.general.defNorthSouth
            cntCoordinate1.DefEastWest = App.gPreferences.general.defEastWest
            ' Box 1 is editable. It is the centre point in centre-and-size mode and the top-left
            ' corner in corner mode, and it is overwritten with the rendered map's position after
            ' each completed render.
            cntCoordinate1.OnlyRead = False

            cntCoordinate1.Theme = App.gPreferences.general.theme

            ' Imposta il Datum di defaul
            cntCoordinate1.DatumRif = App.gStdDatum
            ' mDatumMet and mProjectionMet are read here, so whoever opens the form has to assign
            ' them before it loads for the boxes to receive them.
            cntCoordinate1.DatumMet = mDatumMet

            ' --- Imposta proprieta ------------------------------------------------------------------------------------------------------------------------
            ' Sistema metrico
            cntCoordinate1.ProjectionMet = mProjectionMet
            ' Text the box shows when metric coordinates cannot be produced for the point.
            cntCoordinate1.MetricAdvise = My.Resources.Messages.MetricCoordNotAvailable
            ' Formattazione
            cntCoordinate1.DecimalDeg = App.gPreferences.general.viewDecimalDeg
            cntCoordinate1.DecimalMin = App.gPreferences.general.viewDecimalMin
            cntCoordinate1.DecimalSec = App.gPreferences.general.viewDecimalSec
            cntCoordinate1.DecimalMet = App.gPreferences.general.viewDecimalMet
            cntCoordinate1.DecimalRad = App.gPreferences.general.viewDecimalRad

            ' Proxy
            cntCoordinate1.ProxyHost = App.gPreferences.proxy.host
            cntCoordinate1.ProxyPort = App.gPreferences.proxy.port
            cntCoordinate1.ProxyUserName = App.gPreferences.proxy.userName
            ' Proxy host, port and credentials from preferences are handed to the box unchanged.
            cntCoordinate1.ProxyPassword = App.gPreferences.proxy.password
            ' --- Imposta proprieta ------------------------------------------------------------------------------------------------------------------------

            ' --- Punto Riferimento principale ----------------------------------------------------------------------------
            ' Datum Standard
            cntCoordinate1.DatumStd = App.gStdDatum

            ' Imposta proprieta default del controllo
            AddHandler cntCoordinate1.ContextMenuStripOpening, AddressOf cntCoordinate_ContextMenuStripOpening
            ' Both coordinate boxes route their context menu events to the same two handlers,
            ' cntCoordinate_ContextMenuStripOpening and cntCoordinate_ContextMenuStripItemClicked.
            AddHandler cntCoordinate1.ContextMenuStripItemClicked, AddressOf cntCoordinate_ContextMenuStripItemClicked
            ' --- Punto Riferimento principale ----------------------------------------------------------------------------

            ' Imposta proprieta' controllo elaborazioni coordinate
            cntCoordinate2.TabSelected = App.gPreferences.general.defBoxCoordTab
            ' Box 2 gets the same configuration as box 1. It holds the bottom-right corner and is
            ' visible only in corner mode, as EnableDisableCoordinates sets.
            cntCoordinate2.DefNorthSouth = App.gPreferences.general.defNorthSouth
            cntCoordinate2.DefEastWest = App.gPreferences.general.defEastWest
            cntCoordinate2.OnlyRead = False

            cntCoordinate2.Theme = App.gPreferences.general.theme

            ' Imposta il Datum di defaul
            cntCoordinate2.DatumRif = App.gStdDatum
            cntCoordinate2.DatumMet = mDatumMet

            ' --- Imposta proprieta ------------------------------------------------------------------------------------------------------------------------
            ' Sistema metrico
            cntCoordinate2.ProjectionMet = mProjectionMet
            cntCoordinate2.MetricAdvise = My.Resources.Messages.MetricCoordNotAvailable
            ' Formattazione
            cntCoordinate2.DecimalDeg = App.gPreferences.general.viewDecimalDeg
            cntCoordinate2.DecimalMin = App.gPreferences.general.viewDecimalMin
            cntCoordinate2.DecimalSec = App.gPreferences.general.viewDecimalSec
            cntCoordinate2.DecimalMet = App.gPreferences.general.viewDecimalMet
            cntCoordinate2.DecimalRad = App.gPreferences.general.viewDecimalRad

            ' Proxy
            cntCoordinate2.ProxyHost = App.gPreferences.proxy.host
            cntCoordinate2.ProxyPort = App.gPreferences.proxy.port
            cntCoordinate2.ProxyUserName = App.gPreferences.proxy.userName
            cntCoordinate2.ProxyPassword = App.gPreferences.proxy.password
            ' --- Imposta proprieta ------------------------------------------------------------------------------------------------------------------------

            ' --- Punto Riferimento principale ----------------------------------------------------------------------------
            ' Datum Standard
            cntCoordinate2.DatumStd = App.gStdDatum

            ' Imposta proprieta default del controllo
            AddHandler cntCoordinate2.ContextMenuStripOpening, AddressOf cntCoordinate_ContextMenuStripOpening
            AddHandler cntCoordinate2.ContextMenuStripItemClicked, AddressOf cntCoordinate_ContextMenuStripItemClicked
            ' --- Punto Riferimento principale ----------------------------------------------------------------------------

            ' Imposta Maximum per mappe lineari
            numSizeX.Maximum = 12000
            ' Upper limit for width and height in pixels. In corner mode cmdGetImage_Click rejects
            ' a selection whose computed size exceeds either maximum; for example, 12500 by 800
            ' pixels is refused.
            numSizeY.Maximum = 12000
            ' --- CARICA COORDINATE RIFERIMENTO -----------------------------------------------------------------------------------------------------------------------

            ' --- ZOOM ------------------------------------------------------------------------------------------------------------------------------------------------
            For i As Integer = 4 To 20
                ' CheckLicenseCode compares App.gUok34faq with App.jfhfnd78() on every iteration,
                ' since Or does not short-circuit. When it returns True, all zoom levels 4 to 20
                ' are listed (17 entries); otherwise only 4 to 12 are listed (9 entries).
                If CheckLicenseCode(App.gUok34faq, App.jfhfnd78()) Or i <= 12 Then
                    cboZoom.Items.Add(i.ToString)
                End If
            Next
            ' 12 is the highest level present in both lists, so the default is always one of the
            ' listed entries.
            cboZoom.Text = 12.ToString
            ' --- ZOOM ------------------------------------------------------------------------------------------------------------------------------------------------

            cmdCancel.Enabled = False
            ' Save and cancel stay disabled until a render request is started or completed;
            ' cmdGetImage_Click, RenderComplete and cmdCancel_Click switch them later.
            cmdSave.Enabled = False

            ' Setting the option raises its CheckedChanged handler if it was not already checked.
            ' cmdSave is already disabled at this point, so the handler only adjusts visibility
            ' and resets box 2 without copying any map coordinates.
            optCenterSize.Checked = True

            Me.stsProgressBar1.Visible = False

            ' --- CARICA WEBVIEW -------------------------------------------------------------------------------
            While Not mWebViewInitialized
                ' InitializeWebView2 is an Async Sub started from the constructor, so it returns
                ' at its first Await. DoEvents keeps pumping messages so its continuations can run
                ' on the UI thread until it sets mWebViewInitialized. Without this wait, the
                ' CoreWebView2.Settings calls below could run while CoreWebView2 is still Nothing.
                Application.DoEvents()
            End While

            ' Carica vuoto
            WebView21.Source = New Uri("about:blank")

            ' Settings per disabilitare i contextmenu
            WebView21.CoreWebView2.Settings.AreBrowserAcceleratorKeysEnabled = False
            ' Browser accelerator keys, the default context menu, dev tools, the status bar and
            ' zoom are all turned off, so the browser does not alter the rendered view.
            ' Right-clicks are answered by the form's own ContextMenuStrip2 through WndProc
            ' instead.
            WebView21.CoreWebView2.Settings.AreDefaultContextMenusEnabled = False
            WebView21.CoreWebView2.Settings.AreDevToolsEnabled = False
            WebView21.CoreWebView2.Settings.IsStatusBarEnabled = False
            WebView21.CoreWebView2.Settings.IsZoomControlEnabled = False

            ' The WebView stays hidden until cmdGetImage_Click makes it visible for a render, and
            ' cmdCancel_Click hides it again.
            WebView21.Visible = False
            ' --- CARICA WEBVIEW -------------------------------------------------------------------------------

            ' --- CARICA HTML TEMPLATE -------------------------------------------------------------------------
            Dim cHtmlTemplate As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\TemplateMapsServer.htm"

            ' The template is read once from the defs folder under the user's application data.
            ' FileShare.None makes other opens of the file fail while it is being read, and a file
            ' that does not exist throws into the Catch, which ends the application.
            Dim fileStream As FileStream = New FileStream(cHtmlTemplate, FileMode.Open, FileAccess.Read, FileShare.None)
            Dim file As StreamReader = New StreamReader(fileStream)

            ' The raw template, with its @...@ placeholders, is kept in mHtmlText. Each render
            ' copies and substitutes it, so the stored text never changes.
            mHtmlText = file.ReadToEnd()

            file.Close()
            fileStream.Close()

            file = Nothing
            fileStream = Nothing
            ' --- CARICA HTML TEMPLATE -------------------------------------------------------------------------

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Chiude la form
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub Form_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing

        ' Saves the window layout first, then detaches the four CoreWebView2 handlers attached in
        ' InitializeWebView2. The null check covers a form closed before the WebView finished
        ' initializing.
        Try

            ' --- SALVA LAYOUT FINESTRA -------------------------------------------------------------------------------------------------------------------------------
            FunctionsFrm.SaveLayout(Me, "")
            ' --- SALVA LAYOUT FINESTRA -------------------------------------------------------------------------------------------------------------------------------

            ' --- Disiscrizione eventi --------------------------------------------------------------------------------------------------------------------------------
            If Not WebView21.CoreWebView2 Is Nothing Then
                RemoveHandler WebView21.CoreWebView2.WebResourceRequested, AddressOf WebResourceRequested

                ' Handler richiesta error 429
                RemoveHandler WebView21.CoreWebView2.WebResourceResponseReceived, AddressOf App.WebView2_CoreWebView2_WebResourceResponseReceived

                ' Handler OpenStreetMaps
                RemoveHandler WebView21.CoreWebView2.WebResourceRequested, AddressOf App.WebView2_CoreWebView2_WebResourceRequested

                ' Handler per verificare la fine del caricamento dell'immagine
                RemoveHandler WebView21.CoreWebView2.NavigationCompleted, AddressOf NavigationCompleted
            End If
            ' --- Disiscrizione eventi --------------------------------------------------------------------------------------------------------------------------------

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Evento di validazione del campo di una cella (Server)
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub DataGridViewCellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs)

        ' Checks one grid cell as the user leaves it. The row error is cleared first. Validation
        ' is skipped for rows without uncommitted edits, for values equal to the stored one, and
        ' for empty text, which DataGridViewRowValidating handles. Only the opacity column of
        ' grdLoadMaps is checked: it must be numeric and between 0 and 1 inclusive, and e.Cancel
        ' keeps focus in the cell until it is.
        Try

            Dim grd As DataGridViewPlus
            grd = CType(sender, DataGridViewPlus)

            ' Azzera il messaggio
            grd.Rows(e.RowIndex).ErrorText = String.Empty

            ' Controlli sul tipo di variazione
            If Not grd.IsCurrentRowDirty Then Exit Sub

            ' Controlla se e' cambiato qualcosa
            If Not IsNothing(grd.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                If e.FormattedValue.ToString = grd.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString() Then Exit Sub
            End If
            If String.IsNullOrEmpty(e.FormattedValue.ToString) Then Exit Sub

            ' Parametri
            ' ---------
            If grd.Name = grdLoadMaps.Name Then

                ' Opacita'
                If grd.Columns(e.ColumnIndex).Name = mapOpacityDataGridViewTextBoxColumn.Name Then
                    Dim strOpacity As String = e.FormattedValue.ToString()
                    Dim imageOpacity As New Single
                    ' Single.TryParse uses the current culture, so '0,5' or '0.5' is accepted
                    ' depending on the system decimal separator. Text such as 'abc' sets
                    ' MustNumeric on the row and cancels.
                    If Single.TryParse(strOpacity, imageOpacity) = False Then
                        grd.Rows(e.RowIndex).ErrorText = My.Resources.Messages.MustNumeric
                        e.Cancel = True
                        Exit Sub
                    Else
                        ' The range test converts the text again with CDec: 0.5 passes, while 1.2
                        ' or -0.1 fails and shows RanValid with {0} and {1} replaced by 0 and 1.
                        If CDec(e.FormattedValue.ToString) < 0 Or CDec(e.FormattedValue.ToString) > 1 Then
                            grd.Rows(e.RowIndex).ErrorText = My.Resources.Messages.RanValid.Replace("{0}", "0").Replace("{1}", "1")
                            e.Cancel = True
                            Exit Sub
                        End If
                    End If

                End If
            End If

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Evento di validazione del valore di una cella (Server)
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub DataGridViewCellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

        Try

            Dim grd As DataGridViewPlus
            grd = CType(sender, DataGridViewPlus)
            If grd.Name = grdLoadMaps.Name Then
                Dim cColumName As String = grd.Columns(e.ColumnIndex).Name
            End If

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Evento di validazione di una riga
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub DataGridViewRowValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs)

        ' Runs when the user leaves a row. All row and cell error texts are cleared first, so old
        ' messages disappear even when the row is then skipped. Rows without pending edits, and
        ' rows whose first cell is still Nothing, are not checked.
        Try

            Dim grd As DataGridViewPlus
            grd = CType(sender, DataGridViewPlus)
            grd.Rows(e.RowIndex).ErrorText = String.Empty

            For i As Integer = 0 To grd.Rows(e.RowIndex).Cells.Count - 1
                grd.Rows(e.RowIndex).Cells(i).ErrorText = String.Empty
            Next

            If Not grd.IsCurrentRowDirty Then Exit Sub

            If IsNothing(grd.CurrentRow.Cells(0).Value) Then Exit Sub

            ' Controllo campi obbligatori
            ' ---------------------------
            If grd.Name = grdLoadMaps.Name Then

                ' Campi obbligatori
                If String.IsNullOrEmpty(grd.Rows(e.RowIndex).Cells(mapMapDataGridViewTextBoxColumn.Name).Value.ToString()) Then
                    ' Both the map name and the opacity are required. An empty one puts
                    ' FieldRequired on the row and cancels, keeping the user on the row until it
                    ' is filled.
                    grd.Rows(e.RowIndex).ErrorText = My.Resources.Messages.FieldRequired
                    e.Cancel = True
                    Exit Sub
                End If

                ' Opacita'
                If String.IsNullOrEmpty(grd.Rows(e.RowIndex).Cells(mapOpacityDataGridViewTextBoxColumn.Name).Value.ToString()) Then
                    grd.Rows(e.RowIndex).ErrorText = My.Resources.Messages.FieldRequired
                    e.Cancel = True
                    Exit Sub
                End If

            End If

            If e.Cancel Then Exit Sub
            If CType(grd.BindingContext.Item(grd.DataSource, grd.DataMember).Current, DataRowView).IsNew Then

                If grd.Name = grdLoadMaps.Name Then
                End If

            End If
            If e.Cancel Then Exit Sub
            If grd.Name = grdLoadMaps.Name Then
            End If

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Evento di aggiunta di una riga
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub DataGridViewUserAddedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs)

        Try

            Dim grd As DataGridViewPlus
            grd = CType(sender, DataGridViewPlus)

            Dim gr As DataGridViewRow = grd.Rows(grd.Rows.Count - 2)
            If grd.Name = grdLoadMaps.Name Then
            End If

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Evento prima della cancellazione di una riga
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub DataGridViewUserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs)

        Try

            Dim grd As DataGridViewPlus
            grd = CType(sender, DataGridViewPlus)
            If grd.Name = grdLoadMaps.Name Then

            End If
            If e.Cancel Then Exit Sub

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Evento dopo la cancellazione di una riga
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub DataGridViewUserDeletedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs)

        Try

            Dim grd As DataGridViewPlus
            grd = CType(sender, DataGridViewPlus)
            If grd.Name = grdLoadMaps.Name Then

                ' Aggiorna ZINDEX
                Dim cZIndex As Integer = 0
                ' After a user deletion, renumbers ZIndex 1, 2, 3... over every row still present,
                ' skipping Deleted and Detached rows. Numbers follow the order of rows in the
                ' table, not their previous ZIndex: four rows added with ZIndex 1, 2, 3, 4 that
                ' lose the second become 1, 2, 3.
                For Each Row As DataRow In Dataset1.LoadMaps.Rows
                    If Row.RowState <> DataRowState.Deleted And Row.RowState <> DataRowState.Detached Then
                        cZIndex += 1
                        Row("ZIndex") = cZIndex
                    End If
                Next

            End If

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Evento all'inizio dell'editing
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub DataGridViewCellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs)

        Try

            Dim grd As DataGridViewPlus
            grd = CType(sender, DataGridViewPlus)
            If grd.Name = grdLoadMaps.Name Then
                Dim cColumName As String = grd.Columns(e.ColumnIndex).Name
            End If

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Evento alla fine dell'editing
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub DataGridViewCellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

        Try

            Dim grd As DataGridViewPlus
            grd = CType(sender, DataGridViewPlus)
            grd.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = String.Empty

            If grd.Name = grdLoadMaps.Name Then
                Dim cColumName As String = grd.Columns(e.ColumnIndex).Name
            End If

            If grd.Name = grdLoadMaps.Name Then
                Dim cColumName As String = grd.Columns(e.ColumnIndex).Name
            End If

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Evento in fase di disegno della griglia
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub DataGridViewCellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs)

        Try

            Dim grd As DataGridViewPlus
            grd = CType(sender, DataGridViewPlus)

            ' Per quando viene dato un ordinamento a priori alle colonne.
            If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
            If e.RowIndex > grd.Rows.Count - 1 Then Exit Sub
            If e.ColumnIndex > grd.Columns.Count - 1 Then Exit Sub

            If grd.Name = grdLoadMaps.Name Then
                Dim cColumName As String = grd.Columns(e.ColumnIndex).Name
            End If

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Evento click mouse sulla cella
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub DataGridViewCellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)

        Try

            Dim grd As DataGridViewPlus
            grd = CType(sender, DataGridViewPlus)

            ' Per quando viene dato un ordinamento a priori alle colonne.
            If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
            If e.RowIndex > grd.Rows.Count - 1 Then Exit Sub
            If e.ColumnIndex > grd.Columns.Count - 1 Then Exit Sub
            If grd.ReadOnly Or grd.Columns(e.ColumnIndex).ReadOnly Or grd.Rows(e.RowIndex).Cells(e.ColumnIndex).ReadOnly Then Exit Sub

            If grd.Name = grdLoadMaps.Name Then
                Dim cColumName As String = grd.Columns(e.ColumnIndex).Name
            End If

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Gestione evento KeyPress
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub DataGridViewKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        Try

            Dim grd As DataGridViewPlus
            grd = CType(sender, DataGridViewPlus)

            If grd.Name = grdLoadMaps.Name Then
                Dim cColumName As String = grd.Columns(grd.CurrentCell.ColumnIndex).Name
            End If

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Aggiunge gli handles ad un DataGrid
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub AddHandlersDataGridView(ByVal grd As DataGridViewPlus)

        Try

            ' Attaches every grid event handler of this form to the given grid in one call. Each
            ' AddHandler adds one more subscription, so a grid that already received
            ' CellValidating and RowValidating in Form_Load would run those two handlers twice per
            ' event.
            AddHandler grd.CellValidating, AddressOf DataGridViewCellValidating
            AddHandler grd.CellValidated, AddressOf DataGridViewCellValidated
            AddHandler grd.RowValidating, AddressOf DataGridViewRowValidating
            AddHandler grd.UserAddedRow, AddressOf DataGridViewUserAddedRow
            AddHandler grd.UserDeletingRow, AddressOf DataGridViewUserDeletingRow
            AddHandler grd.UserDeletedRow, AddressOf DataGridViewUserDeletedRow
            AddHandler grd.CellBeginEdit, AddressOf DataGridViewCellBeginEdit
            AddHandler grd.CellEndEdit, AddressOf DataGridViewCellEndEdit
            AddHandler grd.CellPainting, AddressOf DataGridViewCellPainting
            AddHandler grd.CellMouseClick, AddressOf DataGridViewCellMouseClick

            AddHandler grd.KeyPress, AddressOf DataGridViewKeyPress

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Opening the grid menu is cancelled when there is no current row, when the current row is the
    ''' placeholder row for new entries, or when the current row has uncommitted edits. The menu
    ''' therefore opens only over an existing, committed row.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(sender As Object, e As CancelEventArgs) Handles ContextMenuStrip1.Opening

        Try

            If IsNothing(grdLoadMaps.CurrentRow) Then
                e.Cancel = True
                Exit Sub
            End If

            If grdLoadMaps.CurrentRow.Index = grdLoadMaps.NewRowIndex Then
                e.Cancel = True
                Exit Sub
            End If

            If grdLoadMaps.IsCurrentRowDirty Then
                e.Cancel = True
            End If

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Evento click menu contestuale (Ripristino Layout iniziale)
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub DefaultGridLayoutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DefaultGridLayoutToolStripMenuItem.Click
        Try

            ' Asks the grid for the layout stored under the name "Factory".
            grdLoadMaps.LoadLayout("Factory")

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Evento click menu contestuale (Stampa)
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub GridPrintToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GridPrintToolStripMenuItem.Click
        Try

            grdLoadMaps.Print()

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Evento click menu contestuale (Esportazione)
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub GridExportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GridExportToolStripMenuItem.Click
        Try

            ' Export returns the chosen file name, or an empty string when nothing was exported;
            ' in that case the handler stops before asking whether to open the file.
            Dim cFilename As String = grdLoadMaps.Export
            If cFilename = "" Then
                Exit Sub
            End If

            If MessageBox.Show(My.Resources.Messages.OpenFile, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then

                ' UseShellExecute opens the exported file with the application the system
                ' associates with its extension. A failure to start shows ErrorOpeningFile with
                ' the path and returns normally instead of going through FatalError.
                Using exportProcess As New Process
                    With exportProcess
                        .StartInfo.FileName = cFilename
                        .StartInfo.UseShellExecute = True
                        .StartInfo.CreateNoWindow = False

                        Try
                            .Start()
                        Catch ex As Exception
                            MessageBox.Show(My.Resources.Messages.ErrorOpeningFile.Replace("{0}", exportProcess.StartInfo.FileName), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                    End With
                End Using

            End If

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

#Region "Function and Dim"

    ''' <summary>
    ''' Path of the temp HTML file for renders. It is created on the first cmdGetImage_Click with a
    ''' random number in its name, then reused and overwritten by every later render of this form
    ''' instance.
    ''' </summary>
    Dim mHtmlFile As String = ""

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Datum che puo' essere utilizzato per le coordinate
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------------
    Friend mDatumMet As XsdDatums.datumType

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Proiezione che puo' essere utilizzata per le coordinate
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------------
    Friend mProjectionMet As XsdMap.projectionType

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Effettua il refresh parziale della posizione corrente in base ai parametri del box
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub optCenterSize_CheckedChanged(sender As Object, e As EventArgs) Handles optCenterSize.CheckedChanged

        ' Runs both when centre-and-size mode becomes checked and when it becomes unchecked, so
        ' switching modes also triggers optTopLeftBottomRight_CheckedChanged. Box 2 is reset each
        ' time. When a completed render exists (cmdSave enabled), the boxes are refilled from the
        ' last rendered position in the new mode.
        Try

            EnableDisableCoordinates()
            cntCoordinate2.ResetAll()

            If cmdSave.Enabled Then
                ' Effettua il refresh delle coordinate
                UpdateZoomCoordinates()
            End If

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Effettua il recupero della posizione corrente in base ai parametri del box
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub optTopLeftBottomRight_CheckedChanged(sender As Object, e As EventArgs) Handles optTopLeftBottomRight.CheckedChanged

        Try

            ' Same as the centre option's handler but without resetting box 2. When a render has
            ' completed, box 1 receives the north-west corner and box 2 the south-east corner.
            EnableDisableCoordinates()
            If cmdSave.Enabled Then
                ' Effettua il refresh delle coordinate
                UpdateZoomCoordinates()
            End If

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Attiva o disattiva i controlli
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub EnableDisableCoordinates()

        Try

            ' Each control's visibility follows one of the two options: the centre label and the
            ' size fields belong to centre-and-size mode, and the two corner labels and box 2
            ' belong to corner mode. Box 1 stays visible in both modes.
            lblCenterCoordinates.Visible = optCenterSize.Checked
            lblTopLeftCoordinates.Visible = optTopLeftBottomRight.Checked
            cntCoordinate2.Visible = optTopLeftBottomRight.Checked
            lblBottomRightCoordinates.Visible = optTopLeftBottomRight.Checked
            lblMapSize.Visible = optCenterSize.Checked
            numSizeX.Visible = optCenterSize.Checked
            lblSizeX.Visible = optCenterSize.Checked
            numSizeY.Visible = optCenterSize.Checked

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Gestione messaggi (menu contestuale sulla mappa)
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------------
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)

        ' Shows the map context menu when the user right-clicks inside the WebView. The WebView is
        ' a child window, so its clicks reach the form only as WM_PARENTNOTIFY. The low word of
        ' wParam carries the child's mouse message, and lParam holds the click position relative
        ' to the form, with x in the low word and y in the high word.
        Const WM_PARENTNOTIFY As Integer = &H210
        Const WM_RBUTTONDOWN As Integer = &H204
        Const WM_LBUTTONDOWN As Integer = &H201

        If m.Msg = WM_PARENTNOTIFY Then
            Dim myInt As Integer = CInt(m.WParam)
            If GetLoWord(myInt) = WM_RBUTTONDOWN Then
                ' No menu appears while the WebView shows about:blank, which is its state after
                ' loading the form and after cancelling a render.
                If Not WebView21.Source = New Uri("about:blank") Then
                    myInt = CInt(m.LParam)
                    Dim loWord As Integer = GetLoWord(myInt)
                    myInt = CInt(m.LParam)
                    Dim hiWord As Integer = GetHiWord(myInt)
                    ' New Point(loWord, hiWord) represents the Point where the ContextMenuStrip should be displayed
                    ContextMenuStrip2.Show(Me, New Point(loWord, hiWord))
                End If
            End If

            myInt = CInt(m.WParam)
            ' A left button press in a child window closes the map menu if it is open.
            If GetLoWord(myInt) = WM_LBUTTONDOWN Then
                ContextMenuStrip2.Close()
            End If
        End If

        ' Every message, including the ones handled above, is still passed to the base form.
        MyBase.WndProc(m)

    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Evento Ricezione dati
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub WebView21_WebMessageReceived(sender As Object, e As CoreWebView2WebMessageReceivedEventArgs) Handles WebView21.WebMessageReceived

        Try

            ' Elabora messaggio ricevuto
            ' --------------------------
            Dim cMsg As String = e.TryGetWebMessageAsString()
            ' Messages from the page are semicolon-separated strings whose first field names the
            ' event. 'rendercomplete' carries 11 values after the name, 'pointermove' carries
            ' longitude and latitude, and 'mousewheel' is matched but triggers nothing. Other
            ' names fall through without effect.
            Dim cParam() As String = Split(cMsg, ";")
            Select Case cParam(0)
                Case "rendercomplete"
                    RenderComplete(cParam)
                Case "pointermove"
                    PointerMove(cParam)
                Case "mousewheel"

            End Select
            ' --- RICEVE DATI -----------------------------------------------------------------------------------------------------------

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Centre, four corners and zoom of the last completed render, in decimal degrees, written only
    ''' by RenderComplete. UpdateZoomCoordinates copies them into the boxes, and cmdSave_Click uses
    ''' the corners as georeference points, so a save always describes the most recent completed
    ''' render.
    ''' </summary>
    Dim mWebMapClon As Double
    Dim mWebMapClat As Double
    Dim mWebMapNWlon As Double
    Dim mWebMapNWlat As Double
    Dim mWebMapNElon As Double
    Dim mWebMapNElat As Double
    Dim mWebMapSElon As Double
    Dim mWebMapSElat As Double
    Dim mWebMapSWlon As Double
    Dim mWebMapSWlat As Double
    Dim mWebMapZoom As Integer

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Rendering completo
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub RenderComplete(ByVal lMsg() As String)

        Try

            ' --- PARAMETRI -------------------------------------------------------------------------------------------------------------------------------------------------
            Try
                ' Fields 1 to 10 are longitude/latitude pairs for the centre, north-west,
                ' north-east, south-east and south-west corners, and field 11 is the integer zoom,
                ' e.g. 'rendercomplete;11.5;45.2;...;14'. Parsing with App.gAppUSCultureInfo reads
                ' the dot decimal separator correctly whatever the user's culture.
                mWebMapClon = Double.Parse(lMsg(1), App.gAppUSCultureInfo)
                mWebMapClat = Double.Parse(lMsg(2), App.gAppUSCultureInfo)
                mWebMapNWlon = Double.Parse(lMsg(3), App.gAppUSCultureInfo)
                mWebMapNWlat = Double.Parse(lMsg(4), App.gAppUSCultureInfo)
                mWebMapNElon = Double.Parse(lMsg(5), App.gAppUSCultureInfo)
                mWebMapNElat = Double.Parse(lMsg(6), App.gAppUSCultureInfo)
                mWebMapSElon = Double.Parse(lMsg(7), App.gAppUSCultureInfo)
                mWebMapSElat = Double.Parse(lMsg(8), App.gAppUSCultureInfo)
                mWebMapSWlon = Double.Parse(lMsg(9), App.gAppUSCultureInfo)
                mWebMapSWlat = Double.Parse(lMsg(10), App.gAppUSCultureInfo)
                mWebMapZoom = Integer.Parse(lMsg(11), App.gAppUSCultureInfo)
            Catch ex As Exception
                ' A short or malformed message can leave the fields partly updated and the buttons
                ' in their running state, with save disabled and cancel enabled. The outer Finally
                ' still restores the default cursor.
                Exit Sub
            End Try
            ' --- PARAMETRI -------------------------------------------------------------------------------------------------------------------------------------------------

            cmdGetImage.Enabled = True
            ' A completed render enables saving and new requests and disables cancel; from here on
            ' cmdSave_Click can use the fields set above.
            cmdSave.Enabled = True
            cmdCancel.Enabled = False
            Me.stsProgressBar1.Visible = False

            ' Copies the rendered position into the coordinate boxes for the mode currently
            ' selected.
            UpdateZoomCoordinates()

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Aggiorna la posizione zoom della mappa corrente per i controlli coordinate
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub UpdateZoomCoordinates()

        Try

            ' In centre-and-size mode, box 1 receives the rendered centre. In corner mode, box 1
            ' gets the north-west corner and box 2 the south-east corner.
            If optCenterSize.Checked Then

                ' Aggiorna coordinate zoom
                cntCoordinate1.LongitudeDeg = mWebMapClon
                cntCoordinate1.LatitudeDeg = mWebMapClat
                cntCoordinate1.PerformConversions(0)

            Else

                ' Aggiorna coordinate zoom
                cntCoordinate1.LongitudeDeg = mWebMapNWlon
                cntCoordinate1.LatitudeDeg = mWebMapNWlat
                cntCoordinate1.PerformConversions(0)

                ' Aggiorna coordinate zoom
                cntCoordinate2.LongitudeDeg = mWebMapSElon
                cntCoordinate2.LatitudeDeg = mWebMapSElat
                cntCoordinate2.PerformConversions(0)

            End If

            ' The zoom box takes the zoom reported by the page, so the next request starts from
            ' it.
            cboZoom.Text = mWebMapZoom.ToString()

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Movimento puntatore del mouse
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub PointerMove(ByVal lMsg() As String)

        Try

            Dim cLon As Double = 0
            Dim cLat As Double = 0

            Try
                ' Longitude and latitude of the pointer in decimal degrees, parsed with the US
                ' culture. A malformed message is ignored and the previous position is kept.
                cLon = Double.Parse(lMsg(1), App.gAppUSCultureInfo)
                cLat = Double.Parse(lMsg(2), App.gAppUSCultureInfo)
            Catch ex As Exception
                Exit Sub
            End Try

            ' The last pointer position is kept in radians with height 0 for the map menu's copy
            ' item. Until the first pointermove it is Nothing, and that item stays disabled.
            mCurGeoCoordRad = New FunctionsCoord.GeoCoordRad(Functions.DegToRad(cLon), Functions.DegToRad(cLat), 0)

            ' --- AGGIORNA STRINGA COORDINATE -------------------------------------------------------------------------------------------------------------------------
            Me.stsLblCoordinates.Text = FunctionsCoord.GetCoordString(App.gPreferences.general.viewDegree, cLon, cLat, App.gStdDatum, Nothing, Nothing, App.gPreferences.general.viewDecimalDeg, App.gPreferences.general.viewDecimalMin, App.gPreferences.general.viewDecimalSec, App.gPreferences.general.viewDecimalRad, App.gPreferences.general.viewDecimalMet, "  ")
            Me.stsLblCoordinates2.Text = FunctionsCoord.GetCoordString(App.gPreferences.general.viewDegree2, cLon, cLat, App.gStdDatum, Nothing, Nothing, App.gPreferences.general.viewDecimalDeg, App.gPreferences.general.viewDecimalMin, App.gPreferences.general.viewDecimalSec, App.gPreferences.general.viewDecimalRad, App.gPreferences.general.viewDecimalMet, "  ")
            Me.stsLblCoordinates3.Text = FunctionsCoord.GetCoordString(App.gPreferences.general.viewDegree3, cLon, cLat, App.gStdDatum, App.gDefDatum, App.gDefProjection,
                                                                       App.gPreferences.general.viewDecimalDeg, App.gPreferences.general.viewDecimalMin, App.gPreferences.general.viewDecimalSec, App.gPreferences.general.viewDecimalRad, App.gPreferences.general.viewDecimalMet, "  ")
            ' --- AGGIORNA STRINGA COORDINATE -------------------------------------------------------------------------------------------------------------------------

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub


    Dim mCurGeoCoordRad As FunctionsCoord.GeoCoordRad = Nothing

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Evento apertura context menu posizione in mappa
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub ContextMenuStrip2_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip2.Opening

        Try

            ' The copy item is enabled only after the pointer has moved over a rendered map at
            ' least once.
            cmnCooCopy.Enabled = Not IsNothing(mCurGeoCoordRad)

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Evento click menu contestuale mappa (Copia Coordinate)
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub cmnCooCopy_Click(sender As Object, e As EventArgs) Handles cmnCooCopy.Click

        Try

            ' Guards against a click before any pointer position exists.
            If IsNothing(mCurGeoCoordRad) Then Exit Sub

            ' Hands the point to CoordinateClipboard with the degree precision from preferences.
            CoordinateClipboard.SetHistoryCoordinates(mCurGeoCoordRad, App.gPreferences.general.viewDecimalDeg)

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Effettua la ricerca dell'immagine i
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub cmdGetImage_Click(sender As Object, e As EventArgs) Handles cmdGetImage.Click

        ' Validates the inputs, builds the HTML page for the selected layers and navigates the
        ' WebView to it; the result arrives later as a 'rendercomplete' message. Validate() first
        ' commits or rejects any pending grid edit, so an invalid opacity stops the request. Box 1
        ' must validate and hold real coordinates, and Double.MinValue in either radian value
        ' counts as invalid. In corner mode, box 2 is checked the same way and the image size
        ' comes from the two corners.
        Try

            ' Controlla parametri
            If Not Validate() Then Exit Sub

            ' Valida le coordinate
            If Not cntCoordinate1.ValidateFields(cntCoordinate1.TabSelected) Then
                cntCoordinate1.Focus()
                Exit Sub
            Else
                If cntCoordinate1.LongitudeRad = Double.MinValue Or cntCoordinate1.LatitudeRad = Double.MinValue Then
                    cntCoordinate1.Focus()
                    MessageBox.Show(My.Resources.Messages.InvalidCoord, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            End If

            ' Verifica se visualizzare il secondo control per l'inidviduazione dell'immagine
            If optTopLeftBottomRight.Checked Then

                ' Valida le coordinate
                If Not cntCoordinate2.ValidateFields(cntCoordinate2.TabSelected) Then
                    cntCoordinate2.Focus()
                    Exit Sub
                Else
                    If cntCoordinate2.LongitudeRad = Double.MinValue Or cntCoordinate2.LatitudeRad = Double.MinValue Then
                        cntCoordinate2.Focus()
                        MessageBox.Show(My.Resources.Messages.InvalidCoord, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                End If

                ' Ricava la dimensione immagine in pixel
                Dim cSizeX As Integer = Math.Abs(Functions.LonToX(cntCoordinate1.LongitudeRad, CInt(cboZoom.Text)) - Functions.LonToX(cntCoordinate2.LongitudeRad, CInt(cboZoom.Text)))
                ' Width and height are the absolute pixel distances between the two corners, as
                ' given by Functions.LonToX and LatToY at the selected zoom. Because the distances
                ' are absolute, corner order does not matter: box 2 may lie west or north of box
                ' 1.
                Dim cSizeY As Integer = Math.Abs(Functions.LatToY(cntCoordinate1.LatitudeRad, CInt(cboZoom.Text)) - Functions.LatToY(cntCoordinate2.LatitudeRad, CInt(cboZoom.Text)))

                ' The size must lie within the numeric fields' limits, with a maximum of 12000. A
                ' selection that is too small or too large reports its computed size, for example
                ' ImageWillBeTooBig with 15000 and 900, and nothing is rendered.
                If cSizeX < numSizeX.Minimum Or cSizeY < numSizeY.Minimum Then
                    cntCoordinate1.Focus()
                    MessageBox.Show(My.Resources.Messages.ImageWillBeTooSmall.Replace("{0}", cSizeX.ToString()).Replace("{1}", cSizeY.ToString()), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                ElseIf cSizeX > numSizeX.Maximum Or cSizeY > numSizeY.Maximum Then
                    cntCoordinate1.Focus()
                    MessageBox.Show(My.Resources.Messages.ImageWillBeTooBig.Replace("{0}", cSizeX.ToString()).Replace("{1}", cSizeY.ToString()), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                ' Visualizza dimensione immagine
                numSizeX.Value = cSizeX
                ' In corner mode the computed size is written into the size fields, which then
                ' feed the template and mImageSize exactly as in centre-and-size mode.
                numSizeY.Value = cSizeY

            End If

            ' --- CREA IMMAGINE -----------------------------------------------------------------------------------
            Me.Cursor = Cursors.WaitCursor

            ' The buttons switch to the in-progress state, where only cancel is usable, until
            ' RenderComplete or cmdCancel_Click restores them.
            cmdGetImage.Enabled = False
            cmdSave.Enabled = False
            cmdCancel.Enabled = True

            WebView21.Visible = True
            WebView21.DefaultBackgroundColor = Color.White

            ' --- Prepara la lista delle Maps ------------------------------------------------------------------------------------
            Dim cIndex As Integer = 0
            ' Layers are taken in ZIndex order and renumbered 1, 2, 3... by cIndex. Stored values
            ' such as 2, 5, 9 therefore reach the page as 1, 2, 3 with their relative order kept,
            ' and the table itself is not changed.
            Dim mMapList As New List(Of App.LoadMapType)
            For Each Row As DataRow In Dataset1.LoadMaps.Select("", cSortZIndex)
                cIndex += 1
                Dim lLoadMap As New App.LoadMapType
                lLoadMap.Type = Row("Type").ToString
                lLoadMap.Map = Row("Map").ToString
                lLoadMap.Opacity = CType(Row("Opacity"), Decimal)
                lLoadMap.ZIndex = cIndex
                mMapList.Add(lLoadMap)
            Next
            ' --- Prepara la lista delle Maps ------------------------------------------------------------------------------------

            ' --- Poszione caricamento -------------------------------------------------------------------------------------------
            Dim mPosLon As Double = 0
            Dim mPosLat As Double = 0

            ' In centre-and-size mode, the page is centred on box 1. In corner mode it is centred
            ' on the midpoint of the two corners, computed as the minimum plus half the
            ' difference: longitudes 10 and 12 give 11, and latitudes 44 and 45 give 44.5.
            If optCenterSize.Checked Then

                ' Posizione centro immagine
                mPosLon = cntCoordinate1.LongitudeDeg
                mPosLat = cntCoordinate1.LatitudeDeg

            Else

                ' Posizione centro immagine
                mPosLon = Math.Min(cntCoordinate1.LongitudeDeg, cntCoordinate2.LongitudeDeg) + Math.Abs(cntCoordinate1.LongitudeDeg - cntCoordinate2.LongitudeDeg) / 2

                ' Posizione centro immagine
                mPosLat = Math.Min(cntCoordinate1.LatitudeDeg, cntCoordinate2.LatitudeDeg) + Math.Abs(cntCoordinate1.LatitudeDeg - cntCoordinate2.LatitudeDeg) / 2

            End If
            ' --- Poszione caricamento -------------------------------------------------------------------------------------------

            ' --- Prepara il contenuto Html -------------------------------------------------------------------------------------------------------------------------------------------------------------------
            Dim cHtmlText As String = mHtmlText

            ' Sub Maps
            cHtmlText = cHtmlText.Replace("@MAPS@", FunctionsWebMap.GetOpenLayersMaps(App.gMapsServers, mMapList))

            ' Sub Tyles
            cHtmlText = cHtmlText.Replace("@TILES@", "")

            ' Lingua (Restituisce solo le prime due lettere della lingua, "it-IT" => "it")
            cHtmlText = cHtmlText.Replace("@LANG@", App.gPreferences.general.language.Substring(0, 2))

            ' Dimensione immagine
            cHtmlText = cHtmlText.Replace("@WIDTH@", numSizeX.Value.ToString() & "px")
            ' Width and height go into the page as pixel values such as '800px'. @TILES@ is always
            ' replaced with an empty string, and @LANG@ requires a language setting of at least
            ' two characters.
            cHtmlText = cHtmlText.Replace("@HEIGHT@", numSizeY.Value.ToString() & "px")

            ' Posizione caricamento
            cHtmlText = cHtmlText.Replace("@LON@", mPosLon.ToString(App.gAppUSCultureInfo))
            ' Coordinates are formatted with the US culture, so the script receives a dot
            ' separator (11.5 rather than 11,5). The zoom is inserted as the combo box text.
            cHtmlText = cHtmlText.Replace("@LAT@", mPosLat.ToString(App.gAppUSCultureInfo))

            ' Zoom
            cHtmlText = cHtmlText.Replace("@ZOOM@", cboZoom.Text)

            ' --- Path di temp
            Dim cPathTemp As String = Application.UserAppDataPath & "\temp\"
            ' The temp folder under Application.UserAppDataPath is the same one InitializeWebView2
            ' uses for WebView2 user data; it is created here if it does not exist.
            Dim mUserDirectory As New DirectoryInfo(cPathTemp)
            If Not mUserDirectory.Exists Then
                ' Crea cartella temp per utente
                Directory.CreateDirectory(cPathTemp)
            End If

            If mHtmlFile = "" Then
                Dim lTempName As New Random()
                ' Random.Next(1, 999999999) returns 1 to 999999998, giving names like
                ' Template_123456.htm. The name stays fixed for the life of the form, so each
                ' render overwrites the same file.
                Dim lRand As Integer = lTempName.Next(1, 999999999)
                mHtmlFile = cPathTemp & "Template_" & lRand.ToString() & ".htm"
            End If
            System.IO.File.WriteAllText(mHtmlFile, cHtmlText)
            ' --- Prepara il contenuto Html -------------------------------------------------------------------------------------------------------------------------------------------------------------------

            ' ---
            WebView21.Source = New Uri("about:blank")
            ' Navigating to about:blank first makes Source change even when the file path equals
            ' the previous one, so the rewritten file is loaded again. The requested size is
            ' stored in mImageSize at this point, so later edits of the size fields do not change
            ' what cmdSave_Click captures.
            WebView21.Source = New Uri("file://" & mHtmlFile)
            ' --- CREA IMMAGINE -----------------------------------------------------------------------------------

            ' Dimenzione immagine da salvare
            mImageSize = New Size(CInt(numSizeX.Value), CInt(numSizeY.Value))

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ' Indica se il controllo WebView2 e' stato inizializzato
    Private mWebViewInitialized As Boolean = False

    ' Handler per test richiesta header
    Private Sub WebResourceRequested(sender As Object, e As CoreWebView2WebResourceRequestedEventArgs)
        ' Set User-Agent in the header
        e.Request.Headers.SetHeader("User-Agent", "Mozilla/5.0 (Windows NT 10.0; WOW64)")

        ' Set Referer in header
        For Each Row As DataRow In Dataset1.LoadMaps.Select("", cSortZIndex)
            ' Every request gets the fixed User-Agent set above. For Referer, each layer whose
            ' server has a non-empty httpReferer calls SetHeader, which replaces the previous
            ' value, so all requests carry the referer of the last such layer in ZIndex order.
            ' Layers whose map name matches no server are skipped. Because of the '*' filter, this
            ' runs for every resource the page loads.
            Dim lServer As XsdMapsServers.mapsServerType = FunctionsXml.GetMapServer(App.gMapsServers, Row("Map").ToString)
            If Not IsNothing(lServer) Then
                If Not IsNothing(lServer.httpReferer) Then
                    If lServer.httpReferer <> "" Then
                        e.Request.Headers.SetHeader("Referer", lServer.httpReferer)
                    End If
                End If
            End If
        Next


    End Sub

    ' Handler fine navigazione
    Private Sub NavigationCompleted(sender As Object, e As CoreWebView2NavigationCompletedEventArgs)
        ' Script run after every completed navigation, including about:blank. Every 500 ms, for up
        ' to 10 retries, it checks whether the document is larger than the viewport, then scrolls
        ' so the document's centre is in view. A 3000 by 2000 page in a 1000 by 800 view scrolls
        ' to 1000, 600; if the page never grows larger than the view, no scroll happens.
        Dim cSource As String = "
            function waitForPageLoad(callback) {
                let maxTries = 10; // Attende fino a 5 secondi (10 x 500ms)
                let tries = 0;
        
                function checkSize() {
                    let width = document.documentElement.scrollWidth;
                    let height = document.documentElement.scrollHeight;
            
                    if (width > window.innerWidth || height > window.innerHeight) {
                        callback();
                    } else if (tries < maxTries) {
                        tries++;
                        setTimeout(checkSize, 500); // Ricontrolla ogni 500ms
                    }
                }
                checkSize();
            }

            waitForPageLoad(() => {
                let scrollX = document.documentElement.scrollWidth / 2 - window.innerWidth / 2;
                let scrollY = document.documentElement.scrollHeight / 2 - window.innerHeight / 2;
                window.scrollTo(scrollX, scrollY);
            });"
        ' ExecuteScriptAsync is not awaited, so the handler returns at once and the scroll happens
        ' later inside the page.
        WebView21.ExecuteScriptAsync(cSource)
    End Sub

    ''' <summary>
    ''' Stops the running render, blanks and hides the WebView, and returns the buttons to the idle
    ''' state. Saving is disabled because the blank page no longer shows the render described by the
    ''' stored corner fields.
    ''' </summary>
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click

        Try

            WebView21.Stop()
            WebView21.Source = New Uri("about:blank")
            WebView21.Visible = False

            cmdGetImage.Enabled = True
            cmdSave.Enabled = False
            cmdCancel.Enabled = False

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' L'Html template che verra' utilizzato per il caricamento
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------------
    Private mHtmlText As String


    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Dimensione immagine selezionata
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------------
    Private mImageSize As New Size

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Aggiunge una mappa web
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub cmdAddWebMap_Click(sender As Object, e As EventArgs) Handles cmdAddWebMap.Click

        Try

            ' Validate() commits the current grid edit first; if the edit is rejected, no layer is
            ' added.
            If Not Validate() Then Exit Sub

            ' --- Non visualizza Error Message -----------------------------------------------------------------------------------------------------------------------
            Dim mFrmListMapsServers As New frmListMapsServers
            ' frmListMapsServers opens in choose mode over App.gMapsServers with the default datum
            ' and projection. Closing it without a choice leaves mWebMapName empty, and nothing is
            ' added.
            mFrmListMapsServers.mMapsServers = App.gMapsServers
            mFrmListMapsServers.mDatumMet = App.gDefDatum
            mFrmListMapsServers.mProjectionMet = App.gDefProjection
            mFrmListMapsServers.mChoose = True
            mFrmListMapsServers.mOnlyCanSave = True
            mFrmListMapsServers.ShowDialog()
            If mFrmListMapsServers.mWebMapName = "" Then
                Exit Sub
            End If

            ' Controlla se la mappa e' gia' stata caricata
            Dim lRows() As Data.DataRow = Dataset1.LoadMaps.Select("Map='" & mFrmListMapsServers.mWebMapName.Replace("'", "''") & "'")
            ' A map already in the table is not added a second time. Quotes in the name are
            ' doubled so that a name containing ' stays a valid filter literal.
            If Not IsNothing(lRows) AndAlso lRows.Length > 0 Then Exit Sub

            ' Calcola l'ultimo Zindex
            Dim cLastMaxZindex As Integer = 0
            ' The new layer goes on top: its ZIndex is the current maximum plus one (1, 2, 5 gives
            ' 6), or 1 for an empty table, and its opacity starts at 1.
            lRows = Dataset1.LoadMaps.Select("", cSortZIndex & " desc")
            If Not IsNothing(lRows) AndAlso lRows.Length > 0 Then
                cLastMaxZindex = CInt(lRows(0)("ZIndex"))
            End If

            ' Crea il record e lo aggiunge
            Dim loadMaps As DataRow = Dataset1.LoadMaps.NewRow()
            loadMaps("Type") = App.cTypeWebMap
            loadMaps("Map") = mFrmListMapsServers.mWebMapName
            loadMaps("Opacity") = 1
            loadMaps("ZIndex") = cLastMaxZindex + 1
            Dataset1.LoadMaps.Rows.Add(loadMaps)
            ' AcceptChanges commits the new row at once, so it is not left as a pending insert.
            Dataset1.AcceptChanges()
            ' --- Non visualizza Error Message -----------------------------------------------------------------------------------------------------------------------

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Rimuove una mappa web
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub cmdRemoveWebMap_Click(sender As Object, e As EventArgs) Handles cmdRemoveWebMap.Click

        Try

            ' Removes the layer of the current grid row, found by map name. Rows.Remove deletes it
            ' from the table outright, and the remaining ZIndex values are not renumbered;
            ' cmdGetImage_Click renumbers them when rendering.
            If IsNothing(grdLoadMaps.CurrentRow) Then Exit Sub

            ' Rileva la mappa corrente
            Dim cMap As String = grdLoadMaps.CurrentRow.Cells(mapMapDataGridViewTextBoxColumn.Name).Value.ToString()
            Dim lRows() As Data.DataRow = Dataset1.LoadMaps.Select("Map='" & cMap.Replace("'", "''") & "'")
            Dataset1.LoadMaps.Rows.Remove(lRows(0))

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Muove su la mappa
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub cmdMoveUpWebMap_Click(sender As Object, e As EventArgs) Handles cmdMoveUpWebMap.Click

        Try

            ' Swaps the current layer's ZIndex with that of the layer just before it in order.
            ' Nothing happens when the current row is the first grid row, which holds the lowest
            ' ZIndex because the binding source sorts by ZIndex.
            If Not Validate() Then Exit Sub
            If IsNothing(grdLoadMaps.CurrentRow) Then Exit Sub

            Dim cMap As String = grdLoadMaps.CurrentRow.Cells(mapMapDataGridViewTextBoxColumn.Name).Value.ToString()

            ' Rileva la prima mappa
            If cMap = grdLoadMaps.Rows(0).Cells(mapMapDataGridViewTextBoxColumn.Name).Value.ToString() Then Exit Sub

            ' Rileva la mappa corrente
            Dim lCurRow() As Data.DataRow = Dataset1.LoadMaps.Select("Map = '" & cMap.Replace("'", "''") & "'")
            Dim lCurRowDataRow As DataRow = lCurRow(0)

            ' Rileva la mappa precedente
            Dim lDestRows() As Data.DataRow = Dataset1.LoadMaps.Select("ZIndex < " & CStr(lCurRowDataRow("ZIndex")), cSortZIndex)
            ' Rows with a smaller ZIndex are sorted ascending, so the last one is the immediate
            ' predecessor. With values 1, 2, 4 and current 4, the destination has 2; after the
            ' swap the current layer has 2 and the other has 4.
            Dim lDestDataRow As DataRow = lDestRows(lDestRows.Length - 1)

            ' Inverte i valori ZIndex
            Dim cZIndex As Integer = CInt(lCurRowDataRow("Zindex"))
            lCurRowDataRow("ZIndex") = lDestDataRow("ZIndex")
            lDestDataRow("ZIndex") = cZIndex

            ' Accetta le modifiche
            Dataset1.LoadMaps.AcceptChanges()

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Muove giu' la mappa
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub cmdMoveDownWebMap_Click(sender As Object, e As EventArgs) Handles cmdMoveDownWebMap.Click

        Try

            If Not Validate() Then Exit Sub
            If IsNothing(grdLoadMaps.CurrentRow) Then Exit Sub

            ' Mirror of moving up: nothing happens when the current row is the last grid row,
            ' which holds the highest ZIndex.
            Dim cMap As String = grdLoadMaps.CurrentRow.Cells(mapMapDataGridViewTextBoxColumn.Name).Value.ToString()

            ' Rileva l'ultima mappa
            If cMap = grdLoadMaps.Rows(grdLoadMaps.Rows.Count - 1).Cells(mapMapDataGridViewTextBoxColumn.Name).Value.ToString() Then Exit Sub

            ' Rileva la mappa corrente
            Dim lCurRow() As Data.DataRow = Dataset1.LoadMaps.Select("Map = '" & cMap.Replace("'", "''") & "'")
            Dim lCurRowDataRow As DataRow = lCurRow(0)

            ' Rileva la mappa successiva
            Dim lDestRows() As Data.DataRow = Dataset1.LoadMaps.Select("ZIndex > " & CStr(lCurRowDataRow("ZIndex")), cSortZIndex)
            ' Rows with a larger ZIndex are sorted ascending, so the first one is the immediate
            ' successor. With values 1, 3, 6 and current 1, the two layers exchange 1 and 3.
            Dim lDestDataRow As DataRow = lDestRows(0)

            ' Inverte i valori ZIndex
            Dim cZIndex As Integer = CInt(lCurRowDataRow("Zindex"))
            lCurRowDataRow("ZIndex") = lDestDataRow("ZIndex")
            lDestDataRow("ZIndex") = cZIndex

            ' Accetta le modifiche
            Dataset1.LoadMaps.AcceptChanges()

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub


    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Svuota le mappe caricate
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub cmdClearWebMaps_Click(sender As Object, e As EventArgs) Handles cmdClearWebMaps.Click

        Try

            ' Removes every layer row. The grid empties with it, and a render has no layers until
            ' some are added or reloaded.
            Dataset1.LoadMaps.Clear()

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Ricarica mappe di default
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub cmdRefreshWebMaps_Click(sender As Object, e As EventArgs) Handles cmdRefreshWebMaps.Click

        Try

            ' --- CARICA CONFIGURAZIONE WEB MAPS -----------------------------------------------------------------------------------------------------------------------
            Dataset1.LoadMaps.Clear()
            Dim lrow As DataRow
            For Each mLoadMap As XsdPreferences.loadMapType In App.gPreferences.webMaps.loadMapCollection
                ' Unlike Form_Load, entries of other types are also loaded here, as long as their
                ' map is an existing file path. Web entries still need a known server, and
                ' everything else is skipped silently.
                If mLoadMap.type = App.cTypeWebMap Then
                    If Not IsNothing(FunctionsXml.GetMapServer(App.gMapsServers, mLoadMap.map)) Then
                        lrow = Dataset1.LoadMaps.NewRow()
                        lrow("Type") = mLoadMap.type
                        lrow("Map") = mLoadMap.map
                        lrow("Opacity") = mLoadMap.opacity
                        lrow("ZIndex") = mLoadMap.zIndex
                        Dataset1.LoadMaps.Rows.Add(lrow)
                    End If
                Else
                    ' Carica mappa okm
                    If Not IO.File.Exists(mLoadMap.map) Then Continue For
                    lrow = Dataset1.LoadMaps.NewRow()
                    lrow("Type") = mLoadMap.type
                    lrow("Map") = mLoadMap.map
                    lrow("Opacity") = mLoadMap.opacity
                    lrow("ZIndex") = mLoadMap.zIndex
                    Dataset1.LoadMaps.Rows.Add(lrow)
                End If
            Next

            Dataset1.AcceptChanges()
            ' --- CARICA CONFIGURAZIONE WEB MAPS -----------------------------------------------------------------------------------------------------------------------

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' <summary>
    ''' Writes the current layer list back to preferences and saves them to Preferences.xml in the
    ''' defs folder under the user's application data. The collection is replaced rather than
    ''' merged, and rows are written in ZIndex order with their stored ZIndex values, gaps included.
    ''' </summary>
    Private Sub cmdSaveWebMaps_Click(sender As Object, e As EventArgs) Handles cmdSaveWebMaps.Click

        Try

            If Not Validate() Then Exit Sub

            ' Rigenera la collaction
            ' ----------------------
            App.gPreferences.webMaps.loadMapCollection = New XsdPreferences.loadMapTypeCollection

            For Each row As DataRow In Dataset1.LoadMaps.Select("", cSortZIndex)
                Dim mLoadMap As New XsdPreferences.loadMapType
                mLoadMap.type = row("Type").ToString()
                mLoadMap.map = row("Map").ToString()
                mLoadMap.opacity = CDec(row("Opacity"))
                mLoadMap.zIndex = CInt(row("ZIndex"))
                App.gPreferences.webMaps.loadMapCollection.Add(mLoadMap)
            Next

            ' Salva le preferenze
            FunctionsXml.SavePreferences(App.gPreferences, My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\Preferences.xml")

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

#End Region

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Verifica la corrispondenza del codice di licenza
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------------
    Friend Function CheckLicenseCode(ByVal code As String, ByVal expected As String) As Boolean

        ' Returns False when either string is null or empty, or when their lengths differ.
        ' Otherwise each character of both strings is XORed with the same per-position value
        ' before comparing, so the result is True exactly when every character matches. The loop
        ' always runs over the whole string.
        Dim lResult As Boolean
        If String.IsNullOrEmpty(code) OrElse String.IsNullOrEmpty(expected) Then
            lResult = False
        ElseIf code.Length <> expected.Length Then
            lResult = False
        Else
            Dim lMatch As Boolean = True
            ' The XOR value at position i is lKey + (i Mod 5), because Mod binds tighter than +.
            ' lKey starts at 13 and then becomes (lKey * 5 + i * 2) Mod 256, which gives 13, 66
            ' and 73 for positions 0, 1 and 2.
            Dim lKey As Integer = 13
            For i As Integer = 0 To code.Length - 1
                lMatch = lMatch AndAlso ((AscW(code(i)) Xor (lKey + i Mod 5)) = (AscW(expected(i)) Xor (lKey + i Mod 5)))
                lKey = (lKey * 5 + i * 2) Mod 256
            Next
            lResult = lMatch
        End If
        Return lResult

    End Function

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Inizializza il controllo WebView2
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------------
    Private Async Sub InitializeWebView2()

        ' Creates a WebView2 environment whose user data folder is the temp folder under
        ' Application.UserAppDataPath, attaches it to WebView21, and wires the request, response
        ' and navigation handlers. Because this is an Async Sub, callers cannot await it, so
        ' Form_Load polls mWebViewInitialized instead.
        Try

            ' Create a folder to hold WebView2 user info in Roaming App Data
            Dim cUserDirectory As String = Application.UserAppDataPath & "\temp\"
            Dim mUserDirectory As New DirectoryInfo(cUserDirectory)
            If Not mUserDirectory.Exists Then
                ' Crea cartella temp per utente
                Directory.CreateDirectory(cUserDirectory)
            End If

            ' Initialize the WebView2 control and wait for it to finish loading before proceeding
            Dim lCoreWebView2 As CoreWebView2Environment = Await CoreWebView2Environment.CreateAsync(Nothing, cUserDirectory)
            Await WebView21.EnsureCoreWebView2Async(lCoreWebView2)

            If Not WebView21.CoreWebView2 Is Nothing Then

                ' The '*' filter over all resource contexts makes WebResourceRequested fire for
                ' every request. This form's handler is attached before
                ' App.WebView2_CoreWebView2_WebResourceRequested, and Form_Closing detaches the
                ' same four handlers.
                WebView21.CoreWebView2.AddWebResourceRequestedFilter("*", CoreWebView2WebResourceContext.All)

                ' Handler per test richiesta header
                AddHandler WebView21.CoreWebView2.WebResourceRequested, AddressOf WebResourceRequested

                ' Handler richiesta error 429
                AddHandler WebView21.CoreWebView2.WebResourceResponseReceived, AddressOf App.WebView2_CoreWebView2_WebResourceResponseReceived

                ' Handler OpenStreetMaps
                AddHandler WebView21.CoreWebView2.WebResourceRequested, AddressOf App.WebView2_CoreWebView2_WebResourceRequested

                ' Handler per verificare la fine del caricamento dell'immagine
                AddHandler WebView21.CoreWebView2.NavigationCompleted, AddressOf NavigationCompleted

            End If

            ' The flag is set only after both awaits finish; an exception before that goes to
            ' FatalError and ends the application.
            mWebViewInitialized = True

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Salva l'immagine in formato Okm
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------------
    Private Async Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click

        ' Captures the rendered WebView as an image file, writes a matching map file with four
        ' corner georeference points, then offers to open it. It depends on a completed render:
        ' mImageSize and the mWebMap corner fields come from the last cmdGetImage_Click and
        ' RenderComplete.
        Try

            ' When CheckLicenseCode fails, App.U7e452jh is called with Messages.S1f2t4m7op and
            ' nothing is saved.
            If Not CheckLicenseCode(App.gUok34faq, App.jfhfnd78()) Then
                Me.Cursor = Cursors.Default
                App.U7e452jh(My.Resources.Messages.S1f2t4m7op, Me.Text)
                Exit Sub
            End If

            SaveFileDialog1.Title = My.Resources.Messages.SaveMapImage
            SaveFileDialog1.FileName = ""
            SaveFileDialog1.InitialDirectory = ""

            ' Forzo il tipo di estensione permessa
            SaveFileDialog1.Filter = "Supported Images (*" & App.cExtBmp & ";*" &
                                                            App.cExtJpg & ";*" &
                                                            App.cExtTif & ";*" &
                                                            App.cExtTiff & ";*" &
                                                            App.cExtPng & ";*" &
                                                            App.cExtGif & ")|*" &
                                                            App.cExtBmp & ";*" &
                                                            App.cExtJpg & ";*" &
                                                            App.cExtTif & ";*" &
                                                            App.cExtTiff & ";*" &
                                                            App.cExtPng & ";*" &
                                                            App.cExtGif & ""
            ' The extension constants include their leading dot, as this Substring(1) and the
            ' later comparison with FileInfo.Extension show. The default extension is the JPEG one
            ' without its dot.
            SaveFileDialog1.DefaultExt = App.cExtJpg.Substring(1)

            SaveFileDialog1.CheckFileExists = False
            SaveFileDialog1.CheckPathExists = True
            SaveFileDialog1.OverwritePrompt = True
            SaveFileDialog1.ValidateNames = True
            SaveFileDialog1.AddExtension = True
            If SaveFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub

            Me.Refresh()

            ' Verifico l'esistenza del file di origine
            Dim lFile As New FileInfo(SaveFileDialog1.FileName)
            Dim cDirectory As String = lFile.DirectoryName
            Dim cFileName As String = lFile.Name
            ' The extension is lowercased before comparison, so 'MAP.PNG' is treated as PNG. Any
            ' extension outside the six supported ones stops with NotSuppExtension.
            Dim cExtension As String = lFile.Extension.ToLower

            Dim liFormat As System.Drawing.Imaging.ImageFormat
            If cExtension = App.cExtBmp Then
                liFormat = System.Drawing.Imaging.ImageFormat.Bmp
            ElseIf cExtension = App.cExtJpg Then
                liFormat = System.Drawing.Imaging.ImageFormat.Jpeg
            ElseIf cExtension = App.cExtTif OrElse cExtension = App.cExtTiff Then
                liFormat = System.Drawing.Imaging.ImageFormat.Tiff
            ElseIf cExtension = App.cExtPng Then
                liFormat = System.Drawing.Imaging.ImageFormat.Png
            ElseIf cExtension = App.cExtGif Then
                liFormat = System.Drawing.Imaging.ImageFormat.Gif
            Else
                MessageBox.Show(My.Resources.Messages.NotSuppExtension, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' --- CARICA IMMAGINE --------------------------------------------------
            Me.Cursor = Cursors.WaitCursor
            Dim cImgFixImage As ImgFreeimage.ImgFreeimage = Nothing
            Try
                ' A 24-bit image of the requested size is allocated first. If that fails, its
                ' message is shown and nothing is captured.
                cImgFixImage = New ImgFreeimage.ImgFreeimage(mImageSize.Width, mImageSize.Height, 24)
            Catch exc As Exception
                MessageBox.Show(exc.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

            ' Cattura il Control
            Dim lOldSize As Size = WebView21.Size
            ' The WebView is temporarily resized to exactly mImageSize so that
            ' CapturePreviewAsync, which captures what the control displays, yields an image of
            ' that size. The old size is restored after the stream is loaded. The capture is
            ' always JPEG, whatever output format was chosen.
            WebView21.Size = New Size(mImageSize.Width, mImageSize.Height)

            Dim streamImage As New MemoryStream
            Try
                Await WebView21.CoreWebView2.CapturePreviewAsync(CoreWebView2CapturePreviewImageFormat.Jpeg, streamImage)

                ' Ricarica stream image
                streamImage.Position = 0

                ' The stream is rewound because writing the capture leaves its position at the end
                ' of the data.
                cImgFixImage.LoadFromStream(streamImage)
            Finally
                If streamImage IsNot Nothing Then streamImage.Dispose()
            End Try

            ' Ripristina dimensioni originali del controllo
            WebView21.Size = lOldSize

            ' Trasforma in scala di grigi se richiesto
            If chkGreyScale.Checked = True Then
                ' With the grey-scale box checked, the image is converted to 8 bits before it is
                ' saved.
                cImgFixImage.ConvertTo8Bits()
            End If

            Try
                ' An existing file is deleted first. If the deletion fails, the user is told, the
                ' image is released and nothing is saved.
                If System.IO.File.Exists(SaveFileDialog1.FileName) Then
                    System.IO.File.Delete(SaveFileDialog1.FileName)
                End If
            Catch exc As Exception
                MessageBox.Show(My.Resources.Messages.FileErrDelete.Replace("{0}", SaveFileDialog1.FileName) & ": " & exc.Message,
                        Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                cImgFixImage.Dispose()
                Exit Sub
            End Try

            Try
                ' Save receives the forced DPI from preferences and 100. A False result and an
                ' exception both report UnableSaveImage and release the image, and no map file is
                ' written.
                If Not cImgFixImage.Save(SaveFileDialog1.FileName, App.gPreferences.maps.forceDPI, 100) Then
                    MessageBox.Show(My.Resources.Messages.UnableSaveImage.Replace("{0}", ""),
                         Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    cImgFixImage.Dispose()
                    Exit Sub
                End If
            Catch exc As Exception
                MessageBox.Show(My.Resources.Messages.UnableSaveImage.Replace("{0}", vbCrLf & exc.Message),
                                Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                cImgFixImage.Dispose()
                Exit Sub
            End Try
            cImgFixImage.Dispose()
            ' --- CARICA IMMAGINE --------------------------------------------------

            ' --- CREA MAPPA ------------------------------------------------------------------------------------------------------------
            ' Creo la mappa da salvare
            ' ------------------------

            ' Rileva la proiezione da applicare
            ' ---------------------------------
            Dim lProjectionPreset As XsdProjectionPresets.projectionPresetType = Cartography.FunctionsXml.GetProjectionPresetByIdProjectionPreset(Cartography.App.gProjectionPresets, 3857)
            ' The map uses projection preset id 3857 from Cartography.App.gProjectionPresets and
            ' the datum that preset refers to; copies of both are stored in the map object.
            Dim lDatum As XsdDatums.datumType = Cartography.FunctionsXml.GetDatumById(Cartography.App.gDatums, lProjectionPreset.idDatum)

            ' Crea Mappa
            Dim lMap As New XsdMap.map
            ' filename holds only the image's name, without its folder, so the map file refers to
            ' the image as a file beside it.
            lMap.filename = cFileName
            lMap.size.width = mImageSize.Width
            lMap.size.height = mImageSize.Height

            ' Aggiorna proiezione e datum
            lMap.datum = Cartography.FunctionsMap.CopyDatum(lDatum)
            lMap.projectionPreset = Cartography.FunctionsMap.CopyProjectionPreset(lProjectionPreset)
            lMap.gridGeo = Cartography.FunctionsMap.SetGridGeoDefault()
            lMap.gridMet = Cartography.FunctionsMap.SetGridMetDefault()

            ' Aggiorna configurazione georeferential points
            ' ---------------------------------------------

            ' Rileva posizione punto angolare in alto a sinistra
            Dim lCoordNWRad As FunctionsCoord.GeoCoordRad = New FunctionsCoord.GeoCoordRad(Functions.DegToRad(mWebMapNWlon), Functions.DegToRad(mWebMapNWlat), 0)

            ' Determina punto angolare in  alto a sinistra
            Dim lPoint As New XsdMap.grefpntType
            ' The four corners are mapped to image pixels clockwise from the top left: north-west
            ' to (0, 0), north-east to (width, 0), south-east to (width, height) and south-west to
            ' (0, height). For an 800 by 600 image the last point is (0, 600). Each degree value
            ' goes through radians and back before being stored as Decimal.
            lPoint.x = 0
            lPoint.y = 0
            lPoint.lon = CDec(Functions.RadToDeg(lCoordNWRad.Longitude))
            lPoint.lat = CDec(Functions.RadToDeg(lCoordNWRad.Latitude))

            lMap.gref.grefpntCollection.Add(lPoint)

            ' Rileva posizione punto angolare in alto a destra
            Dim lCoordNERad As FunctionsCoord.GeoCoordRad = New FunctionsCoord.GeoCoordRad(Functions.DegToRad(mWebMapNElon), Functions.DegToRad(mWebMapNElat), 0)

            ' Determina punto angolare in  alto a destra
            lPoint = New XsdMap.grefpntType
            lPoint.x = mImageSize.Width
            lPoint.y = 0
            lPoint.lon = CDec(Functions.RadToDeg(lCoordNERad.Longitude))
            lPoint.lat = CDec(Functions.RadToDeg(lCoordNERad.Latitude))

            lMap.gref.grefpntCollection.Add(lPoint)

            ' Rileva posizione punto angolare in basso a destra
            Dim lCoordSERad As FunctionsCoord.GeoCoordRad = New FunctionsCoord.GeoCoordRad(Functions.DegToRad(mWebMapSElon), Functions.DegToRad(mWebMapSElat), 0)

            ' Determina punto angolare in basso a destra
            lPoint = New XsdMap.grefpntType
            lPoint.x = mImageSize.Width
            lPoint.y = mImageSize.Height
            lPoint.lon = CDec(Functions.RadToDeg(lCoordSERad.Longitude))
            lPoint.lat = CDec(Functions.RadToDeg(lCoordSERad.Latitude))

            lMap.gref.grefpntCollection.Add(lPoint)

            ' Rileva posizione punto angolare in basso a sinistra
            Dim lCoordSWRad As FunctionsCoord.GeoCoordRad = New FunctionsCoord.GeoCoordRad(Functions.DegToRad(mWebMapSWlon), Functions.DegToRad(mWebMapSWlat), 0)

            ' Determina punto angolare in basso a sinistra
            lPoint = New XsdMap.grefpntType
            lPoint.x = 0
            lPoint.y = mImageSize.Height
            lPoint.lon = CDec(Functions.RadToDeg(lCoordSWRad.Longitude))
            lPoint.lat = CDec(Functions.RadToDeg(lCoordSWRad.Latitude))

            lMap.gref.grefpntCollection.Add(lPoint)

            ' Valorizza coefficienti di trasformazione X,Y <-> Lon,Lat
            Try
                ' Forward and inverse coefficients between pixel X,Y and longitude/latitude are
                ' computed from the four points. On failure the message is shown and the method
                ' stops, after the image file has already been written.
                Cartography.FunctionsMap.EvaluateCoeffFor(lMap)
                Cartography.FunctionsMap.EvaluateCoeffInv(lMap)
            Catch ex As Exception
                Me.Cursor = Cursors.Default
                MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

            ' Aggiorna limiti
            ' ---------------
            If Not Cartography.FunctionsMap.EvaluateCoverMap(lMap) Then
                ' If the map bounds cannot be computed, no map file is written, though the image
                ' file remains.
                Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
                MessageBox.Show(My.Resources.Messages.UnableComputeMapBounds, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Carica mappa 
            ' ------------
            Dim lFileNameMap As String = App.DirSlash(cDirectory) & lMap.filename
            ' The map file sits beside the image with the same base name and App.cExtOkm as its
            ' extension; an image named area.png yields area plus that extension in the same
            ' folder.
            lFileNameMap = FileNoExt(lFileNameMap) & App.cExtOkm
            ' The process's current directory is reset to the startup path, and App.gInitDirMap is
            ' set to the output folder.
            System.Environment.CurrentDirectory = Application.StartupPath
            App.gInitDirMap = New System.IO.FileInfo(lFileNameMap).DirectoryName

            Try
                ' An existing map file with that name is deleted before FunctionsXml.SaveMap
                ' writes the new one; a failed deletion stops the method here.
                If System.IO.File.Exists(lFileNameMap) Then System.IO.File.Delete(lFileNameMap)
            Catch exc As Exception
                MessageBox.Show(My.Resources.Messages.FileErrDelete.Replace("{0}", lFileNameMap) & ": " & exc.Message,
                                Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End Try
            FunctionsXml.SaveMap(lMap, lFileNameMap)

            Me.Cursor = Cursors.Default
            ' --- CREA MAPPA ------------------------------------------------------------------------------------------------------------

            ' Propone apertura del file creato
            ' --------------------------------
            If MessageBox.Show(My.Resources.Messages.ImageOkmCreated, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                ' If the user accepts, a frmMap in LoadMap mode opens the new map file, docked as
                ' a document in frmMdi.DockPanel1.
                Dim lfrmMdiMap As New frmMap
                With lfrmMdiMap
                    .mOperation = App.OperazioneType.LoadMap
                    .mFileName = lFileNameMap
                End With
                FunctionsFrm.VisualizzaForm(lfrmMdiMap, frmMdi.DockPanel1, WeifenLuo.WinFormsUI.Docking.DockState.Document, frmMdi, False)

            End If

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            ' Every path out of the method, early exits included, restores the default cursor
            ' here.
            Me.Cursor = Cursors.Default
        End Try

    End Sub

End Class
