Namespace OkMap
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectExportKmlKmz
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents grpBottom As System.Windows.Forms.GroupBox
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents cmdPrevious As System.Windows.Forms.Button
    Friend WithEvents chkTracks As System.Windows.Forms.CheckBox
    Friend WithEvents chkRoutes As System.Windows.Forms.CheckBox
    Friend WithEvents chkWaypoints As System.Windows.Forms.CheckBox
    Friend WithEvents lblComment As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkKmlExt22 As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents numKmlDrawOrder As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents numKmlTransparency As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdEnd As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> _
     Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelectExportKmlKmz))
        Me.grpBottom = New System.Windows.Forms.GroupBox
        Me.cmdEnd = New System.Windows.Forms.Button
        Me.cmdPrevious = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdNext = New System.Windows.Forms.Button
        Me.chkTracks = New System.Windows.Forms.CheckBox
        Me.chkRoutes = New System.Windows.Forms.CheckBox
        Me.chkWaypoints = New System.Windows.Forms.CheckBox
        Me.lblComment = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkKmlExt22 = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.numKmlDrawOrder = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.numKmlTransparency = New System.Windows.Forms.NumericUpDown
        Me.grpBottom.SuspendLayout()
        CType(Me.numKmlDrawOrder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numKmlTransparency, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpBottom
        '
        resources.ApplyResources(Me.grpBottom, "grpBottom")
        Me.grpBottom.Controls.Add(Me.cmdEnd)
        Me.grpBottom.Controls.Add(Me.cmdPrevious)
        Me.grpBottom.Controls.Add(Me.cmdCancel)
        Me.grpBottom.Controls.Add(Me.cmdNext)
        Me.grpBottom.Name = "grpBottom"
        Me.grpBottom.TabStop = False
        '
        'cmdEnd
        '
        resources.ApplyResources(Me.cmdEnd, "cmdEnd")
        Me.cmdEnd.Name = "cmdEnd"
        '
        'cmdPrevious
        '
        resources.ApplyResources(Me.cmdPrevious, "cmdPrevious")
        Me.cmdPrevious.Name = "cmdPrevious"
        '
        'cmdCancel
        '
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.Name = "cmdCancel"
        '
        'cmdNext
        '
        resources.ApplyResources(Me.cmdNext, "cmdNext")
        Me.cmdNext.Name = "cmdNext"
        '
        'chkTracks
        '
        resources.ApplyResources(Me.chkTracks, "chkTracks")
        Me.chkTracks.Name = "chkTracks"
        '
        'chkRoutes
        '
        resources.ApplyResources(Me.chkRoutes, "chkRoutes")
        Me.chkRoutes.Name = "chkRoutes"
        '
        'chkWaypoints
        '
        resources.ApplyResources(Me.chkWaypoints, "chkWaypoints")
        Me.chkWaypoints.Name = "chkWaypoints"
        '
        'lblComment
        '
        resources.ApplyResources(Me.lblComment, "lblComment")
        Me.lblComment.Name = "lblComment"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'chkKmlExt22
        '
        resources.ApplyResources(Me.chkKmlExt22, "chkKmlExt22")
        Me.chkKmlExt22.Name = "chkKmlExt22"
        Me.chkKmlExt22.UseVisualStyleBackColor = True
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'numKmlDrawOrder
        '
        resources.ApplyResources(Me.numKmlDrawOrder, "numKmlDrawOrder")
        Me.numKmlDrawOrder.Name = "numKmlDrawOrder"
        Me.numKmlDrawOrder.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'numKmlTransparency
        '
        resources.ApplyResources(Me.numKmlTransparency, "numKmlTransparency")
        Me.numKmlTransparency.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numKmlTransparency.Name = "numKmlTransparency"
        Me.numKmlTransparency.Value = New Decimal(New Integer() {128, 0, 0, 0})
        '
        'frmSelectExportKmlKmz
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.numKmlDrawOrder)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.numKmlTransparency)
        Me.Controls.Add(Me.chkKmlExt22)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblComment)
        Me.Controls.Add(Me.chkTracks)
        Me.Controls.Add(Me.chkRoutes)
        Me.Controls.Add(Me.chkWaypoints)
        Me.Controls.Add(Me.grpBottom)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmSelectExportKmlKmz"
        Me.ShowInTaskbar = False
        Me.grpBottom.ResumeLayout(False)
        CType(Me.numKmlDrawOrder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numKmlTransparency, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
