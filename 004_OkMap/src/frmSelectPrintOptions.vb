Imports System.Drawing.Printing

' The print options dialog that frmMap.mnuPrint opens (the tree has no file for it): page setup,
' fit to one page or print at a scale 1:N, and the title, date and page numbers printed on each
' page. Written from that caller, which reads the properties back after OK.
Friend Class frmSelectPrintOptions
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' Every control sits at a fixed pixel position inside the 392 by 237 client area set in New,
    ''' with no layout panel, so moving or adding a control means adjusting the others' coordinates
    ''' by hand.
    ''' </summary>
    Private WithEvents cmdPageSetup As New Button With {.Text = "Page setup...", .Location = New Point(12, 12), .Size = New Size(120, 25)}
    ''' <summary>
    ''' optFitToPage and optScale are both added straight to the form, so they form one radio group
    ''' and checking either one unchecks the other.
    ''' </summary>
    Private WithEvents optFitToPage As New RadioButton With {.Text = "Fit the map to one page", .Location = New Point(12, 50), .AutoSize = True}
    Private WithEvents optScale As New RadioButton With {.Text = "Print at scale  1 :", .Location = New Point(12, 76), .AutoSize = True}
    ''' <summary>
    ''' Minimum 1 keeps the scale denominator above zero. The ScalePrint setter clamps into this
    ''' range, so 0 becomes 1 and 250,000,000 becomes 100,000,000.
    ''' </summary>
    Private numScale As New NumericUpDown With {.Location = New Point(150, 74), .Width = 110, .Minimum = 1, .Maximum = 100000000, .ThousandsSeparator = True}
    Private WithEvents chkTitle As New CheckBox With {.Text = "Title", .Location = New Point(12, 112), .AutoSize = True}
    Private txtTitle As New TextBox With {.Location = New Point(150, 110), .Width = 230}
    Private chkDateTime As New CheckBox With {.Text = "Date and time", .Location = New Point(12, 138), .AutoSize = True}
    Private chkPageNumbers As New CheckBox With {.Text = "Page numbers", .Location = New Point(12, 164), .AutoSize = True}
    Private cmdOk As New Button With {.Text = "OK", .Location = New Point(224, 200), .Size = New Size(75, 25), .DialogResult = DialogResult.OK}
    Private cmdCancel As New Button With {.Text = "Cancel", .Location = New Point(305, 200), .Size = New Size(75, 25), .DialogResult = DialogResult.Cancel}

    ''' <summary>
    ''' The caller assigns these three before showing the dialog. cmdPageSetup_Click hands them to
    ''' the PageSetupDialog, which then works on the same objects the caller prints with.
    ''' </summary>
    Friend PrintDoc As PrintDocument
    Friend PageSettings As PageSettings
    Friend PrinterSettings As PrinterSettings

    Public Sub New()
        Text = My.Resources.Messages.Page
        FormBorderStyle = FormBorderStyle.FixedDialog
        MinimizeBox = False
        MaximizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(392, 237)
        Controls.AddRange(New Control() {cmdPageSetup, optFitToPage, optScale, numScale, chkTitle, txtTitle, chkDateTime, chkPageNumbers, cmdOk, cmdCancel})
        AcceptButton = cmdOk
        CancelButton = cmdCancel
        WinForm.FunctionsResolution.ResizeFormResolution(Me, 100)
        WinForm.FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)
    End Sub

    ''' <summary>
    ''' The getter reads only optFitToPage. The setter sets both buttons explicitly, so False always
    ''' selects the scale option, even when neither button was checked before.
    ''' </summary>
    Friend Property FitToPage As Boolean
        Get
            Return optFitToPage.Checked
        End Get
        Set(value As Boolean)
            optFitToPage.Checked = value
            optScale.Checked = Not value
        End Set
    End Property

    Friend Property ScalePrint As Double
        Get
            Return CDbl(numScale.Value)
        End Get
        Set(value As Double)
            ' The value is converted to Decimal and clamped to numScale's limits before it is
            ' assigned, so an out-of-range scale is pulled to the nearest limit instead of being
            ' rejected.
            numScale.Value = Math.Min(numScale.Maximum, Math.Max(numScale.Minimum, CDec(value)))
        End Set
    End Property

    Friend Property PrintTitleYN As Boolean
        Get
            Return chkTitle.Checked
        End Get
        Set(value As Boolean)
            chkTitle.Checked = value
        End Set
    End Property

    Friend Property Title As String
        Get
            Return txtTitle.Text
        End Get
        Set(value As String)
            txtTitle.Text = value
        End Set
    End Property

    Friend Property PrintDateTime As Boolean
        Get
            Return chkDateTime.Checked
        End Get
        Set(value As Boolean)
            chkDateTime.Checked = value
        End Set
    End Property

    Friend Property PrintPageNumbers As Boolean
        Get
            Return chkPageNumbers.Checked
        End Get
        Set(value As Boolean)
            chkPageNumbers.Checked = value
        End Set
    End Property

    ''' <summary>
    ''' The enabled states are set once here because CheckedChanged fires only on a change. For
    ''' example, if PrintTitleYN is left False, chkTitle never changes, and without this line
    ''' txtTitle would stay enabled while unchecked.
    ''' </summary>
    Private Sub frmSelectPrintOptions_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        numScale.Enabled = optScale.Checked
        txtTitle.Enabled = chkTitle.Checked
    End Sub

    ''' <summary>
    ''' Choosing fit to page unchecks optScale, which raises this event too, so this one handler
    ''' covers both directions.
    ''' </summary>
    Private Sub optScale_CheckedChanged(sender As Object, e As EventArgs) Handles optScale.CheckedChanged
        numScale.Enabled = optScale.Checked
    End Sub

    Private Sub chkTitle_CheckedChanged(sender As Object, e As EventArgs) Handles chkTitle.CheckedChanged
        txtTitle.Enabled = chkTitle.Checked
    End Sub

    ''' <summary>
    ''' The page setup dialog edits PageSettings and PrinterSettings in place, on the document
    ''' that will be printed.
    ''' </summary>
    Private Sub cmdPageSetup_Click(sender As Object, e As EventArgs) Handles cmdPageSetup.Click
        ' The Using block disposes the dialog. The result of ShowDialog is not checked; whatever
        ' the dialog changed is already in PageSettings and PrinterSettings.
        Using lDialog As New PageSetupDialog With {.Document = PrintDoc, .PageSettings = PageSettings, .PrinterSettings = PrinterSettings}
            lDialog.ShowDialog(Me)
        End Using
    End Sub

End Class
