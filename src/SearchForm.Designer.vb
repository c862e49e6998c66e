<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SearchForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SearchForm))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.optTodos = New System.Windows.Forms.RadioButton()
        Me.optParticulares = New System.Windows.Forms.RadioButton()
        Me.optEmpresas = New System.Windows.Forms.RadioButton()
        Me.cboGrupos = New System.Windows.Forms.ComboBox()
        Me.cboCampos = New System.Windows.Forms.ComboBox()
        Me.txtTexto = New System.Windows.Forms.TextBox()
        Me.btnSalir = New System.Windows.Forms.Button()
        Me.btnAyuda = New System.Windows.Forms.Button()
        Me.btnVer = New System.Windows.Forms.Button()
        Me.chbGrupo = New System.Windows.Forms.CheckBox()
        Me.chbCampo = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 9)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(144, 24)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Buscar Contactos"
        '
        'optTodos
        '
        Me.optTodos.AutoSize = True
        Me.optTodos.Checked = True
        Me.optTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTodos.Location = New System.Drawing.Point(12, 54)
        Me.optTodos.Name = "optTodos"
        Me.optTodos.Size = New System.Drawing.Size(76, 19)
        Me.optTodos.TabIndex = 0
        Me.optTodos.TabStop = True
        Me.optTodos.Text = "Cualquiera"
        Me.optTodos.UseVisualStyleBackColor = True
        '
        'optParticulares
        '
        Me.optParticulares.AutoSize = True
        Me.optParticulares.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optParticulares.Location = New System.Drawing.Point(12, 79)
        Me.optParticulares.Name = "optParticulares"
        Me.optParticulares.Size = New System.Drawing.Size(117, 19)
        Me.optParticulares.TabIndex = 1
        Me.optParticulares.Text = "Solo particulares"
        Me.optParticulares.UseVisualStyleBackColor = True
        '
        'optEmpresas
        '
        Me.optEmpresas.AutoSize = True
        Me.optEmpresas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optEmpresas.Location = New System.Drawing.Point(12, 104)
        Me.optEmpresas.Name = "optEmpresas"
        Me.optEmpresas.Size = New System.Drawing.Size(108, 19)
        Me.optEmpresas.TabIndex = 2
        Me.optEmpresas.Text = "Solo empresas"
        Me.optEmpresas.UseVisualStyleBackColor = True
        '
        'cboGrupos
        '
        Me.cboGrupos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGrupos.FormattingEnabled = True
        Me.cboGrupos.Location = New System.Drawing.Point(28, 164)
        Me.cboGrupos.Name = "cboGrupos"
        Me.cboGrupos.Size = New System.Drawing.Size(198, 21)
        Me.cboGrupos.TabIndex = 4
        '
        'cboCampos
        '
        Me.cboCampos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCampos.FormattingEnabled = True
        Me.cboCampos.Items.AddRange(New Object() {"Nombres", "Apellidos", "Empresa", "Direccion", "Poblacion", "Provincia"})
        Me.cboCampos.Location = New System.Drawing.Point(28, 225)
        Me.cboCampos.Name = "cboCampos"
        Me.cboCampos.Size = New System.Drawing.Size(89, 21)
        Me.cboCampos.TabIndex = 6
        '
        'txtTexto
        '
        Me.txtTexto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTexto.Location = New System.Drawing.Point(122, 225)
        Me.txtTexto.Margin = New System.Windows.Forms.Padding(2)
        Me.txtTexto.Name = "txtTexto"
        Me.txtTexto.Size = New System.Drawing.Size(104, 21)
        Me.txtTexto.TabIndex = 7
        '
        'btnSalir
        '
        Me.btnSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalir.Location = New System.Drawing.Point(157, 284)
        Me.btnSalir.Margin = New System.Windows.Forms.Padding(2)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(69, 25)
        Me.btnSalir.TabIndex = 10
        Me.btnSalir.Text = "&Salir"
        Me.btnSalir.UseVisualStyleBackColor = True
        '
        'btnAyuda
        '
        Me.btnAyuda.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAyuda.Location = New System.Drawing.Point(84, 284)
        Me.btnAyuda.Margin = New System.Windows.Forms.Padding(2)
        Me.btnAyuda.Name = "btnAyuda"
        Me.btnAyuda.Size = New System.Drawing.Size(69, 25)
        Me.btnAyuda.TabIndex = 9
        Me.btnAyuda.Text = "A&yuda"
        Me.btnAyuda.UseVisualStyleBackColor = True
        '
        'btnVer
        '
        Me.btnVer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVer.Location = New System.Drawing.Point(11, 284)
        Me.btnVer.Margin = New System.Windows.Forms.Padding(2)
        Me.btnVer.Name = "btnVer"
        Me.btnVer.Size = New System.Drawing.Size(69, 25)
        Me.btnVer.TabIndex = 8
        Me.btnVer.Text = "&Ver"
        Me.btnVer.UseVisualStyleBackColor = True
        '
        'chbGrupo
        '
        Me.chbGrupo.AutoSize = True
        Me.chbGrupo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbGrupo.Location = New System.Drawing.Point(23, 140)
        Me.chbGrupo.Name = "chbGrupo"
        Me.chbGrupo.Size = New System.Drawing.Size(172, 19)
        Me.chbGrupo.TabIndex = 3
        Me.chbGrupo.Text = "Contactos de este grupo"
        Me.chbGrupo.UseVisualStyleBackColor = True
        '
        'chbCampo
        '
        Me.chbCampo.AutoSize = True
        Me.chbCampo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbCampo.Location = New System.Drawing.Point(23, 200)
        Me.chbCampo.Name = "chbCampo"
        Me.chbCampo.Size = New System.Drawing.Size(180, 19)
        Me.chbCampo.TabIndex = 5
        Me.chbCampo.Text = "Por estas palabras en:"
        Me.chbCampo.UseVisualStyleBackColor = True
        '
        'SearchForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(238, 328)
        Me.Controls.Add(Me.chbCampo)
        Me.Controls.Add(Me.chbGrupo)
        Me.Controls.Add(Me.btnVer)
        Me.Controls.Add(Me.btnSalir)
        Me.Controls.Add(Me.btnAyuda)
        Me.Controls.Add(Me.txtTexto)
        Me.Controls.Add(Me.cboCampos)
        Me.Controls.Add(Me.cboGrupos)
        Me.Controls.Add(Me.optEmpresas)
        Me.Controls.Add(Me.optParticulares)
        Me.Controls.Add(Me.optTodos)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "SearchForm"
        Me.Text = "Agenda de Contactos - Búsqueda"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents optTodos As System.Windows.Forms.RadioButton
    Friend WithEvents optParticulares As System.Windows.Forms.RadioButton
    Friend WithEvents optEmpresas As System.Windows.Forms.RadioButton
    Friend WithEvents cboGrupos As System.Windows.Forms.ComboBox
    Friend WithEvents cboCampos As System.Windows.Forms.ComboBox
    Friend WithEvents txtTexto As System.Windows.Forms.TextBox
    Friend WithEvents btnSalir As System.Windows.Forms.Button
    Friend WithEvents btnAyuda As System.Windows.Forms.Button
    Friend WithEvents btnVer As System.Windows.Forms.Button
    Friend WithEvents chbGrupo As System.Windows.Forms.CheckBox
    Friend WithEvents chbCampo As System.Windows.Forms.CheckBox
End Class
