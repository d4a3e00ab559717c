Partial Class frmMdiUtMapsConv
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMdiUtMapsConv))
        Me.grpBottom = New System.Windows.Forms.GroupBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdCopyToClipboard = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.txtInfo = New System.Windows.Forms.TextBox()
        Me.txtFromFolder = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.cmdFromFolder = New System.Windows.Forms.Button()
        Me.cmdConvert = New System.Windows.Forms.Button()
        Me.txtToFolder = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdToFolder = New System.Windows.Forms.Button()
        Me.chkIncludeSubFolders = New System.Windows.Forms.CheckBox()
        Me.cboToFormat = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtFilter = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.proMap = New System.Windows.Forms.ProgressBar()
        Me.cboFromFormat = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblMap = New System.Windows.Forms.Label()
        Me.lblNumMaps = New System.Windows.Forms.Label()
        Me.picImage = New WinForm.PictureBoxPlus()
        Me.grpBottom.SuspendLayout()
        CType(Me.picImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpBottom
        '
        resources.ApplyResources(Me.grpBottom, "grpBottom")
        Me.grpBottom.Controls.Add(Me.cmdCancel)
        Me.grpBottom.Controls.Add(Me.cmdCopyToClipboard)
        Me.grpBottom.Controls.Add(Me.cmdClose)
        Me.grpBottom.Name = "grpBottom"
        Me.grpBottom.TabStop = False
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.ForeColor = System.Drawing.Color.Red
        Me.cmdCancel.Name = "cmdCancel"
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
        'txtInfo
        '
        resources.ApplyResources(Me.txtInfo, "txtInfo")
        Me.txtInfo.Name = "txtInfo"
        Me.txtInfo.ReadOnly = True
        '
        'txtFromFolder
        '
        resources.ApplyResources(Me.txtFromFolder, "txtFromFolder")
        Me.txtFromFolder.Name = "txtFromFolder"
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'cmdFromFolder
        '
        resources.ApplyResources(Me.cmdFromFolder, "cmdFromFolder")
        Me.cmdFromFolder.Name = "cmdFromFolder"
        '
        'cmdConvert
        '
        resources.ApplyResources(Me.cmdConvert, "cmdConvert")
        Me.cmdConvert.Name = "cmdConvert"
        '
        'txtToFolder
        '
        resources.ApplyResources(Me.txtToFolder, "txtToFolder")
        Me.txtToFolder.Name = "txtToFolder"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'cmdToFolder
        '
        resources.ApplyResources(Me.cmdToFolder, "cmdToFolder")
        Me.cmdToFolder.Name = "cmdToFolder"
        '
        'chkIncludeSubFolders
        '
        resources.ApplyResources(Me.chkIncludeSubFolders, "chkIncludeSubFolders")
        Me.chkIncludeSubFolders.Name = "chkIncludeSubFolders"
        Me.chkIncludeSubFolders.UseVisualStyleBackColor = True
        '
        'cboToFormat
        '
        Me.cboToFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboToFormat, "cboToFormat")
        Me.cboToFormat.Name = "cboToFormat"
        Me.cboToFormat.Sorted = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'txtFilter
        '
        resources.ApplyResources(Me.txtFilter, "txtFilter")
        Me.txtFilter.Name = "txtFilter"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'proMap
        '
        resources.ApplyResources(Me.proMap, "proMap")
        Me.proMap.Name = "proMap"
        '
        'cboFromFormat
        '
        Me.cboFromFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboFromFormat, "cboFromFormat")
        Me.cboFromFormat.Name = "cboFromFormat"
        Me.cboFromFormat.Sorted = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'lblMap
        '
        resources.ApplyResources(Me.lblMap, "lblMap")
        Me.lblMap.Name = "lblMap"
        '
        'lblNumMaps
        '
        resources.ApplyResources(Me.lblNumMaps, "lblNumMaps")
        Me.lblNumMaps.Name = "lblNumMaps"
        '
        'picImage
        '
        resources.ApplyResources(Me.picImage, "picImage")
        Me.picImage.Name = "picImage"
        Me.picImage.ScrollPosition = New System.Drawing.Point(0, 0)
        Me.picImage.TabStop = False
        Me.picImage.ZoomFactor = 1R
        '
        'frmMdiUtMapsConv
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.cmdConvert)
        Me.Controls.Add(Me.lblNumMaps)
        Me.Controls.Add(Me.lblMap)
        Me.Controls.Add(Me.cboFromFormat)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.proMap)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtFilter)
        Me.Controls.Add(Me.cboToFormat)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.chkIncludeSubFolders)
        Me.Controls.Add(Me.txtToFolder)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdToFolder)
        Me.Controls.Add(Me.txtFromFolder)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.cmdFromFolder)
        Me.Controls.Add(Me.txtInfo)
        Me.Controls.Add(Me.grpBottom)
        Me.Controls.Add(Me.picImage)
        Me.MaximizeBox = False
        Me.Name = "frmMdiUtMapsConv"
        Me.ShowInTaskbar = False
        Me.grpBottom.ResumeLayout(False)
        CType(Me.picImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpBottom As System.Windows.Forms.GroupBox
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents txtInfo As System.Windows.Forms.TextBox
    Friend WithEvents txtFromFolder As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents cmdFromFolder As System.Windows.Forms.Button
    Friend WithEvents cmdConvert As System.Windows.Forms.Button
    Friend WithEvents txtToFolder As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdToFolder As System.Windows.Forms.Button
    Friend WithEvents chkIncludeSubFolders As System.Windows.Forms.CheckBox
    Friend WithEvents cboToFormat As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtFilter As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents proMap As System.Windows.Forms.ProgressBar
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cboFromFormat As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblMap As System.Windows.Forms.Label
    Friend WithEvents lblNumMaps As System.Windows.Forms.Label
    Friend WithEvents picImage As WinForm.PictureBoxPlus
    Friend WithEvents cmdCopyToClipboard As Button
End Class
