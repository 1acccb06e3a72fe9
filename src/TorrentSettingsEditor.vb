''' <summary>
''' Edits one torrent's settings. The caller reads the boxes back when the dialog returns OK;
''' speeds are shown in KB/s, and the caller multiplies them by 1024.
''' </summary>
Public Class TorrentSettingsEditor

    ' Largest KB/s value whose product by 1024 still fits in an Integer.
    Private Const MaxSpeedKB As Integer = Integer.MaxValue \ 1024

    Public Sub New(ByVal uploadSlots As Integer, ByVal maxUp As Integer, ByVal maxDown As Integer, ByVal maxConnections As Integer, ByVal pexEnabled As Boolean, ByVal initialSeed As Boolean, ByVal dhtEnabled As Boolean)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Me.maxUploadSlots.Text = uploadSlots.ToString()
        Me.MaxUP.Text = (maxUp \ 1024).ToString()
        Me.MaxDL.Text = (maxDown \ 1024).ToString()
        Me.MaximumConnections.Text = maxConnections.ToString()
        Me.pex.Checked = pexEnabled
        Me.initseed.Checked = initialSeed
        Me.dht.Checked = dhtEnabled
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Not IsWholeNumber(maxUploadSlots, Label1.Text, Integer.MaxValue) Then Exit Sub
        If Not IsWholeNumber(MaxUP, Label2.Text, MaxSpeedKB) Then Exit Sub
        If Not IsWholeNumber(MaxDL, Label3.Text, MaxSpeedKB) Then Exit Sub
        If Not IsWholeNumber(MaximumConnections, Label4.Text, Integer.MaxValue) Then Exit Sub
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shows a message and selects the box when its text is not a whole number from 0 to max.
    ''' </summary>
    Private Function IsWholeNumber(ByVal box As TextBox, ByVal caption As String, ByVal max As Integer) As Boolean
        Dim n As Integer
        If Integer.TryParse(box.Text.Trim(), n) AndAlso n >= 0 AndAlso n <= max Then Return True
        MsgBox("«" & caption.TrimEnd(":"c) & "» debe ser un número entero entre 0 y " & max & ".", MsgBoxStyle.Exclamation)
        box.Focus()
        box.SelectAll()
        Return False
    End Function

End Class
