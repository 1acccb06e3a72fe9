' Pairs a MonoTorrent TorrentManager with one TorrentFile, exposing both through read-only
' properties that only the constructor sets.
Imports MonoTorrent.Common
Imports MonoTorrent.Client
Public Class TFH

    Private _internal_f As TorrentFile
    Private _internal_t As TorrentManager
    Public ReadOnly Property Torrent As TorrentManager
        Get
            Return _internal_t
        End Get
    End Property
    Public ReadOnly Property File As TorrentFile
        Get
            Return _internal_f
        End Get
    End Property

    ''' <summary>
    ''' Arguments are stored without checks, so passing Nothing makes the matching property return
    ''' Nothing.
    ''' </summary>
    Public Sub New(ByVal t As TorrentManager, ByVal f As TorrentFile)
        _internal_f = f
        _internal_t = t
    End Sub

End Class
