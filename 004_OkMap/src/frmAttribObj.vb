' Shows a docked pop-up with an object's information text, plus either an open-file button or a
' label of one or more links, and a preview when the target loads as an image. The caller fills
' mObjInfo and mFileOrLink before the form loads. Load then builds the file or link controls and
' calls CheckImage, which grows the form again only when an image loads. Shown records the form
' position and which corner balloon pictures are visible, so the center check box can move the
' form to the screen center and later put both back. Any unexpected exception goes to
' App.FatalError and then ends the program.
Imports Cartography.FunctionsCoord
Imports ImgFreeimage.FunctionsFreeimage
Imports WinForm
Imports WinForm.FunctionsResolution
Imports WinForm.FunctionsTheme

Public Class frmAttribObj
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' Extra pixels added to the title and text heights when there is no file or link.
    ''' </summary>
    Private Const cDeltaPixel As Integer = 30

    Friend mGeoCoordRadMap As GeoCoordRad
    ''' <summary>
    ''' Set by the caller before the form loads; Load copies it into txtObjInfo.
    ''' </summary>
    Friend mObjInfo As String = ""
    ''' <summary>
    ''' Either a file path or one or more links separated by '|'; an empty value shrinks the form to
    ''' the text only.
    ''' </summary>
    Friend mFileOrLink As String = ""

    ''' <summary>
    ''' Set only after CheckImage has loaded the target as a picture; picImage_Click checks it.
    ''' </summary>
    Private mIsImage As Boolean = False
    ''' <summary>
    ''' Position captured in Shown and restored when the center box is unchecked.
    ''' </summary>
    Private mLocation As Point

    ''' <summary>
    ''' These four flags keep the corner balloon visibility from Shown, because centering hides
    ''' every corner picture.
    ''' </summary>
    Private mPicImageTopLeft As Boolean
    Private mPicImageTopRight As Boolean
    Private mPicImageBottomLeft As Boolean
    Private mPicImageBottomRight As Boolean

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        ResizeFormResolution(Me, 100)
        LoadTheme(Me, App.gPreferences.general.theme)

    End Sub

    Private Sub frm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            'Links
            lnkLink.Visible = False
            'Commands
            cmdOpenFile.Visible = False
            'Image
            mIsImage = False
            picImage.Visible = False
            ' The picture box starts hidden, so its height is removed here; CheckImage adds it
            ' back only on success.
            Me.Height -= picImage.Height
            'Height
            If mFileOrLink = "" Then Me.Height = (lblTitle.Height + txtObjInfo.Height + cDeltaPixel)
            'info
            txtObjInfo.Text = mObjInfo
            txtObjInfo.SelectionLength = 0
            'link o file
            If Not IsNothing(App.IsExistentFile(mFileOrLink)) Then
                cmdOpenFile.Visible = True
            Else
                lnkLink.Visible = True
                lnkLink.Links.Clear()
                lnkLink.Text = My.Resources.Messages.VisitLink
                'crea label
                Dim lStrArr() As String = mFileOrLink.Split("|"c)
                ' A single link covers the whole label text.
                If lStrArr.Length = 1 Then
                    lnkLink.Links.Add(0, lnkLink.Text.Length, lStrArr(0))
                Else
                    ' Each link gets a number appended after a space, and each link area skips
                    ' that space; with a 10-character label and three links, the areas start at
                    ' 11, 13 and 15, each 1 long.
                    Dim lLinkStart As Integer = lnkLink.Text.Length
                    For i As Integer = 0 To lStrArr.Length - 1
                        Dim lStrNo As String = CStr(i + 1)
                        lnkLink.Text += " " & lStrNo
                        lnkLink.Links.Add(lLinkStart + 1, lStrNo.Length, lStrArr(i))
                        lLinkStart += (1 + lStrNo.Length)
                    Next
                End If
            End If
            'controlla se è un'immagine
            CheckImage(mFileOrLink)

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try
            'posizione originale
            mLocation = Me.Location

            mPicImageTopLeft = picImageTopLeft.Visible
            mPicImageTopRight = picImageTopRight.Visible
            mPicImageBottomLeft = picImageBottomLeft.Visible
            mPicImageBottomRight = picImageBottomRight.Visible

            ' The center balloon is always themed, while the corner ones are themed only if they
            ' were visible at Shown.
            picImageCenter.Image = App.ThemeBalloonImage(picImageCenter.Image, App.gPreferences.general.theme)
            If mPicImageTopLeft Then picImageTopLeft.Image = App.ThemeBalloonImage(picImageTopLeft.Image, App.gPreferences.general.theme)
            If mPicImageTopRight Then picImageTopRight.Image = App.ThemeBalloonImage(picImageTopRight.Image, App.gPreferences.general.theme)
            If mPicImageBottomLeft Then picImageBottomLeft.Image = App.ThemeBalloonImage(picImageBottomLeft.Image, App.gPreferences.general.theme)
            If mPicImageBottomRight Then picImageBottomRight.Image = App.ThemeBalloonImage(picImageBottomRight.Image, App.gPreferences.general.theme)
            chkCenter.Text = My.Resources.Messages.BtnCenter

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub CheckImage(ByVal lFile As String)
        Try
            'load image
            Dim lImg As ImgFreeimage.ImgFreeimage
            Try
                ' A failed load means the target is not an image, so the method leaves quietly and
                ' the preview stays hidden.
                lImg = New ImgFreeimage.ImgFreeimage(lFile)
            Catch ex As Exception
                'not a valid image
                Exit Sub
            End Try
            'resize
            Dim lRsizeX As Double = picImage.Width / lImg.GetSize.Width
            Dim lResizeY As Double = picImage.Height / lImg.GetSize.Height
            ' The smaller ratio fits the image inside the box and keeps its aspect; for a 200x150
            ' box and an 800x400 image, the ratios are 0.25 and 0.375, so 25% gives 200x100.
            Dim lScale As Double = Math.Min(lRsizeX, lResizeY)
            lImg.Rescale(lScale * 100, ImageFilter.BiCubic)
            'get bitmap
            Dim lBmp As Bitmap
            ' Read after the rescale, so GetSize returns the new size; the bitmap is kept after
            ' the image object is disposed.
            lBmp = lImg.GetBitmap(New Rectangle(0, 0, lImg.GetSize.Width, lImg.GetSize.Height))
            lImg.Dispose()
            'set image
            picImage.Image = lBmp
            mIsImage = True
            picImage.Visible = True
            Me.Height += picImage.Height

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub lnkLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkLink.LinkClicked
        Try
            'visited
            lnkLink.Links(lnkLink.Links.IndexOf(e.Link)).Visited = True
            'open link or file
            Dim lError As String = App.OpenLinkFile(e.Link.LinkData.ToString, App.gPreferences.photo.openWith)
            ' An empty result means the open worked; otherwise it is the message to show.
            If lError <> "" Then
                MessageBox.Show(lError, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Try
            Me.Close()

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdOpenFile_Click(sender As Object, e As EventArgs) Handles cmdOpenFile.Click
        Try
            'open file
            Dim lError As String = App.OpenLinkFile(mFileOrLink, App.gPreferences.photo.openWith)
            If lError <> "" Then
                MessageBox.Show(lError, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub picImage_Click(sender As Object, e As EventArgs) Handles picImage.Click
        Try
            ' Only a loaded preview opens the file's properties.
            If mIsImage = True AndAlso mFileOrLink <> "" Then App.ShowFileProperties(mFileOrLink)

        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub chkCenter_CheckedChanged(sender As Object, e As EventArgs) Handles chkCenter.CheckedChanged
        If chkCenter.Checked = True Then
            ' Centers the form inside the primary screen's working area, which excludes the
            ' taskbar.
            Me.Location = New Point(Screen.PrimaryScreen.WorkingArea.X + CInt((Screen.PrimaryScreen.WorkingArea.Size.Width - Me.Size.Width) / 2), Screen.PrimaryScreen.WorkingArea.Y + CInt((Screen.PrimaryScreen.WorkingArea.Size.Height - Me.Size.Height) / 2))
            picImageCenter.Visible = True
            picImageTopLeft.Visible = False
            picImageTopRight.Visible = False
            picImageBottomLeft.Visible = False
            picImageBottomRight.Visible = False
            chkCenter.Text = My.Resources.Messages.BtnRestore
        Else
            ' Puts back the position and corner visibility recorded in Shown.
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
