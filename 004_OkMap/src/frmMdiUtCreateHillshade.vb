' Turns an elevation model file into a georeferenced map. The chosen DEM is validated, then a
' generated batch script runs gdaldem in hillshade or color-relief mode to write a temporary TIFF.
' That TIFF is redrawn as a PNG with one alpha value for every pixel. A map record is then pinned
' to the PNG's four corners using the DEM's bounds and saved. The two option buttons only switch
' which parameter group is enabled, and cmdCreateMap_Click reads whichever mode is checked.
' Validation problems show a message and return, while unexpected exceptions in any handler go to
' App.FatalError and the program ends.
Imports System.IO
Imports System.Text
Imports System.Threading
Imports WeifenLuo.WinFormsUI.Docking
Imports Cartography
Imports WinForm
Imports Functions = Cartography.Functions

Friend Class frmMdiUtCreateHillshade
    ''' <summary>
    ''' Subcommand names written as the first gdaldem argument, right after the executable path.
    ''' </summary>
    Private Const cGdalDemHillshade As String = "hillshade"
    Private Const cGdalDemColorRelief As String = "color-relief"

    ''' <summary>
    ''' Extensions offered by the DEM open dialog, with cExtHgt first and then those of
    ''' cExtGdalDemManager. It is only filled in Load, so cmdDemFile_Click depends on Load having
    ''' run.
    ''' </summary>
    Private mExtGdalDem() As String

    Public Sub New()
        InitializeComponent()
        WinForm.FunctionsResolution.ResizeFormResolution(Me, 100)
        WinForm.FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)
    End Sub

    Private Sub frmMdiUtCreateHillshade_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            FunctionsFrm.LoadLayout(Me, "")

            mExtGdalDem = (New String() {App.cExtHgt}).Concat(Cartography.App.cExtGdalDemManager).ToArray()

            ' Default color table in the user's application data defs folder.
            ' cmdGdalColorTable_Click can replace it, and it is only checked when color-relief is
            ' chosen.
            txtGdalColorTable.Text = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\GdalColorTable.txt"

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmMdiUtCreateHillshade_Closing(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            FunctionsFrm.SaveLayout(Me, "")

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdDemFile_Click(sender As System.Object, e As System.EventArgs) Handles cmdDemFile.Click
        Try
            ' Puts the process working directory back to the program folder before the dialog is
            ' shown, whatever earlier dialogs left it at.
            System.Environment.CurrentDirectory = Application.StartupPath

            Dim FilterFiles As String = ""
            Dim FilterFile As String = ""
            ' Builds a readable list joined by ", " for the filter caption and a pattern list
            ' joined by ";" for the filter itself. For example, .HGT and .DEM give "*.hgt, *.dem"
            ' and "*.hgt;*.dem".
            For i As Integer = 0 To mExtGdalDem.Length - 1
                FilterFiles &= IIf(i > 0, ", ", "").ToString() & "*" & mExtGdalDem(i).ToLower()
                FilterFile &= IIf(i > 0, ";", "").ToString() & "*" & mExtGdalDem(i).ToLower()
            Next

            OpenFileDialog1.Title = ""
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.InitialDirectory = App.gDirDem
            OpenFileDialog1.Filter = "DEM files (" & FilterFiles & ")|" & FilterFile
            ' DefaultExt is expected without its dot, so Substring(1) assumes cExtHgt starts with
            ' one.
            OpenFileDialog1.DefaultExt = App.cExtHgt.Substring(1)
            OpenFileDialog1.CheckPathExists = True
            OpenFileDialog1.CheckFileExists = True
            OpenFileDialog1.Multiselect = True
            OpenFileDialog1.ValidateNames = True
            OpenFileDialog1.AddExtension = True

            If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If

            ' Multiselect is on, but FileName holds only the first selected file, so any extra
            ' picks are dropped.
            txtDemFile.Text = OpenFileDialog1.FileName

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdGdalColorTable_Click(sender As Object, e As EventArgs) Handles cmdGdalColorTable.Click
        Try
            System.Environment.CurrentDirectory = Application.StartupPath

            OpenFileDialog1.Title = ""
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\"
            OpenFileDialog1.Filter = "Text file (*" & App.cExtTxt & ")|*" & App.cExtTxt
            OpenFileDialog1.DefaultExt = App.cExtTxt.Substring(1)
            OpenFileDialog1.CheckPathExists = True
            OpenFileDialog1.CheckFileExists = True
            OpenFileDialog1.Multiselect = True
            OpenFileDialog1.ValidateNames = True
            OpenFileDialog1.AddExtension = True

            If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If

            ' As with the DEM dialog, only the first selected file is kept.
            txtGdalColorTable.Text = OpenFileDialog1.FileName

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdCreateMap_Click(sender As System.Object, e As System.EventArgs) Handles cmdCreateMap.Click
        Try
            ' Checks run in order: field not empty, path parsable, file exists. Each failure
            ' focuses the field, shows a message and returns before anything is written.
            If txtDemFile.Text = "" Then
                txtDemFile.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            Dim xFileDemInfo As FileInfo = Nothing
            Try
                ' The FileInfo constructor throws on malformed paths. Catching it here shows
                ' FileNotValid instead of reaching the fatal handler.
                xFileDemInfo = New FileInfo(txtDemFile.Text)

            Catch ex As Exception
                MessageBox.Show(My.Resources.Messages.FileNotValid.Replace("{0}", txtDemFile.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

            If Not xFileDemInfo.Exists() Then
                txtDemFile.Focus()
                MessageBox.Show(My.Resources.Messages.FileNoExists.Replace("{0}", txtDemFile.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' The color table is checked only in color-relief mode, because hillshade never passes
            ' it to gdaldem.
            If optColorRelief.Checked Then
                If txtGdalColorTable.Text = "" Then
                    txtGdalColorTable.Focus()
                    MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                Dim xFileGdalColorTableInfo As FileInfo = Nothing
                Try
                    xFileGdalColorTableInfo = New FileInfo(txtGdalColorTable.Text)

                Catch ex As Exception
                    MessageBox.Show(My.Resources.Messages.FileNotValid.Replace("{0}", txtGdalColorTable.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                If Not xFileGdalColorTableInfo.Exists() Then
                    txtGdalColorTable.Focus()
                    MessageBox.Show(My.Resources.Messages.FileNoExists.Replace("{0}", txtGdalColorTable.Text), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            End If

            SaveFileDialog1.Title = My.Resources.Messages.SaveMap
            SaveFileDialog1.FileName = ""
            SaveFileDialog1.InitialDirectory = App.gInitDirMap
            SaveFileDialog1.Filter = "OkMap (*" & App.cExtOkm & ")|*" & App.cExtOkm
            SaveFileDialog1.DefaultExt = App.cExtOkm.Substring(1)
            SaveFileDialog1.CheckFileExists = False
            SaveFileDialog1.CheckPathExists = True
            SaveFileDialog1.OverwritePrompt = True
            SaveFileDialog1.ValidateNames = True
            SaveFileDialog1.AddExtension = True

            If SaveFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
            ' Repaints the form after the dialog closes, because the rest of the method blocks the
            ' UI thread until it finishes.
            Refresh()

            Dim xFileOkmInfo = New FileInfo(SaveFileDialog1.FileName)
            ' Remembers the chosen folder so the next save dialog opens there.
            App.gInitDirMap = xFileOkmInfo.DirectoryName

            Me.Cursor = Cursors.WaitCursor

            ' Create tmp path
            Dim xDirTmp As String = System.Windows.Forms.Application.UserAppDataPath & "\temp\"
            ' A single temp folder shared by all runs. The TIFF, batch and log names are fixed or
            ' taken from the map name, so each run overwrites the previous files.
            Dim xDirInfo = New DirectoryInfo(xDirTmp)
            If Not xDirInfo.Exists() Then
                Directory.CreateDirectory(xDirTmp)
            End If

            ' Imposto file
            Dim xFileGeoTempName As String = Path.Combine(xDirTmp, App.FileNoExt(xFileOkmInfo.Name) & App.cExtTif)
            ' The PNG goes next to the map file under the same base name, and the map stores only
            ' its bare name.
            Dim xFileImgName As String = Path.Combine(xFileOkmInfo.DirectoryName, App.FileNoExt(xFileOkmInfo.Name) & App.cExtPng)
            Dim xFileBatName As String = xDirTmp & "gdalDem.bat"

            ' Creazione immmagine con Gdal
            Using xStream As New FileStream(xFileBatName, FileMode.Create, FileAccess.Write, FileShare.None)
                ' The batch is encoded in code page 850, not UTF-8, so non-ASCII path characters
                ' are written as single OEM bytes for the console.
                Using xWrite = New StreamWriter(xStream, Encoding.GetEncoding(850))
                    ' The prerequisites text is written verbatim ahead of the gdaldem line, so it
                    ' runs first in the same batch.
                    xWrite.Write(App.gOSGeo4WPrerequisites)

                    xWrite.Write("""" & App.gDirOSGeo4W & "\bin\gdaldem.exe""")
                    If optHillshade.Checked Then
                        ' Hillshade options: -z takes the zoom control as vertical exaggeration,
                        ' and -s 111120.0 is the scale gdaldem needs when horizontal units are
                        ' degrees and heights are meters. -az and -alt place the light source, and
                        ' -compute_edges fills border pixels. Console output goes to gdalDem.log.
                        xWrite.Write(" " & cGdalDemHillshade & " """ & xFileDemInfo.FullName & """ """ & xFileGeoTempName & """ -z " & numZoom.Value.ToString() & " -s 111120.0 -az " & numLightAzimuth.Value.ToString() & " -alt " & numLightAltitude.Value.ToString() & " -compute_edges > """ & App.DirSlash(xDirTmp) & "gdalDem.log""" & vbCrLf)
                    End If
                    If optColorRelief.Checked Then
                        ' Color-relief takes input DEM, color table and output, in that order,
                        ' with no numeric options.
                        xWrite.Write(" " & cGdalDemColorRelief & " """ & xFileDemInfo.FullName & """ """ & txtGdalColorTable.Text & """ """ & xFileGeoTempName & """ > """ & App.DirSlash(xDirTmp) & "gdalDem.log""" & vbCrLf)
                    End If
                End Using
            End Using

            ' Esecuzione immmagine con Gdal
            Using p As New Process()
                ' Runs the batch through the command interpreter with /c, hidden and with its
                ' streams redirected.
                p.StartInfo.FileName = App.ComSpec()
                p.StartInfo.Arguments = "/c """ & xDirTmp & "gdalDem.bat"""
                p.StartInfo.UseShellExecute = False
                p.StartInfo.RedirectStandardError = True
                p.StartInfo.RedirectStandardOutput = True
                p.StartInfo.CreateNoWindow = True
                p.Start()

                ' ReadToEnd returns only when the process closes stderr, so the wait loop below is
                ' brief. Since stdout is sent to the log inside the batch, stderr holds gdaldem's
                ' error text.
                Dim output As String = p.StandardError.ReadToEnd()
                While Not (p.HasExited)
                    Thread.Sleep(100)
                End While

                ' A nonzero exit turns stderr into an exception, which the outer handler passes to
                ' FatalError.
                If p.ExitCode <> 0 Then
                    Throw New Exception(output)
                End If
            End Using

            ' Converto file .tif in .png e calcolo grigliato
            Dim xImageWidth As Integer = 0
            Dim xImageHeight As Integer = 0
            ' If no TIFF was produced, the log text is shown instead of going on.
            If File.Exists(xFileGeoTempName) Then
                ' Image.FromFile keeps the TIFF locked until the bitmap is disposed. The Using
                ' block releases it before the file is overwritten on the next run. The path goes
                ' to the native image loader as it is, so with the system's separators.
                Using bm1 As Bitmap = CType(Image.FromFile(xFileGeoTempName.Replace("\"c, Path.DirectorySeparatorChar)), Bitmap)

                    ' Drawing the TIFF onto a new 32bpp ARGB bitmap gives every pixel an alpha
                    ' channel, whatever the source pixel format.
                    Using bm2 = New Bitmap(bm1.Width, bm1.Height, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
                        ' Disegno mappa
                        Using g As Graphics = Graphics.FromImage(bm2)
                            g.DrawImage(bm1, New Rectangle(0, 0, bm2.Width, bm2.Height))
                        End Using

                        ' Specificità dimensioni immagine
                        xImageWidth = bm2.Width
                        xImageHeight = bm2.Height

                        ' Trasparenza immagine
                        For y As Integer = 0 To xImageHeight - 1
                            For x As Integer = 0 To xImageWidth - 1
                                Dim bp As Color = bm2.GetPixel(x, y)
                                bm2.SetPixel(x, y, Color.FromArgb(Convert.ToInt32(numTransparency.Value), bp.R, bp.G, bp.B))
                            Next
                        Next

                        ' Salvataggio
                        bm2.Save(xFileImgName, System.Drawing.Imaging.ImageFormat.Png)
                    End Using
                End Using
            Else
                Me.Cursor = Cursors.Default
                ' ReadAllText throws if the log is missing, and that exception reaches the fatal
                ' handler.
                MessageBox.Show(File.ReadAllText(App.DirSlash(xDirTmp) & "gdalDem.log"), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Looks up the projection preset with id 3857 and its datum from the loaded
            ' collections. The map gets copies of both.
            Dim xProjectionPresetType As Cartography.XsdProjectionPresets.projectionPresetType = Cartography.FunctionsXml.GetProjectionPresetByIdProjectionPreset(Cartography.App.gProjectionPresets, 3857)
            Dim xDatumType As Cartography.XsdDatums.datumType = Cartography.FunctionsXml.GetDatumById(Cartography.App.gDatums, xProjectionPresetType.idDatum)

            ' Load map
            Dim xMap As XsdMap.map = New XsdMap.map
            ' Only the PNG's file name is stored, which is why it was written beside the map file.
            xMap.filename = New FileInfo(xFileImgName).Name
            xMap.size.width = xImageWidth
            xMap.size.height = xImageHeight
            xMap.datum = Cartography.FunctionsMap.CopyDatum(xDatumType)
            xMap.projectionPreset = Cartography.FunctionsMap.CopyProjectionPreset(xProjectionPresetType)
            xMap.gridGeo = Cartography.FunctionsMap.SetGridGeoDefault()
            xMap.gridMet = Cartography.FunctionsMap.SetGridMetDefault()

            ' Get bounds
            Dim xBonds As ((Double, Double), (Double, Double), (Double, Double), (Double, Double)) = GdalFunctions.GDalGetFileBounds(txtDemFile.Text)

            ' Imposto punto di georeferenziazione in alto a sinistra
            Dim xRad1 As FunctionsCoord.GeoCoordRad = New FunctionsCoord.GeoCoordRad(Functions.DegToRad(xBonds.Item1.Item1), Functions.DegToRad(xBonds.Item1.Item2), 0)

            ' Set Grefpnt
            Dim xGrefpnt As XsdMap.grefpntType = New XsdMap.grefpntType
            ' Pixel (0,0) is tied to the first bound pair. Each pair goes through DegToRad into
            ' GeoCoordRad, then back through RadToDeg, and CDec stores it as a decimal field.
            xGrefpnt.x = 0
            xGrefpnt.y = 0
            xGrefpnt.lon = CDec(Functions.RadToDeg(xRad1.Longitude))
            xGrefpnt.lat = CDec(Functions.RadToDeg(xRad1.Latitude))
            xMap.gref.grefpntCollection.Add(xGrefpnt)

            ' Imposto punto di georeferenziazione in alto a destra
            Dim xRad2 As FunctionsCoord.GeoCoordRad = New FunctionsCoord.GeoCoordRad(Functions.DegToRad(xBonds.Item2.Item1), Functions.DegToRad(xBonds.Item2.Item2), 0)

            ' Set Grefpnt
            xGrefpnt = New XsdMap.grefpntType
            ' The right-hand points use the full width rather than width-1, so they sit on the
            ' image's outer edge.
            xGrefpnt.x = xImageWidth
            xGrefpnt.y = 0
            xGrefpnt.lon = CDec(Functions.RadToDeg(xRad2.Longitude))
            xGrefpnt.lat = CDec(Functions.RadToDeg(xRad2.Latitude))
            xMap.gref.grefpntCollection.Add(xGrefpnt)

            ' Imposto punto di georeferenziazione in basso a destra
            Dim xRad3 As FunctionsCoord.GeoCoordRad = New FunctionsCoord.GeoCoordRad(Functions.DegToRad(xBonds.Item3.Item1), Functions.DegToRad(xBonds.Item3.Item2), 0)

            ' Set Grefpnt
            xGrefpnt = New XsdMap.grefpntType
            ' The bottom-right point is tied to the third bound pair.
            xGrefpnt.x = xImageWidth
            xGrefpnt.y = xImageHeight
            xGrefpnt.lon = CDec(Functions.RadToDeg(xRad3.Longitude))
            xGrefpnt.lat = CDec(Functions.RadToDeg(xRad3.Latitude))
            xMap.gref.grefpntCollection.Add(xGrefpnt)

            ' Imposto punto di georeferenziazione in basso a sinistra
            Dim xRad4 As FunctionsCoord.GeoCoordRad = New FunctionsCoord.GeoCoordRad(Functions.DegToRad(xBonds.Item4.Item1), Functions.DegToRad(xBonds.Item4.Item2), 0)

            ' Set Grefpnt
            xGrefpnt = New XsdMap.grefpntType
            ' The bottom-left point is tied to the fourth pair, completing the four corners in
            ' clockwise order from the top-left.
            xGrefpnt.x = 0
            xGrefpnt.y = xImageHeight
            xGrefpnt.lon = CDec(Functions.RadToDeg(xRad4.Longitude))
            xGrefpnt.lat = CDec(Functions.RadToDeg(xRad4.Latitude))
            xMap.gref.grefpntCollection.Add(xGrefpnt)

            Try
                ' Forward and then inverse coefficients are computed from the four points. A
                ' failure here only shows its message and returns, leaving the PNG already written
                ' but no map file.
                Cartography.FunctionsMap.EvaluateCoeffFor(xMap)
                Cartography.FunctionsMap.EvaluateCoeffInv(xMap)

            Catch ex As Exception
                Me.Cursor = Cursors.Default

                MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

            ' Map bounds are computed from the coefficients. False means they could not be
            ' derived, and nothing is saved.
            If Not Cartography.FunctionsMap.EvaluateCoverMap(xMap) Then
                Me.Cursor = Cursors.Default
                MessageBox.Show(My.Resources.Messages.UnableComputeMapBounds, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' The map file is written only after every earlier step has succeeded.
            FunctionsXml.SaveMap(xMap, xFileOkmInfo.FullName)

            Me.Cursor = Cursors.Default

            ' On Yes, opens the saved map as a new docked document through frmMap in LoadMap mode.
            If MessageBox.Show(My.Resources.Messages.ImageOkmCreated, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Dim xForm As New frmMap
                xForm.mOperation = App.OperazioneType.LoadMap
                xForm.mFileName = xFileOkmInfo.FullName
                FunctionsFrm.VisualizzaForm(xForm, frmMdi.DockPanel1, DockState.Document, frmMdi, False)
            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdClose_Click(sender As System.Object, e As System.EventArgs) Handles cmdClose.Click
        Try
            Close()

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub optHillshade_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optHillshade.CheckedChanged
        Try
            ' Acts only when this option becomes checked, while unchecking is ignored. The other
            ' option's handler sets the opposite enabled states, so the last option checked
            ' decides which group is editable.
            If optHillshade.Checked Then
                gpbHillshade.Enabled = True
                gpbColorRelief.Enabled = False
            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub optColorRelief_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optColorRelief.CheckedChanged
        Try
            If optColorRelief.Checked Then
                gpbHillshade.Enabled = False
                gpbColorRelief.Enabled = True
            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
End Class
