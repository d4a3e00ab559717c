<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmMap3D
    Inherits WinForm.FormPlus

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMap3D))
        Me.ElementHost1 = New System.Windows.Forms.Integration.ElementHost()
        Me.TabControl1 = New WinForm.TabControlPlus()
        Me.tabCamera = New System.Windows.Forms.TabPage()
        Me.trbFOV = New System.Windows.Forms.TrackBar()
        Me.lblFOV = New System.Windows.Forms.Label()
        Me.btnViewLeft = New System.Windows.Forms.Button()
        Me.btnViewRight = New System.Windows.Forms.Button()
        Me.btnViewBack = New System.Windows.Forms.Button()
        Me.btnViewFront = New System.Windows.Forms.Button()
        Me.btnViewTop = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnOrientNorth = New System.Windows.Forms.Button()
        Me.btnZoomOut = New System.Windows.Forms.Button()
        Me.btnZoomIn = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnZoomExtents = New System.Windows.Forms.Button()
        Me.tabTerrainMesh = New System.Windows.Forms.TabPage()
        Me.trbIlluminationIntensity = New System.Windows.Forms.TrackBar()
        Me.lblIlluminationIntensity = New System.Windows.Forms.Label()
        Me.trbZExaggeration = New System.Windows.Forms.TrackBar()
        Me.lblZExaggeration = New System.Windows.Forms.Label()
        Me.trbMapOpacity = New System.Windows.Forms.TrackBar()
        Me.lblMapOpacity = New System.Windows.Forms.Label()
        Me.tabData = New System.Windows.Forms.TabPage()
        Me.chkShowGridMetricLab = New System.Windows.Forms.CheckBox()
        Me.chkShowGridMetric = New System.Windows.Forms.CheckBox()
        Me.chkShowGridLatLonLab = New System.Windows.Forms.CheckBox()
        Me.chkShowGridLatLon = New System.Windows.Forms.CheckBox()
        Me.chkTracks = New System.Windows.Forms.CheckBox()
        Me.chkWaypoints = New System.Windows.Forms.CheckBox()
        Me.tabView = New System.Windows.Forms.TabPage()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnCopyToClipboard = New System.Windows.Forms.Button()
        Me.chkShowCameraInfo = New System.Windows.Forms.CheckBox()
        Me.chkShowFPS = New System.Windows.Forms.CheckBox()
        Me.chkShowAxes = New System.Windows.Forms.CheckBox()
        Me.chkShowViewCube = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.StatusStripCursor = New System.Windows.Forms.StatusStrip()
        Me.stsLblCoordinates = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stsLblCoordinates2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stsLblCoordinates3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stsLblElevation = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TabControl1.SuspendLayout()
        Me.tabCamera.SuspendLayout()
        CType(Me.trbFOV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabTerrainMesh.SuspendLayout()
        CType(Me.trbIlluminationIntensity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trbZExaggeration, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trbMapOpacity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabData.SuspendLayout()
        Me.tabView.SuspendLayout()
        Me.StatusStripCursor.SuspendLayout()
        Me.SuspendLayout()
        '
        'ElementHost1
        '
        resources.ApplyResources(Me.ElementHost1, "ElementHost1")
        Me.ElementHost1.BackColor = System.Drawing.Color.Transparent
        Me.ElementHost1.Name = "ElementHost1"
        Me.ElementHost1.Child = Nothing
        '
        'TabControl1
        '
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Controls.Add(Me.tabCamera)
        Me.TabControl1.Controls.Add(Me.tabTerrainMesh)
        Me.TabControl1.Controls.Add(Me.tabData)
        Me.TabControl1.Controls.Add(Me.tabView)
        Me.TabControl1.FlatButtons = True
        Me.TabControl1.HotTrack = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.TabBackColor = System.Drawing.Color.Empty
        Me.TabControl1.TabForeColor = System.Drawing.Color.Empty
        Me.TabControl1.TabHotBackColor = System.Drawing.Color.Empty
        Me.TabControl1.TabPageBorderColor = System.Drawing.Color.Empty
        Me.TabControl1.TabSelectedBackColor = System.Drawing.Color.Empty
        '
        'tabCamera
        '
        Me.tabCamera.BackColor = System.Drawing.SystemColors.Control
        Me.tabCamera.Controls.Add(Me.trbFOV)
        Me.tabCamera.Controls.Add(Me.lblFOV)
        Me.tabCamera.Controls.Add(Me.btnViewLeft)
        Me.tabCamera.Controls.Add(Me.btnViewRight)
        Me.tabCamera.Controls.Add(Me.btnViewBack)
        Me.tabCamera.Controls.Add(Me.btnViewFront)
        Me.tabCamera.Controls.Add(Me.btnViewTop)
        Me.tabCamera.Controls.Add(Me.Label2)
        Me.tabCamera.Controls.Add(Me.btnOrientNorth)
        Me.tabCamera.Controls.Add(Me.btnZoomOut)
        Me.tabCamera.Controls.Add(Me.btnZoomIn)
        Me.tabCamera.Controls.Add(Me.Label1)
        Me.tabCamera.Controls.Add(Me.btnZoomExtents)
        resources.ApplyResources(Me.tabCamera, "tabCamera")
        Me.tabCamera.Name = "tabCamera"
        '
        'trbFOV
        '
        resources.ApplyResources(Me.trbFOV, "trbFOV")
        Me.trbFOV.Maximum = 75
        Me.trbFOV.Minimum = 30
        Me.trbFOV.Name = "trbFOV"
        Me.trbFOV.TickFrequency = 10
        Me.ToolTip1.SetToolTip(Me.trbFOV, resources.GetString("trbFOV.ToolTip"))
        Me.trbFOV.Value = 45
        '
        'lblFOV
        '
        resources.ApplyResources(Me.lblFOV, "lblFOV")
        Me.lblFOV.Name = "lblFOV"
        '
        'btnViewLeft
        '
        Me.btnViewLeft.BackColor = System.Drawing.Color.Transparent
        Me.btnViewLeft.FlatAppearance.BorderSize = 0
        resources.ApplyResources(Me.btnViewLeft, "btnViewLeft")
        Me.btnViewLeft.Image = Global.XsdPreferences.My.Resources.imgMap3D.ViewL
        Me.btnViewLeft.Name = "btnViewLeft"
        Me.ToolTip1.SetToolTip(Me.btnViewLeft, resources.GetString("btnViewLeft.ToolTip"))
        Me.btnViewLeft.UseVisualStyleBackColor = False
        '
        'btnViewRight
        '
        Me.btnViewRight.BackColor = System.Drawing.Color.Transparent
        Me.btnViewRight.FlatAppearance.BorderSize = 0
        resources.ApplyResources(Me.btnViewRight, "btnViewRight")
        Me.btnViewRight.Image = Global.XsdPreferences.My.Resources.imgMap3D.ViewR
        Me.btnViewRight.Name = "btnViewRight"
        Me.ToolTip1.SetToolTip(Me.btnViewRight, resources.GetString("btnViewRight.ToolTip"))
        Me.btnViewRight.UseVisualStyleBackColor = False
        '
        'btnViewBack
        '
        Me.btnViewBack.BackColor = System.Drawing.Color.Transparent
        Me.btnViewBack.FlatAppearance.BorderSize = 0
        resources.ApplyResources(Me.btnViewBack, "btnViewBack")
        Me.btnViewBack.Image = Global.XsdPreferences.My.Resources.imgMap3D.ViewB
        Me.btnViewBack.Name = "btnViewBack"
        Me.ToolTip1.SetToolTip(Me.btnViewBack, resources.GetString("btnViewBack.ToolTip"))
        Me.btnViewBack.UseVisualStyleBackColor = False
        '
        'btnViewFront
        '
        Me.btnViewFront.BackColor = System.Drawing.Color.Transparent
        Me.btnViewFront.FlatAppearance.BorderSize = 0
        resources.ApplyResources(Me.btnViewFront, "btnViewFront")
        Me.btnViewFront.Image = Global.XsdPreferences.My.Resources.imgMap3D.ViewF
        Me.btnViewFront.Name = "btnViewFront"
        Me.ToolTip1.SetToolTip(Me.btnViewFront, resources.GetString("btnViewFront.ToolTip"))
        Me.btnViewFront.UseVisualStyleBackColor = False
        '
        'btnViewTop
        '
        Me.btnViewTop.BackColor = System.Drawing.Color.Transparent
        Me.btnViewTop.FlatAppearance.BorderSize = 0
        resources.ApplyResources(Me.btnViewTop, "btnViewTop")
        Me.btnViewTop.Image = Global.XsdPreferences.My.Resources.imgMap3D.ViewT
        Me.btnViewTop.Name = "btnViewTop"
        Me.ToolTip1.SetToolTip(Me.btnViewTop, resources.GetString("btnViewTop.ToolTip"))
        Me.btnViewTop.UseVisualStyleBackColor = False
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'btnOrientNorth
        '
        Me.btnOrientNorth.BackColor = System.Drawing.Color.Transparent
        Me.btnOrientNorth.FlatAppearance.BorderSize = 0
        resources.ApplyResources(Me.btnOrientNorth, "btnOrientNorth")
        Me.btnOrientNorth.Image = Global.XsdPreferences.My.Resources.imgMap3D.OrientNorth
        Me.btnOrientNorth.Name = "btnOrientNorth"
        Me.ToolTip1.SetToolTip(Me.btnOrientNorth, resources.GetString("btnOrientNorth.ToolTip"))
        Me.btnOrientNorth.UseVisualStyleBackColor = False
        '
        'btnZoomOut
        '
        Me.btnZoomOut.BackColor = System.Drawing.Color.Transparent
        Me.btnZoomOut.FlatAppearance.BorderSize = 0
        resources.ApplyResources(Me.btnZoomOut, "btnZoomOut")
        Me.btnZoomOut.Image = Global.XsdPreferences.My.Resources.imgMap3D.Minus
        Me.btnZoomOut.Name = "btnZoomOut"
        Me.ToolTip1.SetToolTip(Me.btnZoomOut, resources.GetString("btnZoomOut.ToolTip"))
        Me.btnZoomOut.UseVisualStyleBackColor = False
        '
        'btnZoomIn
        '
        Me.btnZoomIn.BackColor = System.Drawing.Color.Transparent
        Me.btnZoomIn.FlatAppearance.BorderSize = 0
        resources.ApplyResources(Me.btnZoomIn, "btnZoomIn")
        Me.btnZoomIn.Image = Global.XsdPreferences.My.Resources.imgMap3D.Plus
        Me.btnZoomIn.Name = "btnZoomIn"
        Me.ToolTip1.SetToolTip(Me.btnZoomIn, resources.GetString("btnZoomIn.ToolTip"))
        Me.btnZoomIn.UseVisualStyleBackColor = False
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'btnZoomExtents
        '
        Me.btnZoomExtents.BackColor = System.Drawing.Color.Transparent
        Me.btnZoomExtents.FlatAppearance.BorderSize = 0
        resources.ApplyResources(Me.btnZoomExtents, "btnZoomExtents")
        Me.btnZoomExtents.Image = Global.XsdPreferences.My.Resources.imgMap3D.ZoomExtents
        Me.btnZoomExtents.Name = "btnZoomExtents"
        Me.ToolTip1.SetToolTip(Me.btnZoomExtents, resources.GetString("btnZoomExtents.ToolTip"))
        Me.btnZoomExtents.UseVisualStyleBackColor = False
        '
        'tabTerrainMesh
        '
        Me.tabTerrainMesh.BackColor = System.Drawing.SystemColors.Control
        Me.tabTerrainMesh.Controls.Add(Me.trbIlluminationIntensity)
        Me.tabTerrainMesh.Controls.Add(Me.lblIlluminationIntensity)
        Me.tabTerrainMesh.Controls.Add(Me.trbZExaggeration)
        Me.tabTerrainMesh.Controls.Add(Me.lblZExaggeration)
        Me.tabTerrainMesh.Controls.Add(Me.trbMapOpacity)
        Me.tabTerrainMesh.Controls.Add(Me.lblMapOpacity)
        resources.ApplyResources(Me.tabTerrainMesh, "tabTerrainMesh")
        Me.tabTerrainMesh.Name = "tabTerrainMesh"
        '
        'trbIlluminationIntensity
        '
        Me.trbIlluminationIntensity.LargeChange = 20
        resources.ApplyResources(Me.trbIlluminationIntensity, "trbIlluminationIntensity")
        Me.trbIlluminationIntensity.Maximum = 100
        Me.trbIlluminationIntensity.Name = "trbIlluminationIntensity"
        Me.trbIlluminationIntensity.SmallChange = 10
        Me.trbIlluminationIntensity.TickFrequency = 10
        Me.ToolTip1.SetToolTip(Me.trbIlluminationIntensity, resources.GetString("trbIlluminationIntensity.ToolTip"))
        Me.trbIlluminationIntensity.Value = 50
        '
        'lblIlluminationIntensity
        '
        resources.ApplyResources(Me.lblIlluminationIntensity, "lblIlluminationIntensity")
        Me.lblIlluminationIntensity.Name = "lblIlluminationIntensity"
        '
        'trbZExaggeration
        '
        Me.trbZExaggeration.LargeChange = 20
        resources.ApplyResources(Me.trbZExaggeration, "trbZExaggeration")
        Me.trbZExaggeration.Maximum = 500
        Me.trbZExaggeration.Minimum = 10
        Me.trbZExaggeration.Name = "trbZExaggeration"
        Me.trbZExaggeration.SmallChange = 10
        Me.trbZExaggeration.TickFrequency = 50
        Me.ToolTip1.SetToolTip(Me.trbZExaggeration, resources.GetString("trbZExaggeration.ToolTip"))
        Me.trbZExaggeration.Value = 100
        '
        'lblZExaggeration
        '
        resources.ApplyResources(Me.lblZExaggeration, "lblZExaggeration")
        Me.lblZExaggeration.Name = "lblZExaggeration"
        '
        'trbMapOpacity
        '
        Me.trbMapOpacity.LargeChange = 20
        resources.ApplyResources(Me.trbMapOpacity, "trbMapOpacity")
        Me.trbMapOpacity.Maximum = 100
        Me.trbMapOpacity.Name = "trbMapOpacity"
        Me.trbMapOpacity.SmallChange = 10
        Me.trbMapOpacity.TickFrequency = 10
        Me.ToolTip1.SetToolTip(Me.trbMapOpacity, resources.GetString("trbMapOpacity.ToolTip"))
        Me.trbMapOpacity.Value = 100
        '
        'lblMapOpacity
        '
        resources.ApplyResources(Me.lblMapOpacity, "lblMapOpacity")
        Me.lblMapOpacity.Name = "lblMapOpacity"
        '
        'tabData
        '
        Me.tabData.BackColor = System.Drawing.SystemColors.Control
        Me.tabData.Controls.Add(Me.chkShowGridMetricLab)
        Me.tabData.Controls.Add(Me.chkShowGridMetric)
        Me.tabData.Controls.Add(Me.chkShowGridLatLonLab)
        Me.tabData.Controls.Add(Me.chkShowGridLatLon)
        Me.tabData.Controls.Add(Me.chkTracks)
        Me.tabData.Controls.Add(Me.chkWaypoints)
        resources.ApplyResources(Me.tabData, "tabData")
        Me.tabData.Name = "tabData"
        '
        'chkShowGridMetricLab
        '
        resources.ApplyResources(Me.chkShowGridMetricLab, "chkShowGridMetricLab")
        Me.chkShowGridMetricLab.Name = "chkShowGridMetricLab"
        Me.ToolTip1.SetToolTip(Me.chkShowGridMetricLab, resources.GetString("chkShowGridMetricLab.ToolTip"))
        Me.chkShowGridMetricLab.UseVisualStyleBackColor = True
        '
        'chkShowGridMetric
        '
        resources.ApplyResources(Me.chkShowGridMetric, "chkShowGridMetric")
        Me.chkShowGridMetric.Name = "chkShowGridMetric"
        Me.ToolTip1.SetToolTip(Me.chkShowGridMetric, resources.GetString("chkShowGridMetric.ToolTip"))
        Me.chkShowGridMetric.UseVisualStyleBackColor = True
        '
        'chkShowGridLatLonLab
        '
        resources.ApplyResources(Me.chkShowGridLatLonLab, "chkShowGridLatLonLab")
        Me.chkShowGridLatLonLab.Name = "chkShowGridLatLonLab"
        Me.ToolTip1.SetToolTip(Me.chkShowGridLatLonLab, resources.GetString("chkShowGridLatLonLab.ToolTip"))
        Me.chkShowGridLatLonLab.UseVisualStyleBackColor = True
        '
        'chkShowGridLatLon
        '
        resources.ApplyResources(Me.chkShowGridLatLon, "chkShowGridLatLon")
        Me.chkShowGridLatLon.Name = "chkShowGridLatLon"
        Me.ToolTip1.SetToolTip(Me.chkShowGridLatLon, resources.GetString("chkShowGridLatLon.ToolTip"))
        Me.chkShowGridLatLon.UseVisualStyleBackColor = True
        '
        'chkTracks
        '
        resources.ApplyResources(Me.chkTracks, "chkTracks")
        Me.chkTracks.Name = "chkTracks"
        Me.ToolTip1.SetToolTip(Me.chkTracks, resources.GetString("chkTracks.ToolTip"))
        Me.chkTracks.UseVisualStyleBackColor = True
        '
        'chkWaypoints
        '
        resources.ApplyResources(Me.chkWaypoints, "chkWaypoints")
        Me.chkWaypoints.Name = "chkWaypoints"
        Me.ToolTip1.SetToolTip(Me.chkWaypoints, resources.GetString("chkWaypoints.ToolTip"))
        Me.chkWaypoints.UseVisualStyleBackColor = True
        '
        'tabView
        '
        Me.tabView.BackColor = System.Drawing.SystemColors.Control
        Me.tabView.Controls.Add(Me.Label3)
        Me.tabView.Controls.Add(Me.btnCopyToClipboard)
        Me.tabView.Controls.Add(Me.chkShowCameraInfo)
        Me.tabView.Controls.Add(Me.chkShowFPS)
        Me.tabView.Controls.Add(Me.chkShowAxes)
        Me.tabView.Controls.Add(Me.chkShowViewCube)
        resources.ApplyResources(Me.tabView, "tabView")
        Me.tabView.Name = "tabView"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'btnCopyToClipboard
        '
        Me.btnCopyToClipboard.BackColor = System.Drawing.Color.Transparent
        Me.btnCopyToClipboard.FlatAppearance.BorderSize = 0
        resources.ApplyResources(Me.btnCopyToClipboard, "btnCopyToClipboard")
        Me.btnCopyToClipboard.Image = Global.XsdPreferences.My.Resources.imgMap3D.Clipboard
        Me.btnCopyToClipboard.Name = "btnCopyToClipboard"
        Me.ToolTip1.SetToolTip(Me.btnCopyToClipboard, resources.GetString("btnCopyToClipboard.ToolTip"))
        Me.btnCopyToClipboard.UseVisualStyleBackColor = False
        '
        'chkShowCameraInfo
        '
        resources.ApplyResources(Me.chkShowCameraInfo, "chkShowCameraInfo")
        Me.chkShowCameraInfo.Name = "chkShowCameraInfo"
        Me.ToolTip1.SetToolTip(Me.chkShowCameraInfo, resources.GetString("chkShowCameraInfo.ToolTip"))
        Me.chkShowCameraInfo.UseVisualStyleBackColor = True
        '
        'chkShowFPS
        '
        resources.ApplyResources(Me.chkShowFPS, "chkShowFPS")
        Me.chkShowFPS.Name = "chkShowFPS"
        Me.ToolTip1.SetToolTip(Me.chkShowFPS, resources.GetString("chkShowFPS.ToolTip"))
        Me.chkShowFPS.UseVisualStyleBackColor = True
        '
        'chkShowAxes
        '
        resources.ApplyResources(Me.chkShowAxes, "chkShowAxes")
        Me.chkShowAxes.Name = "chkShowAxes"
        Me.ToolTip1.SetToolTip(Me.chkShowAxes, resources.GetString("chkShowAxes.ToolTip"))
        Me.chkShowAxes.UseVisualStyleBackColor = True
        '
        'chkShowViewCube
        '
        resources.ApplyResources(Me.chkShowViewCube, "chkShowViewCube")
        Me.chkShowViewCube.Name = "chkShowViewCube"
        Me.ToolTip1.SetToolTip(Me.chkShowViewCube, resources.GetString("chkShowViewCube.ToolTip"))
        Me.chkShowViewCube.UseVisualStyleBackColor = True
        '
        'StatusStripCursor
        '
        Me.StatusStripCursor.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stsLblCoordinates, Me.stsLblCoordinates2, Me.stsLblCoordinates3, Me.stsLblElevation})
        resources.ApplyResources(Me.StatusStripCursor, "StatusStripCursor")
        Me.StatusStripCursor.Name = "StatusStripCursor"
        '
        'stsLblCoordinates
        '
        resources.ApplyResources(Me.stsLblCoordinates, "stsLblCoordinates")
        Me.stsLblCoordinates.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stsLblCoordinates.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.stsLblCoordinates.Name = "stsLblCoordinates"
        '
        'stsLblCoordinates2
        '
        resources.ApplyResources(Me.stsLblCoordinates2, "stsLblCoordinates2")
        Me.stsLblCoordinates2.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stsLblCoordinates2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.stsLblCoordinates2.Name = "stsLblCoordinates2"
        '
        'stsLblCoordinates3
        '
        resources.ApplyResources(Me.stsLblCoordinates3, "stsLblCoordinates3")
        Me.stsLblCoordinates3.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stsLblCoordinates3.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.stsLblCoordinates3.Name = "stsLblCoordinates3"
        '
        'stsLblElevation
        '
        resources.ApplyResources(Me.stsLblElevation, "stsLblElevation")
        Me.stsLblElevation.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stsLblElevation.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.stsLblElevation.Name = "stsLblElevation"
        '
        'frmMap3D
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.StatusStripCursor)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ElementHost1)
        Me.KeyPreview = True
        Me.Name = "frmMap3D"
        Me.TabControl1.ResumeLayout(False)
        Me.tabCamera.ResumeLayout(False)
        Me.tabCamera.PerformLayout()
        CType(Me.trbFOV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabTerrainMesh.ResumeLayout(False)
        Me.tabTerrainMesh.PerformLayout()
        CType(Me.trbIlluminationIntensity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trbZExaggeration, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trbMapOpacity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabData.ResumeLayout(False)
        Me.tabData.PerformLayout()
        Me.tabView.ResumeLayout(False)
        Me.tabView.PerformLayout()
        Me.StatusStripCursor.ResumeLayout(False)
        Me.StatusStripCursor.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ElementHost1 As System.Windows.Forms.Integration.ElementHost
    Friend WithEvents TabControl1 As WinForm.TabControlPlus
    Friend WithEvents tabCamera As System.Windows.Forms.TabPage
    Friend WithEvents btnZoomExtents As System.Windows.Forms.Button
    Friend WithEvents tabTerrainMesh As System.Windows.Forms.TabPage
    Friend WithEvents tabData As System.Windows.Forms.TabPage
    Friend WithEvents tabView As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnOrientNorth As System.Windows.Forms.Button
    Friend WithEvents btnZoomOut As System.Windows.Forms.Button
    Friend WithEvents btnZoomIn As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnViewLeft As System.Windows.Forms.Button
    Friend WithEvents btnViewRight As System.Windows.Forms.Button
    Friend WithEvents btnViewBack As System.Windows.Forms.Button
    Friend WithEvents btnViewFront As System.Windows.Forms.Button
    Friend WithEvents btnViewTop As System.Windows.Forms.Button
    Friend WithEvents lblFOV As System.Windows.Forms.Label
    Friend WithEvents trbFOV As System.Windows.Forms.TrackBar
    Friend WithEvents chkShowGridLatLonLab As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowGridLatLon As System.Windows.Forms.CheckBox
    Friend WithEvents chkTracks As System.Windows.Forms.CheckBox
    Friend WithEvents chkWaypoints As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowGridMetricLab As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowGridMetric As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents chkShowAxes As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowViewCube As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowCameraInfo As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowFPS As System.Windows.Forms.CheckBox
    Friend WithEvents trbMapOpacity As System.Windows.Forms.TrackBar
    Friend WithEvents lblMapOpacity As System.Windows.Forms.Label
    Friend WithEvents trbZExaggeration As System.Windows.Forms.TrackBar
    Friend WithEvents lblZExaggeration As System.Windows.Forms.Label
    Friend WithEvents trbIlluminationIntensity As System.Windows.Forms.TrackBar
    Friend WithEvents lblIlluminationIntensity As System.Windows.Forms.Label
    Friend WithEvents StatusStripCursor As System.Windows.Forms.StatusStrip
    Friend WithEvents stsLblCoordinates As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stsLblCoordinates2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stsLblCoordinates3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stsLblElevation As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnCopyToClipboard As System.Windows.Forms.Button
End Class
