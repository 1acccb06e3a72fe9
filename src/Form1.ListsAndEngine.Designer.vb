Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents RemoveFromListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveAndDeleteDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pivMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ChangeColorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents labelListMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents StartAllWithThisLabelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PauseAllWithThisLabelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StopAllWithThisLabelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CopyTorrentsNameWithThisLabelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyTorrentsNamesAndHashWithThisLabelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RemoveAllTorrentsWithThisLabelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents currentlySL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OnlyFromListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlsoWithDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowFilesLocationsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetInfoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ShowFilesMapToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents TorrentListView As DBListView
    Friend WithEvents TrackersListView As DBListView
    Friend WithEvents FilesListView As DBListView
    Friend WithEvents PeerListView As DBListView
    Friend WithEvents ShowDowloadBarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents RSStreeView As System.Windows.Forms.ListView
    Friend WithEvents ResetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FeedsengineST As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator23 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator24 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents LabelTree As System.Windows.Forms.TreeView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents engine As MonoTorrent.Client.ClientEngine

End Class
