' Keeps the form's torrent, file and tracker list views in step with the MonoTorrent engine, and
' sums session traffic across all managers. It also stores a running upload total per torrent and
' handles the form's lifecycle. Torrent rows are found by Tag, which holds the info-hash string,
' and file rows by Tag, which holds the file path. Update methods therefore scan every row and
' rewrite the matching one. Load sets default paths, and Shown starts the UI timer and the engine
' before any torrent is loaded. Closing either hides the window or runs ShutdownEngine, which
' saves state, fast-resume data and DHT nodes before disposing the engine.
Imports System.Threading
Imports System.IO
Imports MonoTorrent
Imports MonoTorrent.BEncoding
Imports MonoTorrent.Client
Imports MonoTorrent.Common


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sums DataBytesDownloaded over every manager the engine currently holds, so only payload
    ''' moved in this session is counted, and an empty engine gives 0.
    ''' </summary>
    Public Function GetSessionTotalDownloaded() As Long

        Dim total As Long = 0
        For Each t As MonoTorrent.Client.TorrentManager In engine.Torrents
            total += t.Monitor.DataBytesDownloaded
        Next

        Return total

    End Function

    ''' <summary>
    ''' Same walk as GetSessionTotalDownloaded, but it sums protocol overhead bytes instead of
    ''' payload.
    ''' </summary>
    Public Function GetSessionPTotalDownloaded() As Long

        Dim total As Long = 0
        For Each t As MonoTorrent.Client.TorrentManager In engine.Torrents
            total += t.Monitor.ProtocolBytesDownloaded
        Next

        Return total

    End Function

    ''' <summary>
    ''' Upload counterpart of GetSessionPTotalDownloaded, again counting only protocol overhead.
    ''' </summary>
    Public Function GetSessionPTotalUploaded() As Long

        Dim total As Long = 0
        For Each t As MonoTorrent.Client.TorrentManager In engine.Torrents
            total += t.Monitor.ProtocolBytesUploaded
        Next

        Return total

    End Function


    ''' <summary>
    ''' Rows are matched on their Text, which AddTrackerToTrackersListView sets to the tracker name.
    ''' Every row with that text gets the new status in column 1, and an unknown URL changes
    ''' nothing.
    ''' </summary>
    Public Sub updateTracketListView(status As String, url As String)


        For Each it As ListViewItem In TrackersListView.Items
            If it.Text = url Then it.SubItems(1).Text = status


        Next

    End Sub

    ''' <summary>
    ''' Refreshes each file row of one torrent. The refresh works only if AddFileTListView was given
    ''' each file's FullPath as the path.
    ''' </summary>
    Public Sub updateFileListView(t As TorrentManager)

        For Each i As TorrentFile In t.Torrent.Files


            UpdateFileListViewItem(i)

        Next

    End Sub


    Public Sub UpdateFileListViewItem(f As TorrentFile)

        For Each i As ListViewItem In FilesListView.Items

            If i.Tag = f.FullPath Then

                i.SubItems(2).Text = FormatSizeString(f.BytesDownloaded)
                i.SubItems(3).Text = f.Priority.ToString
                ' The percentage is truncated, not rounded. For example, 999 of 1000 bytes gives
                ' Fix(99.9) = 99, shown as "99 %".
                i.SubItems(4).Text = Fix((f.BytesDownloaded / f.Length) * 100) & " %"


            End If

        Next

    End Sub

    ''' <summary>
    ''' Column order is path, size, downloaded, priority, then an empty progress cell.
    ''' UpdateFileListViewItem writes into SubItems 2 to 4 by index and depends on this order.
    ''' </summary>
    Public Sub AddFileTListView(size As Long, path As String, pr As Priority, bytDled As Long)

        Dim litem As New ListViewItem(path)
        litem.Tag = path
        litem.SubItems.Add(New ListViewItem.ListViewSubItem(litem, FormatSizeString(size)))
        litem.SubItems.Add(New ListViewItem.ListViewSubItem(litem, FormatSizeString(bytDled)))
        litem.SubItems.Add(New ListViewItem.ListViewSubItem(litem, pr.ToString))
        litem.SubItems.Add(New ListViewItem.ListViewSubItem(litem, ""))

        FilesListView.Items.Add(litem)

    End Sub
    ''' <summary>
    ''' Returns the detail area to its empty state: tab labels, peer, tracker and file rows, the
    ''' list Tags, the toolbar image (first image of ImageList2), the message text and the piece
    ''' view.
    ''' </summary>
    Public Sub CleanUI()

        CLearTabs()
        PeerListView.Items.Clear()
        TrackersListView.Items.Clear()
        FilesListView.Items.Clear()
        TrackersListView.Tag = Nothing
        FilesListView.Tag = Nothing
        ToolStripButton4.Image = ImageList2.Images(0)
        Fastmessager.Text = ""
        PieceIndexView1.Empty()

    End Sub

    ''' <summary>
    ''' Reads the stored cumulative upload for a hash from the "tup" store in MYDIR. A hash with no
    ''' key yet gives 0.
    ''' </summary>
    Public Function GetTotalUploadedForATorrent(hashstr As String) As Long

        Dim store As New ValuesStore(MYDIR & "\tup")

        If store.KeyExist(hashstr) = False Then Return 0

        Return store.GetKey(hashstr)

    End Function

    Public Sub SaveTotalUploadedForTorrent(hashstr As String, total As Long)


        ' The given amount is added to the stored total rather than replacing it. Each call must
        ' therefore pass only bytes not saved before. For example, a stored 500 plus 200 saves
        ' 700.
        Dim cTotal = GetTotalUploadedForATorrent(hashstr)
        cTotal += total

        Dim store As New ValuesStore(MYDIR & "\tup")
        store.AddKey(hashstr, cTotal)
        store.Save()
        store = Nothing

    End Sub

    ''' <summary>
    ''' Text and Tag both hold the tracker name. updateTracketListView finds rows by that Text.
    ''' </summary>
    Public Sub AddTrackerToTrackersListView(name As String, status As String)

        Dim litem As New ListViewItem(name)
        litem.Tag = name
        litem.SubItems.Add(New ListViewItem.ListViewSubItem(litem, status))
        TrackersListView.Items.Add(litem)

    End Sub

    ''' <summary>
    ''' Resets every general-tab label to the "---" placeholder, clears the charts, and sets the
    ''' progress bar to 0 before repainting it.
    ''' </summary>
    Public Sub CLearTabs()


        H_LABEL_ADDEDON.Text = "---"
        H_LABEL_COMMENT.Text = "---"
        H_LABEL_DOWNLOADLIMIT.Text = "---"
        H_LABEL_DOWNLOADSPEED.Text = "---"
        H_LABEL_NUMBER_OF_PIECES.Text = "---"
        H_LABEL_SAVE_FOLDER.Text = "---"
        H_LABEL_SHARE_RATION.Text = "---"
        H_LABEL_TCOMPLETEDON.Text = "---"
        H_LABEL_THASH.Text = "---"
        H_LABEL_TMADEBY.Text = "---"
        H_LABEL_TOTALDOWNLOADED.Text = "---"
        H_LABEL_TOTALUPLOADED.Text = "---"
        H_LABEL_UPLOADLIMIT.Text = "---"
        H_LABEL_UPLOADSPEED.Text = "---"
        H_PROGRESS_LABEL.Text = "---"
        H_UI_LABLELS_TOTALTIMERUNNING.Text = "---"

        CleanCharts()
        Npb1.Value = 0
        Npb1.RePaint()

    End Sub

    ''' <summary>
    ''' Scans every row and returns True if any row's Tag equals the hash. The scan does not stop at
    ''' the first match.
    ''' </summary>
    Public Function IsTorrentinListView(hash As String) As Boolean

        Dim isPresent As Boolean = False
        For Each it As ListViewItem In TorrentListView.Items
            If it.Tag = hash Then

                isPresent = True

            End If
        Next
        Return isPresent

    End Function

    Public Sub AddTorrentItem(hashstring As String, size As Long, name As String, downspeed As String, upspeed As String, statestring As String, trackers As List(Of String))

        ' The row number is "0" followed by the current row count, so with 12 rows the new row
        ' reads "012". It is only for display; the Tag carries the hash.
        Dim litem As New ListViewItem("0" & TorrentListView.Items.Count)
        litem.Tag = hashstring
        litem.SubItems.Add(New ListViewItem.ListViewSubItem(litem, name))
        litem.SubItems.Add(New ListViewItem.ListViewSubItem(litem, FormatSizeString(size)))
        ' Column 3 starts as " -- " and is overwritten with the state by UpdateTorrentItem. The
        ' ETA, leecher and seed placeholders follow, and the label cell becomes SubItems(9).
        litem.SubItems.Add(New ListViewItem.ListViewSubItem(litem, " -- "))
        litem.SubItems.Add(New ListViewItem.ListViewSubItem(litem, downspeed))
        litem.SubItems.Add(New ListViewItem.ListViewSubItem(litem, upspeed))
        litem.SubItems.Add(New ListViewItem.ListViewSubItem(litem, "---"))
        litem.SubItems.Add(New ListViewItem.ListViewSubItem(litem, "0"))
        litem.SubItems.Add(New ListViewItem.ListViewSubItem(litem, "0"))

        ' A torrent whose trackers match no rule is still registered with an empty label.
        ' Otherwise it gets one label per match.
        If GetLabelByTrackers(trackers.ToArray).Count = 0 Then LabelManager.AddLabelForTorrent(hashstring, "")

        For Each s As String In GetLabelByTrackers(trackers.ToArray)
            LabelManager.AddLabelForTorrent(hashstring, s)
        Next

        ' If formatting the label string throws, an empty cell is added instead, so SubItems(9)
        ' always exists for UpdateTorrentItem.
        Try
            litem.SubItems.Add(New ListViewItem.ListViewSubItem(litem, LabelManager.GetWellFormattedLabelString(hashstring)))
        Catch ex As Exception
            litem.SubItems.Add(New ListViewItem.ListViewSubItem(litem, ""))

        End Try

        TorrentListView.Items.Add(litem)

    End Sub
    ''' <summary>
    ''' Builds the same row as AddTorrentItem. Instead of adding it to TorrentListView, it queues
    ''' the row in tempListOfTLVI.
    ''' </summary>
    Public Sub AddTorrentItemASY(hashstring As String, size As Long, name As String, downspeed As String, upspeed As String, statestring As String, trackers As List(Of String))


        Dim litem As New ListViewItem()
        litem.Tag = hashstring
        litem.SubItems.Add(New ListViewItem.ListViewSubItem(litem, name))
        litem.SubItems.Add(New ListViewItem.ListViewSubItem(litem, FormatSizeString(size)))
        litem.SubItems.Add(New ListViewItem.ListViewSubItem(litem, " -- "))
        litem.SubItems.Add(New ListViewItem.ListViewSubItem(litem, downspeed))
        litem.SubItems.Add(New ListViewItem.ListViewSubItem(litem, upspeed))
        litem.SubItems.Add(New ListViewItem.ListViewSubItem(litem, "---"))
        litem.SubItems.Add(New ListViewItem.ListViewSubItem(litem, "0"))
        litem.SubItems.Add(New ListViewItem.ListViewSubItem(litem, "0"))

        If GetLabelByTrackers(trackers.ToArray).Count = 0 Then LabelManager.AddLabelForTorrent(hashstring, "")
        For Each s As String In GetLabelByTrackers(trackers.ToArray)
            LabelManager.AddLabelForTorrent(hashstring, s)
        Next

        Try
            litem.SubItems.Add(New ListViewItem.ListViewSubItem(litem, LabelManager.GetWellFormattedLabelString(hashstring)))
        Catch ex As Exception
            litem.SubItems.Add(New ListViewItem.ListViewSubItem(litem, ""))

        End Try

        ' The number is read under the lock that adds the row, so rows added together differ. A
        ' row already moved into the list stays in tempListOfTLVI until the next tick.
        SyncLock tempListOfTLVI
            ' Example: with 5 rows in the view and 2 queued rows whose ListView is still Nothing,
            ' the new row reads "07".
            litem.Text = "0" & (TorrentListView.Items.Count + tempListOfTLVI.Where(Function(i) i.ListView Is Nothing).Count)
            tempListOfTLVI.Add(litem)
        End SyncLock

    End Sub

    ''' <summary>
    ''' Each "TLS" setting entry has the form "pattern|label". A tracker matches when it equals the
    ''' pattern or is contained in it; for example, entry "abc|Films" with tracker "b" adds "Films".
    ''' A label is added once per matching tracker, so it can repeat.
    ''' </summary>
    Public Function GetLabelByTrackers(trackerlist As String()) As String()

        Dim tempLbllist As New List(Of String)

        For Each s As String In SettingsManager.GetSettingStrList("TLS")
            For Each tracker As String In trackerlist

                If s.Split("|")(0) = tracker Or s.Split("|")(0).Contains(tracker) Then tempLbllist.Add(s.Split("|")(1))

            Next
        Next

        Return tempLbllist.ToArray

    End Function

    ''' <summary>
    ''' Finds the row tagged with this manager's info hash. It rewrites state, speeds, ETA, peer
    ''' counts and labels, then picks the row's back color from the filter and label highlights.
    ''' </summary>
    Public Sub UpdateTorrentItem(t_man As TorrentManager)


        For Each i As ListViewItem In TorrentListView.Items

            If i.Tag = t_man.InfoHash.ToString = True Then

                i.SubItems(3).Text = t_man.State.ToString

                ' A zero speed shows a blank cell instead of a zero rate.
                If t_man.Monitor.DownloadSpeed = 0 Then i.SubItems(4).Text = "" Else i.SubItems(4).Text = FormatSizeString(t_man.Monitor.DownloadSpeed) & "/s"
                If t_man.Monitor.UploadSpeed = 0 Then i.SubItems(5).Text = "" Else i.SubItems(5).Text = FormatSizeString(t_man.Monitor.UploadSpeed) & "/s"


                ' Seeding means nothing is left to download, so no ETA is computed.
                If t_man.State.ToString = "Seeding" Then i.SubItems(6).Text = "---" Else i.SubItems(6).Text = CalcualteETA(t_man)
                i.SubItems(7).Text = t_man.Peers.Leechs
                i.SubItems(8).Text = t_man.Peers.Seeds
                i.SubItems(9).Text = LabelManager.GetWellFormattedLabelString(t_man.InfoHash.ToString)

                Dim shouldIColorinlabel As Boolean = False

                ' When GetTorrentLabels returns Nothing, the label loop is skipped and the label
                ' highlight stays False.
                Dim templs = LabelManager.GetTorrentLabels(t_man.InfoHash.ToString)

                If templs Is Nothing = False Then


                    For Each torrentlabel As String In LabelManager.GetTorrentLabels(t_man.InfoHash.ToString)
                        If ShouldIColorItemBecauseItsLabelSelected(torrentlabel) Then

                            shouldIColorinlabel = True

                        End If

                    Next

                End If


                Dim shouldIcolorinview As Boolean = ShouldIColorItem(t_man.State.ToString, t_man.Monitor.DownloadSpeed, t_man.Monitor.UploadSpeed)

                ' Precedence: both highlights give HBColor, only the filter gives TSColor, and
                ' only the label gives HLColor. When neither applies, C stays the default empty
                ' Color, which clears an earlier highlight.
                Dim C As Color
                If shouldIcolorinview = True And shouldIColorinlabel = True Then
                    C = HBColor
                ElseIf shouldIcolorinview = True Then
                    C = TSColor
                ElseIf shouldIColorinlabel = True Then
                    C = HLColor
                End If

                i.BackColor = C


            End If

        Next

    End Sub
    ''' <summary>
    ''' Maps the selected filter name to a test on the state's ToString text. A filter name not
    ''' listed here returns False, as does "Torrents". Under "Activo", Seeding at 10 up and 0 down
    ''' is True. Under "Inactivo", Downloading at 50 down and 0 up is also True, because either zero
    ''' speed qualifies.
    ''' </summary>
    Public Function ShouldIColorItem(state As String, downspeed As Integer, upspeed As Integer) As Boolean

        Dim result As Boolean

        Select Case SelectedFilter

            Case "Descargando"

                If state = "Downloading" Then result = True Else result = False

            Case "Activo"

                If ((state = "Downloading" Or state = "Seeding") And (downspeed > 0 Or upspeed > 0)) Then result = True Else result = False

            Case "Completado"

                If state = "Seeding" Then result = True Else result = False

            Case "Inactivo"

                If state = "Hashing" Or state = "Error" Or state = "Metadata" Or state = "Paused" Or state = "Stopping" Or state = "Stopped" Or downspeed = 0 Or upspeed = 0 Then result = True Else result = False

            Case "Seeding"

                If state = "Seeding" Then result = True Else result = False

            Case "Torrents"

                result = False

        End Select

        Return result

    End Function

    ''' <summary>
    ''' Only the children of the first root node are checked, and only the selected child is
    ''' compared with the torrent's label.
    ''' </summary>
    Public Function ShouldIColorItemBecauseItsLabelSelected(labeloftorrent As String) As Boolean

        Dim result As Boolean = False

        For Each t As TreeNode In LabelTree.Nodes.Item(0).Nodes

            If t.IsSelected Then

                ' An empty label never counts as selected, not even on the "(no etiquetado)" node.
                If GetNodeLabel(t) = labeloftorrent And labeloftorrent IsNot "" Then

                    result = True

                End If


                If labeloftorrent = "" Then

                    result = False

                End If


            End If

        Next


        Return result
    End Function
    ''' <summary>
    ''' Every known label is compared with the selected child of the first root. Selecting the root
    ''' itself leaves "none".
    ''' </summary>
    Public Function GetSelectedLabel() As String

        ' Returns "none" when the selected node stands for no known label, and "" for the
        ' "(no etiquetado)" node.
        Dim result As String = "none"

        For Each s As String In LabelManager.GetLabels

            For Each t As TreeNode In LabelTree.Nodes.Item(0).Nodes

                If t.IsSelected Then

                    If GetNodeLabel(t) = s Then

                        result = s

                    End If

                End If

            Next

        Next


        Return result
    End Function
    ''' <summary>
    ''' Remaining bytes come from the Progress percentage. For example, a size of 1,000,000 at 40
    ''' leaves 600,000, and at a speed of 2,000 that gives 300, which is passed to FormatTimeString.
    ''' The zero-speed check above keeps this from dividing by zero.
    ''' </summary>
    Public Function CalcualteETA(x As TorrentManager) As String

        If (x.Monitor.DownloadSpeed = 0) Then Return "---"

        Dim bytesleft As Long = x.Torrent.Size - (x.Torrent.Size * (x.Progress / 100))
        Return FormatTimeString(bytesleft / x.Monitor.DownloadSpeed)

    End Function

    ''' <summary>
    ''' Offers the copy effect for dropped files or text. Any other data gets the no-drop effect.
    ''' </summary>
    Private Sub Form1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy

        ElseIf e.Data.GetDataPresent(DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy

        Else
            e.Effect = DragDropEffects.None

        End If

    End Sub

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing

        ' Every close request is cancelled first. The window closes only through End, or, for a
        ' close the user did not ask for, by letting this close go on once the engine is shut down.
        e.Cancel = True

        ' When "minimizeapp" is set, the window only hides and torrents keep running. Otherwise
        ' state is saved and End stops the process at once, so nothing after it runs.
        If e.CloseReason = CloseReason.UserClosing Then ' cierre a causa del usuario

            If SettingsManager.GetSettingBool("minimizeapp") = True Then

                Me.Hide()
                Notify("BShare se encuentra todavía ejecutandose de fondo.")

            Else

                ShutdownEngine()
                ' The tray icon is hidden before the process ends so it does not linger in the
                ' notification area.
                NotifyIcon1.Visible = False
                End

            End If

        Else ' cierre normal, lo dejamos todo en paz

            ' For any close reason other than the user's, the same save runs, and the cancel is
            ' then undone so the close goes ahead.
            ShutdownEngine()
            NotifyIcon1.Visible = False
            e.Cancel = False

        End If

    End Sub

    ''' <summary>
    ''' Per-torrent state and upload totals are saved, and fast-resume data is captured before Stop.
    ''' DHT nodes and the fast-resume dictionary are then written, and the engine is disposed last,
    ''' after SaveNodes has used it. A failing SaveFastResume or Stop is swallowed, so the remaining
    ''' torrents are still handled.
    ''' </summary>
    Public Sub ShutdownEngine()

        Dim list As New BEncodedDictionary()

        For Each t As TorrentManager In torrents

            SaveTmanagerState(t)
            SaveTotalUploadedForTorrent(t.Torrent.InfoHash.ToString, t.Monitor.DataBytesUploaded)

            Try
                ' Entries are keyed by info-hash hex, one per torrent, and the whole dictionary is
                ' written in one file.
                list.Add(t.InfoHash.ToHex(), t.SaveFastResume().Encode())
                t.Stop()
            Catch ex As Exception

            End Try

        Next
        File.WriteAllBytes(dhtNodeFilePath, engine.DhtEngine.SaveNodes())
        File.WriteAllBytes(fastResumeFilePath, list.Encode())

        engine.Dispose()


        ' Saved under the "nov" key, the same key Form1_Shown passes to LoadFromSave.
        feedo.Save("nov")

    End Sub

    ''' <summary>
    ''' Runs before Shown. Only when savePath is empty are both save folders set to a folder under
    ''' Personal, and that folder is created if missing, with any creation error ignored.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        CheckForCorruptedSettings()

        If SettingsManager.GetSettingStr("savePath") = "" Then

            SettingsManager.SetSettingStr("savePath", Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\descargas-BShare")
            SettingsManager.SetSettingStr("savemagnetin", Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\descargas-BShare")

            Try

                If FileIO.FileSystem.DirectoryExists(SettingsManager.GetSettingStr("savePath")) = False Then
                    FileIO.FileSystem.CreateDirectory(SettingsManager.GetSettingStr("savePath"))
                End If

            Catch ex As Exception
            End Try

        End If

        maxTorrent = SettingsManager.GetSettingInt("maxActiveTorrent")

    End Sub
    Private Sub Form1_Shown(ByVal sender As Object, e As System.EventArgs) Handles Me.Shown

        ''    #####################################################################
        ''    START
        ''#####################################################################

        If SettingsManager.GetSettingBool("dotNetRendere") = False Then LoadWindowsSevenRenderer()

        ' Startup order matters: rendering and font come first, then the UI timer, settings and
        ' the engine. Torrents are loaded from saved state, the autoload folder and the command
        ' line only after StartEngine, and API.IsRunning is set after all loading.
        Dim savedFont = SettingsManager.getSettingFont("font")

        If savedFont IsNot Nothing Then

            LoadFont(savedFont)

        End If

        UI_Updater.Start()

        LoadMiscSettings()
        StartEngine()

        LoadAddedTorrent()

        ' An empty "loadtorrentfrom" setting means no autoload folder.
        If SettingsManager.GetSettingStr("loadtorrentfrom") = "" Then
        Else

            AutoLoadTorrents(SettingsManager.GetSettingStr("loadtorrentfrom"))

        End If

        CheckForCommandLines()

        LoadColors()

        API.IsRunning = True

        feedo.LoadFromSave("nov")

        ''    #####################################################################
        ''    LOGIC IS DONE
        '#####################################################################

    End Sub

    ''' <summary>
    ''' If any assignment throws, the menus before it keep the new renderer and the rest keep their
    ''' old one.
    ''' </summary>
    Public Sub LoadWindowsSevenRenderer()
        Try

            TorrentListMenu.Renderer = New Antiufo.Controls.Windows7Renderer
            StatusStrip1.Renderer = New Antiufo.Controls.Windows7Renderer
            FileListMenu.Renderer = New Antiufo.Controls.Windows7Renderer
            TracketListMenu.Renderer = New Antiufo.Controls.Windows7Renderer
            AppIconMenu.Renderer = New Antiufo.Controls.Windows7Renderer
            MenuBarCustommizer.Renderer = New Antiufo.Controls.Windows7Renderer
            labelListMenu.Renderer = New Antiufo.Controls.Windows7Renderer
            pivMenu.Renderer = New Antiufo.Controls.Windows7Renderer

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Loads every top-level .torrent in the folder whose file name isTorrentInTTMP does not
    ''' already know, so files loaded before are skipped. A missing folder does nothing.
    ''' </summary>
    Public Sub AutoLoadTorrents(autoloaddir As String)

        If FileIO.FileSystem.DirectoryExists(autoloaddir) Then
            For Each torrentFile As System.IO.FileInfo In FileIO.FileSystem.GetDirectoryInfo(autoloaddir).GetFiles("*.torrent")

                If isTorrentInTTMP(torrentFile.Name) = False Then LoadTorrent(torrentFile.FullName)

            Next
        End If
    End Sub

    ''' <summary>
    ''' An argument ending in ".torrent" is loaded as a file and one starting with "magnet" as a
    ''' magnet link. Both checks are case-sensitive, and other arguments are ignored.
    ''' </summary>
    Public Sub CheckForCommandLines()

        If My.Application.CommandLineArgs.Count > 0 Then
            For Each arg As String In My.Application.CommandLineArgs

                If arg.EndsWith(".torrent") Then LoadTorrent(arg)

                If arg.StartsWith("magnet") Then loadTorrentFromMagnet(New MagnetLink(arg))

            Next
        End If
    End Sub

    ''' <summary>
    ''' Each strip and menu gets the font one by one, because context menus are not children of the
    ''' form and do not take its font.
    ''' </summary>
    Public Sub LoadFont(font As Font)


        Me.Font = font

        ToolStrip1.Font = font
        StatusStrip1.Font = font
        TorrentListMenu.Font = font
        TracketListMenu.Font = font
        FileListMenu.Font = font
        labelListMenu.Font = font
        pivMenu.Font = font


    End Sub

    ''' <summary>
    ''' Searches torrents linearly and returns the last manager whose info hash matches. It returns
    ''' Nothing when none matches, so callers must check for it.
    ''' </summary>
    Public Function GetTorrentObjectHandleByHash(hash As String) As TorrentManager

        Dim result As TorrentManager = Nothing

        For Each t As TorrentManager In torrents


            If t.Torrent.InfoHash.ToString = hash Then

                result = t

            End If


        Next

        Return result


    End Function

End Class
