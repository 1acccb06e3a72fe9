' Connects the main form's feed menus and status bar to the feed engine object feedo, and keeps
' per-torrent text labels in memory. Feed work such as checking or adding channels runs on new
' threads. The engine's completion events come back through Me.Invoke to set the status text and
' call RebuildFeedCatalog, which redraws the grouped feed list from feedo.Channels. LabelsLogic
' holds one TLabelH per torrent hash, each carrying that torrent's distinct labels, and answers
' every query by scanning those handlers in order.
Imports MonoTorrent.Common

Imports Windows7ToolStripRenderer
Imports System.Threading

Imports System.Runtime.InteropServices

Imports NovelliRSS

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    Private Sub ShowDowloadBarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowDowloadBarToolStripMenuItem.Click
        If TorrentListView.SelectedItems.Count > 0 Then
            ' Only the first selected row is used; its Tag holds the torrent hash, which locates
            ' the manager shown in the floating bar.
            Dim tm As MonoTorrent.Client.TorrentManager = Me.GetTorrentObjectHandleByHash(TorrentListView.Items.Item(TorrentListView.SelectedIndices(0)).Tag)
            Dim floatingBar As New FloatingTS(tm)
            floatingBar.Show()

        End If
    End Sub

    Private Sub CheckAllFeedsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckAllFeedsToolStripMenuItem.Click
        ' CheckAllChannels runs off the UI thread so the menu returns at once; results arrive
        ' later through the ChannelsUpdated event.
        Dim thread_all As New Thread(AddressOf feedo.CheckAllChannels)
        thread_all.Start()
    End Sub

    Private Sub feedo_ChannelsUpdated() Handles feedo.ChannelsUpdated
        ' The event can be raised on a worker thread, so the status text and list rebuild are
        ' marshalled onto the UI thread.
        Me.Invoke(Sub()
                      FeedsengineST.Text = "Motor de alimentadores FEED:Todos los feeds actualizados."
                      RebuildFeedCatalog()
                  End Sub)
    End Sub

    Private Sub AddNewFeedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddNewFeedToolStripMenuItem.Click

        Dim addFeedDialog As New AddNewFeed

        If addFeedDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Dim params As New NewFeedParameters


            params.url = addFeedDialog.feedURLtextbox.Text
            ' When the custom-name box is unchecked, an empty name is passed on.
            If addFeedDialog.CheckBox1.Checked = True Then
                params.name = addFeedDialog.cutomName.Text
            Else
                params.name = ""

            End If


            params.auto = addFeedDialog.CheckBox2.Checked
            params.interval = addFeedDialog.Interval


            ' Thread.Start hands params to AddNewFeed as its single object argument; completion is
            ' reported through FeedAdded.
            Dim thread_results As New Thread(AddressOf feedo.AddNewFeed)
            thread_results.Start(params)

        End If

    End Sub

    Private Sub ResetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetToolStripMenuItem.Click

        ' Stores the default toolbar order as a semicolon-separated list of item names;
        ' ReArrangeMenu reads this setting back, so it has to be written first.
        SettingsManager.SetSettingStr("menuOrder", "Menu;FeedButton;|;SeachTextBox;SearchButton;|;PauseStartButton;StopButton;|;TorrentDown;TorrentUP")
        ReArrangeMenu()
    End Sub

    Private Sub ToolStripSplitButton2_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSplitButton2.DropDownOpening
        ' Until the engine is initialised, the submenus are left as they were.
        If feedo.Inited Then
            ' Both submenus are emptied and rebuilt from feedo.Channels on every opening, so they
            ' match the current channel list.
            RemoveFeedToolStripMenuItem.DropDownItems.Clear()
            CheckFeedToolStripMenuItem.DropDownItems.Clear()

            For Each c As NovelliChannel In feedo.Channels

                Dim removeFeedItem As New ToolStripMenuItem(c.Name)
                Dim checkFeedItem As New ToolStripMenuItem(c.Name)

                For Each netoitem As Rss.RssItem In c.RssC.Items
                    checkFeedItem.DropDownItems.Add(netoitem.Title)
                Next
                ' The click handlers act on the channel ID kept in Tag; the displayed name plays
                ' no part in the lookup.
                removeFeedItem.Tag = c.ID
                checkFeedItem.Tag = c.ID
                ' Mono raises no DropDownItemClicked for an item that has its own submenu, so the
                ' channel's Click starts the check too.
                If checkFeedItem.HasDropDownItems Then AddHandler checkFeedItem.Click, Sub(item, args) CheckFeedToolStripMenuItem_DropDownItemClicked(CheckFeedToolStripMenuItem, New ToolStripItemClickedEventArgs(item))


                RemoveFeedToolStripMenuItem.DropDownItems.Add(removeFeedItem)
                CheckFeedToolStripMenuItem.DropDownItems.Add(checkFeedItem)

            Next

        End If


    End Sub

    Private Sub RemoveFeedToolStripMenuItem_DropDownItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles RemoveFeedToolStripMenuItem.DropDownItemClicked

        ' This handler runs on the UI thread, so the catalog is rebuilt directly without Invoke.
        feedo.RemoveChannelByID(e.ClickedItem.Tag)
        RebuildFeedCatalog()
    End Sub

    Private Sub CheckFeedToolStripMenuItem_DropDownItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles CheckFeedToolStripMenuItem.DropDownItemClicked

        Dim checkThread As New Thread(AddressOf Me.feedo.CheckChannelByID)
        ' Tag is an Object, so it is turned into a String before it becomes the thread's argument.
        checkThread.Start(CStr(e.ClickedItem.Tag))


    End Sub

    Private Sub feedo_FeedAdded(ByVal feedURL As String) Handles feedo.FeedAdded
        Me.Invoke(Sub()
                      FeedsengineST.Text = "Motor de Feeds: Añadido el Feed '" & feedURL & "'"
                      RebuildFeedCatalog()
                  End Sub)
    End Sub

    Private Sub feedo_FeedUpdated(ByVal feedURL As String, ByVal id As String) Handles feedo.FeedUpdated

        Me.Invoke(Sub()
                      FeedsengineST.Text = "MotorFeed: Canal Actualizado '" & feedURL & "'"
                      RebuildFeedCatalog()
                  End Sub)
    End Sub

    Private Sub feedo_LoadCommenced() Handles feedo.LoadCommenced
        ' Sets the status text directly, without going through Invoke.
        FeedsengineST.Text = "Motor de Feeds: Cargando..."
    End Sub


    ''' <summary>
    ''' Redraws the feed list with one ListViewGroup per channel, named after it, and one item per
    ''' RSS entry, titled with the entry's title; callers on other threads reach it through
    ''' Me.Invoke.
    ''' </summary>
    Public Sub RebuildFeedCatalog()
        RSStreeView.Items.Clear()
        RSStreeView.Groups.Clear()

        For Each c As NovelliChannel In feedo.Channels

            ' Groups.Add returns the new group's index, which attaches each entry below to its
            ' channel's group.
            Dim grpId As Integer = RSStreeView.Groups.Add(New ListViewGroup(c.Name))

            For Each netoitem As Rss.RssItem In c.RssC.Items
                Dim fn As New ListViewItem(netoitem.Title)
                ' The item's Tag keeps the entry's link.
                fn.Tag = netoitem.Link
                fn.Group = RSStreeView.Groups.Item(grpId)
                RSStreeView.Items.Add(fn)
            Next
        Next
    End Sub

    Private Sub feedo_Loaded() Handles feedo.Loaded
        Me.Invoke(Sub()
                      FeedsengineST.Text = "Motor de Feeds: Cargado"
                      RebuildFeedCatalog()
                  End Sub)
    End Sub

    Private Sub ToolStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

    End Sub

    Private Sub AppIconMenu_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles AppIconMenu.Opening

    End Sub

    Private Sub SplitContainer1_SplitterMoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles SplitContainer1.SplitterMoved


    End Sub


    Private Sub LabelTree_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs)

    End Sub

    Private Sub SplitContainer2_Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

End Class

''' <summary>
''' Maps torrent hashes to their label sets and derives the list of distinct labels across all
''' torrents.
''' </summary>
Public Class LabelsLogic


    ''' <summary>
    ''' Holds at most one handler per hash; AddLabelForTorrent adds to it under SyncLock.
    ''' </summary>
    Dim list_of_torrent_hashes As List(Of TLabelH)
    ''' <summary>
    ''' Cache that GetLabels rebuilds on each call and returns as this same list object.
    ''' </summary>
    Dim list_of_unique_labels As List(Of String)


    Public Event LabelAdded(LabelName As String, affectedTorrentHash As String)
    Public Event LabelRemoved(LabelName As String, affectedTorrentHash As String)
    Public Event LabelCountChanged(ByVal AffectedLabel As String, ByVal NewCount As String)


    Public Sub New()
        list_of_torrent_hashes = New List(Of TLabelH)
        list_of_unique_labels = New List(Of String)
        ' The list starts with a handler for hash "test" that has no labels, so GetLabels takes
        ' nothing from it.
        list_of_torrent_hashes.Add(New TLabelH("test"))

    End Sub

    ''' <summary>
    ''' Each hash has at most one handler. H only serves to probe for an existing one and is
    ''' kept only when the hash is new. Loaders on threads of their own add one at a time.
    ''' </summary>
    Public Sub AddLabelForTorrent(hash As String, label As String)

        Dim H As New TLabelH(hash)
        SyncLock list_of_torrent_hashes
            If IsLabelHandlerAlreadyExist(H) Then

                GetLabelHandler(hash).AddLabel(label)

            Else
                H.AddLabel(label)
                list_of_torrent_hashes.Add(H)
            End If
        End SyncLock
    End Sub
    Public Sub RemoveLabelForTorrent(hash As String, label As String)
        Dim H As New TLabelH(hash)
        ' An unknown hash raises ArgumentException instead of creating a handler; removing a label
        ' a known hash lacks does nothing.
        If IsLabelHandlerAlreadyExist(H) Then

            GetLabelHandler(hash).RemoveLabel(label)

        Else

            Throw New ArgumentException("Torrent Hash has no Label Handler, because it was never added to the list")

        End If
    End Sub

    Public Function GetLabels() As List(Of String)
        ' Rebuilds the shared cache in place. For handlers labelled ["a","b"] and ["b","c"] the
        ' result is ["a","b","c"] in first-seen order, because IsLabelInside checks this same list
        ' as it fills.
        list_of_unique_labels.Clear()

        For Each entry As TLabelH In list_of_torrent_hashes
            For Each name As String In entry.Labels
                If Not IsLabelInside(name) Then
                    list_of_unique_labels.Add(name)
                End If
            Next
        Next
        Return list_of_unique_labels

    End Function

    Public Function GetTorrentLabels(hash As String) As List(Of String)
        Try
            ' For an unknown hash, GetLabelHandler returns Nothing, reading Labels then throws,
            ' and the catch returns an empty list; otherwise the handler's own list is returned.
            Return GetLabelHandler(hash).Labels

        Catch ex As Exception
            Return New List(Of String)(0)

        End Try

    End Function


    ''' <summary>
    ''' Collects hashes in handler order; the result is empty when no handler carries the label.
    ''' </summary>
    Public Function GetTorrentsHashesByLabel(label As String) As List(Of String)
        Dim params As New List(Of String)


        For Each item As TLabelH In list_of_torrent_hashes
            If item.exist(label) Then
                params.Add(item.TorrentHash)
            End If
        Next
        Return params

    End Function

    ''' <summary>
    ''' Checks the cache left by the last GetLabels call, not the live handlers.
    ''' </summary>
    Public Function IsLabelInside(l As String) As Boolean
        Dim res As Boolean = False

        For Each t As String In list_of_unique_labels

            If t = l Then
                res = True
            End If
        Next
        Return res
    End Function


    ''' <summary>
    ''' Joins a torrent's labels with commas and skips empty ones, so ["", "x", "y"] gives "x,y"; an
    ''' unknown hash ends in the catch and yields "".
    ''' </summary>
    Public Function GetWellFormattedLabelString(hash As String) As String


        Dim resultText As New Text.StringBuilder

        Try
            For Each xx As String In GetLabelHandler(hash).Labels
                If xx = "" Then

                ElseIf resultText.Length = 0 Then
                    resultText.Append(xx)
                Else
                    resultText.Append(",")
                    resultText.Append(xx)
                End If
            Next
            Return resultText.ToString
        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Linear search for an exact hash match; when nothing matches, the function falls through and
    ''' returns Nothing.
    ''' </summary>
    Private Function GetLabelHandler(h As String) As TLabelH

        For Each item As TLabelH In list_of_torrent_hashes
            If item.TorrentHash = h Then
                Return item
            End If
        Next

    End Function

    ''' <summary>
    ''' Scans the whole list without stopping early and is true if any handler has the same hash.
    ''' </summary>
    Private Function IsLabelHandlerAlreadyExist(t As TLabelH) As Boolean
        Dim res As Boolean = False

        For Each act As TLabelH In list_of_torrent_hashes
            If act.TorrentHash = t.TorrentHash Then
                res = True
            End If
        Next
        Return res
    End Function

