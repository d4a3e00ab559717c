' A custom-drawn circular compass control: it paints a bordered dial with a gradient background, a
' tick every 10 degrees, N/E/S/W letters turned by NorthValue, and up to two two-tone needles
' turned by Value1 and Value2. Every property setter stores its value and calls Invalidate, so
' OnPaint always redraws from the fields. OnPaint also rebuilds the needle shapes into the lArea
' fields and maps them into screen coordinates, which is what lets MouseMove hit-test the needles
' and show lblTip with that needle's tip text. A needle value of Single.MinValue hides that
' needle, and OnResize keeps the control square.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D

Public Class Compass
#Region " Compass "

    ' fields
    Private lArea1a As GraphicsPath = Nothing
    Private lArea1b As GraphicsPath = Nothing
    Private lArea2a As GraphicsPath = Nothing
    Private lArea2b As GraphicsPath = Nothing
    Private mBorderWidth As Integer = 1
    Private mBorderColor As Color = Color.Gray
    Private mBackgroundColor1 As Color = Color.WhiteSmoke
    Private mBackgroundColor2 As Color = Color.DarkGray
    Private mMarksColor As Color = Color.Black
    Private mCenterColor As Color = Color.DarkGray
    Private mCardinalPointsFont As New Font("Arial", 8)
    Private mCardinalPointsColor As Color = Color.Black
    Private mNeedlesWidth As Integer = 12
    Private mNeedle1AColor As Color = Color.Salmon
    Private mNeedle1BColor As Color = Color.Red
    Private mNeedle2AColor As Color = Color.MediumSeaGreen
    Private mNeedle2BColor As Color = Color.DarkGreen
    ''' <summary>
    ''' Needle angles in degrees, kept in [0, 360) by their setters; Single.MinValue means the
    ''' needle is not drawn.
    ''' </summary>
    Private lValue1 As Single = 0.0
    Private lValue2 As Single = 0.0
    Private lNorthValue As Single = 0.0
    Private lNeedleTip1 As String = ""
    Private lNeedleTip2 As String = ""

    ''' <summary>
    ''' Values below 1 are raised to 1, so the outer and inner circles in OnPaint always differ by
    ''' at least one pixel.
    ''' </summary>
    <Description("Lo spessore del bordo"), DefaultValue(1)> Public Property BorderWidth() As Integer
        Get
            Return mBorderWidth
        End Get
        Set(ByVal value As Integer)
            If value < 1 Then
                mBorderWidth = 1
            Else
                mBorderWidth = CInt(value)
            End If
            Me.Invalidate()
        End Set
    End Property

    <Description("Il colore del bordo")> Public Property BorderColor() As Color
        Get
            Return mBorderColor
        End Get
        Set(ByVal value As Color)
            mBorderColor = value
            Me.Invalidate()
        End Set
    End Property

    <Description("Il colore 1 del gradiente dello sfondo")> Public Property BackgroundColor1() As Color
        Get
            Return mBackgroundColor1
        End Get
        Set(ByVal value As Color)
            mBackgroundColor1 = value
            Me.Invalidate()
        End Set
    End Property

    <Description("Il colore 2 del gradiente dello sfondo")> Public Property BackgroundColor2() As Color
        Get
            Return mBackgroundColor2
        End Get
        Set(ByVal value As Color)
            mBackgroundColor2 = value
            Me.Invalidate()
        End Set
    End Property

    <Description("Il colore delle tacche della corona")> Public Property MarksColor() As Color
        Get
            Return mMarksColor
        End Get
        Set(ByVal value As Color)
            mMarksColor = value
            Me.Invalidate()
        End Set
    End Property

    <Description("Il colore del pallino centrale")> Public Property CenterColor() As Color
        Get
            Return mCenterColor
        End Get
        Set(ByVal value As Color)
            mCenterColor = value
            Me.Invalidate()
        End Set
    End Property

    <Description("Il font delle scritte dei punti cardinali")> Public Property CardinalPointsFont() As Font
        Get
            Return mCardinalPointsFont
        End Get
        Set(ByVal value As Font)
            mCardinalPointsFont = value
            Me.Invalidate()
        End Set
    End Property

    <Description("Il colore delle scritte dei punti cardinali")> Public Property CardinalPointsColor() As Color
        Get
            Return mCardinalPointsColor
        End Get
        Set(ByVal value As Color)
            mCardinalPointsColor = value
            Me.Invalidate()
        End Set
    End Property

    <Description("Lo spessore degli aghi"), DefaultValue(12)> Public Property NeedlesWidth() As Integer
        Get
            Return mNeedlesWidth
        End Get
        Set(ByVal value As Integer)
            mNeedlesWidth = value
            Me.Invalidate()
        End Set
    End Property

    <Description("Il colore dell'ago 1 - faccia A")> Public Property Needle1AColor() As Color
        Get
            Return mNeedle1AColor
        End Get
        Set(ByVal value As Color)
            mNeedle1AColor = value
            Me.Invalidate()
        End Set
    End Property

    <Description("Il colore dell'ago 1 - faccia B")> Public Property Needle1BColor() As Color
        Get
            Return mNeedle1BColor
        End Get
        Set(ByVal value As Color)
            mNeedle1BColor = value
            Me.Invalidate()
        End Set
    End Property

    <Description("Il colore dell'ago 2 - faccia A")> Public Property Needle2AColor() As Color
        Get
            Return mNeedle2AColor
        End Get
        Set(ByVal value As Color)
            mNeedle2AColor = value
            Me.Invalidate()
        End Set
    End Property

    <Description("Il colore dell'ago 2 - faccia B")> Public Property Needle2BColor() As Color
        Get
            Return mNeedle2BColor
        End Get
        Set(ByVal value As Color)
            mNeedle2BColor = value
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Wraps the angle into [0, 360), e.g. 725 becomes 5 and -30 becomes 330. Single.MinValue is
    ''' exempt because it is the hide-needle marker, and adding 360 to a value that large leaves it
    ''' unchanged, so the loop would never end.
    ''' </summary>
    <Description("Il valore corrente dell'ago 1 della bussola 1")> Public Property Value1() As Single
        Get
            Return lValue1
        End Get
        Set(ByVal value As Single)
            If value <> Single.MinValue Then
                Do While value >= 360
                    value -= 360
                Loop
                Do While value < 0
                    value += 360
                Loop
            End If
            lValue1 = value
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Same wrapping and Single.MinValue hide marker as Value1, applied to the second needle.
    ''' </summary>
    <Description("Il valore corrente dell'ago 2 della bussola 2")> Public Property Value2() As Single
        Get
            Return lValue2
        End Get
        Set(ByVal value As Single)
            If value <> Single.MinValue Then
                Do While value >= 360
                    value -= 360
                Loop
                Do While value < 0
                    value += 360
                Loop
            End If
            lValue2 = value
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Wrapped into [0, 360) like the needle values, but with no hide marker. The angle turns the
    ''' cardinal letters and both needles, but not the ticks, which are drawn before this rotation
    ''' is set.
    ''' </summary>
    <Description("Il valore corrente di rotazione del nord")> Public Property NorthValue() As Single
        Get
            Return lNorthValue
        End Get
        Set(ByVal value As Single)
            Do While value >= 360
                value -= 360
            Loop
            Do While value < 0
                value += 360
            Loop
            lNorthValue = value
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' An empty string turns off the hover label for needle 1, since MouseMove tests for "" before
    ''' hit-testing.
    ''' </summary>
    <Description("La descrizione dell'ago 1 della bussola"), Localizable(True)> Public Property NeedleTip1() As String
        Get
            Return lNeedleTip1
        End Get
        Set(ByVal value As String)
            lNeedleTip1 = value
            Me.Invalidate()
        End Set
    End Property

    <Description("La descrizione dell'ago 2 della bussola"), Localizable(True)> Public Property NeedleTip2() As String
        Get
            Return lNeedleTip2
        End Get
        Set(ByVal value As String)
            lNeedleTip2 = value
            Me.Invalidate()
        End Set
    End Property

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.UserPaint, True)
        Me.SetStyle(ControlStyles.DoubleBuffer, True)
        Me.SetStyle(ControlStyles.ResizeRedraw, True)

    End Sub

    ''' <summary>
    ''' Paint order is border ring, gradient fill, ticks, letters, needles, then the centre dot, so
    ''' each layer covers the one before it.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        MyBase.OnPaint(e)

        Dim gr As Graphics = e.Graphics

        ' Rectangles
        Dim rOutside As New Rectangle
        Dim rInside As Rectangle

        ' Half size
        Dim halfWidth As Integer = CInt(Me.Width / 2)
        Dim halfHeight As Integer = CInt(Me.Height / 2)

        ' Rotation matrix used for drawing cardinal points and marks
        Dim rotateMatrix As New Matrix
        ' Rotation about the control centre. GDI+ uses a downward y axis, so a positive angle
        ' turns clockwise; with NorthValue 90 the N letter sits on the right.
        rotateMatrix.RotateAt(lNorthValue, New PointF(halfWidth, halfHeight))

        ' elements used for drawing needles
        Dim centerP As PointF
        Dim topP As PointF

