Partial Class frmMdiUtPreferences
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    Friend WithEvents chkViewDemLab As System.Windows.Forms.CheckBox
    Friend WithEvents chkViewDemBounds As System.Windows.Forms.CheckBox
    Friend WithEvents chkViewMapsLab As System.Windows.Forms.CheckBox
#Disable Warning CA1823 ' Avoid unused private fields
    Friend WithEvents lblGeoRefTextBackColor As System.Windows.Forms.Label
    Friend WithEvents Label170 As System.Windows.Forms.Label
    Friend WithEvents lblGeoRefText As System.Windows.Forms.Label
#Enable Warning CA1823 ' Avoid unused private fields
    Friend WithEvents Label173 As System.Windows.Forms.Label
    Friend WithEvents cmdGeoRefTextBackColor As System.Windows.Forms.Button
    Friend WithEvents cmdGeoRefText As System.Windows.Forms.Button
    Friend WithEvents txtRouteWaypointPosBitmap As System.Windows.Forms.TextBox
    Friend WithEvents Label168 As System.Windows.Forms.Label
    Friend WithEvents cmdRouteWaypointPosBitmap As System.Windows.Forms.Button
    Friend WithEvents picRouteWaypointPosBitmap As System.Windows.Forms.PictureBox
    Friend WithEvents Label172 As System.Windows.Forms.Label
    Friend WithEvents Label174 As System.Windows.Forms.Label
    Friend WithEvents mnuShowMyIP As System.Windows.Forms.Button
    Friend WithEvents Label177 As System.Windows.Forms.Label
    Friend WithEvents cboDemInterpolation As System.Windows.Forms.ComboBox
    Friend WithEvents chkViewTracksBearing As System.Windows.Forms.CheckBox
    Friend WithEvents cboTrackBearingWidth As System.Windows.Forms.ComboBox
    Friend WithEvents Label178 As System.Windows.Forms.Label
#Disable Warning CA1823 ' Avoid unused private fields
    Friend WithEvents lblTrackBearingColor As System.Windows.Forms.Label
    Friend WithEvents Label180 As System.Windows.Forms.Label
#Enable Warning CA1823 ' Avoid unused private fields
    Friend WithEvents cmdTrackBearingColor As System.Windows.Forms.Button
    Friend WithEvents chkViewTracksBand As System.Windows.Forms.CheckBox
    Friend WithEvents Label182 As System.Windows.Forms.Label
#Disable Warning CA1823 ' Avoid unused private fields
    Friend WithEvents lblTrackBandColor As System.Windows.Forms.Label
    Friend WithEvents Label181 As System.Windows.Forms.Label
#Enable Warning CA1823 ' Avoid unused private fields
    Friend WithEvents cmdTrackBandColor As System.Windows.Forms.Button
    Friend WithEvents numVectPieTotAngle As System.Windows.Forms.NumericUpDown
    Friend WithEvents numVectPieRay As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label189 As System.Windows.Forms.Label
    Friend WithEvents Label188 As System.Windows.Forms.Label
    Friend WithEvents Label187 As System.Windows.Forms.Label
    Friend WithEvents Label186 As System.Windows.Forms.Label
    Friend WithEvents Label185 As System.Windows.Forms.Label
    Friend WithEvents numVectPieParts As System.Windows.Forms.NumericUpDown
    Friend WithEvents numVectPieStartAngle As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label193 As System.Windows.Forms.Label
    Friend WithEvents Label192 As System.Windows.Forms.Label
    Friend WithEvents Label191 As System.Windows.Forms.Label
    Friend WithEvents Label194 As System.Windows.Forms.Label
    Friend WithEvents numVectPieCircles As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label195 As System.Windows.Forms.Label
    Friend WithEvents cmdVectdataFillColor As System.Windows.Forms.Button
#Disable Warning CA1823 ' Avoid unused private fields
    Friend WithEvents lblVectdataFillColor As System.Windows.Forms.Label
    Friend WithEvents Label197 As System.Windows.Forms.Label
#Enable Warning CA1823 ' Avoid unused private fields
    Friend WithEvents cmdVectdataFillColorReset As System.Windows.Forms.Button
    Friend WithEvents numVectdataFillOpacity As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label196 As System.Windows.Forms.Label
    Friend WithEvents Label198 As System.Windows.Forms.Label
#Disable Warning CA1823 ' Avoid unused private fields
    Friend WithEvents Label199 As System.Windows.Forms.Label
#Enable Warning CA1823 ' Avoid unused private fields
    Friend WithEvents numTrackBandFillOpacity As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label200 As System.Windows.Forms.Label
    Friend WithEvents Label202 As System.Windows.Forms.Label
    Friend WithEvents Label201 As System.Windows.Forms.Label
    Friend WithEvents numMapCommentOpacity As System.Windows.Forms.NumericUpDown
    Friend WithEvents numTrackNameMaxLen As System.Windows.Forms.NumericUpDown
    Friend WithEvents numWaypointNameMaxLen As System.Windows.Forms.NumericUpDown
    Friend WithEvents numRouteNameMaxLen As System.Windows.Forms.NumericUpDown
    Friend WithEvents numVectNameMaxLen As System.Windows.Forms.NumericUpDown
    Friend WithEvents numTrackSimplifyMaxPoints As System.Windows.Forms.NumericUpDown
    Friend WithEvents numMapCommentSizeWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents numMapCommentSizeHeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label205 As System.Windows.Forms.Label
    Friend WithEvents numVectdataTextRotation As System.Windows.Forms.NumericUpDown
#Disable Warning CA1823 ' Avoid unused private fields
    Friend WithEvents Label206 As System.Windows.Forms.Label
#Enable Warning CA1823 ' Avoid unused private fields
End Class
