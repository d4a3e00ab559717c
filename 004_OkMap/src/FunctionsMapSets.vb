Imports System.Xml.Serialization

''' <summary>
''' Serializza in xml le impostazioni della mappa (Zoom-factor)
''' </summary>
Public Class FunctionsMapSets

    Private mZoomFactor As Double
    Private mScrollPosition As Point

    <System.ComponentModel.Description("Fattore di zoom dell'immagine")>
    Public Property ZoomFactor As Double
        Get
            Return mZoomFactor
        End Get
        Set(value As Double)
            mZoomFactor = value
        End Set
    End Property

    <System.ComponentModel.Description("La posizione delle barre di scorrimento")>
    Public Property ScrollPosition As Point
        Get
            Return mScrollPosition
        End Get
        Set(value As Point)
            mScrollPosition = value
        End Set
    End Property

    Public Sub New(zoomFactor As Double, scrollPosition As Point)
        Me.mZoomFactor = zoomFactor
        Me.mScrollPosition = scrollPosition
    End Sub

    ''' <summary>
    ''' XmlSerializer needs a parameterless constructor; a zero zoom factor marks settings that were
    ''' never loaded.
    ''' </summary>
    Public Sub New()
        Me.mZoomFactor = 0
        Me.mScrollPosition = New Drawing.Point(0, 0)
    End Sub

    ''' <summary>
    ''' Salva le impostazioni della mappa (ZoomFactor e ScrollPosition)
    ''' </summary>
    ''' <returns>True se il salvataggio è riuscito</returns>
    Friend Function SaveMapSettings(settingsFile As String) As Boolean
        ' Path separators and colons are stripped so a full map path becomes one file name, e.g.
        ' "C:\maps\a.png" gives "Cmapsa.png" plus App.cExtXml.
        Dim mySettingsFile As String = Application.LocalUserAppDataPath & "\" & settingsFile.Replace("\", "").Replace(IO.Path.DirectorySeparatorChar, "").Replace(":", "") & App.cExtXml
        Dim sw As IO.StreamWriter = Nothing
        Dim serializer As New XmlSerializer(GetType(FunctionsMapSets))

        ' Only a failure to open the file returns False; exceptions from Serialize propagate.
        Try
            ' False overwrites any earlier settings for this map.
            sw = New IO.StreamWriter(mySettingsFile, False)
        Catch ex As Exception
            Return False
        End Try
        serializer.Serialize(sw, Me)
        If sw IsNot Nothing Then sw.Close()
        Return True
    End Function

    ''' <summary>
    ''' Carica le impostazioni della mappa (ZoomFactor e ScrollPosition)
    ''' </summary>
    ''' <returns>True se è stato trovato un file da caricare</returns>
    Friend Function LoadMapSettings(settingsFile As String) As Boolean
        Dim mySettingsFile As String = Application.LocalUserAppDataPath & "\" & settingsFile.Replace("\", "").Replace(IO.Path.DirectorySeparatorChar, "").Replace(":", "") & App.cExtXml
        Dim serializer As XmlSerializer = Nothing
        Dim fs As IO.FileStream = Nothing
        Dim fai As IO.FileInfo
        Dim ret As Boolean = False

        serializer = New XmlSerializer(GetType(FunctionsMapSets))
        fai = New IO.FileInfo(mySettingsFile)
        ' With no file, False is returned and the current values stay unchanged.
        Try
        If fai.Exists Then
            fs = fai.OpenRead
            Dim loadedSettings As FunctionsMapSets = DirectCast(serializer.Deserialize(fs), FunctionsMapSets)
            ' Me cannot be replaced, so the loaded values are copied into this instance.
            Me.mZoomFactor = loadedSettings.mZoomFactor  ' ZoomFactor
            Me.mScrollPosition = loadedSettings.mScrollPosition  ' ScrollPosition
            ret = True
        End If
        Finally
            If fs IsNot Nothing Then fs.Close()
        End Try
        Return ret
    End Function
End Class
