Imports System.Reflection
Imports BShare

''' <summary>Helpers of the tests of jobs 9-18: torrents of their own, rows, menus.</summary>
Public Module Own

    ''' <summary>Adds a torrent of a new folder: its data is not in the save folder, so it downloads, or it
    ''' seeds from the folder. A label comes through the "TLS" setting "entry|label" (entry: its tracker).</summary>
    Function Add(tag As String, Optional label As String = Nothing, Optional seeding As Boolean = False, Optional entry As String = Nothing, Optional extraFile As String = Nothing) As String
        ' The current TLS value is read before anything changes, so the Finally below can put it
        ' back whatever the load does.
        Dim dir = NewDataFolder(TorrentKit.Unique(tag), 40000), tls = GetSettingStr("TLS")
        ' The extra file holds its own name as text, and SearchScopeFlagsAndFileNames names it
        ' after the tag, so one search by the tag finds both the torrent and the file.
        If extraFile IsNot Nothing Then IO.File.WriteAllText(Path.Combine(dir, extraFile), extraFile)
        ' The info hash is read from the made .torrent before loading; RowOf and StateOf match it
        ' against each row's Tag.
        Dim file = MakeTorrentFile(dir), h = MonoTorrent.Common.Torrent.Load(file).InfoHash.ToString
        ' TLS holds "entry|label" only while this one torrent loads; with no entry given it falls
        ' back to Tracker.
        If label IsNot Nothing Then SetSettingStr("TLS", If(entry, Tracker) & "|" & label)
        Try
            ' A seeding torrent is loaded with its data folder as the save path, while the plain
            ' load has no data in the save folder and so downloads.
            If seeding Then Main.LoadNewMadeTorrent(file, dir) Else Main.LoadTorrent(file)
        Finally
            ' Restoring TLS in Finally keeps a failed load from labelling torrents that later
            ' tests add.
            SetSettingStr("TLS", tls)
        End Try
        ' Callers get the hash only once the row shows the expected state, so every test starts
        ' from a settled row.
        WaitFor(Function() StateOf(h) = If(seeding, "Seeding", "Downloading"))
        Return h
    End Function

    Function RowOf(h As String) As ListViewItem
        ' Rows are found by a Tag holding the info hash; the result is Nothing when no row has it,
        ' as after a removal.
        Return Main.TorrentListView.Items.Cast(Of ListViewItem).FirstOrDefault(Function(i) CStr(i.Tag) = h)
    End Function

    Function StateOf(h As String) As String
        ' Column 3 holds the state text; a missing row gives "" rather than Nothing, so conditions
        ' compare without a null check.
        Return If(RowOf(h)?.SubItems(3).Text, "")
    End Function

    Function States(ParamArray hs As String()) As String
        ' States are read from the torrent objects, not the rows, so they don't wait for the list
        ' to redraw; a removed torrent has no object (see RemoveAsksThenRemovesEverywhere).
        Return String.Join(",", hs.Select(Function(h) Main.GetTorrentObjectHandleByHash(h).State.ToString))
    End Function

    Sub Pick(h As String)
        ' Clearing first leaves exactly this one row selected for the menu commands that act on
        ' the selection; a hash with no row fails on the next line.
        Main.TorrentListView.SelectedItems.Clear()
        RowOf(h).Selected = True
    End Sub

    ' Clicks an entry of a submenu of the torrent list menu (filled as it opens).
    Sub MenuPick(parent As ToolStripMenuItem, text As String)
        ' Showing the menu fills the submenus, and closing it at once leaves the filled items in
        ' place to be clicked.
        Main.TorrentListMenu.Show(Main.TorrentListView, New Point(5, 5))
        Main.TorrentListMenu.Close()
        ' First throws when no entry has the text, so a missing label fails the test right here.
        parent.DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Text = text).PerformClick()
    End Sub

    Function LabelNode(name As String) As TreeNode
        ' Label nodes are children of the first root with text "name(count)"; matching on name &
        ' "(" keeps "Musica" from matching "Musica clasica(1)".
        Return Main.LabelTree.Nodes(0).Nodes.Cast(Of TreeNode).FirstOrDefault(Function(n) n.Text.StartsWith(name & "("))
    End Function

    ''' <summary>Selects the label's node (Nothing: none); selecting a node needs the tree's handle, made here.</summary>
    Sub SelectLabel(name As String)
        Dim made = Main.LabelTree.Handle
        ' Passing Nothing clears the selection, so later steps and tests see no label filter.
        Main.LabelTree.SelectedNode = If(name Is Nothing, Nothing, LabelNode(name))
    End Sub

    Function Argb(key As String) As Integer
        ' Colours are compared as ARGB integers because Color equality also compares names, and a
        ' colour read from a setting can differ in name from a row's colour with the same value.
        Return StringToColor(GetSettingStr(key)).ToArgb
    End Function

    ' Pumps until the condition holds or the time is up; the test then asserts.
    Sub Until(condition As Func(Of Boolean), Optional seconds As Integer = 20)
        Dim limit = Date.Now.AddSeconds(seconds)
        ' On timeout this returns quietly; the caller's own assert then reports the failure.
        While Not condition() AndAlso Date.Now < limit
            Pump(50)
        End While
    End Sub

    Sub Expect(expected As Object, actual As Func(Of Object), Optional message As String = "")
        ' The value is read again after the wait, so a timeout fails with the expected and actual
        ' values in the message.
        Until(Function() Equals(expected, actual()))
        Assert.AreEqual(expected, actual(), message)
    End Sub

    Sub Unconfirmed(act As Action)
        ' confirmRemoval ends up True afterwards whatever it was before, so the next step sees the
        ' confirmation box again.
        SetSettingBool("confirmRemoval", False)
        Try
            act()
        Finally
            SetSettingBool("confirmRemoval", True)
        End Try
    End Sub

