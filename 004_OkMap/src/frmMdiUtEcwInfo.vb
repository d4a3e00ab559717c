' Lets the user pick an ECW raster file, reads its header through a PictureBoxPlus instance and
' writes a plain-text report of projection, datum, size, origin, cell increments and corner
' coordinates into txtInfo. The path is chosen with cmdEcwFile into txtEcwFile. cmdShowInfo then
' validates it, reads the header and formats the report, which cmdCopyToClipboard can copy
' afterwards. The last map folder is kept in the global gInitDirMap, and the form's layout is
' restored on load and saved on closing. An unexpected exception in any handler is reported
' through FatalError, and then End stops the whole program.
Imports WinForm

Friend Class frmMdiUtEcwInfo

#Region "Form"
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add the constructor codes here
        FunctionsResolution.ResizeFormResolution(Me, 100)

        FunctionsTheme.LoadTheme(Me, gPreferences.general.theme)
    End Sub

    Private Sub frmMdiUtEcwInfo_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Try
            ' The empty key used here must match the one passed to SaveLayout in the Closing
            ' handler, so that the saved layout is found again.
            LoadLayout(Me, "")
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmMdiUtEcwInfo_Closing(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            SaveLayout(Me, "")
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdEcwFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEcwFile.Click
        Try
            System.Environment.CurrentDirectory = System.Windows.Forms.Application.StartupPath

            OpenFileDialog1.Title = ""
            ' Prefilling the current text makes the dialog open on the previously chosen file.
            OpenFileDialog1.FileName = txtEcwFile.Text
            OpenFileDialog1.InitialDirectory = gInitDirMap

            OpenFileDialog1.Filter = "ECW (*" & cExtEcw & ")|*" & cExtEcw
            ' Substring(1) drops the first character of cExtEcw, the dot that the filter puts
            ' after "*", because DefaultExt takes the extension without it.
            OpenFileDialog1.DefaultExt = cExtEcw.Substring(1)
            OpenFileDialog1.CheckPathExists = True
            OpenFileDialog1.CheckFileExists = True
            OpenFileDialog1.Multiselect = False
            OpenFileDialog1.ValidateNames = True
            OpenFileDialog1.AddExtension = True
            ' On Cancel, both txtEcwFile and gInitDirMap stay unchanged.
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub

            Refresh()

            ' The folder is stored globally, so the next dialog that reads gInitDirMap starts
            ' there.
            gInitDirMap = New System.IO.FileInfo(OpenFileDialog1.FileNames(0)).DirectoryName

            txtEcwFile.Text = OpenFileDialog1.FileName

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdShowInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdShowInfo.Click
        Try

            Dim cInfo As String = ""

            'controllo parametri...
            If txtEcwFile.Text.Trim = "" Then
                ' The cursor is reset before the modal message so it does not stay busy while the
                ' user reads the error.
                Windows.Forms.Cursor.Current = Cursors.Default
                txtEcwFile.Focus()
                Windows.Forms.MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Checking existence first gives a clear message instead of a read failure from
            ' GetEcwInfo.
            If System.IO.File.Exists(txtEcwFile.Text) = False Then
                Windows.Forms.Cursor.Current = Cursors.Default
                txtEcwFile.Focus()
                Windows.Forms.MessageBox.Show(My.Resources.Messages.FileNoExists.Replace("{0}", txtEcwFile.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' The control is created only to read the header and is disposed on both the success
            ' and the failure path.
            Dim pb As New PictureBoxPlus
            Dim ecw_info As PictureBoxPlus.EcwInfo
            Try
                ecw_info = pb.GetEcwInfo(txtEcwFile.Text)
                pb.Dispose()
            Catch ex As Exception
                Windows.Forms.Cursor.Current = Cursors.Default
                If Not IsNothing(pb) Then
                    pb.Dispose()
                End If
                txtEcwFile.Focus()
                ' The message template's {0} is replaced by the path, and the exception text is
                ' appended. The handler exits without touching txtInfo, so any earlier report
                ' stays visible.
                Windows.Forms.MessageBox.Show(My.Resources.Messages.CannotOpenEcwMap.Replace("{0}", txtEcwFile.Text) & " - " & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

            cInfo &= "File name: " & txtEcwFile.Text & vbCrLf
            cInfo &= vbCrLf
            cInfo &= "Projection: " & ecw_info.Projection & vbCrLf

            ' For RAW projection, the report stops after the file name and projection, because no
            ' georeferencing applies.
            If ecw_info.Projection.ToUpper = "RAW" Then
                'raster senza coordinate geografiche (RAW)
                txtInfo.Text = cInfo
                txtInfo.Select(0, 0)
                Exit Sub
            End If

            cInfo &= "Datum: " & ecw_info.Datum & vbCrLf
            cInfo &= "Map size: " & ecw_info.ImageWidth.ToString & " x " & ecw_info.ImageHeight.ToString & vbCrLf

            'coordinate
            cInfo &= vbCrLf
            'controllo se le coordinate sono valide
            If ecw_info.GetCellUnits = PictureBoxPlus.GetCellUnitsEnum.Invalid Then
                ' With invalid units, no origin or corner values are printed.
                cInfo &= "Invalid coordinates!" & vbCrLf
            Else
                'calcolo, il punto inf. sx è quello fornito dall'immagine. il punto sup. dx lo calcolo
                'moltiplicando l'incremento cella con le dimensioni immagine in pixel
                cInfo &= "Origin X: " & ecw_info.OriginX.ToString & vbCrLf
                cInfo &= "Origin Y: " & ecw_info.OriginY.ToString & vbCrLf
                cInfo &= "Cell increment X: " & ecw_info.CellIncrementX.ToString & vbCrLf
                cInfo &= "Cell increment Y: " & ecw_info.CellIncrementY.ToString & vbCrLf

                Dim iX As Double = ecw_info.OriginX
                Dim iY As Double = ecw_info.OriginY
                ' The far corner is the origin plus pixel count times increment. Example: OriginX
                ' 500000, width 1000, increment 2 gives eX 502000. With OriginY 4000000, height
                ' 500 and increment -2, eY becomes 3999000, below the origin.
                Dim eX As Double = iX + (ecw_info.ImageWidth * ecw_info.CellIncrementX)
                Dim eY As Double = iY + (ecw_info.ImageHeight * ecw_info.CellIncrementY)
                Dim cCellUnits As String = ""
                Select Case ecw_info.GetCellUnits
                    Case PictureBoxPlus.GetCellUnitsEnum.Degrees
                        cCellUnits = "degrees"
                    Case PictureBoxPlus.GetCellUnitsEnum.Meters
                        cCellUnits = "meters"
                    Case PictureBoxPlus.GetCellUnitsEnum.Feet
                        cCellUnits = "feet"
                    Case PictureBoxPlus.GetCellUnitsEnum.Invalid
                        'errore nelle coordinate recuperate
                End Select

                cInfo &= vbCrLf
                ' The units label applies to both values on the line and comes from GetCellUnits.
                cInfo &= "Coordinates top-left: " & iX.ToString & "   " & iY.ToString & "   (" & cCellUnits & ")" & vbCrLf
                cInfo &= "Coordinates bottom-right: " & eX.ToString & "   " & eY.ToString & "   (" & cCellUnits & ")" & vbCrLf
            End If

            ' The whole box is replaced, not appended, so each click shows only the current file's
            ' report.
            txtInfo.Text = cInfo
            ' seleziono il primo carattere (0, 0) in modo da mantenere in testa
            ' alla textbox la visualizzazione del testo
            txtInfo.Select(0, 0)

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdCopyToClipboard_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCopyToClipboard.Click
        Try
            ' Clearing first means an empty report leaves the clipboard empty instead of holding
            ' older content.
            Windows.Forms.Clipboard.Clear()
            If txtInfo.Text <> "" Then Windows.Forms.Clipboard.SetText(txtInfo.Text)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        Try
            ' Close raises the Closing handler, which saves the layout.
            Me.Close()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
#End Region

End Class
