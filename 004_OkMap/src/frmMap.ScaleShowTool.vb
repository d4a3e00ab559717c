' Holds the map window's scaling, display and tool-menu code. SetScale clamps a requested scale
' factor and derives the map's pixel size from it, and SetScaleAutoscroll must run after it to
' keep the same map point at the view centre. The display handlers switch the docked window to a
' floating full-screen one, or open the thumbnail and lens of picImage. mnuShowMap3D writes the
' current map and loaded GPX tracks to a timestamped temp folder and starts the OkMap3D process on
' it. The remaining handlers set or reset the active tool on mView and then refresh the MDI menu.
Option Explicit On
Option Strict On

Imports Cartography.FunctionsCoord
Imports Cartography.XsdMap
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports WeifenLuo.WinFormsUI.Docking
Imports WinForm

Partial Public Class frmMap
    Inherits DockContent




    ''' <summary>
    ''' Returns False without changes when no map is loaded or when the pixel size cannot be
    ''' computed, and True after storing the new size and scale. It does not touch scrolling or
    ''' redraw, so callers follow it with SetScaleAutoscroll and a redraw.
    ''' </summary>
    Private Function SetScale(ByVal lScaleFact As Double) As Boolean

        'manda errore e abort se:
        'Map non esiste
        'Immagine non esiste

        'se non esiste la mappa esce
        Try
            If IsNothing(mMap) Then Return False

            Cursor = Cursors.WaitCursor

            'controlla se monta sicura, senza generare errore
            If lScaleFact < cScaleFactorMin Or lScaleFact > cScaleFactorMax Then
                Cursor = Cursors.Default
                MessageBox.Show(My.Resources.Messages.ScaleOutRange, Text, MessageBoxButtons.OK, MessageBoxIcon.Information)

                ' An out-of-range factor is informed to the user but not rejected: it is clamped
                ' to the nearest bound and the scale change still goes ahead.
                If lScaleFact < cScaleFactorMin Then lScaleFact = cScaleFactorMin
                If lScaleFact > cScaleFactorMax Then lScaleFact = cScaleFactorMax

            End If

            'calcola al nuova dimensione
            Dim NewVectMapSizePix As Size

            Try
                ' Pixel size is the vector map size divided by the factor: a 4000 x 3000 map at
                ' factor 2 becomes 2000 x 1500 pixels. A tiny factor makes the quotient exceed
                ' Integer range, and CInt then throws OverflowException.
                NewVectMapSizePix = New Size(CInt(mVectMapSize.X / lScaleFact), CInt(mVectMapSize.Y / lScaleFact))
            Catch ex As OverflowException
                'quando scala troppo piccola
                Cursor = Cursors.Default
                MessageBox.Show(My.Resources.Messages.ScaleOutRange, Text, MessageBoxButtons.OK, MessageBoxIcon.Information)

                'esce
                Return False
            End Try

            ' The size and scale are assigned only after the conversion succeeded, so on overflow
            ' the previous size and scale stay as they were.
            mVectMapSizePix = NewVectMapSizePix

            'memorizza la nuova scala
            mScaleFact = lScaleFact

            Return True

        Catch ex As Exception
            ' FatalError is followed by End, which terminates the whole application. Every method
            ' here handles unexpected exceptions this way, so none of them recovers from an error.
            FatalError(New ErrorMessage(ex))
            End

        Finally
            ' Runs on every exit path, including the early Return False branches, so the wait
            ' cursor never stays on.
            Cursor = Cursors.Default

        End Try
    End Function


    ''' <summary>
    ''' Dopo avere settato scala, ADATTARE lo scroll
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetScaleAutoscroll(ByVal lOldScaleFact As Double)

        ' Rescales the scroll offset by old/new scale and then shifts it so the point at the
        ' centre of picImage stays at the centre. It reads mScaleFact and mVectMapSizePix, so
        ' SetScale must already have stored the new values.
        Try
            'adatta il valore dello scorrimento caricato
            Dim tempPoint As Point
            ' Example: scroll X 1000 with old scale 2 and new scale 1 gives 1000 * 2 / 1 = 2000,
            ' the same top-left map point in the new pixel space.
            tempPoint = New Point(CInt(mVectMapScrollPix.X * lOldScaleFact / mScaleFact), CInt(mVectMapScrollPix.Y * lOldScaleFact / mScaleFact))

            'recupera il valore esteriore ATTUALE, qud è un po diverso dallo scroll perkè parte da coin. 
            'alto sx = (0;0), perciò devi centrare i valori
            'per vedere al CENTRO, devi sott mezzo spazio dim: 300-(300/2) 
            tempPoint.X -= CInt((picImage.Width - (picImage.Width * lOldScaleFact / mScaleFact)) / 2)
            ' Continuing with a 600-pixel-wide picImage: (600 - 600 * 2 / 1) / 2 = -300, so X
            ' becomes 2300. The old centre was 1000 + 300 = 1300, or 2600 at the new scale, and
            ' 2300 + 300 = 2600 keeps it centred.
            tempPoint.Y -= CInt((picImage.Height - (picImage.Height * lOldScaleFact / mScaleFact)) / 2)

            'adatta al valore limite
            'sottrae il valore fisso di scroll e lo mette come limite
            mVectMapScrollPix = MapScrollBounds(tempPoint, mVectMapSizePix)

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End

        End Try
    End Sub




    ''' <summary>
    ''' Toggles the window between docked-as-document and a floating window sized over the primary
    ''' screen's working area. Owned info forms are closed first, and panel and splitter sizes are
    ''' recomputed afterwards for the new client area.
    ''' </summary>
    Friend Sub mnuShowFullScreen()

        Try
            CloseOwnedInfoForms()

            ' Layout of this form and the MDI parent is suspended while DockState changes, so both
            ' are laid out once after the switch instead of at each intermediate step.
            SuspendLayout()
            frmMdi.SuspendLayout()

            If DockState = DockState.Document Then

                DockState = DockState.Float

                ' The float rectangle starts at X = -8 and is made larger than the working area:
                ' wider by cMaxContextSubItem and 8 pixels taller.
                Show(DockPanel, New Rectangle(New Point(-8, 0), New Size(Screen.PrimaryScreen.WorkingArea.Width + cMaxContextSubItem, Screen.PrimaryScreen.WorkingArea.Height + 8)))


            ElseIf DockState = DockState.Float Then
                'torna visualiz precedente
                DockState = DockState.Document
            End If

            frmMdi.ResumeLayout()
            ResumeLayout()

            ' Called only after ResumeLayout, so the panel and splitter sizes use the window's
            ' final size.
            ResizePanel()
            ResizeSplitter()

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End

        Finally
            Cursor = Cursors.Default

        End Try
    End Sub

    ''' <summary>
    ''' Opens the thumbnail only when it is not already open, so repeated menu clicks do not open a
    ''' second one.
    ''' </summary>
    Friend Sub mnuShowThumbnail()

        Try
            'Se il thumbnail non è aperto, lo apre
            If Not (picImage.IsOpenThumbnail) Then
                picImage.OpenThumbnail()
            End If

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End

        Finally
            Cursor = Cursors.Default

        End Try
    End Sub

    ''' <summary>
    ''' Same guard as the thumbnail: the lens opens only if it is not already open.
    ''' </summary>
    Friend Sub mnuShowLens()

        Try
            'Se il lens non è aperto, lo apre
            If Not (picImage.IsOpenLens) Then
                picImage.OpenLens()
            End If

            ' Exit Sub inside the Try still runs the Finally block, so the cursor is reset here
            ' too.
            Exit Sub

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End

        Finally
            Cursor = Cursors.Default

        End Try
    End Sub


    ''' <summary>
    ''' Exports the current map and all loaded GPX tracks to a new temp folder and starts OkMap3D on
    ''' it. It stops early, with only a message, if the product is not registered or the map's image
    ''' extension is not in App.c3DMapsExt.
    ''' </summary>
    Friend Sub mnuShowMap3D()

        Try
            If Not Registered(App.gLicenseCode, App.GetMachineCode()) Then
                Cursor = Cursors.Default
                App.ShowNotRegistered(My.Resources.Messages.S1f2t4m7op, Text)
                Exit Sub
            End If


            Dim lMapFileName As String = ""

            'salva il file CORRENTE come okm prima
            If mVisualization = App.eVisType.WebMap Then
                ' A web map has no image file of its own, so a fixed jpg name is used both for the
                ' extension check and for the saved file name.
                lMapFileName = "tempWebMap3D.jpg"
            Else
                lMapFileName = mMap.filename
            End If

            'controlla che il formato file sia adeguato, altrimenti esce
            '20-09-09 solo per formati inclusi in 3dmaps
            Dim lMapFileNameExt As String = IO.Path.GetExtension(lMapFileName).ToLowerInvariant

            ' The extension is lower-cased before the lookup, so "MAP.JPG" and "map.jpg" pass or
            ' fail the same way.
            If Not App.c3DMapsExt.Contains(lMapFileNameExt) Then
                MessageBox.Show(My.Resources.Messages.NoSuppImageType.Replace("{0}", lMapFileNameExt), Text, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Exit Sub
            End If


            'prepara path su cui salvare temp
            Dim lTempPath As String = Application.UserAppDataPath & "\temp\"
            If (New IO.DirectoryInfo(lTempPath).Exists = False) Then
                IO.Directory.CreateDirectory(lTempPath)
            End If

            'crea sottodirectory
            Dim lTempPath3D As String = Application.UserAppDataPath & "\temp\okmap3d_{0}\".Replace("{0}", Now.ToString("yyyyMMdd_HHmmss"))
            ' The subfolder name carries the date and time to the second, so each export gets its
            ' own folder unless two exports start within the same second.
            IO.Directory.CreateDirectory(lTempPath3D)

            ' con data/ora nel nome file
            If mVisualization = App.eVisType.WebMap Then
                'cambia  temporanneamente il nome .jpg in .jpg e lo salva come definitiva
                Dim lMapWeb3D As map = CType(Cartography.Functions.ObjectCopy(mMap), map)
                ' The web map is saved from a copy, so renaming its filename does not change mMap
                ' itself.
                lMapWeb3D.filename = lMapFileName
                ' The output name appends App.cExtOkm to the full image name, so
                ' "tempWebMap3D.jpg" becomes "tempWebMap3D.jpg" followed by that extension.
                FunctionsMapSave.SaveMapToOkMap(lMapWeb3D, picImage, lTempPath3D & lMapFileName & App.cExtOkm)
            Else
                FunctionsMapSave.SaveMapToOkMap(mMap, picImage, lTempPath3D & lMapFileName & App.cExtOkm)
            End If

            'aggiunge eventuali tracce
            Dim lNameGpx As String
            ' Each loaded GPX collection is written into the same folder so OkMap3D can find it
            ' next to the map.
            For I As Integer = 0 To gGpxs.gpxFileCollection.Count - 1 Step 1

                If String.IsNullOrEmpty(gGpxs.gpxFileCollection.Item(I).fileNameGpx) Then
                    ' Tracks that were never saved to a file get a name from their index, such as
                    ' "gpx0" and "gpx1", plus App.cExtGpx.
                    lNameGpx = lTempPath3D & "gpx" & I.ToString & App.cExtGpx
                Else
                    ' Named tracks keep their original base name without its extension, and
                    ' App.cExtGpx is added.
                    lNameGpx = lTempPath3D & App.FileNoExt(CStr((New IO.FileInfo(gGpxs.gpxFileCollection.Item(I).fileNameGpx)).Name)) & App.cExtGpx
                End If

                'aggiunge file tracce
                FunctionsXml.SaveGpx(gGpxs.gpxFileCollection.Item(I).gpxs, lNameGpx)
            Next

            Dim lProcess As New System.Diagnostics.Process

            ' The viewer is looked up relative to this program's startup folder, one level up
            ' under OkMap3D\bin.
            lProcess.StartInfo.FileName = IO.Path.Combine(Application.StartupPath, "..", "OkMap3D", "bin", "OkMap3D.exe")
            ' Two quoted arguments without trailing slashes: the export folder first, then the
            ' user application data folder. The quotes keep paths with spaces intact.
            lProcess.StartInfo.Arguments = """" & App.DirNoSlash(lTempPath3D) & """ """ & App.DirNoSlash(Application.UserAppDataPath) & """"

            lProcess.StartInfo.UseShellExecute = False
            lProcess.StartInfo.CreateNoWindow = False

            lProcess.Start()

            ' The started process is only recorded in App.OkMap3DProcesses. This method does not
            ' wait for it or check its exit.
            App.OkMap3DProcesses.Add(lProcess)

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End

        Finally
            Cursor = Cursors.Default

        End Try
    End Sub

    ''' <summary>
    ''' This handler and the similar ones below set the active tool on mView, hide the
    ''' distance/azimuth attribute form and, in Finally, refresh the MDI menu so its checked state
    ''' matches the new tool.
    ''' </summary>
    Friend Sub mnuToolSelect()

        Try
            mView.ToolSelected = App.ToolType.Selection
            mFrmAttribDistAzi.Visible = False

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End

        Finally
            frmMdi.SetMenuMdi(True)
        End Try
    End Sub

    ''' <summary>
    ''' Flips the add-to-selection flag instead of changing ToolSelected, so the current tool stays
    ''' selected.
    ''' </summary>
    Friend Sub mnuToolSelectAdd()

        Try

            mView.ToolSelectAdd = Not (mView.ToolSelectAdd)

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End

        Finally
            frmMdi.SetMenuMdi(True)
        End Try
    End Sub

    ''' <summary>
    ''' Flips the rectangle-selection flag. Like the add flag, it is independent of the active tool.
    ''' </summary>
    Friend Sub mnuToolSelectRect()

        Try

            mView.ToolSelectRect = Not (mView.ToolSelectRect)

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End

        Finally
            frmMdi.SetMenuMdi(True)
        End Try
    End Sub

    Friend Sub mnuToolEraser()

        Try
            mView.ToolSelected = App.ToolType.Eraser
            mFrmAttribDistAzi.Visible = False

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End

        Finally
            frmMdi.SetMenuMdi(True)
        End Try
    End Sub

    Friend Sub mnuToolNewGeorefPoint()

        Try
            mView.ToolSelected = App.ToolType.NewGeorefPoint
            mFrmAttribDistAzi.Visible = False

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End

        Finally
            frmMdi.SetMenuMdi(True)
        End Try
    End Sub

    Friend Sub mnuToolNewMapIcon()

        Try
            mView.ToolSelected = App.ToolType.NewMapIcon
            mFrmAttribDistAzi.Visible = False

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End

        Finally
            frmMdi.SetMenuMdi(True)
        End Try
    End Sub
    Friend Sub mnuToolNewMapComment()

        Try
            mView.ToolSelected = App.ToolType.NewMapComment
            mFrmAttribDistAzi.Visible = False

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End

        Finally
            frmMdi.SetMenuMdi(True)
        End Try
    End Sub

    Friend Sub mnuToolNewPoint()

        Try
            mView.ToolSelected = App.ToolType.NewPoint
            mFrmAttribDistAzi.Visible = False

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End

        Finally
            frmMdi.SetMenuMdi(True)
        End Try
    End Sub

    Friend Sub mnuToolNewMultipoint()

        Try
            mView.ToolSelected = App.ToolType.NewMultipoint
            mFrmAttribDistAzi.Visible = False

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End

        Finally
            frmMdi.SetMenuMdi(True)
        End Try
    End Sub

    Friend Sub mnuToolNewPolyline()

        Try
            mView.ToolSelected = App.ToolType.NewPolyline
            mFrmAttribDistAzi.Visible = False

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End

        Finally
            frmMdi.SetMenuMdi(True)
        End Try
    End Sub
    Friend Sub mnuToolNewPolygon()

        Try
            mView.ToolSelected = App.ToolType.NewPolygon
            mFrmAttribDistAzi.Visible = False

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End

        Finally
            frmMdi.SetMenuMdi(True)
        End Try
    End Sub
    Friend Sub mnuToolNewPie()

        Try
            mView.ToolSelected = App.ToolType.NewPie
            mFrmAttribDistAzi.Visible = False

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End

        Finally
            frmMdi.SetMenuMdi(True)
        End Try
    End Sub

    Friend Sub mnuToolNewToponym()

        Try
            mView.ToolSelected = App.ToolType.NewToponym
            mFrmAttribDistAzi.Visible = False

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End

        Finally
            frmMdi.SetMenuMdi(True)
        End Try
    End Sub

    Friend Sub mnuToolNewWaypoint()

        Try
            mView.ToolSelected = App.ToolType.NewWaypoint
            mFrmAttribDistAzi.Visible = False

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End

        Finally
            frmMdi.SetMenuMdi(True)
        End Try
    End Sub
    Friend Sub mnuToolNewRoute()

        Try
            mView.ToolSelected = App.ToolType.NewRoute
            mFrmAttribDistAzi.Visible = False

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End

        Finally
            frmMdi.SetMenuMdi(True)
        End Try
    End Sub
    Friend Sub mnuToolNewTrack()

        Try
            mView.ToolSelected = App.ToolType.NewTrack
            mFrmAttribDistAzi.Visible = False

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End

        Finally
            frmMdi.SetMenuMdi(True)
        End Try
    End Sub

    Friend Sub mnuToolDistance()

        Try
            mView.ToolSelected = App.ToolType.Distance
            mFrmAttribDistAzi.Visible = False

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End

        Finally
            frmMdi.SetMenuMdi(True)
        End Try
    End Sub

    ''' <summary>
    ''' Clears all measured distance data and zeroes both totals. The status bar is reset and the
    ''' attribute form is hidden, so no stale measurement stays on screen.
    ''' </summary>
    Friend Sub mnuToolResetDistance()

        Try
            'elimina distanze misurate
            mDistPoints = Nothing
            mDistSegments = Nothing
            mDistanceTotal = 0
            mDistancePartial = 0

            frmMdi.StatusBarDistReset()
            mFrmAttribDistAzi.Visible = False

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End

        Finally
            ' The redraw is in Finally so the view is repainted after the reset. It uses the same
            ' DrawLayers flags as the area and routing resets.
            DrawLayers(picImage, False, False, False, False, False, True, False)
        End Try
    End Sub

    Friend Sub mnuToolArea()

        Try
            mView.ToolSelected = App.ToolType.Area
            mFrmAttribDistAzi.Visible = False

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End

        Finally
            frmMdi.SetMenuMdi(True)
        End Try
    End Sub
    ''' <summary>
    ''' Clears the area points and total, resets the area section of the status bar, then redraws
    ''' the same layers as the distance reset.
    ''' </summary>
    Friend Sub mnuToolResetArea()

        Try
            mAreaPoints = Nothing
            mAreaTotal = 0

            frmMdi.StatusBarAreaReset()
            mFrmAttribDistAzi.Visible = False

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End

        Finally
            DrawLayers(picImage, False, False, False, False, False, True, False)
        End Try
    End Sub
    Friend Sub mnuToolRoutingPoint()

        Try
            mView.ToolSelected = App.ToolType.RoutingPoint
            mFrmAttribDistAzi.Visible = False

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End

        Finally
            frmMdi.SetMenuMdi(True)
        End Try
    End Sub
    ''' <summary>
    ''' The routing coordinates live on the MDI parent, not on this form. Clearing them is followed
    ''' by a menu refresh and a redraw of picImage.
    ''' </summary>
    Friend Sub mnuToolRoutingReset()

        Try
            frmMdi.mCooRouting = Nothing

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End

        Finally
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, False, False, False, False, True, False)

        End Try
    End Sub
End Class
