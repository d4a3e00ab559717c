' A dialog that lets the user map columns of a shapefile's dbf table to a name, three type fields
' and an elevation field. On load it reads the path in gTmpFilename and copies the matching dbf to
' a temporary folder. It then reads the copy into a DataTable and fills five combo boxes with its
' column names. Each button sets gTmpOperation to Cancel, CancelAll or Confirm and closes the
' form. Confirm first runs ControlliOK and AcceptData, which write the five combo texts into
' gTmpFieldTopAttrib, so the caller reads these globals after the dialog closes.
Imports System.IO
Imports WinForm
Imports Cartography

Friend Class frmSelectVectShapeTop

    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Resizing and theming run right after InitializeComponent, so both act on the controls
        ' created just above.
        FunctionsResolution.ResizeFormResolution(Me, 100)
        FunctionsTheme.LoadTheme(Me, gPreferences.general.theme)

    End Sub

    ''' <summary> Load dialog. </summary>
    Private Sub frmSelectVectShape_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            Dim fInfo As System.IO.FileInfo
            Dim tmpFilename As String
            Dim dirTempName As String
            Dim sourceFile As String
            Dim destinationFile As String
            Dim Dbase As System.Data.DataTable

            ' The base name is cut at the last occurrence of the extension, so "roads.shp" becomes
            ' "roads", which is shown together with the shape type from gTmpShpHeader.
            fInfo = New System.IO.FileInfo(gTmpFilename)
            ' Visualizza il titolo della finestra di dialogo:
            lblFileName.Text = fInfo.Name.Substring(0, fInfo.Name.LastIndexOf(fInfo.Extension)) & " " & "(" & gTmpShpHeader.ShapeType.ToString & ")"

            ' Determina la directory di destinazione dei file dbf:
            dirTempName = System.Windows.Forms.Application.UserAppDataPath & "\temp\"

            ' Crea una directory temporanea:
            If New System.IO.DirectoryInfo(dirTempName).Exists = False Then System.IO.Directory.CreateDirectory(dirTempName)

            ' Copia il file dbf in una directory temporanea:
            tmpFilename = New System.IO.FileInfo(DirSlash(dirTempName) & "temp.dbf").FullName

            ' The dbf is expected beside the shapefile with the same base name and the App.cExtDbf
            ' extension.
            sourceFile = DirSlash(fInfo.DirectoryName) & fInfo.Name.Substring(0, fInfo.Name.LastIndexOf(fInfo.Extension)) & App.cExtDbf
            destinationFile = tmpFilename

            ' Overwrite is set because every load reuses the same temp.dbf name. If the copy
            ' fails, a message is shown and loading stops with empty combos, but the dialog stays
            ' open.
            Try
                System.IO.File.Copy(sourceFile, destinationFile, True)
            Catch ex As Exception
                MessageBox.Show(My.Resources.Messages.FileErrCopy.Replace("{0}", sourceFile).Replace("{1}", destinationFile) & ": " & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End Try

            Dbase = FunctionsDbf.GetDBFIntoDataTable(tmpFilename, CByte(0))

            ' Aggiunge le colonne del dbf alle combo:
            cboNameField.BeginUpdate()
            cboType1Field.BeginUpdate()
            cboType2Field.BeginUpdate()
            cboType3Field.BeginUpdate()
            cboEleField.BeginUpdate()

            ' Every column goes into all five combos in table order, so any attribute can map to
            ' any column. BeginUpdate and EndUpdate keep the lists from redrawing on each added
            ' item.
            For f As Integer = 0 To Dbase.Columns.Count - 1

                cboNameField.Items.Add(Dbase.Columns(f).ColumnName)
                cboType1Field.Items.Add(Dbase.Columns(f).ColumnName)
                cboType2Field.Items.Add(Dbase.Columns(f).ColumnName)
                cboType3Field.Items.Add(Dbase.Columns(f).ColumnName)
                cboEleField.Items.Add(Dbase.Columns(f).ColumnName)

            Next f

            cboNameField.EndUpdate()
            cboType1Field.EndUpdate()
            cboType2Field.EndUpdate()
            cboType3Field.EndUpdate()
            cboEleField.EndUpdate()

        Catch ex As Exception
            ' End stops the whole application, not just this dialog, after the fatal error is
            ' reported.
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary> Cancel selection. </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            gTmpOperation = eOperation.Cancel
            Me.Close()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary> Cancel all selection. </summary>
    Private Sub cmdCancelAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelAll.Click
        Try
            ' CancelAll is kept separate from Cancel so the caller can tell "skip this file" from
            ' "stop everything".
            gTmpOperation = eOperation.CancelAll
            Me.Close()
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary> User has done all selections. </summary>
    Private Sub cmdAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAccept.Click
        Try

            ' Validation runs before AcceptData, so the globals are written only for input that
            ' passes.
            If Not (ControlliOK()) Then Exit Sub
            AcceptData()

            gTmpOperation = eOperation.Confirm
            Me.Close()

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    ''' <summary> Validate data. </summary>
    Public Function ControlliOK() As Boolean
        Try

            ' No checks are made here, so this always returns True and never blocks acceptance.
            ControlliOK = True

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Function

    ''' <summary> Accept data. </summary>
    Public Sub AcceptData()
        Try

            ' The combo Text is stored, not a selected index, so an unselected combo passes its
            ' current text, possibly empty, as the field name.
            gTmpFieldTopAttrib.nameField = cboNameField.Text

            gTmpFieldTopAttrib.type1Field = cboType1Field.Text
            gTmpFieldTopAttrib.type2Field = cboType2Field.Text
            gTmpFieldTopAttrib.type3Field = cboType3Field.Text

            gTmpFieldTopAttrib.eleField = cboEleField.Text

        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

End Class
