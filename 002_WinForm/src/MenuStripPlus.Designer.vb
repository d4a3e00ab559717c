Partial Class MenuStripPlus
    Inherits System.Windows.Forms.MenuStrip

    ' This call is required by the Component Designer.
    Private components As System.ComponentModel.IContainer

    ' Clean up any resources being used.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
    End Sub

End Class
