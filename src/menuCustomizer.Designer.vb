<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class menuCustomizer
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
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.UpButton = New System.Windows.Forms.Button()
        Me.DownButton = New System.Windows.Forms.Button()
        Me.AddSeparatorButton = New System.Windows.Forms.Button()
        Me.RemoveSeparatorButton = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.IntegralHeight = False
        Me.ListBox1.Location = New System.Drawing.Point(12, 12)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(180, 206)
        Me.ListBox1.TabIndex = 0
        '
        'UpButton
        '
        Me.UpButton.Location = New System.Drawing.Point(200, 12)
        Me.UpButton.Name = "UpButton"
        Me.UpButton.Size = New System.Drawing.Size(118, 23)
        Me.UpButton.TabIndex = 1
        Me.UpButton.Text = "Subir"
        Me.UpButton.UseVisualStyleBackColor = True
        '
        'DownButton
        '
        Me.DownButton.Location = New System.Drawing.Point(200, 41)
        Me.DownButton.Name = "DownButton"
        Me.DownButton.Size = New System.Drawing.Size(118, 23)
        Me.DownButton.TabIndex = 2
        Me.DownButton.Text = "Bajar"
        Me.DownButton.UseVisualStyleBackColor = True
        '
        'AddSeparatorButton
        '
        Me.AddSeparatorButton.Location = New System.Drawing.Point(200, 82)
        Me.AddSeparatorButton.Name = "AddSeparatorButton"
        Me.AddSeparatorButton.Size = New System.Drawing.Size(118, 23)
        Me.AddSeparatorButton.TabIndex = 3
        Me.AddSeparatorButton.Text = "Añadir separador"
        Me.AddSeparatorButton.UseVisualStyleBackColor = True
        '
        'RemoveSeparatorButton
        '
        Me.RemoveSeparatorButton.Location = New System.Drawing.Point(200, 111)
        Me.RemoveSeparatorButton.Name = "RemoveSeparatorButton"
        Me.RemoveSeparatorButton.Size = New System.Drawing.Size(118, 23)
        Me.RemoveSeparatorButton.TabIndex = 4
        Me.RemoveSeparatorButton.Text = "Quitar separador"
        Me.RemoveSeparatorButton.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(162, 228)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "Aceptar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Location = New System.Drawing.Point(243, 228)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 6
        Me.Button2.Text = "Cancelar"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'menuCustomizer
        '
        Me.AcceptButton = Me.Button1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button2
        Me.ClientSize = New System.Drawing.Size(330, 263)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.RemoveSeparatorButton)
        Me.Controls.Add(Me.AddSeparatorButton)
        Me.Controls.Add(Me.DownButton)
        Me.Controls.Add(Me.UpButton)
        Me.Controls.Add(Me.ListBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "menuCustomizer"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Personalizar la barra de herramientas"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents UpButton As System.Windows.Forms.Button
    Friend WithEvents DownButton As System.Windows.Forms.Button
    Friend WithEvents AddSeparatorButton As System.Windows.Forms.Button
    Friend WithEvents RemoveSeparatorButton As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
