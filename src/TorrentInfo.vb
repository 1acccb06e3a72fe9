Imports MonoTorrent.Client

''' <summary>
''' Shows a torrent's properties and its files. The list is filled once here, so later changes
''' are not shown.
''' </summary>
Public Class TorrentInfo

    Sub New(ByVal t As TorrentManager)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Me.Text = "Información del torrent - " & t.Torrent.Name
        AddItem("Nombre", t.Torrent.Name)
        AddItem("Tamaño", Misc.FormatSizeString(t.Torrent.Size))
        AddItem("Hash", t.Torrent.InfoHash.ToHex())
        AddItem("Piezas", t.Torrent.Pieces.Count & " x " & Misc.FormatSizeString(t.Torrent.PieceLength))
        AddItem("Comentario", t.Torrent.Comment)
        AddItem("Creado por", t.Torrent.CreatedBy)
        AddItem("Guardado en", t.SavePath)
        ' One row per file, its path shown relative to the save folder when it lies inside it.
        For Each f In t.Torrent.Files
            Dim path As String = f.FullPath
            If Not String.IsNullOrEmpty(t.SavePath) AndAlso path.StartsWith(t.SavePath) Then
                path = path.Substring(t.SavePath.Length).TrimStart("\"c, "/"c)
            End If
            AddItem(path, Misc.FormatSizeString(f.Length))
        Next
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Sub AddItem(ByVal name As String, ByVal value As String)
        Dim i As ListViewItem = New ListViewItem(name)
        Dim x As New ListViewItem.ListViewSubItem(i, value)
        i.SubItems.Add(x)
        Me.ListView1.Items.Add(i)
    End Sub

End Class
