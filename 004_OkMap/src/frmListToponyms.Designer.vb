<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class frmListToponyms
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents grpBottom As System.Windows.Forms.GroupBox
    Friend WithEvents cmdRefresh As System.Windows.Forms.Button
    Friend WithEvents lblDoubleClick As System.Windows.Forms.Label
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdApply As System.Windows.Forms.Button
    Friend WithEvents grdToponyms As WinForm.DataGridViewPlus
    Friend WithEvents ToponymsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Dataset11 As Dataset1
    Friend WithEvents lblFilter1 As System.Windows.Forms.Label
    Friend WithEvents cboColumn1 As System.Windows.Forms.ComboBox
    Friend WithEvents txtFilter1 As System.Windows.Forms.TextBox
    Friend WithEvents cboColumn2 As System.Windows.Forms.ComboBox
    Friend WithEvents txtFilter2 As System.Windows.Forms.TextBox
    Friend WithEvents topIndexFilDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents topIndexTopDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents topNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents topSelectedDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents topType1DataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents topType2DataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents topType3DataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents topLongitudeRadDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents topLatitudeRadDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents topCoordinatesDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents topElevationDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents topVisibleDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents topMtPixDrawDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents topTextShiftXDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents topTextShiftYDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents topTextRotationDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.grpBottom = New System.Windows.Forms.GroupBox()
        Me.cmdRefresh = New System.Windows.Forms.Button()
        Me.lblDoubleClick = New System.Windows.Forms.Label()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdApply = New System.Windows.Forms.Button()
        Me.grdToponyms = New WinForm.DataGridViewPlus()
        Me.ToponymsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Dataset11 = New Dataset1()
        Me.lblFilter1 = New System.Windows.Forms.Label()
        Me.cboColumn1 = New System.Windows.Forms.ComboBox()
        Me.txtFilter1 = New System.Windows.Forms.TextBox()
        Me.cboColumn2 = New System.Windows.Forms.ComboBox()
        Me.txtFilter2 = New System.Windows.Forms.TextBox()
        Me.topIndexFilDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.topIndexTopDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.topNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.topSelectedDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.topType1DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.topType2DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.topType3DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.topLongitudeRadDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.topLatitudeRadDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.topCoordinatesDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.topElevationDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.topVisibleDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.topMtPixDrawDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.topTextShiftXDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.topTextShiftYDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.topTextRotationDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grpBottom.SuspendLayout()
        CType(Me.grdToponyms, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ToponymsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dataset11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblFilter1
        '
        Me.lblFilter1.AutoSize = True
        Me.lblFilter1.Location = New System.Drawing.Point(8, 11)
        Me.lblFilter1.Name = "lblFilter1"
        Me.lblFilter1.Text = "Filter"
        '
        'cboColumn1
        '
        Me.cboColumn1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboColumn1.FormattingEnabled = True
        Me.cboColumn1.Location = New System.Drawing.Point(60, 8)
        Me.cboColumn1.Name = "cboColumn1"
        Me.cboColumn1.Size = New System.Drawing.Size(140, 21)
        '
        'txtFilter1
        '
        Me.txtFilter1.Location = New System.Drawing.Point(206, 8)
        Me.txtFilter1.Name = "txtFilter1"
        Me.txtFilter1.Size = New System.Drawing.Size(160, 20)
        '
        'cboColumn2
        '
        Me.cboColumn2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboColumn2.FormattingEnabled = True
        Me.cboColumn2.Location = New System.Drawing.Point(380, 8)
        Me.cboColumn2.Name = "cboColumn2"
        Me.cboColumn2.Size = New System.Drawing.Size(140, 21)
        '
        'txtFilter2
        '
        Me.txtFilter2.Location = New System.Drawing.Point(526, 8)
        Me.txtFilter2.Name = "txtFilter2"
        Me.txtFilter2.Size = New System.Drawing.Size(160, 20)
        '
        'grdToponyms
        '
        Me.grdToponyms.AllowUserToOrderColumns = True
        Me.grdToponyms.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdToponyms.AutoGenerateColumns = False
        Me.grdToponyms.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdToponyms.ColumnReadOnlyColor = System.Drawing.Color.LightGray
        Me.grdToponyms.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.topIndexFilDataGridViewTextBoxColumn, Me.topIndexTopDataGridViewTextBoxColumn, Me.topNameDataGridViewTextBoxColumn, Me.topSelectedDataGridViewCheckBoxColumn, Me.topType1DataGridViewTextBoxColumn, Me.topType2DataGridViewTextBoxColumn, Me.topType3DataGridViewTextBoxColumn, Me.topLongitudeRadDataGridViewTextBoxColumn, Me.topLatitudeRadDataGridViewTextBoxColumn, Me.topCoordinatesDataGridViewTextBoxColumn, Me.topElevationDataGridViewTextBoxColumn, Me.topVisibleDataGridViewCheckBoxColumn, Me.topMtPixDrawDataGridViewTextBoxColumn, Me.topTextShiftXDataGridViewTextBoxColumn, Me.topTextShiftYDataGridViewTextBoxColumn, Me.topTextRotationDataGridViewTextBoxColumn})
        Me.grdToponyms.DataSource = Me.ToponymsBindingSource
        Me.grdToponyms.Location = New System.Drawing.Point(8, 36)
        Me.grdToponyms.Name = "grdToponyms"
        Me.grdToponyms.Size = New System.Drawing.Size(784, 360)
        '
        'topIndexFilDataGridViewTextBoxColumn
        '
        Me.topIndexFilDataGridViewTextBoxColumn.DataPropertyName = "IndexFil"
        Me.topIndexFilDataGridViewTextBoxColumn.HeaderText = "File"
        Me.topIndexFilDataGridViewTextBoxColumn.Name = "topIndexFilDataGridViewTextBoxColumn"
        Me.topIndexFilDataGridViewTextBoxColumn.ReadOnly = True
        Me.topIndexFilDataGridViewTextBoxColumn.Visible = False
        '
        'topIndexTopDataGridViewTextBoxColumn
        '
        Me.topIndexTopDataGridViewTextBoxColumn.DataPropertyName = "IndexTop"
        Me.topIndexTopDataGridViewTextBoxColumn.HeaderText = "N."
        Me.topIndexTopDataGridViewTextBoxColumn.Name = "topIndexTopDataGridViewTextBoxColumn"
        Me.topIndexTopDataGridViewTextBoxColumn.ReadOnly = True
        Me.topIndexTopDataGridViewTextBoxColumn.Visible = False
        '
        'topNameDataGridViewTextBoxColumn
        '
        Me.topNameDataGridViewTextBoxColumn.DataPropertyName = "Name"
        Me.topNameDataGridViewTextBoxColumn.HeaderText = "Name"
        Me.topNameDataGridViewTextBoxColumn.Name = "topNameDataGridViewTextBoxColumn"
        '
        'topSelectedDataGridViewCheckBoxColumn
        '
        Me.topSelectedDataGridViewCheckBoxColumn.DataPropertyName = "Selected"
        Me.topSelectedDataGridViewCheckBoxColumn.HeaderText = "Selected"
        Me.topSelectedDataGridViewCheckBoxColumn.Name = "topSelectedDataGridViewCheckBoxColumn"
        '
        'topType1DataGridViewTextBoxColumn
        '
        Me.topType1DataGridViewTextBoxColumn.DataPropertyName = "Type1"
        Me.topType1DataGridViewTextBoxColumn.HeaderText = "Type 1"
        Me.topType1DataGridViewTextBoxColumn.Name = "topType1DataGridViewTextBoxColumn"
        '
        'topType2DataGridViewTextBoxColumn
        '
        Me.topType2DataGridViewTextBoxColumn.DataPropertyName = "Type2"
        Me.topType2DataGridViewTextBoxColumn.HeaderText = "Type 2"
        Me.topType2DataGridViewTextBoxColumn.Name = "topType2DataGridViewTextBoxColumn"
        '
        'topType3DataGridViewTextBoxColumn
        '
        Me.topType3DataGridViewTextBoxColumn.DataPropertyName = "Type3"
        Me.topType3DataGridViewTextBoxColumn.HeaderText = "Type 3"
        Me.topType3DataGridViewTextBoxColumn.Name = "topType3DataGridViewTextBoxColumn"
        '
        'topLongitudeRadDataGridViewTextBoxColumn
        '
        Me.topLongitudeRadDataGridViewTextBoxColumn.DataPropertyName = "LongitudeRad"
        Me.topLongitudeRadDataGridViewTextBoxColumn.HeaderText = "Longitude (rad)"
        Me.topLongitudeRadDataGridViewTextBoxColumn.Name = "topLongitudeRadDataGridViewTextBoxColumn"
        Me.topLongitudeRadDataGridViewTextBoxColumn.ReadOnly = True
        Me.topLongitudeRadDataGridViewTextBoxColumn.Visible = False
        '
        'topLatitudeRadDataGridViewTextBoxColumn
        '
        Me.topLatitudeRadDataGridViewTextBoxColumn.DataPropertyName = "LatitudeRad"
        Me.topLatitudeRadDataGridViewTextBoxColumn.HeaderText = "Latitude (rad)"
        Me.topLatitudeRadDataGridViewTextBoxColumn.Name = "topLatitudeRadDataGridViewTextBoxColumn"
        Me.topLatitudeRadDataGridViewTextBoxColumn.ReadOnly = True
        Me.topLatitudeRadDataGridViewTextBoxColumn.Visible = False
        '
        'topCoordinatesDataGridViewTextBoxColumn
        '
        Me.topCoordinatesDataGridViewTextBoxColumn.DataPropertyName = "Coordinates"
        Me.topCoordinatesDataGridViewTextBoxColumn.HeaderText = "Coordinates"
        Me.topCoordinatesDataGridViewTextBoxColumn.Name = "topCoordinatesDataGridViewTextBoxColumn"
        Me.topCoordinatesDataGridViewTextBoxColumn.ReadOnly = True
        '
        'topElevationDataGridViewTextBoxColumn
        '
        Me.topElevationDataGridViewTextBoxColumn.DataPropertyName = "Elevation"
        Me.topElevationDataGridViewTextBoxColumn.HeaderText = "Elevation ({0})"
        Me.topElevationDataGridViewTextBoxColumn.Name = "topElevationDataGridViewTextBoxColumn"
        '
        'topVisibleDataGridViewCheckBoxColumn
        '
        Me.topVisibleDataGridViewCheckBoxColumn.DataPropertyName = "Visible"
        Me.topVisibleDataGridViewCheckBoxColumn.HeaderText = "Visible"
        Me.topVisibleDataGridViewCheckBoxColumn.Name = "topVisibleDataGridViewCheckBoxColumn"
        '
        'topMtPixDrawDataGridViewTextBoxColumn
        '
        Me.topMtPixDrawDataGridViewTextBoxColumn.DataPropertyName = "MtPixDraw"
        Me.topMtPixDrawDataGridViewTextBoxColumn.HeaderText = "Metres per pixel to draw"
        Me.topMtPixDrawDataGridViewTextBoxColumn.Name = "topMtPixDrawDataGridViewTextBoxColumn"
        '
        'topTextShiftXDataGridViewTextBoxColumn
        '
        Me.topTextShiftXDataGridViewTextBoxColumn.DataPropertyName = "TextShiftX"
        Me.topTextShiftXDataGridViewTextBoxColumn.HeaderText = "Text shift X"
        Me.topTextShiftXDataGridViewTextBoxColumn.Name = "topTextShiftXDataGridViewTextBoxColumn"
        '
        'topTextShiftYDataGridViewTextBoxColumn
        '
        Me.topTextShiftYDataGridViewTextBoxColumn.DataPropertyName = "TextShiftY"
        Me.topTextShiftYDataGridViewTextBoxColumn.HeaderText = "Text shift Y"
        Me.topTextShiftYDataGridViewTextBoxColumn.Name = "topTextShiftYDataGridViewTextBoxColumn"
        '
        'topTextRotationDataGridViewTextBoxColumn
        '
        Me.topTextRotationDataGridViewTextBoxColumn.DataPropertyName = "TextRotation"
        Me.topTextRotationDataGridViewTextBoxColumn.HeaderText = "Text rotation"
        Me.topTextRotationDataGridViewTextBoxColumn.Name = "topTextRotationDataGridViewTextBoxColumn"
        '
        'ToponymsBindingSource
        '
        Me.ToponymsBindingSource.DataMember = "Toponyms"
        Me.ToponymsBindingSource.DataSource = Me.Dataset11
        '
        'Dataset11
        '
        Me.Dataset11.DataSetName = "Dataset1"
        Me.Dataset11.Locale = New System.Globalization.CultureInfo("en-US")
        Me.Dataset11.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'grpBottom
        '
        Me.grpBottom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpBottom.Controls.Add(Me.cmdRefresh)
        Me.grpBottom.Controls.Add(Me.lblDoubleClick)
        Me.grpBottom.Controls.Add(Me.cmdOk)
        Me.grpBottom.Controls.Add(Me.cmdCancel)
        Me.grpBottom.Controls.Add(Me.cmdApply)
        Me.grpBottom.Location = New System.Drawing.Point(8, 400)
        Me.grpBottom.Name = "grpBottom"
        Me.grpBottom.Size = New System.Drawing.Size(784, 48)
        Me.grpBottom.TabStop = False
        '
        'cmdRefresh
        '
        Me.cmdRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdRefresh.Location = New System.Drawing.Point(8, 15)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(78, 25)
        Me.cmdRefresh.Text = "Refresh"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(530, 15)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(78, 25)
        Me.cmdOk.Text = "OK"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.Location = New System.Drawing.Point(614, 15)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(78, 25)
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdApply
        '
        Me.cmdApply.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdApply.Location = New System.Drawing.Point(698, 15)
        Me.cmdApply.Name = "cmdApply"
        Me.cmdApply.Size = New System.Drawing.Size(78, 25)
        Me.cmdApply.Text = "Apply"
        '
        'lblDoubleClick
        '
        Me.lblDoubleClick.AutoSize = True
        Me.lblDoubleClick.Location = New System.Drawing.Point(100, 21)
        Me.lblDoubleClick.Name = "lblDoubleClick"
        Me.lblDoubleClick.Text = "Double click on a row to choose it"
        '
        'frmListToponyms
        '
        Me.ClientSize = New System.Drawing.Size(800, 456)
        Me.Controls.Add(Me.cboColumn2)
        Me.Controls.Add(Me.txtFilter2)
        Me.Controls.Add(Me.cboColumn1)
        Me.Controls.Add(Me.lblFilter1)
        Me.Controls.Add(Me.txtFilter1)
        Me.Controls.Add(Me.grdToponyms)
        Me.Controls.Add(Me.grpBottom)
        Me.Name = "frmListToponyms"
        Me.ShowInTaskbar = False
        Me.Text = "Toponyms"
        Me.grpBottom.ResumeLayout(False)
        Me.grpBottom.PerformLayout()
        CType(Me.grdToponyms, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ToponymsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dataset11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
