' Sets up the main MDI form's per-instance state, runs designer initialization, resolution scaling
' and theming in that order, and releases designer components when the form is disposed.
Imports System.Device.Location
Imports System.Net.Mail
Imports System.Security.AccessControl
Imports System.Windows.Forms.Ribbon
Imports Cartography.Calculation
Imports Cartography.CalcVector
Imports Cartography.MapsPanel
Imports Cartography.ShapeGpx
Imports Cartography.ShapeGpx.Waypoints
Imports Cartography.ShapeVector
Imports Cartography.Tracks
Imports IWshRuntimeLibrary
Imports Newtonsoft
Imports Newtonsoft.Json
Imports WeifenLuo.WinFormsUI.Docking
Imports WinForm
Imports Info = System.Windows.Forms.Ribbon.Info

Partial Friend Class frmMdi
    
    Inherits WinForm.FormPlus

    Private mWebAccessCounter As Integer = 0
    Private mRnd As New Random()
    Private mStatubarTabRemoving As Boolean = False
    Private mRestart As mRestartType = mRestartType.No
    Private mLanguageOld As String = ""
    Private mThemeOld As String = ""
    Private mNewTrackSegment As Boolean = False
    Private mOldTickRefresh As Long = 0
    ''' <summary>
    ''' Captures the current time's tick count as a TimeSpan when the form instance is created.
    ''' </summary>
    Private mTime As TimeSpan = New TimeSpan(Now.Ticks)

    Sub New()
        Ribbon.CaptionBarHeight = 36
        InitializeComponent()
        ' Runs after InitializeComponent, because scaling works on the controls that the designer
        ' code has created.
        FunctionsResolution.ResizeFormResolution(Me, 100)
        LoadTheme(Me, gPreferences.general.theme)
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Designer components are released only on an explicit Dispose, while the base call below
        ' runs either way.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
