' Lets the user pick a geodetic datum from the global datum list as one step of a multi-step
' sequence, which is steered by the App.gTmp flags. On load, CaricaDati copies every datum into
' Dataset1, CaricaColumns builds the list of filterable columns, and the combo is bound and set to
' App.gTmpDatum. Filter edits narrow DatumsBindingSource, and every combo change refreshes the
' detail labels and the Next and End buttons. The navigation buttons store the choice through
' AcceptData, set App.gTmpOperation and close the form. Any exception goes to App.FatalError, and
' End then stops the application.
Imports Cartography.FunctionsXml
Imports WinForm

Friend Class frmSelectDatum
    ''' <summary>
    ''' Starts True so that SelectedValueChanged events raised while the combos are bound are
    ''' ignored; Load sets it to False only once binding is complete.
    ''' </summary>
    Private mFlLoad As Boolean = True

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        WinForm.FunctionsResolution.ResizeFormResolution(Me, 100)
        WinForm.FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)
    End Sub
    Private Sub frmSelectDatum_Load(sender As Object, e As EventArgs) Handles Me.Load

        Try

            mFlLoad = True

            ' Uses the same alert colour that cboDatum_DrawItem applies to deprecated list
            ' entries, so the label and the list match.
            lblDeprecated.ForeColor = FunctionsTheme.GetAlertColor(App.gPreferences.general.theme)

            ' Owner drawing is what makes cboDatum_DrawItem run; without it, deprecated entries
            ' would not be coloured.
            cboDatum.DrawMode = Windows.Forms.DrawMode.OwnerDrawFixed
            ' The global step flags decide the buttons: the first step hides Previous, the last
            ' step hides Next, and Cancel and End appear only when the caller allows them.
            cmdPrevious.Visible = Not App.gTmpFirst
            cmdNext.Visible = Not App.gTmpLast
            cmdCancel.Visible = App.gTmpCancel
            cmdEnd.Visible = App.gTmpEnd
            lblId.Text = ""
            lblArea.Text = ""
            lblPrimeMeridian.Text = ""
            lblEllipsoid.Text = ""
            lblUnit.Text = ""
            lblDeprecated.Visible = False

            ' CaricaColumns selects its first column, which runs cboColumn_SelectedValueChanged;
            ' that call reaches cboDatum_SelectedValueChanged, which returns at once because
            ' mFlLoad is still True.
            Me.CaricaDati()
            Me.CaricaColumns()

            cboDatum.DataSource = DatumsBindingSource
            cboDatum.ValueMember = "Name"
            cboDatum.DisplayMember = "Name"
            mFlLoad = False

            cboDatum.Text = App.gTmpDatum.name
            ' Setting the text already selected raises no event, so the details are filled here too.
            cboDatum_SelectedValueChanged(cboDatum, EventArgs.Empty)

        Catch Exception As Exception

            Call App.FatalError(New ErrorMessage(Exception))
            End

        End Try

    End Sub

    ''' <summary>
    ''' Runs for both the filter text and the column choice. The selected column item is a
    ''' DataRowView from the table built in CaricaColumns, and its Field value names a Datums
    ''' column.
    ''' </summary>
    Private Sub cboColumn_SelectedValueChanged(sender As Object, e As EventArgs) Handles txtFilter.TextChanged, cboColumn.SelectedValueChanged

        Try

            Dim strColumn As String = DirectCast(cboColumn.SelectedItem, Data.DataRowView)("Field").ToString

            ' Clearing the filter first means an empty filter text shows all rows.
            DatumsBindingSource.RemoveFilter()

            If txtFilter.Text <> "" Then
                ' Converting to a string lets numeric columns match substrings too: column IdDatum
                ' with text 43 becomes convert([IdDatum], 'System.String') like '*43*', which
                ' matches 4326.
                DatumsBindingSource.Filter = "convert([" & strColumn & "], 'System.String') like '*" & EscapeFilterValue(txtFilter.Text) & "*'"
            End If
            ' Mono leaves the combo blank when the filter rebuilds its list (.NET shows the current
            ' row, or none), with Next and End left enabled for an empty name; the current row is
            ' shown again and the details and buttons follow it.
            cboDatum.Text = If(IsNothing(DatumsBindingSource.Current), "", CType(DatumsBindingSource.Current, Data.DataRowView)("Name").ToString)
            cboDatum_SelectedValueChanged(cboDatum, EventArgs.Empty)

        Catch Exception As Exception

            Call App.FatalError(New ErrorMessage(Exception))
            End

        End Try

    End Sub

    ''' <summary>
    ''' Escapes text for a DataColumn LIKE expression. Brackets and the wildcards * and % are
    ''' wrapped in brackets so they match literally, and a single quote is doubled to stay inside
    ''' the string literal. For example, 50% gives 50[%], and O'Neil gives O''Neil.
    ''' </summary>
    Private Function EscapeFilterValue(value As String) As String

        Dim sb As New System.Text.StringBuilder()

        For Each c As Char In value
            Select Case c
                Case "["c, "]"c, "*"c, "%"c
                    sb.Append("[").Append(c).Append("]")
                Case "'"c
                    sb.Append("''")
                Case Else
                    sb.Append(c)
            End Select
        Next

        Return sb.ToString()

    End Function

    ''' <summary>
    ''' An empty name clears every detail label and disables Next and End, so those buttons cannot
    ''' accept a blank choice.
    ''' </summary>
    Private Sub cboDatum_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboDatum.SelectedValueChanged

        Try

            If mFlLoad Then
                Exit Sub
            End If

            If cboDatum.Text = "" Then
                lblId.Text = ""
                lblArea.Text = ""
                lblPrimeMeridian.Text = ""
                lblEllipsoid.Text = ""
                lblUnit.Text = ""
                cmdNext.Enabled = False
                cmdEnd.Enabled = False
                lblDeprecated.Visible = False
            Else

                ' Looks the datum up by name in the global collection, not from the bound row, so
                ' the labels show the same object that AcceptData will store.
                Dim objDatum As Cartography.XsdDatums.datumType = GetDatumByName(Cartography.App.gDatums, cboDatum.Text)

                lblId.Text = objDatum.idDatum.ToString
                lblArea.Text = objDatum.idArea.ToString & " - " & objDatum.area
                ' For example, id 8901, name Greenwich and longitude 0 show as "8901 - Greenwich
                ' (0°)".
                lblPrimeMeridian.Text = objDatum.idPrimeMeridian.ToString & " - " & objDatum.primeMeridian & " (" & objDatum.greenwichLon.ToString & "°)"
                lblEllipsoid.Text = objDatum.idEllipsoid.ToString & " - " & objDatum.ellipsoid
                lblUnit.Text = objDatum.idUnit.ToString & " - " & objDatum.unit
                cmdNext.Enabled = True
                cmdEnd.Enabled = True
                lblDeprecated.Visible = objDatum.deprecated
            End If

        Catch Exception As Exception

            Call App.FatalError(New ErrorMessage(Exception))
            End

        End Try

    End Sub

    Private Sub cboDatum_DrawItem(sender As Object, e As DrawItemEventArgs) Handles cboDatum.DrawItem

        Try

            ' An index of -1 comes with no item to draw, so indexing Items would fail.
            If e.Index = -1 Then
                Exit Sub
            End If

            Dim drv As Data.DataRowView = DirectCast(cboDatum.Items(e.Index), Data.DataRowView)
            ' GetItemText follows DisplayMember, which is the Name column.
            Dim s As String = cboDatum.GetItemText(drv)

            e.DrawBackground()

            Dim alertColor As Color = FunctionsTheme.GetAlertColor(App.gPreferences.general.theme)

            ' Deprecated datums are drawn in the alert colour and the others in the normal
            ' foreground colour; the brush is disposed after each item.
            Using brush As New SolidBrush(If(CBool(drv("Deprecated")), alertColor, e.ForeColor))
                e.Graphics.DrawString(s, e.Font, brush, e.Bounds)
            End Using

            e.DrawFocusRectangle()

        Catch Exception As Exception

            Call App.FatalError(New ErrorMessage(Exception))
            End

        End Try

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click

        Try

            ' AcceptData is not called here, so App.gTmpDatum keeps the value it had when the form
            ' opened.
            App.gTmpOperation = App.eOperation.Cancel
            Me.Close()

        Catch Exception As Exception

            Call App.FatalError(New ErrorMessage(Exception))
            End

        End Try

    End Sub

    Private Sub cmdPrevious_Click(sender As Object, e As EventArgs) Handles cmdPrevious.Click

        Try

            ' Previous also saves the choice, so returning to this step later shows the datum
            ' picked now.
            Call AcceptData()

            App.gTmpOperation = App.eOperation.PreviousStep
            Me.Close()

        Catch Exception As Exception

            Call App.FatalError(New ErrorMessage(Exception))
            End

        End Try

    End Sub

    Private Sub cmdNext_Click(sender As Object, e As EventArgs) Handles cmdNext.Click

        Try

            Call AcceptData()

            App.gTmpOperation = App.eOperation.NextStep
            Me.Close()

        Catch Exception As Exception

            Call App.FatalError(New ErrorMessage(Exception))
            End

        End Try

    End Sub

    Private Sub cmdEnd_Click(sender As Object, e As EventArgs) Handles cmdEnd.Click

        Try

            Call AcceptData()

            ' Confirm is set only after AcceptData, so the caller reads the datum that was just
            ' chosen.
            App.gTmpOperation = App.eOperation.Confirm
            Me.Close()

        Catch Exception As Exception

            Call App.FatalError(New ErrorMessage(Exception))
            End

        End Try

    End Sub

    ''' <summary>
    ''' Replaces App.gTmpDatum with the datum whose name matches the combo text; this is the only
    ''' place in the form that writes the choice back.
    ''' </summary>
    Public Sub AcceptData()

        Try

            App.gTmpDatum = GetDatumByName(Cartography.App.gDatums, cboDatum.Text)

        Catch Exception As Exception

            Call App.FatalError(New ErrorMessage(Exception))
            End

        End Try

    End Sub
    ''' <summary>
    ''' Rebuilds Dataset1.Datums from the global datum collection and rebinds the combo. While rows
    ''' are added, the combo is unbound and constraint checks and notifications are suspended. If
    ''' the global collection is Nothing, the table stays empty.
    ''' </summary>
    Public Sub CaricaDati()

        Try

            Me.Cursor = Cursors.WaitCursor

            cboDatum.DataSource = Nothing
            Me.Dataset1.Clear()
            Me.Dataset1.EnforceConstraints = False
            Me.Dataset1.Datums.BeginLoadData()

            If IsNothing(Cartography.App.gDatums) = False Then

                Dim drDatum As DataRow

                ' Copies each datum field by field, so every column name used here must exist in
                ' the Datums table schema.
                For intD = 0 To Cartography.App.gDatums.datumCollection.Count - 1

                    drDatum = Me.Dataset1.Datums.NewRow

                    drDatum("IdDatum") = Cartography.App.gDatums.datumCollection(intD).idDatum
                    drDatum("Name") = Cartography.App.gDatums.datumCollection(intD).name
                    drDatum("IdCRS") = Cartography.App.gDatums.datumCollection(intD).idCRS
                    drDatum("CRS") = Cartography.App.gDatums.datumCollection(intD).CRS
                    drDatum("IdArea") = Cartography.App.gDatums.datumCollection(intD).idArea
                    drDatum("Area") = Cartography.App.gDatums.datumCollection(intD).area
                    drDatum("IdPrimeMeridian") = Cartography.App.gDatums.datumCollection(intD).idPrimeMeridian
                    drDatum("PrimeMeridian") = Cartography.App.gDatums.datumCollection(intD).primeMeridian
                    drDatum("GreenwichLon") = Cartography.App.gDatums.datumCollection(intD).greenwichLon
                    drDatum("IdEllipsoid") = Cartography.App.gDatums.datumCollection(intD).idEllipsoid
                    drDatum("Ellipsoid") = Cartography.App.gDatums.datumCollection(intD).ellipsoid
                    drDatum("RMajor") = Cartography.App.gDatums.datumCollection(intD).rMajor
                    drDatum("RMinor") = Cartography.App.gDatums.datumCollection(intD).rMinor
                    drDatum("IdUnit") = Cartography.App.gDatums.datumCollection(intD).idUnit
                    drDatum("Unit") = Cartography.App.gDatums.datumCollection(intD).unit
                    drDatum("InvFlattening") = Cartography.App.gDatums.datumCollection(intD).invFlattening
                    drDatum("Flattening") = Cartography.App.gDatums.datumCollection(intD).flattening
                    drDatum("Eccentricity") = Cartography.App.gDatums.datumCollection(intD).eccentricity
                    drDatum("EccentricitySec") = Cartography.App.gDatums.datumCollection(intD).eccentricitySec
                    drDatum("CenterX") = Cartography.App.gDatums.datumCollection(intD).centerX
                    drDatum("CenterY") = Cartography.App.gDatums.datumCollection(intD).centerY
                    drDatum("CenterZ") = Cartography.App.gDatums.datumCollection(intD).centerZ
                    drDatum("RotationX") = Cartography.App.gDatums.datumCollection(intD).rotationX
                    drDatum("RotationY") = Cartography.App.gDatums.datumCollection(intD).rotationY
                    drDatum("RotationZ") = Cartography.App.gDatums.datumCollection(intD).rotationZ
                    drDatum("Scaling") = Cartography.App.gDatums.datumCollection(intD).scaling
                    drDatum("Deprecated") = Cartography.App.gDatums.datumCollection(intD).deprecated
                    drDatum("NameECW") = Cartography.App.gDatums.datumCollection(intD).nameECW
                    drDatum("NameOzi") = Cartography.App.gDatums.datumCollection(intD).nameOzi
                    drDatum("NameCompeGPS") = Cartography.App.gDatums.datumCollection(intD).nameCompeGPS
                    drDatum("NameTrackMaker") = Cartography.App.gDatums.datumCollection(intD).nameTrackMaker

                    Me.Dataset1.Datums.Rows.Add(drDatum)
                Next

            End If

            Me.Dataset1.Datums.EndLoadData()
            ' Turning constraints back on checks all loaded rows at once, and a violation throws
            ' into the Catch below.
            Me.Dataset1.EnforceConstraints = True
            ' Marks the loaded rows as unchanged, so the table holds no pending additions.
            Me.Dataset1.Datums.AcceptChanges()

            cboDatum.DataSource = DatumsBindingSource

        Catch Exception As Exception

            Call App.FatalError(New ErrorMessage(Exception))
            End

        Finally
            ' Restores the cursor even when loading fails.
            Me.Cursor = Windows.Forms.Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Builds a Caption/Field table for cboColumn. Each Field must exactly match a Datums column,
    ''' because the filter puts it in brackets as a column name.
    ''' </summary>
    Private Sub CaricaColumns()

        Try
            Dim dt As New DataTable()
            dt.Columns.Add("Caption", GetType(String))
            dt.Columns.Add("Field", GetType(String))

            Dim dr As DataRow = dt.NewRow()
            dr("Caption") = My.Resources.Messages.DatumName
            dr("Field") = "Name"
            dt.Rows.Add(dr)

            dr = dt.NewRow()
            dr("Caption") = My.Resources.Messages.DatumEPSG
            dr("Field") = "IdDatum"
            dt.Rows.Add(dr)

            dr = dt.NewRow()
            dr("Caption") = My.Resources.Messages.DatumArea
            dr("Field") = "Area"
            dt.Rows.Add(dr)

            dr = dt.NewRow()
            dr("Caption") = My.Resources.Messages.DatumEllipsoid
            dr("Field") = "Ellipsoid"
            dt.Rows.Add(dr)

            cboColumn.DataSource = dt
            cboColumn.DisplayMember = "Caption"
            cboColumn.ValueMember = "Field"

            ' Makes Name the default filter column; this raises cboColumn_SelectedValueChanged
            ' during load.
            cboColumn.SelectedIndex = 0
            cboColumn.Text = My.Resources.Messages.DatumName

        Catch Exception As Exception

            Call App.FatalError(New ErrorMessage(Exception))
            End

        End Try

    End Sub

End Class
