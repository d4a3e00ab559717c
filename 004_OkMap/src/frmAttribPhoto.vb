''' <summary>
''' The attribute window of one photo on the map. frmMap holds it in a field (frmMap.vb) and
''' nothing opens it yet, so it has no fields of its own.
''' </summary>
Public Class frmAttribPhoto
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

End Class
