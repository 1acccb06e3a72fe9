Imports MonoTorrent

''' <summary>
''' Asks for a magnet link. The parsed link is in MagnetLinkT when the dialog returns OK.
''' </summary>
Public Class MagnetTorrentAdder

    Public MagnetLinkT As MagnetLink

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim link As String = TextBox1.Text.Trim()
        Try
            If Not link.StartsWith("magnet:", StringComparison.OrdinalIgnoreCase) Then Throw New FormatException()
            MagnetLinkT = New MagnetLink(link)
        Catch ex As Exception
            MsgBox("El texto no es un enlace magnet válido.", MsgBoxStyle.Exclamation)
            TextBox1.Focus()
            TextBox1.SelectAll()
            Exit Sub
        End Try
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
