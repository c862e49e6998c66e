<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LicenseForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LicenseForm))
        Me.TitleLabel = New System.Windows.Forms.Label
        Me.LicenseText = New System.Windows.Forms.TextBox
        Me.AcceptRadio = New System.Windows.Forms.RadioButton
        Me.DeclineRadio = New System.Windows.Forms.RadioButton
        Me.ContinueButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'TitleLabel
        '
        Me.TitleLabel.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.Location = New System.Drawing.Point(26, 13)
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.Size = New System.Drawing.Size(347, 44)
        Me.TitleLabel.TabIndex = 0
        Me.TitleLabel.Text = "Introducir Texto"
        Me.TitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LicenseText
        '
        Me.LicenseText.Location = New System.Drawing.Point(23, 61)
        Me.LicenseText.Multiline = True
        Me.LicenseText.Name = "LicenseText"
        Me.LicenseText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.LicenseText.Size = New System.Drawing.Size(350, 333)
        Me.LicenseText.TabIndex = 4
        Me.LicenseText.Text = resources.GetString("txtCluf.Text")
        '
        'AcceptRadio
        '
        Me.AcceptRadio.AutoSize = True
        Me.AcceptRadio.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AcceptRadio.Location = New System.Drawing.Point(23, 415)
        Me.AcceptRadio.Name = "AcceptRadio"
        Me.AcceptRadio.Size = New System.Drawing.Size(62, 19)
        Me.AcceptRadio.TabIndex = 2
        Me.AcceptRadio.TabStop = True
        Me.AcceptRadio.Text = "Acepto"
        Me.AcceptRadio.UseVisualStyleBackColor = True
        '
        'DeclineRadio
        '
        Me.DeclineRadio.AutoSize = True
        Me.DeclineRadio.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeclineRadio.Location = New System.Drawing.Point(112, 415)
        Me.DeclineRadio.Name = "DeclineRadio"
        Me.DeclineRadio.Size = New System.Drawing.Size(81, 19)
        Me.DeclineRadio.TabIndex = 3
        Me.DeclineRadio.TabStop = True
        Me.DeclineRadio.Text = "No Acepto"
        Me.DeclineRadio.UseVisualStyleBackColor = True
        '
        'ContinueButton
        '
        Me.ContinueButton.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContinueButton.Location = New System.Drawing.Point(246, 412)
        Me.ContinueButton.Name = "ContinueButton"
        Me.ContinueButton.Size = New System.Drawing.Size(75, 25)
        Me.ContinueButton.TabIndex = 4
        Me.ContinueButton.Text = "Continuar"
        Me.ContinueButton.UseVisualStyleBackColor = True
        '
        'LicenseForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(399, 452)
        Me.ControlBox = False
        Me.Controls.Add(Me.ContinueButton)
        Me.Controls.Add(Me.DeclineRadio)
        Me.Controls.Add(Me.AcceptRadio)
        Me.Controls.Add(Me.LicenseText)
        Me.Controls.Add(Me.TitleLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "LicenseForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Texto de Exportación"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents LicenseText As System.Windows.Forms.TextBox
    Friend WithEvents AcceptRadio As System.Windows.Forms.RadioButton
    Friend WithEvents DeclineRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ContinueButton As System.Windows.Forms.Button
End Class
