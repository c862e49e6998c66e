<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DateRangeDialog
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
        Me.StartDateEdit = New C1.Win.C1Input.C1DateEdit()
        Me.StartTimeEdit = New C1.Win.C1Input.C1DateEdit()
        Me.EndDateEdit = New C1.Win.C1Input.C1DateEdit()
        Me.EndTimeEdit = New C1.Win.C1Input.C1DateEdit()
        Me.UnitLabel = New System.Windows.Forms.Label()
        Me.DaysOption = New System.Windows.Forms.RadioButton()
        Me.HoursOption = New System.Windows.Forms.RadioButton()
        Me.AcceptButton = New System.Windows.Forms.Button()
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        CType(Me.StartDateEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StartTimeEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EndDateEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EndTimeEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.Font = New System.Drawing.Font("Verdana", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.Location = New System.Drawing.Point(28, 15)
        Me.TitleLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.Size = New System.Drawing.Size(256, 24)
        Me.TitleLabel.TabIndex = 0
        Me.TitleLabel.Text = "Fecha y hora de inicio"
        '
        'SubtitleLabel
        '
        Me.SubtitleLabel.AutoSize = True
        Me.SubtitleLabel.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SubtitleLabel.Location = New System.Drawing.Point(59, 63)
        Me.SubtitleLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.SubtitleLabel.Name = "SubtitleLabel"
        Me.SubtitleLabel.Size = New System.Drawing.Size(146, 15)
        Me.SubtitleLabel.TabIndex = 1
        Me.SubtitleLabel.Text = "Fecha y hora de fin"
        Me.SubtitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'StartDateEdit
        '
        Me.StartDateEdit.Calendar.ClearText = "Limpiar"
        Me.StartDateEdit.Calendar.TodayText = "Hoy"
        Me.StartDateEdit.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.StartDateEdit.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.StartDateEdit.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.StartDateEdit.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.StartDateEdit.ErrorInfo.BeepOnError = True
        Me.StartDateEdit.ErrorInfo.ErrorMessage = "Fecha no valida."
        Me.StartDateEdit.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartDateEdit.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.StartDateEdit.Location = New System.Drawing.Point(200, 57)
        Me.StartDateEdit.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.StartDateEdit.Name = "StartDateEdit"
        Me.StartDateEdit.Size = New System.Drawing.Size(90, 21)
        Me.StartDateEdit.TabIndex = 0
        Me.StartDateEdit.Tag = Nothing
        Me.StartDateEdit.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.DropDown
        '
        'StartTimeEdit
        '
        Me.StartTimeEdit.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortTime
        Me.StartTimeEdit.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.StartTimeEdit.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortTime
        Me.StartTimeEdit.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.StartTimeEdit.Enabled = False
        Me.StartTimeEdit.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartTimeEdit.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortTime
        Me.StartTimeEdit.Location = New System.Drawing.Point(200, 150)
        Me.StartTimeEdit.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.StartTimeEdit.MaskInfo.ErrorMessage = "Hora no es valida."
        Me.StartTimeEdit.MaskInfo.Inherit = CType((C1.Win.C1Input.MaskInfoInheritFlags.CaseSensitive Or C1.Win.C1Input.MaskInfoInheritFlags.EmptyAsNull), C1.Win.C1Input.MaskInfoInheritFlags)
        Me.StartTimeEdit.Name = "StartTimeEdit"
        Me.StartTimeEdit.ShowContextMenu = False
        Me.StartTimeEdit.Size = New System.Drawing.Size(50, 21)
        Me.StartTimeEdit.TabIndex = 4
        Me.StartTimeEdit.Tag = Nothing
        Me.StartTimeEdit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.StartTimeEdit.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.None
        '
        'EndDateEdit
        '
        Me.EndDateEdit.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.EndDateEdit.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.EndDateEdit.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.EndDateEdit.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.EndDateEdit.ErrorInfo.BeepOnError = True
        Me.EndDateEdit.ErrorInfo.ErrorMessage = "Fecha no valida."
        Me.EndDateEdit.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndDateEdit.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.EndDateEdit.Location = New System.Drawing.Point(200, 82)
        Me.EndDateEdit.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.EndDateEdit.Name = "EndDateEdit"
        Me.EndDateEdit.Size = New System.Drawing.Size(90, 21)
        Me.EndDateEdit.TabIndex = 1
        Me.EndDateEdit.Tag = Nothing
        Me.EndDateEdit.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.DropDown
        '
        'EndTimeEdit
        '
        Me.EndTimeEdit.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortTime
        Me.EndTimeEdit.DisplayFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.EndTimeEdit.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortTime
        Me.EndTimeEdit.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
            Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.EndTimeEdit.Enabled = False
        Me.EndTimeEdit.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndTimeEdit.Location = New System.Drawing.Point(200, 175)
        Me.EndTimeEdit.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.EndTimeEdit.Name = "EndTimeEdit"
        Me.EndTimeEdit.Size = New System.Drawing.Size(50, 21)
        Me.EndTimeEdit.TabIndex = 5
        Me.EndTimeEdit.Tag = Nothing
        Me.EndTimeEdit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.EndTimeEdit.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.None
        '
        'UnitLabel
        '
        Me.UnitLabel.AutoSize = True
        Me.UnitLabel.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitLabel.Location = New System.Drawing.Point(149, 84)
        Me.UnitLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.UnitLabel.Name = "UnitLabel"
        Me.UnitLabel.Size = New System.Drawing.Size(45, 15)
        Me.UnitLabel.TabIndex = 9
        Me.UnitLabel.Text = "Hasta"
        Me.UnitLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DaysOption
        '
        Me.DaysOption.AutoSize = True
        Me.DaysOption.Checked = True
        Me.DaysOption.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DaysOption.Location = New System.Drawing.Point(62, 119)
        Me.DaysOption.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.DaysOption.Name = "DaysOption"
        Me.DaysOption.Size = New System.Drawing.Size(129, 19)
        Me.DaysOption.TabIndex = 2
        Me.DaysOption.TabStop = True
        Me.DaysOption.Text = "Todos los días"
        Me.DaysOption.UseVisualStyleBackColor = True
        '
        'HoursOption
        '
        Me.HoursOption.AutoSize = True
        Me.HoursOption.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HoursOption.Location = New System.Drawing.Point(62, 152)
        Me.HoursOption.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.HoursOption.Name = "HoursOption"
        Me.HoursOption.Size = New System.Drawing.Size(107, 19)
        Me.HoursOption.TabIndex = 3
        Me.HoursOption.Text = "Dentro de las"
        Me.HoursOption.UseVisualStyleBackColor = True
        '
        'AcceptButton
        '
        Me.AcceptButton.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AcceptButton.Location = New System.Drawing.Point(84, 225)
        Me.AcceptButton.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.AcceptButton.Name = "AcceptButton"
        Me.AcceptButton.Size = New System.Drawing.Size(64, 24)
        Me.AcceptButton.TabIndex = 6
        Me.AcceptButton.Text = "&Aceptar"
        Me.AcceptButton.UseVisualStyleBackColor = True
        '
        'HelpButton
        '
        Me.HelpButton.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpButton.Location = New System.Drawing.Point(152, 225)
        Me.HelpButton.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.HelpButton.Name = "HelpButton"
        Me.HelpButton.Size = New System.Drawing.Size(64, 24)
        Me.HelpButton.TabIndex = 7
        Me.HelpButton.Text = "Ay&uda"
        Me.HelpButton.UseVisualStyleBackColor = True
        '
        'CancelButton
        '
        Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton.Location = New System.Drawing.Point(220, 225)
        Me.CancelButton.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.Size = New System.Drawing.Size(64, 24)
        Me.CancelButton.TabIndex = 8
        Me.CancelButton.Text = "Ca&ncelar"
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'DateRangeDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(360, 272)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.HelpButton)
        Me.Controls.Add(Me.AcceptButton)
        Me.Controls.Add(Me.HoursOption)
        Me.Controls.Add(Me.DaysOption)
        Me.Controls.Add(Me.UnitLabel)
        Me.Controls.Add(Me.StartDateEdit)
        Me.Controls.Add(Me.StartTimeEdit)
        Me.Controls.Add(Me.EndDateEdit)
        Me.Controls.Add(Me.EndTimeEdit)
        Me.Controls.Add(Me.SubtitleLabel)
        Me.Controls.Add(Me.TitleLabel)
        Me.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Name = "DateRangeDialog"
        Me.Text = "Filtro de intervalo de fechas"
        CType(Me.StartDateEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StartTimeEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EndDateEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EndTimeEdit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents SubtitleLabel As System.Windows.Forms.Label
    Friend WithEvents StartDateEdit As C1.Win.C1Input.C1DateEdit
    Friend WithEvents StartTimeEdit As C1.Win.C1Input.C1DateEdit
    Friend WithEvents EndDateEdit As C1.Win.C1Input.C1DateEdit
    Friend WithEvents EndTimeEdit As C1.Win.C1Input.C1DateEdit
    Friend WithEvents UnitLabel As System.Windows.Forms.Label
    Friend WithEvents DaysOption As System.Windows.Forms.RadioButton
    Friend WithEvents HoursOption As System.Windows.Forms.RadioButton
    Friend Shadows WithEvents AcceptButton As System.Windows.Forms.Button
    Friend Shadows WithEvents HelpButton As System.Windows.Forms.Button
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
End Class
