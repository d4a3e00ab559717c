' Wraps any number of FileSystemWatcher instances and re-raises their notifications as this
' class's own events, so callers subscribe once however many paths are watched. FileWatcherStart
' builds a watcher for a directory and filter, or splits a full file path into both, then hooks
' its events to the private handlers and keeps it in a list. FileWatcherStop finds matching
' watchers in that list, unhooks, removes and disposes them. Changed notifications pass a filter
' that drops exact repeats of the previous change, judged by path, last write time, size and
' change type. The remembered values are shared by all watchers and guarded by a lock.
Imports System.IO

Friend Class FileWatcher
    ''' <summary>
    ''' Holds every watcher started and not yet stopped; the Stop methods search it by Path and
    ''' Filter.
    ''' </summary>
    Private mFileSystemWatcherArray As New ArrayList
    ''' <summary>
    ''' Starts empty, so the first Changed notification can never match a real full path and is
    ''' always raised.
    ''' </summary>
    Private mOldFileName As String = ""
    Private mOldFileDate As Date = New Date(1900, 1, 1)
    Private mOldFileSize As Long = -1
    Private mOldFileChangeType As WatcherChangeTypes = WatcherChangeTypes.All
    ''' <summary>
    ''' Serialises the compare-and-store in MeFileWatcherChanged, since watcher events arrive on
    ''' thread pool threads and may overlap.
    ''' </summary>
    Private ReadOnly mChangedLock As New Object

#Region "EVENTS"

    Friend Event FileWatcherChanged(ByVal sender As Object, ByVal e As FileSystemEventArgs)
    Friend Event FileWatcherCreated(ByVal sender As Object, ByVal e As FileSystemEventArgs)
    Friend Event FileWatcherRenamed(ByVal sender As Object, ByVal e As RenamedEventArgs)
    Friend Event FileWatcherDeleted(ByVal sender As Object, ByVal e As FileSystemEventArgs)
    Friend Event FileWatcherError(ByVal sender As Object, ByVal e As ErrorEventArgs)
#End Region

#Region "Publique"

    ''' <summary>
    ''' Surveille à un fichier
    ''' </summary>
    ''' <param name="lFileName">Chemin complet vers le fichier à controler</param>
    ''' <param name="lIncludeSubdirectories">Surveille aucu sous répetoire</param>
    ''' <param name="lNotifyFilter">Critère de filtrage à surveielle</param>
    Friend Sub FileWatcherStart(ByVal lFileName As String _
         , Optional ByVal lIncludeSubdirectories As Boolean = False _
         , Optional ByVal lNotifyFilter As NotifyFilters = IO.NotifyFilters.DirectoryName Or _
                                                                    IO.NotifyFilters.FileName Or _
                                                                    IO.NotifyFilters.LastWrite Or _
                                                                    IO.NotifyFilters.Size)

        ' FileInfo splits the path, so C:\data\map.txt watches directory C:\data with filter
        ' map.txt, matching only that file.
        Dim lFileInfo As New IO.FileInfo(lFileName)
        Me.FileWatcherStart(lFileInfo.DirectoryName, lFileInfo.Name, lIncludeSubdirectories, lNotifyFilter)

    End Sub

    Friend Sub FileWatcherStart(ByVal lPath As String _
                 , ByVal lFilter As String _
                 , Optional ByVal lIncludeSubdirectories As Boolean = False _
                 , Optional ByVal lNotifyFilter As NotifyFilters = IO.NotifyFilters.DirectoryName Or _
                                                                    IO.NotifyFilters.FileName Or _
                                                                    IO.NotifyFilters.LastWrite Or _
                                                                    IO.NotifyFilters.Size)

        Dim lFileSystemWatcher As New FileSystemWatcher(lPath, lFilter)
        lFileSystemWatcher.IncludeSubdirectories = lIncludeSubdirectories
        lFileSystemWatcher.NotifyFilter = lNotifyFilter
        lFileSystemWatcher.EnableRaisingEvents = True
        AddHandler lFileSystemWatcher.Changed, AddressOf Me.MeFileWatcherChanged
        AddHandler lFileSystemWatcher.Created, AddressOf Me.MeFileWatcherCreated
        AddHandler lFileSystemWatcher.Renamed, AddressOf Me.MeFileWatcherRenamed
        AddHandler lFileSystemWatcher.Deleted, AddressOf Me.MeFileWatcherDeleted
        AddHandler lFileSystemWatcher.Error, AddressOf Me.MeFileWatcherError
        ' Starting the same path and filter twice adds a second watcher and each change is
        ' reported twice; Stop removes every match.
        mFileSystemWatcherArray.Add(lFileSystemWatcher)

    End Sub

    ''' <summary>
    ''' Arrete la surveillance d'un fichier 
    ''' </summary>
    ''' <param name="lFileName">Chemin complet vers le fichier</param>
    Friend Sub FileWatcherStop(ByVal lFileName As String)
        Dim lFileInfo As New IO.FileInfo(lFileName)
        FileWatcherStop(lFileInfo.DirectoryName, lFileInfo.Name)
    End Sub

    Friend Sub FileWatcherStop(ByVal lPath As String, ByVal lFilter As String)
        ' Iterates a copy because removing from the ArrayList while enumerating it directly would
        ' throw.
        Dim lFileSystemWatchers As Object() = mFileSystemWatcherArray.ToArray
        For Each lFileSystemWatcher As FileSystemWatcher In lFileSystemWatchers
            ' Both values must equal what the watcher stored, so Stop should be called with the
            ' same path and filter given to Start.
            If (lFileSystemWatcher.Path = lPath) And (lFileSystemWatcher.Filter = lFilter) Then
                lFileSystemWatcher.EnableRaisingEvents = False
                ' Unhooking lets the disposed watcher drop its references to this object's
                ' handlers.
                RemoveHandler lFileSystemWatcher.Changed, AddressOf Me.MeFileWatcherChanged
                RemoveHandler lFileSystemWatcher.Created, AddressOf Me.MeFileWatcherCreated
                RemoveHandler lFileSystemWatcher.Renamed, AddressOf Me.MeFileWatcherRenamed
                RemoveHandler lFileSystemWatcher.Deleted, AddressOf Me.MeFileWatcherDeleted
                RemoveHandler lFileSystemWatcher.Error, AddressOf Me.MeFileWatcherError
                mFileSystemWatcherArray.Remove(lFileSystemWatcher)
                lFileSystemWatcher.Dispose()
                lFileSystemWatcher = Nothing
            End If
        Next
    End Sub

