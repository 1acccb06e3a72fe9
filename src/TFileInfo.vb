''' <summary>
''' Shows one torrent file's details from a TFH as label and value rows in a list, and its button
''' closes the dialog.
''' </summary>
Public Class TFileInfo
    Sub New(ByVal f As TFH)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        AddItem("Torrent Name", f.Torrent.Torrent.Name)
        AddItem("Priority", f.File.Priority.ToString())
        AddItem("File size", Misc.FormatSizeString(f.File.Length))
        AddItem("Start Piece Index", f.File.StartPieceIndex)
        AddItem("End Piece Index", f.File.EndPieceIndex)
        AddItem("Saved in", f.Torrent.SavePath)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Each row is a ListViewItem holding the label, with the value as its second column; the
    ''' numeric piece indexes arrive converted to String.
    ''' </summary>
    Sub AddItem(ByVal name As String, ByVal value As String)
        Dim i As ListViewItem = New ListViewItem(name)
        Dim x As New ListViewItem.ListViewSubItem(i, value)
        i.SubItems.Add(x)
        Me.ListView1.Items.Add(i)
    End Sub
End Class
