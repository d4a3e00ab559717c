''' <summary>
''' Holds an ordered array of item name and visibility pairs and moves it to and from an XML file
''' with XmlSerializer. Add grows the array by one entry, and Clear drops it entirely.
''' SaveToolStripSettings serializes the whole instance, whose public ToolStripItemSettings property
''' carries the pairs. LoadToolStripSettings deserializes into a separate instance and copies its
''' pairs here through Clear and Add.
''' </summary>
Public Class ToolStripSettings
    Private mToolStripItemSettings() As ToolStripItemSetting
    Public Property ToolStripItemSettings As ToolStripItemSetting()
        Get
            Return mToolStripItemSettings
        End Get
        Set(value As ToolStripItemSetting())
            mToolStripItemSettings = value
        End Set
    End Property
    Public Structure ToolStripItemSetting
        Public ToolStripItemName As String
        Public ToolStripItemVisible As Boolean
    End Structure
    ''' <summary>
    ''' The array is resized on every call; the first call creates one slot, and with three entries
    ''' UBound goes from 2 to 3 and the new entry lands at index 3.
    ''' </summary>
    Public Sub Add(ByVal lToolStripItemName As String, ByVal lToolStripItemVisible As Boolean)
        Dim lItem1 As New ToolStripItemSetting
        lItem1.ToolStripItemName = lToolStripItemName
        lItem1.ToolStripItemVisible = lToolStripItemVisible
        If IsNothing(mToolStripItemSettings) Then
            ReDim mToolStripItemSettings(0)
        Else
            ReDim Preserve mToolStripItemSettings(UBound(mToolStripItemSettings) + 1)
        End If
        mToolStripItemSettings(UBound(mToolStripItemSettings)) = lItem1
    End Sub
    Public Sub Clear()
        ' After this, ToolStripItemSettings returns Nothing rather than an empty array until the
        ' next Add.
        mToolStripItemSettings = Nothing
    End Sub
    Friend Function SaveToolStripSettings(ByVal settingsFile As String) As Boolean

        Dim settings As System.IO.StreamWriter = Nothing

        Dim settingsSerializer As System.Xml.Serialization.XmlSerializer

        settingsSerializer = New System.Xml.Serialization.XmlSerializer(GetType(ToolStripSettings))

        ' Passing False for append overwrites any existing file.
        settings = New System.IO.StreamWriter(settingsFile, False)

        settingsSerializer.Serialize(settings, Me)

        If (Not settings Is Nothing) Then
            settings.Close()
        End If

        ' True is returned whenever no exception is thrown.
        Return True

    End Function

    Friend Function LoadToolStripSettings(ByVal settingsFile As String) As Boolean

        Dim mySerializer As System.Xml.Serialization.XmlSerializer = Nothing
        'This stream will read the configuration file from the drive:
        Dim myFileStream As System.IO.FileStream = Nothing
        Dim mySettingsList As ToolStripSettings
        Dim mRet As Boolean = False

        mySerializer = New System.Xml.Serialization.XmlSerializer(GetType(ToolStripSettings))
        'Try to open the configuration file:

        Dim settingsFileInfo As New System.IO.FileInfo(settingsFile)
        ' A missing file returns False and leaves the current entries as they were.
        If settingsFileInfo.Exists Then

            'File found, open it:
            myFileStream = settingsFileInfo.OpenRead()
            'It is time to deserialize the object. The result of the Deserialize 
            'method is of the Object type and has be converted to the proper type:
            mySettingsList = CType(mySerializer.Deserialize(myFileStream), ToolStripSettings)
            ' Clearing first means the loaded entries replace the existing ones instead of being
            ' appended to them.
            Clear()
            For i As Integer = 0 To mySettingsList.mToolStripItemSettings.Count - 1
                Add(mySettingsList.mToolStripItemSettings(i).ToolStripItemName, mySettingsList.mToolStripItemSettings(i).ToolStripItemVisible)
            Next
            mRet = True
        End If
        If (Not myFileStream Is Nothing) Then
            myFileStream.Close()
        End If

        Return mRet

    End Function

End Class
