<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FileSelectForm
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal e As Boolean)
        Try
            If e AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(e)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.AcceptButton = New System.Windows.Forms.Button()
        Me.BrowseButton = New System.Windows.Forms.Button()
        Me.PathTextBox = New System.Windows.Forms.TextBox()
        Me.PathLabel = New System.Windows.Forms.Label()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.FolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.SuspendLayout()
        '
        'CancelButton
        '
        Me.CancelButton.Font = New System.Drawing.Font(Global.ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton.Location = New System.Drawing.Point(257, 156)
        Me.CancelButton.Name = Global.ResourceStrings.cxg(-2071575700)
        Me.CancelButton.Size = New System.Drawing.Size(75, 25)
        Me.CancelButton.TabIndex = 24
        Me.CancelButton.Text = Global.ResourceStrings.cxg(-2071575686)
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'HelpButton
        '
        Me.HelpButton.Font = New System.Drawing.Font(Global.ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpButton.Location = New System.Drawing.Point(176, 156)
        Me.HelpButton.Name = Global.ResourceStrings.cxg(-2071586801)
        Me.HelpButton.Size = New System.Drawing.Size(75, 25)
        Me.HelpButton.TabIndex = 23
        Me.HelpButton.Text = Global.ResourceStrings.cxg(-2071586800)
        Me.HelpButton.UseVisualStyleBackColor = True
        '
        'AcceptButton
        '
        Me.AcceptButton.Font = New System.Drawing.Font(Global.ResourceStrings.cxg(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AcceptButton.Location = New System.Drawing.Point(95, 156)
        Me.AcceptButton.Name = Global.ResourceStrings.cxg(-2071575621)
        Me.AcceptButton.Size = New System.Drawing.Size(75, 25)
        Me.AcceptButton.TabIndex = 22
        Me.AcceptButton.Text = Global.ResourceStrings.cxg(-2071587682)
        Me.AcceptButton.UseVisualStyleBackColor = True
        '
        'BrowseButton
        '
        Me.BrowseButton.Location = New System.Drawing.Point(375, 82)
        Me.BrowseButton.Name = Global.ResourceStrings.cxg(-2071556248)
        Me.BrowseButton.Size = New System.Drawing.Size(32, 23)
        Me.BrowseButton.TabIndex = 21
        Me.BrowseButton.Text = Global.ResourceStrings.cxg(-2071554210)
        Me.BrowseButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BrowseButton.UseVisualStyleBackColor = True
        '
        'PathTextBox
        '
        Me.PathTextBox.Font = New System.Drawing.Font(Global.ResourceStrings.cxg(-2071570004), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PathTextBox.Location = New System.Drawing.Point(7, 84)
        Me.PathTextBox.Name = Global.ResourceStrings.cxg(-2071556230)
        Me.PathTextBox.Size = New System.Drawing.Size(362, 21)
        Me.PathTextBox.TabIndex = 20
        '
        'PathLabel
        '
        Me.PathLabel.Font = New System.Drawing.Font(Global.ResourceStrings.cxg(-2071586585), 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PathLabel.Location = New System.Drawing.Point(9, 7)
        Me.PathLabel.Name = Global.ResourceStrings.cxg(-2071585846)
        Me.PathLabel.Size = New System.Drawing.Size(407, 63)
        Me.PathLabel.TabIndex = 25
        Me.PathLabel.Text = Global.ResourceStrings.cxg(-2071556468)
        Me.PathLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.FileName = Global.ResourceStrings.cxg(-2071565438)
        '
        'FileSelectForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(423, 214)
        Me.ControlBox = False
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.HelpButton)
        Me.Controls.Add(Me.AcceptButton)
        Me.Controls.Add(Me.BrowseButton)
        Me.Controls.Add(Me.PathTextBox)
        Me.Controls.Add(Me.PathLabel)
        Me.Name = Global.ResourceStrings.cxg(-2071556366)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Friend Shadows WithEvents HelpButton As System.Windows.Forms.Button
    Friend Shadows WithEvents AcceptButton As System.Windows.Forms.Button
    Friend WithEvents BrowseButton As System.Windows.Forms.Button
    Friend WithEvents PathTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PathLabel As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents FolderBrowserDialog As System.Windows.Forms.FolderBrowserDialog
End Class
