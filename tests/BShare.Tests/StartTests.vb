Imports K = BShare.Tests.TorrentKit

<TestFixture>
Public Class StartTests

    <Test>
    Public Sub MainWindowStartsWithDefaults()
        Dim f = App.Main
        Assert.IsTrue(f.Visible)
        Assert.IsNotNull(f.engine)
        ' Backslashes become slashes so the saved path compares with the Path.Combine result.
        Assert.AreEqual(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "descargas-BShare"), Global.BShare.SettingsManager.GetSettingStr("savePath").Replace("\", "/"))
        Assert.Greater(Global.BShare.SettingsManager.GetSettingInt("maxActiveTorrent"), 0)
        Assert.IsTrue(f.NotifyIcon1.Visible)
        Assert.IsTrue(f.ToolStrip1.Items.Contains(f.ToolStripButton4))
        Assert.IsTrue(f.LabelTree.Visible AndAlso f.TorrentListView.Visible AndAlso f.TabControl1.Visible AndAlso f.StatusStrip1.Visible)
        ' The wait lasts until the fifth filter node shows its "Completado (" count.
        App.WaitFor(Function() f.TreeView1.Nodes(0).Nodes(4).Text.StartsWith("Completado ("))
    End Sub

    ' Job 1: `mono BShare.exe file.torrent magnet:...` on a first run with damaged settings adds
    ' and saves the torrents given and those of the "loadtorrentfrom" folder; settings are fixed.
    <Test>
    Public Sub CommandLineAndWatchFolderAreAddedOnFirstRun()
        ' The child process gets its own HOME, so its config folder starts empty.
        Dim home = Path.Combine(Path.GetTempPath, K.Unique("home"))
        Dim config = Path.Combine(home, ".config", "BShare")
        Dim watched = App.MakeTorrentFile(App.NewDataFolder(K.Unique("watch"), 3000))
        Dim given = App.MakeTorrentFile(App.NewDataFolder(K.Unique("arg"), 3000))
        Dim name = K.Unique("maglink")
        Dim magnet = App.MakeTorrentFile(App.NewDataFolder(name, 3000))
        ' The magnet's .torrent is copied into the folder named by BSHARE_CACHE, under the name
        ' given as dn.
        File.Copy(magnet, Path.Combine(Environment.GetEnvironmentVariable("BSHARE_CACHE"), name & ".torrent"))
        Directory.CreateDirectory(config)
        ' The settings are damaged: the port is not a number, maxActiveTorrent is empty, and
        ' loadtorrentfrom points at the watched torrent's folder.
        File.WriteAllLines(Path.Combine(config, "settings.as"), {"port!abc", "maxActiveTorrent!", "loadtorrentfrom!" & Path.GetDirectoryName(watched)})
        Dim args = String.Format("""{0}"" ""{1}"" ""magnet:?xt=urn:btih:{2}&dn={3}""", Path.Combine(TestContext.CurrentContext.TestDirectory, "BShare.exe"), given, K.Hex(magnet), name)
        Dim start As New ProcessStartInfo("mono", args) With {.UseShellExecute = False}
        start.EnvironmentVariables("HOME") = home
        start.EnvironmentVariables("XDG_CONFIG_HOME") = Path.Combine(home, ".config")
        Dim hexes = {watched, given, magnet}.Select(Function(t) K.Hex(t)).ToArray
        Using program = Process.Start(start)
            Try
                ' Three torrents are expected, the watched, the given and the magnet one, each
                ' with an ntm folder and a file in mttf; the wait is up to 60 seconds.
                App.WaitFor(Function() hexes.All(Function(h) Directory.Exists(Path.Combine(config, "ntm", h))) AndAlso Directory.GetFiles(Path.Combine(config, "mttf")).Length = 3, 60)
            Finally
                ' The program keeps running, so it is killed once the files are there.
                program.Kill()
                program.WaitForExit()
            End Try
        End Using
        Dim settings = File.ReadAllLines(Path.Combine(config, "settings.as"))
        ' The damaged values are expected back fixed to 52300 and 10, and savePath set to the new
        ' home's folder.
        CollectionAssert.IsSubsetOf({"port!52300", "maxActiveTorrent!10", "savePath!" & home & "\descargas-BShare"}, settings)
    End Sub

    ' A torrent given on the command line that the saved list already holds, as when a .torrent
    ' added before is opened again: the program goes on (and says it is already added).
    <Test>
    Public Sub SavedTorrentGivenAgainAtStart()
        Dim home = Path.Combine(Path.GetTempPath, K.Unique("home"))
        Dim given = App.MakeTorrentFile(App.NewDataFolder(K.Unique("otra"), 3000))
        ' The torrent's saved state file lies in its ntm folder, named by its hex hash.
        Dim state = Path.Combine(home, ".config", "BShare", "ntm", K.Hex(given), "vs.as")
        Dim start As New ProcessStartInfo("mono", String.Format("""{0}"" ""{1}""", Path.Combine(TestContext.CurrentContext.TestDirectory, "BShare.exe"), given)) With {.UseShellExecute = False, .RedirectStandardError = True}
        start.EnvironmentVariables("HOME") = home
        start.EnvironmentVariables("XDG_CONFIG_HOME") = Path.Combine(home, ".config")
        ' Both runs share one HOME: the first saves the torrent, and the second gives it again at
        ' start.
        For Each run In {1, 2}
            Using program = Process.Start(start)
                Try
                    ' Killed once its saved state is whole.
                    If run = 1 Then App.WaitFor(Function() File.Exists(state) AndAlso File.ReadAllText(state).Contains("state!") AndAlso File.ReadAllText(state).EndsWith(vbLf), 60)
                    ' The second run fails if the program ends within 15 seconds, showing its
                    ' standard error.
                    If run = 2 AndAlso program.WaitForExit(15000) Then Assert.Fail("The program ended: " & program.StandardError.ReadToEnd)
                Finally
                    If Not program.HasExited Then program.Kill()
                    program.WaitForExit()
                End Try
            End Using
        Next
    End Sub

End Class
