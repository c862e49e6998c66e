<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FontColorForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FontColorForm))
        Me.cboPrivado = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cboFuentes = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboNTexto = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblColor = New System.Windows.Forms.Label()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAyuda = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.btnColor = New System.Windows.Forms.Button()
        Me.cboGuardar = New System.Windows.Forms.ComboBox()
        Me.cbxAutoguardar = New System.Windows.Forms.CheckBox()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.chkAleatorio = New System.Windows.Forms.RadioButton()
        Me.chkFijo = New System.Windows.Forms.RadioButton()
        Me.SuspendLayout()
        '
        'cboPrivado
        '
        Me.cboPrivado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrivado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPrivado.FormattingEnabled = True
        Me.cboPrivado.Items.AddRange(New Object() {"ON", "OFF"})
        Me.cboPrivado.Location = New System.Drawing.Point(391, 176)
        Me.cboPrivado.Margin = New System.Windows.Forms.Padding(2)
        Me.cboPrivado.Name = "cboPrivado"
        Me.cboPrivado.Size = New System.Drawing.Size(54, 23)
        Me.cboPrivado.TabIndex = 6
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(11, 179)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(311, 16)
        Me.Label9.TabIndex = 47
        Me.Label9.Text = "&Marcar automáticamente citas recién creadas como privadas:"
        '
        'cboFuentes
        '
        Me.cboFuentes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFuentes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFuentes.FormattingEnabled = True
        Me.cboFuentes.Location = New System.Drawing.Point(290, 115)
        Me.cboFuentes.Margin = New System.Windows.Forms.Padding(2)
        Me.cboFuentes.Name = "cboFuentes"
        Me.cboFuentes.Size = New System.Drawing.Size(155, 23)
        Me.cboFuentes.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(11, 118)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(143, 16)
        Me.Label2.TabIndex = 45
        Me.Label2.Text = "&Fuente del calendario:"
        '
        'cboNTexto
        '
        Me.cboNTexto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboNTexto.FormattingEnabled = True
        Me.cboNTexto.Items.AddRange(New Object() {"Ninguno", "Iniciales", "12", "Apellidos", "Año de nacimiento", "Nombre completo", "Apellidos, Nombre"})
        Me.cboNTexto.Location = New System.Drawing.Point(391, 146)
        Me.cboNTexto.Margin = New System.Windows.Forms.Padding(2)
        Me.cboNTexto.Name = "cboNTexto"
        Me.cboNTexto.Size = New System.Drawing.Size(54, 23)
        Me.cboNTexto.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(11, 149)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(200, 16)
        Me.Label7.TabIndex = 43
        Me.Label7.Text = "&Nombre de contactos en vistas:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(11, 40)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(156, 16)
        Me.Label1.TabIndex = 49
        Me.Label1.Text = "&Color de ventana Mensual:"
        '
        'lblColor
        '
        Me.lblColor.BackColor = System.Drawing.SystemColors.Control
        Me.lblColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColor.Location = New System.Drawing.Point(362, 79)
        Me.lblColor.Name = "lblColor"
        Me.lblColor.Size = New System.Drawing.Size(41, 23)
        Me.lblColor.TabIndex = 2
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.Location = New System.Drawing.Point(269, 283)
        Me.btnCancelar.Margin = New System.Windows.Forms.Padding(2)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(74, 25)
        Me.btnCancelar.TabIndex = 10
        Me.btnCancelar.Text = "Cance&lar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAyuda
        '
        Me.btnAyuda.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAyuda.Location = New System.Drawing.Point(191, 283)
        Me.btnAyuda.Margin = New System.Windows.Forms.Padding(2)
        Me.btnAyuda.Name = "btnAyuda"
        Me.btnAyuda.Size = New System.Drawing.Size(74, 25)
        Me.btnAyuda.TabIndex = 9
        Me.btnAyuda.Text = "&Ayuda"
        Me.btnAyuda.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.Location = New System.Drawing.Point(112, 283)
        Me.btnAceptar.Margin = New System.Windows.Forms.Padding(2)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(74, 25)
        Me.btnAceptar.TabIndex = 8
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'btnColor
        '
        Me.btnColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnColor.Location = New System.Drawing.Point(408, 79)
        Me.btnColor.Margin = New System.Windows.Forms.Padding(2)
        Me.btnColor.Name = "btnColor"
        Me.btnColor.Size = New System.Drawing.Size(37, 24)
        Me.btnColor.TabIndex = 3
        Me.btnColor.Text = "..."
        Me.btnColor.UseVisualStyleBackColor = True
        '
        'cboGuardar
        '
        Me.cboGuardar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGuardar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboGuardar.FormattingEnabled = True
        Me.cboGuardar.Items.AddRange(New Object() {"ON", "Cada 15 minutos", "Cada 30 minutos", "Cada hora", "12", "Al salir del programa", "Nunca"})
        Me.cboGuardar.Location = New System.Drawing.Point(391, 206)
        Me.cboGuardar.Margin = New System.Windows.Forms.Padding(2)
        Me.cboGuardar.Name = "cboGuardar"
        Me.cboGuardar.Size = New System.Drawing.Size(54, 23)
        Me.cboGuardar.TabIndex = 7
        '
        'cbxAutoguardar
        '
        Me.cbxAutoguardar.AutoSize = True
        Me.cbxAutoguardar.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxAutoguardar.Location = New System.Drawing.Point(14, 211)
        Me.cbxAutoguardar.Name = "cbxAutoguardar"
        Me.cbxAutoguardar.Size = New System.Drawing.Size(338, 20)
        Me.cbxAutoguardar.TabIndex = 57
        Me.cbxAutoguardar.Text = "Autoguardar la &Agenda con frecuencia de tiempo de:"
        Me.cbxAutoguardar.UseVisualStyleBackColor = True
        '
        'chkAleatorio
        '
        Me.chkAleatorio.AutoSize = True
        Me.chkAleatorio.Checked = True
        Me.chkAleatorio.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAleatorio.Location = New System.Drawing.Point(114, 59)
        Me.chkAleatorio.Name = "chkAleatorio"
        Me.chkAleatorio.Size = New System.Drawing.Size(73, 19)
        Me.chkAleatorio.TabIndex = 0
        Me.chkAleatorio.TabStop = True
        Me.chkAleatorio.Text = "Aleatorio"
        Me.chkAleatorio.UseVisualStyleBackColor = True
        '
        'chkFijo
        '
        Me.chkFijo.AutoSize = True
        Me.chkFijo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFijo.Location = New System.Drawing.Point(114, 84)
        Me.chkFijo.Name = "chkFijo"
        Me.chkFijo.Size = New System.Drawing.Size(159, 19)
        Me.chkFijo.TabIndex = 1
        Me.chkFijo.Text = "&Fijo, marcar con el color de:"
        Me.chkFijo.UseVisualStyleBackColor = True
        '
        'FontColorForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(460, 350)
        Me.Controls.Add(Me.chkFijo)
        Me.Controls.Add(Me.chkAleatorio)
        Me.Controls.Add(Me.cbxAutoguardar)
        Me.Controls.Add(Me.cboGuardar)
        Me.Controls.Add(Me.btnColor)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAyuda)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.lblColor)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboPrivado)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cboFuentes)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboNTexto)
        Me.Controls.Add(Me.Label7)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FontColorForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Preferencias de AgendaObreren"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboPrivado As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cboFuentes As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboNTexto As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblColor As System.Windows.Forms.Label
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAyuda As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnColor As System.Windows.Forms.Button
    Friend WithEvents cboGuardar As System.Windows.Forms.ComboBox
    Friend WithEvents cbxAutoguardar As System.Windows.Forms.CheckBox
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents chkAleatorio As System.Windows.Forms.RadioButton
    Friend WithEvents chkFijo As System.Windows.Forms.RadioButton
End Class