End Module

' Answers the next message box (or common dialog form) with a result, after an optional action; keeps its text.
Public Class Box
    ''' <summary>
    ''' Holds one text per answered box, in order; tests count the entries to tell whether a box
    ''' appeared at all.
    ''' </summary>
    Public ReadOnly Texts As New List(Of String)
    ''' <summary>
    ''' A Windows Forms timer ticks on the UI thread, so it can find and answer a modal box while
    ''' the code that opened it waits in ShowDialog.
    ''' </summary>
    Private WithEvents poll As New Windows.Forms.Timer With {.Interval = 100}
    ''' <summary>
    ''' The 20-second deadline counts from construction, not from the box's appearance.
    ''' </summary>
    Private ReadOnly limit As Date = Date.Now.AddSeconds(20)
    Private ReadOnly result As DialogResult, kind As String, before As Action(Of Form)

    Sub New(result As DialogResult, Optional kind As String = "MessageBoxForm", Optional before As Action(Of Form) = Nothing)
        Me.result = result : Me.kind = kind : Me.before = before
        ' Polling starts here, so a Box must be made before the click that opens its box.
        poll.Start()
    End Sub

    Private Sub Tick() Handles poll.Tick
        If Date.Now > limit Then poll.Stop() : Return
        ' Only visible forms whose type name equals kind are taken, e.g. "MessageBoxForm" or
        ' "DialogForm".
        Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Visible AndAlso x.GetType.Name = kind)
        If f Is Nothing Then Return
        ' Polling stops before the answer, so each Box answers at most one form.
        Done()
        ' The private msgbox_text field is read when the form type has one; otherwise the window
        ' title is kept.
        Dim text = f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Texts.Add(If(text Is Nothing, f.Text, CStr(text.GetValue(f))))
        ' before runs while the form is still open, e.g. to set a dialog's choice before it is
        ' accepted.
        If before IsNot Nothing Then before(f)
        ' Setting DialogResult on a modal form closes it and makes its ShowDialog return that
        ' result.
        f.DialogResult = result
    End Sub

    Sub Done()
        ' Tests call this after the action to stop a Box whose box never came, so it can't answer
        ' a later one.
        poll.Stop()
    End Sub
End Class

<TestFixture>
Public Class ListJobsTests
    Inherits JobFixture

    <Test>
    Sub LabelsNewExistingAndRemove()
        ' warn answers the message raised for the empty name; a and b start out unlabelled.
        Dim f = Main, a = Add("lab"), b = Add("lab"), name = TorrentKit.Unique("Lab"), warn As New Box(DialogResult.OK)
        Pick(a)
        ' OK is clicked once with no name, which should raise the box warn answers, then again
        ' with the name; Close ends a dialog still open after that.
        OnDialog(Of NewLabel)(Sub(d)
            d.Button1.PerformClick()
            d.TextBox1.Text = name
            d.Button1.PerformClick()
            If d.Visible Then d.Close()
        End Sub)
        f.AddToNewOneToolStripMenuItem.PerformClick()
        Assert.AreEqual(1, warn.Texts.Count, "empty name refused")
        Pick(b)
        MenuPick(f.AddToExistingToolStripMenuItem, name)
        ' The count of 2 is a, labelled through the new label, plus b, labelled through the
        ' existing one.
        Expect(name & "(2)", Function() LabelNode(name)?.Text)
        ' Column 9 of a row holds its label text.
        Assert.AreEqual(name, RowOf(b).SubItems(9).Text)
        MenuPick(f.RemoveLabelToolStripMenuItem, name)
        ' Removing the label from b leaves only a with it.
        Expect(name & "(1)", Function() LabelNode(name)?.Text)
        Expect("", Function() RowOf(b).SubItems(9).Text)
    End Sub

    <Test>
    Sub LabelMenuActsOnItsTorrents()
        ' other is added with no label and serves as the control, while a and b get the name
        ' through TLS.
        Dim f = Main, other = Add("grp"), name = TorrentKit.Unique("Grp"), a = Add("grp", name), b = Add("grp", name)
        Expect(name & "(2)", Function() LabelNode(name)?.Text, "TLS labels")
        SelectLabel(name)
        ' The label menu acts on the torrents of the selected label node, so other must stay
        ' Downloading.
        f.StopAllWithThisLabelToolStripMenuItem.PerformClick()
        Assert.AreEqual("Stopped,Stopped,Downloading", States(a, b, other))
        f.StartAllWithThisLabelToolStripMenuItem.PerformClick()
        Assert.AreEqual("Downloading,Downloading", States(a, b))
        f.PauseAllWithThisLabelToolStripMenuItem.PerformClick()
        Assert.AreEqual("Paused,Paused,Downloading", States(a, b, other))
        ' The copied text is one "name , hash" line per labelled torrent, joined with CRLF, a
        ' before b.
        f.CopyTorrentsNamesAndHashWithThisLabelToolStripMenuItem.PerformClick()
        ' The label selection is cleared before the assert, so a failure doesn't leave the filter
        ' on.
        SelectLabel(Nothing)
        Dim line = Function(h As String) f.GetTorrentObjectHandleByHash(h).Torrent.Name & " , " & h
        Assert.AreEqual(line(a) & vbCrLf & line(b), Clipboard.GetText)
    End Sub

    <Test>
    Sub FilterCountsAndRowColours()
        ' s seeds and d downloads under the label, while x has no label and is stopped below.
        Dim f = Main, name = TorrentKit.Unique("Flt"), s = Add("flt", name, True), d = Add("flt", name), x = Add("flt")
        Pick(x)
        ' With x picked, ToolStripButton2 is clicked; the wait below then expects x to show
        ' Stopped.
        f.ToolStripButton2.PerformClick()
        Dim rows = f.TorrentListView.Items.Cast(Of ListViewItem)
        Dim n = Function(st As String) rows.Count(Function(i) i.SubItems(3).Text = st)
        ' Expected texts come from the rows; e.g. with only s, d and x listed: "Descargando (1)",
        ' "Seeding (1)", "Activo (0)", "Inactivo (3)", "Completado (1)".
        Dim want = Function() {"Descargando (" & n("Downloading") & ")", "Seeding (" & n("Seeding") & ")", "Activo (0)", "Inactivo (" & rows.Count & ")", "Completado (" & n("Seeding") & ")"}
        Dim have = Function() f.TreeView1.Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(t) t.Text).ToArray
        ' The tree counts update after the rows, so the test waits for both x's state and all five
        ' texts.
        Until(Function() StateOf(x) = "Stopped" AndAlso want().SequenceEqual(have()))
        Assert.AreEqual("Seeding,Downloading,Stopped", String.Join(",", {s, d, x}.Select(AddressOf StateOf)))
        CollectionAssert.AreEqual(want(), have())
        ' Node 1 is the seeding filter, whose rows take TSColor.
        f.TreeView1.SelectedNode = f.TreeView1.Nodes(0).Nodes(1)
        Expect(Argb("TSColor"), Function() RowOf(s).BackColor.ToArgb)
        Assert.AreNotEqual(Argb("TSColor"), RowOf(d).BackColor.ToArgb)
        ' With the seeding filter and the label both selected, the downloading labelled row takes
        ' HLColor while the seeding one takes HBColor.
        SelectLabel(name)
        Expect(Argb("HLColor"), Function() RowOf(d).BackColor.ToArgb)
        Assert.AreEqual(Argb("HBColor"), RowOf(s).BackColor.ToArgb)
        ' Both selections are reset so later tests start unfiltered.
        f.TreeView1.SelectedNode = f.TreeView1.Nodes(0)
        SelectLabel(Nothing)
    End Sub

    <Test>
    Sub RemoveAsksThenRemovesEverywhere()
        ' t is kept so its name and hash stay readable after the removal.
        Dim f = Main, h = Add("rm"), t = f.GetTorrentObjectHandleByHash(h)
        ' mttf holds the saved .torrent copies, and ntm holds one folder per torrent, named by its
        ' hex hash.
        Dim mttf = Path.Combine(MYDIR, "mttf"), ntm = Path.Combine(MYDIR, "ntm", t.InfoHash.ToHex)
        ' Copies are counted by loading each file in mttf and comparing the torrent name.
        Dim copies = Function() Directory.GetFiles(mttf).Count(Function(p) MonoTorrent.Common.Torrent.Load(p).Name = t.Torrent.Name)
        Assert.AreEqual(1, copies())
        Pick(h)
        ' The first confirmation is answered No, which must keep the row.
        Dim no As New Box(DialogResult.No)
        f.RemoveFromListToolStripMenuItem.PerformClick()
        Assert.AreEqual(1, no.Texts.Count)
        Assert.IsNotNull(RowOf(h))
        Dim yes As New Box(DialogResult.Yes)
        f.RemoveFromListToolStripMenuItem.PerformClick()
        ' The Yes box text must name the torrent, and exactly one box must have come.
        StringAssert.Contains(t.Torrent.Name, yes.Texts.Single)
        Assert.IsNull(RowOf(h))
        Assert.IsNull(f.GetTorrentObjectHandleByHash(h))
        ' Removal also deletes the saved copy, and the wait below covers the ntm folder going.
        Assert.AreEqual(0, copies())
        Expect(False, Function() Directory.Exists(ntm))
        App.Restart()
        ' After the restart, the list is filled from mttf; waiting until the row count equals the
        ' file count means loading is done before h is checked.
        Until(Function() Main.TorrentListView.Items.Count = Directory.GetFiles(mttf).Length)
        Assert.IsNull(RowOf(h), "gone after a restart")
    End Sub

    <Test>
    Sub SearchFromToolbarAndActOnResult()
        Dim f = Main, h = Add("srch"), name = f.GetTorrentObjectHandleByHash(h).Torrent.Name
        ' Names must be in the search scope to find the torrent by its name.
        If Not f.SearchInTorrentsToolStripMenuItem.Checked Then f.SearchInTorrentsToolStripMenuItem.PerformClick()
        f.ToolStripTextBox1.Text = name
        ' PerformButtonClick clicks the main part of the split button, which opens a Searcher;
        ' Last takes the newest.
        f.ToolStripSplitButton3.PerformButtonClick()
        Dim w = Application.OpenForms.OfType(Of Searcher).Last
        Try
            ' Exactly one result is expected because the name is unique.
            Assert.AreEqual("Resultados totales: 1", w.Total.Text)
            w.ListView1.Items(0).Selected = True
            w.StopToolStripMenuItem.PerformClick()
            Assert.AreEqual("Stopped", States(h))
            ' A new unique text matches nothing, so the total drops to 0.
            w.T_V.Text = TorrentKit.Unique("nada")
            w.Button1.PerformClick()
            Assert.AreEqual("Resultados totales: 0", w.Total.Text)
        Finally
            ' Closing in Finally keeps a failed test from leaving a Searcher that a later "Last"
            ' would pick up.
            w.Close()
        End Try
    End Sub

End Class
