''' <summary>
''' Asks for a new RSS feed. The caller reads the boxes and Interval when the dialog returns OK.
''' </summary>
Public Class AddNewFeed

    Public Interval As TimeSpan

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        cutomName.Enabled = CheckBox1.Checked
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        NumericUpDown1.Enabled = CheckBox2.Checked
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        feedURLtextbox.Text = feedURLtextbox.Text.Trim()
        If feedURLtextbox.Text = "" Then
            MsgBox("Escribe la dirección del feed.", MsgBoxStyle.Exclamation)
            feedURLtextbox.Focus()
            Exit Sub
        End If
        Interval = TimeSpan.FromMinutes(NumericUpDown1.Value)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
