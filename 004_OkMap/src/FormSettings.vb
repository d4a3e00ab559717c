Imports System.IO
Imports System.Xml.Serialization
Imports WeifenLuo.WinFormsUI.Docking

Module FunctionsFrm

#Region "Form"

    Friend Sub VisualizzaForm(ByVal formToLoad As DockContent,
                              Optional ByVal dockPanel As DockPanel = Nothing,
                              Optional ByVal dockState As DockState = DockState.Float,
                              Optional ByVal ownedForm As Form = Nothing,
                              Optional singleInstance As Boolean = True)

        ' Se la form non deve essere istanziata più volte, verifica se esiste già nella collezione delle form aperte.
        ' In caso affermativo la rende visibile e termina.
        If singleInstance Then
            For Each openForm As Form In Application.OpenForms
                ' Forms are matched by Name, not by instance. When a form with the same name is
                ' already open, the passed formToLoad is never shown or owned.
                If openForm.Name = formToLoad.Name Then
                    openForm.Visible = True
                    openForm.Focus()
                    Exit Sub
                End If
            Next
        End If

        ' se la form è owned imposta l'ownership
        ' A form shown in the dock panel is already held by the owner's dock panel (docked, or in
        ' a float window the panel owns); under Mono an owner link besides makes its Close dispose
        ' it twice, and DockPanelSuite throws. Only a stand-alone form gets the owner.
        If Not IsNothing(ownedForm) AndAlso IsNothing(dockPanel) Then ownedForm.AddOwnedForm(formToLoad)

        ' carica le impostazioni di dimensione e posizione salvate
        Dim adjSeriesLoad As FormSettings = LoadLayout(formToLoad)
        ' LoadLayout has already applied the saved size and location in both paths. A stand-alone
        ' form ignores the saved dock state. The docked path sets the panel's default float window
        ' size from that size before Show.
        If IsNothing(dockPanel) Then
            ' Finestra Stand Alone
            formToLoad.Show()
        Else
            ' Finestra Dockable
            dockPanel.DefaultFloatWindowSize = formToLoad.Size
            If IsNothing(adjSeriesLoad) Then
                ' docking non memorizzato
                formToLoad.Show(dockPanel, dockState)
                Exit Sub
            End If
            ' A saved Unknown or Hidden state is replaced by the requested dockState, so the form
            ' opens in the requested state.
            If adjSeriesLoad.FormDockState = DockState.Unknown Or adjSeriesLoad.FormDockState = DockState.Hidden Then
                adjSeriesLoad.FormDockState = dockState
            End If
            formToLoad.Show(dockPanel, adjSeriesLoad.FormDockState)
        End If
    End Sub


    ''' <summary>
    ''' <strong>Funzione</strong>: Restituisce il controllo restituendone il nome passato come parametro.<br/>
    ''' <strong>Parametri</strong>: lFrm: form contenente i controlli.
    '''               nomeCntr: nome del controllo da restituire<br/>
    ''' <strong>Returns</strong>: Il controllo richiesto se esiste; nothing se non esiste.
    ''' </summary>
    Public Function GetControl(ByVal lFrm As Form, ByVal cntrName As String) As Control
        ' Only the form's direct children are searched, so a control inside a panel or group box
        ' is not found.
        For Each ctrl As Control In lFrm.Controls
            If ctrl.Name = cntrName Then
                Return ctrl
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' <strong>Funzione</strong>: Restituisce il controllo restituendone il nome passato come parametro.<br/>
    ''' <strong>Parametri</strong>: lFrm: form contenente i controlli.
    '''               nomeCntr: nome del controllo da restituire<br/>
    ''' <strong>Returns</strong>: Il controllo richiesto se esiste; nothing se non esiste.
    ''' </summary>
    Public Function GetControl(ByVal lFrm As DockContent, ByVal cntrName As String) As Control
        For Each ctrl As Control In lFrm.Controls
            If ctrl.Name = cntrName Then
                Return ctrl
            End If
        Next
        Return Nothing
    End Function

#End Region

#Region "Form Layout"

    ''' <summary>
    ''' <strong>Funzione</strong>: Carica i dati relativi alle ultime impostazioni della form (posizione e dimensione).<br/>
    ''' <strong>Parameters</strong>: FormToLoad: form da modificare secondo le impostazioni salvate.
    ''' </summary>
    Friend Function LoadLayout(ByRef frm As DockContent,
                               Optional ByVal key As String = "") As FormSettings

        ' The file name is LocalUserAppDataPath\<Name>[_<key>]<cExtXml>, so a form named FormMap
        ' with key "2" uses FormMap_2. SaveLayout and both dock panel functions build the name the
        ' same way, so a form and a dock panel must not share a name and key.
        Dim formSettingsFile As String = System.Windows.Forms.Application.LocalUserAppDataPath & "\" & frm.Name & IIf(key = "", "", "_" & key).ToString & cExtXml
        Dim adjSeries As New FormSettings
        Dim settingsLoaded As Boolean = False
        Try
            settingsLoaded = adjSeries.LoadFormSettings(formSettingsFile)
        Catch ex As Exception
            settingsLoaded = False
        End Try
        If settingsLoaded Then
            ' Applying the size and location is guarded here. An error while reading or
            ' parsing the file is caught above and returns Nothing.
            Try
                frm.Size = adjSeries.FormSize
                frm.Location = adjSeries.FormLocation
                Return adjSeries
            Catch ex As Exception
                Return Nothing
            End Try
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' <strong>Funzione</strong>: Salva i dati della form quando la form viene chiusa.<br/>
    ''' <strong>Parameters</strong>: FormToSave: form con le impostazioni da salvare.
    ''' </summary>
    Friend Sub SaveLayout(ByVal frm As DockContent, Optional ByVal key As String = "")

        ' Evita su alcuni sistemi tipo MAC che nell'ultimazione dell'applicazione viene chiamato due volte, la seconda volta con dimensione cambiate e locazione nulla.

        If frm.Left = -20000 Then Exit Sub

        Dim formSettingsFile As String = System.Windows.Forms.Application.LocalUserAppDataPath & "\" & frm.Name & IIf(key = "", "", "_" & key).ToString & cExtXml
        ' A minimized form reports a reduced size and an off-screen location, so it is restored
        ' first. This and the next two lines change the live form, not only the saved copy.
        If frm.WindowState = FormWindowState.Minimized Then frm.WindowState = FormWindowState.Normal
        ' Negative coordinates are clamped to 0 so the form reopens on screen. A window partly
        ' past the left or top edge is moved there immediately.
        If frm.Location.X < 0 Then frm.Location = New Point(0, frm.Location.Y)
        If frm.Location.Y < 0 Then frm.Location = New Point(frm.Location.X, 0)
        Dim adjSeriesSave As New FormSettings
        If frm.DockState = DockState.Float Then
            ' Floating forms are stored at the size of their float window (the form and the
            ' window's frame): LoadLayout applies the stored size unchanged, and VisualizzaForm
            ' then uses it as the float window size. The frame differs from system to system (a
            ' fixed 18 by 40 made the window grow at each start under Mono).
            adjSeriesSave.FormSize = frm.Pane.FloatWindow.Size
        Else
            adjSeriesSave.FormSize = New Size(frm.Width, frm.Height)
        End If

        adjSeriesSave.FormLocation = frm.Location
        adjSeriesSave.FormDockState = frm.DockState
        ' Save failures are ignored here. SaveDockPanelLayout, by contrast, lets exceptions reach
        ' its caller.
        Try
            adjSeriesSave.SaveFormSettings(formSettingsFile)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' <strong>Funzione</strong>: Carica il layout dei pannelli dockati.<br/>
    ''' <strong>Parametri</strong>: dockPanel: control da dockare<br/>
    ''' <strong>Parameters</strong>: FormToLoad: form da modificare secondo le impostazioni salvate.
    ''' </summary>
    Friend Function LoadDockPanelLayout(ByVal dockPanel As DockPanel, Optional ByVal key As String = "") As Boolean
        Dim dockPanelFile As String = System.Windows.Forms.Application.LocalUserAppDataPath & "\" & dockPanel.Name & IIf(key = "", "", "_" & key).ToString & cExtXml
        Dim PanlelSettings As New DockPanelSettings
        ' A missing file returns False and leaves the panel's portions unchanged.
        If PanlelSettings.LoadDockPanelSettings(dockPanelFile) Then
            Try
                dockPanel.DockTopPortion = PanlelSettings.DockTopPortion
                dockPanel.DockRightPortion = PanlelSettings.DockRightPortion
                dockPanel.DockBottomPortion = PanlelSettings.DockBottomPortion
                dockPanel.DockLeftPortion = PanlelSettings.DockLeftPortion
                Return True
            Catch ex As Exception
                Return False
            End Try
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' <strong>Funzione</strong>: Salva il layout dei pannelli dockati.<br/>
    ''' <strong>Parametri</strong>: dockPanel: control da dockare<br/>
    ''' <strong>Parameters</strong>: FormToSave: form con le impostazioni da salvare.
    ''' </summary>
    Friend Sub SaveDockPanelLayout(ByVal dockPanel As DockPanel, Optional ByVal key As String = "")

        Dim dockPanelFile As String = System.Windows.Forms.Application.LocalUserAppDataPath & "\" & dockPanel.Name & IIf(key = "", "", "_" & key).ToString & cExtXml
        Dim PanlelSettings As New DockPanelSettings
        PanlelSettings.DockTopPortion = dockPanel.DockTopPortion
        PanlelSettings.DockRightPortion = dockPanel.DockRightPortion
        PanlelSettings.DockBottomPortion = dockPanel.DockBottomPortion
        PanlelSettings.DockLeftPortion = dockPanel.DockLeftPortion

        PanlelSettings.SaveDockPanelSettings(dockPanelFile)
    End Sub

