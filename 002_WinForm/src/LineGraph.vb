' Draws a line or curve chart of data points into an off-screen buffer and copies that buffer onto
' the control on each paint, so the picture stays until it is rebuilt. InitializeGraphSheet must
' run first: it allocates a buffer sized to the control, paints the gradient, title, grid, scale
' labels and zero line, and stores the pixel-per-step scales and the initialized flag that the
' drawing and export calls check. Each DrawGraph call then maps one series from data units to
' pixels with those scales, draws it over the sheet, and appends circular hit areas for its
' points. It can also write each point's comment at an angle above the plot. Mouse moves are
' tested against the collected areas to raise MouseMovePoint and, when AutoInfo is on, to show the
' point's tip in a label whose clicks raise MouseDownLabel. GetImage, ClipboardImage and SaveImage
' replay the same paint into a new bitmap.
Imports System.Drawing.Drawing2D
Imports System.ComponentModel

Partial Public Class LineGraph

    ''' <summary>
    ''' Chooses in InternalDrawGraph between a smoothed curve through the points (Curve) and
    ''' straight segments between them (any other value).
    ''' </summary>
    Public Enum PlotType
        LineGraph
        Curve
    End Enum
    ''' <summary>
    ''' Minutes makes scale labels show as hours:minutes and makes the automatic label margins
    ''' measure the sample text "00:00" instead of the axis maximum.
    ''' </summary>
    Public Enum MeasureUnit
        Number
        Minutes
    End Enum
    ''' <summary>
    ''' One input point: point is in data units, not pixels. tip becomes the hover text of the
    ''' point's hit area, and comment is written at an angle in the band above the plot.
    ''' </summary>
    Public Structure PointType
        Public point As PointF
        Public tip As String
        Public comment As String
    End Structure

    ' Variabili private (utilizzate dalle relative proprietà) ----------------------------------------
    Private mGradientTopColor As Color = Color.FromArgb(135, 206, 250)
    ''' <summary>
    ''' Top and bottom colours of the vertical background gradient painted by InitializeGraphSheet.
    ''' </summary>
    Private mGradientBottomColor As Color = Color.FromArgb(244, 164, 96)
    Private mTitle As String = "Title"
    Private mTitleFont As Font = New Font("Arial", 10)
    Private mTitleColor As Color = Color.Black
    Private mGridColor As Color = Color.FromArgb(0, 100, 0)
    Private mGridLineWidth As Single = 1
    Private mUnitFont As Font = New Font("Arial", 8)
    Private mUnitColor As Color = Color.FromArgb(0, 100, 0)
    Private mZeroLineColor As Color = Color.FromArgb(0, 100, 0)
    Private mZeroLineWidth As Single = 1.0
    Private mCommentsLineColor As Color = Color.Black
    Private mCommentsLineWidth As Single = 2.0
    Private mCommentsFont As Font = New Font("Arial", 8)
    Private mCommentsColor As Color = Color.Black
    ''' <summary>
    ''' Number of text lines allowed per comment; it multiplies the measured text height to size the
    ''' comment box and to place it above the plot.
    ''' </summary>
    Private mCommentsRows As Integer = 1
    Private mXMeasureUnit As MeasureUnit
    Private mYMeasureUnit As MeasureUnit
    ''' <summary>
    ''' Step size of each axis in data units; the grid draws one line per step between the axis
    ''' minimum and maximum.
    ''' </summary>
    Private mXScaleUnits As Integer = 1
    Private mYScaleUnits As Integer = 1
    Private mXScaleMin As Long = 0
    Private mYScaleMin As Long = 0
    ''' <summary>
    ''' With these defaults each axis spans 0 to 3 in steps of 1, which gives three steps and four
    ''' grid lines per axis.
    ''' </summary>
    Private mXScaleMax As Long = 3
    Private mYScaleMax As Long = 3
    ''' <summary>
    ''' Starts at 0 with its auto flag set, so the first initialization replaces it with the
    ''' measured title height.
    ''' </summary>
    Private mMarginTitle As Integer = 0
    ''' <summary>
    ''' Height in pixels of the band between the title and the plot where comments are written; at 0
    ''' no comments are drawn.
    ''' </summary>
    Private mMarginComments As Integer = 60
    Private mMarginTop As Integer = 10
    Private mMarginRight As Integer = 10
    Private mMarginBottom As Integer = 10
    Private mMarginLeft As Integer = 10
    ''' <summary>
    ''' Space reserved for the Y scale labels (left) and the X scale labels (bottom); while the
    ''' matching auto flag is set, InitializeGraphSheet measures and overwrites them.
    ''' </summary>
    Private mMarginLeftUnits As Integer = 0
    Private mMarginBottomUnits As Integer = 0
    ''' <summary>
    ''' Auto flags are cleared only by setting the matching margin to a positive value, and set
    ''' again by a value of zero or less.
    ''' </summary>
    Private mAutoMarginTitle As Boolean = True
    Private mAutoMarginLeftUnits As Boolean = True
    Private mAutoMarginBottomUnits As Boolean = True
    Private mXDisplayUnits As Boolean = True
    Private mYDisplayUnits As Boolean = True
    Private mShowGridLines As Boolean = True
    Private mShowZeroLine As Boolean = True
    ''' <summary>
    ''' Controls only whether the tip label pops up; MouseMovePoint is raised whatever this value
    ''' is.
    ''' </summary>
    Private mAutoInfo As Boolean = False

    ' Proprietà pubbliche ----------------------------------------
#Region "Proprietà pubbliche"

    '' *** Visualizzazione del grafico ***

    <Description("Il colore 1 del gradiente dello sfondo")>
    Public Property GradientTopColor() As Color
        Get
            Return mGradientTopColor
        End Get
        Set(ByVal value As Color)
            ' Like every setter in this class, this one only stores the value; the picture changes
            ' only after InitializeGraphSheet and then DrawGraph run again.
            mGradientTopColor = value
        End Set
    End Property
    <Description("Il colore 2 del gradiente dello sfondo")>
    Public Property GradientBottomColor() As Color
        Get
            Return mGradientBottomColor
        End Get
        Set(ByVal value As Color)
            mGradientBottomColor = value
        End Set
    End Property

    <Description("Il titolo del grafico")>
    <DefaultValue("Title")>
    Public Property Title() As String
        Get
            Return mTitle
        End Get
        Set(ByVal value As String)
            mTitle = value
        End Set
    End Property
    <Description("Il font del titolo")>
    Public Property TitleFont() As Font
        Get
            Return mTitleFont
        End Get
        Set(ByVal value As Font)
            mTitleFont = value
        End Set
    End Property
    <Description("Il colore del titolo")>
    Public Property TitleColor() As Color
        Get
            Return mTitleColor
        End Get
        Set(ByVal value As Color)
            mTitleColor = value
        End Set
    End Property

    <Description("Il colore della griglia")>
    Public Property GridColor() As Color
        Get
            Return mGridColor
        End Get
        Set(ByVal value As Color)
            mGridColor = value
        End Set
    End Property
    <Description("Lo spessore delle linee della griglia")>
    <DefaultValue(1)>
    Public Property GridLineWidth() As Single
        Get
            Return mGridLineWidth
        End Get
        Set(ByVal value As Single)
            mGridLineWidth = value
        End Set
    End Property

    <Description("Il font della scala dei valori")>
    Public Property UnitFont() As Font
        Get
            Return mUnitFont
        End Get
        Set(ByVal value As Font)
            mUnitFont = value
        End Set
    End Property
    <Description("Il colore della scala dei valori")>
    Public Property UnitColor() As Color
        Get
            Return mUnitColor
        End Get
        Set(ByVal value As Color)
            mUnitColor = value
        End Set
    End Property

    <Description("Il colore della linea dello zero")>
    Public Property ZeroLineColor() As Color
        Get
            Return mZeroLineColor
        End Get
        Set(ByVal value As Color)
            mZeroLineColor = value
        End Set
    End Property
    <Description("Lo spessore della linea dello zero")>
    <DefaultValue(1)>
    Public Property ZeroLineWidth() As Single
        Get
            Return mZeroLineWidth
        End Get
        Set(ByVal value As Single)
            mZeroLineWidth = value
        End Set
    End Property

    <Description("Il colore delle linee dei commenti")>
    Public Property CommentsLineColor() As Color
        Get
            Return mCommentsLineColor
        End Get
        Set(ByVal value As Color)
            mCommentsLineColor = value
        End Set
    End Property
    <Description("Lo spessore delle linee dei commenti")>
    <DefaultValue(2)>
    Public Property CommentsLineWidth() As Single
        Get
            Return mCommentsLineWidth
        End Get
        Set(ByVal value As Single)
            mCommentsLineWidth = value
        End Set
    End Property

    <Description("Il font dei commenti")>
    Public Property CommentsFont() As Font
        Get
            Return mCommentsFont
        End Get
        Set(ByVal value As Font)
            mCommentsFont = value
        End Set
    End Property
    <Description("Il colore dei commenti")>
    Public Property CommentsColor() As Color
        Get
            Return mCommentsColor
        End Get
        Set(ByVal value As Color)
            mCommentsColor = value
        End Set
    End Property
    <Description("Il numero delle righe di ciascun commento")>
    <DefaultValue(1)>
    Public Property CommentsRows() As Integer
        Get
            Return mCommentsRows
        End Get
        Set(ByVal value As Integer)
            mCommentsRows = value
        End Set
    End Property

    <Description("L'unità di misura dell'asse X")>
    <DefaultValue(0)>
    Public Property XMeasureUnit() As MeasureUnit
        Get
            Return mXMeasureUnit
        End Get
        Set(ByVal value As MeasureUnit)
            mXMeasureUnit = value
        End Set
    End Property
    <Description("L'unità di misura dell'asse Y")>
    <DefaultValue(0)>
    Public Property YMeasureUnit() As MeasureUnit
        Get
            Return mYMeasureUnit
        End Get
        Set(ByVal value As MeasureUnit)
            mYMeasureUnit = value
        End Set
    End Property

    '' *** Scala della griglia ***
    <Description("Il valore dei passi dell'asse X")>
    <DefaultValue(1)>
    Public Property XScaleUnits() As Integer
        Get
            Return mXScaleUnits
        End Get
        Set(ByVal value As Integer)
            mXScaleUnits = value
        End Set
    End Property
    <Description("Il valore dei passi dell'asse Y")>
    <DefaultValue(1)>
    Public Property YScaleUnits() As Integer
        Get
            Return mYScaleUnits
        End Get
        Set(ByVal value As Integer)
            mYScaleUnits = value
        End Set
    End Property
    <Description("Il valore minimo dell'asse X")>
    <DefaultValue(0)>
    Public Property XScaleMin() As Long
        Get
            Return mXScaleMin
        End Get
        Set(ByVal value As Long)
            mXScaleMin = value
        End Set
    End Property
    <Description("Il valore minimo dell'asse Y")>
    <DefaultValue(0)>
    Public Property YScaleMin() As Long
        Get
            Return mYScaleMin
        End Get
        Set(ByVal value As Long)
            mYScaleMin = value
        End Set
    End Property
    <Description("Il valore massimo dell'asse X")>
    <DefaultValue(3)>
    Public Property XScaleMax() As Long
        Get
            Return mXScaleMax
        End Get
        Set(ByVal value As Long)
            mXScaleMax = value
        End Set
    End Property
    <Description("Il valore massimo dell'asse Y")>
    <DefaultValue(3)>
    Public Property YScaleMax() As Long
        Get
            Return mYScaleMax
        End Get
        Set(ByVal value As Long)
            mYScaleMax = value
        End Set
    End Property

    '' *** Margini ***
    <Description("Il margine dedicato al titolo (0=Auto)")>
    <DefaultValue(0)>
    Public Property MarginTitle() As Integer
        Get
            Return mMarginTitle
        End Get
        Set(ByVal value As Integer)
            mMarginTitle = value
            ' Zero or a negative value switches to automatic sizing, after which each
            ' initialization overwrites mMarginTitle with the measured title height, so the getter
            ' then returns that height.
            mAutoMarginTitle = (value <= 0)
        End Set
    End Property
    <Description("Il margine dedicato ai commenti dei punti")>
    <DefaultValue(60)>
    Public Property MarginComments() As Integer
        Get
            Return mMarginComments
        End Get
        Set(ByVal value As Integer)
            mMarginComments = value
        End Set
    End Property
    <Description("Il margine sopra al grafico")>
    <DefaultValue(10)>
    Public Property MarginTop() As Integer
        Get
            Return mMarginTop
        End Get
        Set(ByVal value As Integer)
            mMarginTop = value
        End Set
    End Property
    <Description("Il margine a destra del grafico")>
    <DefaultValue(10)>
    Public Property MarginRight() As Integer
        Get
            Return mMarginRight
        End Get
        Set(ByVal value As Integer)
            mMarginRight = value
        End Set
    End Property
    <Description("Il margine sotto al grafico")>
    <DefaultValue(10)>
    Public Property MarginBottom() As Integer
        Get
            Return mMarginBottom
        End Get
        Set(ByVal value As Integer)
            mMarginBottom = value
        End Set
    End Property
    <Description("Il margine a sinistra del grafico")>
    <DefaultValue(10)>
    Public Property MarginLeft() As Integer
        Get
            Return mMarginLeft
        End Get
        Set(ByVal value As Integer)
            mMarginLeft = value
        End Set
    End Property
    <Description("Il margine per i valori di scala dell'asse Y (0=Auto)")>
    <DefaultValue(0)>
    Public Property MarginLeftUnits() As Integer
        Get
            Return mMarginLeftUnits
        End Get
        Set(ByVal value As Integer)
            mMarginLeftUnits = value
            ' As with MarginTitle, zero or less turns on measuring from the Y labels' sample text
            ' at the next initialization.
            mAutoMarginLeftUnits = (value <= 0)
        End Set
    End Property
    <Description("Il margine per i valori di scala dell'asse X (0=Auto)")>
    <DefaultValue(0)>
    Public Property MarginBottomUnits() As Integer
        Get
            Return mMarginBottomUnits
        End Get
        Set(ByVal value As Integer)
            mMarginBottomUnits = value
            ' Zero or less turns on measuring the height of the X labels' sample text at the next
            ' initialization.
            mAutoMarginBottomUnits = (value <= 0)
        End Set
    End Property

    '' *** Settaggi ***
    <Description("Indicatore se visualizzare i valori di scala dell'asse X")>
    <DefaultValue(True)>
    Public Property XDisplayUnits() As Boolean
        Get
            Return mXDisplayUnits
        End Get
        Set(ByVal value As Boolean)
            mXDisplayUnits = value
        End Set
    End Property
    <Description("Indicatore se visualizzare i valori di scala dell'asse Y")>
    <DefaultValue(True)>
    Public Property YDisplayUnits() As Boolean
        Get
            Return mYDisplayUnits
        End Get
        Set(ByVal value As Boolean)
            mYDisplayUnits = value
        End Set
    End Property

    <Description("Indicatore se visualizzare le linee della griglia ed i valori di scala")>
    <DefaultValue(True)>
    Public Property ShowGridLines() As Boolean
        Get
            Return mShowGridLines
        End Get
        Set(ByVal value As Boolean)
            mShowGridLines = value
        End Set
    End Property
    <Description("Indicatore se visualizzare la linea dello zero")>
    <DefaultValue(True)>
    Public Property ShowZeroLine() As Boolean
        Get
            Return mShowZeroLine
        End Get
        Set(ByVal value As Boolean)
            mShowZeroLine = value
        End Set
    End Property

    <Description("Indicatore se visualizzare le informazioni sui punti del grafico in automatico")>
    <DefaultValue(True)>
    Public Property AutoInfo() As Boolean
        Get
            Return mAutoInfo
        End Get
        Set(ByVal value As Boolean)
            mAutoInfo = value
        End Set
    End Property

#End Region

#Region "Eventi"

    ' Evento che scatta quando l'utente muove il mouse sopra il grafico
    <Description("Scatta quando l'utente muove il mouse (restituisce eventualmente l'indice del punto del grafico)")>
    Public Event MouseMovePoint(ByVal sender As Object, ByVal e As MouseEventArgs, ByVal index As Integer)

    ' Evento che scatta quando l'utente preme il pulsante del mouse quando questo è sopra il tip
    <Description("Scatta quando l'utente pigia il mouse sul tip (restituisce l'indice del punto del grafico)")>
    Public Event MouseDownLabel(ByVal sender As Object, ByVal e As MouseEventArgs, ByVal index As Integer)

#End Region

    ' Metodi pubblici ----------------------------------------

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint, True)
        ' UserPaint with AllPaintingInWmPaint and double buffering keep Windows from erasing the
        ' background between paints, so the buffer copy in LineGraph_Paint is the only thing
        ' drawn.
        SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        UpdateStyles()

        ' The shared buffer context is kept so that CreateBufferedGraphicsImage can allocate a new
        ' buffer sized to the control each time the sheet is initialized.
        mBufferedGraphicsContextImage = BufferedGraphicsManager.Current

    End Sub

    ' Metodi pubblici
    <Description("Inizializza il grafico")>
    Public Function InitializeGraphSheet() As Boolean

        ' Any exception in the steps below leaves mInitializedGraph False, so the later DrawGraph,
        ' GetImage, ClipboardImage and SaveImage calls all refuse to run until a later
        ' initialization succeeds.
        Try

            ' Crea il nuovo buffer, con delle specifiche media durata di memorizzazione delle immagini,
            ' per i disegni del grafico
            CreateBufferedGraphicsImage()

            ' Rimuove le eventuali aree (pezzi) di grafico già disegnato in cache
            If Not IsNothing(mAree) Then
                ' Hit areas belong to series drawn on the old sheet; they are disposed here, and
                ' the arrays cleared below, so the new sheet starts with no hoverable points.
                For Each area As GraphicsPath In mAree
                    If Not IsNothing(area) Then area.Dispose()
                Next
            End If
            mAree = Nothing
            mAreeDescr = Nothing

            ' Disegna lo sfondo
            Dim PictureGrad As Drawing2D.LinearGradientBrush = New LinearGradientBrush(New Point(0, 0),
                                                                                       New Point(0, Me.Height),
                                                                                       mGradientTopColor,
                                                                                       mGradientBottomColor)
            ' The gradient runs from the top edge (top colour) to the bottom edge (bottom colour)
            ' and covers the whole client area, erasing any earlier series.
            mBufferedGraphicsImage.Graphics.FillRectangle(PictureGrad, Me.ClientRectangle)
            PictureGrad.Dispose()

            ' Calcola le dimensioni per la visualizzazione sul grafico
            If mAutoMarginTitle Then mMarginTitle = TextRenderer.MeasureText(mTitle, mTitleFont).Height

            ' Without fixed margins, the Y labels get the width of "00:00" or of the maximum's
            ' digits. For example, YScaleMax 100 is measured as "100". A negative minimum with
            ' more characters is not measured.
            If mAutoMarginLeftUnits Then
                If mYMeasureUnit = MeasureUnit.Minutes Then
                    mMarginLeftUnits = TextRenderer.MeasureText("00:00", mUnitFont).Width
                Else
                    mMarginLeftUnits = TextRenderer.MeasureText(mYScaleMax.ToString, mUnitFont).Width
                End If
            End If
            If mAutoMarginBottomUnits Then
                If mXMeasureUnit = MeasureUnit.Minutes Then
                    mMarginBottomUnits = TextRenderer.MeasureText("00:00", mUnitFont).Height
                Else
                    mMarginBottomUnits = TextRenderer.MeasureText(mXScaleMax.ToString, mUnitFont).Height
                End If
            End If

            ' Steps per axis: assigning the division result to the Int16 fields rounds it, so a
            ' range of 10 with step 3 becomes 3 steps. A zero step size or a range too large for
            ' Int16 throws, and the Catch returns False.
            mXPoints = (mXScaleMax - mXScaleMin) / mXScaleUnits
            mYPoints = (mYScaleMax - mYScaleMin) / mYScaleUnits

            ' Calcola il rapporto tra valori e pixel
            mXAxisScale = Math.Max(1, CDec((Me.Width - mMarginLeft - mMarginLeftUnits - mMarginRight) / mXPoints))
            ' Pixels per step. For example, a width of 400 with left 10, left units 20 and right
            ' 10 leaves 360 pixels, and 360 / 3 steps gives 120. Zero steps makes CDec throw, and
            ' the Math.Max floor of 1 keeps a tiny control from getting a zero or negative scale.
            mYAxisScale = Math.Max(1, CDec((Me.Height - mMarginTitle - mMarginComments - mMarginTop - mMarginBottom - mMarginBottomUnits) / mYPoints))

            ' Disegna il titolo
            If mTitle <> "" Then
                Using titleBrush As New SolidBrush(mTitleColor)
                    ' With the automatic title margin the margin equals the text height, so the
                    ' title is drawn 2 pixels from the top edge.
                    mBufferedGraphicsImage.Graphics.DrawString(mTitle, mTitleFont, titleBrush, mMarginLeft, mMarginTitle - TextRenderer.MeasureText(mTitle, mTitleFont).Height + 2)
                End Using
            End If

            ' Disegna le linee della griglia
            For xPoint = 0 To mXPoints

                ' Vertical grid lines start at the left margin plus the Y label space, one scale
                ' step apart; the plot's top edge lies below the title and comment bands.
                Dim xLinea As Single = xPoint * mXAxisScale + mMarginLeft + mMarginLeftUnits
                Dim yLineaTOP As Single = mMarginTitle + mMarginComments + mMarginTop
                ' The Math.Max keeps the bottom end from rising above the top end when the control
                ' is too short for its margins.
                Dim yLineaBOTTOM As Single = Math.Max(yLineaTOP, (Me.Height - mMarginBottom - mMarginBottomUnits))

                ' Se visibili, proietta la linea della griglia e stampa la relativa unita` di misura
                If mShowGridLines Then
                    Using gridPen As New Pen(mGridColor, mGridLineWidth)
                        mBufferedGraphicsImage.Graphics.DrawLine(gridPen, xLinea, yLineaBOTTOM, xLinea, yLineaTOP)
                    End Using
                End If
                If mXDisplayUnits Then
                    Dim Valore As Integer = mXScaleMin + xPoint * mXScaleUnits
                    Dim StrUnit As String
                    If mXMeasureUnit = MeasureUnit.Minutes Then
                        ' Hours and minutes, with whole days counted in the hours: 90 shows as 1:30
                        ' and 1500 as 25:00.
                        Dim ts As New TimeSpan(0, Valore, 0)
                        StrUnit = Fix(ts.TotalHours).ToString + ":" + Format(ts.Minutes, "00")
                    Else
                        StrUnit = Valore.ToString
                    End If
                    Using unitBrush As New SolidBrush(mUnitColor)
                        ' Each X label is centred under its grid line and drawn just below the
                        ' plot's bottom edge.
                        mBufferedGraphicsImage.Graphics.DrawString(StrUnit, mUnitFont, unitBrush, xLinea - TextRenderer.MeasureText(StrUnit, mUnitFont).Width / 2 + 2, yLineaBOTTOM + 2)
                    End Using
                End If

            Next

            ' Horizontal lines are numbered from the top, so row 0 carries the maximum and the
            ' last row the minimum: with 0 to 3 in steps of 1 the labels read 3, 2, 1, 0.
            For yPoint = 0 To mYPoints

                Dim xLineaLEFT As Single = mMarginLeft + mMarginLeftUnits
                Dim xLineaRIGHT As Single = Math.Max(xLineaLEFT, (Me.Width - mMarginRight))
                Dim yLinea As Single = yPoint * mYAxisScale + mMarginTitle + mMarginComments + mMarginTop

                ' Se visibili, proietta la linea della griglia e stampa la relativa unita` di misura
                If mShowGridLines Then
                    Using gridPen As New Pen(mGridColor, mGridLineWidth)
                        mBufferedGraphicsImage.Graphics.DrawLine(gridPen, xLineaLEFT, yLinea, xLineaRIGHT, yLinea)
                    End Using
                End If

                If mYDisplayUnits Then
                    ' Uses the same hours:minutes format as the X labels.
                    Dim Valore As Integer = mYScaleMax - yPoint * mYScaleUnits
                    Dim StrUnit As String
                    If mYMeasureUnit = MeasureUnit.Minutes Then
                        Dim ts As New TimeSpan(0, Valore, 0)
                        StrUnit = Fix(ts.TotalHours).ToString + ":" + Format(ts.Minutes, "00")
                    Else
                        StrUnit = Valore.ToString
                    End If
                    Using unitBrush As New SolidBrush(mUnitColor)
                        ' Y labels start at the left margin and are centred vertically on their
                        ' grid line, inside the space reserved by mMarginLeftUnits.
                        mBufferedGraphicsImage.Graphics.DrawString(StrUnit, mUnitFont, unitBrush, mMarginLeft, yLinea - TextRenderer.MeasureText(StrUnit, mUnitFont).Height / 2)
                    End Using
                End If

            Next

            ' Drawn only when the Y range crosses zero. When zero is the minimum or maximum it
            ' already falls on a grid line.
            If mShowZeroLine And mYScaleMin < 0 And mYScaleMax > 0 Then
                Dim xLineaLEFT As Single = mMarginLeft + mMarginLeftUnits
                Dim xLineaRIGHT As Single = Math.Max(xLineaLEFT, (Me.Width - mMarginRight))
                ' Zero lies YScaleMax / YScaleUnits steps below the plot top. For example, a range
                ' of -10 to 10 with step 5 and 40 pixels per step puts it 80 pixels down, on the
                ' row labelled 0.
                Dim yLinea As Single = CSng((mYScaleMax / mYScaleUnits) * mYAxisScale + mMarginTitle + mMarginComments + mMarginTop)
                Using zeroPen As New Pen(mZeroLineColor, mZeroLineWidth)
                    mBufferedGraphicsImage.Graphics.DrawLine(zeroPen, xLineaLEFT, yLinea, xLineaRIGHT, yLinea)
                End Using
            End If

        Catch ex As Exception

            ' On failure the buffer may hold a partly drawn sheet, but the flag blocks any further
            ' drawing on it.
            mInitializedGraph = False
            Return mInitializedGraph
        End Try

        ' Only this path enables drawing; nothing here invalidates the control, so the new sheet
        ' appears at the next paint or DrawGraph.
        mInitializedGraph = True
        Return mInitializedGraph

    End Function

    <Description("Disegna il grafico")>
    Public Function DrawGraph(ByVal Points As PointType(), ByVal PlotType As PlotType, ByVal LineColor As Color, ByVal LineWidth As Single, ByVal PointSize As Single) As Boolean

        ' Nothing passed for a Color parameter becomes its default, empty Color value.
        Return InternalDrawGraph(Points, PlotType, LineColor, LineWidth, PointSize, Nothing)

    End Function

    <Description("Disegna il grafico con i punti")>
    Public Function DrawGraph(ByVal Points As PointType(), ByVal PlotType As PlotType, ByVal LineColor As Color, ByVal LineWidth As Single, ByVal PointSize As Single, ByVal PointColor As Color) As Boolean

        Return InternalDrawGraph(Points, PlotType, LineColor, LineWidth, PointSize, PointColor)

    End Function

    ''' <summary>
    ''' Shared body of both DrawGraph overloads. It converts the series to pixel points, draws the
    ''' line, adds a circular hit area and tip text per point, then draws any comments. It returns
    ''' False on any exception, including a call made before a successful InitializeGraphSheet.
    ''' </summary>
    Private Function InternalDrawGraph(ByVal Points As PointType(), ByVal PlotType As PlotType, ByVal LineColor As Color,
                                       ByVal LineWidth As Single, ByVal PointSize As Single, ByVal PointColor As Color) As Boolean

        Try

            ' The message comes from the project's resources; the Catch below turns this into a
            ' False result.
            If Not mInitializedGraph Then Throw New Exception(My.Resources.Messages.GrapNotIni)

            ' These arrays are replaced on every call, so they describe only the latest series,
            ' while mAree and mAreeDescr keep growing across calls.
            Dim LastPoint As Integer = Points.Length
            ReDim mPoints(LastPoint - 1)
            ReDim mPointsTip(LastPoint - 1)
            ReDim mPointsComment(LastPoint - 1)

            ' Valorizza l'array con le coordinate dei punti
            For i As Integer = 0 To LastPoint - 1
                ' Data X to pixels. For example, X 2 with minimum 0, step 1, 120 pixels per step
                ' and margins 10 + 20 lands at 2 * 120 + 30 = 270.
                mPoints(i).X = ((Points(i).point.X - mXScaleMin) / mXScaleUnits) * CSng(mXAxisScale) + mMarginLeft + mMarginLeftUnits
                ' Y is measured down from the maximum because screen Y grows downward. With
                ' maximum 3 and step 1, a value of 1 sits 2 steps below the plot top.
                mPoints(i).Y = ((mYScaleMax - Points(i).point.Y) / mYScaleUnits) * CSng(mYAxisScale) + mMarginTitle + mMarginComments + mMarginTop
                mPointsTip(i) = Points(i).tip
                mPointsComment(i) = Points(i).comment
            Next

            ' Effettua le operazioni grafiche vere e proprie per realizzare il disegno del grafico
            Using linePen As New Pen(LineColor, LineWidth)
                ' Both calls draw into the buffer over the grid; the control shows them only after
                ' the Invalidate at the end.
                If PlotType = LineGraph.PlotType.Curve Then
                    mBufferedGraphicsImage.Graphics.DrawCurve(linePen, mPoints)
                Else
                    mBufferedGraphicsImage.Graphics.DrawLines(linePen, mPoints)
                End If
            End Using

            ' New hit areas are appended after those of earlier series, so event indexes run
            ' across all series drawn since initialization. For example, a second series of 5
            ' points after a first of 4 gets indexes 4 to 8.
            Dim AttivitaAree As Integer = 0
            If Not IsNothing(mAree) Then AttivitaAree = mAree.Length
            ReDim Preserve mAree(AttivitaAree + (LastPoint - 1))
            ReDim Preserve mAreeDescr(AttivitaAree + (LastPoint - 1))

            For i As Integer = 0 To LastPoint - 1
                ' The marker and its hit area share one PointSize square centred on the pixel
                ' point, so the mouse hit test matches the drawn dot.
                Dim xPInizio As Single = mPoints(i).X - (PointSize / 2)
                Dim yPInizio As Single = mPoints(i).Y - (PointSize / 2)
                Dim myPath As New GraphicsPath
                myPath.AddEllipse(xPInizio, yPInizio, PointSize, PointSize)
                ' Each area is owned by this array until the next InitializeGraphSheet disposes
                ' it.
                mAree(AttivitaAree + i) = myPath
                mAreeDescr(AttivitaAree + i) = mPointsTip(i)

                If Not IsNothing(PointColor) Then
                    Using pointBrush As New SolidBrush(PointColor)
                        mBufferedGraphicsImage.Graphics.FillEllipse(pointBrush, xPInizio, yPInizio, PointSize, PointSize)
                    End Using
                End If

                ' Stampa le info del punto se sono stato specificati dei commenti (se impostati dei margini per visualizzare i commenti)
                If mMarginComments > 0 And mPointsComment(i) <> "" Then
                    ' Comment leader: a vertical line from the point up to the plot's top edge,
                    ' then a diagonal rising mMarginTop pixels up and to the right into the
                    ' comment band.
                    Dim penna As New Pen(mCommentsLineColor, mCommentsLineWidth)
                    ' Dalla cima della linea verticale che parte dal punto
                    mBufferedGraphicsImage.Graphics.DrawLine(penna, mPoints(i).X, mPoints(i).Y, mPoints(i).X, mMarginTitle + mMarginComments + mMarginTop)
                    ' Linea di collegamento (senza primo tratto) tra la linea verticale e la linea con il commento (va bene fino a 45° di base?)
                    mBufferedGraphicsImage.Graphics.DrawLine(penna, mPoints(i).X, mMarginTitle + mMarginComments + mMarginTop, mPoints(i).X + mMarginTop, mMarginTitle + mMarginComments)
                    ' Anchor for the text, at the end of the diagonal, raised by half the height
                    ' of CommentsRows text lines.
                    Dim pointCentro As New PointF(mPoints(i).X + mMarginTop, (mMarginTitle + mMarginComments) - (TextRenderer.MeasureText(mPointsComment(i), mCommentsFont).Height * mCommentsRows) / 2)
                    Dim matrice As New Drawing2D.Matrix
                    ' Rotating 45 degrees counter-clockwise about the anchor makes the text box
                    ' rise diagonally to the right from the leader's end.
                    matrice.RotateAt(-45, pointCentro)
                    ' The transform applies to every later drawing on this buffer, which is why it
                    ' is reset right after the text.
                    mBufferedGraphicsImage.Graphics.Transform = matrice
                    ' The box is 1.3 times the comment band wide and CommentsRows lines high, so
                    ' longer text wraps onto the allowed rows and is cut off beyond them.
                    Dim areaPerDisegnareTesto As New RectangleF(pointCentro, New SizeF(mMarginComments * 1.3D, mCommentsRows * TextRenderer.MeasureText(mPointsComment(i), mCommentsFont).Height - mCommentsRows))
                    Using commentBrush As New SolidBrush(mCommentsColor)
                        mBufferedGraphicsImage.Graphics.DrawString(mPointsComment(i), mCommentsFont, commentBrush, areaPerDisegnareTesto)
                    End Using
                    ' Without this reset the next point's lines and every later series would be
                    ' drawn rotated.
                    mBufferedGraphicsImage.Graphics.ResetTransform()
                    matrice.Dispose()
                    penna.Dispose()
                End If

            Next

        Catch ex As Exception
            ' Anything drawn before the failure stays in the buffer but is not shown until
            ' something else repaints the control.
            Return False
        End Try

        ' Queues a paint, which copies the updated buffer to the screen.
        Me.Invalidate()
        Return True

    End Function

    <Description("Restituisce l'immagine")>
    Public Function GetImage(Optional imageFormat As Imaging.PixelFormat = Imaging.PixelFormat.Format24bppRgb) As Bitmap

        ' The caller owns the returned bitmap and is responsible for disposing it.
        If Not mInitializedGraph Then Throw New Exception(My.Resources.Messages.GrapNotIni)

        ' Restituisce l'immagine del grafico come bitmap
        Return GetBitmap(imageFormat)

    End Function

    <Description("Copia l'immagine nella clipboard")>
    Public Sub ClipboardImage(Optional imageFormat As Imaging.PixelFormat = Imaging.PixelFormat.Format24bppRgb)

        If Not mInitializedGraph Then Throw New Exception(My.Resources.Messages.GrapNotIni)

        ' L'immagine viene catturata e copiata nella clipboard
        Using bm As Bitmap = GetBitmap(imageFormat)
            ' The bitmap is built the same way as in GetImage and disposed once the clipboard call
            ' returns.
            My.Computer.Clipboard.SetImage(bm)
        End Using

    End Sub

    <Description("Salva l'immagine su file")>
    Public Sub SaveImage(ByVal filename As String, Optional imageFormat As Imaging.PixelFormat = Imaging.PixelFormat.Format24bppRgb)

        ' imageFormat sets the bitmap's pixel layout; the file format is chosen separately from
        ' the name's extension.
        If Not mInitializedGraph Then Throw New Exception(My.Resources.Messages.GrapNotIni)

        ' Il formato del file viene scelto in base all'estensione
        Dim fileFormat As Imaging.ImageFormat
        ' The comparisons use the lower-cased name, so ".PNG" and ".png" both select PNG; names
        ' with no match fall to the default branch.
        If LCase(filename).EndsWith(".bmp") Then
            fileFormat = Imaging.ImageFormat.Bmp
        ElseIf LCase(filename).EndsWith(".emf") Then
            fileFormat = Imaging.ImageFormat.Emf
        ElseIf LCase(filename).EndsWith(".gif") Then
            fileFormat = Imaging.ImageFormat.Gif
        ElseIf LCase(filename).EndsWith(".jpg") OrElse filename.EndsWith(".jpeg") Then
            fileFormat = Imaging.ImageFormat.Jpeg
        ElseIf LCase(filename).EndsWith(".png") Then
            fileFormat = Imaging.ImageFormat.Png
        ElseIf LCase(filename).EndsWith(".tif") OrElse LCase(filename).EndsWith(".tiff") Then
            fileFormat = Imaging.ImageFormat.Tiff
        ElseIf LCase(filename).EndsWith(".wmf") Then
            fileFormat = Imaging.ImageFormat.Wmf
        Else
            ' Il Jpeg e` il formato di Default
            fileFormat = Imaging.ImageFormat.Jpeg
        End If

        ' The file is written from a fresh bitmap copy of the painted control, not from the buffer
        ' itself.
        Using bm As Bitmap = GetBitmap(imageFormat)
            bm.Save(filename, fileFormat)
        End Using

    End Sub

    ' Metodi privati ----------------------------------------

    Private Sub LineGraph_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed

        ' Releases the off-screen buffer when the control is disposed; the paint handler skips
        ' rendering once it is Nothing.
        If mBufferedGraphicsImage IsNot Nothing Then
            mBufferedGraphicsImage.Dispose()
            mBufferedGraphicsImage = Nothing
        End If
        GC.Collect()

    End Sub

    Private Sub CreateBufferedGraphicsImage()

        ' The context is taken in the constructor, so this normally runs. If it were missing, no
        ' buffer would exist and the first use in InitializeGraphSheet would throw into its Catch.
        If Not IsNothing(mBufferedGraphicsContextImage) Then

            ' Raising the context's maximum to just over the control size lets the full-control
            ' buffer allocated below come from the context's own reusable memory rather than a
            ' temporary one.
            mBufferedGraphicsContextImage.MaximumBuffer = New Size(Me.Width + 1,
                                                                   Me.Height + 1)

            ' Any earlier buffer is disposed before the new one is allocated, so only one buffer
            ' exists at a time.
            If mBufferedGraphicsImage IsNot Nothing Then
                mBufferedGraphicsImage.Dispose()
                mBufferedGraphicsImage = Nothing
            End If
            GC.Collect()

            ' Alloca un buffer di memoria grafica per l'oggetto this e lo ritorna come BufferedGraphicsImage, questi
            ' oggetti (bufferedGraphicsImage) normalmente dovrebbero rimanere in memoria finchè non vengono richiesti
            ' nuovi oggetti a BufferedGraphicsContext, oppure se vengono modificate le dimensioni del MaximumBuffer,
            ' oppure se viene invocato il metodo di Dispose, oppure se termina la durata di memorizzazione.
            Using g As Graphics = Me.CreateGraphics
                ' The buffer matches the control size at this moment; after a resize,
                ' InitializeGraphSheet must run again for the sheet to fill the new area.
                mBufferedGraphicsImage = mBufferedGraphicsContextImage.Allocate(g, New Rectangle(0, 0, Me.Width, Me.Height))
            End Using

            ' Clears to the control's back colour; InitializeGraphSheet then paints the gradient
            ' over it.
            mBufferedGraphicsImage.Graphics.Clear(MyBase.BackColor)

        End If

    End Sub

    ''' <summary>
    ''' Every paint, on screen or through GetBitmap, just copies the whole buffer onto the target
    ''' Graphics; nothing is recalculated here.
    ''' </summary>
    Private Sub LineGraph_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Errors while rendering are swallowed, so a failed paint leaves the target unchanged.
        Try
            '' Dipinge il controllo ad ogni chiamata
            If Not IsNothing(mBufferedGraphicsImage) Then mBufferedGraphicsImage.Render(e.Graphics)
        Catch ex As Exception
            ' Al caricamento la rivisualizzazione del tracciato è subordinata al ricalcolo del grafico
        End Try
    End Sub

    ' Cattura i relativi eventi su non trasparenti e restituiti al form
    Private Sub lblTip_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lblTip.MouseDown
        ' Tag holds the area index stored when the label was shown, so a click reports which
        ' point's tip was pressed.
        Try
            RaiseEvent MouseDownLabel(Me, e, CInt(lblTip.Tag))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub lblTip_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lblTip.MouseMove
        ' The tip label sits under the cursor and receives its mouse moves, which are reported as
        ' not over any point.
        Try
            RaiseEvent MouseMovePoint(Me, e, -1)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Checks areas in storage order and handles the first one under the cursor, so where markers
    ''' overlap the earlier-drawn point wins.
    ''' </summary>
    Private Sub LineGraph_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles MyBase.MouseMove
        Try
            ' Before any DrawGraph call, or after a new initialization, there are no areas, and
            ' every move reports -1 and hides the label.
            If Not IsNothing(mAree) Then
                For ia As Integer = 0 To UBound(mAree)
                    If Not IsNothing(mAree(ia)) AndAlso mAree(ia).IsVisible(e.X, e.Y) Then
                        ' Attiva l'evento che il mouse si trova su una nuova area (comunica anche l'indice dell'area a cui e` sopra' il mouse))
                        RaiseEvent MouseMovePoint(Me, e, ia)
                        If mAreeDescr(ia) <> "" Then
                            Dim mTesto As String = mAreeDescr(ia)
                            ' The label is filled only while hidden, so moving straight from one
                            ' point to another keeps the first tip until a move outside all areas
                            ' hides it.
                            If Not lblTip.Visible AndAlso mAutoInfo Then
                                lblTip.Text = mTesto
                                ' The label's corner goes 1 pixel up-left of the cursor, or flips
                                ' to the other side near an edge. For example, width 400, label
                                ' width 80 and X 350 give 430 > 400, so X = 350 - 80 + 1 = 271.
                                Dim PosX As Integer = IIf((e.X + lblTip.Width) > Me.Width, (e.X - lblTip.Width) + 1, e.X - 1)
                                Dim PosY As Integer = IIf((e.Y + lblTip.Height) > Me.Height, (e.Y - lblTip.Height) + 1, e.Y - 1)
                                lblTip.Location = New Point(PosX, PosY)
                                lblTip.Tag = ia
                                lblTip.Visible = True
                            End If
                        End If
                        ' Leaving here skips the hide below, so the label stays up while the
                        ' cursor is over a point.
                        Exit Sub
                    End If
                Next ia
            End If
            ' Nessuna area nella posizione del mouse, quindi forzo a fare scattare comunque la visibile precedente
            ' ed attivare l'evento che c'è al di fuori di un'area visibile
            RaiseEvent MouseMovePoint(Me, e, -1)
            ' Reached only when no area contains the cursor, so the tip is hidden.
            lblTip.Visible = False
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The buffer context comes from the constructor; the buffer itself is rebuilt by each
    ''' initialization and released on dispose.
    ''' </summary>
    Private mBufferedGraphicsContextImage As BufferedGraphicsContext
    Private mBufferedGraphicsImage As BufferedGraphics
    ''' <summary>
    ''' Pixel positions, tips and comments of the most recently drawn series only.
    ''' </summary>
    Private mPoints() As PointF
    Private mPointsTip() As String
    Private mPointsComment() As String
    ''' <summary>
    ''' Hit areas and their tip texts, parallel arrays that grow with every series; the index into
    ''' them is what the mouse events report.
    ''' </summary>
    Private mAree() As GraphicsPath
    Private mAreeDescr() As String
    ''' <summary>
    ''' Set only when InitializeGraphSheet finishes without an exception; checked by drawing and
    ''' every export method.
    ''' </summary>
    Private mInitializedGraph As Boolean = False
    ''' <summary>
    ''' Step counts per axis; the grid loops run from 0 to these values inclusive, so they draw one
    ''' more line than there are steps.
    ''' </summary>
    Private mXPoints As Int16
    Private mYPoints As Int16
    ''' <summary>
    ''' Pixels per scale step, never below 1, shared by the grid, the zero line and the point
    ''' mapping so they all line up.
    ''' </summary>
    Private mXAxisScale As Decimal
    Private mYAxisScale As Decimal

    ''' <summary>
    ''' Builds a bitmap of the current control size and raises a normal paint into it, so exports
    ''' show exactly what LineGraph_Paint renders from the buffer.
    ''' </summary>
    Private Function GetBitmap(imageFormat As Imaging.PixelFormat) As Bitmap

        Dim bm As Bitmap = Nothing

        Try
            ' The size is that of the control now, which may differ from the buffer size if the
            ' control was resized after initialization.
            bm = New Bitmap(Me.Width, Me.Height, imageFormat)

            Using g As Graphics = Graphics.FromImage(bm)
                Dim e As New PaintEventArgs(g, New Rectangle(Point.Empty, bm.Size))
                ' InvokePaint runs the Paint handlers with the bitmap's Graphics, so the buffer is
                ' copied into the image.
                Me.InvokePaint(Me, e)
            End Using

        Catch ex As Exception
            ' Rethrows as a new exception carrying only the message, so the original exception
            ' type and stack are not passed on.
            Throw New Exception(ex.Message)
        End Try

        ' Returned undisposed; each export method disposes it, or passes it to its caller to
        ' dispose.
        Return bm

    End Function

End Class
