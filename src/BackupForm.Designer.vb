<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BackupForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BackupForm))
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtRuta = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnRuta = New System.Windows.Forms.Button
        Me.chkRTareas = New System.Windows.Forms.CheckBox
        Me.chkRAvisos = New System.Windows.Forms.CheckBox
        Me.chkRContactos = New System.Windows.Forms.CheckBox
        Me.chkRAnotac = New System.Windows.Forms.CheckBox
        Me.chkRNotas = New System.Windows.Forms.CheckBox
        Me.chkOrigen = New System.Windows.Forms.CheckBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(13, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(517, 87)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'txtRuta
        '
        Me.txtRuta.Location = New System.Drawing.Point(16, 120)
        Me.txtRuta.Name = "txtRuta"
        Me.txtRuta.Size = New System.Drawing.Size(464, 20)
        Me.txtRuta.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 104)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(269, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Ruta del fichero de copia de seguridad a restaurar:"
        '
        'btnRuta
        '
        Me.btnRuta.Location = New System.Drawing.Point(486, 117)
        Me.btnRuta.Name = "btnRuta"
        Me.btnRuta.Size = New System.Drawing.Size(30, 23)
        Me.btnRuta.TabIndex = 1
        Me.btnRuta.Text = "..."
        Me.btnRuta.UseVisualStyleBackColor = True
        '
        'chkRTareas
        '
        Me.chkRTareas.AutoSize = True
        Me.chkRTareas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRTareas.Location = New System.Drawing.Point(86, 185)
        Me.chkRTareas.Name = "chkRTareas"
        Me.chkRTareas.Size = New System.Drawing.Size(161, 19)
        Me.chkRTareas.TabIndex = 3
        Me.chkRTareas.Text = "Restaurar Tareas y Anexos"
        Me.chkRTareas.UseVisualStyleBackColor = True
        '
        'chkRAvisos
        '
        Me.chkRAvisos.AutoSize = True
        Me.chkRAvisos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRAvisos.Location = New System.Drawing.Point(86, 210)
        Me.chkRAvisos.Name = "chkRAvisos"
        Me.chkRAvisos.Size = New System.Drawing.Size(119, 19)
        Me.chkRAvisos.TabIndex = 4
        Me.chkRAvisos.Text = "Restaurar Avisos"
        Me.chkRAvisos.UseVisualStyleBackColor = True
        '
        'chkRContactos
        '
        Me.chkRContactos.AutoSize = True
        Me.chkRContactos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRContactos.Location = New System.Drawing.Point(86, 235)
        Me.chkRContactos.Name = "chkRContactos"
        Me.chkRContactos.Size = New System.Drawing.Size(140, 19)
        Me.chkRContactos.TabIndex = 5
        Me.chkRContactos.Text = "Restaurar Contactos"
        Me.chkRContactos.UseVisualStyleBackColor = True
        '
        'chkRAnotac
        '
        Me.chkRAnotac.AutoSize = True
        Me.chkRAnotac.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRAnotac.Location = New System.Drawing.Point(86, 260)
        Me.chkRAnotac.Name = "chkRAnotac"
        Me.chkRAnotac.Size = New System.Drawing.Size(151, 19)
        Me.chkRAnotac.TabIndex = 6
        Me.chkRAnotac.Text = "Restaurar Anotaciones"
        Me.chkRAnotac.UseVisualStyleBackColor = True
        '
        'chkRNotas
        '
        Me.chkRNotas.AutoSize = True
        Me.chkRNotas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRNotas.Location = New System.Drawing.Point(86, 285)
        Me.chkRNotas.Name = "chkRNotas"
        Me.chkRNotas.Size = New System.Drawing.Size(117, 19)
        Me.chkRNotas.TabIndex = 7
        Me.chkRNotas.Text = "Restaurar Notas"
        Me.chkRNotas.UseVisualStyleBackColor = True
        '
        'chkOrigen
        '
        Me.chkOrigen.AutoSize = True
        Me.chkOrigen.Checked = True
        Me.chkOrigen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOrigen.Enabled = False
        Me.chkOrigen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOrigen.Location = New System.Drawing.Point(86, 160)
        Me.chkOrigen.Name = "chkOrigen"
        Me.chkOrigen.Size = New System.Drawing.Size(121, 19)
        Me.chkOrigen.TabIndex = 2
        Me.chkOrigen.Text = "Restaurar Orígenes"
        Me.chkOrigen.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(157, 320)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 25)
        Me.Button2.TabIndex = 8
        Me.Button2.Text = "&Restaurar"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(238, 320)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 25)
        Me.Button3.TabIndex = 9
        Me.Button3.Text = "Ay&uda"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(319, 320)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 25)
        Me.Button4.TabIndex = 10
        Me.Button4.Text = "&Cerrar"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'fConfRestaurar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(542, 365)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.chkOrigen)
        Me.Controls.Add(Me.chkRNotas)
        Me.Controls.Add(Me.chkRAnotac)
        Me.Controls.Add(Me.chkRContactos)
        Me.Controls.Add(Me.chkRAvisos)
        Me.Controls.Add(Me.chkRTareas)
        Me.Controls.Add(Me.btnRuta)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtRuta)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "fConfRestaurar"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Restaurar Datos"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtRuta As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnRuta As System.Windows.Forms.Button
    Friend WithEvents chkRTareas As System.Windows.Forms.CheckBox
    Friend WithEvents chkRAvisos As System.Windows.Forms.CheckBox
    Friend WithEvents chkRContactos As System.Windows.Forms.CheckBox
    Friend WithEvents chkRAnotac As System.Windows.Forms.CheckBox
    Friend WithEvents chkRNotas As System.Windows.Forms.CheckBox
    Friend WithEvents chkOrigen As System.Windows.Forms.CheckBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
End Class
