' Draws the loaded photos onto the map's Graphics surface for frmMap. Each photo position is
' converted from the GPX datum to the map datum, checked against the map bounds in radians,
' projected to meters and then pixels, and given either its decoded base64 preview or the shared
' icon, scaled by objScalePercent. When clustering is on, photos whose rectangles overlap share
' one cluster icon placed at the averaged position with a count. Otherwise each photo is drawn
' with an optional preview frame, direction arrow and selection box. Every item also registers an
' annotation whose rectangle is its hit area, and the method reads the form state mMap, mView and
' mRotation.
Imports System.IO.Path
Imports WeifenLuo.WinFormsUI.Docking
Imports WinForm
Imports Cartography
Imports Cartography.Functions
Imports Cartography.FunctionsCoord
Imports Cartography.FunctionsProjection
Imports Cartography.XsdDatums
Imports datumType = Cartography.XsdDatums.datumType
Imports Cartography.XsdMap
Imports Cartography.XsdWpts
Imports Cartography.XsdTrkseg
Imports Cartography.XsdTracks
Imports Cartography.XsdRoutes
Imports Cartography.XsdPhotos
Imports Cartography.XsdAreas
Imports Cartography.XsdCoordActive
Imports Cartography.XsdGpxExtensions
Imports pointType = Cartography.XsdWpts.wptType
Imports Functions = Cartography.Functions

Partial Public Class frmMap
    Inherits DockContent

#Region "DichiarazioniPrivate"

    'mMap = mappa corrente
    'mView = modalità visualizzazione corrente
    'mRotation = direzione corrente rotazione bussola

#End Region