#If Not Debug Then
' Only in non-Debug builds, an exception while drawing the dial is swallowed so that the needles
' are still painted. rOutside is declared above this block so that the needle code after End Try
' can still use it.
Try
#End If

        ' Draw the outside background with marks and cardinal points
        Dim compassPath As New GraphicsPath
        Dim compassInsidePath As New GraphicsPath

        ' Draw border
        rOutside = New Rectangle(0, 0, Me.Width - 1, Me.Height - 1)
        ' The path holds two full circles: the outer edge and the edge shrunk by BorderWidth on
        ' each side.
        compassPath.AddArc(rOutside, 0.0F, 360.0F)
        rInside = Rectangle.Inflate(rOutside, -mBorderWidth, -mBorderWidth)
        compassPath.AddArc(rInside, 0.0F, 360.0F)

        compassInsidePath.AddArc(rInside, 0.0F, 360.0F)

        ' Fill the border
        compassPath.CloseFigure()
        gr.DrawPath(New Pen(mBorderColor, 0.0F), compassPath)
        ' With the default alternate fill mode, filling two nested circles paints only the ring
        ' between them, which becomes the border.
        gr.FillPath(New SolidBrush(mBorderColor), compassPath)

        ' Then add the background
        Dim backgroundBrush As New LinearGradientBrush(rInside, mBackgroundColor1, mBackgroundColor2, LinearGradientMode.ForwardDiagonal)
        gr.FillPath(backgroundBrush, compassInsidePath)

        ' Then draw the marks
        For i As Integer = 0 To 360 - 1 Step 10
            Dim rotMatrixMarks As New Matrix
            rotMatrixMarks.RotateAt(CSng(i), New PointF(halfWidth, halfHeight))
            gr.Transform = rotMatrixMarks
            gr.DrawLine(New Pen(mMarksColor), halfWidth, 1, halfWidth, mBorderWidth + 8)
        Next

        ' Reset the transform produced by "rotMatrixMarks"
        gr.ResetTransform()

        ' Transform the graphics 
        gr.Transform = rotateMatrix

        ' Disegna i punti cardinali
        Dim nX As Integer = CInt(Me.Width / 2 - 6)
        ' Letter positions before rotation. For a 200×200 control with BorderWidth 1: N at (94,
        ' 11), E at (174, 92), S at (94, 174), W at (11, 92). The north rotation set just above
        ' stays on the Graphics through the needle drawing.
        Dim nY As Integer = mBorderWidth + 10
        Dim eX As Integer = Me.Width - mBorderWidth - 25
        Dim eY As Integer = CInt(Me.Height / 2 - 8)
        Dim sX As Integer = nX
        Dim sY As Integer = Me.Height - mBorderWidth - 25
        Dim wX As Integer = mBorderWidth + 10
        Dim wY As Integer = eY
        ' A new brush is created for each letter, and the same is done for each pen and brush
        ' later in the method.
        gr.DrawString("N", mCardinalPointsFont, New SolidBrush(mCardinalPointsColor), nX, nY)
        gr.DrawString("E", mCardinalPointsFont, New SolidBrush(mCardinalPointsColor), eX, eY)
        gr.DrawString("S", mCardinalPointsFont, New SolidBrush(mCardinalPointsColor), sX, sY)
        gr.DrawString("W", mCardinalPointsFont, New SolidBrush(mCardinalPointsColor), wX, wY)

