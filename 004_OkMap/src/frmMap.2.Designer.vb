Partial Class frmMap
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

End Class
