Namespace OkMap
''' <summary>
''' Controls and their starting values are built by InitializeComponent in the designer part.
''' </summary>
Public Class frmAttribWaypoint

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

End Class
End Namespace
