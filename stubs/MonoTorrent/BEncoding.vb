' Stand-in for the MonoTorrent library: the bencoding types BShare uses for .torrent files,
' fast-resume data and tracker answers.
Imports System.Collections.Generic
Imports System.Globalization
Imports System.IO
Imports System.Text

Namespace MonoTorrent.BEncoding

    Public MustInherit Class BEncodedValue

        Friend MustOverride Sub WriteTo(ByVal output As Stream)

        Public Function Encode() As Byte()
            Using ms As New MemoryStream()
                WriteTo(ms)
                Return ms.ToArray()
            End Using
        End Function

        ''' <summary>Decodes exactly one value; trailing bytes or malformed data throw FormatException.</summary>
        Public Shared Function Decode(ByVal data As Byte()) As BEncodedValue
            If data Is Nothing Then Throw New ArgumentNullException(NameOf(data))
            Dim pos As Integer = 0
            Dim value As BEncodedValue = DecodeAt(data, pos)
            If pos <> data.Length Then Throw New FormatException("Trailing data after the bencoded value.")
            Return value
        End Function

        Friend Shared Function DecodeAt(ByVal data As Byte(), ByRef pos As Integer) As BEncodedValue
            Select Case Peek(data, pos)
                Case AscW("i"c)
                    pos += 1
                    Dim number As Long = ReadNumber(data, pos, AscW("e"c))
                    Return New BEncodedNumber(number)
                Case AscW("l"c)
                    pos += 1
                    Dim list As New BEncodedList()
                    While Peek(data, pos) <> AscW("e"c)
                        list.Add(DecodeAt(data, pos))
                    End While
                    pos += 1
                    Return list
                Case AscW("d"c)
                    pos += 1
                    Dim dict As New BEncodedDictionary()
                    While Peek(data, pos) <> AscW("e"c)
                        Dim key As BEncodedString = TryCast(DecodeAt(data, pos), BEncodedString)
                        If key Is Nothing Then Throw New FormatException("Dictionary key is not a string.")
                        dict(key) = DecodeAt(data, pos)
                    End While
                    pos += 1
                    Return dict
                Case AscW("0"c) To AscW("9"c)
                    Dim length As Long = ReadNumber(data, pos, AscW(":"c))
                    If length < 0 OrElse length > data.Length - pos Then Throw New FormatException("String runs past the end of the data.")
                    Dim bytes(CInt(length) - 1) As Byte
                    Array.Copy(data, pos, bytes, 0, CInt(length))
                    pos += CInt(length)
                    Return New BEncodedString(bytes)
                Case Else
                    Throw New FormatException("Invalid bencoded data at byte " & pos & ".")
            End Select
        End Function

        Private Shared Function Peek(ByVal data As Byte(), ByVal pos As Integer) As Integer
            If pos >= data.Length Then Throw New FormatException("Unexpected end of bencoded data.")
            Return data(pos)
        End Function

        ''' <summary>Reads an ASCII integer up to the terminator and steps past it.</summary>
        Private Shared Function ReadNumber(ByVal data As Byte(), ByRef pos As Integer, ByVal terminator As Integer) As Long
            Dim start As Integer = pos
            While Peek(data, pos) <> terminator
                pos += 1
            End While
            Dim text As String = Encoding.ASCII.GetString(data, start, pos - start)
            pos += 1
            Dim result As Long
            If Not Long.TryParse(text, NumberStyles.AllowLeadingSign, CultureInfo.InvariantCulture, result) Then
                Throw New FormatException("Invalid bencoded number '" & text & "'.")
            End If
            Return result
        End Function

        Protected Shared Sub WriteAscii(ByVal output As Stream, ByVal text As String)
            Dim bytes As Byte() = Encoding.ASCII.GetBytes(text)
            output.Write(bytes, 0, bytes.Length)
        End Sub
    End Class

    ''' <summary>A byte string; equal and hashed by its bytes, so it works as a dictionary key.</summary>
    Public Class BEncodedString
        Inherits BEncodedValue
        Implements IComparable(Of BEncodedString)

        Private ReadOnly _bytes As Byte()

        Public Sub New(ByVal text As String)
            Me.New(Encoding.UTF8.GetBytes(text))
        End Sub

        Public Sub New(ByVal bytes As Byte())
            If bytes Is Nothing Then Throw New ArgumentNullException(NameOf(bytes))
            _bytes = CType(bytes.Clone(), Byte())
        End Sub

        Public Shared Widening Operator CType(ByVal text As String) As BEncodedString
            Return New BEncodedString(text)
        End Operator

        Public ReadOnly Property Text As String
            Get
                Return Encoding.UTF8.GetString(_bytes)
            End Get
        End Property

        Public ReadOnly Property TextBytes As Byte()
            Get
                Return CType(_bytes.Clone(), Byte())
            End Get
        End Property

        Friend Overrides Sub WriteTo(ByVal output As Stream)
            WriteAscii(output, _bytes.Length.ToString(CultureInfo.InvariantCulture) & ":")
            output.Write(_bytes, 0, _bytes.Length)
        End Sub

        ''' <summary>Orders by raw bytes, the order dictionary keys are written in.</summary>
        Public Function CompareTo(ByVal other As BEncodedString) As Integer Implements IComparable(Of BEncodedString).CompareTo
            Dim n As Integer = Math.Min(_bytes.Length, other._bytes.Length)
            For i As Integer = 0 To n - 1
                If _bytes(i) <> other._bytes(i) Then Return _bytes(i).CompareTo(other._bytes(i))
            Next
            Return _bytes.Length.CompareTo(other._bytes.Length)
        End Function

        Public Overrides Function Equals(ByVal obj As Object) As Boolean
            Dim other As BEncodedString = TryCast(obj, BEncodedString)
            Return other IsNot Nothing AndAlso CompareTo(other) = 0
        End Function

        Public Overrides Function GetHashCode() As Integer
            Dim h As Integer = 17
            For Each b As Byte In _bytes
                h = ((h And &HFFFFFF) * 31) Xor b
            Next
            Return h
        End Function

        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    Public Class BEncodedNumber
        Inherits BEncodedValue

        Public Sub New(ByVal number As Long)
            Me.Number = number
        End Sub

        Public ReadOnly Property Number As Long

        Friend Overrides Sub WriteTo(ByVal output As Stream)
            WriteAscii(output, "i" & Number.ToString(CultureInfo.InvariantCulture) & "e")
        End Sub
    End Class

    Public Class BEncodedList
        Inherits BEncodedValue
        Implements IEnumerable(Of BEncodedValue)

        Private ReadOnly _items As New List(Of BEncodedValue)

        Public Sub Add(ByVal item As BEncodedValue)
            _items.Add(item)
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _items.Count
            End Get
        End Property

        Friend Overrides Sub WriteTo(ByVal output As Stream)
            output.WriteByte(AscW("l"c))
            For Each value As BEncodedValue In _items
                value.WriteTo(output)
            Next
            output.WriteByte(AscW("e"c))
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of BEncodedValue) Implements IEnumerable(Of BEncodedValue).GetEnumerator
            Return _items.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class BEncodedDictionary
        Inherits BEncodedValue

        Private ReadOnly _items As New Dictionary(Of BEncodedString, BEncodedValue)

        Public Sub Add(ByVal key As BEncodedString, ByVal value As BEncodedValue)
            _items.Add(key, value)
        End Sub

        Public Function ContainsKey(ByVal key As BEncodedString) As Boolean
            Return _items.ContainsKey(key)
        End Function

        ''' <summary>Getting a missing key throws KeyNotFoundException.</summary>
        Default Public Property Item(ByVal key As BEncodedString) As BEncodedValue
            Get
                Return _items(key)
            End Get
            Set(ByVal value As BEncodedValue)
                _items(key) = value
            End Set
        End Property

        ''' <summary>The value for the key, or Nothing when it is absent.</summary>
        Friend Function GetValue(ByVal key As String) As BEncodedValue
            Dim value As BEncodedValue = Nothing
            _items.TryGetValue(New BEncodedString(key), value)
            Return value
        End Function

        Friend Overrides Sub WriteTo(ByVal output As Stream)
            Dim keys As New List(Of BEncodedString)(_items.Keys)
            keys.Sort()
            output.WriteByte(AscW("d"c))
            For Each key As BEncodedString In keys
                key.WriteTo(output)
                _items(key).WriteTo(output)
            Next
            output.WriteByte(AscW("e"c))
        End Sub
    End Class
End Namespace
