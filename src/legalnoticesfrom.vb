''' <summary>
''' Declares class legalnoticesfrom; this declaration adds no members or behaviour.
''' </summary>
Public Class legalnoticesfrom

End Class
