<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UpdateForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the componnt list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UpdateForm))
        Me.InfoLabel = New System.Windows.Forms.Label()
        Me.StatusGroup = New System.Windows.Forms.GroupBox()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.InstallLabel = New System.Windows.Forms.Label()
        Me.DownloadingLabel = New System.Windows.Forms.Label()
        Me.CheckingLabel = New System.Windows.Forms.Label()
        Me.StartButton = New System.Windows.Forms.Button()
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.PermissionCheckBox = New System.Windows.Forms.CheckBox()
        Me.StatusGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'InfoLabel
        '
        Me.InfoLabel.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.InfoLabel.Location = New System.Drawing.Point(-1, -2)
        Me.InfoLabel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.InfoLabel.Name = "InfoLabel"
        Me.InfoLabel.Size = New System.Drawing.Size(460, 44)
        Me.InfoLabel.TabIndex = 4
        Me.InfoLabel.Text = "Actualizador de Obreren.Net"
        Me.InfoLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StatusGroup
        '
        Me.StatusGroup.Controls.Add(Me.StatusLabel)
        Me.StatusGroup.Controls.Add(Me.InstallLabel)
        Me.StatusGroup.Controls.Add(Me.DownloadingLabel)
        Me.StatusGroup.Controls.Add(Me.CheckingLabel)
        Me.StatusGroup.Location = New System.Drawing.Point(49, 45)
        Me.StatusGroup.Name = "StatusGroup"
        Me.StatusGroup.Size = New System.Drawing.Size(359, 195)
        Me.StatusGroup.TabIndex = 5
        Me.StatusGroup.TabStop = False
        '
        'StatusLabel
        '
        Me.StatusLabel.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.ForeColor = System.Drawing.Color.Firebrick
        Me.StatusLabel.Location = New System.Drawing.Point(17, 100)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(328, 92)
        Me.StatusLabel.TabIndex = 3
        '
        'InstallLabel
        '
        Me.InstallLabel.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InstallLabel.ForeColor = System.Drawing.Color.Blue
        Me.InstallLabel.Location = New System.Drawing.Point(17, 70)
        Me.InstallLabel.Name = "InstallLabel"
        Me.InstallLabel.Size = New System.Drawing.Size(328, 17)
        Me.InstallLabel.TabIndex = 2
        Me.InstallLabel.Text = "Obteniendo información..."
        Me.InstallLabel.Visible = False
        '
        'DownloadingLabel
        '
        Me.DownloadingLabel.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DownloadingLabel.ForeColor = System.Drawing.Color.Blue
        Me.DownloadingLabel.Location = New System.Drawing.Point(17, 42)
        Me.DownloadingLabel.Name = "DownloadingLabel"
        Me.DownloadingLabel.Size = New System.Drawing.Size(328, 17)
        Me.DownloadingLabel.TabIndex = 1
        Me.DownloadingLabel.Text = "Conectando…"
        Me.DownloadingLabel.Visible = False
        '
        'CheckingLabel
        '
        Me.CheckingLabel.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckingLabel.ForeColor = System.Drawing.Color.Blue
        Me.CheckingLabel.Location = New System.Drawing.Point(17, 16)
        Me.CheckingLabel.Name = "CheckingLabel"
        Me.CheckingLabel.Size = New System.Drawing.Size(328, 17)
        Me.CheckingLabel.TabIndex = 0
        Me.CheckingLabel.Text = "Buscando actualizaciones..."
        Me.CheckingLabel.Visible = False
        '
        'StartButton
        '
        Me.StartButton.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartButton.Location = New System.Drawing.Point(115, 301)
        Me.StartButton.Name = "StartButton"
        Me.StartButton.Size = New System.Drawing.Size(75, 25)
        Me.StartButton.TabIndex = 6
        Me.StartButton.Text = "Buscar..."
        Me.StartButton.UseVisualStyleBackColor = True
        '
        'HelpButton
        '
        Me.HelpButton.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpButton.Location = New System.Drawing.Point(196, 301)
        Me.HelpButton.Name = "HelpButton"
        Me.HelpButton.Size = New System.Drawing.Size(75, 25)
        Me.HelpButton.TabIndex = 7
        Me.HelpButton.Text = "Ayuda"
        Me.HelpButton.UseVisualStyleBackColor = True
        '
        'CancelButton
        '
        Me.CancelButton.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton.Location = New System.Drawing.Point(277, 301)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.Size = New System.Drawing.Size(75, 25)
        Me.CancelButton.TabIndex = 8
        Me.CancelButton.Text = "Cancelar"
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'PermissionCheckBox
        '
        Me.PermissionCheckBox.AutoSize = True
        Me.PermissionCheckBox.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PermissionCheckBox.Location = New System.Drawing.Point(52, 266)
        Me.PermissionCheckBox.Name = "PermissionCheckBox"
        Me.PermissionCheckBox.Size = New System.Drawing.Size(345, 19)
        Me.PermissionCheckBox.TabIndex = 9
        Me.PermissionCheckBox.Text = "Buscar actualizaciones al iniciar la aplicación."
        Me.PermissionCheckBox.UseVisualStyleBackColor = True
        '
        'UpdateForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(459, 357)
        Me.Controls.Add(Me.PermissionCheckBox)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.HelpButton)
        Me.Controls.Add(Me.StartButton)
        Me.Controls.Add(Me.StatusGroup)
        Me.Controls.Add(Me.InfoLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "UpdateForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AgendaObreren"
        Me.StatusGroup.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents InfoLabel As System.Windows.Forms.Label
    Friend WithEvents StatusGroup As System.Windows.Forms.GroupBox
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents InstallLabel As System.Windows.Forms.Label
    Friend WithEvents DownloadingLabel As System.Windows.Forms.Label
    Friend WithEvents CheckingLabel As System.Windows.Forms.Label
    Friend WithEvents StartButton As System.Windows.Forms.Button
    Friend WithEvents HelpButton As System.Windows.Forms.Button
    Friend WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents PermissionCheckBox As System.Windows.Forms.CheckBox
End Class
