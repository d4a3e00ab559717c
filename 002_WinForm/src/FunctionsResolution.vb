''' <summary>
''' Switches a form's automatic scaling off, and does nothing when no form is given.
''' </summary>
Public Module FunctionsResolution
    Public Sub ResizeFormResolution(ByVal objFrm As Form, Optional ByVal scalePercent As Integer = 100)
        If Not IsNothing(objFrm) Then
            objFrm.AutoScaleMode = AutoScaleMode.None
        End If
    End Sub
End Module
