' Carries a name, comments, source and destination paths, a MonoTorrent tracker tier and two flags
' as public fields. The constructor takes source before comments, unlike the field order.
Imports MonoTorrent

Public Class TMakeArg
    Public Name As String
    Public Comments As String
    Public Source As String
    Public Destination As String
    Public Trackers As RawTrackerTier
    Public Privat As Boolean
    Public IgnoreHidden As Boolean
    Public Sub New(ByVal n As String, ByVal sr As String, ByVal com As String, ByVal dest As String, _
                   ByVal track As RawTrackerTier, ByVal pri As Boolean, ByVal hidden As Boolean)
        Name = n
        Source = sr
        Comments = com
        Destination = dest
        Trackers = track
        Privat = pri
        IgnoreHidden = hidden
    End Sub
End Class
