' Composite date-time input built from a text box, a calendar button and an error provider. Value
' is the single source of truth: its setter rewrites the text through UpdateText and raises
' ValueChanged, while Format only changes how that text is rendered. Typed input is committed on
' Validating, which parses with the current culture and checks MinDate and MaxDate. On bad input
' it keeps focus and shows an error icon; otherwise it assigns Value. The calendar button opens a
' popup placed next to the control, and a selection made there replaces the date part while
' keeping the current time.
Imports System.Globalization

Public Class DateTimePickerPlus

#Region " Members "

    ''' <summary>
    ''' Evaluated when the control is created, so a new picker starts at its creation moment, not at
    ''' midnight.
    ''' </summary>
    Private mValue As Date = System.DateTime.Now
    Private mFormat As DateTimePickerPlusFormat = DateTimePickerPlusFormat.ShortDateLongTime

    Public Enum DateTimePickerPlusFormat
        [Short] = 0
        [Long] = 1
        Time = 2
        ShortDateLongTime = 3
        ' Shown as ShortDateLongTime, through the fallback in GetFormatString.
        DateTimeEuro = 4
        WithMiliSeconds = 5
    End Enum

    Public Event ValueChanged As System.EventHandler

#End Region

#Region " Properties & Ctor & Methods "

    ''' <summary>
    ''' Restituisce o imposta Value.
    ''' </summary>
    Public Property Value() As Date
        Get
            Return mValue
        End Get
        Set(ByVal Value As Date)
            ' Equal values return early, so assigning the same Date neither redraws the text nor
            ' raises ValueChanged; Validating on unchanged text therefore fires no event.
            If DateTime.Compare(mValue, Value) = 0 Then Exit Property
            mValue = Value
            ' The text is refreshed before the event, so handlers that read the text box see the
            ' new value.
            Call UpdateText()
            RaiseEvent ValueChanged(Me, EventArgs.Empty)
        End Set
    End Property
    ''' <summary>
    ''' Restituisce o imposta Format.
    ''' </summary>
    Public Property Format() As DateTimePickerPlusFormat
        Get
            Return mFormat
        End Get
        Set(ByVal Value As DateTimePickerPlusFormat)
            ' No equality check here: every assignment re-renders the text, and ValueChanged is
            ' not raised.
            mFormat = Value
            Call UpdateText()
        End Set
    End Property

    ''' <summary>
    ''' Checked only by the Validating handler; assigning Value directly is not range-checked.
    ''' </summary>
    Public Property MinDate As Date = DateTimePicker.MinimumDateTime
    Public Property MaxDate As Date = DateTimePicker.MaximumDateTime

    Public Property [Theme] As String

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        ' The error icon is attached to the calendar button, not the text box, and the negative
        ' padding shifts it from its default spot beside the button.
        Me.errValue.SetIconAlignment(Me.btnCalendar, ErrorIconAlignment.MiddleLeft)
        Me.errValue.SetIconPadding(Me.btnCalendar, -17)
        ' Renders the initial mValue, since the Value setter has not run yet.
        Call UpdateText()
    End Sub

#End Region

#Region " Update "

    ''' <summary>
    ''' Aggiorna la proprietà Text.
    ''' </summary>
    Private Sub UpdateText()
        ' Date parts follow the current culture, while the time parts added by GetFormatString use
        ' a fixed 24-hour pattern.
        Me.txtValue.Text = mValue.ToString(GetFormatString(), CultureInfo.CurrentCulture)
    End Sub
    ''' <summary>
    ''' Restituisce stringa di formattazione.
    ''' </summary>
    Private Function GetFormatString() As String
        Select Case mFormat
            Case DateTimePickerPlusFormat.Short : Return CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern
            Case DateTimePickerPlusFormat.Long : Return CultureInfo.CurrentCulture.DateTimeFormat.LongDatePattern
            Case DateTimePickerPlusFormat.Time : Return CultureInfo.CurrentCulture.DateTimeFormat.LongTimePattern
            ' Two spaces separate date and time: with ShortDatePattern "dd/MM/yyyy" this returns
            ' "dd/MM/yyyy  HH:mm:ss".
            Case DateTimePickerPlusFormat.ShortDateLongTime : Return CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern & "  HH:mm:ss"
            Case DateTimePickerPlusFormat.WithMiliSeconds : Return CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern & "  HH:mm:ss.fff"
            ' Reached by DateTimeEuro and by any integer cast to the enum that has no named value.
            Case Else : Return CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern & "  HH:mm:ss"
        End Select
    End Function

#End Region

#Region " Validating "

    Private Sub txtValue_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtValue.Validating
        Dim ValueTemp As DateTime
        ' Parsing uses the current culture without an exact pattern, so input need not match the
        ' displayed format.
        If DateTime.TryParse(Me.txtValue.Text, CultureInfo.CurrentCulture, Globalization.DateTimeStyles.None, ValueTemp) = False Then
            Me.errValue.SetError(Me.btnCalendar, My.Resources.Messages.ErrorDateTime)
            ' Cancelling keeps focus in the text box until the input is valid, and SelectAll lets
            ' the user type over it.
            e.Cancel = True
            Me.txtValue.SelectAll()
            Exit Sub
        End If
        ' Both bounds are inclusive: a value equal to MinDate or MaxDate passes.
        If ValueTemp < Me.MinDate OrElse ValueTemp > Me.MaxDate Then
            Me.errValue.SetError(Me.btnCalendar, My.Resources.Messages.ErrorDateTime)
            e.Cancel = True
            Me.txtValue.SelectAll()
            Exit Sub
        End If
        ' Goes through the setter, so ValueChanged fires only if the parsed value differs, and the
        ' text is reformatted to the current Format.
        Me.Value = ValueTemp
        ' The empty message clears any error icon left by an earlier failure.
        Me.errValue.SetError(Me.btnCalendar, String.Empty)
    End Sub

#End Region

    Private Sub btnCalendar_Click(sender As Object, e As EventArgs) Handles btnCalendar.Click

        Dim myfrmCustomCalendar As WinForm.frmCustomCalendar = New frmCustomCalendar([Theme])

        Dim screenPoint As Point = Me.PointToScreen(Point.Empty)
        Dim locationX As Integer = screenPoint.X
        ' The preferred spot is directly below the control, aligned with its left edge.
        Dim locationY As Integer = screenPoint.Y + Me.Height

        If locationX > (Screen.PrimaryScreen.Bounds.Size.Width - myfrmCustomCalendar.Width) Then
            ' Shifts left so that the popup's right edge meets the primary screen's right edge.
            locationX = Screen.PrimaryScreen.Bounds.Size.Width - myfrmCustomCalendar.Width
        End If
        If locationY > (Screen.PrimaryScreen.Bounds.Size.Height - myfrmCustomCalendar.Height) Then
            ' When there is no room below, the popup flips to sit above the control instead.
            locationY = screenPoint.Y - myfrmCustomCalendar.Height
        End If
        ' The final clamp keeps the top-left corner on screen when the popup is larger than the
        ' space left.
        If locationX < 0 Then
            locationX = 0
        End If
        If locationY < 0 Then
            locationY = 0
        End If

        myfrmCustomCalendar.FormLocation = New Point(locationX, locationY)

        ' Only the date goes to the popup; the time of day stays in Value.
        myfrmCustomCalendar.DateValue = Me.Value.Date
        AddHandler myfrmCustomCalendar.FormClosed,
            Sub()
                If myfrmCustomCalendar.DateHasBeenSelected = True Then
                    ' Adds back the previous time of day, so picking a day while Value holds 14:30
                    ' gives that day at 14:30. This goes through the setter and raises
                    ' ValueChanged when the day differs.
                    Me.Value = myfrmCustomCalendar.DateValue.Date.Add(Me.Value.TimeOfDay)
                End If
            End Sub
        ' Shown modeless and owned by this control; the FormClosed handler above applies the
        ' selection.
        myfrmCustomCalendar.Show(Me)

        If myfrmCustomCalendar.DateHasBeenSelected = True Then
            Me.Value = myfrmCustomCalendar.DateValue.Date.Add(Me.Value.TimeOfDay)
        End If

    End Sub

End Class
