' A docked form that lets the user pick which attribute columns of a shapefile's dBASE table
' supply a name, three type fields and an elevation. On load it copies the .dbf that sits beside
' App.gTmpFilename into a temp folder, reads the copy into a DataTable and fills five combo boxes
' with its column names. The buttons record the outcome in App.gTmpOperation and close the form.
' Accept first stores the chosen texts in App.gTmpFieldTopAttrib, so the caller reads these shared
' globals once the form has closed. Any unexpected exception goes to App.FatalError and ends the
' program.
Imports System.IO
Namespace OkMap
Friend Class frmSelectVectShapeTop
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    Private Sub frmSelectVectShape_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            Dim fTmp As New System.IO.FileInfo(App.gTmpFilename)
            ' The extension is cut off at its last occurrence: for "roads.shp",
            ' LastIndexOf(".shp") is 5, which gives "roads". The header's shape type is then added
            ' in parentheses.
            lblFileName.Text = fTmp.Name.Substring(0, fTmp.Name.LastIndexOf(fTmp.Extension)) & " (" & App.gTmpShpHeader.shapeType.ToString & ")"

            ' -------------------------------------------
            ' folder temp
            Dim DirTempStr As String = Application.UserAppDataPath & "\temp\"
            Dim DirTemp As New System.IO.DirectoryInfo(DirTempStr)
            ' The folder is created here so that the copy below has a destination.
            If DirTemp.Exists = False Then System.IO.Directory.CreateDirectory(DirTempStr)

            ' file temp dbf
            Dim fTmpTempDbf As New System.IO.FileInfo(App.DirSlash(DirTempStr) & "temp.dbf")

            ' -------------------------------------------
            ' copio il dbf nella cartella temp dbf
            Dim SourceFileDbf As String = App.DirSlash(fTmp.DirectoryName) & fTmp.Name.Substring(0, fTmp.Name.LastIndexOf(fTmp.Extension)) & App.cExtDbf
            Dim DestFileDbf As String = fTmpTempDbf.FullName
            Try
                ' Overwrite is True, so a temp.dbf left from an earlier run is replaced. The table
                ' is then read from this copy rather than from the source file.
                System.IO.File.Copy(SourceFileDbf, DestFileDbf, True)
            Catch ex As Exception
                ' A failed copy only shows an information message and returns, leaving every combo
                ' empty instead of calling FatalError.
                MessageBox.Show(My.Resources.Messages.FileErrCopy.Replace("{0}", SourceFileDbf).Replace("{1}", DestFileDbf) & ": " & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End Try

            ' -------------------------------------------
            ' leggo il dbf

            Dim dtTmp As DataTable = Cartography.FunctionsDbf.GetDBFIntoDataTable(fTmpTempDbf.FullName)

            ' Redrawing is suspended while the same column list goes into all five boxes, and
            ' resumes after EndUpdate.
            cboNameField.BeginUpdate()
            cboType1Field.BeginUpdate()
            cboType2Field.BeginUpdate()
            cboType3Field.BeginUpdate()
            cboEleField.BeginUpdate()

            For i As Integer = 0 To (dtTmp.Columns.Count - 1)
                cboNameField.Items.Add(dtTmp.Columns(i).ColumnName)
                cboType1Field.Items.Add(dtTmp.Columns(i).ColumnName)
                cboType2Field.Items.Add(dtTmp.Columns(i).ColumnName)
                cboType3Field.Items.Add(dtTmp.Columns(i).ColumnName)
                cboEleField.Items.Add(dtTmp.Columns(i).ColumnName)
            Next i

            cboNameField.EndUpdate()
            cboType1Field.EndUpdate()
            cboType2Field.EndUpdate()
            cboType3Field.EndUpdate()
            cboEleField.EndUpdate()

        Catch ex As Exception
            Dim msg As New WinForm.ErrorMessage(ex)
            App.FatalError(msg)
            End
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try

            App.gTmpOperation = App.eOperation.Cancel
            Me.Close()

        Catch ex As Exception
            Dim msg As New WinForm.ErrorMessage(ex)
            App.FatalError(msg)
            End
        End Try
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause, so it runs only if it is wired up elsewhere. It sets
    ''' CancelAll instead of Cancel.
    ''' </summary>
    Private Sub cmdCancelAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            App.gTmpOperation = App.eOperation.CancelAll
            Me.Close()

        Catch ex As Exception
            Dim msg As New WinForm.ErrorMessage(ex)
            App.FatalError(msg)
            End
        End Try
    End Sub

    Private Sub cmdAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAccept.Click
        Try

            ' As shown, ControlliOK only sets its result to True, so acceptance goes ahead unless
            ' it throws.
            If ControlliOK() = False Then Exit Sub
            AcceptData()

            ' Confirm is set only after AcceptData has stored the field names.
            App.gTmpOperation = App.eOperation.Confirm
            Me.Close()

        Catch ex As Exception
            Dim msg As New WinForm.ErrorMessage(ex)
            App.FatalError(msg)
            End
        End Try
    End Sub

    Public Function ControlliOK() As Boolean
        Try

            ControlliOK = True

        Catch ex As Exception
            Dim msg As New WinForm.ErrorMessage(ex)
            App.FatalError(msg)
            End
        End Try
    End Function

    Public Sub AcceptData()
        Try

            ' Each combo's Text is stored, so a box left without a selection yields an empty field
            ' name.
            App.gTmpFieldTopAttrib.nameField = Me.cboNameField.Text
            App.gTmpFieldTopAttrib.type1Field = Me.cboType1Field.Text
            App.gTmpFieldTopAttrib.type2Field = Me.cboType2Field.Text
            App.gTmpFieldTopAttrib.type3Field = Me.cboType3Field.Text
            App.gTmpFieldTopAttrib.eleField = Me.cboEleField.Text

        Catch ex As Exception
            Dim msg As New WinForm.ErrorMessage(ex)
            App.FatalError(msg)
            End
        End Try
    End Sub

End Class
End Namespace
