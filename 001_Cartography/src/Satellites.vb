' Draws a round sky plot of satellites as a Windows Forms user control and shows a hover tooltip
' for each one. The caller fills a SatellitesType whose arrays are indexed by channel and assigns
' it to Satellites. OnPaint reads that data to draw the background, the grid, the compass letters
' and one colored disc per channel with a nonzero code, and it records each disc's square hit area
' in mArea. OnMouseMove tests the pointer against mArea and uses the same channel index to fill
' the lblTip label. OnResize keeps the control square, which the drawing needs because center and
' radius come from Width alone.
Option Explicit On 
Imports System.ComponentModel
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports System.Drawing.Text

Public Class Satellites
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' cMargine is the gap in pixels between the control edge and the outer circle; cCircleSat is a
    ''' disc's radius, so each disc and its hit square are 16 pixels wide.
    ''' </summary>
    Private Const cMargine As Integer = 16
    Private Const cCircleSat As Integer = 8

    ' aree attive dei satelliti
    Private mArea() As GraphicsPath

    ''' <summary>
    ''' Struttura che contiene, per ogni canale, i dati dei satelliti in vista:
    ''' codice, azimut, elevazione, rapporto segnale/rumore e utilizzo nel calcolo della posizione.
    ''' </summary>
    <Description("Informazioni relative al satellite")> _
    Public Structure SatellitesType

        ''' <summary>
        ''' NumChannels is the count of entries read; every array must hold at least that many
        ''' elements, and index i in each array describes the same channel.
        ''' </summary>
        Dim NumChannels As Integer
        ''' <summary>
        ''' A code of 0 marks an empty channel, which is neither drawn nor hoverable.
        ''' </summary>
        Dim PseudoRandomCode() As Integer
        ''' <summary>
        ''' Azimuth and elevation are in degrees: azimuth clockwise from north, elevation above the
        ''' horizon, with 90 meaning overhead.
        ''' </summary>
        Dim Azimuth() As Integer
        Dim Elevation() As Integer
        ''' <summary>
        ''' OnPaint colors used channels by this value: up to 10 red, 11 to 20 yellow, above 20
        ''' light green; channels whose Used is False are gray regardless.
        ''' </summary>
        Dim SignalToNoiseRatio() As Integer
        Dim Used() As Boolean

    End Structure

    ''' <summary>
    ''' A structure copy of the last assigned data; its array fields still refer to the caller's
    ''' arrays.
    ''' </summary>
    Private mSatellites As SatellitesType

    Dim mBackgroundColor1 As Color = Color.WhiteSmoke
    Dim mBackgroundColor2 As Color = Color.DeepSkyBlue
    Dim mCardinalPointsFont As New Font("Arial", 8)
    Dim mCardinalPointsColor As Color = Color.Black
    Dim mSatellitesNumFont As New Font("Arial", 8)
    Dim mSatellitesNumColor As Color = Color.Black

    ''' <summary>
    ''' Imposta o recupera le informazioni sui satelliti da visualizzare.
    ''' </summary>
    <Description("I satelliti e le loro posizioni"), Browsable(False)> _
    Public Property Satellites() As SatellitesType
        Get
            Return mSatellites
        End Get
        Set(ByVal Value As SatellitesType)
            ' Unlike the appearance properties, assigning does not call Invalidate, so the caller
            ' must trigger a repaint to show new data and rebuild the hit areas.
            mSatellites = Value
        End Set
    End Property

    ''' <summary>
    ''' lblTip is the tooltip drawn over the control; while the pointer is on it, the cursor goes
    ''' back to the arrow.
    ''' </summary>
    Private Sub lblTip_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTip.MouseMove
        Me.Cursor = Cursors.Default
    End Sub

    <Description("Il colore 1 del gradiente dello sfondo")> _
    Public Property BackgroundColor1() As Color
        Get
            Return mBackgroundColor1
        End Get
        Set(ByVal Value As Color)
            mBackgroundColor1 = Value
            ' Each appearance setter calls Invalidate so the change shows at the next paint.
            Invalidate()
        End Set
    End Property

    <Description("Il colore 2 del gradiente dello sfondo")> _
   Public Property BackgroundColor2() As Color
        Get
            Return mBackgroundColor2
        End Get
        Set(ByVal Value As Color)
            mBackgroundColor2 = Value
            Invalidate()
        End Set
    End Property

    <Description("Il font dei caratteri dei punti cardinali")> _
    Public Property CardinalPointsFont() As Font
        Get
            Return mCardinalPointsFont
        End Get
        Set(ByVal Value As Font)
            mCardinalPointsFont = Value
            Invalidate()
        End Set
    End Property

    <Description("Il colore dei caratteri dei punti cardinali")> _
    Public Property CardinalPointsColor() As Color
        Get
            Return mCardinalPointsColor
        End Get
        Set(ByVal Value As Color)
            mCardinalPointsColor = Value
            Invalidate()
        End Set
    End Property

    <Description("Il font dei caratteri dei numeri dei satelliti")> _
    Public Property SatellitesNumFont() As Font
        Get
            Return mSatellitesNumFont
        End Get
        Set(ByVal Value As Font)
            mSatellitesNumFont = Value
            Invalidate()
        End Set
    End Property

    <Description("Il colore dei caratteri dei numeri dei satelliti")> _
    Public Property SatellitesNumColor() As Color
        Get
            Return mSatellitesNumColor
        End Get
        Set(ByVal Value As Color)
            mSatellitesNumColor = Value
            Invalidate()
        End Set
    End Property

    ' *************************************************************************
    ' COSTRUTTORE DELLA CLASSE
    ' *************************************************************************
    Public Sub New()
        InitializeComponent()

        ' All painting happens in OnPaint on a double buffer to avoid flicker, and ResizeRedraw
        ' repaints the whole control after each resize.
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.UserPaint, True)
        Me.SetStyle(ControlStyles.DoubleBuffer, True)
        Me.SetStyle(ControlStyles.ResizeRedraw, True)

    End Sub

    ''' <summary>
    ''' Converte un valore angolare in radianti
    ''' </summary>
    ''' <param name="Degree"></param>
    ''' <returns></returns>
    Private Function DegToRad(ByVal Degree As Double) As Double
        ' 180 degrees gives π.
        Return Degree * PI / 180
    End Function

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        MyBase.OnPaint(e)

        Dim g As Graphics = e.Graphics

        ' Center and radius come from Width only: with a width of 200, the center is (100, 100)
        ' and resr is 84.
        Dim resx As Integer = CInt(Width / 2)
        Dim resy As Integer = CInt(Width / 2)
        Dim resr As Integer = resx - cMargine

        ' Any exception ends painting silently and keeps what was already drawn.
        Try

            ' disegna il contorno esterno dello sfondo
            With New GraphicsPath

                ' The outer circle's bounding square starts at the margin with side 2·resr, so
                ' with a width of 200 it spans 16 to 184.
                Dim rect As New Rectangle(cMargine, cMargine, resr * 2, resr * 2)

                .AddArc(rect, 0, 360)
                .CloseFigure()

                ' The gradient runs from color 1 at the upper left to color 2 at the lower right
                ' of the circle's square.
                Using brush As New LinearGradientBrush(rect, mBackgroundColor1, mBackgroundColor2, LinearGradientMode.ForwardDiagonal), _
                    path As GraphicsPath = CType(.Clone, GraphicsPath)

                    g.FillPath(brush, path)
                    g.DrawPath(Pens.Black, path)

                End Using
                .Dispose()

            End With

            ' disegna la circonferenza mediana
            With New GraphicsPath

                ' The middle circle has radius resr/2, which is where a satellite at 60° elevation
                ' lands, since cos 60° = 0.5.
                Dim rect As New Rectangle(cMargine + CInt(resr / 2), cMargine + CInt(resr / 2), resr, resr)

                .AddArc(rect, 0, 360)
                .CloseFigure()

                Using path As GraphicsPath = CType(.Clone, GraphicsPath)
                    g.DrawPath(Pens.Black, path)
                End Using
                .Dispose()

            End With

            ' disegna i raggi
            For i As Integer = 0 To 350 Step 45
                ' Each pass rotates the vertical half-radius line from the top about the center,
                ' giving eight spokes at 0, 45, …, 315 degrees.
                With New Drawing2D.Matrix
                    .RotateAt(i, New PointF(resx, resy))
                    g.Transform = .Clone()
                End With
                g.DrawLine(Pens.Black, resx, cMargine, resx, resy)
            Next
            ' Without this reset, the last 315° rotation would also apply to the letters and discs
            ' drawn below.
            g.ResetTransform()

            ' predispone le posizioni dei caratteri cardinali
            Dim M1 As Integer = CInt(Width / 2 - 5)
            ' N goes at the top middle, E at the right middle, S at the bottom middle and W at the
            ' left middle, each a few pixels in from the edge.
            Dim M2 As Integer = 1
            Dim M3 As Integer = Width - 14
            Dim M4 As Integer = CInt(Height / 2 - 5)

            Dim M5 As Integer = M1
            Dim M6 As Integer = Height - 14
            Dim M7 As Integer = 1
            Dim M8 As Integer = M4

            Dim BB As New SolidBrush(mCardinalPointsColor)

            ' scrive i caratteri cardinali
            g.DrawString("N", mCardinalPointsFont, BB, M1, M2)
            g.DrawString("E", mCardinalPointsFont, BB, M3, M4)
            g.DrawString("S", mCardinalPointsFont, BB, M5, M6)
            g.DrawString("W", mCardinalPointsFont, BB, M7, M8)
            BB.Dispose()

            ' disegna le posizioni di tutti i satelliti in lista
            ' (le elimina tutte...)
            mArea = Nothing

            ' mArea was cleared just before so hit areas from an earlier paint disappear; with
            ' NumChannels at 0 it stays Nothing, and OnMouseMove then hides the tooltip.
            If Not IsNothing(mSatellites) Then
                If mSatellites.NumChannels > 0 Then

                    ' inizializza l'array delle aree cliccabili per i satelliti
                    ReDim mArea(0 To mSatellites.NumChannels - 1)

                    Dim Colore As Color

                    ' disegna tutti i cerchi
                    For i As Integer = 0 To mSatellites.NumChannels - 1
                        ' Skipped channels leave mArea(i) as Nothing, which OnMouseMove treats as
                        ' no hit.
                        If mSatellites.PseudoRandomCode(i) <> 0 Then

                            ' calcola
                            ' - proiezioni sulle direzioni Nord-Sud e Est-Ovest
                            ' - coordinate del baricentro del satellite

                            Dim R1 As Integer = CInt(resr * Cos(DegToRad(mSatellites.Elevation(i))))  ' r1

                            ' R1 = resr·cos(elevation) puts 0° on the rim and 90° at the center,
                            ' and screen y grows downward, so Dy is subtracted: azimuth 90° at
                            ' elevation 0° with width 200 lands at (184, 100), the E side.
                            Dim Dx As Integer = CInt(R1 * Sin(DegToRad(mSatellites.Azimuth(i))))
                            Dim Dy As Integer = CInt(R1 * Cos(DegToRad(mSatellites.Azimuth(i))))

                            Dim rX As Integer = resx + Dx
                            Dim rY As Integer = resy - Dy

                            ' disegna il satellite (tiene conto del diametro del punto ellittico
                            ' che rappresenta il satellite)
                            With New GraphicsPath

                                ' The disc is centered on (rX, rY) with radius cCircleSat.
                                .AddEllipse(rX - cCircleSat, rY - cCircleSat, cCircleSat * 2, cCircleSat * 2)
                                .CloseFigure()

                                ' riempie il cerchio
                                If Not mSatellites.Used(i) Then
                                    Colore = Color.LightGray
                                ElseIf (mSatellites.SignalToNoiseRatio(i) <= 10) Then
                                    Colore = Color.Red
                                ElseIf (mSatellites.SignalToNoiseRatio(i) <= 20) And (mSatellites.SignalToNoiseRatio(i) > 10) Then
                                    Colore = Color.Yellow
                                Else
                                    Colore = Color.LightGreen
                                End If

                                ' The code prints with two digits, so 5 shows as 05, starting one
                                ' pixel inside the disc's top-left corner.
                                Using fill As New SolidBrush(Colore), textBrush As New SolidBrush(mSatellitesNumColor), _
                                    path As GraphicsPath = CType(.Clone, GraphicsPath)

                                    g.FillPath(fill, path)

                                    ' disegna il contorno del cerchio
                                    g.DrawPath(Pens.Black, path)

                                    ' scrive il numero del satellite
                                    g.DrawString(Format(mSatellites.PseudoRandomCode(i), "00"), _
                                        mSatellitesNumFont, _
                                        textBrush, _
                                        CSng(rX - cCircleSat + 1), CSng(rY - cCircleSat + 1))

                                End Using
                                .Dispose()

                            End With

                            ' memorizza l'area attiva
                            With New GraphicsPath
                                ' The hit area is the disc's bounding square, so its corners also
                                ' count as hovering; its index matches the channel, so OnMouseMove
                                ' reads the same arrays.
                                .AddRectangle(New Rectangle(rX - cCircleSat, rY - cCircleSat, cCircleSat * 2, cCircleSat * 2))
                                mArea(i) = .Clone
                            End With

                        End If
                    Next

                End If
            End If

        Catch ex As Exception
        End Try

    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)

        MyBase.OnResize(e)

        ' Setting Height to Width keeps the control square; that change raises another resize,
        ' which finds them equal and stops.
        If Me.Width <> Me.Height Then
            Me.Height = Me.Width
        End If

        Invalidate()

    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As System.Windows.Forms.MouseEventArgs)

        ' The cursor resets on every move and becomes a hand only over a hit area.
        Me.Cursor = Cursors.Default

        If Not IsNothing(mArea) Then

            ' The i < NumChannels test covers data replaced with fewer channels since the last
            ' paint, while mArea still has the old size.
            For i As Integer = 0 To UBound(mArea)
                If Not IsNothing(mArea(i)) AndAlso i < mSatellites.NumChannels Then
                    ' The first matching area wins and exits the method, so nothing later in the
                    ' loop hides the label again.
                    If mArea(i).IsVisible(e.X, e.Y) Then

                        Me.Cursor = Cursors.Hand

                        Dim tipText As String = _
                            "Sat : " & mSatellites.PseudoRandomCode(i).ToString & vbCrLf & _
                            "Azim: " & mSatellites.Azimuth(i).ToString & vbCrLf & _
                            "Elev: " & mSatellites.Elevation(i).ToString & vbCrLf & _
                            "SNR : " & mSatellites.SignalToNoiseRatio(i).ToString & vbCrLf & _
                            "Used: " & IIf(mSatellites.Used(i), "Yes", "No").ToString

                        ' attiva la tooltip
                        If Not lblTip.Visible Then

                            ' The label is filled and moved only while hidden, so a hit on channel
                            ' 0 keeps it in place as the pointer moves.
                            lblTip.Text = tipText

                            ' The tip opens at the pointer and flips left or up when it would
                            ' cross the right or bottom edge: with Width 200, label width 80 and X
                            ' 150, it goes at 71.
                            Dim xtip As Integer = CInt(IIf(e.X + lblTip.Width > Me.Width, e.X - lblTip.Width + 1, e.X - 1))
                            Dim ytip As Integer = CInt(IIf(e.Y + lblTip.Height > Me.Height, e.Y - lblTip.Height + 1, e.Y - 1))
                            lblTip.Location = New System.Drawing.Point(xtip, ytip)

                            lblTip.Visible = True

                        End If

                        ' NOTA:
                        ' dovranno essere eliminate tutte le tooltip al di fuori dell'area attiva
                        Exit Sub

                    Else
                        ' A miss on an earlier channel hides the label before a later channel is
                        ' tested, so a hit beyond index 0 rebuilds and moves the tip on every
                        ' move.
                        lblTip.Visible = False
                    End If
                Else
                    lblTip.Visible = False
                End If
            Next

        Else
            ' With no hit areas at all, the tooltip is hidden.
            lblTip.Visible = False
        End If

    End Sub

End Class
