' Stand-in for the RSS reader library BShare's feed engine uses (FeedsManager.vb,
' Form1.FeedsAndLabels.vb): reads an RSS 2.0 document from an http(s) URL or a local file into
' channels and items.
Imports System.Collections.Generic
Imports System.IO
Imports System.Net
Imports System.Xml

Namespace Rss

    Public Class RssFeed
        Private ReadOnly _channels As New RssChannelCollection()

        Public ReadOnly Property Channels As RssChannelCollection
            Get
                Return _channels
            End Get
        End Property

        ''' <summary>
        ''' Fetches url (http/https through WebClient, so the system proxy settings apply; anything
        ''' else is taken as a file path) and parses it. Throws when it cannot be fetched or is not RSS.
        ''' </summary>
        Public Shared Function Read(ByVal url As String) As RssFeed
            Dim doc As New XmlDocument()
            Dim settings As New XmlReaderSettings With {.DtdProcessing = DtdProcessing.Ignore, .XmlResolver = Nothing}
            Dim u As Uri = Nothing
            If Uri.TryCreate(url, UriKind.Absolute, u) AndAlso (u.Scheme = Uri.UriSchemeHttp OrElse u.Scheme = Uri.UriSchemeHttps) Then
                Dim data As Byte()
                Using wc As New WebClient()
                    data = wc.DownloadData(u)
                End Using
                Using r As XmlReader = XmlReader.Create(New MemoryStream(data), settings)
                    doc.Load(r)
                End Using
            Else
                Using r As XmlReader = XmlReader.Create(url, settings)
                    doc.Load(r)
                End Using
            End If

            Dim root As XmlElement = doc.DocumentElement
            If root Is Nothing OrElse root.LocalName <> "rss" Then
                Throw New FormatException("Not an RSS document: " & url)
            End If
            Dim feed As New RssFeed()
            For Each chNode As XmlNode In root.ChildNodes
                If chNode.NodeType <> XmlNodeType.Element OrElse chNode.LocalName <> "channel" Then Continue For
                Dim ch As New RssChannel(ChildText(chNode, "title"))
                For Each itNode As XmlNode In chNode.ChildNodes
                    If itNode.NodeType <> XmlNodeType.Element OrElse itNode.LocalName <> "item" Then Continue For
                    ch.Items.Add(New RssItem(ChildText(itNode, "title"), ChildText(itNode, "link"), ChildText(itNode, "guid")))
                Next
                feed._channels.Add(ch)
            Next
            Return feed
        End Function

        ' Trimmed text of the first child element with that name, or Nothing when there is none.
        Private Shared Function ChildText(ByVal parent As XmlNode, ByVal name As String) As String
            For Each n As XmlNode In parent.ChildNodes
                If n.NodeType = XmlNodeType.Element AndAlso n.LocalName = name AndAlso n.NamespaceURI = "" Then
                    Return n.InnerText.Trim()
                End If
            Next
            Return Nothing
        End Function
    End Class

    Public Class RssChannel
        Private ReadOnly _title As String
        Private ReadOnly _items As New RssItemCollection()

        Friend Sub New(ByVal title As String)
            _title = If(title, "")
        End Sub

        Public ReadOnly Property Title As String
            Get
                Return _title
            End Get
        End Property

        Public ReadOnly Property Items As RssItemCollection
            Get
                Return _items
            End Get
        End Property
    End Class

    Public Class RssItem
        Private ReadOnly _title As String
        Private ReadOnly _link As String
        Private ReadOnly _guid As String

        Friend Sub New(ByVal title As String, ByVal link As String, ByVal guid As String)
            _title = If(title, "")
            _link = link
            _guid = guid
        End Sub

        Public ReadOnly Property Title As String
            Get
                Return _title
            End Get
        End Property

        ''' <summary>The item's link text as written in the feed, or Nothing when it has none.</summary>
        Public ReadOnly Property Link As String
            Get
                Return _link
            End Get
        End Property

        ''' <summary>The item's guid text, or Nothing. A new String on every read of the feed.</summary>
        Public ReadOnly Property Guid As String
            Get
                Return _guid
            End Get
        End Property
    End Class

    Public Class RssChannelCollection
        Implements IEnumerable(Of RssChannel)
        Private ReadOnly _list As New List(Of RssChannel)

        Friend Sub Add(ByVal c As RssChannel)
            _list.Add(c)
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of RssChannel) Implements IEnumerable(Of RssChannel).GetEnumerator
            Return _list.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _list.GetEnumerator()
        End Function
    End Class

    Public Class RssItemCollection
        Implements IEnumerable(Of RssItem)
        Private ReadOnly _list As New List(Of RssItem)

        Friend Sub Add(ByVal i As RssItem)
            _list.Add(i)
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As RssItem
            Get
                Return _list(index)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of RssItem) Implements IEnumerable(Of RssItem).GetEnumerator
            Return _list.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _list.GetEnumerator()
        End Function
    End Class

End Namespace
