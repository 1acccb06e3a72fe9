Imports System.IO
Imports System.Threading
Imports MonoTorrent.Client

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Called from worker threads too; the Log tab shows the list on the next tick.
    ''' </summary>
    Public Sub AppendLogLine(ByVal line As String)
        SyncLock logs
            logs.Add(line)
        End SyncLock
    End Sub

    ''' <summary>
    ''' Shows the text in a balloon over the tray icon.
    ''' </summary>
    Public Sub Notify(ByVal text As String)
        NotifyIcon1.ShowBalloonTip(5000, "BShare", text, ToolTipIcon.Info)
    End Sub

    ''' <summary>
    ''' Puts the view options saved by the menus back in place.
    ''' </summary>
    Public Sub LoadMiscSettings()
        showFileLoc = SettingsManager.GetSettingBool("showFileLoc")
        ShowFilesLocationsToolStripMenuItem.Checked = showFileLoc
        ShowDetailsToolStripMenuItem.Checked = SettingsManager.GetSettingBool("viewDetailsChecked")
        SetTabsVisibility(ShowDetailsToolStripMenuItem.Checked)
        SearchInTorrentsToolStripMenuItem.Checked = SettingsManager.GetSettingBool("search1")
        SearchInTorrentFilesToolStripMenuItem.Checked = SettingsManager.GetSettingBool("search2")
        ' The bar takes the inverse of the piece colour, as ChangeColorToolStripMenuItem does.
        If SettingsManager.GetSettingStr("pivColor") <> "" Then
            Dim c As Color = StringToColor(SettingsManager.GetSettingStr("pivColor"))
            PieceIndexView1.BrushColor = c
            Npb1.Color = Color.FromArgb(Not c.R, Not c.G, Not c.B)
        End If
        ' Mono sizes a ToolStripTextBox by its text, down to nothing when empty; the minimum size
        ' gives the search box back its designed width.
        ToolStripTextBox1.TextBox.MinimumSize = New Size(200, 0)
        ReArrangeMenu()
    End Sub

    ''' <summary>
    ''' Reads the row colours UpdateTorrentItem paints with.
    ''' </summary>
    Public Sub LoadColors()
        TSColor = StringToColor(SettingsManager.GetSettingStr("TSColor"))
        HBColor = StringToColor(SettingsManager.GetSettingStr("HBColor"))
        HLColor = StringToColor(SettingsManager.GetSettingStr("HLColor"))
    End Sub

    ''' <summary>
    ''' Orders ToolStrip1 by the names in the "menuOrder" setting; "|" puts a separator. Unknown
    ''' names are skipped, and items the order doesn't name are taken out.
    ''' </summary>
    Public Sub ReArrangeMenu()
        Dim byName As New Dictionary(Of String, ToolStripItem) From {
            {"Menu", ToolStripSplitButton1}, {"FeedButton", ToolStripSplitButton2},
            {"SeachTextBox", ToolStripTextBox1}, {"SearchButton", ToolStripSplitButton3},
            {"PauseStartButton", ToolStripButton4}, {"StopButton", ToolStripButton2},
            {"TorrentDown", ToolStripButton6}, {"TorrentUP", ToolStripButton7}}
        ' Under Mono a ToolStripTextBox fails when it paints after leaving its ToolStrip, so the
        ' search box stays and the other items are taken out and put back around it.
        For Each item As ToolStripItem In ToolStrip1.Items.Cast(Of ToolStripItem).ToArray
            If item IsNot ToolStripTextBox1 Then ToolStrip1.Items.Remove(item)
        Next
        Dim index As Integer = 0
        For Each name As String In SettingsManager.GetSettingStr("menuOrder").Split(";")
            If name = "|" Then
                ToolStrip1.Items.Insert(index, New ToolStripSeparator)
                index += 1
            ElseIf byName.ContainsKey(name) Then
                If byName(name) IsNot ToolStripTextBox1 Then ToolStrip1.Items.Insert(index, byName(name))
                index += 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' Swaps the row's place in the list with the row above, through the index in the first
    ''' column that the sorted list orders by. The first row stays where it is.
    ''' </summary>
    Public Sub move_torrent_up(ByVal lvi As ListViewItem)
        If lvi.Index < 1 Then Exit Sub
        Dim above As ListViewItem = TorrentListView.Items(lvi.Index - 1)
        Dim index As String = above.Text
        above.Text = lvi.Text
        lvi.Text = index
        TorrentListView.Sort()
        SaveTmanagerState(GetTorrentObjectHandleByHash(lvi.Tag))
        SaveTmanagerState(GetTorrentObjectHandleByHash(above.Tag))
    End Sub

    ''' <summary>
    ''' The torrent's copy in mttf, found by the name inside the file; "" when there is none.
    ''' </summary>
    Public Function getMTTFTorrentByName(ByVal name As String) As String
        For Each f As FileInfo In New DirectoryInfo(myTemporaryTorrentFolder).GetFiles
            Try
                If MonoTorrent.Common.Torrent.Load(f.FullName).Name = name Then Return f.FullName
            Catch ex As Exception
            End Try
        Next
        Return ""
    End Function

    Sub RemoveAnStop(ByVal t As TorrentManager)
        RemoveAnStopwithoutaty(t)
        Notify("'" & t.Torrent.Name & "' eliminado.")
    End Sub

    ''' <summary>
    ''' Stops and unregisters the torrent and drops its saved state. beingRemoved holds its hash
    ''' meanwhile, so LoadTorrent refuses to add it again.
    ''' </summary>
    Sub RemoveAnStopwithoutaty(ByVal t As TorrentManager)
        Dim hex As String = t.InfoHash.ToHex
        beingRemoved.Add(hex)
        t.Stop()
        While t.State <> MonoTorrent.Common.TorrentState.Stopped
            Thread.Sleep(100)
        End While
        engine.Unregister(t)
        ' The label tree counts come from LabelManager, which the UI timer reads.
        Me.Invoke(Sub()
                      For Each label As String In LabelManager.GetTorrentLabels(t.Torrent.InfoHash.ToString).ToArray
                          LabelManager.RemoveLabelForTorrent(t.Torrent.InfoHash.ToString, label)
                      Next
                  End Sub)
        If Directory.Exists(basedire & "\" & hex) Then Directory.Delete(basedire & "\" & hex, True)
        AppendLogLine(TimeStamp() & "Torrent : " & t.Torrent.Name & " eliminado.")
        beingRemoved.Remove(hex)
    End Sub

    Sub RemoveAnStopandDeleteTdata(ByVal t As TorrentManager)
        RemoveAnStopandDeleteTdatawithoutaty(t)
        Notify("'" & t.Torrent.Name & "' y sus datos eliminados.")
    End Sub

    ''' <summary>
    ''' As RemoveAnStopwithoutaty, then deletes the torrent's files and its save folder once
    ''' nothing else is left in it.
    ''' </summary>
    Sub RemoveAnStopandDeleteTdatawithoutaty(ByVal t As TorrentManager)
        RemoveAnStopwithoutaty(t)
        For Each f As MonoTorrent.Common.TorrentFile In t.Torrent.Files
            If File.Exists(f.FullPath) Then File.Delete(f.FullPath)
        Next
        If Directory.Exists(t.SavePath) AndAlso Directory.GetFiles(t.SavePath, "*", SearchOption.AllDirectories).Length = 0 Then
            Directory.Delete(t.SavePath, True)
        End If
    End Sub

    ''' <summary>
    ''' Announces one torrent to all its trackers, off the UI thread.
    ''' </summary>
    Sub AnnounceOne(ByVal t As TorrentManager)
        AnnounceAll(t)
    End Sub

    Private Sub StartToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartToolStripMenuItem.Click
        For Each item As ListViewItem In TorrentListView.SelectedItems
            GetTorrentObjectHandleByHash(item.Tag).Start()
        Next
    End Sub

    Private Sub OpenFolderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenFolderToolStripMenuItem.Click
        ' Like the Files tab's Abrir, a failure to open the folder is ignored.
        Try
            Process.Start(GetTorrentObjectHandleByHash(TorrentListView.SelectedItems(0).Tag).SavePath)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub RecheckToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecheckToolStripMenuItem.Click
        Dim t As TorrentManager = GetTorrentObjectHandleByHash(TorrentListView.SelectedItems(0).Tag)
        t.ForceStop()
        t.HashCheck(True)
    End Sub

    Private Sub AnnounceAllToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnnounceAllToolStripMenuItem1.Click
        TrackerAnnouncer_Tick(sender, e)
    End Sub

    Private Sub CopyURLToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyURLToolStripMenuItem.Click
        Dim urls As New List(Of String)
        For Each lvi As ListViewItem In TrackersListView.SelectedItems
            urls.Add(lvi.Text)
        Next
        If urls.Count > 0 Then Clipboard.SetText(ArrayToLines(urls.ToArray, True))
    End Sub

    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        ' Moving a row down is moving the row below it up. The last row stays where it is.
        If TorrentListView.SelectedItems.Count = 0 Then Exit Sub
        Dim below As Integer = TorrentListView.SelectedItems(0).Index + 1
        If below < TorrentListView.Items.Count Then move_torrent_up(TorrentListView.Items(below))
    End Sub

    Private Sub SetDownloadLimitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetDownloadLimitToolStripMenuItem.Click
        Dim ask As New FastRequest("Límite global de descarga (KiB/s, 0 = sin límite)", SettingsManager.GetSettingInt("MaxDLSpeed"))
        If ask.ShowDialog = Windows.Forms.DialogResult.OK Then
            SettingsManager.SetSettingInt("MaxDLSpeed", CInt(ask.data))
            engine.Settings.GlobalMaxDownloadSpeed = CInt(ask.data) * 1024
        End If
    End Sub

    Private Sub SetUploadLimitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetUploadLimitToolStripMenuItem.Click
        Dim ask As New FastRequest("Límite global de subida (KiB/s, 0 = sin límite)", SettingsManager.GetSettingInt("MaxUPSpeed"))
        If ask.ShowDialog = Windows.Forms.DialogResult.OK Then
            SettingsManager.SetSettingInt("MaxUPSpeed", CInt(ask.data))
            engine.Settings.GlobalMaxUploadSpeed = CInt(ask.data) * 1024
        End If
    End Sub

    ''' <summary>
    ''' UI_Updater_Tick runs this timer while a torrent is active.
    ''' </summary>
    Private Sub DhtAnnoucer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DhtAnnoucer.Tick
        For Each t As TorrentManager In torrents
            If t.State = MonoTorrent.Common.TorrentState.Downloading Or t.State = MonoTorrent.Common.TorrentState.Seeding Then
                engine.DhtEngine.Announce(t.InfoHash, SettingsManager.GetSettingInt("port"))
            End If
        Next
    End Sub

    ''' <summary>
    ''' The detail tabs are filled for the selected torrent on the next tick; clearing them here
    ''' keeps the last torrent's trackers, files and peers from staying when another is selected.
    ''' </summary>
    Private Sub TorrentListView_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TorrentListView.SelectedIndexChanged
        CleanUI()
    End Sub

    ''' <summary>
    ''' Brings back the window Form1_FormClosing hid to the tray.
    ''' </summary>
    Private Sub NotifyIcon1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NotifyIcon1.DoubleClick
        Me.Show()
        Me.WindowState = FormWindowState.Normal
        Me.Activate()
    End Sub

End Class
