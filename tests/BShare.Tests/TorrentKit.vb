Imports System.Reflection
Imports MonoTorrent.Common
Imports BShare

' Helpers of TorrentJobsTests and StateRulesTests.
Public NotInheritable Class TorrentKit

    Public Shared Function SaveFolder() As String
        Return SettingsManager.GetSettingStr("savePath").Replace("\", "/")
    End Function

    Public Shared Function Unique(prefix As String) As String
        Return prefix & "-" & Guid.NewGuid.ToString("N").Substring(0, 8)
    End Function

    ' A .torrent whose data already sits in the save folder, so it seeds once added.
    Public Shared Function Seeded(ParamArray sizes As Integer()) As String
        Dim folder = App.NewDataFolder(Unique("seed"), sizes)
        Dim file = App.MakeTorrentFile(folder)
        Directory.Move(folder, Path.Combine(SaveFolder, Path.GetFileName(folder)))
        Return file
    End Function

    ' A .torrent of the folder with the name given inside, whitelisted.
    Public Shared Function Named(folder As String, torrentName As String, target As String) As String
        Dim creator As New TorrentCreator With {.PieceLength = 16384}
        creator.Announces.Add(New MonoTorrent.RawTrackerTier From {App.Tracker})
        Using stream As New FileStream(target, FileMode.Create)
            creator.Create(New TorrentFileSource(folder) With {.TorrentName = torrentName}, stream)
        End Using
        App.Whitelist(Hex(target))
        Return target
    End Function

    Public Shared Function Tag(torrentFile As String) As String
        Return Torrent.Load(torrentFile).InfoHash.ToString
    End Function

    Public Shared Function Hex(torrentFile As String) As String
        Return Torrent.Load(torrentFile).InfoHash.ToHex
    End Function

    Public Shared Function InMyDir(ParamArray parts As String()) As String
        Return Path.Combine({Misc.MYDIR}.Concat(parts).ToArray)
    End Function

    ' True when mttf holds a copy of the .torrent for the next start.
    Public Shared Function InMttf(torrentFile As String) As Boolean
        Return Directory.GetFiles(InMyDir("mttf")).Any(Function(f) File.ReadAllBytes(f).SequenceEqual(File.ReadAllBytes(torrentFile)))
    End Function

    Public Shared Function Trackers(m As MonoTorrent.Client.TorrentManager) As String()
        Return m.TrackerManager.TrackerTiers.SelectMany(Function(t) t).Select(Function(t) t.Uri.ToString).ToArray
    End Function

    ' Drops the files on the main window as the user does.
    Public Shared Sub Drop(ParamArray files As String())
        Dim e As New DragEventArgs(New DataObject(DataFormats.FileDrop, files), 0, 10, 10, DragDropEffects.Copy, DragDropEffects.Copy)
        GetType(Control).GetMethod("OnDragDrop", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(App.Main, {e})
    End Sub

    Public Shared Function Rows(tagText As String) As ListViewItem()
        Return App.Main.TorrentListView.Items.Cast(Of ListViewItem).Where(Function(i) CStr(i.Tag) = tagText).ToArray
    End Function

    Public Shared Function Row(tagText As String) As ListViewItem
        App.WaitFor(Function() Rows(tagText).Length > 0, 30)
        Return Rows(tagText)(0)
    End Function

    ' Waits until the row's state column shows the state.
    Public Shared Sub WaitState(tagText As String, state As String)
        Dim limit = Date.Now.AddSeconds(20)
        While Not (Rows(tagText).Length > 0 AndAlso Rows(tagText)(0).SubItems(3).Text = state)
            If Date.Now > limit Then Assert.Fail("The row shows '" & If(Rows(tagText).FirstOrDefault?.SubItems(3).Text, "(no row)") & "', not '" & state & "'")
            App.Pump(50)
        End While
    End Sub

    ' Adds the .torrent of seeded data, waits until it seeds and selects it; gives its Tag.
    Public Shared Function AddSeeding(torrentFile As String) As String
        Dim t = Tag(torrentFile)
        Drop(torrentFile)
        WaitState(t, "Seeding")
        SelectOnly(t)
        Return t
    End Function

    Public Shared Function Texts(list As ListView) As String()
        Return list.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray
    End Function

    Public Shared Function Manager(tagText As String) As MonoTorrent.Client.TorrentManager
        Return App.Main.GetTorrentObjectHandleByHash(tagText)
    End Function

    Public Shared Sub SelectOnly(tagText As String)
        Dim target = Row(tagText)
        For Each i As ListViewItem In App.Main.TorrentListView.Items
            i.Selected = i Is target
        Next
    End Sub

    ' Acts on the next Mono file or folder dialog once shown.
    Public Shared Sub OnCommonDialog(act As Action(Of CommonDialog, Form))
        Dim poll As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler poll.Tick,
            Sub()
                Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Visible AndAlso x.GetType.Name = "DialogForm")
                If f Is Nothing Then Exit Sub
                poll.Stop()
                act(CType(f.GetType.GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), CommonDialog), f)
            End Sub
        poll.Start()
    End Sub

    ' Fills the next dialog of type T once it opens and presses its accept button.
    Public Shared Sub OnAccept(Of T As Form)(fill As Action(Of T))
        App.OnDialog(Of T)(
            Sub(d)
                fill(d)
                CType(d.AcceptButton, Button).PerformClick()
            End Sub)
    End Sub

    Public Shared Function Button(f As Form, text As String) As Button
        Return f.Controls.OfType(Of Button).First(Function(b) b.Text = text)
    End Function

    Public Shared Function OpenForm(Of T As Form)() As T
        App.WaitFor(Function() Application.OpenForms.OfType(Of T).Any(Function(f) f.Visible))
        Return Application.OpenForms.OfType(Of T).Last(Function(f) f.Visible)
    End Function

End Class

' Closes the message boxes shown meanwhile and keeps their text.
Public Class MessageCatcher
    Implements IDisposable

    Public ReadOnly Texts As New List(Of String)
    Private WithEvents poll As New Windows.Forms.Timer With {.Interval = 100, .Enabled = True}

    Private Sub Poll_Tick(sender As Object, e As EventArgs) Handles poll.Tick
        For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Visible AndAlso x.GetType.Name = "MessageBoxForm").ToArray
            Texts.Add(CStr(f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
            f.Close()
        Next
    End Sub

    Public Function Saw(part As String) As Boolean
        Return Texts.Any(Function(t) t.Contains(part))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        poll.Dispose()
    End Sub
End Class

' Stops torrents earlier tests left running (else maxActiveTorrent stops new ones), closes
' windows a test left open, and modal ones still open after a minute.
Public MustInherit Class JobFixture
    Private WithEvents watchdog As Windows.Forms.Timer
    Private before As Form()

    <SetUp>
    Public Sub StartTest()
        App.Main.StopAllToolStripMenuItem.PerformClick()
        before = Application.OpenForms.Cast(Of Form).ToArray
        watchdog = New Windows.Forms.Timer With {.Interval = 60000, .Enabled = True}
    End Sub

    Private Sub Watchdog_Tick(sender As Object, e As EventArgs) Handles watchdog.Tick
        For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToArray
            f.Close()
        Next
    End Sub

    <TearDown>
    Public Sub EndTest()
        watchdog.Dispose()
        For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) Not before.Contains(x) AndAlso Not TypeOf x Is Form1 AndAlso Not x.Modal).ToArray
            f.Close()
        Next
    End Sub
End Class
