<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SearchForm2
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
        Me.btnSalir = New System.Windows.Forms.Button()
        Me.btnAyuda = New System.Windows.Forms.Button()
        Me.btnSiguiente = New System.Windows.Forms.Button()
        Me.btnPrimera = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTexto = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.optNombre = New System.Windows.Forms.RadioButton()
        Me.optTfnos = New System.Windows.Forms.RadioButton()
        Me.optOtros = New System.Windows.Forms.RadioButton()
        Me.cboCampos = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'btnSalir
        '
        Me.btnSalir.Location = New System.Drawing.Point(185, 220)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(76, 25)
        Me.btnSalir.TabIndex = 16
        Me.btnSalir.Text = "Cancelar"
        Me.btnSalir.UseVisualStyleBackColor = True
        '
        'btnAyuda
        '
        Me.btnAyuda.Location = New System.Drawing.Point(12, 220)
        Me.btnAyuda.Name = "btnAyuda"
        Me.btnAyuda.Size = New System.Drawing.Size(75, 25)
        Me.btnAyuda.TabIndex = 17
        Me.btnAyuda.Text = "?"
        Me.btnAyuda.UseVisualStyleBackColor = True
        '
        'btnSiguiente
        '
        Me.btnSiguiente.Location = New System.Drawing.Point(89, 220)
        Me.btnSiguiente.Name = "btnSiguiente"
        Me.btnSiguiente.Size = New System.Drawing.Size(90, 25)
        Me.btnSiguiente.TabIndex = 19
        Me.btnSiguiente.Text = "Siguiente >>"
        Me.btnSiguiente.UseVisualStyleBackColor = True
        '
        'btnPrimera
        '
        Me.btnPrimera.Location = New System.Drawing.Point(185, 189)
        Me.btnPrimera.Name = "btnPrimera"
        Me.btnPrimera.Size = New System.Drawing.Size(75, 25)
        Me.btnPrimera.TabIndex = 18
        Me.btnPrimera.Text = "Primera"
        Me.btnPrimera.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 105)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(28, 13)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Texto"
        '
        'txtTexto
        '
        Me.txtTexto.Location = New System.Drawing.Point(48, 102)
        Me.txtTexto.Name = "txtTexto"
        Me.txtTexto.Size = New System.Drawing.Size(212, 20)
        Me.txtTexto.TabIndex = 20
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 33)
        Me.Label1.MinimumSize = New System.Drawing.Size(30, 63)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 63)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "Label1"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'optNombre
        '
        Me.optNombre.Location = New System.Drawing.Point(12, 12)
        Me.optNombre.Name = "optNombre"
        Me.optNombre.Size = New System.Drawing.Size(72, 24)
        Me.optNombre.TabIndex = 23
        Me.optNombre.Text = "Referencia"
        '
        'optTfnos
        '
        Me.optTfnos.Checked = True
        Me.optTfnos.Location = New System.Drawing.Point(89, 12)
        Me.optTfnos.Name = "optTfnos"
        Me.optTfnos.Size = New System.Drawing.Size(115, 24)
        Me.optTfnos.TabIndex = 24
        Me.optTfnos.TabStop = True
        Me.optTfnos.Text = "Tipo de Obligación"
        '
        'optOtros
        '
        Me.optOtros.Location = New System.Drawing.Point(251, 12)
        Me.optOtros.Name = "optOtros"
        Me.optOtros.Size = New System.Drawing.Size(45, 24)
        Me.optOtros.TabIndex = 25
        Me.optOtros.Text = "Otros"
        '
        'cboCampos
        '
        Me.cboCampos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCampos.Enabled = False
        Me.cboCampos.Location = New System.Drawing.Point(72, 75)
        Me.cboCampos.MaxDropDownItems = 15
        Me.cboCampos.Name = "cboCampos"
        Me.cboCampos.Size = New System.Drawing.Size(188, 21)
        Me.cboCampos.TabIndex = 26
        '
        'f
        '
        Me.AcceptButton = Me.btnPrimera
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnSalir
        Me.ClientSize = New System.Drawing.Size(304, 273)
        Me.Controls.Add(Me.cboCampos)
        Me.Controls.Add(Me.optOtros)
        Me.Controls.Add(Me.optTfnos)
        Me.Controls.Add(Me.optNombre)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtTexto)
        Me.Controls.Add(Me.btnSiguiente)
        Me.Controls.Add(Me.btnPrimera)
        Me.Controls.Add(Me.btnSalir)
        Me.Controls.Add(Me.btnAyuda)
        Me.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = Global.My.Resources.Resources.Agenda_16
        Me.MaximizeBox = True
        Me.MinimizeBox = True
        Me.Name = "f"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Buscar"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSalir As System.Windows.Forms.Button
    Friend WithEvents btnAyuda As System.Windows.Forms.Button
    Friend WithEvents btnSiguiente As System.Windows.Forms.Button
    Friend WithEvents btnPrimera As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTexto As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents optNombre As System.Windows.Forms.RadioButton
    Friend WithEvents optTfnos As System.Windows.Forms.RadioButton
    Friend WithEvents optOtros As System.Windows.Forms.RadioButton
    Friend WithEvents cboCampos As System.Windows.Forms.ComboBox
End Class
