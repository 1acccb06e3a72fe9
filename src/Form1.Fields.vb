' Holds the form's shared state for a MonoTorrent client: storage paths under MYDIR, engine and
' DHT objects, torrent managers, fast-resume data, and lists and counters for loading, pausing and
' removing torrents. Field initializers run before the constructor calls InitializeComponent, so
' settings are read and DHT objects are built when the form is created.
Imports System.IO
Imports System.Net
Imports MonoTorrent.Client
Imports MonoTorrent.Client.Tracker
Imports MonoTorrent.Common
Imports MonoTorrent.Dht
Imports MonoTorrent.Dht.Listeners
Imports MonoTorrent.BEncoding
Imports NovelliRSS

Partial Public Class Form1
    Inherits Form

    'Required by the Windows Form Designer

    ' MonoTorrent settings
    Private dhtNodeFilePath As String = Path.Combine(MYDIR, "dht.BShare")
    '-------------------------------------------
    Private downloadPath As String = SettingsManager.GetSettingStr("savePath")
    Private fastResumeFilePath As String = System.IO.Path.Combine(MYDIR, "temps.BShare")
    ''' <summary>
    ''' Reads savePath and port straight from SettingsManager, so later changes to downloadPath do
    ''' not reach the engine.
    ''' </summary>
    Private engineSettings As EngineSettings = New EngineSettings(SettingsManager.GetSettingStr("savePath"), SettingsManager.GetSettingInt("port"))
    Private myTemporaryTorrentFolder As String = System.IO.Path.Combine(MYDIR, "mttf")
    '----------------------------------------

    Public torrents As List(Of TorrentManager) = New List(Of TorrentManager)
    Private torrentsSettings As New TorrentSettings(4, 150, 102400, 102400)

    ''' <summary>
    ''' Listens on all interfaces at the engine's configured port.
    ''' </summary>
    Private WithEvents dhtlistener As DhtListener = New DhtListener(New IPEndPoint(IPAddress.Any, SettingsManager.GetSettingInt("port")))
    ''' <summary>
    ''' Declared after dhtlistener because initializers run in declaration order, so the listener
    ''' already exists when the engine is built.
    ''' </summary>
    Private WithEvents dhtEngine As DhtEngine = New DhtEngine(dhtlistener)

    Private fastresume As BEncodedDictionary = New BEncodedDictionary()

    Dim SelectedFilter As String = ""
    Dim LabelManager As New LabelsLogic

    Private maxTorrent As Integer = SettingsManager.GetSettingInt("maxActiveTorrent")

    Dim showFileLoc As Boolean = True

    Dim tempListOfTLVI As New List(Of ListViewItem)
    Private WithEvents feedo As FeedsManager = New FeedsManager("nov")
    Dim number_of_torrents_to_load As Integer = 0
    Dim number_of_torrents_loaded As Integer = 0
    Dim disableLAD As Boolean = False
    Dim beingRemoved As New List(Of String)
    Dim logs As New List(Of String)
    Dim basedire As String = MYDIR & "\ntm"
    Dim tempPaused As New List(Of String)

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Inside Finally so the base form is disposed even if disposing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
