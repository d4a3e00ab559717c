Namespace OkMap
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMdiUtGoogleMaps
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents mnuViewWaypoints As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewRoutes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewTracks As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewTracksPos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewWaypointsLab As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewRoutesLab As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewTracksLab As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewLine1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuViewMapIcons As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewMapComments As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewLine2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuViewVectData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewVectLab As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewLine3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuViewGridLatLon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewGridLatLonLab As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewGridAlt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewGridAltLab As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewLine4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuViewGeoRef As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewLine5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuViewThumbnail As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewLens As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewLine6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuViewAutoInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewLockObjOnMap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNavCenterMap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewRedraw As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents stsStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMdiUtGoogleMaps))
        Me.mnuViewWaypoints = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewRoutes = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewTracks = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewTracksPos = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewWaypointsLab = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewRoutesLab = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewTracksLab = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewLine1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuViewMapIcons = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewMapComments = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewLine2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuViewVectData = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewVectLab = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewLine3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuViewGridLatLon = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewGridLatLonLab = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewGridAlt = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewGridAltLab = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewLine4 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuViewGeoRef = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewLine5 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuViewThumbnail = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewLens = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewLine6 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuViewAutoInfo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewLockObjOnMap = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuNavCenterMap = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewRedraw = New System.Windows.Forms.ToolStripMenuItem
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.stsStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuViewWaypoints
        '
        Me.mnuViewWaypoints.Image = My.Resources.toolButtons.VisWpt
        resources.ApplyResources(Me.mnuViewWaypoints, "mnuViewWaypoints")
        Me.mnuViewWaypoints.Name = "mnuViewWaypoints"
        '
        'mnuViewRoutes
        '
        Me.mnuViewRoutes.Image = My.Resources.toolButtons.VisRou
        resources.ApplyResources(Me.mnuViewRoutes, "mnuViewRoutes")
        Me.mnuViewRoutes.Name = "mnuViewRoutes"
        '
        'mnuViewTracks
        '
        Me.mnuViewTracks.Image = My.Resources.toolButtons.VisTrk
        resources.ApplyResources(Me.mnuViewTracks, "mnuViewTracks")
        Me.mnuViewTracks.Name = "mnuViewTracks"
        '
        'mnuViewTracksPos
        '
        Me.mnuViewTracksPos.Image = My.Resources.toolButtons.VisTrkPos
        resources.ApplyResources(Me.mnuViewTracksPos, "mnuViewTracksPos")
        Me.mnuViewTracksPos.Name = "mnuViewTracksPos"
        '
        'mnuViewWaypointsLab
        '
        Me.mnuViewWaypointsLab.Image = My.Resources.toolButtons.VisWptLab
        resources.ApplyResources(Me.mnuViewWaypointsLab, "mnuViewWaypointsLab")
        Me.mnuViewWaypointsLab.Name = "mnuViewWaypointsLab"
        '
        'mnuViewRoutesLab
        '
        Me.mnuViewRoutesLab.Image = My.Resources.toolButtons.VisRouLab
        resources.ApplyResources(Me.mnuViewRoutesLab, "mnuViewRoutesLab")
        Me.mnuViewRoutesLab.Name = "mnuViewRoutesLab"
        '
        'mnuViewTracksLab
        '
        Me.mnuViewTracksLab.Image = My.Resources.toolButtons.VisTrkLab
        resources.ApplyResources(Me.mnuViewTracksLab, "mnuViewTracksLab")
        Me.mnuViewTracksLab.Name = "mnuViewTracksLab"
        '
        'mnuViewLine1
        '
        Me.mnuViewLine1.Name = "mnuViewLine1"
        resources.ApplyResources(Me.mnuViewLine1, "mnuViewLine1")
        '
        'mnuViewMapIcons
        '
        Me.mnuViewMapIcons.Image = My.Resources.toolButtons.VisMapIcon
        resources.ApplyResources(Me.mnuViewMapIcons, "mnuViewMapIcons")
        Me.mnuViewMapIcons.Name = "mnuViewMapIcons"
        '
        'mnuViewMapComments
        '
        Me.mnuViewMapComments.Image = My.Resources.toolButtons.VisMapComment
        resources.ApplyResources(Me.mnuViewMapComments, "mnuViewMapComments")
        Me.mnuViewMapComments.Name = "mnuViewMapComments"
        '
        'mnuViewLine2
        '
        Me.mnuViewLine2.Name = "mnuViewLine2"
        resources.ApplyResources(Me.mnuViewLine2, "mnuViewLine2")
        '
        'mnuViewVectData
        '
        Me.mnuViewVectData.Image = My.Resources.toolButtons.VisVct
        resources.ApplyResources(Me.mnuViewVectData, "mnuViewVectData")
        Me.mnuViewVectData.Name = "mnuViewVectData"
        '
        'mnuViewVectLab
        '
        Me.mnuViewVectLab.Image = My.Resources.toolButtons.VisVctLab
        resources.ApplyResources(Me.mnuViewVectLab, "mnuViewVectLab")
        Me.mnuViewVectLab.Name = "mnuViewVectLab"
        '
        'mnuViewLine3
        '
        Me.mnuViewLine3.Name = "mnuViewLine3"
        resources.ApplyResources(Me.mnuViewLine3, "mnuViewLine3")
        '
        'mnuViewGridLatLon
        '
        Me.mnuViewGridLatLon.Image = My.Resources.toolButtons.VisGridLatLon
        resources.ApplyResources(Me.mnuViewGridLatLon, "mnuViewGridLatLon")
        Me.mnuViewGridLatLon.Name = "mnuViewGridLatLon"
        '
        'mnuViewGridLatLonLab
        '
        Me.mnuViewGridLatLonLab.Image = My.Resources.toolButtons.VisGridLatLonLab
        resources.ApplyResources(Me.mnuViewGridLatLonLab, "mnuViewGridLatLonLab")
        Me.mnuViewGridLatLonLab.Name = "mnuViewGridLatLonLab"
        '
        'mnuViewGridAlt
        '
        Me.mnuViewGridAlt.Image = My.Resources.toolButtons.VisGridAlt
        resources.ApplyResources(Me.mnuViewGridAlt, "mnuViewGridAlt")
        Me.mnuViewGridAlt.Name = "mnuViewGridAlt"
        '
        'mnuViewGridAltLab
        '
        Me.mnuViewGridAltLab.Image = My.Resources.toolButtons.VisGridAltLab
        resources.ApplyResources(Me.mnuViewGridAltLab, "mnuViewGridAltLab")
        Me.mnuViewGridAltLab.Name = "mnuViewGridAltLab"
        '
        'mnuViewLine4
        '
        Me.mnuViewLine4.Name = "mnuViewLine4"
        resources.ApplyResources(Me.mnuViewLine4, "mnuViewLine4")
        '
        'mnuViewGeoRef
        '
        Me.mnuViewGeoRef.Image = My.Resources.toolButtons.VisGeoRef
        resources.ApplyResources(Me.mnuViewGeoRef, "mnuViewGeoRef")
        Me.mnuViewGeoRef.Name = "mnuViewGeoRef"
        '
        'mnuViewLine5
        '
        Me.mnuViewLine5.Name = "mnuViewLine5"
        resources.ApplyResources(Me.mnuViewLine5, "mnuViewLine5")
        '
        'mnuViewThumbnail
        '
        Me.mnuViewThumbnail.Image = My.Resources.toolButtons.VisThumb
        resources.ApplyResources(Me.mnuViewThumbnail, "mnuViewThumbnail")
        Me.mnuViewThumbnail.Name = "mnuViewThumbnail"
        '
        'mnuViewLens
        '
        Me.mnuViewLens.Image = My.Resources.toolButtons.VisLens
        resources.ApplyResources(Me.mnuViewLens, "mnuViewLens")
        Me.mnuViewLens.Name = "mnuViewLens"
        '
        'mnuViewLine6
        '
        Me.mnuViewLine6.Name = "mnuViewLine6"
        resources.ApplyResources(Me.mnuViewLine6, "mnuViewLine6")
        '
        'mnuViewAutoInfo
        '
        Me.mnuViewAutoInfo.Image = My.Resources.toolButtons.VisAutoInfo
        resources.ApplyResources(Me.mnuViewAutoInfo, "mnuViewAutoInfo")
        Me.mnuViewAutoInfo.Name = "mnuViewAutoInfo"
        '
        'mnuViewLockObjOnMap
        '
        Me.mnuViewLockObjOnMap.Image = My.Resources.toolButtons.VisLockObj
        resources.ApplyResources(Me.mnuViewLockObjOnMap, "mnuViewLockObjOnMap")
        Me.mnuViewLockObjOnMap.Name = "mnuViewLockObjOnMap"
        '
        'mnuNavCenterMap
        '
        Me.mnuNavCenterMap.Image = My.Resources.toolButtons.NavCenterMap
        resources.ApplyResources(Me.mnuNavCenterMap, "mnuNavCenterMap")
        Me.mnuNavCenterMap.Name = "mnuNavCenterMap"
        '
        'mnuViewRedraw
        '
        Me.mnuViewRedraw.Image = My.Resources.toolButtons.Redraw
        resources.ApplyResources(Me.mnuViewRedraw, "mnuViewRedraw")
        Me.mnuViewRedraw.Name = "mnuViewRedraw"
        '
        'WebBrowser1
        '
        resources.ApplyResources(Me.WebBrowser1, "WebBrowser1")
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stsStatus})
        resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
        Me.StatusStrip1.Name = "StatusStrip1"
        '
        'stsStatus
        '
        Me.stsStatus.Name = "stsStatus"
        resources.ApplyResources(Me.stsStatus, "stsStatus")
        '
        'frmMdiUtGoogleMaps
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Name = "frmMdiUtGoogleMaps"
        Me.ShowInTaskbar = False
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
