' Stand-in for the MonoTorrent library: the 20-byte info hash of a torrent and the magnet link
' parser that yields one.
Imports System.Collections.Generic
Imports System.Text
Imports MonoTorrent.Common

Namespace MonoTorrent.Common

    Public Class InfoHash
        Private ReadOnly _hash As Byte()

        Public Sub New(ByVal hash As Byte())
            If hash Is Nothing OrElse hash.Length <> 20 Then Throw New ArgumentException("An info hash is 20 bytes.", NameOf(hash))
            _hash = CType(hash.Clone(), Byte())
        End Sub

        Friend ReadOnly Property Hash As Byte()
            Get
                Return CType(_hash.Clone(), Byte())
            End Get
        End Property

        ''' <summary>40 uppercase hex characters.</summary>
        Public Function ToHex() As String
            Return BitConverter.ToString(_hash).Replace("-", "")
        End Function

        ''' <summary>The 20 bytes as dash-separated uppercase hex pairs, e.g. "0A-1B-...".</summary>
        Public Overrides Function ToString() As String
            Return BitConverter.ToString(_hash)
        End Function

        ''' <summary>Each byte as %XX, the form trackers take in info_hash.</summary>
        Friend Function UrlEncode() As String
            Return UrlEncodeBytes(_hash)
        End Function

        Friend Shared Function UrlEncodeBytes(ByVal bytes As Byte()) As String
            Dim sb As New StringBuilder()
            For Each b As Byte In bytes
                sb.Append("%"c).Append(b.ToString("X2"))
            Next
            Return sb.ToString()
        End Function

        Public Overrides Function Equals(ByVal obj As Object) As Boolean
            Dim other As InfoHash = TryCast(obj, InfoHash)
            If other Is Nothing Then Return False
            For i As Integer = 0 To 19
                If _hash(i) <> other._hash(i) Then Return False
            Next
            Return True
        End Function

        Public Overrides Function GetHashCode() As Integer
            Return BitConverter.ToInt32(_hash, 0)
        End Function
    End Class
End Namespace

Namespace MonoTorrent

    ''' <summary>magnet:?xt=urn:btih:HASH&amp;dn=NAME&amp;tr=TRACKER...; HASH is 40 hex or 32 base32
    ''' characters. Text that is not such a link throws FormatException.</summary>
    Public Class MagnetLink
        Public ReadOnly Property InfoHash As InfoHash
        ''' <summary>The dn parameter, URL-decoded; Nothing when the link has none.</summary>
        Public ReadOnly Property Name As String
        Public ReadOnly Property AnnounceUrls As New List(Of String)

        Public Sub New(ByVal uri As String)
            If uri Is Nothing OrElse Not uri.StartsWith("magnet:?", StringComparison.OrdinalIgnoreCase) Then
                Throw New FormatException("Not a magnet link.")
            End If
            For Each pair As String In uri.Substring(8).Split("&"c)
                Dim eq As Integer = pair.IndexOf("="c)
                If eq < 0 Then Continue For
                Dim value As String = System.Uri.UnescapeDataString(pair.Substring(eq + 1).Replace("+", " "))
                Select Case pair.Substring(0, eq).ToLowerInvariant()
                    Case "xt"
                        If value.StartsWith("urn:btih:", StringComparison.OrdinalIgnoreCase) Then InfoHash = ParseHash(value.Substring(9))
                    Case "dn"
                        Name = value
                    Case "tr"
                        AnnounceUrls.Add(value)
                End Select
            Next
            If InfoHash Is Nothing Then Throw New FormatException("The magnet link has no urn:btih info hash.")
        End Sub

        Private Shared Function ParseHash(ByVal text As String) As InfoHash
            Dim bytes(19) As Byte
            If text.Length = 40 Then
                For i As Integer = 0 To 19
                    bytes(i) = Convert.ToByte(text.Substring(i * 2, 2), 16)
                Next
            ElseIf text.Length = 32 Then
                Const alphabet As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ234567"
                Dim buffer As Long = 0, bits As Integer = 0, n As Integer = 0
                For Each c As Char In text.ToUpperInvariant()
                    Dim v As Integer = alphabet.IndexOf(c)
                    If v < 0 Then Throw New FormatException("Invalid base32 info hash.")
                    buffer = ((buffer << 5) Or v) And &HFFFFL
                    bits += 5
                    If bits >= 8 Then
                        bits -= 8
                        bytes(n) = CByte((buffer >> bits) And &HFF)
                        n += 1
                    End If
                Next
            Else
                Throw New FormatException("The info hash must be 40 hex or 32 base32 characters.")
            End If
            Return New InfoHash(bytes)
        End Function
    End Class
End Namespace
