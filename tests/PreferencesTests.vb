Imports System.IO
Imports System.Reflection
Imports Xunit

' The preferences window (frmMdiUtPreferences) and the main window's quick access toolbar, run
' through their own handlers.
Public Class PreferencesTests

    ''' <summary>
    ''' Found once, when the class is first used, by walking up the parent folders of the test's
    ''' base directory until a 004_OkMap/data/defs folder turns up.
    ''' </summary>
    Private Shared ReadOnly mDefs As String = DataFolder()

    ''' <summary>
    ''' Calls a method by name, private or public, passing args as the handler's own parameters.
    ''' GetMethod throws if the name is overloaded and returns Nothing if it is absent, so each name
    ''' used here must be a single instance method.
    ''' </summary>
    Private Shared Function Invoke(ByVal target As Object, ByVal name As String, ParamArray args As Object()) As Object
        Return target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(target, args)
    End Function

    ''' <summary>The program's data and default preferences as the start leaves them, units worked out by the main window.</summary>
    Private Shared Sub Start()
        ' Every list lands in a global, so each test calls Start first to begin from freshly
        ' loaded lists whatever the previous test left.
        Cartography.App.gConversionUnits = FunctionsXml.LoadConversionUnits(Path.Combine(mDefs, "ConversionUnits.xml"))
        Cartography.App.gDatums = FunctionsXml.LoadDatums(Path.Combine(mDefs, "Datums.xml"))
        Cartography.App.gProjections = FunctionsXml.LoadProjections(Path.Combine(mDefs, "Projections.xml"))
        Cartography.App.gProjectionPresets = FunctionsXml.LoadProjectionPresets(Path.Combine(mDefs, "ProjectionPresets.xml"))
        App.gGpss = FunctionsXml.LoadGpss(Path.Combine(mDefs, "Gpss.xml"))
        App.gGpxLoads = FunctionsXml.LoadGpxLoads(Path.Combine(mDefs, "GpxLoads.xml"))
        App.gGdalLoads = FunctionsXml.LoadGdalLoads(Path.Combine(mDefs, "GdalLoads.xml"))
        ' Looked up in gDatums, so the datums must be loaded before this line.
        App.gStdDatum = Cartography.FunctionsXml.GetDatumById(Cartography.App.gDatums, 6326)
        ' A fresh object is filled with defaults, so preferences a previous test changed or saved
        ' do not carry over.
        App.gPreferences = New XsdPreferences.preferences
        App.SetDefaultValuePreferences()
        ' degrees as the units list names them
        App.gPreferences.course.unit = "°"
        ' Runs the main window's private unit setup on the My.Forms default instance, after the
        ' preferences it reads are in place.
        Invoke(Global.My.MyProject.Forms.frmMdi, "SetMeasureUnits")
    End Sub

    ''' <summary>Answers Yes to the next message box the form's code shows.</summary>
    Private Shared Function AnswerYes() As Windows.Forms.Timer
        ' Windows.Forms timer ticks run on the UI thread, and the modal message box keeps pumping
        ' messages, so a tick fires while the form's code waits on the box.
        Dim lTimer As New Windows.Forms.Timer With {.Interval = 200}
        AddHandler lTimer.Tick, Sub()
                                                            ' OpenForms is copied with ToArray because closing
                                                            ' the box changes the collection during the loop.
                                                            For Each lForm As Windows.Forms.Form In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form)().ToArray()
                                                                ' Setting DialogResult on a modal form closes it.
                                                                ' The timer then stops so that only one box is
                                                                ' answered.
                                                                If lForm.GetType().Name = "MessageBoxForm" Then lForm.DialogResult = Windows.Forms.DialogResult.Yes : lTimer.Stop()
                                                            Next
                                                        End Sub
        lTimer.Start()
        Return lTimer
    End Function

    <Fact>
    Public Sub AcceptedChangesAreSavedAndReadBack()
        Start()
        ' AcceptData writes Preferences.xml into this folder, and the test reads it back from
        ' there.
        Dim lDefs As String = Global.My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\"
        Directory.CreateDirectory(lDefs)
        Using lFrm As New frmMdiUtPreferences
            ' The form is never shown, so its Load handler is called directly to fill the controls
            ' from App.gPreferences.
            Invoke(lFrm, "frmMdiUtPreferences_Load", lFrm, EventArgs.Empty)
            lFrm.cboDistanceUnit.Text = "NM"
            lFrm.lblWaypointProxCircleColor.BackColor = Drawing.Color.FromArgb(255, 0, 0)
            lFrm.AcceptData()
        End Using
        Dim lSaved = FunctionsXml.LoadPreferences(lDefs & "Preferences.xml")
        Assert.Equal("NM", lSaved.distance.unit)
        ' The unit id saved must follow the text chosen, not only the unit name.
        Assert.Equal(9030, lSaved.distance.idUnit)
        ' The colour is saved as its red, green and blue bytes: FromArgb(255, 0, 0) gives {255, 0,
        ' 0}.
        Assert.Equal(New Byte() {255, 0, 0}, lSaved.waypoint.proxCircle.fill.color)
        ' what the form did not change is saved as it was
        Assert.Equal(App.cPrefDefaultShortDistanceUnit, lSaved.shortDistance.unit)
    End Sub

    <Fact>
    Public Sub RestoreDefaultsPutsThePageBackToTheDefaults()
        Start()
        Using lFrm As New frmMdiUtPreferences
            Invoke(lFrm, "frmMdiUtPreferences_Load", lFrm, EventArgs.Empty)
            ' The measure units page is made current before the restore.
            lFrm.TabControl1.SelectedTab = lFrm.measureUnits
            lFrm.cboDistanceUnit.Text = "NM"
            lFrm.cboShortDistanceUnit.Text = "ft"
            ' Disposing the timer at End Using stops it even if no box came up.
            Using AnswerYes()
                Invoke(lFrm, "cmdRestoreDefaults_Click", lFrm, EventArgs.Empty)
            End Using
            ' The restore asks for confirmation through the message box that AnswerYes closes.
            Assert.Equal(App.cPrefDefaultDistanceUnit, lFrm.cboDistanceUnit.Text)
            Assert.Equal(App.cPrefDefaultShortDistanceUnit, lFrm.cboShortDistanceUnit.Text)
            ' the short distances on the other pages are in metres again
            Assert.Equal(50D, Math.Round(lFrm.numWaypointProxCircleWidth.Value, 6))
        End Using
    End Sub

    <Fact>
    Public Sub TrackBandWidthKeepsItsMetresInFeet()
        Start()
        ' The unit text and its id are set together, and SetMeasureUnits is run again, so the form
        ' opens with short distances in feet.
        App.gPreferences.shortDistance.unit = "ft"
        App.gPreferences.shortDistance.idUnit = 9002
        Invoke(Global.My.MyProject.Forms.frmMdi, "SetMeasureUnits")
        App.gPreferences.track.band.widthMeters = 20
        Directory.CreateDirectory(Global.My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\")
        Using lFrm As New frmMdiUtPreferences
            Invoke(lFrm, "frmMdiUtPreferences_Load", lFrm, EventArgs.Empty)
            lFrm.AcceptData()
        End Using
        ' The width goes from metres to feet for display and back on accept. The range allows for
        ' rounding on that round trip, so 20 m must come back as about 20 m.
        Assert.InRange(App.gPreferences.track.band.widthMeters, 19.9D, 20.1D)
    End Sub

    <Fact>
    Public Sub UnitAndDecimalCombosConvertTheValuesShown()
        Start()
        Using lFrm As New frmMdiUtPreferences
            Invoke(lFrm, "frmMdiUtPreferences_Load", lFrm, EventArgs.Empty)
            ' 50 m in feet, shown with the decimals chosen
            lFrm.cboShortDistanceUnit.Text = "ft"
            Assert.Equal("ft", lFrm.lblWaypointProxCircleWidthUM.Text)
            ' 50 m / 0.3048 = 164.0419947…, which rounds to 164.041995.
            Assert.Equal(164.041995D, Math.Round(lFrm.numWaypointProxCircleWidth.Value, 6))
            lFrm.cboShortDistanceDecimal.Text = "3"
            ' With 3 decimals the control shows 164.042.
            Assert.Equal("164.042", lFrm.numWaypointProxCircleWidth.Text)
            ' 70 kg in pounds
            lFrm.cboWeightUnit.Text = "lb"
            ' 70 kg / 0.45359237 = 154.32…, which rounds to 154.3.
            Assert.Equal(154.3D, Math.Round(lFrm.numStatisticBodyWeight.Value, 1))
        End Using
    End Sub

    <Fact>
    Public Sub QuickToolbarShowsTheButtonsTheRibbonSettingsList()
        Start()
        Dim lFile As String = Path.GetTempFileName()
        ' Lists preferences first and load map second, the reverse of the toolbar order asserted
        ' below.
        File.WriteAllText(lFile,
            "<?xml version=""1.0"" encoding=""utf-8""?>" &
            "<ribbonSettings xmlns=""http://www.ribbon-schema.example/xsd/ribbonSettings/1/1"">" &
            "<ribbonMinimized xmlns=""http://www.belrifen.it/xsd/ribbonSettings/1/1"">false</ribbonMinimized>" &
            "<ribbonQuickMenu xmlns=""http://www.belrifen.it/xsd/ribbonSettings/1/1"">" &
            "<quickMenu xmlns=""http://www.ribbon-schema.example/xsd/ribbonSettings/1/1"">mnuQuickUtPreferences</quickMenu></ribbonQuickMenu>" &
            "<ribbonQuickMenu xmlns=""http://www.belrifen.it/xsd/ribbonSettings/1/1"">" &
            "<quickMenu xmlns=""http://www.ribbon-schema.example/xsd/ribbonSettings/1/1"">mnuQuickLoadMap</quickMenu></ribbonQuickMenu>" &
            "</ribbonSettings>")
        Using lFrmMdi As New frmMdi
            ' The private field is filled by reflection with the settings read from the temporary
            ' file.
            GetType(frmMdi).GetField("mRibbonSettings", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(lFrmMdi, FunctionsXml.LoadRibbonSettings(lFile))
            ' The quick menu is defined first, then the listed items are ticked, then the toolbar
            ' controls are built from it.
            Invoke(lFrmMdi, "DefineRibbonQuickMenu")
            Invoke(lFrmMdi, "SetRibbonQuickMenuChecked")
            Invoke(lFrmMdi, "SetRibbonQuickMenuControls")
            ' in toolbar order, whatever the order of the list
            Assert.Equal({"mQuickLoadMap", "mQuickUtPreferences"}, lFrmMdi.Ribbon1.QuickAccessToolbar.Items.Cast(Of Windows.Forms.RibbonItem)().Select(Function(i) i.Name))
            Assert.True(lFrmMdi.mnuQuickUtPreferences.Checked)
            Assert.False(lFrmMdi.mnuQuickSaveGpx.Checked)
        End Using
        File.Delete(lFile)
    End Sub

    ' Reset with a map open: the restart disposes the main window with the map, then closes the map
    ' again; that makes no new main window and lets the restart go on.
    <Fact>
    Public Sub ResetWithAMapOpenLetsTheRestartGoOn()
        Start()
        Dim lForms = Global.My.MyProject.Forms
        ' Kept so that the Finally block can put the real default instance back for later tests.
        Dim lDefault As frmMdi = lForms.m_frmMdi
        Dim lGone As New frmMdi
        lGone.Dispose()
        ' The field is set directly. The My.Forms property would replace a disposed form with a
        ' new one on its next read, so a still-same field shows that nothing read it.
        lForms.m_frmMdi = lGone
        Try
            Dim lMap As New frmMap With {.mFlModMap = True}
            ' Disposed before Closing runs, as the restart does.
            lMap.Dispose()
            Dim lArgs As New System.ComponentModel.CancelEventArgs
            ' The handler is called directly; Cancel staying False means the close goes ahead.
            Invoke(lMap, "frmMap_Closing", lMap, lArgs)
            Assert.False(lArgs.Cancel)
            Assert.Same(lGone, lForms.m_frmMdi)
        Finally
            ' Restored even if an assert fails, since later tests use frmMdi through My.Forms.
            lForms.m_frmMdi = lDefault
        End Try
    End Sub

    ' Unticking Lock window docking under Mono, where the dock panel only allows it locked: it stays
    ' locked, says so, and the program goes on.
    <Fact>
    Public Sub UnlockingDockingStaysLockedUnderMono()
        Start()
        Using lFrmMdi As New frmMdi
            ' PerformUserClick is reached by reflection.
            Invoke(lFrmMdi.mnuUtWindowsLockDocking, "PerformUserClick")
            Using AnswerYes()
                ' Only this second click is wrapped in AnswerYes, as it brings up the message box.
                Invoke(lFrmMdi.mnuUtWindowsLockDocking, "PerformUserClick")
            End Using
            Assert.True(lFrmMdi.mnuUtWindowsLockDocking.Checked)
            ' The dock panel must still refuse end-user docking after the failed unlock.
            Assert.False(lFrmMdi.DockPanel1.AllowEndUserDocking)
        End Using
    End Sub

End Class