#If Not Debug Then
Catch ex As Exception
End Try
#End If

        ' Calcs for drawing needles
        centerP.X = Convert.ToSingle(rOutside.Width / 2)
        ' Needle pivot at half the outer rectangle, and needle tip at the top edge; e.g. a
        ' 200-pixel control gives a pivot of (99.5, 99.5) and a tip of (99.5, 0).
        centerP.Y = Convert.ToSingle(rOutside.Height / 2)
        topP.X = Convert.ToSingle(rOutside.Width / 2)
        topP.Y = 0.0F

        ' Draw the needle 1
        If lValue1 <> Single.MinValue Then

            ' The needle is rotated about the pivot by Value1, and the Graphics then adds the
            ' north rotation, so on screen it points NorthValue + Value1 degrees clockwise from
            ' straight up.
            Dim rotateMatrixa As New Matrix
            rotateMatrixa.RotateAt(lValue1, centerP)

            ' Left half of a kite: left shoulder NeedlesWidth left of the pivot, the tip, and a
            ' tail 3 × NeedlesWidth below the pivot. With width 12 the kite is 24 pixels across
            ' and its tail is 36 pixels below the centre.
            Dim Area1ptsa() As PointF = {New PointF(centerP.X - mNeedlesWidth, centerP.Y), _
                            topP, _
                            New PointF(centerP.X, centerP.Y + mNeedlesWidth * 3)}
            rotateMatrixa.TransformPoints(Area1ptsa)
            ' The path is built without the north rotation, which the Graphics transform adds
            ' while drawing. After the transform is reset, the path is multiplied by rotateMatrix
            ' so the stored shape matches the drawn pixels for MouseMove.
            lArea1a = New GraphicsPath
            lArea1a.AddPolygon(Area1ptsa)
            lArea1a.CloseFigure()
            gr.DrawPath(New Pen(mNeedle1AColor), lArea1a)
            gr.FillPath(New SolidBrush(mNeedle1AColor), lArea1a)

            ' Right half of the kite, sharing the tip and tail with the left half so that the two
            ' colours meet along the needle axis.
            Dim Area1ptsb() As PointF = {topP, _
                            New PointF(centerP.X + mNeedlesWidth, centerP.Y), _
                            New PointF(centerP.X, centerP.Y + mNeedlesWidth * 3)}
            rotateMatrixa.TransformPoints(Area1ptsb)
            lArea1b = New GraphicsPath
            lArea1b.AddPolygon(Area1ptsb)
            lArea1b.CloseFigure()
            gr.DrawPath(New Pen(mNeedle1BColor), lArea1b)
            gr.FillPath(New SolidBrush(mNeedle1BColor), lArea1b)

        Else
            ' Clearing both halves stops MouseMove from hit-testing a hidden needle against the
            ' shape from an earlier paint.
            lArea1a = Nothing
            lArea1b = Nothing
        End If

        ' Draw the needle 2
        If lValue2 <> Single.MinValue Then

            ' Same kite construction as needle 1, rotated by Value2 and drawn in the needle 2
            ' colours.
            Dim rotateMatrixb As New Matrix
            rotateMatrixb.RotateAt(lValue2, centerP)

            Dim Area2ptsa() As PointF = {New PointF(centerP.X - mNeedlesWidth, centerP.Y), _
                            topP, _
                            New PointF(centerP.X, centerP.Y + mNeedlesWidth * 3)}
            rotateMatrixb.TransformPoints(Area2ptsa)
            lArea2a = New GraphicsPath
            lArea2a.AddPolygon(Area2ptsa)
            lArea2a.CloseFigure()
            gr.DrawPath(New Pen(mNeedle2AColor), lArea2a)
            gr.FillPath(New SolidBrush(mNeedle2AColor), lArea2a)

            Dim Area2ptsb() As PointF = {topP, _
                            New PointF(centerP.X + mNeedlesWidth, centerP.Y), _
                            New PointF(centerP.X, centerP.Y + mNeedlesWidth * 3)}
            rotateMatrixb.TransformPoints(Area2ptsb)
            lArea2b = New GraphicsPath
            lArea2b.AddPolygon(Area2ptsb)
            lArea2b.CloseFigure()
            gr.DrawPath(New Pen(mNeedle2BColor), lArea2b)
            gr.FillPath(New SolidBrush(mNeedle2BColor), lArea2b)

        Else
            ' Cleared for the same reason as needle 1's shapes.
            lArea2a = Nothing
            lArea2b = Nothing
        End If

        ' Reset the transform 
        gr.ResetTransform()

        ' Transforms the lArea1a
        If Not IsNothing(lArea1a) Then lArea1a.Transform(rotateMatrix)

        ' Transforms the lArea1b
        If Not IsNothing(lArea1b) Then lArea1b.Transform(rotateMatrix)

        ' Transforms the lArea2a
        If Not IsNothing(lArea2a) Then lArea2a.Transform(rotateMatrix)

        ' Transforms the lArea2b
        If Not IsNothing(lArea2b) Then lArea2b.Transform(rotateMatrix)

        ' Draw the base
        Dim hDiameter As Single = CSng(mNeedlesWidth / 2)
        Dim cir As New GraphicsPath
        ' The dot's diameter is half of NeedlesWidth (6 for width 12). halfWidth is used for both
        ' coordinates, which relies on OnResize keeping the control square; e.g. at width 200 the
        ' dot covers 97 to 102 on both axes.
        Dim arcCenter As New RectangleF(halfWidth - hDiameter / 2, halfWidth - hDiameter / 2, hDiameter - 1, hDiameter - 1)
        cir.AddEllipse(arcCenter)
        cir.CloseFigure()
        gr.DrawPath(New Pen(mCenterColor), cir)
        gr.FillPath(New SolidBrush(mCenterColor), cir)

    End Sub

    ''' <summary>
    ''' Setting Height to Width raises OnResize again, but the sizes then match, so only one extra
    ''' pass runs.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)

        MyBase.OnResize(e)

        ' Fa in modo che la bussola sia quadrata
        If Me.Width <> Me.Height Then
            Me.Height = Me.Width
        End If

        Me.Invalidate()

    End Sub

    ''' <summary>
    ''' Needle 1 is tested first, so where the two needles overlap, its tip text is the one shown.
    ''' </summary>
    Private Sub Me_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove

        ' The point test uses the stored paths, which already include north rotation, so mouse
        ' coordinates can be compared directly.
        If lNeedleTip1 <> "" AndAlso Not lblTip.Visible Then
            If (Not IsNothing(lArea1a) AndAlso lArea1a.IsVisible(e.X, e.Y)) _
            Or (Not IsNothing(lArea1b) AndAlso lArea1b.IsVisible(e.X, e.Y)) Then

                lblTip.Text = lNeedleTip1
                ' Centres the label on the control, e.g. with a 200-wide control and a 60-wide
                ' label, the left edge is 71.
                Dim tLeft As Integer = CInt((Me.Width - lblTip.Width) / 2 + 1)
                Dim tTop As Integer = CInt((Me.Height - lblTip.Height) / 2 + 1)

                lblTip.Location = New Point(tLeft, tTop)
                lblTip.Visible = True
                ' Refresh repaints the label at once instead of waiting for the next paint cycle.
                lblTip.Refresh()
                Exit Sub

            End If
        End If
        ' Reached when needle 1 has no tip text, the label was already showing, or the pointer is
        ' not on needle 1; the label is hidden before needle 2 is checked.
        lblTip.Visible = False

        ' Same hit test and centring as for needle 1, using needle 2's paths and text.
        If lNeedleTip2 <> "" AndAlso Not lblTip.Visible Then
            If (Not IsNothing(lArea2a) AndAlso lArea2a.IsVisible(e.X, e.Y)) _
            Or (Not IsNothing(lArea2b) AndAlso lArea2b.IsVisible(e.X, e.Y)) Then

                lblTip.Text = lNeedleTip2
                Dim tLeft As Integer = CInt((Me.Width - lblTip.Width) / 2 + 1)
                Dim tTop As Integer = CInt((Me.Height - lblTip.Height) / 2 + 1)

                lblTip.Location = New Point(tLeft, tTop)
                lblTip.Visible = True
                lblTip.Refresh()
                Exit Sub

            End If
        End If
        ' The pointer is on no needle that has tip text, so the label stays hidden.
        lblTip.Visible = False

    End Sub

#End Region

End Class
