' Relays the main window's ribbon commands to the map window gFrmMap, and drives the navigation
' simulator through mGPSComm. Every handler wraps its work in Try, and any exception goes to
' FatalError and then End, which ends the application. Simulator start saves gNavigation, switches
' navigation to the simulated source and starts NMEA simulation from the simulator form's
' position, course and speed. Course and speed changes are forwarded while it runs. Stop halts
' reception, resets navigation to no source and clears the track and refresh state the start
' relied on.
Option Strict On
Option Explicit On


Imports System.Device.Location

Imports VB = Microsoft.VisualBasic

Imports Cartography
Imports Cartography.FunctionsCoord
Imports WinForm
Imports WinForm.ErrorMessage

Partial Friend Class frmMdi
    Inherits WinForm.FormPlus

#Region "Ribbon Events"

    ''' <summary>
    ''' Each check-box handler in this group ignores sender and e and calls a gFrmMap method that
    ''' takes no argument, so the new check state is not passed from here.
    ''' </summary>
    Private Sub mnuViewGridMetLab_CheckBoxCheckChanged(sender As Object, e As EventArgs) Handles mnuViewGridMetLab.CheckBoxCheckChanged
        Try
            gFrmMap.mnuViewGridMetLab()
        Catch ex As System.Exception
            ' End stops the process at once, so Form closing events do not fire and no later code
            ' runs; every handler in this file treats any exception this way.
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub mnuViewMapsBounds_CheckBoxCheckChanged(sender As Object, e As EventArgs) Handles mnuViewMapsBounds.CheckBoxCheckChanged
        Try
            gFrmMap.mnuViewMapsBounds()
        Catch ex As System.Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub mnuViewMapsLab_CheckBoxCheckChanged(sender As Object, e As EventArgs) Handles mnuViewMapsLab.CheckBoxCheckChanged
        Try
            gFrmMap.mnuViewMapsLab()
        Catch ex As System.Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub mnuViewWptTrkRteBounds_CheckBoxCheckChanged(sender As Object, e As EventArgs) Handles mnuViewWptTrkRteBounds.CheckBoxCheckChanged
        Try
            gFrmMap.mnuViewWptTrkRteBounds()
        Catch ex As System.Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub mnuViewWptTrkRteLab_CheckBoxCheckChanged(sender As Object, e As EventArgs) Handles mnuViewWptTrkRteLab.CheckBoxCheckChanged
        Try
            gFrmMap.mnuViewWptTrkRteLab()
        Catch ex As System.Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub mnuViewDemBounds_CheckBoxCheckChanged(sender As Object, e As EventArgs) Handles mnuViewDemBounds.CheckBoxCheckChanged
        Try
            gFrmMap.mnuViewDemBounds()
        Catch ex As System.Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub mnuViewDemLab_CheckBoxCheckChanged(sender As Object, e As EventArgs) Handles mnuViewDemLab.CheckBoxCheckChanged
        Try
            gFrmMap.mnuViewDemLab()
        Catch ex As System.Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub mnuViewNavProxCircle_CheckBoxCheckChanged(sender As Object, e As EventArgs) Handles mnuViewNavProxCircle.CheckBoxCheckChanged
        Try
            gFrmMap.mnuViewNavProxCircle()
        Catch ex As System.Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub mnuViewNavBearing_CheckBoxCheckChanged(sender As Object, e As EventArgs) Handles mnuViewNavBearing.CheckBoxCheckChanged
        Try
            gFrmMap.mnuViewNavBearing()
        Catch ex As System.Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' The map-command click handlers below use the same delegate-and-fail-fatally pattern, with
    ''' all work done by the matching gFrmMap method.
    ''' </summary>
    Private Sub mnuMapTiling_Click(sender As Object, e As EventArgs) Handles mnuMapTiling.Click
        Try
            gFrmMap.mnuMapTiling()
        Catch ex As System.Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub mnuMapRotate_Click(sender As Object, e As EventArgs) Handles mnuMapRotate.Click
        Try
            gFrmMap.mnuMapRotate()
        Catch ex As System.Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub mnuMapCrop_Click(sender As Object, e As EventArgs) Handles mnuMapCrop.Click
        Try
            gFrmMap.mnuMapCrop()
        Catch ex As System.Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub mnuMapResize_Click(sender As Object, e As EventArgs) Handles mnuMapResize.Click
        Try
            gFrmMap.mnuMapResize()
        Catch ex As System.Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub mnuMapWarp_Click(sender As Object, e As EventArgs) Handles mnuMapWarp.Click
        Try
            gFrmMap.mnuMapWarp()
        Catch ex As System.Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub mnuMapMerge_Click(sender As Object, e As EventArgs) Handles mnuMapMerge.Click
        Try
            gFrmMap.mnuMapMerge()
        Catch ex As System.Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub mnuMapInfo_Click(sender As Object, e As EventArgs) Handles mnuMapInfo.Click
        Try
            gFrmMap.mnuMapInfo()
        Catch ex As System.Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub mnuMapModify_Click(sender As Object, e As EventArgs) Handles mnuMapModify.Click
        Try
            gFrmMap.mnuMapModify()
        Catch ex As System.Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub mnuMapModifyInfoParam_Click(sender As Object, e As EventArgs) Handles mnuMapModifyInfoParam.Click
        Try
            gFrmMap.mnuMapModifyInfoParam()
        Catch ex As System.Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub mnuMapModifyGridParam_Click(sender As Object, e As EventArgs) Handles mnuMapModifyGridParam.Click
        Try
            gFrmMap.mnuMapModifyGridParam()
        Catch ex As System.Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub mnuMapDownloadDemFiles_Click(sender As Object, e As EventArgs) Handles mnuMapDownloadDemFiles.Click
        Try
            gFrmMap.mnuMapDownloadDemFiles()
        Catch ex As System.Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub mnuMapListThemes_Click(sender As Object, e As EventArgs) Handles mnuMapListThemes.Click
        Try
            gFrmMap.mnuMapListThemes()
        Catch ex As System.Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub mnuMapVectChangeTheme_Click(sender As Object, e As EventArgs) Handles mnuMapVectChangeTheme.Click
        Try
            gFrmMap.mnuMapVectChangeTheme()
        Catch ex As System.Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub mnuMapCreateContourLines_Click(sender As Object, e As EventArgs) Handles mnuMapCreateContourLines.Click
        Try
            gFrmMap.mnuMapCreateContourLines()
        Catch ex As System.Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Import commands for vector data and OSM downloads are forwarded unchanged to gFrmMap.
    ''' </summary>
    Private Sub mnuImportVect_Click(sender As Object, e As EventArgs) Handles mnuImportVect.Click
        Try
            gFrmMap.mnuImportVect()
        Catch ex As System.Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub mnuImportDownloadOSMData_Click(sender As Object, e As EventArgs) Handles mnuImportDownloadOSMData.Click
        Try
            gFrmMap.mnuImportDownloadOSMData()
        Catch ex As System.Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Both export commands are forwarded to gFrmMap with no arguments.
    ''' </summary>
    Private Sub mnuExportVect_Click(sender As Object, e As EventArgs) Handles mnuExportVect.Click
        Try
            gFrmMap.mnuExportVect()
        Catch ex As System.Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub mnuExportShp_Click(sender As Object, e As EventArgs) Handles mnuExportShp.Click
        Try
            gFrmMap.mnuExportShp()
        Catch ex As System.Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' The GPX commands below also do nothing here beyond calling gFrmMap and handling failure.
    ''' </summary>
    Private Sub mnuGpxDownloadOSMWpt_Click(sender As Object, e As EventArgs) Handles mnuGpxDownloadOSMWpt.Click
        Try
            gFrmMap.mnuGpxDownloadOSMWpt()
        Catch ex As System.Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub mnuGpxTrackGen_Click(sender As Object, e As EventArgs) Handles mnuGpxTrackGen.Click
        Try
            gFrmMap.mnuGpxTrackGen()
        Catch ex As System.Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub mnuGpxConvertVectToGpx_Click(sender As Object, e As EventArgs) Handles mnuGpxConvertVectToGpx.Click
        Try
            gFrmMap.mnuGpxConvertVectToGpx()
        Catch ex As System.Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub mnuGpxConvertGpxToVect_Click(sender As Object, e As EventArgs) Handles mnuGpxConvertGpxToVect.Click
        Try
            gFrmMap.mnuGpxConvertGpxToVect()
        Catch ex As System.Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' ResetKeysMap runs before the map call, so the map acts with that key state already reset.
    ''' </summary>
    Private Sub mnuNavCenter_Click(sender As Object, e As EventArgs) Handles mnuNavCenter.Click
        Try
            ResetKeysMap()
            gFrmMap.mnuNavCenter()
        Catch ex As System.Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' Same order as mnuNavCenter: key state is reset before toggling whether the map follows the
    ''' navigation position.
    ''' </summary>
    Private Sub mnuNavCenterMapOnNav_CheckBoxCheckChanged(sender As Object, e As EventArgs) Handles mnuNavCenterMapOnNav.CheckBoxCheckChanged
        Try
            ResetKeysMap()
            gFrmMap.mnuNavCenterMapOnNav()
        Catch ex As System.Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
