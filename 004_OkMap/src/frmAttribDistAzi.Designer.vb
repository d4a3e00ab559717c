<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmAttribDistAzi
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAttribDistAzi))
        Me.lblTxt3 = New System.Windows.Forms.Label()
        Me.lblTxt2 = New System.Windows.Forms.Label()
        Me.lblTxt1 = New System.Windows.Forms.Label()
        Me.lblTxt4 = New System.Windows.Forms.Label()
        Me.lblTxt5 = New System.Windows.Forms.Label()
        Me.lblLab1 = New System.Windows.Forms.Label()
        Me.lblLab2 = New System.Windows.Forms.Label()
        Me.lblLab3 = New System.Windows.Forms.Label()
        Me.lblLab4 = New System.Windows.Forms.Label()
        Me.lblLab5 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblTxt3
        '
        Me.lblTxt3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblTxt3, "lblTxt3")
        Me.lblTxt3.Name = "lblTxt3"
        '
        'lblTxt2
        '
        Me.lblTxt2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblTxt2, "lblTxt2")
        Me.lblTxt2.Name = "lblTxt2"
        '
        'lblTxt1
        '
        Me.lblTxt1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblTxt1, "lblTxt1")
        Me.lblTxt1.Name = "lblTxt1"
        '
        'lblTxt4
        '
        Me.lblTxt4.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblTxt4, "lblTxt4")
        Me.lblTxt4.Name = "lblTxt4"
        '
        'lblTxt5
        '
        Me.lblTxt5.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblTxt5, "lblTxt5")
        Me.lblTxt5.Name = "lblTxt5"
        '
        'lblLab1
        '
        resources.ApplyResources(Me.lblLab1, "lblLab1")
        Me.lblLab1.Name = "lblLab1"
        '
        'lblLab2
        '
        resources.ApplyResources(Me.lblLab2, "lblLab2")
        Me.lblLab2.Name = "lblLab2"
        '
        'lblLab3
        '
        resources.ApplyResources(Me.lblLab3, "lblLab3")
        Me.lblLab3.Name = "lblLab3"
        '
        'lblLab4
        '
        resources.ApplyResources(Me.lblLab4, "lblLab4")
        Me.lblLab4.Name = "lblLab4"
        '
        'lblLab5
        '
        resources.ApplyResources(Me.lblLab5, "lblLab5")
        Me.lblLab5.Name = "lblLab5"
        '
        'frmAttribDistAzi
        '
        Me.BackgroundImage = Global.My.Resources.imgVarie.attribImgDistAzi
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.lblLab5)
        Me.Controls.Add(Me.lblLab4)
        Me.Controls.Add(Me.lblLab3)
        Me.Controls.Add(Me.lblLab2)
        Me.Controls.Add(Me.lblLab1)
        Me.Controls.Add(Me.lblTxt5)
        Me.Controls.Add(Me.lblTxt4)
        Me.Controls.Add(Me.lblTxt3)
        Me.Controls.Add(Me.lblTxt2)
        Me.Controls.Add(Me.lblTxt1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmAttribDistAzi"
        Me.Opacity = 0.8R
        Me.ShowInTaskbar = False
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblTxt3 As System.Windows.Forms.Label
    Friend WithEvents lblTxt2 As System.Windows.Forms.Label
    Friend WithEvents lblTxt1 As System.Windows.Forms.Label
    Friend WithEvents lblTxt4 As System.Windows.Forms.Label
    Friend WithEvents lblTxt5 As System.Windows.Forms.Label
    Friend WithEvents lblLab1 As System.Windows.Forms.Label
    Friend WithEvents lblLab2 As System.Windows.Forms.Label
    Friend WithEvents lblLab3 As System.Windows.Forms.Label
    Friend WithEvents lblLab4 As System.Windows.Forms.Label
    Friend WithEvents lblLab5 As System.Windows.Forms.Label
End Class
