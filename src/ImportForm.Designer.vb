<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImportForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ImportForm))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtRuta = New System.Windows.Forms.TextBox()
        Me.btnRuta = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAyuda = New System.Windows.Forms.Button()
        Me.btnImportar = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.C1Blocs = New C1.Win.C1List.C1Combo()
        CType(Me.C1Blocs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(34, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(520, 42)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Carga Anfitrion de la copia de respadno, generada por el antivirus Kaspersky."
        '
        'txtRuta
        '
        Me.txtRuta.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRuta.Location = New System.Drawing.Point(38, 83)
        Me.txtRuta.Name = "txtRuta"
        Me.txtRuta.Size = New System.Drawing.Size(446, 21)
        Me.txtRuta.TabIndex = 1
        '
        'btnRuta
        '
        Me.btnRuta.Location = New System.Drawing.Point(490, 80)
        Me.btnRuta.Name = "btnRuta"
        Me.btnRuta.Size = New System.Drawing.Size(32, 23)
        Me.btnRuta.TabIndex = 2
        Me.btnRuta.Text = "..."
        Me.btnRuta.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnRuta.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'btnCancelar
        '
        Me.btnCancelar.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.Location = New System.Drawing.Point(332, 263)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(75, 25)
        Me.btnCancelar.TabIndex = 11
        Me.btnCancelar.Text = "&Cerrar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAyuda
        '
        Me.btnAyuda.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAyuda.Location = New System.Drawing.Point(251, 263)
        Me.btnAyuda.Name = "btnAyuda"
        Me.btnAyuda.Size = New System.Drawing.Size(75, 25)
        Me.btnAyuda.TabIndex = 10
        Me.btnAyuda.Text = "A&yuda"
        Me.btnAyuda.UseVisualStyleBackColor = True
        '
        'btnImportar
        '
        Me.btnImportar.Enabled = False
        Me.btnImportar.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImportar.Location = New System.Drawing.Point(170, 263)
        Me.btnImportar.Name = "btnImportar"
        Me.btnImportar.Size = New System.Drawing.Size(75, 25)
        Me.btnImportar.TabIndex = 9
        Me.btnImportar.Text = "&Importar"
        Me.btnImportar.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(34, 120)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(482, 30)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "La carga se realiza en el bloc, que se encuentra seleccionado en la cabecera del " & _
            "programa."
        '
        'C1Blocs
        '
        Me.C1Blocs.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.C1Blocs.Caption = ""
        Me.C1Blocs.CaptionHeight = 17
        Me.C1Blocs.CaptionVisible = False
        Me.C1Blocs.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.C1Blocs.ColumnCaptionHeight = 20
        Me.C1Blocs.ColumnFooterHeight = 20
        Me.C1Blocs.ColumnWidth = 100
        Me.C1Blocs.ContentHeight = 16
        Me.C1Blocs.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.C1Blocs.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.C1Blocs.EditorBackColor = System.Drawing.SystemColors.Window
        Me.C1Blocs.EditorFont = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1Blocs.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.C1Blocs.EditorHeight = 16
        Me.C1Blocs.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1Blocs.Images.Add(CType(resources.GetObject("resource"), System.Drawing.Image))
        Me.C1Blocs.ItemHeight = 18
        Me.C1Blocs.Location = New System.Drawing.Point(38, 153)
        Me.C1Blocs.MatchEntryTimeout = CType(2000, Long)
        Me.C1Blocs.MaxDropDownItems = CType(5, Short)
        Me.C1Blocs.MaximumSize = New System.Drawing.Size(400, 21)
        Me.C1Blocs.MaxLength = 32767
        Me.C1Blocs.MinimumSize = New System.Drawing.Size(0, 21)
        Me.C1Blocs.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.C1Blocs.Name = "C1Blocs"
        Me.C1Blocs.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.C1Blocs.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.C1Blocs.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.C1Blocs.Size = New System.Drawing.Size(315, 22)
        Me.C1Blocs.TabIndex = 13
        Me.C1Blocs.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.C1Blocs.PropBag = resources.GetString("C1Blocs.PropBag")
        '
        'ImportForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(566, 311)
        Me.Controls.Add(Me.C1Blocs)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAyuda)
        Me.Controls.Add(Me.btnImportar)
        Me.Controls.Add(Me.btnRuta)
        Me.Controls.Add(Me.txtRuta)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Importar"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Asistente para importación copia de respaldo."
        CType(Me.C1Blocs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtRuta As System.Windows.Forms.TextBox
    Friend WithEvents btnRuta As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAyuda As System.Windows.Forms.Button
    Friend WithEvents btnImportar As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents C1Blocs As C1.Win.C1List.C1Combo
End Class
