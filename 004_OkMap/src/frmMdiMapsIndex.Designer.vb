Partial Friend Class frmMdiMapsIndex

    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMdiMapsIndex))
        Me.lblMap = New System.Windows.Forms.Label()
        Me.proMap = New System.Windows.Forms.ProgressBar()
        Me.cmdCreateIndex = New System.Windows.Forms.Button()
        Me.grpBottom = New System.Windows.Forms.GroupBox()
        Me.cmdCopyToClipboard = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.lblNumMaps = New System.Windows.Forms.Label()
        Me.txtInfo = New System.Windows.Forms.TextBox()
        Me.lisIndexMaps = New System.Windows.Forms.CheckedListBox()
        Me.Label218 = New System.Windows.Forms.Label()
        Me.chkMapIncludeSubDirectories3 = New System.Windows.Forms.CheckBox()
        Me.chkMapIncludeSubDirectories2 = New System.Windows.Forms.CheckBox()
        Me.chkMapIncludeSubDirectories1 = New System.Windows.Forms.CheckBox()
        Me.chkMapIncludeSubDirectories0 = New System.Windows.Forms.CheckBox()
        Me.txtMapDir3 = New System.Windows.Forms.TextBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.txtMapDir2 = New System.Windows.Forms.TextBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.txtMapDir1 = New System.Windows.Forms.TextBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.txtMapDir0 = New System.Windows.Forms.TextBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.cmdMapDir3 = New System.Windows.Forms.Button()
        Me.cmdMapDir2 = New System.Windows.Forms.Button()
        Me.cmdMapDir1 = New System.Windows.Forms.Button()
        Me.cmdMapDir0 = New System.Windows.Forms.Button()
        Me.chkUpdateIndexFile = New System.Windows.Forms.CheckBox()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.chkSaveOldOkmMaps = New System.Windows.Forms.CheckBox()
        Me.grpBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblMap
        '
        resources.ApplyResources(Me.lblMap, "lblMap")
        Me.lblMap.Name = "lblMap"
        '
        'proMap
        '
        resources.ApplyResources(Me.proMap, "proMap")
        Me.proMap.Name = "proMap"
        '
        'cmdCreateIndex
        '
        resources.ApplyResources(Me.cmdCreateIndex, "cmdCreateIndex")
        Me.cmdCreateIndex.Name = "cmdCreateIndex"
        '
        'grpBottom
        '
        resources.ApplyResources(Me.grpBottom, "grpBottom")
        Me.grpBottom.Controls.Add(Me.cmdCopyToClipboard)
        Me.grpBottom.Controls.Add(Me.cmdClose)
        Me.grpBottom.Name = "grpBottom"
        Me.grpBottom.TabStop = False
        '
        'cmdCopyToClipboard
        '
        resources.ApplyResources(Me.cmdCopyToClipboard, "cmdCopyToClipboard")
        Me.cmdCopyToClipboard.Name = "cmdCopyToClipboard"
        '
        'cmdClose
        '
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.ForeColor = System.Drawing.Color.Red
        Me.cmdCancel.Name = "cmdCancel"
        '
        'lblNumMaps
        '
        resources.ApplyResources(Me.lblNumMaps, "lblNumMaps")
        Me.lblNumMaps.Name = "lblNumMaps"
        '
        'txtInfo
        '
        resources.ApplyResources(Me.txtInfo, "txtInfo")
        Me.txtInfo.Name = "txtInfo"
        Me.txtInfo.ReadOnly = True
        '
        'lisIndexMaps
        '
        resources.ApplyResources(Me.lisIndexMaps, "lisIndexMaps")
        Me.lisIndexMaps.FormattingEnabled = True
        Me.lisIndexMaps.Name = "lisIndexMaps"
        '
        'Label218
        '
        resources.ApplyResources(Me.Label218, "Label218")
        Me.Label218.Name = "Label218"
        '
        'chkMapIncludeSubDirectories3
        '
        resources.ApplyResources(Me.chkMapIncludeSubDirectories3, "chkMapIncludeSubDirectories3")
        Me.chkMapIncludeSubDirectories3.Name = "chkMapIncludeSubDirectories3"
        Me.chkMapIncludeSubDirectories3.UseVisualStyleBackColor = True
        '
        'chkMapIncludeSubDirectories2
        '
        resources.ApplyResources(Me.chkMapIncludeSubDirectories2, "chkMapIncludeSubDirectories2")
        Me.chkMapIncludeSubDirectories2.Name = "chkMapIncludeSubDirectories2"
        Me.chkMapIncludeSubDirectories2.UseVisualStyleBackColor = True
        '
        'chkMapIncludeSubDirectories1
        '
        resources.ApplyResources(Me.chkMapIncludeSubDirectories1, "chkMapIncludeSubDirectories1")
        Me.chkMapIncludeSubDirectories1.Name = "chkMapIncludeSubDirectories1"
        Me.chkMapIncludeSubDirectories1.UseVisualStyleBackColor = True
        '
        'chkMapIncludeSubDirectories0
        '
        resources.ApplyResources(Me.chkMapIncludeSubDirectories0, "chkMapIncludeSubDirectories0")
        Me.chkMapIncludeSubDirectories0.Name = "chkMapIncludeSubDirectories0"
        Me.chkMapIncludeSubDirectories0.UseVisualStyleBackColor = True
        '
        'txtMapDir3
        '
        resources.ApplyResources(Me.txtMapDir3, "txtMapDir3")
        Me.txtMapDir3.Name = "txtMapDir3"
        '
        'Label70
        '
        resources.ApplyResources(Me.Label70, "Label70")
        Me.Label70.Name = "Label70"
        '
        'txtMapDir2
        '
        resources.ApplyResources(Me.txtMapDir2, "txtMapDir2")
        Me.txtMapDir2.Name = "txtMapDir2"
        '
        'Label69
        '
        resources.ApplyResources(Me.Label69, "Label69")
        Me.Label69.Name = "Label69"
        '
        'txtMapDir1
        '
        resources.ApplyResources(Me.txtMapDir1, "txtMapDir1")
        Me.txtMapDir1.Name = "txtMapDir1"
        '
        'Label67
        '
        resources.ApplyResources(Me.Label67, "Label67")
        Me.Label67.Name = "Label67"
        '
        'txtMapDir0
        '
        resources.ApplyResources(Me.txtMapDir0, "txtMapDir0")
        Me.txtMapDir0.Name = "txtMapDir0"
        '
        'Label65
        '
        resources.ApplyResources(Me.Label65, "Label65")
        Me.Label65.Name = "Label65"
        '
        'cmdMapDir3
        '
        resources.ApplyResources(Me.cmdMapDir3, "cmdMapDir3")
        Me.cmdMapDir3.Name = "cmdMapDir3"
        '
        'cmdMapDir2
        '
        resources.ApplyResources(Me.cmdMapDir2, "cmdMapDir2")
        Me.cmdMapDir2.Name = "cmdMapDir2"
        '
        'cmdMapDir1
        '
        resources.ApplyResources(Me.cmdMapDir1, "cmdMapDir1")
        Me.cmdMapDir1.Name = "cmdMapDir1"
        '
        'cmdMapDir0
        '
        resources.ApplyResources(Me.cmdMapDir0, "cmdMapDir0")
        Me.cmdMapDir0.Name = "cmdMapDir0"
        '
        'chkUpdateIndexFile
        '
        resources.ApplyResources(Me.chkUpdateIndexFile, "chkUpdateIndexFile")
        Me.chkUpdateIndexFile.Name = "chkUpdateIndexFile"
        Me.chkUpdateIndexFile.UseVisualStyleBackColor = True
        '
        'chkSaveOldOkmMaps
        '
        Me.chkSaveOldOkmMaps.Checked = True
        Me.chkSaveOldOkmMaps.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkSaveOldOkmMaps, "chkSaveOldOkmMaps")
        Me.chkSaveOldOkmMaps.Name = "chkSaveOldOkmMaps"
        Me.chkSaveOldOkmMaps.UseVisualStyleBackColor = True
        '
        'frmMdiMapsIndex
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.chkSaveOldOkmMaps)
        Me.Controls.Add(Me.chkUpdateIndexFile)
        Me.Controls.Add(Me.lisIndexMaps)
        Me.Controls.Add(Me.Label218)
        Me.Controls.Add(Me.chkMapIncludeSubDirectories3)
        Me.Controls.Add(Me.chkMapIncludeSubDirectories2)
        Me.Controls.Add(Me.chkMapIncludeSubDirectories1)
        Me.Controls.Add(Me.chkMapIncludeSubDirectories0)
        Me.Controls.Add(Me.txtMapDir3)
        Me.Controls.Add(Me.Label70)
        Me.Controls.Add(Me.txtMapDir2)
        Me.Controls.Add(Me.Label69)
        Me.Controls.Add(Me.txtMapDir1)
        Me.Controls.Add(Me.Label67)
        Me.Controls.Add(Me.txtMapDir0)
        Me.Controls.Add(Me.Label65)
        Me.Controls.Add(Me.cmdMapDir3)
        Me.Controls.Add(Me.cmdMapDir2)
        Me.Controls.Add(Me.cmdMapDir1)
        Me.Controls.Add(Me.cmdMapDir0)
        Me.Controls.Add(Me.txtInfo)
        Me.Controls.Add(Me.lblNumMaps)
        Me.Controls.Add(Me.proMap)
        Me.Controls.Add(Me.grpBottom)
        Me.Controls.Add(Me.cmdCreateIndex)
        Me.Controls.Add(Me.lblMap)
        Me.Controls.Add(Me.cmdCancel)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MaximizeBox = False
        Me.Name = "frmMdiMapsIndex"
        Me.ShowInTaskbar = False
        Me.grpBottom.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblMap As System.Windows.Forms.Label
    Friend WithEvents proMap As System.Windows.Forms.ProgressBar
    Friend WithEvents cmdCreateIndex As System.Windows.Forms.Button
    Friend WithEvents grpBottom As System.Windows.Forms.GroupBox
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdCopyToClipboard As System.Windows.Forms.Button
    Friend WithEvents lblNumMaps As System.Windows.Forms.Label
    Friend WithEvents lisIndexMaps As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label218 As System.Windows.Forms.Label
    Friend WithEvents chkMapIncludeSubDirectories3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkMapIncludeSubDirectories2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkMapIncludeSubDirectories1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkMapIncludeSubDirectories0 As System.Windows.Forms.CheckBox
    Friend WithEvents txtMapDir3 As System.Windows.Forms.TextBox
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents txtMapDir2 As System.Windows.Forms.TextBox
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents txtMapDir1 As System.Windows.Forms.TextBox
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents txtMapDir0 As System.Windows.Forms.TextBox
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents cmdMapDir3 As System.Windows.Forms.Button
    Friend WithEvents cmdMapDir2 As System.Windows.Forms.Button
    Friend WithEvents cmdMapDir1 As System.Windows.Forms.Button
    Friend WithEvents cmdMapDir0 As System.Windows.Forms.Button
    Friend WithEvents chkUpdateIndexFile As System.Windows.Forms.CheckBox
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents chkSaveOldOkmMaps As System.Windows.Forms.CheckBox
    Friend WithEvents txtInfo As System.Windows.Forms.TextBox
End Class
