Imports System.ComponentModel

''' <summary>
''' PictureBox that draws everything into an off-screen buffer and only copies it on Paint. Call
''' InitializeGraphSheet first, then DrawGraph once for each series.
''' </summary>
Public Class BarGraph
    Inherits PictureBox

#Region "Struct & Enum"

    ''' <summary>
    ''' Contiene le informazioni del punto da disegnare
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure ValueType
        ''' <summary>Valore numerico del punto</summary>
        Public value As Double
        ''' <summary>Didascalia informativa del punto</summary>
        Public tip As String
        ''' <summary>Commento informativo del punto</summary>
        Public comment As String
    End Structure

    ''' <summary>
    ''' Elenco delle unità di misura
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum MeasureUnit
        ''' <summary>Numero puro e semplice</summary>
        Number
        ''' <summary>Minuti convertiti ore:minuti</summary>
        Minutes
    End Enum

#End Region

#Region "Variabili private"
    Private mGradientTopColor As Color = Color.FromArgb(135, 206, 250)
    Private mGradientBottomColor As Color = Color.FromArgb(244, 164, 96)

    Private mTitle As String = "Title"
    Private mTitleFont As Font = New Font("Arial", 10)
    Private mTitleColor As Color = Color.Black

    Private mGridColor As Color = Color.FromArgb(0, 100, 0)
    Private mGridLineWidth As Single = 1

    Private mUnitFont As Font = New Font("Arial", 8)
    Private mUnitColor As Color = Color.FromArgb(0, 100, 0)

    Private mCommentsLineColor As Color = Color.Black
    Private mCommentsLineWidth As Single = 2

    Private mCommentsFont As Font = New Font("Arial", 8)
    Private mCommentsColor As Color = Color.Black
    Private mCommentsRows As Integer = 1

    Private mBarWidthInPixel As Integer = 20

    Private mYMeasureUnit As MeasureUnit
    Private mYScaleUnits As Integer = 1
    Private mXScaleMax As Long = 3
    Private mYScaleMax As Long = 3

    ''' <summary>
    ''' Title and units margins of 0 are measured on the next InitializeGraphSheet.
    ''' </summary>
    Private mMarginTitle As Integer = 0
    Private mMarginComments As Integer = 60
    Private mMarginTop As Integer = 10
    Private mMarginRight As Integer = 10
    Private mMarginBottom As Integer = 10
    Private mMarginLeft As Integer = 10
    Private mMarginLeftUnits As Integer = 0
    Private mMarginBottomUnits As Integer = 0
    Private mAutoMarginTitle As Boolean = True
    Private mAutoMarginLeftUnits As Boolean = True
    Private mAutoMarginBottomUnits As Boolean = True

    Private mXDisplayUnits As Boolean = True
    Private mYDisplayUnits As Boolean = True
    Private mShowGridLines As Boolean = True
    Private mAutoInfo As Boolean = False

    <Description("Scatta quando l'utente muove il mouse (restituisce eventualmente l'indice del punto del grafico)")> _
    Public Event MouseMovePoint(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs, ByVal index As Integer)
    <Description("Scatta quando l'utente pigia il mouse sul tip (restituisce l'indice del punto del grafico)")> _
    Public Event MouseDownLabel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs, ByVal index As Integer)

    Private mBufferedGraphicsContextImage As BufferedGraphicsContext
    Private mBufferedGraphicsImage As BufferedGraphics

    ''' <summary>
    ''' Data of the last DrawGraph call only, replaced on each call.
    ''' </summary>
    Private mRectangles() As RectangleF
    Private mPointsTip() As String
    Private mPointsComment() As String

    ''' <summary>
    ''' Hit areas and tips of every bar drawn since the last InitializeGraphSheet, kept in matching
    ''' order.
    ''' </summary>
    Private mAree() As Drawing2D.GraphicsPath
    Private mAreeDescr() As String

    Private mInitializedGraph As Boolean = False

    ''' <summary>
    ''' Step counts are Short, so a scale of more than 32767 steps makes InitializeGraphSheet fail.
    ''' </summary>
    Private mXPoints As Short
    Private mYPoints As Short
    Private mXAxisScale As Decimal
    Private mYAxisScale As Decimal

#End Region

