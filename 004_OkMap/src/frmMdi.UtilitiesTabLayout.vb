Option Strict Off
Option Explicit On

Imports DockPanelSuite = WeifenLuo.WinFormsUI.Docking.DockPanel
Imports WinForm
Imports System.ComponentModel

Partial Friend Class frmMdi
    Inherits WinForm.FormPlus

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart6()

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMdi))
        Me.mnuUtCreateToponyms.SmallImage = Global.My.Resources.ImgMdiRibbon.UtCreateTop
        resources.ApplyResources(Me.mnuUtCreateToponyms, "mnuUtCreateToponyms")
        Me.RibbonSeparator41.Name = "RibbonSeparator41"
        Me.mnuUtAlmanac.Image = Global.My.Resources.ImgMdiRibbon.UtAlmanac
        Me.mnuUtAlmanac.LargeImage = Global.My.Resources.ImgMdiRibbon.UtAlmanac
        Me.mnuUtAlmanac.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Large
        Me.mnuUtAlmanac.MinimumSize = New System.Drawing.Size(50, 0)
        Me.mnuUtAlmanac.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuUtAlmanac.Name = "mnuUtAlmanac"
        Me.mnuUtAlmanac.SmallImage = Global.My.Resources.ImgMdiRibbon.UtAlmanac
        resources.ApplyResources(Me.mnuUtAlmanac, "mnuUtAlmanac")
        Me.tabUtilitiesPreferences.ButtonMoreVisible = False
        Me.tabUtilitiesPreferences.Items.Add(Me.mnuUtPreferences)
        Me.tabUtilitiesPreferences.Items.Add(Me.mnuUtPreferencesReset)
        Me.tabUtilitiesPreferences.Name = "tabUtilitiesPreferences"
        resources.ApplyResources(Me.tabUtilitiesPreferences, "tabUtilitiesPreferences")
        Me.mnuUtPreferences.AltKey = "P"
        Me.mnuUtPreferences.Image = Global.My.Resources.ImgMdiRibbon.UtPreferences
        Me.mnuUtPreferences.LargeImage = Global.My.Resources.ImgMdiRibbon.UtPreferences
        Me.mnuUtPreferences.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Large
        Me.mnuUtPreferences.MinimumSize = New System.Drawing.Size(50, 0)
        Me.mnuUtPreferences.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuUtPreferences.Name = "mnuUtPreferences"
        Me.mnuUtPreferences.SmallImage = Global.My.Resources.ImgMdiRibbon.UtPreferences
        resources.ApplyResources(Me.mnuUtPreferences, "mnuUtPreferences")
        Me.mnuUtPreferencesReset.Image = Global.My.Resources.ImgMdiRibbon.UtPreferencesReset
        Me.mnuUtPreferencesReset.LargeImage = Global.My.Resources.ImgMdiRibbon.UtPreferencesReset
        Me.mnuUtPreferencesReset.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Large
        Me.mnuUtPreferencesReset.MinimumSize = New System.Drawing.Size(50, 0)
        Me.mnuUtPreferencesReset.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuUtPreferencesReset.Name = "mnuUtPreferencesReset"
        Me.mnuUtPreferencesReset.SmallImage = Global.My.Resources.ImgMdiRibbon.UtPreferencesReset
        resources.ApplyResources(Me.mnuUtPreferencesReset, "mnuUtPreferencesReset")
        Me.tabUtilitiesWindows.ButtonMoreVisible = False
        Me.tabUtilitiesWindows.Items.Add(Me.mnuUtWindowsLockDocking)
        Me.tabUtilitiesWindows.Items.Add(Me.mnuUtStatusBarShow)
        Me.tabUtilitiesWindows.Items.Add(Me.RibbonSeparator49)
        Me.tabUtilitiesWindows.Items.Add(Me.mnuUtWindowsCloseAll)
        Me.tabUtilitiesWindows.Items.Add(Me.mnuUtWindowsFactoryDefault)
        Me.tabUtilitiesWindows.Name = "tabUtilitiesWindows"
        resources.ApplyResources(Me.tabUtilitiesWindows, "tabUtilitiesWindows")
        Me.mnuUtWindowsLockDocking.Name = "mnuUtWindowsLockDocking"
        resources.ApplyResources(Me.mnuUtWindowsLockDocking, "mnuUtWindowsLockDocking")
        Me.mnuUtStatusBarShow.Name = "mnuUtStatusBarShow"
        resources.ApplyResources(Me.mnuUtStatusBarShow, "mnuUtStatusBarShow")
        Me.RibbonSeparator49.Name = "RibbonSeparator49"
        Me.mnuUtWindowsCloseAll.Image = Global.My.Resources.ImgMdiRibbon.UtWinCloseAll
        Me.mnuUtWindowsCloseAll.LargeImage = Global.My.Resources.ImgMdiRibbon.UtWinCloseAll
        Me.mnuUtWindowsCloseAll.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.mnuUtWindowsCloseAll.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuUtWindowsCloseAll.Name = "mnuUtWindowsCloseAll"
        Me.mnuUtWindowsCloseAll.SmallImage = Global.My.Resources.ImgMdiRibbon.UtWinCloseAll
        resources.ApplyResources(Me.mnuUtWindowsCloseAll, "mnuUtWindowsCloseAll")
        Me.mnuUtWindowsFactoryDefault.Image = Global.My.Resources.ImgMdiRibbon.UtWinFactorydefault
        Me.mnuUtWindowsFactoryDefault.LargeImage = Global.My.Resources.ImgMdiRibbon.UtWinFactorydefault
        Me.mnuUtWindowsFactoryDefault.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.mnuUtWindowsFactoryDefault.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuUtWindowsFactoryDefault.Name = "mnuUtWindowsFactoryDefault"
        Me.mnuUtWindowsFactoryDefault.SmallImage = Global.My.Resources.ImgMdiRibbon.UtWinFactorydefault
        resources.ApplyResources(Me.mnuUtWindowsFactoryDefault, "mnuUtWindowsFactoryDefault")
        Me.tabUtilitiesRegister.ButtonMoreVisible = False
        Me.tabUtilitiesRegister.Items.Add(Me.mnuUtRegister)
        Me.tabUtilitiesRegister.Items.Add(Me.mnuUtHelp)
        Me.tabUtilitiesRegister.Name = "tabUtilitiesRegister"
        resources.ApplyResources(Me.tabUtilitiesRegister, "tabUtilitiesRegister")
        Me.mnuUtRegister.Image = Global.My.Resources.ImgMdiRibbon.UtRegister
        Me.mnuUtRegister.LargeImage = Global.My.Resources.ImgMdiRibbon.UtRegister
        Me.mnuUtRegister.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Large
        Me.mnuUtRegister.MinimumSize = New System.Drawing.Size(50, 0)
        Me.mnuUtRegister.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuUtRegister.Name = "mnuUtRegister"
        Me.mnuUtRegister.SmallImage = Global.My.Resources.ImgMdiRibbon.UtRegister
        resources.ApplyResources(Me.mnuUtRegister, "mnuUtRegister")
        Me.mnuUtHelp.DrawDropDownIconsBar = False
        Me.mnuUtHelp.DropDownItems.Add(Me.mnuUtHelpTopics)
        Me.mnuUtHelp.DropDownItems.Add(Me.mnuUtTutorials)
        Me.mnuUtHelp.DropDownItems.Add(Me.RibbonSeparator55)
        Me.mnuUtHelp.DropDownItems.Add(Me.mnuUtRateOnGoogle)
        Me.mnuUtHelp.DropDownItems.Add(Me.RibbonSeparator56)
        Me.mnuUtHelp.DropDownItems.Add(Me.mnuUtAbout)
        Me.mnuUtHelp.Image = Global.My.Resources.ImgMdiRibbon.UtHelp
        Me.mnuUtHelp.LargeImage = Global.My.Resources.ImgMdiRibbon.UtHelp
        Me.mnuUtHelp.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Large
        Me.mnuUtHelp.MinimumSize = New System.Drawing.Size(50, 0)
        Me.mnuUtHelp.MinSizeMode = System.Windows.Forms.RibbonElementSizeMode.Compact
        Me.mnuUtHelp.Name = "mnuUtHelp"
        Me.mnuUtHelp.SmallImage = Global.My.Resources.ImgMdiRibbon.UtHelp
        Me.mnuUtHelp.Style = System.Windows.Forms.RibbonButtonStyle.DropDown
        resources.ApplyResources(Me.mnuUtHelp, "mnuUtHelp")
        Me.mnuUtHelpTopics.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuUtHelpTopics.Image = Global.My.Resources.ImgMdiRibbon.Help
        Me.mnuUtHelpTopics.LargeImage = Global.My.Resources.ImgMdiRibbon.Help
        Me.mnuUtHelpTopics.Name = "mnuUtHelpTopics"
        Me.mnuUtHelpTopics.SmallImage = Global.My.Resources.ImgMdiRibbon.Help
        resources.ApplyResources(Me.mnuUtHelpTopics, "mnuUtHelpTopics")
        Me.mnuUtTutorials.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuUtTutorials.Image = Global.My.Resources.ImgMdiRibbon.UtTutorial
        Me.mnuUtTutorials.LargeImage = Global.My.Resources.ImgMdiRibbon.UtTutorial
        Me.mnuUtTutorials.Name = "mnuUtTutorials"
        Me.mnuUtTutorials.SmallImage = Global.My.Resources.ImgMdiRibbon.UtTutorial
        resources.ApplyResources(Me.mnuUtTutorials, "mnuUtTutorials")
        Me.RibbonSeparator55.Name = "RibbonSeparator55"
        Me.mnuUtRateOnGoogle.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuUtRateOnGoogle.Image = Global.My.Resources.ImgMdiRibbon.UtRateOnGoogle
        Me.mnuUtRateOnGoogle.LargeImage = Global.My.Resources.ImgMdiRibbon.UtRateOnGoogle
        Me.mnuUtRateOnGoogle.Name = "mnuUtRateOnGoogle"
        Me.mnuUtRateOnGoogle.SmallImage = Global.My.Resources.ImgMdiRibbon.UtRateOnGoogle
        resources.ApplyResources(Me.mnuUtRateOnGoogle, "mnuUtRateOnGoogle")
        Me.RibbonSeparator56.Name = "RibbonSeparator56"
        Me.mnuUtAbout.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.mnuUtAbout.Image = Global.My.Resources.ImgMdiRibbon.About
        Me.mnuUtAbout.LargeImage = Global.My.Resources.ImgMdiRibbon.About
        Me.mnuUtAbout.Name = "mnuUtAbout"
        Me.mnuUtAbout.SmallImage = Global.My.Resources.ImgMdiRibbon.About
        resources.ApplyResources(Me.mnuUtAbout, "mnuUtAbout")
        Me.RibbonSeparator9.Name = "RibbonSeparator9"
        resources.ApplyResources(Me.RibbonSeparator9, "RibbonSeparator9")
        Me.RibbonSeparator7.Name = "RibbonSeparator7"
        resources.ApplyResources(Me.RibbonSeparator7, "RibbonSeparator7")
        Me.RibbonSeperator6.Name = "RibbonSeperator6"
        resources.ApplyResources(Me.RibbonSeperator6, "RibbonSeperator6")
        Me.RibbonSeparator10.Name = "RibbonSeparator10"
        resources.ApplyResources(Me.RibbonSeparator10, "RibbonSeparator10")
        Me.RibbonSeparator18.Name = "RibbonSeparator18"
        resources.ApplyResources(Me.RibbonSeparator18, "RibbonSeparator18")
        Me.RibbonSeparator2.Name = "RibbonSeparator2"
        resources.ApplyResources(Me.RibbonSeparator2, "RibbonSeparator2")
        Me.RibbonSeparator4.Name = "RibbonSeparator4"
        resources.ApplyResources(Me.RibbonSeparator4, "RibbonSeparator4")
        Me.RibbonSeparator8.Name = "RibbonSeparator8"
        resources.ApplyResources(Me.RibbonSeparator8, "RibbonSeparator8")
        Me.RibbonButton1.Image = CType(resources.GetObject("RibbonButton1.Image"), System.Drawing.Image)
        Me.RibbonButton1.LargeImage = CType(resources.GetObject("RibbonButton1.LargeImage"), System.Drawing.Image)
        Me.RibbonButton1.Name = "RibbonButton1"
        Me.RibbonButton1.SmallImage = CType(resources.GetObject("RibbonButton1.SmallImage"), System.Drawing.Image)
        Me.RibbonButton2.Image = CType(resources.GetObject("RibbonButton2.Image"), System.Drawing.Image)
        Me.RibbonButton2.LargeImage = CType(resources.GetObject("RibbonButton2.LargeImage"), System.Drawing.Image)
        Me.RibbonButton2.Name = "RibbonButton2"
        Me.RibbonButton2.SmallImage = CType(resources.GetObject("RibbonButton2.SmallImage"), System.Drawing.Image)
        Me.AllowDrop = True
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.DockPanel1)
        Me.Controls.Add(Me.Ribbon1)
        Me.Controls.Add(Me.pnlStatusbar)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.Name = "frmMdi"
        Me.pnlStatusbar.ResumeLayout(False)
        Me.tabStatusbar.ResumeLayout(False)
        Me.tbpGeneral.ResumeLayout(False)
        Me.tbpGeneral.PerformLayout()
        Me.StatusStripGeneral.ResumeLayout(False)
        Me.StatusStripGeneral.PerformLayout()
        Me.tbpCursor.ResumeLayout(False)
        Me.tbpCursor.PerformLayout()
        Me.StatusStripCursor.ResumeLayout(False)
        Me.StatusStripCursor.PerformLayout()
        Me.tbpMap.ResumeLayout(False)
        Me.tbpMap.PerformLayout()
        Me.StatusStripMap.ResumeLayout(False)
        Me.StatusStripMap.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
