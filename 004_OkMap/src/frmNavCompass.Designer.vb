Partial Class frmNavCompass
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    Friend WithEvents chkNorthUp As System.Windows.Forms.CheckBox
    Friend WithEvents gauNavHeading As Cartography.Compass
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNavCompass))
        Me.chkNorthUp = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.gauNavHeading = New Cartography.Compass()
        Me.cboType = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'chkNorthUp
        '
        resources.ApplyResources(Me.chkNorthUp, "chkNorthUp")
        Me.chkNorthUp.Checked = True
        Me.chkNorthUp.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNorthUp.Name = "chkNorthUp"
        Me.chkNorthUp.UseVisualStyleBackColor = True
        '
        'gauNavHeading
        '
        resources.ApplyResources(Me.gauNavHeading, "gauNavHeading")
        Me.gauNavHeading.BackColor = System.Drawing.SystemColors.Control
        Me.gauNavHeading.BackgroundColor1 = System.Drawing.Color.WhiteSmoke
        Me.gauNavHeading.BackgroundColor2 = System.Drawing.Color.DarkGray
        Me.gauNavHeading.BorderColor = System.Drawing.Color.Gray
        Me.gauNavHeading.CardinalPointsColor = System.Drawing.Color.Black
        Me.gauNavHeading.CardinalPointsFont = New System.Drawing.Font("Arial", 8.0!)
        Me.gauNavHeading.CenterColor = System.Drawing.Color.DarkGray
        Me.gauNavHeading.MarksColor = System.Drawing.Color.Black
        Me.gauNavHeading.Name = "gauNavHeading"
        Me.gauNavHeading.Needle1AColor = System.Drawing.Color.Salmon
        Me.gauNavHeading.Needle1BColor = System.Drawing.Color.Red
        Me.gauNavHeading.Needle2AColor = System.Drawing.Color.MediumSeaGreen
        Me.gauNavHeading.Needle2BColor = System.Drawing.Color.DarkGreen
        Me.gauNavHeading.NorthValue = 0.0!
        Me.gauNavHeading.Value1 = 0.0!
        Me.gauNavHeading.Value2 = 0.0!
        '
        'cboType
        '
        resources.ApplyResources(Me.cboType, "cboType")
        Me.cboType.FormattingEnabled = True
        Me.cboType.Name = "cboType"
        '
        'frmNavCompass
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.cboType)
        Me.Controls.Add(Me.gauNavHeading)
        Me.Controls.Add(Me.chkNorthUp)
        Me.DoubleBuffered = True
        Me.MaximizeBox = False
        Me.Name = "frmNavCompass"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cboType As ComboBox
End Class
