Imports WeifenLuo.WinFormsUI.Docking
Imports Xunit

' Window layout of the main window's dock panel: what a window saves when it closes is what the
' next opening reads back.
Public Class WindowLayoutTests

    <Fact>
    Public Sub FloatingWindowOpensAgainAtTheSizeItClosedWith()
        App.gPreferences = New XsdPreferences.preferences
        App.SetDefaultValuePreferences()
        Using lHost As New Form With {.Size = New Size(900, 700)}
            Dim lPanel As New DockPanel With {.Dock = DockStyle.Fill, .Theme = New VS2015LightTheme()}
            lHost.Controls.Add(lPanel)
            lHost.Show()

            Dim lFirst As New frmMdiTrialVersion
            FunctionsFrm.VisualizzaForm(lFirst, lPanel, DockState.Float, lHost, True)
            Application.DoEvents()
            Dim lClosedSize As Size = lFirst.Pane.FloatWindow.Size
            ' its Closing saves the layout
            lFirst.Close()
            Application.DoEvents()

            Dim lSecond As New frmMdiTrialVersion
            FunctionsFrm.VisualizzaForm(lSecond, lPanel, DockState.Float, lHost, True)
            Application.DoEvents()
            Assert.Equal(lClosedSize, lSecond.Pane.FloatWindow.Size)
            lSecond.Close()
        End Using
    End Sub

    <Fact>
    Public Sub TruncatedLayoutFileIsIgnored()
        ' a layout file cut short, as a crash while saving leaves it: the window opens unchanged
        Dim lForm As New DockContent With {.Name = "frmTruncatedLayout"}
        IO.File.WriteAllText(IO.Path.Combine(Application.LocalUserAppDataPath, "frmTruncatedLayout.xml"), "<?xml version=""1.0""?><FormSettings><FormSize>")
        Assert.Null(FunctionsFrm.LoadLayout(lForm))
    End Sub

End Class
