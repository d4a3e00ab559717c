' The ribbon's Utilities items that nothing handled: each opens its utility form floating in the
' dock panel, as the other utility items do (frmMdi.NavRecordingAndUtInfo.vb); Google Earth's form is an options dialog.
Partial Friend Class frmMdi

    Private Sub mnuUtCoordConversions_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuUtCoordConversions.Click
        ShowUtility(New frmMdiUtCoordConv)
    End Sub

    ''' <summary>The coordinate conversion form in batch mode: its Convert to converts a text file of points.</summary>
    Private Sub mnuUtBatchCoordConversions_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuUtBatchCoordConversions.Click
        ShowUtility(New frmMdiUtCoordConv With {.mBatch = True})
    End Sub

    Private Sub mnuUtDistAzimuth_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuUtDistAzimuth.Click
        ShowUtility(New frmMdiUtDistAzimuth)
    End Sub

    Private Sub mnuUtDistConversions_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuUtDistConversions.Click
        ShowUtility(New frmMdiUtDistConv)
    End Sub

    Private Sub mnuUtCreateHillshade_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuUtCreateHillshade.Click
        ShowUtility(New frmMdiUtCreateHillshade)
    End Sub

    Private Sub mnuUtIdentifyCRS_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuUtIdentifyCRS.Click
        ShowUtility(New frmMdiUtIdentifyCRS)
    End Sub

    Private Sub mnuUtAlmanac_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuUtAlmanac.Click
        ShowUtility(New frmMapAlmanac)
    End Sub

    ''' <summary>
    ''' Google Earth: the options dialog offers what is loaded (the map only when it is a raster map);
    ''' the KMZ holds one doc.kml with the map's ground overlays (FunctionsMapSave, with the tiling
    ''' preferences) and the GPS data and photos (KmlDocument). It is then opened in Google Earth
    ''' (desktop: the program of .kmz files; web: its page, where the KMZ is imported) or only saved.
    ''' </summary>
    Private Sub mnuUtGoogleEarth_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuUtGoogleEarth.Click
        Try
            Dim lFrm As New frmMdiUtGoogleEarth
            Dim lGpxs = gGpxs.gpxFileCollection.Cast(Of AppPub.gpxFileType).Select(Function(f) DirectCast(f.gpxs, Cartography.XsdGpx.gpxType)).ToList()
            lFrm.mMapEnabled = Not IsNothing(gFrmMap) AndAlso gFrmMap.mVisualization = eVisType.RasterMap
            lFrm.mWptEnabled = lGpxs.Any(Function(g) g.wptCollection.Count > 0)
            lFrm.mTrkEnabled = lGpxs.Any(Function(g) g.trkCollection.Count > 0)
            lFrm.mRteEnabled = lGpxs.Any(Function(g) g.rteCollection.Count > 0)
            lFrm.mPhoEnabled = gPhotos.photoFileCollection.Count > 0
            lFrm.ShowDialog(Me)
            If Not lFrm.mOk Then Exit Sub

            Me.Cursor = Cursors.WaitCursor
            Dim lName As String = FileNoExt(IO.Path.GetFileName(lFrm.mKmzFile))
            Dim lWorkDir As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
            IO.Directory.CreateDirectory(lWorkDir)
            Try
                Dim lKml As KmlDocument
                If lFrm.mIncludeMap Then
                    ' The map's KML and its folder of tiles (name_files), extended below with the GPS data.
                    Dim lMapKml As String = IO.Path.Combine(lWorkDir, lName & cExtKml)
                    If Not FunctionsMapSave.SaveMapTiledToKmzKml(gFrmMap.mMap, gFrmMap.picImage, lMapKml, "KML", gPreferences.tiling.tilResizeFilter, gPreferences.tiling.tilImageFormat, gPreferences.tiling.tilJpegQuality, lFrm.mKmlExt22, gPreferences.tiling.tilTransparency, gPreferences.tiling.tilDrawOrder, False) Then Exit Sub
                    Dim lXml As New Xml.XmlDocument
                    lXml.Load(lMapKml)
                    IO.File.Delete(lMapKml)
                    lKml = New KmlDocument(lXml, CType(lXml.GetElementsByTagName("Document")(0), Xml.XmlElement))
                Else
                    lKml = New KmlDocument(lName)
                End If
                If lFrm.mIncludeWpt Then lKml.AddWaypoints()
                If lFrm.mIncludeTrk Then lKml.AddTracks()
                If lFrm.mIncludeRte Then lKml.AddRoutes()
                If lFrm.mIncludePho Then lKml.AddPhotos()
                lKml.Xml.Save(IO.Path.Combine(lWorkDir, "doc.kml"))
                If IO.File.Exists(lFrm.mKmzFile) Then IO.File.Delete(lFrm.mKmzFile)
                FunctionsMapSave.Run7Zip("a -tzip """ & IO.Path.GetFullPath(lFrm.mKmzFile) & """ *", lWorkDir)
            Finally
                IO.Directory.Delete(lWorkDir, True)
                Me.Cursor = Cursors.Default
            End Try

            Dim lOpen As String = Nothing
            Select Case lFrm.mDestination
                Case frmMdiUtGoogleEarth.DestinationType.GoogleEarthDesktop
                    lOpen = lFrm.mKmzFile
                Case frmMdiUtGoogleEarth.DestinationType.GoogleEarthWeb
                    lOpen = "https://earth.google.com/web/"
            End Select
            If Not IsNothing(lOpen) Then
                Try
                    Process.Start(lOpen)
                Catch ex As Exception
                    MessageBox.Show(My.Resources.Messages.InvalidHref.Replace("{0}", lOpen), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Nothing in the first commit says what GPSBabel, XSLT and the OSGeo4W console do beyond their
    ''' names: GPSBabel converts a file of a GpxLoads.xml format into a GpxSaves.xml format, read and
    ''' written as the GPX files are (FunctionsGpx.LoadFileGpx and SaveFileGpx run GPSBabel for every
    ''' format but GPX); XSLT applies a stylesheet to an XML file as FunctionsXml does; the console
    ''' opens the command interpreter with the OSGeo4W prerequisites set.
    ''' </summary>
    Private Sub mnuUtGpsBabel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuUtGpsBabel.Click
        Try
            Dim lLoads = gGpxLoads.gpxLoadCollection.Cast(Of XsdGpxLoads.gpxLoadType).ToList()
            Dim lSaves = gGpxSaves.gpxSaveCollection.Cast(Of XsdGpxSaves.gpxSaveType).Where(Function(s) s.zipFile = "").ToList()
            Dim lOpen As New OpenFileDialog With {.Filter = String.Join("|", lLoads.Select(Function(l) l.fileFormat & "|*." & l.fileExtension))}
            If lOpen.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            Dim lSave As New SaveFileDialog With {.Filter = String.Join("|", lSaves.Select(Function(s) s.fileFormat & "|*." & s.fileExtension))}
            If lSave.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            Try
                FunctionsGpx.SaveFileGpx(FunctionsGpx.LoadFileGpx(lOpen.FileName).gpx, lSave.FileName, lSaves(lSave.FilterIndex - 1))
            Catch ex As Exception
                MessageBox.Show(ex.Message, "GpsBabel info", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End Try
            MessageBox.Show(My.Resources.Messages.TrasfOk, "GpsBabel info", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub mnuUtXslt_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuUtXslt.Click
        Try
            Dim lXml As New OpenFileDialog With {.Filter = "XML|*.xml;*.gpx;*.kml|*.*|*.*"}
            If lXml.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            Dim lXslt As New OpenFileDialog With {.Filter = "XSLT|*.xslt;*.xsl", .InitialDirectory = Application.UserAppDataPath & "\data\xslt"}
            If lXslt.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            Dim lOut As New SaveFileDialog With {.Filter = "*.*|*.*"}
            If lOut.ShowDialog(Me) <> DialogResult.OK Then Exit Sub

            Try
                Dim lXslTrans As New Xml.Xsl.XslCompiledTransform()
                lXslTrans.Load(lXslt.FileName)
                lXslTrans.Transform(lXml.FileName, lOut.FileName)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "XSLT", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End Try
            MessageBox.Show(My.Resources.Messages.TrasfOk, "XSLT", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub mnuUtOSGeo4WConsole_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuUtOSGeo4WConsole.Click
        Try
            Dim lDirDataTemp As String = Application.UserAppDataPath & "\temp\"
            IO.Directory.CreateDirectory(lDirDataTemp)
            IO.File.WriteAllText(lDirDataTemp & "OSGeo4WConsole.bat", gOSGeo4WPrerequisites, System.Text.Encoding.GetEncoding(850))
            ' /k: the console stays open once the prerequisites are set.
            Process.Start(New ProcessStartInfo(ComSpec(), "/k """ & lDirDataTemp & "OSGeo4WConsole.bat""") With {.UseShellExecute = False})
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub ShowUtility(ByVal frm As WeifenLuo.WinFormsUI.Docking.DockContent)
        Try
            Me.Cursor = Cursors.WaitCursor
            FunctionsFrm.VisualizzaForm(frm, DockPanel1, WeifenLuo.WinFormsUI.Docking.DockState.Float, Me, True)
        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
