<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class NoticeForm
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
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.SubtitleLabel = New System.Windows.Forms.Label()
        Me.ParagraphLabel1 = New System.Windows.Forms.Label()
        Me.ParagraphLabel2 = New System.Windows.Forms.Label()
        Me.ParagraphLabel3 = New System.Windows.Forms.Label()
        Me.ParagraphLabel4 = New System.Windows.Forms.Label()
        Me.ParagraphLabel5 = New System.Windows.Forms.Label()
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.ValueLabel1 = New System.Windows.Forms.Label()
        Me.ValueLabel2 = New System.Windows.Forms.Label()
        Me.ValueLabel3 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'TitleLabel
        '
        Me.TitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.Location = New System.Drawing.Point(12, 22)
        Me.TitleLabel.Name = "Label1"
        Me.TitleLabel.Size = New System.Drawing.Size(397, 48)
        Me.TitleLabel.TabIndex = 0
        Me.TitleLabel.Text = "Novedades en la versión"
        '
        'SubtitleLabel
        '
        Me.SubtitleLabel.AutoSize = True
        Me.SubtitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SubtitleLabel.Location = New System.Drawing.Point(16, 74)
        Me.SubtitleLabel.Name = "Label2"
        Me.SubtitleLabel.Size = New System.Drawing.Size(357, 16)
        Me.SubtitleLabel.TabIndex = 1
        Me.SubtitleLabel.Text = "- Nueva interfaz de usuario basada en grupos de opciones."
        '
        'ParagraphLabel1
        '
        Me.ParagraphLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ParagraphLabel1.Location = New System.Drawing.Point(19, 103)
        Me.ParagraphLabel1.Name = "Label3"
        Me.ParagraphLabel1.Size = New System.Drawing.Size(423, 34)
        Me.ParagraphLabel1.TabIndex = 2
        Me.ParagraphLabel1.Text = "- Nuevo almacen de datos para datos compartidos (parámetros en red o en un disposi" & _
            "tivo portátil)."
        '
        'ParagraphLabel2
        '
        Me.ParagraphLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ParagraphLabel2.Location = New System.Drawing.Point(19, 137)
        Me.ParagraphLabel2.Name = "Label4"
        Me.ParagraphLabel2.Size = New System.Drawing.Size(423, 34)
        Me.ParagraphLabel2.TabIndex = 3
        Me.ParagraphLabel2.Text = "- Presentación en pantalla de agenda de individuos y familias con una nueva imagen" & _
            " y pie de foto."
        '
        'ParagraphLabel3
        '
        Me.ParagraphLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ParagraphLabel3.Location = New System.Drawing.Point(19, 193)
        Me.ParagraphLabel3.Name = "Label5"
        Me.ParagraphLabel3.Size = New System.Drawing.Size(423, 21)
        Me.ParagraphLabel3.TabIndex = 5
        Me.ParagraphLabel3.Text = "- Imperfecciones en diseño WPF."
        '
        'ParagraphLabel4
        '
        Me.ParagraphLabel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ParagraphLabel4.Location = New System.Drawing.Point(19, 172)
        Me.ParagraphLabel4.Name = "Label6"
        Me.ParagraphLabel4.Size = New System.Drawing.Size(423, 21)
        Me.ParagraphLabel4.TabIndex = 4
        Me.ParagraphLabel4.Text = "- Tiempos de respuesta mayores de lo normal."
        '
        'ParagraphLabel5
        '
        Me.ParagraphLabel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ParagraphLabel5.Location = New System.Drawing.Point(16, 214)
        Me.ParagraphLabel5.Name = "Label7"
        Me.ParagraphLabel5.Size = New System.Drawing.Size(423, 45)
        Me.ParagraphLabel5.TabIndex = 6
        Me.ParagraphLabel5.Text = "- Se han creado una serie de carpetas dentro de la carpeta de usuario para apoyar " & _
            "el rendimiento de la agenda (compartidas y no compartidas)."
        '
        'HelpButton
        '
        Me.HelpButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpButton.Location = New System.Drawing.Point(228, 353)
        Me.HelpButton.Name = "Button1"
        Me.HelpButton.Size = New System.Drawing.Size(75, 25)
        Me.HelpButton.TabIndex = 7
        Me.HelpButton.Text = "Ayuda"
        Me.HelpButton.UseVisualStyleBackColor = True
        '
        'OkButton
        '
        Me.OkButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OkButton.Location = New System.Drawing.Point(147, 353)
        Me.OkButton.Name = "Button2"
        Me.OkButton.Size = New System.Drawing.Size(75, 25)
        Me.OkButton.TabIndex = 8
        Me.OkButton.Text = "Aceptar"
        Me.OkButton.UseVisualStyleBackColor = True
        '
        'ValueLabel1
        '
        Me.ValueLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueLabel1.ForeColor = System.Drawing.Color.DarkBlue
        Me.ValueLabel1.Location = New System.Drawing.Point(19, 268)
        Me.ValueLabel1.Name = "Label8"
        Me.ValueLabel1.Size = New System.Drawing.Size(423, 21)
        Me.ValueLabel1.TabIndex = 9
        Me.ValueLabel1.Text = "- Varias guías de ayuda actualizadas."
        '
        'ValueLabel2
        '
        Me.ValueLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueLabel2.ForeColor = System.Drawing.Color.DarkBlue
        Me.ValueLabel2.Location = New System.Drawing.Point(19, 289)
        Me.ValueLabel2.Name = "Label9"
        Me.ValueLabel2.Size = New System.Drawing.Size(423, 21)
        Me.ValueLabel2.TabIndex = 10
        Me.ValueLabel2.Text = "- Mejoras en console de gestión."
        '
        'ValueLabel3
        '
        Me.ValueLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueLabel3.ForeColor = System.Drawing.Color.DarkBlue
        Me.ValueLabel3.Location = New System.Drawing.Point(19, 310)
        Me.ValueLabel3.Name = "Label10"
        Me.ValueLabel3.Size = New System.Drawing.Size(423, 40)
        Me.ValueLabel3.TabIndex = 11
        Me.ValueLabel3.Text = "- Nuevos ejemplos para la realización de informes a medida con Microsoft Excel y M" & _
            "icrosoft Access."
        '
        'frmNovedadesObreren
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(199, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(454, 396)
        Me.ControlBox = False
        Me.Controls.Add(Me.ValueLabel3)
        Me.Controls.Add(Me.ValueLabel2)
        Me.Controls.Add(Me.ValueLabel1)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.HelpButton)
        Me.Controls.Add(Me.ParagraphLabel5)
        Me.Controls.Add(Me.ParagraphLabel3)
        Me.Controls.Add(Me.ParagraphLabel4)
        Me.Controls.Add(Me.ParagraphLabel2)
        Me.Controls.Add(Me.ParagraphLabel1)
        Me.Controls.Add(Me.SubtitleLabel)
        Me.Controls.Add(Me.TitleLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNovedadesObreren"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents SubtitleLabel As System.Windows.Forms.Label
    Friend WithEvents ParagraphLabel1 As System.Windows.Forms.Label
    Friend WithEvents ParagraphLabel2 As System.Windows.Forms.Label
    Friend WithEvents ParagraphLabel3 As System.Windows.Forms.Label
    Friend WithEvents ParagraphLabel4 As System.Windows.Forms.Label
    Friend WithEvents ParagraphLabel5 As System.Windows.Forms.Label
    Friend Shadows WithEvents HelpButton As System.Windows.Forms.Button
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents ValueLabel1 As System.Windows.Forms.Label
    Friend WithEvents ValueLabel2 As System.Windows.Forms.Label
    Friend WithEvents ValueLabel3 As System.Windows.Forms.Label
End Class
