' Handles the main form's menu, toolbar and context-menu commands for a MonoTorrent-based client:
' loading and creating torrents, editing per-torrent settings, announcing to trackers, bulk
' start/pause/stop, and removing torrents from the list with or without their data. Most commands
' act on the shared `engine`, the `torrents` list and the `TorrentListView` rows, whose `Tag`
' holds a torrent's info hash; `GetTorrentObjectHandleByHash` turns that hash back into a
' `TorrentManager`. Removal always drops the row and the list entry on the UI thread, then hands
' the manager to a worker thread that stops and unregisters it. `PauseActive` and
' `StartPausedFromNetworkdown` form a pair that share `tempPaused`. Label commands resolve hashes
' through `LabelManager` for the label chosen in the label list.
Imports MonoTorrent.Common
Imports MonoTorrent.Client
Imports MonoTorrent.Client.Encryption
Imports System.Collections.Generic
Imports MonoTorrent.Dht
Imports MonoTorrent.Dht.Listeners
Imports BShare.Premade
Imports System.Threading

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Registers a freshly created torrent whose data already sits in `sourcefolder`, starts it,
    ''' adds its list row, and persists it so it is reloaded later.
    ''' </summary>
    Public Sub LoadNewMadeTorrent(ByVal t_file_path As String, ByVal sourcefolder As String)

        ' `Torrent.Load` runs before the Try, so a file that cannot be parsed raises its exception
        ' to the caller instead of reaching the message boxes below.
        Dim tTorrent = Torrent.Load(t_file_path)
        Try
            tTorrent.InfoHash.ToString()
            ' `sourcefolder` becomes the manager's save path, so the engine finds the existing
            ' files there and can seed them without downloading.
            Dim tmanager As New TorrentManager(tTorrent, sourcefolder, torrentsSettings)

            ' The manager is registered with the engine before it is added to the UI list and
            ' started, so the engine owns it by the time `Start` runs.
            engine.Register(tmanager)
            torrents.Add(tmanager)


            tmanager.Start() ' start it!

            ' Flattens every tracker in every tier into one list of URI strings, so the list row
            ' can show all of them regardless of tier grouping.
            Dim trackers As New List(Of String)
            For Each tiers1 As MonoTorrent.Client.Tracker.TrackerTier In tmanager.TrackerManager.TrackerTiers
                For Each Trck As MonoTorrent.Client.Tracker.Tracker In tiers1
                    trackers.Add(Trck.Uri.ToString)
                Next
            Next

            AddTorrentItem(tmanager.Torrent.InfoHash.ToString, tmanager.Torrent.Size, tmanager.Torrent.Name, tmanager.Monitor.DownloadSpeed, tmanager.Monitor.UploadSpeed, tmanager.State.ToString, trackers)
            trackers = Nothing
            ' The check uses only the file name, not the full path, so a torrent file already
            ' copied under the same name is not saved a second time.
            If isTorrentInTTMP(FileIO.FileSystem.GetFileInfo(t_file_path).Name) = False Then SaveTorrentToLoadLater(t_file_path)
            ' These two calls run only after `Start` and the list row succeed; if an earlier step
            ' throws, the Catch blocks show the message and the torrent is neither marked nor
            ' saved.
            SetTorrentFirstAdded(tmanager.Torrent.InfoHash.ToString)
            SaveTmanagerState(tmanager)

        Catch ex As TorrentException
            MsgBox(ex.Message)
        Catch ex As Exception
            MsgBox("No puedo cargar el torrent, El error es : " & ex.Message.ToLower, MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Edits the settings of the first selected torrent only, even when several rows are selected.
    ''' </summary>
    Private Sub EditSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditSettingsToolStripMenuItem.Click
        If TorrentListView.SelectedItems.Count <> 0 Then
            Dim torrent As TorrentManager = GetTorrentObjectHandleByHash(TorrentListView.SelectedItems(0).Tag)
            ' The editor dialog is pre-filled with the torrent's current values, and nothing is
            ' written back unless the user confirms with OK.
            Dim edit As New TorrentSettingsEditor(torrent.Settings.UploadSlots, torrent.Settings.MaxUploadSpeed, torrent.Settings.MaxDownloadSpeed, torrent.Settings.MaxConnections, torrent.Settings.EnablePeerExchange, torrent.Settings.InitialSeedingEnabled, torrent.Settings.UseDht)
            If edit.ShowDialog = DialogResult.OK Then
                With torrent.Settings
                    .UseDht = edit.dht.Checked

                    ' `CInt` throws on text that is not a number, so a non-numeric entry in any of
                    ' these boxes raises an exception out of this handler.
                    .UploadSlots = CInt(edit.maxUploadSlots.Text)
                    ' Speed boxes are multiplied by 1024 before storing, so an entry of 50 is
                    ' stored as 51200.
                    .MaxUploadSpeed = CInt(edit.MaxUP.Text) * 1024
                    .MaxDownloadSpeed = CInt(edit.MaxDL.Text) * 1024
                    .MaxConnections = CInt(edit.MaximumConnections.Text)

                    .EnablePeerExchange = edit.pex.Checked
                    .InitialSeedingEnabled = edit.initseed.Checked
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lets the user pick several .torrent files at once and loads each in turn through
    ''' `LoadTorrent`.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Dim opens As New OpenFileDialog
        opens.Multiselect = True
        opens.Filter = "Fichero Torrent|*.torrent"
        If opens.ShowDialog = Windows.Forms.DialogResult.OK Then
            For Each filename As String In opens.FileNames
                LoadTorrent(filename)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Shared by two menu items; both shut the engine down first so torrents stop before the
    ''' process exits.
    ''' </summary>
    Private Sub CloseNovelliToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseNovelliToolStripMenuItem1.Click, ExitToolStripMenuItem.Click
        ShutdownEngine()
        ' The tray icon is hidden before `End`, because `End` stops the process at once without
        ' the normal form-closing path.
        NotifyIcon1.Visible = False
        End
    End Sub

    Private Sub AboutToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem1.Click
        about.ShowDialog()
    End Sub

    ''' <summary>
    ''' The magnet link is read from the dialog only after it returns OK; a cancelled dialog adds
    ''' nothing.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        Dim addmagnet As New MagnetTorrentAdder
        If addmagnet.ShowDialog = DialogResult.OK Then
            loadTorrentFromMagnet(addmagnet.MagnetLinkT)
        End If
    End Sub

    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        Dim newt As New NewTorrent
        newt.Show()
    End Sub

    ''' <summary>
    ''' Clicking the main part of the split button opens its drop-down, so both halves of the button
    ''' behave the same.
    ''' </summary>
    Private Sub ToolStripSplitButton1_ButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripSplitButton1.ButtonClick
        ToolStripSplitButton1.ShowDropDown()
    End Sub

    ''' <summary>
    ''' Each search-scope toggle flips its own check mark and stores the new value under its own key
    ''' ("search1" or "search2"), so the choice persists.
    ''' </summary>
    Private Sub SearchInTorrentsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SearchInTorrentsToolStripMenuItem.Click
        SearchInTorrentsToolStripMenuItem.Checked = Not SearchInTorrentsToolStripMenuItem.Checked
        SettingsManager.SetSettingBool("search1", SearchInTorrentsToolStripMenuItem.Checked)
    End Sub

    Private Sub SearchInTorrentFilesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SearchInTorrentFilesToolStripMenuItem.Click
        SearchInTorrentFilesToolStripMenuItem.Checked = Not SearchInTorrentFilesToolStripMenuItem.Checked
        SettingsManager.SetSettingBool("search2", SearchInTorrentFilesToolStripMenuItem.Checked)
    End Sub

    Private Sub ToolStripSplitButton3_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSplitButton3.ButtonClick
        ' The searcher window receives the typed text and both scope flags as they are at click
        ' time; later toggles do not affect a window that is already open.
        Dim searchw As New Searcher(ToolStripTextBox1.Text, SearchInTorrentsToolStripMenuItem.Checked, SearchInTorrentFilesToolStripMenuItem.Checked)
        searchw.Show()
    End Sub

    ''' <summary>
    ''' Flips the details check, then shows or hides the details panel and persists the choice under
    ''' "viewDetailsChecked".
    ''' </summary>
    Private Sub ShowDetailsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ShowDetailsToolStripMenuItem.Click
        ShowDetailsToolStripMenuItem.Checked = Not ShowDetailsToolStripMenuItem.Checked
        SetTabsVisibility(ShowDetailsToolStripMenuItem.Checked)
        SettingsManager.SetSettingBool("viewDetailsChecked", ShowDetailsToolStripMenuItem.Checked)
    End Sub

    ''' <summary>
    ''' `b` = True shows the bottom panel of `BigBox`, and `b` = False collapses it.
    ''' </summary>
    Sub SetTabsVisibility(ByVal b As Boolean)
        BigBox.Panel2Collapsed = Not b
    End Sub

    Private Sub PereferencesToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PereferencesToolStripMenuItem1.Click
        Dim set1 As New settings
        set1.ShowDialog()
    End Sub

    ''' <summary>
    ''' On each timer tick, starts one new thread per torrent, each running `AnnounceAll` for that
    ''' torrent, so a slow tracker does not block the UI thread.
    ''' </summary>
    Private Sub TrackerAnnouncer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackerAnnouncer.Tick

        ' The Try covers only the loop that creates and starts the threads; the announces
        ' themselves run on the new threads, outside this block.
        Try
            For Each x As TorrentManager In torrents
                Dim thread0 As New Thread(AddressOf AnnounceAll)
                thread0.Start(x)
            Next
        Catch ex As Exception
            'anything.
        End Try
    End Sub

    ''' <summary>
    ''' `TrackersListView.Tag` holds the hash of the torrent whose trackers are listed, and that
    ''' torrent is announced on a background thread through `AnnounceOne`.
    ''' </summary>
    Private Sub AnnounceToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AnnounceToolStripMenuItem.Click
        Dim t1 As New Thread(AddressOf AnnounceOne)
        t1.Start(GetTorrentObjectHandleByHash(TrackersListView.Tag))
    End Sub

    Private Sub ToolStripSplitButton2_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSplitButton2.ButtonClick
        TabControl2.SelectedIndex = 1
    End Sub

    ''' <summary>
    ''' Both tracker commands are disabled when the tracker list is empty and enabled otherwise, so
    ''' they are never offered for an empty list.
    ''' </summary>
    Private Sub TracketListMenu_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TracketListMenu.Opening
        If TrackersListView.Items.Count = 0 Then
            CopyURLToolStripMenuItem.Enabled = False
            AnnounceToolStripMenuItem.Enabled = False
        Else
            CopyURLToolStripMenuItem.Enabled = True
            AnnounceToolStripMenuItem.Enabled = True
        End If
    End Sub

    Private Sub CustomizeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomizeToolStripMenuItem.Click
        Dim customize As New menuCustomizer
        customize.ShowDialog()
    End Sub

    ''' <summary>
    ''' Announces to every tracker in every tier of `x` one after another, on whichever thread calls
    ''' it; the timer tick runs it on its own thread per torrent.
    ''' </summary>
    Sub AnnounceAll(ByVal x As TorrentManager)
        For Each tiers1 As MonoTorrent.Client.Tracker.TrackerTier In x.TrackerManager.TrackerTiers
            For Each Trck As MonoTorrent.Client.Tracker.Tracker In tiers1
                x.TrackerManager.Announce(Trck)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Removes the clicked label, taken from the drop-down item's text, from the first selected
    ''' torrent only.
    ''' </summary>
    Private Sub RemoveLabelToolStripMenuItem_DropDownItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles RemoveLabelToolStripMenuItem.DropDownItemClicked
        If TorrentListView.SelectedItems.Count > 0 Then
            LabelManager.RemoveLabelForTorrent(TorrentListView.SelectedItems(0).Tag, e.ClickedItem.Text)
        End If
    End Sub

    ''' <summary>
    ''' These three commands act on every torrent registered with the engine, not only on the
    ''' selected ones.
    ''' </summary>
    Private Sub StartAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartAllToolStripMenuItem.Click
        engine.StartAll()
    End Sub

    Private Sub PauseAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PauseAllToolStripMenuItem.Click
        engine.PauseAll()
    End Sub

    Private Sub StopAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopAllToolStripMenuItem.Click
        engine.StopAll()
    End Sub

    ''' <summary>
    ''' `NotifyIcon1.Tag` holds a folder path set elsewhere; an empty Tag means no balloon target,
    ''' so the click is ignored.
    ''' </summary>
    Private Sub NotifyIcon1_BalloonTipClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NotifyIcon1.BalloonTipClicked
        If NotifyIcon1.Tag = "" Then Exit Sub
        ' Opens the stored path in Explorer, then clears Tag so a later click on a stale balloon
        ' does nothing.
        Process.Start("explorer.exe", NotifyIcon1.Tag)
        NotifyIcon1.Tag = ""
    End Sub

    ''' <summary>
    ''' Force-stops every selected torrent, not just the first one.
    ''' </summary>
    Private Sub StopToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopToolStripMenuItem.Click
        If TorrentListView.SelectedItems.Count <> 0 Then
            For Each item As ListViewItem In TorrentListView.SelectedItems
                GetTorrentObjectHandleByHash(item.Tag).ForceStop()
            Next
        End If
    End Sub

    ''' <summary>
    ''' For each selected row, removes the row and the manager from the `torrents` list, recycles
    ''' the stored .torrent copy, then stops and removes the torrent on a worker thread so the UI
    ''' does not wait for the engine.
    ''' </summary>
    Private Sub RemoveFromListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveFromListToolStripMenuItem.Click
        If TorrentListView.SelectedItems.Count <> 0 Then
            For Each item As ListViewItem In TorrentListView.SelectedItems

                Dim x As TorrentManager = GetTorrentObjectHandleByHash(item.Tag)

                ' With "confirmRemoval" set, each torrent is removed only after its own Yes;
                ' answering No skips that torrent and moves on to the next.
                If SettingsManager.GetSettingBool("confirmRemoval") Then
                    If MsgBox("¿Quieres realmente eliminarlo " & x.Torrent.Name & " ? ", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        item.Remove()
                        torrents.Remove(x)
                        ' The stored .torrent copy is found by the torrent's name and sent to the
                        ' Recycle Bin instead of being deleted for good.
                        FileIO.FileSystem.DeleteFile(getMTTFTorrentByName(x.Torrent.Name), FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)
                        ' The confirmed path hands the manager to `RemoveAnStop`, and the
                        ' unconfirmed path below uses `RemoveAnStopwithoutaty`.
                        Dim DeleteTorrentThread As New Thread(AddressOf RemoveAnStop)
                        DeleteTorrentThread.Start(x)
                        AppendLogLine(TimeStamp() & "Torrent : " & x.Torrent.Name & "se encuentra actualmente siendo eliminado, puede que no sea capaz de añadirlo ahora")
                    End If
                Else
                    TorrentListView.Items(TorrentListView.SelectedIndices(0)).Remove()
                    torrents.Remove(x)
                    FileIO.FileSystem.DeleteFile(getMTTFTorrentByName(x.Torrent.Name), FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)
                    Dim DeleteTorrentThread As New Thread(AddressOf RemoveAnStopwithoutaty)
                    DeleteTorrentThread.Start(x)
                    AppendLogLine(TimeStamp() & "Torrent : " & x.Torrent.Name & " se encuentra actualmente siendo eliminado, puede que no sea capaz de añadirlo ahora")
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Works like the plain removal above, but the worker threads are the
    ''' `RemoveAnStopandDeleteTdata` variants, which also take the torrent's downloaded data.
    ''' </summary>
    Private Sub RemoveAndDeleteDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveAndDeleteDataToolStripMenuItem.Click
        If TorrentListView.SelectedItems.Count <> 0 Then
            For Each item As ListViewItem In TorrentListView.SelectedItems
                Dim x As TorrentManager = GetTorrentObjectHandleByHash(item.Tag)
                If SettingsManager.GetSettingBool("confirmRemoval") Then
                    If MsgBox("¿Desea eliminarlo " & x.Torrent.Name & " ? ", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        item.Remove()
                        torrents.Remove(x)
                        FileIO.FileSystem.DeleteFile(getMTTFTorrentByName(x.Torrent.Name), FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)
                        Dim DeleteTorrentThread As New Thread(AddressOf RemoveAnStopandDeleteTdata)
                        DeleteTorrentThread.Start(x)
                        AppendLogLine(TimeStamp() & "Torrent : " & x.Torrent.Name & " se encuentra actualmente siendo eliminado, puede que no sea capaz de añadirlo ahora")
                    End If
                Else
                    TorrentListView.Items(TorrentListView.SelectedIndices(0)).Remove()
                    torrents.Remove(x)
                    FileIO.FileSystem.DeleteFile(getMTTFTorrentByName(x.Torrent.Name), FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)
                    Dim DeleteTorrentThread As New Thread(AddressOf RemoveAnStopandDeleteTdatawithoutaty)
                    DeleteTorrentThread.Start(x)
                    AppendLogLine(TimeStamp() & "Torrent : " & x.Torrent.Name & " se encuentra actualmente siendo eliminado, puede que no sea capaz de añadirlo ahora")
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Pauses only torrents that are downloading or seeding, and records their info hashes in
    ''' `tempPaused` so `StartPausedFromNetworkdown` can resume exactly those torrents.
    ''' </summary>
    Sub PauseActive()
        ' The list is cleared first, so calling this twice in a row forgets the torrents recorded
        ' by the first call.
        tempPaused.Clear()
        For Each x As TorrentManager In torrents

            ' Torrents in other states (stopped, already paused, hashing) are neither recorded nor
            ' touched, so resuming later does not start torrents the user had left idle.
            If x.State = TorrentState.Downloading Or x.State = TorrentState.Seeding Then
                tempPaused.Add(x.Torrent.InfoHash.ToString)
                x.Pause()
            End If
        Next
    End Sub
    ''' <summary>
    ''' Must follow `PauseActive`; it starts each recorded hash, then clears the list so a second
    ''' call starts nothing.
    ''' </summary>
    Sub StartPausedFromNetworkdown()
        For Each z As String In tempPaused
            GetTorrentObjectHandleByHash(z).Start()
        Next
        tempPaused.Clear()
    End Sub

    Private Sub ChangeColorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeColorToolStripMenuItem.Click
        Dim pieceColorDialog As New ColorDialog
        If pieceColorDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            PieceIndexView1.BrushColor = pieceColorDialog.Color
            SettingsManager.SetSettingStr("pivColor", ColorToString(pieceColorDialog.Color))
            ' The progress bar takes the inverse of the chosen color, since `Not` on each Byte
            ' channel gives 255 minus its value; for example, R=200, G=100, B=0 gives 55, 155,
            ' 255.
            Npb1.Color = Color.FromArgb(Not pieceColorDialog.Color.R, Not pieceColorDialog.Color.G, Not pieceColorDialog.Color.B)
        End If
        ' The dialog is disposed whether or not the user picked a color.
        pieceColorDialog.Dispose()
    End Sub

    ''' <summary>
    ''' Cancels the menu when no real label is selected ("none" or empty), so the label commands
    ''' never run without a label.
    ''' </summary>
    Private Sub labelListMenu_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles labelListMenu.Opening
        Dim selected As String = GetSelectedLabel()
        If selected = "none" Or selected = "" Then
            e.Cancel = True
            Exit Sub
        End If
        ' The first menu item doubles as a header that shows which label the commands will act on.
        labelListMenu.Items(0).Text = ("Etiqueta actualmente seleccionada: " & selected)
    End Sub

    ''' <summary>
    ''' The label commands below skip any hash from `LabelManager` that no longer maps to a loaded
    ''' torrent (the handle comes back as Nothing).
    ''' </summary>
    Private Sub StartAllWithThisLabelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartAllWithThisLabelToolStripMenuItem.Click
        For Each hash As String In LabelManager.GetTorrentsHashesByLabel(GetSelectedLabel)
            Dim handle As TorrentManager = GetTorrentObjectHandleByHash(hash)
            If handle IsNot Nothing Then handle.Start()
        Next
    End Sub

    Private Sub PauseAllWithThisLabelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PauseAllWithThisLabelToolStripMenuItem.Click
        For Each hash As String In LabelManager.GetTorrentsHashesByLabel(GetSelectedLabel)
            Dim handle As TorrentManager = GetTorrentObjectHandleByHash(hash)
            If handle IsNot Nothing Then handle.Pause()
        Next
    End Sub

    Private Sub StopAllWithThisLabelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopAllWithThisLabelToolStripMenuItem.Click
        For Each hash As String In LabelManager.GetTorrentsHashesByLabel(GetSelectedLabel)
            Dim handle As TorrentManager = GetTorrentObjectHandleByHash(hash)
            If handle IsNot Nothing Then handle.ForceStop()
        Next
    End Sub

    ''' <summary>
    ''' Copies the names of the label's loaded torrents to the clipboard, one per line, built by
    ''' `ArrayToLines`.
    ''' </summary>
    Private Sub CopyTorrentsNameWithThisLabelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyTorrentsNameWithThisLabelToolStripMenuItem.Click
        Dim names As New List(Of String)

        For Each hash As String In LabelManager.GetTorrentsHashesByLabel(GetSelectedLabel)
            Dim Obj As TorrentManager = GetTorrentObjectHandleByHash(hash)
            If Obj IsNot Nothing Then names.Add(Obj.Torrent.Name)
        Next

        Clipboard.SetText(ArrayToLines(names.ToArray, True))
        names.Clear()
    End Sub

    ''' <summary>
    ''' Same as above, but each line is "name , infohash".
    ''' </summary>
    Private Sub CopyTorrentsNamesAndHashWithThisLabelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyTorrentsNamesAndHashWithThisLabelToolStripMenuItem.Click
        Dim names As New List(Of String)

        For Each hash As String In LabelManager.GetTorrentsHashesByLabel(GetSelectedLabel)
            Dim Obj As TorrentManager = GetTorrentObjectHandleByHash(hash)
            If Obj IsNot Nothing Then names.Add(Obj.Torrent.Name & " , " & Obj.Torrent.InfoHash.ToString)
        Next

        Clipboard.SetText(ArrayToLines(names.ToArray, True))
        names.Clear()
    End Sub

    ''' <summary>
    ''' Removes every loaded torrent carrying the selected label from the list without deleting its
    ''' data; the row is found by matching its Tag to the hash.
    ''' </summary>
    Private Sub OnlyFromListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OnlyFromListToolStripMenuItem.Click
        For Each hash As String In LabelManager.GetTorrentsHashesByLabel(GetSelectedLabel)
            Dim handle As TorrentManager = GetTorrentObjectHandleByHash(hash)
            If handle IsNot Nothing Then
                If SettingsManager.GetSettingBool("confirmRemoval") Then
                    If MsgBox("¿ Deseas eliminarlo " & handle.Torrent.Name & " ? ", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        ' `First` throws when no row has this hash in its Tag, so each loaded
                        ' torrent under the label is expected to have a row in the list.
                        TorrentListView.Items.Cast(Of ListViewItem).First(Function(row) row.Tag = hash).Remove()
                        torrents.Remove(handle)
                        FileIO.FileSystem.DeleteFile(getMTTFTorrentByName(handle.Torrent.Name), FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)
                        ' Both branches here start `RemoveAnStopwithoutaty` as the worker.
                        Dim DeleteTorrentThread As New Thread(AddressOf RemoveAnStopwithoutaty)
                        DeleteTorrentThread.Start(handle)
                        AppendLogLine(TimeStamp() & "Torrent : " & handle.Torrent.Name & " se encuentra actualmente siendo eliminado, puede que no sea capaz de añadirlo ahora")
                    End If
                Else
                    TorrentListView.Items.Cast(Of ListViewItem).First(Function(row) row.Tag = hash).Remove()
                    torrents.Remove(handle)
                    FileIO.FileSystem.DeleteFile(getMTTFTorrentByName(handle.Torrent.Name), FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)
                    Dim DeleteTorrentThread As New Thread(AddressOf RemoveAnStopwithoutaty)
                    DeleteTorrentThread.Start(handle)
                    AppendLogLine(TimeStamp() & "Torrent : " & handle.Torrent.Name & " se encuentra actualmente siendo eliminado, puede que no sea capaz de añadirlo ahora")
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Like the label removal above, but the workers also remove the torrent's data:
    ''' `RemoveAnStopandDeleteTdata` after confirmation, and the `withoutaty` variant otherwise.
    ''' </summary>
    Private Sub AlsoWithDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlsoWithDataToolStripMenuItem.Click
        For Each hash As String In LabelManager.GetTorrentsHashesByLabel(GetSelectedLabel)
            Dim handle As TorrentManager = GetTorrentObjectHandleByHash(hash)
            If handle IsNot Nothing Then
                If SettingsManager.GetSettingBool("confirmRemoval") Then
                    If MsgBox("¿ Deseas realmente eliminarlo " & handle.Torrent.Name & " ? ", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        TorrentListView.Items.Cast(Of ListViewItem).First(Function(row) row.Tag = hash).Remove()
                        torrents.Remove(handle)
                        FileIO.FileSystem.DeleteFile(getMTTFTorrentByName(handle.Torrent.Name), FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)
                        Dim DeleteTorrentThread As New Thread(AddressOf RemoveAnStopandDeleteTdata)
                        DeleteTorrentThread.Start(handle)
                        AppendLogLine(TimeStamp() & "Torrent : " & handle.Torrent.Name & " se encuentra actualmente siendo eliminado, puede que no sea capaz de añadirlo ahora")
                    End If
                Else
                    TorrentListView.Items.Cast(Of ListViewItem).First(Function(row) row.Tag = hash).Remove()
                    torrents.Remove(handle)
                    FileIO.FileSystem.DeleteFile(getMTTFTorrentByName(handle.Torrent.Name), FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)
                    Dim DeleteTorrentThread As New Thread(AddressOf RemoveAnStopandDeleteTdatawithoutaty)
                    DeleteTorrentThread.Start(handle)
                    AppendLogLine(TimeStamp() & "Torrent : " & handle.Torrent.Name & " se encuentra actualmente siendo eliminado, puede que no sea capaz de añadirlo ahora")
                End If
            End If
        Next
    End Sub


    ''' <summary>
    ''' Copies the menu's check state into `showFileLoc`, clears the piece view so it is drawn again
    ''' in the new mode, and persists the choice.
    ''' </summary>
    Private Sub ShowFilesLocationsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowFilesLocationsToolStripMenuItem.Click
        showFileLoc = ShowFilesLocationsToolStripMenuItem.Checked
        PieceIndexView1.Empty()
        SettingsManager.SetSettingBool("showFileLoc", showFileLoc)
    End Sub

    ''' <summary>
    ''' `FilesListView.Tag` is the hash of the torrent whose files are listed; the first column of
    ''' the first selected row identifies the file passed to `GetFileHandle`.
    ''' </summary>
    Private Sub GetInfoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetInfoToolStripMenuItem.Click
        Dim Inf As New TFileInfo(New TFH(GetTorrentObjectHandleByHash(FilesListView.Tag), GetFileHandle(FilesListView.SelectedItems(0).SubItems(0).Text, FilesListView.Tag)))
        Inf.Show()
    End Sub

    ''' <summary>
    ''' Opens the first selected file's first-column text through the shell's default handler; any
    ''' failure, such as a missing file or no selection, is silently ignored.
    ''' </summary>
    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        Try
            Process.Start(FilesListView.SelectedItems(0).SubItems(0).Text)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Builds the file map from the first selected torrent's file list and its total piece count,
    ''' so the map can place each file within the piece range.
    ''' </summary>
    Private Sub ShowFilesMapToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowFilesMapToolStripMenuItem1.Click
        Dim manager As TorrentManager = GetTorrentObjectHandleByHash(TorrentListView.Items(TorrentListView.SelectedIndices(0)).Tag)
        Dim ShowFiles As New FileMap(manager.Torrent.Files, manager.Torrent.Pieces.Count)
        ShowFiles.Show()
    End Sub



End Class
