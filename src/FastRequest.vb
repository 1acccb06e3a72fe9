Public Class FastRequest

    ''' <summary>
    ''' Set only when OK is clicked, so it stays Nothing if the dialog is closed another way.
    ''' </summary>
    Public data As String

    Public Sub New(ByVal title As String, ByVal defaultvalue As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Text = title
        Me.TextBox1.Text = defaultvalue
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Dim number As Integer = CInt(Me.TextBox1.Text)
        Catch ex As Exception
            MsgBox("Invalid number intered.")
            Exit Sub
        End Try
        Me.DialogResult = Windows.Forms.DialogResult.OK
        data = Me.TextBox1.Text
        Me.Close()
    End Sub

End Class
