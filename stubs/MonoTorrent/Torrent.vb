' Stand-in for the MonoTorrent library: a .torrent file read into memory (Torrent, TorrentFile)
' and the small enums and exception that go with it.
Imports System.Collections.Generic
Imports System.Collections.ObjectModel
Imports System.IO
Imports System.Security.Cryptography
Imports MonoTorrent.BEncoding

Namespace MonoTorrent.Common

    ''' <summary>
    ''' This stub's Priority has only four members, numbered 0 to 3, unlike MonoTorrent's Priority,
    ''' which also has Lowest, Highest and Immediate and numbers its members by doubling from 1, so
    ''' Normal is 4 there and High is 8.
    ''' </summary>
    Public Enum Priority
        DoNotDownload = 0
        Low = 1
        Normal = 2
        High = 3
    End Enum

    Public Enum TorrentState
        Stopped = 0
        Paused = 1
        Downloading = 2
        Seeding = 3
        Hashing = 4
        Stopping = 5
        [Error] = 6
    End Enum

    Public Class TorrentException
        Inherits Exception

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
    End Class

    ''' <summary>One file of a torrent. FullPath is the path inside the torrent until a
    ''' TorrentManager places it under its save folder.</summary>
    Public Class TorrentFile
        Friend Sub New(ByVal path As String, ByVal length As Long, ByVal offset As Long, ByVal pieceLength As Long, ByVal pieceCount As Integer)
            Me.Path = path
            Me.FullPath = path
            Me.Length = length
            Me.Offset = offset
            Dim last As Integer = Math.Max(0, pieceCount - 1)
            StartPieceIndex = CInt(Math.Min(last, offset \ pieceLength))
            EndPieceIndex = If(length = 0, StartPieceIndex, CInt(Math.Min(last, (offset + length - 1) \ pieceLength)))
        End Sub

        ''' <summary>Path relative to the torrent's root.</summary>
        Friend ReadOnly Property Path As String
        Public Property FullPath As String
            Get
                Return _fullPath
            End Get
            Friend Set(ByVal value As String)
                _fullPath = value
            End Set
        End Property
        Private _fullPath As String
        Public ReadOnly Property Length As Long
        ''' <summary>Where the file starts in the torrent's concatenated data.</summary>
        Friend ReadOnly Property Offset As Long
        Public ReadOnly Property StartPieceIndex As Integer
        Public ReadOnly Property EndPieceIndex As Integer
        Public Property Priority As Priority = Priority.Normal
        ''' <summary>Bytes of this file covered by pieces that passed their hash check.</summary>
        Public Property BytesDownloaded As Long
            Get
                Return Threading.Interlocked.Read(_bytesDownloaded)
            End Get
            Friend Set(ByVal value As Long)
                Threading.Interlocked.Exchange(_bytesDownloaded, value)
            End Set
        End Property
        Private _bytesDownloaded As Long
    End Class

    Public Class Torrent
        Public ReadOnly Property Name As String
        Public ReadOnly Property Size As Long
        Public ReadOnly Property PieceLength As Long
        ''' <summary>The 20-byte SHA-1 of each piece.</summary>
        Public ReadOnly Property Pieces As ReadOnlyCollection(Of Byte())
        Public ReadOnly Property Files As TorrentFile()
        Public ReadOnly Property Comment As String
        Public ReadOnly Property CreatedBy As String
        ''' <summary>Tracker tiers from announce-list, or the single announce URL.</summary>
        Public ReadOnly Property AnnounceUrls As ReadOnlyCollection(Of RawTrackerTier)
        Public ReadOnly Property InfoHash As InfoHash

        ''' <summary>Reads a .torrent file. Content that is not a torrent throws TorrentException.</summary>
        Public Shared Function Load(ByVal path As String) As Torrent
            Dim data As Byte() = File.ReadAllBytes(path)
            Try
                Return New Torrent(data)
            Catch ex As Exception When Not TypeOf ex Is TorrentException
                Throw New TorrentException("Not a valid torrent file: " & ex.Message, ex)
            End Try
        End Function

        Private Sub New(ByVal data As Byte())
            ' The top-level dictionary is walked by hand to keep the info dictionary's raw bytes,
            ' whose SHA-1 is the info hash.
            If data.Length = 0 OrElse data(0) <> AscW("d"c) Then Throw New TorrentException("Not a valid torrent file: no dictionary.")
            Dim root As New BEncodedDictionary()
            Dim infoBytes As Byte() = Nothing
            Dim pos As Integer = 1
            While True
                If pos >= data.Length Then Throw New FormatException("Unexpected end of data.")
                If data(pos) = AscW("e"c) Then Exit While
                Dim key As BEncodedString = DirectCast(BEncodedValue.DecodeAt(data, pos), BEncodedString)
                Dim start As Integer = pos
                root(key) = BEncodedValue.DecodeAt(data, pos)
                If key.Text = "info" Then
                    ReDim infoBytes(pos - start - 1)
                    Array.Copy(data, start, infoBytes, 0, infoBytes.Length)
                End If
            End While
            If pos + 1 <> data.Length Then Throw New FormatException("Trailing data after the torrent dictionary.")
            Dim info As BEncodedDictionary = TryCast(root.GetValue("info"), BEncodedDictionary)
            If info Is Nothing Then Throw New TorrentException("Not a valid torrent file: no info dictionary.")

            Using sha As SHA1 = SHA1.Create()
                InfoHash = New InfoHash(sha.ComputeHash(infoBytes))
            End Using
            Name = Text(info, "name")
            If Name = "" Then Throw New TorrentException("Not a valid torrent file: no name.")
            PieceLength = Number(info, "piece length")
            If PieceLength <= 0 Then Throw New TorrentException("Not a valid torrent file: bad piece length.")
            Dim pieceBytes As Byte() = DirectCast(info.GetValue("pieces"), BEncodedString).TextBytes
            If pieceBytes.Length Mod 20 <> 0 Then Throw New TorrentException("Not a valid torrent file: bad piece hashes.")
            Dim hashes As New List(Of Byte())
            For i As Integer = 0 To pieceBytes.Length - 20 Step 20
                Dim hash(19) As Byte
                Array.Copy(pieceBytes, i, hash, 0, 20)
                hashes.Add(hash)
            Next
            Pieces = hashes.AsReadOnly()

            ' (relative path, length) of each file, in torrent order.
            Dim entries As New List(Of KeyValuePair(Of String, Long))
            Dim fileList As BEncodedList = TryCast(info.GetValue("files"), BEncodedList)
            If fileList Is Nothing Then
                entries.Add(New KeyValuePair(Of String, Long)(Name, Number(info, "length")))
            Else
                For Each entry As BEncodedDictionary In fileList
                    Dim parts As New List(Of String)
                    For Each part As BEncodedString In DirectCast(entry.GetValue("path"), BEncodedList)
                        parts.Add(part.Text)
                    Next
                    If parts.Count = 0 Then Throw New TorrentException("Not a valid torrent file: empty file path.")
                    entries.Add(New KeyValuePair(Of String, Long)(System.IO.Path.Combine(parts.ToArray()), Number(entry, "length")))
                Next
            End If
            Dim total As Long = 0
            For Each entry As KeyValuePair(Of String, Long) In entries
                total += entry.Value
            Next
            Size = total
            If hashes.Count <> (total + PieceLength - 1) \ PieceLength Then
                Throw New TorrentException("Not a valid torrent file: piece count does not match the size.")
            End If
            Dim list As New List(Of TorrentFile)
            Dim offset As Long = 0
            For Each entry As KeyValuePair(Of String, Long) In entries
                list.Add(New TorrentFile(entry.Key, entry.Value, offset, PieceLength, hashes.Count))
                offset += entry.Value
            Next
            Files = list.ToArray()

            Comment = Text(root, "comment")
            CreatedBy = Text(root, "created by")
            Dim tiers As New List(Of RawTrackerTier)
            Dim announceList As BEncodedList = TryCast(root.GetValue("announce-list"), BEncodedList)
            If announceList IsNot Nothing Then
                For Each tierList As BEncodedValue In announceList
                    Dim tier As New RawTrackerTier()
                    For Each url As BEncodedValue In DirectCast(tierList, BEncodedList)
                        AddUrl(tier, DirectCast(url, BEncodedString).Text)
                    Next
                    If tier.Count > 0 Then tiers.Add(tier)
                Next
            End If
            If tiers.Count = 0 AndAlso root.GetValue("announce") IsNot Nothing Then
                Dim tier As New RawTrackerTier()
                AddUrl(tier, Text(root, "announce"))
                If tier.Count > 0 Then tiers.Add(tier)
            End If
            AnnounceUrls = tiers.AsReadOnly()
        End Sub

        ''' <summary>Keeps only absolute URLs; a blank or broken entry is dropped.</summary>
        Private Shared Sub AddUrl(ByVal tier As RawTrackerTier, ByVal url As String)
            Dim parsed As Uri = Nothing
            If Uri.TryCreate(url.Trim(), UriKind.Absolute, parsed) Then tier.Add(url.Trim())
        End Sub

        Private Shared Function Text(ByVal dict As BEncodedDictionary, ByVal key As String) As String
            Dim value As BEncodedString = TryCast(dict.GetValue(key), BEncodedString)
            Return If(value Is Nothing, "", value.Text)
        End Function

        Private Shared Function Number(ByVal dict As BEncodedDictionary, ByVal key As String) As Long
            Dim value As BEncodedNumber = TryCast(dict.GetValue(key), BEncodedNumber)
            If value Is Nothing OrElse value.Number < 0 Then Throw New TorrentException("Not a valid torrent file: bad '" & key & "'.")
            Return value.Number
        End Function
    End Class
End Namespace
