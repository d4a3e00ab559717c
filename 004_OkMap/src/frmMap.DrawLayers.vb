Imports System.Math

Partial Public Class frmMap
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'i bitmap che vengono sovrapposti alle immagini originali

#Region "Draw"
    ''' <summary>
    ''' Redraws the overlay with the coordinate grids and the footprints of maps, GPX files and
    ''' elevation data.
    ''' </summary>
    Friend Sub DrawLayersGrd(ByVal lPicImage As WinForm.PictureBoxPlus)
        'Attenzione!!! ricaricare in DeleteAnnotations tutti i livelli cartografici e styles che utilizzano simboli e brushes creati qua
        Try
            'elimino gli oggetti che utilizzano i disegni qui creati evitando che vengano utilizzati 
            'prima di essere creati oppure dopo essere stati eliminati
            DeleteAnnotations(AnnotationType.map)
            DeleteAnnotations(AnnotationType.gpx)
            DeleteAnnotations(AnnotationType.demSrtm)
            DeleteAnnotations(AnnotationType.demOthers)

            ' The annotations that use this layer's drawings are deleted before the old bitmap is
            ' disposed, so nothing can reach a disposed or not yet created drawing. Any new
            ' annotation type drawn here must also be reloaded in DeleteAnnotations.
            If mBmpGrd IsNot Nothing Then mBmpGrd.Dispose()
            'grd pixel...............................................................
            mBmpGrd = New Bitmap(lPicImage.Width, lPicImage.Height, Imaging.PixelFormat.Format32bppArgb)
            ' The bitmap is allocated and cleared to transparent before the data and visibility
            ' checks. With no map or a hidden control the layer is therefore a blank overlay of
            ' the current size, not the previous drawing. Exit Sub inside Using still disposes g.
            Using g As Graphics = Graphics.FromImage(mBmpGrd) 'per disegnare nel bmp trasparente che verrà sovrapposto
                g.Clear(Color.Transparent)

                'termino se non ci sono dati
                If IsNothing(mMap) Then Exit Sub

                'termino se il mappale non è visibile
                If Not lPicImage.Visible Then Exit Sub
                ' A collapsed control with a width or height of 1 pixel or less is skipped after
                ' its bitmap has already been allocated.
                If lPicImage.Width <= 1 Or lPicImage.Height <= 1 Then Exit Sub 'è collassato

                If mVisualization = App.eVisType.WebMap Then
                    ' Latitude lines are drawn only when DrawGrdLon returns True. The web view
                    ' reads the Web* sub-grid flags, while raster and vector views read the plain
                    ' ones.
                    If DrawGrdLon(g, mView.WebGridLatLonSubChecked, App.gPenGrdLon, App.gPenGrdRifLon, App.gPenSubGrdLonLat, App.gFonGrdLonLat, App.gBruGrdLonLat, App.gBruBackGrdLonLat,
                                  mMap.metadata.bounds, mMap.gridGeo, mMapDatum, mMap.projectionPreset.projection) Then
                        DrawGrdLat(g, mView.WebGridLatLonSubChecked, App.gPenGrdLat, App.gPenGrdRifLat, App.gPenSubGrdLonLat, App.gFonGrdLonLat, App.gBruGrdLonLat, App.gBruBackGrdLonLat,
                                   mMap.metadata.bounds, mMap.gridGeo, mMapDatum, mMap.projectionPreset.projection)
                    End If
                    ' The metric Y grid is drawn only when DrawGrdMetX returns True, in the same
                    ' way as the geographic pair above.
                    If DrawGrdMetX(g, mView.WebGridMetSubChecked, App.gPenGrdLonAlt, App.gPenSubGrdAlt, App.gFonGrdAlt, App.gBruGrdAlt, App.gBruBackGrdAlt,
                                   mMap.gridMet, mMapDatum, mMap.projectionPreset.projection) Then
                        DrawGrdMetY(g, mView.WebGridMetSubChecked, App.gPenGrdLatAlt, App.gPenSubGrdAlt, App.gFonGrdAlt, App.gBruGrdAlt, App.gBruBackGrdAlt,
                                    mMap.gridMet, mMapDatum, mMap.projectionPreset.projection)
                    End If
                End If

                'tutti i disegni compresi i grigliati nella posizione usuale: io uso il sistema cartesiano classico per disegnare tutto, quindi qui il piano cartesiano 
                'ha origine nell'angolo basso-SX ed asse X verso Est ed asse Y verso Nord
                If mVisualization = App.eVisType.VectorialMap OrElse mVisualization = App.eVisType.RasterMap Then
                    ' Raster and vector views share one set of sub-grid flags. The web view above
                    ' has its own set, so toggling one never changes the other.
                    If DrawGrdLon(g, mView.GridLatLonSubChecked, App.gPenGrdLon, App.gPenGrdRifLon, App.gPenSubGrdLonLat, App.gFonGrdLonLat, App.gBruGrdLonLat, App.gBruBackGrdLonLat,
                                  mMap.metadata.bounds, mMap.gridGeo, mMapDatum, mMap.projectionPreset.projection) Then
                        DrawGrdLat(g, mView.GridLatLonSubChecked, App.gPenGrdLat, App.gPenGrdRifLat, App.gPenSubGrdLonLat, App.gFonGrdLonLat, App.gBruGrdLonLat, App.gBruBackGrdLonLat,
                                   mMap.metadata.bounds, mMap.gridGeo, mMapDatum, mMap.projectionPreset.projection)
                    End If
                    If DrawGrdMetX(g, mView.GridMetSubChecked, App.gPenGrdLonAlt, App.gPenSubGrdAlt, App.gFonGrdAlt, App.gBruGrdAlt, App.gBruBackGrdAlt,
                                   mMap.gridMet, mMapDatum, mMap.projectionPreset.projection) Then
                        DrawGrdMetY(g, mView.GridMetSubChecked, App.gPenGrdLatAlt, App.gPenSubGrdAlt, App.gFonGrdAlt, App.gBruGrdAlt, App.gBruBackGrdAlt,
                                    mMap.gridMet, mMapDatum, mMap.projectionPreset.projection)
                    End If
                End If

                'tutti i disegni compresi i grigliati in posizione invertita rispetto al sistema cartesiano classico: qui il piano cartesiano ha l'asse X verso Est 
                'e l'asse Y verso Sud con origine nell'angolo alto-SX coincidente con l'angolo alto-SX delle coordinate assolute xmin e ymax del mappale come è normale 
                'che sia per un'immagine: questo comporta che per disegnare normalmente il disegno va ruotato di 180 gradi intorno all'asse X con contemporanea traslazione
                'di -ymax dal sistema coordinate cartesiano classico ed il nuovo sistema aggiunto di rotazione e traslazione
                If mVisualization = App.eVisType.RasterMap OrElse mVisualization = App.eVisType.VectorialMap OrElse mVisualization = App.eVisType.WebMap Then
                    ' Footprints are drawn in this order: map, GPX, other elevation data, then
                    ' SRTM. A later footprint paints over an earlier one where they overlap.
                    ' Calibration views get no grids or footprints from this method.
                    DrawMapBou(g, App.gPenMap, App.gBruAreMap, App.gFonMapT, App.gBruMapT, mMapDatum, mMap.projectionPreset.projection)
                    DrawGpxBou(g, App.gPenGpx, App.gBruAreGpx, App.gFonGpxT, App.gBruGpxT, mMapDatum, mMap.projectionPreset.projection)
                    DrawDemOthers(g, App.gPenDemAV, App.gBruAreDemAV, App.gFonDemAVT, App.gBruDemAVT, mMap.metadata.bounds, mMapDatum, mMap.projectionPreset.projection)
                    DrawDemSrtm(g, App.gPenDemAV, App.gPenDemNA, App.gBruAreDemAV, App.gBruAreDemNA, App.gFonDemAVT, App.gFonDemNAT, App.gBruDemAVT, App.gBruDemNAT,
                                 mMap.metadata.bounds, mMapDatum, mMap.projectionPreset.projection)
                End If

            End Using
        Catch ex As Exception
            ' FatalError is followed by End, which terminates the whole application. Any other
            ' exception during a layer redraw is therefore never recoverable.
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Redraws the overlay with the map's vector features, icons and comments.
    ''' </summary>
    Friend Sub DrawLayersVct(ByVal lPicImage As WinForm.PictureBoxPlus)
        'Attenzione!!! ricaricare in DeleteAnnotations tutti i livelli cartografici e styles che utilizzano simboli e brushes creati qua
        Try
            'elimino gli oggetti che utilizzano i disegni qui creati evitando che vengano utilizzati 
            'prima di essere creati oppure dopo essere stati eliminati
            DeleteAnnotations(AnnotationType.point)
            DeleteAnnotations(AnnotationType.multipoint)
            DeleteAnnotations(AnnotationType.multipointpoint)
            DeleteAnnotations(AnnotationType.polyline)
            DeleteAnnotations(AnnotationType.polylinepoint)
            DeleteAnnotations(AnnotationType.polygon)
            DeleteAnnotations(AnnotationType.polygonpoint)
            DeleteAnnotations(AnnotationType.pie)
            DeleteAnnotations(AnnotationType.icon)
            DeleteAnnotations(AnnotationType.comment)

            If mBmpVct IsNot Nothing Then mBmpVct.Dispose()
            'vct pixels ..........................................................
            mBmpVct = New Bitmap(lPicImage.Width, lPicImage.Height, Imaging.PixelFormat.Format32bppArgb)
            Using g As Graphics = Graphics.FromImage(mBmpVct) 'per disegnare nel bmp trasparente che verrà sovrapposto
                g.Clear(Color.Transparent)

                'termino se non ci sono dati
                If IsNothing(mMap) Then Exit Sub

                'termino se il mappale non è visibile
                If Not lPicImage.Visible Then Exit Sub
                If lPicImage.Width <= 1 Or lPicImage.Height <= 1 Then Exit Sub 'è collassato

                'tutti i disegni compresi i grigliati in posizione invertita rispetto al sistema cartesiano classico: qui il piano cartesiano ha l'asse X verso Est 
                'e l'asse Y verso Sud con origine nell'angolo alto-SX coincidente con l'angolo alto-SX delle coordinate assolute xmin e ymax del mappale come è normale 
                'che sia per un'immagine: questo comporta che per disegnare normalmente il disegno va ruotato di 180 gradi intorno all'asse X con contemporanea traslazione
                'di -ymax dal sistema coordinate cartesiano classico ed il nuovo sistema aggiunto di rotazione e traslazione
                If mVisualization = App.eVisType.RasterMap OrElse mVisualization = App.eVisType.VectorialMap OrElse mVisualization = App.eVisType.WebMap Then
                    ' Icons and comments are drawn after the vector features, so they stay on top
                    ' of lines and fills.
                    DrawVct(g, App.gPenVct, App.gFonVctT, App.gBruVctT, mMap.vect, mMapDatum, mMap.projectionPreset.projection)
                    DrawIco(g, App.gBmpIco, mMap.vect, mMapDatum, mMap.projectionPreset.projection)
                    DrawCom(g, App.gPenCom, App.gFonCom, App.gBruCom, App.gBBruCom, mMap.vect, mMapDatum, mMap.projectionPreset.projection)
                End If

            End Using
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Redraws the overlay with the place names from App.gToponyms.
    ''' </summary>
    Friend Sub DrawLayersTop(ByVal lPicImage As WinForm.PictureBoxPlus)
        'Attenzione!!! ricaricare in DeleteAnnotations tutti i livelli cartografici e styles che utilizzano simboli e brushes creati qua
        Try
            'elimino gli oggetti che utilizzano i disegni qui creati evitando che vengano utilizzati 
            'prima di essere creati oppure dopo essere stati eliminati
            DeleteAnnotations(AnnotationType.toponym)

            If mBmpTop IsNot Nothing Then mBmpTop.Dispose()
            'top pixels ..........................................................
            mBmpTop = New Bitmap(lPicImage.Width, lPicImage.Height, Imaging.PixelFormat.Format32bppArgb)
            Using g As Graphics = Graphics.FromImage(mBmpTop) 'per disegnare nel bmp trasparente che verrà sovrapposto
                g.Clear(Color.Transparent)

                'termino se non ci sono dati
                If IsNothing(mMap) Then Exit Sub
                'termino se il mappale non è visibile
                If Not lPicImage.Visible Then Exit Sub
                If lPicImage.Width <= 1 Or lPicImage.Height <= 1 Then Exit Sub 'è collassato

                'tutti i disegni compresi i grigliati in posizione invertita rispetto al sistema cartesiano classico: qui il piano cartesiano ha l'asse X verso Est 
                'e l'asse Y verso Sud con origine nell'angolo alto-SX coincidente con l'angolo alto-SX delle coordinate assolute xmin e ymax del mappale come è normale 
                'che sia per un'immagine: questo comporta che per disegnare normalmente il disegno va ruotato di 180 gradi intorno all'asse X con contemporanea traslazione
                'di -ymax dal sistema coordinate cartesiano classico ed il nuovo sistema aggiunto di rotazione e traslazione
                If mVisualization = App.eVisType.RasterMap OrElse mVisualization = App.eVisType.VectorialMap OrElse mVisualization = App.eVisType.WebMap Then
                    DrawTop(g, App.gPenTop, App.gFonTopT, App.gBruTopT, App.gToponyms, mMapDatum, mMap.projectionPreset.projection)
                End If

            End Using
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Redraws the overlay with the photos from App.gPhotos.
    ''' </summary>
    Friend Sub DrawLayersPho(ByVal lPicImage As WinForm.PictureBoxPlus)
        'Attenzione!!! ricaricare in DeleteAnnotations tutti i livelli cartografici e styles che utilizzano simboli e brushes creati qua
        Try
            'elimino gli oggetti che utilizzano i disegni qui creati evitando che vengano utilizzati 
            'prima di essere creati oppure dopo essere stati eliminati
            DeleteAnnotations(AnnotationType.photo)

            If mBmpPho IsNot Nothing Then mBmpPho.Dispose()
            'pho pixels ..........................................................
            mBmpPho = New Bitmap(lPicImage.Width, lPicImage.Height, Imaging.PixelFormat.Format32bppArgb)
            Using g As Graphics = Graphics.FromImage(mBmpPho) 'per disegnare nel bmp trasparente che verrà sovrapposto
                g.Clear(Color.Transparent)

                'termino se non ci sono dati
                If IsNothing(mMap) Then Exit Sub
                'termino se il mappale non è visibile
                If Not lPicImage.Visible Then Exit Sub
                If lPicImage.Width <= 1 Or lPicImage.Height <= 1 Then Exit Sub 'è collassato

                'tutti i disegni compresi i grigliati in posizione invertita rispetto al sistema cartesiano classico: qui il piano cartesiano ha l'asse X verso Est 
                'e l'asse Y verso Sud con origine nell'angolo alto-SX coincidente con l'angolo alto-SX delle coordinate assolute xmin e ymax del mappale come è normale 
                'che sia per un'immagine: questo comporta che per disegnare normalmente il disegno va ruotato di 180 gradi intorno all'asse X con contemporanea traslazione
                'di -ymax dal sistema coordinate cartesiano classico ed il nuovo sistema aggiunto di rotazione e traslazione
                If mVisualization = App.eVisType.RasterMap OrElse mVisualization = App.eVisType.VectorialMap OrElse mVisualization = App.eVisType.WebMap Then
                    DrawPho(g, App.gBmpPho, App.gPhotos, mMapDatum, mMap.projectionPreset.projection)
                End If

            End Using
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Redraws the overlay with the live tracks.
    ''' </summary>
    Friend Sub DrawLayersNav(ByVal lPicImage As WinForm.PictureBoxPlus)
        '----------------------------
        'disegni navigazioni (tracklog)....
        'Attenzione!!! ricaricare in DeleteAnnotations tutti i livelli cartografici e styles che utilizzano simboli e brushes creati qua
        Try
            ' This layer deletes no annotations before its bitmap is replaced, unlike the other
            ' layers.
            If mBmpNav IsNot Nothing Then mBmpNav.Dispose()
            'nav pixels ..........................................................
            mBmpNav = New Bitmap(lPicImage.Width, lPicImage.Height, Imaging.PixelFormat.Format32bppArgb)
            Using g As Graphics = Graphics.FromImage(mBmpNav) 'per disegnare nel bmp trasparente che verrà sovrapposto
                g.Clear(Color.Transparent)

                'termino se non ci sono dati
                If IsNothing(mMap) Then Exit Sub
                'termino se il mappale non è visibile
                If Not lPicImage.Visible Then Exit Sub
                If lPicImage.Width <= 1 Or lPicImage.Height <= 1 Then Exit Sub 'è collassato
                If mVisualization = App.eVisType.RasterMap OrElse mVisualization = App.eVisType.VectorialMap OrElse mVisualization = App.eVisType.WebMap Then
                    DrawNav(g, App.gBmpNav, App.gPenTrkB, mMapDatum, mMap.projectionPreset.projection)
                End If

            End Using

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Redraws the overlay with GPX routes, tracks and waypoints from App.gGpxs.
    ''' </summary>
    Friend Sub DrawLayersGpx(ByVal lPicImage As WinForm.PictureBoxPlus)
        '----------------------------
        'disegni tracce gpx....
        'Attenzione!!! ricaricare in DeleteAnnotations tutti i livelli cartografici e styles che utilizzano simboli e brushes creati qua
        Try
            'elimino gli oggetti che utilizzano i disegni qui creati evitando che vengano utilizzati 
            'prima di essere creati oppure dopo essere stati eliminati
            DeleteAnnotations(AnnotationType.waypoint)
            DeleteAnnotations(AnnotationType.route)
            DeleteAnnotations(AnnotationType.routewaypoint)
            DeleteAnnotations(AnnotationType.track)
            DeleteAnnotations(AnnotationType.trackpoint)

            If mBmpGpx IsNot Nothing Then mBmpGpx.Dispose()
            'gpx pixels ..........................................................
            mBmpGpx = New Bitmap(lPicImage.Width, lPicImage.Height, Imaging.PixelFormat.Format32bppArgb)
            Using g As Graphics = Graphics.FromImage(mBmpGpx) 'per disegnare nel bmp trasparente che verrà sovrapposto
                g.Clear(Color.Transparent)

                'termino se non ci sono dati
                If IsNothing(mMap) Then Exit Sub
                'termino se il mappale non è visibile
                If Not lPicImage.Visible Then Exit Sub
                If lPicImage.Width <= 1 Or lPicImage.Height <= 1 Then Exit Sub 'è collassato

                If mVisualization = App.eVisType.RasterMap OrElse mVisualization = App.eVisType.VectorialMap OrElse mVisualization = App.eVisType.WebMap Then
                    ' Waypoints are drawn last, so they appear above route and track lines.
                    DrawRte(g, App.gPenRteL, App.gFonRteT, App.gBruRteT, App.gBmpRte, App.gFonWptT, App.gBruWptT, App.gGpxs, mMapDatum, mMap.projectionPreset.projection)
                    DrawTrk(g, App.gPenTrkL, App.gBmpTrkE, App.gPenTrkB, App.gFonTrkT, App.gBruTrkT, App.gGpxs, mMapDatum, mMap.projectionPreset.projection)
                    DrawWpt(g, App.gBmpWpt, App.gFonWptT, App.gBruWptT, App.gGpxs, mMapDatum, mMap.projectionPreset.projection)
                End If

            End Using

        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Redraws the markers overlay: georeference pins, coordinate search, routing points, distance
    ''' and area measurements, north arrow, scale bar, compass, and raster tiles and crop.
    ''' </summary>
    Friend Sub DrawLayersOts(ByVal lPicImage As WinForm.PictureBoxPlus)
        'oggetti in una posizione altrimenti invisibili...
        'Attenzione!!! ricaricare in DeleteAnnotations tutti i livelli cartografici e styles che utilizzano simboli e brushes creati qua
        Try
            'elimino gli oggetti che utilizzano i disegni qui creati evitando che vengano utilizzati 
            'prima di essere creati oppure dopo essere stati eliminati
            DeleteAnnotations(AnnotationType.georef)
            DeleteAnnotations(AnnotationType.routingstart)
            DeleteAnnotations(AnnotationType.routinginter)
            DeleteAnnotations(AnnotationType.routingend)

            If mBmpOts IsNot Nothing Then mBmpOts.Dispose()
            'ots pixels ..........................................................
            mBmpOts = New Bitmap(lPicImage.Width, lPicImage.Height, Imaging.PixelFormat.Format32bppArgb)
            Using g As Graphics = Graphics.FromImage(mBmpOts) 'per disegnare nel bmp trasparente che verrà sovrapposto
                g.Clear(Color.Transparent)

                'termino se non ci sono dati
                If IsNothing(mMap) Then Exit Sub
                'termino se il mappale non è visibile
                If Not lPicImage.Visible Then Exit Sub
                If lPicImage.Width <= 1 Or lPicImage.Height <= 1 Then Exit Sub 'è collassato

                'tutti i disegni compresi i grigliati in posizione invertita rispetto al sistema cartesiano classico: qui il piano cartesiano ha l'asse X verso Est 
                'e l'asse Y verso Sud con origine nell'angolo alto-SX coincidente con l'angolo alto-SX delle coordinate assolute xmin e ymax del mappale come è normale 
                'che sia per un'immagine: questo comporta che per disegnare normalmente il disegno va ruotato di 180 gradi intorno all'asse X con contemporanea traslazione
                'di -ymax dal sistema coordinate cartesiano classico ed il nuovo sistema aggiunto di rotazione e traslazione
                If mVisualization = App.eVisType.RasterMap Then
                    'se RastMap devo cercare di fare vedere solo i pioli di georef non residui o con una certa qualità ma non funziona perchè 
                    'il meccanismo di EraseAnnotations cancella tutti gli oggetti dai pioli (2 per ogni piolo) anche se uno solo viene invalidato (ASCII non corrispondente)
                    'perciò li visualizzo tutti anche se cliccando sul piolo non ottengo un nome ma un codice esadecimale di tre carattere, indice della graphicsPath. 
                    DrawGeo(g, App.gBmpGeoRef, App.gBmpGeoRefWarn, mMap.gref.grefpntCollection, App.gFonGeoRef, App.gBruGeoRef, App.gBruBackGeoRef,
                            mMapDatum, mMap.projectionPreset.projection, -1)
                End If
                ' The raster branch above passes -1 and shows every georeference pin. Calibration
                ' views pass the ID chosen in cboPoint, so only the pin of the point being
                ' calibrated stands out.
                If mVisualization = App.eVisType.CalibrateMap OrElse mVisualization = App.eVisType.CalibrateNewMap Then
                    'se sono in visualizzazione Calibrate devo cercare di fare vedere solo il piolo relativo al punto correlato
                    'è possibile visualizzare solo il piolo di georeferimento del punto cui è associato lo store di calibrazione ma questa
                    'impostazione potrebbe essere confusa con quella di una cartografia monopuntale in cui compaiono tutti i pioli di punto
                    Dim lGeoRefPntID As Integer = 0
                    ' When cboPoint is empty the ID stays 0. Otherwise the text is converted with
                    ' CInt, and any exception it raises ends in the outer Catch.
                    If cboPoint.Text <> "" Then lGeoRefPntID = CInt(cboPoint.Text)
                    DrawGeo(g, App.gBmpGeoRef, App.gBmpGeoRefWarn, mMap.gref.grefpntCollection, App.gFonGeoRef, App.gBruGeoRef, App.gBruBackGeoRef,
                            mMapDatum, mMap.projectionPreset.projection, lGeoRefPntID)
                End If
                ' Calibration views get no search, routing, distance, area, north, scale or
                ' compass markers. They get only the georeference pin drawn above.
                If mVisualization = App.eVisType.RasterMap OrElse mVisualization = App.eVisType.VectorialMap OrElse mVisualization = App.eVisType.WebMap Then
                    DrawCoo(g, App.gGeoCoordFind, mMapDatum, mMap.projectionPreset.projection)
                    DrawRou(g, App.gBmpRoutingStart, App.gBmpRoutingInter, App.gBmpRoutingEnd, My.Forms.frmMdi.mCooRouting, mMapDatum, mMap.projectionPreset.projection)
                    DrawDst(g, App.gPenDst, App.gPenDstV, App.gPenDstNV, App.gFonDstT, App.gBruDstT, mDistSegments, mDistPoints, mMapDatum, mMap.projectionPreset.projection)
                    DrawAre(g, App.gPenAre, App.gBruAre, App.gFonAreT, App.gBruAreT, mAreaPoints, mMapDatum, mMap.projectionPreset.projection)
                    DrawNor(g, App.gBmpNor, mMapDatum, mMap.projectionPreset.projection)
                    ' The scale bar takes no datum or projection, unlike the other markers in this
                    ' group.
                    DrawSca(g, App.gPenSca, App.gFonSca, App.gBruSca)
                    DrawCom(g, App.gBmpCom, App.gGeoCoordCompass, mMapDatum, mMap.projectionPreset.projection)
                End If
                ' Tiles and the crop frame belong to raster maps only.
                If mVisualization = App.eVisType.RasterMap Then
                    DrawTil(g)
                    DrawCrp(g)
                End If

            End Using
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Resets the image, file names, scroll, zoom and selection state, along with the vector and
    ''' raster sizes, to the empty state. Every exception is swallowed, so a failure part-way leaves
    ''' the remaining fields unchanged.
    ''' </summary>
    Private Sub ClearImage(ByVal lPicImage As WinForm.PictureBoxPlus)
        Try
            lPicImage.ClearImage()
            mFileNameMap = ""
            mFileNameImg = ""
            ' Scrolling returns to the top-left corner so that the next image starts there.
            lPicImage.ScrollPosition = New Point(0, 0) 'porta tutto a "In Alto a SX"
            mVectMinMaxXY = New App.MinMaxXYType
            mVectMapSize = New Cartography.FunctionsCoord.CartMeters(0, 0, 0)
            mVectShift = New Cartography.FunctionsCoord.CartMeters(0, 0, 0)
            mVectMapSizePix = New Size(0, 0)
            mVectMapScrollPix = New Point(0, 0)
            mRastMapSizePix = New Size(0, 0)
            mZoomArea = New Rectangle
            mSelArea = New Rectangle
            mSelAreaSpecified = False
            mCurrentMouse = New Point
            mCurrentCursor = New Point
            ' The thumbnail and lens are closed on the picImage field, whichever control was
            ' passed in.
            If picImage.IsOpenThumbnail Then picImage.CloseThumbnail()
            If picImage.IsOpenLens Then picImage.CloseLens()

            ' The active tool always returns to Selection after clearing.
            mView.ToolSelected = App.ToolType.Selection
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Repaints the base image into the control's buffer for the current view type. The overlay
    ''' bitmaps are not drawn here.
    ''' </summary>
    Private Sub DrawMap(ByVal lPicImage As WinForm.PictureBoxPlus)
        If mDrawActive Then Exit Sub 'c'è già un ridisegno in atto
        Try
            'esco se il mappale non è stato caricato ed aperto oppure se non è visibile
            If mVisualization = App.eVisType.None OrElse IsNothing(mMap) OrElse Not lPicImage.Visible Then Exit Sub
            If lPicImage.Width <= 1 Or lPicImage.Height <= 1 Then Exit Sub 'è collassato
            ' This flag is set only after the early exits above. A call that arrives while a
            ' redraw is running returns before the Try, so it leaves the flag set. The Finally
            ' block clears the flag on every exit path inside the Try, including the early exits.
            mDrawActive = True

            'se ci sono altre form di info associate chiudo 
            CloseOwnedInfoForms()

            Select Case mVisualization
                Case App.eVisType.WebMap
                    Try
                        ' In the web view this call only sets the control's properties. Its
                        ' failures are still handled in the same way as the raster image load.
                        lPicImage.DrawImage() 'non è vero!! lo applico solo per settare le proprietà della classe
                    Catch exIvo As System.InvalidOperationException
                        ' An InvalidOperationException abandons this redraw without any message.
                        mDrawActive = False
                        Exit Sub
                    Catch ex As Exception
                        mDrawActive = False
                        ' Other exceptions are shown to the user without ending the application,
                        ' unlike the outer Catch below.
                        MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK)
                        Exit Sub
                    End Try

                Case App.eVisType.RasterMap, App.eVisType.VectorialMap
                    'sfondo
                    If mVisualization = App.eVisType.VectorialMap Then
                        Try
                            'il backcolor del controllo non è utilizzato perché sarebbe ripetuto per le dimensioni con-fisiche del mappale e non riempire 
                            'tutto il pb che dipende dallo zoom
                            If Not IsNothing(mMap.vect.backColor) AndAlso mMap.vect.backColor.Length = 3 Then
                                'nei metodi grafici sul buffer il backcolor deve essere trasparente per sovraimporre la bmp, ma lo voglio solo visibile 
                                'se all'avvio o se esplicitamente richiesto!
                                Using lBrush As New SolidBrush(Cartography.Functions.RgbToColor(mMap.vect.backColor))
                                ' The fill is limited to the part of the control that the vector
                                ' map covers. Example: with an 800x600 control and a 500x900 map
                                ' in pixels, the rectangle is 500x600.
                                lPicImage.BufferedGraphics.Graphics.FillRectangle(lBrush, 0, 0, Min(lPicImage.Width, mVectMapSizePix.Width), Min(lPicImage.Height, mVectMapSizePix.Height))
                                End Using
                            Else
                                ' This default brush is used when backColor is missing or does not
                                ' have exactly three components.
                                lPicImage.BufferedGraphics.Graphics.FillRectangle(App.gBruAreaMap, 0, 0, Min(lPicImage.Width, mVectMapSizePix.Width), Min(lPicImage.Height, mVectMapSizePix.Height))
                            End If
                        Catch exIvo As System.InvalidOperationException
                        End Try
                    End If

                    'Schiarisce per il contrasto tutto il buffer ed disegna l'immagine
                    If mVisualization = App.eVisType.RasterMap Then
                        Try
                            ' The whole buffer is cleared to white before the image is drawn, so
                            ' areas the image does not cover show white, not leftovers from the
                            ' previous frame.
                            lPicImage.BufferedGraphics.Graphics.Clear(Color.White)
                            lPicImage.DrawImage()
                        Catch exIvo As System.InvalidOperationException
                            mDrawActive = False
                            Exit Sub
                        Catch ex As Exception
                            mDrawActive = False
                            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK)
                            Exit Sub
                        End Try
                    End If

                ' Calibration views repaint exactly like raster maps: a white clear followed by
                ' the image.
                Case App.eVisType.CalibrateNewMap, App.eVisType.CalibrateMap
                    Try
                        lPicImage.BufferedGraphics.Graphics.Clear(Color.White)
                        lPicImage.DrawImage()
                    Catch exIvo As System.InvalidOperationException
                        mDrawActive = False
                        Exit Sub
                    Catch ex As Exception
                        mDrawActive = False
                        MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK)
                        Exit Sub
                    End Try

            End Select

        Catch exIvo As System.InvalidOperationException
            ' An InvalidOperationException anywhere else in the method ends the redraw without any
            ' message.
            Exit Sub
        Catch ex As Exception
            ' Any other exception is fatal, and End terminates the application.
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            ' This runs on every exit path, including the Exit Sub statements inside the nested
            ' Try blocks and the early returns at the top of the method.
            mDrawActive = False
        End Try
    End Sub

#End Region
End Class
