' Opens web services for the currently selected track point, and positions and closes the
' attribute pop-up graph form. Menu handlers pass a URL template to ExternalServices, which reads
' the point at mTrk/mSeg/mPnt, converts it between datums, fills the placeholders and hands the
' URL to the shell. The pop-up's load handler places it beside mCurrentCursor, and Escape closes
' it. MaskedEquals is a standalone string comparison. Unexpected exceptions are reported through
' App.FatalError, after which End terminates the application.
Imports WinForm

Partial Friend Class frmAttribTrackGraphs
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

#Region "Variables"

    Private Const cMargin As Decimal = 0.05D

#End Region

#Region "Properties"

#End Region

#Region "Events"

    Private Sub cmnCooExtNoaaMagneticField_Click(sender As Object, e As EventArgs) Handles cmnCooExtNoaaMagneticField.Click
        Try
            ' ExternalServices replaces the @LAT@ and @LON@ placeholders in this template with the
            ' point's converted coordinates in decimal degrees.
            ExternalServices("https://www.ngdc.noaa.gov/geomag-web/calculators/calculateIgrfwmm?lat1=@LAT@&lon1=@LON@&model=WMM&startYear=2020&endYear=2024&key=YOUR_NOAA_API_KEY&resultFormat=html")
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmnCooExtSkyChart_Click(sender As Object, e As EventArgs) Handles cmnCooExtSkyChart.Click
        Try
            ExternalServices("https://www.heavens-above.com/skychart2.aspx?lat=@LAT@&lng=@LON@")
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub ExternalServices(ByVal url As String)
        Try
            Cursor = Cursors.WaitCursor
            ' GeoCoordRad takes longitude first, then latitude, then a zero height; the stored
            ' degrees go to radians, are moved from the GPX datum to the standard datum, and are
            ' read back as degrees below.
            Dim gd84 = Cartography.Functions.ConvDatum(New Cartography.FunctionsCoord.GeoCoordRad(
                Cartography.Functions.DegToRad(CDbl(mTrk.trksegCollection(mSeg).trkptCollection(mPnt).lon)),
                Cartography.Functions.DegToRad(CDbl(mTrk.trksegCollection(mSeg).trkptCollection(mPnt).lat)),
                0.0), App.gGpxDatum, App.gStdDatum)
            Dim l As Double = Cartography.Functions.RadToDeg(gd84.Longitude)
            Dim h As Double = Cartography.Functions.RadToDeg(gd84.Latitude)

            Dim myUrl = url
            ' US culture forces a dot as the decimal separator, so 45.5 never becomes 45,5 in the
            ' query string.
            myUrl = myUrl.Replace("@LAT@", h.ToString(App.gAppUSCultureInfo))
            myUrl = myUrl.Replace("@LON@", l.ToString(App.gAppUSCultureInfo))
            ' @ZOOM@ is always filled with 16; templates without it, like both above, are left
            ' unchanged.
            myUrl = myUrl.Replace("@ZOOM@", 16.ToString)

            'Chiamata del servizio
            Using myProcess As New Process()
                myProcess.StartInfo.FileName = myUrl
                ' Shell execution opens the URL with the system's default handler; a start failure
                ' is shown as a missing browser and ends this call without a fatal error.
                myProcess.StartInfo.UseShellExecute = True
                myProcess.StartInfo.CreateNoWindow = False
                Try
                    myProcess.Start()
                Catch ex As Exception
                    MessageBox.Show(My.Resources.Messages.BrowserNotFound, Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End Try
            End Using
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        Finally
            ' Also runs after the Exit Sub above, so the wait cursor is reset on every path.
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub frmAttribObjGraph_Load(sender As Object, e As EventArgs) Handles frmAttribObjGraph.Load
        Try
            ' Picks the quadrant so the form stays on screen: with a 300x200 form and the cursor
            ' at (500,100), X exceeds the width but Y does not, so the top-right corner image
            ' shows and the form is placed at (200,100), its right edge on the cursor.
            If mCurrentCursor.X > frmAttribObjGraph.Width Then
                If mCurrentCursor.Y > frmAttribObjGraph.Height Then
                    frmAttribObjGraph.picImageTopLeft.Visible = False
                    frmAttribObjGraph.picImageTopRight.Visible = False
                    frmAttribObjGraph.picImageBottomLeft.Visible = False
                    frmAttribObjGraph.picImageBottomRight.Visible = True
                    frmAttribObjGraph.Location = New Point(mCurrentCursor.X - frmAttribObjGraph.Width, mCurrentCursor.Y - frmAttribObjGraph.Height)
                Else
                    frmAttribObjGraph.picImageTopLeft.Visible = False
                    frmAttribObjGraph.picImageTopRight.Visible = True
                    frmAttribObjGraph.picImageBottomLeft.Visible = False
                    frmAttribObjGraph.picImageBottomRight.Visible = False
                    frmAttribObjGraph.Location = New Point(mCurrentCursor.X - frmAttribObjGraph.Width, mCurrentCursor.Y)
                End If
            Else
                If mCurrentCursor.Y > frmAttribObjGraph.Height Then
                    frmAttribObjGraph.picImageTopLeft.Visible = False
                    frmAttribObjGraph.picImageTopRight.Visible = False
                    frmAttribObjGraph.picImageBottomLeft.Visible = True
                    frmAttribObjGraph.picImageBottomRight.Visible = False
                    frmAttribObjGraph.Location = New Point(mCurrentCursor.X, mCurrentCursor.Y - frmAttribObjGraph.Height)
                Else
                    frmAttribObjGraph.picImageTopLeft.Visible = True
                    frmAttribObjGraph.picImageTopRight.Visible = False
                    frmAttribObjGraph.picImageBottomLeft.Visible = False
                    frmAttribObjGraph.picImageBottomRight.Visible = False
                    frmAttribObjGraph.Location = New Point(mCurrentCursor.X, mCurrentCursor.Y)
                End If
            End If
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub frmAttrib_KeyPress(sender As Object, e As KeyPressEventArgs) Handles frmAttribObjGraph.KeyPress
        Try
            ' Escape is character 27, which matches the numeric value of Keys.Escape.
            If Asc(e.KeyChar) = Keys.Escape Then
                CType(sender, Form).Close()
            End If
        Catch ex As Exception
            App.FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

#End Region

#Region "Functions"

    ''' <summary>
    ''' Returns False if either string is null or empty, even when both are, and False on differing
    ''' lengths; otherwise it compares character by character.
    ''' </summary>
    Friend Function MaskedEquals(ByVal first As String, ByVal second As String) As Boolean
        Dim result As Boolean
        If String.IsNullOrEmpty(first) OrElse String.IsNullOrEmpty(second) Then
            result = False
        ElseIf first.Length <> second.Length Then
            result = False
        Else
            Dim equal As Boolean = True
            Dim key As Integer = 13
            For i As Integer = 0 To first.Length - 1
                ' Mod binds tighter than +, so the mask is key + (i Mod 5); both sides are XORed
                ' with the same mask, so each test holds exactly when the two characters are
                ' equal. The loop still visits every character after a mismatch.
                equal = equal AndAlso ((AscW(first(i)) Xor (key + i Mod 5)) = (AscW(second(i)) Xor (key + i Mod 5)))
                key = (key * 5 + i * 2) Mod 256
            Next
            result = equal
        End If
        Return result
    End Function

#End Region

End Class
