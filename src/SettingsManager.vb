Imports System.ComponentModel

''' <summary>
''' Typed access to the program's settings, kept as name!value lines in MYDIR\settings.as. Every
''' change is written to the file at once.
''' </summary>
Public Module SettingsManager

    Private store As New ValuesStore(MYDIR & "\settings")
    ''' <summary>
    ''' Separates the entries of a list setting; list entries hold "|" and "╝" themselves.
    ''' </summary>
    Private ReadOnly ListSeparator As String = ChrW(31)

    ''' <summary>
    ''' Every key the program reads and its value on a first run. Speeds are in KiB/s and 0 means
    ''' no limit.
    ''' </summary>
    Private ReadOnly Defaults As New Dictionary(Of String, Object) From {
        {"savePath", ""}, {"savemagnetin", ""}, {"loadtorrentfrom", ""}, {"pivColor", ""},
        {"menuOrder", "Menu;FeedButton;|;SeachTextBox;SearchButton;|;PauseStartButton;StopButton;|;TorrentDown;TorrentUP"},
        {"TSColor", ColorToString(Color.LightSkyBlue)}, {"HBColor", ColorToString(Color.LightGreen)},
        {"HLColor", ColorToString(Color.LightYellow)}, {"TLS", ""},
        {"port", 52300}, {"maxActiveTorrent", 10}, {"MaxUPSpeed", 0}, {"MaxDLSpeed", 0},
        {"MaxCons", 200}, {"MaxHOCon", 8}, {"TMaxCons", 50}, {"TMaxDLSpeed", 0}, {"TMaxUPSpeed", 0},
        {"TUploadSlots", 4},
        {"PreferEncr", False}, {"RandomPortAtStartup", False}, {"TUsePex", True}, {"TUseDHT", True},
        {"TInitialSeed", False}, {"autoStartWhenAdding", True}, {"minimizeapp", False},
        {"dotNetRendere", False}, {"confirmRemoval", True}, {"search1", True}, {"search2", True},
        {"viewDetailsChecked", True}, {"showFileLoc", True}}

    ''' <summary>
    ''' Gives each key of Defaults its default value when it is missing or can't be read as its
    ''' type, so a first run and a damaged file both start with working settings.
    ''' </summary>
    Public Sub CheckForCorruptedSettings()
        For Each d In Defaults
            Dim value As String = store.GetKey(d.Key)
            Dim readable As Boolean = value IsNot Nothing
            If readable And TypeOf d.Value Is Integer Then readable = Integer.TryParse(value, Nothing)
            If readable And TypeOf d.Value Is Boolean Then readable = Boolean.TryParse(value, Nothing)
            If Not readable Then SetSettingStr(d.Key, CStr(d.Value))
        Next
    End Sub

    ''' <summary>
    ''' A missing key gives "".
    ''' </summary>
    Public Function GetSettingStr(ByVal key As String) As String
        SyncLock store
            Return If(store.GetKey(key), "")
        End SyncLock
    End Function

    ''' <summary>
    ''' A missing or unreadable value gives 0.
    ''' </summary>
    Public Function GetSettingInt(ByVal key As String) As Integer
        Dim value As Integer
        Integer.TryParse(GetSettingStr(key), value)
        Return value
    End Function

    ''' <summary>
    ''' A missing or unreadable value gives False.
    ''' </summary>
    Public Function GetSettingBool(ByVal key As String) As Boolean
        Dim value As Boolean
        Boolean.TryParse(GetSettingStr(key), value)
        Return value
    End Function

    Public Function GetSettingStrList(ByVal key As String) As List(Of String)
        Dim value As String = GetSettingStr(key)
        If value = "" Then Return New List(Of String)
        Return New List(Of String)(value.Split(ListSeparator))
    End Function

    ''' <summary>
    ''' Nothing when no font was saved or the text is not a font.
    ''' </summary>
    Public Function getSettingFont(ByVal key As String) As Font
        Try
            Return CType(TypeDescriptor.GetConverter(GetType(Font)).ConvertFromInvariantString(GetSettingStr(key)), Font)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Public Sub SetSettingStr(ByVal key As String, ByVal value As String)
        SyncLock store
            store.AddKey(key, value)
            store.Save()
        End SyncLock
    End Sub

    Public Sub SetSettingInt(ByVal key As String, ByVal value As Integer)
        SetSettingStr(key, value.ToString)
    End Sub

    Public Sub SetSettingBool(ByVal key As String, ByVal value As Boolean)
        SetSettingStr(key, value.ToString)
    End Sub

    Public Sub SetSettingStrList(ByVal key As String, ByVal value As List(Of String))
        SetSettingStr(key, String.Join(ListSeparator, value))
    End Sub

    Public Sub SetSettingFont(ByVal key As String, ByVal value As Font)
        SetSettingStr(key, TypeDescriptor.GetConverter(GetType(Font)).ConvertToInvariantString(value))
    End Sub

End Module
