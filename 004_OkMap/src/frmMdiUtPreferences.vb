' Declares the controls and working state of a dockable preferences window built on the WeifenLuo
' docking library. The tab pages split settings into areas: general, grids, waypoints, routes,
' tracks, vector data, georeferencing, distance, GPS, NMEA, navigation, toponyms, photos, proxy
' and altitude profile. A bottom group box holds the apply and cancel buttons. One font, one color
' and one save-file dialog are declared for the whole form. Class-level fields keep the previously
' selected tab, the chosen default projection, unit scale factors with their short labels, and a
' dirty tracker for edited properties.
Imports WeifenLuo.WinFormsUI.Docking

Imports Newtonsoft.Json

Partial Friend Class frmMdiUtPreferences

    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Container for the command buttons at the foot of the form, kept apart from the tab control
    ''' so they stay visible whichever page is selected.
    ''' </summary>
    Friend WithEvents grpBottom As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Declared WithEvents, so any handler bound with a Handles clause is detached and reattached
    ''' automatically if this field is reassigned.
    ''' </summary>
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdApply As System.Windows.Forms.Button
    ''' <summary>
    ''' Hosts every settings page below; its type comes from the WinForm namespace rather than the
    ''' standard TabControl.
    ''' </summary>
    Friend WithEvents TabControl1 As WinForm.TabControlPlus
    ''' <summary>
    ''' Tab page fields use lowercase setting-area names instead of the prefixed naming used for the
    ''' other controls.
    ''' </summary>
    Friend WithEvents general As System.Windows.Forms.TabPage
    Friend WithEvents grids As System.Windows.Forms.TabPage
    Friend WithEvents waypoints As System.Windows.Forms.TabPage
    Friend WithEvents routes As System.Windows.Forms.TabPage
    Friend WithEvents tracks As System.Windows.Forms.TabPage
    Friend WithEvents vectdata As System.Windows.Forms.TabPage
    Friend WithEvents georef As System.Windows.Forms.TabPage
    Friend WithEvents distance As System.Windows.Forms.TabPage
    Friend WithEvents gps As System.Windows.Forms.TabPage
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    ''' <summary>
    ''' Only font dialog declared, so every text-style button on the form can reuse this single
    ''' instance.
    ''' </summary>
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    ''' <summary>
    ''' Only color dialog declared; the color buttons on the grid, route, track, toponym and
    ''' altitude-profile pages can all share it.
    ''' </summary>
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    ''' <summary>
    ''' Labels named after a setting display the current value of that setting, separate from the
    ''' numbered caption labels.
    ''' </summary>
    Friend WithEvents lblGridLonColor As System.Windows.Forms.Label
    Friend WithEvents lblGridLatColor As System.Windows.Forms.Label
    Friend WithEvents lblGridStdLatColor As System.Windows.Forms.Label
    Friend WithEvents lblGridStdLonColor As System.Windows.Forms.Label
    Friend WithEvents lblWaypointText As System.Windows.Forms.Label
    Friend WithEvents lblRouteLineColor As System.Windows.Forms.Label
    Friend WithEvents lblRouteText As System.Windows.Forms.Label
    Friend WithEvents lblTrackLineColor As System.Windows.Forms.Label
    Friend WithEvents lblTrackText As System.Windows.Forms.Label
    Friend WithEvents lblVectdataColor As System.Windows.Forms.Label
    Friend WithEvents lblDistanceLineColor As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    ''' <summary>
    ''' The GPS page keeps its device and datum choices in drop-down lists, so the stored values
    ''' come from the list items.
    ''' </summary>
    Friend WithEvents cboGpsMaker As System.Windows.Forms.ComboBox
    Friend WithEvents cboGpsTransferDatum As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    ''' <summary>
    ''' Path for the GPS debug output; the button next to it can fill this box.
    ''' </summary>
    Friend WithEvents txtGpsDebugFile As System.Windows.Forms.TextBox
    Friend WithEvents cmdGpsDebugFile As System.Windows.Forms.Button
    ''' <summary>
    ''' Only save-file dialog declared here, shared by the GPS and NMEA debug-file pickers.
    ''' </summary>
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents nmea As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The NMEA page repeats the GPS page's datum and serial-port settings with its own controls,
    ''' so the two connections can be configured independently.
    ''' </summary>
    Friend WithEvents cboNmeaTransferDatum As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Serial line parameters for the GPS connection: speed, stop bits, parity and port, one combo
    ''' box each.
    ''' </summary>
    Friend WithEvents cboGpsSerialTransferBaud As System.Windows.Forms.ComboBox
    Friend WithEvents cboGpsSerialStopBits As System.Windows.Forms.ComboBox
    Friend WithEvents cboGpsSerialParity As System.Windows.Forms.ComboBox
    Friend WithEvents cboGpsSerialPort As System.Windows.Forms.ComboBox
    Friend WithEvents cboNmeaSerialTransferBaud As System.Windows.Forms.ComboBox
    Friend WithEvents cboNmeaSerialStopBits As System.Windows.Forms.ComboBox
    Friend WithEvents cboNmeaSerialParity As System.Windows.Forms.ComboBox
    Friend WithEvents cboNmeaSerialPort As System.Windows.Forms.ComboBox
    Friend WithEvents cmdNmeaDebugFile As System.Windows.Forms.Button
    Friend WithEvents txtNmeaDebugFile As System.Windows.Forms.TextBox
    Friend WithEvents navig As System.Windows.Forms.TabPage
    Friend WithEvents Label117 As System.Windows.Forms.Label
    Friend WithEvents cmdGridMetTextBackColor As System.Windows.Forms.Button
    Friend WithEvents lblGridMetTextBackColor As System.Windows.Forms.Label
    Friend WithEvents Label118 As System.Windows.Forms.Label
    Friend WithEvents cmdGridMetText As System.Windows.Forms.Button
    Friend WithEvents lblGridMetText As System.Windows.Forms.Label
    Friend WithEvents Label120 As System.Windows.Forms.Label
    ''' <summary>
    ''' Chooses how longitude and latitude text is formatted on the grid.
    ''' </summary>
    Friend WithEvents cboGridLonLatCoordFormat As System.Windows.Forms.ComboBox
    Friend WithEvents Label114 As System.Windows.Forms.Label
    ''' <summary>
    ''' Test button kept beside the browse button and path box for the proximity-approach setting.
    ''' </summary>
    Friend WithEvents cmdWptProximityApproachTest As System.Windows.Forms.Button
    Friend WithEvents cmdWptProximityApproach As System.Windows.Forms.Button
    Friend WithEvents txtWptProximityApproach As System.Windows.Forms.TextBox
    Friend WithEvents Label116 As System.Windows.Forms.Label
    Friend WithEvents Label121 As System.Windows.Forms.Label
    Friend WithEvents Label119 As System.Windows.Forms.Label
    ''' <summary>
    ''' Unit-of-measure labels show which unit a distance value is entered in; they belong with the
    ''' scale and nick fields at the end of the class.
    ''' </summary>
    Friend WithEvents lblProximityWptDistanceUM As System.Windows.Forms.Label
    Friend WithEvents lblAnchorDistanceUM As System.Windows.Forms.Label
    ''' <summary>
    ''' Groups the transfer options: which data types to move (waypoints, routes, tracks), the
    ''' direction (upload, download) and whether to turn the device off.
    ''' </summary>
    Friend WithEvents gpbGPSTransferMode As System.Windows.Forms.GroupBox
    Friend WithEvents chkGPSTracks As System.Windows.Forms.CheckBox
    Friend WithEvents chkGPSRoutes As System.Windows.Forms.CheckBox
    Friend WithEvents chkGPSWaypoints As System.Windows.Forms.CheckBox
    Friend WithEvents chkGPSUpload As System.Windows.Forms.CheckBox
    Friend WithEvents chkGPSDownload As System.Windows.Forms.CheckBox
    Friend WithEvents chkGPSTurnoff As System.Windows.Forms.CheckBox
    Friend WithEvents toponyms As System.Windows.Forms.TabPage
    Friend WithEvents cmdToponymLineColor As System.Windows.Forms.Button
    Friend WithEvents cmdToponymText As System.Windows.Forms.Button
    Friend WithEvents cboToponymLineWidth As System.Windows.Forms.ComboBox
    Friend WithEvents Label122 As System.Windows.Forms.Label
    Friend WithEvents lblToponymLineColor As System.Windows.Forms.Label
    Friend WithEvents lblToponymText As System.Windows.Forms.Label
    Friend WithEvents Label125 As System.Windows.Forms.Label
    Friend WithEvents Label126 As System.Windows.Forms.Label
    Friend WithEvents photos As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Browse button, path box and picture box work together for the bitmap that marks photo
    ''' positions.
    ''' </summary>
    Friend WithEvents cmdPhotoPosBitmap As System.Windows.Forms.Button
    Friend WithEvents txtPhotoPosBitmap As System.Windows.Forms.TextBox
    Friend WithEvents Label130 As System.Windows.Forms.Label
    Friend WithEvents picPhotoPosBitmap As System.Windows.Forms.PictureBox
    Friend WithEvents lblSoundDistanceUM As System.Windows.Forms.Label
    ''' <summary>
    ''' Tracklog frequency combined with one of three modes: by distance, by time or automatic.
    ''' </summary>
    Friend WithEvents cboTracklogFreq As System.Windows.Forms.ComboBox
    Friend WithEvents optTracklogDistance As System.Windows.Forms.RadioButton
    Friend WithEvents optTracklogTime As System.Windows.Forms.RadioButton
    Friend WithEvents optTracklogAuto As System.Windows.Forms.RadioButton
    Friend WithEvents Label93 As System.Windows.Forms.Label
    ''' <summary>
    ''' Distance-unit label shown with the tracklog distance mode.
    ''' </summary>
    Friend WithEvents lblTracklogDistanceUM As System.Windows.Forms.Label
    Friend WithEvents lblTracklogTime As System.Windows.Forms.Label
    Friend WithEvents Label134 As System.Windows.Forms.Label
    Friend WithEvents Label133 As System.Windows.Forms.Label
    Friend WithEvents Label132 As System.Windows.Forms.Label
    Friend WithEvents Label131 As System.Windows.Forms.Label
    ''' <summary>
    ''' Checkbox option on the general page.
    ''' </summary>
    Friend WithEvents chkDisplayFileManagerOnStartup As System.Windows.Forms.CheckBox
    Friend WithEvents proxy As System.Windows.Forms.TabPage
    Friend WithEvents Label128 As System.Windows.Forms.Label
    Friend WithEvents Label129 As System.Windows.Forms.Label
    Friend WithEvents Label135 As System.Windows.Forms.Label
    ''' <summary>
    ''' Proxy credentials and endpoint are entered as free text; the port arrives as a string in
    ''' txtProxyPort.
    ''' </summary>
    Friend WithEvents txtProxyPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtProxyUserName As System.Windows.Forms.TextBox
    Friend WithEvents txtProxyHost As System.Windows.Forms.TextBox
    Friend WithEvents txtProxyPort As System.Windows.Forms.TextBox
    Friend WithEvents Label136 As System.Windows.Forms.Label
    Friend WithEvents altProfile As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Altitude profile gradient is set by two colors, top and bottom, each with its own button and
    ''' display label.
    ''' </summary>
    Friend WithEvents lblAltProfileGradientTop As System.Windows.Forms.Label
    Friend WithEvents Label138 As System.Windows.Forms.Label
    Friend WithEvents cmdAltProfileGradientTop As System.Windows.Forms.Button
    Friend WithEvents lblAltProfileGradientBottom As System.Windows.Forms.Label
    Friend WithEvents Label140 As System.Windows.Forms.Label

    ' puntatore alla linguetta precedente
    Dim mTabPrecedente As TabPage

    ' Serve per bloccare editing mentre è in corso la validazione completa

    ' 4)  ********** UNITA' DI MISURA E COORDINATE ************

    ' 4.1) *****  system of coordinates  ******

    Dim mDefProj As XsdPreferences.defProjType

    ' 4.3) *****  unità di misura  ******

    Dim mShortDistanceScale As Double
    ''' <summary>
    ''' Label for the short-distance unit, paired with the scale factor just above it; until
    ''' assigned it is Nothing, and each Double scale is 0.
    ''' </summary>
    Dim mShortDistanceNick As String
    ''' <summary>
    ''' Scale and label pair for elevation values.
    ''' </summary>
    Dim mElevationScale As Double
    Dim mElevationNick As String
    ''' <summary>
    ''' Scale and label pair for speed values.
    ''' </summary>
    Dim mSpeedScale As Double
    Dim mSpeedNick As String
    ''' <summary>
    ''' Scale and label pair for weight values.
    ''' </summary>
    Dim mWeightScale As Double
    Dim mWeightNick As String

    ''' <summary>
    ''' Declared with Dim, so it is private and not WithEvents; any events it raises cannot be bound
    ''' with Handles clauses.
    ''' </summary>
    Dim mDirty As WinForm.DirtyTracker ' Gestisce modifiche alle proprietà

End Class
