<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ClockForm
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
        Me.dt = New System.Windows.Forms.DateTimePicker
        Me.OkButton = New System.Windows.Forms.Button
        Me.CancelDialogButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'dt
        '
        Me.dt.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.dt.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dt.Location = New System.Drawing.Point(12, 12)
        Me.dt.Size = New System.Drawing.Size(260, 20)
        Me.dt.Name = "dt"
        Me.dt.TabIndex = 0
        '
        'OkButton
        '
        Me.OkButton.Location = New System.Drawing.Point(110, 64)
        Me.OkButton.Size = New System.Drawing.Size(75, 25)
        Me.OkButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OkButton.Text = "Aceptar"
        Me.OkButton.UseVisualStyleBackColor = True
        Me.OkButton.Name = "OkButton"
        Me.OkButton.TabIndex = 1
        '
        'CancelDialogButton
        '
        Me.CancelDialogButton.Location = New System.Drawing.Point(197, 64)
        Me.CancelDialogButton.Size = New System.Drawing.Size(75, 25)
        Me.CancelDialogButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelDialogButton.Text = "Cancelar"
        Me.CancelDialogButton.UseVisualStyleBackColor = True
        Me.CancelDialogButton.Name = "CancelDialogButton"
        Me.CancelDialogButton.TabIndex = 2
        '
        'ClockForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AcceptButton = Me.OkButton
        Me.CancelButton = Me.CancelDialogButton
        Me.ClientSize = New System.Drawing.Size(284, 101)
        Me.Controls.Add(Me.CancelDialogButton)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.dt)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ClockForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Reloj"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dt As System.Windows.Forms.DateTimePicker
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents CancelDialogButton As System.Windows.Forms.Button
End Class
