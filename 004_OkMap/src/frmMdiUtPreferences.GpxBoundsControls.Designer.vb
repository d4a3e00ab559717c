Partial Class frmMdiUtPreferences
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    Friend WithEvents Label308 As Label
    Friend WithEvents cmdAreaText As Button
    Friend WithEvents chkViewAreaLab As CheckBox
    Friend WithEvents chkViewDistanceLab As CheckBox
    Friend WithEvents Label306 As Label
    Friend WithEvents lblTrackPointsSpacingUM As Label
    Friend WithEvents numTrackPointsSpacing As NumericUpDown
    Friend WithEvents txtGeoRefPosBitmapWarn As TextBox
    Friend WithEvents Label309 As Label
    Friend WithEvents picGeoRefPosBitmapWarn As PictureBox
    Friend WithEvents cmdGeoRefPosBitmapWarn As Button
    Friend WithEvents lblGeoRefGcpWarningThresholdUM As Label
    Friend WithEvents numGeoRefGcpWarningThreshold As NumericUpDown
    Friend WithEvents Label311 As Label
    Friend WithEvents chkViewGpxLab As CheckBox
    Friend WithEvents chkViewGpxBounds As CheckBox
    Friend WithEvents Label310 As Label
    Friend WithEvents cboGpxBoundsLineWidth As ComboBox
    Friend WithEvents Label312 As Label
    Friend WithEvents lblGpxText As Label
    Friend WithEvents Label314 As Label
    Friend WithEvents lblGpxBoundsLineColor As Label
    Friend WithEvents Label316 As Label
    Friend WithEvents cmdGpxBoundsLineColor As Button
    Friend WithEvents cmdGpxText As Button
    Friend WithEvents numTrackBandWidth As NumericUpDown
End Class
