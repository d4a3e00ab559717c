' Draws three kinds of map overlay onto a caller-supplied Graphics: bitmap icons and text comments
' held in the map's vector data, and toponyms loaded from toponym files. Each routine first checks
' its own view toggle on mView and turns the item's position into a pixel with LDistToPix.
' Toponyms go through datum conversion and the map projection first. After drawing an item, each
' routine registers a GraphicsPath with AddAnnotation, recording the item kind and its collection
' index so the item can be found again later. Any exception is reported through
' WinForm.ErrorMessage rather than passed to the caller.
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Xml.Serialization

Imports Cartography.Trkseg
Imports Cartography.Trkpt
Imports Cartography.FunctionsCoord
Imports Cartography.FunctionsCoord.MetersPerPixel
Imports Cartography.Functions
Imports Cartography.Functions.Sec
Imports Cartography.Functions.Rad
Imports Cartography.Functions.Deg
Imports Cartography.Functions.Distances
Imports Cartography.Line
Imports Cartography.Track
Imports Cartography.Route
Imports Cartography.Waypoint
Imports Cartography.Datum.Datums
Imports Cartography.FrmPointDescription
Imports Cartography.XsdSettings
Imports Cartography.XsdMap
Imports Cartography.XsdGpx
Imports Cartography.XsdGpxStyle
Imports Cartography.XsdDatums
Imports datumType = Cartography.XsdDatums.datumType
Imports Cartography.XsdRoutes
Imports Cartography.XsdWpts
Imports Cartography.XsdMaps
Imports Cartography.XsdToponyms
Imports astronomy
Imports System
Imports Cartography.ReliefFile

