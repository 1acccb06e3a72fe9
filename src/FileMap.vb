' Shows which pieces each torrent file spans. Load gives each file an unused random color, paints
' every piece from its start to end index in that color, and adds a legend row named after the
' file.
Imports System.Windows.Forms
Imports System.Drawing
Imports MonoTorrent.Common

Public Class FileMap
    ''' <summary>
    ''' Colors already handed out, so each file on this form gets a distinct one.
    ''' </summary>
    Dim usedColors As New List(Of Color)
    Dim fl() As TorrentFile

    Sub New(ByVal il() As TorrentFile, ByVal max As Integer)
        MyBase.New()
        InitializeComponent()
        fl = il
        ' Set before Load paints anything, because setting Maximum clears the mapper's stored
        ' points.
        Me.FileMapper1.Maximum = max
    End Sub

    Private Sub FileMap_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Font = Form1.Font
        For Each f As TorrentFile In fl
            Dim c As Color = GetNoneUsedColor()
            Me.usedColors.Add(c)
            For Each p As Integer In GetAllPoints(f.StartPieceIndex, f.EndPieceIndex)
                FileMapper1.PaintPoint(p, c)
            Next
            Me.ListView1.Items.Add(GetLegendKey(c, FileIO.FileSystem.GetFileInfo(f.FullPath).Name))
        Next
    End Sub
    Public Function GetLegendKey(ByVal c As Color, ByVal name As String) As ListViewItem
        Dim lvi As ListViewItem = New ListViewItem(name)
        lvi.BackColor = c
        ' Not on each Byte channel gives 255 minus it, e.g. R 200 gives 55, so the text contrasts
        ' with the row color.
        lvi.ForeColor = Color.FromArgb(Not c.R, Not c.G, Not c.B)
        Return lvi
    End Function

    Public Function GetAllPoints(ByVal starti As Integer, ByVal endI As Integer) As Integer()
        Dim ll As New List(Of Integer)
        ' Both ends are included; an end below the start yields an empty array.
        For i As Integer = starti To endI
            ll.Add(i)
        Next
        Return ll.ToArray
    End Function
    Public Function GetRandomColor() As Color
        Dim r As New Random
        ' Each channel falls between 0 and 254, because the upper bound of Next is exclusive.
        Return Color.FromArgb(r.Next(0, 255), r.Next(0, 255), r.Next(0, 255))
    End Function
    Public Function IsColorUsed(ByVal c As Color) As Boolean
        If usedColors.IndexOf(c) = -1 Then Return False
        Return True
    End Function
    Public Function GetNoneUsedColor() As Color
        While (True)
            Dim c As Color = GetRandomColor()
            If Me.IsColorUsed(c) = False Then Return c
        End While
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs)
        Close()
    End Sub
End Class
