Imports System.Reflection
Imports BShare

''' <summary>The rules, branches and error paths jobs 9-18 rest on.</summary>
<TestFixture>
Public Class RulesTests
    Inherits JobFixture

    <Test>
    Sub LabelsLogicKeepsLabelsPerTorrent()
        Dim l As New LabelsLogic
        ' Each entry is "hash|label": "h1|" gives h1 the empty label, and "h1|a" appears twice as
        ' a duplicate.
        For Each p In {"h1|", "h1|a", "h1|b", "h1|a", "h2|b"}
            l.AddLabelForTorrent(p.Split("|"c)(0), p.Split("|"c)(1))
        Next
        ' Each label comes back once, the empty one included, in the order first added.
        CollectionAssert.AreEqual({"", "a", "b"}, l.GetLabels)
        CollectionAssert.AreEqual({"h1", "h2"}, l.GetTorrentsHashesByLabel("b"))
        ' A hash's labels are joined with commas, leaving out the empty label and the duplicate a.
        Assert.AreEqual("a,b", l.GetWellFormattedLabelString("h1"))
        Assert.AreEqual("", l.GetWellFormattedLabelString("h9"))
        l.RemoveLabelForTorrent("h1", "b")
        Assert.AreEqual("a", l.GetWellFormattedLabelString("h1"))
        l.RemoveLabelForTorrent("h2", "b")
        ' Removing b from its last holder, h2, drops b from GetLabels.
        CollectionAssert.AreEqual({"", "a"}, l.GetLabels)
        ' Removing a label from a hash that has none throws ArgumentException.
        Assert.Throws(Of ArgumentException)(Sub() l.RemoveLabelForTorrent("h9", "a"))
    End Sub

    ' Rows added at once, as by magnets fetched on threads of their own, each get their labels and row.
    <Test>
    Sub LabelsAddedTogetherAreAllKept()
        Dim f = Main, hashes = Enumerable.Range(0, 256).Select(Function(i) TorrentKit.Unique("hash")).ToArray
        ' 256 unique hashes are added at once from pool threads, each hash also passed as its own
        ' name.
        Threading.Tasks.Parallel.ForEach(hashes, Sub(h) f.AddTorrentItemASY(h, 0, h, "0", "0", "Stopped", New List(Of String) From {Tracker}))
        For Each h In hashes
            ' The test passes only if TorrentKit.Row succeeds for every hash.
            TorrentKit.Row(h)
        Next
    End Sub

    ' Selects the filter: T/F for downloading idle, at 5 B/s, seeding idle, up at 5 B/s, paused.
    Private Function Coloured(node As TreeNode) As String
        Dim f = Main
        f.TreeView1.SelectedNode = node
        ' The pause gives the new selection time to take effect before ShouldIColorItem is asked.
        Pump(1300)
        ' Each case is (state, download speed, upload speed); e.g. "TTFFF" means only the two
        ' downloading cases are coloured.
        Return String.Concat({("Downloading", 0, 0), ("Downloading", 5, 0), ("Seeding", 0, 0), ("Seeding", 0, 5), ("Paused", 0, 0)}.Select(Function(c) If(f.ShouldIColorItem(c.Item1, c.Item2, c.Item3), "T", "F")))
    End Function

    <Test>
    Sub FilterColouringRule()
        ' idle is the result for node 3; only its characters 0, 2 and 4, the three zero-speed
        ' cases, are checked, and all must be T.
        Dim n = Main.TreeView1.Nodes(0), idle = Coloured(n.Nodes(3))
        Dim seen = {Coloured(n.Nodes(0)), Coloured(n.Nodes(1)), Coloured(n.Nodes(2)), Coloured(n.Nodes(4)), idle(0) & idle(2) & idle(4), Coloured(n)}
        ' Node 0 colours only downloading, nodes 1 and 4 only seeding, node 2 only the cases with
        ' speed, and the root none.
        CollectionAssert.AreEqual({"TTFFF", "FFTTF", "FTFTF", "FFTTF", "TTT", "FFFFF"}, seen)
    End Sub

    <Test>
    Sub LabelTreeIsShownAndFollowsRemoval()
        Dim f = Main, kept = TorrentKit.Unique("Kept")
        Dim a = Add("lt", kept), b = Add("lt", kept)
        Until(Function() LabelNode(kept)?.Text = kept & "(2)")
        Pick(b)
        ' Unconfirmed keeps any confirmation box from blocking the removal.
        Unconfirmed(AddressOf f.RemoveFromListToolStripMenuItem.PerformClick)
        Until(Function() LabelNode(kept)?.Text = kept & "(1)", 5)
        ' The message is the failure text, shown if the count is still 2.
        Assert.AreEqual(kept & "(1)", LabelNode(kept)?.Text, "a removed torrent still counts")
        Assert.IsTrue(f.LabelTree.Visible AndAlso f.LabelTree.Enabled, "the label tree can't be seen or used")
    End Sub

    ' A node stands for its whole label name, and goes once no torrent has the label.
    <Test>
    Sub LabelNodesStandForWholeNames()
        ' longer begins with name, so a prefix match would mix up the two labels.
        Dim f = Main, name = TorrentKit.Unique("Musica"), longer = name & " clasica"
        Dim a = Add("lm", longer), b = Add("lm", name)
        Expect(name & "(1)", Function() LabelNode(name)?.Text)
        Assert.AreEqual(longer & "(1)", LabelNode(longer)?.Text)
        SelectLabel(longer)
        ' The whole label is matched: the selected longer gives True, and name gives False.
        Assert.AreEqual("True,False", f.ShouldIColorItemBecauseItsLabelSelected(longer) & "," & f.ShouldIColorItemBecauseItsLabelSelected(name))
        f.PauseAllWithThisLabelToolStripMenuItem.PerformClick()
        ' Only a, with the longer label, is paused.
        Assert.AreEqual("Paused,Downloading", States(a, b))
        SelectLabel(Nothing)
        Pick(b)
        f.ClearLabelToolStripMenuItem.PerformClick()
        ' Clearing b's label leaves no torrent with name, so its node must go.
        Expect(Nothing, Function() LabelNode(name), "a label no torrent has keeps its node")
    End Sub

    <Test>
    Sub RemoveAllWithLabelRemovesItsRows()
        Dim f = Main, other = Add("all"), name = TorrentKit.Unique("All"), a = Add("all", name), b = Add("all", name)
        Until(Function() LabelNode(name)?.Text = name & "(2)")
        ' The label is selected in the tree while other is picked in the list.
        SelectLabel(name)
        Pick(other)
        ' The command must remove the label's rows, a and b, and keep the picked row of other.
        Assert.DoesNotThrow(Sub() Unconfirmed(AddressOf f.OnlyFromListToolStripMenuItem.PerformClick))
        SelectLabel(Nothing)
        Assert.IsNotNull(RowOf(other), "the row selected in the list has another label")
        Assert.IsNull(RowOf(a))
        Assert.IsNull(RowOf(b))
    End Sub

    ' A feeds manager of its own adds the feed, saves it; another loads it back.
    Private Function SaveAndLoad(url As String, name As String) As NovelliChannel
        ' One unique key names both the manager and its save, so saves from other tests don't mix
        ' in.
        Dim key = TorrentKit.Unique("t"), fm As New FeedsManager(key)
        fm.AddNewFeed(New NewFeedParameters With {.url = url, .name = name, .auto = True, .interval = TimeSpan.FromMinutes(20)})
        fm.Save(key)
        Dim back As New FeedsManager(key)
        back.LoadFromSave(key)
        ' Channels are read only once Inited holds.
        WaitFor(Function() back.Inited)
        ' Single fails unless exactly one channel was loaded.
        Return back.Channels.Single
    End Function

    <Test>
    Sub FeedsSaveAndLoadBack()
        Dim url = Feed(TorrentKit.Unique("Saved"), 2), c = SaveAndLoad(url, "¡Mi feed!")
        ' The name with non-ASCII marks checks the text round trip; every field is compared as
        ' text, e.g. the 20-minute interval as "20".
        Assert.AreEqual({"¡Mi feed!", url, "True", "20", "2"}, {c.Name, c.ParentURL, CStr(c.autodownload), CStr(c.Interval.TotalMinutes), CStr(c.RssC.Items.Count)})
    End Sub

    ' An empty channel is checked without failing; guids are compared by value.
    <Test>
    Sub CheckingAnEmptyChannel()
        Dim title = TorrentKit.Unique("Vacio"), fm As New FeedsManager(title)
        ' The feed starts with 0 items, so the first check runs on an empty channel.
        fm.AddNewFeed(New NewFeedParameters With {.url = Feed(title, 0)})
        Dim c = fm.Channels.Single
        Assert.DoesNotThrow(Sub() fm.CheckChannelByID(c.ID))
        ' The same title with 2 makes the same URL serve two items, which the next check picks up.
        Feed(title, 2)
        fm.CheckChannelByID(c.ID)
        Assert.AreEqual(2, c.RssC.Items.Count)
        Dim changed = GetType(FeedsManager).GetMethod("ListChanged", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' Equal item lists, the channel's and a fresh fetch of the same URL, must give False, i.e.
        ' not changed.
        Assert.IsFalse(CBool(changed.Invoke(fm, {c.RssC.Items, fm.GetChannelsFromURL(c.ParentURL)(0).Items})))
    End Sub

    ' One click checks a channel once, an empty one too; the list changes on the UI thread only.
    <Test>
    Sub CheckingFeedsListsTheirNewItems()
        Dim f = Main, title = TorrentKit.Unique("Check"), empty = TorrentKit.Unique("Nada"), checks = 0, offThread = False
        ' feedo is read by reflection to get the form's own FeedsManager.
        Dim feeds = CType(GetType(Form1).GetProperty("feedo", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), FeedsManager)
        ' Raises are counted with Interlocked, since they may come on other threads.
        Dim counted As FeedsManager.FeedUpdatedEventHandler = Sub(url, id) Threading.Interlocked.Increment(checks)
        ' watched stays True once any status change happens off the UI thread.
        Dim watched As EventHandler = Sub() offThread = offThread OrElse f.InvokeRequired
        AddHandler feeds.FeedUpdated, counted
        AddHandler f.FeedsengineST.TextChanged, watched
        AddFeed(Feed(empty, 0), empty)
        AddFeed(Feed(title, 2), title)
        Expect(2, Function() FeedItems(title))
        ' One check is clicked on the empty feed.
        FeedPick(f.CheckFeedToolStripMenuItem, empty)
        Until(Function() checks > 0)
        Feed(title, 3)
        FeedPick(f.CheckFeedToolStripMenuItem, title)
        ' A single check of title must list its third item within 5 seconds.
        Until(Function() FeedItems(title) = 3, 5)
        Dim one = FeedItems(title)
        Feed(title, 4)
        ' Clearing the status makes the wait below see a new completion message, not an old one.
        f.FeedsengineST.Text = ""
        f.CheckAllFeedsToolStripMenuItem.PerformClick()
        Until(Function() f.FeedsengineST.Text.Contains("Todos los feeds actualizados"))
        ' The pause gives late events time to arrive before the handlers are removed.
        Pump(500)
        RemoveHandler feeds.FeedUpdated, counted
        RemoveHandler f.FeedsengineST.TextChanged, watched
        ' one holds 3 after the single check; 4 is expected after checking all.
        Assert.AreEqual("3,4", one & "," & FeedItems(title), "listed after checking one, then all")
        Assert.AreEqual(2, checks, "checks for two clicks")
        Assert.IsFalse(offThread, "status set off the UI thread")
    End Sub

    Private Sub Scope(names As Boolean, files As Boolean)
        Dim f = Main
        ' PerformClick flips the check, so it is clicked only when the state differs from the one
        ' wanted.
        If f.SearchInTorrentsToolStripMenuItem.Checked <> names Then f.SearchInTorrentsToolStripMenuItem.PerformClick()
        If f.SearchInTorrentFilesToolStripMenuItem.Checked <> files Then f.SearchInTorrentFilesToolStripMenuItem.PerformClick()
    End Sub

    ' Searches from the toolbar; the results as "Torrent" or "File:name".
    Private Function Found(text As String) As String
        Main.ToolStripTextBox1.Text = text
        Main.ToolStripSplitButton3.PerformButtonClick()
        Dim w = Application.OpenForms.OfType(Of Searcher).Last
        ' A file result has "File" in its first column and its path in column 2, e.g. "File:" plus
        ' the tag and ".txt".
        Dim rows = String.Join(",", w.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) If(i.Text = "File", "File:" & Path.GetFileName(i.SubItems(2).Text), i.Text)))
        w.Close()
        Return rows
    End Function

    <Test>
    Sub SearchScopeFlagsAndFileNames()
        ' The extra file's name contains the tag, so a search by the tag can match both the
        ' torrent and the file.
        Dim tag = TorrentKit.Unique("scope"), mark = tag & ".txt", h = Add(tag, extraFile:=mark)
        Try
            Scope(True, True)
            Assert.AreEqual("Torrent,File:" & mark, Found(tag))
            Scope(True, False)
            Assert.AreEqual("Torrent", Found(tag))
            Scope(False, True)
            Assert.AreEqual("File:" & mark, Found(tag))
        Finally
            ' Both scopes are turned back on for later tests.
            Scope(True, True)
        End Try
    End Sub

    <Test>
    Sub RemoveWithDataDeletesTheFilesWithoutAsking()
        ' A seeding torrent has its data in its own folder, which should be deleted.
        Dim f = Main, h = Add("data", seeding:=True), dir = f.GetTorrentObjectHandleByHash(h).SavePath
        Dim asked As New Box(DialogResult.No)
        Pick(h)
        Unconfirmed(AddressOf f.RemoveAndDeleteDataToolStripMenuItem.PerformClick)
        ' Polling stops so asked can't catch a box from a later step.
        asked.Done()
        Assert.AreEqual(0, asked.Texts.Count)
        Assert.IsNull(RowOf(h))
        Expect(False, Function() Directory.Exists(dir))
    End Sub

    <Test>
    Sub NonNumberSpeedLimitIsRefused()
        Dim warn As New Box(DialogResult.OK)
        Try
            Assert.DoesNotThrow(Sub() Limit(Main.SetDownloadLimitToolStripMenuItem, "mucho"))
        Finally
            warn.Done()
        End Try
        ' Exactly one message must have been shown for the text that isn't a number.
        Assert.AreEqual(1, warn.Texts.Count)
    End Sub

    <Test>
    Sub CloseHidesToTrayAndDoubleClickShowsIt()
        Dim f = Main
        SetSettingBool("minimizeapp", True)
        Try
            ' The message is the failure text, shown if the setting didn't take.
            Assert.IsTrue(GetSettingBool("minimizeapp"), "else a close ends the process")
            f.Close()
            Pump(300)
            Assert.IsFalse(f.Visible)
            ' The protected OnDoubleClick is invoked by reflection to raise DoubleClick, since
            ' NotifyIcon has no public way to do it.
            GetType(NotifyIcon).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.NotifyIcon1, {EventArgs.Empty})
            Assert.IsTrue(f.Visible)
        Finally
            SetSettingBool("minimizeapp", False)
            ' The window is shown again if an assert failed while it was hidden.
            If Not f.Visible Then f.Show()
        End Try
    End Sub

    <Test>
    Sub ToolbarOrderCustomizedAndReset()
        Dim f = Main
        ' The test starts from the default order.
        f.ResetToolStripMenuItem.PerformClick()
        Dim warn As New Box(DialogResult.OK)
        ' The first item is selected, the separator is removed and an item moved down, then the
        ' dialog is accepted; warn answers the one message this raises.
        OnDialog(Of menuCustomizer)(Sub(d)
            d.ListBox1.SelectedIndex = 0
            d.RemoveSeparatorButton.PerformClick()
            d.DownButton.PerformClick()
            d.Button1.PerformClick()
        End Sub)
        f.CustomizeToolStripMenuItem.PerformClick()
        Assert.AreEqual(1, warn.Texts.Count)
        ' The two split buttons end up swapped, and Reset puts ToolStripSplitButton1 first again.
        Assert.AreSame(f.ToolStripSplitButton2, f.ToolStrip1.Items(0))
        Assert.AreSame(f.ToolStripSplitButton1, f.ToolStrip1.Items(1))
        f.ResetToolStripMenuItem.PerformClick()
        Assert.AreSame(f.ToolStripSplitButton1, f.ToolStrip1.Items(0))
    End Sub

    <Test>
    Sub PieceViewColourAndFileMarks()
        ' marks is kept so the two clicks below leave the setting as it was.
        Dim f = Main, marks = f.ShowFilesLocationsToolStripMenuItem.Checked
        ' The colour dialog is accepted as it is; the test expects black, saved as text and given
        ' to the piece view.
        Dim pick As New Box(DialogResult.OK, "DialogForm")
        f.ChangeColorToolStripMenuItem.PerformClick()
        Assert.AreEqual(ColorToString(Color.Black), GetSettingStr("pivColor"))
        Assert.AreEqual(Color.Black.ToArgb, f.PieceIndexView1.BrushColor.ToArgb)
        ' Npb1 keeps its white colour.
        Assert.AreEqual(Color.White.ToArgb, f.Npb1.Color.ToArgb)
        f.ShowFilesLocationsToolStripMenuItem.PerformClick()
        Assert.AreEqual(Not marks, GetSettingBool("showFileLoc"))
        f.ShowFilesLocationsToolStripMenuItem.PerformClick()
    End Sub

    <Test>
    Sub FontAndRendererFromPreferences()
        Try
            Prefs(Sub(d)
                ' The before action sets a 14-point font in the font dialog before it is accepted.
                Dim pick As New Box(DialogResult.OK, "DialogForm", Sub(x) d.FontDialog1.Font = New Font(FontFamily.GenericSansSerif, 14))
                d.TabControl1.SelectedTab = d.TabPage4
                d.fontButton.PerformClick()
                d.dotNetRendereCheck.Checked = True
                d.Button1.PerformClick()
            End Sub)
            Assert.AreEqual(14, getSettingFont("font").SizeInPoints, 0.1)
            Assert.AreEqual(14, Main.ToolStrip1.Font.SizeInPoints, 0.1)
            ' The font is cleared before the restart, so only the renderer setting carries over.
            SetSettingStr("font", "")
            App.Restart()
            Assert.AreNotEqual("Windows7Renderer", Main.TorrentListMenu.Renderer.GetType.Name)
        Finally
            SetSettingStr("font", "")
            SetSettingBool("dotNetRendere", False)
        End Try
    End Sub

    <Test>
    Sub SavedFontIsUsedAtTheNextStart()
        ' Without a handler, an error in the window ends the test run.
        Dim errors As New List(Of Exception), h As Threading.ThreadExceptionEventHandler = Sub(s, e) errors.Add(e.Exception)
        AddHandler Application.ThreadException, h
        Try
            SetSettingFont("font", New Font(FontFamily.GenericSansSerif, 14))
            App.Restart()
            ' The pause lets the restarted window finish starting, so any error reaches the
            ' handler.
            Pump(2000)
            Assert.AreEqual(14, Main.Font.SizeInPoints, 0.1)
            ' Messages are compared so that a failure lists them.
            Assert.IsEmpty(errors.Select(Function(x) x.Message))
        Finally
            SetSettingStr("font", "")
            App.Restart()
            Pump(1000)
            ' The handler is removed last, so errors from the restoring restart are caught too.
            RemoveHandler Application.ThreadException, h
        End Try
    End Sub

End Class