#End Region

#Region "Prive"

    Private Sub MeFileWatcherChanged(ByVal sender As Object, ByVal e As FileSystemEventArgs)

        Dim lRaiseChanged As Boolean
        SyncLock mChangedLock
        ' All four comparisons use the values stored by the previous notification, before they are
        ' overwritten below.
        Dim lFileNameUnchanged As Boolean = (mOldFileName = e.FullPath)
        Dim lFileDateUnchanged As Boolean = (mOldFileDate = File.GetLastWriteTime(e.FullPath))
        Dim lFileSizeUnchanged As Boolean = (mOldFileSize = GetFileSize(e.FullPath))
        Dim lFileChangeTypeUnchanged As Boolean = (mOldFileChangeType = e.ChangeType)

        'Sleep to prevent thread lock with other trigered routine
        System.Threading.Thread.Sleep(100)

        'Put old values
        mOldFileName = e.FullPath
        ' Values are read again after the pause, so the stored state reflects the file once the
        ' write has had time to settle.
        mOldFileDate = File.GetLastWriteTime(e.FullPath)
        mOldFileSize = GetFileSize(e.FullPath)
        mOldFileChangeType = e.ChangeType

        'prveting changed trigger multiplle event if file characteristic are the same of last time
        lRaiseChanged = (Not (lFileNameUnchanged And lFileDateUnchanged And lFileSizeUnchanged And lFileChangeTypeUnchanged))
        End SyncLock
        ' Raised outside the lock so a slow subscriber does not hold up other notifications.
        If lRaiseChanged Then
            RaiseEvent FileWatcherChanged(sender, e)
        End If

    End Sub

    ''' <summary>
    ''' Created, Renamed, Deleted and Error are forwarded without any repeat filtering.
    ''' </summary>
    Private Sub MeFileWatcherCreated(ByVal sender As Object, ByVal e As FileSystemEventArgs)
        RaiseEvent FileWatcherCreated(sender, e)
    End Sub

    Private Sub MeFileWatcherRenamed(ByVal sender As Object, ByVal e As RenamedEventArgs)
        RaiseEvent FileWatcherRenamed(sender, e)
    End Sub

    Private Sub MeFileWatcherDeleted(ByVal sender As Object, ByVal e As FileSystemEventArgs)
        RaiseEvent FileWatcherDeleted(sender, e)
    End Sub

    Private Sub MeFileWatcherError(ByVal sender As Object, ByVal e As ErrorEventArgs)
        RaiseEvent FileWatcherError(sender, e)
    End Sub

    ''' <summary>
    ''' Returns -1 when the file cannot be read, for example after deletion, so two reads of a
    ''' missing file compare equal in the filter.
    ''' </summary>
    Private Function GetFileSize(ByVal lFullPath As String) As Long
        Try
            Return (New IO.FileInfo(lFullPath)).Length
        Catch ex As IOException
            Return -1
        End Try
    End Function

#End Region

End Class
