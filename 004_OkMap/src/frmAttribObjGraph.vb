' Shows a dialog with object information text, a center balloon picture and up to four corner
' balloon pictures. When the form is first shown, it records the form's location and which corner
' pictures are visible, then applies the theme to the images. A check box switches between two
' states: the form centered on the primary screen with only the center picture visible, or the
' recorded location and corner visibility restored. Exceptions in the load, shown and cancel
' handlers are reported as fatal and end the application.
Imports System.Windows.Forms
Imports WeifenLuo.WinFormsUI.Docking

Public Class frmAttribObjGraph

#Region "Private members"
   ''' <summary>
   ''' The caller must set this before the form loads, because Load copies it into the text box only
   ''' once.
   ''' </summary>
   Friend mObjInfo As String = ""
   ''' <summary>
   ''' These fields hold a snapshot taken in Shown, which the check box handler uses to undo
   ''' centering.
   ''' </summary>
   Private mLocation As Point
   Private mPicImageTopLeft As Boolean
   Private mPicImageTopRight As Boolean
   Private mPicImageBottomLeft As Boolean
   Private mPicImageBottomRight As Boolean
#End Region

#Region "Form"
   Public Sub New()

      ' Cet appel est requis par le concepteur.
      InitializeComponent()

      ' Ajoutez du code d'initialisation après l'appel de InitializeComponent().
      WinForm.FunctionsResolution.ResizeFormResolution(Me, 100)
      WinForm.FunctionsTheme.LoadTheme(Me, App.gPreferences.general.theme)
   End Sub

   Private Sub frmAttribObjGraph_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
      Try
         txtObjInfo.Text = mObjInfo
         txtObjInfo.SelectionLength = 0
      Catch ex As Exception
         App.FatalError(New WinForm.ErrorMessage(ex))
         End
      End Try
   End Sub

   Private Sub frm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
      Try
         ' Keep initial location
         mLocation = Me.Location
         ' Visibility is captured before centering can hide the corner pictures, so that restoring
         ' brings back the designer state.
         mPicImageTopLeft = picImageTopLeft.Visible
         mPicImageTopRight = picImageTopRight.Visible
         mPicImageBottomLeft = picImageBottomLeft.Visible
         mPicImageBottomRight = picImageBottomRight.Visible

         picImageCenter.Image = App.ThemeBalloonImage(picImageCenter.Image, App.gPreferences.general.theme)
         ' Only the corner pictures that are visible get the themed image.
         If mPicImageTopLeft Then picImageTopLeft.Image = App.ThemeBalloonImage(picImageTopLeft.Image, App.gPreferences.general.theme)
         If mPicImageTopRight Then picImageTopRight.Image = App.ThemeBalloonImage(picImageTopRight.Image, App.gPreferences.general.theme)
         If mPicImageBottomLeft Then picImageBottomLeft.Image = App.ThemeBalloonImage(picImageBottomLeft.Image, App.gPreferences.general.theme)
         If mPicImageBottomRight Then picImageBottomRight.Image = App.ThemeBalloonImage(picImageBottomRight.Image, App.gPreferences.general.theme)

         chkCenter.Text = My.Resources.Messages.BtnCenter
      Catch ex As Exception
         App.FatalError(New WinForm.ErrorMessage(ex))
         End
      End Try

   End Sub

   Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
      Try
         Me.Close()
      Catch ex As Exception
         App.FatalError(New WinForm.ErrorMessage(ex))
         End
      End Try
   End Sub

   Private Sub chkCenter_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkCenter.CheckedChanged
      If chkCenter.Checked Then
         ' For a work area at X 0 that is 1920 wide and a form 401 wide, (1920-401)/2 is 759.5,
         ' which CInt rounds to 760.
         Me.Location = New Point(Screen.PrimaryScreen.WorkingArea.X + CInt((Screen.PrimaryScreen.WorkingArea.Size.Width - Me.Size.Width) / 2), Screen.PrimaryScreen.WorkingArea.Y + CInt((Screen.PrimaryScreen.WorkingArea.Size.Height - Me.Size.Height) / 2))
         picImageCenter.Visible = True
         picImageTopLeft.Visible = False
         picImageTopRight.Visible = False
         picImageBottomLeft.Visible = False
         picImageBottomRight.Visible = False
         chkCenter.Text = My.Resources.Messages.BtnRestore
      Else
         ' This relies on Shown having already filled the snapshot fields.
         Me.Location = mLocation
         picImageCenter.Visible = False
         picImageTopLeft.Visible = mPicImageTopLeft
         picImageTopRight.Visible = mPicImageTopRight
         picImageBottomLeft.Visible = mPicImageBottomLeft
         picImageBottomRight.Visible = mPicImageBottomRight
         chkCenter.Text = My.Resources.Messages.BtnCenter
      End If
   End Sub

#End Region

End Class
