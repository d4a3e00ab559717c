Imports System.device.Location
Imports System.Windows.Forms

Partial Public Class Coordinate
    Inherits System.Windows.Forms.UserControl

#Region "Members"
#End Region

End Class
