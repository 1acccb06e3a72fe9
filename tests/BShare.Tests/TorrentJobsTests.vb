Imports System.Threading
Imports BShare
Imports MonoTorrent.Common
Imports K = BShare.Tests.TorrentKit

' Jobs 2 to 8 and 19 of /work/shared/jobs.md, each as the user does it.
<TestFixture>
Public Class TorrentJobsTests
    Inherits JobFixture

    ' Job 2: Cargar Torrent(s) with two files, then the same one dropped again.
    <Test>
    Public Sub AddTorrentFilesFromMenuAndDrop()
        Dim a = App.MakeTorrentFile(App.NewDataFolder(K.Unique("add"), 20000, 12000))
        Dim b = App.MakeTorrentFile(App.NewDataFolder(K.Unique("add"), 5000))
        K.OnCommonDialog(
            Sub(d, f)
                f.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = """" & a & """ """ & b & """"
                K.Button(f, "Open").PerformClick()
            End Sub)
        App.Main.ToolStripMenuItem1.PerformClick()
        Dim row = K.Row(K.Tag(a))
        Assert.AreEqual(Path.GetFileNameWithoutExtension(a), row.SubItems(1).Text)
        Assert.AreEqual("31.25 KB", row.SubItems(2).Text)
        K.WaitState(K.Tag(a), "Downloading")
        K.Row(K.Tag(b))
        Assert.IsTrue(K.InMttf(a))
        Assert.IsTrue({"vs.as", "files.ntm", "trackers.ntm", "labels.ntm"}.All(Function(n) File.Exists(K.InMyDir("ntm", K.Hex(a), n))))
        Using box As New MessageCatcher
            K.Drop(a)
            Assert.IsTrue(box.Saw("se encuentra añadido"))
        End Using
        App.Pump(1500)
        Assert.AreEqual(1, K.Rows(K.Tag(a)).Length)
        ' A file that isn't a torrent, dropped with one that is: it is reported, the other loads.
        Dim bad = Path.Combine(Path.GetDirectoryName(a), K.Unique("roto") & ".torrent")
        File.WriteAllText(bad, "no es un torrent")
        Dim good = App.MakeTorrentFile(App.NewDataFolder(K.Unique("add"), 3000))
        Using box As New MessageCatcher
            K.Drop(bad, good)
            Assert.IsTrue(box.Saw("Error mientras se abre el fichero torrent"))
        End Using
        K.Row(K.Tag(good))
    End Sub

    ' Job 3: label, trackers, settings, file priority, state and fast resume come back at
    ' the next start; a stopped torrent stays stopped.
    <Test>
    Public Sub TorrentsComeBackAtNextStart()
        Dim ta = K.Seeded(40000, 30000), tb = K.Seeded(9000)
        Dim a = K.Tag(ta), b = K.Tag(tb)
        K.Drop(ta, tb)
        K.WaitState(a, "Seeding")
        K.WaitState(b, "Seeding")
        K.SelectOnly(b)
        Dim f = App.Main
        f.ToolStripButton2.PerformClick()
        K.SelectOnly(a)
        K.OnAccept(Of NewLabel)(Sub(d) d.TextBox1.Text = "películas")
        f.AddToNewOneToolStripMenuItem.PerformClick()
        App.OnDialog(Of Tracker_editor)(
            Sub(d)
                d.TextBox1.Text = App.Tracker & vbCrLf & "http://127.0.0.1:1/announce"
                d.Button1.PerformClick()
            End Sub)
        f.AddToolStripMenuItem.PerformClick()
        K.OnAccept(Of TorrentSettingsEditor)(Sub(d) d.MaxUP.Text = "50")
        f.EditSettingsToolStripMenuItem.PerformClick()
        K.Manager(a).Torrent.Files(1).Priority = Priority.DoNotDownload
        ' Data gone before the exit: only the fast resume data can still say it is complete.
        File.Delete(K.Manager(a).Torrent.Files(0).FullPath)
        K.WaitState(b, "Stopped")
        ' An upload total past 2 GB, as long seeding leaves, is kept through the exit and shown.
        Dim tup As New ValuesStore(K.InMyDir("tup"))
        tup.AddKey(a, "3000000000")
        tup.Save()

        App.Restart()

        K.WaitState(a, "Seeding")
        Dim m = K.Manager(a)
        Assert.AreEqual(100.0, m.Progress)
        StringAssert.Contains("películas", K.Row(a).SubItems(9).Text)
        Assert.AreEqual(50 * 1024, m.Settings.MaxUploadSpeed)
        Assert.AreEqual(Priority.DoNotDownload, m.Torrent.Files(1).Priority)
        CollectionAssert.Contains(K.Trackers(m), "http://127.0.0.1:1/announce")
        App.Pump(2500)
        Assert.AreEqual("Stopped", K.Row(b).SubItems(3).Text)
        Assert.AreEqual("3000000000", New ValuesStore(K.InMyDir("tup")).GetKey(a))
        K.SelectOnly(a)
        App.Main.TabControl1.SelectedIndex = 0
        App.WaitFor(Function() App.Main.H_LABEL_TOTALUPLOADED.Text = Misc.FormatSizeString(3000000000L))
    End Sub

    ' Job 4: the magnet dialog refuses a text that isn't a magnet link, then the
    ' .torrent of a magnet link is fetched from the torrent cache and added.
    <Test>
    Public Sub AddMagnetLinkFromCache()
        Dim name = K.Unique("magnet")
        Dim t = App.MakeTorrentFile(App.NewDataFolder(name, 25000))
        File.Copy(t, Path.Combine(Environment.GetEnvironmentVariable("BSHARE_CACHE"), name & ".torrent"))
        Using box As New MessageCatcher
            App.OnDialog(Of MagnetTorrentAdder)(
                Sub(d)
                    d.TextBox1.Text = "http://example.org/" & name & ".torrent"
                    d.Button1.PerformClick()
                    d.TextBox1.Text = "magnet:?xt=urn:btih:" & K.Hex(t) & "&dn=" & name & "&tr=" & Uri.EscapeDataString(App.Tracker)
                    d.Button1.PerformClick()
                End Sub)
            App.Main.ToolStripMenuItem3.PerformClick()
            Assert.IsTrue(box.Saw("no es un enlace magnet"))
        End Using
        Assert.AreEqual(name, K.Row(K.Tag(t)).SubItems(1).Text)
        K.WaitState(K.Tag(t), "Downloading")
        Assert.IsTrue(K.InMttf(t))
    End Sub

    ' Job 5: Nuevo Torrent refuses an empty name and reports a destination it can't write,
    ' then writes the .torrent with its tracker, comment and private flag, adds it and seeds it
    ' from the source folder.
    <Test>
    Public Sub CreateTorrentAndSeedIt()
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext)
        Dim source = App.NewDataFolder(K.Unique("made"), 30000, 7000)
        Dim dest = source & "-nuevo.torrent"
        App.Main.ToolStripMenuItem4.PerformClick()
        Dim nt = K.OpenForm(Of NewTorrent)()
        nt.source.Text = source
        nt.dest.Text = dest
        nt.trackers.Text = App.Tracker
        nt.comments.Text = "hecho por la prueba"
        nt.isprivate.Checked = True
        Using box As New MessageCatcher
            nt.tname.Text = ""
            nt.Button4.PerformClick()
            Assert.IsTrue(box.Saw("Add a name"))
        End Using
        Assert.IsFalse(File.Exists(dest))
        nt.tname.Text = "nuevo"
        ' A destination that can't be written is reported and the form stays.
        nt.dest.Text = Path.Combine(source & "-no-existe", "nuevo.torrent")
        Using box As New MessageCatcher
            nt.Button4.PerformClick()
            App.WaitFor(Function() box.Saw("Error mientras se crea el torrent"))
        End Using
        App.WaitFor(Function() nt.Button4.Enabled)
        ' Go, Cancel and Go again at once: Go waits for the worker to stop.
        nt.dest.Text = dest
        nt.Button4.PerformClick()
        nt.Button3.PerformClick()
        nt.Button4.PerformClick()
        App.WaitFor(Function() nt.Button4.Enabled OrElse Not nt.Visible)
        If nt.Visible Then nt.Button4.PerformClick()
        App.WaitFor(Function() File.Exists(dest) AndAlso Not nt.Visible, 30)
        Dim made = Torrent.Load(dest)
        Assert.AreEqual("nuevo", made.Name)
        Assert.AreEqual("hecho por la prueba", made.Comment)
        Assert.AreEqual(App.Tracker, made.AnnounceUrls(0)(0))
        StringAssert.Contains("7:privatei1e", Text.Encoding.ASCII.GetString(File.ReadAllBytes(dest)))
        K.WaitState(made.InfoHash.ToString, "Seeding")
        Assert.AreEqual(source, K.Manager(made.InfoHash.ToString).SavePath)
        Assert.IsTrue(Directory.Exists(K.InMyDir("ntm", made.InfoHash.ToHex)))
    End Sub

    ' Job 6: start/pause and stop buttons; the list menu's start, pause, stop, recheck and
    ' announce all; the tray menu's start, pause and stop all.
    <Test>
    Public Sub ControlTorrentFromButtonsAndMenus()
        Dim tag = K.AddSeeding(K.Seeded(33000))
        Dim f = App.Main
        Dim clicks = {f.ToolStripButton4, f.ToolStripButton4, f.PauseAllToolStripMenuItem, f.StartToolStripMenuItem, f.PauseToolStripMenuItem, f.ToolStripButton2}
        Dim states = {"Paused", "Seeding", "Paused", "Seeding", "Paused", "Stopped"}
        For i = 0 To clicks.Length - 1
            clicks(i).PerformClick()
            K.WaitState(tag, states(i))
        Next
        ' Read before the tick: the maxActiveTorrent limit may stop it once all are started.
        f.StartAllToolStripMenuItem.PerformClick()
        Assert.AreEqual(TorrentState.Seeding, K.Manager(tag).State)
        f.StopAllToolStripMenuItem.PerformClick()
        K.WaitState(tag, "Stopped")
        f.RecheckToolStripMenuItem.PerformClick()
        Assert.AreEqual(TorrentState.Hashing, K.Manager(tag).State)
        K.WaitState(tag, "Seeding")
        f.StopToolStripMenuItem.PerformClick()
        K.WaitState(tag, "Stopped")
        f.AnnounceAllToolStripMenuItem1.PerformClick()
        App.WaitFor(Function() K.Row(tag).SubItems(8).Text = "1")
    End Sub

    ' Job 7: the Trackers, Files and Stats tabs show the selected torrent, and edit its
    ' trackers (a line that isn't a URL is refused) and file priorities.
    <Test>
    Public Sub DetailTabsShowTheSelectedTorrent()
        K.Drop(K.Seeded(20000))
        Dim tag = K.AddSeeding(K.Seeded(20000, 20000))
        Dim f = App.Main, m = K.Manager(tag)
        Using box As New MessageCatcher
            App.OnDialog(Of Tracker_editor)(
                Sub(d)
                    d.TextBox1.Text = App.Tracker & vbCrLf & "tracker de prueba"
                    d.Button1.PerformClick()
                    d.TextBox1.Text = App.Tracker & vbCrLf & "udp://127.0.0.1:2/announce"
                    d.Button1.PerformClick()
                End Sub)
            f.AddToolStripMenuItem.PerformClick()
            Assert.IsTrue(box.Saw("no es la dirección de un tracker"))
        End Using
        Dim wanted = {App.Tracker, "udp://127.0.0.1:2/announce"}
        CollectionAssert.AreEquivalent(wanted, K.Trackers(m))
        f.TabControl1.SelectedTab = f.TabPage1
        App.Pump(2500)
        Dim trackers = K.Texts(f.TrackersListView)
        f.TabControl1.SelectedTab = f.TabPage2
        App.Pump(2500)
        Dim files = K.Texts(f.FilesListView)
        Dim mine = f.FilesListView.Items.Cast(Of ListViewItem).FirstOrDefault(Function(i) i.Text = m.Torrent.Files(1).FullPath)
        If mine IsNot Nothing Then
            mine.Selected = True
            f.HighToolStripMenuItem.PerformClick()
        End If
        f.TabControl1.SelectedTab = f.TabPage5
        App.Pump(2500)
        Assert.Multiple(
            Sub()
                CollectionAssert.AreEquivalent(wanted, trackers)
                CollectionAssert.AreEquivalent(m.Torrent.Files.Select(Function(x) x.FullPath), files)
                Assert.AreEqual(Priority.High, m.Torrent.Files(1).Priority)
                Assert.AreEqual("0 B/s", f.stats_speeds_t_down.Text)
            End Sub)
    End Sub

    ' Job 8: edit settings from the list (once with a wrong number), the floating bar and
    ' the search window; torrent info; files map; change download location moves the files.
    <Test>
    Public Sub PerTorrentWindows()
        Dim tag = K.AddSeeding(K.Seeded(20000, 15000))
        Dim f = App.Main, m = K.Manager(tag)
        Using box As New MessageCatcher
            App.OnDialog(Of TorrentSettingsEditor)(
                Sub(d)
                    d.MaxUP.Text = "cincuenta"
                    d.Button1.PerformClick()
                    d.MaxUP.Text = "50"
                    d.Button1.PerformClick()
                End Sub)
            f.EditSettingsToolStripMenuItem.PerformClick()
            Assert.IsTrue(box.Saw("debe ser un número entero"))
        End Using
        Assert.AreEqual(51200, m.Settings.MaxUploadSpeed)

        f.ShowDowloadBarToolStripMenuItem.PerformClick()
        Dim bar = K.OpenForm(Of FloatingTS)()
        Assert.AreEqual(m.Torrent.Name, bar.TN.Text)
        K.OnAccept(Of TorrentSettingsEditor)(Sub(d) d.MaxDL.Text = "20")
        bar.EditSettingsToolStripMenuItem.PerformClick()
        Assert.AreEqual(20480, m.Settings.MaxDownloadSpeed)

        f.ToolStripTextBox1.Text = m.Torrent.Name
        f.ToolStripSplitButton3.PerformButtonClick()
        Dim search = K.OpenForm(Of Searcher)()
        search.ListView1.Items.Cast(Of ListViewItem).First(Function(i) CStr(i.Tag) = "t").Selected = True
        K.OnAccept(Of TorrentSettingsEditor)(Sub(d) d.maxUploadSlots.Text = "7")
        search.EditSettingsToolStripMenuItem.PerformClick()
        Assert.AreEqual(7, m.Settings.UploadSlots)
        search.GetInfoToolStripMenuItem1.PerformClick()
        Dim info = K.OpenForm(Of TorrentInfo)()
        Assert.IsTrue(info.ListView1.Items.Cast(Of ListViewItem).Any(Function(i) i.Text = "Hash" AndAlso i.SubItems(1).Text = m.InfoHash.ToHex))

        f.ShowFilesMapToolStripMenuItem1.PerformClick()
        Dim map = K.OpenForm(Of FileMap)()
        CollectionAssert.AreEqual({"file0.bin", "file1.bin"}, K.Texts(map.ListView1))

        Dim moved = Path.Combine(Path.GetTempPath, K.Unique("movido"))
        Directory.CreateDirectory(moved)
        Dim old = m.Torrent.Files(0).FullPath
        K.OnCommonDialog(
            Sub(d, dialog)
                CType(d, FolderBrowserDialog).SelectedPath = moved
                K.Button(dialog, "OK").PerformClick()
            End Sub)
        f.ChangeDownloadLocationToolStripMenuItem.PerformClick()
        Assert.IsTrue(File.Exists(Path.Combine(moved, "file0.bin")))
        Assert.IsFalse(File.Exists(old))
        Assert.AreEqual(moved, m.SavePath)
    End Sub

    ' Job 19: the API lists the torrents' names in order and says the program runs.
    <Test>
    Public Sub ApiListsTorrentNames()
        Dim t = App.MakeTorrentFile(App.NewDataFolder(K.Unique("api"), 4000))
        K.Drop(t)
        K.Row(K.Tag(t))
        Assert.IsTrue(API.IsRunning)
        CollectionAssert.AreEqual(App.Main.torrents.Select(Function(x) x.Torrent.Name), API.GetTorrentNamesList)
        CollectionAssert.Contains(API.GetTorrentNamesList, Path.GetFileNameWithoutExtension(t))
    End Sub

End Class
