''' <summary>
''' This only holds values. Nothing here keeps Size, ContentType and Extension consistent with each
''' other. LastAccess and Size start at 0.
''' </summary>
Public Class TileCacheEntry

#Region "Membri privati"

    ''' <summary>
    ''' Ultimo accesso.
    ''' </summary>
    Private _LastAccess As Long

    ''' <summary>
    ''' Dimensione in byte.
    ''' </summary>
    Private _Size As Long

    ''' <summary>
    ''' ContentType, esempio:
    '''		image/png
    '''		image/gif
    '''		image/jpg | image/jpeg
    ''' </summary>
    Private _ContentType As String

    ''' <summary>
    ''' Nome dell'estensione dell'immagine.
    ''' </summary>
    Private _Extension As String

#End Region

#Region "Constructor"

    Public Sub New()
        ' New entries default to image/png. Extension is not derived from ContentType and stays
        ' Nothing until it is set.
        ContentType = "image/png"
    End Sub

#End Region

#Region "Proprietà"

    ''' <summary>
    ''' Gets or sets ultimo accesso.
    ''' </summary>
    Public Property LastAccess() As Long
        Get
            Return _LastAccess
        End Get
        Set(ByVal Value As Long)
            _LastAccess = Value
        End Set
    End Property


    ''' <summary>
    ''' Gets or sets dimensione in byte.
    ''' </summary>
    Public Property Size() As Long
        Get
            Return _Size
        End Get
        Set(ByVal Value As Long)
            _Size = Value
        End Set
    End Property


    ''' <summary>
    ''' Gets or sets ContentType, esempio:
    '''		image/png
    '''		image/gif
    '''		image/jpg | image/jpeg
    ''' </summary>
    Public Property ContentType() As String
        Get
            Return _ContentType
        End Get
        Set(ByVal Value As String)
            _ContentType = Value
        End Set
    End Property


    ''' <summary>
    ''' Gets or sets nome dell'estensione dell'immagine.
    ''' </summary>
    Public Property Extension() As String
        Get
            Return _Extension
        End Get
        Set(ByVal Value As String)
            _Extension = Value
        End Set
    End Property

#End Region

End Class
