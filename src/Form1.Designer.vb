Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Downloading")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Seeding")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Active")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Inactive")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Completed")
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Torrents", New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3, TreeNode4, TreeNode5})
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("(no etiquetado)")
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Etiquetas", New System.Windows.Forms.TreeNode() {TreeNode7})
        Me.labelListMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.currentlySL = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.StartAllWithThisLabelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PauseAllWithThisLabelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StopAllWithThisLabelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.CopyTorrentsNameWithThisLabelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyTorrentsNamesAndHashWithThisLabelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.RemoveAllTorrentsWithThisLabelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OnlyFromListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlsoWithDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.FeedsengineST = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.DHT_STATUS = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Fastmessager = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.MenuBarCustommizer = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CustomizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSplitButton1 = New System.Windows.Forms.ToolStripSplitButton()
        Me.TorrentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.PereferencesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowDetailsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MiscToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpoofClientToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.CloseNovelliToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSplitButton2 = New System.Windows.Forms.ToolStripSplitButton()
        Me.AddNewFeedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveFeedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.CheckFeedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CheckAllFeedsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSplitButton3 = New System.Windows.Forms.ToolStripSplitButton()
        Me.SearchInTorrentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchInTorrentFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripTextBox1 = New System.Windows.Forms.ToolStripTextBox()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TreeSplitter = New System.Windows.Forms.SplitContainer()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.RSStreeView = New System.Windows.Forms.ListView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LabelTree = New System.Windows.Forms.TreeView()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.BigBox = New System.Windows.Forms.SplitContainer()
        Me.TorrentListMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.StartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PauseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.RecheckToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnnounceAllToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowDowloadBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.LabelsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddToNewOneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddToExistingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveLabelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearLabelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.EditSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangeDownloadLocationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowFilesMapToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.RemoveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveFromListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveAndDeleteDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TorrentInfoTab = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pivMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ChangeColorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowFilesLocationsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.H_PROGRESS_LABEL = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.H_LABEL_TCOMPLETEDON = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.H_LABEL_COMMENT = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.H_LABEL_THASH = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.H_LABEL_TMADEBY = New System.Windows.Forms.Label()
        Me.H_LABEL_ADDEDON = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.H_LABEL_NUMBER_OF_PIECES = New System.Windows.Forms.Label()
        Me.H_LABEL_SAVE_FOLDER = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.H_LABEL_SHARE_RATION = New System.Windows.Forms.Label()
        Me.H_LABEL_UPLOADLIMIT = New System.Windows.Forms.Label()
        Me.H_LABEL_DOWNLOADLIMIT = New System.Windows.Forms.Label()
        Me.H_LABEL_UPLOADSPEED = New System.Windows.Forms.Label()
        Me.H_LABEL_DOWNLOADSPEED = New System.Windows.Forms.Label()
        Me.H_LABEL_TOTALUPLOADED = New System.Windows.Forms.Label()
        Me.H_LABEL_TOTALDOWNLOADED = New System.Windows.Forms.Label()
        Me.H_UI_LABLELS_TOTALTIMERUNNING = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TracketListMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyURLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.AddToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnnounceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.FileListMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator()
        Me.SetPriorityToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HighToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NormalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DontDownloadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.GetInfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyPathToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.stats_speeds_global_down = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.stats_speeds_global_up = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.stats_speeds_t_down = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.stats_speeds_t_up = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.stats_protocol_down = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.stats_protocol_up = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.stats_transfers_global_down = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.stats_transfers_global_up = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.stats_cnx_t = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.stats_cnx_global = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.UI_Updater = New System.Windows.Forms.Timer(Me.components)
        Me.DhtAnnoucer = New System.Windows.Forms.Timer(Me.components)
        Me.AppIconMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.StartAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PauseAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StopAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.SetDownloadLimitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetUploadLimitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.TrackerAnnouncer = New System.Windows.Forms.Timer(Me.components)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.TorrentListView = New BShare.DBListView()
        Me.TNumberListView = New System.Windows.Forms.ColumnHeader()
        Me.TNamesListView = New System.Windows.Forms.ColumnHeader()
        Me.TSizeListView = New System.Windows.Forms.ColumnHeader()
        Me.TStatus = New System.Windows.Forms.ColumnHeader()
        Me.TDownSpeed = New System.Windows.Forms.ColumnHeader()
        Me.TUpListView = New System.Windows.Forms.ColumnHeader()
        Me.TETAListView = New System.Windows.Forms.ColumnHeader()
        Me.TPeersCountListV = New System.Windows.Forms.ColumnHeader()
        Me.TSeedsCountListV = New System.Windows.Forms.ColumnHeader()
        Me.TLabelListV = New System.Windows.Forms.ColumnHeader()
        Me.Npb1 = New BShare.npb()
        Me.PieceIndexView1 = New BShare.PieceIndexView()
        Me.TrackersListView = New BShare.DBListView()
        Me.TTUrl = New System.Windows.Forms.ColumnHeader()
        Me.TTStatus = New System.Windows.Forms.ColumnHeader()
        Me.PeerListView = New BShare.DBListView()
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader()
        Me.FilesListView = New BShare.DBListView()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.labelListMenu.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.MenuBarCustommizer.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.TreeSplitter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TreeSplitter.Panel1.SuspendLayout()
        Me.TreeSplitter.Panel2.SuspendLayout()
        Me.TreeSplitter.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BigBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BigBox.Panel1.SuspendLayout()
        Me.BigBox.Panel2.SuspendLayout()
        Me.BigBox.SuspendLayout()
        Me.TorrentListMenu.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TorrentInfoTab.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pivMenu.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TracketListMenu.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.FileListMenu.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.AppIconMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'labelListMenu
        '
        Me.labelListMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.currentlySL, Me.ToolStripSeparator21, Me.StartAllWithThisLabelToolStripMenuItem, Me.PauseAllWithThisLabelToolStripMenuItem, Me.StopAllWithThisLabelToolStripMenuItem, Me.ToolStripSeparator11, Me.CopyTorrentsNameWithThisLabelToolStripMenuItem, Me.CopyTorrentsNamesAndHashWithThisLabelToolStripMenuItem, Me.ToolStripSeparator12, Me.RemoveAllTorrentsWithThisLabelToolStripMenuItem})
        Me.labelListMenu.Name = "labelListMenu"
        Me.labelListMenu.Size = New System.Drawing.Size(306, 176)
        '
        'currentlySL
        '
        Me.currentlySL.Enabled = False
        Me.currentlySL.Name = "currentlySL"
        Me.currentlySL.Size = New System.Drawing.Size(305, 22)
        Me.currentlySL.Text = "Etiqueta seleccionada actualmente:"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(302, 6)
        '
        'StartAllWithThisLabelToolStripMenuItem
        '
        Me.StartAllWithThisLabelToolStripMenuItem.Name = "StartAllWithThisLabelToolStripMenuItem"
        Me.StartAllWithThisLabelToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.StartAllWithThisLabelToolStripMenuItem.Text = "Mostrar todo con esta etiqueta"
        '
        'PauseAllWithThisLabelToolStripMenuItem
        '
        Me.PauseAllWithThisLabelToolStripMenuItem.Name = "PauseAllWithThisLabelToolStripMenuItem"
        Me.PauseAllWithThisLabelToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.PauseAllWithThisLabelToolStripMenuItem.Text = "Pausar todo con esta etiqueta"
        '
        'StopAllWithThisLabelToolStripMenuItem
        '
        Me.StopAllWithThisLabelToolStripMenuItem.Name = "StopAllWithThisLabelToolStripMenuItem"
        Me.StopAllWithThisLabelToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.StopAllWithThisLabelToolStripMenuItem.Text = "Parar todo con esta etiqueta"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(302, 6)
        '
        'CopyTorrentsNameWithThisLabelToolStripMenuItem
        '
        Me.CopyTorrentsNameWithThisLabelToolStripMenuItem.Name = "CopyTorrentsNameWithThisLabelToolStripMenuItem"
        Me.CopyTorrentsNameWithThisLabelToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.CopyTorrentsNameWithThisLabelToolStripMenuItem.Text = "Copiar los torrents con esta etiqueta"
        '
        'CopyTorrentsNamesAndHashWithThisLabelToolStripMenuItem
        '
        Me.CopyTorrentsNamesAndHashWithThisLabelToolStripMenuItem.Name = "CopyTorrentsNamesAndHashWithThisLabelToolStripMenuItem"
        Me.CopyTorrentsNamesAndHashWithThisLabelToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.CopyTorrentsNamesAndHashWithThisLabelToolStripMenuItem.Text = "Copiar torrents y hash con esta etiqueta"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(302, 6)
        '
        'RemoveAllTorrentsWithThisLabelToolStripMenuItem
        '
        Me.RemoveAllTorrentsWithThisLabelToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OnlyFromListToolStripMenuItem, Me.AlsoWithDataToolStripMenuItem})
        Me.RemoveAllTorrentsWithThisLabelToolStripMenuItem.Name = "RemoveAllTorrentsWithThisLabelToolStripMenuItem"
        Me.RemoveAllTorrentsWithThisLabelToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.RemoveAllTorrentsWithThisLabelToolStripMenuItem.Text = "Eliminar todos los torrents con esta etiqueta"
        '
        'OnlyFromListToolStripMenuItem
        '
        Me.OnlyFromListToolStripMenuItem.Name = "OnlyFromListToolStripMenuItem"
        Me.OnlyFromListToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.OnlyFromListToolStripMenuItem.Text = "solo de la lista"
        '
        'AlsoWithDataToolStripMenuItem
        '
        Me.AlsoWithDataToolStripMenuItem.Name = "AlsoWithDataToolStripMenuItem"
        Me.AlsoWithDataToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.AlsoWithDataToolStripMenuItem.Text = "tambien con datos"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FeedsengineST, Me.ToolStripStatusLabel2, Me.DHT_STATUS, Me.Fastmessager})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 658)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.StatusStrip1.Size = New System.Drawing.Size(1020, 22)
        Me.StatusStrip1.TabIndex = 0
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'FeedsengineST
        '
        Me.FeedsengineST.Name = "FeedsengineST"
        Me.FeedsengineST.Size = New System.Drawing.Size(92, 17)
        Me.FeedsengineST.Text = "Motor de Feeds:"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(10, 17)
        Me.ToolStripStatusLabel2.Text = "|"
        '
        'DHT_STATUS
        '
        Me.DHT_STATUS.Name = "DHT_STATUS"
        Me.DHT_STATUS.Size = New System.Drawing.Size(83, 17)
        Me.DHT_STATUS.Text = "Estado del Dht"
        '
        'Fastmessager
        '
        Me.Fastmessager.Name = "Fastmessager"
        Me.Fastmessager.Size = New System.Drawing.Size(0, 17)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AllowItemReorder = True
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Window
        Me.ToolStrip1.ContextMenuStrip = Me.MenuBarCustommizer
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSplitButton1, Me.ToolStripSeparator1, Me.ToolStripSeparator15, Me.ToolStripButton4, Me.ToolStripButton2, Me.ToolStripSeparator13, Me.ToolStripButton7, Me.ToolStripSeparator23, Me.ToolStripButton6, Me.ToolStripSeparator24, Me.ToolStripSplitButton2, Me.ToolStripSplitButton3, Me.ToolStripTextBox1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1020, 25)
        Me.ToolStrip1.TabIndex = 2
        '
        'MenuBarCustommizer
        '
        Me.MenuBarCustommizer.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CustomizeToolStripMenuItem, Me.ResetToolStripMenuItem})
        Me.MenuBarCustommizer.Name = "MenuBarCustommizer"
        Me.MenuBarCustommizer.Size = New System.Drawing.Size(138, 48)
        '
        'CustomizeToolStripMenuItem
        '
        Me.CustomizeToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.CustomizeToolStripMenuItem.Name = "CustomizeToolStripMenuItem"
        Me.CustomizeToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.CustomizeToolStripMenuItem.Text = "Personalizar"
        '
        'ResetToolStripMenuItem
        '
        Me.ResetToolStripMenuItem.Name = "ResetToolStripMenuItem"
        Me.ResetToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.ResetToolStripMenuItem.Text = "Restablecer"
        '
        'ToolStripSplitButton1
        '
        Me.ToolStripSplitButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripSplitButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TorrentsToolStripMenuItem, Me.ToolStripSeparator16, Me.PereferencesToolStripMenuItem1, Me.ViewToolStripMenuItem, Me.MiscToolStripMenuItem, Me.ToolStripSeparator17, Me.AboutToolStripMenuItem1, Me.ToolStripSeparator18, Me.CloseNovelliToolStripMenuItem1})
        Me.ToolStripSplitButton1.Image = CType(resources.GetObject("ToolStripSplitButton1.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolStripSplitButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton1.Name = "ToolStripSplitButton1"
        Me.ToolStripSplitButton1.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripSplitButton1.Tag = "menu"
        Me.ToolStripSplitButton1.Text = "Menu B-Share"
        '
        'TorrentsToolStripMenuItem
        '
        Me.TorrentsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem3, Me.ToolStripSeparator19, Me.ToolStripMenuItem4})
        Me.TorrentsToolStripMenuItem.Name = "TorrentsToolStripMenuItem"
        Me.TorrentsToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.TorrentsToolStripMenuItem.Text = "Torrents"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(210, 22)
        Me.ToolStripMenuItem1.Text = "Cargar Torrent(s)"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(210, 22)
        Me.ToolStripMenuItem3.Text = "Cargar enlace Magnet "
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(207, 6)
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(210, 22)
        Me.ToolStripMenuItem4.Text = "Nuevo Torrent"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(159, 6)
        '
        'PereferencesToolStripMenuItem1
        '
        Me.PereferencesToolStripMenuItem1.Name = "PereferencesToolStripMenuItem1"
        Me.PereferencesToolStripMenuItem1.Size = New System.Drawing.Size(162, 22)
        Me.PereferencesToolStripMenuItem1.Text = "Preferencias"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowDetailsToolStripMenuItem})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.ViewToolStripMenuItem.Text = "Ver"
        '
        'ShowDetailsToolStripMenuItem
        '
        Me.ShowDetailsToolStripMenuItem.Checked = True
        Me.ShowDetailsToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ShowDetailsToolStripMenuItem.Name = "ShowDetailsToolStripMenuItem"
        Me.ShowDetailsToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.ShowDetailsToolStripMenuItem.Text = "Mostrar detalles"
        '
        'MiscToolStripMenuItem
        '
        Me.MiscToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SpoofClientToolStripMenuItem})
        Me.MiscToolStripMenuItem.Name = "MiscToolStripMenuItem"
        Me.MiscToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.MiscToolStripMenuItem.Text = "Varios"
        Me.MiscToolStripMenuItem.Visible = False
        '
        'SpoofClientToolStripMenuItem
        '
        Me.SpoofClientToolStripMenuItem.Name = "SpoofClientToolStripMenuItem"
        Me.SpoofClientToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.SpoofClientToolStripMenuItem.Text = "Spoof al cliente"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(159, 6)
        '
        'AboutToolStripMenuItem1
        '
        Me.AboutToolStripMenuItem1.Name = "AboutToolStripMenuItem1"
        Me.AboutToolStripMenuItem1.Size = New System.Drawing.Size(162, 22)
        Me.AboutToolStripMenuItem1.Text = "Acerca de ..."
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(159, 6)
        '
        'CloseNovelliToolStripMenuItem1
        '
        Me.CloseNovelliToolStripMenuItem1.Name = "CloseNovelliToolStripMenuItem1"
        Me.CloseNovelliToolStripMenuItem1.Size = New System.Drawing.Size(162, 22)
        Me.CloseNovelliToolStripMenuItem1.Text = "Cerrar B-Share"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton4.Tag = "tog"
        Me.ToolStripButton4.Text = "Activa o pausa el torrent seleccionado"
        Me.ToolStripButton4.ToolTipText = "Activa o pausa el torrent seleccionado"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton2.Tag = "stop"
        Me.ToolStripButton2.Text = "Para el torrent seleccionado"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton7.Image = CType(resources.GetObject("ToolStripButton7.Image"), System.Drawing.Image)
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton7.Tag = "up"
        Me.ToolStripButton7.Text = "Mueve el torrent hacia arriba"
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        Me.ToolStripSeparator23.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton6.Image = CType(resources.GetObject("ToolStripButton6.Image"), System.Drawing.Image)
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton6.Tag = "down"
        Me.ToolStripButton6.Text = "Mueve el torrent hacia abajo"
        '
        'ToolStripSeparator24
        '
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        Me.ToolStripSeparator24.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSplitButton2
        '
        Me.ToolStripSplitButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripSplitButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddNewFeedToolStripMenuItem, Me.RemoveFeedToolStripMenuItem, Me.ToolStripSeparator20, Me.CheckFeedToolStripMenuItem, Me.ToolStripSeparator2, Me.CheckAllFeedsToolStripMenuItem})
        Me.ToolStripSplitButton2.Image = CType(resources.GetObject("ToolStripSplitButton2.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton2.Name = "ToolStripSplitButton2"
        Me.ToolStripSplitButton2.Size = New System.Drawing.Size(32, 22)
        Me.ToolStripSplitButton2.Tag = "rss"
        Me.ToolStripSplitButton2.Text = "Gestionar feeds RSS"
        '
        'AddNewFeedToolStripMenuItem
        '
        Me.AddNewFeedToolStripMenuItem.Name = "AddNewFeedToolStripMenuItem"
        Me.AddNewFeedToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.AddNewFeedToolStripMenuItem.Text = "Añadir nuevo Feed"
        '
        'RemoveFeedToolStripMenuItem
        '
        Me.RemoveFeedToolStripMenuItem.Name = "RemoveFeedToolStripMenuItem"
        Me.RemoveFeedToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.RemoveFeedToolStripMenuItem.Text = "Eliminar Feed"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(224, 6)
        '
        'CheckFeedToolStripMenuItem
        '
        Me.CheckFeedToolStripMenuItem.Name = "CheckFeedToolStripMenuItem"
        Me.CheckFeedToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.CheckFeedToolStripMenuItem.Text = "Comprobar feed"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(224, 6)
        '
        'CheckAllFeedsToolStripMenuItem
        '
        Me.CheckAllFeedsToolStripMenuItem.Name = "CheckAllFeedsToolStripMenuItem"
        Me.CheckAllFeedsToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.CheckAllFeedsToolStripMenuItem.Text = "Chequear todos los feeds"
        '
        'ToolStripSplitButton3
        '
        Me.ToolStripSplitButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripSplitButton3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SearchInTorrentsToolStripMenuItem, Me.SearchInTorrentFilesToolStripMenuItem})
        Me.ToolStripSplitButton3.Image = My.Resources.Resources.Crystal_Clear_action_viewmag
        Me.ToolStripSplitButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton3.Name = "ToolStripSplitButton3"
        Me.ToolStripSplitButton3.Size = New System.Drawing.Size(32, 22)
        Me.ToolStripSplitButton3.Tag = "sea2"
        Me.ToolStripSplitButton3.Text = "Buscar"
        '
        'SearchInTorrentsToolStripMenuItem
        '
        Me.SearchInTorrentsToolStripMenuItem.Name = "SearchInTorrentsToolStripMenuItem"
        Me.SearchInTorrentsToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.SearchInTorrentsToolStripMenuItem.Text = "Buscar en torrents"
        '
        'SearchInTorrentFilesToolStripMenuItem
        '
        Me.SearchInTorrentFilesToolStripMenuItem.Checked = True
        Me.SearchInTorrentFilesToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SearchInTorrentFilesToolStripMenuItem.Name = "SearchInTorrentFilesToolStripMenuItem"
        Me.SearchInTorrentFilesToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.SearchInTorrentFilesToolStripMenuItem.Text = "Buscar en los ficheros torrent"
        '
        'ToolStripTextBox1
        '
        Me.ToolStripTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ToolStripTextBox1.Name = "ToolStripTextBox1"
        Me.ToolStripTextBox1.Size = New System.Drawing.Size(200, 25)
        Me.ToolStripTextBox1.Tag = "sea1"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 25)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TreeSplitter)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.BigBox)
        Me.SplitContainer1.Size = New System.Drawing.Size(1020, 633)
        Me.SplitContainer1.SplitterDistance = 246
        Me.SplitContainer1.SplitterWidth = 5
        Me.SplitContainer1.TabIndex = 3
        '
        'TreeSplitter
        '
        Me.TreeSplitter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeSplitter.Location = New System.Drawing.Point(0, 0)
        Me.TreeSplitter.Name = "TreeSplitter"
        Me.TreeSplitter.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'TreeSplitter.Panel1
        '
        Me.TreeSplitter.Panel1.Controls.Add(Me.TabControl2)
        '
        'TreeSplitter.Panel2
        '
        Me.TreeSplitter.Panel2.Controls.Add(Me.Panel2)
        Me.TreeSplitter.Panel2.Controls.Add(Me.PictureBox1)
        Me.TreeSplitter.Panel2.Controls.Add(Me.Label18)
        Me.TreeSplitter.Panel2.Enabled = True
        Me.TreeSplitter.Size = New System.Drawing.Size(246, 633)
        Me.TreeSplitter.SplitterDistance = 401
        Me.TreeSplitter.SplitterWidth = 5
        Me.TreeSplitter.TabIndex = 1
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage3)
        Me.TabControl2.Controls.Add(Me.TabPage6)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Location = New System.Drawing.Point(0, 0)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(246, 401)
        Me.TabControl2.TabIndex = 1
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.TreeView1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(238, 375)
        Me.TabPage3.TabIndex = 0
        Me.TabPage3.Text = "Torrents"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TreeView1
        '
        Me.TreeView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView1.ItemHeight = 25
        Me.TreeView1.Location = New System.Drawing.Point(3, 3)
        Me.TreeView1.Name = "TreeView1"
        TreeNode1.Name = "Node3"
        TreeNode1.Text = "Downloading"
        TreeNode2.Name = "Node4"
        TreeNode2.Text = "Seeding"
        TreeNode3.Name = "Node5"
        TreeNode3.Text = "Active"
        TreeNode4.Name = "Node6"
        TreeNode4.Text = "Inactive"
        TreeNode5.Name = "Node7"
        TreeNode5.Text = "Completed"
        TreeNode6.Name = "Node0"
        TreeNode6.Text = "Torrents"
        Me.TreeView1.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode6})
        Me.TreeView1.ShowLines = False
        Me.TreeView1.Size = New System.Drawing.Size(232, 369)
        Me.TreeView1.TabIndex = 0
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.RSStreeView)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(238, 375)
        Me.TabPage6.TabIndex = 1
        Me.TabPage6.Text = "Feeds"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'RSStreeView
        '
        Me.RSStreeView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RSStreeView.FullRowSelect = True
        Me.RSStreeView.Location = New System.Drawing.Point(3, 3)
        Me.RSStreeView.Name = "RSStreeView"
        Me.RSStreeView.Size = New System.Drawing.Size(232, 369)
        Me.RSStreeView.TabIndex = 0
        Me.RSStreeView.UseCompatibleStateImageBehavior = False
        Me.RSStreeView.View = System.Windows.Forms.View.Tile
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.LabelTree)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(12, 235)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(223, 189)
        Me.Panel2.TabIndex = 3
        '
        'LabelTree
        '
        Me.LabelTree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelTree.ItemHeight = 25
        Me.LabelTree.Location = New System.Drawing.Point(0, 0)
        Me.LabelTree.Name = "LabelTree"
        TreeNode7.Name = "Node5"
        TreeNode7.Text = "(no etiquetado)"
        TreeNode8.ContextMenuStrip = Me.labelListMenu
        TreeNode8.Name = "Node0"
        TreeNode8.Text = "Etiquetas"
        Me.LabelTree.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode8})
        Me.LabelTree.Size = New System.Drawing.Size(223, 189)
        Me.LabelTree.TabIndex = 1
        Me.LabelTree.Visible = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.B_share
        Me.PictureBox1.Location = New System.Drawing.Point(32, 26)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(191, 184)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Calibri", 9.25!, System.Drawing.FontStyle.Bold)
        Me.Label18.Location = New System.Drawing.Point(8, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(232, 15)
        Me.Label18.TabIndex = 2
        Me.Label18.Text = "El torrent CASTELLANO sencillo de usar ..."
        '
        'BigBox
        '
        Me.BigBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BigBox.Location = New System.Drawing.Point(0, 0)
        Me.BigBox.Name = "BigBox"
        Me.BigBox.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'BigBox.Panel1
        '
        Me.BigBox.Panel1.Controls.Add(Me.TorrentListView)
        '
        'BigBox.Panel2
        '
        Me.BigBox.Panel2.Controls.Add(Me.TabControl1)
        Me.BigBox.Size = New System.Drawing.Size(769, 633)
        Me.BigBox.SplitterDistance = 199
        Me.BigBox.TabIndex = 0
        '
        'TorrentListMenu
        '
        Me.TorrentListMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenFolderToolStripMenuItem, Me.ToolStripSeparator3, Me.StartToolStripMenuItem, Me.PauseToolStripMenuItem, Me.StopToolStripMenuItem, Me.ToolStripSeparator4, Me.RecheckToolStripMenuItem, Me.AnnounceAllToolStripMenuItem1, Me.ShowDowloadBarToolStripMenuItem, Me.ToolStripSeparator5, Me.LabelsToolStripMenuItem, Me.ToolStripSeparator6, Me.EditSettingsToolStripMenuItem, Me.ChangeDownloadLocationToolStripMenuItem, Me.ShowFilesMapToolStripMenuItem1, Me.ToolStripSeparator7, Me.RemoveToolStripMenuItem})
        Me.TorrentListMenu.Name = "TorrentListMenu"
        Me.TorrentListMenu.Size = New System.Drawing.Size(240, 298)
        '
        'OpenFolderToolStripMenuItem
        '
        Me.OpenFolderToolStripMenuItem.Name = "OpenFolderToolStripMenuItem"
        Me.OpenFolderToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.OpenFolderToolStripMenuItem.Text = "Abrir Carpeta"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(236, 6)
        '
        'StartToolStripMenuItem
        '
        Me.StartToolStripMenuItem.Name = "StartToolStripMenuItem"
        Me.StartToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.StartToolStripMenuItem.Text = "Comenzar"
        '
        'PauseToolStripMenuItem
        '
        Me.PauseToolStripMenuItem.Name = "PauseToolStripMenuItem"
        Me.PauseToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.PauseToolStripMenuItem.Text = "Pausar"
        '
        'StopToolStripMenuItem
        '
        Me.StopToolStripMenuItem.Name = "StopToolStripMenuItem"
        Me.StopToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.StopToolStripMenuItem.Text = "Parar"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(236, 6)
        Me.ToolStripSeparator4.Visible = False
        '
        'RecheckToolStripMenuItem
        '
        Me.RecheckToolStripMenuItem.Name = "RecheckToolStripMenuItem"
        Me.RecheckToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.RecheckToolStripMenuItem.Text = "Volver a comprobar"
        '
        'AnnounceAllToolStripMenuItem1
        '
        Me.AnnounceAllToolStripMenuItem1.Name = "AnnounceAllToolStripMenuItem1"
        Me.AnnounceAllToolStripMenuItem1.Size = New System.Drawing.Size(239, 22)
        Me.AnnounceAllToolStripMenuItem1.Text = "Anunciar todo"
        '
        'ShowDowloadBarToolStripMenuItem
        '
        Me.ShowDowloadBarToolStripMenuItem.Name = "ShowDowloadBarToolStripMenuItem"
        Me.ShowDowloadBarToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.ShowDowloadBarToolStripMenuItem.Text = "Mostrar barra de descarga"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(236, 6)
        '
        'LabelsToolStripMenuItem
        '
        Me.LabelsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddToNewOneToolStripMenuItem, Me.AddToExistingToolStripMenuItem, Me.RemoveLabelToolStripMenuItem, Me.ClearLabelToolStripMenuItem})
        Me.LabelsToolStripMenuItem.Image = My.Resources.Resources.a16a
        Me.LabelsToolStripMenuItem.Name = "LabelsToolStripMenuItem"
        Me.LabelsToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.LabelsToolStripMenuItem.Text = "Etiquetas"
        '
        'AddToNewOneToolStripMenuItem
        '
        Me.AddToNewOneToolStripMenuItem.Name = "AddToNewOneToolStripMenuItem"
        Me.AddToNewOneToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.AddToNewOneToolStripMenuItem.Text = "Añadir una"
        '
        'AddToExistingToolStripMenuItem
        '
        Me.AddToExistingToolStripMenuItem.Name = "AddToExistingToolStripMenuItem"
        Me.AddToExistingToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.AddToExistingToolStripMenuItem.Text = "Añadir a una existente"
        '
        'RemoveLabelToolStripMenuItem
        '
        Me.RemoveLabelToolStripMenuItem.Name = "RemoveLabelToolStripMenuItem"
        Me.RemoveLabelToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.RemoveLabelToolStripMenuItem.Text = "Eliminar etiqueta"
        '
        'ClearLabelToolStripMenuItem
        '
        Me.ClearLabelToolStripMenuItem.Name = "ClearLabelToolStripMenuItem"
        Me.ClearLabelToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.ClearLabelToolStripMenuItem.Text = "Borrar todas las etiquetas"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(236, 6)
        '
        'EditSettingsToolStripMenuItem
        '
        Me.EditSettingsToolStripMenuItem.Name = "EditSettingsToolStripMenuItem"
        Me.EditSettingsToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.EditSettingsToolStripMenuItem.Text = "Editar opciones"
        '
        'ChangeDownloadLocationToolStripMenuItem
        '
        Me.ChangeDownloadLocationToolStripMenuItem.Name = "ChangeDownloadLocationToolStripMenuItem"
        Me.ChangeDownloadLocationToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.ChangeDownloadLocationToolStripMenuItem.Text = "Cambiar destino de la descarga"
        '
        'ShowFilesMapToolStripMenuItem1
        '
        Me.ShowFilesMapToolStripMenuItem1.Name = "ShowFilesMapToolStripMenuItem1"
        Me.ShowFilesMapToolStripMenuItem1.Size = New System.Drawing.Size(239, 22)
        Me.ShowFilesMapToolStripMenuItem1.Text = "Mostrar mapa de ficheros"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(236, 6)
        '
        'RemoveToolStripMenuItem
        '
        Me.RemoveToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RemoveFromListToolStripMenuItem, Me.RemoveAndDeleteDataToolStripMenuItem})
        Me.RemoveToolStripMenuItem.Name = "RemoveToolStripMenuItem"
        Me.RemoveToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.RemoveToolStripMenuItem.Text = "Eliminar..."
        '
        'RemoveFromListToolStripMenuItem
        '
        Me.RemoveFromListToolStripMenuItem.Name = "RemoveFromListToolStripMenuItem"
        Me.RemoveFromListToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.RemoveFromListToolStripMenuItem.Text = "de la lista sólo"
        '
        'RemoveAndDeleteDataToolStripMenuItem
        '
        Me.RemoveAndDeleteDataToolStripMenuItem.Name = "RemoveAndDeleteDataToolStripMenuItem"
        Me.RemoveAndDeleteDataToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.RemoveAndDeleteDataToolStripMenuItem.Text = "y borrar los datos asociados"
        '
        'TabControl1
        '
        Me.TabControl1.ImageList = Me.ImageList1
        Me.TabControl1.Controls.Add(Me.TorrentInfoTab)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.HotTrack = True
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(769, 430)
        Me.TabControl1.TabIndex = 0
        '
        'TorrentInfoTab
        '
        Me.TorrentInfoTab.Controls.Add(Me.Panel1)
        Me.TorrentInfoTab.Controls.Add(Me.H_PROGRESS_LABEL)
        Me.TorrentInfoTab.Controls.Add(Me.GroupBox2)
        Me.TorrentInfoTab.Controls.Add(Me.GroupBox1)
        Me.TorrentInfoTab.ImageKey = "Crystal_Clear_app_logout.png"
        Me.TorrentInfoTab.Location = New System.Drawing.Point(4, 22)
        Me.TorrentInfoTab.Name = "TorrentInfoTab"
        Me.TorrentInfoTab.Padding = New System.Windows.Forms.Padding(3)
        Me.TorrentInfoTab.Size = New System.Drawing.Size(761, 404)
        Me.TorrentInfoTab.TabIndex = 0
        Me.TorrentInfoTab.Text = "Información B-Share"
        Me.TorrentInfoTab.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Npb1)
        Me.Panel1.Controls.Add(Me.PieceIndexView1)
        Me.Panel1.Location = New System.Drawing.Point(8, 6)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(770, 27)
        Me.Panel1.TabIndex = 5
        '
        'pivMenu
        '
        Me.pivMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChangeColorToolStripMenuItem, Me.ShowFilesLocationsToolStripMenuItem})
        Me.pivMenu.Name = "pivMenu"
        Me.pivMenu.Size = New System.Drawing.Size(253, 48)
        '
        'ChangeColorToolStripMenuItem
        '
        Me.ChangeColorToolStripMenuItem.Name = "ChangeColorToolStripMenuItem"
        Me.ChangeColorToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.ChangeColorToolStripMenuItem.Text = "Cambiar color"
        '
        'ShowFilesLocationsToolStripMenuItem
        '
        Me.ShowFilesLocationsToolStripMenuItem.CheckOnClick = True
        Me.ShowFilesLocationsToolStripMenuItem.Name = "ShowFilesLocationsToolStripMenuItem"
        Me.ShowFilesLocationsToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.ShowFilesLocationsToolStripMenuItem.Text = "Mostrar localizaciones de ficheros"
        '
        'H_PROGRESS_LABEL
        '
        Me.H_PROGRESS_LABEL.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.H_PROGRESS_LABEL.AutoSize = True
        Me.H_PROGRESS_LABEL.Location = New System.Drawing.Point(736, 3)
        Me.H_PROGRESS_LABEL.Name = "H_PROGRESS_LABEL"
        Me.H_PROGRESS_LABEL.Size = New System.Drawing.Size(16, 13)
        Me.H_PROGRESS_LABEL.TabIndex = 3
        Me.H_PROGRESS_LABEL.Text = "---"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.H_LABEL_TCOMPLETEDON)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.H_LABEL_COMMENT)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.H_LABEL_THASH)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.H_LABEL_TMADEBY)
        Me.GroupBox2.Controls.Add(Me.H_LABEL_ADDEDON)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.H_LABEL_NUMBER_OF_PIECES)
        Me.GroupBox2.Controls.Add(Me.H_LABEL_SAVE_FOLDER)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 161)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(744, 223)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "General"
        '
        'H_LABEL_TCOMPLETEDON
        '
        Me.H_LABEL_TCOMPLETEDON.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.H_LABEL_TCOMPLETEDON.AutoSize = True
        Me.H_LABEL_TCOMPLETEDON.Location = New System.Drawing.Point(554, 46)
        Me.H_LABEL_TCOMPLETEDON.Name = "H_LABEL_TCOMPLETEDON"
        Me.H_LABEL_TCOMPLETEDON.Size = New System.Drawing.Size(19, 13)
        Me.H_LABEL_TCOMPLETEDON.TabIndex = 1
        Me.H_LABEL_TCOMPLETEDON.Text = "----"
        '
        'Label13
        '
        Me.Label13.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(421, 46)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(79, 13)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Completado el:"
        '
        'Label15
        '
        Me.Label15.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(421, 28)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(94, 13)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Número de piezas:"
        '
        'H_LABEL_COMMENT
        '
        Me.H_LABEL_COMMENT.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.H_LABEL_COMMENT.AutoSize = True
        Me.H_LABEL_COMMENT.Location = New System.Drawing.Point(139, 84)
        Me.H_LABEL_COMMENT.Name = "H_LABEL_COMMENT"
        Me.H_LABEL_COMMENT.Size = New System.Drawing.Size(19, 13)
        Me.H_LABEL_COMMENT.TabIndex = 1
        Me.H_LABEL_COMMENT.Text = "----"
        '
        'Label14
        '
        Me.Label14.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(421, 65)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(97, 13)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Torrent creado por:"
        '
        'Label8
        '
        Me.Label8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 28)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(91, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Carpeta almacén:"
        '
        'H_LABEL_THASH
        '
        Me.H_LABEL_THASH.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.H_LABEL_THASH.AutoSize = True
        Me.H_LABEL_THASH.Location = New System.Drawing.Point(139, 65)
        Me.H_LABEL_THASH.Name = "H_LABEL_THASH"
        Me.H_LABEL_THASH.Size = New System.Drawing.Size(19, 13)
        Me.H_LABEL_THASH.TabIndex = 1
        Me.H_LABEL_THASH.Text = "----"
        '
        'Label9
        '
        Me.Label9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 46)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Añadido el:"
        '
        'H_LABEL_TMADEBY
        '
        Me.H_LABEL_TMADEBY.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.H_LABEL_TMADEBY.AutoSize = True
        Me.H_LABEL_TMADEBY.Location = New System.Drawing.Point(554, 65)
        Me.H_LABEL_TMADEBY.Name = "H_LABEL_TMADEBY"
        Me.H_LABEL_TMADEBY.Size = New System.Drawing.Size(19, 13)
        Me.H_LABEL_TMADEBY.TabIndex = 1
        Me.H_LABEL_TMADEBY.Text = "----"
        '
        'H_LABEL_ADDEDON
        '
        Me.H_LABEL_ADDEDON.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.H_LABEL_ADDEDON.AutoSize = True
        Me.H_LABEL_ADDEDON.Location = New System.Drawing.Point(139, 46)
        Me.H_LABEL_ADDEDON.Name = "H_LABEL_ADDEDON"
        Me.H_LABEL_ADDEDON.Size = New System.Drawing.Size(19, 13)
        Me.H_LABEL_ADDEDON.TabIndex = 1
        Me.H_LABEL_ADDEDON.Text = "----"
        '
        'Label10
        '
        Me.Label10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 65)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(87, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Hash del Torrent:"
        '
        'H_LABEL_NUMBER_OF_PIECES
        '
        Me.H_LABEL_NUMBER_OF_PIECES.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.H_LABEL_NUMBER_OF_PIECES.AutoSize = True
        Me.H_LABEL_NUMBER_OF_PIECES.Location = New System.Drawing.Point(554, 28)
        Me.H_LABEL_NUMBER_OF_PIECES.Name = "H_LABEL_NUMBER_OF_PIECES"
        Me.H_LABEL_NUMBER_OF_PIECES.Size = New System.Drawing.Size(19, 13)
        Me.H_LABEL_NUMBER_OF_PIECES.TabIndex = 1
        Me.H_LABEL_NUMBER_OF_PIECES.Text = "----"
        '
        'H_LABEL_SAVE_FOLDER
        '
        Me.H_LABEL_SAVE_FOLDER.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.H_LABEL_SAVE_FOLDER.AutoSize = True
        Me.H_LABEL_SAVE_FOLDER.Location = New System.Drawing.Point(139, 28)
        Me.H_LABEL_SAVE_FOLDER.Name = "H_LABEL_SAVE_FOLDER"
        Me.H_LABEL_SAVE_FOLDER.Size = New System.Drawing.Size(19, 13)
        Me.H_LABEL_SAVE_FOLDER.TabIndex = 1
        Me.H_LABEL_SAVE_FOLDER.Text = "----"
        '
        'Label11
        '
        Me.Label11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 84)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(71, 13)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Comentarios:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.H_LABEL_SHARE_RATION)
        Me.GroupBox1.Controls.Add(Me.H_LABEL_UPLOADLIMIT)
        Me.GroupBox1.Controls.Add(Me.H_LABEL_DOWNLOADLIMIT)
        Me.GroupBox1.Controls.Add(Me.H_LABEL_UPLOADSPEED)
        Me.GroupBox1.Controls.Add(Me.H_LABEL_DOWNLOADSPEED)
        Me.GroupBox1.Controls.Add(Me.H_LABEL_TOTALUPLOADED)
        Me.GroupBox1.Controls.Add(Me.H_LABEL_TOTALDOWNLOADED)
        Me.GroupBox1.Controls.Add(Me.H_UI_LABLELS_TOTALTIMERUNNING)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 36)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(746, 220)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Transferencias"
        '
        'H_LABEL_SHARE_RATION
        '
        Me.H_LABEL_SHARE_RATION.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.H_LABEL_SHARE_RATION.AutoSize = True
        Me.H_LABEL_SHARE_RATION.Location = New System.Drawing.Point(554, 28)
        Me.H_LABEL_SHARE_RATION.Name = "H_LABEL_SHARE_RATION"
        Me.H_LABEL_SHARE_RATION.Size = New System.Drawing.Size(19, 13)
        Me.H_LABEL_SHARE_RATION.TabIndex = 1
        Me.H_LABEL_SHARE_RATION.Text = "----"
        '
        'H_LABEL_UPLOADLIMIT
        '
        Me.H_LABEL_UPLOADLIMIT.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.H_LABEL_UPLOADLIMIT.AutoSize = True
        Me.H_LABEL_UPLOADLIMIT.Location = New System.Drawing.Point(554, 84)
        Me.H_LABEL_UPLOADLIMIT.Name = "H_LABEL_UPLOADLIMIT"
        Me.H_LABEL_UPLOADLIMIT.Size = New System.Drawing.Size(19, 13)
        Me.H_LABEL_UPLOADLIMIT.TabIndex = 1
        Me.H_LABEL_UPLOADLIMIT.Text = "----"
        '
        'H_LABEL_DOWNLOADLIMIT
        '
        Me.H_LABEL_DOWNLOADLIMIT.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.H_LABEL_DOWNLOADLIMIT.AutoSize = True
        Me.H_LABEL_DOWNLOADLIMIT.Location = New System.Drawing.Point(139, 84)
        Me.H_LABEL_DOWNLOADLIMIT.Name = "H_LABEL_DOWNLOADLIMIT"
        Me.H_LABEL_DOWNLOADLIMIT.Size = New System.Drawing.Size(16, 13)
        Me.H_LABEL_DOWNLOADLIMIT.TabIndex = 1
        Me.H_LABEL_DOWNLOADLIMIT.Text = "---"
        '
        'H_LABEL_UPLOADSPEED
        '
        Me.H_LABEL_UPLOADSPEED.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.H_LABEL_UPLOADSPEED.AutoSize = True
        Me.H_LABEL_UPLOADSPEED.Location = New System.Drawing.Point(554, 65)
        Me.H_LABEL_UPLOADSPEED.Name = "H_LABEL_UPLOADSPEED"
        Me.H_LABEL_UPLOADSPEED.Size = New System.Drawing.Size(19, 13)
        Me.H_LABEL_UPLOADSPEED.TabIndex = 1
        Me.H_LABEL_UPLOADSPEED.Text = "----"
        '
        'H_LABEL_DOWNLOADSPEED
        '
        Me.H_LABEL_DOWNLOADSPEED.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.H_LABEL_DOWNLOADSPEED.AutoSize = True
        Me.H_LABEL_DOWNLOADSPEED.Location = New System.Drawing.Point(139, 65)
        Me.H_LABEL_DOWNLOADSPEED.Name = "H_LABEL_DOWNLOADSPEED"
        Me.H_LABEL_DOWNLOADSPEED.Size = New System.Drawing.Size(16, 13)
        Me.H_LABEL_DOWNLOADSPEED.TabIndex = 1
        Me.H_LABEL_DOWNLOADSPEED.Text = "---"
        '
        'H_LABEL_TOTALUPLOADED
        '
        Me.H_LABEL_TOTALUPLOADED.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.H_LABEL_TOTALUPLOADED.AutoSize = True
        Me.H_LABEL_TOTALUPLOADED.Location = New System.Drawing.Point(554, 46)
        Me.H_LABEL_TOTALUPLOADED.Name = "H_LABEL_TOTALUPLOADED"
        Me.H_LABEL_TOTALUPLOADED.Size = New System.Drawing.Size(19, 13)
        Me.H_LABEL_TOTALUPLOADED.TabIndex = 1
        Me.H_LABEL_TOTALUPLOADED.Text = "----"
        '
        'H_LABEL_TOTALDOWNLOADED
        '
        Me.H_LABEL_TOTALDOWNLOADED.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.H_LABEL_TOTALDOWNLOADED.AutoSize = True
        Me.H_LABEL_TOTALDOWNLOADED.Location = New System.Drawing.Point(139, 46)
        Me.H_LABEL_TOTALDOWNLOADED.Name = "H_LABEL_TOTALDOWNLOADED"
        Me.H_LABEL_TOTALDOWNLOADED.Size = New System.Drawing.Size(16, 13)
        Me.H_LABEL_TOTALDOWNLOADED.TabIndex = 1
        Me.H_LABEL_TOTALDOWNLOADED.Text = "---"
        '
        'H_UI_LABLELS_TOTALTIMERUNNING
        '
        Me.H_UI_LABLELS_TOTALTIMERUNNING.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.H_UI_LABLELS_TOTALTIMERUNNING.AutoSize = True
        Me.H_UI_LABLELS_TOTALTIMERUNNING.Location = New System.Drawing.Point(139, 28)
        Me.H_UI_LABLELS_TOTALTIMERUNNING.Name = "H_UI_LABLELS_TOTALTIMERUNNING"
        Me.H_UI_LABLELS_TOTALTIMERUNNING.Size = New System.Drawing.Size(16, 13)
        Me.H_UI_LABLELS_TOTALTIMERUNNING.TabIndex = 1
        Me.H_UI_LABLELS_TOTALTIMERUNNING.Text = "---"
        '
        'Label12
        '
        Me.Label12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(421, 28)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(34, 13)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Ratio:"
        '
        'Label7
        '
        Me.Label7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(421, 84)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Límite de subida:"
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 84)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(99, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Límite de descarga:"
        '
        'Label6
        '
        Me.Label6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(421, 65)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(104, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Velocidad de subida:"
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(115, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Velocidad de descarga:"
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(421, 46)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(67, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Total subido:"
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Total descargado:"
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(107, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Tiempo de ejecución:"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TrackersListView)
        Me.TabPage1.ImageKey = "Crystal_Clear_app_fonts.png"
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(761, 404)
        Me.TabPage1.TabIndex = 1
        Me.TabPage1.Text = "Trackers"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TracketListMenu
        '
        Me.TracketListMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyURLToolStripMenuItem, Me.ToolStripSeparator10, Me.AddToolStripMenuItem, Me.AnnounceToolStripMenuItem})
        Me.TracketListMenu.Name = "TracketListMenu"
        Me.TracketListMenu.Size = New System.Drawing.Size(151, 76)
        '
        'CopyURLToolStripMenuItem
        '
        Me.CopyURLToolStripMenuItem.Name = "CopyURLToolStripMenuItem"
        Me.CopyURLToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.CopyURLToolStripMenuItem.Text = "Copiar URL"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(147, 6)
        '
        'AddToolStripMenuItem
        '
        Me.AddToolStripMenuItem.Name = "AddToolStripMenuItem"
        Me.AddToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.AddToolStripMenuItem.Text = "Gestionar"
        '
        'AnnounceToolStripMenuItem
        '
        Me.AnnounceToolStripMenuItem.Name = "AnnounceToolStripMenuItem"
        Me.AnnounceToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.AnnounceToolStripMenuItem.Text = "Anunciar todo"
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.PeerListView)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(761, 404)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Peers"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.FilesListView)
        Me.TabPage2.ImageKey = "Crystal_Clear_action_editcopy.png"
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(761, 404)
        Me.TabPage2.TabIndex = 2
        Me.TabPage2.Text = "Ficheros"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'FileListMenu
        '
        Me.FileListMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.ToolStripSeparator22, Me.SetPriorityToolStripMenuItem, Me.DontDownloadToolStripMenuItem, Me.ToolStripSeparator14, Me.GetInfoToolStripMenuItem, Me.CopyPathToolStripMenuItem})
        Me.FileListMenu.Name = "FileListMenu"
        Me.FileListMenu.Size = New System.Drawing.Size(184, 126)
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.OpenToolStripMenuItem.Text = "Abrir"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(180, 6)
        '
        'SetPriorityToolStripMenuItem
        '
        Me.SetPriorityToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HighToolStripMenuItem, Me.NormalToolStripMenuItem, Me.LowToolStripMenuItem})
        Me.SetPriorityToolStripMenuItem.Name = "SetPriorityToolStripMenuItem"
        Me.SetPriorityToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.SetPriorityToolStripMenuItem.Text = "Establecer prioridad"
        '
        'HighToolStripMenuItem
        '
        Me.HighToolStripMenuItem.Name = "HighToolStripMenuItem"
        Me.HighToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.HighToolStripMenuItem.Text = "Alta"
        '
        'NormalToolStripMenuItem
        '
        Me.NormalToolStripMenuItem.Name = "NormalToolStripMenuItem"
        Me.NormalToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.NormalToolStripMenuItem.Text = "Normal"
        '
        'LowToolStripMenuItem
        '
        Me.LowToolStripMenuItem.Name = "LowToolStripMenuItem"
        Me.LowToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.LowToolStripMenuItem.Text = "Baja"
        '
        'DontDownloadToolStripMenuItem
        '
        Me.DontDownloadToolStripMenuItem.Name = "DontDownloadToolStripMenuItem"
        Me.DontDownloadToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.DontDownloadToolStripMenuItem.Text = "No descargar"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(180, 6)
        '
        'GetInfoToolStripMenuItem
        '
        Me.GetInfoToolStripMenuItem.Name = "GetInfoToolStripMenuItem"
        Me.GetInfoToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.GetInfoToolStripMenuItem.Text = "Mostrar información"
        '
        'CopyPathToolStripMenuItem
        '
        Me.CopyPathToolStripMenuItem.Name = "CopyPathToolStripMenuItem"
        Me.CopyPathToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.CopyPathToolStripMenuItem.Text = "Copiar Ruta"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.RichTextBox1)
        Me.TabPage4.ImageKey = "Crystal_Clear_app_terminal.png"
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(761, 404)
        Me.TabPage4.TabIndex = 4
        Me.TabPage4.Text = "Logs"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox1.Location = New System.Drawing.Point(0, 0)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.Size = New System.Drawing.Size(761, 404)
        Me.RichTextBox1.TabIndex = 0
        Me.RichTextBox1.Text = ""
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.GroupBox5)
        Me.TabPage5.Controls.Add(Me.GroupBox6)
        Me.TabPage5.Controls.Add(Me.GroupBox4)
        Me.TabPage5.Controls.Add(Me.GroupBox7)
        Me.TabPage5.Controls.Add(Me.GroupBox3)
        Me.TabPage5.ImageKey = "Crystal_Clear_app_no3D.png"
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(761, 404)
        Me.TabPage5.TabIndex = 5
        Me.TabPage5.Text = "Estadísticas"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.stats_speeds_global_down)
        Me.GroupBox5.Controls.Add(Me.Label20)
        Me.GroupBox5.Controls.Add(Me.Label22)
        Me.GroupBox5.Controls.Add(Me.stats_speeds_global_up)
        Me.GroupBox5.Location = New System.Drawing.Point(254, 7)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(241, 112)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Velocidades globales"
        '
        'stats_speeds_global_down
        '
        Me.stats_speeds_global_down.AutoSize = True
        Me.stats_speeds_global_down.ForeColor = System.Drawing.SystemColors.Highlight
        Me.stats_speeds_global_down.Location = New System.Drawing.Point(94, 63)
        Me.stats_speeds_global_down.Name = "stats_speeds_global_down"
        Me.stats_speeds_global_down.Size = New System.Drawing.Size(19, 13)
        Me.stats_speeds_global_down.TabIndex = 0
        Me.stats_speeds_global_down.Text = "----"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(6, 39)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(42, 13)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "Subido:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(6, 63)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(66, 13)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "Descargado:"
        '
        'stats_speeds_global_up
        '
        Me.stats_speeds_global_up.AutoSize = True
        Me.stats_speeds_global_up.ForeColor = System.Drawing.SystemColors.Highlight
        Me.stats_speeds_global_up.Location = New System.Drawing.Point(94, 39)
        Me.stats_speeds_global_up.Name = "stats_speeds_global_up"
        Me.stats_speeds_global_up.Size = New System.Drawing.Size(19, 13)
        Me.stats_speeds_global_up.TabIndex = 0
        Me.stats_speeds_global_up.Text = "----"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.stats_speeds_t_down)
        Me.GroupBox6.Controls.Add(Me.Label25)
        Me.GroupBox6.Controls.Add(Me.Label26)
        Me.GroupBox6.Controls.Add(Me.stats_speeds_t_up)
        Me.GroupBox6.Location = New System.Drawing.Point(501, 7)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(241, 112)
        Me.GroupBox6.TabIndex = 0
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Velocidades del Torrent seleccionado"
        '
        'stats_speeds_t_down
        '
        Me.stats_speeds_t_down.AutoSize = True
        Me.stats_speeds_t_down.ForeColor = System.Drawing.SystemColors.Highlight
        Me.stats_speeds_t_down.Location = New System.Drawing.Point(95, 63)
        Me.stats_speeds_t_down.Name = "stats_speeds_t_down"
        Me.stats_speeds_t_down.Size = New System.Drawing.Size(19, 13)
        Me.stats_speeds_t_down.TabIndex = 3
        Me.stats_speeds_t_down.Text = "----"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(7, 39)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(42, 13)
        Me.Label25.TabIndex = 4
        Me.Label25.Text = "Subido:"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(7, 63)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(66, 13)
        Me.Label26.TabIndex = 1
        Me.Label26.Text = "Descargado:"
        '
        'stats_speeds_t_up
        '
        Me.stats_speeds_t_up.AutoSize = True
        Me.stats_speeds_t_up.ForeColor = System.Drawing.SystemColors.Highlight
        Me.stats_speeds_t_up.Location = New System.Drawing.Point(95, 39)
        Me.stats_speeds_t_up.Name = "stats_speeds_t_up"
        Me.stats_speeds_t_up.Size = New System.Drawing.Size(19, 13)
        Me.stats_speeds_t_up.TabIndex = 2
        Me.stats_speeds_t_up.Text = "----"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.stats_protocol_down)
        Me.GroupBox4.Controls.Add(Me.Label34)
        Me.GroupBox4.Controls.Add(Me.stats_protocol_up)
        Me.GroupBox4.Controls.Add(Me.Label33)
        Me.GroupBox4.Location = New System.Drawing.Point(254, 125)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(241, 112)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Transferencias de datos del protocolo"
        '
        'stats_protocol_down
        '
        Me.stats_protocol_down.AutoSize = True
        Me.stats_protocol_down.ForeColor = System.Drawing.SystemColors.Highlight
        Me.stats_protocol_down.Location = New System.Drawing.Point(94, 63)
        Me.stats_protocol_down.Name = "stats_protocol_down"
        Me.stats_protocol_down.Size = New System.Drawing.Size(19, 13)
        Me.stats_protocol_down.TabIndex = 0
        Me.stats_protocol_down.Text = "----"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(6, 39)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(42, 13)
        Me.Label34.TabIndex = 0
        Me.Label34.Text = "Subido:"
        '
        'stats_protocol_up
        '
        Me.stats_protocol_up.AutoSize = True
        Me.stats_protocol_up.ForeColor = System.Drawing.SystemColors.Highlight
        Me.stats_protocol_up.Location = New System.Drawing.Point(94, 39)
        Me.stats_protocol_up.Name = "stats_protocol_up"
        Me.stats_protocol_up.Size = New System.Drawing.Size(19, 13)
        Me.stats_protocol_up.TabIndex = 0
        Me.stats_protocol_up.Text = "----"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(6, 63)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(66, 13)
        Me.Label33.TabIndex = 0
        Me.Label33.Text = "Descargado:"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.stats_transfers_global_down)
        Me.GroupBox7.Controls.Add(Me.Label30)
        Me.GroupBox7.Controls.Add(Me.Label28)
        Me.GroupBox7.Controls.Add(Me.stats_transfers_global_up)
        Me.GroupBox7.Location = New System.Drawing.Point(7, 125)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(241, 112)
        Me.GroupBox7.TabIndex = 0
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Transferencias"
        '
        'stats_transfers_global_down
        '
        Me.stats_transfers_global_down.AutoSize = True
        Me.stats_transfers_global_down.ForeColor = System.Drawing.SystemColors.Highlight
        Me.stats_transfers_global_down.Location = New System.Drawing.Point(104, 63)
        Me.stats_transfers_global_down.Name = "stats_transfers_global_down"
        Me.stats_transfers_global_down.Size = New System.Drawing.Size(19, 13)
        Me.stats_transfers_global_down.TabIndex = 0
        Me.stats_transfers_global_down.Text = "----"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(6, 39)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(67, 13)
        Me.Label30.TabIndex = 0
        Me.Label30.Text = "Total subido:"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(6, 63)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(90, 13)
        Me.Label28.TabIndex = 0
        Me.Label28.Text = "Total descargado:"
        '
        'stats_transfers_global_up
        '
        Me.stats_transfers_global_up.AutoSize = True
        Me.stats_transfers_global_up.ForeColor = System.Drawing.SystemColors.Highlight
        Me.stats_transfers_global_up.Location = New System.Drawing.Point(104, 39)
        Me.stats_transfers_global_up.Name = "stats_transfers_global_up"
        Me.stats_transfers_global_up.Size = New System.Drawing.Size(19, 13)
        Me.stats_transfers_global_up.TabIndex = 0
        Me.stats_transfers_global_up.Text = "----"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.stats_cnx_t)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.stats_cnx_global)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Location = New System.Drawing.Point(7, 7)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(241, 112)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Conexiones"
        '
        'stats_cnx_t
        '
        Me.stats_cnx_t.AutoSize = True
        Me.stats_cnx_t.ForeColor = System.Drawing.SystemColors.Highlight
        Me.stats_cnx_t.Location = New System.Drawing.Point(104, 63)
        Me.stats_cnx_t.Name = "stats_cnx_t"
        Me.stats_cnx_t.Size = New System.Drawing.Size(19, 13)
        Me.stats_cnx_t.TabIndex = 0
        Me.stats_cnx_t.Text = "----"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(6, 63)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(74, 13)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "Torrent activo:"
        '
        'stats_cnx_global
        '
        Me.stats_cnx_global.AutoSize = True
        Me.stats_cnx_global.ForeColor = System.Drawing.SystemColors.Highlight
        Me.stats_cnx_global.Location = New System.Drawing.Point(104, 39)
        Me.stats_cnx_global.Name = "stats_cnx_global"
        Me.stats_cnx_global.Size = New System.Drawing.Size(19, 13)
        Me.stats_cnx_global.TabIndex = 0
        Me.stats_cnx_global.Text = "----"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 39)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(41, 13)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "Global:"
        '
        'UI_Updater
        '
        Me.UI_Updater.Interval = 1000
        '
        'DhtAnnoucer
        '
        Me.DhtAnnoucer.Interval = 300000
        '
        'AppIconMenu
        '
        Me.AppIconMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StartAllToolStripMenuItem, Me.PauseAllToolStripMenuItem, Me.StopAllToolStripMenuItem, Me.ToolStripSeparator8, Me.SetDownloadLimitToolStripMenuItem, Me.SetUploadLimitToolStripMenuItem, Me.ToolStripSeparator9, Me.ExitToolStripMenuItem})
        Me.AppIconMenu.Name = "AppIconMenu"
        Me.AppIconMenu.Size = New System.Drawing.Size(235, 148)
        '
        'StartAllToolStripMenuItem
        '
        Me.StartAllToolStripMenuItem.Name = "StartAllToolStripMenuItem"
        Me.StartAllToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.StartAllToolStripMenuItem.Text = "Empezar todo"
        '
        'PauseAllToolStripMenuItem
        '
        Me.PauseAllToolStripMenuItem.Name = "PauseAllToolStripMenuItem"
        Me.PauseAllToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.PauseAllToolStripMenuItem.Text = "Pausar todo"
        '
        'StopAllToolStripMenuItem
        '
        Me.StopAllToolStripMenuItem.Name = "StopAllToolStripMenuItem"
        Me.StopAllToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.StopAllToolStripMenuItem.Text = "Parar todo"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(231, 6)
        '
        'SetDownloadLimitToolStripMenuItem
        '
        Me.SetDownloadLimitToolStripMenuItem.Name = "SetDownloadLimitToolStripMenuItem"
        Me.SetDownloadLimitToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.SetDownloadLimitToolStripMenuItem.Text = "Establece el límite de descarga"
        '
        'SetUploadLimitToolStripMenuItem
        '
        Me.SetUploadLimitToolStripMenuItem.Name = "SetUploadLimitToolStripMenuItem"
        Me.SetUploadLimitToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.SetUploadLimitToolStripMenuItem.Text = "Establece el límite de subida"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(231, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.ExitToolStripMenuItem.Text = "Salida"
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.AppIconMenu
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "B-Share"
        Me.NotifyIcon1.Visible = True
        '
        'TrackerAnnouncer
        '
        Me.TrackerAnnouncer.Enabled = True
        Me.TrackerAnnouncer.Interval = 120000
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "Player play.png")
        Me.ImageList2.Images.SetKeyName(1, "Player pause.png")
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Crystal_Clear_app_logout.png")
        Me.ImageList1.Images.SetKeyName(1, "Crystal_Clear_app_fonts.png")
        Me.ImageList1.Images.SetKeyName(2, "Crystal_Clear_action_editcopy.png")
        Me.ImageList1.Images.SetKeyName(3, "Crystal_Clear_app_terminal.png")
        Me.ImageList1.Images.SetKeyName(4, "Crystal_Clear_app_no3D.png")
        '
        'TorrentListView
        '
        Me.TorrentListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.TNumberListView, Me.TNamesListView, Me.TSizeListView, Me.TStatus, Me.TDownSpeed, Me.TUpListView, Me.TETAListView, Me.TPeersCountListV, Me.TSeedsCountListV, Me.TLabelListV})
        Me.TorrentListView.ContextMenuStrip = Me.TorrentListMenu
        Me.TorrentListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TorrentListView.EnableDoubleBuffering = True
        Me.TorrentListView.FullRowSelect = True
        Me.TorrentListView.GridLines = True
        Me.TorrentListView.HideSelection = False
        Me.TorrentListView.Location = New System.Drawing.Point(0, 0)
        Me.TorrentListView.Name = "TorrentListView"
        Me.TorrentListView.Size = New System.Drawing.Size(769, 199)
        Me.TorrentListView.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.TorrentListView.TabIndex = 0
        Me.TorrentListView.TileSize = New System.Drawing.Size(20, 20)
        Me.TorrentListView.UseCompatibleStateImageBehavior = False
        Me.TorrentListView.View = System.Windows.Forms.View.Details
        '
        'TNumberListView
        '
        Me.TNumberListView.Text = "#"
        Me.TNumberListView.Width = 22
        '
        'TNamesListView
        '
        Me.TNamesListView.Text = "Nombre"
        Me.TNamesListView.Width = 222
        '
        'TSizeListView
        '
        Me.TSizeListView.Text = "Tamaño"
        Me.TSizeListView.Width = 57
        '
        'TStatus
        '
        Me.TStatus.Text = "Estado"
        Me.TStatus.Width = 92
        '
        'TDownSpeed
        '
        Me.TDownSpeed.Text = "Vel. descarga"
        Me.TDownSpeed.Width = 79
        '
        'TUpListView
        '
        Me.TUpListView.Text = "Vel. Subida"
        '
        'TETAListView
        '
        Me.TETAListView.Text = "ETA"
        Me.TETAListView.Width = 52
        '
        'TPeersCountListV
        '
        Me.TPeersCountListV.Text = "Peers"
        '
        'TSeedsCountListV
        '
        Me.TSeedsCountListV.Text = "Semillas/seeds"
        '
        'TLabelListV
        '
        Me.TLabelListV.Text = "Etiqueta"
        Me.TLabelListV.Width = 77
        '
        'Npb1
        '
        Me.Npb1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Npb1.Color = System.Drawing.Color.Blue
        Me.Npb1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Npb1.Location = New System.Drawing.Point(0, 0)
        Me.Npb1.Maxmimu = 100
        Me.Npb1.Name = "Npb1"
        Me.Npb1.ProgressText = ""
        Me.Npb1.Size = New System.Drawing.Size(770, 5)
        Me.Npb1.TabIndex = 2
        Me.Npb1.Value = 0
        '
        'PieceIndexView1
        '
        Me.PieceIndexView1.BackColor = System.Drawing.Color.White
        Me.PieceIndexView1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PieceIndexView1.BrushColor = System.Drawing.Color.Crimson
        Me.PieceIndexView1.ContextMenuStrip = Me.pivMenu
        Me.PieceIndexView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PieceIndexView1.Location = New System.Drawing.Point(0, 0)
        Me.PieceIndexView1.Maximum = 100
        Me.PieceIndexView1.Name = "PieceIndexView1"
        Me.PieceIndexView1.PanelBackColor = System.Drawing.Color.White
        Me.PieceIndexView1.Points = CType(resources.GetObject("PieceIndexView1.Points"), System.Collections.Generic.List(Of Integer))
        Me.PieceIndexView1.Size = New System.Drawing.Size(770, 27)
        Me.PieceIndexView1.TabIndex = 4
        '
        'TrackersListView
        '
        Me.TrackersListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.TTUrl, Me.TTStatus})
        Me.TrackersListView.ContextMenuStrip = Me.TracketListMenu
        Me.TrackersListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TrackersListView.EnableDoubleBuffering = True
        Me.TrackersListView.FullRowSelect = True
        Me.TrackersListView.GridLines = True
        Me.TrackersListView.Location = New System.Drawing.Point(3, 3)
        Me.TrackersListView.Name = "TrackersListView"
        Me.TrackersListView.Size = New System.Drawing.Size(755, 398)
        Me.TrackersListView.TabIndex = 0
        Me.TrackersListView.UseCompatibleStateImageBehavior = False
        Me.TrackersListView.View = System.Windows.Forms.View.Details
        '
        'TTUrl
        '
        Me.TTUrl.Text = "URL anunciada"
        Me.TTUrl.Width = 474
        '
        'TTStatus
        '
        Me.TTStatus.Text = "Estado"
        Me.TTStatus.Width = 57
        '
        'PeerListView
        '
        Me.PeerListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13})
        Me.PeerListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PeerListView.EnableDoubleBuffering = True
        Me.PeerListView.FullRowSelect = True
        Me.PeerListView.GridLines = True
        Me.PeerListView.Location = New System.Drawing.Point(3, 3)
        Me.PeerListView.MultiSelect = False
        Me.PeerListView.Name = "PeerListView"
        Me.PeerListView.Size = New System.Drawing.Size(755, 398)
        Me.PeerListView.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.PeerListView.TabIndex = 1
        Me.PeerListView.UseCompatibleStateImageBehavior = False
        Me.PeerListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "IP"
        Me.ColumnHeader9.Width = 166
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Software cliente"
        Me.ColumnHeader10.Width = 142
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Partes enviadas"
        Me.ColumnHeader11.Width = 120
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Partes recibidas"
        Me.ColumnHeader12.Width = 129
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Cuenta de Hash Fallidos"
        Me.ColumnHeader13.Width = 147
        '
        'FilesListView
        '
        Me.FilesListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader1})
        Me.FilesListView.ContextMenuStrip = Me.FileListMenu
        Me.FilesListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FilesListView.EnableDoubleBuffering = True
        Me.FilesListView.FullRowSelect = True
        Me.FilesListView.GridLines = True
        Me.FilesListView.Location = New System.Drawing.Point(0, 0)
        Me.FilesListView.Name = "FilesListView"
        Me.FilesListView.Size = New System.Drawing.Size(761, 404)
        Me.FilesListView.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.FilesListView.TabIndex = 0
        Me.FilesListView.UseCompatibleStateImageBehavior = False
        Me.FilesListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Path o ruta"
        Me.ColumnHeader2.Width = 413
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Tamaño"
        Me.ColumnHeader3.Width = 50
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Total descargado"
        Me.ColumnHeader4.Width = 101
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Prioridad"
        Me.ColumnHeader5.Width = 64
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "%"
        Me.ColumnHeader1.Width = 21
        '
        'Form1
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1020, 680)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "B-Share -Cliente Torrent en Castellano, sin publicidad ..."
        Me.labelListMenu.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuBarCustommizer.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.TreeSplitter.Panel1.ResumeLayout(False)
        Me.TreeSplitter.Panel2.ResumeLayout(False)
        Me.TreeSplitter.Panel2.PerformLayout()
        CType(Me.TreeSplitter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TreeSplitter.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BigBox.Panel1.ResumeLayout(False)
        Me.BigBox.Panel2.ResumeLayout(False)
        CType(Me.BigBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BigBox.ResumeLayout(False)
        Me.TorrentListMenu.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TorrentInfoTab.ResumeLayout(False)
        Me.TorrentInfoTab.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.pivMenu.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TracketListMenu.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.FileListMenu.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.AppIconMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
