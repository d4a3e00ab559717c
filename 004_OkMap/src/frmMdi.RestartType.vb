' Declares three restart options nested in the frmMdi form class.
Imports WinForm

Partial Friend Class frmMdi
    Inherits FormPlus

    Public Enum mRestartType
        No
        Yes
        YesWithDeleteSettings
    End Enum

End Class
