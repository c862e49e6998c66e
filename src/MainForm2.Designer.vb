<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm2))
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AgendaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CitasOTareasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AvisosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContactosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AnotacionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NotasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Notas1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Notas2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Notas3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Notas4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Notas5ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Notas6ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Notas7ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Notas8ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Notas9ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Notas10ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Notas11ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Notas12ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Notas13ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Notas14ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Notas15ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CalendarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.UtilidadesYHerramientasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ActualizaciónDelProgramaPorInternetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ActualizaciónDeFiestasOficialesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ModificarOnomásticasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopiasDeSeguridadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RealizarOProgramarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RestaurarDatosDesdeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImportarDatosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AyudaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AyudaDelProgramaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RegistroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AcercaDeToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.NotifyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DbiPIM1 = New Dbi.PIM.dbiPIM
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.NotifyIcon1.BalloonTipText = "Se ha minimizado la aplicación Agenda Cap10 de Obreren en la barra de tareas."
        Me.NotifyIcon1.BalloonTipTitle = "AgendaObreren"
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "AgendaObreren"
        Me.NotifyIcon1.Visible = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AgendaToolStripMenuItem, Me.CitasOTareasToolStripMenuItem, Me.AvisosToolStripMenuItem, Me.ContactosToolStripMenuItem, Me.AnotacionesToolStripMenuItem, Me.NotasToolStripMenuItem, Me.CalendarioToolStripMenuItem, Me.ToolStripSeparator2, Me.ToolStripMenuItem3, Me.ToolStripMenuItem2, Me.ToolStripMenuItem5, Me.ToolStripMenuItem1, Me.ToolStripSeparator1, Me.ToolStripMenuItem4, Me.UtilidadesYHerramientasToolStripMenuItem, Me.AyudaToolStripMenuItem, Me.NotifyToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(208, 368)
        Me.ContextMenuStrip1.Text = "AgendaObreren"
        '
        'AgendaToolStripMenuItem
        '
        Me.AgendaToolStripMenuItem.Name = "AgendaToolStripMenuItem"
        Me.AgendaToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.AgendaToolStripMenuItem.Text = "Ver agenda"
        '
        'CitasOTareasToolStripMenuItem
        '
        Me.CitasOTareasToolStripMenuItem.Name = "CitasOTareasToolStripMenuItem"
        Me.CitasOTareasToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.CitasOTareasToolStripMenuItem.Text = "Apuntes o tareas"
        '
        'AvisosToolStripMenuItem
        '
        Me.AvisosToolStripMenuItem.Name = "AvisosToolStripMenuItem"
        Me.AvisosToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.AvisosToolStripMenuItem.Text = "Recordatorios"
        '
        'ContactosToolStripMenuItem
        '
        Me.ContactosToolStripMenuItem.Name = "ContactosToolStripMenuItem"
        Me.ContactosToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.ContactosToolStripMenuItem.Text = "Contactos"
        '
        'AnotacionesToolStripMenuItem
        '
        Me.AnotacionesToolStripMenuItem.Name = "AnotacionesToolStripMenuItem"
        Me.AnotacionesToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.AnotacionesToolStripMenuItem.Text = "Anotaciones"
        '
        'NotasToolStripMenuItem
        '
        Me.NotasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Notas1ToolStripMenuItem, Me.Notas2ToolStripMenuItem, Me.Notas3ToolStripMenuItem, Me.Notas4ToolStripMenuItem, Me.Notas5ToolStripMenuItem, Me.Notas6ToolStripMenuItem, Me.Notas7ToolStripMenuItem, Me.Notas8ToolStripMenuItem, Me.Notas9ToolStripMenuItem, Me.Notas10ToolStripMenuItem, Me.Notas11ToolStripMenuItem, Me.Notas12ToolStripMenuItem, Me.Notas13ToolStripMenuItem, Me.Notas14ToolStripMenuItem, Me.Notas15ToolStripMenuItem})
        Me.NotasToolStripMenuItem.Name = "NotasToolStripMenuItem"
        Me.NotasToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.NotasToolStripMenuItem.Text = "Anuario"
        '
        'Notas1ToolStripMenuItem
        '
        Me.Notas1ToolStripMenuItem.Name = "Notas1ToolStripMenuItem"
        Me.Notas1ToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.Notas1ToolStripMenuItem.Text = "Notas1"
        '
        'Notas2ToolStripMenuItem
        '
        Me.Notas2ToolStripMenuItem.Name = "Notas2ToolStripMenuItem"
        Me.Notas2ToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.Notas2ToolStripMenuItem.Text = "Notas2"
        '
        'Notas3ToolStripMenuItem
        '
        Me.Notas3ToolStripMenuItem.Name = "Notas3ToolStripMenuItem"
        Me.Notas3ToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.Notas3ToolStripMenuItem.Text = "Notas3"
        '
        'Notas4ToolStripMenuItem
        '
        Me.Notas4ToolStripMenuItem.Name = "Notas4ToolStripMenuItem"
        Me.Notas4ToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.Notas4ToolStripMenuItem.Text = "Notas4"
        '
        'Notas5ToolStripMenuItem
        '
        Me.Notas5ToolStripMenuItem.Name = "Notas5ToolStripMenuItem"
        Me.Notas5ToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.Notas5ToolStripMenuItem.Text = "Notas5"
        '
        'Notas6ToolStripMenuItem
        '
        Me.Notas6ToolStripMenuItem.Name = "Notas6ToolStripMenuItem"
        Me.Notas6ToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.Notas6ToolStripMenuItem.Text = "Notas6"
        '
        'Notas7ToolStripMenuItem
        '
        Me.Notas7ToolStripMenuItem.Name = "Notas7ToolStripMenuItem"
        Me.Notas7ToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.Notas7ToolStripMenuItem.Text = "Notas7"
        '
        'Notas8ToolStripMenuItem
        '
        Me.Notas8ToolStripMenuItem.Name = "Notas8ToolStripMenuItem"
        Me.Notas8ToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.Notas8ToolStripMenuItem.Text = "Notas8"
        '
        'Notas9ToolStripMenuItem
        '
        Me.Notas9ToolStripMenuItem.Name = "Notas9ToolStripMenuItem"
        Me.Notas9ToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.Notas9ToolStripMenuItem.Text = "Notas9"
        '
        'Notas10ToolStripMenuItem
        '
        Me.Notas10ToolStripMenuItem.Name = "Notas10ToolStripMenuItem"
        Me.Notas10ToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.Notas10ToolStripMenuItem.Text = "Notas10"
        '
        'Notas11ToolStripMenuItem
        '
        Me.Notas11ToolStripMenuItem.Name = "Notas11ToolStripMenuItem"
        Me.Notas11ToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.Notas11ToolStripMenuItem.Text = "Notas11"
        '
        'Notas12ToolStripMenuItem
        '
        Me.Notas12ToolStripMenuItem.Name = "Notas12ToolStripMenuItem"
        Me.Notas12ToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.Notas12ToolStripMenuItem.Text = "Notas12"
        '
        'Notas13ToolStripMenuItem
        '
        Me.Notas13ToolStripMenuItem.Name = "Notas13ToolStripMenuItem"
        Me.Notas13ToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.Notas13ToolStripMenuItem.Text = "Notas13"
        '
        'Notas14ToolStripMenuItem
        '
        Me.Notas14ToolStripMenuItem.Name = "Notas14ToolStripMenuItem"
        Me.Notas14ToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.Notas14ToolStripMenuItem.Text = "Notas14"
        '
        'Notas15ToolStripMenuItem
        '
        Me.Notas15ToolStripMenuItem.Name = "Notas15ToolStripMenuItem"
        Me.Notas15ToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.Notas15ToolStripMenuItem.Text = "Notas15"
        '
        'CalendarioToolStripMenuItem
        '
        Me.CalendarioToolStripMenuItem.Name = "CalendarioToolStripMenuItem"
        Me.CalendarioToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.CalendarioToolStripMenuItem.Text = "Calendario"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(204, 6)
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(207, 22)
        Me.ToolStripMenuItem3.Text = "Utilidades y herramientas"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(207, 22)
        Me.ToolStripMenuItem2.Text = "Ayuda del programa"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(207, 22)
        Me.ToolStripMenuItem5.Text = "Mostrar notas"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(207, 22)
        Me.ToolStripMenuItem1.Text = "Registro"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(204, 6)
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(207, 22)
        Me.ToolStripMenuItem4.Text = "Mostrar eventos actuales"
        '
        'UtilidadesYHerramientasToolStripMenuItem
        '
        Me.UtilidadesYHerramientasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ActualizaciónDelProgramaPorInternetToolStripMenuItem, Me.ActualizaciónDeFiestasOficialesToolStripMenuItem, Me.ModificarOnomásticasToolStripMenuItem, Me.CopiasDeSeguridadToolStripMenuItem, Me.ImportarDatosToolStripMenuItem})
        Me.UtilidadesYHerramientasToolStripMenuItem.Name = "UtilidadesYHerramientasToolStripMenuItem"
        Me.UtilidadesYHerramientasToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.UtilidadesYHerramientasToolStripMenuItem.Text = "Utilidades y herramientas"
        '
        'ActualizaciónDelProgramaPorInternetToolStripMenuItem
        '
        Me.ActualizaciónDelProgramaPorInternetToolStripMenuItem.Name = "ActualizaciónDelProgramaPorInternetToolStripMenuItem"
        Me.ActualizaciónDelProgramaPorInternetToolStripMenuItem.Size = New System.Drawing.Size(284, 22)
        Me.ActualizaciónDelProgramaPorInternetToolStripMenuItem.Text = "Actualizar programa por Internet"
        '
        'ActualizaciónDeFiestasOficialesToolStripMenuItem
        '
        Me.ActualizaciónDeFiestasOficialesToolStripMenuItem.Name = "ActualizaciónDeFiestasOficialesToolStripMenuItem"
        Me.ActualizaciónDeFiestasOficialesToolStripMenuItem.Size = New System.Drawing.Size(284, 22)
        Me.ActualizaciónDeFiestasOficialesToolStripMenuItem.Text = "Actualizar fiestas oficiales"
        '
        'ModificarOnomásticasToolStripMenuItem
        '
        Me.ModificarOnomásticasToolStripMenuItem.Name = "ModificarOnomásticasToolStripMenuItem"
        Me.ModificarOnomásticasToolStripMenuItem.Size = New System.Drawing.Size(284, 22)
        Me.ModificarOnomásticasToolStripMenuItem.Text = "Modificar onomásticas"
        '
        'CopiasDeSeguridadToolStripMenuItem
        '
        Me.CopiasDeSeguridadToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RealizarOProgramarToolStripMenuItem, Me.RestaurarDatosDesdeToolStripMenuItem})
        Me.CopiasDeSeguridadToolStripMenuItem.Name = "CopiasDeSeguridadToolStripMenuItem"
        Me.CopiasDeSeguridadToolStripMenuItem.Size = New System.Drawing.Size(284, 22)
        Me.CopiasDeSeguridadToolStripMenuItem.Text = "Realizar copias de seguridad"
        '
        'RealizarOProgramarToolStripMenuItem
        '
        Me.RealizarOProgramarToolStripMenuItem.Name = "RealizarOProgramarToolStripMenuItem"
        Me.RealizarOProgramarToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.RealizarOProgramarToolStripMenuItem.Text = "Realizar o programar copias"
        '
        'RestaurarDatosDesdeToolStripMenuItem
        '
        Me.RestaurarDatosDesdeToolStripMenuItem.Name = "RestaurarDatosDesdeToolStripMenuItem"
        Me.RestaurarDatosDesdeToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.RestaurarDatosDesdeToolStripMenuItem.Text = "Restaurar datos desde"
        '
        'ImportarDatosToolStripMenuItem
        '
        Me.ImportarDatosToolStripMenuItem.Name = "ImportarDatosToolStripMenuItem"
        Me.ImportarDatosToolStripMenuItem.Size = New System.Drawing.Size(284, 22)
        Me.ImportarDatosToolStripMenuItem.Text = "Importar"
        '
        'AyudaToolStripMenuItem
        '
        Me.AyudaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AyudaDelProgramaToolStripMenuItem, Me.RegistroToolStripMenuItem, Me.AcercaDeToolStripMenuItem1})
        Me.AyudaToolStripMenuItem.Name = "AyudaToolStripMenuItem"
        Me.AyudaToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.AyudaToolStripMenuItem.Text = "Historial de eventos"
        '
        'AyudaDelProgramaToolStripMenuItem
        '
        Me.AyudaDelProgramaToolStripMenuItem.Name = "AyudaDelProgramaToolStripMenuItem"
        Me.AyudaDelProgramaToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.AyudaDelProgramaToolStripMenuItem.Text = "Ayuda del programa"
        '
        'RegistroToolStripMenuItem
        '
        Me.RegistroToolStripMenuItem.Name = "RegistroToolStripMenuItem"
        Me.RegistroToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.RegistroToolStripMenuItem.Text = "Registro"
        '
        'AcercaDeToolStripMenuItem1
        '
        Me.AcercaDeToolStripMenuItem1.Name = "AcercaDeToolStripMenuItem1"
        Me.AcercaDeToolStripMenuItem1.Size = New System.Drawing.Size(182, 22)
        Me.AcercaDeToolStripMenuItem1.Text = "Acerca de"
        '
        'NotifyToolStripMenuItem
        '
        Me.NotifyToolStripMenuItem.Name = "NotifyToolStripMenuItem"
        Me.NotifyToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.NotifyToolStripMenuItem.Text = "Notificar próximo evento"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Timer3
        '
        Me.Timer3.Interval = 120000
        '
        'Timer4
        '
        Me.Timer4.Interval = 10000
        '
        'MainForm2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(432, 219)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximizeBox = False
        Me.Name = "MainForm2"
        Me.Opacity = 0
        Me.ShowInTaskbar = False
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents NotifyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AyudaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UtilidadesYHerramientasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ActualizaciónDelProgramaPorInternetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ActualizaciónDeFiestasOficialesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModificarOnomásticasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopiasDeSeguridadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AgendaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CitasOTareasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AvisosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContactosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnotacionesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CalendarioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DbiPIM1 As Dbi.PIM.dbiPIM
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Notas1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Notas2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Notas3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Notas4ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Notas5ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Notas6ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Notas7ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Notas8ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Notas9ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Notas10ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Notas11ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Notas12ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Notas13ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Notas14ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Notas15ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RealizarOProgramarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RestaurarDatosDesdeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents ImportarDatosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents AyudaDelProgramaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RegistroToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AcercaDeToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer4 As System.Windows.Forms.Timer

End Class