Partial Public Class frmMap
  Inherits WeifenLuo.WinFormsUI.Docking.DockContent


  ''' <summary>
  ''' Draws icons in eleven passes by drawOrder 0 to 10, so higher orders are painted over lower
  ''' ones. An icon without drawOrder belongs to pass 0, and an icon whose drawOrder lies outside 0
  ''' to 10 is never drawn.
  ''' </summary>
  Private Sub DrawIco(ByRef gra As Graphics, bmpIco As Bitmap, vectdata As vectType, mapDatum As datumType, mapProjection As projectionType)
    Try

      If mView.MapIconsChecked = False Then Exit Sub

      Dim PenIco As New Pen(Color.Black, 2)

      ' Turns the percentage preference into a factor: 150 gives 1.5, so a 32×32 bitmap is drawn
      ' at 48×48 when the icon is not scalable.
      Dim objScale As Single = App.gPreferences.maps.objScalePercent / 100

      Dim drawOrder As Integer = 0
      Do
        For i As Integer = 0 To vectdata.iconCollection.Count - 1
          Dim ic As iconType = vectdata.iconCollection(i)

          If ic.pvisibleSpecified AndAlso ic.visible = False Then Continue For

          If ic.pdrawOrderSpecified AndAlso ic.drawOrder <> drawOrder Then Continue For
          If ic.pdrawOrderSpecified = False AndAlso drawOrder <> 0 Then Continue For


          Dim bg As New CartMeters(Convert.ToDouble(ic.x), Convert.ToDouble(ic.y), 0)

          If bg Is Nothing Then Continue For

          Dim pb As Point = LDistToPix(bg)

          ' posBit is the icon's own bitmap path or else the preference default, and it names the
          ' annotation even when the shared bmpIco is what gets drawn.
          Dim posBit As String = If(String.IsNullOrEmpty(ic.posBitmap), App.gPreferences.mapIcon.posBitmap, ic.posBitmap)

          Dim bmpInterno As Bitmap
          ' A custom bitmap that fails to load is replaced by a placeholder image. Otherwise a
          ' copy of bmpIco is made, so the Dispose after drawing never disposes the caller's
          ' bitmap.
          If String.IsNullOrEmpty(ic.posBitmap) = False Then
            Try
              bmpInterno = New Bitmap(posBit)
            Catch ex As Exception
              bmpInterno = My.Resources.imgVarie.noimg
            End Try
          Else
            bmpInterno = New Bitmap(bmpIco)
          End If

          Dim sizeIcon As Size
          ' A scalable icon's pixel size is its size in meters divided by mScaleFact: 100 m at
          ' mScaleFact 2 gives 50 px.
          If ic.pscalableSpecified AndAlso ic.scalable Then
            sizeIcon = New Size(CInt(ic.widthMeters / mScaleFact), CInt(ic.heightMeters / mScaleFact))
          Else
            sizeIcon = New Size(CInt(bmpInterno.Width * objScale), CInt(bmpInterno.Height * objScale))
          End If

          ' Centres the icon on its point: for pb (200,100) and a 50×40 icon, the top-left corner
          ' is (175,80).
          Dim pointIco As New Point(CInt(pb.X - (sizeIcon.Width / 2)), CInt(pb.Y - (sizeIcon.Height / 2)))

          ' The rotation pivots on the icon's centre pixel and stays on gra until ResetTransform
          ' below, so the selection frame rotates with the icon and the next icon starts
          ' unrotated.
          If ic.porientationSpecified AndAlso ic.orientation <> 0 Then
            Dim mx As Matrix = New Matrix
            mx.RotateAt(Convert.ToSingle(ic.orientation), pb)
            gra.Transform = mx
          End If

          DrawImage(gra, bmpInterno, pointIco, sizeIcon)
          bmpInterno.Dispose()

          If ic.selected Then
            ' The selection frame sits 2 px outside the icon on every side.
            Dim rec As New Rectangle(pointIco.X - 2, pointIco.Y - 2, sizeIcon.Width + 4, sizeIcon.Height + 4)
            DrawRectangle(gra, rec, PenIco, Nothing)
          End If

          gra.ResetTransform()

          ' Long paths keep their last cMaxLenComment characters behind "...", so the file name at
          ' the end stays readable.
          Dim NameIco As String = If(posBit.Length <= cMaxLenComment, posBit, "..." & posBit.Substring(posBit.Length - cMaxLenComment))
          Dim StrDescIco As String = My.Resources.Messages.DescIco & ": " & If(ic.desc <> "", vbCrLf & ic.desc, "") & If(ic.cmt <> "", vbCrLf & ic.cmt, "") & vbCrLf & posBit & If(ic.file <> "", vbCrLf & "File: " & ic.file, "")
          Dim strLinks As String = App.EncodeMapLinks(ic.linkCollection)

          Dim pathIco As New GraphicsPath
          ' The hit area is the unrotated rectangle, even when the icon was drawn rotated.
          pathIco.AddRectangle(New Rectangle(pointIco.X, pointIco.Y, sizeIcon.Width, sizeIcon.Height))
          ' The index i is the position in vectdata.iconCollection, so the annotation stays valid
          ' only while that collection keeps its order.
          AddAnnotation(AnnotationType.icon, -1, i, -1, -1, -1, NameIco, StrDescIco, strLinks, True, pathIco, "", 0, 0)

        Next

        drawOrder += 1

      Loop While drawOrder <= 10

      If PenIco IsNot Nothing Then
        PenIco.Dispose()
      End If

    Catch ex As Exception
      Call New WinForm.ErrorMessage(ex).ShowMessage()
    End Try

  End Sub

  ''' <summary>
  ''' Each comment's own style overrides the caller's pen, font and brushes one property at a time,
  ''' and each unset property falls back to the caller's object.
  ''' </summary>
  Private Sub DrawCom(ByRef gra As Graphics, penCom As Pen, fonCom As Font, bruCom As SolidBrush, bbruCom As SolidBrush, vectdata As vectType, mapDatum As datumType, mapProjection As projectionType)
    Try

      If mView.MapCommentsChecked = False Then Exit Sub

      For i As Integer = 0 To vectdata.commentCollection.Count - 1
        Dim ic As commentType = vectdata.commentCollection(i)

        If ic.pvisibleSpecified AndAlso ic.visible = False Then Continue For

        Dim bg As New CartMeters(Convert.ToDouble(ic.x), Convert.ToDouble(ic.y), 0)

        If bg Is Nothing Then Continue For

        Dim pb As Point = LDistToPix(bg)

        Dim p As Pen
        ' The line colour comes from the style when present, and the width only when it is above
        ' zero; otherwise both come from penCom.
        p = New Pen(If(ic.line.color IsNot Nothing, RgbToColor(ic.line.color), penCom.Color), If(ic.line.width > 0, Convert.ToSingle(ic.line.width), penCom.Width))

        If ic.selected Then
          p.Width += 2
        Else
          If ic.line.popacitySpecified Then
            p.Color = Color.FromArgb(Convert.ToInt32(ic.line.opacity * 255), p.Color)
          End If
        End If

        ' The text colour from the style is used only when it has exactly three elements;
        ' otherwise the caller's brush colour is used.
        Dim testo As New SolidBrush(If(ic.text.color IsNot Nothing AndAlso ic.text.color.Length = 3, RgbToColor(ic.text.color), bruCom.Color))
        Dim fon As Font = If(ic.text.font IsNot Nothing AndAlso ic.text.font.size > 0, GpxStyleToFont(ic.text.font), fonCom)

        Dim bruFondo As SolidBrush
        If ic.fill.color IsNot Nothing Then
          Dim bruFon As Color = RgbToColor(ic.fill.color)
          If ic.fill.popacitySpecified Then
            bruFon = Color.FromArgb(Convert.ToInt32(ic.fill.opacity * 255), bruFon)
          End If
          bruFondo = New SolidBrush(bruFon)
        Else
          ' The caller's brush is used as is and is not disposed below.
          bruFondo = bbruCom
        End If

        ' The stored size is used only when both dimensions are positive; otherwise the preference
        ' size applies.
        Dim sizeCom As Size = If(ic.size.width > 0 AndAlso ic.size.height > 0, New Size(ic.size.width, ic.size.height), New Size(App.gPreferences.mapComment.size.width, App.gPreferences.mapComment.size.height))

        DrawComment(gra, ic.desc, sizeCom, bruFondo, fon, p, testo, pb)

        ' Unlike icon names, comment names keep the start of the text and add "..." at the end.
        ' ic.desc is read through .Length, so a Nothing description raises an exception that ends
        ' the loop and is reported by the Catch.
        Dim NameCom As String = If(ic.desc.Length <= cMaxLenComment, ic.desc, ic.desc.Substring(0, cMaxLenComment) & "...")
        Dim StrDescCom As String = My.Resources.Messages.DescCom & ": " & If(ic.desc <> "", vbCrLf & ic.desc, "") & If(ic.cmt <> "", vbCrLf & ic.cmt, "")
        Dim strLinks As String = App.EncodeMapLinks(ic.linkCollection)

        Dim pathCom As New GraphicsPath
        ' The hit rectangle has its top-left corner at pb, unlike icons, which are centred on
        ' their point.
        pathCom.AddRectangle(New Rectangle(pb.X, pb.Y, sizeCom.Width, sizeCom.Height))

        AddAnnotation(AnnotationType.comment, -1, i, -1, -1, -1, NameCom, StrDescCom, strLinks, True, pathCom, "", 0, 0)

        If p IsNot Nothing Then
          p.Dispose()
        End If

        If testo IsNot Nothing Then
          testo.Dispose()
        End If

        ' Only a brush created in this iteration is disposed; bbruCom stays owned by the caller.
        If bruFondo IsNot Nothing AndAlso bruFondo IsNot bbruCom Then
          bruFondo.Dispose()
        End If

      Next

    Catch ex As Exception
      Call New WinForm.ErrorMessage(ex).ShowMessage()
    End Try

  End Sub

  Private Sub DrawTop(ByRef gra As Graphics, penTop As Pen, fonTop As Font, bruTop As SolidBrush, toponyms As AppPub.toponymFiles, mapDatum As datumType, mapProjection As projectionType)
    Try

      If mView.ToponymsChecked = False Then Exit Sub

      If toponyms.toponymFileCollection Is Nothing Then
        Exit Sub
      End If

      ' The map bounds are converted to radians so they can be compared with toponym coordinates
      ' that are already converted into the map datum.
      Dim mminlon As Double = DegToRad(mMap.metadata.bounds.minlon)
      Dim mmaxlon As Double = DegToRad(mMap.metadata.bounds.maxlon)
      Dim mminlat As Double = DegToRad(mMap.metadata.bounds.minlat)
      Dim mmaxlat As Double = DegToRad(mMap.metadata.bounds.maxlat)

      Dim penSelez As New Pen(penTop.Color, penTop.Width + 2)

      For i As Integer = 0 To toponyms.toponymFileCollection.Count - 1

        Dim toponymFileObj As AppPub.toponymFileType = toponyms.toponymFileCollection(i)

        For k As Integer = 0 To toponymFileObj.toponyms.toponymCollection.Count - 1

          Dim o As toponymType = toponymFileObj.toponyms.toponymCollection(k)

          ' A toponym is skipped when mScaleFact is below its threshold: with mtPixDraw 50,
          ' mScaleFact 20 skips it and mScaleFact 80 draws it.
          If o.pmtPixDrawSpecified AndAlso mScaleFact < o.mtPixDraw Then Continue For
          If o.pvisibleSpecified AndAlso Not o.visible Then Continue For

          Dim topGeoRadGpx As GeoCoordRad = New GeoCoordRad(DegToRad(o.lon), DegToRad(o.lat), 0)
          ' Toponym coordinates are stored in gGpxDatum and must be converted to the map datum
          ' before the bounds test and the projection.
          Dim topGeoRad As GeoCoordRad = ConvDatum(topGeoRadGpx, App.gGpxDatum, mapDatum)


          ' Points outside the map bounds are dropped before ProjectionForward is ever called for
          ' them.
          If topGeoRad.Longitude < mminlon OrElse topGeoRad.Longitude > mmaxlon OrElse topGeoRad.Latitude < mminlat OrElse topGeoRad.Latitude > mmaxlat Then Continue For

          Dim mc As CartMeters = topGeoRad.ProjectionForward(mapDatum, mapProjection)

          If mc Is Nothing Then Continue For

          Dim mp As Point = LDistToPix(mc)

          If Not IsVisiblePoint(gra, mp) Then Continue For

          ' Selected toponyms use penSelez, which is 2 px wider than penTop.
          Dim penPoint As Pen = If(o.selected, penSelez, penTop)

          DrawPoint(gra, mp, penPoint, Nothing)

          Dim scr As SizeF = gra.MeasureString(o.name, fonTop)

          Dim pointPoint As New Point(mp.X, mp.Y)
          ' The rotation is 0 when textRotation is not specified.
          Dim Angle As Single = Convert.ToSingle(If(o.ptextRotationSpecified, o.textRotation, 0D))

          ' The label offset, relative to the point, centres the text horizontally and lifts it a
          ' full text height plus 6 px: a 60×14 text gives (-30,-20).
          Dim pointText As New Point(0 - CInt(scr.Width / 2) + 0, 0 - CInt(scr.Height / 1) + -6)
          ' Any specified shifts are added to that offset.
          If o.ptextShiftXSpecified AndAlso CStr(o.textShiftX) <> "" Then
            pointText.X += o.textShiftX
          End If
          If o.ptextShiftYSpecified AndAlso CStr(o.textShiftY) <> "" Then
            pointText.Y += o.textShiftY
          End If

          DrawLabel(gra, o.name, fonTop, bruTop, pointPoint, pointText, Angle)

          Dim NameTop As String = o.name
          Dim CoordTop As String = Cartography.FunctionsCoord.GetCoordString(App.gPreferences.general.viewDegree, o.lon, o.lat, App.gGpxDatum, mapDatum, mapProjection, App.gPreferences.general.viewDecimalDeg, App.gPreferences.general.viewDecimalMin, App.gPreferences.general.viewDecimalSec, App.gPreferences.general.viewDecimalRad, App.gPreferences.general.viewDecimalMet, "  ")
          ' Elevation is divided by gElevationScale and rounded to the preferred number of
          ' decimals: 1234.567 with scale 1 and one decimal gives 1234.6.
          Dim EleTop As String = If(o.peleSpecified, String.Format("{0}: {1} {2}", My.Resources.Messages.DescEle, Math.Round(o.ele / App.gElevationScale, App.gPreferences.elevation.[decimal]), App.gElevationNick), "")
          Dim DescTop As String = My.Resources.Messages.DescTop & ": " & o.name & IIf(o.type1 <> "", vbCrLf & o.type1, "") & IIf(o.type2 <> "", vbCrLf & o.type2, "") & IIf(o.type3 <> "", vbCrLf & o.type3, "") & vbCrLf & CoordTop & IIf(EleTop <> "", vbCrLf & EleTop, "")

          Dim pathTop As New GraphicsPath
          ' The hit circle has a diameter of the pen width plus 2: a 3 px pen gives a 5 px circle
          ' starting 2 px left of and above mp.
          Dim wid As Integer = CInt(penPoint.Width + 2)
          pathTop.AddEllipse(New Rectangle(mp.X - wid \ 2, mp.Y - wid \ 2, wid, wid))
          ' The annotation stores both the file index i and the toponym index k, because toponyms
          ' are addressed through two collections.
          AddAnnotation(AnnotationType.toponym, i, k, -1, -1, -1, NameTop, DescTop, "", True, pathTop, "", 0, 0)

        Next k

      Next i

      ' penSelez is shared by all toponyms in this call and is released only after both loops
      ' finish.
      penSelez.Dispose()


    Catch ex As Exception
      Call New WinForm.ErrorMessage(ex).ShowMessage()
    End Try

  End Sub


End Class
