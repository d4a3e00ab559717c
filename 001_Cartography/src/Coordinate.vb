' Declares the fields of a Windows Forms user control named Coordinate: menu items, labels and a
' tooltip, two public datum id constants, and private state for settings, datums, a projection,
' decimal counts and three coordinate and datum pairs. No methods appear here, so the file holds
' state only. Because the class is Partial, every declaration of Coordinate compiles into one type
' and can reach these private members directly. Option Explicit On makes every variable need a
' declaration before use.
Option Explicit On

Imports System.Windows.Forms

Imports WinForm.Colori

Imports Cartography.AdminForm.FormSubmit
Imports Cartography.FunctionsCoord
Imports Cartography.FunctionsFile
Imports Cartography.FunctionsMath
Imports Cartography.FunctionsMatrix
Imports Cartography.FunctionsVarious
Imports Cartography.Geocoding

Partial Public Class Coordinate
    Inherits System.Windows.Forms.UserControl

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents fields let Handles clauses bind event handlers to these controls;
    ''' assigning a new instance to a field moves its handlers from the old control to the new one.
    ''' </summary>
    Friend WithEvents PasteHomeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteFoundToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetCoordinatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveWaypointToolstripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToponymToolstripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MetriclblNorthingUM As System.Windows.Forms.Label
    Friend WithEvents MetriclblEastingUM As System.Windows.Forms.Label
    Friend WithEvents MetriclblAdvise As System.Windows.Forms.Label
    Friend WithEvents ExternalServicesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnCooExtGoogleMapsPlace As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnCooExtGoogleStreetView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnCooExtOpenStreetMap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnCooExtGeocachingCom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnCooExtPeakfinderCom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnCooExtMeteogram As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnCooExtZoomEarth As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnCooExtEarthNullSchool As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnCooExtNoaaDeclination As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnCooExtNoaaMagneticField As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnCooExtSkyChart As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PasteChronoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ClearChronoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnCooExtGoogleMaps As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnCooExtGoogleEarth As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    'Gestione
    Public Const cIdDatumBNG As Integer = 6278
    ''' <summary>
    ''' Public Const values are compiled into any code that reads them, so changing one needs a
    ''' rebuild of that code.
    ''' </summary>
    Public Const cIdDatumIG As Integer = 6299

    'Impostazioni
    Private mSelTab As Integer
    ''' <summary>
    ''' Until assigned, these use Visual Basic field defaults: the Strings are Nothing, mOnlyRead is
    ''' False and mSelTab is 0.
    ''' </summary>
    Private mDefNorthSouth As String
    Private mDefEastWest As String
    Private mOnlyRead As Boolean

    Private mTheme As String
    ''' <summary>
    ''' mProxyPort stays 0 and the proxy strings stay Nothing if no value is ever assigned.
    ''' </summary>
    Private mProxyHost As String
    Private mProxyPort As Integer
    Private mProxyUserName As String
    Private mProxyPassword As String

    'Gestione
    Private mDatumStd As XsdDatums.datumType
    Private mDatumRif As XsdDatums.datumType
    Private mDatumMet As XsdDatums.datumType
    Private mProjectionMet As XsdMap.projectionType
    Private mMetricAdvise As String

    ''' <summary>
    ''' Each unit has its own Integer count, so one count can change without touching the others.
    ''' </summary>
    Private mDecimalDeg As Integer
    Private mDecimalMin As Integer
    Private mDecimalSec As Integer
    Private mDecimalRad As Integer
    Private mDecimalMet As Integer

    ''' <summary>
    ''' Each GeoCoordRad is paired with its own datum field; updating a coordinate without its datum
    ''' would leave the pair mismatched.
    ''' </summary>
    Private mCoordHome As GeoCoordRad                           'Coordinate di casa
    Private mDatumHome As XsdDatums.datumType                   'Datum coordinate di casa
    Private mCoordFound As GeoCoordRad                          'Coordinate trovate
    Private mDatumFound As XsdDatums.datumType                  'Datum coordinate trovate
    Private mCoordGps As GeoCoordRad                            'Coordinate del GPS
    Private mDatumGps As XsdDatums.datumType                    'Datum coordinate GPS

#Region "Gestione eventi (Events delegate) - Controllo -> Form """
#End Region

End Class
