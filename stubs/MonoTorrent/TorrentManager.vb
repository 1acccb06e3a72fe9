' Stand-in for the MonoTorrent library: one torrent's data on disk (hash check, progress, fast
' resume, moving files) and what trackers told about it. No data is exchanged with peers.
Imports System.Collections.Generic
Imports System.IO
Imports System.Security.Cryptography
Imports System.Threading
Imports MonoTorrent.BEncoding
Imports MonoTorrent.Common

Namespace MonoTorrent.Client

    Public Class TorrentManager
        Private ReadOnly _lock As New Object()
        Private _state As TorrentState = TorrentState.Stopped
        Private _finished As Boolean()
        Private _hashFails As Integer
        ' True while _finished describes the data: a hash check ran to the end or fast resume was
        ' loaded. Start then skips the check.
        Private _checked As Boolean
        ' Bumped by every hash check start and every Stop, so an older hash check gives up.
        Private _run As Integer
        Private _peerList As New List(Of PeerId)

        ''' <summary>Raised on the hash-check thread once per piece.</summary>
        Public Event PieceHashed As EventHandler(Of PieceHashedEventArgs)

        ''' <summary>The torrent's files go to savePath\(path inside the torrent). The settings are
        ''' copied, so later edits of this manager's Settings stay with this torrent.</summary>
        Public Sub New(ByVal torrent As Torrent, ByVal savePath As String, ByVal settings As TorrentSettings)
            If torrent Is Nothing Then Throw New ArgumentNullException(NameOf(torrent))
            Me.Torrent = torrent
            Me.Settings = If(settings Is Nothing, New TorrentSettings(), settings.Clone())
            ReDim _finished(torrent.Pieces.Count - 1)
            SetSavePath(savePath)
            RecountFileBytes()
            TrackerManager = New Tracker.TrackerManager(Me, torrent.AnnounceUrls)
        End Sub

        Public ReadOnly Property Torrent As Torrent
        Public ReadOnly Property Settings As TorrentSettings
        Public ReadOnly Property TrackerManager As Tracker.TrackerManager
        ''' <summary>Transfer counters; they stay 0 as no peer transfer takes place.</summary>
        Public ReadOnly Property Monitor As New ConnectionMonitor()
        ''' <summary>Seeds and leechers from the last tracker answer.</summary>
        Public ReadOnly Property Peers As New PeerCounts()
        Public ReadOnly Property OpenConnections As Integer
        Friend Property Engine As ClientEngine

        Public ReadOnly Property InfoHash As InfoHash
            Get
                Return Torrent.InfoHash
            End Get
        End Property

        Public ReadOnly Property SavePath As String
            Get
                SyncLock _lock
                    Return _savePath
                End SyncLock
            End Get
        End Property
        Private _savePath As String

        Public ReadOnly Property State As TorrentState
            Get
                SyncLock _lock
                    Return _state
                End SyncLock
            End Get
        End Property

        ''' <summary>Pieces whose data was present but did not match its hash, in the last check.</summary>
        Public ReadOnly Property HashFails As Integer
            Get
                SyncLock _lock
                    Return _hashFails
                End SyncLock
            End Get
        End Property

        Public ReadOnly Property Complete As Boolean
            Get
                SyncLock _lock
                    Return Array.IndexOf(_finished, False) < 0
                End SyncLock
            End Get
        End Property

        ''' <summary>Percent of pieces finished, 0 to 100.</summary>
        Public ReadOnly Property Progress As Double
            Get
                If _finished.Length = 0 Then Return 100.0
                Return PiecesFinished.Count * 100.0 / _finished.Length
            End Get
        End Property

        ''' <summary>Indexes of the pieces that passed their hash check (a copy).</summary>
        Public ReadOnly Property PiecesFinished As List(Of Integer)
            Get
                Dim result As New List(Of Integer)
                SyncLock _lock
                    For i As Integer = 0 To _finished.Length - 1
                        If _finished(i) Then result.Add(i)
                    Next
                End SyncLock
                Return result
            End Get
        End Property

        ''' <summary>Peers the last tracker answer listed; none of them is connected.</summary>
        Public Function GetPeers() As List(Of PeerId)
            SyncLock _lock
                Return New List(Of PeerId)(_peerList)
            End SyncLock
        End Function

        ''' <summary>From Paused: back to Downloading or Seeding. From Stopped or Error: the same
        ''' at once when the data was checked before (or fast resume was loaded), else Hashing
        ''' while a background thread checks the data under SavePath. Otherwise nothing happens.</summary>
        Public Sub Start()
            SyncLock _lock
                Select Case _state
                    Case TorrentState.Paused
                        _state = RunningState()
                    Case TorrentState.Stopped, TorrentState.Stopping, TorrentState.Error
                        If _checked Then
                            _state = RunningState()
                        Else
                            BeginHashCheck(True)
                        End If
                End Select
            End SyncLock
        End Sub

        ''' <summary>Checks the data under SavePath again. Only while stopped: the torrent is
        ''' Hashing meanwhile, then goes to Downloading or Seeding when autoStart is set, else
        ''' back to Stopped.</summary>
        Public Sub HashCheck(ByVal autoStart As Boolean)
            SyncLock _lock
                If _state <> TorrentState.Stopped AndAlso _state <> TorrentState.Error Then Throw New InvalidOperationException("A hash check can only start while the torrent is stopped.")
                BeginHashCheck(autoStart)
            End SyncLock
        End Sub

        Public Sub Pause()
            SyncLock _lock
                If _state = TorrentState.Downloading OrElse _state = TorrentState.Seeding Then _state = TorrentState.Paused
            End SyncLock
        End Sub

        ''' <summary>Goes to Stopped at once; a running hash check is abandoned.</summary>
        Public Sub [Stop]()
            SyncLock _lock
                _run += 1
                _state = TorrentState.Stopped
            End SyncLock
        End Sub

        Public Sub ForceStop()
            [Stop]()
        End Sub

        ''' <summary>The finished pieces, for LoadFastResume in a later session. Throws
        ''' InvalidOperationException before the data has been checked.</summary>
        Public Function SaveFastResume() As FastResume
            SyncLock _lock
                If Not _checked Then Throw New InvalidOperationException("The torrent's data has not been hash-checked yet.")
                Return New FastResume(InfoHash, CType(_finished.Clone(), Boolean()))
            End SyncLock
        End Function

        ''' <summary>Takes the finished pieces from saved data, so the next Start skips the hash
        ''' check. Only while stopped.</summary>
        Public Sub LoadFastResume(ByVal data As FastResume)
            If Not InfoHash.Equals(data.InfoHash) Then Throw New ArgumentException("The fast resume data belongs to another torrent.")
            If data.Bitfield.Length <> _finished.Length Then Throw New ArgumentException("The fast resume data has the wrong number of pieces.")
            SyncLock _lock
                If _state <> TorrentState.Stopped AndAlso _state <> TorrentState.Error Then Throw New InvalidOperationException("Fast resume data can only be loaded while the torrent is stopped.")
                _finished = CType(data.Bitfield.Clone(), Boolean())
                RecountFileBytes()
                _checked = True
            End SyncLock
        End Sub

        ''' <summary>Moves every existing file to newPath\(path inside the torrent) and makes newPath
        ''' the save folder. Only while stopped. Without overwrite, an existing target file throws
        ''' IOException before anything is moved.</summary>
        Public Sub MoveFiles(ByVal newPath As String, ByVal overwrite As Boolean)
            SyncLock _lock
                If _state <> TorrentState.Stopped AndAlso _state <> TorrentState.Error Then Throw New InvalidOperationException("Files can only be moved while the torrent is stopped.")
                Dim moves As New List(Of KeyValuePair(Of String, String))
                For Each f As TorrentFile In Torrent.Files
                    Dim target As String = Path.GetFullPath(Path.Combine(newPath, f.Path))
                    If Not File.Exists(f.FullPath) OrElse String.Equals(Path.GetFullPath(f.FullPath), target, StringComparison.OrdinalIgnoreCase) Then Continue For
                    If File.Exists(target) AndAlso Not overwrite Then Throw New IOException("The file '" & target & "' already exists.")
                    moves.Add(New KeyValuePair(Of String, String)(f.FullPath, target))
                Next
                For Each move As KeyValuePair(Of String, String) In moves
                    Directory.CreateDirectory(Path.GetDirectoryName(move.Value))
                    If File.Exists(move.Value) Then File.Delete(move.Value)
                    File.Move(move.Key, move.Value)
                Next
                SetSavePath(newPath)
            End SyncLock
        End Sub

        Friend Function BytesLeft() As Long
            Dim left As Long = Torrent.Size
            For Each f As TorrentFile In Torrent.Files
                left -= f.BytesDownloaded
            Next
            Return left
        End Function

        ''' <summary>Keeps what a tracker answered: peer list and seed/leecher counts (-1 = not given).</summary>
        Friend Sub SetTrackerAnswer(ByVal peers As List(Of PeerId), ByVal seeds As Integer, ByVal leechs As Integer)
            SyncLock _lock
                If peers IsNot Nothing Then _peerList = peers
                Me.Peers.Update(seeds, leechs)
            End SyncLock
        End Sub

        Private Sub SetSavePath(ByVal savePath As String)
            _savePath = savePath
            For Each f As TorrentFile In Torrent.Files
                f.FullPath = Path.Combine(savePath, f.Path)
            Next
        End Sub

        Private Function RunningState() As TorrentState
            Return If(Array.IndexOf(_finished, False) < 0, TorrentState.Seeding, TorrentState.Downloading)
        End Function

        ''' <summary>Sets each file's BytesDownloaded from the finished pieces.</summary>
        Private Sub RecountFileBytes()
            Dim pieceLength As Long = Torrent.PieceLength
            For Each f As TorrentFile In Torrent.Files
                Dim covered As Long = 0
                If f.Length > 0 Then
                    For i As Integer = f.StartPieceIndex To f.EndPieceIndex
                        If _finished(i) Then
                            covered += Math.Min(f.Offset + f.Length, (i + 1) * pieceLength) - Math.Max(f.Offset, i * pieceLength)
                        End If
                    Next
                End If
                f.BytesDownloaded = covered
            Next
        End Sub

        ''' <summary>Called under the lock: clears the finished pieces and checks them again on a
        ''' background thread.</summary>
        Private Sub BeginHashCheck(ByVal autoStart As Boolean)
            _run += 1
            _state = TorrentState.Hashing
            _checked = False
            _hashFails = 0
            Array.Clear(_finished, 0, _finished.Length)
            RecountFileBytes()
            Dim run As Integer = _run
            Dim worker As New Thread(Sub() CheckPieces(run, autoStart))
            worker.IsBackground = True
            worker.Start()
        End Sub

        Private Sub CheckPieces(ByVal run As Integer, ByVal autoStart As Boolean)
            Try
                Dim buffer(CInt(Torrent.PieceLength) - 1) As Byte
                Using sha As SHA1 = SHA1.Create()
                    For i As Integer = 0 To _finished.Length - 1
                        Dim length As Integer = ReadPiece(i, buffer)
                        Dim passed As Boolean = length >= 0 AndAlso SameBytes(sha.ComputeHash(buffer, 0, length), Torrent.Pieces(i))
                        SyncLock _lock
                            If _run <> run Then Return
                            If passed Then
                                _finished(i) = True
                            ElseIf length >= 0 Then
                                _hashFails += 1
                            End If
                        End SyncLock
                        RaiseEvent PieceHashed(Me, New PieceHashedEventArgs(i, passed))
                    Next
                End Using
                SyncLock _lock
                    If _run <> run Then Return
                    RecountFileBytes()
                    _checked = True
                    _state = If(autoStart, RunningState(), TorrentState.Stopped)
                End SyncLock
            Catch ex As Exception
                SyncLock _lock
                    If _run = run Then _state = TorrentState.Error
                End SyncLock
            End Try
        End Sub

        ''' <summary>Reads piece i into buffer and returns its length, or -1 when some of its data
        ''' is not on disk (a missing or too short file).</summary>
        Private Function ReadPiece(ByVal index As Integer, ByVal buffer As Byte()) As Integer
            Dim start As Long = index * Torrent.PieceLength
            Dim length As Integer = CInt(Math.Min(Torrent.PieceLength, Torrent.Size - start))
            For Each f As TorrentFile In Torrent.Files
                If f.Length = 0 OrElse index < f.StartPieceIndex OrElse index > f.EndPieceIndex Then Continue For
                Dim from As Long = Math.Max(start, f.Offset)
                Dim count As Integer = CInt(Math.Min(start + length, f.Offset + f.Length) - from)
                Dim info As New FileInfo(f.FullPath)
                If Not info.Exists OrElse info.Length < from - f.Offset + count Then Return -1
                Using input As New FileStream(f.FullPath, FileMode.Open, FileAccess.Read, FileShare.ReadWrite Or FileShare.Delete)
                    input.Position = from - f.Offset
                    Dim done As Integer = 0
                    While done < count
                        Dim n As Integer = input.Read(buffer, CInt(from - start) + done, count - done)
                        If n = 0 Then Return -1
                        done += n
                    End While
                End Using
            Next
            Return length
        End Function

        Private Shared Function SameBytes(ByVal a As Byte(), ByVal b As Byte()) As Boolean
            If a.Length <> b.Length Then Return False
            For i As Integer = 0 To a.Length - 1
                If a(i) <> b(i) Then Return False
            Next
            Return True
        End Function
    End Class

    Public Class PieceHashedEventArgs
        Inherits EventArgs

        Public Sub New(ByVal pieceIndex As Integer, ByVal hashPassed As Boolean)
            Me.PieceIndex = pieceIndex
            Me.HashPassed = hashPassed
        End Sub

        Public ReadOnly Property PieceIndex As Integer
        Public ReadOnly Property HashPassed As Boolean
    End Class

    ''' <summary>Speeds and byte counts of peer traffic. As this stand-in exchanges no data with
    ''' peers, they are and stay 0.</summary>
    Public Class ConnectionMonitor
        Public ReadOnly Property DownloadSpeed As Integer
        Public ReadOnly Property UploadSpeed As Integer
        Public ReadOnly Property DataBytesDownloaded As Long
        Public ReadOnly Property DataBytesUploaded As Long
        Public ReadOnly Property ProtocolBytesDownloaded As Long
        Public ReadOnly Property ProtocolBytesUploaded As Long
    End Class

    ''' <summary>Seeds and leechers as the last tracker answer counted them (0 before any).</summary>
    Public Class PeerCounts
        Private _seeds As Integer
        Private _leechs As Integer

        Public ReadOnly Property Seeds As Integer
            Get
                Return _seeds
            End Get
        End Property

        Public ReadOnly Property Leechs As Integer
            Get
                Return _leechs
            End Get
        End Property

        Friend Sub Update(ByVal seeds As Integer, ByVal leechs As Integer)
            If seeds >= 0 Then _seeds = seeds
            If leechs >= 0 Then _leechs = leechs
        End Sub
    End Class

    ''' <summary>A peer a tracker listed. Compact tracker answers carry no peer id, so PeerID is
    ''' the peer's address ("1.2.3.4:6881"). Nothing is exchanged with it.</summary>
    Public Class PeerId
        Friend Sub New(ByVal address As String)
            PeerID = address
            Uri = New Uri("ipv4://" & address)
        End Sub

        Public ReadOnly Property PeerID As String
        Public ReadOnly Property Uri As Uri
        Public ReadOnly Property ClientApp As String = "Unknown"
        Public ReadOnly Property PiecesSent As Integer
        Public ReadOnly Property PiecesReceived As Integer
        Public ReadOnly Property HashFails As Integer
    End Class

    Public Class TorrentSettings
        Public Sub New()
            Me.New(4, 60, 0, 0)
        End Sub

        ''' <summary>Speeds in bytes per second; 0 means no limit.</summary>
        Public Sub New(ByVal uploadSlots As Integer, ByVal maxConnections As Integer, ByVal maxDownloadSpeed As Integer, ByVal maxUploadSpeed As Integer)
            Me.UploadSlots = uploadSlots
            Me.MaxConnections = maxConnections
            Me.MaxDownloadSpeed = maxDownloadSpeed
            Me.MaxUploadSpeed = maxUploadSpeed
        End Sub

        Public Property UploadSlots As Integer
        Public Property MaxConnections As Integer
        Public Property MaxDownloadSpeed As Integer
        Public Property MaxUploadSpeed As Integer
        Public Property EnablePeerExchange As Boolean = True
        Public Property InitialSeedingEnabled As Boolean
        Public Property UseDht As Boolean = True

        Friend Function Clone() As TorrentSettings
            Return CType(MemberwiseClone(), TorrentSettings)
        End Function
    End Class

    ''' <summary>Saved state of a torrent: its info hash and which pieces are finished.</summary>
    Public Class FastResume
        Friend Sub New(ByVal infoHash As InfoHash, ByVal bitfield As Boolean())
            Me.InfoHash = infoHash
            Me.Bitfield = bitfield
        End Sub

        ''' <summary>Reads what Encode wrote; other dictionaries throw ArgumentException.</summary>
        Public Sub New(ByVal data As BEncodedDictionary)
            Dim hash As BEncodedString = TryCast(data.GetValue("infohash"), BEncodedString)
            Dim bits As BEncodedString = TryCast(data.GetValue("bitfield"), BEncodedString)
            Dim count As BEncodedNumber = TryCast(data.GetValue("bitfield_length"), BEncodedNumber)
            If hash Is Nothing OrElse bits Is Nothing OrElse count Is Nothing OrElse hash.TextBytes.Length <> 20 _
                OrElse count.Number < 0 OrElse bits.TextBytes.Length <> (count.Number + 7) \ 8 Then
                Throw New ArgumentException("Not fast resume data.")
            End If
            InfoHash = New InfoHash(hash.TextBytes)
            Dim packed As Byte() = bits.TextBytes
            Dim field(CInt(count.Number) - 1) As Boolean
            For i As Integer = 0 To field.Length - 1
                field(i) = (packed(i \ 8) And (&H80 >> (i Mod 8))) <> 0
            Next
            Bitfield = field
        End Sub

        Public ReadOnly Property InfoHash As InfoHash
        Friend ReadOnly Property Bitfield As Boolean()

        Public Function Encode() As BEncodedDictionary
            Dim packed((Bitfield.Length + 7) \ 8 - 1) As Byte
            For i As Integer = 0 To Bitfield.Length - 1
                If Bitfield(i) Then packed(i \ 8) = packed(i \ 8) Or CByte(&H80 >> (i Mod 8))
            Next
            Dim result As New BEncodedDictionary()
            result.Add("infohash", New BEncodedString(InfoHash.Hash))
            result.Add("bitfield", New BEncodedString(packed))
            result.Add("bitfield_length", New BEncodedNumber(Bitfield.Length))
            Return result
        End Function
    End Class
End Namespace
