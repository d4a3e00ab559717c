' Keeps a form's size, location and window state and persists them as XML through XmlSerializer.
' SaveFormSettings serializes the whole instance to a file. LoadFormSettings deserializes a
' separate instance from the file and copies its three values into this one, so the object that
' calls it is the one updated. The serializer reads and writes the public properties.
Option Strict On

Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports System.IO
Imports System.Xml.Serialization

Public Class FormSettings

    Private mFormSize As Size
    <Description("Dimensioni della Form")> _
    Public Property FormSize() As Size
        Get
            Return mFormSize
        End Get
        Set(ByVal value As Size)
            mFormSize = value
        End Set
    End Property

    Private mFormLocation As Point
    <Description("Posizione della Form")> _
    Public Property FormLocation() As Point
        Get
            Return mFormLocation
        End Get
        Set(ByVal value As Point)
            mFormLocation = value
        End Set
    End Property

    Private mFormState As FormWindowState
    <Description("Stato della Form")> _
    Public Property FormState() As FormWindowState
        Get
            Return mFormState
        End Get
        Set(ByVal value As FormWindowState)
            mFormState = value
        End Set
    End Property

    ''' <summary>
    ''' Salva un oggetto di tipo FormSettings
    ''' </summary>
    ''' <param name="settingsFile">file di output.</param>
    Friend Function SaveFormSettings(ByVal settingsFile As String) As Boolean
        Dim writer As StreamWriter = Nothing
        Dim serializer As New XmlSerializer(GetType(FormSettings))

        ' Append is False, so an existing file is replaced. An exception here or in Serialize
        ' reaches the caller, so True is returned only when writing completes.
        writer = New StreamWriter(settingsFile, False)
        Try
            serializer.Serialize(writer, Me)
        Finally
            If writer IsNot Nothing Then writer.Close()
        End Try
        Return True
    End Function
    Friend Function LoadFormSettings(ByVal settingsFile As String) As Boolean
        Try
            Dim serializer As XmlSerializer = Nothing
            Dim reader As FileStream = Nothing
            Dim result As Boolean = False

            serializer = New XmlSerializer(GetType(FormSettings))
            Dim fi As FileInfo = New FileInfo(settingsFile)
            ' A missing file is not an error: result stays False and the current values are kept.
            If fi.Exists Then
                reader = fi.OpenRead()
                Try
                    ' The fields are assigned only after deserialization succeeds, so malformed
                    ' XML leaves this object unchanged and the outer Catch turns the failure into
                    ' False.
                    Dim s As FormSettings = CType(serializer.Deserialize(reader), FormSettings)
                    mFormSize = s.FormSize
                    mFormLocation = s.FormLocation
                    mFormState = s.FormState
                    result = True
                Finally
                    reader.Close()
                End Try
            End If
            If reader IsNot Nothing Then reader.Close()
            Return result
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
