'#Region " Imports "
Imports System.IO.Ports
Imports System.ComponentModel
Imports System.Management
Imports System.Xml.Serialization
Imports System.Device.Location
Imports Cartography
Imports Cartography.Vector
Imports Cartography.Utilities
Imports ListenerTalker
Imports WinForm
Imports GpsGate.Client

'#End Region ' Imports

Namespace OkMap
Partial Class frmMdi
    Inherits WinForm.FormPlus

    ''' <summary>
    ''' This designer container holds the non-visual components created with it. It is declared
    ''' without WithEvents because no events are handled on it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Controls declared Friend WithEvents are reachable from any class in the assembly. Their
    ''' handlers are bound by name through Handles clauses, so renaming a field means renaming every
    ''' Handles reference to it as well.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' A HelpProvider answers F1 only for controls it has been given help settings for. A control
    ''' with no help settings shows nothing.
    ''' </summary>
    Friend WithEvents HelpProvider As System.Windows.Forms.HelpProvider
    ''' <summary>
    ''' Reusing one SaveFileDialog keeps FileName, InitialDirectory, Filter and FilterIndex from the
    ''' previous call, so each save starts where the last one ended unless code resets them first.
    ''' FileName is meaningful only when ShowDialog returns DialogResult.OK. After Cancel it still
    ''' holds the old value, and acting on it would write to the earlier file. Filter takes
    ''' description and pattern pairs separated by |, and FilterIndex counts from 1, so with two
    ''' pairs an index of 2 selects the second pattern.
    ''' </summary>
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' A WithEvents field only names an object. Nothing it holds appears on screen until it is
    ''' added to the form's or a parent item's collection. This one is typed WinForm.MenuStripPlus,
    ''' so code that reaches the menu through it sees that type's members and not only those of the
    ''' framework strip.
    ''' </summary>
    Friend WithEvents MenuStrip1 As WinForm.MenuStripPlus
    ''' <summary>
    ''' A top-level menu item raises DropDownOpening just before its list opens, which is the point
    ''' where child items can be enabled, disabled or checked from current state. Disabling a parent
    ''' leaves each child's own Enabled value as it was. The children are only unreachable until the
    ''' parent is enabled again.
    ''' </summary>
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Click on a menu item fires alike for a mouse click, the Enter key and the item's
    ''' ShortcutKeys, so a handler cannot tell which of them started it. A disabled item raises no
    ''' Click and ignores its shortcut, so disabling the item closes all three routes into the
    ''' handler at once.
    ''' </summary>
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The order of these declarations has no effect on screen, because items appear in the order
    ''' of their parent's item collection. Moving a field line here reorders nothing, and moving an
    ''' item within the menu needs no change to this list.
    ''' </summary>
    Friend WithEvents mnuMaps As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMapsList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMapsListByPosition As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMapsIndex As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' When an item has drop-down children, its own ShortcutKeys are ignored and only its children
    ''' answer shortcuts. A key combination meant to run a handler therefore has to sit on a leaf
    ''' item, not on a grouping item like the top-level entries.
    ''' </summary>
    Friend WithEvents mnuList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuListPresets As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuListDatum As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtilities As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The field name is mnuToobar. Handles clauses must use this exact spelling.
    ''' </summary>
    Friend WithEvents mnuToobar As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' An ampersand in an item's Text makes the next letter its access key, so "&amp;Reset" is
    ''' reached with Alt and R while the menu is open. A literal ampersand in the label has to be
    ''' written as &amp;&amp;, or the following letter silently becomes an access key.
    ''' </summary>
    Friend WithEvents mnuToolbarReset As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFactoryDefault As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ToolStripSeparator cannot be selected and has no useful Click. The strip does not hide
    ''' separators by itself. If every item on one side is hidden, the separator still shows, and
    ''' two visible separators in a row draw as a double line. Keeping separators as fields lets
    ''' code hide them together with their group.
    ''' </summary>
    Friend WithEvents mnuToolbarSep0 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' With CheckOnClick set, a menu item flips Checked before its Click handler runs, so the
    ''' handler already reads the new state. With CheckOnClick off, Checked changes only when code
    ''' sets it. Setting Checked from code also raises CheckedChanged, but only when the value
    ''' actually changes, so a handler on that event runs for programmatic changes too.
    ''' </summary>
    Friend WithEvents mnuToolbarShow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWindows As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Two items that show the same setting, like a menu toggle and a toolbar toggle, each keep
    ''' their own Checked value. Neither reflects a change made on the other until code copies it
    ''' across.
    ''' </summary>
    Friend WithEvents mnuWindowsLockLayout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWindowsCloseAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpSep0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuRegister As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTips As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Menu items and toolbar buttons with matching names, such as mnuLoadMap and btnLoadMap, are
    ''' two separate objects. Setting Enabled, Checked or Visible on one leaves the other untouched.
    ''' Any state that both show must be written to both in the same place, or the menu and the
    ''' toolbar will disagree.
    ''' </summary>
    Friend WithEvents mnuLoad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLoadGpx As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSaveGpx As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Separators are numbered within each menu: mnuFileSep0 to mnuFileSep3, and mnuFileLoadSep0 to
    ''' mnuFileLoadSep3, which are declared here out of numeric order. A name tells which menu a
    ''' separator belongs to, but the number is no guide to where it sits on screen.
    ''' </summary>
    Friend WithEvents mnuFileSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuListSep0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuListWaypoints As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuListRoutes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuListTracks As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' mnuGPSSend, mnuGPSReceive and mnuGPSTurnOff each have a toolbar button of the same suffix:
    ''' btnGPSSend, btnGPSReceive and btnGPSTurnOff. Blocking one of these operations means
    ''' disabling both objects of its pair, since a disabled menu item does not disable its button.
    ''' </summary>
    Friend WithEvents mnuGPS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGPSSend As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGPSReceive As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGPSSep0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuGPSTurnOff As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNavigate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNavActive As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNavNavigationData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNavSatellites As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNavSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuNavSendPosition As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNavGpsGateSendPosition As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNavSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuNavRecordGpsTrack As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNavGpsTrackStatistics As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNavGpsTrackGraphs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNavSep4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuNavNavigateTo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNavSaveWaypointPosition As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The listener state can appear in three places at once: mnuListenerActive, btnListenerActive
    ''' and the stsLblListenerStatus label. Each is a separate object with its own Checked or Text,
    ''' so a state change reaches all three only if code writes all three.
    ''' </summary>
    Friend WithEvents mnuRemoteData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuListenerActive As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGpsGateComActive As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Windows Forms common dialogs, including this one and the file dialogs above, need a
    ''' single-threaded apartment thread. Show them from the UI thread, not from a worker or a
    ''' communication event thread.
    ''' </summary>
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents mnuLoadMap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuData As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' mnuUndo and mnuRedo each have a toolbar twin, btnUndo and btnRedo. A menu item left enabled
    ''' while its button is disabled, or the reverse, still raises Click, so an action with nothing
    ''' to undo or redo can be reached through whichever one was left enabled.
    ''' </summary>
    Friend WithEvents mnuUndo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRedo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStatusbarShow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNavProximityWaypoint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileLoadSep1 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' A list such as the recent-maps submenu is filled at run time through DropDownItems. Clear
    ''' removes the child items but does not dispose them. Handlers attached with AddHandler stay
    ''' attached to those objects, and images set on them are not released by the removal.
    ''' </summary>
    Friend WithEvents mnuLoadRecentMaps As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLoadRecentGpxData As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The clear-recent items sit beside the lists they empty but are separate objects. Clearing a
    ''' list's DropDownItems leaves these items, and their Enabled state, unchanged.
    ''' </summary>
    Friend WithEvents mnuLoadClearRecentMaps As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLoadClearRecentGpxData As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' mnuNavSimulator and mnuNavSimulatorFile are two distinct items with their own toolbar
    ''' buttons, btnNavSimulator and btnNavSimulatorFile, so each of the four objects keeps its own
    ''' Checked and Enabled state.
    ''' </summary>
    Friend WithEvents mnuNavSimulator As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNavSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuMapsSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuViewMapsBounds As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCalibrateNewRasterMap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNewVectMap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuModify As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuModifyMap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuModifyInfoParam As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuModifyGridParam As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSaveSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSaveMap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSaveMapImage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSaveMapScreenshot As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ToolStripMenuItem and a ToolStripButton can show the same Image object. The item does not
    ''' copy it, so disposing the image through one of them leaves the other pointing at a disposed
    ''' image.
    ''' </summary>
    Friend WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCopyToClipboard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCopyToClipboardMapImage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCopyToClipboardMapScreenshot As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuImport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuImportVect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExportShp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewMapsLab As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMapsSep2 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Five find items, North, South, East, West and Center, are mirrored by five btnMapsFind
    ''' buttons, ten objects in all. Each menu item shows its own ShortcutKeys, and a button can
    ''' show a shortcut only in its tooltip text.
    ''' </summary>
    Friend WithEvents mnuFindMaps As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMapsFindNorth As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMapsFindSouth As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMapsFindEast As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMapsFindWest As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMapsFindCenter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDemDownloadDemFiles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDemSep0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuViewDemBounds As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewDemLab As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A drop-down closes after an item in it is clicked, because AutoClose is on by default. Each
    ''' toggle in the View menu and its nested submenus therefore costs the user one reopening of
    ''' the menu per change, unless that drop-down's AutoClose is turned off.
    ''' </summary>
    Friend WithEvents mnuView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuViewGeoRef As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewThumbnail As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewLens As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuViewAutoInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewLockObjOnMap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewCenterMapOnNav As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewRefresh As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A menu does not keep check marks exclusive. Checking one zoom step leaves any previously
    ''' checked step checked, so code that marks the current step must clear the others itself.
    ''' </summary>
    Friend WithEvents mnuZoom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZoomInc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZoomDec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZoomFit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZoomSep0 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Each fixed zoom step is its own menu item, from mnuZoom1 to mnuZoom200. A new step needs its
    ''' own field and item.
    ''' </summary>
    Friend WithEvents mnuZoom1 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The ten fixed zoom items carry 1, 2, 5, 10, 20, 50, 100, 120, 150 and 200 in their names. A
    ''' 1-2-5 rule fits the first seven names but produces neither 120 nor 150, so code that picks
    ''' an item from its value has to list the steps and cannot derive them.
    ''' </summary>
    Friend WithEvents mnuZoom2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZoom5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZoom10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZoom20 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZoom50 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZoom100 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZoom120 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZoom150 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZoom200 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' mnuScaleInc, mnuScaleDec and mnuScaleFit come before a separator and the fixed steps.
    ''' Because the separator is a field, it can be hidden along with the fixed steps without
    ''' leaving a line at the end of the drop-down.
    ''' </summary>
    Friend WithEvents mnuScale As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuScaleInc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuScaleDec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuScaleFit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuScaleSep0 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' The fixed scale steps run from mnuScale1 to mnuScale100000, one menu item each. Adding a
    ''' step means adding a field here.
    ''' </summary>
    Friend WithEvents mnuScale1 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Sixteen fixed scale items follow a 1-2-5 pattern over five decades plus a final step: 1, 2,
    ''' 5, 10, 20, 50 and so on to 50000, then 100000. That is 5 × 3 + 1 = 16 items. As with zoom,
    ''' checking one does not uncheck the others.
    ''' </summary>
    Friend WithEvents mnuScale2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuScale5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuScale10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuScale20 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuScale50 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuScale100 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuScale200 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuScale500 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuScale1000 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuScale2000 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuScale5000 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuScale10000 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuScale20000 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuScale50000 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuScale100000 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFind As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuListSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuListThemes As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' ToolStripButton.CheckOnClick toggles only the clicked button. Tool buttons such as
    ''' btnToolSelect and btnNewPoint do not act as a radio group on their own, so choosing one tool
    ''' means unchecking the others, and their menu twins, in code.
    ''' </summary>
    Friend WithEvents mnuTools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolSelect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNewGeorefPoint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolSep0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuNewMapIcon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNewMapComment As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuNewPoint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNewMultipoint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNewPolyline As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNewPolygon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuNewWaypoint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNewRoute As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNewTrack As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolSep4 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' mnuDistance, mnuArea and mnuResetDistance have the buttons btnDistance, btnArea and
    ''' btnResetDistance. The stsLblDistance and stsLblArea labels are separate objects again, so a
    ''' reset that should show in the status bar has to set those labels' Text as well.
    ''' </summary>
    Friend WithEvents mnuDistance As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArea As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuResetDistance As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A panel docked to the top or bottom takes its width from the parent and keeps only its
    ''' Height, so changing between two fixed heights needs only a Height change. Docked siblings
    ''' are re-laid out when that height changes.
    ''' </summary>
    Friend WithEvents pnlStatusbar As System.Windows.Forms.Panel
    ''' <summary>
    ''' TabControl raises Selecting before the page changes, and setting e.Cancel to True there
    ''' keeps the current page. Selected and SelectedIndexChanged follow only if the change goes
    ''' ahead, so code that must block a page belongs in Selecting.
    ''' </summary>
    Friend WithEvents tabStatusbar As System.Windows.Forms.TabControl
    ''' <summary>
    ''' Removing a page from TabPages does not dispose it. It can be re-added later with its
    ''' controls intact, or must be disposed by code. Removal shifts indices: with four pages at 0
    ''' to 3, removing index 1 moves the pages at 2 and 3 to 1 and 2, so a stored index is stale
    ''' afterwards.
    ''' </summary>
    Friend WithEvents tbpGeneral As System.Windows.Forms.TabPage
    Friend WithEvents tbpCursor As System.Windows.Forms.TabPage
    Friend WithEvents tbpMap As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Setting Visible on a TabPage does not remove its tab header. The only way to drop a tab from
    ''' view is to remove the page from TabPages and add it back when it is wanted.
    ''' </summary>
    Friend WithEvents tbpClose As System.Windows.Forms.TabPage
    ''' <summary>
    ''' A StatusStrip does not overflow. An item that does not fit in the strip's width is simply
    ''' not shown, so a long Text on one label can push later labels out of view with no error.
    ''' </summary>
    Friend WithEvents StatusStripMap As System.Windows.Forms.StatusStrip
    ''' <summary>
    ''' A ToolStripItem sits on one strip at a time. Showing the same value on two status strips
    ''' therefore takes two labels, as with stsLblDimens1 / stsLblDimens and stsLblDatum1 /
    ''' stsLblDatum.
    ''' </summary>
    Friend WithEvents stsLblDimens1 As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' A ToolStripStatusLabel with Spring set takes the leftover width of its StatusStrip, and only
    ''' when the strip uses table layout. When two labels spring, the spare width is shared between
    ''' them.
    ''' </summary>
    Friend WithEvents stsLblScale As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stsLblDistance As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stsLblArea As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stsLblObjectsLocked As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stsLblDatum1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stsLblProj As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' A ToolStrip moves items that do not fit into its overflow drop-down while CanOverflow is on.
    ''' Items there still raise Click and keep their state. Checking Visible on such an item can
    ''' give False even though it is Available, so code that tests whether an item is switched on
    ''' should read Available.
    ''' </summary>
    Friend WithEvents ToolStrip1 As WinForm.ToolStripPlus
    ''' <summary>
    ''' A ToolStripItem is not a Control, so ToolTip.SetToolTip cannot take a toolbar button. A
    ''' button's tip comes from its own ToolTipText, and the strip shows it while ShowItemToolTips
    ''' is on.
    ''' </summary>
    Friend WithEvents btnCalibrateNewRasterMap As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNewVectMap As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnLoadMap As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnLoadGpx As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnModifyMap As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnModifyInfoParam As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnModifyGridParam As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSaveMap As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSaveAllGpx As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnImportVect As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnExportShp As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnMapsList As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnMapsListByPosition As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnMapsReindex As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnMapsFindNorth As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnMapsFindSouth As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnMapsFindEast As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnMapsFindWest As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnMapsFindCenter As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnViewMapsBounds As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnViewMapsLab As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDemDownloadDemFiles As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnViewDemBounds As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnViewDemLab As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnViewThumbnail As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnViewLens As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnViewWaypoints As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnViewRoutes As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnViewTracks As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnViewTracksPos As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnViewWaypointsLab As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnViewRoutesLab As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnViewTracksLab As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnViewMapIcons As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnViewMapComments As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnViewVectData As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnViewVectLab As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnViewGridLatLon As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnViewGridLatLonLab As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnViewGridAlt As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnViewGridAltLab As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnViewGeoRef As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnViewAutoInfo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnViewLockObjOnMap As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnViewCenterMapOnNav As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnViewRefresh As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' ToolStripButton has no ShortcutKeys property, so a keyboard shortcut for a toolbar action
    ''' exists only if the matching menu item carries one. Hiding or disabling that menu item
    ''' therefore also removes the keyboard route to the action.
    ''' </summary>
    Friend WithEvents btnZoomInc As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnZoomDec As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnZoomFit As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnUndo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnRedo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnListPresets As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnListDatum As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnListThemes As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnListWaypoints As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnListRoutes As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnListTracks As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnToolSelect As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNewGeorefPoint As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNewMapIcon As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNewMapComment As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNewPoint As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNewMultipoint As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNewPolyline As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNewPolygon As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNewWaypoint As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNewRoute As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNewTrack As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDistance As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnArea As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnResetDistance As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' btnGPSSend, btnGPSReceive and btnGPSTurnOff mirror the three GPS menu items. These are
    ''' separate objects, so an operation is fully blocked only when both the menu item and the
    ''' button are disabled.
    ''' </summary>
    Friend WithEvents btnGPSSend As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnGPSReceive As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnGPSTurnOff As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNavActive As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNavSimulator As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNavNavigationData As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNavSatellites As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNavRecordGpsTrack As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNavLogStatistics As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNavLogGraphs As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNavNavigateTo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNavSaveWaypointPosition As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNavProximityWaypoint As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNavSendPosition As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNavGpsGateSendPosition As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' btnListenerActive and btnGpsGateComActive pair with mnuListenerActive and
    ''' mnuGpsGateComActive. Each of the four keeps its own Checked state, so a link that is opened
    ''' or closed by code needs both its objects updated to show the same state.
    ''' </summary>
    Friend WithEvents btnListenerActive As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnGpsGateComActive As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnUtGoogleEarth As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnUtGoogleEarthMap As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnUtMapsServer As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnUtGeocoding As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnUtRouting As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnUtGpsBabel As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnUtXslt As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnUtBatchCoordConversions As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnUtCoordConversions As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnUtDistAzimuth As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnUtDistConversions As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnGpxTrackGridGen As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnGpxConvertGpxToVect As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnGpxConvertVectToGpx As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Toolbar images are drawn at ImageScalingSize, 16 by 16 by default, when ImageScaling is
    ''' SizeToFit. A larger bitmap is shrunk rather than clipped, and changing the strip's
    ''' ImageScalingSize changes the size of every scaled button on it.
    ''' </summary>
    Friend WithEvents btnPreferences As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuToolbarCustomize As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolbarSep1 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Each StatusStrip lays out only its own items. A label on StatusStripGeneral does not take
    ''' space from StatusStripCursor or StatusStripMap, and a Spring label on one strip fills only
    ''' that strip.
    ''' </summary>
    Friend WithEvents StatusStripGeneral As System.Windows.Forms.StatusStrip
    ''' <summary>
    ''' The count labels hold text only. A count shown here is a string formatted by code, so it
    ''' does not follow its collection and stays as last written until it is set again.
    ''' </summary>
    Friend WithEvents stsLblNumWaypoints As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stsLblNumRoutes As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stsLblNumTracks As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stsLblListenerStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stsLblTalkerStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stsLblGpsGateReceiveStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stsLblGpsGateSendStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStripCursor As System.Windows.Forms.StatusStrip
    Friend WithEvents stsLblDimens As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stsLblMouseX As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stsLblMouseY As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stsLblDatum As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' stsLblCoordinates and stsLblCoordinates2 are two separate labels on the same strip. Each
    ''' must be set on its own, and each takes its share of the strip's width, so long values in
    ''' both can hide the labels after them.
    ''' </summary>
    Friend WithEvents stsLblCoordinates As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stsLblCoordinates2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stsLblElevation As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mnuGpxTrackGridGen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGpxConvertVectToGpx As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGpxConvertGpxToVect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGpxSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuGpxSep4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnUtMapTiling As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' btnZoom100 is the only fixed zoom step on the toolbar, while the menu holds ten. A check
    ''' mark on mnuZoom100 does not reach this button unless code sets its Checked state too.
    ''' </summary>
    Friend WithEvents btnZoom100 As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuViewMapInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnViewMapInfo As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' mnuFindCoordinates and mnuFindCoordinatesReset are mirrored by btnFindCoordinates and
    ''' btnFindCoordinatesReset. Enabling the reset pair only while a find is showing means setting
    ''' Enabled on two objects each time.
    ''' </summary>
    Friend WithEvents mnuFindCoordinates As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFindCoordinatesReset As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnFindCoordinates As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnFindCoordinatesReset As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuFileLoadSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuLoadToponyms As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLoadRecentToponyms As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLoadClearRecentToponyms As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnLoadToponyms As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnViewToponyms As System.Windows.Forms.ToolStripButton
    Friend WithEvents stsLblNumToponyms As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnUtCreateToponyms As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuListToponyms As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnListToponyms As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuListSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileSaveSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSaveToponyms As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnSaveAllToponyms As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuGpxSep0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuToolSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuNewToponym As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnNewToponym As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnUtCreatePhotos As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuListPhotos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnListPhotos As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnViewPhotos As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnLoadPhotos As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuFileLoadSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuLoadPhotos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLoadRecentPhotos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLoadClearRecentPhotos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents stsLblNumPhotos As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mnuGpxConvertTopToWpt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGpxConvertWptToTop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGpxSep5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnGpxConvertTopToWpt As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnGpxConvertWptToTop As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuNavCompass As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnNavCompass As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNavSatellitesMap As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuNavSatellitesMap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileManager As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSep0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnFileManager As System.Windows.Forms.ToolStripButton
    Friend WithEvents stsLblZoom As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mnuFileSep1 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' The Close submenu groups items that act on one file and on all files of a kind. Each is a
    ''' separate object, so disabling mnuCloseGpx leaves mnuCloseAllGpx enabled unless it is
    ''' disabled too.
    ''' </summary>
    Friend WithEvents mnuClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuClosePhotos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCloseGpx As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCloseToponyms As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSaveAllToponyms As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSaveAllGpx As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCloseAllGpx As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileCloseSep0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuCloseAllToponyms As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileCloseSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuCloseAllPhotos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNewSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuNewFileGpx As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNewFileToponyms As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnNewFileGpx As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNewFileToponyms As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' mnuMerge holds mnuMergeGpx and mnuMergeToponyms in its DropDownItems. If both children are
    ''' hidden, the parent still shows with an empty drop-down until it is hidden as well.
    ''' </summary>
    Friend WithEvents mnuMerge As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMergeGpx As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMergeToponyms As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This is the docking host from the WeifenLuo DockPanel Suite. Content windows shown through
    ''' it are laid out by the panel, not by this field list.
    ''' </summary>
    Friend WithEvents DockPanel1 As WeifenLuo.WinFormsUI.Docking.DockPanel
    ''' <summary>
    ''' The all-colour items for tracks and routes have the buttons btnGpxAllColorTrk and
    ''' btnGpxAllColorRte, declared here in the reverse order. Declaration order has no bearing on
    ''' the strip, so the pairs match by suffix and not by position.
    ''' </summary>
    Friend WithEvents mnuGpxAllColorTrk As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGpxAllColorRte As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnGpxAllColorRte As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnGpxAllColorTrk As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuViewScale As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnViewScale As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuViewSep0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuViewNorth As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnViewNorth As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' btnNavSwitchMapsOnNav and mnuNavSwitchMapsOnNav show the same toggle from two places. With
    ''' CheckOnClick, each flips only its own Checked, so the other has to be set from the click
    ''' handler.
    ''' </summary>
    Friend WithEvents btnNavSwitchMapsOnNav As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuNavSwitchMapsOnNav As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNavSimulatorFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnNavSimulatorFile As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuViewGpx As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The waypoint, route and track view items sit inside the mnuViewGpx submenu, one level below
    ''' mnuView. Shortcuts on them still work while the submenu is closed, but only while each
    ''' parent up the chain is enabled.
    ''' </summary>
    Friend WithEvents mnuViewWaypoints As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewRoutes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewTracks As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewTracksPos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewWaypointsLab As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewRoutesLab As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewTracksLab As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewMapFeatures As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewToponyms As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewPhotos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewSep5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuViewMapIcons As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewMapComments As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewVectorialData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewVectData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewVectLab As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewGrids As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewGridLatLon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewGridLatLonLab As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewGridAlt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewGridAltLab As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuViewSep4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuViewSep6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuViewTracksBearing As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnViewTracksBearing As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' btnRemoteObjects and btnClearRemoteObjects mirror mnuRemoteObjects and
    ''' mnuClearRemoteObjects. A clear item left enabled with nothing to clear still raises Click,
    ''' so a handler has to tolerate having no work to do.
    ''' </summary>
    Friend WithEvents btnRemoteObjects As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuRemoteSep0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuRemoteObjects As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuClearRemoteObjects As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnClearRemoteObjects As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuViewTracksBands As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnViewTracksBands As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuNewPie As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnNewPie As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuViewTracksProxCircle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnViewTracksProxCircle As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuViewNav As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewNavProxCircle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewNavBearing As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnViewNavProxCircle As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnViewNavBearing As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuOpenStreetMapWpt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnOpenStreetMapWpt As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuTracksStatistics As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnTracksStatistics As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnUtGeoTiffTags As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' The five grouping items mnuUtMaps, mnuUtGoogle, mnuUtServers, mnuUtConversions and
    ''' mnuUtPrefs hold the utility commands. Moving a command between groups only changes which
    ''' DropDownItems collection holds it. Its field, handlers and toolbar twin stay the same.
    ''' </summary>
    Friend WithEvents mnuUtMaps As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtGoogle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtServers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtConversions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtPrefs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtGoogleEarth As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtGoogleEarthMap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtMapsServer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtGeocoding As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtRouting As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtBatchCoordConversions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtCoordConversions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtDistAzimuth As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtDistConversions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtSep7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuUtMapTiling As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtGeoTiffTags As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtGpsBabel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtXslt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtProcedures As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtPreferences As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtResetPreferences As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtCreateToponyms As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtCreatePhotos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtMapsConv As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnUtMapsConv As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' stsLblAutoInfo is a label like the others: its Text stays until code replaces it. Text
    ''' longer than the strip can fit hides the labels that follow it on the same strip.
    ''' </summary>
    Friend WithEvents stsLblAutoInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mnuListMapsServers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnListMapsServers As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuLoadWebMap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnLoadWebMap As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' mnuZoomWebInc and mnuZoomWebDec step through a list of levels that the menu does not limit.
    ''' Stopping at the first or last level means disabling the item in code when the current level
    ''' reaches that end.
    ''' </summary>
    Friend WithEvents mnuZoomWeb As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZoomWebInc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZoomWebDec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZoomSep1 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' The web zoom entries run from 4 to 18, and each level is a separate menu item. Extending the
    ''' range means adding fields and menu items, not changing a bound.
    ''' </summary>
    Friend WithEvents mnuZoomWeb4 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' With levels 4 to 18 there are 18 − 4 + 1 = 15 web zoom items. As with the other step lists,
    ''' checking one level leaves the others checked until code clears them.
    ''' </summary>
    Friend WithEvents mnuZoomWeb5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZoomWeb6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZoomWeb7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZoomWeb8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZoomWeb9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZoomWeb10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZoomWeb11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZoomWeb12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZoomWeb13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZoomWeb14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZoomWeb15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZoomWeb16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZoomWeb17 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZoomWeb18 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' mnuNavGPSActive heads its group and is followed by mnuNavSep0. If the items after that
    ''' separator are hidden, the separator still draws unless code hides it with them.
    ''' </summary>
    Friend WithEvents mnuNavGPSActive As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNavSep0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnNavGPSActive As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuDownloadOSMData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnDownloadOSMData As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuSaveTiledMap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnSaveTiledMap As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Night vision and full screen are toggles, each on both the menu and the toolbar. The
    ''' matching buttons are btnViewNightVision and btnViewFullScreen, and each of the four objects
    ''' keeps its own Checked state.
    ''' </summary>
    Friend WithEvents mnuViewNightVision As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnViewNightVision As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuViewFullScreen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnViewFullScreen As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' mnuZoomSel, mnuScaleSel and mnuZoomWebSel are three separate items in three submenus. Only
    ''' mnuZoomSel has a toolbar twin, btnZoomSel, so a state that applies to the selection action
    ''' has one more object to update on the zoom side.
    ''' </summary>
    Friend WithEvents mnuZoomSel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuScaleSel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZoomWebSel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnZoomSel As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' An item that lists destinations is usually filled at run time through its DropDownItems. An
    ''' item with no children shows no arrow and raises Click instead of opening a list, so an empty
    ''' list changes what a click on it does.
    ''' </summary>
    Friend WithEvents mnuCopySelectedGpxDataTo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewWaypointsProxCircle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewRoutesWptProxCircle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnViewWaypointsProxCircle As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnViewRoutesWptProxCircle As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuUtEcwInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnUtEcwInfo As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuSplit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSplitGpx As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGpxsIndex As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFindSep0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnGpxsReindex As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuGpxsList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnGpxsList As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuUtSep0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuUtGdalInfo As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' mnuLoadMapGdal and mnuSaveMapGdal pair with btnLoadMapGdal and btnSaveMapGdal. Disabling a
    ''' save while nothing is loaded has to cover both save objects, or the toolbar route stays
    ''' open.
    ''' </summary>
    Friend WithEvents mnuLoadMapGdal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnLoadMapGdal As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuSaveMapGdal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSaveSep0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnSaveMapGdal As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuFileLoadSep0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuUtSep8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuUtGdalConsole As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnUtGdalConsole As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnUtGdalInfo As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuUtSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuUtGoogleMapWeb As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtGoogleEarthWeb As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnUtGoogleMapWeb As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnUtGoogleEarthWeb As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuUtJnxInfo As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This is the last toolbar button in the list. Adding a new command takes a menu item field, a
    ''' button field if it also belongs on the toolbar, and both objects placed in their
    ''' collections. A field alone shows nothing.
    ''' </summary>
    Friend WithEvents btnUtJnxInfo As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' The ToolTip component stores the tip text for each control itself, so the texts are set
    ''' through this object and not on the controls.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    ' Background color for MDI interface
    Private mMdiBackgroundColor As System.Drawing.Color

    ' Status bar
    Const mStatusBarOpenedHeight As Integer = 46 ' height of opened status bar
    ''' <summary>
    ''' The opened height is 46 and the closed height is 20, so switching the status bar between the
    ''' two states changes its height by 46 - 20 = 26 pixels.
    ''' </summary>
    Const mStatusBarClosedHeight As Integer = 20 ' height of closed status bar
    ''' <summary>
    ''' The name is spelled mStatubarTabRemoving and must be used as it stands. As a Boolean field
    ''' it starts as False and holds whatever was last written. Nothing resets it on its own, so
    ''' code that sets it True must set it back on every exit path, including exceptions.
    ''' </summary>
    Private mStatubarTabRemoving As Boolean
    ''' <summary>
    ''' This count is a plain Integer, separate from tabStatusbar.TabCount. Adding or removing pages
    ''' does not update it, so the two can differ unless code keeps them in step. It starts at 0.
    ''' </summary>
    Private mStatusbarTabCount As Integer ' Tabs that will be displayed

    ' True if logiciel restart after changinglanguage at its start
    Private mRestart As Boolean
    ''' <summary>
    ''' Strings are immutable, so this field keeps the language text it was given even if the
    ''' current language setting later changes. It stays Nothing until first assigned, so reading it
    ''' before then gives no language at all.
    ''' </summary>
    Private mLanguageOld As String ' Language at beginning

    ' Keep undo and redo of gpx objects
    Private mUndoRedoOnGpxChanges As Boolean


    ' NAVIGATION

    ' Sound files
    Private mFileSoundWptProximityApproach As String
    ''' <summary>
    ''' These paths are stored apart from the SoundPlayer objects below. A player keeps the location
    ''' it was given, so changing one of these strings has no effect on a player until that player
    ''' is given the new location and reloaded.
    ''' </summary>
    Private mFileSoundWptApproach As String
    ''' <summary>
    ''' Assigning a path string does not check the file. A missing or invalid file shows up only
    ''' when a SoundPlayer loads or plays it, as an exception at that point, so the failure appears
    ''' far from where the path was set.
    ''' </summary>
    Private mFileSoundAnchorAlarm As String

    ' Sounds
    Private mSoundWptProx As System.Media.SoundPlayer
    ''' <summary>
    ''' SoundPlayer handles only WAV data. Keeping one player per alert means loading one sound
    ''' never replaces another alert's sound. SoundPlayer is a Component, so each instance here is
    ''' disposable.
    ''' </summary>
    Private mSoundWptNavig As System.Media.SoundPlayer
    ''' <summary>
    ''' System.Media.SoundPlayer plays through a single sound channel for the process. Starting Play
    ''' on one player stops whatever another player was playing, so separate players keep separate
    ''' sounds loaded but cannot sound at the same time.
    ''' </summary>
    Private mSoundRteWptNavig As System.Media.SoundPlayer
    ''' <summary>
    ''' This player is kept apart from the waypoint sounds, so the anchor alarm can have its own
    ''' file and be loaded and played independently of them.
    ''' </summary>
    Private mSoundAnchorAlarm As System.Media.SoundPlayer

    'GPS Communication (send and receive)
    Friend WithEvents mGPSComm As Cartography.GPSComm

    ' Navigation active for all waypoints
    Private mOldNavigation As App.NavigationType
    ''' <summary>
    ''' As a GPX schema trkType, the recorded track carries its own list of segments.
    ''' mNewTrackSegment decides when another one is opened in it.
    ''' </summary>
    Private mTrkActiveLog As XsdGpx.trkType
    ''' <summary>
    ''' A GPX trk holds separate trkseg runs of points. Starting a new segment after an interruption
    ''' stops the points before and after the gap from being treated as one continuous run.
    ''' </summary>
    Private mNewTrackSegment As Boolean ' true if new track segment after interruption
    ''' <summary>
    ''' As a Long field it starts at 0 and keeps its last value until code writes it again. An
    ''' elapsed-time test against it on the first pass compares with 0, not with a real earlier
    ''' tick.
    ''' </summary>
    Private mOldTickRefresh As Long

    ' GPS and Gpsgate Listener/Talker
    Friend WithEvents mListener As Listener
    ''' <summary>
    ''' WithEvents ties every Handles mTalker.* handler to whatever object this field holds.
    ''' Assigning a new Talker moves the handlers to it, and assigning Nothing unhooks them. Neither
    ''' assignment stops or disposes the object that was there before.
    ''' </summary>
    Friend WithEvents mTalker As Talker

    ' GPS and GpsGate Client
    Friend WithEvents mGpsGateReceive As GpsGateClient
    ''' <summary>
    ''' Sending and receiving use two separate GpsGateClient instances, so each has its own
    ''' connection state and its own event handlers. As with mTalker, replacing or clearing this
    ''' field detaches the handlers but does not close the old client. Windows Forms controls belong
    ''' to the thread that created them, so any handler on these link objects that updates menus,
    ''' buttons or status labels must do so on the UI thread.
    ''' </summary>
    Friend WithEvents mGpsGateSend As GpsGateClient

    'nested forms
    Private mFrmMdiNewVersion As frmMdiNewVersion

End Class
End Namespace
