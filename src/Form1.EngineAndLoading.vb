' Starts the BitTorrent engine from stored settings, then loads torrents from files or magnet
' links into that engine and into the list view. StartEngine must run first, because it creates
' engine, fills torrentsSettings and reads fastresume, and LoadTorrent uses all three for each new
' TorrentManager. LoadTorrent refuses duplicates under the torrents lock, registers the manager
' and passes its row data to AddTorrentItemASY. It then copies the file to the temporary torrent
' folder and records the manager's state. Magnet links are fetched on their own thread, which then
' calls LoadTorrent, while AddItemsInTLVIT moves rows held in tempListOfTLVI into the list view
' and reports progress.
Imports MonoTorrent
Imports MonoTorrent.Common
Imports MonoTorrent.Client
Imports MonoTorrent.Client.Encryption
Imports MonoTorrent.Client.Tracker
Imports MonoTorrent.Dht
Imports MonoTorrent.BEncoding
Imports MonoTorrent.Dht.Listeners
Imports System.IO
Imports System.Net
Imports System.Threading


Partial Public Class Form1
    Inherits Form

#Region "Gesture of the engine"
    Public Sub StartEngine()
        With engineSettings
            ' All three modes are allowed, so unencrypted peers are accepted as well as encrypted
            ' ones.
            .AllowedEncryption = EncryptionTypes.RC4Full Or EncryptionTypes.RC4Header Or EncryptionTypes.PlainText
            .PreferEncryption = SettingsManager.GetSettingBool("PreferEncr")
            ' Speed settings are multiplied by 1024, so a stored 50 becomes 51200.
            .GlobalMaxUploadSpeed = SettingsManager.GetSettingInt("MaxUPSpeed") * 1024
            .GlobalMaxDownloadSpeed = SettingsManager.GetSettingInt("MaxDLSpeed") * 1024
            .GlobalMaxConnections = SettingsManager.GetSettingInt("MaxCons")
            .GlobalMaxHalfOpenConnections = SettingsManager.GetSettingInt("MaxHOCon")
        End With

        Me.engine = New ClientEngine(engineSettings)
        Dim port As Integer = SettingsManager.GetSettingInt("port")

        ' Random.Next excludes its upper bound, so the port falls in 54000 to 55206. It is written
        ' back so that later reads of "port" match the endpoint in use.
        If SettingsManager.GetSettingBool("RandomPortAtStartup") Then
            Dim rnd As New Random
            port = rnd.Next(54000, 55207)
            SettingsManager.SetSettingInt("port", port)
        End If

        Me.engine.ChangeListenEndpoint(New IPEndPoint(IPAddress.Any, port))

        ' A missing or unreadable node file leaves dhtNodes as Nothing instead of stopping
        ' startup.
        Dim dhtNodes As Byte()
        Try
            dhtNodes = File.ReadAllBytes(Me.dhtNodeFilePath)
        Catch ex As Exception
            dhtNodes = Nothing
        End Try


        Me.engine.RegisterDht(dhtEngine)
        dhtlistener.Start()
        engine.DhtEngine.Start(dhtNodes)
        engine.StartAll()

        ' These settings are only read when LoadTorrent builds a TorrentManager, so they must be
        ' filled before any torrent is loaded.
        With Me.torrentsSettings
            .EnablePeerExchange = SettingsManager.GetSettingBool("TUsePex")
            .UseDht = SettingsManager.GetSettingBool("TUseDHT")
            .InitialSeedingEnabled = SettingsManager.GetSettingBool("TInitialSeed")
            .MaxConnections = SettingsManager.GetSettingInt("TMaxCons")
            .MaxDownloadSpeed = SettingsManager.GetSettingInt("TMaxDLSpeed") * 1024
            .MaxUploadSpeed = SettingsManager.GetSettingInt("TMaxUPSpeed") * 1024
            .UploadSlots = SettingsManager.GetSettingInt("TUploadSlots")
            .UseDht = SettingsManager.GetSettingBool("TUseDHT")
        End With

        Me.engine.LocalPeerSearchEnabled = True

        'cargamos fastResume
        Try
            ' Entries are keyed by the hex info hash. A read or decode failure is swallowed, which
            ' leaves fastresume as it was.
            Me.fastresume = DirectCast(BEncodedValue.Decode(File.ReadAllBytes(Me.fastResumeFilePath)), BEncodedDictionary)
        Catch ex As Exception
        End Try
    End Sub

