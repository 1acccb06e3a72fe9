''' <summary>
''' Asks for the name of a new label. The name is in data when the dialog returns OK.
''' </summary>
Public Class NewLabel

    Public data As String

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If TextBox1.Text.Trim() = "" Then
            MsgBox("Escribe un nombre para la etiqueta.", MsgBoxStyle.Exclamation)
            TextBox1.Focus()
            Exit Sub
        End If
        data = TextBox1.Text.Trim()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
