' Declares the class inside the OkMap namespace, adding no members here.
Namespace OkMap
Public Class frmAttribTrackPoint

End Class
End Namespace
