' Runs the toolbar and context-menu commands for the torrent and file lists, and saves and
' restores each torrent's state between sessions. Each row of TorrentListView keeps its torrent's
' info hash string in Tag, and the handlers use it to find the TorrentManager. Saved state lives
' in one folder per torrent under basedire, named by the hex info hash, holding a ValuesStore "vs"
' plus files.ntm, trackers.ntm and labels.ntm. SaveTmanagerState writes that folder.
' LoadAddedTorrent starts one thread per saved .torrent file, and each thread rebuilds a manager
' from the folder through LoadTManagerState, registers it with the engine and queues its list row
' in tempListOfTLVI. First-added times sit in a shared "times" store that is read and written
' under the lock on torrents.
Imports System.ComponentModel
Imports System.Threading
Imports MonoTorrent.BEncoding
Imports MonoTorrent.Client
Imports MonoTorrent.Common
Imports NovelliRSS

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Toolbar buttons"
    ''' <summary>
    ''' Toggles the first selected torrent, then shows the play or pause image for the state it is
    ''' in afterwards.
    ''' </summary>
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        If Me.TorrentListView.SelectedItems.Count = 0 Then
            Exit Sub
        End If

        ' Tag holds the info hash string that LoadAddedTThread stores on each row, so it
        ' identifies the torrent for this row.
        ToggleStartPause(GetTorrentObjectHandleByHash(Me.TorrentListView.Items.Item(Me.TorrentListView.SelectedIndices(0)).Tag))
        Try
            Dim lvi As ListViewItem = Me.TorrentListView.Items(Me.TorrentListView.SelectedIndices(0))
            ' Only Paused and Downloading change the icon, so any other state keeps the current
            ' image. If the lookup throws, the icon falls back to image 0, the same one shown for
            ' Paused.
            Select Case GetTorrentObjectHandleByHash(lvi.Tag.ToString).State
                Case TorrentState.Paused
                    Me.ToolStripButton4.Image = Me.ImageList2.Images(0)
                Case TorrentState.Downloading
                    Me.ToolStripButton4.Image = Me.ImageList2.Images(1)
            End Select
        Catch ex As Exception
            Me.ToolStripButton4.Image = Me.ImageList2.Images(0)
        End Try

    End Sub
    ''' <summary>
    ''' Seeding and Downloading torrents are paused. Paused, Stopped, Stopping and Error torrents
    ''' are started. Any other state, such as Hashing, is left alone.
    ''' </summary>
    Public Sub ToggleStartPause(ByVal t As TorrentManager)
        Select Case t.State
            Case TorrentState.Seeding
                t.Pause()
            Case TorrentState.Downloading
                t.Pause()
            Case TorrentState.Paused
                t.Start()
            Case TorrentState.Stopped
                t.Start()
            Case TorrentState.Stopping
                t.Start()
            Case TorrentState.Error
                t.Start()
        End Select
    End Sub
    ''' <summary>
    ''' Pauses only the first selected torrent, even when several rows are selected.
    ''' </summary>
    Private Sub PauseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PauseToolStripMenuItem.Click
        If Me.TorrentListView.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        GetTorrentObjectHandleByHash(Me.TorrentListView.Items.Item(Me.TorrentListView.SelectedIndices(0)).Tag).Pause()
    End Sub
    ''' <summary>
    ''' Force-stops only the first selected torrent.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        If Me.TorrentListView.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        GetTorrentObjectHandleByHash(Me.TorrentListView.Items.Item(Me.TorrentListView.SelectedIndices(0)).Tag).ForceStop()
    End Sub
    Private Sub Form1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        ' GetData returns Object, and it is converted late to a String array of the dropped paths.
        Dim files() As String = e.Data.GetData(DataFormats.FileDrop)
        ' LoadTorrent reports a file it cannot read itself, so the files dropped after it still
        ' load.
        Try
            For Each arc As String In files
                LoadTorrent(arc)
            Next
        Catch ex As Exception

        End Try
    End Sub
#End Region



#Region "save/load"
    ''' <summary>
    ''' Restores every torrent saved in the temporary torrent folder in parallel, and returns only
    ''' after all of them have finished. The folder is created first, so an empty start still works.
    ''' </summary>
    Public Sub LoadAddedTorrent()
        If Not FileIO.FileSystem.DirectoryExists(myTemporaryTorrentFolder) Then
            FileIO.FileSystem.CreateDirectory(myTemporaryTorrentFolder)
        End If

        Dim loaders As New List(Of Threading.Thread)
        ' Each file here is a saved .torrent, and each one gets its own loader thread, which
        ' receives the FileInfo through Thread.Start.
        For Each torr In FileIO.FileSystem.GetDirectoryInfo(myTemporaryTorrentFolder).GetFiles
            Dim loader As Threading.Thread = New Threading.Thread(AddressOf LoadAddedTThread)
            loader.Start(torr)
            loaders.Add(loader)
            ' Counts each file handed to a loader, whether or not its state folder turns out to
            ' exist.
            number_of_torrents_to_load += 1
        Next
        ' The saved torrents are registered before the watch folder and the command line add theirs.
        loaders.ForEach(Sub(loader) loader.Join())
    End Sub

    ''' <summary>
    ''' Runs on a worker thread. A torrent is restored only if its state folder under basedire
    ''' exists; otherwise its .torrent file is deleted so that later starts skip it.
    ''' </summary>
    Public Sub LoadAddedTThread(ByVal x As System.IO.FileInfo)
        Dim myTorrent As Torrent = Torrent.Load(x.FullName)

        Dim path_to_torrtent = basedire & "\" & myTorrent.InfoHash.ToHex()

        If Not FileIO.FileSystem.DirectoryExists(path_to_torrtent) Then
            FileIO.FileSystem.DeleteFile(x.FullName)
            Exit Sub
        End If

        ' The stored save path decides where the manager reads and writes the data.
        Dim torrstate_handle As New ValuesStore(path_to_torrtent & "\vs")
        Dim myTManager = New TorrentManager(myTorrent, torrstate_handle.GetKey("savepath"), torrentsSettings)
        ' Fast-resume data is looked up by hex info hash, and when found it is applied before
        ' registration so that existing data can be used without a full recheck.
        If fastresume.ContainsKey(myTorrent.InfoHash.ToHex) Then
            myTManager.LoadFastResume(New FastResume(fastresume(myTorrent.InfoHash.ToHex)))
        End If

        ' Per-torrent settings, file priorities and trackers are applied before the manager is
        ' registered and started.
        LoadTManagerState(myTManager)

        engine.Register(myTManager)

        'call when loading settings
        SyncLock torrents
            Me.torrents.Add(myTManager)
        End SyncLock

        ' The saved state decides whether to resume automatically. Downloading, Hashing and
        ' Seeding restart, while Paused, Stopped and Stopping stay idle.
        Dim current_state As Integer = torrstate_handle.GetKey("state")
        Dim temp_state_str = ""
        Select Case current_state
            Case TorrentState.Downloading
                myTManager.Start()
            Case TorrentState.Hashing
                myTManager.Start()
            Case TorrentState.Paused
                temp_state_str = "Pausado"
            Case TorrentState.Stopped
                temp_state_str = "Detenido"
            Case TorrentState.Stopping
                temp_state_str = "Deteniendo"
            Case TorrentState.Seeding
                myTManager.Start()
        End Select

        ' The first column is "0" followed by the saved index. For example, index 3 gives "03",
        ' which getTorrentIndex later reads back as 3.
        Dim lvi As New ListViewItem("0" & GetTorrentIndexFromSave(myTManager))
        ' Tag uses the InfoHash.ToString form, which is the key LabelManager and the list handlers
        ' work with. The state folder name uses the ToHex form instead.
        lvi.Tag = myTManager.Torrent.InfoHash.ToString
        lvi.SubItems.Add(New ListViewItem.ListViewSubItem(lvi, myTManager.Torrent.Name))
        lvi.SubItems.Add(New ListViewItem.ListViewSubItem(lvi, Misc.FormatSizeString(myTManager.Torrent.Size)))
        ' Placeholder columns come next, and the label text is added as the final column.
        lvi.SubItems.Add(New ListViewItem.ListViewSubItem(lvi, " -- "))
        lvi.SubItems.Add(New ListViewItem.ListViewSubItem(lvi, ""))
        lvi.SubItems.Add(New ListViewItem.ListViewSubItem(lvi, ""))
        lvi.SubItems.Add(New ListViewItem.ListViewSubItem(lvi, ""))
        lvi.SubItems.Add(New ListViewItem.ListViewSubItem(lvi, "0"))
        lvi.SubItems.Add(New ListViewItem.ListViewSubItem(lvi, "0"))

        ' Restores the torrent's labels, one label per line of labels.ntm.
        For Each line In System.IO.File.ReadAllLines(path_to_torrtent & "\labels.ntm")
            LabelManager.AddLabelForTorrent(myTManager.Torrent.InfoHash.ToString, line)
        Next

        Try
            ' If the label string cannot be built, an empty column is added instead so that the
            ' row still has the same number of columns.
            lvi.SubItems.Add(New ListViewItem.ListViewSubItem(lvi, LabelManager.GetWellFormattedLabelString(myTManager.Torrent.InfoHash.ToString)))
        Catch ex As Exception
            lvi.SubItems.Add(New ListViewItem.ListViewSubItem(lvi, ""))
        End Try

        ' The row is collected instead of being added to the list view, because this runs off the
        ' UI thread. The lock guards against other loader threads adding at the same time.
        SyncLock tempListOfTLVI
            tempListOfTLVI.Add(lvi)
        End SyncLock

    End Sub

    ''' <summary>
    ''' Applies the saved speed, slot, connection, seeding and peer-exchange settings, then the file
    ''' priorities and trackers. Nothing is applied if the torrent has no state folder.
    ''' </summary>
    Public Sub LoadTManagerState(ByRef t As TorrentManager)
        Dim var As String = basedire & "\" & t.Torrent.InfoHash.ToHex()

        If Not FileIO.FileSystem.DirectoryExists(var) Then
            Exit Sub
        End If

        'loading vs
        Dim vs As New ValuesStore(var & "\vs")

        ' The values come back from the store and are converted implicitly to each setting's type.
        t.Settings.MaxUploadSpeed = vs.GetKey("maxup")
        t.Settings.MaxDownloadSpeed = vs.GetKey("maxdown")
        t.Settings.UploadSlots = vs.GetKey("maxslot")
        t.Settings.MaxConnections = vs.GetKey("maxcons")
        t.Settings.InitialSeedingEnabled = vs.GetKey("initialseed")
        t.Settings.EnablePeerExchange = vs.GetKey("pex")


        Try
            ' Each line has the form "name\priority", for example "movie.mkv\2". A line is matched
            ' against the file name only, so files with the same name in different subfolders all
            ' receive that priority.
            Dim files_priority As String() = System.IO.File.ReadAllLines(var & "\files.ntm")
            For Each priority_line In files_priority
                For Each file In t.Torrent.Files
                    If FileIO.FileSystem.GetFileInfo(file.FullPath).Name = priority_line.Split("\")(0) Then
                        file.Priority = priority_line.Split("\")(1)
                    End If
                Next
            Next
        Catch ex As Exception
            ' An unreadable or malformed files.ntm is logged, and loading goes on with the default
            ' priorities.
            AppendLogLine("Error : " & ex.Message)
        End Try

        'loading trackers
        Dim ttiers As New MonoTorrent.Client.Tracker.TrackerTier(System.IO.File.ReadAllLines(var & "\trackers.ntm"))
        t.TrackerManager.UpdateTrackers(ttiers)

    End Sub
    ''' <summary>
    ''' The first pass of the loop creates the state folder if it is missing, and the second pass
    ''' writes everything and exits. This guarantees the folder exists before any file is written
    ''' into it.
    ''' </summary>
    Public Sub SaveTmanagerState(ByVal t As TorrentManager)
        Dim var As String = basedire & "\" & t.Torrent.InfoHash.ToHex()
        Do
            If Not FileIO.FileSystem.DirectoryExists(var) = True Then
                FileIO.FileSystem.CreateDirectory(var)
            Else

                Dim vs As New ValuesStore(var & "\vs")

                ' The index is taken from the list row's first column, so the row must still be in
                ' TorrentListView when this runs.
                vs.AddKey("index", getTorrentIndex(t.Torrent.InfoHash.ToString))
                vs.AddKey("savepath", t.SavePath)

                'saving files priority
                Try
                    Dim files_prioriy As New List(Of String)
                    Dim tempSaveLoc = var & "\files.ntm"
                    For Each file In t.Torrent.Files
                        ' This writes the same "name\priority" form that LoadTManagerState splits
                        ' on the backslash.
                        files_prioriy.Add(FileIO.FileSystem.GetFileInfo(file.FullPath).Name & "\" & file.Priority)
                    Next
                    ' A failure while saving priorities is ignored, so the rest of the state is
                    ' still written.
                    System.IO.File.WriteAllLines(tempSaveLoc, files_prioriy.ToArray)
                Catch ex As Exception

                End Try
                'saving times:
                Dim currentTime As TimeSpan = Now - GetTorrentFirstAdded(t.Torrent.InfoHash.ToString)
                ' Stores the time elapsed since the torrent was first added, as recorded by
                ' SetTorrentFirstAdded.
                vs.AddKey("totaltime", currentTime.ToString)

                '//saving trackers locations
                Dim temp_trackers As New List(Of String)
                ' All tiers are flattened into one list of URIs, one per line.
                For Each tier In t.TrackerManager.TrackerTiers
                    For Each track In tier
                        temp_trackers.Add(track.Uri.ToString)
                    Next
                Next
                System.IO.File.WriteAllLines(var & "\trackers.ntm", temp_trackers.ToArray)

                'saving settings
                vs.AddKey("maxup", t.Settings.MaxUploadSpeed)
                vs.AddKey("maxdown", t.Settings.MaxDownloadSpeed)
                vs.AddKey("maxslot", t.Settings.UploadSlots)
                vs.AddKey("maxcons", t.Settings.MaxConnections)
                vs.AddKey("initialseed", t.Settings.InitialSeedingEnabled)
                vs.AddKey("pex", t.Settings.EnablePeerExchange)

                ' The state saved here is what LoadAddedTThread reads to decide whether to restart
                ' the torrent.
                vs.AddKey("state", t.State)

                '///save the labels
                System.IO.File.WriteAllLines(var & "\labels.ntm", LabelManager.GetTorrentLabels(t.Torrent.InfoHash.ToString).ToArray)

                ' Save is called only after every key has been added.
                vs.Save()

                Exit Sub
            End If
        Loop
    End Sub
    ''' <summary>
    ''' Records the current time for the hash as "Year|Month|Day|Hour|Minute|Second|Millisecond",
    ''' the field order that GetTorrentFirstAdded splits and passes to the Date constructor.
    ''' </summary>
    Public Sub SetTorrentFirstAdded(ByVal hash As String)
        Dim vs As ValuesStore
        Dim saver = ""
        Dim temp As Date = Now
        saver = temp.Year & "|" & temp.Month & "|" & temp.Day & "|" & temp.Hour & "|" & temp.Minute & "|" & temp.Second & "|" & temp.Millisecond

        ' Loaders run on threads of their own: the store is read, added to and written under the
        ' lock they share, so one thread does not write over another's entry.
        SyncLock torrents
            vs = New ValuesStore(Misc.MYDIR & "\times")
            vs.AddKey(hash, saver)
            vs.Save()
        End SyncLock

        saver = Nothing
        temp = Nothing
        vs = Nothing
    End Sub
    Public Function GetTorrentFirstAdded(ByVal hash As String) As Date
        Dim vs As ValuesStore
        ' Read under the lock SetTorrentFirstAdded writes under.
        SyncLock torrents
            vs = New ValuesStore(Misc.MYDIR & "\times")
        End SyncLock
        ' The seven pipe-separated fields map in order to the year, month, day, hour, minute,
        ' second and millisecond arguments. With no entry, the function ends without a Return and
        ' so yields the default Date.
        If vs.KeyExist(hash) Then
            Dim temp As String() = CStr(vs.GetKey(hash)).Split("|")
            Return New Date(CInt(temp.ElementAt(0)), CInt(temp.ElementAt(1)), CInt(temp.ElementAt(2)), CInt(temp.ElementAt(3)), CInt(temp.ElementAt(4)), CInt(temp.ElementAt(5)), CInt(temp.ElementAt(6)))
        Else
            vs = Nothing
        End If
    End Function
    ''' <summary>
    ''' Finds the row whose Tag equals the hash and converts its first column to an integer, so "03"
    ''' becomes 3. If no row matches, the function falls through and returns 0.
    ''' </summary>
    Public Function getTorrentIndex(ByVal hash As String) As Integer
        For Each lvi As ListViewItem In Me.TorrentListView.Items
            If lvi.Tag = hash Then
                Return lvi.SubItems(0).Text
            End If
        Next
    End Function

    ''' <summary>
    ''' Returns -1 when the torrent has no state folder; otherwise returns the index stored by
    ''' SaveTmanagerState.
    ''' </summary>
    Public Function GetTorrentIndexFromSave(ByVal t As TorrentManager) As Integer
        Dim var = basedire & "\" & t.Torrent.InfoHash.ToHex()
        If Not isTorrentSaved(t) Then
            Return -1
        Else
            Dim vs As New ValuesStore(var & "\vs")
            Return vs.GetKey("index")
        End If
    End Function
    ''' <summary>
    ''' A torrent counts as saved exactly when its hex-named folder exists under basedire; the files
    ''' inside are not checked.
    ''' </summary>
    Public Function isTorrentSaved(ByVal t As TorrentManager) As Boolean
        Dim var = basedire & "\" & t.Torrent.InfoHash.ToHex()
        If FileIO.FileSystem.DirectoryExists(var) Then
            Return True
        End If
        Return False
    End Function

#End Region

    ''' <summary>
    ''' Moves the first selected row up. With nothing selected, the resulting exception is
    ''' swallowed.
    ''' </summary>
    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
        Try
            move_torrent_up(Me.TorrentListView.SelectedItems(0))
        Catch ex As Exception

        End Try
    End Sub

#Region "Context Menu Options&labels"
    ''' <summary>
    ''' Adds the label typed in the NewLabel dialog to the first selected torrent, and only when the
    ''' dialog returns OK.
    ''' </summary>
    Private Sub AddToNewOneToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AddToNewOneToolStripMenuItem.Click
        If TorrentListView.SelectedItems.Count > 0 Then
            Dim lstm As New NewLabel
            If lstm.ShowDialog = Windows.Forms.DialogResult.OK Then
                LabelManager.AddLabelForTorrent(TorrentListView.SelectedItems(0).Tag, lstm.data)
            End If
        End If
    End Sub


    Private Sub ClearLabelToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ClearLabelToolStripMenuItem.Click
        ' ToArray takes a snapshot first, so removing labels does not change the collection being
        ' looped over.
        For Each lb In LabelManager.GetTorrentLabels(TorrentListView.SelectedItems(0).Tag).ToArray
            LabelManager.RemoveLabelForTorrent(TorrentListView.SelectedItems(0).Tag, lb)
        Next
    End Sub

    Private Sub TorrentListMenu_Opening(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles TorrentListMenu.Opening
        ' The menu does not open when the list is empty, but the items are still rebuilt below.
        e.Cancel = (TorrentListView.Items.Count = 0)

        ' The label submenus are rebuilt on each opening so that they match LabelManager's current
        ' labels. Empty names are skipped, and a submenu with no entries is disabled.
        AddToExistingToolStripMenuItem.DropDownItems.Clear()
        RemoveLabelToolStripMenuItem.DropDownItems.Clear()
        For Each dItem In LabelManager.GetLabels
            If Not dItem = "" Then
                AddToExistingToolStripMenuItem.DropDownItems.Add(dItem)
                RemoveLabelToolStripMenuItem.DropDownItems.Add(dItem)
            End If

        Next

        AddToExistingToolStripMenuItem.Enabled = Not (AddToExistingToolStripMenuItem.DropDownItems.Count = 0)
        RemoveLabelToolStripMenuItem.Enabled = Not (RemoveLabelToolStripMenuItem.DropDownItems.Count = 0)

        ' bool1 is true only when exactly one row is selected. It gates the actions that work on a
        ' single torrent, while start, pause, stop and remove need at least one selected row.
        Dim bool1 As Boolean = Not (TorrentListView.SelectedItems.Count = 0 Or TorrentListView.SelectedItems.Count > 1)
        OpenFolderToolStripMenuItem.Enabled = bool1
        StartToolStripMenuItem.Enabled = Not (TorrentListView.SelectedItems.Count = 0)
        PauseToolStripMenuItem.Enabled = Not (TorrentListView.SelectedItems.Count = 0)
        StopToolStripMenuItem.Enabled = Not (TorrentListView.SelectedItems.Count = 0)
        RemoveToolStripMenuItem.Enabled = Not (TorrentListView.SelectedItems.Count = 0)
        ChangeDownloadLocationToolStripMenuItem.Enabled = bool1
        LabelsToolStripMenuItem.Enabled = bool1
        EditSettingsToolStripMenuItem.Enabled = bool1
        RecheckToolStripMenuItem.Enabled = bool1
        ShowFilesMapToolStripMenuItem1.Enabled = bool1
        ShowDowloadBarToolStripMenuItem.Enabled = bool1
    End Sub

    Private Sub AddToExistingToolStripMenuItem_DropDownItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles AddToExistingToolStripMenuItem.DropDownItemClicked
        If TorrentListView.SelectedItems.Count > 0 Then
            ' The clicked entry's text is the label name, because the entries were built from
            ' LabelManager.GetLabels.
            LabelManager.AddLabelForTorrent(TorrentListView.SelectedItems(0).Tag, e.ClickedItem.Text)
        End If
    End Sub
#End Region




    'Contextmenu trackers button
    Private Sub AddToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AddToolStripMenuItem.Click
        If TorrentListView.SelectedItems.Count > 0 Then
            ' Opens the tracker editor for the first selected torrent as a modal dialog.
            Dim trackerEditor As New Tracker_editor(GetTorrentObjectHandleByHash(TorrentListView.SelectedItems(0).Tag))
            trackerEditor.ShowDialog()
        End If
    End Sub


    ''' <summary>
    ''' Finds the torrent's file by exact full path, and returns Nothing when no file matches.
    ''' </summary>
    Public Function GetFileHandle(ByVal PATH As String, ByVal hash As String) As TorrentFile
        Dim t As TorrentManager = GetTorrentObjectHandleByHash(hash)
        For Each f In t.Torrent.Files
            If f.FullPath = PATH Then
                Return f
            End If
        Next
        Return Nothing
    End Function


    Private Sub CopyPathToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CopyPathToolStripMenuItem.Click
        Dim toCopy As New List(Of String)
        For Each lvi As ListViewItem In Me.FilesListView.SelectedItems
            ' The first column of a file row holds the file's full path, the same value
            ' GetFileHandle matches on.
            toCopy.Add(lvi.SubItems(0).Text)
        Next

        Clipboard.SetText(Misc.ArrayToLines(toCopy.ToArray, True))
        toCopy.Clear()
    End Sub

    ''' <summary>
    ''' The file list's Tag holds the hash of the torrent whose files are shown, and each selected
    ''' file gets the new priority. The same pattern is used by the Normal, Low and DontDownload
    ''' handlers below.
    ''' </summary>
    Private Sub HighToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles HighToolStripMenuItem.Click
        For Each lvi As ListViewItem In Me.FilesListView.SelectedItems
            GetFileHandle(lvi.SubItems(0).Text, Me.FilesListView.Tag).Priority = Priority.High
        Next

        ' Tag is cleared once the priorities have been applied.
        Me.FilesListView.Tag = ""
    End Sub

    Private Sub NormalToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles NormalToolStripMenuItem.Click
        For Each lvi As ListViewItem In Me.FilesListView.SelectedItems
            GetFileHandle(lvi.SubItems(0).Text, Me.FilesListView.Tag).Priority = Priority.Normal
        Next

        Me.FilesListView.Tag = ""
    End Sub

    Private Sub LowToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles LowToolStripMenuItem.Click
        For Each lvi As ListViewItem In Me.FilesListView.SelectedItems
            GetFileHandle(lvi.SubItems(0).Text, Me.FilesListView.Tag).Priority = Priority.Low
        Next

        Me.FilesListView.Tag = ""
    End Sub

    Private Sub DontDownloadToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DontDownloadToolStripMenuItem.Click
        For Each lvi As ListViewItem In Me.FilesListView.SelectedItems
            GetFileHandle(lvi.SubItems(0).Text, Me.FilesListView.Tag).Priority = Priority.DoNotDownload
        Next

        Me.FilesListView.Tag = ""
    End Sub

    Private Sub FileListMenu_Opening(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles FileListMenu.Opening
        If Me.FilesListView.Items.Count = 0 Then
            e.Cancel = True
        End If

        ' Info and Open are disabled when more than one file is selected; they stay enabled when
        ' none is selected.
        Me.GetInfoToolStripMenuItem.Enabled = Not (Me.FilesListView.SelectedItems.Count > 1)
        Me.OpenToolStripMenuItem.Enabled = Not (Me.FilesListView.SelectedItems.Count > 1)
    End Sub

    ''' <summary>
    ''' The torrent is stopped before its files are moved. If the folder dialog is cancelled, the
    ''' torrent stays stopped at its old location.
    ''' </summary>
    Private Sub ChangeDownloadLocationToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ChangeDownloadLocationToolStripMenuItem.Click
        If Not Me.TorrentListView.SelectedItems.Count = 0 Then
            Dim t As TorrentManager = GetTorrentObjectHandleByHash(Me.TorrentListView.SelectedItems.Item(0).Tag)
            ' ForceStop is called again on each pass until the state reads Stopped, and only then
            ' does the folder dialog open.
            While Not (t.State = TorrentState.Stopped)
                'tell it to stop
                t.ForceStop()
            End While

            Dim tofd As New FolderBrowserDialog
            tofd.ShowNewFolderButton = True
            If tofd.ShowDialog = Windows.Forms.DialogResult.OK Then
                t.MoveFiles(tofd.SelectedPath, False)
            End If

        End If
    End Sub
End Class
