<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmToolStripCustomize
    Inherits FormPlus

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmToolStripCustomize))
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.lblCurrentItems = New System.Windows.Forms.Label()
        Me.cmdRemove = New System.Windows.Forms.Button()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblAvailableItems = New System.Windows.Forms.Label()
        Me.lstAvailableItems = New System.Windows.Forms.ListView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.lstCurrentItems = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdMoveDown = New System.Windows.Forms.Button()
        Me.cmdMoveUp = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'lblCurrentItems
        '
        resources.ApplyResources(Me.lblCurrentItems, "lblCurrentItems")
        Me.lblCurrentItems.Name = "lblCurrentItems"
        '
        'cmdRemove
        '
        resources.ApplyResources(Me.cmdRemove, "cmdRemove")
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.UseVisualStyleBackColor = True
        '
        'cmdAdd
        '
        resources.ApplyResources(Me.cmdAdd, "cmdAdd")
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.UseVisualStyleBackColor = True
        '
        'ColumnHeader2
        '
        resources.ApplyResources(Me.ColumnHeader2, "ColumnHeader2")
        '
        'lblAvailableItems
        '
        resources.ApplyResources(Me.lblAvailableItems, "lblAvailableItems")
        Me.lblAvailableItems.Name = "lblAvailableItems"
        '
        'lstAvailableItems
        '
        Me.lstAvailableItems.AllowDrop = True
        Me.lstAvailableItems.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2})
        Me.lstAvailableItems.FullRowSelect = True
        Me.lstAvailableItems.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lstAvailableItems.HideSelection = False
        Me.lstAvailableItems.Items.AddRange(New System.Windows.Forms.ListViewItem() {CType(resources.GetObject("lstAvailableItems.Items"), System.Windows.Forms.ListViewItem)})
        resources.ApplyResources(Me.lstAvailableItems, "lstAvailableItems")
        Me.lstAvailableItems.MultiSelect = False
        Me.lstAvailableItems.Name = "lstAvailableItems"
        Me.lstAvailableItems.SmallImageList = Me.ImageList1
        Me.ToolTip1.SetToolTip(Me.lstAvailableItems, resources.GetString("lstAvailableItems.ToolTip"))
        Me.lstAvailableItems.UseCompatibleStateImageBehavior = False
        Me.lstAvailableItems.View = System.Windows.Forms.View.Details
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        resources.ApplyResources(Me.ImageList1, "ImageList1")
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'lstCurrentItems
        '
        Me.lstCurrentItems.AllowDrop = True
        Me.lstCurrentItems.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.lstCurrentItems.FullRowSelect = True
        Me.lstCurrentItems.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lstCurrentItems.HideSelection = False
        resources.ApplyResources(Me.lstCurrentItems, "lstCurrentItems")
        Me.lstCurrentItems.MultiSelect = False
        Me.lstCurrentItems.Name = "lstCurrentItems"
        Me.lstCurrentItems.SmallImageList = Me.ImageList1
        Me.ToolTip1.SetToolTip(Me.lstCurrentItems, resources.GetString("lstCurrentItems.ToolTip"))
        Me.lstCurrentItems.UseCompatibleStateImageBehavior = False
        Me.lstCurrentItems.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        resources.ApplyResources(Me.ColumnHeader1, "ColumnHeader1")
        '
        'cmdOk
        '
        resources.ApplyResources(Me.cmdOk, "cmdOk")
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'cmdMoveDown
        '
        resources.ApplyResources(Me.cmdMoveDown, "cmdMoveDown")
        Me.cmdMoveDown.Name = "cmdMoveDown"
        Me.cmdMoveDown.UseVisualStyleBackColor = True
        '
        'cmdMoveUp
        '
        resources.ApplyResources(Me.cmdMoveUp, "cmdMoveUp")
        Me.cmdMoveUp.Name = "cmdMoveUp"
        Me.cmdMoveUp.UseVisualStyleBackColor = True
        '
        'frmToolStripCustomize
        '
        Me.AcceptButton = Me.cmdOk
        resources.ApplyResources(Me, "$this")
        Me.CancelButton = Me.cmdCancel
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.lblCurrentItems)
        Me.Controls.Add(Me.cmdRemove)
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.lblAvailableItems)
        Me.Controls.Add(Me.lstAvailableItems)
        Me.Controls.Add(Me.lstCurrentItems)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.cmdMoveDown)
        Me.Controls.Add(Me.cmdMoveUp)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmToolStripCustomize"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents lblCurrentItems As System.Windows.Forms.Label
    Friend WithEvents cmdRemove As System.Windows.Forms.Button
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblAvailableItems As System.Windows.Forms.Label
    Friend WithEvents lstAvailableItems As System.Windows.Forms.ListView
    Friend WithEvents lstCurrentItems As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdMoveDown As System.Windows.Forms.Button
    Friend WithEvents cmdMoveUp As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
