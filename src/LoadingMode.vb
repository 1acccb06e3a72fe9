''' <summary>
''' Loading Mode
''' </summary>
Public Enum LoadingMode
    ''' <summary>
    ''' How a torrent is added: new, already added, or seeded at once.
    ''' </summary>
    NewTorrent
    PreAdded
    NewAndSeed
End Enum
