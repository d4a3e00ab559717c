Imports WinForm

''' <summary>
''' The layers of a WMTS server's capabilities (the maps servers list's layer cell of a WMTS row):
''' one line per layer, its identifier and title; the selected one becomes mLayers on OK. The
''' selected layer's abstract, formats, styles and matrix sets are shown below; Preview opens it
''' in a map preview of the server with the format and matrix set the list would choose.
''' </summary>
Friend Class frmListWmtsLayers
    Inherits Form

    ''' <summary>
    ''' Connection fields set by the caller before showing the dialog. They are only passed on to
    ''' the preview form, apart from mName, which also heads the window title.
    ''' </summary>
    Friend mName As String
    Friend mType As String
    Friend mUrl As String
    Friend mServerNodes As String
    Friend mHttpReferer As String
    Friend mGroup As String
    Friend mAttributions As String
    Friend mVersion As String
    Friend mProjection As String
    Friend mWebMapCenterRad As Cartography.FunctionsCoord.GeoCoordRad
    Friend mWebMapZoomNum As Integer
    ''' <summary>
    ''' Must be set before Load. List item i is built from Layers(i) and nothing else adds or
    ''' removes items, so a list index is used directly as an index into Layers.
    ''' </summary>
    Friend mWmtsCapabilities As FunctionsWebMap.WmtsCapabilitiesType
    ''' <summary>
    ''' In: the identifier to preselect. Out: the identifier chosen on OK, or "" when nothing is
    ''' selected.
    ''' </summary>
    Friend mLayers As String

    ''' <summary>
    ''' IntegralHeight False keeps the exact 260-pixel height instead of shrinking it to whole rows.
    ''' </summary>
    Friend WithEvents lstLayers As New ListBox With {.Name = "lstLayers", .Location = New Point(10, 10), .Size = New Size(460, 260), .IntegralHeight = False}
    Friend WithEvents txtInfo As New TextBox With {.Name = "txtInfo", .Location = New Point(10, 276), .Size = New Size(460, 90), .Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical}
    Friend WithEvents cmdPreview As New Button With {.Name = "cmdPreview", .Text = "Preview", .Location = New Point(10, 376), .Size = New Size(110, 26)}
    Friend WithEvents cmdOk As New Button With {.Name = "cmdOk", .Text = "OK", .Location = New Point(244, 376), .Size = New Size(110, 26)}
    Friend WithEvents cmdCancel As New Button With {.Name = "cmdCancel", .Text = "Cancel", .Location = New Point(360, 376), .Size = New Size(110, 26)}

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
        Me.Name = "frmListWmtsLayers"
        ResizeFormResolution(Me, 100)
        LoadTheme(Me, App.gPreferences.general.theme)
    End Sub

    Private Sub frmListWmtsLayers_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.Text = mName & If(String.IsNullOrEmpty(mWmtsCapabilities.Title), "", " - " & mWmtsCapabilities.Title)
            For Each lLayer As FunctionsWebMap.WmtsLayerType In mWmtsCapabilities.Layers
                lstLayers.Items.Add(lLayer.Identifier & If(String.IsNullOrEmpty(lLayer.Title), "", " - " & lLayer.Title))
                ' Setting SelectedIndex raises SelectedIndexChanged, which fills txtInfo at once.
                ' If several layers share the identifier, the last one stays selected. If none
                ' matches, nothing is selected and txtInfo stays empty.
                If lLayer.Identifier = mLayers Then lstLayers.SelectedIndex = lstLayers.Items.Count - 1
            Next
        Catch ex As Exception
            ' A failure while filling the list is fatal and ends the application.
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub lstLayers_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstLayers.SelectedIndexChanged
        ' SelectedIndex is -1 when the selection is cleared, which would be out of range for
        ' Layers.
        If lstLayers.SelectedIndex < 0 Then Exit Sub
        Dim lLayer As FunctionsWebMap.WmtsLayerType = mWmtsCapabilities.Layers(lstLayers.SelectedIndex)
        ' Writes four lines: abstract, output formats, style and matrix sets. A missing abstract
        ' gives an empty first line. Formats {"image/png", "image/jpeg"} appear as "image/png,
        ' image/jpeg".
        txtInfo.Text = If(lLayer.Abstract, "") & vbCrLf & String.Join(", ", lLayer.MapOutputFormats) & vbCrLf & lLayer.StyleIdentifier & vbCrLf & String.Join(", ", lLayer.TileMatrixSets)
    End Sub

    Private Sub cmdPreview_Click(sender As Object, e As EventArgs) Handles cmdPreview.Click
        Try
            ' Preview with no selection does nothing.
            If lstLayers.SelectedIndex < 0 Then Exit Sub
            Dim lLayer As FunctionsWebMap.WmtsLayerType = mWmtsCapabilities.Layers(lstLayers.SelectedIndex)
            ' The preview gets this dialog's server settings unchanged. Only the layer, format,
            ' matrix set and style come from the selected layer, and a missing style is passed as
            ' "".
            Dim f As New frmShowMapThumbnail With {.mName = mName, .mType = mType, .mUrl = mUrl, .mServerNodes = mServerNodes, .mHttpReferer = mHttpReferer,
                                                                                          .mGroup = mGroup, .mAttributions = mAttributions, .mVersion = mVersion, .mLayer = lLayer.Identifier,
                                                                                          .mMapFormat = FunctionsWebMap.GetBestImageFormat(lLayer.MapOutputFormats), .mProjection = mProjection,
                                                                                          .mMatrixSet = FunctionsWebMap.GetBestTileMatrixSet(lLayer.TileMatrixSets), .mStyle = If(lLayer.StyleIdentifier, ""),
                                                                                          .mWebMapCenterRad = mWebMapCenterRad, .mWebMapZoomNum = mWebMapZoomNum}
            ' Opened modeless with this dialog as owner, so the list stays usable and several
            ' previews can be open at once.
            f.Show(Me)
        Catch ex As Exception
            FatalError(New ErrorMessage(ex))
            End
        End Try
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        ' With no selection, OK still closes with DialogResult.OK and clears mLayers to "". The
        ' caller cannot tell this from a real choice by the result alone.
        mLayers = If(lstLayers.SelectedIndex < 0, "", mWmtsCapabilities.Layers(lstLayers.SelectedIndex).Identifier)
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        ' Cancel leaves mLayers as it was passed in.
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
