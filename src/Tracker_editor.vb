Imports MonoTorrent.Client
Imports MonoTorrent.Client.Tracker

''' <summary>
''' Edits a torrent's tracker list as text, one URL per line. On Aceptar the list replaces the
''' torrent's trackers as a single tier.
''' </summary>
Public Class Tracker_editor

    Private ReadOnly torrent As TorrentManager

    Public Sub New(ByVal t As TorrentManager)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        torrent = t
        Me.Text = "Editar trackers - " & t.Torrent.Name
        Dim lines As New List(Of String)
        For Each tier As TrackerTier In t.TrackerManager.TrackerTiers
            For Each tr As MonoTorrent.Client.Tracker.Tracker In tier
                lines.Add(tr.Uri.ToString())
            Next
        Next
        TextBox1.Text = String.Join(vbCrLf, lines)
    End Sub

    Private Sub Tracker_editor_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Caret at the end, ready for a new line, instead of the whole text selected.
        TextBox1.Select(TextBox1.TextLength, 0)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim urls As New List(Of String)
        For Each line As String In TextBox1.Lines
            Dim s As String = line.Trim()
            If s = "" Then Continue For
            Dim u As Uri = Nothing
            If Not Uri.TryCreate(s, UriKind.Absolute, u) OrElse Not (u.Scheme = "http" OrElse u.Scheme = "https" OrElse u.Scheme = "udp") Then
                MsgBox("Esta línea no es la dirección de un tracker (http://, https:// o udp://):" & vbCrLf & s, MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If Not urls.Contains(s) Then urls.Add(s)
        Next
        torrent.TrackerManager.UpdateTrackers(New TrackerTier(urls.ToArray()))
        ' The main window's Trackers tab only refreshes the status of the rows it already lists;
        ' emptying it makes its next update list this torrent's trackers again.
        If Form1.TrackersListView.Tag = torrent.Torrent.InfoHash.ToString() Then
            Form1.TrackersListView.Items.Clear()
            Form1.TrackersListView.Tag = Nothing
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
