' Refreshes the main window on each timer tick. It first adds queued torrent rows, then walks the
' torrents in row order. On that walk it stops torrents past the allowed running count, refreshes
' each row and fills the detail tabs for a single selected torrent. It then recounts labels and
' state filters, updates the title and tray text, and starts or stops DHT announcing. The tracker,
' file and peer lists keep in their Tag the info hash of the torrent they show, and the tick
' compares that Tag to decide between refreshing the rows in place and loading them again. Helper
' functions key peer rows by PeerID and read label names back from "name(count)" node texts.
Imports System.Threading
Imports MonoTorrent
Imports MonoTorrent.Common
Imports MonoTorrent.Client
Imports MonoTorrent.Client.Encryption
Imports System.IO
Imports MonoTorrent.Dht
Imports MonoTorrent.Dht.Listeners
Imports System.Web
Imports MonoTorrent.BEncoding

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    Private Sub UI_Updater_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UI_Updater.Tick



        'Add torrent from daemon if exist
        If tempListOfTLVI.Count > 0 Then
            ' Queued rows in tempListOfTLVI are added before the torrent walk, so the rest of this
            ' tick runs with them already in the list.
            AddItemsInTLVIT()
        End If


        ' Counts Downloading or Seeding managers seen so far in row order. With maxTorrent 3 and
        ' five running rows 0..4, rows 3 and 4 bring the count to 4 and 5 and have index >= 3, so
        ' both are stopped; rows 0..2 keep running.
        Dim activeCount As Integer = 0

        ' One exception anywhere in the walk ends it for the remaining torrents this tick; the
        ' label, counter and DHT steps after the Catch still run.
        Try

        ' Torrents are visited in the order of their row numbers, so the first rows are the ones
        ' that keep running.
        For Each manager As TorrentManager In torrents.OrderBy(Function(t) getTorrentIndex(t.Torrent.InfoHash.ToString)).ToArray


            If manager.Torrent IsNot Nothing Then

                If manager.Complete = True Then
                    ' Called on every tick while the torrent is complete; the store read inside
                    ' NotifyTorrentFinished keeps the balloon to one showing per info hash.
                    Call NotifyTorrentFinished(manager)
                End If


                If manager.State = TorrentState.Downloading Or manager.State = TorrentState.Seeding Then
                    ' A torrent counted here may still be force-stopped just below in the same
                    ' tick, so it still counts toward the limit for the rows after it.
                    activeCount += 1
                End If

                'Activer l'auto stop quand k'' a trop de torrent en marche ....
                'verifier si le torrent n'est pas dans les n premiers
                If activeCount > maxTorrent And getTorrentIndex(manager.Torrent.InfoHash.ToString) >= maxTorrent Then
                    manager.ForceStop()
                End If

                ' Every row is refreshed, whatever the selection, before the detail panes are
                ' considered.
                UpdateTorrentItem(manager)


                If TorrentListView.SelectedItems.Count = 0 Or TorrentListView.SelectedItems.Count > 1 Then
                    ' With zero or several selected rows, CleanUI runs once for each manager
                    ' walked.
                    Call CleanUI()
                Else
                    ' Only the manager whose info hash matches the Tag of the single selected row
                    ' fills the detail tabs.
                    If TorrentListView.Items(TorrentListView.SelectedIndices(0)).Tag = manager.InfoHash.ToString Then
                        ' Tab 0 holds the general details and is filled only while visible.
                        If TabControl1.SelectedIndex = 0 Then


                            ' A limit of 0 means unlimited. Otherwise bytes per second are divided
                            ' by 1024 as a Double, so 51200 gives "50 KB/s" and 1500 gives
                            ' "1.46484375 KB/s".
                            If manager.Settings.MaxDownloadSpeed = 0 Then
                                H_LABEL_DOWNLOADLIMIT.Text = "Sin límite"
                            Else
                                H_LABEL_DOWNLOADLIMIT.Text = (manager.Settings.MaxDownloadSpeed / 1024) & " KB/s"
                            End If


                            H_LABEL_DOWNLOADSPEED.Text = FormatSizeString(manager.Monitor.DownloadSpeed) & "/s"
                            ' Downloaded is Size × Progress / 100, so a 200 MB torrent at 25%
                            ' shows 50 MB and 150 MB pending. Wasted is HashFails × PieceLength,
                            ' so 3 fails with 256 KB pieces show 768 KB.
                            H_LABEL_TOTALDOWNLOADED.Text = FormatSizeString(manager.Torrent.Size * manager.Progress / 100) & " (desaprovechado " & FormatSizeString(manager.HashFails * manager.Torrent.PieceLength) & "), " & FormatSizeString(manager.Torrent.Size - (manager.Torrent.Size * manager.Progress / 100)) & " pendientes."
                            ' Running time is measured from the stored first-added date, not from
                            ' the current session.
                            Dim i As TimeSpan = Now - GetTorrentFirstAdded(manager.Torrent.InfoHash.ToString)
                            H_UI_LABLELS_TOTALTIMERUNNING.Text = FormatTimeString(i.TotalSeconds)
                            i = Nothing

                            If manager.Settings.MaxUploadSpeed = 0 Then
                                H_LABEL_UPLOADLIMIT.Text = "Sin Límite"
                            Else
                                H_LABEL_UPLOADLIMIT.Text = (manager.Settings.MaxUploadSpeed / 1024) & " KB/s"
                            End If

                            H_LABEL_UPLOADSPEED.Text = FormatSizeString(manager.Monitor.UploadSpeed) & "/s"
                            ' Stored upload total plus what the monitor counted this session.
                            H_LABEL_TOTALUPLOADED.Text = FormatSizeString(GetTotalUploadedForATorrent(manager.Torrent.InfoHash.ToString) + manager.Monitor.DataBytesUploaded)

                            If manager.Progress = 100 Then
                                ' The completion time is looked up only once progress reaches
                                ' exactly 100.
                                H_LABEL_TCOMPLETEDON.Text = SetOrLoadCompletedTime(manager.Torrent.InfoHash.ToString)
                            Else
                                H_LABEL_TCOMPLETEDON.Text = "No completado"
                            End If

                            H_LABEL_COMMENT.Text = manager.Torrent.Comment
                            H_LABEL_NUMBER_OF_PIECES.Text = manager.Torrent.Pieces.Count & " x " & (manager.Torrent.PieceLength / 1024) & " KB (have " & manager.PiecesFinished.Count & "), wasted : " & manager.HashFails


                            ' Paths longer than 50 characters keep their first 50 characters plus
                            ' "...", so a 62-character path loses 12 characters.
                            If manager.SavePath.Length > 50 Then
                                H_LABEL_SAVE_FOLDER.Text = manager.SavePath.Remove(50, manager.SavePath.Length - 50) & "..."
                            Else
                                H_LABEL_SAVE_FOLDER.Text = manager.SavePath
                            End If

                            H_LABEL_TMADEBY.Text = manager.Torrent.CreatedBy
                            H_LABEL_SHARE_RATION.Text = FormatNiceNumbers(GetTotalUploadedForATorrent(manager.InfoHash.ToString) / manager.Torrent.Size)
                            H_LABEL_THASH.Text = manager.Torrent.InfoHash.ToHex
                            Dim addedOn As Date = GetTorrentFirstAdded(manager.Torrent.InfoHash.ToString)
                            H_LABEL_ADDEDON.Text = addedOn.ToShortDateString & " " & addedOn.ToShortTimeString
                            addedOn = Nothing


                            ' Fix truncates, so 99.9% shows as 99 and the bar reaches 100 only
                            ' when progress is exactly 100.
                            Dim progs As Integer = Fix(manager.Progress)
                            Npb1.Value = progs
                            H_PROGRESS_LABEL.Text = progs & " %"
                            progs = Nothing


                            ' The piece view's range is reset each tick to the torrent's piece
                            ' count, so piece indexes 0..Count-1 fit.
                            PieceIndexView1.Maximum = manager.Torrent.Pieces.Count

                            If manager.Complete = False Then

                                Try
                                    ' Any exception while reading finished pieces is swallowed and
                                    ' ends the marking for this tick only.
                                    For Each v As Integer In manager.PiecesFinished
                                        PieceIndexView1.AddPoint(v)
                                    Next
                                Catch x As Exception

                                End Try

                            Else

                                PieceIndexView1.FakeFill()
                                H_LABEL_NUMBER_OF_PIECES.Text = manager.Torrent.Pieces.Count & " x " & (manager.Torrent.PieceLength / 1024) & " KB (have all) , wasted : " & manager.HashFails

                            End If

                            ' When file locations are shown, each file's start and end pieces are
                            ' marked on top of the progress points.
                            If showFileLoc = True Then

                                For Each v As Integer In GetFilesIndexes(manager)
                                    PieceIndexView1.AddSubPoint(v)
                                Next

                            End If

                        End If



                    ' A matching Tag means the list already holds this torrent's trackers, and
                    ' their statuses are refreshed only while tab 1 is visible.
                    If TrackersListView.Tag = manager.Torrent.InfoHash.ToString Then

                        For Each stier As MonoTorrent.Client.Tracker.TrackerTier In manager.TrackerManager

                            If TabControl1.SelectedIndex = 1 Then

                                For Each tracker As MonoTorrent.Client.Tracker.Tracker In stier
                                    updateTracketListView(tracker.Status.ToString, tracker.Uri.ToString)

                                Next

                            End If

                        Next

                    Else

                        ' Otherwise every tracker of every tier is added, and the Tag is then set
                        ' so that later ticks take the refresh branch.
                        For Each tier As MonoTorrent.Client.Tracker.TrackerTier In manager.TrackerManager

                            For Each tracker As MonoTorrent.Client.Tracker.Tracker In tier
                                AddTrackerToTrackersListView(tracker.Uri.ToString, tracker.Status.ToString)
                            Next
                        Next

                        TrackersListView.Tag = manager.Torrent.InfoHash.ToString

                        If TrackersListView.Items.Count = 0 Then
                            Fastmessager.Text = " No trackers encontrados para " & manager.Torrent.Name & " torrent."
                        End If

                    End If


                    ' Refresh in place needs a matching Tag and more than one row.
                    ' updateFileListView receives the whole manager and is called once per file
                    ' while tab 3 is visible.
                    If FilesListView.Tag = manager.Torrent.InfoHash.ToString And FilesListView.Items.Count > 1 Then

                        If TabControl1.SelectedIndex = 3 Then

                            For Each file In manager.Torrent.Files
                                updateFileListView(manager)
                            Next

                        End If


                    Else

                        ' A reload happens here only when the Tag is empty; a Tag holding another
                        ' torrent's hash leaves the list as it is.
                        If FilesListView.Tag = "" Then
                            FilesListView.Items.Clear()
                            For Each file In manager.Torrent.Files
                                Call AddFileTListView(file.Length, file.FullPath, file.Priority, file.BytesDownloaded)
                            Next
                            FilesListView.Tag = manager.Torrent.InfoHash.ToString
                        End If


                    End If


                    ' As with files, a matching Tag and more than one row mean the rows are
                    ' refreshed only while tab 2 is visible.
                    If PeerListView.Tag = manager.Torrent.InfoHash.ToString And PeerListView.Items.Count > 1 Then

                        If TabControl1.SelectedIndex = 2 Then
                            For Each pi As PeerId In manager.GetPeers
                                Call UpdatePeerIDListView(pi)
                            Next

                        End If

                    Else
                        ' Each current peer is updated or added by PeerID, and the Tag is then set
                        ' to this torrent.
                        For Each p As PeerId In manager.GetPeers
                            UpdatePeerIDListView(p)
                        Next
                        PeerListView.Tag = manager.Torrent.InfoHash.ToString


                    End If


                    If TabControl1.SelectedIndex = 5 Then

                        ' Per-torrent figures for the statistics tab; the global ones are filled
                        ' after the loop.
                        UpdateTCharts(manager)


                    End If
                    End If


                End If


            End If


        Next manager

        Catch ex As Exception

        End Try

        For Each cl As String In LabelManager.GetLabels
            ' Each label's node text is updated with the number of hashes carrying it.
            UpdateLabelTreeItem(cl, LabelManager.GetTorrentsHashesByLabel(cl).Count)
        Next
        ' A label no torrent has any more is not among GetLabels; its node goes with a count of 0.
        For Each n As TreeNode In LabelTree.Nodes(0).Nodes.Cast(Of TreeNode).ToArray
            Dim nodelabel As String = GetNodeLabel(n)
            If n.Index > 0 And LabelManager.GetTorrentsHashesByLabel(nodelabel).Count = 0 Then UpdateLabelTreeItem(nodelabel, 0)
        Next

        ' The title shows the engine-wide speeds, and the tray icon tooltip repeats the same text.
        Me.Text = "B-Share en Castellano | Descarga: " & FormatSizeString(engine.TotalDownloadSpeed) & "/s , Subida: " & FormatSizeString(engine.TotalUploadSpeed) & "/s "
        NotifyIcon1.Text = Me.Text

        ' Compteur pour les torrent...

        Dim s_down As Integer = 0
        Dim s_seed As Integer = 0
        Dim s_active As Integer = 0
        Dim s_inactive As Integer = 0
        Dim s_complete As Integer = 0


        ' These counters read the displayed texts of columns 3, 4 and 5. They depend on the exact
        ' state strings and on the empty text UpdateTorrentItem writes for a zero speed, so
        ' renaming a state text changes the counts.
        For Each item As ListViewItem In TorrentListView.Items

            ' Column 3 holds the state text that the filter counters work from.
            Dim stateofi As String = item.SubItems(3).Text


            ' A Downloading row always counts as downloading, and also as active or inactive
            ' depending on whether its column 4 text is empty.
            If stateofi = "Downloading" Then
                s_down += 1

                If item.SubItems(4).Text = "" Then
                    s_inactive += 1
                Else
                    s_active += 1

                End If


            ElseIf stateofi = "Seeding" Then

                ' A Seeding row counts as seeding and complete, and as active or inactive by its
                ' column 5 text.
                If item.SubItems(5).Text = "" Then
                    s_inactive += 1

                Else
                    s_active += 1 ' pour le filter 
                End If
                s_seed += 1
                s_complete += 1 ' ajouter a complet


            ElseIf stateofi = "Stopped" Then ' tout ce qui est inactif

                ' Stopped, Stopping, Paused, Hashing, Metadata and Error rows all count as
                ' inactive; any other state text is counted nowhere.
                s_inactive += 1
            ElseIf stateofi = "Stopping" Then
                s_inactive += 1
            ElseIf stateofi = "Paused" Then
                s_inactive += 1
            ElseIf stateofi = "Hashing" Then
                s_inactive += 1
            ElseIf stateofi = "Metadata" Then
                s_inactive += 1
            ElseIf stateofi = "Error" Then
                s_inactive += 1

            End If
        Next

        ' Nodes 0..4 under the first root are expected in this fixed order.
        TreeView1.Nodes(0).Nodes(0).Text = "Descargando (" & s_down & ")"
        TreeView1.Nodes(0).Nodes(1).Text = "Seeding (" & s_seed & ")"
        TreeView1.Nodes(0).Nodes(2).Text = "Activo (" & s_active & ")"
        TreeView1.Nodes(0).Nodes(3).Text = "Inactivo (" & s_inactive & ")"
        TreeView1.Nodes(0).Nodes(4).Text = "Completado (" & s_complete & ")"

        ' DHT announcing runs whenever at least one row shows a non-empty speed, and Start or Stop
        ' is called again on every tick.
        If s_active > 0 Then
            DhtAnnoucer.Start()
        Else
            DhtAnnoucer.Stop()
        End If

        Try

            ' The filter is picked by the prefix of the selected node's text, so the "(n)" count
            ' suffix does not matter. With no node selected, the exception is dropped and
            ' SelectedFilter keeps its previous value.
            If TreeView1.SelectedNode.Text.StartsWith("Descargando") Then

                SelectedFilter = "Descargando"

            End If

            If TreeView1.SelectedNode.Text.StartsWith("Seeding") Then

                SelectedFilter = "Seeding"

            End If

            If TreeView1.SelectedNode.Text.StartsWith("Activo") Then

                SelectedFilter = "Activo"

            End If

            If TreeView1.SelectedNode.Text.StartsWith("Inactivo") Then

                SelectedFilter = "Inactivo"

            End If

            If TreeView1.SelectedNode.Text.StartsWith("Completado") Then

                SelectedFilter = "Completado"

            End If


            If TreeView1.SelectedNode.Text.StartsWith("Torrents") Then

                ' The root "Torrents" node selects the unfiltered view.
                SelectedFilter = "Torrents"

            End If


        Catch ez As Exception

        End Try


        ' update the dht info

        DHT_STATUS.Text = "Estado DHT: " & engine.DhtEngine.State.ToString

        If TabControl1.SelectedIndex = 5 Then
            ' Global figures for the statistics tab, filled only while it is visible.
            UpdateChart()
        End If


        If TabControl1.SelectedIndex = 4 Then

            ' The whole log is copied into the box on each tick that the log tab is visible.
            RichTextBox1.Lines = logs.ToArray
        End If


    End Sub

    ''' <summary>
    ''' Returns True at the first file set to DoNotDownload; a torrent with no files gives False.
    ''' </summary>
    Function IsTorrentHaveDNDFiles(ByVal x As TorrentManager) As Boolean

        Dim dndFileExist As Boolean = False

        For Each f As TorrentFile In x.Torrent.Files

            If f.Priority = Priority.DoNotDownload Then
                dndFileExist = True
                Exit For
            End If

        Next

        Return dndFileExist

    End Function

    ''' <summary>
    ''' Two entries per file, its start and end piece. Files spanning pieces 0–3 and 3–7 give {0, 3,
    ''' 3, 7}, so a shared boundary piece appears twice.
    ''' </summary>
    Function GetFilesIndexes(ByVal t As TorrentManager) As Integer()

        Dim listofpi As New List(Of Integer)
        For Each ff As TorrentFile In t.Torrent.Files

            listofpi.Add(ff.StartPieceIndex)
            listofpi.Add(ff.EndPieceIndex)

        Next

        Return listofpi.ToArray


    End Function

    Sub NotifyTorrentFinished(ByVal t As TorrentManager)

        ' The store is opened from disk on each call and keyed by the hex info hash.
        Dim notifiedStore = New ValuesStore(MYDIR & "\tfan") ' tfan => notifier!

        If notifiedStore.KeyExist(t.Torrent.InfoHash.ToHex) Then Exit Sub


        NotifyIcon1.BalloonTipIcon = ToolTipIcon.Info
        NotifyIcon1.BalloonTipTitle = "Torrent Completo."
        NotifyIcon1.BalloonTipText = "'" & t.Torrent.Name & "' Ha finalizado la descarga."
        ' The save path is kept in the icon's Tag next to the balloon.
        NotifyIcon1.Tag = t.SavePath
        NotifyIcon1.ShowBalloonTip(10000)

        notifiedStore.AddKey(t.Torrent.InfoHash.ToHex, "")
        notifiedStore.Save()

    End Sub

    ''' <summary>
    ''' Peer rows carry their PeerID in Tag. Existing rows get columns 2–4 refreshed; new rows get
    ''' Uri, client, pieces sent, pieces received and hash fails.
    ''' </summary>
    Sub UpdatePeerIDListView(ByVal p As PeerId)


        ' Each call scans the rows twice, once to test and once to fetch, so the cost grows with
        ' the number of listed peers.
        If PeerIDItemExist(p.PeerID) Then


            Dim i As ListViewItem = GetPeerIDItemHandle(p.PeerID)


            i.SubItems(2).Text = p.PiecesSent
            i.SubItems(3).Text = p.PiecesReceived
            i.SubItems(4).Text = p.HashFails

        Else

            Dim peerItem As New ListViewItem(p.Uri.ToString)

            peerItem.Tag = p.PeerID
            peerItem.SubItems.Add(New ListViewItem.ListViewSubItem(peerItem, p.ClientApp.ToString))

            peerItem.SubItems.Add(New ListViewItem.ListViewSubItem(peerItem, p.PiecesSent))
            peerItem.SubItems.Add(New ListViewItem.ListViewSubItem(peerItem, p.PiecesReceived))
            peerItem.SubItems.Add(New ListViewItem.ListViewSubItem(peerItem, p.HashFails))

            PeerListView.Items.Add(peerItem)
            peerItem = Nothing

        End If


    End Sub

    ''' <summary>
    ''' Returns the first row whose Tag equals the id, or Nothing when no row matches.
    ''' </summary>
    Function GetPeerIDItemHandle(ByVal id As String) As ListViewItem


        For Each e As ListViewItem In PeerListView.Items

            If e.Tag = id Then
                Return e
            End If

        Next

        Return Nothing


    End Function

    Function PeerIDItemExist(ByVal id As String) As Boolean

        For Each e As ListViewItem In PeerListView.Items

            If e.Tag = id Then
                Return True
            End If

        Next

        Return False

    End Function

    ''' <summary>
    ''' Removes rows whose Tag matches none of the torrent's current peers, at a cost of rows ×
    ''' peers comparisons.
    ''' </summary>
    Sub CleanUpInvalidPeerIDItems(ByVal t As TorrentManager)

        Dim v As New List(Of ListViewItem)

        For Each vv As ListViewItem In PeerListView.Items

            Dim isValid As Boolean = False

            For Each p1 As PeerId In t.GetPeers

                If vv.Tag = p1.PeerID Then
                    isValid = True
                End If

            Next

            If Not isValid Then
                v.Add(vv)
            End If

        Next

        ' Rows are gathered first and removed afterwards, so the collection being walked is not
        ' changed during the walk.
        For Each xx As ListViewItem In v

            PeerListView.Items.Remove(xx)

        Next
    End Sub

    ''' <summary>
    ''' An existing node gets the text "name(count)", except the node at index 0, which keeps its
    ''' text. A count of 0 removes a node. A label without a node gets a new one with the label
    ''' context menu.
    ''' </summary>
    Sub UpdateLabelTreeItem(ByVal name As String, ByVal count As Integer)

        If Islabelintreenode(name) = True Then

            Dim nodeindex As Integer = getTreenodelabelindex(name)


            ' Removal needs a count of 0 together with the check on name against "".
            If count = 0 And name IsNot "" Then

                LabelTree.Nodes(0).Nodes(nodeindex).Remove()

            Else

                If nodeindex = 0 Then


                Else
                    LabelTree.Nodes(0).Nodes(nodeindex).Text = name & "(" & count & ")"

                End If

            End If

        Else

            LabelTree.Nodes(0).Nodes.Add(name & "(" & count & ")").ContextMenuStrip = labelListMenu

        End If

    End Sub

    ''' <summary>
    ''' The label a node stands for: its text before the last "(", so "name(count)" gives the name
    ''' and the "(no etiquetado)" node at index 0 gives the empty label.
    ''' </summary>
    Function GetNodeLabel(ByVal node As TreeNode) As String
        ' The last "(" is used, so "a(b)(3)" gives "a(b)". A text with no "(" makes LastIndexOf
        ' return -1 and Substring throw.
        Return node.Text.Substring(0, node.Text.LastIndexOf("("))
    End Function

    ''' <summary>
    ''' The node that stands for the name wins, and 0 is returned when none does.
    ''' </summary>
    Function getTreenodelabelindex(ByVal name As String) As Integer

        For Each i As TreeNode In LabelTree.Nodes(0).Nodes

            If GetNodeLabel(i) = name Then


                ' The first matching node wins if two nodes share a label.
                Return LabelTree.Nodes(0).Nodes.IndexOf(i)


            End If

        Next

        ' Index 0 is also a real node's index, so callers check Islabelintreenode before using
        ' this result.
        Return 0

    End Function

    Function Islabelintreenode(ByVal name As String) As Boolean

        ' The result is set through the function name and stays False when no node's label equals
        ' name.
        Islabelintreenode = False

        ' The walk continues past a match; the result is the same either way.
        For Each i As TreeNode In LabelTree.Nodes(0).Nodes

            If GetNodeLabel(i) = name Then

                Islabelintreenode = True


            End If

        Next

    End Function

    Sub UpdateTCharts(ByVal t As TorrentManager)

        ' Speeds and open connections for the selected torrent only.
        stats_speeds_t_down.Text = FormatSizeString(t.Monitor.DownloadSpeed) & "/s"
        stats_speeds_t_up.Text = FormatSizeString(t.Monitor.UploadSpeed) & "/s"
        stats_cnx_t.Text = t.OpenConnections

    End Sub

    Sub CleanCharts()

        ' "---" marks the per-torrent fields as having no torrent to show.
        stats_speeds_t_down.Text = "---"
        stats_speeds_t_up.Text = "---"
        stats_cnx_t.Text = "---"
    End Sub

    Sub UpdateChart()
        ' Open connections across the whole engine.
        stats_cnx_global.Text = engine.ConnectionManager.OpenConnections

        ' Protocol totals and data-transfer totals are shown side by side.
        stats_protocol_down.Text = FormatSizeString(GetSessionPTotalDownloaded)
        stats_protocol_up.Text = FormatSizeString(GetSessionPTotalUploaded)

        stats_transfers_global_down.Text = FormatSizeString(GetSessionTotalDownloaded)
        stats_transfers_global_up.Text = FormatSizeString(GetSessionTotalUploaded)

        stats_speeds_global_up.Text = FormatSizeString(engine.TotalUploadSpeed) & "/s"
        stats_speeds_global_down.Text = FormatSizeString(engine.TotalDownloadSpeed) & "/s"

    End Sub

    ''' <summary>
    ''' Sums DataBytesUploaded over every torrent in the engine, in a Long so that large totals do
    ''' not overflow an Integer.
    ''' </summary>
    Function GetSessionTotalUploaded() As Long

        Dim fullUploaded As Long = 0

        For Each t As TorrentManager In engine.Torrents

            fullUploaded = fullUploaded + t.Monitor.DataBytesUploaded

        Next


        Return fullUploaded

    End Function

End Class
