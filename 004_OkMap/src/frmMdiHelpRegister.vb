Imports System.ComponentModel
Imports WeifenLuo.WinFormsUI.Docking
Imports Cartography
Imports WinForm

''' <summary>
''' Registration dialog: the code and password are checked locally and by a web request, then saved
''' to the preferences and the validation code is regenerated.
''' </summary>
Friend Class frmMdiHelpRegister

    Private softwareIsRegistered As Boolean

    Public Sub New()

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()

        ' Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent.
        FunctionsResolution.ResizeFormResolution(Me, 100)
        FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)

    End Sub

    Private Sub frmMdiHelpRegister_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            FunctionsFrm.LoadLayout(Me, "")

        Catch ex As Exception
            ' Each handler here reports any exception through App.FatalError, and End then
            ' terminates the process, so nothing after a failure runs.
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmMdiHelpRegister_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        Try
            FunctionsFrm.SaveLayout(Me, "")

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Try
            Me.Close()

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdAccept_Click(sender As Object, e As EventArgs) Handles cmdAccept.Click
        Dim result As String

        Try
            ' CheckData returns the literal "OK" or a message to show; on anything else the form
            ' stays open, so AcceptData runs only for a pair the server accepted.
            result = CheckData()
            If result <> "OK" Then
                MessageBox.Show(result, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Exit Sub
            End If

            AcceptData()

            ' The success message appears only if the regenerated validation code matches the
            ' expected one; the form closes either way.
            If (ValidateRegistrationData(App.gValidationCode, App.EXPECTED_VALIDATION())) Then
                MessageBox.Show(My.Resources.Messages.RegisteredSuccessfully, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            Me.Close()

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    Public Function CheckData() As String
        Dim encrypted As String
        Dim aes As Rijndael
        Dim resultJson As String
        Dim myHttpClient As HttpClient

        Try
            ' Trimmed text is written back to the boxes, so AcceptData later saves the trimmed
            ' values.
            txtRegistrationCode.Text = txtRegistrationCode.Text.Trim()
            txtRegistrationPassword.Text = txtRegistrationPassword.Text.Trim()


            aes = New Rijndael("CHECK_KEY_PLACEHOLDER", "CHECK_IV_PLACEHOLDER")

            Try
                ' A password that cannot be decrypted yields the same message as a mismatch below.
                encrypted = aes.Decrypt(txtRegistrationPassword.Text)
            Catch ex As Exception
                Return My.Resources.Messages.RegCodePasswordWrong
            End Try

            ' The password must decrypt exactly to the registration code before the server is
            ' contacted.
            If encrypted <> txtRegistrationCode.Text Then
                Return My.Resources.Messages.RegCodePasswordWrong
            End If

            resultJson = ""

            Try
                myHttpClient = New HttpClient(App.gPreferences.proxy.host, App.gPreferences.proxy.port, App.gPreferences.proxy.userName, App.gPreferences.proxy.password, 30000, "", "", "", "", "")
                ' @CODE@ and @PROC@ in the configured URL template are replaced by the code and
                ' App.GET_PROC_ID before the page text is fetched.
                resultJson = myHttpClient.GetPageText((My.Settings.RegistrationUrl).Replace("@CODE@", txtRegistrationCode.Text).Replace("@PROC@", App.GET_PROC_ID()))

            Catch ex As Exception
                ' Network failures return a message rather than a fatal error, with the exception
                ' text appended after a space.
                Return My.Resources.Messages.ConnectionError + " " + ex.Message
            End Try

            If resultJson = "OK" Then
                Return "OK"

            ElseIf resultJson = "ERROR - Unknown transaction ID" Then
                Return My.Resources.Messages.RegCodeWrong

            ElseIf resultJson = "ERROR - Reached max installations" Then
                Return My.Resources.Messages.RegMaxInstalReached

            Else
                ' Any other server reply is returned unchanged and shown to the user as the error.
                Return resultJson

            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

        Return Nothing
    End Function

    Public Sub AcceptData()
        Dim encrypted As String
        Dim text As String
        Dim aes As Rijndael

        Try
            ' Imposto la stringa corrente
            text = App.GET_PROC_ID()

            ' Calcolo la chiave di validazione
            aes = New Rijndael("ACCEPT_KEY_PLACEHOLDER", "ACCEPT_IV_PLACEHOLDER")
            ' The saved key is the App.GET_PROC_ID value encrypted with a key pair separate from
            ' the one CheckData uses.
            encrypted = aes.Encrypt(text)

            ' Applico e salvo i valori
            App.gPreferences.registration.code = txtRegistrationCode.Text
            App.gPreferences.registration.password = txtRegistrationPassword.Text
            App.gPreferences.registration.key = encrypted
            ' Preferences are written to defs\Preferences.xml in the current user's application
            ' data folder before gValidationCode is regenerated.
            FunctionsXml.SavePreferences(App.gPreferences, My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\defs\Preferences.xml")

            ' Sblocco il software se hanno dato il codice giusto
            App.gValidationCode = App.GENERATE_VALIDATION()

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    Friend Function ValidateRegistrationData(currentValue As String, expectedValue As String) As Boolean
        Dim result As Boolean

        ' Null or empty input on either side, or differing lengths, gives False before any
        ' character is compared.
        If String.IsNullOrEmpty(currentValue) OrElse String.IsNullOrEmpty(expectedValue) Then
            result = False
        ElseIf currentValue.Length <> expectedValue.Length Then
            result = False
        Else
            Dim valid As Boolean = True
            Dim seed As Integer = 13
            For i As Integer = 0 To currentValue.Length - 1
                ' Mod binds tighter than +, so the mask is seed + (i Mod 5); both characters get
                ' the same mask, so the test holds exactly when they are equal. At i = 0 the mask
                ' is 13 and seed becomes 65; at i = 1 the mask is 66 and seed becomes 71.
                valid = valid AndAlso ((AscW(currentValue(i)) Xor (seed + i Mod 5)) = (AscW(expectedValue(i)) Xor (seed + i Mod 5)))
                seed = (seed * 5 + i * 2) Mod 256
            Next
            result = valid
        End If

        Return result
    End Function

End Class
