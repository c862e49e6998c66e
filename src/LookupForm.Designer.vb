<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LookupForm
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
        Me.CodeLabel = New System.Windows.Forms.Label
        Me.txtCode = New System.Windows.Forms.TextBox
        Me.OkButton = New System.Windows.Forms.Button
        Me.CancelDialogButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'CodeLabel
        '
        Me.CodeLabel.AutoSize = True
        Me.CodeLabel.Location = New System.Drawing.Point(12, 15)
        Me.CodeLabel.Size = New System.Drawing.Size(43, 13)
        Me.CodeLabel.Text = "Código:"
        Me.CodeLabel.Name = "CodeLabel"
        Me.CodeLabel.TabIndex = 0
        '
        'txtCode
        '
        Me.txtCode.Location = New System.Drawing.Point(82, 12)
        Me.txtCode.Size = New System.Drawing.Size(190, 20)
        Me.txtCode.Name = "txtCode"
        Me.txtCode.TabIndex = 1
        '
        'OkButton
        '
        Me.OkButton.Location = New System.Drawing.Point(110, 64)
        Me.OkButton.Size = New System.Drawing.Size(75, 25)
        Me.OkButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OkButton.Text = "Aceptar"
        Me.OkButton.UseVisualStyleBackColor = True
        Me.OkButton.Name = "OkButton"
        Me.OkButton.TabIndex = 2
        '
        'CancelDialogButton
        '
        Me.CancelDialogButton.Location = New System.Drawing.Point(197, 64)
        Me.CancelDialogButton.Size = New System.Drawing.Size(75, 25)
        Me.CancelDialogButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelDialogButton.Text = "Cancelar"
        Me.CancelDialogButton.UseVisualStyleBackColor = True
        Me.CancelDialogButton.Name = "CancelDialogButton"
        Me.CancelDialogButton.TabIndex = 3
        '
        'LookupForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AcceptButton = Me.OkButton
        Me.CancelButton = Me.CancelDialogButton
        Me.ClientSize = New System.Drawing.Size(284, 101)
        Me.Controls.Add(Me.CancelDialogButton)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.txtCode)
        Me.Controls.Add(Me.CodeLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LookupForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Buscar"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CodeLabel As System.Windows.Forms.Label
    Friend WithEvents txtCode As System.Windows.Forms.TextBox
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents CancelDialogButton As System.Windows.Forms.Button
End Class
