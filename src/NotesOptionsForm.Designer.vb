<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NotesOptionsForm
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
        Me.TextModeCheck = New System.Windows.Forms.CheckBox
        Me.FollowModeCheck = New System.Windows.Forms.CheckBox
        Me.FontButton = New System.Windows.Forms.Button
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.OkButton = New System.Windows.Forms.Button
        Me.CancelDialogButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'TextModeCheck
        '
        Me.TextModeCheck.AutoSize = True
        Me.TextModeCheck.Location = New System.Drawing.Point(12, 12)
        Me.TextModeCheck.Size = New System.Drawing.Size(80, 17)
        Me.TextModeCheck.Text = "Modo texto"
        Me.TextModeCheck.UseVisualStyleBackColor = True
        Me.TextModeCheck.Name = "TextModeCheck"
        Me.TextModeCheck.TabIndex = 0
        '
        'FollowModeCheck
        '
        Me.FollowModeCheck.AutoSize = True
        Me.FollowModeCheck.Location = New System.Drawing.Point(12, 35)
        Me.FollowModeCheck.Size = New System.Drawing.Size(110, 17)
        Me.FollowModeCheck.Text = "Modo seguimiento"
        Me.FollowModeCheck.UseVisualStyleBackColor = True
        Me.FollowModeCheck.Name = "FollowModeCheck"
        Me.FollowModeCheck.TabIndex = 1
        '
        'FontButton
        '
        Me.FontButton.Location = New System.Drawing.Point(12, 58)
        Me.FontButton.Size = New System.Drawing.Size(75, 25)
        Me.FontButton.Text = "Letra..."
        Me.FontButton.UseVisualStyleBackColor = True
        Me.FontButton.Name = "FontButton"
        Me.FontButton.TabIndex = 2
        '
        'FontDialog1
        '
        '
        'OkButton
        '
        Me.OkButton.Location = New System.Drawing.Point(110, 104)
        Me.OkButton.Size = New System.Drawing.Size(75, 25)
        Me.OkButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OkButton.Text = "Aceptar"
        Me.OkButton.UseVisualStyleBackColor = True
        Me.OkButton.Name = "OkButton"
        Me.OkButton.TabIndex = 3
        '
        'CancelDialogButton
        '
        Me.CancelDialogButton.Location = New System.Drawing.Point(197, 104)
        Me.CancelDialogButton.Size = New System.Drawing.Size(75, 25)
        Me.CancelDialogButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelDialogButton.Text = "Cancelar"
        Me.CancelDialogButton.UseVisualStyleBackColor = True
        Me.CancelDialogButton.Name = "CancelDialogButton"
        Me.CancelDialogButton.TabIndex = 4
        '
        'NotesOptionsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AcceptButton = Me.OkButton
        Me.CancelButton = Me.CancelDialogButton
        Me.ClientSize = New System.Drawing.Size(284, 141)
        Me.Controls.Add(Me.CancelDialogButton)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.FontButton)
        Me.Controls.Add(Me.FollowModeCheck)
        Me.Controls.Add(Me.TextModeCheck)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "bg_NotasList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Opciones"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextModeCheck As System.Windows.Forms.CheckBox
    Friend WithEvents FollowModeCheck As System.Windows.Forms.CheckBox
    Friend WithEvents FontButton As System.Windows.Forms.Button
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents CancelDialogButton As System.Windows.Forms.Button
End Class
