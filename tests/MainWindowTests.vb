Imports Xunit

' The main window of the program (part 004): what its construction builds.
Public Class MainWindowTests

    <Fact>
    Public Sub ConstructionBuildsTheRibbonWithItsTabs()
        ' The shared preferences are replaced and filled with defaults, so the window is built
        ' from known settings whatever earlier tests left.
        App.gPreferences = New XsdPreferences.preferences
        App.SetDefaultValuePreferences()
        Using lFrmMdi As New frmMdi
            ' The tab names are compared in order, so adding, removing or moving a tab changes the
            ' expected list.
            Assert.Equal({"tabHome", "tabView", "tabManagement", "tabNavigation", "tabUtilities"}, lFrmMdi.Ribbon1.Tabs.Select(Function(t) t.Name))
            ' captions come from the window's resources
            Assert.Equal("Home", lFrmMdi.Ribbon1.Tabs(0).Text)
            Assert.Equal("File manager", lFrmMdi.tabHome.Panels(0).Text)
            ' mnuLoadMap must be a child in mnuLoad's drop-down, not a separate menu.
            Assert.Contains(lFrmMdi.mnuLoadMap, lFrmMdi.mnuLoad.DropDownItems)
        End Using
    End Sub

    ' Ask before exit: with a GPX file not saved, the main window asks, and No keeps it open.
    <Fact>
    Public Sub ClosingWithUnsavedGpxAsksAndNoKeepsTheWindow()
        App.gPreferences = New XsdPreferences.preferences
        App.SetDefaultValuePreferences()
        ' The shared GPX list is kept and restored in Finally, so later tests see the original.
        Dim lGpxs As AppPub.gpxFiles = App.gGpxs
        App.gGpxs = New AppPub.gpxFiles
        ' One file flagged as modified is what makes closing ask before exit.
        App.gGpxs.gpxFileCollection.Add(New AppPub.gpxFileType With {.flModGpx = True})
        ' The message box is modal and blocks the closing handler. A WinForms timer ticks through
        ' the message loop that the modal box keeps running on this thread, so its handler can
        ' find the box and answer it.
        Dim lTimer As New Windows.Forms.Timer With {.Interval = 200}
        AddHandler lTimer.Tick, Sub()
                                                            For Each lForm As Windows.Forms.Form In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form)().ToArray()
                                                                ' The box is found by its type name among the open
                                                                ' forms. Setting DialogResult closes it with No, and
                                                                ' the timer stops after the first box it answers.
                                                                If lForm.GetType().Name = "MessageBoxForm" Then lForm.DialogResult = Windows.Forms.DialogResult.No : lTimer.Stop()
                                                            Next
                                                        End Sub
        Try
            Using lFrmMdi As New frmMdi
                Dim lArgs As New System.ComponentModel.CancelEventArgs
                lTimer.Start()
                ' The closing handler is private, so it is reached through reflection with a null
                ' sender and a CancelEventArgs the test keeps.
                lFrmMdi.GetType().GetMethod("frmMdi_Closing", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lFrmMdi, {Nothing, lArgs})
                ' Cancel set to True means the No answer kept the window open.
                Assert.True(lArgs.Cancel)
            End Using
        Finally
            lTimer.Stop()
            App.gGpxs = lGpxs
        End Try
    End Sub

    ' A project file that cannot be read is reported, and goes neither among the open projects nor into the recent ones.
    <Fact>
    Public Sub UnreadableProjectIsNotListedAsOpenOrRecent()
        App.gPreferences = New XsdPreferences.preferences
        App.SetDefaultValuePreferences()
        ' A fresh recent-files list, so an entry left by an earlier run cannot affect the check
        ' below.
        App.gRecentFilesPrj = New XsdRecentFiles.recentFiles
        ' The name ends in the program's project extension so LoadFiles handles it as a project,
        ' while its text cannot be read as one.
        Dim lFile As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & App.cExtOkp)
        IO.File.WriteAllText(lFile, "not a project")
        Dim lTimer As New Windows.Forms.Timer With {.Interval = 200}
        AddHandler lTimer.Tick, Sub()
                                                            For Each lForm As Windows.Forms.Form In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form)().ToArray()
                                                                ' The error report is answered with OK so LoadFiles
                                                                ' can return.
                                                                If lForm.GetType().Name = "MessageBoxForm" Then lForm.DialogResult = Windows.Forms.DialogResult.OK : lTimer.Stop()
                                                            Next
                                                        End Sub
        Try
            Using lFrmMdi As New frmMdi
                lTimer.Start()
                lFrmMdi.LoadFiles({lFile})
            End Using
            ' Checked after the window is disposed: the file must be in neither the open projects
            ' nor the recent list.
            Assert.DoesNotContain(lFile, App.gProjects)
            Assert.DoesNotContain(lFile, App.gRecentFilesPrj.recentFileCollection.Cast(Of XsdRecentFiles.recentFileType)().Select(Function(r) r.filename))
        Finally
            ' Stopped again in case no box ever appeared and the tick never stopped it.
            lTimer.Stop()
        End Try
    End Sub

End Class
