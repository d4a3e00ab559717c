Partial Friend Class frmNavNavigateTo
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'UserForm remplace la méthode Dispose afin de nettoyer la liste des composants.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents cmdNavStop As System.Windows.Forms.Button
	Friend WithEvents TabControl1 As WinForm.TabControlPlus
    Friend WithEvents towaypoint As System.Windows.Forms.TabPage
    Friend WithEvents alongroute As System.Windows.Forms.TabPage
    Friend WithEvents alongtrack As System.Windows.Forms.TabPage
    Friend WithEvents anchoralarm As System.Windows.Forms.TabPage
	Friend WithEvents chkWptSoundOn As System.Windows.Forms.CheckBox
	Friend WithEvents cmdWptSel As System.Windows.Forms.Button
    Friend WithEvents lblWptNavEta As System.Windows.Forms.Label
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblWptNavEte As System.Windows.Forms.Label
    Friend WithEvents lblWptNavDistance As System.Windows.Forms.Label
    Friend WithEvents lblWptNavBearing As System.Windows.Forms.Label
    Friend WithEvents lblWptNavCoordinates As System.Windows.Forms.Label
    Friend WithEvents lblWptNav As System.Windows.Forms.Label
	Friend WithEvents chkRteSoundOn As System.Windows.Forms.CheckBox
	Friend WithEvents lblRteWptNav As System.Windows.Forms.Label
	Friend WithEvents chkRteReverse As System.Windows.Forms.CheckBox
	Friend WithEvents lblRteNavEta As System.Windows.Forms.Label
	Friend WithEvents Label10 As System.Windows.Forms.Label
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Friend WithEvents Label12 As System.Windows.Forms.Label
	Friend WithEvents lblRteNavEte As System.Windows.Forms.Label
    Friend WithEvents lblRteNavDistance As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdRteSel As System.Windows.Forms.Button
    Friend WithEvents lblRteWptNavEta As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lblRteWptNavEte As System.Windows.Forms.Label
    Friend WithEvents lblRteWptNavDistance As System.Windows.Forms.Label
    Friend WithEvents lblRteWptNavBearing As System.Windows.Forms.Label
    Friend WithEvents lblRteWptNavCoordinates As System.Windows.Forms.Label
    Friend WithEvents lblRteNav As System.Windows.Forms.Label
    Friend WithEvents chkTrkReverse As System.Windows.Forms.CheckBox
    Friend WithEvents lblTrkNavEta As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents lblTrkNavEte As System.Windows.Forms.Label
    Friend WithEvents lblTrkNavDistance As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents lblTrkNavSegPnt As System.Windows.Forms.Label
    Friend WithEvents cmdTrkSel As System.Windows.Forms.Button
    Friend WithEvents lblTrkPntNavEta As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents lblTrkPntNavEte As System.Windows.Forms.Label
    Friend WithEvents lblTrkPntNavDistance As System.Windows.Forms.Label
    Friend WithEvents lblTrkPntNavBearing As System.Windows.Forms.Label
    Friend WithEvents lblTrkPntNavCoordinates As System.Windows.Forms.Label
    Friend WithEvents lblTrkNav As System.Windows.Forms.Label
    Friend WithEvents lblAncRadiusUnit As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents chkAncSoundOn As System.Windows.Forms.CheckBox
    Friend WithEvents cmdAncReset As System.Windows.Forms.Button
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents lblAncNavDistance As System.Windows.Forms.Label
    Friend WithEvents lblAncNavBearing As System.Windows.Forms.Label
    Friend WithEvents lblAncNavCoordinates As System.Windows.Forms.Label
    Friend WithEvents lblAncRadius As System.Windows.Forms.Label

    'REMARQUE : la procédure suivante est requise par Windows Form Designer
    'Elle peut être modifiée à l'aide de Windows Form Designer.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNavNavigateTo))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.towaypoint = New System.Windows.Forms.TabPage()
        Me.cmdWptSel = New System.Windows.Forms.Button()
        Me.lblWptNavEta = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblWptNavEte = New System.Windows.Forms.Label()
        Me.lblWptNavDistance = New System.Windows.Forms.Label()
        Me.lblWptNavBearing = New System.Windows.Forms.Label()
        Me.lblWptNavCoordinates = New System.Windows.Forms.Label()
        Me.lblWptNav = New System.Windows.Forms.Label()
        Me.chkWptSoundOn = New System.Windows.Forms.CheckBox()
        Me.alongroute = New System.Windows.Forms.TabPage()
        Me.chkRteSoundOn = New System.Windows.Forms.CheckBox()
        Me.lblRteWptNav = New System.Windows.Forms.Label()
        Me.chkRteReverse = New System.Windows.Forms.CheckBox()
        Me.lblRteNavEta = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblRteNavEte = New System.Windows.Forms.Label()
        Me.lblRteNavDistance = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdRteSel = New System.Windows.Forms.Button()
        Me.lblRteWptNavEta = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblRteWptNavEte = New System.Windows.Forms.Label()
        Me.lblRteWptNavDistance = New System.Windows.Forms.Label()
        Me.lblRteWptNavBearing = New System.Windows.Forms.Label()
        Me.lblRteWptNavCoordinates = New System.Windows.Forms.Label()
        Me.lblRteNav = New System.Windows.Forms.Label()
        Me.alongtrack = New System.Windows.Forms.TabPage()
        Me.chkTrkReverse = New System.Windows.Forms.CheckBox()
        Me.lblTrkNavEta = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.lblTrkNavEte = New System.Windows.Forms.Label()
        Me.lblTrkNavDistance = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.lblTrkNavSegPnt = New System.Windows.Forms.Label()
        Me.cmdTrkSel = New System.Windows.Forms.Button()
        Me.lblTrkPntNavEta = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.lblTrkPntNavEte = New System.Windows.Forms.Label()
        Me.lblTrkPntNavDistance = New System.Windows.Forms.Label()
        Me.lblTrkPntNavBearing = New System.Windows.Forms.Label()
        Me.lblTrkPntNavCoordinates = New System.Windows.Forms.Label()
        Me.lblTrkNav = New System.Windows.Forms.Label()
        Me.anchoralarm = New System.Windows.Forms.TabPage()
        Me.lblAncRadiusUnit = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.chkAncSoundOn = New System.Windows.Forms.CheckBox()
        Me.cmdAncReset = New System.Windows.Forms.Button()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.lblAncNavDistance = New System.Windows.Forms.Label()
        Me.lblAncNavBearing = New System.Windows.Forms.Label()
        Me.lblAncNavCoordinates = New System.Windows.Forms.Label()
        Me.lblAncRadius = New System.Windows.Forms.Label()
        Me.cmdNavStop = New System.Windows.Forms.Button()
        Me.TabControl1 = New WinForm.TabControlPlus()
        Me.towaypoint.SuspendLayout()
        Me.alongroute.SuspendLayout()
        Me.alongtrack.SuspendLayout()
        Me.anchoralarm.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'towaypoint
        '
        Me.towaypoint.BackColor = System.Drawing.SystemColors.Control
        Me.towaypoint.Controls.Add(Me.chkWptSoundOn)
        Me.towaypoint.Controls.Add(Me.cmdWptSel)
        Me.towaypoint.Controls.Add(Me.lblWptNavEta)
        Me.towaypoint.Controls.Add(Me.Label7)
        Me.towaypoint.Controls.Add(Me.Label6)
        Me.towaypoint.Controls.Add(Me.Label5)
        Me.towaypoint.Controls.Add(Me.Label4)
        Me.towaypoint.Controls.Add(Me.Label2)
        Me.towaypoint.Controls.Add(Me.lblWptNavEte)
        Me.towaypoint.Controls.Add(Me.lblWptNavDistance)
        Me.towaypoint.Controls.Add(Me.lblWptNavBearing)
        Me.towaypoint.Controls.Add(Me.lblWptNavCoordinates)
        Me.towaypoint.Controls.Add(Me.lblWptNav)
        resources.ApplyResources(Me.towaypoint, "towaypoint")
        Me.towaypoint.Name = "towaypoint"
        Me.ToolTip1.SetToolTip(Me.towaypoint, resources.GetString("towaypoint.ToolTip"))
        '
        'cmdWptSel
        '
        resources.ApplyResources(Me.cmdWptSel, "cmdWptSel")
        Me.cmdWptSel.Name = "cmdWptSel"
        '
        'lblWptNavEta
        '
        resources.ApplyResources(Me.lblWptNavEta, "lblWptNavEta")
        Me.lblWptNavEta.BackColor = System.Drawing.SystemColors.Control
        Me.lblWptNavEta.Name = "lblWptNavEta"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Name = "Label7"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Name = "Label6"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Name = "Label5"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Name = "Label4"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'lblWptNavEte
        '
        resources.ApplyResources(Me.lblWptNavEte, "lblWptNavEte")
        Me.lblWptNavEte.BackColor = System.Drawing.SystemColors.Control
        Me.lblWptNavEte.Name = "lblWptNavEte"
        '
        'lblWptNavDistance
        '
        resources.ApplyResources(Me.lblWptNavDistance, "lblWptNavDistance")
        Me.lblWptNavDistance.BackColor = System.Drawing.SystemColors.Control
        Me.lblWptNavDistance.Name = "lblWptNavDistance"
        '
        'lblWptNavBearing
        '
        resources.ApplyResources(Me.lblWptNavBearing, "lblWptNavBearing")
        Me.lblWptNavBearing.BackColor = System.Drawing.SystemColors.Control
        Me.lblWptNavBearing.Name = "lblWptNavBearing"
        '
        'lblWptNavCoordinates
        '
        resources.ApplyResources(Me.lblWptNavCoordinates, "lblWptNavCoordinates")
        Me.lblWptNavCoordinates.BackColor = System.Drawing.SystemColors.Control
        Me.lblWptNavCoordinates.Name = "lblWptNavCoordinates"
        '
        'lblWptNav
        '
        resources.ApplyResources(Me.lblWptNav, "lblWptNav")
        Me.lblWptNav.BackColor = System.Drawing.SystemColors.Control
        Me.lblWptNav.Name = "lblWptNav"
        '
        'chkWptSoundOn
        '
        resources.ApplyResources(Me.chkWptSoundOn, "chkWptSoundOn")
        Me.chkWptSoundOn.BackColor = System.Drawing.SystemColors.Control
        Me.chkWptSoundOn.Name = "chkWptSoundOn"
        Me.chkWptSoundOn.UseVisualStyleBackColor = True
        '
        'alongroute
        '
        Me.alongroute.BackColor = System.Drawing.SystemColors.Control
        Me.alongroute.Controls.Add(Me.chkRteSoundOn)
        Me.alongroute.Controls.Add(Me.lblRteWptNav)
        Me.alongroute.Controls.Add(Me.chkRteReverse)
        Me.alongroute.Controls.Add(Me.lblRteNavEta)
        Me.alongroute.Controls.Add(Me.Label10)
        Me.alongroute.Controls.Add(Me.Label11)
        Me.alongroute.Controls.Add(Me.Label12)
        Me.alongroute.Controls.Add(Me.lblRteNavEte)
        Me.alongroute.Controls.Add(Me.lblRteNavDistance)
        Me.alongroute.Controls.Add(Me.Label1)
        Me.alongroute.Controls.Add(Me.cmdRteSel)
        Me.alongroute.Controls.Add(Me.lblRteWptNavEta)
        Me.alongroute.Controls.Add(Me.Label9)
        Me.alongroute.Controls.Add(Me.Label13)
        Me.alongroute.Controls.Add(Me.Label14)
        Me.alongroute.Controls.Add(Me.Label15)
        Me.alongroute.Controls.Add(Me.Label17)
        Me.alongroute.Controls.Add(Me.lblRteWptNavEte)
        Me.alongroute.Controls.Add(Me.lblRteWptNavDistance)
        Me.alongroute.Controls.Add(Me.lblRteWptNavBearing)
        Me.alongroute.Controls.Add(Me.lblRteWptNavCoordinates)
        Me.alongroute.Controls.Add(Me.lblRteNav)
        resources.ApplyResources(Me.alongroute, "alongroute")
        Me.alongroute.Name = "alongroute"
        Me.ToolTip1.SetToolTip(Me.alongroute, resources.GetString("alongroute.ToolTip"))
        '
        'chkRteSoundOn
        '
        resources.ApplyResources(Me.chkRteSoundOn, "chkRteSoundOn")
        Me.chkRteSoundOn.BackColor = System.Drawing.SystemColors.Control
        Me.chkRteSoundOn.Name = "chkRteSoundOn"
        Me.chkRteSoundOn.UseVisualStyleBackColor = True
        '
        'lblRteWptNav
        '
        Me.lblRteWptNav.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.lblRteWptNav, "lblRteWptNav")
        Me.lblRteWptNav.Name = "lblRteWptNav"
        '
        'chkRteReverse
        '
        resources.ApplyResources(Me.chkRteReverse, "chkRteReverse")
        Me.chkRteReverse.BackColor = System.Drawing.SystemColors.Control
        Me.chkRteReverse.Name = "chkRteReverse"
        Me.chkRteReverse.UseVisualStyleBackColor = True
        '
        'lblRteNavEta
        '
        Me.lblRteNavEta.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.lblRteNavEta, "lblRteNavEta")
        Me.lblRteNavEta.Name = "lblRteNavEta"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'lblRteNavEte
        '
        Me.lblRteNavEte.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.lblRteNavEte, "lblRteNavEte")
        Me.lblRteNavEte.Name = "lblRteNavEte"
        '
        'lblRteNavDistance
        '
        Me.lblRteNavDistance.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.lblRteNavDistance, "lblRteNavDistance")
        Me.lblRteNavDistance.Name = "lblRteNavDistance"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'cmdRteSel
        '
        resources.ApplyResources(Me.cmdRteSel, "cmdRteSel")
        Me.cmdRteSel.Name = "cmdRteSel"
        '
        'lblRteWptNavEta
        '
        Me.lblRteWptNavEta.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.lblRteWptNavEta, "lblRteWptNavEta")
        Me.lblRteWptNavEta.Name = "lblRteWptNavEta"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'lblRteWptNavEte
        '
        Me.lblRteWptNavEte.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.lblRteWptNavEte, "lblRteWptNavEte")
        Me.lblRteWptNavEte.Name = "lblRteWptNavEte"
        '
        'lblRteWptNavDistance
        '
        Me.lblRteWptNavDistance.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.lblRteWptNavDistance, "lblRteWptNavDistance")
        Me.lblRteWptNavDistance.Name = "lblRteWptNavDistance"
        '
        'lblRteWptNavBearing
        '
        Me.lblRteWptNavBearing.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.lblRteWptNavBearing, "lblRteWptNavBearing")
        Me.lblRteWptNavBearing.Name = "lblRteWptNavBearing"
        '
        'lblRteWptNavCoordinates
        '
        Me.lblRteWptNavCoordinates.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.lblRteWptNavCoordinates, "lblRteWptNavCoordinates")
        Me.lblRteWptNavCoordinates.Name = "lblRteWptNavCoordinates"
        '
        'lblRteNav
        '
        Me.lblRteNav.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.lblRteNav, "lblRteNav")
        Me.lblRteNav.Name = "lblRteNav"
        '
        'alongtrack
        '
        Me.alongtrack.BackColor = System.Drawing.SystemColors.Control
        Me.alongtrack.Controls.Add(Me.chkTrkReverse)
        Me.alongtrack.Controls.Add(Me.lblTrkNavEta)
        Me.alongtrack.Controls.Add(Me.Label24)
        Me.alongtrack.Controls.Add(Me.Label25)
        Me.alongtrack.Controls.Add(Me.Label26)
        Me.alongtrack.Controls.Add(Me.lblTrkNavEte)
        Me.alongtrack.Controls.Add(Me.lblTrkNavDistance)
        Me.alongtrack.Controls.Add(Me.Label29)
        Me.alongtrack.Controls.Add(Me.lblTrkNavSegPnt)
        Me.alongtrack.Controls.Add(Me.cmdTrkSel)
        Me.alongtrack.Controls.Add(Me.lblTrkPntNavEta)
        Me.alongtrack.Controls.Add(Me.Label30)
        Me.alongtrack.Controls.Add(Me.Label31)
        Me.alongtrack.Controls.Add(Me.Label32)
        Me.alongtrack.Controls.Add(Me.Label33)
        Me.alongtrack.Controls.Add(Me.Label35)
        Me.alongtrack.Controls.Add(Me.lblTrkPntNavEte)
        Me.alongtrack.Controls.Add(Me.lblTrkPntNavDistance)
        Me.alongtrack.Controls.Add(Me.lblTrkPntNavBearing)
        Me.alongtrack.Controls.Add(Me.lblTrkPntNavCoordinates)
        Me.alongtrack.Controls.Add(Me.lblTrkNav)
        resources.ApplyResources(Me.alongtrack, "alongtrack")
        Me.alongtrack.Name = "alongtrack"
        Me.ToolTip1.SetToolTip(Me.alongtrack, resources.GetString("alongtrack.ToolTip"))
        '
        'chkTrkReverse
        '
        resources.ApplyResources(Me.chkTrkReverse, "chkTrkReverse")
        Me.chkTrkReverse.BackColor = System.Drawing.SystemColors.Control
        Me.chkTrkReverse.Name = "chkTrkReverse"
        Me.chkTrkReverse.UseVisualStyleBackColor = True
        '
        'lblTrkNavEta
        '
        Me.lblTrkNavEta.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.lblTrkNavEta, "lblTrkNavEta")
        Me.lblTrkNavEta.Name = "lblTrkNavEta"
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'lblTrkNavEte
        '
        Me.lblTrkNavEte.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.lblTrkNavEte, "lblTrkNavEte")
        Me.lblTrkNavEte.Name = "lblTrkNavEte"
        '
        'lblTrkNavDistance
        '
        Me.lblTrkNavDistance.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.lblTrkNavDistance, "lblTrkNavDistance")
        Me.lblTrkNavDistance.Name = "lblTrkNavDistance"
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
        '
        'lblTrkNavSegPnt
        '
        Me.lblTrkNavSegPnt.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.lblTrkNavSegPnt, "lblTrkNavSegPnt")
        Me.lblTrkNavSegPnt.Name = "lblTrkNavSegPnt"
        '
        'cmdTrkSel
        '
        resources.ApplyResources(Me.cmdTrkSel, "cmdTrkSel")
        Me.cmdTrkSel.Name = "cmdTrkSel"
        '
        'lblTrkPntNavEta
        '
        Me.lblTrkPntNavEta.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.lblTrkPntNavEta, "lblTrkPntNavEta")
        Me.lblTrkPntNavEta.Name = "lblTrkPntNavEta"
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.Name = "Label30"
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.Name = "Label31"
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.Name = "Label32"
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.Name = "Label33"
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.Name = "Label35"
        '
        'lblTrkPntNavEte
        '
        Me.lblTrkPntNavEte.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.lblTrkPntNavEte, "lblTrkPntNavEte")
        Me.lblTrkPntNavEte.Name = "lblTrkPntNavEte"
        '
        'lblTrkPntNavDistance
        '
        Me.lblTrkPntNavDistance.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.lblTrkPntNavDistance, "lblTrkPntNavDistance")
        Me.lblTrkPntNavDistance.Name = "lblTrkPntNavDistance"
        '
        'lblTrkPntNavBearing
        '
        Me.lblTrkPntNavBearing.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.lblTrkPntNavBearing, "lblTrkPntNavBearing")
        Me.lblTrkPntNavBearing.Name = "lblTrkPntNavBearing"
        '
        'lblTrkPntNavCoordinates
        '
        Me.lblTrkPntNavCoordinates.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.lblTrkPntNavCoordinates, "lblTrkPntNavCoordinates")
        Me.lblTrkPntNavCoordinates.Name = "lblTrkPntNavCoordinates"
        '
        'lblTrkNav
        '
        Me.lblTrkNav.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.lblTrkNav, "lblTrkNav")
        Me.lblTrkNav.Name = "lblTrkNav"
        '
        'anchoralarm
        '
        Me.anchoralarm.BackColor = System.Drawing.SystemColors.Control
        Me.anchoralarm.Controls.Add(Me.lblAncRadius)
        Me.anchoralarm.Controls.Add(Me.lblAncRadiusUnit)
        Me.anchoralarm.Controls.Add(Me.Label36)
        Me.anchoralarm.Controls.Add(Me.chkAncSoundOn)
        Me.anchoralarm.Controls.Add(Me.cmdAncReset)
        Me.anchoralarm.Controls.Add(Me.Label37)
        Me.anchoralarm.Controls.Add(Me.Label38)
        Me.anchoralarm.Controls.Add(Me.Label40)
        Me.anchoralarm.Controls.Add(Me.lblAncNavDistance)
        Me.anchoralarm.Controls.Add(Me.lblAncNavBearing)
        Me.anchoralarm.Controls.Add(Me.lblAncNavCoordinates)
        resources.ApplyResources(Me.anchoralarm, "anchoralarm")
        Me.anchoralarm.Name = "anchoralarm"
        Me.ToolTip1.SetToolTip(Me.anchoralarm, resources.GetString("anchoralarm.ToolTip"))
        '
        'lblAncRadiusUnit
        '
        Me.lblAncRadiusUnit.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.lblAncRadiusUnit, "lblAncRadiusUnit")
        Me.lblAncRadiusUnit.Name = "lblAncRadiusUnit"
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.Name = "Label36"
        '
        'chkAncSoundOn
        '
        resources.ApplyResources(Me.chkAncSoundOn, "chkAncSoundOn")
        Me.chkAncSoundOn.BackColor = System.Drawing.SystemColors.Control
        Me.chkAncSoundOn.Name = "chkAncSoundOn"
        Me.chkAncSoundOn.UseVisualStyleBackColor = True
        '
        'cmdAncReset
        '
        resources.ApplyResources(Me.cmdAncReset, "cmdAncReset")
        Me.cmdAncReset.Name = "cmdAncReset"
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.Name = "Label37"
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.Name = "Label38"
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.Name = "Label40"
        '
        'lblAncNavDistance
        '
        Me.lblAncNavDistance.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.lblAncNavDistance, "lblAncNavDistance")
        Me.lblAncNavDistance.Name = "lblAncNavDistance"
        '
        'lblAncNavBearing
        '
        Me.lblAncNavBearing.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.lblAncNavBearing, "lblAncNavBearing")
        Me.lblAncNavBearing.Name = "lblAncNavBearing"
        '
        'lblAncNavCoordinates
        '
        Me.lblAncNavCoordinates.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.lblAncNavCoordinates, "lblAncNavCoordinates")
        Me.lblAncNavCoordinates.Name = "lblAncNavCoordinates"
        '
        'lblAncRadius
        '
        Me.lblAncRadius.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.lblAncRadius, "lblAncRadius")
        Me.lblAncRadius.Name = "lblAncRadius"
        '
        'cmdNavStop
        '
        resources.ApplyResources(Me.cmdNavStop, "cmdNavStop")
        Me.cmdNavStop.Name = "cmdNavStop"
        '
        'TabControl1
        '
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Controls.Add(Me.towaypoint)
        Me.TabControl1.Controls.Add(Me.alongroute)
        Me.TabControl1.Controls.Add(Me.alongtrack)
        Me.TabControl1.Controls.Add(Me.anchoralarm)
        Me.TabControl1.HotTrack = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.TabBackColor = System.Drawing.Color.Empty
        Me.TabControl1.TabForeColor = System.Drawing.Color.Empty
        Me.TabControl1.TabHotBackColor = System.Drawing.Color.Empty
        Me.TabControl1.TabPageBorderColor = System.Drawing.Color.Empty
        Me.TabControl1.TabSelectedBackColor = System.Drawing.Color.Empty
        '
        'frmNavNavigateTo
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmdNavStop)
        Me.DoubleBuffered = True
        Me.MaximizeBox = False
        Me.Name = "frmNavNavigateTo"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.towaypoint.ResumeLayout(False)
        Me.towaypoint.PerformLayout()
        Me.alongroute.ResumeLayout(False)
        Me.alongroute.PerformLayout()
        Me.alongtrack.ResumeLayout(False)
        Me.alongtrack.PerformLayout()
        Me.anchoralarm.ResumeLayout(False)
        Me.anchoralarm.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
