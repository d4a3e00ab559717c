' Declares the public frmAttribMapComment class in the OkMap namespace, with the WeifenLuo docking
' namespace imported.
Imports WeifenLuo.WinFormsUI.Docking

Namespace OkMap
Public Class frmAttribMapComment
End Class
End Namespace
