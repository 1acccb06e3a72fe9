<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class settings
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
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.savePathBox = New System.Windows.Forms.TextBox()
        Me.savePathButton = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.savemagnetinBox = New System.Windows.Forms.TextBox()
        Me.savemagnetinButton = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.loadtorrentfromBox = New System.Windows.Forms.TextBox()
        Me.loadtorrentfromButton = New System.Windows.Forms.Button()
        Me.autoStartCheck = New System.Windows.Forms.CheckBox()
        Me.minimizeappCheck = New System.Windows.Forms.CheckBox()
        Me.confirmRemovalCheck = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.portNum = New System.Windows.Forms.NumericUpDown()
        Me.RandomPortCheck = New System.Windows.Forms.CheckBox()
        Me.PreferEncrCheck = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.MaxUPNum = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.MaxDLNum = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.MaxConsNum = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.MaxHOConNum = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.maxActiveNum = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TMaxConsNum = New System.Windows.Forms.NumericUpDown()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TMaxDLNum = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TMaxUPNum = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TUploadSlotsNum = New System.Windows.Forms.NumericUpDown()
        Me.TUsePexCheck = New System.Windows.Forms.CheckBox()
        Me.TUseDHTCheck = New System.Windows.Forms.CheckBox()
        Me.TInitialSeedCheck = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.dotNetRendereCheck = New System.Windows.Forms.CheckBox()
        Me.fontButton = New System.Windows.Forms.Button()
        Me.fontLabel = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TSColorButton = New System.Windows.Forms.Button()
        Me.TSColorPanel = New System.Windows.Forms.Panel()
        Me.HBColorButton = New System.Windows.Forms.Button()
        Me.HBColorPanel = New System.Windows.Forms.Panel()
        Me.HLColorButton = New System.Windows.Forms.Button()
        Me.HLColorPanel = New System.Windows.Forms.Panel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TLSBox = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        CType(Me.portNum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MaxUPNum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MaxDLNum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MaxConsNum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MaxHOConNum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.maxActiveNum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TMaxConsNum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TMaxDLNum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TMaxUPNum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TUploadSlotsNum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(440, 300)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.confirmRemovalCheck)
        Me.TabPage1.Controls.Add(Me.minimizeappCheck)
        Me.TabPage1.Controls.Add(Me.autoStartCheck)
        Me.TabPage1.Controls.Add(Me.loadtorrentfromButton)
        Me.TabPage1.Controls.Add(Me.loadtorrentfromBox)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.savemagnetinButton)
        Me.TabPage1.Controls.Add(Me.savemagnetinBox)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.savePathButton)
        Me.TabPage1.Controls.Add(Me.savePathBox)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(432, 274)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "General"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(115, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Carpeta de descargas:"
        '
        'savePathBox
        '
        Me.savePathBox.Location = New System.Drawing.Point(9, 26)
        Me.savePathBox.Name = "savePathBox"
        Me.savePathBox.Size = New System.Drawing.Size(340, 20)
        Me.savePathBox.TabIndex = 1
        '
        'savePathButton
        '
        Me.savePathButton.Location = New System.Drawing.Point(355, 24)
        Me.savePathButton.Name = "savePathButton"
        Me.savePathButton.Size = New System.Drawing.Size(70, 23)
        Me.savePathButton.TabIndex = 2
        Me.savePathButton.Text = "Examinar..."
        Me.savePathButton.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(295, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Carpeta donde guardar los .torrent de los enlaces magnet:"
        '
        'savemagnetinBox
        '
        Me.savemagnetinBox.Location = New System.Drawing.Point(9, 72)
        Me.savemagnetinBox.Name = "savemagnetinBox"
        Me.savemagnetinBox.Size = New System.Drawing.Size(340, 20)
        Me.savemagnetinBox.TabIndex = 4
        '
        'savemagnetinButton
        '
        Me.savemagnetinButton.Location = New System.Drawing.Point(355, 70)
        Me.savemagnetinButton.Name = "savemagnetinButton"
        Me.savemagnetinButton.Size = New System.Drawing.Size(70, 23)
        Me.savemagnetinButton.TabIndex = 5
        Me.savemagnetinButton.Text = "Examinar..."
        Me.savemagnetinButton.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 102)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(340, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Al iniciar, cargar los .torrent de esta carpeta (vacío = ninguna):"
        '
        'loadtorrentfromBox
        '
        Me.loadtorrentfromBox.Location = New System.Drawing.Point(9, 118)
        Me.loadtorrentfromBox.Name = "loadtorrentfromBox"
        Me.loadtorrentfromBox.Size = New System.Drawing.Size(340, 20)
        Me.loadtorrentfromBox.TabIndex = 7
        '
        'loadtorrentfromButton
        '
        Me.loadtorrentfromButton.Location = New System.Drawing.Point(355, 116)
        Me.loadtorrentfromButton.Name = "loadtorrentfromButton"
        Me.loadtorrentfromButton.Size = New System.Drawing.Size(70, 23)
        Me.loadtorrentfromButton.TabIndex = 8
        Me.loadtorrentfromButton.Text = "Examinar..."
        Me.loadtorrentfromButton.UseVisualStyleBackColor = True
        '
        'autoStartCheck
        '
        Me.autoStartCheck.AutoSize = True
        Me.autoStartCheck.Location = New System.Drawing.Point(9, 156)
        Me.autoStartCheck.Name = "autoStartCheck"
        Me.autoStartCheck.Size = New System.Drawing.Size(218, 17)
        Me.autoStartCheck.TabIndex = 9
        Me.autoStartCheck.Text = "Iniciar los torrents al añadirlos"
        Me.autoStartCheck.UseVisualStyleBackColor = True
        '
        'minimizeappCheck
        '
        Me.minimizeappCheck.AutoSize = True
        Me.minimizeappCheck.Location = New System.Drawing.Point(9, 179)
        Me.minimizeappCheck.Name = "minimizeappCheck"
        Me.minimizeappCheck.Size = New System.Drawing.Size(362, 17)
        Me.minimizeappCheck.TabIndex = 10
        Me.minimizeappCheck.Text = "Al cerrar la ventana, ocultarla en la bandeja del sistema"
        Me.minimizeappCheck.UseVisualStyleBackColor = True
        '
        'confirmRemovalCheck
        '
        Me.confirmRemovalCheck.AutoSize = True
        Me.confirmRemovalCheck.Location = New System.Drawing.Point(9, 202)
        Me.confirmRemovalCheck.Name = "confirmRemovalCheck"
        Me.confirmRemovalCheck.Size = New System.Drawing.Size(290, 17)
        Me.confirmRemovalCheck.TabIndex = 11
        Me.confirmRemovalCheck.Text = "Pedir confirmación antes de quitar un torrent"
        Me.confirmRemovalCheck.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.MaxHOConNum)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.MaxConsNum)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.MaxDLNum)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.MaxUPNum)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.PreferEncrCheck)
        Me.TabPage2.Controls.Add(Me.RandomPortCheck)
        Me.TabPage2.Controls.Add(Me.portNum)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(432, 274)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Conexión"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Puerto de escucha:"
        '
        'portNum
        '
        Me.portNum.Location = New System.Drawing.Point(330, 10)
        Me.portNum.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.portNum.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.portNum.Name = "portNum"
        Me.portNum.Size = New System.Drawing.Size(90, 20)
        Me.portNum.TabIndex = 1
        '
        'RandomPortCheck
        '
        Me.RandomPortCheck.AutoSize = True
        Me.RandomPortCheck.Location = New System.Drawing.Point(9, 38)
        Me.RandomPortCheck.Name = "RandomPortCheck"
        Me.RandomPortCheck.Size = New System.Drawing.Size(230, 17)
        Me.RandomPortCheck.TabIndex = 2
        Me.RandomPortCheck.Text = "Elegir un puerto al azar al iniciar"
        Me.RandomPortCheck.UseVisualStyleBackColor = True
        '
        'PreferEncrCheck
        '
        Me.PreferEncrCheck.AutoSize = True
        Me.PreferEncrCheck.Location = New System.Drawing.Point(9, 61)
        Me.PreferEncrCheck.Name = "PreferEncrCheck"
        Me.PreferEncrCheck.Size = New System.Drawing.Size(188, 17)
        Me.PreferEncrCheck.TabIndex = 3
        Me.PreferEncrCheck.Text = "Preferir conexiones cifradas"
        Me.PreferEncrCheck.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 94)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(265, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Velocidad máxima de subida (KiB/s, 0 = sin límite):"
        '
        'MaxUPNum
        '
        Me.MaxUPNum.Location = New System.Drawing.Point(330, 92)
        Me.MaxUPNum.Maximum = New Decimal(New Integer() {2097151, 0, 0, 0})
        Me.MaxUPNum.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.MaxUPNum.Name = "MaxUPNum"
        Me.MaxUPNum.Size = New System.Drawing.Size(90, 20)
        Me.MaxUPNum.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 120)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(275, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Velocidad máxima de descarga (KiB/s, 0 = sin límite):"
        '
        'MaxDLNum
        '
        Me.MaxDLNum.Location = New System.Drawing.Point(330, 118)
        Me.MaxDLNum.Maximum = New Decimal(New Integer() {2097151, 0, 0, 0})
        Me.MaxDLNum.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.MaxDLNum.Name = "MaxDLNum"
        Me.MaxDLNum.Size = New System.Drawing.Size(90, 20)
        Me.MaxDLNum.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 146)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(105, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Conexiones máximas:"
        '
        'MaxConsNum
        '
        Me.MaxConsNum.Location = New System.Drawing.Point(330, 144)
        Me.MaxConsNum.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.MaxConsNum.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.MaxConsNum.Name = "MaxConsNum"
        Me.MaxConsNum.Size = New System.Drawing.Size(90, 20)
        Me.MaxConsNum.TabIndex = 9
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 172)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(170, 13)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Conexiones semiabiertas máximas:"
        '
        'MaxHOConNum
        '
        Me.MaxHOConNum.Location = New System.Drawing.Point(330, 170)
        Me.MaxHOConNum.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.MaxHOConNum.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.MaxHOConNum.Name = "MaxHOConNum"
        Me.MaxHOConNum.Size = New System.Drawing.Size(90, 20)
        Me.MaxHOConNum.TabIndex = 11
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 210)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(305, 13)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "Los cambios de esta pestaña se aplican al reiniciar BShare."
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label16)
        Me.TabPage3.Controls.Add(Me.TInitialSeedCheck)
        Me.TabPage3.Controls.Add(Me.TUseDHTCheck)
        Me.TabPage3.Controls.Add(Me.TUsePexCheck)
        Me.TabPage3.Controls.Add(Me.TUploadSlotsNum)
        Me.TabPage3.Controls.Add(Me.Label15)
        Me.TabPage3.Controls.Add(Me.TMaxUPNum)
        Me.TabPage3.Controls.Add(Me.Label14)
        Me.TabPage3.Controls.Add(Me.TMaxDLNum)
        Me.TabPage3.Controls.Add(Me.Label13)
        Me.TabPage3.Controls.Add(Me.TMaxConsNum)
        Me.TabPage3.Controls.Add(Me.Label12)
        Me.TabPage3.Controls.Add(Me.Label11)
        Me.TabPage3.Controls.Add(Me.maxActiveNum)
        Me.TabPage3.Controls.Add(Me.Label10)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(432, 274)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Torrents"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 12)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(200, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Torrents activos a la vez como máximo:"
        '
        'maxActiveNum
        '
        Me.maxActiveNum.Location = New System.Drawing.Point(330, 10)
        Me.maxActiveNum.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.maxActiveNum.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.maxActiveNum.Name = "maxActiveNum"
        Me.maxActiveNum.Size = New System.Drawing.Size(90, 20)
        Me.maxActiveNum.TabIndex = 1
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 44)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(205, 13)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Valores para cada torrent que se añada:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 70)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(105, 13)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "Conexiones máximas:"
        '
        'TMaxConsNum
        '
        Me.TMaxConsNum.Location = New System.Drawing.Point(330, 68)
        Me.TMaxConsNum.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.TMaxConsNum.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TMaxConsNum.Name = "TMaxConsNum"
        Me.TMaxConsNum.Size = New System.Drawing.Size(90, 20)
        Me.TMaxConsNum.TabIndex = 4
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 96)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(275, 13)
        Me.Label13.TabIndex = 5
        Me.Label13.Text = "Velocidad máxima de descarga (KiB/s, 0 = sin límite):"
        '
        'TMaxDLNum
        '
        Me.TMaxDLNum.Location = New System.Drawing.Point(330, 94)
        Me.TMaxDLNum.Maximum = New Decimal(New Integer() {2097151, 0, 0, 0})
        Me.TMaxDLNum.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TMaxDLNum.Name = "TMaxDLNum"
        Me.TMaxDLNum.Size = New System.Drawing.Size(90, 20)
        Me.TMaxDLNum.TabIndex = 6
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 122)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(265, 13)
        Me.Label14.TabIndex = 7
        Me.Label14.Text = "Velocidad máxima de subida (KiB/s, 0 = sin límite):"
        '
        'TMaxUPNum
        '
        Me.TMaxUPNum.Location = New System.Drawing.Point(330, 120)
        Me.TMaxUPNum.Maximum = New Decimal(New Integer() {2097151, 0, 0, 0})
        Me.TMaxUPNum.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TMaxUPNum.Name = "TMaxUPNum"
        Me.TMaxUPNum.Size = New System.Drawing.Size(90, 20)
        Me.TMaxUPNum.TabIndex = 8
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(6, 148)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(95, 13)
        Me.Label15.TabIndex = 9
        Me.Label15.Text = "Huecos de subida:"
        '
        'TUploadSlotsNum
        '
        Me.TUploadSlotsNum.Location = New System.Drawing.Point(330, 146)
        Me.TUploadSlotsNum.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.TUploadSlotsNum.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TUploadSlotsNum.Name = "TUploadSlotsNum"
        Me.TUploadSlotsNum.Size = New System.Drawing.Size(90, 20)
        Me.TUploadSlotsNum.TabIndex = 10
        '
        'TUsePexCheck
        '
        Me.TUsePexCheck.AutoSize = True
        Me.TUsePexCheck.Location = New System.Drawing.Point(9, 176)
        Me.TUsePexCheck.Name = "TUsePexCheck"
        Me.TUsePexCheck.Size = New System.Drawing.Size(176, 17)
        Me.TUsePexCheck.TabIndex = 11
        Me.TUsePexCheck.Text = "Intercambio de pares (PEX)"
        Me.TUsePexCheck.UseVisualStyleBackColor = True
        '
        'TUseDHTCheck
        '
        Me.TUseDHTCheck.AutoSize = True
        Me.TUseDHTCheck.Location = New System.Drawing.Point(9, 199)
        Me.TUseDHTCheck.Name = "TUseDHTCheck"
        Me.TUseDHTCheck.Size = New System.Drawing.Size(68, 17)
        Me.TUseDHTCheck.TabIndex = 12
        Me.TUseDHTCheck.Text = "Usar DHT"
        Me.TUseDHTCheck.UseVisualStyleBackColor = True
        '
        'TInitialSeedCheck
        '
        Me.TInitialSeedCheck.AutoSize = True
        Me.TInitialSeedCheck.Location = New System.Drawing.Point(9, 222)
        Me.TInitialSeedCheck.Name = "TInitialSeedCheck"
        Me.TInitialSeedCheck.Size = New System.Drawing.Size(110, 17)
        Me.TInitialSeedCheck.TabIndex = 13
        Me.TInitialSeedCheck.Text = "Siembra inicial"
        Me.TInitialSeedCheck.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 250)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(305, 13)
        Me.Label16.TabIndex = 14
        Me.Label16.Text = "Los cambios de esta pestaña se aplican al reiniciar BShare."
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Label18)
        Me.TabPage4.Controls.Add(Me.HLColorPanel)
        Me.TabPage4.Controls.Add(Me.HLColorButton)
        Me.TabPage4.Controls.Add(Me.HBColorPanel)
        Me.TabPage4.Controls.Add(Me.HBColorButton)
        Me.TabPage4.Controls.Add(Me.TSColorPanel)
        Me.TabPage4.Controls.Add(Me.TSColorButton)
        Me.TabPage4.Controls.Add(Me.Label17)
        Me.TabPage4.Controls.Add(Me.fontLabel)
        Me.TabPage4.Controls.Add(Me.fontButton)
        Me.TabPage4.Controls.Add(Me.dotNetRendereCheck)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(432, 274)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Apariencia"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'dotNetRendereCheck
        '
        Me.dotNetRendereCheck.AutoSize = True
        Me.dotNetRendereCheck.Location = New System.Drawing.Point(9, 12)
        Me.dotNetRendereCheck.Name = "dotNetRendereCheck"
        Me.dotNetRendereCheck.Size = New System.Drawing.Size(380, 17)
        Me.dotNetRendereCheck.TabIndex = 0
        Me.dotNetRendereCheck.Text = "Usar el aspecto sencillo de .NET en los menús (al reiniciar)"
        Me.dotNetRendereCheck.UseVisualStyleBackColor = True
        '
        'fontButton
        '
        Me.fontButton.Location = New System.Drawing.Point(9, 44)
        Me.fontButton.Name = "fontButton"
        Me.fontButton.Size = New System.Drawing.Size(160, 23)
        Me.fontButton.TabIndex = 1
        Me.fontButton.Text = "Cambiar fuente"
        Me.fontButton.UseVisualStyleBackColor = True
        '
        'fontLabel
        '
        Me.fontLabel.AutoSize = True
        Me.fontLabel.Location = New System.Drawing.Point(177, 49)
        Me.fontLabel.Name = "fontLabel"
        Me.fontLabel.Size = New System.Drawing.Size(80, 13)
        Me.fontLabel.TabIndex = 2
        Me.fontLabel.Text = "Predeterminada"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(6, 86)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(235, 13)
        Me.Label17.TabIndex = 3
        Me.Label17.Text = "Colores de las filas de la lista de torrents:"
        '
        'TSColorButton
        '
        Me.TSColorButton.Location = New System.Drawing.Point(9, 104)
        Me.TSColorButton.Name = "TSColorButton"
        Me.TSColorButton.Size = New System.Drawing.Size(160, 23)
        Me.TSColorButton.TabIndex = 4
        Me.TSColorButton.Text = "Color de filtro"
        Me.TSColorButton.UseVisualStyleBackColor = True
        '
        'TSColorPanel
        '
        Me.TSColorPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TSColorPanel.Location = New System.Drawing.Point(177, 104)
        Me.TSColorPanel.Name = "TSColorPanel"
        Me.TSColorPanel.Size = New System.Drawing.Size(40, 23)
        Me.TSColorPanel.TabIndex = 5
        '
        'HBColorButton
        '
        Me.HBColorButton.Location = New System.Drawing.Point(9, 133)
        Me.HBColorButton.Name = "HBColorButton"
        Me.HBColorButton.Size = New System.Drawing.Size(160, 23)
        Me.HBColorButton.TabIndex = 6
        Me.HBColorButton.Text = "Color de filtro y etiqueta"
        Me.HBColorButton.UseVisualStyleBackColor = True
        '
        'HBColorPanel
        '
        Me.HBColorPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HBColorPanel.Location = New System.Drawing.Point(177, 133)
        Me.HBColorPanel.Name = "HBColorPanel"
        Me.HBColorPanel.Size = New System.Drawing.Size(40, 23)
        Me.HBColorPanel.TabIndex = 7
        '
        'HLColorButton
        '
        Me.HLColorButton.Location = New System.Drawing.Point(9, 162)
        Me.HLColorButton.Name = "HLColorButton"
        Me.HLColorButton.Size = New System.Drawing.Size(160, 23)
        Me.HLColorButton.TabIndex = 8
        Me.HLColorButton.Text = "Color de etiqueta"
        Me.HLColorButton.UseVisualStyleBackColor = True
        '
        'HLColorPanel
        '
        Me.HLColorPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HLColorPanel.Location = New System.Drawing.Point(177, 162)
        Me.HLColorPanel.Name = "HLColorPanel"
        Me.HLColorPanel.Size = New System.Drawing.Size(40, 23)
        Me.HLColorPanel.TabIndex = 9
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(6, 196)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(415, 45)
        Me.Label18.TabIndex = 10
        Me.Label18.Text = "Filtro: filas del filtro elegido. Etiqueta: filas de la etiqueta elegida. Filtro y etiqueta: filas que cumplen los dos."
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.TLSBox)
        Me.TabPage5.Controls.Add(Me.Label19)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(432, 274)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Etiquetas"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(6, 8)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(395, 13)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "Etiqueta automática por tracker, una por línea con la forma tracker|etiqueta:"
        '
        'TLSBox
        '
        Me.TLSBox.AcceptsReturn = True
        Me.TLSBox.Location = New System.Drawing.Point(9, 26)
        Me.TLSBox.Multiline = True
        Me.TLSBox.Name = "TLSBox"
        Me.TLSBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TLSBox.Size = New System.Drawing.Size(414, 240)
        Me.TLSBox.TabIndex = 1
        Me.TLSBox.WordWrap = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(296, 320)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Aceptar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Location = New System.Drawing.Point(377, 320)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Cancelar"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'FontDialog1
        '
        Me.FontDialog1.ShowEffects = False
        '
        'ColorDialog1
        '
        Me.ColorDialog1.FullOpen = True
        '
        'settings
        '
        Me.AcceptButton = Me.Button1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button2
        Me.ClientSize = New System.Drawing.Size(464, 355)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "settings"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Preferencias"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        CType(Me.portNum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MaxUPNum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MaxDLNum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MaxConsNum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MaxHOConNum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.maxActiveNum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TMaxConsNum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TMaxDLNum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TMaxUPNum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TUploadSlotsNum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents savePathBox As System.Windows.Forms.TextBox
    Friend WithEvents savePathButton As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents savemagnetinBox As System.Windows.Forms.TextBox
    Friend WithEvents savemagnetinButton As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents loadtorrentfromBox As System.Windows.Forms.TextBox
    Friend WithEvents loadtorrentfromButton As System.Windows.Forms.Button
    Friend WithEvents autoStartCheck As System.Windows.Forms.CheckBox
    Friend WithEvents minimizeappCheck As System.Windows.Forms.CheckBox
    Friend WithEvents confirmRemovalCheck As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents portNum As System.Windows.Forms.NumericUpDown
    Friend WithEvents RandomPortCheck As System.Windows.Forms.CheckBox
    Friend WithEvents PreferEncrCheck As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents MaxUPNum As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents MaxDLNum As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents MaxConsNum As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents MaxHOConNum As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents maxActiveNum As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TMaxConsNum As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TMaxDLNum As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TMaxUPNum As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TUploadSlotsNum As System.Windows.Forms.NumericUpDown
    Friend WithEvents TUsePexCheck As System.Windows.Forms.CheckBox
    Friend WithEvents TUseDHTCheck As System.Windows.Forms.CheckBox
    Friend WithEvents TInitialSeedCheck As System.Windows.Forms.CheckBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents dotNetRendereCheck As System.Windows.Forms.CheckBox
    Friend WithEvents fontButton As System.Windows.Forms.Button
    Friend WithEvents fontLabel As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TSColorButton As System.Windows.Forms.Button
    Friend WithEvents TSColorPanel As System.Windows.Forms.Panel
    Friend WithEvents HBColorButton As System.Windows.Forms.Button
    Friend WithEvents HBColorPanel As System.Windows.Forms.Panel
    Friend WithEvents HLColorButton As System.Windows.Forms.Button
    Friend WithEvents HLColorPanel As System.Windows.Forms.Panel
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TLSBox As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
End Class
