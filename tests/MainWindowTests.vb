Imports Xunit

' The main window of the program (part 004): what its construction builds.
Public Class MainWindowTests

  <Fact>
  Public Sub ConstructionBuildsTheRibbonWithItsTabs()
    App.gPreferences = New XsdPreferences.preferences
    App.SetDefaultValuePreferences()
    Using lFrmMdi As New frmMdi
      Assert.Equal({"tabHome", "tabView", "tabManagement", "tabNavigation", "tabUtilities"}, lFrmMdi.Ribbon1.Tabs.Select(Function(t) t.Name))
      ' captions come from the window's resources
      Assert.Equal("Home", lFrmMdi.Ribbon1.Tabs(0).Text)
      Assert.Equal("File manager", lFrmMdi.tabHome.Panels(0).Text)
      Assert.Contains(lFrmMdi.mnuLoadMap, lFrmMdi.mnuLoad.DropDownItems)
    End Using
  End Sub

End Class
