''' <summary>
''' Tool window of PictureBoxPlus that shows the pixels around the mouse enlarged in picLens. The
''' picture box draws into picLens itself; this form only carries the theme and the layout.
''' </summary>
Friend Class frmPictureBoxPlusLens

    Sub New(ByVal theme As String)

        ' Must be set before LoadTheme below, which reads it through the Theme property.
        mTheme = theme
        InitializeComponent()

        InitializeMyComponent()

        FunctionsTheme.LoadTheme(Me, Me.Theme)
    End Sub

    Public Sub InitializeMyComponent()
        ' As in frmPictureBoxPlusThumbnail: double buffering without a separate background erase.
        Me.SetStyle(ControlStyles.DoubleBuffer, True)
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        Me.SetStyle(ControlStyles.UserPaint, True)
        Me.UpdateStyles()
    End Sub

    Private mTheme As String

    Public Property Theme() As String
        Get
            Return mTheme
        End Get
        Set(ByVal Value As String)
            mTheme = Value
        End Set
    End Property

End Class
