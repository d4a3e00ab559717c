' A form that stores a theme name, switches on double-buffered custom painting, and then loads the
' named theme onto itself.
Imports FreeImageAPI
Imports System.Windows.Forms.ComponentModel.Com2Interop
Imports WeifenLuo.WinFormsUI.Docking

Friend Class frmPictureBoxPlusThumbnail
    Inherits FormPlus

    Sub New(ByVal theme As String)

        ' This is stored first because LoadTheme below reads it back through the Theme property.
        mTheme = theme
        ' 此调用是设计器所必需的。
        InitializeComponent()

        InitializeMyComponent()

        '加载字典语言和主题
        FunctionsTheme.LoadTheme(Me, Me.Theme)
    End Sub

    Public Sub InitializeMyComponent()
        Me.SetStyle(ControlStyles.DoubleBuffer, True)
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        Me.SetStyle(ControlStyles.UserPaint, True)
        Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        ' Applies the styles set above so that all painting is double buffered.
        Me.UpdateStyles()
    End Sub

    Private mTheme As String

    Public Property Theme() As String
        Get
            Return mTheme
        End Get
        Set(ByVal Value As String)
            ' This only stores the name; the theme is not reloaded here.
            mTheme = Value
        End Set
    End Property

End Class
