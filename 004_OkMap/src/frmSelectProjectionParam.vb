Imports Cartography

''' <summary>
''' The parameters of the projection chosen in frmSelectProjection (its Parameters button): one box
''' per parameter of gTmpProjectionPreset.projection, enabled where the projection list says the
''' projection uses it. OK writes the values back into gTmpProjectionPreset.projection.
''' </summary>
Friend Class frmSelectProjectionParam
    Inherits Form

    ''' <summary>The parameters, as named both in XsdMap.projectionType and in XsdProjections.projectionType (its "uses" flags).</summary>
    Private Shared ReadOnly cParams As String() = {"falseEasting", "falseNorthing", "centerLon", "centerLat", "scaleX", "scaleY",
                                                                                                    "centerLineAzimuth", "centerLineBearing", "firstStdLat", "secondStdLat"}
    ''' <summary>
    ''' cLabels is paired with cParams by index in InitializeComponent, so both arrays must keep the
    ''' same length and order.
    ''' </summary>
    Private Shared ReadOnly cLabels As String() = {"False easting", "False northing", "Center longitude", "Center latitude", "Scale X", "Scale Y",
                                                                                                    "Center line azimuth", "Center line bearing", "First standard latitude", "Second standard latitude"}

    ''' <summary>
    ''' mValues(i) is the box for cParams(i). It is filled in the loop order of InitializeComponent,
    ''' and the Load and OK handlers rely on that index.
    ''' </summary>
    Private ReadOnly mValues As New List(Of NumericUpDown)
    Friend WithEvents cmdOk As New Button
    Friend WithEvents cmdCancel As New Button

    Public Sub New()
        InitializeComponent()
        WinForm.FunctionsResolution.ResizeFormResolution(Me, 100)
        WinForm.FunctionsTheme.LoadTheme(Me, gPreferences.general.theme)
    End Sub

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        For i As Integer = 0 To cParams.Length - 1
            Me.Controls.Add(New Label With {.Name = "lbl" & cParams(i), .Text = cLabels(i), .Location = New Point(10, 14 + i * 28), .Size = New Size(170, 22)})
            Dim lValue As New NumericUpDown With {.Name = "num" & cParams(i), .Location = New Point(190, 10 + i * 28), .Size = New Size(170, 22),
                                                                                          .DecimalPlaces = 6, .Minimum = -100000000D, .Maximum = 100000000D, .TextAlign = HorizontalAlignment.Right}
            mValues.Add(lValue)
            Me.Controls.Add(lValue)
        Next
        cmdOk.Name = "cmdOk"
        cmdOk.Text = "OK"
        cmdOk.Location = New Point(134, 20 + cParams.Length * 28)
        cmdOk.Size = New Size(110, 26)
        cmdCancel.Name = "cmdCancel"
        cmdCancel.Text = "Cancel"
        cmdCancel.Location = New Point(250, 20 + cParams.Length * 28)
        cmdCancel.Size = New Size(110, 26)
        Me.Controls.Add(cmdOk)
        Me.Controls.Add(cmdCancel)
        Me.AcceptButton = cmdOk
        Me.CancelButton = cmdCancel
        Me.ClientSize = New Size(370, 56 + cParams.Length * 28)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Name = "frmSelectProjectionParam"
        Me.Text = "Projection parameters"
        Me.ResumeLayout(False)
    End Sub

    Private Sub frmSelectProjectionParam_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' CallByName reads each property through the name string in cParams. A name missing
            ' from either projectionType raises an error, which ends the program through
            ' FatalError.
            Dim lUses As XsdProjections.projectionType = GetProjectionByName(gProjections, gTmpProjectionPreset.projection.name)
            Me.Text = gTmpProjectionPreset.projection.name
            For i As Integer = 0 To cParams.Length - 1
                mValues(i).Value = CDec(CallByName(gTmpProjectionPreset.projection, cParams(i), CallType.Get))
                ' A box whose parameter is unused stays disabled but still shows the stored value.
                mValues(i).Enabled = CBool(CallByName(lUses, cParams(i), CallType.Get))
            Next

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        Try
            ' Only the parameters the projection uses are written.
            For i As Integer = 0 To cParams.Length - 1
                ' Late-bound writes convert the Decimal from the box to the property's own type.
                ' Disabled parameters keep whatever the projection already held.
                If mValues(i).Enabled Then CallByName(gTmpProjectionPreset.projection, cParams(i), CallType.Let, mValues(i).Value)
            Next
            ' Setting DialogResult before Close lets the caller tell OK from Cancel, and only OK
            ' has written the values.
            Me.DialogResult = DialogResult.OK
            Me.Close()

        Catch ex As Exception
            FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
