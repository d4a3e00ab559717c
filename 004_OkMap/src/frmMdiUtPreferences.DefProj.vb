Imports WinForm

Partial Friend Class frmMdiUtPreferences
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' The default projection of new maps: the wizard of projection preset, datum and projection
    ''' starts from the default set now (else the standard preset and datum), and only Confirm keeps
    ''' its result, which OK then saves as the preferences' default projection.
    ''' </summary>
    Private Sub cmdSetDefProj_Click(sender As Object, e As EventArgs) Handles cmdSetDefProj.Click
        ' Any exception in the wizard or while building the new default is reported as fatal, and
        ' End then stops the whole application.
        Try
            ' The three steps run in array order: projection preset, then datum, then projection.
            Dim frmWizard(2) As Form
            frmWizard(0) = New frmSelectProjectionPreset
            frmWizard(1) = New frmSelectDatum
            frmWizard(2) = New frmSelectProjection

            ' The wizard state is shared through App's temporary globals, so they are seeded here
            ' before any step is shown.
            If Not IsNothing(mDefProj) AndAlso Not IsNothing(mDefProj.pprojectionPreset) Then
                App.gTmpProjectionPreset = FunctionsMap.CopyProjectionPreset(mDefProj.projectionPreset)
            Else
                App.gTmpProjectionPreset = Cartography.FunctionsMap.SetProjectionPresetDefault()
            End If
            If Not IsNothing(mDefProj) AndAlso Not IsNothing(mDefProj.pdatum) AndAlso mDefProj.datum.pidDatumSpecified Then
                App.gTmpDatum = Cartography.FunctionsXml.GetDatumById(App.gDatums, mDefProj.datum.idDatum)
            Else
                App.gTmpDatum = CType(Cartography.Functions.ObjectCopy(App.gStdDatum), Cartography.XsdDatums.datumType)
            End If

            Dim lngI As Integer = 0
            Do
                ' Reset before each dialog, so a step closed without choosing an operation ends
                ' the loop as a cancel.
                App.gTmpOperation = App.eOperation.Cancel
                ' Flags tell each step its position: with three steps, index 0 gives First True
                ' and Last False, and index 2 gives Last True.
                App.gTmpFirst = lngI = LBound(frmWizard)
                App.gTmpLast = lngI = UBound(frmWizard)
                App.gTmpCancel = True
                App.gTmpEnd = True
                frmWizard(lngI).ShowDialog()

                Select Case App.gTmpOperation
                    Case App.eOperation.PreviousStep
                        lngI = lngI - 1
                    Case App.eOperation.NextStep
                        lngI = lngI + 1
                    ' Confirm, Cancel and any other operation leave the loop.
                    Case Else
                        Exit Do
                End Select
            Loop

            ' If the wizard ended any other way, mDefProj keeps its previous value.
            If App.gTmpOperation = App.eOperation.Confirm Then
                mDefProj = New XsdPreferences.defProjType
                ' Only the datum's id and name are stored, not the whole datum.
                mDefProj.datum.idDatum = App.gTmpDatum.idDatum
                mDefProj.datum.name = App.gTmpDatum.name
                mDefProj.projectionPreset = FunctionsMap.CopyProjectionPresetPre(App.gTmpProjectionPreset)
            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

End Class
