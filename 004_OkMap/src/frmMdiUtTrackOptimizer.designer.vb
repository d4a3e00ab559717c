Partial Friend Class frmMdiUtTrackOptimizer
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMdiUtTrackOptimizer))
        Me.grpBottom = New System.Windows.Forms.GroupBox()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdCopyToClipboard = New System.Windows.Forms.Button()
        Me.cmdOptimize = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.lblTrackLineColor = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdTrackLineColorSelect = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTrackNamePrefix = New System.Windows.Forms.TextBox()
        Me.chkTrackMergeSegments = New System.Windows.Forms.CheckBox()
        Me.chkSimplifyTrack = New System.Windows.Forms.CheckBox()
        Me.chkTrackRemovePointClusters = New System.Windows.Forms.CheckBox()
        Me.chkTrackRemoveSpikes = New System.Windows.Forms.CheckBox()
        Me.chkTrackSmoothing = New System.Windows.Forms.CheckBox()
        Me.numTrackSimplifyMaxPoints = New System.Windows.Forms.NumericUpDown()
        Me.Label286 = New System.Windows.Forms.Label()
        Me.lblClusterRayUM = New System.Windows.Forms.Label()
        Me.numTrackClusterRay = New System.Windows.Forms.NumericUpDown()
        Me.numTrackClusterPoints = New System.Windows.Forms.NumericUpDown()
        Me.cboTrackSmoothingPoints = New System.Windows.Forms.ComboBox()
        Me.Label223 = New System.Windows.Forms.Label()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.txtInfo = New System.Windows.Forms.TextBox()
        Me.chkAltitudeSmoothing = New System.Windows.Forms.CheckBox()
        Me.cboAltitudeSmoothingPoints = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmdTrackLineColorReset = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.numTrackSimplifyTolerance = New System.Windows.Forms.NumericUpDown()
        Me.Label289 = New System.Windows.Forms.Label()
        Me.chkTrackSimplifyMaxPoints = New System.Windows.Forms.CheckBox()
        Me.cmdSaveParameters = New System.Windows.Forms.Button()
        Me.cmdRestoreParameters = New System.Windows.Forms.Button()
        Me.cmdDefaultParameters = New System.Windows.Forms.Button()
        Me.chkDensifyTrack = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.numTrackPointsSpacing = New System.Windows.Forms.NumericUpDown()
        Me.lblTrackPointsSpacingUM = New System.Windows.Forms.Label()
        Me.grpBottom.SuspendLayout()
        CType(Me.numTrackSimplifyMaxPoints, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTrackClusterRay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTrackClusterPoints, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTrackSimplifyTolerance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numTrackPointsSpacing, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpBottom
        '
        resources.ApplyResources(Me.grpBottom, "grpBottom")
        Me.grpBottom.Controls.Add(Me.cmdOk)
        Me.grpBottom.Controls.Add(Me.cmdCopyToClipboard)
        Me.grpBottom.Controls.Add(Me.cmdOptimize)
        Me.grpBottom.Controls.Add(Me.cmdClose)
        Me.grpBottom.Name = "grpBottom"
        Me.grpBottom.TabStop = False
        '
        'cmdOk
        '
        resources.ApplyResources(Me.cmdOk, "cmdOk")
        Me.cmdOk.Name = "cmdOk"
        '
        'cmdCopyToClipboard
        '
        resources.ApplyResources(Me.cmdCopyToClipboard, "cmdCopyToClipboard")
        Me.cmdCopyToClipboard.Name = "cmdCopyToClipboard"
        '
        'cmdOptimize
        '
        resources.ApplyResources(Me.cmdOptimize, "cmdOptimize")
        Me.cmdOptimize.Name = "cmdOptimize"
        '
        'cmdClose
        '
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'lblTrackLineColor
        '
        resources.ApplyResources(Me.lblTrackLineColor, "lblTrackLineColor")
        Me.lblTrackLineColor.Name = "lblTrackLineColor"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'cmdTrackLineColorSelect
        '
        resources.ApplyResources(Me.cmdTrackLineColorSelect, "cmdTrackLineColorSelect")
        Me.cmdTrackLineColorSelect.Name = "cmdTrackLineColorSelect"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtTrackNamePrefix
        '
        resources.ApplyResources(Me.txtTrackNamePrefix, "txtTrackNamePrefix")
        Me.txtTrackNamePrefix.Name = "txtTrackNamePrefix"
        '
        'chkTrackMergeSegments
        '
        resources.ApplyResources(Me.chkTrackMergeSegments, "chkTrackMergeSegments")
        Me.chkTrackMergeSegments.Name = "chkTrackMergeSegments"
        Me.chkTrackMergeSegments.UseVisualStyleBackColor = True
        '
        'chkSimplifyTrack
        '
        resources.ApplyResources(Me.chkSimplifyTrack, "chkSimplifyTrack")
        Me.chkSimplifyTrack.Name = "chkSimplifyTrack"
        Me.chkSimplifyTrack.UseVisualStyleBackColor = True
        '
        'chkTrackRemovePointClusters
        '
        resources.ApplyResources(Me.chkTrackRemovePointClusters, "chkTrackRemovePointClusters")
        Me.chkTrackRemovePointClusters.Name = "chkTrackRemovePointClusters"
        Me.chkTrackRemovePointClusters.UseVisualStyleBackColor = True
        '
        'chkTrackRemoveSpikes
        '
        resources.ApplyResources(Me.chkTrackRemoveSpikes, "chkTrackRemoveSpikes")
        Me.chkTrackRemoveSpikes.Name = "chkTrackRemoveSpikes"
        Me.chkTrackRemoveSpikes.UseVisualStyleBackColor = True
        '
        'chkTrackSmoothing
        '
        resources.ApplyResources(Me.chkTrackSmoothing, "chkTrackSmoothing")
        Me.chkTrackSmoothing.Name = "chkTrackSmoothing"
        Me.chkTrackSmoothing.UseVisualStyleBackColor = True
        '
        'numTrackSimplifyMaxPoints
        '
        Me.numTrackSimplifyMaxPoints.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        resources.ApplyResources(Me.numTrackSimplifyMaxPoints, "numTrackSimplifyMaxPoints")
        Me.numTrackSimplifyMaxPoints.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numTrackSimplifyMaxPoints.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numTrackSimplifyMaxPoints.Name = "numTrackSimplifyMaxPoints"
        Me.numTrackSimplifyMaxPoints.Value = New Decimal(New Integer() {250, 0, 0, 0})
        '
        'Label286
        '
        resources.ApplyResources(Me.Label286, "Label286")
        Me.Label286.Name = "Label286"
        '
        'lblClusterRayUM
        '
        resources.ApplyResources(Me.lblClusterRayUM, "lblClusterRayUM")
        Me.lblClusterRayUM.Name = "lblClusterRayUM"
        '
        'numTrackClusterRay
        '
        resources.ApplyResources(Me.numTrackClusterRay, "numTrackClusterRay")
        Me.numTrackClusterRay.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.numTrackClusterRay.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numTrackClusterRay.Name = "numTrackClusterRay"
        Me.numTrackClusterRay.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'numTrackClusterPoints
        '
        resources.ApplyResources(Me.numTrackClusterPoints, "numTrackClusterPoints")
        Me.numTrackClusterPoints.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numTrackClusterPoints.Minimum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.numTrackClusterPoints.Name = "numTrackClusterPoints"
        Me.numTrackClusterPoints.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'cboTrackSmoothingPoints
        '
        Me.cboTrackSmoothingPoints.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboTrackSmoothingPoints, "cboTrackSmoothingPoints")
        Me.cboTrackSmoothingPoints.Name = "cboTrackSmoothingPoints"
        '
        'Label223
        '
        resources.ApplyResources(Me.Label223, "Label223")
        Me.Label223.Name = "Label223"
        '
        'txtInfo
        '
        resources.ApplyResources(Me.txtInfo, "txtInfo")
        Me.txtInfo.Name = "txtInfo"
        Me.txtInfo.ReadOnly = True
        '
        'chkAltitudeSmoothing
        '
        resources.ApplyResources(Me.chkAltitudeSmoothing, "chkAltitudeSmoothing")
        Me.chkAltitudeSmoothing.Name = "chkAltitudeSmoothing"
        Me.chkAltitudeSmoothing.UseVisualStyleBackColor = True
        '
        'cboAltitudeSmoothingPoints
        '
        Me.cboAltitudeSmoothingPoints.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboAltitudeSmoothingPoints, "cboAltitudeSmoothingPoints")
        Me.cboAltitudeSmoothingPoints.Name = "cboAltitudeSmoothingPoints"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'cmdTrackLineColorReset
        '
        resources.ApplyResources(Me.cmdTrackLineColorReset, "cmdTrackLineColorReset")
        Me.cmdTrackLineColorReset.Name = "cmdTrackLineColorReset"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'numTrackSimplifyTolerance
        '
        Me.numTrackSimplifyTolerance.DecimalPlaces = 4
        Me.numTrackSimplifyTolerance.Increment = New Decimal(New Integer() {1, 0, 0, 262144})
        resources.ApplyResources(Me.numTrackSimplifyTolerance, "numTrackSimplifyTolerance")
        Me.numTrackSimplifyTolerance.Maximum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.numTrackSimplifyTolerance.Minimum = New Decimal(New Integer() {1, 0, 0, 262144})
        Me.numTrackSimplifyTolerance.Name = "numTrackSimplifyTolerance"
        Me.numTrackSimplifyTolerance.Value = New Decimal(New Integer() {1, 0, 0, 262144})
        '
        'Label289
        '
        resources.ApplyResources(Me.Label289, "Label289")
        Me.Label289.Name = "Label289"
        '
        'chkTrackSimplifyMaxPoints
        '
        resources.ApplyResources(Me.chkTrackSimplifyMaxPoints, "chkTrackSimplifyMaxPoints")
        Me.chkTrackSimplifyMaxPoints.Name = "chkTrackSimplifyMaxPoints"
        Me.chkTrackSimplifyMaxPoints.UseVisualStyleBackColor = True
        '
        'cmdSaveParameters
        '
        resources.ApplyResources(Me.cmdSaveParameters, "cmdSaveParameters")
        Me.cmdSaveParameters.Name = "cmdSaveParameters"
        '
        'cmdRestoreParameters
        '
        resources.ApplyResources(Me.cmdRestoreParameters, "cmdRestoreParameters")
        Me.cmdRestoreParameters.Name = "cmdRestoreParameters"
        '
        'cmdDefaultParameters
        '
        resources.ApplyResources(Me.cmdDefaultParameters, "cmdDefaultParameters")
        Me.cmdDefaultParameters.Name = "cmdDefaultParameters"
        '
        'chkDensifyTrack
        '
        resources.ApplyResources(Me.chkDensifyTrack, "chkDensifyTrack")
        Me.chkDensifyTrack.Name = "chkDensifyTrack"
        Me.chkDensifyTrack.UseVisualStyleBackColor = True
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'numTrackPointsSpacing
        '
        resources.ApplyResources(Me.numTrackPointsSpacing, "numTrackPointsSpacing")
        Me.numTrackPointsSpacing.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numTrackPointsSpacing.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.numTrackPointsSpacing.Name = "numTrackPointsSpacing"
        Me.numTrackPointsSpacing.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'lblTrackPointsSpacingUM
        '
        resources.ApplyResources(Me.lblTrackPointsSpacingUM, "lblTrackPointsSpacingUM")
        Me.lblTrackPointsSpacingUM.Name = "lblTrackPointsSpacingUM"
        '
        'frmMdiUtTrackOptimizer
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.lblTrackPointsSpacingUM)
        Me.Controls.Add(Me.numTrackPointsSpacing)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.chkDensifyTrack)
        Me.Controls.Add(Me.cmdDefaultParameters)
        Me.Controls.Add(Me.cmdRestoreParameters)
        Me.Controls.Add(Me.cmdSaveParameters)
        Me.Controls.Add(Me.chkTrackSimplifyMaxPoints)
        Me.Controls.Add(Me.numTrackSimplifyTolerance)
        Me.Controls.Add(Me.Label289)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmdTrackLineColorReset)
        Me.Controls.Add(Me.cboAltitudeSmoothingPoints)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.chkAltitudeSmoothing)
        Me.Controls.Add(Me.txtInfo)
        Me.Controls.Add(Me.cboTrackSmoothingPoints)
        Me.Controls.Add(Me.Label223)
        Me.Controls.Add(Me.Label286)
        Me.Controls.Add(Me.lblClusterRayUM)
        Me.Controls.Add(Me.numTrackClusterRay)
        Me.Controls.Add(Me.numTrackClusterPoints)
        Me.Controls.Add(Me.numTrackSimplifyMaxPoints)
        Me.Controls.Add(Me.chkTrackSmoothing)
        Me.Controls.Add(Me.chkTrackRemoveSpikes)
        Me.Controls.Add(Me.chkTrackRemovePointClusters)
        Me.Controls.Add(Me.chkSimplifyTrack)
        Me.Controls.Add(Me.chkTrackMergeSegments)
        Me.Controls.Add(Me.txtTrackNamePrefix)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblTrackLineColor)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmdTrackLineColorSelect)
        Me.Controls.Add(Me.grpBottom)
        Me.MaximizeBox = False
        Me.Name = "frmMdiUtTrackOptimizer"
        Me.ShowInTaskbar = False
        Me.grpBottom.ResumeLayout(False)
        CType(Me.numTrackSimplifyMaxPoints, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTrackClusterRay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTrackClusterPoints, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTrackSimplifyTolerance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numTrackPointsSpacing, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents grpBottom As System.Windows.Forms.GroupBox
    Friend WithEvents lblTrackLineColor As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdTrackLineColorSelect As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTrackNamePrefix As System.Windows.Forms.TextBox
    Friend WithEvents cmdOptimize As System.Windows.Forms.Button
    Friend WithEvents chkTrackMergeSegments As System.Windows.Forms.CheckBox
    Friend WithEvents chkSimplifyTrack As System.Windows.Forms.CheckBox
    Friend WithEvents chkTrackRemovePointClusters As System.Windows.Forms.CheckBox
    Friend WithEvents chkTrackRemoveSpikes As System.Windows.Forms.CheckBox
    Friend WithEvents chkTrackSmoothing As System.Windows.Forms.CheckBox
    Friend WithEvents numTrackSimplifyMaxPoints As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label286 As System.Windows.Forms.Label
    Friend WithEvents lblClusterRayUM As System.Windows.Forms.Label
    Friend WithEvents numTrackClusterRay As System.Windows.Forms.NumericUpDown
    Friend WithEvents numTrackClusterPoints As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboTrackSmoothingPoints As System.Windows.Forms.ComboBox
    Friend WithEvents Label223 As System.Windows.Forms.Label
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents txtInfo As System.Windows.Forms.TextBox
    Friend WithEvents chkAltitudeSmoothing As System.Windows.Forms.CheckBox
    Friend WithEvents cmdCopyToClipboard As System.Windows.Forms.Button
    Friend WithEvents cboAltitudeSmoothingPoints As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdTrackLineColorReset As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents numTrackSimplifyTolerance As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label289 As System.Windows.Forms.Label
    Friend WithEvents chkTrackSimplifyMaxPoints As System.Windows.Forms.CheckBox
    Friend WithEvents cmdSaveParameters As System.Windows.Forms.Button
    Friend WithEvents cmdRestoreParameters As System.Windows.Forms.Button
    Friend WithEvents cmdDefaultParameters As System.Windows.Forms.Button
    Friend WithEvents chkDensifyTrack As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents numTrackPointsSpacing As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblTrackPointsSpacingUM As System.Windows.Forms.Label
    Friend WithEvents cmdClose As Button
End Class
