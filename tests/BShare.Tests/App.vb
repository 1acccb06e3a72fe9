Imports System.Threading

<Assembly: Apartment(ApartmentState.STA)>
<Assembly: NonParallelizable>

''' <summary>
''' Starts the program's main window once, as My.Application does, and lets the tests wait on it
''' while its timers and message loop run.
''' </summary>
Public Module App

    ''' <summary>
    ''' The default instance the program itself uses (API, Searcher, NewTorrent...).
    ''' </summary>
    Public ReadOnly Property Main As Global.BShare.Form1
        Get
            Dim f = Global.BShare.My.MyProject.Forms.Form1
            If Not f.Visible Then
                f.Show()
                WaitFor(Function() Global.BShare.API.IsRunning)
            End If
            Return f
        End Get
    End Property

    ''' <summary>
    ''' Closes the running window as an exit does (ShutdownEngine saves the state), and starts a new
    ''' one as the next start of the program would.
    ''' </summary>
    Public Sub Restart()
        Main.ShutdownEngine()
        Global.BShare.API.IsRunning = False
        Global.BShare.My.MyProject.Forms.Form1 = Nothing
        Dim again = Main
    End Sub

    ''' <summary>
    ''' Runs the message loop until the condition holds; fails after the timeout.
    ''' </summary>
    Public Sub WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 20)
        Dim limit = Date.Now.AddSeconds(seconds)
        While Not condition()
            If Date.Now > limit Then Assert.Fail("Timed out waiting")
            Application.DoEvents()
            Thread.Sleep(20)
        End While
    End Sub

    Public Sub Pump(ByVal milliseconds As Integer)
        Dim limit = Date.Now.AddMilliseconds(milliseconds)
        While Date.Now < limit
            Application.DoEvents()
            Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>
    ''' Acts on the next open window of type T (a dialog shown with ShowDialog blocks the caller, so
    ''' a timer inside its own message loop does the work).
    ''' </summary>
    Public Sub OnDialog(Of T As Form)(ByVal act As Action(Of T))
        Dim poll As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler poll.Tick, Sub()
                                  Dim f = Application.OpenForms.OfType(Of T).FirstOrDefault
                                  If f Is Nothing OrElse Not f.Visible Then Exit Sub
                                  poll.Stop()
                                  act(f)
                              End Sub
        poll.Start()
    End Sub

    Private ReadOnly rnd As New Random

    ''' <summary>
    ''' A new folder under the temp folder holding one file of random bytes per size given.
    ''' </summary>
    Public Function NewDataFolder(ByVal name As String, ParamArray sizes As Integer()) As String
        Dim dir = Path.Combine(Path.GetTempPath, "bshare-" & Guid.NewGuid.ToString("N"), name)
        Directory.CreateDirectory(dir)
        For i = 0 To sizes.Length - 1
            Dim data(sizes(i) - 1) As Byte
            rnd.NextBytes(data)
            File.WriteAllBytes(Path.Combine(dir, "file" & i & ".bin"), data)
        Next
        Return dir
    End Function

    ''' <summary>
    ''' Writes a .torrent of the folder beside it, announcing to the local tracker, whose whitelist
    ''' then holds its hash.
    ''' </summary>
    Public Function MakeTorrentFile(ByVal folder As String) As String
        Dim creator As New MonoTorrent.Common.TorrentCreator
        Dim tier As New MonoTorrent.RawTrackerTier
        tier.Add(Tracker)
        creator.Announces.Add(tier)
        creator.PieceLength = 16384
        Dim target = folder & ".torrent"
        Using stream As New FileStream(target, FileMode.Create)
            creator.Create(New MonoTorrent.Common.TorrentFileSource(folder), stream)
        End Using
        Whitelist(MonoTorrent.Common.Torrent.Load(target).InfoHash.ToHex)
        Return target
    End Function

    Public ReadOnly Property Tracker As String
        Get
            Return Environment.GetEnvironmentVariable("BSHARE_TRACKER")
        End Get
    End Property

    ''' <summary>
    ''' Lets the local opentracker serve the hash (it only serves whitelisted hashes).
    ''' </summary>
    Public Sub Whitelist(ByVal hex As String)
        File.AppendAllText(Environment.GetEnvironmentVariable("BSHARE_WHITELIST"), hex.ToLower & vbLf)
        Process.Start("kill", "-HUP " & Environment.GetEnvironmentVariable("BSHARE_TRACKER_PID")).WaitForExit()
    End Sub

End Module