End Class

''' <summary>
''' Per-torrent label holder: the hash is fixed at construction and the list keeps no duplicate
''' labels.
''' </summary>
Public Class TLabelH
    Private internal_hash As String
    Private internal_list As List(Of String)
    Sub New(hash As String)
        internal_list = New List(Of String)
        internal_hash = hash

    End Sub

    Public Function exist(y As String) As Boolean
        Dim r As Boolean = False

        For Each x As String In internal_list
            If x = y Then
                r = True
            End If
        Next
        Return r

    End Function

    Sub AddLabel(Name As String)

        ' Duplicates are ignored, so adding "a" to ["a"] leaves ["a"].
        If Not exist(Name) Then
            internal_list.Add(Name)
        End If

    End Sub

    Sub RemoveLabel(Name As String)
        ' Absent labels are a no-op; since AddLabel never stores duplicates, Remove takes out the
        ' only copy.
        If exist(Name) Then
            internal_list.Remove(Name)
        End If
    End Sub

    ''' <summary>
    ''' Returns the internal list itself, so any change a caller makes to it changes this handler's
    ''' labels.
    ''' </summary>
    ReadOnly Property Labels() As List(Of String)
        Get
            Return Me.internal_list
        End Get
    End Property
    ReadOnly Property TorrentHash() As String
        Get
            Return Me.internal_hash
        End Get
    End Property


End Class
