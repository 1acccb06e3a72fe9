' Lists the names of the torrents held in Form1.torrents and keeps a running flag for the module.
Imports MonoTorrent.Client
Public Module API

    Public IsRunning As Boolean = False

    Public Function GetTorrentNamesList() As String()
        Dim s As New List(Of String)
        For Each torrent As TorrentManager In Form1.torrents
            s.Add(torrent.Torrent.Name)
        Next
        Return s.ToArray
    End Function
    ''' <summary>
    ''' Yields 1 while IsRunning is False, otherwise 0.
    ''' </summary>
    Private Function Check() As Integer

        If IsRunning = False Then
            Return 1
        Else
            Return 0
        End If

    End Function

End Module
