' A search window over the torrents held in Form1.torrents. Search matches the text against
' torrent names, the file names inside each torrent, or both, and appends the hits to two lists
' with running counts. LoadResults then adds one ListView1 row per hit, tagged "t" or "f"; the tag
' decides which context-menu entries appear. Menu handlers turn the selected row's text back into
' a result by scanning the lists again: torrent name in column 1, file full path in column 2. The
' actions themselves run on the manager that Form1 returns for the result's info hash.
Imports MonoTorrent.Client
Imports MonoTorrent.Common
Imports System.IO

Public Class Searcher
    ''' <summary>
    ''' Search runs only after InitializeComponent because it writes to the checkboxes, labels and
    ''' ListView1, which must already exist.
    ''' </summary>
    Sub New(value As String, searchName As Boolean, searchFiles As Boolean)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Search(value, searchName, searchFiles)

    End Sub
    ''' <summary>
    ''' Torrents whose name matched, in Form1.torrents order; Get_Torrent scans this list by name.
    ''' </summary>
    Dim founded As New List(Of MonoTorrent.Client.TorrentManager)
    ''' <summary>
    ''' File hits, each pairing the owning manager with the matched file; Get_File scans this list
    ''' by full path.
    ''' </summary>
    Dim founded_files As New List(Of TFH)
    ''' <summary>
    ''' Both counts change only next to an Add on their list and are zeroed next to Clear in Reset,
    ''' so each equals its list's length.
    ''' </summary>
    Dim founded_torrents_count As Integer
    Dim founded_files_count As Integer
    Dim search_string As String = ""
    ''' <summary>
    ''' The two flags are checked independently, so with both set a torrent can give a torrent row
    ''' and several file rows; with neither set nothing is added, yet the labels are still
    ''' refreshed. Results are appended, never cleared here, so callers must Reset first.
    ''' </summary>
    Sub Search(v As String, SN As Boolean, SF As Boolean)
        search_string = v
        If SN = True Then
            SearchNames(v)

        End If

        If SF = True Then
            SearchFiles(v)

        End If
        ' The checkboxes mirror the flags so that Button1 reruns the search with the same choices.
        CheckBox1.Checked = SN
        CheckBox2.Checked = SF
        LoadResults()

    End Sub
    ''' <summary>
    ''' Clears results, counts and rows together, keeping the counts equal to the list lengths.
    ''' </summary>
    Sub Reset()
        founded.Clear()
        founded_files.Clear()
        founded_files_count = 0
        founded_torrents_count = 0
        ListView1.Items.Clear()


    End Sub

    ''' <summary>
    ''' Only the last path segment is tested, so folder names never match; "part1" matches
    ''' "Series\movie.part1.mkv". String.Contains is case-sensitive, and an empty search string
    ''' matches every file.
    ''' </summary>
    Sub SearchFiles(s As String)
        For Each item As MonoTorrent.Client.TorrentManager In Form1.torrents
            For Each f As TorrentFile In item.Torrent.Files

                If GetFileName(f.FullPath).Contains(s) Then
                    founded_files.Add(New TFH(item, f))
                    founded_files_count += 1

                End If

            Next
        Next

    End Sub
    ''' <summary>
    ''' Rows are appended to whatever ListView1 already holds. Because + binds tighter than &amp;,
    ''' the counts are summed first: 2 torrent hits and 3 file hits show "Resultados totales: 5".
    ''' </summary>
    Sub LoadResults()
        Total.Text = "Resultados totales: " & founded_files_count + founded_torrents_count
        GroupBox1.Text = "Mostrando resultados para: " & search_string
        T_V.Text = search_string
        For Each t In founded
            Dim lv As New ListViewItem()
            lv.Tag = "t"
            lv.Text = "Torrent"
            lv.SubItems.Add(New ListViewItem.ListViewSubItem(lv, t.Torrent.Name))
            ' Column 2 of a torrent row carries a text prefix, so it never equals a file path;
            ' only file rows are meant for Get_File.
            lv.SubItems.Add(New ListViewItem.ListViewSubItem(lv, "Grabado en: " & t.SavePath))
            ListView1.Items.Add(lv)
        Next

        For Each f As TFH In founded_files
            Dim lv As New ListViewItem()
            lv.Tag = "f"
            lv.Text = "File"
            lv.SubItems.Add(New ListViewItem.ListViewSubItem(lv, f.Torrent.Torrent.Name))
            ' Column 2 of a file row holds the exact FullPath, which Get_File later compares for
            ' equality.
            lv.SubItems.Add(New ListViewItem.ListViewSubItem(lv, f.File.FullPath))

            ListView1.Items.Add(lv)

        Next
    End Sub

    ''' <summary>
    ''' Case-sensitive substring match on the torrent name; an empty string selects every torrent.
    ''' </summary>
    Sub SearchNames(s As String)
        For Each Item As MonoTorrent.Client.TorrentManager In Form1.torrents
            If Item.Torrent.Name.Contains(s) Then
                founded_torrents_count += 1
                founded.Add(Item)


            End If

        Next

    End Sub
    ''' <summary>
    ''' Tries FileInfo first; if that throws, the fallback splits on backslashes. A trailing
    ''' backslash leaves an empty last element, so "a\b\" splits into "a","b","" and yields "b".
    ''' </summary>
    Function GetFileName(p As String) As String
        Try
            Return FileIO.FileSystem.GetFileInfo(p).Name
        Catch ex As Exception
            Dim splitted As String()
            Dim rs As String
            splitted = p.Split("\")

            If splitted.ElementAt(splitted.Count - 1) = "" Then
                rs = splitted.ElementAt(splitted.Count - 2)
            Else
                rs = splitted.ElementAt(splitted.Count - 1)
            End If
            ' Like the GetFileInfo branch, this keeps the whole name, e.g. "movie.part1.mkv".
            Return rs
        End Try

    End Function

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reset comes first because Search only appends to the lists and rows.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Reset()
        Search(T_V.Text, CheckBox1.Checked, CheckBox2.Checked)
    End Sub

    ''' <summary>
    ''' With nothing selected, SelectedIndices(0) throws and the menu is cancelled. An unknown tag
    ''' cancels it too. Otherwise, only the entries that suit a torrent row or a file row are shown.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

        Try
            Dim select_item = ListView1.Items.Item(ListView1.SelectedIndices(0))
            If select_item.Tag = "t" Then
                OpenSaveFolderToolStripMenuItem.Visible = False
                CopyFullPathToolStripMenuItem.Visible = False
                GetInfoToolStripMenuItem.Visible = False
                SetPriorityToolStripMenuItem.Visible = False
                ActionsToolStripMenuItem.Visible = True
                CopyNameToolStripMenuItem.Visible = True
                CopyHashToolStripMenuItem.Visible = True
                GetInfoToolStripMenuItem1.Visible = True
                EditSettingsToolStripMenuItem.Visible = True

            ElseIf select_item.Tag = "f" Then
                OpenSaveFolderToolStripMenuItem.Visible = True
                CopyFullPathToolStripMenuItem.Visible = True
                GetInfoToolStripMenuItem.Visible = True
                SetPriorityToolStripMenuItem.Visible = True
                ActionsToolStripMenuItem.Visible = False
                CopyNameToolStripMenuItem.Visible = False
                CopyHashToolStripMenuItem.Visible = False
                GetInfoToolStripMenuItem1.Visible = False
                EditSettingsToolStripMenuItem.Visible = False
            Else
                e.Cancel = True
            End If
        Catch ex As Exception
            e.Cancel = True
        End Try
    End Sub


    Private Sub OpenSaveFolderToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles OpenSaveFolderToolStripMenuItem.Click
        ' Maps the row's full path back to its result and opens that torrent's save folder in
        ' Explorer.
        Dim lv = ListView1.Items.Item(ListView1.SelectedIndices(0)).SubItems.Item(2).Text
        System.Diagnostics.Process.Start("explorer.exe", Get_File(lv).Torrent.SavePath)
    End Sub
    ''' <summary>
    ''' Returns the first result whose FullPath equals p exactly, or Nothing. If two torrents hold
    ''' the same path, the one added earlier wins.
    ''' </summary>
    Function Get_File(p As String) As TFH
        For Each item As TFH In Me.founded_files
            If item.File.FullPath = p Then
                Return item

            End If

        Next
        Return Nothing


    End Function
    ''' <summary>
    ''' Returns the first matching torrent by exact name, or Nothing. Torrents that share a name
    ''' resolve to the earliest match.
    ''' </summary>
    Function Get_Torrent(name As String) As TorrentManager
        For Each item In Me.founded
            If item.Torrent.Name = name Then
                Return item

            End If
        Next
        Return Nothing

    End Function


    Private Sub CopyFullPathToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CopyFullPathToolStripMenuItem.Click
        Dim lv = ListView1.Items.Item(ListView1.SelectedIndices(0)).SubItems.Item(2).Text
        Dim f = Get_File(lv)
        Clipboard.SetText(f.File.FullPath)
    End Sub

    ''' <summary>
    ''' Finds the live manager by info hash, then sets High on every file in it whose FullPath
    ''' equals the selected one. Normal, Low and DontDownload follow the same steps.
    ''' </summary>
    Private Sub HighToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles HighToolStripMenuItem.Click

        Dim lv = ListView1.Items.Item(ListView1.SelectedIndices(0)).SubItems.Item(2).Text
        Dim file As TFH = Me.Get_File(lv)

        Dim t = Form1.GetTorrentObjectHandleByHash(file.Torrent.Torrent.InfoHash.ToString)

        For Each ff In t.Torrent.Files
            If file.File.FullPath = ff.FullPath Then
                ff.Priority = Priority.High

            End If
        Next
    End Sub

    ''' <summary>
    ''' Same lookup as the High handler; sets Normal priority.
    ''' </summary>
    Private Sub NormalToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles NormalToolStripMenuItem.Click

        Dim lv = ListView1.Items.Item(ListView1.SelectedIndices(0)).SubItems.Item(2).Text
        Dim file As TFH = Me.Get_File(lv)

        Dim t = Form1.GetTorrentObjectHandleByHash(file.Torrent.Torrent.InfoHash.ToString)

        For Each ff In t.Torrent.Files
            If file.File.FullPath = ff.FullPath Then
                ff.Priority = Priority.Normal

            End If
        Next
    End Sub

    ''' <summary>
    ''' Same lookup as the High handler; sets Low priority.
    ''' </summary>
    Private Sub LowToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles LowToolStripMenuItem.Click

        Dim lv = ListView1.Items.Item(ListView1.SelectedIndices(0)).SubItems.Item(2).Text
        Dim file As TFH = Me.Get_File(lv)

        Dim t = Form1.GetTorrentObjectHandleByHash(file.Torrent.Torrent.InfoHash.ToString)

        For Each ff In t.Torrent.Files
            If file.File.FullPath = ff.FullPath Then
                ff.Priority = Priority.Low

            End If
        Next
    End Sub

    ''' <summary>
    ''' Same lookup as the High handler; marks the matching files as not to be downloaded.
    ''' </summary>
    Private Sub DontDownloadToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DontDownloadToolStripMenuItem.Click

        Dim lv = ListView1.Items.Item(ListView1.SelectedIndices(0)).SubItems.Item(2).Text
        Dim file As TFH = Me.Get_File(lv)

        Dim t = Form1.GetTorrentObjectHandleByHash(file.Torrent.Torrent.InfoHash.ToString)

        For Each ff In t.Torrent.Files
            If file.File.FullPath = ff.FullPath Then
                ff.Priority = Priority.DoNotDownload

            End If
        Next
    End Sub

    ''' <summary>
    ''' Modal: the search window waits until the file info dialog closes.
    ''' </summary>
    Private Sub GetInfoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles GetInfoToolStripMenuItem.Click
        Dim lv = ListView1.Items.Item(ListView1.SelectedIndices(0)).SubItems.Item(2).Text
        Dim tfi As New TFileInfo(Me.Get_File(lv))
        tfi.ShowDialog()
    End Sub

    Private Sub StartPauseToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles StartPauseToolStripMenuItem.Click
        ' Torrent actions read column 1, the torrent name, and resolve it through Get_Torrent and
        ' then the info hash.
        Dim lv = ListView1.Items.Item(ListView1.SelectedIndices(0)).SubItems.Item(1).Text
        Dim tor = Get_Torrent(lv)
        Dim t As TorrentManager = Form1.GetTorrentObjectHandleByHash(tor.Torrent.InfoHash.ToString)
        Form1.ToggleStartPause(t)

    End Sub

    Private Sub StopToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles StopToolStripMenuItem.Click
        Dim lv = ListView1.Items.Item(ListView1.SelectedIndices(0)).SubItems.Item(1).Text
        Dim tor = Get_Torrent(lv)
        Dim t As TorrentManager = Form1.GetTorrentObjectHandleByHash(tor.Torrent.InfoHash.ToString)
        ' Stops the manager Form1 returns, not the stored result object.
        t.Stop()

    End Sub

    Private Sub CopyNameToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CopyNameToolStripMenuItem.Click
        Dim lv = ListView1.Items.Item(ListView1.SelectedIndices(0)).SubItems.Item(1).Text

        Dim tor = Get_Torrent(lv)
        Dim t As TorrentManager = Form1.GetTorrentObjectHandleByHash(tor.Torrent.InfoHash.ToString)

        Clipboard.SetText(t.Torrent.Name)

    End Sub

    Private Sub CopyHashToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CopyHashToolStripMenuItem.Click
        Dim lv = ListView1.Items.Item(ListView1.SelectedIndices(0)).SubItems.Item(1).Text

        Dim tor = Get_Torrent(lv)
        Dim t As TorrentManager = Form1.GetTorrentObjectHandleByHash(tor.Torrent.InfoHash.ToString)

        ' Copies the hash as hexadecimal text.
        Clipboard.SetText(t.Torrent.InfoHash.ToHex)
    End Sub

    Private Sub GetInfoToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles GetInfoToolStripMenuItem1.Click
        Dim lv = ListView1.Items.Item(ListView1.SelectedIndices(0)).SubItems.Item(1).Text
        Dim tor = Get_Torrent(lv)
        Dim t As TorrentManager = Form1.GetTorrentObjectHandleByHash(tor.Torrent.InfoHash.ToString)
        Dim tinfo As New TorrentInfo(t)
        ' Shown modelessly, unlike the file info dialog, so several can stay open.
        tinfo.Show()
    End Sub

    Private Sub EditSettingsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EditSettingsToolStripMenuItem.Click
        Dim lv = ListView1.Items.Item(ListView1.SelectedIndices(0)).SubItems.Item(1).Text
        Dim tor = Get_Torrent(lv)
        Dim t As TorrentManager = Form1.GetTorrentObjectHandleByHash(tor.Torrent.InfoHash.ToString)
        ' The editor is pre-filled with the manager's current settings.
        Dim ts As New TorrentSettingsEditor(
            t.Settings.UploadSlots,
            t.Settings.MaxUploadSpeed,
            t.Settings.MaxDownloadSpeed,
            t.Settings.MaxConnections,
            t.Settings.EnablePeerExchange,
            t.Settings.InitialSeedingEnabled,
            t.Settings.UseDht)

        ' Settings change only on OK; any other result leaves them untouched.
        If (ts.ShowDialog() = DialogResult.OK) Then
            With t.Settings
                .UseDht = ts.dht.Checked
                .UploadSlots = CInt(ts.maxUploadSlots.Text)
                ' CInt throws on non-numeric text; the speed fields are scaled by 1024, so 50 is
                ' stored as 51200.
                .MaxUploadSpeed = (CInt(ts.MaxUP.Text) * 1024)
                .MaxDownloadSpeed = (CInt(ts.MaxDL.Text) * 1024)
                .MaxConnections = CInt(ts.MaximumConnections.Text)
                .EnablePeerExchange = ts.pex.Checked
                .InitialSeedingEnabled = ts.initseed.Checked

            End With
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        ts.Dispose()
    End Sub

    Private Sub Searcher_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
