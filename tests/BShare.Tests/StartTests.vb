<TestFixture>
Public Class StartTests

    <Test>
    Public Sub MainWindowStartsWithDefaults()
        Dim f = App.Main
        Assert.IsTrue(f.Visible)
        Assert.IsNotNull(f.engine)
        Assert.AreEqual(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "descargas-BShare"), Global.BShare.SettingsManager.GetSettingStr("savePath").Replace("\", "/"))
        Assert.Greater(Global.BShare.SettingsManager.GetSettingInt("maxActiveTorrent"), 0)
        Assert.IsTrue(f.NotifyIcon1.Visible)
    End Sub

End Class