#Region "Disegno"

    'disegna fotografie
    'gra = superficie grafica di disegno
    'bmpPho = bitmap icona foto
    'photos = lista foto
    Private Sub DrawPho(ByRef gra As Graphics, ByVal bmpPho As Bitmap,
                        ByVal photos As photoFiles, ByVal mapDatum As datumType, ByVal mapProjection As projectionType)
        ' DrawPho works in three passes: it collects a DrawPhoto for each photo that passes the
        ' filters, optionally merges overlapping ones into clusters, then draws and annotates the
        ' list.
        Try
            ' Both guards return before any GDI object is created, so nothing needs disposing on
            ' these paths.
            If mView.PhotosChecked = False Then Exit Sub 'foto non devono essere visualizzate
            If photos.photoFileCollection Is Nothing Then Exit Sub 'nessun file fotografico caricato

            'calcolo limiti bounds mappa
            Dim minCoordX As Double = DegToRad(mMap.metadata.bounds.minlon)
            ' Bounds are converted to radians because ConvDatum returns GeoCoordRad, so the clip
            ' below compares values in the same unit.
            Dim maxCoordX As Double = DegToRad(mMap.metadata.bounds.maxlon)
            Dim minCoordY As Double = DegToRad(mMap.metadata.bounds.minlat)
            Dim maxCoordY As Double = DegToRad(mMap.metadata.bounds.maxlat)

            ' White brush and bold font are used only for the count label on cluster icons.
            Dim brush As New SolidBrush(Color.White)
            Dim font As New Font(New FontFamily("Verdana"), 7, FontStyle.Bold)
            Dim penSel As New Pen(Color.Black, 2)
            Dim penFrame As New Pen(RgbToColor(gPreferences.photo.frameColor), 1)
            Dim brushFrame As New SolidBrush(RgbToColor(gPreferences.photo.frameColor))

            'controllo tutti gli items
            Dim allPhotos As New List(Of DrawPhoto)
            For iFile As Integer = 0 To photos.photoFileCollection.Count - 1
                For iPho As Integer = 0 To photos.photoFileCollection(iFile).photos.photoCollection.Count - 1
                    'add elemento da disegnare
                    With photos.photoFileCollection(iFile).photos.photoCollection(iPho)
                        ' A photo is hidden only when its visibility flag is explicitly specified;
                        ' without pvisibleSpecified it is always kept.
                        If .pvisibleSpecified AndAlso .visible = False Then Continue For 'non visibile

                        'rototraslazione EPSG
                        Dim photoPoint As FunctionsCoord.GeoCoordRad = Functions.ConvDatum(New FunctionsCoord.GeoCoordRad(DegToRad(System.Convert.ToDouble(.lon)), DegToRad(System.Convert.ToDouble(.lat)), 0), gGpxDatum, mapDatum)

                        'projection (verifico dopo l'EPSG per migliorare il clipping che altimenti risulta non corretto
                        If (photoPoint.Longitude < minCoordX) OrElse (photoPoint.Longitude > maxCoordX) Then Continue For
                        If (photoPoint.Latitude < minCoordY) OrElse (photoPoint.Latitude > maxCoordY) Then Continue For
                        Dim currCoordMeters As CartMeters = photoPoint.ProjectionForward(mapDatum, mapProjection)
                        ' ProjectionForward returning Nothing means the point cannot be placed on
                        ' this projection, so the photo is skipped rather than drawn at a bogus
                        ' pixel.
                        If currCoordMeters Is Nothing Then Continue For 'proiezione fuori dalla mappa

                        'pixel
                        Dim pntPix As Point = LDistToPix(currCoordMeters)

                        'verifico se punto visibile
                        If (IsVisiblePoint(gra, pntPix) = False) Then Continue For

                        'controllo preview immagine
                        Dim currBmpPho As Bitmap = Nothing
                        Dim currRectBmpPho As Rectangle
                        ' The preview path needs the preference switched on and a non-empty base64
                        ' image; any other case falls back to the shared icon.
                        If (gPreferences.photo.showPreview) AndAlso .image IsNot Nothing AndAlso .image <> "" Then
                            'qualità decente
                            Using ms As New IO.MemoryStream(System.Convert.FromBase64String(.image))
                                Using bmpSrc As New Bitmap(ms)
                                    ' The decoded bitmap is copied because a GDI+ bitmap built
                                    ' from a stream needs that stream kept open, and both are
                                    ' disposed when the Using blocks end.
                                    currBmpPho = New Bitmap(bmpSrc)
                                End Using
                            End Using
                            Dim preview As Size = currBmpPho.Size
                            ' The product divided by 100 is converted back to an Integer, e.g. a
                            ' 120x80 preview at 50% becomes 60x40.
                            Dim scaleWidth As Integer = preview.Width * gPreferences.maps.objScalePercent / 100
                            Dim scaleHeight As Integer = preview.Height * gPreferences.maps.objScalePercent / 100
                            '
                            Dim previewScale As New Size(scaleWidth, scaleHeight)
                            ' The preview is centred horizontally on the point with its bottom
                            ' edge 7 px above it, leaving room for the pointer drawn later; with
                            ' 60x40 at (200,300) the top-left is (170,253).
                            Dim currImgPoint As Point = New Point(pntPix.X - CInt(previewScale.Width / 2), pntPix.Y - previewScale.Height - 7)
                            currRectBmpPho = New Rectangle(currImgPoint, previewScale)
                        Else
                            'icona fotografia
                            currBmpPho = bmpPho.Clone
                            Dim scaleWidth As Integer = currBmpPho.Size.Width * gPreferences.maps.objScalePercent / 100
                            Dim scaleHeight As Integer = currBmpPho.Size.Height * gPreferences.maps.objScalePercent / 100
                            '
                            Dim iconScale As New Size(scaleWidth, scaleHeight)
                            ' Icon placement relative to the point comes from the posBitmap
                            ' preference, unlike the fixed layout of previews.
                            Dim currImgPoint As Point = App.GetBitmapPosition(gPreferences.photo.posBitmap, iconScale, pntPix)
                            currRectBmpPho = New Rectangle(currImgPoint, iconScale)
                        End If

                        'add fotografia
                        allPhotos.Add(New DrawPhoto(photos.photoFileCollection(iFile).photos.photoCollection(iPho), iFile, iPho, pntPix, currBmpPho, currRectBmpPho))
                    End With
                Next
            Next

            'calcolo clusters
            If gPreferences.photo.showCluster Then
                ' The code treats a cluster value of -1 as "not in a cluster"; ids start at 1 and
                ' increase by one for each new group.
                Dim idCluster As Integer = 0 'numero progressivo id cluster
                'setto tutti gli items intercettati nello stesso cluster
                For i As Integer = 0 To allPhotos.Count - 1
                    ' Pairs are compared with i before j; a later photo j joins a group only while
                    ' it is still unassigned, so once a photo gets an id it is never reassigned.
                    For j As Integer = i + 1 To allPhotos.Count - 1
                        Dim p1 = allPhotos(j)
                        Dim p2 = allPhotos(i)
                        ' Example: A overlaps B and B overlaps C. The pair (A,B) creates id 1, and
                        ' then (B,C) puts C into id 1 too, even though A and C do not touch.
                        If (p1.cluster = -1) AndAlso (p1.bmpRect.IntersectsWith(p2.bmpRect)) Then
                            If p2.cluster = -1 Then
                                idCluster += 1
                                p2.cluster = idCluster
                                p1.cluster = idCluster
                            Else
                                p1.cluster = p2.cluster
                            End If
                        End If
                    Next
                Next

                'setto i valori inerenti le aree da visualizzare
                Dim maxCluster As Integer = 0
                If allPhotos.Any() Then
                    ' With no overlaps every value is -1, maxCluster stays below 1 and the loop
                    ' below does nothing.
                    maxCluster = allPhotos.Max(Function(p) p.cluster)
                End If
                For k As Integer = 1 To maxCluster
                    Dim nPho As Integer = 0
                    Dim nPhoSel As Integer = 0
                    Dim sumX As Integer = 0, sumY As Integer = 0
                    Dim sumPntX As Integer = 0, sumPntY As Integer = 0
                    'scorro tutti i punti con identico cluster
                    For i As Integer = 0 To allPhotos.Count - 1
                        If allPhotos(i).cluster = k Then
                            nPho += 1
                            'elemento selezionato
                            If gPhotos.photoFileCollection(allPhotos(i).iFil).photos.photoCollection(allPhotos(i).iPho).pselectedSpecified AndAlso gPhotos.photoFileCollection(allPhotos(i).iFil).photos.photoCollection(allPhotos(i).iPho).selected Then nPhoSel += 1
                            'conteggio
                            sumX += allPhotos(i).pnt.X
                            sumY += allPhotos(i).pnt.Y
                            sumPntX += allPhotos(i).bmpRect.X
                            sumPntY += allPhotos(i).bmpRect.Y
                        End If
                    Next

                    'setto i nuovi parametri
                    If nPho = 0 Then Exit For
                    ' Sums are divided and assigned back to Integer, so averages are rounded; e.g.
                    ' X values 150 and 155 give 152.5 and are rounded to a whole pixel.
                    sumX /= nPho
                    sumY /= nPho
                    sumPntX /= nPho
                    sumPntY /= nPho
                    '
                    For i As Integer = 0 To allPhotos.Count - 1
                        If allPhotos(i).cluster = k Then
                            allPhotos(i).bmp = My.Resources.imgVarie.clusterPho
                            allPhotos(i).bmp.MakeTransparent()
                            allPhotos(i).pnt = New Point(sumX, sumY)
                            ' Every member of the cluster gets the same rectangle, placed at the
                            ' averaged top-left of the members' rectangles and sized from the
                            ' cluster icon at objScalePercent; the draw pass below depends on
                            ' this.
                            allPhotos(i).bmpRect = New Rectangle(sumPntX, sumPntY, allPhotos(i).bmp.Size.Width * gPreferences.maps.objScalePercent / 100, allPhotos(i).bmp.Size.Height * gPreferences.maps.objScalePercent / 100)
                            ' nPho and nPhoSel are stored on each member so the annotation and the
                            ' selection box can show the group totals.
                            allPhotos(i).nPho = nPho
                            allPhotos(i).nPhoSel = nPhoSel
                        End If
                    Next
                Next

                'ordinamento finale
                allPhotos = allPhotos.OrderBy(Function(p) p.bmpRect.X).ToList
            End If


            'disegno fotografie
            For i As Integer = 0 To allPhotos.Count - 1
                With allPhotos(i)
                    'testo dell'oggetto
                    Dim currText As String = .pho.filename
                    ' The coordinate text uses the display preferences for degree format and
                    ' decimals, with two spaces between the parts.
                    Dim descrCoord As String = FunctionsCoord.GetCoordString(gPreferences.general.viewDegree, .pho.lon, .pho.lat, gGpxDatum, mapDatum, mapProjection, gPreferences.general.viewDecimalDeg, gPreferences.general.viewDecimalMin, gPreferences.general.viewDecimalSec, gPreferences.general.viewDecimalRad, gPreferences.general.viewDecimalMet, "  ")
                    ' Elevation is divided by gElevationScale and rounded to the configured
                    ' decimals; the part is left empty when no elevation is specified.
                    Dim descrEle As String = If(.pho.peleSpecified = False, "", My.Resources.Messages.DescEle & ": " & Math.Round(.pho.ele / gElevationScale, gPreferences.elevation.decimal).ToString & " " & gElevationNick)
                    ' Direction is stored in degrees, converted to radians and then divided by
                    ' gCourseScale for display.
                    Dim descrDir As String = If(.pho.pdirectionSpecified = False, "", My.Resources.Messages.DescDir & ": " & Math.Round(DegToRad(.pho.direction) / gCourseScale, gPreferences.course.decimal).ToString & " " & gCourseNick & " " & .pho.directionRef)
                    Dim commentPhoto As String = My.Resources.Messages.DescPho & ": " & .pho.filename & If(.pho.equipMake = "" And .pho.equipModel = "", "", vbCrLf & .pho.equipMake & " " & .pho.equipModel) & vbCrLf & .pho.time.ToString & vbCrLf & My.Resources.Messages.DescPixel & ": " & .pho.size.width.ToString & " x " & .pho.size.height.ToString & If(.pho.title = "", "", vbCrLf & .pho.title) & If(.pho.comment = "", "", vbCrLf & .pho.comment) & vbCrLf & descrCoord & If(descrEle = "", "", vbCrLf & descrEle) & If(descrDir = "", "", vbCrLf & descrDir)

                    'definisco l'area dell'immagine
                    Dim gp As Drawing2D.GraphicsPath = New Drawing2D.GraphicsPath
                    ' This rectangle path is the hit area for the annotation, so for a cluster
                    ' every member registers the same shared area.
                    gp.AddRectangle(.bmpRect)

                    'aggiorno l'annotazione
                    AddAnnotation(AnnotationType.Photo, .iFil, .iPho, -1, -1, -1, currText, commentPhoto, .pho.filename, True, gp, If(.cluster = -1, "", cClusterPho), .nPho, .nPhoSel)

                    'punto foto o cluster
                    If .cluster <> -1 Then
                        'prima foto e non ancari disegnata
                        If i <= 0 OrElse .cluster <> allPhotos(i - 1).cluster Then
                            ' Members of a cluster share one rectangle and the list is sorted by
                            ' its X, so this check draws the icon and count once for each run of
                            ' consecutive members.
                            DrawImage(gra, .bmp, .bmpRect.Location, .bmpRect.Size)
                            Dim currImgPoint As New Point(.bmpRect.X, .bmpRect.Y)
                            ' The label offset moves shorter counts further right: 5 gives (10,8)
                            ' and 12 gives (7,8).
                            Dim currLabelPoint As New Point((4 - .nPho.ToString.Length) * 3 + 1, 8)
                            DrawLabel(gra, .nPho.ToString, font, brush, currImgPoint, currLabelPoint, 0)
                            If .nPhoSel > 0 Then
                                penSel.DashStyle = Drawing2D.DashStyle.Solid
                                ' A solid box means every photo in the cluster is selected, and a
                                ' dashed box means only some of them are.
                                If .nPhoSel < .nPho Then penSel.DashStyle = Drawing2D.DashStyle.Dash
                                DrawRectangle(gra, New Rectangle(.bmpRect.X - 2, .bmpRect.Y - 2, .bmpRect.Width + 4, .bmpRect.Height + 4), penSel, Nothing)
                            End If
                        End If
                    Else
                        'foto singola disegnata
                        DrawImage(gra, .bmp, .bmpRect.Location, .bmpRect.Size)

                        'frame preview foto
                        If (gPreferences.photo.showPreview) Then
                            Dim gp2 As New Drawing2D.GraphicsPath
                            Dim points(3) As Point
                            ' The triangle runs from the map point up to y-7, 4 px to each side,
                            ' which meets the bottom edge of the preview placed 7 px above the
                            ' point.
                            points(0) = New Point(.pnt.X, .pnt.Y)
                            points(1) = New Point(.pnt.X - 4, .pnt.Y - 7)
                            points(2) = New Point(.pnt.X + 4, .pnt.Y - 7)
                            points(3) = New Point(.pnt.X, .pnt.Y)
                            gp2.AddLines(points)
                            DrawRectangle(gra, .bmpRect, penFrame, Nothing)
                            DrawPath(gra, gp2, penFrame, brushFrame)
                        End If

                        'immagine orientata
                        If (.pho.pdirectionSpecified And gPreferences.photo.oriented) Then
                            Dim currRotation As Double = .pho.direction
                            ' Double.MinValue marks that no compass rotation is active; otherwise
                            ' the map rotation in radians is added in degrees so the arrow stays
                            ' aligned with the rotated map.
                            If mRotation <> Double.MinValue Then currRotation += RadToDeg(mRotation)
                            Dim newBitmapScale As New Size(gBmpRotPho.Width * gPreferences.maps.objScalePercent / 100, gBmpRotPho.Height * gPreferences.maps.objScalePercent / 100)
                            ' The rotation centre is the arrow's centre, inset 10% of the photo
                            ' rectangle from its top-left corner.
                            Dim newBitmapPoint As New PointF(.bmpRect.X + (.bmpRect.Width * 0.1) + newBitmapScale.Width / 2, .bmpRect.Y + (.bmpRect.Height * 0.1) + newBitmapScale.Height / 2)
                            Dim newBitmapRectPoint As New Point(newBitmapPoint.X - (newBitmapScale.Width / 2), newBitmapPoint.Y - (newBitmapScale.Height / 2))
                            Dim newMatrix As New Drawing2D.Matrix
                            newMatrix.RotateAt(currRotation, newBitmapPoint)
                            ' The transform applies to the whole Graphics object, so it must be
                            ' reset right after this one image or every later item would be drawn
                            ' rotated.
                            gra.Transform = newMatrix
                            DrawImage(gra, gBmpRotPho, newBitmapRectPoint, newBitmapScale)
                            gra.ResetTransform() 'ripristino direzione grafica
                        End If

                        'disegno selezione
                        If .pho.selected Then
                            penSel.DashStyle = Drawing2D.DashStyle.Solid
                            DrawRectangle(gra, New Rectangle(.bmpRect.X - 2, .bmpRect.Y - 2, .bmpRect.Width + 4, .bmpRect.Height + 4), penSel, Nothing)
                        End If
                    End If
                End With
            Next

            'dispose objects
            If brush IsNot Nothing Then brush.Dispose()
            ' The GDI objects created at the start are released only after every photo has been
            ' drawn, because they are shared by all items.
            If font IsNot Nothing Then font.Dispose()
            If penSel IsNot Nothing Then penSel.Dispose()
            If penFrame IsNot Nothing Then penFrame.Dispose()
            If brushFrame IsNot Nothing Then brushFrame.Dispose()
        Catch ex As Exception
            ' Any exception ends this photo pass and is passed to ErrorMessage; it is not rethrown
            ' to the caller.
            Dim cExcept = New ErrorMessage(ex)
        End Try
    End Sub

#End Region

End Class
