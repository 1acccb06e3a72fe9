' Stand-in for the MonoTorrent library: writing a new .torrent from a file or folder
' (TorrentCreator, TorrentFileSource) with a tier of tracker URLs (RawTrackerTier).
Imports System.Collections.Generic
Imports System.Collections.ObjectModel
Imports System.IO
Imports System.Security.Cryptography
Imports MonoTorrent.BEncoding

Namespace MonoTorrent

    ''' <summary>One tier of announce URLs.</summary>
    Public Class RawTrackerTier
        Inherits Collection(Of String)
    End Class
End Namespace

Namespace MonoTorrent.Common

    ''' <summary>A file, or a folder whose files (recursively) go into the torrent.</summary>
    Public Class TorrentFileSource
        Public Sub New(ByVal path As String)
            Me.New(path, False)
        End Sub

        Public Sub New(ByVal path As String, ByVal ignoreHidden As Boolean)
            Me.Path = path
            Me.IgnoreHidden = ignoreHidden
            TorrentName = System.IO.Path.GetFileName(path.TrimEnd(System.IO.Path.DirectorySeparatorChar, System.IO.Path.AltDirectorySeparatorChar))
        End Sub

        Friend ReadOnly Property Path As String
        Friend ReadOnly Property IgnoreHidden As Boolean
        ''' <summary>The torrent's name; defaults to the file or folder name.</summary>
        Public Property TorrentName As String

        ''' <summary>True for a folder (multi-file torrent).</summary>
        Friend ReadOnly Property IsFolder As Boolean
            Get
                Return Directory.Exists(Path)
            End Get
        End Property

        ''' <summary>(full path, path parts relative to the folder) of each file, sorted by
        ''' relative path. A single file gives itself with its name as the only part.</summary>
        Friend Function GetFiles() As List(Of KeyValuePair(Of String, String()))
            Dim result As New List(Of KeyValuePair(Of String, String()))
            If Not IsFolder Then
                Dim info As New FileInfo(Path)
                If Not info.Exists Then Throw New FileNotFoundException("Source not found.", Path)
                result.Add(New KeyValuePair(Of String, String())(info.FullName, {info.Name}))
                Return result
            End If
            Dim root As String = New DirectoryInfo(Path).FullName.TrimEnd(System.IO.Path.DirectorySeparatorChar) & System.IO.Path.DirectorySeparatorChar
            Collect(New DirectoryInfo(Path), root, result)
            result.Sort(Function(a, b) String.CompareOrdinal(String.Join("/", a.Value), String.Join("/", b.Value)))
            Return result
        End Function

        Private Sub Collect(ByVal dir As DirectoryInfo, ByVal root As String, ByVal result As List(Of KeyValuePair(Of String, String())))
            For Each f As FileInfo In dir.GetFiles()
                If IgnoreHidden AndAlso (f.Attributes And FileAttributes.Hidden) <> 0 Then Continue For
                Dim relative As String = f.FullName.Substring(root.Length)
                result.Add(New KeyValuePair(Of String, String())(f.FullName, relative.Split(System.IO.Path.DirectorySeparatorChar)))
            Next
            For Each d As DirectoryInfo In dir.GetDirectories()
                If IgnoreHidden AndAlso (d.Attributes And FileAttributes.Hidden) <> 0 Then Continue For
                Collect(d, root, result)
            Next
        End Sub
    End Class

    Public Class TorrentCreator
        ''' <summary>Bytes per piece; 0 or less picks RecommendedPieceSize of the source's files.</summary>
        Public Property PieceLength As Integer
        Public Property CreatedBy As String = ""
        Public Property Comment As String = ""
        ''' <summary>Adds each file's md5sum to the info dictionary.</summary>
        Public Property StoreMD5 As Boolean
        Public Property [Private] As Boolean
        ''' <summary>Tracker tiers; the first URL also becomes "announce".</summary>
        Public ReadOnly Property Announces As New List(Of RawTrackerTier)

        ''' <summary>The power of two from 16 KiB to 4 MiB that gives at most about 2000 pieces
        ''' (1000 to 2000 when the total size allows it).</summary>
        Public Shared Function RecommendedPieceSize(ByVal files As String()) As Integer
            Dim total As Long = 0
            For Each f As String In files
                total += New FileInfo(f).Length
            Next
            Dim size As Integer = 16 * 1024
            While size < 4 * 1024 * 1024 AndAlso total \ size > 2000
                size *= 2
            End While
            Return size
        End Function

        ''' <summary>Hashes the source's files and writes the .torrent to the stream, which is left open.</summary>
        Public Sub Create(ByVal source As TorrentFileSource, ByVal output As Stream)
            Dim files As List(Of KeyValuePair(Of String, String())) = source.GetFiles()
            Dim pieceSize As Integer = PieceLength
            If pieceSize <= 0 Then
                Dim paths As New List(Of String)
                For Each f As KeyValuePair(Of String, String()) In files
                    paths.Add(f.Key)
                Next
                pieceSize = RecommendedPieceSize(paths.ToArray())
            End If

            Dim info As New BEncodedDictionary()
            Dim fileList As New BEncodedList()
            Dim pieces As New MemoryStream()
            Dim buffer(pieceSize - 1) As Byte
            Dim filled As Integer = 0
            Using sha As SHA1 = SHA1.Create()
                For Each f As KeyValuePair(Of String, String()) In files
                    Dim length As Long = 0
                    Using md5 As MD5 = MD5.Create(), input As FileStream = File.OpenRead(f.Key)
                        Do
                            Dim n As Integer = input.Read(buffer, filled, pieceSize - filled)
                            If n = 0 Then Exit Do
                            md5.TransformBlock(buffer, filled, n, Nothing, 0)
                            filled += n
                            length += n
                            If filled = pieceSize Then
                                pieces.Write(sha.ComputeHash(buffer), 0, 20)
                                filled = 0
                            End If
                        Loop
                        md5.TransformFinalBlock(New Byte() {}, 0, 0)
                        Dim entry As BEncodedDictionary = If(source.IsFolder, New BEncodedDictionary(), info)
                        entry("length") = New BEncodedNumber(length)
                        If StoreMD5 Then entry("md5sum") = New BEncodedString(BitConverter.ToString(md5.Hash).Replace("-", "").ToLowerInvariant())
                        If source.IsFolder Then
                            Dim path As New BEncodedList()
                            For Each part As String In f.Value
                                path.Add(New BEncodedString(part))
                            Next
                            entry("path") = path
                            fileList.Add(entry)
                        End If
                    End Using
                Next
                If filled > 0 Then pieces.Write(sha.ComputeHash(buffer, 0, filled), 0, 20)
            End Using
            If source.IsFolder Then info("files") = fileList
            info("name") = New BEncodedString(source.TorrentName)
            info("piece length") = New BEncodedNumber(pieceSize)
            info("pieces") = New BEncodedString(pieces.ToArray())
            If [Private] Then info("private") = New BEncodedNumber(1)

            Dim torrent As New BEncodedDictionary()
            torrent("info") = info
            Dim announceList As New BEncodedList()
            For Each tier As RawTrackerTier In Announces
                If tier Is Nothing OrElse tier.Count = 0 Then Continue For
                Dim urls As New BEncodedList()
                For Each url As String In tier
                    If Not torrent.ContainsKey("announce") Then torrent("announce") = New BEncodedString(url)
                    urls.Add(New BEncodedString(url))
                Next
                announceList.Add(urls)
            Next
            If announceList.Count > 0 Then torrent("announce-list") = announceList
            If Not String.IsNullOrEmpty(Comment) Then torrent("comment") = New BEncodedString(Comment)
            If Not String.IsNullOrEmpty(CreatedBy) Then torrent("created by") = New BEncodedString(CreatedBy)
            torrent("creation date") = New BEncodedNumber(CLng((DateTime.UtcNow - New DateTime(1970, 1, 1, 0, 0, 0, DateTimeKind.Utc)).TotalSeconds))
            Dim bytes As Byte() = torrent.Encode()
            output.Write(bytes, 0, bytes.Length)
        End Sub
    End Class
End Namespace
