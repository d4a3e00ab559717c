Imports System.IO.Ports
Imports Cartography
Imports Cartography.Route
Imports Cartography.Waypoint
Imports ListenerTalker.ListenerTalker
Imports OkMap.Tiles

Namespace OkMap
Partial Friend Class frmMdiUtPreferences
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each cbo field here follows the ComboBox rules. SelectedIndex is -1 and SelectedItem is
    ''' Nothing while no entry is chosen. Assigning an index outside -1 to Items.Count - 1 throws
    ''' ArgumentOutOfRangeException. The System.IO.Ports Parity enum has five members: None, Odd,
    ''' Even, Mark and Space. A parity list with other entries, or the same entries in another
    ''' order, cannot be turned into that enum by index alone.
    ''' </summary>
    Friend WithEvents cboNmeaSerialParity As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' SerialPort.GetPortNames lists only the ports present at the moment it is called. A port name
    ''' stored earlier may match no entry in this list.
    ''' </summary>
    Friend WithEvents cboNmeaSerialPort As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Because the field is declared WithEvents, its Handles clauses attach to whatever object the
    ''' field holds. It is Friend, so code elsewhere in the assembly can assign another Button to
    ''' it. The handlers then move to the new object, and the control already on the form is left
    ''' with none.
    ''' </summary>
    Friend WithEvents cmdNmeaDebugFile As System.Windows.Forms.Button
    ''' <summary>
    ''' The path can be typed as well as picked, so this text need not name an existing file or even
    ''' be a valid path. The same holds for every debug-file, bitmap, sound and folder TextBox on
    ''' the form.
    ''' </summary>
    Friend WithEvents txtNmeaDebugFile As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A control on a TabPage that has not been shown yet still keeps any property value assigned
    ''' to it, so every page can be filled before the user opens one. TabControl ignores
    ''' TabPage.Visible. A page leaves the tab strip only when it is removed from TabPages.
    ''' </summary>
    Friend WithEvents navig As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The numbered labels are not declared in numeric order. For example, Label65 to Label70
    ''' further down appear as 65, 68, 70, 69 and 67. Find a label by its caption, never by its
    ''' number.
    ''' </summary>
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    ''' <summary>
    ''' The lbl colour labels and the cmd buttons with the same stem are separate controls. A colour
    ''' chosen through a button appears on a label only when code assigns it there, and only the
    ''' names link the pair.
    ''' </summary>
    Friend WithEvents lblAreaLineColor As System.Windows.Forms.Label
    ''' <summary>
    ''' Assigning SelectedIndex or SelectedItem in code raises SelectedIndexChanged just as a user
    ''' choice does. Handlers wired with Handles therefore also run while stored settings are loaded
    ''' into the combos.
    ''' </summary>
    Friend WithEvents cboAreaDecimal As System.Windows.Forms.ComboBox
    Friend WithEvents cboAreaUnit As System.Windows.Forms.ComboBox
    Friend WithEvents lblMapBackColor As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents lblVectLabText As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    ''' <summary>
    ''' The lower-case page names listener and talker match words in the imported ListenerTalker
    ''' namespace. These two fields are only TabPage controls, though.
    ''' </summary>
    Friend WithEvents listener As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The name is spelt lblListsnerPort, and code must use it that way. A search for
    ''' lblListenerPort finds nothing.
    ''' </summary>
    Friend WithEvents lblListsnerPort As System.Windows.Forms.Label
    ''' <summary>
    ''' This port is free text in a TextBox, not a bounded numeric box. IP port numbers are 16-bit,
    ''' 0 to 65535, so Integer.TryParse accepting "70000" still leaves a value that no socket will
    ''' take. Non-numeric and empty text also have to be handled where the text is parsed.
    ''' </summary>
    Friend WithEvents txtListenerPort As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents cmdListenerDebugFile As System.Windows.Forms.Button
    Friend WithEvents txtListenerDebugFile As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents cboElevationDecimal As System.Windows.Forms.ComboBox
    Friend WithEvents cboElevationUnit As System.Windows.Forms.ComboBox
    Friend WithEvents cboLanguage As System.Windows.Forms.ComboBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents talker As System.Windows.Forms.TabPage
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    ''' <summary>
    ''' The 0 to 65535 rule for txtListenerPort applies here too.
    ''' </summary>
    Friend WithEvents txtTalkerPort As System.Windows.Forms.TextBox
    Friend WithEvents cmdTalkerDebugFile As System.Windows.Forms.Button
    Friend WithEvents txtTalkerDebugFile As System.Windows.Forms.TextBox
    Friend WithEvents txtTalkerId As System.Windows.Forms.TextBox
    Friend WithEvents txtTalkerHost As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Read through Text or SelectedItem, a width entry is a string or an object and has to be
    ''' converted before use. If a width reaches a System.Drawing Pen, a width of 0 still draws a
    ''' line one pixel wide.
    ''' </summary>
    Friend WithEvents cboRouteLineWidth As System.Windows.Forms.ComboBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents cboTrackLineWidth As System.Windows.Forms.ComboBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents cboVectLineWidth As System.Windows.Forms.ComboBox
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    ''' <summary>
    ''' OpenFileDialog.ShowDialog returns DialogResult.OK only when a file is chosen. After Cancel,
    ''' FileName still holds the previous choice, so reading it without checking the result reuses
    ''' the last file.
    ''' </summary>
    Friend WithEvents cmdWaypointPosBitmap As System.Windows.Forms.Button
    Friend WithEvents txtWaypointPosBitmap As System.Windows.Forms.TextBox
    ''' <summary>
    ''' This single OpenFileDialog is shared by every bitmap and file button. Its FileName, Filter
    ''' and InitialDirectory keep the values from the previous use unless each caller resets them.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cmdTrackEndPosBitmap As System.Windows.Forms.Button
    Friend WithEvents txtTrackEndPosBitmap As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents cmdGeoRefPosBitmap As System.Windows.Forms.Button
    Friend WithEvents txtGeoRefPosBitmap As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents cmdNavPosBitmap As System.Windows.Forms.Button
    Friend WithEvents txtNavPosBitmap As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    ''' <summary>
    ''' Replacing PictureBox.Image does not dispose the image it held. An image loaded with
    ''' Image.FromFile also keeps its file locked until that image is disposed. Both apply to every
    ''' preview PictureBox in this form.
    ''' </summary>
    Friend WithEvents picWaypointPosBitmap As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Image.FromFile throws FileNotFoundException for a missing file and OutOfMemoryException for
    ''' a file that is not a supported image. A path typed by hand into the matching TextBox can
    ''' therefore fail when it is previewed.
    ''' </summary>
    Friend WithEvents picTrackEndPosBitmap As System.Windows.Forms.PictureBox
    Friend WithEvents picGeoRefPosBitmap As System.Windows.Forms.PictureBox
    Friend WithEvents picNavPosBitmap As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Setting a button's DialogResult closes the form on click only when the form was opened with
    ''' ShowDialog. When this DockContent is shown docked, a click does only what the Click handler
    ''' does.
    ''' </summary>
    Friend WithEvents cmdOk As Button
    Friend WithEvents lblGridEastColor As Label
    Friend WithEvents lblGridNorthColor As Label
    Friend WithEvents Label48 As Label
    Friend WithEvents Label56 As Label
    Friend WithEvents cmdWaypointText As Button
    ''' <summary>
    ''' One ToolTip serves every control on the form. Text is attached per control with SetToolTip,
    ''' and a control that was never given text shows no tip.
    ''' </summary>
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents cmdRouteText As Button
    Friend WithEvents cmdRouteLineColor As Button
    Friend WithEvents cmdTrackLineColor As Button
    Friend WithEvents cmdTrackText As Button
    Friend WithEvents cmdVectdataColor As Button
    Friend WithEvents cmdMapBackColor As Button
    Friend WithEvents cmdVectLabText As Button
    Friend WithEvents cmdAreaLineColor As Button
    Friend WithEvents cmdDistanceLineColor As Button
    Friend WithEvents cmdGridEastColor As Button
    Friend WithEvents cmdGridNorthColor As Button
    Friend WithEvents cmdGridLatColor As Button
    Friend WithEvents cmdGridLonColor As Button
    Friend WithEvents cmdGridStdLatColor As Button
    Friend WithEvents cmdGridStdLonColor As Button
    Friend WithEvents gpsGate As TabPage
    Friend WithEvents Label1 As Label
    Friend WithEvents cboGpsGateTransferDatum As ComboBox
    Friend WithEvents cmdGpsGateDebugFile As Button
    Friend WithEvents txtGpsGateDebugFile As TextBox
    Friend WithEvents Label47 As Label
    Friend WithEvents Label60 As Label
    ''' <summary>
    ''' UseSystemPasswordChar and PasswordChar, when set, change only how the text is drawn. Text
    ''' still returns the characters exactly as typed, and any code that stores this value stores it
    ''' in that form.
    ''' </summary>
    Friend WithEvents txtGpsGatePassword As TextBox
    Friend WithEvents Label62 As Label
    Friend WithEvents txtGpsGateUser As TextBox
    Friend WithEvents Label61 As Label
    ''' <summary>
    ''' FolderBrowserDialog.SelectedPath carries over between ShowDialog calls. Each folder button
    ''' opens at the last folder chosen by any of them unless it sets SelectedPath first.
    ''' </summary>
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents maps As TabPage
    Friend WithEvents cmdMapsBoundsLineColor As Button
    ''' <summary>
    ''' The digit suffix ties txtMapDirN, cmdMapDirN and chkMapIncludeSubDirectoriesN to one folder
    ''' slot, numbered 0 to 3. The fields are not declared in slot order, so pair them by suffix,
    ''' never by position.
    ''' </summary>
    Friend WithEvents cmdMapDir0 As Button
    Friend WithEvents txtMapDir0 As TextBox
    Friend WithEvents Label65 As Label
    Friend WithEvents lblMapsBoundsLineColor As Label
    Friend WithEvents Label68 As Label
    Friend WithEvents cmdMapDir3 As Button
    Friend WithEvents txtMapDir3 As TextBox
    Friend WithEvents Label70 As Label
    Friend WithEvents cmdMapDir2 As Button
    Friend WithEvents txtMapDir2 As TextBox
    Friend WithEvents Label69 As Label
    Friend WithEvents cmdMapDir1 As Button
    Friend WithEvents txtMapDir1 As TextBox
    Friend WithEvents Label67 As Label
    Friend WithEvents chkMapIncludeSubDirectories2 As CheckBox
    Friend WithEvents chkMapIncludeSubDirectories1 As CheckBox
    Friend WithEvents chkMapIncludeSubDirectories0 As CheckBox
    Friend WithEvents chkMapIncludeSubDirectories3 As CheckBox
    ''' <summary>
    ''' CheckBox.Checked is True both when the box is checked and when a ThreeState box is
    ''' Indeterminate, and only CheckState tells those two apart. This applies to every chk field on
    ''' the form.
    ''' </summary>
    Friend WithEvents chkAskBeforeExit As CheckBox
    Friend WithEvents cmdMapsText As Button
    ''' <summary>
    ''' Assigning a new Font to a label does not dispose the Font it replaces. Each Font holds a GDI
    ''' handle until it is disposed or collected.
    ''' </summary>
    Friend WithEvents lblMapsText As Label
    Friend WithEvents Label71 As Label
    Friend WithEvents Label72 As Label
    Friend WithEvents Label66 As Label
    Friend WithEvents Label73 As Label
    Friend WithEvents Label74 As Label
    Friend WithEvents Label75 As Label
    Friend WithEvents Label76 As Label
    Friend WithEvents Label77 As Label
    Friend WithEvents Label78 As Label
    ''' <summary>
    ''' FolderBrowserDialog.ShowDialog returns OK only when a folder is confirmed. After Cancel,
    ''' SelectedPath still holds an earlier folder and must not be read as a new choice.
    ''' </summary>
    Friend WithEvents cmdAltMapImageDir As Button
    Friend WithEvents txtAltMapImageDir As TextBox
    Friend WithEvents Label79 As Label
    Friend WithEvents Label80 As Label
    Friend WithEvents Label81 As Label
    Friend WithEvents cboShortDistanceDecimal As ComboBox
    Friend WithEvents cboShortDistanceUnit As ComboBox
    Friend WithEvents sounds As TabPage
    Friend WithEvents cmdAnchorAlarm As Button
    Friend WithEvents txtAnchorAlarm As TextBox
    Friend WithEvents Label82 As Label
    Friend WithEvents dem As TabPage
    Friend WithEvents cmdDemNaText As Button
    Friend WithEvents lblDemNaText As Label
    Friend WithEvents Label94 As Label
    Friend WithEvents cmdDemNaBoundsLineColor As Button
    Friend WithEvents lblDemNaBoundsLineColor As Label
    Friend WithEvents Label96 As Label
    Friend WithEvents Label92 As Label
    Friend WithEvents Label91 As Label
    Friend WithEvents cmdDemAvText As Button
    Friend WithEvents lblDemAvText As Label
    Friend WithEvents Label84 As Label
    Friend WithEvents cmdDemAvBoundsLineColor As Button
    Friend WithEvents lblDemAvBoundsLineColor As Label
    Friend WithEvents Label86 As Label
    Friend WithEvents Label87 As Label
    Friend WithEvents Label88 As Label
    Friend WithEvents Label89 As Label
    Friend WithEvents Label90 As Label
    Friend WithEvents cmdWptApproach As Button
    Friend WithEvents txtWptApproach As TextBox
    Friend WithEvents Label83 As Label
    Friend WithEvents Label85 As Label
    Friend WithEvents cmdAnchorAlarmTest As Button
    Friend WithEvents cmdWptApproachTest As Button
    Friend WithEvents cboMapsBoundsLineWidth As ComboBox
    Friend WithEvents Label95 As Label
    Friend WithEvents cboDemNaBoundsLineWidth As ComboBox
    Friend WithEvents Label98 As Label
    Friend WithEvents cboDemAvBoundsLineWidth As ComboBox
    Friend WithEvents Label97 As Label
    Friend WithEvents cboAreaLineWidth As ComboBox
    Friend WithEvents Label100 As Label
    Friend WithEvents cboDistanceLineWidth As ComboBox
    Friend WithEvents Label99 As Label
    Friend WithEvents cboGridStdLatWidth As ComboBox
    Friend WithEvents cboGridLatWidth As ComboBox
    Friend WithEvents Label103 As Label
    Friend WithEvents cboGridStdLonWidth As ComboBox
    Friend WithEvents Label104 As Label
    Friend WithEvents Label102 As Label
    Friend WithEvents cboGridLonWidth As ComboBox
    Friend WithEvents Label101 As Label
    Friend WithEvents cboGridEastWidth As ComboBox
    Friend WithEvents cboGridNorthWidth As ComboBox
    Friend WithEvents Label106 As Label
    Friend WithEvents cboViewDecimalRad As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents cmdGpsSerialPort As Button
    Friend WithEvents cmdNmeaSerialPort As Button
    Friend WithEvents cmdResetAltGrid As Button
    Friend WithEvents cmdSetAltGrid As Button
    ''' <summary>
    ''' A LinkLabel only raises LinkClicked and opens nothing on its own. This applies equally to
    ''' lnkServiceGeocoding.
    ''' </summary>
    Friend WithEvents lnkLinkWebSite As LinkLabel
    Friend WithEvents routing As TabPage
    Friend WithEvents grpTypeTrack As GroupBox
    ''' <summary>
    ''' Windows Forms keeps RadioButtons mutually exclusive only among siblings of one parent
    ''' control. The two route choices here and the three transport choices below stay independent
    ''' only while grpTypeTrack and grpTypeTransport are their separate parents. Sharing a parent
    ''' would make picking one clear the other group.
    ''' </summary>
    Friend WithEvents optShortest As RadioButton
    Friend WithEvents optFastest As RadioButton
    Friend WithEvents grpTypeTransport As GroupBox
    Friend WithEvents optFoot As RadioButton
    Friend WithEvents optBicycle As RadioButton
    Friend WithEvents optMotorcar As RadioButton
    Friend WithEvents chkDisplayTipsOnStartup As CheckBox
    Friend WithEvents chkNewVersionOnStartup As CheckBox
    Friend WithEvents chkResetLastZoomPanAfterMapLoading As CheckBox
    Friend WithEvents chkUndoRedoOnGpxChanges As CheckBox
    Friend WithEvents mapicons As TabPage
    Friend WithEvents mapcomments As TabPage
    Friend WithEvents cmdMapIconPosBitmap As Button
    Friend WithEvents txtMapIconPosBitmap As TextBox
    Friend WithEvents Label63 As Label
    Friend WithEvents picMapIconPosBitmap As PictureBox
    Friend WithEvents cmdMapCommentText As Button
    Friend WithEvents cmdMapCommentLineColor As Button
    Friend WithEvents cboMapCommentLineWidth As ComboBox
    Friend WithEvents Label64 As Label
    Friend WithEvents lblMapCommentText As Label
    Friend WithEvents Label108 As Label
    Friend WithEvents lblMapCommentBackColor As Label
    Friend WithEvents Label110 As Label
    Friend WithEvents lblMapCommentLineColor As Label
    Friend WithEvents Label112 As Label
    Friend WithEvents Label109 As Label
    Friend WithEvents Label113 As Label
    Friend WithEvents Label111 As Label
    Friend WithEvents cmdDemDirectory As Button
    Friend WithEvents txtDemDirectory As TextBox
    Friend WithEvents Label107 As Label
    Friend WithEvents cmdMapCommentBackColor As Button
    Friend WithEvents cmdGridLonLatText As Button
    Friend WithEvents lblGridLonLatText As Label
    Friend WithEvents Label115 As Label
    Friend WithEvents cmdGridLonLatTextBackColor As Button
    Friend WithEvents lblGridLonLatTextBackColor As Label
    Friend WithEvents Label117 As Label
    Friend WithEvents cmdGridAltTextBackColor As Button
    Friend WithEvents lblGridAltTextBackColor As Label
    Friend WithEvents Label118 As Label
    Friend WithEvents cmdGridAltText As Button
    Friend WithEvents lblGridAltText As Label
    Friend WithEvents Label120 As Label
    Friend WithEvents cboGridLonLatCoordFormat As ComboBox
    Friend WithEvents Label114 As Label
    Friend WithEvents cmdWptProximityApproachTest As Button
    Friend WithEvents cmdWptProximityApproach As Button
    Friend WithEvents txtWptProximityApproach As TextBox
    Friend WithEvents Label116 As Label
    Friend WithEvents Label121 As Label
    Friend WithEvents Label119 As Label
    ''' <summary>
    ''' The UM labels are plain Labels. Changing the unit of the value next to one does not change
    ''' its text unless code assigns the new text, so a value and its unit label can disagree.
    ''' </summary>
    Friend WithEvents lblProximityWptDistanceUM As Label
    Friend WithEvents lblAnchorDistanceUM As Label
    ''' <summary>
    ''' CheckBoxes do not exclude each other. Any mix of the transfer-mode boxes is possible,
    ''' including every box cleared or every box set.
    ''' </summary>
    Friend WithEvents gpbGPSTransferMode As GroupBox
    Friend WithEvents chkGPSTracks As CheckBox
    Friend WithEvents chkGPSRoutes As CheckBox
    Friend WithEvents chkGPSWaypoints As CheckBox
    Friend WithEvents chkGPSUpload As CheckBox
    Friend WithEvents chkGPSDownload As CheckBox
    Friend WithEvents chkGPSTurnoff As CheckBox
    Friend WithEvents toponyms As TabPage
    Friend WithEvents cmdToponymLineColor As Button
    Friend WithEvents cmdToponymText As Button
    Friend WithEvents cboToponymLineWidth As ComboBox
    Friend WithEvents Label122 As Label
    Friend WithEvents lblToponymLineColor As Label
    Friend WithEvents lblToponymText As Label
    Friend WithEvents Label125 As Label
    Friend WithEvents Label126 As Label
    Friend WithEvents cmdToponymsFile As Button
    Friend WithEvents txtToponymsFile As TextBox
    Friend WithEvents Label123 As Label
    Friend WithEvents photos As TabPage
    Friend WithEvents cmdPhotoPosBitmap As Button
    Friend WithEvents txtPhotoPosBitmap As TextBox
    Friend WithEvents Label130 As Label
    Friend WithEvents picPhotoPosBitmap As PictureBox
    Friend WithEvents cmdPhotosFile As Button
    Friend WithEvents txtPhotosFile As TextBox
    Friend WithEvents Label124 As Label
    Friend WithEvents lblSoundDistanceUM As Label
    Friend WithEvents cboTracklogFreq As ComboBox
    ''' <summary>
    ''' The three tracklog options leave exactly one of them checked only while they share a parent
    ''' that holds no other RadioButtons.
    ''' </summary>
    Friend WithEvents optTracklogDistance As RadioButton
    Friend WithEvents optTracklogTime As RadioButton
    Friend WithEvents optTracklogAuto As RadioButton
    Friend WithEvents Label93 As Label
    Friend WithEvents lblTracklogDistanceUM As Label
    Friend WithEvents lblTracklogTime As Label
    Friend WithEvents Label134 As Label
    Friend WithEvents Label133 As Label
    Friend WithEvents Label132 As Label
    Friend WithEvents Label131 As Label
    Friend WithEvents chkDisplayFileManagerOnStartup As CheckBox
    Friend WithEvents proxy As TabPage
    Friend WithEvents Label128 As Label
    Friend WithEvents Label129 As Label
    Friend WithEvents Label135 As Label
    ''' <summary>
    ''' As with txtGpsGatePassword, masking alters only how the text is displayed. Text holds the
    ''' typed characters.
    ''' </summary>
    Friend WithEvents txtProxyPassword As TextBox
    Friend WithEvents txtProxyUserName As TextBox
    Friend WithEvents txtProxyHost As TextBox
    ''' <summary>
    ''' The 0 to 65535 rule for txtListenerPort applies here too.
    ''' </summary>
    Friend WithEvents txtProxyPort As TextBox
    Friend WithEvents Label136 As Label
    Friend WithEvents altProfile As TabPage
    Friend WithEvents lblAltProfileGradientTop As Label
    Friend WithEvents Label138 As Label
    Friend WithEvents cmdAltProfileGradientTop As Button
    Friend WithEvents lblAltProfileGradientBottom As Label
    Friend WithEvents Label140 As Label
    Friend WithEvents cmdAltProfileGradientBottom As Button
    Friend WithEvents cboAltProfileGridWidth As ComboBox
    Friend WithEvents Label142 As Label
    Friend WithEvents lblAltProfileGridColor As Label
    Friend WithEvents Label144 As Label
    Friend WithEvents cmdAltProfileGridColor As Button
    Friend WithEvents lblAltProfileTitle As Label
    Friend WithEvents cmdAltProfileTitle As Button
    Friend WithEvents cboAltProfilePointsWidth As ComboBox
    Friend WithEvents Label150 As Label
    Friend WithEvents lblAltProfilePointsColor As Label
    Friend WithEvents Label152 As Label
    Friend WithEvents cmdAltProfilePointsColor As Button
    Friend WithEvents cboAltProfileLineWidth As ComboBox
    Friend WithEvents Label147 As Label
    Friend WithEvents lblAltProfileLineColor As Label
    Friend WithEvents Label149 As Label
    Friend WithEvents cmdAltProfileLineColor As Button
    Friend WithEvents lblAltProfileLabels As Label
    Friend WithEvents cmdAltProfileLabels As Button
    Friend WithEvents Label146 As Label
    Friend WithEvents compass As TabPage
    ''' <summary>
    ''' The compass backgrounds come in numbered pairs 1 and 2 for each of Failed, NoFix and Fix.
    ''' That makes six label and button pairs in all, and their declarations are spread through this
    ''' list.
    ''' </summary>
    Friend WithEvents lblCompassBackgroundColor2Failed As Label
    Friend WithEvents cmdCompassBackgroundColor2Failed As Button
    Friend WithEvents lblCompassBackgroundColor1Failed As Label
    Friend WithEvents Label141 As Label
    Friend WithEvents cmdCompassBackgroundColor1Failed As Button
    Friend WithEvents satellites As TabPage
    Friend WithEvents cboCompassBorderWidth As ComboBox
    Friend WithEvents Label143 As Label
    Friend WithEvents lblCompassBorderColor As Label
    Friend WithEvents Label148 As Label
    Friend WithEvents cmdCompassBorderColor As Button
    Friend WithEvents lblCompassCenterColor As Label
    Friend WithEvents Label155 As Label
    Friend WithEvents cmdCompassCenterColor As Button
    Friend WithEvents lblCompassMarksColor As Label
    Friend WithEvents Label153 As Label
    Friend WithEvents cmdCompassMarksColor As Button
    Friend WithEvents cboCompassNeedlesWidth As ComboBox
    Friend WithEvents Label158 As Label
    Friend WithEvents lblCompassCardinalPoints As Label
    Friend WithEvents cmdCompassCardinalPoints As Button
    Friend WithEvents Label157 As Label
    ''' <summary>
    ''' The needle colours form four label and button pairs, 1A, 1B, 2A and 2B. They are declared in
    ''' reverse order, starting from 2B.
    ''' </summary>
    Friend WithEvents lblCompassNeedle2BColor As Label
    Friend WithEvents cmdCompassNeedle2BColor As Button
    Friend WithEvents lblCompassNeedle2AColor As Label
    Friend WithEvents Label164 As Label
    Friend WithEvents cmdCompassNeedle2AColor As Button
    Friend WithEvents lblCompassNeedle1BColor As Label
    Friend WithEvents cmdCompassNeedle1BColor As Button
    Friend WithEvents lblCompassNeedle1AColor As Label
    Friend WithEvents Label161 As Label
    Friend WithEvents cmdCompassNeedle1AColor As Button
    Friend WithEvents lblSatellitesBackgroundColor2 As Label
    Friend WithEvents cmdSatellitesBackgroundColor2 As Button
    Friend WithEvents lblSatellitesBackgroundColor1 As Label
    Friend WithEvents Label167 As Label
    Friend WithEvents cmdSatellitesBackgroundColor1 As Button
    Friend WithEvents lblSatellitesSatellitesNum As Label
    Friend WithEvents cmdSatellitesSatellitesNum As Button
    Friend WithEvents Label171 As Label
    Friend WithEvents lblSatellitesCardinalPoints As Label
    Friend WithEvents cmdSatellitesCardinalPoints As Button
    Friend WithEvents Label169 As Label
    Friend WithEvents lblCompassBackgroundColor2Fix As Label
    Friend WithEvents cmdCompassBackgroundColor2Fix As Button
    Friend WithEvents lblCompassBackgroundColor1Fix As Label
    Friend WithEvents Label156 As Label
    Friend WithEvents cmdCompassBackgroundColor1Fix As Button
    Friend WithEvents lblCompassBackgroundColor2NoFix As Label
    Friend WithEvents cmdCompassBackgroundColor2NoFix As Button
    Friend WithEvents lblCompassBackgroundColor1NoFix As Label
    Friend WithEvents Label145 As Label
    Friend WithEvents cmdCompassBackgroundColor1NoFix As Button
    Friend WithEvents cboAltProfileDemLineWidth As ComboBox
    Friend WithEvents Label160 As Label
    Friend WithEvents lblAltProfileDemLineColor As Label
    Friend WithEvents Label163 As Label
    Friend WithEvents cmdAltProfileDemLineColor As Button
    Friend WithEvents lblAltProfileComments As Label
    Friend WithEvents cmdAltProfileComments As Button
    Friend WithEvents Label139 As Label
    Friend WithEvents cboAltProfileCommentsLineWidth As ComboBox
    Friend WithEvents Label151 As Label
    Friend WithEvents lblAltProfileCommentsLineColor As Label
    Friend WithEvents Label159 As Label
    Friend WithEvents cmdAltProfileCommentsLineColor As Button
    Friend WithEvents cboAltProfileCommentsRows As ComboBox
    Friend WithEvents Label165 As Label
    Friend WithEvents txtNorthBitmap As TextBox
    Friend WithEvents Label137 As Label
    Friend WithEvents cmdNorthBitmap As Button
    Friend WithEvents picNorthBitmap As PictureBox
    Friend WithEvents lblMapScaleText As Label
    Friend WithEvents cmdMapScale As Button
    Friend WithEvents Label162 As Label
    Friend WithEvents view As TabPage
    ''' <summary>
    ''' CheckedChanged is raised when code changes a box's state as well as on a click, but only
    ''' when the value actually changes. Loading many view boxes therefore runs a Handles handler
    ''' once for each box whose value differs.
    ''' </summary>
    Friend WithEvents chkViewMapsBounds As CheckBox
    Friend WithEvents chkViewCenterMapOnNav As CheckBox
    Friend WithEvents chkViewLockObjOnMap As CheckBox
    Friend WithEvents chkViewAutoInfo As CheckBox
    Friend WithEvents chkViewGeoRef As CheckBox
    Friend WithEvents chkViewGridAltLab As CheckBox
    Friend WithEvents chkViewGridAlt As CheckBox
    Friend WithEvents chkViewGridLatLonLab As CheckBox
    Friend WithEvents chkViewGridLatLon As CheckBox
    Friend WithEvents chkViewVectLab As CheckBox
    Friend WithEvents chkViewVectData As CheckBox
    Friend WithEvents chkViewMapComments As CheckBox
    Friend WithEvents chkViewMapIcons As CheckBox
    Friend WithEvents chkViewPhotos As CheckBox
    Friend WithEvents chkViewToponyms As CheckBox
    Friend WithEvents chkViewTracksLab As CheckBox
    Friend WithEvents chkViewRoutesLab As CheckBox
    Friend WithEvents chkViewWaypointsLab As CheckBox
    Friend WithEvents chkViewTracksPos As CheckBox
    Friend WithEvents chkViewTracks As CheckBox
    Friend WithEvents chkViewRoutes As CheckBox
    Friend WithEvents chkViewWaypoints As CheckBox
    Friend WithEvents chkViewScale As CheckBox
    Friend WithEvents chkViewNorth As CheckBox
    Friend WithEvents chkViewDemLab As CheckBox
    Friend WithEvents chkViewDemBounds As CheckBox
    Friend WithEvents chkViewMapsLab As CheckBox
    ''' <summary>
    ''' NumericUpDown.Value must lie between Minimum and Maximum. Assigning a stored value outside
    ''' that range throws ArgumentOutOfRangeException, and this holds for every num control on the
    ''' form. Value is also Decimal, and CInt rounds halves to even: CInt(2.5D) gives 2 and
    ''' CInt(3.5D) gives 4.
    ''' </summary>
    Friend WithEvents numFlatWalkSpeed As NumericUpDown
    Friend WithEvents lblFlatWalkSpeedUM As Label
    Friend WithEvents Label154 As Label
    Friend WithEvents lblGeoRefTextBackColor As Label
    Friend WithEvents Label170 As Label
    Friend WithEvents lblGeoRefText As Label
    Friend WithEvents Label173 As Label
    Friend WithEvents cmdGeoRefTextBackColor As Button
    Friend WithEvents cmdGeoRefText As Button
    Friend WithEvents txtRouteWaypointPosBitmap As TextBox
    Friend WithEvents Label168 As Label
    Friend WithEvents cmdRouteWaypointPosBitmap As Button
    Friend WithEvents picRouteWaypointPosBitmap As PictureBox
    Friend WithEvents Label172 As Label
    Friend WithEvents Label174 As Label
    ''' <summary>
    ''' The field is declared as a Button despite its mnu prefix. It raises Button events such as
    ''' Click, not menu item events.
    ''' </summary>
    Friend WithEvents mnuShowMyIP As Button
    Friend WithEvents txtGpsGateServer As TextBox
    Friend WithEvents Label175 As Label
    ''' <summary>
    ''' The 0 to 65535 rule for txtListenerPort applies here too.
    ''' </summary>
    Friend WithEvents txtGpsGatePort As TextBox
    Friend WithEvents Label176 As Label
    Friend WithEvents Label177 As Label
    Friend WithEvents cboDemInterpolation As ComboBox
    Friend WithEvents chkViewTracksBearing As CheckBox
    Friend WithEvents cboTrackBearingWidth As ComboBox
    Friend WithEvents Label178 As Label
    Friend WithEvents lblTrackBearingColor As Label
    Friend WithEvents Label180 As Label
    Friend WithEvents cmdTrackBearingColor As Button
    Friend WithEvents chkViewTracksBand As CheckBox
    Friend WithEvents Label182 As Label
    Friend WithEvents lblTrackBandColor As Label
    Friend WithEvents Label181 As Label
    Friend WithEvents cmdTrackBandColor As Button
    Friend WithEvents cboSpeedTimeUnit As ComboBox
    Friend WithEvents Label179 As Label
    Friend WithEvents Label183 As Label
    Friend WithEvents cboCourseDecimal As ComboBox
    Friend WithEvents cboSpeedDistanceUnit As ComboBox
    Friend WithEvents Label44 As Label
    Friend WithEvents Label52 As Label
    Friend WithEvents cboSpeedDecimal As ComboBox
    Friend WithEvents cboCourseUnit As ComboBox
    Friend WithEvents Label184 As Label
    ''' <summary>
    ''' Value is Decimal, so a setting kept elsewhere as Double or Integer needs an explicit
    ''' conversion. CDbl(Value) keeps the fractional digits, while CInt rounds in the way noted on
    ''' numFlatWalkSpeed.
    ''' </summary>
    Friend WithEvents numVectPieTotAngle As NumericUpDown
    Friend WithEvents numVectPieRay As NumericUpDown
    Friend WithEvents Label189 As Label
    Friend WithEvents Label188 As Label
    Friend WithEvents Label187 As Label
    Friend WithEvents Label186 As Label
    Friend WithEvents Label185 As Label
    Friend WithEvents numVectPieParts As NumericUpDown
    Friend WithEvents numVectPieStartAngle As NumericUpDown
    Friend WithEvents Label193 As Label
    Friend WithEvents Label192 As Label
    Friend WithEvents Label191 As Label
    Friend WithEvents Label194 As Label
    Friend WithEvents numVectPieCircles As NumericUpDown
    Friend WithEvents Label195 As Label
    Friend WithEvents cmdVectdataFillColor As Button
    Friend WithEvents lblVectdataFillColor As Label
    Friend WithEvents Label197 As Label
    Friend WithEvents cmdVectdataFillColorReset As Button
    ''' <summary>
    ''' If an opacity becomes a Color alpha, Color.FromArgb accepts alpha only from 0 to 255 and
    ''' throws ArgumentException outside that range. A percentage of 50 scales to 50 × 255 / 100 =
    ''' 127.5, and CInt turns that into 128.
    ''' </summary>
    Friend WithEvents numVectdataFillOpacity As NumericUpDown
    Friend WithEvents Label196 As Label
    Friend WithEvents Label198 As Label
    Friend WithEvents Label199 As Label
    Friend WithEvents numTrackBandFillOpacity As NumericUpDown
    Friend WithEvents Label200 As Label
    Friend WithEvents Label202 As Label
    Friend WithEvents Label201 As Label
    Friend WithEvents numMapCommentOpacity As NumericUpDown
    ''' <summary>
    ''' If a maximum length is passed to String.Substring, a length beyond the end of the string
    ''' throws ArgumentOutOfRangeException. Left from Microsoft.VisualBasic instead returns the
    ''' whole string when the length exceeds it.
    ''' </summary>
    Friend WithEvents numTrackNameMaxLen As NumericUpDown
    Friend WithEvents numWaypointNameMaxLen As NumericUpDown
    Friend WithEvents numRouteNameMaxLen As NumericUpDown
    Friend WithEvents numVectNameMaxLen As NumericUpDown
    Friend WithEvents numTrackSimplifyMaxPoints As NumericUpDown
    Friend WithEvents numMapCommentSizeWidth As NumericUpDown
    Friend WithEvents numMapCommentSizeHeight As NumericUpDown
    Friend WithEvents Label205 As Label
    Friend WithEvents numVectdataTextRotation As NumericUpDown
    Friend WithEvents Label206 As Label
    Friend WithEvents numAltProfileProximityWpt As NumericUpDown
    Friend WithEvents Label209 As Label
    Friend WithEvents Label208 As Label
    Friend WithEvents Label207 As Label
    ''' <summary>
    ''' If a slope is computed as a height change over this distance, a Value of 0 divides a Double
    ''' by zero and gives Infinity or NaN with no exception. Over a valid distance, a 12 rise over
    ''' 200 gives 0.06.
    ''' </summary>
    Friend WithEvents numAltProfileDistanceForSlope As NumericUpDown
    Friend WithEvents numAltProfileProximityTop As NumericUpDown
    Friend WithEvents Label211 As Label
    Friend WithEvents numTrackProxCircleFillOpacity As NumericUpDown
    Friend WithEvents Label212 As Label
    Friend WithEvents numTrackProxCircleWidth As NumericUpDown
    Friend WithEvents Label213 As Label
    Friend WithEvents lblTrackProxCircleColor As Label
    Friend WithEvents Label215 As Label
    Friend WithEvents cmdTrackProxCircleColor As Button
    Friend WithEvents chkViewTracksProxCircle As CheckBox
    Friend WithEvents chkViewNavBearing As CheckBox
    Friend WithEvents chkViewNavProxCircle As CheckBox
    ''' <summary>
    ''' Like the password boxes, this box keeps the key as plain Text.
    ''' </summary>
    Friend WithEvents txtServiceKey As TextBox
    Friend WithEvents Label214 As Label
    Friend WithEvents lnkServiceGeocoding As LinkLabel
    Friend WithEvents cboViewDegree2 As ComboBox
    Friend WithEvents numFreeHand As NumericUpDown
    Friend WithEvents Label217 As Label
    Friend WithEvents Label218 As Label
    Friend WithEvents cboRateDistanceUnit As ComboBox
    Friend WithEvents cboRateTimeUnit As ComboBox
    Friend WithEvents Label219 As Label
    Friend WithEvents Label220 As Label
    Friend WithEvents cboRateDecimal As ComboBox
    Friend WithEvents Label221 As Label
    Friend WithEvents cboTalkerLineWidth As ComboBox
    Friend WithEvents Label222 As Label
    Friend WithEvents lblTalkerLineColor As Label
    Friend WithEvents Label224 As Label
    Friend WithEvents cmdTalkerLineColor As Button
    Friend WithEvents Label223 As Label
    Friend WithEvents Label225 As Label
    Friend WithEvents cboViewNightVision As ComboBox
    Friend WithEvents cmdResetWebGrid As Button
    Friend WithEvents cmdSetWebGrid As Button
    Friend WithEvents Label226 As Label
    ''' <summary>
    ''' CheckedListBox reads and sets check state by item index. GetItemChecked and SetItemChecked
    ''' throw ArgumentOutOfRangeException for an index outside 0 to Items.Count - 1, so stored
    ''' checks must be matched against the current item count.
    ''' </summary>
    Friend WithEvents lisIndexMaps As CheckedListBox
    Friend WithEvents Label227 As Label
    Friend WithEvents cboDefaultWebMap As ComboBox
    ''' <summary>
    ''' The three loading-behaviour options follow the same one-parent rule as the other RadioButton
    ''' sets. If they are mixed with another set under one parent, only one option across all of
    ''' them stays checked.
    ''' </summary>
    Friend WithEvents optBehaviorOnLoadingGpxWebMap As RadioButton
    Friend WithEvents optBehaviorOnLoadingGpxVect As RadioButton
    Friend WithEvents optBehaviorOnLoadingGpxNone As RadioButton
    Friend WithEvents Label228 As Label
    Friend WithEvents tiling As TabPage
    ''' <summary>
    ''' Each NumericUpDown bounds only its own value. Nothing in these two controls keeps the
    ''' minimum zoom at or below the maximum zoom.
    ''' </summary>
    Friend WithEvents numTilZoomMax As NumericUpDown
    Friend WithEvents Label229 As Label
    Friend WithEvents numTilZoomMin As NumericUpDown
    Friend WithEvents Label230 As Label
    Friend WithEvents cboTilScaleJnx As ComboBox
    Friend WithEvents Label231 As Label
    Friend WithEvents Label232 As Label
    Friend WithEvents cboTilResizeFilter As ComboBox
    ''' <summary>
    ''' If the value reaches the System.Drawing JPEG encoder, its Quality parameter takes a Long
    ''' from 0 to 100. The Decimal Value must then be converted with CLng.
    ''' </summary>
    Friend WithEvents numTilJpegQuality As NumericUpDown
    Friend WithEvents Label233 As Label
    Friend WithEvents Label234 As Label
    Friend WithEvents numTilDrawOrder As NumericUpDown
    Friend WithEvents Label235 As Label
    Friend WithEvents numTilTransparency As NumericUpDown
    Friend WithEvents Label237 As Label
    ''' <summary>
    ''' If the value sets a Windows Forms Timer.Interval, that interval is in milliseconds, so 30
    ''' becomes 30000. An interval below 1 throws ArgumentOutOfRangeException.
    ''' </summary>
    Friend WithEvents numAutoSaveSec As NumericUpDown
    Friend WithEvents Label236 As Label
    Friend WithEvents chkViewWaypointsProxCircle As CheckBox
    Friend WithEvents chkViewRoutesWptProxCircle As CheckBox
    Friend WithEvents Label239 As Label
    Friend WithEvents numWaypointProxCircleFillOpacity As NumericUpDown
    Friend WithEvents Label240 As Label
    Friend WithEvents numWaypointProxCircleWidth As NumericUpDown
    Friend WithEvents Label241 As Label
    Friend WithEvents lblWaypointProxCircleColor As Label
    Friend WithEvents Label243 As Label
    Friend WithEvents cmdWaypointProxCircleColor As Button
    Friend WithEvents Label245 As Label
    Friend WithEvents numRouteProxCircleFillOpacity As NumericUpDown
    Friend WithEvents Label246 As Label
    Friend WithEvents numRouteProxCircleWidth As NumericUpDown
    Friend WithEvents Label247 As Label
    Friend WithEvents lblRouteProxCircleColor As Label
    Friend WithEvents Label249 As Label
    Friend WithEvents cmdRouteProxCircleColor As Button
    Friend WithEvents numSoundDistance As NumericUpDown
    Friend WithEvents numGpsGateTimeInterval As NumericUpDown
    Friend WithEvents numTimeSimNmea As NumericUpDown
    Friend WithEvents numTimeSimFileNmea As NumericUpDown
    Friend WithEvents numTimeRefreshForm As NumericUpDown
    Friend WithEvents numAnchorDistance As NumericUpDown
    Friend WithEvents numProximityWptDistance As NumericUpDown
    Friend WithEvents numTracklogTime As NumericUpDown
    Friend WithEvents numTracklogDistance As NumericUpDown
    Friend WithEvents lblWaypointProxCircleWidthUM As Label
    Friend WithEvents lblRouteProxCircleWidthUM As Label
    Friend WithEvents lblFreeHandUM As Label
    Friend WithEvents lblTrackBandWidthUM As Label
    Friend WithEvents lblTrackProxCircleWidthUM As Label
    Friend WithEvents lblAltProfileDistanceForSlopeUM As Label
    Friend WithEvents lblAltProfileProximityTopUM As Label
    Friend WithEvents lblAltProfileProximityWptUM As Label
    Friend WithEvents lblVectPieRayUM As Label
    Friend WithEvents Label105 As Label
    Friend WithEvents numTilGarminMaxTiles As NumericUpDown
    Friend WithEvents Label166 As Label
    Friend WithEvents cboAltProfileZeroLineWidth As ComboBox
    Friend WithEvents Label190 As Label
    Friend WithEvents lblAltProfileZeroLineColor As Label
    Friend WithEvents Label204 As Label
    Friend WithEvents cmdAltProfileZeroLineColor As Button
    Friend WithEvents cboTrackSmoothingPoints As ComboBox
    Friend WithEvents gpx As TabPage
    Friend WithEvents Label127 As Label
    Friend WithEvents cboActionGpx As ComboBox
    Friend WithEvents Label38 As Label
    ''' <summary>
    ''' The index rule for lisIndexMaps applies to this list as well.
    ''' </summary>
    Friend WithEvents lisIndexGpx As CheckedListBox
    Friend WithEvents Label203 As Label
    ''' <summary>
    ''' The GPX check boxes are declared in the order 3, 2, 1, 0, the reverse of slot order. The
    ''' txtGpxDir and cmdGpxDir fields below follow the same order.
    ''' </summary>
    Friend WithEvents chkGpxIncludeSubDirectories3 As CheckBox
    Friend WithEvents chkGpxIncludeSubDirectories2 As CheckBox
    Friend WithEvents chkGpxIncludeSubDirectories1 As CheckBox
    Friend WithEvents chkGpxIncludeSubDirectories0 As CheckBox
    ''' <summary>
    ''' The GPX folders use the same four-slot scheme as the map folders. txtGpxDirN, cmdGpxDirN and
    ''' chkGpxIncludeSubDirectoriesN belong together by their digit suffix.
    ''' </summary>
    Friend WithEvents txtGpxDir3 As TextBox
    Friend WithEvents Label210 As Label
    Friend WithEvents txtGpxDir2 As TextBox
    Friend WithEvents Label216 As Label
    Friend WithEvents txtGpxDir1 As TextBox
    Friend WithEvents Label238 As Label
    Friend WithEvents txtGpxDir0 As TextBox
    Friend WithEvents Label242 As Label
    Friend WithEvents cmdGpxDir3 As Button
    Friend WithEvents cmdGpxDir2 As Button
    Friend WithEvents cmdGpxDir1 As Button
    Friend WithEvents cmdGpxDir0 As Button
    ''' <summary>
    ''' If a pattern is turned into a System.Drawing DashStyle, that enum has Solid, Dash, Dot,
    ''' DashDot, DashDotDot and Custom. Custom draws from a DashPattern array, and that array
    ''' rejects lengths of zero or less.
    ''' </summary>
    Friend WithEvents cboVectLinePattern As ComboBox
    Friend WithEvents Label244 As Label
    Friend WithEvents lblDeltaAltitudeUM As Label
    Friend WithEvents numDeltaAltitude As NumericUpDown
    Friend WithEvents Label248 As Label
    Friend WithEvents numTrackBandWidth As NumericUpDown

    ''' <summary>
    ''' A Dim at class level is Private, so these fields are reachable only from this class's
    ''' partial files. mAltGrid and mWebGrid share one type, so any change to altGridType changes
    ''' both.
    ''' </summary>
    Dim mAltGrid As XsdPreferences.altGridType   'variazioni dalla griglia default  
    ''' <summary>
    ''' Until it is assigned, each grid field holds the default value of altGridType. If that type
    ''' is a class, the default is Nothing, and reading any of its members before assignment throws
    ''' NullReferenceException.
    ''' </summary>
    Dim mWebGrid As XsdPreferences.altGridType   'variazioni dalla griglia default delle infio web  
    ''' <summary>
    ''' Each scale goes with the nick declared on the line after it. Until assigned, a scale is 0
    ''' and a nick is Nothing. Dividing a Double by a 0 scale raises no exception: 100 / 0.0 gives
    ''' Infinity and 0 / 0.0 gives NaN, and both would pass silently into any value shown.
    ''' </summary>
    Dim mShortDistanceScale As Double   'valore di scala da mDistanceUnit a metri
    ''' <summary>
    ''' In VB, concatenating Nothing with &amp; acts as empty text. A label built as value &amp;
    ''' nick therefore shows the number with no unit before the nick is set, rather than failing.
    ''' </summary>
    Dim mShortDistanceNick As String    'nick da mDistanceUnit a metri
    ''' <summary>
    ''' By the trailing notes, each scale turns its unit into metres. With 0.3048 for feet, 1000 ft
    ''' × 0.3048 = 304.8 m, and 304.8 m / 0.3048 = 1000 ft. Using the opposite operation gives
    ''' 3280.84 or 92.9 instead.
    ''' </summary>
    Dim mElevationScale As Double   'valore di scala da mElevationUnit a metri
    Dim mElevationNick As String 'nick da mElevationUnit a metri
    ''' <summary>
    ''' Double.ToString and Double.Parse follow the current culture's decimal separator. A scale
    ''' written out as text under one culture can read back differently under another unless an
    ''' invariant culture is used on both sides.
    ''' </summary>
    Dim mSpeedScale As Double   'valore di scala da mSpeedUnit a metri
    Dim mSpeedNick As String     'nick da mSpeedUnit a metri

End Class
End Namespace
