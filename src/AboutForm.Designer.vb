<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AboutForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AboutForm))
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.VersionLabel = New System.Windows.Forms.Label()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.BodyLabel = New System.Windows.Forms.Label()
        Me.LicenseeLabel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.TitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.ForeColor = System.Drawing.Color.SlateGray
        Me.TitleLabel.Location = New System.Drawing.Point(4, 4)
        Me.TitleLabel.Name = "Label1"
        Me.TitleLabel.Size = New System.Drawing.Size(373, 43)
        Me.TitleLabel.TabIndex = 0
        Me.TitleLabel.Text = "Agenda de Vencimientos "
        '
        'Label2
        '
        Me.DescriptionLabel.AutoSize = True
        Me.DescriptionLabel.Font = New System.Drawing.Font("Tempus Sans ITC", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DescriptionLabel.ForeColor = System.Drawing.Color.DimGray
        Me.DescriptionLabel.Location = New System.Drawing.Point(12, 47)
        Me.DescriptionLabel.Name = "Label2"
        Me.DescriptionLabel.Size = New System.Drawing.Size(189, 16)
        Me.DescriptionLabel.TabIndex = 1
        Me.DescriptionLabel.Text = "Pedro Martín Ruiz"
        '
        'Label3
        '
        Me.VersionLabel.AutoSize = True
        Me.VersionLabel.Font = New System.Drawing.Font("Tempus Sans ITC", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VersionLabel.ForeColor = System.Drawing.Color.DimGray
        Me.VersionLabel.Location = New System.Drawing.Point(12, 63)
        Me.VersionLabel.Name = "Label3"
        Me.VersionLabel.Size = New System.Drawing.Size(59, 16)
        Me.VersionLabel.TabIndex = 2
        Me.VersionLabel.Text = "Versión:"
        '
        'Button1
        '
        Me.OkButton.Font = New System.Drawing.Font("Tempus Sans ITC", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OkButton.Location = New System.Drawing.Point(153, 191)
        Me.OkButton.Name = "Button1"
        Me.OkButton.Size = New System.Drawing.Size(75, 25)
        Me.OkButton.TabIndex = 3
        Me.OkButton.Text = "Aceptar"
        Me.OkButton.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.BodyLabel.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BodyLabel.Location = New System.Drawing.Point(12, 115)
        Me.BodyLabel.Name = "Label4"
        Me.BodyLabel.Size = New System.Drawing.Size(354, 73)
        Me.BodyLabel.TabIndex = 4
        Me.BodyLabel.Text = "Para mayor información respecto al Agenda de Vencimientos póngase en contacto con" & _
            " Consultora Ejemplo S.L. en el correo soporte@consultora.example"
        Me.BodyLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label5
        '
        Me.LicenseeLabel.AutoSize = True
        Me.LicenseeLabel.Font = New System.Drawing.Font("Tempus Sans ITC", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LicenseeLabel.ForeColor = System.Drawing.Color.DimGray
        Me.LicenseeLabel.Location = New System.Drawing.Point(12, 79)
        Me.LicenseeLabel.Name = "Label5"
        Me.LicenseeLabel.Size = New System.Drawing.Size(0, 16)
        Me.LicenseeLabel.TabIndex = 5
        '
        'Acerca_de
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(381, 238)
        Me.Controls.Add(Me.LicenseeLabel)
        Me.Controls.Add(Me.BodyLabel)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.VersionLabel)
        Me.Controls.Add(Me.DescriptionLabel)
        Me.Controls.Add(Me.TitleLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("ßh.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Acerca_de"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Agenda de Vencimientos "
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents DescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents VersionLabel As System.Windows.Forms.Label
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents BodyLabel As System.Windows.Forms.Label
    Friend WithEvents LicenseeLabel As System.Windows.Forms.Label
End Class
