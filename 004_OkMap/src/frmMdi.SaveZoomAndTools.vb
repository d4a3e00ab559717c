' Routes the main window's map menu commands (saving, printing, clipboard copies, zoom steps,
' display panels and editing tools) to same-named methods on the map window held in App.gFrmMap.
' This form keeps no state of its own for these commands, and each handler's result comes entirely
' from the map window call. Every handler wraps its single call in the same Try/Catch: any
' exception goes to App.FatalError as an ErrorMessage, and the VB End statement then terminates
' the whole application at once. The three selection-tool handlers first call ResetKeysMap and
' only then switch tools.
Imports System.Device.Location
Imports System.Runtime.InteropServices
Imports WinForm
Imports astronomy
Imports Cartography
Imports OkMap.RasterTiles
Imports OkMap.Tiles
Imports OzfDecodedImage
Imports WeifenLuo.WinFormsUI.Docking

Partial Friend Class frmMdi
    Inherits FormPlus

    'zoom

    Private Sub mnuCopyToClipboardMapScreenshot_Click(sender As Object, e As EventArgs) Handles mnuCopyToClipboardMapScreenshot.Click
        ' The Try covers only the forwarding call, so any exception the map window lets escape
        ' ends up here instead of propagating into the WinForms message loop.
        Try
            ' App.gFrmMap is used without a Nothing check, so if it is Nothing the resulting
            ' NullReferenceException is caught by the same Catch and is treated as fatal.
            App.gFrmMap.mnuCopyToClipboardMapScreenshot()
        Catch ex As Exception
            ' Control does not return after the error is reported, because the End on the next
            ' line stops the process immediately. Code added after End Try in any of these
            ' handlers would therefore run only on success.
            App.FatalError(New ErrorMessage(ex))
            End 'on big errors
        End Try
    End Sub

    ' Saving, exporting, printing and copying the map forward to the map window as the screenshot copy above.
    Private Sub mnuSaveMap_Click(sender As Object, e As EventArgs) Handles mnuSaveMap.Click
        ' The same wrapper is repeated in every handler below, so a change to how errors are
        ' handled has to be applied to each handler.
        Try
            App.gFrmMap.mnuSaveMap()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End 'on big errors
        End Try
    End Sub

    ''' <summary>
    ''' Saves the map image, as distinct from mnuSaveMap above and the screenshot variant below.
    ''' Each of these three menu items calls its own map window method.
    ''' </summary>
    Private Sub mnuSaveMapImage_Click(sender As Object, e As EventArgs) Handles mnuSaveMapImage.Click
        Try
            App.gFrmMap.mnuSaveMapImage()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End 'on big errors
        End Try
    End Sub

    ''' <summary>
    ''' Screenshot save. Its clipboard counterpart is the first handler in this file.
    ''' </summary>
    Private Sub mnuSaveMapScreenshot_Click(sender As Object, e As EventArgs) Handles mnuSaveMapScreenshot.Click
        Try
            App.gFrmMap.mnuSaveMapScreenshot()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End 'on big errors
        End Try
    End Sub

    ''' <summary>
    ''' Printing is started entirely from the map window, and this form passes nothing to it.
    ''' </summary>
    Private Sub mnuPrint_Click(sender As Object, e As EventArgs) Handles mnuPrint.Click
        Try
            App.gFrmMap.mnuPrint()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End 'on big errors
        End Try
    End Sub

    ''' <summary>
    ''' Clipboard copy of the map image, matching the map-image save above.
    ''' </summary>
    Private Sub mnuCopyToClipboardMapImage_Click(sender As Object, e As EventArgs) Handles mnuCopyToClipboardMapImage.Click
        Try
            App.gFrmMap.mnuCopyToClipboardMapImage()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End 'on big errors
        End Try
    End Sub

    ''' <summary>
    ''' The zoom step handlers pass no arguments. Increment, decrement, fit and selection zoom all
    ''' read the map window's current view state, so their outcome depends on what that window shows
    ''' when the menu is clicked.
    ''' </summary>
    Private Sub mnuZoomInc_Click(sender As Object, e As EventArgs) Handles mnuZoomInc.Click
        Try
            App.gFrmMap.mnuZoomInc()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End 'on big errors
        End Try
    End Sub

    ''' <summary>
    ''' Counterpart of mnuZoomInc. Any step size or limit is applied inside the map window, not
    ''' here.
    ''' </summary>
    Private Sub mnuZoomDec_Click(sender As Object, e As EventArgs) Handles mnuZoomDec.Click
        Try
            App.gFrmMap.mnuZoomDec()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End 'on big errors
        End Try
    End Sub

    ''' <summary>
    ''' Fit zoom is computed by the map window with no input from this form.
    ''' </summary>
    Private Sub mnuZoomFit_Click(sender As Object, e As EventArgs) Handles mnuZoomFit.Click
        Try
            App.gFrmMap.mnuZoomFit()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End 'on big errors
        End Try
    End Sub

    ''' <summary>
    ''' Selection zoom acts on whatever the map window has selected at the time of the click, and
    ''' this form does not check that anything is selected first.
    ''' </summary>
    Private Sub mnuZoomSel_Click(sender As Object, e As EventArgs) Handles mnuZoomSel.Click
        Try
            App.gFrmMap.mnuZoomSel()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End 'on big errors
        End Try
    End Sub

    ''' <summary>
    ''' The seventeen numbered zoom items, 01 through 17, each map one to one onto a map window
    ''' method with the same number. Adding a numbered entry needs a new menu item, a new handler
    ''' here and a matching method on the map window.
    ''' </summary>
    Private Sub mnuZoomItem01_Click(sender As Object, e As EventArgs) Handles mnuZoomItem01.Click
        Try
            App.gFrmMap.mnuZoomItem01()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End 'on big errors
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as item 01. Only the method number changes.
    ''' </summary>
    Private Sub mnuZoomItem02_Click(sender As Object, e As EventArgs) Handles mnuZoomItem02.Click
        Try
            App.gFrmMap.mnuZoomItem02()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End 'on big errors
        End Try
    End Sub

    Private Sub mnuZoomItem03_Click(sender As Object, e As EventArgs) Handles mnuZoomItem03.Click
        Try
            App.gFrmMap.mnuZoomItem03()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End 'on big errors
        End Try
    End Sub

    Private Sub mnuZoomItem04_Click(sender As Object, e As EventArgs) Handles mnuZoomItem04.Click
        Try
            App.gFrmMap.mnuZoomItem04()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End 'on big errors
        End Try
    End Sub

    Private Sub mnuZoomItem05_Click(sender As Object, e As EventArgs) Handles mnuZoomItem05.Click
        Try
            App.gFrmMap.mnuZoomItem05()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End 'on big errors
        End Try
    End Sub

    ''' <summary>
    ''' Items 06 through 10 follow the same numbered forwarding pattern.
    ''' </summary>
    Private Sub mnuZoomItem06_Click(sender As Object, e As EventArgs) Handles mnuZoomItem06.Click
        Try
            App.gFrmMap.mnuZoomItem06()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End 'on big errors
        End Try
    End Sub

    Private Sub mnuZoomItem07_Click(sender As Object, e As EventArgs) Handles mnuZoomItem07.Click
        Try
            App.gFrmMap.mnuZoomItem07()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End 'on big errors
        End Try
    End Sub

    Private Sub mnuZoomItem08_Click(sender As Object, e As EventArgs) Handles mnuZoomItem08.Click
        Try
            App.gFrmMap.mnuZoomItem08()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End 'on big errors
        End Try
    End Sub

    Private Sub mnuZoomItem09_Click(sender As Object, e As EventArgs) Handles mnuZoomItem09.Click
        Try
            App.gFrmMap.mnuZoomItem09()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End 'on big errors
        End Try
    End Sub

    Private Sub mnuZoomItem10_Click(sender As Object, e As EventArgs) Handles mnuZoomItem10.Click
        Try
            App.gFrmMap.mnuZoomItem10()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End 'on big errors
        End Try
    End Sub


    ''' <summary>
    ''' Items 11 through 17 continue the sequence after the blank line. The gap in the source has no
    ''' effect on behaviour.
    ''' </summary>
    Private Sub mnuZoomItem11_Click(sender As Object, e As EventArgs) Handles mnuZoomItem11.Click
        Try
            App.gFrmMap.mnuZoomItem11()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End 'on big errors
        End Try
    End Sub

    Private Sub mnuZoomItem12_Click(sender As Object, e As EventArgs) Handles mnuZoomItem12.Click
        Try
            App.gFrmMap.mnuZoomItem12()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End 'on big errors
        End Try
    End Sub

    Private Sub mnuZoomItem13_Click(sender As Object, e As EventArgs) Handles mnuZoomItem13.Click
        Try
            App.gFrmMap.mnuZoomItem13()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End 'on big errors
        End Try
    End Sub

    Private Sub mnuZoomItem14_Click(sender As Object, e As EventArgs) Handles mnuZoomItem14.Click
        Try
            App.gFrmMap.mnuZoomItem14()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End 'on big errors
        End Try
    End Sub

    Private Sub mnuZoomItem15_Click(sender As Object, e As EventArgs) Handles mnuZoomItem15.Click
        Try
            App.gFrmMap.mnuZoomItem15()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End 'on big errors
        End Try
    End Sub

    Private Sub mnuZoomItem16_Click(sender As Object, e As EventArgs) Handles mnuZoomItem16.Click
        Try
            App.gFrmMap.mnuZoomItem16()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End 'on big errors
        End Try
    End Sub

    ''' <summary>
    ''' Item 17 is the last numbered zoom entry handled in this file.
    ''' </summary>
    Private Sub mnuZoomItem17_Click(sender As Object, e As EventArgs) Handles mnuZoomItem17.Click
        Try
            App.gFrmMap.mnuZoomItem17()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End 'on big errors
        End Try
    End Sub


    ''' <summary>
    ''' The Handles clause continues onto the next line through the line continuation, and the event
    ''' binding is the same as in the single-line handlers.
    ''' </summary>
    Private Sub mnuShowFullScreen_Click(sender As Object, e As EventArgs) _
        Handles mnuShowFullScreen.Click
        Try
            App.gFrmMap.mnuShowFullScreen()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End 'on big errors
        End Try
    End Sub

    ''' <summary>
    ''' The thumbnail, lens and 3D handlers below follow the same pattern as full screen. The map
    ''' window decides how each display is shown or toggled.
    ''' </summary>
    Private Sub mnuShowThumbnail_Click(sender As Object, e As EventArgs) Handles mnuShowThumbnail.Click
        Try
            App.gFrmMap.mnuShowThumbnail()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End 'on big errors
        End Try
    End Sub

    ''' <summary>
    ''' The lens display is opened or toggled by the map window, and this form only relays the
    ''' click.
    ''' </summary>
    Private Sub mnuShowLens_Click(sender As Object, e As EventArgs) Handles mnuShowLens.Click
        Try
            App.gFrmMap.mnuShowLens()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End 'on big errors
        End Try
    End Sub

    ''' <summary>
    ''' The 3D map is requested through the map window, so any rendering error it raises reaches the
    ''' same fatal path.
    ''' </summary>
    Private Sub mnuShowMap3D_Click(sender As Object, e As EventArgs) Handles mnuShowMap3D.Click
        Try
            App.gFrmMap.mnuShowMap3D()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End 'on big errors
        End Try
    End Sub
#Region "Menu"
    ''' <summary>
    ''' Only the three selection tools call ResetKeysMap before changing the tool, and the other
    ''' tool handlers do not. The call is inside the Try, so an exception from it is also fatal and
    ''' the tool is then never switched.
    ''' </summary>
    Private Sub mnuToolSelect_Click(sender As Object, e As EventArgs) Handles mnuToolSelect.Click
        Try
            ResetKeysMap()
            App.gFrmMap.mnuToolSelect()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End 'on big errors
        End Try
    End Sub

    ''' <summary>
    ''' Same order as mnuToolSelect: key state is reset first, then the add-to-selection tool is
    ''' activated.
    ''' </summary>
    Private Sub mnuToolSelectAdd_Click(sender As Object, e As EventArgs) Handles mnuToolSelectAdd.Click
        Try
            ResetKeysMap()
            App.gFrmMap.mnuToolSelectAdd()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End 'on big errors
        End Try
    End Sub

    ''' <summary>
    ''' Rectangle selection follows the same reset-then-switch order as the other two selection
    ''' tools.
    ''' </summary>
    Private Sub mnuToolSelectRect_Click(sender As Object, e As EventArgs) Handles mnuToolSelectRect.Click
        Try
            ResetKeysMap()
            App.gFrmMap.mnuToolSelectRect()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End 'on big errors
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the selection tools, the eraser is activated without calling ResetKeysMap.
    ''' </summary>
    Private Sub mnuToolEraser_Click(sender As Object, e As EventArgs) Handles mnuToolEraser.Click
        Try
            App.gFrmMap.mnuToolEraser()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End 'on big errors
        End Try
    End Sub

    ''' <summary>
    ''' Activates the georeference point tool directly on the map window.
    ''' </summary>
    Private Sub mnuToolNewGeorefPoint_Click(sender As Object, e As EventArgs) Handles mnuToolNewGeorefPoint.Click
        Try
            App.gFrmMap.mnuToolNewGeorefPoint()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End 'on big errors
        End Try
    End Sub


    ''' <summary>
    ''' Map icon and map comment creation tools are activated the same way, with no preparation in
    ''' this form.
    ''' </summary>
    Private Sub mnuToolNewMapIcon_Click(sender As Object, e As EventArgs) Handles mnuToolNewMapIcon.Click
        Try
            App.gFrmMap.mnuToolNewMapIcon()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End 'on big errors
        End Try
    End Sub

    Private Sub mnuToolNewMapComment_Click(sender As Object, e As EventArgs) Handles mnuToolNewMapComment.Click
        Try
            App.gFrmMap.mnuToolNewMapComment()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End 'on big errors
        End Try
    End Sub


    ''' <summary>
    ''' Point, multipoint, polyline, polygon and pie creation tools each have their own map window
    ''' method. This handler and the next four relay the click unchanged.
    ''' </summary>
    Private Sub mnuToolNewPoint_Click(sender As Object, e As EventArgs) Handles mnuToolNewPoint.Click
        Try
            App.gFrmMap.mnuToolNewPoint()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End 'on big errors
        End Try
    End Sub

    Private Sub mnuToolNewMultipoint_Click(sender As Object, e As EventArgs) Handles mnuToolNewMultipoint.Click
        Try
            App.gFrmMap.mnuToolNewMultipoint()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End 'on big errors
        End Try
    End Sub


    ''' <summary>
    ''' Polyline creation shares the wrapper but has no key reset before it.
    ''' </summary>
    Private Sub mnuToolNewPolyline_Click(sender As Object, e As EventArgs) Handles mnuToolNewPolyline.Click
        Try
            App.gFrmMap.mnuToolNewPolyline()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End 'on big errors
        End Try
    End Sub

    Private Sub mnuToolNewPolygon_Click(sender As Object, e As EventArgs) Handles mnuToolNewPolygon.Click
        Try
            App.gFrmMap.mnuToolNewPolygon()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End 'on big errors
        End Try
    End Sub

    ''' <summary>
    ''' Pie is activated like the other shape tools, and any parameters it needs are gathered by the
    ''' map window.
    ''' </summary>
    Private Sub mnuToolNewPie_Click(sender As Object, e As EventArgs) Handles mnuToolNewPie.Click
        Try
            App.gFrmMap.mnuToolNewPie()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End 'on big errors
        End Try
    End Sub

    ''' <summary>
    ''' The toponym, waypoint, route and track tools below also forward directly without a key
    ''' reset.
    ''' </summary>
    Private Sub mnuToolNewToponym_Click(sender As Object, e As EventArgs) Handles mnuToolNewToponym.Click
        Try
            App.gFrmMap.mnuToolNewToponym()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End 'on big errors
        End Try
    End Sub

    Private Sub mnuToolNewWaypoint_Click(sender As Object, e As EventArgs) Handles mnuToolNewWaypoint.Click
        Try
            App.gFrmMap.mnuToolNewWaypoint()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End 'on big errors
        End Try
    End Sub

    ''' <summary>
    ''' Route creation is handed to the map window in the same way as waypoints and tracks.
    ''' </summary>
    Private Sub mnuToolNewRoute_Click(sender As Object, e As EventArgs) Handles mnuToolNewRoute.Click
        Try
            App.gFrmMap.mnuToolNewRoute()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End 'on big errors
        End Try
    End Sub

    Private Sub mnuToolNewTrack_Click(sender As Object, e As EventArgs) Handles mnuToolNewTrack.Click
        Try
            App.gFrmMap.mnuToolNewTrack()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End 'on big errors
        End Try
    End Sub

    ''' <summary>
    ''' The distance tool is the last handler in this file and follows the same
    ''' forward-and-fatal-on-error pattern.
    ''' </summary>
    Private Sub mnuToolDistance_Click(sender As Object, e As EventArgs) Handles mnuToolDistance.Click
        Try
            App.gFrmMap.mnuToolDistance()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End 'on big errors
        End Try
    End Sub

#End Region

End Class
