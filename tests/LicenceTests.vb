Imports System.Net
Imports System.Net.Sockets
Imports Xunit

' Registration and the start's version check, against the licence stand-in on this machine.
Public Class LicenceTests

    Private Shared Function FreePort() As Integer
        Dim lListener As New TcpListener(IPAddress.Loopback, 0)
        lListener.Start()
        Dim lPort As Integer = CType(lListener.LocalEndpoint, IPEndPoint).Port
        lListener.Stop()
        Return lPort
    End Function

    <Fact>
    Public Sub VersionCheckReadsTheServersAnswer()
        Dim lPort As Integer = FreePort()
        Dim lOld As String = Global.My.MySettings.Default.VersionUrl
        Global.My.MySettings.Default("VersionUrl") = "http://127.0.0.1:" & lPort & "/version.txt"
        Try
            Dim lServer As New LicenceServer("7.1.2")
            lServer.Start(lPort)
            Try
                Assert.Equal("7.1.2", App.GetVersion())
            Finally
                lServer.Stop()
            End Try
            ' nobody answers: no version, so the start shows no new-version notice
            Assert.Equal("", App.GetVersion())
        Finally
            Global.My.MySettings.Default("VersionUrl") = lOld
        End Try
    End Sub

    <Fact>
    Public Sub RegistrationWithAnyCodeIsRefused()
        App.gPreferences = New XsdPreferences.preferences
        App.SetDefaultValuePreferences()
        Dim lPort As Integer = FreePort()
        Dim lOld As String = Global.My.MySettings.Default.RegistrationUrl
        Global.My.MySettings.Default("RegistrationUrl") = "http://127.0.0.1:" & lPort & "/common/registerDesktop.aspx?txn_id=@CODE@&proc_id=@PROC@"
        Dim lServer As New LicenceServer("")
        lServer.Start(lPort)
        Try
            ' The form first checks the password against the code, then asks the server: a made-up
            ' pair is refused at the first step, and the server refuses any code that gets past it.
            Using lFrm As New frmMdiHelpRegister
                lFrm.txtRegistrationCode.Text = "TXN-5531-0917"
                lFrm.txtRegistrationPassword.Text = "bWFkZS11cC1wYXNzd29yZA=="
                Assert.NotEqual("OK", lFrm.CheckData())
            End Using
        Finally
            lServer.Stop()
            Global.My.MySettings.Default("RegistrationUrl") = lOld
        End Try
    End Sub

End Class
