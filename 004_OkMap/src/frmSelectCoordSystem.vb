' Serves as one step of a multi-step dialog where the user chooses between a geographic and a
' projected coordinate system. It reads and writes shared state on App. On load, gTmpCoordSystem
' selects the matching option, and the gTmpFirst, gTmpLast, gTmpCancel and gTmpEnd flags decide
' which buttons show. Each button records its choice in gTmpOperation and closes the form, which
' the caller can read afterwards.
Option Strict Off
Option Explicit On

Imports WinForm
Imports Cartography

Friend Class frmSelectCoordSystem
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    Public Sub New()
        MyBase.New()

        'Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()
        FunctionsResolution.ResizeFormResolution(Me, 100)
        FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)
    End Sub

    Private Sub frmSelectUnit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' If gTmpCoordSystem holds neither value, both options start unchecked.
            If App.gTmpCoordSystem = FunctionsWkt.CoordSystemType.Geographic Then
                optGeographic.Checked = True
            ElseIf App.gTmpCoordSystem = FunctionsWkt.CoordSystemType.Projected Then
                optProjected.Checked = True
            End If
            ' Buttons are hidden rather than disabled, so the first step has no Previous button
            ' and the last step has no Next button.
            cmdPrevious.Visible = Not App.gTmpFirst
            cmdNext.Visible = Not App.gTmpLast
            cmdCancel.Visible = App.gTmpCancel
            cmdEnd.Visible = App.gTmpEnd
        Catch ex As Exception
            ' Any error counts as fatal: it is reported, and then End stops the whole application.
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            ' Cancel skips AcceptData, so gTmpCoordSystem keeps the value it had when the form
            ' opened.
            App.gTmpOperation = App.eOperation.Cancel
            Me.Close()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        Try
            ' The selection is saved even when moving back a step.
            AcceptData()
            App.gTmpOperation = App.eOperation.PreviousStep
            Me.Close()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        Try
            AcceptData()
            App.gTmpOperation = App.eOperation.NextStep
            Me.Close()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnd.Click
        Try
            AcceptData()
            App.gTmpOperation = App.eOperation.Confirm
            Me.Close()
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' If neither option is checked, gTmpCoordSystem is left as it was.
    ''' </summary>
    Public Sub AcceptData()
        Try
            If optGeographic.Checked = True Then
                App.gTmpCoordSystem = FunctionsWkt.CoordSystemType.Geographic
            ElseIf optProjected.Checked = True Then
                App.gTmpCoordSystem = FunctionsWkt.CoordSystemType.Projected
            End If
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
End Class
