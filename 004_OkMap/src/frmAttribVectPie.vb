' A form that can move itself to the centre of the primary screen's working area and back to where
' it first appeared. On Shown it records the form's location and which of the four corner images
' are visible, then themes the centre image and only the visible corner images. Clearing the
' checkbox restores that record, so Shown must run before the checkbox is first toggled. Any error
' while showing is reported as fatal and the process ends.
#Region "Imports statements"
Imports System.Windows.Forms

Imports WeifenLuo.WinFormsUI.Docking
#End Region

Public Class frmAttribVectPie

#Region "private members"
    ''' <summary>
    ''' Location recorded at Shown. It stays at the default Point if the checkbox changes before
    ''' Shown.
    ''' </summary>
    Private mLocation As Point
    ''' <summary>
    ''' These four flags hold each corner image's visibility at Shown, because centring hides every
    ''' corner image and restoring needs the earlier state.
    ''' </summary>
    Private mPicImageTopLeft As Boolean
    Private mPicImageTopRight As Boolean
    Private mPicImageBottomLeft As Boolean
    Private mPicImageBottomRight As Boolean

#End Region

#Region "Init"

    Public Sub New()

        ' Scaling and theming run after InitializeComponent because they act on the controls it
        ' creates.
        Me.InitializeComponent()
        WinForm.FunctionsResolution.ResizeFormResolution(Me, 100)
        WinForm.FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)
    End Sub

#End Region

    Private Sub frm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Try
            mLocation = Me.Location
            mPicImageTopLeft = picImageTopLeft.Visible
            mPicImageTopRight = picImageTopRight.Visible
            mPicImageBottomLeft = picImageBottomLeft.Visible
            mPicImageBottomRight = picImageBottomRight.Visible

            'Theme
            picImageCenter.Image = App.ThemeBalloonImage(picImageCenter.Image, App.gPreferences.general.theme)
            ' Corner images hidden at Shown are not themed. Restoring gives them back their
            ' recorded False, so they are never displayed.
            If mPicImageTopLeft = True Then
                picImageTopLeft.Image = App.ThemeBalloonImage(picImageTopLeft.Image, App.gPreferences.general.theme)
            End If
            If mPicImageTopRight = True Then
                picImageTopRight.Image = App.ThemeBalloonImage(picImageTopRight.Image, App.gPreferences.general.theme)
            End If
            If mPicImageBottomLeft = True Then
                picImageBottomLeft.Image = App.ThemeBalloonImage(picImageBottomLeft.Image, App.gPreferences.general.theme)
            End If
            If mPicImageBottomRight = True Then
                picImageBottomRight.Image = App.ThemeBalloonImage(picImageBottomRight.Image, App.gPreferences.general.theme)
            End If
            chkCenter.Text = My.Resources.Messages.BtnCenter
        Catch ex As Exception
            ' The End statement stops the process after the report, so no half-themed form stays
            ' open.
            App.FatalError(New WinForm.ErrorMessage(ex))
            End
        End Try
    End Sub


    Private Sub chkCenter_CheckedChanged(sender As Object, e As EventArgs) Handles chkCenter.CheckedChanged
        If chkCenter.Checked = True Then
            ' Centres within the working area, offset by its origin, e.g. 0 + (1920 - 400) / 2 = 760.
            Me.Location = New Point(Screen.PrimaryScreen.WorkingArea.X + CInt((Screen.PrimaryScreen.WorkingArea.Size.Width - Me.Size.Width) / 2), Screen.PrimaryScreen.WorkingArea.Y + CInt((Screen.PrimaryScreen.WorkingArea.Size.Height - Me.Size.Height) / 2))
            ' While centred, only the centre image is shown.
            picImageCenter.Visible = True
            picImageTopLeft.Visible = False
            picImageTopRight.Visible = False
            picImageBottomLeft.Visible = False
            picImageBottomRight.Visible = False
            chkCenter.Text = My.Resources.Messages.BtnRestore
        Else
            ' Corner visibility comes from the Shown record, not from the state just before
            ' centring.
            Me.Location = mLocation
            picImageCenter.Visible = False
            picImageTopLeft.Visible = mPicImageTopLeft
            picImageTopRight.Visible = mPicImageTopRight
            picImageBottomLeft.Visible = mPicImageBottomLeft
            picImageBottomRight.Visible = mPicImageBottomRight
            chkCenter.Text = My.Resources.Messages.BtnCenter
        End If
    End Sub

End Class
