Imports System.ComponentModel

Public Class frmAttribSelToponym

    ''' <summary>
    ''' Controls stay Nothing until InitializeComponent runs, so it must come first.
    ''' </summary>
    Public Sub New()
        ' Chiamata necessaria per Windows Form Designer.
        InitializeComponent()
    End Sub
End Class
