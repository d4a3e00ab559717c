' Lets the user look up a place by free text, convert the hit to a coordinate, and see a
' reverse-geocoded place description in a label. Before showing the dialog, the caller sets the
' proxy fields and may set mGeoCoordRad. After the dialog closes, the caller reads mResult and
' mGeoCoordRad. Positions are kept in radians and converted to degrees only for the geocoding
' calls. A search result waits in mGeoCoordRadTemp, and only Accept copies it into mGeoCoordRad.
Imports WinForm

Public Class frmGeocoding


    Public mProxyHost As String = ""
    Public mProxyPort As Integer = 0
    Public mProxyUserName As String = ""
    Public mProxyPassword As String = ""
    ''' <summary>
    ''' Works as both input and output. On load, a value with neither axis equal to Double.MinValue
    ''' is reverse-geocoded so the label describes the starting position.
    ''' </summary>
    Public mGeoCoordRad As FunctionsCoord.GeoCoordRad
    ''' <summary>
    ''' Starts as cancel, so closing the window any way other than Accept reports cancel.
    ''' </summary>
    Public mResult As ResultType = ResultType.cancel
    ''' <summary>
    ''' Set only by a search that geocodes successfully. It is cleared at the start of every search,
    ''' so a failed search makes Accept refuse.
    ''' </summary>
    Private mGeoCoordRadTemp As FunctionsCoord.GeoCoordRad = Nothing

    Public Enum ResultType
        ok
        cancel
    End Enum

    Public Sub New(theme As String)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Call FunctionsResolution.ResizeFormResolution(Me, 100)

        ' Load Theme
        Call FunctionsTheme.LoadTheme(Me, theme)
    End Sub

    Private Sub frmGeocoding_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' LoadLayout
        Call LoadLayout("")

        lnkNominatim.Links.Clear()
        ' Adds one link spanning the whole label, with the label text itself as LinkData. That
        ' text is what the click handler passes to Process.Start.
        lnkNominatim.Links.Add(0, lnkNominatim.Text.Length, lnkNominatim.Text)

        lblResult.Text = ""

        If Not IsNothing(mGeoCoordRad) Then
            If mGeoCoordRad.Longitude <> Double.MinValue AndAlso mGeoCoordRad.Latitude <> Double.MinValue Then
                ' The geocoding calls take longitude before latitude, in degrees.
                Dim inverseGeocodingOutput As FunctionsGeo.InverseGeocodingOutput = FunctionsGeo.InverseGeocoding(Functions.RadToDeg(mGeoCoordRad.Longitude), Functions.RadToDeg(mGeoCoordRad.Latitude), mProxyHost, mProxyPort, mProxyUserName, mProxyPassword)
                If Not String.IsNullOrEmpty(inverseGeocodingOutput.ErrorText) Then
                    lblResult.Text = inverseGeocodingOutput.ErrorText
                    Exit Sub
                End If

                lblResult.Text = inverseGeocodingOutput.PlaceText
            End If
        End If
    End Sub

    Private Sub frmGeocoding_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Call SaveLayout("")
    End Sub


    Private Sub cmdGeocoding_Click(sender As Object, e As EventArgs) Handles cmdGeocoding.Click
        ' Clears the previous hit first, so an empty or failed search cannot be accepted with a
        ' stale point.
        mGeoCoordRadTemp = Nothing
        lblResult.Text = ""

        If txtSearch.Text.Trim <> "" Then
            Dim geocodingOutput As FunctionsGeo.GeocodingOutput = FunctionsGeo.Geocoding(txtSearch.Text.Trim, mProxyHost, mProxyPort, mProxyUserName, mProxyPassword)
            If Not String.IsNullOrEmpty(geocodingOutput.ErrorText) Then
                lblResult.Text = geocodingOutput.ErrorText
                Exit Sub
            End If

            ' Stored with altitude 0 before the reverse lookup. If that lookup then fails, the
            ' point stays accepted-ready while the label shows the error.
            mGeoCoordRadTemp = New FunctionsCoord.GeoCoordRad(Functions.DegToRad(geocodingOutput.Longitude), Functions.DegToRad(geocodingOutput.Latitude), 0)

            Dim inverseGeocodingOutput As FunctionsGeo.InverseGeocodingOutput = FunctionsGeo.InverseGeocoding(Functions.RadToDeg(mGeoCoordRadTemp.Longitude), Functions.RadToDeg(mGeoCoordRadTemp.Latitude), mProxyHost, mProxyPort, mProxyUserName, mProxyPassword)
            If Not String.IsNullOrEmpty(inverseGeocodingOutput.ErrorText) Then
                lblResult.Text = inverseGeocodingOutput.ErrorText
                Exit Sub
            End If

            lblResult.Text = inverseGeocodingOutput.PlaceText
        End If
    End Sub

    Private Sub cmdCopyToClipboard_Click(sender As Object, e As EventArgs) Handles cmdCopyToClipboard.Click
        ' Cleared even when there is no result, so an empty label leaves the clipboard empty.
        Clipboard.Clear()
        If lblResult.Text <> "" Then
            Clipboard.SetText(lblResult.Text)
        End If
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        mResult = ResultType.cancel
        Me.Close()
    End Sub

    Private Sub cmdAccept_Click(sender As Object, e As EventArgs) Handles cmdAccept.Click
        If IsNothing(mGeoCoordRadTemp) Then
            MessageBox.Show(My.Resources.Messages.PerformGeocoding, My.Resources.Messages.Geocoding, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Save point
        mGeoCoordRad = New FunctionsCoord.GeoCoordRad(mGeoCoordRadTemp.Longitude, mGeoCoordRadTemp.Latitude, 0)

        mResult = ResultType.ok
        Me.Close()
    End Sub

    Private Sub lnkNominatim_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkNominatim.LinkClicked
        lnkNominatim.Links(lnkNominatim.Links.IndexOf(e.Link)).Visited = True
        Try
            System.Diagnostics.Process.Start(e.Link.LinkData.ToString)
        Catch ex As Exception
            ' The message resource carries a {0} placeholder that receives the link target.
            MessageBox.Show(My.Resources.Messages.InvalidHref.Replace("{0}", e.Link.LinkData.ToString), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


End Class
