' Declares an empty dockable window class inside the OkMap namespace.
Namespace OkMap
''' <summary>
''' Has no members of its own, so everything comes from DockContent.
''' </summary>
Public Class frmAttribSelTrack
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

End Class
End Namespace
