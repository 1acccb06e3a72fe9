''' <summary>
''' About box: program name, version and a button for the legal notices.
''' </summary>
Public Class about

    Private Sub about_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label2.Text = "Versión " & My.Application.Info.Version.ToString()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Using notices As New legalnoticesfrom
            notices.ShowDialog(Me)
        End Using
    End Sub

End Class
