Imports WinForm

''' <summary>
''' The layers of a WMS server's capabilities (the maps servers list's layer cell of a WMS row):
''' each named layer, indented by its depth, with its title; the checked ones become mLayers
''' (WMS LAYERS, comma separated) on OK. The selected layer's abstract and coordinate systems are
''' shown below; Preview opens the checked layers in a map preview of the server.
''' </summary>
Friend Class frmListWmsLayers
    Inherits Form

    ''' <summary>
    ''' The fields from mName to mWebMapZoomNum are set by the caller and passed unchanged to the
    ''' preview form, and mName also starts the window title.
    ''' </summary>
    Friend mName As String
    Friend mType As String
    Friend mUrl As String
    Friend mServerNodes As String
    Friend mHttpReferer As String
    Friend mGroup As String
    Friend mAttributions As String
    Friend mVersion As String
    Friend mMapFormat As String
    Friend mProjection As String
    Friend mWebMapCenterRad As Cartography.FunctionsCoord.GeoCoordRad
    Friend mWebMapZoomNum As Integer
    ''' <summary>
    ''' This must be set before the form loads, because Load reads its Title and Layers without
    ''' checking for Nothing.
    ''' </summary>
    Friend mWmsCapabilities As FunctionsWebMap.WmsCapabilitiesType
    ''' <summary>
    ''' This serves as both input and output: on load its comma separated names preset the checks,
    ''' and OK replaces it with the checked names.
    ''' </summary>
    Friend mLayers As String

    Friend WithEvents lstLayers As New CheckedListBox With {.Name = "lstLayers", .Location = New Point(10, 10), .Size = New Size(460, 260), .CheckOnClick = True, .IntegralHeight = False}
    Friend WithEvents txtInfo As New TextBox With {.Name = "txtInfo", .Location = New Point(10, 276), .Size = New Size(460, 90), .Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical}
    Friend WithEvents cmdPreview As New Button With {.Name = "cmdPreview", .Text = "Preview", .Location = New Point(10, 376), .Size = New Size(110, 26)}
    Friend WithEvents cmdOk As New Button With {.Name = "cmdOk", .Text = "OK", .Location = New Point(244, 376), .Size = New Size(110, 26)}
    Friend WithEvents cmdCancel As New Button With {.Name = "cmdCancel", .Text = "Cancel", .Location = New Point(360, 376), .Size = New Size(110, 26)}

    ''' <summary>The layers listed, in the order of the list's items.</summary>
    Private ReadOnly mListed As New List(Of FunctionsWebMap.WmsLayerType)

    Public Sub New()
        Me.Controls.AddRange({lstLayers, txtInfo, cmdPreview, cmdOk, cmdCancel})
        Me.AcceptButton = cmdOk
        Me.CancelButton = cmdCancel
        Me.ClientSize = New Size(480, 412)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Name = "frmListWmsLayers"
        ResizeFormResolution(Me, 100)
        LoadTheme(Me, App.gPreferences.general.theme)
    End Sub

    Private Sub frmListWmsLayers_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.Text = mName & If(String.IsNullOrEmpty(mWmsCapabilities.Title), "", " - " & mWmsCapabilities.Title)
            ' If() turns a Nothing mLayers into "", whose Split gives one empty entry that matches
            ' no named layer. The match is exact, so "roads, rivers" checks roads but not rivers,
            ' because of the leading space.
            Dim lChecked As String() = If(mLayers, "").Split(","c)
            ' Only named layers can be asked for; a layer with no name only groups its children.
            For Each lLayer As FunctionsWebMap.WmsLayerType In mWmsCapabilities.Layers
                If String.IsNullOrEmpty(lLayer.Name) Then Continue For
                mListed.Add(lLayer)
                ' The indent is four spaces per level, so a layer at Level 2 gets eight. Each item
                ' is added in the same step as its mListed entry, so item indices and mListed
                ' indices stay equal, which the selection handler and CheckedLayers rely on.
                lstLayers.Items.Add(New String(" "c, lLayer.Level * 4) & lLayer.Name & If(String.IsNullOrEmpty(lLayer.Title), "", " - " & lLayer.Title), lChecked.Contains(lLayer.Name))
            Next
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub lstLayers_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstLayers.SelectedIndexChanged
        ' SelectedIndex is -1 when nothing is selected, and indexing mListed with it would throw.
        If lstLayers.SelectedIndex < 0 Then Exit Sub
        Dim lLayer As FunctionsWebMap.WmsLayerType = mListed(lstLayers.SelectedIndex)
        ' The first line is the abstract, or empty when it is Nothing, followed by one line per
        ' coordinate system as "name - description". The CRS list itself is read without a Nothing
        ' check.
        txtInfo.Text = If(lLayer.Abstract, "") & vbCrLf & String.Join(vbCrLf, lLayer.CRS.Select(Function(c) c.Name & If(String.IsNullOrEmpty(c.Description), "", " - " & c.Description)))
    End Sub

    ''' <summary>The names of the checked layers, comma separated.</summary>
    Private Function CheckedLayers() As String
        ' The names are taken from mListed rather than from the item text, so the indent and title
        ' never enter the result. With nothing checked it returns "".
        Return String.Join(",", lstLayers.CheckedIndices.Cast(Of Integer).Select(Function(i) mListed(i).Name))
    End Function

    Private Sub cmdPreview_Click(sender As Object, e As EventArgs) Handles cmdPreview.Click
        Try
            ' With no layer checked there is nothing to request, so Preview does nothing.
            If lstLayers.CheckedIndices.Count = 0 Then Exit Sub
            ' The preview gets the checked layers as its single layer string, with matrix set and
            ' style left empty, and Show(Me) opens it modeless and owned by this dialog.
            Dim f As New frmShowMapThumbnail With {.mName = mName, .mType = mType, .mUrl = mUrl, .mServerNodes = mServerNodes, .mHttpReferer = mHttpReferer,
                                                                                          .mGroup = mGroup, .mAttributions = mAttributions, .mVersion = mVersion, .mLayer = CheckedLayers(),
                                                                                          .mMapFormat = mMapFormat, .mProjection = mProjection, .mMatrixSet = "", .mStyle = "",
                                                                                          .mWebMapCenterRad = mWebMapCenterRad, .mWebMapZoomNum = mWebMapZoomNum}
            f.Show(Me)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        ' The checks are read only here, so Cancel or closing the window leaves mLayers as the
        ' caller set it.
        mLayers = CheckedLayers()
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
