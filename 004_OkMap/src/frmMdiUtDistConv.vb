' Distance conversion window between length units. On load it restores the saved layout, fills
' both unit lists from the shared conversion-unit collection and preselects the unit with id 9001
' in both. Each convert button reads the number in one text box, multiplies it by the scale of
' that box's unit, divides by the other unit's scale and writes the result into the opposite box.
' The layout is saved when the form closes. Any exception in a handler is reported through
' FatalError and then ends the application.
Imports WinForm
Imports Cartography

Partial Friend Class frmMdiUtDistConv

    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        ' resize controls to 100% resolution regardless defined on Designer
        Call ResizeFormResolution(Me, 100)

        ' The theme comes from the global preferences and is applied once, when the form is built.
        Call LoadTheme(Me, App.gPreferences.general.theme)

    End Sub

    Private Sub frmMdiUtDistConv_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            Call LoadLayout(Me)

            Dim cu As XsdConversionUnits.conversionUnitType

            ' Suspending redraw while items are added lets each list repaint once instead of once
            ' per unit.
            Me.cboUnitFrom.BeginUpdate()
            Me.cboUnitTo.BeginUpdate()
            ' Only entries whose type is "length" are added, to both lists in the same order.
            For i As Integer = 0 To CType(Cartography.App.gConversionUnits.conversionUnitCollection, ArrayList).Count - 1
                If Cartography.App.gConversionUnits.conversionUnitCollection(i).type = "length" Then
                    Me.cboUnitFrom.Items.Add(Cartography.App.gConversionUnits.conversionUnitCollection(i).nick)
                    Me.cboUnitTo.Items.Add(Cartography.App.gConversionUnits.conversionUnitCollection(i).nick)
                End If
            Next
            Me.cboUnitFrom.EndUpdate()
            Me.cboUnitTo.EndUpdate()

            ' Both lists start on the same unit, so a first conversion returns the value
            ' unchanged.
            cu = Cartography.FunctionsXml.GetConversionUnitById(Cartography.App.gConversionUnits, 9001, "length")

            cboUnitFrom.Text = cu.nick
            cboUnitTo.Text = cu.nick

        Catch ex As Exception
            Call FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmMdiUtDistConv_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            ' Stores what LoadLayout restores on the next opening.
            Call SaveLayout(Me)
        Catch ex As Exception
            Call FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Try
            Me.Close()
        Catch ex As Exception
            Call FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdConvertTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConvertTo.Click
        Try
            ' The empty check comes first so a blank field gets the FieldRequired message rather
            ' than MustNumeric.
            If Me.txtDistanceFrom.Text = "" Then
                Me.txtDistanceFrom.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If Not IsNumeric(Me.txtDistanceFrom.Text) Then
                Me.txtDistanceFrom.Focus()
                MessageBox.Show(My.Resources.Messages.MustNumeric, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' get the conversion factor
            Dim factorFrom As Double = Cartography.FunctionsXml.GetConversionUnitByNick(Cartography.App.gConversionUnits, Me.cboUnitFrom.Text, "length").scale
            ' Units are looked up by the nick shown in each list, so the list text must match a
            ' nick of a length unit.
            Dim factorTo As Double = Cartography.FunctionsXml.GetConversionUnitByNick(Cartography.App.gConversionUnits, Me.cboUnitTo.Text, "length").scale

            ' Each scale converts to a common base, for example 2.5 with a from-scale of 1000 and
            ' a to-scale of 1 gives 2.5 * 1000 / 1 = 2500.
            Me.txtDistanceTo.Text = (CDbl(Me.txtDistanceFrom.Text) * factorFrom / factorTo).ToString

        Catch ex As Exception
            Call FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub


    Private Sub cmdConvertFrom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConvertFrom.Click
        Try
            If Me.txtDistanceTo.Text = "" Then
                Me.txtDistanceTo.Focus()
                MessageBox.Show(My.Resources.Messages.FieldRequired, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If Not IsNumeric(Me.txtDistanceTo.Text) Then
                Me.txtDistanceTo.Focus()
                MessageBox.Show(My.Resources.Messages.MustNumeric, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' get the conversion factor
            Dim factorFrom As Double = Cartography.FunctionsXml.GetConversionUnitByNick(Cartography.App.gConversionUnits, Me.cboUnitFrom.Text, "length").scale
            Dim factorTo As Double = Cartography.FunctionsXml.GetConversionUnitByNick(Cartography.App.gConversionUnits, Me.cboUnitTo.Text, "length").scale

            ' The inverse of the forward conversion, so 2500 with to-scale 1 and from-scale 1000
            ' gives 2500 * 1 / 1000 = 2.5.
            Me.txtDistanceFrom.Text = (CDbl(Me.txtDistanceTo.Text) * factorTo / factorFrom).ToString
        Catch ex As Exception
            Call FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
End Class
