<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class frmListPhotos
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents grpBottom As System.Windows.Forms.GroupBox
    Friend WithEvents cmdRefresh As System.Windows.Forms.Button
    Friend WithEvents lblDoubleClick As System.Windows.Forms.Label
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdApply As System.Windows.Forms.Button
    Friend WithEvents grdPhotos As WinForm.DataGridViewPlus
    Friend WithEvents PhotosBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Dataset11 As Dataset1
    Friend WithEvents lblFilter1 As System.Windows.Forms.Label
    Friend WithEvents cboColumn1 As System.Windows.Forms.ComboBox
    Friend WithEvents txtFilter1 As System.Windows.Forms.TextBox
    Friend WithEvents cboColumn2 As System.Windows.Forms.ComboBox
    Friend WithEvents txtFilter2 As System.Windows.Forms.TextBox
    Friend WithEvents phoIndexFilDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents phoIndexPhoDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents phoFilenameOnlyDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents phoSelectedDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents phoVisibleDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents phoTitleDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents phoSubjectDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents phoCommentDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents phoAuthorDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents phoKeywordsDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents phoTimeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents phoCoordinatesDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents phoElevationDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents phoDirectionDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents phoDirectionRefDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents phoWidthDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents phoHeightDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents phoEquipMakeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents phoEquipModelDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents phoFilenameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents phoLongitudeRadDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents phoLatitudeRadDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn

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
        Me.grdPhotos = New WinForm.DataGridViewPlus()
        Me.PhotosBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Dataset11 = New Dataset1()
        Me.lblFilter1 = New System.Windows.Forms.Label()
        Me.cboColumn1 = New System.Windows.Forms.ComboBox()
        Me.txtFilter1 = New System.Windows.Forms.TextBox()
        Me.cboColumn2 = New System.Windows.Forms.ComboBox()
        Me.txtFilter2 = New System.Windows.Forms.TextBox()
        Me.phoIndexFilDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.phoIndexPhoDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.phoFilenameOnlyDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.phoSelectedDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.phoVisibleDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.phoTitleDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.phoSubjectDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.phoCommentDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.phoAuthorDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.phoKeywordsDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.phoTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.phoCoordinatesDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.phoElevationDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.phoDirectionDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.phoDirectionRefDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.phoWidthDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.phoHeightDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.phoEquipMakeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.phoEquipModelDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.phoFilenameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.phoLongitudeRadDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.phoLatitudeRadDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grpBottom.SuspendLayout()
        CType(Me.grdPhotos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PhotosBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'grdPhotos
        '
        Me.grdPhotos.AllowUserToOrderColumns = True
        Me.grdPhotos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdPhotos.AutoGenerateColumns = False
        Me.grdPhotos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdPhotos.ColumnReadOnlyColor = System.Drawing.Color.LightGray
        Me.grdPhotos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.phoIndexFilDataGridViewTextBoxColumn, Me.phoIndexPhoDataGridViewTextBoxColumn, Me.phoFilenameOnlyDataGridViewTextBoxColumn, Me.phoSelectedDataGridViewCheckBoxColumn, Me.phoVisibleDataGridViewCheckBoxColumn, Me.phoTitleDataGridViewTextBoxColumn, Me.phoSubjectDataGridViewTextBoxColumn, Me.phoCommentDataGridViewTextBoxColumn, Me.phoAuthorDataGridViewTextBoxColumn, Me.phoKeywordsDataGridViewTextBoxColumn, Me.phoTimeDataGridViewTextBoxColumn, Me.phoCoordinatesDataGridViewTextBoxColumn, Me.phoElevationDataGridViewTextBoxColumn, Me.phoDirectionDataGridViewTextBoxColumn, Me.phoDirectionRefDataGridViewTextBoxColumn, Me.phoWidthDataGridViewTextBoxColumn, Me.phoHeightDataGridViewTextBoxColumn, Me.phoEquipMakeDataGridViewTextBoxColumn, Me.phoEquipModelDataGridViewTextBoxColumn, Me.phoFilenameDataGridViewTextBoxColumn, Me.phoLongitudeRadDataGridViewTextBoxColumn, Me.phoLatitudeRadDataGridViewTextBoxColumn})
        Me.grdPhotos.DataSource = Me.PhotosBindingSource
        Me.grdPhotos.Location = New System.Drawing.Point(8, 36)
        Me.grdPhotos.Name = "grdPhotos"
        Me.grdPhotos.Size = New System.Drawing.Size(784, 360)
        '
        'phoIndexFilDataGridViewTextBoxColumn
        '
        Me.phoIndexFilDataGridViewTextBoxColumn.DataPropertyName = "IndexFil"
        Me.phoIndexFilDataGridViewTextBoxColumn.HeaderText = "File"
        Me.phoIndexFilDataGridViewTextBoxColumn.Name = "phoIndexFilDataGridViewTextBoxColumn"
        Me.phoIndexFilDataGridViewTextBoxColumn.ReadOnly = True
        Me.phoIndexFilDataGridViewTextBoxColumn.Visible = False
        '
        'phoIndexPhoDataGridViewTextBoxColumn
        '
        Me.phoIndexPhoDataGridViewTextBoxColumn.DataPropertyName = "IndexPho"
        Me.phoIndexPhoDataGridViewTextBoxColumn.HeaderText = "N."
        Me.phoIndexPhoDataGridViewTextBoxColumn.Name = "phoIndexPhoDataGridViewTextBoxColumn"
        Me.phoIndexPhoDataGridViewTextBoxColumn.ReadOnly = True
        Me.phoIndexPhoDataGridViewTextBoxColumn.Visible = False
        '
        'phoFilenameOnlyDataGridViewTextBoxColumn
        '
        Me.phoFilenameOnlyDataGridViewTextBoxColumn.DataPropertyName = "FilenameOnly"
        Me.phoFilenameOnlyDataGridViewTextBoxColumn.HeaderText = "Name"
        Me.phoFilenameOnlyDataGridViewTextBoxColumn.Name = "phoFilenameOnlyDataGridViewTextBoxColumn"
        Me.phoFilenameOnlyDataGridViewTextBoxColumn.ReadOnly = True
        '
        'phoSelectedDataGridViewCheckBoxColumn
        '
        Me.phoSelectedDataGridViewCheckBoxColumn.DataPropertyName = "Selected"
        Me.phoSelectedDataGridViewCheckBoxColumn.HeaderText = "Selected"
        Me.phoSelectedDataGridViewCheckBoxColumn.Name = "phoSelectedDataGridViewCheckBoxColumn"
        '
        'phoVisibleDataGridViewCheckBoxColumn
        '
        Me.phoVisibleDataGridViewCheckBoxColumn.DataPropertyName = "Visible"
        Me.phoVisibleDataGridViewCheckBoxColumn.HeaderText = "Visible"
        Me.phoVisibleDataGridViewCheckBoxColumn.Name = "phoVisibleDataGridViewCheckBoxColumn"
        '
        'phoTitleDataGridViewTextBoxColumn
        '
        Me.phoTitleDataGridViewTextBoxColumn.DataPropertyName = "Title"
        Me.phoTitleDataGridViewTextBoxColumn.HeaderText = "Title"
        Me.phoTitleDataGridViewTextBoxColumn.Name = "phoTitleDataGridViewTextBoxColumn"
        '
        'phoSubjectDataGridViewTextBoxColumn
        '
        Me.phoSubjectDataGridViewTextBoxColumn.DataPropertyName = "Subject"
        Me.phoSubjectDataGridViewTextBoxColumn.HeaderText = "Subject"
        Me.phoSubjectDataGridViewTextBoxColumn.Name = "phoSubjectDataGridViewTextBoxColumn"
        '
        'phoCommentDataGridViewTextBoxColumn
        '
        Me.phoCommentDataGridViewTextBoxColumn.DataPropertyName = "Comment"
        Me.phoCommentDataGridViewTextBoxColumn.HeaderText = "Comment"
        Me.phoCommentDataGridViewTextBoxColumn.Name = "phoCommentDataGridViewTextBoxColumn"
        '
        'phoAuthorDataGridViewTextBoxColumn
        '
        Me.phoAuthorDataGridViewTextBoxColumn.DataPropertyName = "Author"
        Me.phoAuthorDataGridViewTextBoxColumn.HeaderText = "Author"
        Me.phoAuthorDataGridViewTextBoxColumn.Name = "phoAuthorDataGridViewTextBoxColumn"
        '
        'phoKeywordsDataGridViewTextBoxColumn
        '
        Me.phoKeywordsDataGridViewTextBoxColumn.DataPropertyName = "Keywords"
        Me.phoKeywordsDataGridViewTextBoxColumn.HeaderText = "Keywords"
        Me.phoKeywordsDataGridViewTextBoxColumn.Name = "phoKeywordsDataGridViewTextBoxColumn"
        '
        'phoTimeDataGridViewTextBoxColumn
        '
        Me.phoTimeDataGridViewTextBoxColumn.DataPropertyName = "Time"
        Me.phoTimeDataGridViewTextBoxColumn.HeaderText = "Time"
        Me.phoTimeDataGridViewTextBoxColumn.Name = "phoTimeDataGridViewTextBoxColumn"
        Me.phoTimeDataGridViewTextBoxColumn.ReadOnly = True
        '
        'phoCoordinatesDataGridViewTextBoxColumn
        '
        Me.phoCoordinatesDataGridViewTextBoxColumn.DataPropertyName = "Coordinates"
        Me.phoCoordinatesDataGridViewTextBoxColumn.HeaderText = "Coordinates"
        Me.phoCoordinatesDataGridViewTextBoxColumn.Name = "phoCoordinatesDataGridViewTextBoxColumn"
        Me.phoCoordinatesDataGridViewTextBoxColumn.ReadOnly = True
        '
        'phoElevationDataGridViewTextBoxColumn
        '
        Me.phoElevationDataGridViewTextBoxColumn.DataPropertyName = "Elevation"
        Me.phoElevationDataGridViewTextBoxColumn.HeaderText = "Elevation ({0})"
        Me.phoElevationDataGridViewTextBoxColumn.Name = "phoElevationDataGridViewTextBoxColumn"
        Me.phoElevationDataGridViewTextBoxColumn.ReadOnly = True
        '
        'phoDirectionDataGridViewTextBoxColumn
        '
        Me.phoDirectionDataGridViewTextBoxColumn.DataPropertyName = "Direction"
        Me.phoDirectionDataGridViewTextBoxColumn.HeaderText = "Direction"
        Me.phoDirectionDataGridViewTextBoxColumn.Name = "phoDirectionDataGridViewTextBoxColumn"
        Me.phoDirectionDataGridViewTextBoxColumn.ReadOnly = True
        '
        'phoDirectionRefDataGridViewTextBoxColumn
        '
        Me.phoDirectionRefDataGridViewTextBoxColumn.DataPropertyName = "DirectionRef"
        Me.phoDirectionRefDataGridViewTextBoxColumn.HeaderText = "Direction ref."
        Me.phoDirectionRefDataGridViewTextBoxColumn.Name = "phoDirectionRefDataGridViewTextBoxColumn"
        Me.phoDirectionRefDataGridViewTextBoxColumn.ReadOnly = True
        '
        'phoWidthDataGridViewTextBoxColumn
        '
        Me.phoWidthDataGridViewTextBoxColumn.DataPropertyName = "Width"
        Me.phoWidthDataGridViewTextBoxColumn.HeaderText = "Width"
        Me.phoWidthDataGridViewTextBoxColumn.Name = "phoWidthDataGridViewTextBoxColumn"
        Me.phoWidthDataGridViewTextBoxColumn.ReadOnly = True
        '
        'phoHeightDataGridViewTextBoxColumn
        '
        Me.phoHeightDataGridViewTextBoxColumn.DataPropertyName = "Height"
        Me.phoHeightDataGridViewTextBoxColumn.HeaderText = "Height"
        Me.phoHeightDataGridViewTextBoxColumn.Name = "phoHeightDataGridViewTextBoxColumn"
        Me.phoHeightDataGridViewTextBoxColumn.ReadOnly = True
        '
        'phoEquipMakeDataGridViewTextBoxColumn
        '
        Me.phoEquipMakeDataGridViewTextBoxColumn.DataPropertyName = "EquipMake"
        Me.phoEquipMakeDataGridViewTextBoxColumn.HeaderText = "Make"
        Me.phoEquipMakeDataGridViewTextBoxColumn.Name = "phoEquipMakeDataGridViewTextBoxColumn"
        Me.phoEquipMakeDataGridViewTextBoxColumn.ReadOnly = True
        '
        'phoEquipModelDataGridViewTextBoxColumn
        '
        Me.phoEquipModelDataGridViewTextBoxColumn.DataPropertyName = "EquipModel"
        Me.phoEquipModelDataGridViewTextBoxColumn.HeaderText = "Model"
        Me.phoEquipModelDataGridViewTextBoxColumn.Name = "phoEquipModelDataGridViewTextBoxColumn"
        Me.phoEquipModelDataGridViewTextBoxColumn.ReadOnly = True
        '
        'phoFilenameDataGridViewTextBoxColumn
        '
        Me.phoFilenameDataGridViewTextBoxColumn.DataPropertyName = "Filename"
        Me.phoFilenameDataGridViewTextBoxColumn.HeaderText = "File"
        Me.phoFilenameDataGridViewTextBoxColumn.Name = "phoFilenameDataGridViewTextBoxColumn"
        Me.phoFilenameDataGridViewTextBoxColumn.ReadOnly = True
        '
        'phoLongitudeRadDataGridViewTextBoxColumn
        '
        Me.phoLongitudeRadDataGridViewTextBoxColumn.DataPropertyName = "LongitudeRad"
        Me.phoLongitudeRadDataGridViewTextBoxColumn.HeaderText = "Longitude (rad)"
        Me.phoLongitudeRadDataGridViewTextBoxColumn.Name = "phoLongitudeRadDataGridViewTextBoxColumn"
        Me.phoLongitudeRadDataGridViewTextBoxColumn.ReadOnly = True
        Me.phoLongitudeRadDataGridViewTextBoxColumn.Visible = False
        '
        'phoLatitudeRadDataGridViewTextBoxColumn
        '
        Me.phoLatitudeRadDataGridViewTextBoxColumn.DataPropertyName = "LatitudeRad"
        Me.phoLatitudeRadDataGridViewTextBoxColumn.HeaderText = "Latitude (rad)"
        Me.phoLatitudeRadDataGridViewTextBoxColumn.Name = "phoLatitudeRadDataGridViewTextBoxColumn"
        Me.phoLatitudeRadDataGridViewTextBoxColumn.ReadOnly = True
        Me.phoLatitudeRadDataGridViewTextBoxColumn.Visible = False
        '
        'PhotosBindingSource
        '
        Me.PhotosBindingSource.DataMember = "Photos"
        Me.PhotosBindingSource.DataSource = Me.Dataset11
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
        'frmListPhotos
        '
        Me.ClientSize = New System.Drawing.Size(800, 456)
        Me.Controls.Add(Me.cboColumn2)
        Me.Controls.Add(Me.txtFilter2)
        Me.Controls.Add(Me.cboColumn1)
        Me.Controls.Add(Me.lblFilter1)
        Me.Controls.Add(Me.txtFilter1)
        Me.Controls.Add(Me.grdPhotos)
        Me.Controls.Add(Me.grpBottom)
        Me.Name = "frmListPhotos"
        Me.ShowInTaskbar = False
        Me.Text = "Photos"
        Me.grpBottom.ResumeLayout(False)
        Me.grpBottom.PerformLayout()
        CType(Me.grdPhotos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PhotosBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dataset11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
