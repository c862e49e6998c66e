<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AnnotationsForm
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
        Me.components = New System.ComponentModel.Container
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.LockButton = New System.Windows.Forms.ToolStripButton
        Me.EntriesGrid = New System.Windows.Forms.DataGridView
        Me.tiBackUpTimer = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LockButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Size = New System.Drawing.Size(600, 25)
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'LockButton
        '
        Me.LockButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.LockButton.Name = "LockButton"
        Me.LockButton.Text = "Contraseña"
        '
        'EntriesGrid
        '
        Me.EntriesGrid.AllowUserToAddRows = False
        Me.EntriesGrid.AllowUserToDeleteRows = False
        Me.EntriesGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EntriesGrid.Location = New System.Drawing.Point(0, 25)
        Me.EntriesGrid.ReadOnly = True
        Me.EntriesGrid.Size = New System.Drawing.Size(600, 375)
        Me.EntriesGrid.Name = "EntriesGrid"
        Me.EntriesGrid.TabIndex = 0
        '
        'tiBackUpTimer
        '
        '
        'AnnotationsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 400)
        Me.Controls.Add(Me.EntriesGrid)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "VentanaAnotaciones"
        Me.Text = "Anotaciones"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents LockButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents EntriesGrid As System.Windows.Forms.DataGridView
    Friend WithEvents tiBackUpTimer As System.Windows.Forms.Timer
End Class
