' Menu commands for the map window, each flipping one display option in mView and then redrawing
' only the layer group that option affects. Each view handler negates one Boolean in its Try
' block. Its Finally block then calls frmMdi.SetMenuMdi(True) so the MDI menu can reflect the new
' flag, and calls DrawLayers on picImage with a single True argument that picks the layer group.
' The grid handlers pick the WebMap or the Gis/Ozf copy of a flag from mVisualization. The map
' commands at the end hand a tab page to UtMapTiling instead. Any exception goes to
' App.FatalError, followed by End, which stops the application.
Imports Cartography

Partial Public Class frmMap
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

#Region "View"

#Region "Gps"

    ''' <summary>
    ''' Flips the track-position flag and redraws with only the fifth DrawLayers argument True. The
    ''' bands and bearing handlers below use the same pattern.
    ''' </summary>
    Friend Sub mnuViewTracksPos()
        Try
            ' Negating the current value makes each menu click a toggle, so two clicks restore the
            ' original state.
            mView.TracksPosChecked = Not mView.TracksPosChecked
        Catch ex As Exception
            ' Errors here are treated as fatal: the message is shown through App.FatalError and
            ' End stops the program rather than continuing in a half-updated state.
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            ' The menu is refreshed here, after the flag changes, so a checked menu item can
            ' follow mView.
            frmMdi.SetMenuMdi(True)
            ' Only the fifth DrawLayers argument is True, so only the group tied to that position
            ' is redrawn. Every track toggle in this region passes this same pattern.
            DrawLayers(picImage, False, False, False, False, True, False, False)
        End Try
    End Sub

    Friend Sub mnuViewTracksBands()
        Try
            mView.TracksBandsChecked = Not mView.TracksBandsChecked
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, False, False, False, True, False, False)
        End Try
    End Sub

    Friend Sub mnuViewTracksBearing()
        Try
            mView.TracksBearingChecked = Not mView.TracksBearingChecked
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, False, False, False, True, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' The map icon, map comment, vector data and vector label toggles all share the pattern with
    ''' only the second DrawLayers argument True.
    ''' </summary>
    Friend Sub mnuViewMapIcons()
        Try
            mView.MapIconsChecked = Not mView.MapIconsChecked
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, True, False, False, False, False, False)
        End Try
    End Sub

    Friend Sub mnuViewMapComments()
        Try
            mView.MapCommentsChecked = Not mView.MapCommentsChecked
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, True, False, False, False, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Toponyms are the only toggle here that sets the third DrawLayers argument.
    ''' </summary>
    Friend Sub mnuViewToponyms()
        Try
            mView.ToponymsChecked = Not mView.ToponymsChecked
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, False, True, False, False, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Photos are the only toggle here that sets the fourth DrawLayers argument.
    ''' </summary>
    Friend Sub mnuViewPhotos()
        Try
            mView.PhotosChecked = Not mView.PhotosChecked
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, False, False, True, False, False, False)
        End Try
    End Sub

    Friend Sub mnuViewVectData()
        Try
            mView.VectDataChecked = Not mView.VectDataChecked
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, True, False, False, False, False, False)
        End Try
    End Sub

    Friend Sub mnuViewVectLab()
        Try
            mView.VectLabChecked = Not mView.VectLabChecked
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, True, False, False, False, False, False)
        End Try
    End Sub

#End Region

