<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ItemForm))
        Me.Label1 = New System.Windows.Forms.Label
        Me.C1FG1 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.lblDia = New System.Windows.Forms.Label
        Me.lblMes = New System.Windows.Forms.Label
        Me.txtSanto = New System.Windows.Forms.TextBox
        Me.lblIde = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        CType(Me.C1FG1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(30, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(191, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Cambio de Santo"
        '
        'C1FG1
        '
        Me.C1FG1.ColumnInfo = resources.GetString("C1FG1.ColumnInfo")
        Me.C1FG1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1FG1.Location = New System.Drawing.Point(34, 61)
        Me.C1FG1.Name = "C1FG1"
        Me.C1FG1.Rows.DefaultSize = 18
        Me.C1FG1.Rows.MinSize = 22
        Me.C1FG1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.C1FG1.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.C1FG1.Size = New System.Drawing.Size(488, 323)
        Me.C1FG1.StyleInfo = resources.GetString("C1FG1.StyleInfo")
        Me.C1FG1.TabIndex = 1
        Me.C1FG1.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'lblDia
        '
        Me.lblDia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDia.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDia.Location = New System.Drawing.Point(34, 399)
        Me.lblDia.Name = "lblDia"
        Me.lblDia.Size = New System.Drawing.Size(89, 21)
        Me.lblDia.TabIndex = 2
        Me.lblDia.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMes
        '
        Me.lblMes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMes.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMes.Location = New System.Drawing.Point(120, 399)
        Me.lblMes.Name = "lblMes"
        Me.lblMes.Size = New System.Drawing.Size(89, 21)
        Me.lblMes.TabIndex = 3
        Me.lblMes.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtSanto
        '
        Me.txtSanto.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSanto.Location = New System.Drawing.Point(215, 399)
        Me.txtSanto.MaxLength = 140
        Me.txtSanto.Name = "txtSanto"
        Me.txtSanto.Size = New System.Drawing.Size(307, 21)
        Me.txtSanto.TabIndex = 4
        '
        'lblIde
        '
        Me.lblIde.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblIde.Location = New System.Drawing.Point(1, 402)
        Me.lblIde.Name = "lblIde"
        Me.lblIde.Size = New System.Drawing.Size(27, 21)
        Me.lblIde.TabIndex = 5
        Me.lblIde.Visible = False
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(158, 446)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 25)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "Cambiar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(239, 446)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 25)
        Me.Button2.TabIndex = 7
        Me.Button2.Text = "Ayuda"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(320, 446)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 25)
        Me.Button3.TabIndex = 8
        Me.Button3.Text = "Salir"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'ItemForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(545, 487)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.lblIde)
        Me.Controls.Add(Me.txtSanto)
        Me.Controls.Add(Me.lblMes)
        Me.Controls.Add(Me.lblDia)
        Me.Controls.Add(Me.C1FG1)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "ItemForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cambiar nombre onomástico"
        CType(Me.C1FG1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents C1FG1 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lblDia As System.Windows.Forms.Label
    Friend WithEvents lblMes As System.Windows.Forms.Label
    Friend WithEvents txtSanto As System.Windows.Forms.TextBox
    Friend WithEvents lblIde As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
End Class
