Option Strict On
Option Explicit On

Imports System.IO
Imports Microsoft.Web.WebView2.Core

' Global App module: the cache of the web map tiles. The web map windows (WebView2) ask for
' tiles through WebView2_CoreWebView2_WebResourceRequested, which answers from the cache when
' it holds the tile; WebView2_CoreWebView2_WebResourceResponseReceived keeps each tile that
' arrives. The cache is a folder of files named after the tile's address; it is trimmed to the
' size the preferences allow, the least recently used tiles first.
Partial Module App

    Private ReadOnly mTilesCache As New Dictionary(Of String, TileCacheEntry)
    Private ReadOnly mTilesCacheLock As New Object

    ''' <summary>Sets the cache folder, creating it, and reads the tiles it holds.</summary>
    Friend Sub DefineTilesCache()
        gCacheFolder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), My.Application.Info.CompanyName, My.Application.Info.ProductName, "tilesCache")
        Directory.CreateDirectory(gCacheFolder)
        SyncLock mTilesCacheLock
            mTilesCache.Clear()
            gCurrentCacheSize = 0
            For Each lFile As FileInfo In New DirectoryInfo(gCacheFolder).GetFiles()
                Dim lEntry As New TileCacheEntry
                lEntry.Size = lFile.Length
                lEntry.LastAccess = lFile.LastAccessTimeUtc.Ticks
                lEntry.Extension = lFile.Extension
                lEntry.ContentType = TileContentType(lFile.Extension)
                mTilesCache(Path.GetFileNameWithoutExtension(lFile.Name)) = lEntry
                gCurrentCacheSize += lFile.Length
            Next
        End SyncLock
    End Sub

    ''' <summary>Deletes the least recently used tiles until the cache fits the size in the preferences.</summary>
    Friend Sub CleanTilesCache()
        Dim lMaxBytes As Long = CLng(gPreferences.webMaps.TileCacheMaxSizeMB) * 1024 * 1024
        SyncLock mTilesCacheLock
            If gCurrentCacheSize <= lMaxBytes Then Exit Sub
            For Each lItem As KeyValuePair(Of String, TileCacheEntry) In mTilesCache.OrderBy(Function(x) x.Value.LastAccess).ToList()
                If gCurrentCacheSize <= lMaxBytes Then Exit For
                Try
                    File.Delete(Path.Combine(gCacheFolder, lItem.Key & lItem.Value.Extension))
                    gCurrentCacheSize -= lItem.Value.Size
                    mTilesCache.Remove(lItem.Key)
                Catch ex As IOException
                End Try
            Next
        End SyncLock
    End Sub

    ''' <summary>Answers an image request of a web map from the cache, when it holds the tile.</summary>
    Friend Sub WebView2_CoreWebView2_WebResourceRequested(ByVal sender As Object, ByVal e As CoreWebView2WebResourceRequestedEventArgs)
        If Not gPreferences.webMaps.EnableTileCaching OrElse e.Request.Method <> "GET" Then Exit Sub
        Dim lKey As String = TileKey(e.Request.Uri)
        Dim lEntry As TileCacheEntry = Nothing
        SyncLock mTilesCacheLock
            If Not mTilesCache.TryGetValue(lKey, lEntry) Then Exit Sub
            lEntry.LastAccess = Date.UtcNow.Ticks
        End SyncLock
        Try
            Dim lStream As New MemoryStream(File.ReadAllBytes(Path.Combine(gCacheFolder, lKey & lEntry.Extension)))
            e.Response = CType(sender, CoreWebView2).Environment.CreateWebResourceResponse(lStream, 200, "OK", "Content-Type: " & lEntry.ContentType)
        Catch ex As IOException
        End Try
    End Sub

    ''' <summary>Keeps an image tile that a web map received.</summary>
    Friend Async Sub WebView2_CoreWebView2_WebResourceResponseReceived(ByVal sender As Object, ByVal e As CoreWebView2WebResourceResponseReceivedEventArgs)
        Try
            If Not gPreferences.webMaps.EnableTileCaching OrElse e.Response.StatusCode <> 200 Then Exit Sub
            Dim lContentType As String = e.Response.Headers.GetHeader("Content-Type")
            If lContentType = "" OrElse Not lContentType.StartsWith("image/") Then Exit Sub
            Dim lKey As String = TileKey(e.Request.Uri)
            SyncLock mTilesCacheLock
                If mTilesCache.ContainsKey(lKey) Then Exit Sub
            End SyncLock
            Using lContent As Stream = Await e.Response.GetContentAsync()
                If IsNothing(lContent) Then Exit Sub
                Dim lEntry As New TileCacheEntry
                lEntry.ContentType = lContentType.Split(";"c)(0).Trim()
                lEntry.Extension = TileExtension(lEntry.ContentType)
                lEntry.LastAccess = Date.UtcNow.Ticks
                Using lFile As New FileStream(Path.Combine(gCacheFolder, lKey & lEntry.Extension), FileMode.Create, FileAccess.Write)
                    lContent.CopyTo(lFile)
                    lEntry.Size = lFile.Length
                End Using
                SyncLock mTilesCacheLock
                    mTilesCache(lKey) = lEntry
                    gCurrentCacheSize += lEntry.Size
                End SyncLock
            End Using
        Catch ex As Exception
            ' a tile that cannot be kept is only not cached
        End Try
    End Sub

    ''' <summary>The file name of a tile: the SHA-1 of its address in hexadecimal.</summary>
    Private Function TileKey(ByVal uri As String) As String
        Using lSha As Security.Cryptography.SHA1 = Security.Cryptography.SHA1.Create()
            Return BitConverter.ToString(lSha.ComputeHash(Text.Encoding.UTF8.GetBytes(uri))).Replace("-", "")
        End Using
    End Function

    Private Function TileExtension(ByVal contentType As String) As String
        Select Case contentType.ToLowerInvariant()
            Case "image/jpeg", "image/jpg" : Return ".jpg"
            Case "image/gif" : Return ".gif"
            Case Else : Return ".png"
        End Select
    End Function

    Private Function TileContentType(ByVal extension As String) As String
        Select Case extension.ToLowerInvariant()
            Case ".jpg" : Return "image/jpeg"
            Case ".gif" : Return "image/gif"
            Case Else : Return "image/png"
        End Select
    End Function

End Module
