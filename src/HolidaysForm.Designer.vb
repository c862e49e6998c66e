<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HolidaysForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HolidaysForm))
        Me.HolidaysLabel = New System.Windows.Forms.Label
        Me.AutoUpdateOption = New System.Windows.Forms.RadioButton
        Me.Info1Label = New System.Windows.Forms.Label
        Me.Year1Label = New System.Windows.Forms.Label
        Me.AutoYearCombo = New System.Windows.Forms.ComboBox
        Me.AutoUpdateButton = New System.Windows.Forms.Button
        Me.DeleteYearButton = New System.Windows.Forms.Button
        Me.DeleteYearCombo = New System.Windows.Forms.ComboBox
        Me.Year2Label = New System.Windows.Forms.Label
        Me.DeleteYearOption = New System.Windows.Forms.RadioButton
        Me.ManualCombo = New System.Windows.Forms.ComboBox
        Me.Year3Label = New System.Windows.Forms.Label
        Me.ManualOption = New System.Windows.Forms.RadioButton
        Me.HolidayGrid = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.AddButton = New System.Windows.Forms.Button
        Me.ModifyButton = New System.Windows.Forms.Button
        Me.DeleteManualButton = New System.Windows.Forms.Button
        Me.HelpButton = New System.Windows.Forms.Button
        Me.ExitButton = New System.Windows.Forms.Button
        Me.StateTextBox = New C1.Win.C1Input.C1TextBox
        Me.AutonomyTextBox = New C1.Win.C1Input.C1TextBox
        Me.DateEdit = New C1.Win.C1Input.C1DateEdit
        Me.LocalTextBox = New C1.Win.C1Input.C1TextBox
        Me.IdLabel = New System.Windows.Forms.Label
        CType(Me.HolidayGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StateTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AutonomyTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LocalTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'HolidaysLabel
        '
        Me.HolidaysLabel.AutoSize = True
        Me.HolidaysLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HolidaysLabel.Location = New System.Drawing.Point(20, 17)
        Me.HolidaysLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.HolidaysLabel.Name = "lblFiestas"
        Me.HolidaysLabel.Size = New System.Drawing.Size(332, 26)
        Me.HolidaysLabel.TabIndex = 0
        Me.HolidaysLabel.Text = "Consulta y mantenimiento"
        '
        'AutoUpdateOption
        '
        Me.AutoUpdateOption.AutoSize = True
        Me.AutoUpdateOption.Checked = True
        Me.AutoUpdateOption.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AutoUpdateOption.Location = New System.Drawing.Point(23, 62)
        Me.AutoUpdateOption.Margin = New System.Windows.Forms.Padding(2)
        Me.AutoUpdateOption.Name = "optActAuto"
        Me.AutoUpdateOption.Size = New System.Drawing.Size(351, 22)
        Me.AutoUpdateOption.TabIndex = 1
        Me.AutoUpdateOption.TabStop = True
        Me.AutoUpdateOption.Text = "Actualización automática desde el ministerio"
        Me.AutoUpdateOption.UseVisualStyleBackColor = True
        '
        'Info1Label
        '
        Me.Info1Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Info1Label.Location = New System.Drawing.Point(43, 87)
        Me.Info1Label.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Info1Label.Name = "lblInfo1"
        Me.Info1Label.Size = New System.Drawing.Size(530, 45)
        Me.Info1Label.TabIndex = 2
        Me.Info1Label.Text = resources.GetString("lblInfo1.Text")
        '
        'Year1Label
        '
        Me.Year1Label.AutoSize = True
        Me.Year1Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Year1Label.Location = New System.Drawing.Point(71, 135)
        Me.Year1Label.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Year1Label.Name = "lblAño1"
        Me.Year1Label.Size = New System.Drawing.Size(37, 17)
        Me.Year1Label.TabIndex = 3
        Me.Year1Label.Text = "Año"
        Me.Year1Label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AutoYearCombo
        '
        Me.AutoYearCombo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AutoYearCombo.FormattingEnabled = True
        Me.AutoYearCombo.Location = New System.Drawing.Point(116, 135)
        Me.AutoYearCombo.Margin = New System.Windows.Forms.Padding(2)
        Me.AutoYearCombo.Name = "cboAñoActAut"
        Me.AutoYearCombo.Size = New System.Drawing.Size(71, 23)
        Me.AutoYearCombo.TabIndex = 2
        '
        'AutoUpdateButton
        '
        Me.AutoUpdateButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AutoUpdateButton.Location = New System.Drawing.Point(204, 135)
        Me.AutoUpdateButton.Margin = New System.Windows.Forms.Padding(2)
        Me.AutoUpdateButton.Name = "cmdActAuto"
        Me.AutoUpdateButton.Size = New System.Drawing.Size(76, 25)
        Me.AutoUpdateButton.TabIndex = 3
        Me.AutoUpdateButton.Text = "Actualizar"
        Me.AutoUpdateButton.UseVisualStyleBackColor = True
        '
        'DeleteYearButton
        '
        Me.DeleteYearButton.Enabled = False
        Me.DeleteYearButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeleteYearButton.Location = New System.Drawing.Point(204, 205)
        Me.DeleteYearButton.Margin = New System.Windows.Forms.Padding(2)
        Me.DeleteYearButton.Name = "cmdEliminar"
        Me.DeleteYearButton.Size = New System.Drawing.Size(76, 25)
        Me.DeleteYearButton.TabIndex = 6
        Me.DeleteYearButton.Text = "Eliminar"
        Me.DeleteYearButton.UseVisualStyleBackColor = True
        '
        'DeleteYearCombo
        '
        Me.DeleteYearCombo.Enabled = False
        Me.DeleteYearCombo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeleteYearCombo.FormattingEnabled = True
        Me.DeleteYearCombo.Location = New System.Drawing.Point(116, 205)
        Me.DeleteYearCombo.Margin = New System.Windows.Forms.Padding(2)
        Me.DeleteYearCombo.Name = "cboAñoEliminar"
        Me.DeleteYearCombo.Size = New System.Drawing.Size(71, 23)
        Me.DeleteYearCombo.TabIndex = 5
        '
        'Year2Label
        '
        Me.Year2Label.AutoSize = True
        Me.Year2Label.Enabled = False
        Me.Year2Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Year2Label.Location = New System.Drawing.Point(71, 205)
        Me.Year2Label.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Year2Label.Name = "lblAño2"
        Me.Year2Label.Size = New System.Drawing.Size(37, 17)
        Me.Year2Label.TabIndex = 7
        Me.Year2Label.Text = "Año"
        Me.Year2Label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DeleteYearOption
        '
        Me.DeleteYearOption.AutoSize = True
        Me.DeleteYearOption.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeleteYearOption.Location = New System.Drawing.Point(24, 168)
        Me.DeleteYearOption.Margin = New System.Windows.Forms.Padding(2)
        Me.DeleteYearOption.Name = "optAñoEliminar"
        Me.DeleteYearOption.Size = New System.Drawing.Size(307, 22)
        Me.DeleteYearOption.TabIndex = 4
        Me.DeleteYearOption.Text = "Eliminar un año de la base de datos"
        Me.DeleteYearOption.UseVisualStyleBackColor = True
        '
        'ManualCombo
        '
        Me.ManualCombo.Enabled = False
        Me.ManualCombo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ManualCombo.FormattingEnabled = True
        Me.ManualCombo.Location = New System.Drawing.Point(116, 275)
        Me.ManualCombo.Margin = New System.Windows.Forms.Padding(2)
        Me.ManualCombo.Name = "cboManual"
        Me.ManualCombo.Size = New System.Drawing.Size(71, 23)
        Me.ManualCombo.TabIndex = 8
        '
        'Year3Label
        '
        Me.Year3Label.AutoSize = True
        Me.Year3Label.Enabled = False
        Me.Year3Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Year3Label.Location = New System.Drawing.Point(71, 275)
        Me.Year3Label.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Year3Label.Name = "lblAño3"
        Me.Year3Label.Size = New System.Drawing.Size(37, 17)
        Me.Year3Label.TabIndex = 11
        Me.Year3Label.Text = "Año"
        Me.Year3Label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ManualOption
        '
        Me.ManualOption.AutoSize = True
        Me.ManualOption.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ManualOption.Location = New System.Drawing.Point(24, 239)
        Me.ManualOption.Margin = New System.Windows.Forms.Padding(2)
        Me.ManualOption.Name = "optManual"
        Me.ManualOption.Size = New System.Drawing.Size(349, 22)
        Me.ManualOption.TabIndex = 7
        Me.ManualOption.Text = "Festivos almacenados en la base de datos manualmente"
        Me.ManualOption.UseVisualStyleBackColor = True
        '
        'HolidayGrid
        '
        Me.HolidayGrid.AllowEditing = False
        Me.HolidayGrid.ColumnInfo = resources.GetString("C1Flex.ColumnInfo")
        Me.HolidayGrid.Enabled = False
        Me.HolidayGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HolidayGrid.Location = New System.Drawing.Point(45, 303)
        Me.HolidayGrid.Margin = New System.Windows.Forms.Padding(2)
        Me.HolidayGrid.Name = "C1Flex"
        Me.HolidayGrid.Rows.Count = 10
        Me.HolidayGrid.Rows.DefaultSize = 19
        Me.HolidayGrid.ShowThemedHeaders = C1.Win.C1FlexGrid.ShowThemedHeadersEnum.Columns
        Me.HolidayGrid.Size = New System.Drawing.Size(528, 123)
        Me.HolidayGrid.StyleInfo = resources.GetString("C1Flex.StyleInfo")
        Me.HolidayGrid.TabIndex = 9
        '
        'AddButton
        '
        Me.AddButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddButton.Location = New System.Drawing.Point(119, 480)
        Me.AddButton.Margin = New System.Windows.Forms.Padding(2)
        Me.AddButton.Name = "cmdAñadir"
        Me.AddButton.Size = New System.Drawing.Size(70, 25)
        Me.AddButton.TabIndex = 14
        Me.AddButton.Text = "Añadir"
        Me.AddButton.UseVisualStyleBackColor = True
        '
        'ModifyButton
        '
        Me.ModifyButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModifyButton.Location = New System.Drawing.Point(193, 480)
        Me.ModifyButton.Margin = New System.Windows.Forms.Padding(2)
        Me.ModifyButton.Name = "cmdModificar"
        Me.ModifyButton.Size = New System.Drawing.Size(70, 25)
        Me.ModifyButton.TabIndex = 15
        Me.ModifyButton.Text = "Modificar"
        Me.ModifyButton.UseVisualStyleBackColor = True
        '
        'DeleteManualButton
        '
        Me.DeleteManualButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeleteManualButton.Location = New System.Drawing.Point(267, 480)
        Me.DeleteManualButton.Margin = New System.Windows.Forms.Padding(2)
        Me.DeleteManualButton.Name = "cmdEliminarMan"
        Me.DeleteManualButton.Size = New System.Drawing.Size(70, 25)
        Me.DeleteManualButton.TabIndex = 16
        Me.DeleteManualButton.Text = "Eliminar"
        Me.DeleteManualButton.UseVisualStyleBackColor = True
        '
        'HelpButton
        '
        Me.HelpButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpButton.Location = New System.Drawing.Point(341, 480)
        Me.HelpButton.Margin = New System.Windows.Forms.Padding(2)
        Me.HelpButton.Name = "cmdAyuda"
        Me.HelpButton.Size = New System.Drawing.Size(70, 25)
        Me.HelpButton.TabIndex = 17
        Me.HelpButton.Text = "Ayuda"
        Me.HelpButton.UseVisualStyleBackColor = True
        '
        'ExitButton
        '
        Me.ExitButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExitButton.Location = New System.Drawing.Point(415, 480)
        Me.ExitButton.Margin = New System.Windows.Forms.Padding(2)
        Me.ExitButton.Name = "cmdSalir"
        Me.ExitButton.Size = New System.Drawing.Size(70, 25)
        Me.ExitButton.TabIndex = 18
        Me.ExitButton.Text = "Salir"
        Me.ExitButton.UseVisualStyleBackColor = True
        '
        'StateTextBox
        '
        Me.StateTextBox.AutoSize = False
        Me.StateTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StateTextBox.Location = New System.Drawing.Point(124, 433)
        Me.StateTextBox.Margin = New System.Windows.Forms.Padding(2)
        Me.StateTextBox.Name = "txtC1Estatal"
        Me.StateTextBox.Size = New System.Drawing.Size(126, 21)
        Me.StateTextBox.TabIndex = 11
        Me.StateTextBox.Tag = Nothing
        '
        'AutonomyTextBox
        '
        Me.AutonomyTextBox.AutoSize = False
        Me.AutonomyTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AutonomyTextBox.Location = New System.Drawing.Point(253, 433)
        Me.AutonomyTextBox.Margin = New System.Windows.Forms.Padding(2)
        Me.AutonomyTextBox.Name = "txtC1Auton"
        Me.AutonomyTextBox.Size = New System.Drawing.Size(126, 21)
        Me.AutonomyTextBox.TabIndex = 12
        Me.AutonomyTextBox.Tag = Nothing
        '
        'DateEdit
        '
        Me.DateEdit.AcceptsTab = True
        Me.DateEdit.AutoSize = False
        Me.DateEdit.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.DateEdit.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.DateEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateEdit.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.DateEdit.Location = New System.Drawing.Point(45, 433)
        Me.DateEdit.Margin = New System.Windows.Forms.Padding(2)
        Me.DateEdit.Name = "C1Date"
        Me.DateEdit.PostValidation.AllowDbNull = False
        Me.DateEdit.PostValidation.ErrorMessage = "Fecha fuera de rango"
        Me.DateEdit.PostValidation.Inherit = C1.Win.C1Input.PostValidationInheritFlags.CaseSensitive
        Me.DateEdit.PostValidation.Validation = C1.Win.C1Input.PostValidationTypeEnum.ValuesAndIntervals
        Me.DateEdit.PreValidation.Validation = C1.Win.C1Input.PreValidationTypeEnum.None
        Me.DateEdit.Size = New System.Drawing.Size(76, 21)
        Me.DateEdit.TabIndex = 10
        Me.DateEdit.Tag = Nothing
        Me.DateEdit.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.UpDown
        '
        'LocalTextBox
        '
        Me.LocalTextBox.AutoSize = False
        Me.LocalTextBox.Location = New System.Drawing.Point(384, 433)
        Me.LocalTextBox.Margin = New System.Windows.Forms.Padding(2)
        Me.LocalTextBox.Name = "txtC1Local"
        Me.LocalTextBox.Size = New System.Drawing.Size(128, 21)
        Me.LocalTextBox.TabIndex = 13
        Me.LocalTextBox.Tag = Nothing
        '
        'IdLabel
        '
        Me.IdLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.IdLabel.Location = New System.Drawing.Point(540, 485)
        Me.IdLabel.Name = "lblIde"
        Me.IdLabel.Size = New System.Drawing.Size(61, 23)
        Me.IdLabel.TabIndex = 24
        Me.IdLabel.Visible = False
        '
        'HolidaysForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(613, 525)
        Me.Controls.Add(Me.IdLabel)
        Me.Controls.Add(Me.LocalTextBox)
        Me.Controls.Add(Me.DateEdit)
        Me.Controls.Add(Me.AutonomyTextBox)
        Me.Controls.Add(Me.StateTextBox)
        Me.Controls.Add(Me.ExitButton)
        Me.Controls.Add(Me.HelpButton)
        Me.Controls.Add(Me.DeleteManualButton)
        Me.Controls.Add(Me.ModifyButton)
        Me.Controls.Add(Me.AddButton)
        Me.Controls.Add(Me.HolidayGrid)
        Me.Controls.Add(Me.ManualCombo)
        Me.Controls.Add(Me.Year3Label)
        Me.Controls.Add(Me.ManualOption)
        Me.Controls.Add(Me.DeleteYearButton)
        Me.Controls.Add(Me.DeleteYearCombo)
        Me.Controls.Add(Me.Year2Label)
        Me.Controls.Add(Me.DeleteYearOption)
        Me.Controls.Add(Me.AutoUpdateButton)
        Me.Controls.Add(Me.AutoYearCombo)
        Me.Controls.Add(Me.Year1Label)
        Me.Controls.Add(Me.Info1Label)
        Me.Controls.Add(Me.AutoUpdateOption)
        Me.Controls.Add(Me.HolidaysLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximizeBox = False
        Me.Name = "HolidaysForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Festivos"
        CType(Me.HolidayGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StateTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AutonomyTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LocalTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents HolidaysLabel As System.Windows.Forms.Label
    Friend WithEvents AutoUpdateOption As System.Windows.Forms.RadioButton
    Friend WithEvents Info1Label As System.Windows.Forms.Label
    Friend WithEvents Year1Label As System.Windows.Forms.Label
    Friend WithEvents AutoYearCombo As System.Windows.Forms.ComboBox
    Friend WithEvents AutoUpdateButton As System.Windows.Forms.Button
    Friend WithEvents DeleteYearButton As System.Windows.Forms.Button
    Friend WithEvents DeleteYearCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Year2Label As System.Windows.Forms.Label
    Friend WithEvents DeleteYearOption As System.Windows.Forms.RadioButton
    Friend WithEvents ManualCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Year3Label As System.Windows.Forms.Label
    Friend WithEvents ManualOption As System.Windows.Forms.RadioButton
    Friend WithEvents HolidayGrid As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents AddButton As System.Windows.Forms.Button
    Friend WithEvents ModifyButton As System.Windows.Forms.Button
    Friend WithEvents DeleteManualButton As System.Windows.Forms.Button
    Friend Shadows WithEvents HelpButton As System.Windows.Forms.Button
    Friend WithEvents ExitButton As System.Windows.Forms.Button
    Friend WithEvents StateTextBox As C1.Win.C1Input.C1TextBox
    Friend WithEvents AutonomyTextBox As C1.Win.C1Input.C1TextBox
    Friend WithEvents DateEdit As C1.Win.C1Input.C1DateEdit
    Friend WithEvents LocalTextBox As C1.Win.C1Input.C1TextBox
    Friend WithEvents IdLabel As System.Windows.Forms.Label
End Class
