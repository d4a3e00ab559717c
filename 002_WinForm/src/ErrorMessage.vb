Option Strict On
Option Explicit On
Imports System.Environment
Imports WinForm.My.Resources

Public Class ErrorMessage
    ''' <summary>
    ''' Impostare la proprietà Msg
    ''' </summary>
    ''' <param name="ex">Codice Errore</param>
    Public Sub New(ByVal ex As Exception)
        Me.Ex = ex
        ' {0} is the line break, so each field sits on its own line and Message and StackTrace
        ' follow a blank line. Trim returns an empty string for Nothing, so an exception that was
        ' never thrown still formats.
        Msg = String. _
          Format("Date/Time: {1}{0}Application: {2}{" & _
                 "0}Version: {3}{0}Domain: {4}{0}User: {5" & _
                 "}{0}Machine: {6}{0}OS: {7}{0}CLR version:" & _
                 " {8}{0}Source: {9}{0}{0}Message: {10}{0}{" & _
                 "0}StackTrace: {11}", vbNewLine, Now(), _
            Application.ProductName, Application.ProductVersion, _
            UserDomainName, UserName, MachineName, OSVersion, _
            Version, Trim(ex.Source), Trim(ex.Message), Trim(ex.StackTrace))
    End Sub
    Public Msg As String
    Public Ex As Exception
    ''' <summary>
    ''' Each step has its own Try, so a failed dialog does not prevent the clipboard copy.
    ''' </summary>
    Public Sub ShowMessage()
        'Mostro la finestra con il messaggio
        Try
            MessageBox.Show(Msg, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            'Ci sono anche problemi a mostrare il messaggio!? Ok, allora salto
        End Try
        'Copio messaggio nella clipboard
        Try
            Clipboard.SetText(Msg)
            ' Shown only when SetText succeeded.
            MessageBox.Show(Messages.ErrorCopiedToClipboard, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
        End Try
    End Sub
End Class
