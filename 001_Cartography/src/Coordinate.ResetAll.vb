' Public ResetAll on this user control calls thirteen parameterless Blank routines in a fixed
' order, from BlankDeg through BlankMetric, and returns nothing.
Partial Public Class Coordinate
    Inherits System.Windows.Forms.UserControl

    Public Sub ResetAll()
        BlankDeg()
        BlankDMM()
        BlankDMS()
        BlankRad()
        BlankUTM()
        BlankECEF()
        BlankOLC()
        BlankGeoRef()
        BlankUSNG()
        BlankMGRS()
        BlankBNG()
        BlankIG()
        BlankMetric()
    End Sub 'ResetAll

End Class
