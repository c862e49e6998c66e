Partial Class PageLayoutForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PageLayoutForm))
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtMargenIzq = New C1.Win.C1Input.C1NumericEdit
        Me.lblTamVentana = New System.Windows.Forms.Label
        Me.txtMargenSup = New C1.Win.C1Input.C1NumericEdit
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtAnchoEt = New C1.Win.C1Input.C1NumericEdit
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtAltoEt = New C1.Win.C1Input.C1NumericEdit
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboNColumnas = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtNEtCol = New C1.Win.C1Input.C1NumericEdit
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.cboFuentes = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cboTamFuente = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.cboNegrita = New System.Windows.Forms.ComboBox
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.btnAyuda = New System.Windows.Forms.Button
        Me.btnAceptar = New System.Windows.Forms.Button
        CType(Me.txtMargenIzq, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMargenSup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAnchoEt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAltoEt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNEtCol, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(11, 9)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(315, 53)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "PONER AQUI LA CONFIGURCION DE ARCHIVO MAGNETICO"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtMargenIzq
        '
        Me.txtMargenIzq.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMargenIzq.DataType = GetType(Short)
        Me.txtMargenIzq.DisableOnNoData = False
        Me.txtMargenIzq.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMargenIzq.Location = New System.Drawing.Point(256, 81)
        Me.txtMargenIzq.Margin = New System.Windows.Forms.Padding(2)
        Me.txtMargenIzq.MaxLength = 3
        Me.txtMargenIzq.Name = "txtMargenIzq"
        Me.txtMargenIzq.NullText = ""
        Me.txtMargenIzq.NumericInputKeys = CType(0, C1.Win.C1Input.NumericInputKeyFlags)
        Me.txtMargenIzq.Size = New System.Drawing.Size(44, 20)
        Me.txtMargenIzq.TabIndex = 0
        Me.txtMargenIzq.Tag = Nothing
        Me.txtMargenIzq.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMargenIzq.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.None
        '
        'lblTamVentana
        '
        Me.lblTamVentana.AutoSize = True
        Me.lblTamVentana.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTamVentana.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblTamVentana.Location = New System.Drawing.Point(36, 81)
        Me.lblTamVentana.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTamVentana.Name = "lblTamVentana"
        Me.lblTamVentana.Size = New System.Drawing.Size(107, 16)
        Me.lblTamVentana.TabIndex = 38
        Me.lblTamVentana.Text = "Margen Izquierdo"
        '
        'txtMargenSup
        '
        Me.txtMargenSup.DataType = GetType(Short)
        Me.txtMargenSup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMargenSup.Location = New System.Drawing.Point(256, 107)
        Me.txtMargenSup.Margin = New System.Windows.Forms.Padding(2)
        Me.txtMargenSup.MaxLength = 3
        Me.txtMargenSup.Name = "txtMargenSup"
        Me.txtMargenSup.NullText = ""
        Me.txtMargenSup.NumericInputKeys = CType(0, C1.Win.C1Input.NumericInputKeyFlags)
        Me.txtMargenSup.Size = New System.Drawing.Size(44, 22)
        Me.txtMargenSup.TabIndex = 1
        Me.txtMargenSup.Tag = Nothing
        Me.txtMargenSup.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMargenSup.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.None
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(36, 107)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(101, 16)
        Me.Label2.TabIndex = 40
        Me.Label2.Text = "Margen Superior"
        '
        'txtAnchoEt
        '
        Me.txtAnchoEt.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.txtAnchoEt.DisplayFormat.Inherit = CType(216, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.txtAnchoEt.EditFormat.Inherit = CType(216, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.txtAnchoEt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnchoEt.Location = New System.Drawing.Point(256, 132)
        Me.txtAnchoEt.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAnchoEt.MaxLength = 6
        Me.txtAnchoEt.Name = "txtAnchoEt"
        Me.txtAnchoEt.NullText = ""
        Me.txtAnchoEt.Size = New System.Drawing.Size(44, 22)
        Me.txtAnchoEt.TabIndex = 2
        Me.txtAnchoEt.Tag = Nothing
        Me.txtAnchoEt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtAnchoEt.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.None
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(36, 132)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(127, 16)
        Me.Label3.TabIndex = 42
        Me.Label3.Text = "Ancho Etiqueta(mm):"
        '
        'txtAltoEt
        '
        Me.txtAltoEt.DisplayFormat.FormatType = CType(6, C1.Win.C1Input.FormatTypeEnum)
        Me.txtAltoEt.DisplayFormat.Inherit = CType(216, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.txtAltoEt.EditFormat.Inherit = CType(216, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.txtAltoEt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAltoEt.Location = New System.Drawing.Point(256, 157)
        Me.txtAltoEt.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAltoEt.MaxLength = 6
        Me.txtAltoEt.Name = "txtAltoEt"
        Me.txtAltoEt.NullText = ""
        Me.txtAltoEt.Size = New System.Drawing.Size(44, 22)
        Me.txtAltoEt.TabIndex = 3
        Me.txtAltoEt.Tag = Nothing
        Me.txtAltoEt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtAltoEt.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.None
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(36, 157)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(113, 16)
        Me.Label4.TabIndex = 44
        Me.Label4.Text = "Alto Etiqueta (mm):"
        '
        'cboNColumnas
        '
        Me.cboNColumnas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNColumnas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboNColumnas.FormattingEnabled = True
        Me.cboNColumnas.Items.AddRange(New Object() {"1", "2", "3"})
        Me.cboNColumnas.Location = New System.Drawing.Point(256, 183)
        Me.cboNColumnas.Margin = New System.Windows.Forms.Padding(2)
        Me.cboNColumnas.Name = "cboNColumnas"
        Me.cboNColumnas.Size = New System.Drawing.Size(44, 23)
        Me.cboNColumnas.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(36, 186)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 16)
        Me.Label5.TabIndex = 47
        Me.Label5.Text = "Nº de columnas:"
        '
        'txtNEtCol
        '
        Me.txtNEtCol.DataType = GetType(Short)
        Me.txtNEtCol.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNEtCol.Location = New System.Drawing.Point(256, 211)
        Me.txtNEtCol.Margin = New System.Windows.Forms.Padding(2)
        Me.txtNEtCol.MaxLength = 2
        Me.txtNEtCol.Name = "txtNEtCol"
        Me.txtNEtCol.NullText = ""
        Me.txtNEtCol.NumericInputKeys = CType(0, C1.Win.C1Input.NumericInputKeyFlags)
        Me.txtNEtCol.Size = New System.Drawing.Size(44, 22)
        Me.txtNEtCol.TabIndex = 5
        Me.txtNEtCol.Tag = Nothing
        Me.txtNEtCol.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtNEtCol.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.None
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(36, 214)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(172, 16)
        Me.Label6.TabIndex = 48
        Me.Label6.Text = "Número vertical de etiquetas:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(36, 240)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(79, 16)
        Me.Label7.TabIndex = 51
        Me.Label7.Text = "Tipografía:"
        '
        'cboFuentes
        '
        Me.cboFuentes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFuentes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFuentes.FormattingEnabled = True
        Me.cboFuentes.Items.AddRange(New Object() {"1", "2", "3"})
        Me.cboFuentes.Location = New System.Drawing.Point(163, 237)
        Me.cboFuentes.Margin = New System.Windows.Forms.Padding(2)
        Me.cboFuentes.Name = "cboFuentes"
        Me.cboFuentes.Size = New System.Drawing.Size(137, 23)
        Me.cboFuentes.TabIndex = 6
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(36, 267)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 16)
        Me.Label8.TabIndex = 53
        Me.Label8.Text = "Tamaño fuente:"
        '
        'cboTamFuente
        '
        Me.cboTamFuente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTamFuente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTamFuente.FormattingEnabled = True
        Me.cboTamFuente.Items.AddRange(New Object() {"5", "6", "7", "8", "9", "10", "11", "12"})
        Me.cboTamFuente.Location = New System.Drawing.Point(256, 264)
        Me.cboTamFuente.Margin = New System.Windows.Forms.Padding(2)
        Me.cboTamFuente.Name = "cboTamFuente"
        Me.cboTamFuente.Size = New System.Drawing.Size(44, 23)
        Me.cboTamFuente.TabIndex = 7
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(36, 294)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(169, 16)
        Me.Label9.TabIndex = 55
        Me.Label9.Text = "Tamaño fuente en negrita:"
        '
        'cboNegrita
        '
        Me.cboNegrita.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNegrita.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboNegrita.FormattingEnabled = True
        Me.cboNegrita.Items.AddRange(New Object() {"Si", "No"})
        Me.cboNegrita.Location = New System.Drawing.Point(256, 291)
        Me.cboNegrita.Margin = New System.Windows.Forms.Padding(2)
        Me.cboNegrita.Name = "cboNegrita"
        Me.cboNegrita.Size = New System.Drawing.Size(44, 23)
        Me.cboNegrita.TabIndex = 8
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.Location = New System.Drawing.Point(209, 349)
        Me.btnCancelar.Margin = New System.Windows.Forms.Padding(2)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(74, 25)
        Me.btnCancelar.TabIndex = 11
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAyuda
        '
        Me.btnAyuda.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAyuda.Location = New System.Drawing.Point(131, 349)
        Me.btnAyuda.Margin = New System.Windows.Forms.Padding(2)
        Me.btnAyuda.Name = "btnAyuda"
        Me.btnAyuda.Size = New System.Drawing.Size(74, 25)
        Me.btnAyuda.TabIndex = 10
        Me.btnAyuda.Text = "Ayuda"
        Me.btnAyuda.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.Location = New System.Drawing.Point(52, 349)
        Me.btnAceptar.Margin = New System.Windows.Forms.Padding(2)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(74, 25)
        Me.btnAceptar.TabIndex = 9
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'frmParamconfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(337, 400)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAyuda)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cboNegrita)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cboTamFuente)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cboFuentes)
        Me.Controls.Add(Me.txtNEtCol)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cboNColumnas)
        Me.Controls.Add(Me.txtAltoEt)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtAnchoEt)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtMargenSup)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtMargenIzq)
        Me.Controls.Add(Me.lblTamVentana)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmParamconfig"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuracion Etiquetas"
        CType(Me.txtMargenIzq, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMargenSup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAnchoEt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAltoEt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNEtCol, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtMargenIzq As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents lblTamVentana As System.Windows.Forms.Label
    Friend WithEvents txtMargenSup As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtAnchoEt As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtAltoEt As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboNColumnas As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtNEtCol As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboFuentes As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboTamFuente As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cboNegrita As System.Windows.Forms.ComboBox
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAyuda As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button

End Class
