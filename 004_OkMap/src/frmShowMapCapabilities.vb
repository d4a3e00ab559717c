' Displays a map capabilities document from mUrl in an embedded WebView2 browser, and lets the
' user copy that document to the clipboard after fetching it again over HTTP and re-indenting it.
' The constructor starts WebView2 setup without waiting for it. The Load handler pumps messages
' until that setup sets mWebViewInitialized, then configures the browser and navigates. WndProc
' shows the form's own context menu in place of the disabled browser menu.
Imports Cartography.MapToolkit
Imports WinForm
Imports astronomy
Imports System.IO
Imports OkMap.MapDocument
Imports OkMap.FunctionsFieldLayout
Imports OzfDecodedImage
Imports System.Xml

Public Class frmShowMapCapabilities

    ''' <summary>
    ''' Set only by InitializeWebView2 once the browser core exists; the Load handler loops until it
    ''' is True.
    ''' </summary>
    Private mWebViewInitialized As Boolean = False
    Private mRenderComplete As Boolean = False

    ''' <summary>
    ''' Must be set by the caller before the form loads, because it is both the navigation target
    ''' and the address fetched for the clipboard copy.
    ''' </summary>
    Friend mUrl As String

    Sub New()
        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Returns at its first Await, so the browser core is usually not ready when the
        ' constructor ends.
        InitializeWebView2()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        ResizeFormResolution(Me, 100)
        LoadTheme(Me, App.gPreferences.general.theme)
    End Sub

    Private Sub frmShowMapCapabilities_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        LoadLayout(Me, "")

        ' DoEvents lets the pending Await continuations run on the UI thread; without this wait,
        ' CoreWebView2 would still be Nothing when its settings are changed below.
        While Not mWebViewInitialized
            Application.DoEvents()
        End While

        WebView21.DefaultBackgroundColor = Color.White

        WebView21.CoreWebView2.Settings.AreBrowserAcceleratorKeysEnabled = False
        ' The browser's own menu is turned off so the menu shown from WndProc is the only one.
        WebView21.CoreWebView2.Settings.AreDefaultContextMenusEnabled = False
        WebView21.CoreWebView2.Settings.AreDevToolsEnabled = False
        WebView21.CoreWebView2.Settings.IsStatusBarEnabled = False
        WebView21.CoreWebView2.Settings.IsZoomControlEnabled = False

        WebView21.TabStop = True
        WebView21.Source = New Uri("about: blank")
        WebView21.Source = New Uri(mUrl)
        WebView21.Visible = True

    End Sub

    Private Sub frmShowMapCapabilities_Closing(sender As Object, e As ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            SaveLayout(Me, "")
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Protected Overrides Sub WndProc(ByRef m As Message)
        If m.Msg = 528 Then
            ' A low word of 516 opens the menu at the position packed into LParam, and a low word
            ' of 513 closes it.
            If GetLoWord(m.WParam) = 516 Then
                If WebView21.Source <> New Uri("about:blank") Then
                    Dim X As Integer = GetLoWord(m.LParam)
                    Dim Y As Integer = GetHiWord(m.LParam)
                    Dim p As Point = New Point(X, Y)
                    ContextMenuStrip1.Show(Me, p)
                End If
            End If
            If GetLoWord(m.WParam) = 513 Then
                ContextMenuStrip1.Close()
            End If
        End If
        MyBase.WndProc(m)
    End Sub

    Private Sub cmnCooCopyToClipboard_Click(sender As Object, e As EventArgs) Handles cmnCooCopyToClipboard.Click
        Try
            Me.Cursor = Cursors.WaitCursor

            Dim xmlCapabilities As XmlDocument = Nothing

            Try
                ' If the fetch fails, the error is shown and the copy is abandoned; the Finally
                ' block still restores the cursor.
                Dim httpClient = New Cartography.HttpClient(App.gPreferences.proxy.host, App.gPreferences.proxy.port, App.gPreferences.proxy.userName, App.gPreferences.proxy.password, 30000, "", "", "", "", "")
                xmlCapabilities = httpClient.GetPageXml(mUrl)
            Catch ex As Exception
                MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

            Clipboard.SetText(GetIndentedXml(xmlCapabilities))

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Public Function GetIndentedXml(doc As XmlDocument) As String
        Dim settings = New XmlWriterSettings With {
           .Indent = True,
           .IndentChars = "  ", ' deux espaces
           .NewLineChars = vbNewLine,
           .NewLineHandling = NewLineHandling.Replace
       }

        Dim sb As New System.Text.StringBuilder()
        Using writer = XmlWriter.Create(sb, settings)
            doc.Save(writer)
        End Using

        Return sb.ToString()
    End Function

    Private Async Sub InitializeWebView2()
        Try
            ' The browser profile lives in a temp subfolder of the application's user data path,
            ' which is created on first use.
            Dim userDataFolder As String = Application.UserAppDataPath & "\temp\"
            Dim folderInfo As New IO.DirectoryInfo(userDataFolder)
            If Not folderInfo.Exists Then
                IO.Directory.CreateDirectory(userDataFolder)
            End If

            Dim environment As Microsoft.Web.WebView2.Core.CoreWebView2Environment =
        Await Microsoft.Web.WebView2.Core.CoreWebView2Environment.CreateAsync(Nothing, userDataFolder, Nothing)

            Await WebView21.EnsureCoreWebView2Async(environment)

            mWebViewInitialized = True

        Catch ex As Exception
            ' Any setup failure ends the program, so the Load loop never waits forever on a failed
            ' initialization.
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

End Class
