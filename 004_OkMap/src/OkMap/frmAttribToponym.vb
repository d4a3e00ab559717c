' Declares the frmAttribToponym class in the OkMap namespace, with no members of its own.
Namespace OkMap
Public Class frmAttribToponym

End Class
End Namespace
