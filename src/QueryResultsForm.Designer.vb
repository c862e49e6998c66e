<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QueryResultsForm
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
        Me.cboConsulta = New System.Windows.Forms.ComboBox
        Me.FlexData = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.SuspendLayout()
        '
        'cboConsulta
        '
        Me.cboConsulta.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboConsulta.FormattingEnabled = True
        Me.cboConsulta.Items.AddRange(New Object() {"", "Obligaciones", "Recordatorios", "Cumpleaños", "Festivos", "Reuniones", "Viajes", "Tareas", "Aniversarios", "Llamadas", "Mensajes", "Cuentas de correo", "Lista tareas", "Direcciones", "Telefonos", "Cuentas corrientes"})
        Me.cboConsulta.Location = New System.Drawing.Point(0, 0)
        Me.cboConsulta.Size = New System.Drawing.Size(600, 21)
        Me.cboConsulta.Name = "cboConsulta"
        Me.cboConsulta.TabIndex = 0
        '
        'FlexData
        '
        Me.FlexData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlexData.Location = New System.Drawing.Point(0, 21)
        Me.FlexData.Size = New System.Drawing.Size(600, 379)
        Me.FlexData.Name = "FlexData"
        Me.FlexData.TabIndex = 1
        '
        'QueryResultsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 400)
        Me.Controls.Add(Me.FlexData)
        Me.Controls.Add(Me.cboConsulta)
        Me.Name = "ContenedorConsulta"
        Me.Text = "Consulta"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboConsulta As System.Windows.Forms.ComboBox
    Friend WithEvents FlexData As C1.Win.C1FlexGrid.C1FlexGrid
End Class
