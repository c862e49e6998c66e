<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MoonPhaseForm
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
        Me.ImageCalendar = New System.Windows.Forms.PictureBox
        Me.hour = New System.Windows.Forms.Label
        Me.idrop = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'ImageCalendar
        '
        Me.ImageCalendar.Location = New System.Drawing.Point(12, 12)
        Me.ImageCalendar.Size = New System.Drawing.Size(64, 64)
        Me.ImageCalendar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ImageCalendar.Name = "ImageCalendar"
        Me.ImageCalendar.TabIndex = 0
        '
        'hour
        '
        Me.hour.AutoSize = True
        Me.hour.Location = New System.Drawing.Point(12, 85)
        Me.hour.Size = New System.Drawing.Size(0, 13)
        Me.hour.Name = "hour"
        Me.hour.TabIndex = 1
        '
        'idrop
        '
        Me.idrop.TransparentColor = System.Drawing.Color.Transparent
        '
        'MoonPhaseForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(200, 150)
        Me.Controls.Add(Me.hour)
        Me.Controls.Add(Me.ImageCalendar)
        Me.Name = "Calendar"
        Me.Text = "Fase lunar"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ImageCalendar As System.Windows.Forms.PictureBox
    Friend WithEvents hour As System.Windows.Forms.Label
    Friend WithEvents idrop As System.Windows.Forms.ImageList
End Class
