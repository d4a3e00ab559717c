Imports WinForm.ErrorMessage
Imports WinForm.FunctionsResolution
Imports WinForm.FunctionsTheme

Partial Public Class frmAttribGenerate

    'variabili private
    Dim mLocation As Point
    ''' <summary>
    ''' Corner visibility as it was at Shown, read back when chkCenter is unchecked.
    ''' </summary>
    Dim mPicImageTopLeft As Boolean
    Dim mPicImageTopRight As Boolean
    Dim mPicImageBottomLeft As Boolean
    Dim mPicImageBottomRight As Boolean

#Region "Inizializzazione"

    ''' <summary>
    ''' Costruttore
    ''' </summary>
    Public Sub New()

        'inizializzazione form
        InitializeComponent()

        'ridisegno risoluzione utente
        ResizeFormResolution(Me, 100)

        'impono il tema del programma
        LoadTheme(Me, App.gPreferences.general.theme)

    End Sub

#End Region

#Region "Gestione eventi form"

    ''' <summary>
    ''' Form show
    ''' </summary>
    Private Sub frm_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        'inizio
        Try

            'posizione e puntini attuali del form
            mLocation = Me.Location
            ' Captured in Shown, before chkCenter can move the form or hide any corner, so
            ' unchecking restores this state and not the centred one.
            mPicImageTopLeft = Me.picImageTopLeft.Visible
            mPicImageTopRight = Me.picImageTopRight.Visible
            mPicImageBottomLeft = Me.picImageBottomLeft.Visible
            mPicImageBottomRight = Me.picImageBottomRight.Visible

            'imposta il colore delle stanghette per la riconoscibilita
            Me.picImageCenter.Image = ThemeBalloonImage(Me.picImageCenter.Image, gPreferences.general.theme)
            ' Only corners visible at Shown get the theme colour; a hidden corner is never shown
            ' again, because unchecking restores these saved flags.
            If mPicImageTopLeft Then Me.picImageTopLeft.Image = ThemeBalloonImage(Me.picImageTopLeft.Image, gPreferences.general.theme)
            If mPicImageTopRight Then Me.picImageTopRight.Image = ThemeBalloonImage(Me.picImageTopRight.Image, gPreferences.general.theme)
            If mPicImageBottomLeft Then Me.picImageBottomLeft.Image = ThemeBalloonImage(Me.picImageBottomLeft.Image, gPreferences.general.theme)
            If mPicImageBottomRight Then Me.picImageBottomRight.Image = ThemeBalloonImage(Me.picImageBottomRight.Image, gPreferences.general.theme)

            'testo check
            chkCenter.Text = My.Resources.Messages.BtnCenter

        Catch ex As Exception

            'visualizzo l'errore
            FatalError(New WinForm.ErrorMessage(ex))
            End

        End Try

    End Sub

#End Region

#Region "Check box"

    ''' <summary>
    ''' Checked centres the form, for example a 1920x1040 working area and a 400x300 form give (760,
    ''' 370).
    ''' </summary>
    Private Sub chkCenter_CheckedChanged(sender As Object, e As EventArgs) Handles chkCenter.CheckedChanged

        'modifico posizione
        If chkCenter.Checked = True Then

            'mi centro in primary screen
            Me.Location = New Point(Screen.PrimaryScreen.WorkingArea.X + CInt((Screen.PrimaryScreen.WorkingArea.Size.Width - Me.Size.Width) / 2), Screen.PrimaryScreen.WorkingArea.Y + CInt((Screen.PrimaryScreen.WorkingArea.Size.Height - Me.Size.Height) / 2))

            'nascondo tutti i puntini cardinali e visualizzo solo il centro
            Me.picImageCenter.Visible = True
            Me.picImageTopLeft.Visible = False
            Me.picImageTopRight.Visible = False
            Me.picImageBottomLeft.Visible = False
            Me.picImageBottomRight.Visible = False

            'cambio testo check
            chkCenter.Text = My.Resources.Messages.BtnRestore

        Else

            'ripristino la sua posizione originale
            Me.Location = mLocation

            'nascondo il centro e ripristino i puntini cardinali
            Me.picImageCenter.Visible = False
            ' Restored from the saved flags, not set to True, so corners hidden at Shown stay
            ' hidden.
            Me.picImageTopLeft.Visible = mPicImageTopLeft
            Me.picImageTopRight.Visible = mPicImageTopRight
            Me.picImageBottomLeft.Visible = mPicImageBottomLeft
            Me.picImageBottomRight.Visible = mPicImageBottomRight

            'cambio testo check
            chkCenter.Text = My.Resources.Messages.BtnCenter

        End If

    End Sub

#End Region

End Class
