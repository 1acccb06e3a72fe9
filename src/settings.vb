''' <summary>
''' Preferences dialog. It edits the settings the program reads; Aceptar saves them and applies
''' the colours and the font at once, Cancelar drops the changes. The rest are read by the
''' program at start or when it next uses them.
''' </summary>
Public Class settings

    ' The colours are kept as their setting strings and change only when the user picks one.
    Private tsColorText, hbColorText, hlColorText As String
    ' Set when the user picks a font; Nothing keeps the saved one.
    Private chosenFont As Font

    ''' <summary>
    ''' Every control is filled from SettingsManager, so the dialog opens on the saved values;
    ''' Aceptar later writes every one of them back, and an untouched control rewrites the same
    ''' value.
    ''' </summary>
    Private Sub settings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' General
        savePathBox.Text = SettingsManager.GetSettingStr("savePath")
        savemagnetinBox.Text = SettingsManager.GetSettingStr("savemagnetin")
        loadtorrentfromBox.Text = SettingsManager.GetSettingStr("loadtorrentfrom")
        autoStartCheck.Checked = SettingsManager.GetSettingBool("autoStartWhenAdding")
        minimizeappCheck.Checked = SettingsManager.GetSettingBool("minimizeapp")
        confirmRemovalCheck.Checked = SettingsManager.GetSettingBool("confirmRemoval")
        ' Conexión
        SetNumber(portNum, SettingsManager.GetSettingInt("port"))
        RandomPortCheck.Checked = SettingsManager.GetSettingBool("RandomPortAtStartup")
        PreferEncrCheck.Checked = SettingsManager.GetSettingBool("PreferEncr")
        ' Speeds go into the boxes as stored, in KiB/s; the menu handlers in Form1 multiply by
        ' 1024 when they give a limit to the engine.
        SetNumber(MaxUPNum, SettingsManager.GetSettingInt("MaxUPSpeed"))
        SetNumber(MaxDLNum, SettingsManager.GetSettingInt("MaxDLSpeed"))
        SetNumber(MaxConsNum, SettingsManager.GetSettingInt("MaxCons"))
        SetNumber(MaxHOConNum, SettingsManager.GetSettingInt("MaxHOCon"))
        ' Torrents
        SetNumber(maxActiveNum, SettingsManager.GetSettingInt("maxActiveTorrent"))
        SetNumber(TMaxConsNum, SettingsManager.GetSettingInt("TMaxCons"))
        SetNumber(TMaxDLNum, SettingsManager.GetSettingInt("TMaxDLSpeed"))
        SetNumber(TMaxUPNum, SettingsManager.GetSettingInt("TMaxUPSpeed"))
        SetNumber(TUploadSlotsNum, SettingsManager.GetSettingInt("TUploadSlots"))
        TUsePexCheck.Checked = SettingsManager.GetSettingBool("TUsePex")
        TUseDHTCheck.Checked = SettingsManager.GetSettingBool("TUseDHT")
        TInitialSeedCheck.Checked = SettingsManager.GetSettingBool("TInitialSeed")
        ' Apariencia
        dotNetRendereCheck.Checked = SettingsManager.GetSettingBool("dotNetRendere")
        ' With no saved font, or text that is not a font, this gives Nothing; the label then keeps
        ' its designer text and chosenFont stays Nothing, so Aceptar leaves the font setting
        ' alone.
        Dim savedFont As Font = SettingsManager.getSettingFont("font")
        If savedFont IsNot Nothing Then fontLabel.Text = FontText(savedFont)
        ' Read raw so that Aceptar can write back exactly what was loaded; ShowColor only decides
        ' how the panel looks.
        tsColorText = SettingsManager.GetSettingStr("TSColor")
        hbColorText = SettingsManager.GetSettingStr("HBColor")
        hlColorText = SettingsManager.GetSettingStr("HLColor")
        ShowColor(TSColorPanel, tsColorText)
        ShowColor(HBColorPanel, hbColorText)
        ShowColor(HLColorPanel, hlColorText)
        ' Etiquetas
        Dim tls As List(Of String) = SettingsManager.GetSettingStrList("TLS")
        ' An empty TLS setting comes back as an empty list, which shows as an empty box; each
        ' entry is one "tracker|label" line.
        If tls IsNot Nothing Then TLSBox.Text = String.Join(vbCrLf, tls)
    End Sub

    ''' <summary>
    ''' Shows a saved number, brought inside the box's range so that setting it cannot throw.
    ''' </summary>
    Private Shared Sub SetNumber(ByVal n As NumericUpDown, ByVal value As Integer)
        ' Assigning NumericUpDown.Value outside Minimum..Maximum throws
        ' ArgumentOutOfRangeException. With Minimum 0 and Maximum 100, a saved 250 shows as 100
        ' and -5 as 0; Aceptar then saves the clamped value.
        n.Value = Math.Max(n.Minimum, Math.Min(n.Maximum, CDec(value)))
    End Sub

    Private Shared Function FontText(ByVal f As Font) As String
        ' A size of 9.75 points shows as "9.8 pt", because the format keeps one decimal at most.
        Return f.Name & ", " & f.SizeInPoints.ToString("0.#") & " pt"
    End Function

    Private Shared Sub ShowColor(ByVal p As Panel, ByVal text As String)
        Try
            ' Empty or unreadable text gives Color.Empty, which lets the panel take its default
            ' background. The Try covers a saved ARGB value whose alpha is below 255, since a
            ' control that doesn't support transparent backgrounds throws when given one.
            p.BackColor = If(String.IsNullOrEmpty(text), Color.Empty, Misc.StringToColor(text))
        Catch ex As Exception
            p.BackColor = Color.Empty
        End Try
    End Sub

#Region "Pickers"
    Private Sub PickFolder(ByVal box As TextBox)
        ' The dialog opens on the box's current folder; on cancel the box keeps its text.
        FolderBrowserDialog1.SelectedPath = box.Text
        If FolderBrowserDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            box.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub savePathButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles savePathButton.Click
        PickFolder(savePathBox)
    End Sub

    Private Sub savemagnetinButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles savemagnetinButton.Click
        PickFolder(savemagnetinBox)
    End Sub

    Private Sub loadtorrentfromButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles loadtorrentfromButton.Click
        PickFolder(loadtorrentfromBox)
    End Sub

    Private Sub fontButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fontButton.Click
        ' The dialog starts from the font picked earlier in this session, else the saved one, else
        ' the form's own font.
        Dim current As Font = chosenFont
        If current Is Nothing Then current = SettingsManager.getSettingFont("font")
        If current Is Nothing Then current = Me.Font
        FontDialog1.Font = current
        If FontDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            chosenFont = FontDialog1.Font
            fontLabel.Text = FontText(chosenFont)
        End If
    End Sub

    ''' <summary>
    ''' Lets the user pick a colour; returns the new setting string, or the old one on cancel.
    ''' </summary>
    Private Function PickColor(ByVal p As Panel, ByVal text As String) As String
        ' The dialog starts from the panel's colour. On cancel the old string is returned, so the
        ' field keeps its value and nothing changes on Aceptar.
        If p.BackColor <> Color.Empty Then ColorDialog1.Color = p.BackColor
        If ColorDialog1.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Return text
        ' Stored as the signed ARGB integer that StringToColor reads back; opaque white, for
        ' instance, is -1.
        Dim picked As String = Misc.ColorToString(ColorDialog1.Color)
        ShowColor(p, picked)
        Return picked
    End Function

    Private Sub TSColorButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSColorButton.Click
        tsColorText = PickColor(TSColorPanel, tsColorText)
    End Sub

    Private Sub HBColorButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HBColorButton.Click
        hbColorText = PickColor(HBColorPanel, hbColorText)
    End Sub

    Private Sub HLColorButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HLColorButton.Click
        hlColorText = PickColor(HLColorPanel, hlColorText)
    End Sub
