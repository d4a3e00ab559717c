Imports System.ComponentModel
Imports WinForm

Partial Class frmAttribTrackStats
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAttribTrackStats))
        Me.grpBottom = New System.Windows.Forms.GroupBox()
        Me.cmdRefresh = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.grdTrackStatistics = New WinForm.DataGridViewPlus()
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DefaultGridLayoutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridPrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridExportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSep0 = New System.Windows.Forms.ToolStripSeparator()
        Me.FindStartOnMapsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FindEndOnMapsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectTrackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.GraphsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.optMeasure = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.optType = New System.Windows.Forms.RadioButton()
        Me.optHorizontal = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.optVertical = New System.Windows.Forms.RadioButton()
        Me.grbView = New System.Windows.Forms.GroupBox()
        Me.grbOrderBy = New System.Windows.Forms.GroupBox()
        Me.TrackStatisticsBindingSourceVertical = New System.Windows.Forms.BindingSource(Me.components)
        Me.Dataset11 = New Dataset1()
        Me.TrackStatisticsBindingSourceHorizontal = New System.Windows.Forms.BindingSource(Me.components)
        Me.grpBottom.SuspendLayout()
        CType(Me.grdTrackStatistics, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenu1.SuspendLayout()
        Me.grbView.SuspendLayout()
        Me.grbOrderBy.SuspendLayout()
        CType(Me.TrackStatisticsBindingSourceVertical, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dataset11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackStatisticsBindingSourceHorizontal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpBottom
        '
        resources.ApplyResources(Me.grpBottom, "grpBottom")
        Me.grpBottom.Controls.Add(Me.cmdRefresh)
        Me.grpBottom.Controls.Add(Me.Label2)
        Me.grpBottom.Controls.Add(Me.cmdClose)
        Me.grpBottom.Name = "grpBottom"
        Me.grpBottom.TabStop = False
        '
        'cmdRefresh
        '
        resources.ApplyResources(Me.cmdRefresh, "cmdRefresh")
        Me.cmdRefresh.Name = "cmdRefresh"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'cmdClose
        '
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'grdTrackStatistics
        '
        Me.grdTrackStatistics.AllowUserToAddRows = False
        Me.grdTrackStatistics.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.grdTrackStatistics, "grdTrackStatistics")
        Me.grdTrackStatistics.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdTrackStatistics.ContextMenuStrip = Me.ContextMenu1
        Me.grdTrackStatistics.Cursor = System.Windows.Forms.Cursors.Default
        Me.grdTrackStatistics.Name = "grdTrackStatistics"
        Me.grdTrackStatistics.ReadOnly = True
        Me.grdTrackStatistics.RowTemplate.Height = 24
        Me.grdTrackStatistics.ScalePercent = 100
        Me.grdTrackStatistics.Theme = "light"
        '
        'ContextMenu1
        '
        Me.ContextMenu1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DefaultGridLayoutToolStripMenuItem, Me.GridPrintToolStripMenuItem, Me.GridExportToolStripMenuItem, Me.cmnSep0, Me.FindStartOnMapsToolStripMenuItem, Me.FindEndOnMapsToolStripMenuItem, Me.SelectTrackToolStripMenuItem, Me.cmnSep1, Me.GraphsToolStripMenuItem, Me.ExportDataToolStripMenuItem})
        Me.ContextMenu1.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.ContextMenu1, "ContextMenu1")
        '
        'DefaultGridLayoutToolStripMenuItem
        '
        Me.DefaultGridLayoutToolStripMenuItem.Image = My.Resources.imgMap.ContextDefaultGridLayout
        resources.ApplyResources(Me.DefaultGridLayoutToolStripMenuItem, "DefaultGridLayoutToolStripMenuItem")
        Me.DefaultGridLayoutToolStripMenuItem.Name = "DefaultGridLayoutToolStripMenuItem"
        '
        'GridPrintToolStripMenuItem
        '
        Me.GridPrintToolStripMenuItem.Image = My.Resources.imgMap.ContextPrint
        resources.ApplyResources(Me.GridPrintToolStripMenuItem, "GridPrintToolStripMenuItem")
        Me.GridPrintToolStripMenuItem.Name = "GridPrintToolStripMenuItem"
        '
        'GridExportToolStripMenuItem
        '
        Me.GridExportToolStripMenuItem.Image = My.Resources.imgMap.ContextExportGrid
        resources.ApplyResources(Me.GridExportToolStripMenuItem, "GridExportToolStripMenuItem")
        Me.GridExportToolStripMenuItem.Name = "GridExportToolStripMenuItem"
        '
        'cmnSep0
        '
        Me.cmnSep0.Name = "cmnSep0"
        resources.ApplyResources(Me.cmnSep0, "cmnSep0")
        '
        'FindStartOnMapsToolStripMenuItem
        '
        Me.FindStartOnMapsToolStripMenuItem.Image = My.Resources.imgMap.ContextFindCoord
        resources.ApplyResources(Me.FindStartOnMapsToolStripMenuItem, "FindStartOnMapsToolStripMenuItem")
        Me.FindStartOnMapsToolStripMenuItem.Name = "FindStartOnMapsToolStripMenuItem"
        '
        'FindEndOnMapsToolStripMenuItem
        '
        Me.FindEndOnMapsToolStripMenuItem.Image = My.Resources.imgMap.ContextFindCoord
        resources.ApplyResources(Me.FindEndOnMapsToolStripMenuItem, "FindEndOnMapsToolStripMenuItem")
        Me.FindEndOnMapsToolStripMenuItem.Name = "FindEndOnMapsToolStripMenuItem"
        '
        'SelectTrackToolStripMenuItem
        '
        Me.SelectTrackToolStripMenuItem.Image = My.Resources.imgMap.ContextSelect
        resources.ApplyResources(Me.SelectTrackToolStripMenuItem, "SelectTrackToolStripMenuItem")
        Me.SelectTrackToolStripMenuItem.Name = "SelectTrackToolStripMenuItem"
        '
        'cmnSep1
        '
        Me.cmnSep1.Name = "cmnSep1"
        resources.ApplyResources(Me.cmnSep1, "cmnSep1")
        '
        'GraphsToolStripMenuItem
        '
        Me.GraphsToolStripMenuItem.Image = My.Resources.imgMap.ContextGraph
        resources.ApplyResources(Me.GraphsToolStripMenuItem, "GraphsToolStripMenuItem")
        Me.GraphsToolStripMenuItem.Name = "GraphsToolStripMenuItem"
        '
        'ExportDataToolStripMenuItem
        '
        Me.ExportDataToolStripMenuItem.Image = My.Resources.imgMap.ContextExportData
        resources.ApplyResources(Me.ExportDataToolStripMenuItem, "ExportDataToolStripMenuItem")
        Me.ExportDataToolStripMenuItem.Name = "ExportDataToolStripMenuItem"
        '
        'optMeasure
        '
        resources.ApplyResources(Me.optMeasure, "optMeasure")
        Me.optMeasure.Checked = True
        Me.optMeasure.Name = "optMeasure"
        Me.optMeasure.TabStop = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'optType
        '
        resources.ApplyResources(Me.optType, "optType")
        Me.optType.Name = "optType"
        '
        'optHorizontal
        '
        resources.ApplyResources(Me.optHorizontal, "optHorizontal")
        Me.optHorizontal.Name = "optHorizontal"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'optVertical
        '
        resources.ApplyResources(Me.optVertical, "optVertical")
        Me.optVertical.Checked = True
        Me.optVertical.Name = "optVertical"
        Me.optVertical.TabStop = True
        '
        'grbView
        '
        Me.grbView.Controls.Add(Me.optHorizontal)
        Me.grbView.Controls.Add(Me.Label3)
        Me.grbView.Controls.Add(Me.optVertical)
        resources.ApplyResources(Me.grbView, "grbView")
        Me.grbView.Name = "grbView"
        Me.grbView.TabStop = False
        '
        'grbOrderBy
        '
        resources.ApplyResources(Me.grbOrderBy, "grbOrderBy")
        Me.grbOrderBy.Controls.Add(Me.optType)
        Me.grbOrderBy.Controls.Add(Me.Label1)
        Me.grbOrderBy.Controls.Add(Me.optMeasure)
        Me.grbOrderBy.Name = "grbOrderBy"
        Me.grbOrderBy.TabStop = False
        '
        'TrackStatisticsBindingSourceVertical
        '
        Me.TrackStatisticsBindingSourceVertical.DataMember = "TrackStatisticsVertical"
        Me.TrackStatisticsBindingSourceVertical.DataSource = Me.Dataset11
        '
        'Dataset11
        '
        Me.Dataset11.DataSetName = "Dataset1"
        Me.Dataset11.Locale = New System.Globalization.CultureInfo("en-US")
        Me.Dataset11.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'TrackStatisticsBindingSourceHorizontal
        '
        Me.TrackStatisticsBindingSourceHorizontal.DataMember = "TrackStatisticsHorizontal"
        Me.TrackStatisticsBindingSourceHorizontal.DataSource = Me.Dataset11
        '
        'frmAttribTrackStats
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.grdTrackStatistics)
        Me.Controls.Add(Me.grbOrderBy)
        Me.Controls.Add(Me.grbView)
        Me.Controls.Add(Me.grpBottom)
        Me.Name = "frmAttribTrackStats"
        Me.ShowInTaskbar = False
        Me.grpBottom.ResumeLayout(False)
        Me.grpBottom.PerformLayout()
        CType(Me.grdTrackStatistics, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenu1.ResumeLayout(False)
        Me.grbView.ResumeLayout(False)
        Me.grbView.PerformLayout()
        Me.grbOrderBy.ResumeLayout(False)
        Me.grbOrderBy.PerformLayout()
        CType(Me.TrackStatisticsBindingSourceVertical, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dataset11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackStatisticsBindingSourceHorizontal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents grpBottom As System.Windows.Forms.GroupBox
    Friend WithEvents Dataset11 As Dataset1
    Friend WithEvents TrackStatisticsBindingSourceVertical As System.Windows.Forms.BindingSource
    Friend WithEvents NumDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DefaultGridLayoutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridPrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridExportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents optMeasure As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents optType As System.Windows.Forms.RadioButton
    Friend WithEvents cmnSep0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GraphsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ExportDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdRefresh As System.Windows.Forms.Button
    Friend WithEvents optHorizontal As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents optVertical As System.Windows.Forms.RadioButton
    Friend WithEvents grbView As System.Windows.Forms.GroupBox
    Friend WithEvents grbOrderBy As System.Windows.Forms.GroupBox
    Friend WithEvents TrackStatisticsBindingSourceHorizontal As System.Windows.Forms.BindingSource
    Friend WithEvents SelectTrackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FindStartOnMapsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FindEndOnMapsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents grdTrackStatistics As DataGridViewPlus
End Class
