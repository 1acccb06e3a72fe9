' Holds a MonoTorrent TorrentManager declared WithEvents so that its PieceHashed event reaches the
' handler below.
Imports MonoTorrent.Client

Public Class AlrelorTorrent
    Private WithEvents MonoTMan As TorrentManager
    Private BarsGraphics As Graphics
    Private HashString As String
    Private Sub MonoTMan_PieceHashed(ByVal sender As Object, ByVal e As MonoTorrent.Client.PieceHashedEventArgs) Handles MonoTMan.PieceHashed

        End Sub
End Class
