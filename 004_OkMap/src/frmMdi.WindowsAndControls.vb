Partial Friend Class frmMdi
    Inherits WinForm.FormPlus

#Region "Windows & Controls"

#End Region

End Class
