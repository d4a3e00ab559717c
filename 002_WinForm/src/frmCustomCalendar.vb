''' <summary>
''' Drop-down calendar of DateTimePickerPlus and DataGridViewCustomCalendarEditingControl. The caller
''' sets FormLocation and DateValue, shows it, and after it closes reads DateValue when
''' DateHasBeenSelected is True. Clicking elsewhere or Esc closes it without a choice.
''' </summary>
Public Class frmCustomCalendar

    Private mDateValue As Date = Date.Today
    Private mDateHasBeenSelected As Boolean = False
    Private mFormLocation As Point

    Public Sub New(ByVal theme As String)
        InitializeComponent()
        ' The size is known before the form is shown, so callers can keep it inside the screen.
        Me.ClientSize = calDate.Size
        FunctionsTheme.LoadTheme(Me, theme)
    End Sub

    <System.ComponentModel.Description("La data mostrata e quella scelta")>
    Public Property DateValue As Date
        Get
            Return mDateValue
        End Get
        Set(value As Date)
            mDateValue = value
            calDate.SetDate(value)
        End Set
    End Property

    <System.ComponentModel.Description("Indica se l'utente ha scelto una data")>
    Public ReadOnly Property DateHasBeenSelected As Boolean
        Get
            Return mDateHasBeenSelected
        End Get
    End Property

    <System.ComponentModel.Description("Posizione della form sullo schermo")>
    Public Property FormLocation As Point
        Get
            Return mFormLocation
        End Get
        Set(value As Point)
            mFormLocation = value
        End Set
    End Property

    Private Sub frmCustomCalendar_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Location = mFormLocation
    End Sub

    Private Sub calDate_DateSelected(sender As Object, e As DateRangeEventArgs) Handles calDate.DateSelected
        mDateValue = e.Start
        mDateHasBeenSelected = True
        Me.Close()
    End Sub

    Private Sub frmCustomCalendar_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        ' Deactivate also comes while the form is closing after a choice.
        If Not Me.IsDisposed AndAlso Not Me.Disposing Then Me.Close()
    End Sub

    Private Sub frmCustomCalendar_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

End Class