#Region "Grid"

    ''' <summary>
    ''' Web maps keep grid settings separate from Gis and Ozf views, so toggling here changes only
    ''' the flag set for the current mVisualization. The other five grid handlers follow the same
    ''' split.
    ''' </summary>
    Friend Sub mnuViewGridLatLon()
        Try
            ' If mVisualization matches none of the listed cases, no flag changes, but Finally
            ' still refreshes the menu and redraws.
            Select Case mVisualization
                Case App.eVisType.WebMap
                    mView.WebGridLatLonChecked = Not mView.WebGridLatLonChecked
                ' Gis and Ozf share one set of grid flags. Switching between those two modes keeps
                ' the grid state, while WebMap keeps its own copy.
                Case App.eVisType.Gis, App.eVisType.Ozf
                    mView.GridLatLonChecked = Not mView.GridLatLonChecked
            End Select
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            ' Grid, map, Wpt-Trk-Rte and Dem toggles all pass only the first DrawLayers argument
            ' as True, so they redraw the same layer group.
            DrawLayers(picImage, True, False, False, False, False, False, False)
        End Try
    End Sub

    Friend Sub mnuViewGridLatLonSub()
        Try
            Select Case mVisualization
                Case App.eVisType.WebMap
                    mView.WebGridLatLonSubChecked = Not mView.WebGridLatLonSubChecked
                Case App.eVisType.Gis, App.eVisType.Ozf
                    mView.GridLatLonSubChecked = Not mView.GridLatLonSubChecked
            End Select
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, True, False, False, False, False, False, False)
        End Try
    End Sub

    Friend Sub mnuViewGridLatLonLab()
        Try
            Select Case mVisualization
                Case App.eVisType.WebMap
                    mView.WebGridLatLonLabChecked = Not mView.WebGridLatLonLabChecked
                Case App.eVisType.Gis, App.eVisType.Ozf
                    mView.GridLatLonLabChecked = Not mView.GridLatLonLabChecked
            End Select
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, True, False, False, False, False, False, False)
        End Try
    End Sub

    Friend Sub mnuViewGridMet()
        Try
            Select Case mVisualization
                Case App.eVisType.WebMap
                    mView.WebGridMetChecked = Not mView.WebGridMetChecked
                Case App.eVisType.Gis, App.eVisType.Ozf
                    mView.GridMetChecked = Not mView.GridMetChecked
            End Select
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, True, False, False, False, False, False, False)
        End Try
    End Sub

    Friend Sub mnuViewGridMetSub()
        Try
            Select Case mVisualization
                Case App.eVisType.WebMap
                    mView.WebGridMetSubChecked = Not mView.WebGridMetSubChecked
                Case App.eVisType.Gis, App.eVisType.Ozf
                    mView.GridMetSubChecked = Not mView.GridMetSubChecked
            End Select
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, True, False, False, False, False, False, False)
        End Try
    End Sub

    Friend Sub mnuViewGridMetLab()
        Try
            Select Case mVisualization
                Case App.eVisType.WebMap
                    mView.WebGridMetLabChecked = Not mView.WebGridMetLabChecked
                Case App.eVisType.Gis, App.eVisType.Ozf
                    mView.GridMetLabChecked = Not mView.GridMetLabChecked
            End Select
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, True, False, False, False, False, False, False)
        End Try
    End Sub

#End Region

#Region "Map"

    ''' <summary>
    ''' Toggles drawing of map bounds. It redraws through the same first-argument path as the grid.
    ''' </summary>
    Friend Sub mnuViewMapsBounds()
        Try
            mView.MapsBoundsChecked = Not mView.MapsBoundsChecked
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, True, False, False, False, False, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles map labels. The redraw is identical to the bounds toggle above.
    ''' </summary>
    Friend Sub mnuViewMapsLab()
        Try
            mView.MapsLabChecked = Not mView.MapsLabChecked
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, True, False, False, False, False, False, False)
        End Try
    End Sub

#End Region

#Region "Wpt-Trk-Rte"

    ''' <summary>
    ''' Bounds of waypoint, track and route data are kept in mView under the Gpx name.
    ''' </summary>
    Friend Sub mnuViewWptTrkRteBounds()
        Try
            mView.GpxBoundsChecked = Not mView.GpxBoundsChecked
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, True, False, False, False, False, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles labels for waypoint, track and route data, using the same redraw as their bounds.
    ''' </summary>
    Friend Sub mnuViewWptTrkRteLab()
        Try
            mView.GpxLabChecked = Not mView.GpxLabChecked
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, True, False, False, False, False, False, False)
        End Try
    End Sub

#End Region

#Region "Dem"

    ''' <summary>
    ''' Toggling DEM bounds on also refreshes the DEM file information, so the redraw in Finally
    ''' works from the current contents of App.gDirDem.
    ''' </summary>
    Friend Sub mnuViewDemBounds()
        Try
            mView.DemBoundsChecked = Not mView.DemBoundsChecked
            ' GetFileDem runs only when the flag has just become True. Turning the option off
            ' leaves App.gFileDem as it was. If the lookup throws, the flag is already flipped
            ' when the fatal handler runs.
            If mView.DemBoundsChecked Then App.gFileDem = FunctionsDem.GetFileDem(App.gDirDem)
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, True, False, False, False, False, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Same as the bounds toggle, but for DEM labels. Either flag being switched on reloads
    ''' App.gFileDem from App.gDirDem.
    ''' </summary>
    Friend Sub mnuViewDemLab()
        Try
            mView.DemLabChecked = Not mView.DemLabChecked
            If mView.DemLabChecked Then App.gFileDem = FunctionsDem.GetFileDem(App.gDirDem)
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, True, False, False, False, False, False, False)
        End Try
    End Sub

#End Region

#Region "Nav"

    ''' <summary>
    ''' The navigation toggles are the only ones here that set the seventh DrawLayers argument. The
    ''' sixth argument is False in every call in this file.
    ''' </summary>
    Friend Sub mnuViewNavProxCircle()
        Try
            mView.NavProxCircleChecked = Not mView.NavProxCircleChecked
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, False, False, False, False, False, True)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles the navigation bearing. It redraws the same seventh-argument group as the proximity
    ''' circle.
    ''' </summary>
    Friend Sub mnuViewNavBearing()
        Try
            mView.NavBearingChecked = Not mView.NavBearingChecked
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        Finally
            frmMdi.SetMenuMdi(True)
            DrawLayers(picImage, False, False, False, False, False, False, True)
        End Try
    End Sub

#End Region

#End Region

#Region "Maps"

    ''' <summary>
    ''' The map utilities do not change view flags. Each passes a different tab page to UtMapTiling.
    ''' There is no Finally block, so these commands neither refresh the menu nor redraw the map.
    ''' </summary>
    Friend Sub mnuMapTiling()
        Try
            ' The page argument is the only thing that differs among the six map commands. Which
            ' utility appears depends entirely on UtMapTiling's handling of that page.
            UtMapTiling(pagTiling)
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Opens the utility with pagRotate, through the same error handling as tiling.
    ''' </summary>
    Friend Sub mnuMapRotate()
        Try
            UtMapTiling(pagRotate)
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Opens the utility with pagCrop.
    ''' </summary>
    Friend Sub mnuMapCrop()
        Try
            UtMapTiling(pagCrop)
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Opens the utility with pagResize.
    ''' </summary>
    Friend Sub mnuMapResize()
        Try
            UtMapTiling(pagResize)
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Opens the utility with pagWarp.
    ''' </summary>
    Friend Sub mnuMapWarp()
        Try
            UtMapTiling(pagWarp)
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Opens the utility with pagMerge. Like the other map commands, a failure is fatal and ends
    ''' the program.
    ''' </summary>
    Friend Sub mnuMapMerge()
        Try
            UtMapTiling(pagMerge)
        Catch ex As Exception
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

#End Region

End Class
