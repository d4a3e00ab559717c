Partial Class frmNavSatellites
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Form reemplaza a, System.Windows.Forms.Form para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNavSatellites))
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblNavHdop = New System.Windows.Forms.Label()
        Me.lblNavVdop = New System.Windows.Forms.Label()
        Me.lblNavPdop = New System.Windows.Forms.Label()
        Me.lblPositioningSystemMode = New System.Windows.Forms.Label()
        Me.lblGPSStatus = New System.Windows.Forms.Label()
        Me.lblChannels = New System.Windows.Forms.Label()
        Me.lblChannel1 = New System.Windows.Forms.Label()
        Me.lblSatellite1 = New System.Windows.Forms.Label()
        Me.barSignal1 = New System.Windows.Forms.ProgressBar()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.barSignal2 = New System.Windows.Forms.ProgressBar()
        Me.lblSatellite2 = New System.Windows.Forms.Label()
        Me.lblChannel2 = New System.Windows.Forms.Label()
        Me.barSignal3 = New System.Windows.Forms.ProgressBar()
        Me.lblSatellite3 = New System.Windows.Forms.Label()
        Me.lblChannel3 = New System.Windows.Forms.Label()
        Me.barSignal4 = New System.Windows.Forms.ProgressBar()
        Me.lblSatellite4 = New System.Windows.Forms.Label()
        Me.lblChannel4 = New System.Windows.Forms.Label()
        Me.barSignal5 = New System.Windows.Forms.ProgressBar()
        Me.lblSatellite5 = New System.Windows.Forms.Label()
        Me.lblChannel5 = New System.Windows.Forms.Label()
        Me.barSignal10 = New System.Windows.Forms.ProgressBar()
        Me.lblSatellite10 = New System.Windows.Forms.Label()
        Me.lblChannel10 = New System.Windows.Forms.Label()
        Me.barSignal9 = New System.Windows.Forms.ProgressBar()
        Me.lblSatellite9 = New System.Windows.Forms.Label()
        Me.lblChannel9 = New System.Windows.Forms.Label()
        Me.barSignal8 = New System.Windows.Forms.ProgressBar()
        Me.lblSatellite8 = New System.Windows.Forms.Label()
        Me.lblChannel8 = New System.Windows.Forms.Label()
        Me.barSignal7 = New System.Windows.Forms.ProgressBar()
        Me.lblSatellite7 = New System.Windows.Forms.Label()
        Me.lblChannel7 = New System.Windows.Forms.Label()
        Me.barSignal6 = New System.Windows.Forms.ProgressBar()
        Me.lblSatellite6 = New System.Windows.Forms.Label()
        Me.lblChannel6 = New System.Windows.Forms.Label()
        Me.barSignal20 = New System.Windows.Forms.ProgressBar()
        Me.lblSatellite20 = New System.Windows.Forms.Label()
        Me.lblChannel20 = New System.Windows.Forms.Label()
        Me.barSignal19 = New System.Windows.Forms.ProgressBar()
        Me.lblSatellite19 = New System.Windows.Forms.Label()
        Me.lblChannel19 = New System.Windows.Forms.Label()
        Me.barSignal18 = New System.Windows.Forms.ProgressBar()
        Me.lblSatellite18 = New System.Windows.Forms.Label()
        Me.lblChannel18 = New System.Windows.Forms.Label()
        Me.barSignal17 = New System.Windows.Forms.ProgressBar()
        Me.lblSatellite17 = New System.Windows.Forms.Label()
        Me.lblChannel17 = New System.Windows.Forms.Label()
        Me.barSignal16 = New System.Windows.Forms.ProgressBar()
        Me.lblSatellite16 = New System.Windows.Forms.Label()
        Me.lblChannel16 = New System.Windows.Forms.Label()
        Me.barSignal15 = New System.Windows.Forms.ProgressBar()
        Me.lblSatellite15 = New System.Windows.Forms.Label()
        Me.lblChannel15 = New System.Windows.Forms.Label()
        Me.barSignal14 = New System.Windows.Forms.ProgressBar()
        Me.lblSatellite14 = New System.Windows.Forms.Label()
        Me.lblChannel14 = New System.Windows.Forms.Label()
        Me.barSignal13 = New System.Windows.Forms.ProgressBar()
        Me.lblSatellite13 = New System.Windows.Forms.Label()
        Me.lblChannel13 = New System.Windows.Forms.Label()
        Me.barSignal12 = New System.Windows.Forms.ProgressBar()
        Me.lblSatellite12 = New System.Windows.Forms.Label()
        Me.lblChannel12 = New System.Windows.Forms.Label()
        Me.barSignal11 = New System.Windows.Forms.ProgressBar()
        Me.lblSatellite11 = New System.Windows.Forms.Label()
        Me.lblChannel11 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'lblNavHdop
        '
        resources.ApplyResources(Me.lblNavHdop, "lblNavHdop")
        Me.lblNavHdop.Name = "lblNavHdop"
        '
        'lblNavVdop
        '
        resources.ApplyResources(Me.lblNavVdop, "lblNavVdop")
        Me.lblNavVdop.Name = "lblNavVdop"
        '
        'lblNavPdop
        '
        resources.ApplyResources(Me.lblNavPdop, "lblNavPdop")
        Me.lblNavPdop.Name = "lblNavPdop"
        '
        'lblPositioningSystemMode
        '
        resources.ApplyResources(Me.lblPositioningSystemMode, "lblPositioningSystemMode")
        Me.lblPositioningSystemMode.Name = "lblPositioningSystemMode"
        '
        'lblGPSStatus
        '
        resources.ApplyResources(Me.lblGPSStatus, "lblGPSStatus")
        Me.lblGPSStatus.Name = "lblGPSStatus"
        '
        'lblChannels
        '
        resources.ApplyResources(Me.lblChannels, "lblChannels")
        Me.lblChannels.Name = "lblChannels"
        '
        'lblChannel1
        '
        resources.ApplyResources(Me.lblChannel1, "lblChannel1")
        Me.lblChannel1.Name = "lblChannel1"
        '
        'lblSatellite1
        '
        Me.lblSatellite1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblSatellite1, "lblSatellite1")
        Me.lblSatellite1.Name = "lblSatellite1"
        '
        'barSignal1
        '
        resources.ApplyResources(Me.barSignal1, "barSignal1")
        Me.barSignal1.Maximum = 50
        Me.barSignal1.Name = "barSignal1"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'barSignal2
        '
        resources.ApplyResources(Me.barSignal2, "barSignal2")
        Me.barSignal2.Maximum = 50
        Me.barSignal2.Name = "barSignal2"
        '
        'lblSatellite2
        '
        Me.lblSatellite2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblSatellite2, "lblSatellite2")
        Me.lblSatellite2.Name = "lblSatellite2"
        '
        'lblChannel2
        '
        resources.ApplyResources(Me.lblChannel2, "lblChannel2")
        Me.lblChannel2.Name = "lblChannel2"
        '
        'barSignal3
        '
        resources.ApplyResources(Me.barSignal3, "barSignal3")
        Me.barSignal3.Maximum = 50
        Me.barSignal3.Name = "barSignal3"
        '
        'lblSatellite3
        '
        Me.lblSatellite3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblSatellite3, "lblSatellite3")
        Me.lblSatellite3.Name = "lblSatellite3"
        '
        'lblChannel3
        '
        resources.ApplyResources(Me.lblChannel3, "lblChannel3")
        Me.lblChannel3.Name = "lblChannel3"
        '
        'barSignal4
        '
        resources.ApplyResources(Me.barSignal4, "barSignal4")
        Me.barSignal4.Maximum = 50
        Me.barSignal4.Name = "barSignal4"
        '
        'lblSatellite4
        '
        Me.lblSatellite4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblSatellite4, "lblSatellite4")
        Me.lblSatellite4.Name = "lblSatellite4"
        '
        'lblChannel4
        '
        resources.ApplyResources(Me.lblChannel4, "lblChannel4")
        Me.lblChannel4.Name = "lblChannel4"
        '
        'barSignal5
        '
        resources.ApplyResources(Me.barSignal5, "barSignal5")
        Me.barSignal5.Maximum = 50
        Me.barSignal5.Name = "barSignal5"
        '
        'lblSatellite5
        '
        Me.lblSatellite5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblSatellite5, "lblSatellite5")
        Me.lblSatellite5.Name = "lblSatellite5"
        '
        'lblChannel5
        '
        resources.ApplyResources(Me.lblChannel5, "lblChannel5")
        Me.lblChannel5.Name = "lblChannel5"
        '
        'barSignal10
        '
        resources.ApplyResources(Me.barSignal10, "barSignal10")
        Me.barSignal10.Maximum = 50
        Me.barSignal10.Name = "barSignal10"
        '
        'lblSatellite10
        '
        Me.lblSatellite10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblSatellite10, "lblSatellite10")
        Me.lblSatellite10.Name = "lblSatellite10"
        '
        'lblChannel10
        '
        resources.ApplyResources(Me.lblChannel10, "lblChannel10")
        Me.lblChannel10.Name = "lblChannel10"
        '
        'barSignal9
        '
        resources.ApplyResources(Me.barSignal9, "barSignal9")
        Me.barSignal9.Maximum = 50
        Me.barSignal9.Name = "barSignal9"
        '
        'lblSatellite9
        '
        Me.lblSatellite9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblSatellite9, "lblSatellite9")
        Me.lblSatellite9.Name = "lblSatellite9"
        '
        'lblChannel9
        '
        resources.ApplyResources(Me.lblChannel9, "lblChannel9")
        Me.lblChannel9.Name = "lblChannel9"
        '
        'barSignal8
        '
        resources.ApplyResources(Me.barSignal8, "barSignal8")
        Me.barSignal8.Maximum = 50
        Me.barSignal8.Name = "barSignal8"
        '
        'lblSatellite8
        '
        Me.lblSatellite8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblSatellite8, "lblSatellite8")
        Me.lblSatellite8.Name = "lblSatellite8"
        '
        'lblChannel8
        '
        resources.ApplyResources(Me.lblChannel8, "lblChannel8")
        Me.lblChannel8.Name = "lblChannel8"
        '
        'barSignal7
        '
        resources.ApplyResources(Me.barSignal7, "barSignal7")
        Me.barSignal7.Maximum = 50
        Me.barSignal7.Name = "barSignal7"
        '
        'lblSatellite7
        '
        Me.lblSatellite7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblSatellite7, "lblSatellite7")
        Me.lblSatellite7.Name = "lblSatellite7"
        '
        'lblChannel7
        '
        resources.ApplyResources(Me.lblChannel7, "lblChannel7")
        Me.lblChannel7.Name = "lblChannel7"
        '
        'barSignal6
        '
        resources.ApplyResources(Me.barSignal6, "barSignal6")
        Me.barSignal6.Maximum = 50
        Me.barSignal6.Name = "barSignal6"
        '
        'lblSatellite6
        '
        Me.lblSatellite6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblSatellite6, "lblSatellite6")
        Me.lblSatellite6.Name = "lblSatellite6"
        '
        'lblChannel6
        '
        resources.ApplyResources(Me.lblChannel6, "lblChannel6")
        Me.lblChannel6.Name = "lblChannel6"
        '
        'barSignal20
        '
        resources.ApplyResources(Me.barSignal20, "barSignal20")
        Me.barSignal20.Maximum = 50
        Me.barSignal20.Name = "barSignal20"
        '
        'lblSatellite20
        '
        Me.lblSatellite20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblSatellite20, "lblSatellite20")
        Me.lblSatellite20.Name = "lblSatellite20"
        '
        'lblChannel20
        '
        resources.ApplyResources(Me.lblChannel20, "lblChannel20")
        Me.lblChannel20.Name = "lblChannel20"
        '
        'barSignal19
        '
        resources.ApplyResources(Me.barSignal19, "barSignal19")
        Me.barSignal19.Maximum = 50
        Me.barSignal19.Name = "barSignal19"
        '
        'lblSatellite19
        '
        Me.lblSatellite19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblSatellite19, "lblSatellite19")
        Me.lblSatellite19.Name = "lblSatellite19"
        '
        'lblChannel19
        '
        resources.ApplyResources(Me.lblChannel19, "lblChannel19")
        Me.lblChannel19.Name = "lblChannel19"
        '
        'barSignal18
        '
        resources.ApplyResources(Me.barSignal18, "barSignal18")
        Me.barSignal18.Maximum = 50
        Me.barSignal18.Name = "barSignal18"
        '
        'lblSatellite18
        '
        Me.lblSatellite18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblSatellite18, "lblSatellite18")
        Me.lblSatellite18.Name = "lblSatellite18"
        '
        'lblChannel18
        '
        resources.ApplyResources(Me.lblChannel18, "lblChannel18")
        Me.lblChannel18.Name = "lblChannel18"
        '
        'barSignal17
        '
        resources.ApplyResources(Me.barSignal17, "barSignal17")
        Me.barSignal17.Maximum = 50
        Me.barSignal17.Name = "barSignal17"
        '
        'lblSatellite17
        '
        Me.lblSatellite17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblSatellite17, "lblSatellite17")
        Me.lblSatellite17.Name = "lblSatellite17"
        '
        'lblChannel17
        '
        resources.ApplyResources(Me.lblChannel17, "lblChannel17")
        Me.lblChannel17.Name = "lblChannel17"
        '
        'barSignal16
        '
        resources.ApplyResources(Me.barSignal16, "barSignal16")
        Me.barSignal16.Maximum = 50
        Me.barSignal16.Name = "barSignal16"
        '
        'lblSatellite16
        '
        Me.lblSatellite16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblSatellite16, "lblSatellite16")
        Me.lblSatellite16.Name = "lblSatellite16"
        '
        'lblChannel16
        '
        resources.ApplyResources(Me.lblChannel16, "lblChannel16")
        Me.lblChannel16.Name = "lblChannel16"
        '
        'barSignal15
        '
        resources.ApplyResources(Me.barSignal15, "barSignal15")
        Me.barSignal15.Maximum = 50
        Me.barSignal15.Name = "barSignal15"
        '
        'lblSatellite15
        '
        Me.lblSatellite15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblSatellite15, "lblSatellite15")
        Me.lblSatellite15.Name = "lblSatellite15"
        '
        'lblChannel15
        '
        resources.ApplyResources(Me.lblChannel15, "lblChannel15")
        Me.lblChannel15.Name = "lblChannel15"
        '
        'barSignal14
        '
        resources.ApplyResources(Me.barSignal14, "barSignal14")
        Me.barSignal14.Maximum = 50
        Me.barSignal14.Name = "barSignal14"
        '
        'lblSatellite14
        '
        Me.lblSatellite14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblSatellite14, "lblSatellite14")
        Me.lblSatellite14.Name = "lblSatellite14"
        '
        'lblChannel14
        '
        resources.ApplyResources(Me.lblChannel14, "lblChannel14")
        Me.lblChannel14.Name = "lblChannel14"
        '
        'barSignal13
        '
        resources.ApplyResources(Me.barSignal13, "barSignal13")
        Me.barSignal13.Maximum = 50
        Me.barSignal13.Name = "barSignal13"
        '
        'lblSatellite13
        '
        Me.lblSatellite13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblSatellite13, "lblSatellite13")
        Me.lblSatellite13.Name = "lblSatellite13"
        '
        'lblChannel13
        '
        resources.ApplyResources(Me.lblChannel13, "lblChannel13")
        Me.lblChannel13.Name = "lblChannel13"
        '
        'barSignal12
        '
        resources.ApplyResources(Me.barSignal12, "barSignal12")
        Me.barSignal12.Maximum = 50
        Me.barSignal12.Name = "barSignal12"
        '
        'lblSatellite12
        '
        Me.lblSatellite12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblSatellite12, "lblSatellite12")
        Me.lblSatellite12.Name = "lblSatellite12"
        '
        'lblChannel12
        '
        resources.ApplyResources(Me.lblChannel12, "lblChannel12")
        Me.lblChannel12.Name = "lblChannel12"
        '
        'barSignal11
        '
        resources.ApplyResources(Me.barSignal11, "barSignal11")
        Me.barSignal11.Maximum = 50
        Me.barSignal11.Name = "barSignal11"
        '
        'lblSatellite11
        '
        Me.lblSatellite11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblSatellite11, "lblSatellite11")
        Me.lblSatellite11.Name = "lblSatellite11"
        '
        'lblChannel11
        '
        resources.ApplyResources(Me.lblChannel11, "lblChannel11")
        Me.lblChannel11.Name = "lblChannel11"
        '
        'frmNavSatellites
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.barSignal20)
        Me.Controls.Add(Me.lblSatellite20)
        Me.Controls.Add(Me.lblChannel20)
        Me.Controls.Add(Me.barSignal19)
        Me.Controls.Add(Me.lblSatellite19)
        Me.Controls.Add(Me.lblChannel19)
        Me.Controls.Add(Me.barSignal18)
        Me.Controls.Add(Me.lblSatellite18)
        Me.Controls.Add(Me.lblChannel18)
        Me.Controls.Add(Me.barSignal17)
        Me.Controls.Add(Me.lblSatellite17)
        Me.Controls.Add(Me.lblChannel17)
        Me.Controls.Add(Me.barSignal16)
        Me.Controls.Add(Me.lblSatellite16)
        Me.Controls.Add(Me.lblChannel16)
        Me.Controls.Add(Me.barSignal15)
        Me.Controls.Add(Me.lblSatellite15)
        Me.Controls.Add(Me.lblChannel15)
        Me.Controls.Add(Me.barSignal14)
        Me.Controls.Add(Me.lblSatellite14)
        Me.Controls.Add(Me.lblChannel14)
        Me.Controls.Add(Me.barSignal13)
        Me.Controls.Add(Me.lblSatellite13)
        Me.Controls.Add(Me.lblChannel13)
        Me.Controls.Add(Me.barSignal12)
        Me.Controls.Add(Me.lblSatellite12)
        Me.Controls.Add(Me.lblChannel12)
        Me.Controls.Add(Me.barSignal11)
        Me.Controls.Add(Me.lblSatellite11)
        Me.Controls.Add(Me.lblChannel11)
        Me.Controls.Add(Me.barSignal10)
        Me.Controls.Add(Me.lblSatellite10)
        Me.Controls.Add(Me.lblChannel10)
        Me.Controls.Add(Me.barSignal9)
        Me.Controls.Add(Me.lblSatellite9)
        Me.Controls.Add(Me.lblChannel9)
        Me.Controls.Add(Me.barSignal8)
        Me.Controls.Add(Me.lblSatellite8)
        Me.Controls.Add(Me.lblChannel8)
        Me.Controls.Add(Me.barSignal7)
        Me.Controls.Add(Me.lblSatellite7)
        Me.Controls.Add(Me.lblChannel7)
        Me.Controls.Add(Me.barSignal6)
        Me.Controls.Add(Me.lblSatellite6)
        Me.Controls.Add(Me.lblChannel6)
        Me.Controls.Add(Me.barSignal5)
        Me.Controls.Add(Me.lblSatellite5)
        Me.Controls.Add(Me.lblChannel5)
        Me.Controls.Add(Me.barSignal4)
        Me.Controls.Add(Me.lblSatellite4)
        Me.Controls.Add(Me.lblChannel4)
        Me.Controls.Add(Me.barSignal3)
        Me.Controls.Add(Me.lblSatellite3)
        Me.Controls.Add(Me.lblChannel3)
        Me.Controls.Add(Me.barSignal2)
        Me.Controls.Add(Me.lblSatellite2)
        Me.Controls.Add(Me.lblChannel2)
        Me.Controls.Add(Me.barSignal1)
        Me.Controls.Add(Me.lblSatellite1)
        Me.Controls.Add(Me.lblChannel1)
        Me.Controls.Add(Me.lblChannels)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lblNavHdop)
        Me.Controls.Add(Me.lblNavVdop)
        Me.Controls.Add(Me.lblNavPdop)
        Me.Controls.Add(Me.lblPositioningSystemMode)
        Me.Controls.Add(Me.lblGPSStatus)
        Me.DoubleBuffered = True
        Me.MaximizeBox = False
        Me.Name = "frmNavSatellites"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#Region "Controles"
    Friend WithEvents Label8 As Label
    Friend WithEvents lblNavHdop As Label
    Friend WithEvents lblNavVdop As Label
    Friend WithEvents lblNavPdop As Label
    Friend WithEvents lblPositioningSystemMode As Label
    Friend WithEvents lblGPSStatus As Label
    Friend WithEvents lblChannels As Label
    Friend WithEvents lblChannel1 As Label
    Friend WithEvents lblSatellite1 As Label
    Friend WithEvents barSignal1 As ProgressBar
    Friend WithEvents Label9 As Label
    Friend WithEvents barSignal2 As ProgressBar
    Friend WithEvents lblSatellite2 As Label
    Friend WithEvents lblChannel2 As Label
    Friend WithEvents barSignal3 As ProgressBar
    Friend WithEvents lblSatellite3 As Label
    Friend WithEvents lblChannel3 As Label
    Friend WithEvents barSignal4 As ProgressBar
    Friend WithEvents lblSatellite4 As Label
    Friend WithEvents lblChannel4 As Label
    Friend WithEvents barSignal5 As ProgressBar
    Friend WithEvents lblSatellite5 As Label
    Friend WithEvents lblChannel5 As Label
    Friend WithEvents barSignal10 As ProgressBar
    Friend WithEvents lblSatellite10 As Label
    Friend WithEvents lblChannel10 As Label
    Friend WithEvents barSignal9 As ProgressBar
    Friend WithEvents lblSatellite9 As Label
    Friend WithEvents lblChannel9 As Label
    Friend WithEvents barSignal8 As ProgressBar
    Friend WithEvents lblSatellite8 As Label
    Friend WithEvents lblChannel8 As Label
    Friend WithEvents barSignal7 As ProgressBar
    Friend WithEvents lblSatellite7 As Label
    Friend WithEvents lblChannel7 As Label
    Friend WithEvents barSignal6 As ProgressBar
    Friend WithEvents lblSatellite6 As Label
    Friend WithEvents lblChannel6 As Label
    Friend WithEvents barSignal20 As ProgressBar
    Friend WithEvents lblSatellite20 As Label
    Friend WithEvents lblChannel20 As Label
    Friend WithEvents barSignal19 As ProgressBar
    Friend WithEvents lblSatellite19 As Label
    Friend WithEvents lblChannel19 As Label
    Friend WithEvents barSignal18 As ProgressBar
    Friend WithEvents lblSatellite18 As Label
    Friend WithEvents lblChannel18 As Label
    Friend WithEvents barSignal17 As ProgressBar
    Friend WithEvents lblSatellite17 As Label
    Friend WithEvents lblChannel17 As Label
    Friend WithEvents barSignal16 As ProgressBar
    Friend WithEvents lblSatellite16 As Label
    Friend WithEvents lblChannel16 As Label
    Friend WithEvents barSignal15 As ProgressBar
    Friend WithEvents lblSatellite15 As Label
    Friend WithEvents lblChannel15 As Label
    Friend WithEvents barSignal14 As ProgressBar
    Friend WithEvents lblSatellite14 As Label
    Friend WithEvents lblChannel14 As Label
    Friend WithEvents barSignal13 As ProgressBar
    Friend WithEvents lblSatellite13 As Label
    Friend WithEvents lblChannel13 As Label
    Friend WithEvents barSignal12 As ProgressBar
    Friend WithEvents lblSatellite12 As Label
    Friend WithEvents lblChannel12 As Label
    Friend WithEvents barSignal11 As ProgressBar
    Friend WithEvents lblSatellite11 As Label
    Friend WithEvents lblChannel11 As Label
#End Region

End Class
