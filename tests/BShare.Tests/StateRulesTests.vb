Imports BShare
Imports K = BShare.Tests.TorrentKit

' Rules that jobs 1 to 8 rest on.
<TestFixture>
Public Class StateRulesTests
    Inherits JobFixture

    ' A torrent whose name climbs out of the save folder with ".." is not added.
    <Test>
    Public Sub NameWithDotDotIsRefused()
        Dim escape = K.Unique("escape")
        Dim t = K.Named(App.NewDataFolder("datos", 3000), "../" & escape, Path.Combine(Path.GetTempPath, escape & ".torrent"))
        K.Drop(t)
        App.Pump(2500)
        Assert.AreEqual(0, K.Rows(K.Tag(t)).Length)
        Assert.IsNull(K.Manager(K.Tag(t)))
        Assert.IsFalse(Directory.Exists(Path.Combine(Path.GetDirectoryName(K.SaveFolder), escape)))
    End Sub

    ' The "loadtorrentfrom" scan adds the torrents of a folder holding other files too.
    <Test>
    Public Sub WatchFolderSkipsFilesThatAreNotTorrents()
        Dim t = App.MakeTorrentFile(App.NewDataFolder(K.Unique("watch"), 3000))
        File.WriteAllText(Path.Combine(Path.GetDirectoryName(t), "notas.txt"), "no es un torrent")
        Assert.DoesNotThrow(Sub() App.Main.AutoLoadTorrents(Path.GetDirectoryName(t)))
        K.Row(K.Tag(t))
    End Sub

    ' Two torrents saved under the same file name both come back at the next start.
    ' ValuesStore: the first line of a name wins, AddKey replaces it or adds one, Save writes
    ' the lines and a new store reads them.
    <Test>
    Public Sub ValuesStoreRoundTrip()
        Dim name = Path.Combine(Path.GetTempPath, K.Unique("vs"))
        File.WriteAllLines(name & ".as", {"a!1", "a!2", "b!x"})
        Dim vs As New ValuesStore(name)
        Assert.AreEqual("1", vs.GetKey("a"))
        Assert.IsNull(vs.GetKey("c"))
        Assert.IsTrue(vs.KeyExist("b"))
        Assert.IsFalse(vs.KeyExist("c"))
        vs.AddKey("a", "3")
        vs.AddKey("c", "4")
        vs.Save()
        CollectionAssert.AreEqual({"a!3", "a!2", "b!x", "c!4"}, File.ReadAllLines(name & ".as"))
        Assert.AreEqual("3", New ValuesStore(name).GetKey("a"))
    End Sub

    ' A value holding "!" (a folder such as "¡Películas!") comes back whole.
    <Test>
    Public Sub ValuesStoreKeepsValuesWithExclamationMarks()
        Dim name = Path.Combine(Path.GetTempPath, K.Unique("vs"))
        Dim vs As New ValuesStore(name)
        vs.AddKey("savepath", "/home/ana/¡Películas!/2024")
        vs.Save()
        Assert.AreEqual("/home/ana/¡Películas!/2024", New ValuesStore(name).GetKey("savepath"))
    End Sub

    ' CheckForCorruptedSettings gives an unreadable "port" and "maxActiveTorrent" their
    ' defaults and keeps a good value.
    <Test>
    Public Sub UnreadableSettingsGetDefaults()
        Dim keys = {"port", "maxActiveTorrent", "MaxCons"}
        Dim saved = keys.Select(Function(k) SettingsManager.GetSettingStr(k)).ToArray
        Try
            SettingsManager.SetSettingStr("port", "puerto")
            SettingsManager.SetSettingStr("maxActiveTorrent", "")
            SettingsManager.SetSettingStr("MaxCons", "123")
            SettingsManager.CheckForCorruptedSettings()
            Assert.AreEqual(52300, SettingsManager.GetSettingInt("port"))
            Assert.AreEqual(10, SettingsManager.GetSettingInt("maxActiveTorrent"))
            Assert.AreEqual(123, SettingsManager.GetSettingInt("MaxCons"))
        Finally
            For i = 0 To keys.Length - 1
                SettingsManager.SetSettingStr(keys(i), saved(i))
            Next
        End Try
    End Sub

    ' With maxActiveTorrent 1 only the first row of the list keeps running, in the list's order.
    <Test>
    Public Sub TorrentsPastTheLimitAreStopped()
        Dim saved = SettingsManager.GetSettingStr("maxActiveTorrent")
        Try
            SettingsManager.SetSettingInt("maxActiveTorrent", 1)
            App.Restart()
            App.WaitFor(Function() App.Main.TorrentListView.Items.Count = App.Main.torrents.Count)
            App.Pump(1500)
            ' An empty list numbers the new rows 00, 01 and 02.
            For Each r In App.Main.TorrentListView.Items.Cast(Of ListViewItem).ToArray
                K.SelectOnly(CStr(r.Tag))
                Unconfirmed(AddressOf App.Main.RemoveFromListToolStripMenuItem.PerformClick)
            Next
            Dim seeds = {K.Seeded(3000), K.Seeded(3000), K.Seeded(3000)}
            K.Drop(seeds)
            K.WaitState(K.Tag(seeds(0)), "Seeding")
            K.WaitState(K.Tag(seeds(1)), "Stopped")
            K.WaitState(K.Tag(seeds(2)), "Stopped")
            K.SelectOnly(K.Tag(seeds(2)))
            App.Main.ToolStripButton7.PerformClick()
            App.Main.ToolStripButton7.PerformClick()
            For Each r As ListViewItem In App.Main.TorrentListView.Items
                r.Selected = True
            Next
            App.Main.StartToolStripMenuItem.PerformClick()
            K.WaitState(K.Tag(seeds(2)), "Seeding")
            K.WaitState(K.Tag(seeds(0)), "Stopped")
            K.WaitState(K.Tag(seeds(1)), "Stopped")
        Finally
            SettingsManager.SetSettingStr("maxActiveTorrent", saved)
            App.Restart()
        End Try
    End Sub

    ' A torrent added twice in one batch is refused; at the next start it comes back with its
    ' state and number.
    <Test>
    Public Sub TorrentAddedAgainIsRefused()
        Dim t = K.Seeded(3000), copy = Path.Combine(App.NewDataFolder("copia"), "copia.torrent")
        File.Copy(t, copy)
        Using box As New MessageCatcher
            K.Drop(t, copy)
            Assert.IsTrue(box.Saw("se encuentra añadido"), "in one batch")
        End Using
        K.WaitState(K.Tag(t), "Seeding")
        K.SelectOnly(K.Tag(t))
        App.Main.ToolStripButton2.PerformClick()
        K.WaitState(K.Tag(t), "Stopped")
        Dim number = K.Row(K.Tag(t)).Text
        App.Restart()
        App.Pump(1500)
        Assert.AreEqual({number, "Stopped"}, {K.Row(K.Tag(t)).Text, K.Row(K.Tag(t)).SubItems(3).Text})
        Assert.AreEqual(1, K.Rows(K.Tag(t)).Length)
    End Sub

    ' Magnet links given together, as on the command line, get rows numbered one after another.
    <Test>
    Public Sub MagnetsGivenTogetherGetTheirOwnNumbers()
        Dim names = {K.Unique("mag"), K.Unique("mag"), K.Unique("mag")}
        Dim files = names.Select(Function(n) App.MakeTorrentFile(App.NewDataFolder(n, 3000))).ToArray
        Dim count = App.Main.TorrentListView.Items.Count
        For i = 0 To 2
            File.Copy(files(i), Path.Combine(Environment.GetEnvironmentVariable("BSHARE_CACHE"), names(i) & ".torrent"))
        Next
        For i = 0 To 2
            App.Main.loadTorrentFromMagnet(New MonoTorrent.MagnetLink("magnet:?xt=urn:btih:" & K.Hex(files(i)) & "&dn=" & names(i)))
        Next
        CollectionAssert.AreEquivalent({"0" & count, "0" & (count + 1), "0" & (count + 2)}, files.Select(Function(f) K.Row(K.Tag(f)).Text))
    End Sub

    ' Torrents added at once, as magnets fetched on threads of their own, each keep their first-added date
    ' while the others read theirs.
    <Test>
    Public Sub FirstAddedDatesSetTogetherAreAllKept()
        Dim f = App.Main, hashes = Enumerable.Range(0, 32).Select(Function(i) K.Unique("hash")).ToArray
        Threading.Tasks.Parallel.ForEach(hashes, Sub(h)
                                                     f.SetTorrentFirstAdded(h)
                                                     Array.ForEach(hashes, Sub(o) f.GetTorrentFirstAdded(o))
                                                 End Sub)
        Assert.IsEmpty(hashes.Where(Function(h) App.Main.GetTorrentFirstAdded(h) = Nothing))
    End Sub

    ' Abrir Carpeta with nothing to open the folder with leaves the program running.
    <Test>
    Public Sub OpenFolderFailureIsIgnored()
        K.AddSeeding(K.Seeded(3000))
        Assert.DoesNotThrow(AddressOf App.Main.OpenFolderToolStripMenuItem.PerformClick)
    End Sub

    ' Two torrents added together: down and up move the upper one a place down and back.
    <Test>
    Public Sub MoveDownAndUpReorderRows()
        Dim a = App.MakeTorrentFile(App.NewDataFolder(K.Unique("move"), 2000))
        Dim b = App.MakeTorrentFile(App.NewDataFolder(K.Unique("move"), 2000))
        K.Drop(a, b)
        Dim upper = {K.Row(K.Tag(a)), K.Row(K.Tag(b))}.OrderBy(Function(r) r.Index).First
        Dim place = upper.Index
        K.SelectOnly(CStr(upper.Tag))
        App.Main.ToolStripButton6.PerformClick()
        Assert.AreEqual(place + 1, upper.Index)
        App.Main.ToolStripButton7.PerformClick()
        Assert.AreEqual(place, upper.Index)
    End Sub

    ' A torrent with half its data on disk shows 50 % in the General tab.
    <Test>
    Public Sub PartialDataShowsItsProgress()
        Dim t = K.Seeded(32768, 32768)
        File.Delete(Path.Combine(K.SaveFolder, Path.GetFileNameWithoutExtension(t), "file1.bin"))
        K.Drop(t)
        K.WaitState(K.Tag(t), "Downloading")
        K.SelectOnly(K.Tag(t))
        App.Main.TabControl1.SelectedIndex = 0
        App.WaitFor(Function() App.Main.H_LABEL_THASH.Text = K.Hex(t))
        Assert.AreEqual("50 %", App.Main.H_PROGRESS_LABEL.Text)
        Assert.AreEqual(50, App.Main.Npb1.Value)
        StringAssert.StartsWith("32 KB", App.Main.H_LABEL_TOTALDOWNLOADED.Text)
        StringAssert.Contains("(have 2)", App.Main.H_LABEL_NUMBER_OF_PIECES.Text)
    End Sub

End Class