#Region "Proprietà"

    ''' <summary>
    ''' Il colore 1 del gradiente dello sfondo
    ''' </summary>
    <Description("Il colore 1 del gradiente dello sfondo")> _
    Public Property GradientTopColor() As Color
        Get
            Return mGradientTopColor
        End Get
        Set(ByVal value As Color)
            ' Setters only store the value. Nothing changes on screen until InitializeGraphSheet
            ' and DrawGraph run again.
            mGradientTopColor = value
        End Set
    End Property

    ''' <summary>
    ''' Il colore 2 del gradiente dello sfondo
    ''' </summary>
    <Description("Il colore 2 del gradiente dello sfondo")> _
    Public Property GradientBottomColor() As Color
        Get
            Return mGradientBottomColor
        End Get
        Set(ByVal value As Color)
            mGradientBottomColor = value
        End Set
    End Property

    ''' <summary>
    ''' Il titolo del grafico
    ''' </summary>
    <Description("Il titolo del grafico")> _
    <DefaultValue("Title")> _
    Public Property Title() As String
        Get
            Return mTitle
        End Get
        Set(ByVal value As String)
            mTitle = value
        End Set
    End Property

    ''' <summary>
    ''' Il font del titolo
    ''' </summary>
    <Description("Il font del titolo")> _
    Public Property TitleFont() As Font
        Get
            Return mTitleFont
        End Get
        Set(ByVal value As Font)
            mTitleFont = value
        End Set
    End Property

    ''' <summary>
    ''' Il colore del titolo
    ''' </summary>
    <Description("Il colore del titolo")> _
    Public Property TitleColor() As Color
        Get
            Return mTitleColor
        End Get
        Set(ByVal value As Color)
            mTitleColor = value
        End Set
    End Property

    ''' <summary>
    ''' Il colore della griglia
    ''' </summary>
    <Description("Il colore della griglia")> _
    Public Property GridColor() As Color
        Get
            Return mGridColor
        End Get
        Set(ByVal value As Color)
            mGridColor = value
        End Set
    End Property

    ''' <summary>
    ''' Lo spessore delle linee della griglia
    ''' </summary>
    <Description("Lo spessore delle linee della griglia")> _
    <DefaultValue(1)> _
    Public Property GridLineWidth() As Single
        Get
            Return mGridLineWidth
        End Get
        Set(ByVal value As Single)
            mGridLineWidth = value
        End Set
    End Property

    ''' <summary>
    ''' Il font della scala dei valori
    ''' </summary>
    <Description("Il font della scala dei valori")> _
    Public Property UnitFont() As Font
        Get
            Return mUnitFont
        End Get
        Set(ByVal value As Font)
            mUnitFont = value
        End Set
    End Property

    ''' <summary>
    ''' Il colore della scala dei valori
    ''' </summary>
    <Description("Il colore della scala dei valori")> _
    Public Property UnitColor() As Color
        Get
            Return mUnitColor
        End Get
        Set(ByVal value As Color)
            mUnitColor = value
        End Set
    End Property

    ''' <summary>
    ''' Il colore delle linee dei commenti
    ''' </summary>
    <Description("Il colore delle linee dei commenti")> _
    Public Property CommentsLineColor() As Color
        Get
            Return mCommentsLineColor
        End Get
        Set(ByVal value As Color)
            mCommentsLineColor = value
        End Set
    End Property

    ''' <summary>
    ''' Lo spessore delle linee dei commenti
    ''' </summary>
    <Description("Lo spessore delle linee dei commenti")> _
    <DefaultValue(2)> _
    Public Property CommentsLineWidth() As Single
        Get
            Return mCommentsLineWidth
        End Get
        Set(ByVal value As Single)
            mCommentsLineWidth = value
        End Set
    End Property

    ''' <summary>
    ''' Il font dei commenti
    ''' </summary>
    <Description("Il font dei commenti")> _
    Public Property CommentsFont() As Font
        Get
            Return mCommentsFont
        End Get
        Set(ByVal value As Font)
            mCommentsFont = value
        End Set
    End Property

    ''' <summary>
    ''' Il colore dei commenti
    ''' </summary>
    <Description("Il colore dei commenti")> _
    Public Property CommentsColor() As Color
        Get
            Return mCommentsColor
        End Get
        Set(ByVal value As Color)
            mCommentsColor = value
        End Set
    End Property

    ''' <summary>
    ''' Il numero delle righe di ciascun commento
    ''' </summary>
    <Description("Il numero delle righe di ciascun commento")> _
    <DefaultValue(1)> _
    Public Property CommentsRows() As Integer
        Get
            Return mCommentsRows
        End Get
        Set(ByVal value As Integer)
            mCommentsRows = value
        End Set
    End Property

    ''' <summary>
    ''' Larghezza delle barre in pixel
    ''' </summary>
    <Description("Larghezza delle barre in pixel")> _
    <DefaultValue(20)> _
    Public Property BarWidthInPixel() As Integer
        Get
            Return mBarWidthInPixel
        End Get
        Set(ByVal value As Integer)
            mBarWidthInPixel = value
        End Set
    End Property

    ''' <summary>
    ''' L'unità di misura dell'asse Y
    ''' </summary>
    <Description("L'unità di misura dell'asse Y")> _
    <DefaultValue(0)> _
    Public Property YMeasureUnit() As MeasureUnit
        Get
            Return mYMeasureUnit
        End Get
        Set(ByVal value As MeasureUnit)
            mYMeasureUnit = value
        End Set
    End Property

    ''' <summary>
    ''' Il valore dei passi dell'asse Y
    ''' </summary>
    <Description("Il valore dei passi dell'asse Y")> _
    <DefaultValue(1)> _
    Public Property YScaleUnits() As Integer
        Get
            Return mYScaleUnits
        End Get
        Set(ByVal value As Integer)
            ' Must not be 0, because YScaleMax is divided by it.
            mYScaleUnits = value
        End Set
    End Property

    ''' <summary>
    ''' Il valore massimo dell'asse X
    ''' </summary>
    <Description("Il valore massimo dell'asse X")> _
    <DefaultValue(3)> _
    Public Property XScaleMax() As Long
        Get
            Return mXScaleMax
        End Get
        Set(ByVal value As Long)
            mXScaleMax = value
        End Set
    End Property

    ''' <summary>
    ''' Il valore massimo dell'asse Y
    ''' </summary>
    <Description("Il valore massimo dell'asse Y")> _
    <DefaultValue(3)> _
    Public Property YScaleMax() As Long
        Get
            Return mYScaleMax
        End Get
        Set(ByVal value As Long)
            mYScaleMax = value
        End Set
    End Property

    ''' <summary>
    ''' Il margine dedicato al titolo (0=Auto)
    ''' </summary>
    <Description("Il margine dedicato al titolo (0=Auto)")> _
    <DefaultValue(0)> _
    Public Property MarginTitle() As Integer
        Get
            Return mMarginTitle
        End Get
        Set(ByVal value As Integer)
            mMarginTitle = value
            mAutoMarginTitle = (value <= 0)
        End Set
    End Property

    ''' <summary>
    ''' Il margine dedicato ai commenti dei punti
    ''' </summary>
    <Description("Il margine dedicato ai commenti dei punti")> _
    <DefaultValue(60)> _
    Public Property MarginComments() As Integer
        Get
            Return mMarginComments
        End Get
        Set(ByVal value As Integer)
            ' A value of 0 turns comment drawing off.
            mMarginComments = value
        End Set
    End Property

    ''' <summary>
    ''' Il margine sopra al grafico
    ''' </summary>
    <Description("Il margine sopra al grafico")> _
    <DefaultValue(10)> _
    Public Property MarginTop() As Integer
        Get
            Return mMarginTop
        End Get
        Set(ByVal value As Integer)
            mMarginTop = value
        End Set
    End Property

    ''' <summary>
    ''' Il margine a destra del grafico
    ''' </summary>
    <Description("Il margine a destra del grafico")> _
    <DefaultValue(10)> _
    Public Property MarginRight() As Integer
        Get
            Return mMarginRight
        End Get
        Set(ByVal value As Integer)
            mMarginRight = value
        End Set
    End Property

    ''' <summary>
    ''' Il margine sotto al grafico
    ''' </summary>
    <Description("Il margine sotto al grafico")> _
    <DefaultValue(10)> _
    Public Property MarginBottom() As Integer
        Get
            Return mMarginBottom
        End Get
        Set(ByVal value As Integer)
            mMarginBottom = value
        End Set
    End Property

    ''' <summary>
    ''' Il margine a sinistra del grafico
    ''' </summary>
    <Description("Il margine a sinistra del grafico")> _
    <DefaultValue(10)> _
    Public Property MarginLeft() As Integer
        Get
            Return mMarginLeft
        End Get
        Set(ByVal value As Integer)
            mMarginLeft = value
        End Set
    End Property

    ''' <summary>
    ''' Il margine per i valori di scala dell'asse Y (0=Auto)
    ''' </summary>
    <Description("Il margine per i valori di scala dell'asse Y (0=Auto)")> _
    <DefaultValue(0)> _
    Public Property MarginLeftUnits() As Integer
        Get
            Return mMarginLeftUnits
        End Get
        Set(ByVal value As Integer)
            mMarginLeftUnits = value
            mAutoMarginLeftUnits = (value <= 0)
        End Set
    End Property

    ''' <summary>
    ''' Il margine per i valori di scala dell'asse X (0=Auto)
    ''' </summary>
    <Description("Il margine per i valori di scala dell'asse X (0=Auto)")> _
    <DefaultValue(0)> _
    Public Property MarginBottomUnits() As Integer
        Get
            Return mMarginBottomUnits
        End Get
        Set(ByVal value As Integer)
            mMarginBottomUnits = value
            mAutoMarginBottomUnits = (value <= 0)
        End Set
    End Property

    ''' <summary>
    ''' Indicatore se visualizzare i valori di scala dell'asse X
    ''' </summary>
    <Description("Indicatore se visualizzare i valori di scala dell'asse X")> _
    <DefaultValue(True)> _
    Public Property XDisplayUnits() As Boolean
        Get
            Return mXDisplayUnits
        End Get
        Set(ByVal value As Boolean)
            mXDisplayUnits = value
        End Set
    End Property

    ''' <summary>
    ''' Indicatore se visualizzare i valori di scala dell'asse Y
    ''' </summary>
    <Description("Indicatore se visualizzare i valori di scala dell'asse Y")> _
    <DefaultValue(True)> _
    Public Property YDisplayUnits() As Boolean
        Get
            Return mYDisplayUnits
        End Get
        Set(ByVal value As Boolean)
            mYDisplayUnits = value
        End Set
    End Property

    ''' <summary>
    ''' Indicatore se visualizzare le linee della griglia ed i valori di scala
    ''' </summary>
    <Description("Indicatore se visualizzare le linee della griglia ed i valori di scala")> _
    <DefaultValue(True)> _
    Public Property ShowGridLines() As Boolean
        Get
            Return mShowGridLines
        End Get
        Set(ByVal value As Boolean)
            mShowGridLines = value
        End Set
    End Property

    ''' <summary>
    ''' Indicatore se visualizzare le informazioni sui punti del grafico in automatico
    ''' </summary>
    <Description("Indicatore se visualizzare le informazioni sui punti del grafico in automatico")> _
    <DefaultValue(False)> _
    Public Property AutoInfo() As Boolean
        Get
            Return mAutoInfo
        End Get
        Set(ByVal value As Boolean)
            mAutoInfo = value
        End Set
    End Property

#End Region

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        SetStyle(System.Windows.Forms.ControlStyles.UserPaint Or System.Windows.Forms.ControlStyles.AllPaintingInWmPaint, True)
        SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        UpdateStyles()
        mBufferedGraphicsContextImage = BufferedGraphicsManager.Current
    End Sub

    ''' <summary>
    ''' Inizializza il grafico
    ''' </summary>
    <Description("Inizializza il grafico")> _
    Public Function InitializeGraphSheet() As Boolean
        ' Any failure leaves mInitializedGraph False, so DrawGraph and the image methods refuse to
        ' run until a call succeeds.
        Try
            'Inizializzo il buffer su cui copierò lo sfondo del grafico
            CreateBufferedGraphicsImage()

            'Cancello eventuali aree dei punti in precedenza disegnati
            If Not IsNothing(mAree) Then
                For Each area As Drawing2D.GraphicsPath In mAree
                    If Not IsNothing(area) Then area.Dispose()
                Next
            End If
            mAree = Nothing
            ' Clearing the areas restarts the bar indices at 0 for the next DrawGraph.
            mAreeDescr = Nothing

            'Gradiente di colore sullo sfondo
            Dim myLinearGradientBrush As New Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(0, Me.Height), mGradientTopColor, mGradientBottomColor)
            mBufferedGraphicsImage.Graphics.FillRectangle(myLinearGradientBrush, Me.ClientRectangle)

            'Vedo se c'è il titolo
            If mAutoMarginTitle Then
                ' A margin set to 0 is measured anew on each call, so it follows the title and font.
                mMarginTitle = TextRenderer.MeasureText(mTitle, mTitleFont).Height
            End If

            'Margine a sx per le scale
            If mAutoMarginLeftUnits Then
                ' Measured anew on each call, as with the title. Minutes are measured on "00:00",
                ' numbers on the YScaleMax label.
                If mYMeasureUnit = MeasureUnit.Minutes Then
                    mMarginLeftUnits = TextRenderer.MeasureText("00:00", mUnitFont).Width
                Else
                    mMarginLeftUnits = TextRenderer.MeasureText(mYScaleMax.ToString, mUnitFont).Width
                End If
            End If

            'Margine in basso per le scale
            If mAutoMarginBottomUnits Then
                ' Measured on the XScaleMax label, in the same way as the other auto margins.
                mMarginBottomUnits = TextRenderer.MeasureText(mXScaleMax.ToString, mUnitFont).Height
            End If

            'Calcolo il numero di punti del grafico
            mXPoints = mXScaleMax
            ' Whole steps only, cut down: YScaleMax 10 with YScaleUnits 3 gives 3 steps, and 10
            ' with 4 gives 2. A YScaleUnits of 0 makes the conversion fail and the function
            ' return False.
            mYPoints = Fix(mYScaleMax / mYScaleUnits)

            'Scala di pixel tra un punto e l'altro
            mXAxisScale = Math.Max(1, (Me.Width - mMarginLeft - mMarginLeftUnits - mMarginRight) / mXPoints)
            ' Pixels per Y step, never below 1, with the steps counted up to YScaleMax. Example:
            ' Height 300, title 16, comments 60, margins 10 + 10 and units 13 leave 191 px, so 5
            ' steps give 38.2 px each.
            mYAxisScale = Math.Max(1, (Me.Height - mMarginTitle - mMarginComments - mMarginTop - mMarginBottom - mMarginBottomUnits) / (mYScaleMax / mYScaleUnits))

            'Disegno il titolo
            If mTitle <> "" Then
                ' The title sits at the bottom of the title margin; with the auto margin its top
                ' is at y = 2.
                mBufferedGraphicsImage.Graphics.DrawString(mTitle, mTitleFont, New SolidBrush(mTitleColor), mMarginLeft, mMarginTitle - TextRenderer.MeasureText(mTitle, mTitleFont).Height + 2)
            End If

            'Punti Asse X
            For i As Integer = 0 To mXPoints
                'Ascissa
                Dim vX As Single = CSng(i * mXAxisScale + mMarginLeft + mMarginLeftUnits)
                ' Top of the plot area, below the title, the comments band and the top margin.
                Dim vY As Single = mMarginTitle + mMarginComments + mMarginTop
                'Se non uscisse coi margini
                Dim vY2 As Single = Math.Max(vY, Me.Height - mMarginBottom - mMarginBottomUnits)

                '#1 Asse X
                If mShowGridLines = True Then
                    Using gridPen As New Pen(mGridColor, mGridLineWidth)
                        mBufferedGraphicsImage.Graphics.DrawLine(gridPen, vX, vY2, vX, vY)
                    End Using
                End If

                '#1 Asse X: Scala sotto ai valori
                If mXDisplayUnits = True Then
                    Dim s As String = i.ToString
                    ' Centred under its grid line, 2 px below the plot bottom.
                    Using unitBrush As New SolidBrush(mUnitColor)
                        mBufferedGraphicsImage.Graphics.DrawString(s, mUnitFont, unitBrush, vX - (TextRenderer.MeasureText(s, mUnitFont).Width / 2) + 2, vY2 + 2)
                    End Using
                End If
            Next

            'Punti Asse Y
            For k As Integer = 0 To mYPoints
                'Primo punto della linea 
                Dim vX As Single = mMarginLeft + mMarginLeftUnits
                'Ultimo punto della linea 
                Dim vX2 As Single = Math.Max(vX, Me.Width - mMarginRight)
                'Ordinata
                Dim vY As Single = k * mYAxisScale + mMarginTitle + mMarginComments + mMarginTop

                '#2 Asse Y
                If mShowGridLines = True Then
                    Using gridPen As New Pen(mGridColor, mGridLineWidth)
                        mBufferedGraphicsImage.Graphics.DrawLine(gridPen, vX, vY, vX2, vY)
                    End Using
                End If

                '#2 Asse Y: Scala a fianco dei valori
                If mYDisplayUnits = True Then
                    ' Labels count down from the top: YScaleMax 10 with YScaleUnits 2 reads 10, 8,
                    ' ..., 0.
                    Dim v As Integer = mYScaleMax - k * mYScaleUnits
                    Dim s As String
                    If mYMeasureUnit = MeasureUnit.Minutes Then
                        ' Minutes are split into hours and minutes: 90 gives 1:30.
                        Dim t As TimeSpan = New TimeSpan(0, v, 0)
                        s = Fix(t.TotalHours).ToString & ":" & Format(t.Minutes, "00")
                    Else
                        s = v.ToString
                    End If
                    ' Left-aligned at MarginLeft and centred on its grid line.
                    Using unitBrush As New SolidBrush(mUnitColor)
                        mBufferedGraphicsImage.Graphics.DrawString(s, mUnitFont, unitBrush, mMarginLeft, vY - (TextRenderer.MeasureText(s, mUnitFont).Height / 2))
                    End Using
                End If
            Next

        Catch ex As Exception
            mInitializedGraph = False
            Return mInitializedGraph
        End Try

        mInitializedGraph = True

        Return mInitializedGraph
    End Function

    ''' <summary>
    ''' Disegna il grafico
    ''' </summary>
    <Description("Disegna il grafico")> _
    Public Function DrawGraph(ByVal Values() As BarGraph.ValueType, ByVal LineColor As Color, ByVal LineWidth As Single, ByVal FillColor As Color) As Boolean
        Dim length As Integer
        Dim countold As Integer

        Try
            ' Needs a successful InitializeGraphSheet, which sets up the buffer, scales and
            ' margins.
            If Not mInitializedGraph Then
                Throw New Exception(My.Resources.Messages.GrapNotIni)
            End If

            'Numero dei punti passati
            length = Values.Length

            'Gestisco le aree
            ReDim mRectangles(length - 1)
            ReDim mPointsTip(length - 1)
            ReDim mPointsComment(length - 1)

            For i As Integer = 0 To length - 1
                'Calcolo le coordinate sul grafico dei punti
                mRectangles(i).X = CSng(i * mXAxisScale + mMarginLeft + mMarginLeftUnits)
                ' The bar top is measured down from the top of the plot area. Example: YScaleMax
                ' 10, YScaleUnits 2, 20 px per step and value 6 give (10 - 6) / 2 * 20 = 40 px
                ' below it. Values above YScaleMax put the top above the plot area.
                mRectangles(i).Y = CSng((mYScaleMax - Values(i).value) / mYScaleUnits * mYAxisScale + mMarginTitle + mMarginComments + mMarginTop)
                mRectangles(i).Width = mBarWidthInPixel
                ' Every bar reaches down to the same baseline as the X grid lines, whatever its
                ' value.
                mRectangles(i).Height = (Me.Height - mMarginBottom - mMarginBottomUnits) - mRectangles(i).Y
                mPointsTip(i) = Values(i).tip
                mPointsComment(i) = Values(i).comment
                'Disegno la barra
                Using barBrush As New SolidBrush(FillColor)
                    mBufferedGraphicsImage.Graphics.FillRectangle(barBrush, mRectangles(i).X, mRectangles(i).Y, mRectangles(i).Width, mRectangles(i).Height)
                End Using
                Using barPen As New Pen(LineColor, LineWidth)
                    mBufferedGraphicsImage.Graphics.DrawRectangle(barPen, mRectangles(i).X, mRectangles(i).Y, mRectangles(i).Width, mRectangles(i).Height)
                End Using
            Next

            'Redim delle aree
            countold = 0
            If Not IsNothing(mAree) Then
                countold = mAree.Length
            End If
            ' Areas accumulate over every DrawGraph call until InitializeGraphSheet clears them,
            ' so several series can share one sheet. The bars of this call get indices from
            ' countold on, and those are the indices the mouse events report.
            ReDim Preserve mAree(countold + length - 1)
            ReDim Preserve mAreeDescr(countold + length - 1)
            For i As Integer = 0 To length - 1
                'Creo le aree
                Dim x As Single = mRectangles(i).X
                Dim y As Single = mRectangles(i).Y
                Dim w As Single = mRectangles(i).Width
                Dim h As Single = mRectangles(i).Height
                'Aggiungo l'area della colonna
                Dim aree As New Drawing2D.GraphicsPath
                aree.AddRectangle(New RectangleF(x, y, w, h))
                mAree(countold + i) = aree
                mAreeDescr(countold + i) = mPointsTip(i)

                'Disegno i commenti
                If mMarginComments > 0 And mPointsComment(i) <> "" Then
                    Dim pen As New Pen(mCommentsLineColor, mCommentsLineWidth)
                    'Retta dal punto al limite del margine superiiore ai commenti
                    mBufferedGraphicsImage.Graphics.DrawLine(pen, mRectangles(i).X, mRectangles(i).Y, mRectangles(i).X, mMarginTitle + mMarginComments + mMarginTop)
                    'Linea inclinata di 45°
                    mBufferedGraphicsImage.Graphics.DrawLine(pen, mRectangles(i).X, mMarginTitle + mMarginComments + mMarginTop, mRectangles(i).X + mMarginTop, mMarginTitle + mMarginComments)
                    'Testo del comento recuperando dentro anche il margine laterale.
                    'This point will represent the center origin coordinates (instead of 0,0)
                    Dim tPoint As New PointF(mRectangles(i).X + mMarginTop, mMarginTitle + mMarginComments - (TextRenderer.MeasureText(mPointsComment(i), mCommentsFont).Height * mCommentsRows / 2))
                    'Create Matrix to draw Text
                    Dim rotatedGr As New Drawing2D.Matrix
                    ' Rotating -45° around the origin makes the text run up and to the right,
                    ' along the slanted line.
                    rotatedGr.RotateAt(-45, tPoint)
                    'Apply matrix to the Graphics object
                    mBufferedGraphicsImage.Graphics.Transform = rotatedGr
                    ' The box is 1.3 times MarginComments long (60 gives 78 px) and CommentsRows
                    ' rows high, less 1 px per row. Long comments wrap inside it.
                    Dim momentLayout As RectangleF = New RectangleF(tPoint, New SizeF(mMarginComments * 1.3, mCommentsRows * TextRenderer.MeasureText(mPointsComment(i), mCommentsFont).Height - mCommentsRows))
                    Using commentBrush As New SolidBrush(mCommentsColor)
                        mBufferedGraphicsImage.Graphics.DrawString(mPointsComment(i), mCommentsFont, commentBrush, momentLayout)
                    End Using
                    ' The next bar's origin is computed in unrotated coordinates, so the rotation
                    ' must not carry over.
                    mBufferedGraphicsImage.Graphics.ResetTransform()
                    rotatedGr.Dispose()
                    pen.Dispose()
                End If
            Next

        Catch ex As Exception
            Return False
        End Try

        'Invalido la pagina e torno True
        Invalidate()
        Return True
    End Function

    ''' <summary>
    ''' Restituisce l'immagine
    ''' </summary>
    <Description("Restituisce l'immagine")> _
    Public Function GetImage(Optional ByVal imageFormat As System.Drawing.Imaging.PixelFormat = Imaging.PixelFormat.Format24bppRgb) As Bitmap

        If Not mInitializedGraph Then
            Throw New Exception(My.Resources.Messages.GrapNotIni)
        End If

        ' Indexed pixel formats fail in GetBitmap, since Graphics.FromImage does not accept them.
        Return GetBitmap(imageFormat)

    End Function

    ''' <summary>
    ''' Copia l'immagine nella clipboard
    ''' </summary>
    <Description("Copia l'immagine nella clipboard")> _
    Public Sub ClipboardImage(Optional ByVal imageFormat As System.Drawing.Imaging.PixelFormat = Imaging.PixelFormat.Format24bppRgb)

        If Not mInitializedGraph Then
            Throw New Exception(My.Resources.Messages.GrapNotIni)
        End If

        ' The clipboard needs the calling thread to be STA, as the UI thread is.
        Using bmp As Bitmap = GetBitmap(imageFormat)
            My.Computer.Clipboard.SetImage(bmp)
        End Using

    End Sub

    ''' <summary>
    ''' Salva l'immagine su file
    ''' </summary>
    <Description("Salva l'immagine su file")> _
    Public Sub SaveImage(ByVal filename As String, Optional ByVal imageFormat As System.Drawing.Imaging.PixelFormat = Imaging.PixelFormat.Format24bppRgb)

        If Not mInitializedGraph Then
            Throw New Exception(My.Resources.Messages.GrapNotIni)
        End If

        Dim formato As Imaging.ImageFormat

        ' The file format follows the extension, and any other extension is saved as JPEG. It does
        ' not depend on the pixel format.
        If LCase(filename).EndsWith(".bmp") Then
            formato = Imaging.ImageFormat.Bmp
        ElseIf LCase(filename).EndsWith(".emf") Then
            formato = Imaging.ImageFormat.Emf
        ElseIf LCase(filename).EndsWith(".gif") Then
            formato = Imaging.ImageFormat.Gif
        ElseIf LCase(filename).EndsWith(".jpg") OrElse filename.EndsWith(".jpeg") Then
            formato = Imaging.ImageFormat.Jpeg
        ElseIf LCase(filename).EndsWith(".png") Then
            formato = Imaging.ImageFormat.Png
        ElseIf LCase(filename).EndsWith(".tif") OrElse LCase(filename).EndsWith(".tiff") Then
            formato = Imaging.ImageFormat.Tiff
        ElseIf LCase(filename).EndsWith(".wmf") Then
            formato = Imaging.ImageFormat.Wmf
        Else
            formato = Imaging.ImageFormat.Jpeg
        End If
        'salva
        Using bmp As Bitmap = GetBitmap(imageFormat)
            bmp.Save(filename, formato)
        End Using

    End Sub

    Private Sub BarGraph_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Disposed
        If Not mBufferedGraphicsImage Is Nothing Then
            mBufferedGraphicsImage.Dispose()
            mBufferedGraphicsImage = Nothing
        End If
        GC.Collect()
    End Sub

    Private Sub CreateBufferedGraphicsImage()

        If Not IsNothing(mBufferedGraphicsContextImage) Then
            'Cancello e ricreo l'immagine del grafico con 1 pixel intorno per sicurezza
            mBufferedGraphicsContextImage.MaximumBuffer = New Size(Me.Width + 1, Me.Height + 1)
            If Not mBufferedGraphicsImage Is Nothing Then
                mBufferedGraphicsImage.Dispose()
                mBufferedGraphicsImage = Nothing
            End If
            GC.Collect()
            ' The buffer takes the size the control has now. After a resize, InitializeGraphSheet
            ' must run again to match it.
            Using targetGraphics As Graphics = Me.CreateGraphics()
                mBufferedGraphicsImage = mBufferedGraphicsContextImage.Allocate(targetGraphics, New System.Drawing.Rectangle(0, 0, Me.Width, Me.Height))
            End Using
            mBufferedGraphicsImage.Graphics.Clear(MyBase.BackColor)
        End If

    End Sub

    Private Sub BarGraph_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try
            If Not IsNothing(mBufferedGraphicsImage) Then
                ' Paint only copies the prepared buffer, since all drawing happens in
                ' InitializeGraphSheet and DrawGraph. Nothing shows before the first call.
                mBufferedGraphicsImage.Render(e.Graphics)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub lblTip_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTip.MouseDown
        Try
            ' Tag holds the index of the bar the tip was shown for.
            RaiseEvent MouseDownLabel(Me, e, lblTip.Tag)
        Catch ex As Exception

        End Try

    End Sub

    Private Sub lblTip_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTip.MouseMove
        Try
            ' The tip covers the chart under the cursor, so moving over it is reported as being
            ' over no bar.
            RaiseEvent MouseMovePoint(Me, e, -1)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BarGraph_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        Try
            'Se il mouse si trova sopra a uno dei punti gestisco il tips
            If Not IsNothing(mAree) Then
                ' The first matching area wins, so where bars of different DrawGraph calls
                ' overlap, the one drawn earlier is reported.
                For i As Integer = 0 To UBound(mAree)
                    If Not IsNothing(mAree(i)) Then
                        If mAree(i).IsVisible(e.X, e.Y) Then
                            'Se il mouse si trova sopra a uno dei punti lancio l'evento con l'indice
                            RaiseEvent MouseMovePoint(Me, e, i)
                            'Visualizzo un tips con la descrizione del punto
                            If mAreeDescr(i) <> "" Then
                                Dim s As String = mAreeDescr(i)
                                ' The tip is placed only while hidden, so it stays where it first
                                ' appeared. It is hidden again once the pointer is over no bar.
                                If Not lblTip.Visible Then
                                    If mAutoInfo Then
                                        lblTip.Text = s
                                        ' The tip flips left or up when it would leave the
                                        ' control. Example: Width 176, a 72 px tip and e.X 150
                                        ' give x = 79. The 1 px offset keeps the cursor on the
                                        ' tip.
                                        Dim x As Integer = IIf(e.X + lblTip.Width > Me.Width, e.X - lblTip.Width + 1, e.X - 1)
                                        Dim y As Integer = IIf(e.Y + lblTip.Height > Me.Height, e.Y - lblTip.Height + 1, e.Y - 1)
                                        lblTip.Location = New System.Drawing.Point(x, y)
                                        lblTip.Tag = i
                                        lblTip.Visible = True
                                    End If
                                End If
                            End If
                            Exit Sub
                        End If
                    End If
                Next
            End If

            'Se il mouse non si trova sopra a nessuno dei punti lancio l'evento con -1
            RaiseEvent MouseMovePoint(Me, e, -1)
            lblTip.Visible = False
        Catch ex As Exception

        End Try
    End Sub

    Private Function GetBitmap(ByVal imageFormat As System.Drawing.Imaging.PixelFormat) As Bitmap

        Dim image As Bitmap = Nothing
        Dim pe As PaintEventArgs

        Try
            image = New Bitmap(Me.Width, Me.Height, imageFormat)
            Using g As Graphics = Graphics.FromImage(image)
                pe = New PaintEventArgs(g, New Rectangle(Point.Empty, image.Size))
                ' InvokePaint raises Paint against the bitmap, so the image is the buffer copy. Child
                ' controls such as the tip are not included.
                MyBase.InvokePaint(Me, pe)
            End Using
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try

        Return image

    End Function

End Class
