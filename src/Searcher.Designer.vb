<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Searcher
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Searcher))
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.u = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenSaveFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyFullPathToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetInfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetPriorityToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HighToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NormalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DontDownloadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ActionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StartPauseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddLabelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExistingOneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewLabelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyNameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyHashToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetInfoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.T_V = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Total = New System.Windows.Forms.Label()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.u, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.ListView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(3, 16)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(704, 413)
        Me.ListView1.TabIndex = 2
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'u
        '
        Me.u.Text = "Tipo"
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Nombre"
        Me.ColumnHeader2.Width = 142
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Path o Ruta"
        Me.ColumnHeader3.Width = 452
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenSaveFolderToolStripMenuItem, Me.CopyFullPathToolStripMenuItem, Me.GetInfoToolStripMenuItem, Me.SetPriorityToolStripMenuItem, Me.ActionsToolStripMenuItem, Me.CopyNameToolStripMenuItem, Me.CopyHashToolStripMenuItem, Me.GetInfoToolStripMenuItem1, Me.EditSettingsToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(164, 202)
        '
        'OpenSaveFolderToolStripMenuItem
        '
        Me.OpenSaveFolderToolStripMenuItem.Name = "OpenSaveFolderToolStripMenuItem"
        Me.OpenSaveFolderToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.OpenSaveFolderToolStripMenuItem.Text = "Open save folder"
        '
        'CopyFullPathToolStripMenuItem
        '
        Me.CopyFullPathToolStripMenuItem.Name = "CopyFullPathToolStripMenuItem"
        Me.CopyFullPathToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.CopyFullPathToolStripMenuItem.Text = "Copy full path"
        '
        'GetInfoToolStripMenuItem
        '
        Me.GetInfoToolStripMenuItem.Name = "GetInfoToolStripMenuItem"
        Me.GetInfoToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.GetInfoToolStripMenuItem.Text = "Get info"
        '
        'SetPriorityToolStripMenuItem
        '
        Me.SetPriorityToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HighToolStripMenuItem, Me.NormalToolStripMenuItem, Me.LowToolStripMenuItem, Me.DontDownloadToolStripMenuItem})
        Me.SetPriorityToolStripMenuItem.Name = "SetPriorityToolStripMenuItem"
        Me.SetPriorityToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.SetPriorityToolStripMenuItem.Text = "Set priority"
        '
        'HighToolStripMenuItem
        '
        Me.HighToolStripMenuItem.Name = "HighToolStripMenuItem"
        Me.HighToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.HighToolStripMenuItem.Text = "High"
        '
        'NormalToolStripMenuItem
        '
        Me.NormalToolStripMenuItem.Name = "NormalToolStripMenuItem"
        Me.NormalToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.NormalToolStripMenuItem.Text = "Normal"
        '
        'LowToolStripMenuItem
        '
        Me.LowToolStripMenuItem.Name = "LowToolStripMenuItem"
        Me.LowToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.LowToolStripMenuItem.Text = "Low"
        '
        'DontDownloadToolStripMenuItem
        '
        Me.DontDownloadToolStripMenuItem.Name = "DontDownloadToolStripMenuItem"
        Me.DontDownloadToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.DontDownloadToolStripMenuItem.Text = "Don't download"
        '
        'ActionsToolStripMenuItem
        '
        Me.ActionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StartPauseToolStripMenuItem, Me.StopToolStripMenuItem, Me.AddLabelToolStripMenuItem})
        Me.ActionsToolStripMenuItem.Name = "ActionsToolStripMenuItem"
        Me.ActionsToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.ActionsToolStripMenuItem.Text = "Actions"
        '
        'StartPauseToolStripMenuItem
        '
        Me.StartPauseToolStripMenuItem.Name = "StartPauseToolStripMenuItem"
        Me.StartPauseToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.StartPauseToolStripMenuItem.Text = "Start/Pause"
        '
        'StopToolStripMenuItem
        '
        Me.StopToolStripMenuItem.Name = "StopToolStripMenuItem"
        Me.StopToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.StopToolStripMenuItem.Text = "Stop"
        '
        'AddLabelToolStripMenuItem
        '
        Me.AddLabelToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExistingOneToolStripMenuItem, Me.NewLabelToolStripMenuItem})
        Me.AddLabelToolStripMenuItem.Name = "AddLabelToolStripMenuItem"
        Me.AddLabelToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.AddLabelToolStripMenuItem.Text = "Add label"
        '
        'ExistingOneToolStripMenuItem
        '
        Me.ExistingOneToolStripMenuItem.Name = "ExistingOneToolStripMenuItem"
        Me.ExistingOneToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.ExistingOneToolStripMenuItem.Text = "Existing one"
        '
        'NewLabelToolStripMenuItem
        '
        Me.NewLabelToolStripMenuItem.Name = "NewLabelToolStripMenuItem"
        Me.NewLabelToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.NewLabelToolStripMenuItem.Text = "New label"
        '
        'CopyNameToolStripMenuItem
        '
        Me.CopyNameToolStripMenuItem.Name = "CopyNameToolStripMenuItem"
        Me.CopyNameToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.CopyNameToolStripMenuItem.Text = "Copy name"
        '
        'CopyHashToolStripMenuItem
        '
        Me.CopyHashToolStripMenuItem.Name = "CopyHashToolStripMenuItem"
        Me.CopyHashToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.CopyHashToolStripMenuItem.Text = "Copy hash"
        '
        'GetInfoToolStripMenuItem1
        '
        Me.GetInfoToolStripMenuItem1.Name = "GetInfoToolStripMenuItem1"
        Me.GetInfoToolStripMenuItem1.Size = New System.Drawing.Size(163, 22)
        Me.GetInfoToolStripMenuItem1.Text = "Get info"
        '
        'EditSettingsToolStripMenuItem
        '
        Me.EditSettingsToolStripMenuItem.Name = "EditSettingsToolStripMenuItem"
        Me.EditSettingsToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.EditSettingsToolStripMenuItem.Text = "Edit settings"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ListView1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(710, 432)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Mostrando resultados:"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(6, 45)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(116, 17)
        Me.CheckBox1.TabIndex = 4
        Me.CheckBox1.Text = "Buscar en Torrents"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(128, 45)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(147, 17)
        Me.CheckBox2.TabIndex = 4
        Me.CheckBox2.Text = "Buscar en ficheros torrent"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'T_V
        '
        Me.T_V.Location = New System.Drawing.Point(6, 19)
        Me.T_V.Name = "T_V"
        Me.T_V.Size = New System.Drawing.Size(189, 20)
        Me.T_V.TabIndex = 5
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Controls.Add(Me.T_V)
        Me.GroupBox2.Controls.Add(Me.CheckBox1)
        Me.GroupBox2.Controls.Add(Me.CheckBox2)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 451)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(290, 73)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Nueva búsqueda"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(201, 19)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "Buscar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(637, 501)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 7
        Me.Button2.Text = "Cerrar"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Total
        '
        Me.Total.AutoSize = True
        Me.Total.Location = New System.Drawing.Point(308, 451)
        Me.Total.Name = "Total"
        Me.Total.Size = New System.Drawing.Size(10, 13)
        Me.Total.TabIndex = 8
        Me.Total.Text = " "
        '
        'Searcher
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(724, 536)
        Me.Controls.Add(Me.Total)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Searcher"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Buscador"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents T_V As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents u As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents OpenSaveFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyFullPathToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetInfoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetPriorityToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HighToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NormalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DontDownloadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ActionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StartPauseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StopToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddLabelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExistingOneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewLabelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyNameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyHashToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetInfoToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Total As System.Windows.Forms.Label
End Class