#End Region
    ''' <summary>
    ''' Both paths go through GetFullPath, and the root gets a trailing separator so that a sibling
    ''' such as "C:\dl2" cannot match "C:\dl". For example, base "C:\dl" with target "C:\dl\..\x"
    ''' resolves to "C:\x" and returns False. An empty base means the current directory.
    ''' </summary>
    Private Shared Function IsPathInsideFolder(ByVal baseFolder As String, ByVal target As String) As Boolean
        Dim root As String = Path.GetFullPath(If(String.IsNullOrEmpty(baseFolder), ".", baseFolder))
        If Not root.EndsWith(Path.DirectorySeparatorChar.ToString()) Then
            root &= Path.DirectorySeparatorChar
        End If
        Return Path.GetFullPath(target).StartsWith(root, StringComparison.OrdinalIgnoreCase)
    End Function

    Public Function isTorrentInTTMP(ByVal filename As String) As Boolean
        Return (FileIO.FileSystem.FileExists(Path.Combine(myTemporaryTorrentFolder, filename)))
    End Function
    ''' <summary>
    ''' The overwrite flag is False, so CopyFile throws if a file with that name already exists.
    ''' LoadTorrent checks isTorrentInTTMP before calling it.
    ''' </summary>
    Public Sub SaveTorrentToLoadLater(ByVal p As String)
        FileIO.FileSystem.CopyFile(p, FileIO.FileSystem.CombinePath(myTemporaryTorrentFolder, FileIO.FileSystem.GetFileInfo(p).Name), False)
    End Sub

#Region "loadTorrent"
    ''' <summary>
    ''' Carga un torrent desde un archivo
    ''' </summary>
    ''' <param name="path">Ruta completa del archivo torrent que vamos a cargar</param>
    Public Sub LoadTorrent(path As String)
        Dim torrent As Torrent
        Try
            torrent = Torrent.Load(path)
        Catch ex As Exception
            MsgBox("Error mientras se abre el fichero torrent: " & ex.Message)
            Return
        End Try

        ' A torrent whose hash is still in beingRemoved is refused, so it cannot come back while
        ' it is being removed.
        If beingRemoved.Contains(torrent.InfoHash.ToHex()) Then
            MsgBox("El torrent que deseas añadir ya ha sido eliminado")
            Return
        End If

        Try
            torrent.InfoHash.ToString()
        Catch ex As Exception
            MsgBox("Error mientras se abre el fichero torrent: " & ex.Message)
            Return
        End Try

        ' A torrent whose row is still waiting for the next tick is already among torrents, which
        ' loaders on other threads add to under the same lock.
        SyncLock torrents
            ' A torrent counts as already added if either its list row or its manager exists.
            If IsTorrentinListView(torrent.InfoHash.ToString) Or GetTorrentObjectHandleByHash(torrent.InfoHash.ToString) IsNot Nothing Then
                MsgBox("Torrent '" & torrent.Name & "' se encuentra añadido.")
                Return
            End If
        End SyncLock


        Dim temp As TorrentManager
        Try
            ' The folder name comes from inside the torrent, so a name containing ".." could
            ' resolve outside savePath. Such a name is refused before any folder is made.
            If Not IsPathInsideFolder(SettingsManager.GetSettingStr("savePath") & "\", SettingsManager.GetSettingStr("savePath") & "\" & torrent.Name) Then
                AppendLogLine("Error leyendo el torrent " & torrent.Name & "  : nombre no válido")
                Return
            End If
            temp = New TorrentManager(torrent, SettingsManager.GetSettingStr("savePath") & "\" & torrent.Name, Me.torrentsSettings)
            Misc.MakeDir(SettingsManager.GetSettingStr("savePath") & "\" & torrent.Name)

            ' Saved resume data is applied only when an entry exists for this hash, and always
            ' before the manager is registered.
            If Me.fastresume.ContainsKey(New BEncodedString(torrent.InfoHash.ToHex)) Then

                temp.LoadFastResume(New FastResume(DirectCast(Me.fastresume(New BEncodedString(torrent.InfoHash.ToHex())), BEncodedDictionary)))
            End If

            engine.Register(temp)

            SyncLock torrents
                torrents.Add(temp)
            End SyncLock

            ' Autostart?
            If SettingsManager.GetSettingBool("autoStartWhenAdding") Then
                temp.Start()
            End If
            ' Tracker URIs from every tier are gathered into one list for the row.
            Dim ls As New List(Of String)
            For Each t As TrackerTier In temp.TrackerManager.TrackerTiers
                For Each scrapper As MonoTorrent.Client.Tracker.Tracker In t
                    ls.Add(scrapper.Uri.ToString)
                Next
            Next

            AddTorrentItemASY(temp.Torrent.InfoHash.ToString, temp.Torrent.Size, temp.Torrent.Name, CStr(temp.Monitor.DownloadSpeed), CStr(temp.Monitor.UploadSpeed), temp.State.ToString, ls)
            ls = Nothing

            ' The copy is skipped when a file with the same name is already present, which also
            ' keeps a load from that folder from copying onto itself.
            If Not isTorrentInTTMP(FileIO.FileSystem.GetFileInfo(path).Name) Then
                SaveTorrentToLoadLater(path)
            End If

            SetTorrentFirstAdded(temp.Torrent.InfoHash.ToString)

            SaveTmanagerState(temp)
        Catch ex As TorrentException
            AppendLogLine("Error leyendo el torrent " & torrent.Name & "  : " & ex.Message)
        Catch ex As Exception
            AppendLogLine("Error leyendo el torrent " & torrent.Name & "  : " & ex.Message)
        End Try


    End Sub


    ''' <summary>
    ''' The download runs on a new thread, so LoadTorrent and its message boxes also run off the UI
    ''' thread.
    ''' </summary>
    Public Sub loadTorrentFromMagnet(ByVal cookie As MagnetLink)
        ' The download runs off the UI thread, and the fetcher writes any failure to the log.
        Dim magLoader As New Thread(AddressOf TorrageMagnetFetcher)
        magLoader.Start(cookie)
    End Sub

    Private Sub TorrageMagnetFetcher(ByVal cookie As MagnetLink)
        Try
            Dim url As String = "http://torrage.com/torrent/" + cookie.InfoHash.ToHex() + ".torrent"
            ' The file name comes from the magnet's display name. The check that follows stops
            ' names that would land outside the savemagnetin folder.
            Dim magnetFile As String = System.IO.Path.Combine(SettingsManager.GetSettingStr("savemagnetin"), cookie.Name & ".torrent")
            If Not IsPathInsideFolder(SettingsManager.GetSettingStr("savemagnetin"), magnetFile) Then
                Return
            End If
            Misc.DownloadGZIPFile(url, magnetFile)
            LoadTorrent(magnetFile)
        Catch ex As Exception
            AppendLogLine(TimeStamp() & "Error descargando el torrent del magnet " & cookie.Name & " : " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The first call for a hash stores the current date and time in the "ct" store and returns "".
    ''' Later calls return the stored text, so "" means the time was only just recorded.
    ''' </summary>
    Public Function SetOrLoadCompletedTime(ByVal hash As String) As String
        Dim torrHashStore As New ValuesStore(Misc.MYDIR & "\ct")
        If torrHashStore.KeyExist(hash) Then
            Return CStr(torrHashStore.GetKey(hash))
        Else
            torrHashStore.AddKey(hash, Now.ToShortDateString & " " & Now.ToShortTimeString)
            torrHashStore.Save()
            Return ""
        End If
    End Function
#End Region

    ''' <summary>
    ''' Rows whose hash is already shown are removed from tempListOfTLVI. Rows added here stay in it
    ''' until a later call finds them in the list view and drops them.
    ''' </summary>
    Public Sub AddItemsInTLVIT()
        Dim lstNOTAdded As New List(Of ListViewItem)
        SyncLock tempListOfTLVI
            For Each i As ListViewItem In tempListOfTLVI
                If Not IsTorrentinListView(CStr(i.Tag)) Then
                    TorrentListView.Items.Add(i)
                    number_of_torrents_loaded += 1
                Else
                    lstNOTAdded.Add(i)
                End If
            Next
            For Each todelete As ListViewItem In lstNOTAdded
                tempListOfTLVI.Remove(todelete)
            Next
        End SyncLock
        lstNOTAdded.Clear()
        TellUserNumberOfRT()
    End Sub
    ''' <summary>
    ''' Once the loaded count equals the total, the message is cleared and disableLAD stays set, so
    ''' it is not updated again. With 3 of 5 loaded, it reads "Leidos 3 torrent(s) de 5".
    ''' </summary>
    Public Sub TellUserNumberOfRT()
        If Not disableLAD Then
            If number_of_torrents_loaded = number_of_torrents_to_load Then
                Fastmessager.Text = ""
                disableLAD = True
            Else
                Fastmessager.Text = "Leidos " & number_of_torrents_loaded & " torrent(s) de " & number_of_torrents_to_load
            End If
        End If
    End Sub

End Class
