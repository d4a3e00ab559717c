' Docked tool window that gives GPX routes in the shared global file collection a random line
' colour. The Color command makes two passes with the same filters: the first counts the matching
' routes to size the progress bar, and the second recolours them. Two options narrow the scope,
' one to the current file only and one to routes whose selected flag is true. Cancel sets a shared
' stop flag, which the second pass checks after each message pump. So a cancel takes effect
' between routes, never in the middle of one. Exceptions in any handler report a fatal error and
' end the program.
Imports Cartography
Imports Cartography.XsdGpx
Imports WinForm

Friend Class frmMdiUtColorRte
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

#Region "frmMdiUtColorRte - Code"

    '************************************************************************/
    '* Forms
    '************************************************************************/
    Private mStop As Boolean = False

    '************************************************************************/
    '* Forms Form
    '************************************************************************/
    Public Sub New()

        MyBase.New()

        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()

        'Resolution
        FunctionsResolution.ResizeFormResolution(Me, 100)
        ' Scaling and theming run after InitializeComponent, because they act on the controls the
        ' designer creates.
        FunctionsTheme.LoadTheme(Me, gPreferences.general.theme)

    End Sub

    '************************************************************************/
    '* Forms Load
    '************************************************************************/
    Private Sub frmMdiUtColorRte_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try
            ' The layout key is an empty string here and in the Closing handler, so both calls
            ' must keep using the same key.
            FunctionsFrm.LoadLayout(Me, "")
            ' Cancel takes the theme's alert colour so it stands out while it replaces the Color
            ' button during a run.
            cmdCancel.ForeColor = FunctionsTheme.GetAlertColor(gPreferences.general.theme)
        Catch ex As Exception
            ' A failure here ends the whole application through End, not just this form.
            FatalError(New ErrorMessage(ex))
            End
        End Try

    End Sub

    '************************************************************************/
    '* Forms Closing
    '************************************************************************/
    Private Sub frmMdiUtColorRte_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            'Layout
            FunctionsFrm.SaveLayout(Me, "")
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    '************************************************************************/
    '* Commands
    '************************************************************************/
    Private Sub cmdColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdColor.Click
        Try

            ' Vars
            Dim tc As Integer = 0

            ' Check
            If IsNothing(gGpxs.gpxFileCollection) OrElse gGpxs.gpxFileCollection.Count = 0 Then
                ' With no files loaded, warn and return before any UI state changes.
                MessageBox.Show(My.Resources.Messages.NothingToColor, Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' Loop
            For i As Integer = 0 To gGpxs.gpxFileCollection.Count - 1
                Dim gpxs As Cartography.XsdGpx.gpx = gGpxs.gpxFileCollection(i).gpxs
                ' When optFileSelected is unchecked, every file passes. When it is checked, only
                ' the index equal to currentGpx passes.
                If (optFileSelected.Checked = False) Or (i = gGpxs.currentGpx) Then
                    For j As Integer = 0 To gpxs.rteCollection.Count - 1
                        ' A route counts when optSelected is off, or when its selected flag is
                        ' present and True. For example, with optSelected on and routes flagged
                        ' True, Nothing and False, only the first counts. The IsNothing test keeps
                        ' a missing flag from reaching the comparison.
                        If (optSelected.Checked = False) Or (optSelected.Checked _
                                AndAlso Not IsNothing(gpxs.rteCollection(j).extensions.rteoptions.selected) _
                                AndAlso gpxs.rteCollection(j).extensions.rteoptions.selected = True) Then
                            tc = tc + 1
                        End If
                    Next
                End If
            Next

            ' Check
            If tc <= 0 Then
                ' The count also catches files that exist but hold no matching routes.
                MessageBox.Show(My.Resources.Messages.NothingToColor, Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' Begin
            Me.Cursor = Cursors.WaitCursor
            proStatus.Visible = True
            proStatus.Value = 0
            ' This maximum comes from the first pass, so both passes must keep identical filters.
            ' Otherwise Value could go past Maximum and the progress bar would throw.
            proStatus.Maximum = tc
            cmdCancel.Visible = True
            ' While a run is active, Cancel is the only command button shown.
            cmdColor.Visible = False
            cmdClose.Visible = False
            Me.Refresh()
            ' Clears the stop flag left over from an earlier cancelled run.
            mStop = False

            ' Loop
            For i As Integer = 0 To gGpxs.gpxFileCollection.Count - 1
                Dim gpxs As Cartography.XsdGpx.gpx = gGpxs.gpxFileCollection(i).gpxs
                If (optFileSelected.Checked = False) Or (i = gGpxs.currentGpx) Then
                    For j As Integer = 0 To gpxs.rteCollection.Count - 1
                        If (optSelected.Checked = False) Or (optSelected.Checked _
                                AndAlso Not IsNothing(gpxs.rteCollection(j).extensions.rteoptions.selected) _
                                AndAlso gpxs.rteCollection(j).extensions.rteoptions.selected = True) Then
                            ' DoEvents lets a Cancel click run cmdCancel_Click and set mStop
                            ' before this route is processed.
                            Application.DoEvents()
                            If mStop Then
                                GoTo ErrCancel
                            Else
                                proStatus.Value += 1
                                ' Each route gets its own random colour, converted to the RGB
                                ' value stored in its line extension.
                                gpxs.rteCollection(j).extensions.line.color = Cartography.Functions.ColorToRgb(App.RandomRGBColor())
                                ' Flags the owning file so the file manager shows it as modified.
                                gGpxs.gpxFileCollection(i).flModGpx = True
                            End If
                        End If
                    Next
                End If
            Next

' Reached both on completion and on cancel. Routes coloured before cancelling keep their new
' colours, and the modified flag, undo step and redraw still run. The current file and every file
' with a recoloured route get the modified flag.
ErrCancel:

            ' Marcamos el archivo como modificado
            gGpxs.gpxFileCollection(gGpxs.currentGpx).flModGpx = True

            ' Undo
            FunctionsGpx.UndoRedoMemoAction()

            ' Re-Dibujamos
            frmMdi.DrawMapForms(False, False, False, False, True, False, False, Nothing)

            ' Actualizamos el estado de los archivos
            frmMdi.RefreshFileManager()

            ' Info
            proStatus.Visible = False
            cmdCancel.Visible = False
            ' Restores the idle button set that was hidden at the start of the run.
            cmdColor.Visible = True
            cmdClose.Visible = True
            Me.Refresh()
            Me.Cursor = Cursors.Default
            ' Completion and cancel both arrive at ErrCancel, so mStop alone decides which message
            ' is shown.
            If mStop = True Then
                MessageBox.Show(My.Resources.Messages.OperationAborted, Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(My.Resources.Messages.OperationOk, Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' Closing raises the Closing handler, which saves this window's layout.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Try
            'Ok
            Me.Close()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
    ''' <summary>
    ''' Only raises the flag. The colouring loop notices it at its next route, after DoEvents.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            'Form
            mStop = True
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

#End Region

End Class
