<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class MessageForm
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
        Me.HeadingLabel = New System.Windows.Forms.Label
        Me.BodyLabel1 = New System.Windows.Forms.Label
        Me.BodyLabel2 = New System.Windows.Forms.Label
        Me.BodyLabel3 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'HeadingLabel
        '
        Me.HeadingLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeadingLabel.ForeColor = System.Drawing.Color.SteelBlue
        Me.HeadingLabel.Location = New System.Drawing.Point(12, 18)
        Me.HeadingLabel.Name = "Label1"
        Me.HeadingLabel.Size = New System.Drawing.Size(281, 41)
        Me.HeadingLabel.TabIndex = 0
        Me.HeadingLabel.Text = "Agenda de familias"
        Me.HeadingLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BodyLabel1
        '
        Me.BodyLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BodyLabel1.ForeColor = System.Drawing.Color.MediumBlue
        Me.BodyLabel1.Location = New System.Drawing.Point(22, 76)
        Me.BodyLabel1.Name = "lblTexto1"
        Me.BodyLabel1.Size = New System.Drawing.Size(271, 23)
        Me.BodyLabel1.TabIndex = 1
        '
        'BodyLabel2
        '
        Me.BodyLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BodyLabel2.ForeColor = System.Drawing.Color.MediumBlue
        Me.BodyLabel2.Location = New System.Drawing.Point(22, 99)
        Me.BodyLabel2.Name = "lblTexto2"
        Me.BodyLabel2.Size = New System.Drawing.Size(271, 23)
        Me.BodyLabel2.TabIndex = 2
        '
        'BodyLabel3
        '
        Me.BodyLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BodyLabel3.ForeColor = System.Drawing.Color.MediumBlue
        Me.BodyLabel3.Location = New System.Drawing.Point(22, 129)
        Me.BodyLabel3.Name = "lblTexto3"
        Me.BodyLabel3.Size = New System.Drawing.Size(271, 50)
        Me.BodyLabel3.TabIndex = 3
        '
        'frmNovedadesObrerenFamilia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.ClientSize = New System.Drawing.Size(305, 182)
        Me.ControlBox = False
        Me.Controls.Add(Me.BodyLabel3)
        Me.Controls.Add(Me.BodyLabel2)
        Me.Controls.Add(Me.BodyLabel1)
        Me.Controls.Add(Me.HeadingLabel)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNovedadesObrerenFamilia"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents HeadingLabel As System.Windows.Forms.Label
    Friend WithEvents BodyLabel1 As System.Windows.Forms.Label
    Friend WithEvents BodyLabel2 As System.Windows.Forms.Label
    Friend WithEvents BodyLabel3 As System.Windows.Forms.Label
End Class
