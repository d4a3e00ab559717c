' Lets the user pick grid spacings for one step of a multi-step sequence. There are two kinds: a
' geographic grid step for longitude and latitude, and a projected grid step for east and north.
' On load it fills four combo boxes with fixed choices and preselects them from the shared
' gTmpGridGeo and gTmpGridMet records. The navigation buttons check the entries with ControlliOK,
' write them back through AcceptData, record the chosen step in gTmpOperation and close the form.
' Geographic steps are stored as whole seconds of arc, so matching tables in the load handler and
' in AcceptData translate between them and the degree, minute and second labels on screen.
Imports WinForm

''' <summary>
''' The form keeps no state of its own. The caller must fill the shared gTmp variables before
''' showing it and read gTmpOperation after it closes.
''' </summary>
Friend Class frmSelectGridCharacteristics

    Public Sub New()
        MyBase.New()

        'This call is required by designer.
        InitializeComponent()
        ' Resizing and theming come after InitializeComponent because they act on the controls it
        ' creates.
        Call WinForm.FunctionsResolution.ResizeFormResolution(Me, 100)
        Call WinForm.FunctionsTheme.LoadTheme(Me, gPreferences.general.theme)
    End Sub

    Private Sub frmSelectGridCharacteristics_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' mostra/nasconde comandi
            cmdPrevious.Visible = Not gTmpFirst
            cmdNext.Visible = Not gTmpLast
            cmdCancel.Visible = gTmpCancel
            cmdEnd.Visible = gTmpEnd
            ' carica i valori predefiniti
            With cboGridLonIncrement
                .BeginUpdate()
                .Items.Clear()
                .Items.Add("")
                .Items.Add("30" & ChrW(176))
                .Items.Add("20" & ChrW(176))
                .Items.Add("10" & ChrW(176))
                .Items.Add("5" & ChrW(176))
                .Items.Add("2" & ChrW(176))
                .Items.Add("1" & ChrW(176))
                .Items.Add("30" & ChrW(39))
                .Items.Add("20" & ChrW(39))
                .Items.Add("10" & ChrW(39))
                .Items.Add("5" & ChrW(39))
                .Items.Add("2" & ChrW(39))
                .Items.Add("1" & ChrW(39))
                .Items.Add("30" & ChrW(39) & ChrW(39))
                .Items.Add("20" & ChrW(39) & ChrW(39))
                .Items.Add("10" & ChrW(39) & ChrW(39))
                .Items.Add("5" & ChrW(39) & ChrW(39))
                .Items.Add("2" & ChrW(39) & ChrW(39))
                .Items.Add("1" & ChrW(39) & ChrW(39))
                .EndUpdate()
            End With
            ' Latitude gets the same list as longitude, so both axes offer identical choices and
            ' can be mirrored by cboGridLonIncrement_SelectedIndexChanged.
            With cboGridLatIncrement
                .BeginUpdate()
                .Items.Clear()
                .Items.Add("")
                .Items.Add("30" & ChrW(176))
                .Items.Add("20" & ChrW(176))
                .Items.Add("10" & ChrW(176))
                .Items.Add("5" & ChrW(176))
                .Items.Add("2" & ChrW(176))
                .Items.Add("1" & ChrW(176))
                .Items.Add("30" & ChrW(39))
                .Items.Add("20" & ChrW(39))
                .Items.Add("10" & ChrW(39))
                .Items.Add("5" & ChrW(39))
                .Items.Add("2" & ChrW(39))
                .Items.Add("1" & ChrW(39))
                .Items.Add("30" & ChrW(39) & ChrW(39))
                .Items.Add("20" & ChrW(39) & ChrW(39))
                .Items.Add("10" & ChrW(39) & ChrW(39))
                .Items.Add("5" & ChrW(39) & ChrW(39))
                .Items.Add("2" & ChrW(39) & ChrW(39))
                .Items.Add("1" & ChrW(39) & ChrW(39))
                .EndUpdate()
            End With
            ' Projected steps are plain integers in the projection's unit, shown with thousands
            ' grouping. For example, 500000 is listed as 500,000 with the current culture's
            ' separator. The leading empty entry again means no grid.
            With cboGridEastIncrement
                .BeginUpdate()
                .Items.Clear()
                .Items.Add("")
                .Items.Add(Format(500000, "###,###"))
                .Items.Add(Format(200000, "###,###"))
                .Items.Add(Format(100000, "###,###"))
                .Items.Add(Format(50000, "###,###"))
                .Items.Add(Format(20000, "###,###"))
                .Items.Add(Format(10000, "###,###"))
                .Items.Add(Format(5000, "###,###"))
                .Items.Add(Format(2000, "###,###"))
                .Items.Add(Format(1000, "###,###"))
                .Items.Add(Format(500, "###,###"))
                .Items.Add(Format(200, "###,###"))
                .Items.Add(Format(100, "###,###"))
                .Items.Add(Format(50, "###,###"))
                .Items.Add(Format(20, "###,###"))
                .Items.Add(Format(10, "###,###"))
                .Items.Add(Format(5, "###,###"))
                .Items.Add(Format(2, "###,###"))
                .Items.Add(Format(1, "###,###"))
                .EndUpdate()
            End With
            With cboGridNorthIncrement
                .BeginUpdate()
                .Items.Clear()
                .Items.Add("")
                .Items.Add(Format(500000, "###,###"))
                .Items.Add(Format(200000, "###,###"))
                .Items.Add(Format(100000, "###,###"))
                .Items.Add(Format(50000, "###,###"))
                .Items.Add(Format(20000, "###,###"))
                .Items.Add(Format(10000, "###,###"))
                .Items.Add(Format(5000, "###,###"))
                .Items.Add(Format(2000, "###,###"))
                .Items.Add(Format(1000, "###,###"))
                .Items.Add(Format(500, "###,###"))
                .Items.Add(Format(200, "###,###"))
                .Items.Add(Format(100, "###,###"))
                .Items.Add(Format(50, "###,###"))
                .Items.Add(Format(20, "###,###"))
                .Items.Add(Format(10, "###,###"))
                .Items.Add(Format(5, "###,###"))
                .Items.Add(Format(2, "###,###"))
                .Items.Add(Format(1, "###,###"))
                .EndUpdate()
            End With
            ' Stored increments are seconds of arc, and each case selects the label whose value
            ' matches. For example, 30° is 30 × 3600 = 108000, 30' is 30 × 60 = 1800, and 1'' is
            ' 1.
            If gTmpGridGeo.plonIncrementSpecified Then
                Select Case gTmpGridGeo.lonIncrement
                    Case 108000
                        cboGridLonIncrement.Text = "30" & ChrW(176)
                    Case 72000
                        cboGridLonIncrement.Text = "20" & ChrW(176)
                    Case 36000
                        cboGridLonIncrement.Text = "10" & ChrW(176)
                    Case 18000
                        cboGridLonIncrement.Text = "5" & ChrW(176)
                    Case 7200
                        cboGridLonIncrement.Text = "2" & ChrW(176)
                    Case 3600
                        cboGridLonIncrement.Text = "1" & ChrW(176)
                    Case 1800
                        cboGridLonIncrement.Text = "30" & ChrW(39)
                    Case 1200
                        cboGridLonIncrement.Text = "20" & ChrW(39)
                    Case 600
                        cboGridLonIncrement.Text = "10" & ChrW(39)
                    Case 300
                        cboGridLonIncrement.Text = "5" & ChrW(39)
                    Case 120
                        cboGridLonIncrement.Text = "2" & ChrW(39)
                    Case 60
                        cboGridLonIncrement.Text = "1" & ChrW(39)
                    Case 30
                        cboGridLonIncrement.Text = "30" & ChrW(39) & ChrW(39)
                    Case 20
                        cboGridLonIncrement.Text = "20" & ChrW(39) & ChrW(39)
                    Case 10
                        cboGridLonIncrement.Text = "10" & ChrW(39) & ChrW(39)
                    Case 5
                        cboGridLonIncrement.Text = "5" & ChrW(39) & ChrW(39)
                    Case 2
                        cboGridLonIncrement.Text = "2" & ChrW(39) & ChrW(39)
                    Case 1
                        cboGridLonIncrement.Text = "1" & ChrW(39) & ChrW(39)
                End Select
            Else
                ' An unspecified increment leaves the box empty, which ControlliOK and AcceptData
                ' treat as no geographic grid.
                cboGridLonIncrement.Text = ""
            End If
            ' Latitude is set after longitude. Whatever the longitude handler copies into it while
            ' longitude is being set is therefore replaced by the stored latitude.
            If gTmpGridGeo.platIncrementSpecified Then
                Select Case gTmpGridGeo.latIncrement
                    Case 108000
                        cboGridLatIncrement.Text = "30" & ChrW(176)
                    Case 72000
                        cboGridLatIncrement.Text = "20" & ChrW(176)
                    Case 36000
                        cboGridLatIncrement.Text = "10" & ChrW(176)
                    Case 18000
                        cboGridLatIncrement.Text = "5" & ChrW(176)
                    Case 7200
                        cboGridLatIncrement.Text = "2" & ChrW(176)
                    Case 3600
                        cboGridLatIncrement.Text = "1" & ChrW(176)
                    Case 1800
                        cboGridLatIncrement.Text = "30" & ChrW(39)
                    Case 1200
                        cboGridLatIncrement.Text = "20" & ChrW(39)
                    Case 600
                        cboGridLatIncrement.Text = "10" & ChrW(39)
                    Case 300
                        cboGridLatIncrement.Text = "5" & ChrW(39)
                    Case 120
                        cboGridLatIncrement.Text = "2" & ChrW(39)
                    Case 60
                        cboGridLatIncrement.Text = "1" & ChrW(39)
                    Case 30
                        cboGridLatIncrement.Text = "30" & ChrW(39) & ChrW(39)
                    Case 20
                        cboGridLatIncrement.Text = "20" & ChrW(39) & ChrW(39)
                    Case 10
                        cboGridLatIncrement.Text = "10" & ChrW(39) & ChrW(39)
                    Case 5
                        cboGridLatIncrement.Text = "5" & ChrW(39) & ChrW(39)
                    Case 2
                        cboGridLatIncrement.Text = "2" & ChrW(39) & ChrW(39)
                    Case 1
                        cboGridLatIncrement.Text = "1" & ChrW(39) & ChrW(39)
                End Select
            Else
                cboGridLatIncrement.Text = ""
            End If
            ' Stored east and north values use the same format pattern as the list items, so a
            ' stored 1000 shows as the listed 1,000 entry.
            If gTmpGridMet.peastIncrementSpecified Then
                cboGridEastIncrement.Text = Format(gTmpGridMet.eastIncrement, "###,###")
            Else
                cboGridEastIncrement.Text = ""
            End If
            If gTmpGridMet.pnorthIncrementSpecified Then
                cboGridNorthIncrement.Text = Format(gTmpGridMet.northIncrement, "###,###")
            Else
                cboGridNorthIncrement.Text = ""
            End If
            ' Both unit labels show the unit of the projection in gTmpProjectionPreset, which is
            ' the unit the east and north steps are expressed in.
            lblGridEastUnit.Text = gTmpProjectionPreset.projection.unit
            lblGridNorthUnit.Text = gTmpProjectionPreset.projection.unit
        Catch ex As Exception
            ' Any exception is reported through FatalError, and End then stops the whole
            ' application instead of returning to the caller. Every handler in this form follows
            ' the same pattern.
            Call FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Try
            ' Cancel skips validation and AcceptData, so gTmpGridGeo and gTmpGridMet keep whatever
            ' they held when the form opened.
            gTmpOperation = eOperation.Cancel
            Me.Close()
        Catch ex As Exception
            Call FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdPrevious_Click(sender As Object, e As EventArgs) Handles cmdPrevious.Click
        Try

            ' Going back also validates and saves, so values entered on this step survive a return
            ' to the previous step.
            If Not ControlliOK() Then Exit Sub
            Call AcceptData()
            gTmpOperation = eOperation.PreviousStep
            Me.Close()
        Catch ex As Exception
            Call FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdNext_Click(sender As Object, e As EventArgs) Handles cmdNext.Click
        Try
            If Not ControlliOK() Then Exit Sub
            Call AcceptData()
            ' After Close, the caller reads gTmpOperation to decide which step to show next.
            gTmpOperation = eOperation.NextStep
            Me.Close()
        Catch ex As Exception
            Call FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdEnd_Click(sender As Object, e As EventArgs) Handles cmdEnd.Click
        Try
            If Not ControlliOK() Then Exit Sub
            Call AcceptData()
            ' End saves like Next but reports Confirm, so the caller can finish the sequence from
            ' this step.
            gTmpOperation = eOperation.Confirm
            Me.Close()
        Catch ex As Exception
            Call FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Shows a message and returns False when only one box of a pair is filled. Both empty or both
    ''' filled passes, so each grid is either fully defined or absent.
    ''' </summary>
    Function ControlliOK() As Boolean
        Try

            ' In Visual Basic, And binds tighter than Or, so the test reads as (both empty) Or
            ' (both filled). For example, longitude "1°" with latitude empty fails and shows
            ' ErrGridGeo.
            If Not (cboGridLonIncrement.Text = "" And cboGridLatIncrement.Text = "" Or _
               cboGridLonIncrement.Text <> "" And cboGridLatIncrement.Text <> "") Then
                MessageBox.Show(My.Resources.Messages.ErrGridGeo, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Return False
            End If

            ' The east and north pair follows the same rule and shows ErrGridMet when only one of
            ' them holds a value.
            If Not (cboGridEastIncrement.Text = "" And cboGridNorthIncrement.Text = "" Or _
               cboGridEastIncrement.Text <> "" And cboGridNorthIncrement.Text <> "") Then
                MessageBox.Show(My.Resources.Messages.ErrGridMet, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Return False
            End If

            Return True
        Catch ex As Exception
            Call FatalError(New ErrorMessage(ex))
            End
        End Try
    End Function

    ''' <summary>
    ''' Writes the combo texts back into gTmpGridGeo and gTmpGridMet. Each navigation button calls
    ''' it only after ControlliOK has passed, so each pair is either both filled or both empty.
    ''' </summary>
    Public Sub AcceptData()
        Try
            ' Converts the label to seconds of arc, the inverse of the table in the load handler.
            ' For example, "5'" becomes 5 × 60 = 300, and "2°" becomes 2 × 3600 = 7200.
            If cboGridLonIncrement.Text <> "" Then
                Select Case cboGridLonIncrement.Text
                    Case "30" & ChrW(176)
                        gTmpGridGeo.lonIncrement = 108000
                    Case "20" & ChrW(176)
                        gTmpGridGeo.lonIncrement = 72000
                    Case "10" & ChrW(176)
                        gTmpGridGeo.lonIncrement = 36000
                    Case "5" & ChrW(176)
                        gTmpGridGeo.lonIncrement = 18000
                    Case "2" & ChrW(176)
                        gTmpGridGeo.lonIncrement = 7200
                    Case "1" & ChrW(176)
                        gTmpGridGeo.lonIncrement = 3600
                    Case "30" & ChrW(39)
                        gTmpGridGeo.lonIncrement = 1800
                    Case "20" & ChrW(39)
                        gTmpGridGeo.lonIncrement = 1200
                    Case "10" & ChrW(39)
                        gTmpGridGeo.lonIncrement = 600
                    Case "5" & ChrW(39)
                        gTmpGridGeo.lonIncrement = 300
                    Case "2" & ChrW(39)
                        gTmpGridGeo.lonIncrement = 120
                    Case "1" & ChrW(39)
                        gTmpGridGeo.lonIncrement = 60
                    Case "30" & ChrW(39) & ChrW(39)
                        gTmpGridGeo.lonIncrement = 30
                    Case "20" & ChrW(39) & ChrW(39)
                        gTmpGridGeo.lonIncrement = 20
                    Case "10" & ChrW(39) & ChrW(39)
                        gTmpGridGeo.lonIncrement = 10
                    Case "5" & ChrW(39) & ChrW(39)
                        gTmpGridGeo.lonIncrement = 5
                    Case "2" & ChrW(39) & ChrW(39)
                        gTmpGridGeo.lonIncrement = 2
                    Case "1" & ChrW(39) & ChrW(39)
                        gTmpGridGeo.lonIncrement = 1
                End Select
            Else
                ' An empty box clears both the increment and its Specified flag, so a grid removed
                ' here shows as empty the next time the form loads.
                gTmpGridGeo.lonIncrement = 0
                gTmpGridGeo.plonIncrementSpecified = False
            End If
            ' Latitude uses the same label-to-seconds table as longitude; "10''" becomes 10 and
            ' "10'" becomes 600.
            If cboGridLatIncrement.Text <> "" Then
                Select Case cboGridLatIncrement.Text
                    Case "30" & ChrW(176)
                        gTmpGridGeo.latIncrement = 108000
                    Case "20" & ChrW(176)
                        gTmpGridGeo.latIncrement = 72000
                    Case "10" & ChrW(176)
                        gTmpGridGeo.latIncrement = 36000
                    Case "5" & ChrW(176)
                        gTmpGridGeo.latIncrement = 18000
                    Case "2" & ChrW(176)
                        gTmpGridGeo.latIncrement = 7200
                    Case "1" & ChrW(176)
                        gTmpGridGeo.latIncrement = 3600
                    Case "30" & ChrW(39)
                        gTmpGridGeo.latIncrement = 1800
                    Case "20" & ChrW(39)
                        gTmpGridGeo.latIncrement = 1200
                    Case "10" & ChrW(39)
                        gTmpGridGeo.latIncrement = 600
                    Case "5" & ChrW(39)
                        gTmpGridGeo.latIncrement = 300
                    Case "2" & ChrW(39)
                        gTmpGridGeo.latIncrement = 120
                    Case "1" & ChrW(39)
                        gTmpGridGeo.latIncrement = 60
                    Case "30" & ChrW(39) & ChrW(39)
                        gTmpGridGeo.latIncrement = 30
                    Case "20" & ChrW(39) & ChrW(39)
                        gTmpGridGeo.latIncrement = 20
                    Case "10" & ChrW(39) & ChrW(39)
                        gTmpGridGeo.latIncrement = 10
                    Case "5" & ChrW(39) & ChrW(39)
                        gTmpGridGeo.latIncrement = 5
                    Case "2" & ChrW(39) & ChrW(39)
                        gTmpGridGeo.latIncrement = 2
                    Case "1" & ChrW(39) & ChrW(39)
                        gTmpGridGeo.latIncrement = 1
                End Select
            Else
                ' Clearing latitude mirrors the longitude case: zero value and Specified flag off.
                gTmpGridGeo.latIncrement = 0
                gTmpGridGeo.platIncrementSpecified = False
            End If
            If cboGridEastIncrement.Text <> "" Then
                ' CInt parses the grouped text back to a number; for example, "10,000" gives 10000
                ' under the same culture that produced the grouping.
                gTmpGridMet.eastIncrement = CInt(cboGridEastIncrement.Text)
            Else
                ' With no east step, the value is zeroed and marked unspecified, matching how the
                ' load handler then shows an empty box.
                gTmpGridMet.eastIncrement = 0
                gTmpGridMet.peastIncrementSpecified = False
            End If
            If cboGridNorthIncrement.Text <> "" Then
                ' The north step is parsed the same way as east, so both use the same grouping as
                ' the list items.
                gTmpGridMet.northIncrement = CInt(cboGridNorthIncrement.Text)
            Else
                gTmpGridMet.northIncrement = 0
                gTmpGridMet.pnorthIncrementSpecified = False
            End If

        Catch ex As Exception
            Call FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Picking a longitude step mirrors it into latitude, so a square grid needs only one choice.
    ''' Latitude can still be changed afterwards, because no handler copies it back.
    ''' </summary>
    Private Sub cboGridLonIncrement_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboGridLonIncrement.SelectedIndexChanged
        Try
            cboGridLatIncrement.Text = cboGridLonIncrement.Text
        Catch ex As Exception
            Call FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary>
    ''' Picking an east step mirrors it into north in the same way. North can then be set
    ''' independently, since nothing copies it back to east.
    ''' </summary>
    Private Sub cboGridEastIncrement_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboGridEastIncrement.SelectedIndexChanged
        Try
            cboGridNorthIncrement.Text = cboGridEastIncrement.Text
        Catch ex As Exception
            Call FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub
End Class
