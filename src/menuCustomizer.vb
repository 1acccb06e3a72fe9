''' <summary>
''' Edits the toolbar order kept in the "menuOrder" setting: names separated by ";", with "|"
''' for a separator. Only separators can be added or removed, so no toolbar item is lost.
''' </summary>
Public Class menuCustomizer

    ''' <summary>
    ''' Same text as the menuOrder default in SettingsManager; it is used when the saved setting is
    ''' blank.
    ''' </summary>
    Private Const DefaultOrder As String = "Menu;FeedButton;|;SeachTextBox;SearchButton;|;PauseStartButton;StopButton;|;TorrentDown;TorrentUP"
    Private Const Separator As String = "|"

    ' The setting's names in their order; the ListBox shows them with readable texts.
    Private order As New List(Of String)

    Private Sub menuCustomizer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim saved As String = SettingsManager.GetSettingStr("menuOrder")
        If saved Is Nothing OrElse saved.Trim() = "" Then saved = DefaultOrder
        ' Empty entries from doubled or trailing ";" are dropped, so "Menu;;StopButton;" gives two
        ' names.
        For Each s As String In saved.Split(";"c)
            If s <> "" Then order.Add(s)
        Next
        FillList(0)
    End Sub

    ''' <summary>
    ''' Rebuilds the ListBox from order so that row i always shows order(i); selected is applied
    ''' only when it is in range, so -1 leaves no row selected.
    ''' </summary>
    Private Sub FillList(ByVal selected As Integer)
        ListBox1.BeginUpdate()
        ListBox1.Items.Clear()
        For Each s As String In order
            ListBox1.Items.Add(DisplayName(s))
        Next
        ListBox1.EndUpdate()
        If selected >= 0 AndAlso selected < order.Count Then ListBox1.SelectedIndex = selected
    End Sub

    ''' <summary>
    ''' Names with no case here are shown as they stand.
    ''' </summary>
    Private Shared Function DisplayName(ByVal item As String) As String
        Select Case item
            Case Separator : Return "------ separador ------"
            Case "Menu" : Return "Menú"
            Case "FeedButton" : Return "Feeds"
            Case "SeachTextBox" : Return "Cuadro de búsqueda"
            Case "SearchButton" : Return "Botón de búsqueda"
            Case "PauseStartButton" : Return "Iniciar / pausar"
            Case "StopButton" : Return "Parar"
            Case "TorrentDown" : Return "Bajar torrent"
            Case "TorrentUP" : Return "Subir torrent"
            Case Else : Return item
        End Select
    End Function

    ''' <summary>
    ''' Swaps the selected name with the one offset rows away, so the first row can't move up and
    ''' the last can't move down. Example: with 3 rows and row 2 selected, offset 1 gives j = 3,
    ''' which is out of range, so nothing changes.
    ''' </summary>
    Private Sub MoveSelected(ByVal offset As Integer)
        Dim i As Integer = ListBox1.SelectedIndex
        Dim j As Integer = i + offset
        If i < 0 OrElse j < 0 OrElse j >= order.Count Then Exit Sub
        Dim s As String = order(i)
        order(i) = order(j)
        order(j) = s
        FillList(j)
    End Sub

    Private Sub UpButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpButton.Click
        MoveSelected(-1)
    End Sub

    Private Sub DownButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownButton.Click
        MoveSelected(1)
    End Sub

    Private Sub AddSeparatorButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddSeparatorButton.Click
        ' The separator goes after the selected item, or at the end when none is selected.
        Dim i As Integer = If(ListBox1.SelectedIndex < 0, order.Count, ListBox1.SelectedIndex + 1)
        ' i can equal order.Count, and List.Insert takes that as an append.
        order.Insert(i, Separator)
        FillList(i)
    End Sub

    Private Sub RemoveSeparatorButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveSeparatorButton.Click
        Dim i As Integer = ListBox1.SelectedIndex
        If i < 0 Then Exit Sub
        If order(i) <> Separator Then
            MsgBox("Solo se pueden quitar los separadores.", MsgBoxStyle.Information)
            Exit Sub
        End If
        order.RemoveAt(i)
        ' After the last row is removed, the new last row is selected; if the list is now empty,
        ' -1 leaves nothing selected.
        FillList(Math.Min(i, order.Count - 1))
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The names are joined with ";" in the same form the Load handler splits, and then the
        ' main window rebuilds its toolbar from the setting.
        SettingsManager.SetSettingStr("menuOrder", String.Join(";", order))
        Form1.ReArrangeMenu()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