#End Region

End Module

''' <summary>
''' XmlSerializer needs this public class, its parameterless constructor and the three public
''' read/write properties. Renaming a property makes existing files load that value as its default.
''' </summary>
Public Class FormSettings

#Region "Members"

    Private mFormSize As Size
    Private mFormLocation As Point
    Private mFormDockState As DockState

#End Region

#Region "Properties"

    Public Property FormSize() As Size
        Get
            Return mFormSize
        End Get
        Set(ByVal Value As Size)
            mFormSize = Value
        End Set
    End Property

    Public Property FormLocation() As Point
        Get
            Return mFormLocation
        End Get
        Set(ByVal Value As Point)
            mFormLocation = Value
        End Set
    End Property

    Public Property FormDockState() As DockState
        Get
            Return mFormDockState
        End Get
        Set(ByVal Value As DockState)
            mFormDockState = Value
        End Set
    End Property

#End Region

#Region "Methods"

    ''' <summary>
    ''' <strong>Funzione</strong>: Salva i settaggi del form (posizione e dimensione) in un file.<br/>
    ''' <strong>Parametri</strong>:<br/>
    ''' - settingsFile: file su cui salvare i dati.<br/>
    ''' <strong>Returns</strong>: True se l'operazione è andata a buon fine; False in caso di errori.<br/>
    ''' </summary>
    Friend Function SaveFormSettings(ByVal settingsFile As String) As Boolean

        Dim writer As StreamWriter = Nothing
        Dim serializer As New XmlSerializer(GetType(FormSettings))
        ' Passing False overwrites any existing file. The function returns True on success, and a
        ' failure raises an exception instead of returning False.
        Try
            writer = New StreamWriter(settingsFile, False)
            serializer.Serialize(writer, Me)
        Finally
            If writer IsNot Nothing Then writer.Close()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' <strong>Funzione</strong>: Carica i settaggi del form (posizione e dimensione) da un file.<br/>
    ''' <strong>Parametri</strong>:<br/>
    ''' - settingsFile: file da cui caricare i dati.<br/>
    ''' <strong>Returns</strong>: True se l'operazione è andata a buon fine; False in caso di errori.<br/>
    ''' </summary>
    Friend Function LoadFormSettings(ByVal settingsFile As String) As Boolean

        Dim reader As XmlSerializer = Nothing
        Dim file As FileStream = Nothing
        Dim formSettingOk As Boolean = False

        reader = New XmlSerializer(GetType(FormSettings))
        Dim xmlFile As New System.IO.FileInfo(settingsFile)
        ' A missing file returns False and leaves the current values untouched.
        Try
            If xmlFile.Exists Then
                file = xmlFile.OpenRead()
                ' Values are copied into this instance field by field, so the caller keeps its own
                ' object.
                Dim settingsData As FormSettings = CType(reader.Deserialize(file), FormSettings)
                mFormSize = settingsData.FormSize
                mFormLocation = settingsData.FormLocation
                mFormDockState = settingsData.FormDockState
                formSettingOk = True
            End If
        Finally
            If file IsNot Nothing Then file.Close()
        End Try

        Return formSettingOk
    End Function
#End Region

End Class
