<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TorrentSettingsEditor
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.maxUploadSlots = New System.Windows.Forms.TextBox()
        Me.MaxUP = New System.Windows.Forms.TextBox()
        Me.MaxDL = New System.Windows.Forms.TextBox()
        Me.MaximumConnections = New System.Windows.Forms.TextBox()
        Me.pex = New System.Windows.Forms.CheckBox()
        Me.initseed = New System.Windows.Forms.CheckBox()
        Me.dht = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Huecos de subida:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(170, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Velocidad máx. de subida (KB/s):"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(182, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Velocidad máx. de descarga (KB/s):"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 93)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(107, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Conexiones máximas:"
        '
        'maxUploadSlots
        '
        Me.maxUploadSlots.Location = New System.Drawing.Point(208, 12)
        Me.maxUploadSlots.Name = "maxUploadSlots"
        Me.maxUploadSlots.Size = New System.Drawing.Size(80, 20)
        Me.maxUploadSlots.TabIndex = 1
        '
        'MaxUP
        '
        Me.MaxUP.Location = New System.Drawing.Point(208, 38)
        Me.MaxUP.Name = "MaxUP"
        Me.MaxUP.Size = New System.Drawing.Size(80, 20)
        Me.MaxUP.TabIndex = 3
        '
        'MaxDL
        '
        Me.MaxDL.Location = New System.Drawing.Point(208, 64)
        Me.MaxDL.Name = "MaxDL"
        Me.MaxDL.Size = New System.Drawing.Size(80, 20)
        Me.MaxDL.TabIndex = 5
        '
        'MaximumConnections
        '
        Me.MaximumConnections.Location = New System.Drawing.Point(208, 90)
        Me.MaximumConnections.Name = "MaximumConnections"
        Me.MaximumConnections.Size = New System.Drawing.Size(80, 20)
        Me.MaximumConnections.TabIndex = 7
        '
        'pex
        '
        Me.pex.AutoSize = True
        Me.pex.Location = New System.Drawing.Point(15, 122)
        Me.pex.Name = "pex"
        Me.pex.Size = New System.Drawing.Size(160, 17)
        Me.pex.TabIndex = 8
        Me.pex.Text = "Intercambio de pares (PEX)"
        Me.pex.UseVisualStyleBackColor = True
        '
        'initseed
        '
        Me.initseed.AutoSize = True
        Me.initseed.Location = New System.Drawing.Point(15, 145)
        Me.initseed.Name = "initseed"
        Me.initseed.Size = New System.Drawing.Size(96, 17)
        Me.initseed.TabIndex = 9
        Me.initseed.Text = "Siembra inicial"
        Me.initseed.UseVisualStyleBackColor = True
        '
        'dht
        '
        Me.dht.AutoSize = True
        Me.dht.Location = New System.Drawing.Point(15, 168)
        Me.dht.Name = "dht"
        Me.dht.Size = New System.Drawing.Size(71, 17)
        Me.dht.TabIndex = 10
        Me.dht.Text = "Usar DHT"
        Me.dht.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(132, 197)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 11
        Me.Button1.Text = "Aceptar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Location = New System.Drawing.Point(213, 197)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 12
        Me.Button2.Text = "Cancelar"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TorrentSettingsEditor
        '
        Me.AcceptButton = Me.Button1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button2
        Me.ClientSize = New System.Drawing.Size(300, 232)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.dht)
        Me.Controls.Add(Me.initseed)
        Me.Controls.Add(Me.pex)
        Me.Controls.Add(Me.MaximumConnections)
        Me.Controls.Add(Me.MaxDL)
        Me.Controls.Add(Me.MaxUP)
        Me.Controls.Add(Me.maxUploadSlots)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TorrentSettingsEditor"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Opciones del torrent"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents maxUploadSlots As System.Windows.Forms.TextBox
    Friend WithEvents MaxUP As System.Windows.Forms.TextBox
    Friend WithEvents MaxDL As System.Windows.Forms.TextBox
    Friend WithEvents MaximumConnections As System.Windows.Forms.TextBox
    Friend WithEvents pex As System.Windows.Forms.CheckBox
    Friend WithEvents initseed As System.Windows.Forms.CheckBox
    Friend WithEvents dht As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
