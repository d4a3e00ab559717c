Partial Friend Class frmMdiSplash
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'UserForm overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblDesktop As System.Windows.Forms.Label
    Friend WithEvents lblOkMap As System.Windows.Forms.Label
    Friend WithEvents lblLoadingWhat As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMdiSplash))
        Me.lblLoadingWhat = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblDesktop = New System.Windows.Forms.Label()
        Me.lblOkMap = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblLoadingWhat
        '
        Me.lblLoadingWhat.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblLoadingWhat, "lblLoadingWhat")
        Me.lblLoadingWhat.ForeColor = System.Drawing.Color.DimGray
        Me.lblLoadingWhat.Name = "lblLoadingWhat"
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Name = "Panel1"
        '
        'lblDesktop
        '
        resources.ApplyResources(Me.lblDesktop, "lblDesktop")
        Me.lblDesktop.BackColor = System.Drawing.Color.Transparent
        Me.lblDesktop.ForeColor = System.Drawing.Color.White
        Me.lblDesktop.Name = "lblDesktop"
        '
        'lblOkMap
        '
        resources.ApplyResources(Me.lblOkMap, "lblOkMap")
        Me.lblOkMap.BackColor = System.Drawing.Color.Transparent
        Me.lblOkMap.ForeColor = System.Drawing.Color.Aqua
        Me.lblOkMap.Name = "lblOkMap"
        '
        'frmMdiSplash
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImage = Global.My.Resources.imgVarie.about
        Me.CloseButton = False
        Me.CloseButtonVisible = False
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblDesktop)
        Me.Controls.Add(Me.lblOkMap)
        Me.Controls.Add(Me.lblLoadingWhat)
        Me.Cursor = System.Windows.Forms.Cursors.AppStarting
        Me.DoubleBuffered = True
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMdiSplash"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Tag = ""
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
