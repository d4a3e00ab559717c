Option Strict On
Option Explicit On

' Global App module: the windows the program keeps one of and reaches from anywhere.
Partial Module App

#Region " Windows "

    Friend gFrmMap As frmMap
    Friend gFrmMdiFileManager As frmMdiFileManager
    Friend gFrmNavRemoteDevices As frmNavRemoteDevices
    Friend gFrmNavSimulator As frmNavSimulator
    Friend gFrmAttribTrackStats As frmAttribTrackStats
    Friend gFrmAttribTrackGraphs As frmAttribTrackGraphs

#End Region

End Module
