' Stand-in for the MonoTorrent library: a torrent's trackers and the HTTP announce to them.
Imports System.Collections.Generic
Imports System.Collections.ObjectModel
Imports System.IO
Imports System.Net
Imports System.Text
Imports MonoTorrent.BEncoding
Imports MonoTorrent.Common

Namespace MonoTorrent.Client.Tracker

    Public Enum TrackerState
        Unknown
        Ok
        Offline
        InvalidResponse
    End Enum

    Public Class Tracker
        Private _status As TrackerState = TrackerState.Unknown

        Friend Sub New(ByVal uri As Uri)
            Me.Uri = uri
        End Sub

        Public ReadOnly Property Uri As Uri

        ''' <summary>Result of the last announce: Ok, Offline (no answer), InvalidResponse (an
        ''' error or failure reason came back); Unknown before any, and for non-HTTP trackers.</summary>
        Public Property Status As TrackerState
            Get
                Return _status
            End Get
            Friend Set(ByVal value As TrackerState)
                _status = value
            End Set
        End Property

        ''' <summary>Set once a tracker accepted the "started" event.</summary>
        Friend Property StartedSent As Boolean
    End Class

    Public Class TrackerTier
        Implements IEnumerable(Of Tracker)

        Private ReadOnly _trackers As New List(Of Tracker)

        ''' <summary>One tracker per URL; blank lines and text that is not an absolute URL are skipped.</summary>
        Public Sub New(ByVal urls As String())
            For Each url As String In urls
                Dim parsed As Uri = Nothing
                If url IsNot Nothing AndAlso Uri.TryCreate(url.Trim(), UriKind.Absolute, parsed) Then _trackers.Add(New Tracker(parsed))
            Next
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of Tracker) Implements IEnumerable(Of Tracker).GetEnumerator
            Return _trackers.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class TrackerManager
        Implements IEnumerable(Of TrackerTier)

        ''' <summary>This client's 20-byte peer id: "-BS0001-" and 12 random digits.</summary>
        Private Shared ReadOnly LocalPeerId As Byte() = MakePeerId()

        Private ReadOnly _manager As TorrentManager
        Private ReadOnly _lock As New Object()
        Private _tiers As New List(Of TrackerTier)

        Friend Sub New(ByVal manager As TorrentManager, ByVal announceUrls As IEnumerable(Of RawTrackerTier))
            _manager = manager
            For Each tier As RawTrackerTier In announceUrls
                _tiers.Add(New TrackerTier(New List(Of String)(tier).ToArray()))
            Next
        End Sub

        ''' <summary>The tiers in order (a copy).</summary>
        Public ReadOnly Property TrackerTiers As ReadOnlyCollection(Of TrackerTier)
            Get
                SyncLock _lock
                    Return New List(Of TrackerTier)(_tiers).AsReadOnly()
                End SyncLock
            End Get
        End Property

        ''' <summary>Makes the given tier the torrent's only tier.</summary>
        Public Sub UpdateTrackers(ByVal tier As TrackerTier)
            If tier Is Nothing Then Throw New ArgumentNullException(NameOf(tier))
            SyncLock _lock
                _tiers = New List(Of TrackerTier) From {tier}
            End SyncLock
        End Sub

        ''' <summary>Sends an HTTP(S) announce and waits for the answer (up to 15 s), then sets the
        ''' tracker's Status, the manager's Peers counts and GetPeers list. Never throws.</summary>
        Public Sub Announce(ByVal tracker As Tracker)
            ' Only http and https trackers are contacted; a udp tracker is left with Status
            ' Unknown here, whereas MonoTorrent also announces to trackers over UDP.
            If tracker.Uri.Scheme <> Uri.UriSchemeHttp AndAlso tracker.Uri.Scheme <> Uri.UriSchemeHttps Then Return
            Dim port As Integer = 6881
            Dim engine As ClientEngine = _manager.Engine
            If engine IsNot Nothing AndAlso engine.Settings.ListenPort > 0 Then port = engine.Settings.ListenPort
            Dim url As New StringBuilder(tracker.Uri.AbsoluteUri)
            url.Append(If(tracker.Uri.Query.Length > 0, "&", "?"))
            url.Append("info_hash=").Append(_manager.InfoHash.UrlEncode())
            url.Append("&peer_id=").Append(InfoHash.UrlEncodeBytes(LocalPeerId))
            url.Append("&port=").Append(port)
            url.Append("&uploaded=").Append(_manager.Monitor.DataBytesUploaded)
            url.Append("&downloaded=").Append(_manager.Monitor.DataBytesDownloaded)
            url.Append("&left=").Append(_manager.BytesLeft())
            url.Append("&compact=1")
            If Not tracker.StartedSent Then url.Append("&event=started")
            Try
                Dim request As HttpWebRequest = CType(WebRequest.Create(url.ToString()), HttpWebRequest)
                request.Timeout = 15000
                request.ReadWriteTimeout = 15000
                request.UserAgent = "BShare"
                Dim body As Byte()
                Using response As WebResponse = request.GetResponse(), stream As Stream = response.GetResponseStream(), ms As New MemoryStream()
                    stream.CopyTo(ms)
                    body = ms.ToArray()
                End Using
                Dim answer As BEncodedDictionary = TryCast(BEncodedValue.Decode(body), BEncodedDictionary)
                If answer Is Nothing OrElse answer.GetValue("failure reason") IsNot Nothing Then
                    tracker.Status = TrackerState.InvalidResponse
                    Return
                End If
                tracker.StartedSent = True
                tracker.Status = TrackerState.Ok
                _manager.SetTrackerAnswer(ReadPeers(answer.GetValue("peers")), Count(answer, "complete"), Count(answer, "incomplete"))
            Catch ex As WebException When ex.Status = WebExceptionStatus.ProtocolError
                tracker.Status = TrackerState.InvalidResponse
            Catch ex As FormatException
                tracker.Status = TrackerState.InvalidResponse
            Catch ex As Exception
                tracker.Status = TrackerState.Offline
            End Try
        End Sub

        ''' <summary>The compact peer list (6 bytes per peer); Nothing when absent.</summary>
        Private Shared Function ReadPeers(ByVal value As BEncodedValue) As List(Of PeerId)
            ' Only the compact peer string is read; a tracker that answers with a list of peer
            ' dictionaries gives Nothing here, while MonoTorrent's HTTP tracker decodes both
            ' forms.
            Dim compact As BEncodedString = TryCast(value, BEncodedString)
            If compact Is Nothing Then Return Nothing
            Dim bytes As Byte() = compact.TextBytes
            Dim peers As New List(Of PeerId)
            For i As Integer = 0 To bytes.Length - 6 Step 6
                Dim port As Integer = bytes(i + 4) * 256 + bytes(i + 5)
                peers.Add(New PeerId(bytes(i) & "." & bytes(i + 1) & "." & bytes(i + 2) & "." & bytes(i + 3) & ":" & port))
            Next
            Return peers
        End Function

        Private Shared Function Count(ByVal answer As BEncodedDictionary, ByVal key As String) As Integer
            Dim value As BEncodedNumber = TryCast(answer.GetValue(key), BEncodedNumber)
            If value Is Nothing Then Return -1
            Return CInt(Math.Min(value.Number, Integer.MaxValue))
        End Function

        Private Shared Function MakePeerId() As Byte()
            Dim random As New Random()
            Dim id As New StringBuilder("-BS0001-")
            For i As Integer = 1 To 12
                id.Append(random.Next(10))
            Next
            Return Encoding.ASCII.GetBytes(id.ToString())
        End Function

        Public Function GetEnumerator() As IEnumerator(Of TrackerTier) Implements IEnumerable(Of TrackerTier).GetEnumerator
            Return TrackerTiers.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class
End Namespace
