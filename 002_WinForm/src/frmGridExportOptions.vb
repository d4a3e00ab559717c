''' <summary>
''' A modal dialog where the user picks which grid columns to export, a title, all or selected rows,
''' and CSV or HTML format. The caller sets AvailableFields and ExportFormat before showing the
''' form. The Load handler then fills the checklist with every field checked and selects the
''' matching format option. On accept, the checked format option is written back to the format field
''' and the dialog returns OK, after which the caller reads the properties. AvailableFields reads
''' back only the checked column names, not the list it was given.
''' </summary>
Public Class frmGridExportOptions

#Region "Members"
    ''' <summary>
    ''' Must be assigned through AvailableFields before the form loads, because the Load handler
    ''' loops over it and a For Each over Nothing throws.
    ''' </summary>
    Private mAvailableFields As List(Of String)
    Private mExportFormat As DataGridViewPlus.ExportFormatType
#End Region

#Region "Constructor"

    ''' <summary>
    ''' Constructor
    ''' </summary>
    Public Sub New(ByVal scalePercent As Integer, ByVal theme As String)

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()

        ' ridimensiona form in base alla risoluzione
        FunctionsResolution.ResizeFormResolution(Me, scalePercent)

        ' Gestione tema interfaccia
        FunctionsTheme.LoadTheme(Me, theme)

    End Sub


#End Region

#Region "Properties"
    ''' <summary>
    ''' Get, Set the colums from which you print
    ''' </summary>
    Public Property AvailableFields() As List(Of String)
        Get
            ' Builds a new list from the checked items in display order, so a column the user
            ' unchecks is left out of the result.
            Dim fieldsReturned As New List(Of String)
            For Each columnSelected As Object In Me.chkGridColumn.CheckedItems
                fieldsReturned.Add(columnSelected.ToString())
            Next
            Return fieldsReturned
        End Get
        Set(ByVal values As List(Of String))
            mAvailableFields = values
        End Set
    End Property
    ''' <summary>
    ''' Format of export
    ''' </summary>
    Public Property ExportFormat() As DataGridViewPlus.ExportFormatType
        Get
            Return mExportFormat
        End Get
        Set(ByVal value As DataGridViewPlus.ExportFormatType)
            mExportFormat = value
        End Set
    End Property
    ''' <summary>
    ''' Get, Set the title of the document to be printed
    ''' </summary>
    Public Property GridTitle As String
        Get
            Return Me.txtTitle.Text
        End Get
        Set(ByVal value As String)
            Me.txtTitle.Text = value
        End Set
    End Property
    ''' <summary>
    ''' Get, Set to see all row or only selected rows
    ''' </summary>
    Public Property AllRows As Boolean
        Get
            Return Me.optAllRows.Checked
        End Get
        Set(ByVal value As Boolean)
            Me.optAllRows.Checked = value
            ' Both options are set so exactly one matches the value; for example, False checks the
            ' selected-rows option.
            Me.optSelectedRows.Checked = Not value
        End Set
    End Property
#End Region

#Region "Private Members"
    Private Sub frmGridExportOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        For Each field As String In mAvailableFields
            Me.chkGridColumn.Items.Add(field, True)
        Next
        ' A format other than Csv or Html leaves both options in their designer state.
        Select Case Me.mExportFormat
            Case DataGridViewPlus.ExportFormatType.Csv
                Me.optCsv.Checked = True
            Case DataGridViewPlus.ExportFormatType.Html
                Me.optHtml.Checked = True
        End Select
    End Sub

    Private Sub cmdSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectAll.Click
        Dim i As Integer
        For i = 0 To Me.chkGridColumn.Items.Count - 1
            Me.chkGridColumn.SetItemCheckState(i, CheckState.Checked)
        Next
    End Sub

    Private Sub cmdUnselectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUnselectAll.Click
        Dim i As Integer
        For i = 0 To Me.chkGridColumn.Items.Count - 1
            Me.chkGridColumn.SetItemCheckState(i, CheckState.Unchecked)
        Next
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmdAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAccept.Click
        ' If neither option is checked, mExportFormat keeps the value the caller set.
        If Me.optHtml.Checked Then
            mExportFormat = DataGridViewPlus.ExportFormatType.Html
        End If

        If Me.optCsv.Checked Then
            mExportFormat = DataGridViewPlus.ExportFormatType.Csv
        End If

        ' Setting DialogResult before Close makes ShowDialog return OK, which tells the caller to
        ' read the chosen options.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

#End Region
End Class
