<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ActivationForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ActivationForm))
        Me.AcceptButton = New System.Windows.Forms.Button()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.NameLabel = New System.Windows.Forms.Label()
        Me.NameTextBox = New System.Windows.Forms.TextBox()
        Me.Block1TextBox = New System.Windows.Forms.TextBox()
        Me.Block2TextBox = New System.Windows.Forms.TextBox()
        Me.Block3TextBox = New System.Windows.Forms.TextBox()
        Me.Block4TextBox = New System.Windows.Forms.TextBox()
        Me.BlockHeaderLabel = New System.Windows.Forms.Label()
        Me.BlockFooterLabel = New System.Windows.Forms.Label()
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.PasteButton = New System.Windows.Forms.Button()
        Me.PasteAllButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'AcceptButton
        '
        Me.AcceptButton.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AcceptButton.Location = New System.Drawing.Point(97, 212)
        Me.AcceptButton.Name = "btnAceptar"
        Me.AcceptButton.Size = New System.Drawing.Size(75, 25)
        Me.AcceptButton.TabIndex = 5
        Me.AcceptButton.Text = "Aceptar"
        Me.AcceptButton.UseVisualStyleBackColor = True
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.Font = New System.Drawing.Font("Verdana", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.ForeColor = System.Drawing.Color.DarkSlateBlue
        Me.TitleLabel.Location = New System.Drawing.Point(44, 25)
        Me.TitleLabel.Name = "Label1"
        Me.TitleLabel.Size = New System.Drawing.Size(251, 37)
        Me.TitleLabel.TabIndex = 1
        Me.TitleLabel.Text = "Registrar Agenda"
        '
        'NameLabel
        '
        Me.NameLabel.AutoSize = True
        Me.NameLabel.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameLabel.Location = New System.Drawing.Point(48, 81)
        Me.NameLabel.Name = "Label2"
        Me.NameLabel.Size = New System.Drawing.Size(215, 16)
        Me.NameLabel.TabIndex = 2
        Me.NameLabel.Text = "Introduzca los datos de su agenda:"
        '
        'NameTextBox
        '
        Me.NameTextBox.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameTextBox.Location = New System.Drawing.Point(97, 111)
        Me.NameTextBox.Name = "txtNombre"
        Me.NameTextBox.Size = New System.Drawing.Size(246, 21)
        Me.NameTextBox.TabIndex = 0
        '
        'Block1TextBox
        '
        Me.Block1TextBox.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Block1TextBox.Location = New System.Drawing.Point(97, 138)
        Me.Block1TextBox.MaxLength = 5
        Me.Block1TextBox.Name = "txtBq1"
        Me.Block1TextBox.Size = New System.Drawing.Size(57, 21)
        Me.Block1TextBox.TabIndex = 1
        '
        'Block2TextBox
        '
        Me.Block2TextBox.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Block2TextBox.Location = New System.Drawing.Point(160, 138)
        Me.Block2TextBox.MaxLength = 5
        Me.Block2TextBox.Name = "txtBq2"
        Me.Block2TextBox.Size = New System.Drawing.Size(57, 21)
        Me.Block2TextBox.TabIndex = 2
        '
        'Block3TextBox
        '
        Me.Block3TextBox.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Block3TextBox.Location = New System.Drawing.Point(223, 138)
        Me.Block3TextBox.MaxLength = 5
        Me.Block3TextBox.Name = "txtBq3"
        Me.Block3TextBox.Size = New System.Drawing.Size(57, 21)
        Me.Block3TextBox.TabIndex = 3
        '
        'Block4TextBox
        '
        Me.Block4TextBox.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Block4TextBox.Location = New System.Drawing.Point(286, 138)
        Me.Block4TextBox.MaxLength = 5
        Me.Block4TextBox.Name = "txtBq4"
        Me.Block4TextBox.Size = New System.Drawing.Size(57, 21)
        Me.Block4TextBox.TabIndex = 4
        '
        'BlockHeaderLabel
        '
        Me.BlockHeaderLabel.AutoSize = True
        Me.BlockHeaderLabel.Location = New System.Drawing.Point(48, 116)
        Me.BlockHeaderLabel.Name = "Label3"
        Me.BlockHeaderLabel.Size = New System.Drawing.Size(43, 13)
        Me.BlockHeaderLabel.TabIndex = 8
        Me.BlockHeaderLabel.Text = "Nombre"
        '
        'BlockFooterLabel
        '
        Me.BlockFooterLabel.AutoSize = True
        Me.BlockFooterLabel.Location = New System.Drawing.Point(48, 143)
        Me.BlockFooterLabel.Name = "Label4"
        Me.BlockFooterLabel.Size = New System.Drawing.Size(34, 13)
        Me.BlockFooterLabel.TabIndex = 9
        Me.BlockFooterLabel.Text = "Llave"
        '
        'HelpButton
        '
        Me.HelpButton.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpButton.Location = New System.Drawing.Point(178, 212)
        Me.HelpButton.Name = "btnAyuda"
        Me.HelpButton.Size = New System.Drawing.Size(75, 25)
        Me.HelpButton.TabIndex = 6
        Me.HelpButton.Text = "Ayuda"
        Me.HelpButton.UseVisualStyleBackColor = True
        '
        'CancelButton
        '
        Me.CancelButton.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton.Location = New System.Drawing.Point(259, 212)
        Me.CancelButton.Name = "btnCancelar"
        Me.CancelButton.Size = New System.Drawing.Size(75, 25)
        Me.CancelButton.TabIndex = 7
        Me.CancelButton.Text = "Cancelar"
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'PasteButton
        '
        Me.PasteButton.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.PasteButton.Location = New System.Drawing.Point(349, 111)
        Me.PasteButton.Name = "Button1"
        Me.PasteButton.Size = New System.Drawing.Size(35, 23)
        Me.PasteButton.TabIndex = 8
        Me.PasteButton.UseVisualStyleBackColor = True
        '
        'PasteAllButton
        '
        Me.PasteAllButton.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.PasteAllButton.Location = New System.Drawing.Point(349, 137)
        Me.PasteAllButton.Name = "Button2"
        Me.PasteAllButton.Size = New System.Drawing.Size(35, 23)
        Me.PasteAllButton.TabIndex = 9
        Me.PasteAllButton.UseVisualStyleBackColor = True
        '
        'ActivationForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(418, 262)
        Me.Controls.Add(Me.PasteAllButton)
        Me.Controls.Add(Me.PasteButton)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.HelpButton)
        Me.Controls.Add(Me.BlockFooterLabel)
        Me.Controls.Add(Me.BlockHeaderLabel)
        Me.Controls.Add(Me.Block4TextBox)
        Me.Controls.Add(Me.Block3TextBox)
        Me.Controls.Add(Me.Block2TextBox)
        Me.Controls.Add(Me.Block1TextBox)
        Me.Controls.Add(Me.NameTextBox)
        Me.Controls.Add(Me.NameLabel)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.AcceptButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "ActivationForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registrar"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend Shadows WithEvents AcceptButton As System.Windows.Forms.Button
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents NameLabel As System.Windows.Forms.Label
    Friend WithEvents NameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Block1TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Block2TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Block3TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Block4TextBox As System.Windows.Forms.TextBox
    Friend WithEvents BlockHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents BlockFooterLabel As System.Windows.Forms.Label
    Friend Shadows WithEvents HelpButton As System.Windows.Forms.Button
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents PasteButton As System.Windows.Forms.Button
    Friend WithEvents PasteAllButton As System.Windows.Forms.Button
End Class
