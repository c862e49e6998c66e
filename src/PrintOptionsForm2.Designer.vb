<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrintOptionsForm2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrintOptionsForm2))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.optParte = New System.Windows.Forms.RadioButton()
        Me.optCompleto = New System.Windows.Forms.RadioButton()
        Me.numDesde = New System.Windows.Forms.NumericUpDown()
        Me.lblDesde = New System.Windows.Forms.Label()
        Me.lblHasta = New System.Windows.Forms.Label()
        Me.numHasta = New System.Windows.Forms.NumericUpDown()
        Me.lblDias = New System.Windows.Forms.Label()
        Me.numDias = New System.Windows.Forms.NumericUpDown()
        Me.btnSalir = New System.Windows.Forms.Button()
        Me.btnAyuda = New System.Windows.Forms.Button()
        Me.btnImprimir = New System.Windows.Forms.Button()
        Me.btnPrevia = New System.Windows.Forms.Button()
        Me.dbiPanel4 = New System.Windows.Forms.Panel()
        Me.dbiPanel5 = New System.Windows.Forms.Panel()
        CType(Me.numDesde, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numHasta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numDias, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.dbiPanel4.SuspendLayout()
        Me.dbiPanel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font(Global.My.Resources.My.Shared.FuentePredet, 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(21, 25)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(140, 24)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Reporte Diario"
        '
        'optParte
        '
        Me.optParte.AutoSize = True
        Me.optParte.Font = New System.Drawing.Font(Global.My.Resources.My.Shared.FuentePredet, 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optParte.Location = New System.Drawing.Point(5, 6)
        Me.optParte.Margin = New System.Windows.Forms.Padding(2)
        Me.optParte.Name = "optParte"
        Me.optParte.Size = New System.Drawing.Size(208, 19)
        Me.optParte.TabIndex = 0
        Me.optParte.Text = "Reporte de Horas Específicas"
        Me.optParte.UseVisualStyleBackColor = True
        '
        'optCompleto
        '
        Me.optCompleto.AutoSize = True
        Me.optCompleto.Font = New System.Drawing.Font(Global.My.Resources.My.Shared.FuentePredet, 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optCompleto.Location = New System.Drawing.Point(5, 37)
        Me.optCompleto.Margin = New System.Windows.Forms.Padding(2)
        Me.optCompleto.Name = "optCompleto"
        Me.optCompleto.Size = New System.Drawing.Size(184, 19)
        Me.optCompleto.TabIndex = 14
        Me.optCompleto.Text = "Reporte día completo"
        Me.optCompleto.UseVisualStyleBackColor = True
        '
        'numDesde
        '
        Me.numDesde.Enabled = False
        Me.numDesde.Font = New System.Drawing.Font(Global.My.Resources.My.Shared.FuentePredetNum, 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numDesde.Location = New System.Drawing.Point(132, 5)
        Me.numDesde.Margin = New System.Windows.Forms.Padding(2)
        Me.numDesde.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.numDesde.Name = "numDesde"
        Me.numDesde.Size = New System.Drawing.Size(42, 21)
        Me.numDesde.TabIndex = 15
        '
        'lblDesde
        '
        Me.lblDesde.Enabled = False
        Me.lblDesde.Font = New System.Drawing.Font(Global.My.Resources.My.Shared.FuentePredet, 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDesde.Location = New System.Drawing.Point(54, 9)
        Me.lblDesde.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblDesde.Name = "lblDesde"
        Me.lblDesde.Size = New System.Drawing.Size(75, 19)
        Me.lblDesde.TabIndex = 16
        Me.lblDesde.Text = "Hora Inicial:"
        Me.lblDesde.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblHasta
        '
        Me.lblHasta.Enabled = False
        Me.lblHasta.Font = New System.Drawing.Font(Global.My.Resources.My.Shared.FuentePredet, 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHasta.Location = New System.Drawing.Point(63, 34)
        Me.lblHasta.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblHasta.Name = "lblHasta"
        Me.lblHasta.Size = New System.Drawing.Size(64, 14)
        Me.lblHasta.TabIndex = 18
        Me.lblHasta.Text = "Hora Final:"
        Me.lblHasta.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'numHasta
        '
        Me.numHasta.Enabled = False
        Me.numHasta.Font = New System.Drawing.Font(Global.My.Resources.My.Shared.FuentePredetNum, 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numHasta.Location = New System.Drawing.Point(132, 31)
        Me.numHasta.Margin = New System.Windows.Forms.Padding(2)
        Me.numHasta.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.numHasta.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numHasta.Name = "numHasta"
        Me.numHasta.Size = New System.Drawing.Size(42, 21)
        Me.numHasta.TabIndex = 17
        Me.numHasta.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblDias
        '
        Me.lblDias.Font = New System.Drawing.Font(Global.My.Resources.My.Shared.FuentePredet, 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDias.Location = New System.Drawing.Point(3, 59)
        Me.lblDias.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblDias.Name = "lblDias"
        Me.lblDias.Size = New System.Drawing.Size(127, 19)
        Me.lblDias.TabIndex = 20
        Me.lblDias.Text = "Días Por Página:"
        Me.lblDias.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'numDias
        '
        Me.numDias.Font = New System.Drawing.Font(Global.My.Resources.My.Shared.FuentePredetNum, 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numDias.Location = New System.Drawing.Point(132, 56)
        Me.numDias.Margin = New System.Windows.Forms.Padding(2)
        Me.numDias.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.numDias.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numDias.Name = "numDias"
        Me.numDias.Size = New System.Drawing.Size(42, 21)
        Me.numDias.TabIndex = 19
        Me.numDias.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'btnSalir
        '
        Me.btnSalir.Font = New System.Drawing.Font(Global.My.Resources.My.Shared.FuentePredet, 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalir.Location = New System.Drawing.Point(163, 314)
        Me.btnSalir.Margin = New System.Windows.Forms.Padding(2)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(69, 25)
        Me.btnSalir.TabIndex = 24
        Me.btnSalir.Text = "&Salir"
        Me.btnSalir.UseVisualStyleBackColor = True
        '
        'btnAyuda
        '
        Me.btnAyuda.Font = New System.Drawing.Font(Global.My.Resources.My.Shared.FuentePredet, 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAyuda.Location = New System.Drawing.Point(163, 287)
        Me.btnAyuda.Margin = New System.Windows.Forms.Padding(2)
        Me.btnAyuda.Name = "btnAyuda"
        Me.btnAyuda.Size = New System.Drawing.Size(69, 25)
        Me.btnAyuda.TabIndex = 23
        Me.btnAyuda.Text = "&Ayuda"
        Me.btnAyuda.UseVisualStyleBackColor = True
        '
        'btnImprimir
        '
        Me.btnImprimir.Font = New System.Drawing.Font(Global.My.Resources.My.Shared.FuentePredet, 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImprimir.Location = New System.Drawing.Point(53, 314)
        Me.btnImprimir.Margin = New System.Windows.Forms.Padding(2)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(105, 25)
        Me.btnImprimir.TabIndex = 22
        Me.btnImprimir.Text = "&Imprimir"
        Me.btnImprimir.UseVisualStyleBackColor = True
        '
        'btnPrevia
        '
        Me.btnPrevia.Font = New System.Drawing.Font(Global.My.Resources.My.Shared.FuentePredet, 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrevia.Location = New System.Drawing.Point(53, 287)
        Me.btnPrevia.Margin = New System.Windows.Forms.Padding(2)
        Me.btnPrevia.Name = "btnPrevia"
        Me.btnPrevia.Size = New System.Drawing.Size(105, 25)
        Me.btnPrevia.TabIndex = 21
        Me.btnPrevia.Text = "&Vista previa"
        Me.btnPrevia.UseVisualStyleBackColor = True
        '
        'PrintOptionsForm2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 375)
        '
        'dbiPanel4
        '
        Me.dbiPanel4.Controls.Add(Me.lblDias)
        Me.dbiPanel4.Controls.Add(Me.numDias)
        Me.dbiPanel4.Controls.Add(Me.lblHasta)
        Me.dbiPanel4.Controls.Add(Me.numHasta)
        Me.dbiPanel4.Controls.Add(Me.lblDesde)
        Me.dbiPanel4.Controls.Add(Me.numDesde)
        Me.dbiPanel4.Location = New System.Drawing.Point(45, 140)
        Me.dbiPanel4.Name = "dbiPanel4"
        Me.dbiPanel4.Size = New System.Drawing.Size(180, 82)
        Me.dbiPanel4.TabIndex = 21
        '
        'dbiPanel5
        '
        Me.dbiPanel5.Controls.Add(Me.optCompleto)
        Me.dbiPanel5.Controls.Add(Me.optParte)
        Me.dbiPanel5.Location = New System.Drawing.Point(45, 72)
        Me.dbiPanel5.Name = "dbiPanel5"
        Me.dbiPanel5.Size = New System.Drawing.Size(220, 62)
        Me.dbiPanel5.TabIndex = 22
        Me.Controls.Add(Me.btnSalir)
        Me.Controls.Add(Me.btnAyuda)
        Me.Controls.Add(Me.btnImprimir)
        Me.Controls.Add(Me.btnPrevia)
        Me.Controls.Add(Me.dbiPanel4)
        Me.Controls.Add(Me.dbiPanel5)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximizeBox = False
        Me.Name = "fImpresionDiaria"
        Me.Text = "Impresión diaria..."
        CType(Me.numDesde, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numHasta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numDias, System.ComponentModel.ISupportInitialize).EndInit()
        Me.dbiPanel4.ResumeLayout(False)
        Me.dbiPanel5.ResumeLayout(False)
        Me.dbiPanel5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents optParte As System.Windows.Forms.RadioButton
    Friend WithEvents optCompleto As System.Windows.Forms.RadioButton
    Friend WithEvents numDesde As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDesde As System.Windows.Forms.Label
    Friend WithEvents lblHasta As System.Windows.Forms.Label
    Friend WithEvents numHasta As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDias As System.Windows.Forms.Label
    Friend WithEvents numDias As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnSalir As System.Windows.Forms.Button
    Friend WithEvents btnAyuda As System.Windows.Forms.Button
    Friend WithEvents btnImprimir As System.Windows.Forms.Button
    Friend WithEvents btnPrevia As System.Windows.Forms.Button
    Friend WithEvents dbiPanel4 As System.Windows.Forms.Panel
    Friend WithEvents dbiPanel5 As System.Windows.Forms.Panel
End Class
