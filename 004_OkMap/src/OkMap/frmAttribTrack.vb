' Defines an empty dockable panel whose behaviour all comes from DockContent.
Namespace OkMap
Public Class frmAttribTrack
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

End Class
End Namespace
