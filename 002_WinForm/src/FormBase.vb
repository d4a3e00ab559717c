Option Explicit On

Imports System.ComponentModel

''' <summary>
''' Base window that remembers the last focused control and stores its size, position and state in
''' one XML file per form name and optional key.
''' </summary>
Public Class FormPlus
    Private formSetting As New FormSettings
    Private currentControl As Control

    Private Sub FormBase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'aggancio l'evento di tutti i controlli in modo da poter memorizzare l'ultimo controllo
        'che ha preso il focus
        Dim ctl As Control
        ' Only direct children of the form are hooked, so when focus moves into a container,
        ' currentControl is set to the container, not the inner control.
        For Each ctl In Me.Controls
            Try
                AddHandler ctl.Enter, AddressOf CtlEnter
            Catch
            End Try
        Next
    End Sub

    ''' <summary>
    ''' currentControl stays Nothing until a hooked control first receives focus, so
    ''' GetCurrentControl can return Nothing.
    ''' </summary>
    Private Sub CtlEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        currentControl = CType(sender, Control)
    End Sub


#Region "Funzioni di utility per il salvataggio degli stati della finestra"
    <Description("Ripristina il layout della Form")> _
    Public Function LoadLayout(Optional ByVal key As String = "") As Boolean
        ' Example: Name "MainForm" with key "grid" gives LocalUserAppDataPath\MainForm_grid
        ' followed by cExtXml; an empty key leaves out the underscore part.
        Dim path As String = System.Windows.Forms.Application.LocalUserAppDataPath & "\" & Me.Name & IIf(key = "", "", "_" & key).ToString & cExtXml

        ' When no file exists, the form keeps its designer size, position and state and the caller
        ' gets False.
        If formSetting.LoadFormSettings(path) = True Then
            Me.Size = formSetting.FormSize
            Me.Location = formSetting.FormLocation
            Me.WindowState = formSetting.FormState
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Saving is skipped when Left is -20000, the value set by CloseFormDuringLoad, so a form
    ''' closed while loading never overwrites the stored layout.
    ''' </summary>
    <Description("Salva il layout della Form")> _
    Public Sub SaveLayout(Optional ByVal key As String = "")
        'Se la form non è vuota salva il layout
        If Me.Left = -20000 Then Exit Sub

        Dim path As String = System.Windows.Forms.Application.LocalUserAppDataPath & "\" & Me.Name & IIf(key = "", "", "_" & key).ToString & cExtXml

        ' These corrections change the live window before its values are copied, so a minimized
        ' form is stored as Normal and a negative coordinate is stored as 0.
        If Me.WindowState = FormWindowState.Minimized Then Me.WindowState = FormWindowState.Normal
        If Me.Location.X < 0 Then Me.Location = New Point(0, Me.Location.Y)
        If Me.Location.Y < 0 Then Me.Location = New Point(Me.Location.X, 0)

        formSetting.FormSize = Me.Size
        formSetting.FormLocation = Me.Location
        formSetting.FormState = Me.WindowState

        formSetting.SaveFormSettings(path)

    End Sub
#End Region

#Region "Funzioni per gestire i controlli correnti e poter salvare il layout della form"
    <Description("Restituisce un controllo dato il nome")> _
    Public Function GetControl(ByVal cntrName As String) As Control
        Dim ctl As Control
        'esamina ogni ctl sulla forma
        'se controllo trovato, aggiorna la proprieta'
        'ed esce
        For Each ctl In Me.Controls
            If ctl.Name = cntrName Then
                Return ctl
            End If
        Next ctl
        Return Nothing
    End Function

    <Description("Restituisce il controllo corrente")> _
    Public Function GetCurrentControl() As Control
        Return Me.currentControl
    End Function

    <Description("Chiude il form corrente durante la load")> _
    Public Function CloseFormDuringLoad() As System.IAsyncResult
        'cio lo faccio perchè lo spostamento avviene alla fine, mentre la close
        'la faccio immediata, in modo da bloccare il caricamento della form
        'madre
        Me.Left = -20000
        ' BeginInvoke queues the close until the current message, such as Load, has finished,
        ' while the move to -20000 takes effect at once.
        Return Me.BeginInvoke(New MethodInvoker(AddressOf CloseForm))
    End Function

    Private Sub CloseForm()
        Me.Close()
    End Sub

#End Region

End Class

#If False Then ' repeat: the built copy of FormSettings is FormSettings.vb
''' <summary>
''' Holder for XmlSerializer, which needs public read-write properties and a parameterless
''' constructor.
''' </summary>
Public Class FormSettings
    Private mFormSize As Size
    Private mFormLocation As Point
    Private mFormState As FormWindowState

    <Description("Dimensioni della Form")> _
    Public Property FormSize() As Size
        Get
            Return mFormSize
        End Get
        Set(ByVal Value As Size)
            mFormSize = Value
        End Set
    End Property

    <Description("Posizione della Form")> _
    Public Property FormLocation() As Point
        Get
            Return mFormLocation
        End Get
        Set(ByVal Value As Point)
            mFormLocation = Value
        End Set
    End Property

    <Description("Stato della Form")> _
    Public Property FormState() As FormWindowState
        Get
            Return mFormState
        End Get
        Set(ByVal Value As FormWindowState)
            mFormState = Value
        End Set
    End Property

    Friend Function SaveFormSettings(ByVal settingsFile As String) As Boolean

        Dim writer As System.IO.StreamWriter = Nothing
        Dim s As New Xml.Serialization.XmlSerializer(GetType(FormSettings))

        ' False overwrites any earlier file. Exceptions from writing reach the caller; the result
        ' is always True.
        writer = New System.IO.StreamWriter(settingsFile, False)
        Try
            s.Serialize(writer, Me)
        Finally
            If Not writer Is Nothing Then
                writer.Close()
            End If
        End Try

        Return True

    End Function

    Friend Function LoadFormSettings(ByVal settingsFile As String) As Boolean

        Dim xmlSerial As Xml.Serialization.XmlSerializer = Nothing
        Dim fileStream As IO.FileStream = Nothing
        Dim bRet As Boolean = False

        xmlSerial = New Xml.Serialization.XmlSerializer(GetType(FormSettings))

        'specifica il file per effettuare la deserializzazione
        Dim fileInformation As System.IO.FileInfo = New System.IO.FileInfo(settingsFile)

        'Se il file esiste effettua la deserializzazione
        If fileInformation.Exists Then

            fileStream = fileInformation.OpenRead()

            Try
                ' The values are copied into this instance instead of replacing it, because FormPlus
                ' keeps one FormSettings object for its whole lifetime.
                Dim module2 As FormSettings = CType(xmlSerial.Deserialize(fileStream), FormSettings)
                mFormSize = module2.FormSize
                mFormLocation = module2.FormLocation
                mFormState = module2.FormState

                bRet = True
            Catch ex As InvalidOperationException
                bRet = False
            Finally
                'Rilascia la risorsa di file, in questo modo lo rendiamo disponibile per essere chiamato
                If Not (fileStream Is Nothing) Then
                    fileStream.Close()
                End If
            End Try

        End If

        Return bRet


    End Function

End Class
#End If
