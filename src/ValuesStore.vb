''' <summary>
''' Keeps name/value pairs as "name!value" lines in the file named name plus ".as", which the
''' constructor reads into memory or creates empty. Lookups and updates change only the in-memory
''' list, and Save writes it back to the file.
''' </summary>
Public Class ValuesStore
    Private _name As String = ""
    Private il As New List(Of String)
    Public Sub New(ByVal name As String)
        If Not FileIO.FileSystem.FileExists(name & ".as") Then
            IO.File.Create(name & ".as").Close()
        Else
            il.AddRange(IO.File.ReadAllLines(name & ".as"))
        End If
        _name = name & ".as"
    End Sub
    Public Function GetKey(ByVal name As String)
        For Each line As String In il
            If line.Split("!")(0) = name Then
                ' Splitting into at most two parts keeps any later "!" in the value, so "a!b!c"
                ' gives "b!c".
                Return line.Split("!".ToCharArray, 2)(1)
            End If
        Next
        Return Nothing
    End Function
    Public Sub AddKey(ByVal name As String, ByVal value As String)
        Dim tmp As New List(Of String)
        tmp.AddRange(il.ToArray)
        For Each line As String In tmp
            If line.Split("!")(0) = name Then
                ' Overwrites the matching line in place instead of appending a second line for the
                ' same name.
                il(tmp.IndexOf(line)) = name & "!" & value
                Exit Sub
            End If
        Next
        tmp.Clear()
        il.Add(name & "!" & value)
    End Sub
    Public Sub Save()
        IO.File.WriteAllLines(_name, il.ToArray)
    End Sub
    Public Function KeyExist(ByVal name As String) As Boolean
        Dim result As Boolean = False
        For Each line As String In il
            ' Compares only the text before the first "!", the same match GetKey and AddKey use.
            If line.Split("!")(0) = name Then
                result = True
            End If
        Next
        Return result
    End Function
End Class
