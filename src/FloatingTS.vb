' Shows one torrent's live upload and download speed, progress and state in a small window, with a
' menu to start, pause, stop, edit settings, open the save folder, toggle always-on-top and close.
' The TorrentManager given to the constructor is the only state the handlers share. Every handler
' reads it or acts on it. Load fills the name label and tooltip and attaches drag helpers, and
' each timer tick refreshes the figures.
Imports MonoTorrent
Imports MonoTorrent.BEncoding
Imports MonoTorrent.Client
Imports MonoTorrent.Common
Imports MonoTorrent.Dht
Imports MonoTorrent.Dht.Listeners
Imports MonoTorrent.Tracker

Public Class FloatingTS

    ''' <summary>
    ''' Set once in the constructor. Load, the timer and every menu handler dereference it.
    ''' </summary>
    Private t As TorrentManager

    ''' <summary>
    ''' InitializeComponent runs before the manager is stored, so the controls exist before any
    ''' handler can fire.
    ''' </summary>
    Sub New(ByVal t_m As TorrentManager)
        InitializeComponent()
        t = t_m


    End Sub


    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        UP.Text = Misc.FormatSizeString(t.Monitor.UploadSpeed) & "/s"
        DL.Text = Misc.FormatSizeString(t.Monitor.DownloadSpeed) & "/s"
        ' CInt rounds the progress percentage to the nearest whole number, with ties going to the
        ' even number, so 50.5 shows as 50.
        Npb1.Value = CInt(t.Progress)
        Npb1.ProgressText = t.State.ToString()
    End Sub

    Private Sub StartToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartToolStripMenuItem.Click
        t.Start()
    End Sub

    Private Sub PauseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PauseToolStripMenuItem.Click
        t.Pause()
    End Sub

    Private Sub StopToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopToolStripMenuItem.Click
        t.ForceStop()
    End Sub

    Private Sub EditSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditSettingsToolStripMenuItem.Click
        ' The editor opens prefilled with the torrent's current settings.
        Dim se As New TorrentSettingsEditor(t.Settings.UploadSlots, t.Settings.MaxUploadSpeed, t.Settings.MaxDownloadSpeed, t.Settings.MaxConnections, t.Settings.EnablePeerExchange, t.Settings.InitialSeedingEnabled, t.Settings.UseDht)
        If se.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Settings are only written when the dialog returns OK. A blank or non-numeric field
            ' makes CInt throw partway through, which leaves the earlier settings already
            ' assigned.
            With t.Settings
                .UseDht = se.dht.Checked
                .UploadSlots = CInt(se.maxUploadSlots.Text)
                ' Both speed fields are multiplied by 1024, so entering 100 stores 102400.
                .MaxUploadSpeed = CInt(se.MaxUP.Text) * 1024
                .MaxDownloadSpeed = CInt(se.MaxDL.Text) * 1024
                .MaxConnections = CInt(se.MaximumConnections.Text)
                .EnablePeerExchange = se.pex.Checked
                .InitialSeedingEnabled = se.initseed.Checked
            End With

        End If
    End Sub

    Private Sub OpenSavePathToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenSavePathToolStripMenuItem.Click
        Process.Start("explorer.exe", t.SavePath)
    End Sub

    Private Sub AlwaysOnTopToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlwaysOnTopToolStripMenuItem.Click
        ' Mirrors the menu item's checked state onto the form.
        Me.TopMost = AlwaysOnTopToolStripMenuItem.Checked
    End Sub

    Private Sub FloatingTS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TN.Text = t.Torrent.Name
        ToolTip1.SetToolTip(TN, t.Torrent.Name)
        ' Each helper receives one control together with this form. The locals are not kept after
        ' Load returns.
        Dim mv As New MoveFormWithoutBorder(Panel1, Me)
        Dim mv_npb1 As New MoveFormWithoutBorder(Npb1, Me)
        Dim mv_up As New MoveFormWithoutBorder(UP, Me)
        Dim mv_dl As New MoveFormWithoutBorder(DL, Me)
        Dim mv_tn As New MoveFormWithoutBorder(TN, Me)
        Dim mv_l1 As New MoveFormWithoutBorder(Label1, Me)
        Dim mv_l2 As New MoveFormWithoutBorder(Label2, Me)
        Dim mv_l3 As New MoveFormWithoutBorder(Label3, Me)

    End Sub


    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub
End Class
