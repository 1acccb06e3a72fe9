Imports System.IO
Imports System.IO.Compression
Imports System.Net

''' <summary>
''' Helpers shared by the forms: the data folder, text formats and small file tasks.
''' </summary>
Public Module Misc

    ''' <summary>
    ''' The program's data folder under the user's application data; it is made the first time it is
    ''' read.
    ''' </summary>
    Public MYDIR As String = MakeDir(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "BShare"))

    ''' <summary>
    ''' Creates the folder when it is missing and returns its path.
    ''' </summary>
    Public Function MakeDir(ByVal p As String) As String
        If Not FileIO.FileSystem.DirectoryExists(p) Then
            FileIO.FileSystem.CreateDirectory(p)
        End If
        Return p
    End Function

    ''' <summary>
    ''' 1536 gives "1.5 KB"; sizes under 1 KB are shown in bytes.
    ''' </summary>
    Public Function FormatSizeString(ByVal bytes As Double) As String
        Dim units As String() = {"B", "KB", "MB", "GB", "TB"}
        Dim u As Integer = 0
        While Math.Abs(bytes) >= 1024 And u < units.Length - 1
            bytes /= 1024
            u += 1
        End While
        If u = 0 Then Return bytes.ToString("0") & " " & units(u)
        Return bytes.ToString("0.##") & " " & units(u)
    End Function

    ''' <summary>
    ''' 3725 seconds give "1h 2m 5s"; days are shown when there are any.
    ''' </summary>
    Public Function FormatTimeString(ByVal seconds As Double) As String
        Dim t As TimeSpan = TimeSpan.FromSeconds(Math.Max(0, Math.Round(seconds)))
        If t.Days > 0 Then Return t.Days & "d " & t.Hours & "h " & t.Minutes & "m"
        If t.Hours > 0 Then Return t.Hours & "h " & t.Minutes & "m " & t.Seconds & "s"
        If t.Minutes > 0 Then Return t.Minutes & "m " & t.Seconds & "s"
        Return t.Seconds & "s"
    End Function

    ''' <summary>
    ''' Two decimals at most: 1.5 gives "1.5" and 0.3333 gives "0.33".
    ''' </summary>
    Public Function FormatNiceNumbers(ByVal n As Double) As String
        Return n.ToString("0.##")
    End Function

    ''' <summary>
    ''' One line per entry; with noLastBreak the text doesn't end in a line break.
    ''' </summary>
    Public Function ArrayToLines(ByVal lines As String(), ByVal noLastBreak As Boolean) As String
        Dim text As String = String.Join(vbCrLf, lines)
        If noLastBreak Or lines.Length = 0 Then Return text
        Return text & vbCrLf
    End Function

    Public Function TimeStamp() As String
        Return "[" & Now.ToShortDateString & " " & Now.ToLongTimeString & "] "
    End Function

    Public Function ColorToString(ByVal c As Color) As String
        Return c.ToArgb.ToString
    End Function

    ''' <summary>
    ''' Reads back what ColorToString wrote; any other text gives Color.Empty.
    ''' </summary>
    Public Function StringToColor(ByVal s As String) As Color
        Dim argb As Integer
        If Integer.TryParse(s, argb) Then Return Color.FromArgb(argb)
        Return Color.Empty
    End Function

    ''' <summary>
    ''' Downloads a gzip-compressed file and writes it uncompressed to path.
    ''' </summary>
    Public Sub DownloadGZIPFile(ByVal url As String, ByVal path As String)
        Dim data As Byte()
        Using wc As New WebClient
            data = wc.DownloadData(url)
        End Using
        Using gz As New GZipStream(New MemoryStream(data), CompressionMode.Decompress), output As New FileStream(path, FileMode.Create)
            gz.CopyTo(output)
        End Using
    End Sub

End Module