#End Region

#Region "Navigation Simulater"

    ''' <summary>
    ''' No Handles clause binds this or the other simulator handlers, so they run only once attached
    ''' to gFrmNavSimulator's events with AddHandler.
    ''' </summary>
    Private Sub gFrmNavSimulator_SimStart(sender As Object, e As EventArgs)
        Try
            ' Taken before ResetNavigation so the catch below can restore the navigation source if
            ' the simulation refuses to start.
            Dim lNavigation As App.NavigationType = gNavigation
            ' Navigation is switched to the simulated source before mGPSComm is started.
            ResetNavigation(GPSComm.ActiveType.ActiveSim)

            ' Longitude comes first in the constructor, and altitude is fixed at 0 for the
            ' simulated start point.
            Dim coord As GeoCoordRad = New GeoCoordRad(gFrmNavSimulator.cntCoordinate.LongitudeRad, gFrmNavSimulator.cntCoordinate.LatitudeRad, 0)
            Try
                ' The CInt conversions are inside the inner Try, so non-numeric course or speed
                ' text gives a message box rather than a fatal error. Speed is text times
                ' gDistanceScale divided by 1000 as a Double: "20" with gDistanceScale 1000 gives
                ' 20.0. CInt rounds half to even, so "12.5" becomes 12.
                Call mGPSComm.StartReceiveNMEASimulation(coord, CInt(gFrmNavSimulator.txtCourse.Text), CInt(gFrmNavSimulator.txtSpeed.Text) * gDistanceScale / 1000, gNmeDatum, gPreferences.navigation.timeSimNmea,
                                        gPreferences.nmea.debugFile)
            Catch ex As Exception
                ' A refused start leaves the running source, and its live data, as they were.
                gNavigation = lNavigation
                ' The default cursor is set back before the error box is shown.
                Cursor = Cursors.Default
                MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Exit Sub still runs the Finally block, so SetMenuMdi(True) runs on a refused
                ' start too.
                Exit Sub
            End Try

            ' It is set only after a successful start, so a refused start leaves the flag
            ' unchanged.
            mNewTrackSegment = True     ' Display track from beginning

            ' While the simulation runs, the start point and Start button are locked and only Stop
            ' is available; gFrmNavSimulator_SimStop reverses these three settings.
            gFrmNavSimulator.cntCoordinate.Enabled = False
            gFrmNavSimulator.cmdStart.Enabled = False
            gFrmNavSimulator.cmdStop.Enabled = True
        Catch ex As System.Exception
            ' Failures outside the start call, such as in ResetNavigation or the form controls,
            ' are fatal here.
            FatalError(New ErrorMessage(ex))
            End
        Finally
            ' Menus are re-enabled after both a successful and a refused start.
            SetMenuMdi(True)
        End Try
    End Sub
    ''' <summary>
    ''' Reception stops before the navigation source is reset and the track state is cleared.
    ''' </summary>
    Private Sub gFrmNavSimulator_SimStop(sender As Object, e As EventArgs)
        Try
            mGPSComm.StopReceive()
            ResetNavigation(GPSComm.ActiveType.NoActive)

            ' Clearing the active log, previous navigation sample, new-segment flag and refresh
            ' tick makes the next start begin without data left over from this run.
            mTrkActiveLog = Nothing
            mOldNavigation = Nothing
            mNewTrackSegment = False
            mOldTickRefresh = 0

            ' Restores the controls gFrmNavSimulator_SimStart disabled so a new start point can be
            ' chosen.
            gFrmNavSimulator.cntCoordinate.Enabled = True
            gFrmNavSimulator.cmdStart.Enabled = True
            gFrmNavSimulator.cmdStop.Enabled = False

            ' The refresh runs last, after navigation and track state have been reset, so the
            ' display reflects that reset state.
            Call RefreshNavigationData()
        Catch ex As System.Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' Here CInt sits only in the outer Try, so non-numeric course text ends the application,
    ''' unlike the same text at start.
    ''' </summary>
    Private Sub gFrmNavSimulator_CourseChanged(sender As Object, e As EventArgs)
        Try
            Call mGPSComm.SetCourseSim(CInt(gFrmNavSimulator.txtCourse.Text))
        Catch ex As System.Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    Private Sub gFrmNavSimulator_SpeedChanged(sender As Object, e As EventArgs)
        Try
            ' Uses the same gDistanceScale / 1000 scaling as the start call, so a speed typed
            ' after start is converted the same way as the initial speed.
            Call mGPSComm.SetSpeedSim(CInt(gFrmNavSimulator.txtSpeed.Text) * gDistanceScale / 1000)
        Catch ex As System.Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

#End Region

End Class
