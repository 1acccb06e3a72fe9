' Keeps a list of RSS channels, each tied to the feed URL it came from, and stores them through
' SettingsManager. Save writes one ╝-separated line per channel. LoadFromSave parses those lines,
' then a worker thread refetches each URL, reattaches the channel whose generated ID matches, sets
' Inited and raises Loaded. Update checks refetch a channel's URL and compare old and new items.
' They read RssC, so loaded channels need the worker to finish first.
Imports Rss
''' <summary>
''' Input for AddNewFeed; an empty name makes each new channel take its feed title.
''' </summary>
Public Class NewFeedParameters
    Public url As String
    Public interval As TimeSpan
    Public auto As Boolean
    Public name As String = ""
End Class

''' <summary>
''' One tracked channel: RssC holds the last fetched content, and ID pairs it with the same channel
''' on each refetch of ParentURL.
''' </summary>
Public Class NovelliChannel
    Public RssC As RssChannel
    Public Interval As TimeSpan
    Public Name As String
    Public ID As String
    Public ParentURL As String
    Public autodownload As Boolean
End Class

Public Class SmallChannel
    Public TITLE As String
    Public ID As String
    Public D As Date
End Class

Public Class FeedsManager

    Public Channels As New List(Of NovelliChannel)
    ''' <summary>
    ''' Distinct parent URLs, added while loading and pruned when their last channel is removed.
    ''' </summary>
    Private URLS As New List(Of String)
    Public Event ChannelsUpdated()
    Public Event Loaded()
    Public Event LoadCommenced()
    Public Event FeedUpdated(ByVal feedURL As String, ByVal id As String)
    Public Event ChannelRemoved(ByVal id As String, ByVal p1 As String)
    Public Event FeedAdded(ByVal feedURL As String)
    Private custad As String = ""
    Public Inited As Boolean = False
    Public Sub New(ByVal CUS As String)
        custad = CUS
    End Sub
    Public Sub Save(ByVal cu As String)
        Dim LIST As New List(Of String)
        For Each k As NovelliChannel In Channels
            Dim l As String = ""
            ' Field order must match the indexes LoadFromSave reads back; a 90-minute interval is
            ' stored as 5400.
            l = k.ID & "╝" & k.autodownload & "╝" & k.Name & "╝" & k.Interval.TotalSeconds & "╝" & k.ParentURL
            LIST.Add(l)
        Next
        SettingsManager.SetSettingStrList("feed" & cu, LIST)
    End Sub
    ''' <summary>
    ''' Reads back the channels Save wrote under "feed" &amp; cu, then fetches their feeds off the UI
    ''' thread.
    ''' </summary>
    Public Sub LoadFromSave(ByVal cu As String)
        Channels.Clear()
        For Each line As String In SettingsManager.GetSettingStrList("feed" & cu)
            Dim f As String() = line.Split("╝")
            Dim n As New NovelliChannel
            n.ID = f(0)
            ' Save concatenated the Boolean as text, so CBool turns "True" or "False" back into a
            ' value.
            n.autodownload = CBool(f(1))
            n.Name = f(2)
            n.Interval = TimeSpan.FromSeconds(CDbl(f(3)))
            n.ParentURL = f(4)
            Channels.Add(n)
        Next
        ' Loaded is raised later from the worker thread, so its handlers run off the thread that
        ' called this.
        RaiseEvent LoadCommenced()
        Dim loader As New Threading.Thread(AddressOf InitChannelsASY)
        loader.Start()
    End Sub
    ''' <summary>
    ''' Checks every channel, then raises ChannelsUpdated.
    ''' </summary>
    Public Sub CheckAllChannels()
        ' Iterating a copy lets Channels change while the slow fetches run without breaking the
        ' loop.
        For Each k As NovelliChannel In Channels.ToArray
            CheckChannelForUpdates(k)
        Next
        RaiseEvent ChannelsUpdated()
    End Sub
    Private Sub InitChannelsASY()

        For Each k As NovelliChannel In Channels
            ' The parent URL is fetched once per channel, even when several channels share it;
            ' with no ID match, RssC stays unset.
            For Each ch As RssChannel In GetChannelsFromURL(k.ParentURL)
                If GenerateChannelID(ch) = k.ID Then
                    k.RssC = ch
                End If
            Next
            AddURLToList(k.ParentURL)
        Next
        Inited = True
        RaiseEvent Loaded()
    End Sub
    Public Sub AddNewFeed(ByVal p As NewFeedParameters)
        Dim num As Integer = 1
        Dim fx As RssChannelCollection
        fx = GetChannelsFromURL(p.url)
        ' A URL with one channel keeps the plain name; with three channels, the names get the
        ' suffixes #1, #2 and #3 in feed order.
        num = fx.Count
        Dim start As Integer = 1
        For Each ch As Rss.RssChannel In fx
            If p.name = "" Then
                Dim n As New NovelliChannel
                If num = 1 Then
                    n.Name = ch.Title
                    n.autodownload = p.auto
                    n.Interval = p.interval
                    n.ParentURL = p.url
                    n.RssC = ch
                    n.ID = GenerateChannelID(ch)
                    Channels.Add(n)
                Else
                    n.Name = ch.Title & " #" & start
                    n.autodownload = p.auto
                    n.Interval = p.interval
                    n.ParentURL = p.url
                    n.RssC = ch
                    n.ID = GenerateChannelID(ch)
                    Channels.Add(n)
                    start += 1
                End If
            Else
                Dim n As New NovelliChannel
                If num = 1 Then
                    n.Name = p.name
                    n.autodownload = p.auto
                    n.Interval = p.interval
                    n.ParentURL = p.url
                    n.RssC = ch
                    n.ID = GenerateChannelID(ch)
                    Channels.Add(n)
                Else
                    n.Name = p.name & " #" & start
                    n.autodownload = p.auto
                    n.Interval = p.interval
                    n.ParentURL = p.url
                    n.RssC = ch
                    n.ID = GenerateChannelID(ch)
                    Channels.Add(n)
                    start += 1
                End If
            End If
        Next
        RaiseEvent FeedAdded(p.url)
    End Sub
    Public Sub RemoveChannelByID(ByVal id As String)
        Dim ch As NovelliChannel = GetChannelHandleByID(id)
        Dim parentURL As String = ""
        ' The id must name a current channel, since the lookup yields Nothing otherwise.
        parentURL = ch.ParentURL
        Channels.Remove(ch)
        ' This is checked after removal, so the URL leaves URLS only when no remaining channel
        ' points at it.
        If IsUrlUseless(parentURL) = True Then
            URLS.Remove(parentURL)
        End If
    End Sub
    Public Sub CheckChannelByID(ByVal id As String)
        CheckChannelForUpdates(GetChannelHandleByID(id))
        RaiseEvent FeedUpdated(GetChannelHandleByID(id).ParentURL, id)
    End Sub
    Private Function CheckChannelForUpdates(ByRef ch As NovelliChannel) As Boolean
        ' If no fetched channel matches the ID, RssC keeps this same collection and the comparison
        ' reports no change.
        Dim old As RssItemCollection = ch.RssC.Items
        For Each chh As RssChannel In GetChannelsFromURL(ch.ParentURL)
            If GenerateChannelID(chh) = ch.ID Then
                ch.RssC = chh
            End If
        Next
        Return ListChanged(old, ch.RssC.Items)
    End Function
    ''' <summary>
    ''' A feed that keeps ten items but gains a new top entry has equal counts yet a different first
    ''' Guid, so it counts as changed.
    ''' </summary>
    Private Function ListChanged(ByVal old As RssItemCollection, ByVal newL As RssItemCollection) As Boolean
        ' OrElse stops at a count change, so index 0 is read only when both lists hold an item.
        If (old.Count <> newL.Count OrElse (old.Count > 0 AndAlso old(0).Guid <> newL(0).Guid)) Then
            Return True
        End If
        Return False
    End Function
    Private Function GetChannelHandleByID(ByVal id As String) As NovelliChannel
        Dim ret As NovelliChannel = Nothing
        For Each k As NovelliChannel In Channels
            ' There is no early exit, so with duplicate IDs the last match is returned.
            If k.ID = id Then
                ret = k
            End If
        Next
        Return ret
    End Function
    Private Function IsUrlUseless(ByVal u As String) As Boolean
        Dim ret As Boolean = True
        For Each kk As NovelliChannel In Channels
            If kk.ParentURL = u Then
                ret = False
            End If
        Next
        Return ret
    End Function
    Private Sub AddURLToList(ByVal ur As String)
        If URLExist(ur) = False Then
            URLS.Add(ur)
        End If
    End Sub
    Private Function URLExist(ByVal url As String) As Boolean
        Dim ind As Integer = URLS.IndexOf(url)
        If ind = -1 Then
            Return False
        Else
            Return True
        End If
    End Function
    Function GetChannelsFromURL(ByVal url As String) As RssChannelCollection
        Dim feed As RssFeed = RssFeed.Read(url)
        Return feed.Channels
    End Function
    Private Function GenerateChannelID(ByVal x As RssChannel) As String
        ' The ID is the title followed by its squared length, so "News" gives "News16"; channels
        ' sharing a title share an ID.
        Return x.Title & x.Title.Length * x.Title.Length
    End Function
End Class