#End Region

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Checks first, so that nothing is saved when one of them fails.
        If savePathBox.Text.Trim() = "" OrElse savemagnetinBox.Text.Trim() = "" Then
            ' The tab that holds the faulty boxes is brought forward so the user sees what the
            ' message is about.
            TabControl1.SelectedTab = TabPage1
            MsgBox("Indica la carpeta de descargas y la carpeta de los enlaces magnet.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Each entry must be "tracker|label", which is how the program splits it.
        Dim tls As New List(Of String)
        For Each line As String In TLSBox.Lines
            Dim s As String = line.Trim()
            If s = "" Then Continue For
            ' An entry must split into exactly two non-blank parts: "abc|def|ghi" gives three
            ' parts and is refused, while " abc | Música " is saved trimmed as "abc|Música".
            Dim parts() As String = s.Split("|"c)
            If parts.Length <> 2 OrElse parts(0).Trim() = "" OrElse parts(1).Trim() = "" Then
                TabControl1.SelectedTab = TabPage5
                MsgBox("Cada línea debe tener la forma tracker|etiqueta. Esta no la tiene:" & vbCrLf & s, MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            tls.Add(parts(0).Trim() & "|" & parts(1).Trim())
        Next

        ' Each SetSetting call writes the settings file at once, so the file is written once per
        ' line here. The paths are saved trimmed, as they were checked.
        SettingsManager.SetSettingStr("savePath", savePathBox.Text.Trim())
        SettingsManager.SetSettingStr("savemagnetin", savemagnetinBox.Text.Trim())
        SettingsManager.SetSettingStr("loadtorrentfrom", loadtorrentfromBox.Text.Trim())
        SettingsManager.SetSettingBool("autoStartWhenAdding", autoStartCheck.Checked)
        SettingsManager.SetSettingBool("minimizeapp", minimizeappCheck.Checked)
        SettingsManager.SetSettingBool("confirmRemoval", confirmRemovalCheck.Checked)

        ' NumericUpDown.Value is a Decimal, so CInt turns it into the integer the setting holds.
        SettingsManager.SetSettingInt("port", CInt(portNum.Value))
        SettingsManager.SetSettingBool("RandomPortAtStartup", RandomPortCheck.Checked)
        SettingsManager.SetSettingBool("PreferEncr", PreferEncrCheck.Checked)
        SettingsManager.SetSettingInt("MaxUPSpeed", CInt(MaxUPNum.Value))
        SettingsManager.SetSettingInt("MaxDLSpeed", CInt(MaxDLNum.Value))
        SettingsManager.SetSettingInt("MaxCons", CInt(MaxConsNum.Value))
        SettingsManager.SetSettingInt("MaxHOCon", CInt(MaxHOConNum.Value))

        SettingsManager.SetSettingInt("maxActiveTorrent", CInt(maxActiveNum.Value))
        SettingsManager.SetSettingInt("TMaxCons", CInt(TMaxConsNum.Value))
        SettingsManager.SetSettingInt("TMaxDLSpeed", CInt(TMaxDLNum.Value))
        SettingsManager.SetSettingInt("TMaxUPSpeed", CInt(TMaxUPNum.Value))
        SettingsManager.SetSettingInt("TUploadSlots", CInt(TUploadSlotsNum.Value))
        SettingsManager.SetSettingBool("TUsePex", TUsePexCheck.Checked)
        SettingsManager.SetSettingBool("TUseDHT", TUseDHTCheck.Checked)
        SettingsManager.SetSettingBool("TInitialSeed", TInitialSeedCheck.Checked)

        SettingsManager.SetSettingBool("dotNetRendere", dotNetRendereCheck.Checked)
        ' The strings are saved as they were loaded unless a colour was picked; If turns a Nothing
        ' field into "" so the store never receives Nothing.
        SettingsManager.SetSettingStr("TSColor", If(tsColorText, ""))
        SettingsManager.SetSettingStr("HBColor", If(hbColorText, ""))
        SettingsManager.SetSettingStr("HLColor", If(hlColorText, ""))
        ' Written only after a pick, so a font saved earlier stays untouched otherwise.
        If chosenFont IsNot Nothing Then SettingsManager.SetSettingFont("font", chosenFont)

        ' An empty box saves an empty list, which reads back as "" and so as an empty list again.
        SettingsManager.SetSettingStrList("TLS", tls)

        ' Colours and font take effect at once; the rest are read at start or on next use.
        Form1.LoadColors()
        ' LoadColors above must come after the three colour settings are written, because it
        ' rereads them from SettingsManager; the font, by contrast, is passed in directly.
        If chosenFont IsNot Nothing Then Form1.LoadFont(chosenFont)

        ' The caller can tell from OK that the settings were saved; Cancelar closes without any of
        ' the writes above.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
