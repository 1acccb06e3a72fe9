' Stand-in for the MonoTorrent library: the engine that holds the torrent managers, its
' settings, and the DHT objects BShare creates. No peer or DHT traffic takes place.
Imports System.Collections.Generic
Imports System.Collections.ObjectModel
Imports System.Net
Imports MonoTorrent.Client.Encryption
Imports MonoTorrent.Common
Imports MonoTorrent.Dht
Imports MonoTorrent.Dht.Listeners

Namespace MonoTorrent.Client.Encryption
    <Flags>
    Public Enum EncryptionTypes
        PlainText = 1
        RC4Header = 2
        RC4Full = 4
        All = PlainText Or RC4Header Or RC4Full
    End Enum
End Namespace

Namespace MonoTorrent.Client

    Public Class EngineSettings
        Public Sub New(ByVal savePath As String, ByVal listenPort As Integer)
            Me.SavePath = savePath
            Me.ListenPort = listenPort
        End Sub

        Public Property SavePath As String
        ''' <summary>The port trackers are told; ChangeListenEndpoint sets it too.</summary>
        Public Property ListenPort As Integer
        Public Property AllowedEncryption As EncryptionTypes = EncryptionTypes.All
        Public Property PreferEncryption As Boolean
        ''' <summary>Bytes per second; 0 means no limit.</summary>
        Public Property GlobalMaxUploadSpeed As Integer
        Public Property GlobalMaxDownloadSpeed As Integer
        Public Property GlobalMaxConnections As Integer
        Public Property GlobalMaxHalfOpenConnections As Integer
    End Class

    Public Class ClientEngine
        Implements IDisposable

        Private ReadOnly _lock As New Object()
        Private ReadOnly _torrents As New List(Of TorrentManager)

        Public Sub New(ByVal settings As EngineSettings)
            If settings Is Nothing Then Throw New ArgumentNullException(NameOf(settings))
            Me.Settings = settings
            ConnectionManager = New ConnectionManager(Me)
        End Sub

        Public ReadOnly Property Settings As EngineSettings
        Public ReadOnly Property ConnectionManager As ConnectionManager
        Public ReadOnly Property DhtEngine As DhtEngine
        Public Property LocalPeerSearchEnabled As Boolean

        ''' <summary>The registered managers (a copy).</summary>
        Public ReadOnly Property Torrents As ReadOnlyCollection(Of TorrentManager)
            Get
                SyncLock _lock
                    Return New List(Of TorrentManager)(_torrents).AsReadOnly()
                End SyncLock
            End Get
        End Property

        ''' <summary>Throws InvalidOperationException when a manager for the same info hash is registered.</summary>
        Public Sub Register(ByVal manager As TorrentManager)
            SyncLock _lock
                For Each m As TorrentManager In _torrents
                    If m.InfoHash.Equals(manager.InfoHash) Then Throw New InvalidOperationException("A torrent with this info hash is already registered.")
                Next
                _torrents.Add(manager)
                manager.Engine = Me
            End SyncLock
        End Sub

        Public Sub Unregister(ByVal manager As TorrentManager)
            SyncLock _lock
                If _torrents.Remove(manager) Then manager.Engine = Nothing
            End SyncLock
        End Sub

        Public Sub StartAll()
            For Each m As TorrentManager In Torrents
                m.Start()
            Next
        End Sub

        Public Sub PauseAll()
            For Each m As TorrentManager In Torrents
                m.Pause()
            Next
        End Sub

        Public Sub StopAll()
            For Each m As TorrentManager In Torrents
                m.Stop()
            Next
        End Sub

        Public ReadOnly Property TotalDownloadSpeed As Integer
            Get
                Dim total As Integer = 0
                For Each m As TorrentManager In Torrents
                    total += m.Monitor.DownloadSpeed
                Next
                Return total
            End Get
        End Property

        Public ReadOnly Property TotalUploadSpeed As Integer
            Get
                Dim total As Integer = 0
                For Each m As TorrentManager In Torrents
                    total += m.Monitor.UploadSpeed
                Next
                Return total
            End Get
        End Property

        ''' <summary>Records the port; nothing listens on it.</summary>
        Public Sub ChangeListenEndpoint(ByVal endPoint As IPEndPoint)
            Settings.ListenPort = endPoint.Port
        End Sub

        Public Sub RegisterDht(ByVal engine As DhtEngine)
            _DhtEngine = engine
        End Sub

        ''' <summary>Stops every registered torrent.</summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            StopAll()
        End Sub
    End Class

    Public Class ConnectionManager
        Private ReadOnly _engine As ClientEngine

        Friend Sub New(ByVal engine As ClientEngine)
            _engine = engine
        End Sub

        ''' <summary>Peer connections of all registered torrents: always 0, none are made.</summary>
        Public ReadOnly Property OpenConnections As Integer
            Get
                Dim total As Integer = 0
                For Each m As TorrentManager In _engine.Torrents
                    total += m.OpenConnections
                Next
                Return total
            End Get
        End Property
    End Class
End Namespace

Namespace MonoTorrent.Dht.Listeners
    ''' <summary>Takes the endpoint BShare gives it; no socket is opened.</summary>
    Public Class DhtListener
        Public Sub New(ByVal endPoint As IPEndPoint)
        End Sub

        Public Sub Start()
        End Sub
    End Class
End Namespace

Namespace MonoTorrent.Dht
    Public Enum DhtState
        NotReady
        Initialising
        Ready
    End Enum

    ''' <summary>Keeps the saved node bytes so they are written back at exit; contacts no node, so
    ''' its State stays NotReady.</summary>
    Public Class DhtEngine
        Private _nodes As Byte() = New Byte() {}

        Public Sub New(ByVal listener As DhtListener)
        End Sub

        Public ReadOnly Property State As DhtState = DhtState.NotReady

        ''' <summary>nodes may be Nothing (no saved nodes).</summary>
        Public Sub Start(ByVal nodes As Byte())
            _nodes = If(nodes Is Nothing, New Byte() {}, CType(nodes.Clone(), Byte()))
        End Sub

        ''' <summary>The node bytes given to Start, or an empty array; never Nothing.</summary>
        Public Function SaveNodes() As Byte()
            Return CType(_nodes.Clone(), Byte())
        End Function

        ''' <summary>Accepted and dropped: no DHT traffic takes place.</summary>
        Public Sub Announce(ByVal infoHash As InfoHash, ByVal port As Integer)
        End Sub
    End Class
End Namespace
