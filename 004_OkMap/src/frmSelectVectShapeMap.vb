' Lets the user set how a vector theme loaded from a shapefile will be drawn, using the file and
' header already placed in gTmpFilename and gTmpShpHeader. On load, the companion .dbf is copied
' to a temp folder and its column names become the label field choices. Accept runs ControlliOK
' first, then AcceptData, which writes the chosen values into gTmpThemeAttrib and
' gTmpFieldMapAttrib. Each close button sets gTmpOperation to Confirm, Cancel or CancelAll so the
' caller can tell how the dialog ended. Unexpected exceptions go to FatalError, and the End
' statement then stops the whole program.
Imports System.IO
Imports WinForm

Friend Class frmSelectVectShapeMap
#Region "New"
    ''' <summary>
    ''' Resizing and theming run after InitializeComponent because both work on the controls it
    ''' creates.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        'Aggiunge le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent()
        'ADATTA FORM A RISOLUZIONE
        Call FunctionsResolution.ResizeFormResolution(Me, 100)
        'ADATTA FORM AL TEMA GRAFICO CORRENTE
        Call FunctionsTheme.LoadTheme(Me, gPreferences.general.theme)
    End Sub
#End Region
#Region "Form load"
    Private Sub frmSelectVectShape_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            txtThemeDesc.MaxLength = gPreferences.vectorial.nameMaxLen

            ' Only the X shift range is set here; the Y shift keeps the range it was given in the
            ' designer.
            numShiftX.Minimum = -100
            numShiftX.Maximum = 100

            Dim shpFile As New FileInfo(gTmpFilename)
            ' Strips only the last extension and appends the shape type, e.g. "roads.shp" with
            ' type PolyLine shows "roads (PolyLine)".
            lblFileName.Text = shpFile.Name.Substring(0, shpFile.Name.LastIndexOf(shpFile.Extension)) & " (" & gTmpShpHeader.shapeType.ToString() & ")"

            'LE LINEE NON HANNO RIEMPIMENTO
            Select Case gTmpShpHeader.shapeType
                ' The three polyline variants hide only the fill colour controls; the fill opacity
                ' control stays visible.
                Case Cartography.FunctionsVect.ShapeType.PolyLine, Cartography.FunctionsVect.ShapeType.PolyLineZ, Cartography.FunctionsVect.ShapeType.PolyLineM
                    lblFillCol.Visible = False
                    lblFillColor.Visible = False
            End Select

            txtThemeDesc.Text = gTmpThemeAttrib.desc
            ' Opacity and rotation start from the preferences, and AcceptData compares against
            ' these same preferences so it stores only values the user changed.
            numFillOpacity.Value = gPreferences.vectorial.fill.opacity
            numTextRotation.Value = gPreferences.vectorial.textRotation

            cboLabelField.Items.Clear()
            ' The empty first entry means no label field; AcceptData copies the combo text as it
            ' is, so choosing it stores an empty label field.
            cboLabelField.Items.Add("")

            cboLineWidth.BeginUpdate()
            cboLineWidth.Items.Clear()
            ' The empty entry leaves the line width unset; the other entries are the widths 1 to
            ' 25.
            cboLineWidth.Items.Add("")
            For i As Integer = 1 To 25
                cboLineWidth.Items.Add(i.ToString())
            Next
            cboLineWidth.EndUpdate()

            ' A colour whose ARGB is -1 marks "no colour chosen"; AcceptData skips any swatch that
            ' still holds it.
            lblShapeColor.BackColor = System.Drawing.Color.FromArgb(-1)
            lblFillColor.BackColor = System.Drawing.Color.FromArgb(-1)

            'COPIA IL DBF IN UNA CARTELLA TEMPORANEA
            Dim tempDir As String = Application.UserAppDataPath & "\temp\"
            If Not (New DirectoryInfo(tempDir)).Exists Then
                Directory.CreateDirectory(tempDir)
            End If
            ' The temp copy always has the same name and is overwritten on every load.
            Dim tempDbf As New FileInfo(DirSlash(tempDir) & "temp.dbf")
            ' Builds the source path by swapping the shapefile extension for cExtDbf, e.g.
            ' C:\maps\roads.shp gives C:\maps\roads followed by cExtDbf.
            Dim sourceDbf As String = DirSlash(shpFile.DirectoryName) & shpFile.Name.Substring(0, shpFile.Name.LastIndexOf(shpFile.Extension)) & cExtDbf
            Dim destDbf As String = tempDbf.FullName
            Try
                File.Copy(sourceDbf, destDbf, True)
            Catch exCopy As Exception
                ' On a failed copy the form stays open, but the label field list holds only the
                ' empty entry.
                MessageBox.Show(My.Resources.Messages.FileErrCopy.Replace("{0}", sourceDbf).Replace("{1}", destDbf) & ": " & exCopy.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End Try

            'CARICA I CAMPI DEL DBF
            Dim dt As DataTable = Nothing
            Try
                ' Read errors are ignored, so a bad or unreadable .dbf leaves the label field list
                ' with just the empty entry.
                dt = Cartography.FunctionsDbf.GetDBFIntoDataTable(tempDbf.FullName, 0)
            Catch exDbf As Exception
            End Try
            If Not IsNothing(dt) Then
                cboLabelField.BeginUpdate()
                ' Column names are added in the table's column order, after the empty entry.
                For col As Integer = 0 To dt.Columns.Count - 1
                    cboLabelField.Items.Add(dt.Columns(col).ColumnName)
                Next
                cboLabelField.EndUpdate()
            End If

        Catch ex As Exception
            Call FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
#End Region
#Region "Cmd"
    ''' <summary>
    ''' Puts both swatches back to the -1 marker, so AcceptData leaves the line and fill colours as
    ''' they already are.
    ''' </summary>
    Private Sub cmdResetColor_Click(sender As Object, e As EventArgs) Handles cmdResetColor.Click
        Try
            lblShapeColor.BackColor = System.Drawing.Color.FromArgb(-1)
            lblFillColor.BackColor = System.Drawing.Color.FromArgb(-1)
        Catch ex As Exception
            Call FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
#End Region
#Region "Cmd"
    ''' <summary>
    ''' AcceptData is not called, so the form makes no change to gTmpThemeAttrib or
    ''' gTmpFieldMapAttrib.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            'CHIUDE FORM
            gTmpOperation = eOperation.Cancel
            Me.Close()
        Catch ex As Exception
            Call FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' Uses a value different from Cancel, so the caller can tell the two buttons apart.
    ''' </summary>
    Private Sub cmdCancelAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelAll.Click
        Try
            'SI IMPOSTA LA VARIABILE DI OPERAZIONE ANNULLA
            gTmpOperation = eOperation.CancelAll
            Me.Close()
        Catch ex As Exception
            Call FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' Order matters: if validation fails the form stays open and gTmpOperation is not changed.
    ''' Confirm is set only after the values are written.
    ''' </summary>
    Private Sub cmdAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAccept.Click
        Try
            If Not ControlliOK() Then Exit Sub
            Call AcceptData()
            'IMPOSTA LA VARIABILE DI OPERAZIONE CONFERMATA
            gTmpOperation = eOperation.Confirm
            Me.Close()
        Catch ex As Exception
            Call FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' Stops at the first failure, puts focus on that field and shows the message. Both scale
    ''' fields may be empty; otherwise they must be numeric and between 0.5 and 10000 inclusive,
    ''' e.g. "0.4" is rejected and "0.5" is accepted.
    ''' </summary>
    Public Function ControlliOK() As Boolean
        Try
            If txtThemeDesc.Text = "" Then
                txtThemeDesc.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            If txtMtPixDraw.Text <> "" Then
                If Not IsNumeric(txtMtPixDraw.Text) Then
                    txtMtPixDraw.Focus()
                    MessageBox.Show(My.Resources.Messages.MustNumeric, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If

                If CDec(txtMtPixDraw.Text) < 0.5D Or CDec(txtMtPixDraw.Text) > 10000D Then
                    txtMtPixDraw.Focus()
                    MessageBox.Show(My.Resources.Messages.RanValid.Replace("{0}", (0.5D).ToString()).Replace("{1}", (10000D).ToString()), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
            End If

            If txtMtPixDrawLabels.Text <> "" Then
                If Not IsNumeric(txtMtPixDrawLabels.Text) Then
                    txtMtPixDrawLabels.Focus()
                    MessageBox.Show(My.Resources.Messages.MustNumeric, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If

                If CDec(txtMtPixDrawLabels.Text) < 0.5D Or CDec(txtMtPixDrawLabels.Text) > 10000D Then
                    txtMtPixDrawLabels.Focus()
                    MessageBox.Show(My.Resources.Messages.RanValid.Replace("{0}", (0.5D).ToString()).Replace("{1}", (10000D).ToString()), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
            End If

            Return True
        Catch ex As Exception
            Call FatalError(New ErrorMessage(ex))
            End
        End Try
    End Function
    ''' <summary>
    ''' Writes only what the user set. Everything else keeps the value already in gTmpThemeAttrib,
    ''' and the line, fill and text objects are created only when a value first needs them.
    ''' </summary>
    Public Sub AcceptData()
        Try
            gTmpThemeAttrib.desc = txtThemeDesc.Text

            If lblShapeColor.BackColor.ToArgb() <> -1 Then
                If IsNothing(gTmpThemeAttrib.line) Then gTmpThemeAttrib.line = New Cartography.XsdGpxStyle.line()
                gTmpThemeAttrib.line.color = Cartography.Functions.ColorToRgb(lblShapeColor.BackColor)
            End If

            If txtMtPixDraw.Text <> "" Then
                gTmpThemeAttrib.mtPixDraw = CDec(txtMtPixDraw.Text)
            End If

            If txtMtPixDrawLabels.Text <> "" Then
                gTmpThemeAttrib.mtPixDrawLabel = CDec(txtMtPixDrawLabels.Text)
            End If

            If cboLineWidth.Text <> "" Then
                If IsNothing(gTmpThemeAttrib.line) Then gTmpThemeAttrib.line = New Cartography.XsdGpxStyle.line()
                ' The combo's list entries are 1 to 25, which fit in a Short.
                gTmpThemeAttrib.line.width = CType(cboLineWidth.Text, Short)
            End If
            If cboLinePattern.Text <> "" Then
                If IsNothing(gTmpThemeAttrib.line) Then gTmpThemeAttrib.line = New Cartography.XsdGpxStyle.line()
                ' The pattern text is stored exactly as shown in the combo.
                gTmpThemeAttrib.line.pattern = cboLinePattern.Text
            End If

            If lblFillColor.BackColor.ToArgb() <> -1 Then
                If IsNothing(gTmpThemeAttrib.fill) Then gTmpThemeAttrib.fill = New Cartography.XsdGpxStyle.fill()
                gTmpThemeAttrib.fill.color = Cartography.Functions.ColorToRgb(lblFillColor.BackColor)
            End If
            ' Opacity is stored only when it differs from the preference value the form loaded at
            ' start.
            If numFillOpacity.Value <> gPreferences.vectorial.fill.opacity Then
                gTmpThemeAttrib.fill.opacity = numFillOpacity.Value
            End If

            ' cmdLabText puts "Sample" in this label when a colour is picked, which is what makes
            ' this branch run.
            If lblLabText.Text <> "" Then
                If IsNothing(gTmpThemeAttrib.text) Then gTmpThemeAttrib.text = New Cartography.XsdGpxStyle.text()
                ' The font and colour stored here are both read from the sample label.
                gTmpThemeAttrib.text.font = Cartography.Functions.FontToGpxStyle(lblLabText.Font)
                gTmpThemeAttrib.text.color = Cartography.Functions.ColorToRgb(lblLabText.ForeColor)
            End If

            ' A shift of zero counts as not set and leaves any existing value in place.
            If numShiftX.Value <> 0 Then
                gTmpThemeAttrib.textShiftX = CInt(numShiftX.Value)
            End If
            If numShiftY.Value <> 0 Then
                gTmpThemeAttrib.textShiftY = CInt(numShiftY.Value)
            End If

            If numTextRotation.Value <> gPreferences.vectorial.textRotation Then
                gTmpThemeAttrib.textRotation = numTextRotation.Value
            End If

            ' The label field is always written, including an empty string when none is chosen.
            gTmpFieldMapAttrib.labelField = cboLabelField.Text
        Catch ex As Exception
            Call FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
#End Region
#Region "lblLabText"
    ''' <summary>
    ''' The dialog opens on the current colour and the saved custom colours. Custom colours are
    ''' saved back even when the dialog is cancelled.
    ''' </summary>
    Private Sub lblShapeColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblShapeColor.Click
        Try
            ColorDialog1.Color = lblShapeColor.BackColor
            ColorDialog1.CustomColors = GetCustomColors()
            If ColorDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
                lblShapeColor.BackColor = ColorDialog1.Color
            End If
            Call SaveCustomColors(ColorDialog1.CustomColors)
        Catch ex As Exception
            Call FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub lblFillColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblFillColor.Click
        Try
            ColorDialog1.Color = lblFillColor.BackColor
            ColorDialog1.CustomColors = GetCustomColors()
            If ColorDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
                lblFillColor.BackColor = ColorDialog1.Color
            End If
            Call SaveCustomColors(ColorDialog1.CustomColors)
        Catch ex As Exception
            Call FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' Picking a colour also sets the sample text, which marks the label style as chosen for
    ''' AcceptData.
    ''' </summary>
    Private Sub cmdLabText_Click(sender As Object, e As EventArgs) Handles cmdLabText.Click
        Try
            ColorDialog1.Color = lblLabText.ForeColor
            ColorDialog1.CustomColors = GetCustomColors()
            If ColorDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
                lblLabText.Text = "Sample"
                lblLabText.ForeColor = ColorDialog1.Color
            End If
            Call SaveCustomColors(ColorDialog1.CustomColors)
        Catch ex As Exception
            Call FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
#End Region
End Class
