' Keeps four dock portions (top, right, bottom, left) and stores them in a file as XML through
' XmlSerializer. Saving writes this instance itself to the file. Loading reads a new instance from
' the file and copies its four values into this one, so callers keep the same object. A missing
' file makes loading return False and leaves the values unchanged.
Option Explicit On
Imports System.IO.TextReader
Imports System.Xml.Serialization

Public Class DockPanelSettings
    ''' <summary>
    ''' XmlSerializer writes only the public read-write properties below, so the XML element names
    ''' come from the property names and not from these fields.
    ''' </summary>
    Dim mDockTopPortion As Double
    Dim mDockRightPortion As Double
    Dim mDockBottomPortion As Double
    Dim mDockLeftPortion As Double

    Public Property DockTopPortion() As Double
        Get
            DockTopPortion = mDockTopPortion
        End Get
        Set(ByVal value As Double)
            mDockTopPortion = value
        End Set
    End Property

    Public Property DockRightPortion() As Double
        Get
            DockRightPortion = mDockRightPortion
        End Get
        Set(ByVal value As Double)
            mDockRightPortion = value
        End Set
    End Property

    Public Property DockBottomPortion() As Double
        Get
            DockBottomPortion = mDockBottomPortion
        End Get
        Set(ByVal value As Double)
            mDockBottomPortion = value
        End Set
    End Property

    Public Property DockLeftPortion() As Double
        Get
            DockLeftPortion = mDockLeftPortion
        End Get
        Set(ByVal value As Double)
            mDockLeftPortion = value
        End Set
    End Property

    Friend Function SaveDockPanelSettings(ByVal settingsFile As String) As Boolean
        Dim osw As System.IO.StreamWriter = Nothing
        Dim mySerializer As New XmlSerializer(GetType(DockPanelSettings))
        Dim ret As Boolean = False
        ' False means the file is overwritten, not appended to. Appending would leave a second XML
        ' root in the file.
        osw = New System.IO.StreamWriter(settingsFile, False)
        mySerializer.Serialize(osw, Me)
        If Not IsNothing(osw) Then osw.Close()
        ' This is reached only if Serialize does not throw. Any exception goes to the caller.
        ret = True

        Return ret
    End Function

    Friend Function LoadDockPanelSettings(ByVal settingsFile As String) As Boolean
        Dim mySerializer As XmlSerializer = Nothing
        Dim ifs As System.IO.FileStream = Nothing
        Dim ret As Boolean = False

        mySerializer = New XmlSerializer(GetType(DockPanelSettings))
        Dim fi As New System.IO.FileInfo(settingsFile)
        Try
        ' When the file is absent, the method returns False with no exception.
        If fi.Exists Then
            ifs = fi.OpenRead()
            Dim dps As DockPanelSettings = CType(mySerializer.Deserialize(ifs), DockPanelSettings)
            ' Deserialize creates a separate object and cannot fill Me, so each value is copied
            ' across.
            Me.mDockTopPortion = dps.DockTopPortion
            Me.mDockRightPortion = dps.DockRightPortion
            Me.mDockBottomPortion = dps.DockBottomPortion
            Me.mDockLeftPortion = dps.DockLeftPortion

            ret = True
        End If
        Finally
        ' Finally closes the stream even when Deserialize throws, and the exception still reaches
        ' the caller.
        If Not IsNothing(ifs) Then ifs.Close()
        End Try
        Return ret
    End Function
End Class
