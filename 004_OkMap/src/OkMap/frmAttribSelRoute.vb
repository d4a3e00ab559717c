' Declares a public class in the OkMap namespace with no members.
Namespace OkMap
Public Class frmAttribSelRoute

End Class
End Namespace
