<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OptionsForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OptionsForm))
        Me.VistaPredComboBox = New System.Windows.Forms.ComboBox()
        Me.FirstLabel = New System.Windows.Forms.Label()
        Me.NTextComboBox = New System.Windows.Forms.ComboBox()
        Me.SeventhLabel = New System.Windows.Forms.Label()
        Me.SecondLabel = New System.Windows.Forms.Label()
        Me.SourcesComboBox = New System.Windows.Forms.ComboBox()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.AcceptButton = New System.Windows.Forms.Button()
        Me.AudioButton = New System.Windows.Forms.Button()
        Me.AudioTextBox = New System.Windows.Forms.TextBox()
        Me.AudioFileLabel = New System.Windows.Forms.Label()
        Me.SoundComboBox = New System.Windows.Forms.ComboBox()
        Me.AlarmSoundLabel = New System.Windows.Forms.Label()
        Me.AlarmPlayComboBox = New System.Windows.Forms.ComboBox()
        Me.EleventhLabel = New System.Windows.Forms.Label()
        Me.VisibleComboBox = New System.Windows.Forms.ComboBox()
        Me.TenthLabel = New System.Windows.Forms.Label()
        Me.PrivateComboBox = New System.Windows.Forms.ComboBox()
        Me.NinthLabel = New System.Windows.Forms.Label()
        Me.AudioFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.PeriodCountComboBox = New System.Windows.Forms.ComboBox()
        Me.VisibleDaysComboBox = New System.Windows.Forms.ComboBox()
        Me.FourthLabel = New System.Windows.Forms.Label()
        Me.FifthLabel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'VistaPredComboBox
        '
        Me.VistaPredComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.VistaPredComboBox.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586703), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VistaPredComboBox.FormattingEnabled = True
        Me.VistaPredComboBox.Items.AddRange(New Object() {ResourceStrings.cxg(-2071527808), ResourceStrings.cxg(-2071583705), ResourceStrings.cxg(-2071580362), ResourceStrings.cxg(-2071580360), ResourceStrings.cxg(-2071527788)})
        Me.VistaPredComboBox.Location = New System.Drawing.Point(325, 36)
        Me.VistaPredComboBox.Margin = New System.Windows.Forms.Padding(2)
        Me.VistaPredComboBox.Name = ResourceStrings.cxg(-2071527766)
        Me.VistaPredComboBox.Size = New System.Drawing.Size(120, 23)
        Me.VistaPredComboBox.TabIndex = 0
        '
        'FirstLabel
        '
        Me.FirstLabel.AutoSize = True
        Me.FirstLabel.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FirstLabel.Location = New System.Drawing.Point(11, 38)
        Me.FirstLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.FirstLabel.Name = ResourceStrings.cxg(-2071585846)
        Me.FirstLabel.Size = New System.Drawing.Size(206, 16)
        Me.FirstLabel.TabIndex = 2
        Me.FirstLabel.Text = ResourceStrings.cxg(-2071527737)
        '
        'NTextComboBox
        '
        Me.NTextComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.NTextComboBox.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586703), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NTextComboBox.FormattingEnabled = True
        Me.NTextComboBox.Items.AddRange(New Object() {ResourceStrings.cxg(-2071574297), ResourceStrings.cxg(-2071584228), ResourceStrings.cxg(-2071578714), ResourceStrings.cxg(-2071575547), ResourceStrings.cxg(-2071575540), ResourceStrings.cxg(-2071575526), ResourceStrings.cxg(-2071527700)})
        Me.NTextComboBox.Location = New System.Drawing.Point(391, 160)
        Me.NTextComboBox.Margin = New System.Windows.Forms.Padding(2)
        Me.NTextComboBox.Name = ResourceStrings.cxg(-2071527693)
        Me.NTextComboBox.Size = New System.Drawing.Size(54, 23)
        Me.NTextComboBox.TabIndex = 4
        '
        'SeventhLabel
        '
        Me.SeventhLabel.AutoSize = True
        Me.SeventhLabel.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SeventhLabel.Location = New System.Drawing.Point(11, 163)
        Me.SeventhLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.SeventhLabel.Name = ResourceStrings.cxg(-2071575390)
        Me.SeventhLabel.Size = New System.Drawing.Size(200, 16)
        Me.SeventhLabel.TabIndex = 15
        Me.SeventhLabel.Text = ResourceStrings.cxg(-2071527933)
        '
        'SecondLabel
        '
        Me.SecondLabel.AutoSize = True
        Me.SecondLabel.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondLabel.Location = New System.Drawing.Point(11, 132)
        Me.SecondLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.SecondLabel.Name = ResourceStrings.cxg(-2071585898)
        Me.SecondLabel.Size = New System.Drawing.Size(143, 16)
        Me.SecondLabel.TabIndex = 17
        Me.SecondLabel.Text = ResourceStrings.cxg(-2071527891)
        '
        'SourcesComboBox
        '
        Me.SourcesComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SourcesComboBox.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586703), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SourcesComboBox.FormattingEnabled = True
        Me.SourcesComboBox.Location = New System.Drawing.Point(290, 129)
        Me.SourcesComboBox.Margin = New System.Windows.Forms.Padding(2)
        Me.SourcesComboBox.Name = ResourceStrings.cxg(-2071575359)
        Me.SourcesComboBox.Size = New System.Drawing.Size(155, 23)
        Me.SourcesComboBox.TabIndex = 3
        '
        'CancelButton
        '
        Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586703), 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton.Location = New System.Drawing.Point(274, 365)
        Me.CancelButton.Margin = New System.Windows.Forms.Padding(2)
        Me.CancelButton.Name = ResourceStrings.cxg(-2071575700)
        Me.CancelButton.Size = New System.Drawing.Size(74, 25)
        Me.CancelButton.TabIndex = 13
        Me.CancelButton.Text = ResourceStrings.cxg(-2071575686)
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'HelpButton
        '
        Me.HelpButton.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586703), 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpButton.Location = New System.Drawing.Point(196, 365)
        Me.HelpButton.Margin = New System.Windows.Forms.Padding(2)
        Me.HelpButton.Name = ResourceStrings.cxg(-2071586801)
        Me.HelpButton.Size = New System.Drawing.Size(74, 25)
        Me.HelpButton.TabIndex = 12
        Me.HelpButton.Text = ResourceStrings.cxg(-2071586800)
        Me.HelpButton.UseVisualStyleBackColor = True
        '
        'AcceptButton
        '
        Me.AcceptButton.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586703), 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AcceptButton.Location = New System.Drawing.Point(117, 365)
        Me.AcceptButton.Margin = New System.Windows.Forms.Padding(2)
        Me.AcceptButton.Name = ResourceStrings.cxg(-2071575621)
        Me.AcceptButton.Size = New System.Drawing.Size(74, 25)
        Me.AcceptButton.TabIndex = 11
        Me.AcceptButton.Text = ResourceStrings.cxg(-2071587682)
        Me.AcceptButton.UseVisualStyleBackColor = True
        '
        'AudioButton
        '
        Me.AudioButton.Enabled = False
        Me.AudioButton.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586703), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AudioButton.Location = New System.Drawing.Point(411, 313)
        Me.AudioButton.Margin = New System.Windows.Forms.Padding(2)
        Me.AudioButton.Name = ResourceStrings.cxg(-2071527858)
        Me.AudioButton.Size = New System.Drawing.Size(34, 22)
        Me.AudioButton.TabIndex = 10
        Me.AudioButton.Text = ResourceStrings.cxg(-2071554210)
        Me.AudioButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.AudioButton.UseVisualStyleBackColor = True
        '
        'AudioTextBox
        '
        Me.AudioTextBox.Enabled = False
        Me.AudioTextBox.Location = New System.Drawing.Point(83, 314)
        Me.AudioTextBox.Margin = New System.Windows.Forms.Padding(2)
        Me.AudioTextBox.Name = ResourceStrings.cxg(-2071527841)
        Me.AudioTextBox.Size = New System.Drawing.Size(325, 20)
        Me.AudioTextBox.TabIndex = 9
        '
        'AudioFileLabel
        '
        Me.AudioFileLabel.AutoSize = True
        Me.AudioFileLabel.Enabled = False
        Me.AudioFileLabel.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AudioFileLabel.Location = New System.Drawing.Point(36, 314)
        Me.AudioFileLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AudioFileLabel.Name = ResourceStrings.cxg(-2071527840)
        Me.AudioFileLabel.Size = New System.Drawing.Size(50, 16)
        Me.AudioFileLabel.TabIndex = 49
        Me.AudioFileLabel.Text = ResourceStrings.cxg(-2071527812)
        Me.AudioFileLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'SoundComboBox
        '
        Me.SoundComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SoundComboBox.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586703), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SoundComboBox.FormattingEnabled = True
        Me.SoundComboBox.Items.AddRange(New Object() {ResourceStrings.cxg(-2071570677), ResourceStrings.cxg(-2071531122)})
        Me.SoundComboBox.Location = New System.Drawing.Point(325, 284)
        Me.SoundComboBox.Margin = New System.Windows.Forms.Padding(2)
        Me.SoundComboBox.Name = ResourceStrings.cxg(-2071531108)
        Me.SoundComboBox.Size = New System.Drawing.Size(120, 23)
        Me.SoundComboBox.TabIndex = 8
        '
        'AlarmSoundLabel
        '
        Me.AlarmSoundLabel.AutoSize = True
        Me.AlarmSoundLabel.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmSoundLabel.Location = New System.Drawing.Point(11, 287)
        Me.AlarmSoundLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AlarmSoundLabel.Name = ResourceStrings.cxg(-2071531092)
        Me.AlarmSoundLabel.Size = New System.Drawing.Size(123, 16)
        Me.AlarmSoundLabel.TabIndex = 47
        Me.AlarmSoundLabel.Text = ResourceStrings.cxg(-2071531079)
        '
        'AlarmPlayComboBox
        '
        Me.AlarmPlayComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AlarmPlayComboBox.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586703), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmPlayComboBox.FormattingEnabled = True
        Me.AlarmPlayComboBox.Items.AddRange(New Object() {ResourceStrings.cxg(-2071584726), ResourceStrings.cxg(-2071584733)})
        Me.AlarmPlayComboBox.Location = New System.Drawing.Point(391, 253)
        Me.AlarmPlayComboBox.Margin = New System.Windows.Forms.Padding(2)
        Me.AlarmPlayComboBox.Name = ResourceStrings.cxg(-2071531041)
        Me.AlarmPlayComboBox.Size = New System.Drawing.Size(54, 23)
        Me.AlarmPlayComboBox.TabIndex = 7
        '
        'EleventhLabel
        '
        Me.EleventhLabel.AutoSize = True
        Me.EleventhLabel.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EleventhLabel.Location = New System.Drawing.Point(11, 256)
        Me.EleventhLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.EleventhLabel.Name = ResourceStrings.cxg(-2071561793)
        Me.EleventhLabel.Size = New System.Drawing.Size(159, 16)
        Me.EleventhLabel.TabIndex = 45
        Me.EleventhLabel.Text = ResourceStrings.cxg(-2071531040)
        '
        'VisibleComboBox
        '
        Me.VisibleComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.VisibleComboBox.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586703), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VisibleComboBox.FormattingEnabled = True
        Me.VisibleComboBox.Items.AddRange(New Object() {ResourceStrings.cxg(-2071584733), ResourceStrings.cxg(-2071584726)})
        Me.VisibleComboBox.Location = New System.Drawing.Point(391, 222)
        Me.VisibleComboBox.Margin = New System.Windows.Forms.Padding(2)
        Me.VisibleComboBox.Name = ResourceStrings.cxg(-2071531249)
        Me.VisibleComboBox.Size = New System.Drawing.Size(54, 23)
        Me.VisibleComboBox.TabIndex = 6
        '
        'TenthLabel
        '
        Me.TenthLabel.AutoSize = True
        Me.TenthLabel.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TenthLabel.Location = New System.Drawing.Point(11, 225)
        Me.TenthLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.TenthLabel.Name = ResourceStrings.cxg(-2071580011)
        Me.TenthLabel.Size = New System.Drawing.Size(251, 16)
        Me.TenthLabel.TabIndex = 43
        Me.TenthLabel.Text = ResourceStrings.cxg(-2071531234)
        '
        'PrivateComboBox
        '
        Me.PrivateComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PrivateComboBox.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586703), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrivateComboBox.FormattingEnabled = True
        Me.PrivateComboBox.Items.AddRange(New Object() {ResourceStrings.cxg(-2071584726), ResourceStrings.cxg(-2071584733)})
        Me.PrivateComboBox.Location = New System.Drawing.Point(391, 191)
        Me.PrivateComboBox.Margin = New System.Windows.Forms.Padding(2)
        Me.PrivateComboBox.Name = ResourceStrings.cxg(-2071531190)
        Me.PrivateComboBox.Size = New System.Drawing.Size(54, 23)
        Me.PrivateComboBox.TabIndex = 5
        '
        'NinthLabel
        '
        Me.NinthLabel.AutoSize = True
        Me.NinthLabel.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NinthLabel.Location = New System.Drawing.Point(11, 194)
        Me.NinthLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.NinthLabel.Name = ResourceStrings.cxg(-2071575490)
        Me.NinthLabel.Size = New System.Drawing.Size(314, 16)
        Me.NinthLabel.TabIndex = 41
        Me.NinthLabel.Text = ResourceStrings.cxg(-2071531175)
        '
        'AudioFileDialog
        '
        Me.AudioFileDialog.FileName = ResourceStrings.cxg(-2071565438)
        '
        'PeriodCountComboBox
        '
        Me.PeriodCountComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PeriodCountComboBox.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586703), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PeriodCountComboBox.FormattingEnabled = True
        Me.PeriodCountComboBox.Items.AddRange(New Object() {ResourceStrings.cxg(-2071588053), ResourceStrings.cxg(-2071587910), ResourceStrings.cxg(-2071564827), ResourceStrings.cxg(-2071536455), ResourceStrings.cxg(-2071575540)})
        Me.PeriodCountComboBox.Location = New System.Drawing.Point(391, 98)
        Me.PeriodCountComboBox.Margin = New System.Windows.Forms.Padding(2)
        Me.PeriodCountComboBox.Name = ResourceStrings.cxg(-2071531363)
        Me.PeriodCountComboBox.Size = New System.Drawing.Size(54, 23)
        Me.PeriodCountComboBox.TabIndex = 2
        '
        'VisibleDaysComboBox
        '
        Me.VisibleDaysComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.VisibleDaysComboBox.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586703), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VisibleDaysComboBox.FormattingEnabled = True
        Me.VisibleDaysComboBox.Items.AddRange(New Object() {ResourceStrings.cxg(-2071588053), ResourceStrings.cxg(-2071587910), ResourceStrings.cxg(-2071592649), ResourceStrings.cxg(-2071564827), ResourceStrings.cxg(-2071564819)})
        Me.VisibleDaysComboBox.Location = New System.Drawing.Point(391, 67)
        Me.VisibleDaysComboBox.Margin = New System.Windows.Forms.Padding(2)
        Me.VisibleDaysComboBox.Name = ResourceStrings.cxg(-2071531350)
        Me.VisibleDaysComboBox.Size = New System.Drawing.Size(54, 23)
        Me.VisibleDaysComboBox.TabIndex = 1
        '
        'FourthLabel
        '
        Me.FourthLabel.AutoSize = True
        Me.FourthLabel.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FourthLabel.Location = New System.Drawing.Point(11, 70)
        Me.FourthLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.FourthLabel.Name = ResourceStrings.cxg(-2071587665)
        Me.FourthLabel.Size = New System.Drawing.Size(235, 15)
        Me.FourthLabel.TabIndex = 52
        Me.FourthLabel.Text = ResourceStrings.cxg(-2071531321)
        '
        'FifthLabel
        '
        Me.FifthLabel.AutoSize = True
        Me.FifthLabel.Font = New System.Drawing.Font(ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FifthLabel.Location = New System.Drawing.Point(11, 102)
        Me.FifthLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.FifthLabel.Name = ResourceStrings.cxg(-2071587746)
        Me.FifthLabel.Size = New System.Drawing.Size(263, 15)
        Me.FifthLabel.TabIndex = 54
        Me.FifthLabel.Text = ResourceStrings.cxg(-2071531274)
        '
        'OptionsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(460, 423)
        Me.Controls.Add(Me.FifthLabel)
        Me.Controls.Add(Me.PeriodCountComboBox)
        Me.Controls.Add(Me.VisibleDaysComboBox)
        Me.Controls.Add(Me.FourthLabel)
        Me.Controls.Add(Me.AudioButton)
        Me.Controls.Add(Me.AudioTextBox)
        Me.Controls.Add(Me.AudioFileLabel)
        Me.Controls.Add(Me.SoundComboBox)
        Me.Controls.Add(Me.AlarmSoundLabel)
        Me.Controls.Add(Me.AlarmPlayComboBox)
        Me.Controls.Add(Me.EleventhLabel)
        Me.Controls.Add(Me.VisibleComboBox)
        Me.Controls.Add(Me.TenthLabel)
        Me.Controls.Add(Me.PrivateComboBox)
        Me.Controls.Add(Me.NinthLabel)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.HelpButton)
        Me.Controls.Add(Me.AcceptButton)
        Me.Controls.Add(Me.SourcesComboBox)
        Me.Controls.Add(Me.SecondLabel)
        Me.Controls.Add(Me.NTextComboBox)
        Me.Controls.Add(Me.SeventhLabel)
        Me.Controls.Add(Me.VistaPredComboBox)
        Me.Controls.Add(Me.FirstLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject(ResourceStrings.cxg(-2071586092)), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = ResourceStrings.cxg(-2071531486)
        Me.Text = ResourceStrings.cxg(-2071531457)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents VistaPredComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents FirstLabel As System.Windows.Forms.Label
    Friend WithEvents NTextComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents SeventhLabel As System.Windows.Forms.Label
    Friend WithEvents SecondLabel As System.Windows.Forms.Label
    Friend WithEvents SourcesComboBox As System.Windows.Forms.ComboBox
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Friend Shadows WithEvents HelpButton As System.Windows.Forms.Button
    Friend Shadows WithEvents AcceptButton As System.Windows.Forms.Button
    Friend WithEvents AudioButton As System.Windows.Forms.Button
    Friend WithEvents AudioTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AudioFileLabel As System.Windows.Forms.Label
    Friend WithEvents SoundComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents AlarmSoundLabel As System.Windows.Forms.Label
    Friend WithEvents AlarmPlayComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents EleventhLabel As System.Windows.Forms.Label
    Friend WithEvents VisibleComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents TenthLabel As System.Windows.Forms.Label
    Friend WithEvents PrivateComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents NinthLabel As System.Windows.Forms.Label
    Friend WithEvents AudioFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents PeriodCountComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents VisibleDaysComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents FourthLabel As System.Windows.Forms.Label
    Friend WithEvents FifthLabel As System.Windows.Forms.Label
End Class
