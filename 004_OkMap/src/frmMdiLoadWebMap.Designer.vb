<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmMdiLoadWebMap
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.lblCenter = New System.Windows.Forms.Label()
        Me.cntCoordinate = New Cartography.Coordinate()
        Me.lblZoom = New System.Windows.Forms.Label()
        Me.cboZoom = New System.Windows.Forms.ComboBox()
        Me.lblMaps = New System.Windows.Forms.Label()
        Me.lstMaps = New System.Windows.Forms.CheckedListBox()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblCenter
        '
        Me.lblCenter.Location = New System.Drawing.Point(12, 12)
        Me.lblCenter.Name = "lblCenter"
        Me.lblCenter.Size = New System.Drawing.Size(420, 20)
        Me.lblCenter.Text = "Center"
        '
        'cntCoordinate
        '
        Me.cntCoordinate.Location = New System.Drawing.Point(12, 36)
        Me.cntCoordinate.Name = "cntCoordinate"
        Me.cntCoordinate.Size = New System.Drawing.Size(420, 170)
        '
        'lblZoom
        '
        Me.lblZoom.Location = New System.Drawing.Point(12, 216)
        Me.lblZoom.Name = "lblZoom"
        Me.lblZoom.Size = New System.Drawing.Size(100, 20)
        Me.lblZoom.Text = "Zoom"
        '
        'cboZoom
        '
        Me.cboZoom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboZoom.Location = New System.Drawing.Point(120, 213)
        Me.cboZoom.Name = "cboZoom"
        Me.cboZoom.Size = New System.Drawing.Size(80, 24)
        '
        'lblMaps
        '
        Me.lblMaps.Location = New System.Drawing.Point(12, 246)
        Me.lblMaps.Name = "lblMaps"
        Me.lblMaps.Size = New System.Drawing.Size(420, 20)
        Me.lblMaps.Text = "Web maps"
        '
        'lstMaps
        '
        Me.lstMaps.CheckOnClick = True
        Me.lstMaps.Location = New System.Drawing.Point(12, 270)
        Me.lstMaps.Name = "lstMaps"
        Me.lstMaps.Size = New System.Drawing.Size(420, 140)
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(256, 422)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(84, 28)
        Me.cmdOk.Text = "OK"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(348, 422)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(84, 28)
        Me.cmdCancel.Text = "Cancel"
        '
        'frmMdiLoadWebMap
        '
        Me.AcceptButton = Me.cmdOk
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(444, 462)
        Me.Controls.Add(Me.lblCenter)
        Me.Controls.Add(Me.cntCoordinate)
        Me.Controls.Add(Me.lblZoom)
        Me.Controls.Add(Me.cboZoom)
        Me.Controls.Add(Me.lblMaps)
        Me.Controls.Add(Me.lstMaps)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.cmdCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMdiLoadWebMap"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "New web map"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblCenter As System.Windows.Forms.Label
    Friend WithEvents cntCoordinate As Cartography.Coordinate
    Friend WithEvents lblZoom As System.Windows.Forms.Label
    Friend WithEvents cboZoom As System.Windows.Forms.ComboBox
    Friend WithEvents lblMaps As System.Windows.Forms.Label
    Friend WithEvents lstMaps As System.Windows.Forms.CheckedListBox
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
