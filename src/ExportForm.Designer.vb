<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExportForm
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
    'Puede modificarse usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ExportForm))
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.AcceptButton = New System.Windows.Forms.Button()
        Me.NotesCheckBox = New System.Windows.Forms.CheckBox()
        Me.AnnotationsCheckBox = New System.Windows.Forms.CheckBox()
        Me.ContactsCheckBox = New System.Windows.Forms.CheckBox()
        Me.AppointmentsCheckBox = New System.Windows.Forms.CheckBox()
        Me.SectionLabel = New System.Windows.Forms.Label()
        Me.PathBrowseButton = New System.Windows.Forms.Button()
        Me.PathLabel = New System.Windows.Forms.Label()
        Me.PathTextBox = New System.Windows.Forms.TextBox()
        Me.IntroLabel = New System.Windows.Forms.Label()
        Me.FolderBrowser = New System.Windows.Forms.FolderBrowserDialog()
        Me.SuspendLayout()
        '
        'CancelButton
        '
        Me.CancelButton.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton.Location = New System.Drawing.Point(262, 291)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.Size = New System.Drawing.Size(75, 25)
        Me.CancelButton.TabIndex = 8
        Me.CancelButton.Text = "Cerrar"
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'HelpButton
        '
        Me.HelpButton.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpButton.Location = New System.Drawing.Point(181, 291)
        Me.HelpButton.Name = "HelpButton"
        Me.HelpButton.Size = New System.Drawing.Size(75, 25)
        Me.HelpButton.TabIndex = 7
        Me.HelpButton.Text = "Ayuda"
        Me.HelpButton.UseVisualStyleBackColor = True
        '
        'AcceptButton
        '
        Me.AcceptButton.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AcceptButton.Location = New System.Drawing.Point(100, 291)
        Me.AcceptButton.Name = "AcceptButton"
        Me.AcceptButton.Size = New System.Drawing.Size(75, 25)
        Me.AcceptButton.TabIndex = 6
        Me.AcceptButton.Text = "Aceptar"
        Me.AcceptButton.UseVisualStyleBackColor = True
        '
        'NotesCheckBox
        '
        Me.NotesCheckBox.AutoSize = True
        Me.NotesCheckBox.Enabled = False
        Me.NotesCheckBox.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NotesCheckBox.Location = New System.Drawing.Point(75, 236)
        Me.NotesCheckBox.Name = "NotesCheckBox"
        Me.NotesCheckBox.Size = New System.Drawing.Size(59, 19)
        Me.NotesCheckBox.TabIndex = 5
        Me.NotesCheckBox.Text = "Notas"
        Me.NotesCheckBox.UseVisualStyleBackColor = True
        '
        'AnnotationsCheckBox
        '
        Me.AnnotationsCheckBox.AutoSize = True
        Me.AnnotationsCheckBox.Enabled = False
        Me.AnnotationsCheckBox.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnnotationsCheckBox.Location = New System.Drawing.Point(75, 211)
        Me.AnnotationsCheckBox.Name = "AnnotationsCheckBox"
        Me.AnnotationsCheckBox.Size = New System.Drawing.Size(94, 19)
        Me.AnnotationsCheckBox.TabIndex = 4
        Me.AnnotationsCheckBox.Text = "Anotaciones"
        Me.AnnotationsCheckBox.UseVisualStyleBackColor = True
        '
        'ContactsCheckBox
        '
        Me.ContactsCheckBox.AutoSize = True
        Me.ContactsCheckBox.Enabled = False
        Me.ContactsCheckBox.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContactsCheckBox.Location = New System.Drawing.Point(75, 186)
        Me.ContactsCheckBox.Name = "ContactsCheckBox"
        Me.ContactsCheckBox.Size = New System.Drawing.Size(82, 19)
        Me.ContactsCheckBox.TabIndex = 3
        Me.ContactsCheckBox.Text = "Contactos"
        Me.ContactsCheckBox.UseVisualStyleBackColor = True
        '
        'AppointmentsCheckBox
        '
        Me.AppointmentsCheckBox.AutoSize = True
        Me.AppointmentsCheckBox.Enabled = False
        Me.AppointmentsCheckBox.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AppointmentsCheckBox.Location = New System.Drawing.Point(75, 161)
        Me.AppointmentsCheckBox.Name = "AppointmentsCheckBox"
        Me.AppointmentsCheckBox.Size = New System.Drawing.Size(194, 19)
        Me.AppointmentsCheckBox.TabIndex = 2
        Me.AppointmentsCheckBox.Text = "Citas (Incluye Eventos / Tareas)"
        Me.AppointmentsCheckBox.UseVisualStyleBackColor = True
        '
        'SectionLabel
        '
        Me.SectionLabel.AutoSize = True
        Me.SectionLabel.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SectionLabel.Location = New System.Drawing.Point(72, 132)
        Me.SectionLabel.Name = "SectionLabel"
        Me.SectionLabel.Size = New System.Drawing.Size(66, 17)
        Me.SectionLabel.TabIndex = 21
        Me.SectionLabel.Text = "Imún di"
        '
        'PathBrowseButton
        '
        Me.PathBrowseButton.Location = New System.Drawing.Point(381, 90)
        Me.PathBrowseButton.Name = "PathBrowseButton"
        Me.PathBrowseButton.Size = New System.Drawing.Size(32, 23)
        Me.PathBrowseButton.TabIndex = 1
        Me.PathBrowseButton.Text = "..."
        Me.PathBrowseButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.PathBrowseButton.UseVisualStyleBackColor = True
        '
        'PathLabel
        '
        Me.PathLabel.AutoSize = True
        Me.PathLabel.Location = New System.Drawing.Point(12, 76)
        Me.PathLabel.Name = "PathLabel"
        Me.PathLabel.Size = New System.Drawing.Size(137, 13)
        Me.PathLabel.TabIndex = 19
        Me.PathLabel.Text = "Ruta donde está MP3000"
        '
        'PathTextBox
        '
        Me.PathTextBox.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PathTextBox.Location = New System.Drawing.Point(13, 92)
        Me.PathTextBox.Name = "PathTextBox"
        Me.PathTextBox.Size = New System.Drawing.Size(362, 21)
        Me.PathTextBox.TabIndex = 0
        '
        'IntroLabel
        '
        Me.IntroLabel.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IntroLabel.Location = New System.Drawing.Point(10, 21)
        Me.IntroLabel.Name = "IntroLabel"
        Me.IntroLabel.Size = New System.Drawing.Size(407, 45)
        Me.IntroLabel.TabIndex = 17
        Me.IntroLabel.Text = "Para poder exportar datos desde Condor Real Estate / win se debe indicar la Ruta " & _
            "en donde se encuentra la carpeta MP3000."
        Me.IntroLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ExportForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(427, 337)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.HelpButton)
        Me.Controls.Add(Me.AcceptButton)
        Me.Controls.Add(Me.NotesCheckBox)
        Me.Controls.Add(Me.AnnotationsCheckBox)
        Me.Controls.Add(Me.ContactsCheckBox)
        Me.Controls.Add(Me.AppointmentsCheckBox)
        Me.Controls.Add(Me.SectionLabel)
        Me.Controls.Add(Me.PathBrowseButton)
        Me.Controls.Add(Me.PathLabel)
        Me.Controls.Add(Me.PathTextBox)
        Me.Controls.Add(Me.IntroLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "ExportForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Importar Datos de Condor Reales / win"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents HelpButton As System.Windows.Forms.Button
    Friend WithEvents AcceptButton As System.Windows.Forms.Button
    Friend WithEvents NotesCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents AnnotationsCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ContactsCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents AppointmentsCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SectionLabel As System.Windows.Forms.Label
    Friend WithEvents PathBrowseButton As System.Windows.Forms.Button
    Friend WithEvents PathLabel As System.Windows.Forms.Label
    Friend WithEvents PathTextBox As System.Windows.Forms.TextBox
    Friend WithEvents IntroLabel As System.Windows.Forms.Label
    Friend WithEvents FolderBrowser As System.Windows.Forms.FolderBrowserDialog
End Class
