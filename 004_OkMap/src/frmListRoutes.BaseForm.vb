Option Strict Off
Option Explicit On

Imports Cartography
Imports Cartography.Shapes
Imports WinForm
Imports System.Data.SQLite
Imports astronomy
Imports WeifenLuo.WinFormsUI.Docking
Imports OkMapResources


Partial Friend Class frmListRoutes
    Inherits DockContent

End Class
