Imports BShare

''' <summary>Feeds the tests write into the local server's folder; the feeds and tray menus.</summary>
Public Module AppHelp

    ' Writes an RSS 2.0 file of one channel with that many items; returns its URL.
    Function Feed(title As String, items As Integer) As String
        ' Feed("Canal", 2) writes items titled "Canal 1" and "Canal 2" with guids "Canal1" and
        ' "Canal2", so every item of one call has its own guid.
        File.WriteAllText(Path.Combine(Environment.GetEnvironmentVariable("BSHARE_CACHE"), title & ".xml"),
            "<?xml version=""1.0""?><rss version=""2.0""><channel><title>" & title & "</title>" &
            String.Concat(Enumerable.Range(1, items).Select(Function(i) "<item><title>" & title & " " & i & "</title><guid>" & title & i & "</guid></item>")) &
            "</channel></rss>")
        ' The trailing slash is trimmed so that a proxy value ending in / and the title X give
        ' exactly one slash before X.xml, not two.
        Return Environment.GetEnvironmentVariable("http_proxy").TrimEnd("/"c) & "/" & title & ".xml"
    End Function

    Function FeedItems(name As String) As Integer
        ' Rows are matched by their group's header, which is the feed's display name; rows with no
        ' group are skipped before Header is read.
        Return Main.RSStreeView.Items.Cast(Of ListViewItem).Count(Function(i) i.Group IsNot Nothing AndAlso i.Group.Header = name)
    End Function

    ' Feeds > add: own name, checked every 15 minutes; first with no URL.
    Sub AddFeed(url As String, name As String, Optional emptyFirst As Boolean = False)
        ' The handler is registered before the menu click that opens the dialog, since that click
        ' does not return until the dialog is closed.
        OnDialog(Of AddNewFeed)(Sub(d)
            ' With emptyFirst, OK is pressed before any URL is typed, giving the refused attempt
            ' that FeedAddListAndRemove expects to be recorded once.
            If emptyFirst Then d.Button1.PerformClick()
            d.feedURLtextbox.Text = url
            d.CheckBox1.Checked = True
            d.cutomName.Text = name
            d.CheckBox2.Checked = True
            d.NumericUpDown1.Value = 15
            d.Button1.PerformClick()
            ' A dialog still open after OK is closed here, so the menu click below can return
            ' instead of leaving the test hanging.
            If d.Visible Then d.Close()
        End Sub)
        Main.AddNewFeedToolStripMenuItem.PerformClick()
    End Sub

    ' Clicks the channel in a submenu of the feeds button (filled as it opens).
    Sub FeedPick(menu As ToolStripMenuItem, name As String)
        Main.ToolStripSplitButton2.ShowDropDown()
        Main.ToolStripSplitButton2.HideDropDown()
        ' First throws when no entry has that text, so a missing feed fails the test rather than
        ' clicking nothing.
        menu.DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Text = name).PerformClick()
    End Sub

    Sub Prefs(act As Action(Of settings))
        OnDialog(Of settings)(Sub(d)
            act(d)
            ' If act leaves the preferences dialog open, it is closed so that the menu click that
            ' showed it returns.
            If d.Visible Then d.Close()
        End Sub)
        Main.PereferencesToolStripMenuItem1.PerformClick()
    End Sub

    ' A tray limit item answered with that text; a dialog that stays open is closed.
    Sub Limit(item As ToolStripMenuItem, text As String)
        OnDialog(Of FastRequest)(Sub(r)
            r.TextBox1.Text = text
            r.Button1.PerformClick()
            If r.Visible Then r.Close()
        End Sub)
        item.PerformClick()
    End Sub

End Module

<TestFixture>
Public Class AppJobsTests
    Inherits JobFixture

    <Test>
    Sub FeedAddListAndRemove()
        ' The display name differs from the channel title, so the groups found later must carry
        ' the custom name rather than the feed's own title.
        Dim title = TorrentKit.Unique("Canal"), name = title & " propio", warn As New Box(DialogResult.OK)
        AddFeed(Feed(title, 2), name, True)
        ' Only the first, empty attempt may be recorded; the valid add that follows must not add a
        ' second entry.
        Assert.AreEqual(1, warn.Texts.Count, "empty URL refused")
        ' The count is passed as a lambda, so Expect can read it again rather than taking it once
        ' here.
        Expect(2, Function() FeedItems(name))
        FeedPick(Main.RemoveFeedToolStripMenuItem, name)
        ' Removing the feed must drop its whole group, not just the rows under it.
        Assert.IsFalse(Main.RSStreeView.Groups.Cast(Of ListViewGroup).Any(Function(g) g.Header = name))
    End Sub

    <Test>
    Sub PreferencesAreSavedAndTakeEffect()
        Dim max = GetSettingInt("maxActiveTorrent")
        Prefs(Sub(d)
            d.maxActiveNum.Value = max + 1
            d.Button2.PerformClick()
        End Sub)
        ' Changing the value and then pressing Button2 must leave the stored maxActiveTorrent as
        ' it was.
        Assert.AreEqual(max, GetSettingInt("maxActiveTorrent"))
        Dim warn As New Box(DialogResult.OK)
        Prefs(Sub(d)
            d.maxActiveNum.Value = max + 1
            d.confirmRemovalCheck.Checked = False
            ' A TLS line without | is tried first; the assertions below expect exactly one warning
            ' for it, while the later press with an empty box must still save max + 1 and
            ' confirmRemoval off.
            d.TLSBox.Text = "tracker sin etiqueta"
            d.Button1.PerformClick()
            d.TLSBox.Text = ""
            d.Button1.PerformClick()
        End Sub)
        ' The removal is tied to the saved preference: asked must record nothing and the row must
        ' be gone afterwards.
        Dim asked As New Box(DialogResult.No), h = Add("pref")
        Pick(h)
        Try
            Main.RemoveFromListToolStripMenuItem.PerformClick()
            Assert.AreEqual(1, warn.Texts.Count, "TLS line without | refused")
            Assert.AreEqual(max + 1, GetSettingInt("maxActiveTorrent"))
            Assert.AreEqual(0, asked.Texts.Count)
            Assert.IsNull(RowOf(h))
        Finally
            asked.Done()
            SetSettingInt("maxActiveTorrent", max)
            SetSettingBool("confirmRemoval", True)
        End Try
    End Sub

    <Test>
    Sub ShowDetailsHidesAndShowsTheTabs()
        ' The test works from whichever state the menu starts in: if shown is True, one click
        ' collapses Panel2 and saves viewDetailsChecked as False, and a second click expands the
        ' panel again.
        Dim f = Main, shown = f.ShowDetailsToolStripMenuItem.Checked
        f.ShowDetailsToolStripMenuItem.PerformClick()
        Assert.AreEqual(shown, f.BigBox.Panel2Collapsed)
        Assert.AreEqual(Not shown, GetSettingBool("viewDetailsChecked"))
        f.ShowDetailsToolStripMenuItem.PerformClick()
        Assert.AreEqual(Not shown, f.BigBox.Panel2Collapsed)
    End Sub

    <Test>
    Sub TrayMenuActsOnAllTorrentsAndSetsLimits()
        ' s is added already seeding and d is not, so Start all must bring them back in different
        ' states.
        Dim f = Main, s = Add("tray", seeding:=True), d = Add("tray")
        ' The completion balloon for the seeding torrent is awaited before the bulk actions, so
        ' its message cannot arrive in the middle of them.
        Expect("'" & f.GetTorrentObjectHandleByHash(s).Torrent.Name & "' Ha finalizado la descarga.", Function() f.NotifyIcon1.BalloonTipText)
        f.PauseAllToolStripMenuItem.PerformClick()
        Assert.AreEqual("Paused,Paused", States(s, d))
        f.StartAllToolStripMenuItem.PerformClick()
        ' Start all resumes each torrent according to its data: the complete one seeds and the
        ' other downloads.
        Assert.AreEqual("Seeding,Downloading", States(s, d))
        f.StopAllToolStripMenuItem.PerformClick()
        Assert.AreEqual("Stopped,Stopped", States(s, d))
        Try
            Limit(f.SetDownloadLimitToolStripMenuItem, "50")
            Limit(f.SetUploadLimitToolStripMenuItem, "20")
            ' Limits are entered in kB/s and saved as entered, while the engine gets bytes per
            ' second: 50 × 1024 = 51200 and 20 × 1024 = 20480.
            Assert.AreEqual({50, 51200, 20, 20480}, {GetSettingInt("MaxDLSpeed"), f.engine.Settings.GlobalMaxDownloadSpeed, GetSettingInt("MaxUPSpeed"), f.engine.Settings.GlobalMaxUploadSpeed})
        Finally
            ' Both limits are set back to 0 even if the assertion above fails.
            Limit(f.SetDownloadLimitToolStripMenuItem, "0")
            Limit(f.SetUploadLimitToolStripMenuItem, "0")
        End Try
    End Sub

    <Test>
    Sub AboutOpensTheLegalNotices()
        Dim version = "", notices = ""
        ' This handler keeps polling after the About handler starts, and it fires only once
        ' a.Button1 has opened the notices window, which it then closes with that window's own
        ' Button1.
        OnDialog(Of legalnoticesfrom)(Sub(l)
            notices = l.RichTextBox1.Text
            l.Button1.PerformClick()
        End Sub)
        OnDialog(Of about)(Sub(a)
            version = a.Label2.Text
            a.Button1.PerformClick()
            a.Button2.PerformClick()
        End Sub)
        Main.AboutToolStripMenuItem1.PerformClick()
        StringAssert.StartsWith("Versión ", version)
        StringAssert.Contains("MonoTorrent", notices)
    End Sub

    <Test>
    Sub ExitSavesStateAndFeedsForTheNextStart()
        Dim h = Add("exit", seeding:=True), hex = Main.GetTorrentObjectHandleByHash(h).InfoHash.ToHex
        Dim name = TorrentKit.Unique("Salida"), url = Feed(name, 2)
        AddFeed(url, name)
        Expect(2, Function() FeedItems(name))
        Dim saved = {"temps.BShare", "dht.BShare", "tup.as"}.Select(Function(n) Path.Combine(MYDIR, n)).ToArray
        ' The three files are deleted first, so their presence after Restart shows that the
        ' shutdown wrote them again.
        Array.ForEach(saved, AddressOf File.Delete)
        App.Restart()
        Assert.IsTrue(saved.All(AddressOf File.Exists))
        ' The saved state must hold the torrent's info hash as ASCII hex, and tup.as must hold the
        ' handle followed by "!".
        StringAssert.Contains(hex, Text.Encoding.ASCII.GetString(File.ReadAllBytes(saved(0))))
        StringAssert.Contains(h & "!", File.ReadAllText(saved(2)))
        ' The feed URL must be kept in the feednov setting, so that the next start can load the
        ' feed again.
        StringAssert.Contains(url, GetSettingStr("feednov"))
        ' After the restart, the torrent must come back seeding and the feed's two items must
        ' reappear.
        Expect("Seeding", Function() StateOf(h))
        Expect(2, Function() FeedItems(name))
        ' An exit the user did not ask for (system shutdown, Application.Exit) closes the window
        ' after one shutdown, even with "minimizeapp" set.
        SetSettingBool("minimizeapp", True)
        Dim f = Main, closings = 0
        AddHandler f.FormClosing, Sub() closings += 1
        Application.Exit()
        SetSettingBool("minimizeapp", False)
        ' Exactly one FormClosing and a disposed form show that, with minimizeapp on, the exit was
        ' not turned into a hide.
        Assert.AreEqual({"1", "True"}, {CStr(closings), CStr(f.IsDisposed)})
        ' IsRunning is reset, as Restart does, so the next read of Main waits for the new window
        ' to set it again.
        API.IsRunning = False
        ' The seeding torrent must survive this unrequested exit just as it survived the Restart.
        Expect("Seeding", Function() StateOf(h))
    End Sub

End Class
