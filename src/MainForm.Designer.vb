<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripDropDownButton2 = New System.Windows.Forms.ToolStripDropDownButton
        Me.NuevaTareaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NuevoAvisoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NuevoContactoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NuevaNotaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton
        Me.OpcionesDelProgramaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpcionesDeCitasYAlarmasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PreferenciasDelCalendarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LugaresDeTrabajoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UtilidadesYHerramientasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ActualizaciónDelProgramaPorInternetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ActualizaciónDeFiestasOficialesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ModificarOnomásticasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopiasDeSeguridadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RealizarOProgramarCopiasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RestaurarDatosDesdeCopiaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImportarDatosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LocalizarTextoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AyudaYRegistroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AyudaDelProgramaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RegistroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AcercaDeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.menuCambioLugar = New System.Windows.Forms.ToolStripMenuItem
        Me.menuControlAccesos = New System.Windows.Forms.ToolStripMenuItem
        Me.W_Bloc = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.C1Sizer11 = New C1.Win.C1Sizer.C1Sizer
        Me.lblContAvisos = New System.Windows.Forms.Label
        Me.lblAvisos = New System.Windows.Forms.Label
        Me.lblContTareas = New System.Windows.Forms.Label
        Me.lblContFechas = New System.Windows.Forms.Label
        Me.lblFechas = New System.Windows.Forms.Label
        Me.lblTareas = New System.Windows.Forms.Label
        Me.cmdHoy = New System.Windows.Forms.Button
        Me.lblAnot = New System.Windows.Forms.Label
        Me.lblContAnot = New System.Windows.Forms.Label
        Me.cmdAdelante = New System.Windows.Forms.Button
        Me.DbiDate1 = New Dbi.WinControl.Date.dbiDate
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CrearNuevaCitaOTareaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CrearNuevoAvisoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdAtras = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtFiestas = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.cboYear = New System.Windows.Forms.ComboBox
        Me.lblDia = New System.Windows.Forms.Label
        Me.cboMes = New System.Windows.Forms.ComboBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lblOnomastica = New System.Windows.Forms.Label
        Me.lblAvisosRojo = New System.Windows.Forms.Label
        Me.lblAvisosVerde = New System.Windows.Forms.Label
        Me.lblTareasRojo = New System.Windows.Forms.Label
        Me.lblTareasVerde = New System.Windows.Forms.Label
        Me.lblFechasRojo = New System.Windows.Forms.Label
        Me.lblFechasVerde = New System.Windows.Forms.Label
        Me.lblAnotRojo = New System.Windows.Forms.Label
        Me.lblAnotVerde = New System.Windows.Forms.Label
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStrip1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.C1Sizer11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1Sizer11.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(48, 48)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton6, Me.ToolStripButton5, Me.ToolStripButton4, Me.ToolStripButton3, Me.ToolStripButton2, Me.ToolStripButton1, Me.ToolStripSeparator1, Me.ToolStripDropDownButton2, Me.ToolStripDropDownButton1, Me.ToolStripSeparator2, Me.ToolStripButton7, Me.W_Bloc})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(958, 39)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Image = CType(resources.GetObject("ToolStripButton6.Image"), System.Drawing.Image)
        Me.ToolStripButton6.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(106, 36)
        Me.ToolStripButton6.Text = "Citas y tareas"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Image = CType(resources.GetObject("ToolStripButton5.Image"), System.Drawing.Image)
        Me.ToolStripButton5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolStripButton5.Size = New System.Drawing.Size(86, 36)
        Me.ToolStripButton5.Text = "Contactos"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolStripButton4.Size = New System.Drawing.Size(86, 36)
        Me.ToolStripButton4.Text = "Notas"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolStripButton3.Size = New System.Drawing.Size(106, 36)
        Me.ToolStripButton3.Text = "Perfiles"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolStripButton2.Size = New System.Drawing.Size(118, 36)
        Me.ToolStripButton2.Text = "Anotaciones"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolStripButton1.Size = New System.Drawing.Size(83, 36)
        Me.ToolStripButton1.Text = "Ingresos"
        '
        'ToolStripDropDownButton2
        '
        Me.ToolStripDropDownButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevaTareaToolStripMenuItem, Me.NuevoAvisoToolStripMenuItem, Me.NuevoContactoToolStripMenuItem, Me.NuevaNotaToolStripMenuItem})
        Me.ToolStripDropDownButton2.Image = CType(resources.GetObject("ToolStripDropDownButton2.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripDropDownButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton2.Name = "ToolStripDropDownButton2"
        Me.ToolStripDropDownButton2.Size = New System.Drawing.Size(45, 36)
        Me.ToolStripDropDownButton2.Text = "ToolStripDropDownButton2"
        Me.ToolStripDropDownButton2.ToolTipText = "Crear elementos nuevos u opciones de la vista actual"
        '
        'NuevaTareaToolStripMenuItem
        '
        Me.NuevaTareaToolStripMenuItem.Name = "NuevaTareaToolStripMenuItem"
        Me.NuevaTareaToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.NuevaTareaToolStripMenuItem.Text = "Nueva tarea"
        '
        'NuevoAvisoToolStripMenuItem
        '
        Me.NuevoAvisoToolStripMenuItem.Name = "NuevoAvisoToolStripMenuItem"
        Me.NuevoAvisoToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.NuevoAvisoToolStripMenuItem.Text = "Nuevo aviso"
        '
        'NuevoContactoToolStripMenuItem
        '
        Me.NuevoContactoToolStripMenuItem.Name = "NuevoContactoToolStripMenuItem"
        Me.NuevoContactoToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.NuevoContactoToolStripMenuItem.Text = "Nuevo contacto"
        '
        'NuevaNotaToolStripMenuItem
        '
        Me.NuevaNotaToolStripMenuItem.Name = "NuevaNotaToolStripMenuItem"
        Me.NuevaNotaToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.NuevaNotaToolStripMenuItem.Text = "Nueva nota"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpcionesDelProgramaToolStripMenuItem, Me.OpcionesDeCitasYAlarmasToolStripMenuItem, Me.PreferenciasDelCalendarioToolStripMenuItem, Me.LugaresDeTrabajoToolStripMenuItem, Me.menuCambioLugar, Me.menuControlAccesos, Me.UtilidadesYHerramientasToolStripMenuItem, Me.AyudaYRegistroToolStripMenuItem, Me.SalirToolStripMenuItem})
        Me.ToolStripDropDownButton1.Image = CType(resources.GetObject("ToolStripDropDownButton1.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(45, 36)
        Me.ToolStripDropDownButton1.Text = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.ToolTipText = "Mostrar opciones del programa."
        '
        'OpcionesDelProgramaToolStripMenuItem
        '
        Me.OpcionesDelProgramaToolStripMenuItem.Name = "OpcionesDelProgramaToolStripMenuItem"
        Me.OpcionesDelProgramaToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.OpcionesDelProgramaToolStripMenuItem.Text = "Opciones del programa"
        '
        'OpcionesDeCitasYAlarmasToolStripMenuItem
        '
        Me.OpcionesDeCitasYAlarmasToolStripMenuItem.Name = "OpcionesDeCitasYAlarmasToolStripMenuItem"
        Me.OpcionesDeCitasYAlarmasToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.OpcionesDeCitasYAlarmasToolStripMenuItem.Text = "Opciones de citas y alarmas"
        '
        'PreferenciasDelCalendarioToolStripMenuItem
        '
        Me.PreferenciasDelCalendarioToolStripMenuItem.Name = "PreferenciasDelCalendarioToolStripMenuItem"
        Me.PreferenciasDelCalendarioToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.PreferenciasDelCalendarioToolStripMenuItem.Text = "Preferencias del calendario"
        '
        'LugaresDeTrabajoToolStripMenuItem
        '
        Me.LugaresDeTrabajoToolStripMenuItem.Name = "LugaresDeTrabajoToolStripMenuItem"
        Me.LugaresDeTrabajoToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.LugaresDeTrabajoToolStripMenuItem.Text = "Lugares de trabajo y bases de datos"
        '
        'UtilidadesYHerramientasToolStripMenuItem
        '
        Me.UtilidadesYHerramientasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ActualizaciónDelProgramaPorInternetToolStripMenuItem, Me.ActualizaciónDeFiestasOficialesToolStripMenuItem, Me.ModificarOnomásticasToolStripMenuItem, Me.CopiasDeSeguridadToolStripMenuItem, Me.ImportarDatosToolStripMenuItem, Me.LocalizarTextoToolStripMenuItem})
        Me.UtilidadesYHerramientasToolStripMenuItem.Name = "UtilidadesYHerramientasToolStripMenuItem"
        Me.UtilidadesYHerramientasToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.UtilidadesYHerramientasToolStripMenuItem.Text = "Utilidades y herramientas"
        '
        'ActualizaciónDelProgramaPorInternetToolStripMenuItem
        '
        Me.ActualizaciónDelProgramaPorInternetToolStripMenuItem.Name = "ActualizaciónDelProgramaPorInternetToolStripMenuItem"
        Me.ActualizaciónDelProgramaPorInternetToolStripMenuItem.Size = New System.Drawing.Size(284, 22)
        Me.ActualizaciónDelProgramaPorInternetToolStripMenuItem.Text = "Actualización por internet"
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
        Me.ModificarOnomásticasToolStripMenuItem.Text = "Onomásticas"
        '
        'CopiasDeSeguridadToolStripMenuItem
        '
        Me.CopiasDeSeguridadToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RealizarOProgramarCopiasToolStripMenuItem, Me.RestaurarDatosDesdeCopiaToolStripMenuItem})
        Me.CopiasDeSeguridadToolStripMenuItem.Name = "CopiasDeSeguridadToolStripMenuItem"
        Me.CopiasDeSeguridadToolStripMenuItem.Size = New System.Drawing.Size(284, 22)
        Me.CopiasDeSeguridadToolStripMenuItem.Text = "Copias de seguridad"
        '
        'RealizarOProgramarCopiasToolStripMenuItem
        '
        Me.RealizarOProgramarCopiasToolStripMenuItem.Name = "RealizarOProgramarCopiasToolStripMenuItem"
        Me.RealizarOProgramarCopiasToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.RealizarOProgramarCopiasToolStripMenuItem.Text = "Hacer o programar copias"
        '
        'RestaurarDatosDesdeCopiaToolStripMenuItem
        '
        Me.RestaurarDatosDesdeCopiaToolStripMenuItem.Name = "RestaurarDatosDesdeCopiaToolStripMenuItem"
        Me.RestaurarDatosDesdeCopiaToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.RestaurarDatosDesdeCopiaToolStripMenuItem.Text = "Restaurar datos desde copia"
        '
        'ImportarDatosToolStripMenuItem
        '
        Me.ImportarDatosToolStripMenuItem.Name = "ImportarDatosToolStripMenuItem"
        Me.ImportarDatosToolStripMenuItem.Size = New System.Drawing.Size(284, 22)
        Me.ImportarDatosToolStripMenuItem.Text = "Importar datos"
        '
        'LocalizarTextoToolStripMenuItem
        '
        Me.LocalizarTextoToolStripMenuItem.Name = "LocalizarTextoToolStripMenuItem"
        Me.LocalizarTextoToolStripMenuItem.Size = New System.Drawing.Size(284, 22)
        Me.LocalizarTextoToolStripMenuItem.Text = "Localizar texto"
        '
        'AyudaYRegistroToolStripMenuItem
        '
        Me.AyudaYRegistroToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AyudaDelProgramaToolStripMenuItem, Me.RegistroToolStripMenuItem, Me.AcercaDeToolStripMenuItem})
        Me.AyudaYRegistroToolStripMenuItem.Name = "AyudaYRegistroToolStripMenuItem"
        Me.AyudaYRegistroToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.AyudaYRegistroToolStripMenuItem.Text = "Ayuda y Registro"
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
        'AcercaDeToolStripMenuItem
        '
        Me.AcercaDeToolStripMenuItem.Name = "AcercaDeToolStripMenuItem"
        Me.AcercaDeToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.AcercaDeToolStripMenuItem.Text = "Acerca de..."
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.SalirToolStripMenuItem.Text = "Salir"
        '
        'menuCambioLugar
        '
        Me.menuCambioLugar.Enabled = False
        Me.menuCambioLugar.Name = "menuCambioLugar"
        Me.menuCambioLugar.Size = New System.Drawing.Size(207, 22)
        Me.menuCambioLugar.Text = "Cambiar lugar de trabajo"
        '
        'menuControlAccesos
        '
        Me.menuControlAccesos.Enabled = False
        Me.menuControlAccesos.Name = "menuControlAccesos"
        Me.menuControlAccesos.Size = New System.Drawing.Size(207, 22)
        Me.menuControlAccesos.Text = "Control de accesos"
        '
        'W_Bloc
        '
        Me.W_Bloc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.W_Bloc.Name = "W_Bloc"
        Me.W_Bloc.Size = New System.Drawing.Size(121, 23)
        Me.W_Bloc.ToolTipText = "Bloc"
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton7.Image = CType(resources.GetObject("ToolStripButton7.Image"), System.Drawing.Image)
        Me.ToolStripButton7.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton7.ToolTipText = "Ayuda del programa"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 39)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(2)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.SplitContainer1.Panel1.Controls.Add(Me.C1Sizer11)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.Color.AliceBlue
        Me.SplitContainer1.Panel2.Controls.Add(Me.ShapeContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(958, 618)
        Me.SplitContainer1.SplitterDistance = 226
        Me.SplitContainer1.SplitterWidth = 3
        Me.SplitContainer1.TabIndex = 2
        '
        'C1Sizer11
        '
        Me.C1Sizer11.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C1Sizer11.Controls.Add(Me.lblContAvisos)
        Me.C1Sizer11.Controls.Add(Me.lblAvisos)
        Me.C1Sizer11.Controls.Add(Me.lblContTareas)
        Me.C1Sizer11.Controls.Add(Me.lblContFechas)
        Me.C1Sizer11.Controls.Add(Me.lblFechas)
        Me.C1Sizer11.Controls.Add(Me.lblTareas)
        Me.C1Sizer11.Controls.Add(Me.cmdHoy)
        Me.C1Sizer11.Controls.Add(Me.lblAnot)
        Me.C1Sizer11.Controls.Add(Me.lblContAnot)
        Me.C1Sizer11.Controls.Add(Me.cmdAdelante)
        Me.C1Sizer11.Controls.Add(Me.DbiDate1)
        Me.C1Sizer11.Controls.Add(Me.cmdAtras)
        Me.C1Sizer11.Controls.Add(Me.GroupBox1)
        Me.C1Sizer11.Controls.Add(Me.GroupBox2)
        Me.C1Sizer11.Controls.Add(Me.cboYear)
        Me.C1Sizer11.Controls.Add(Me.lblDia)
        Me.C1Sizer11.Controls.Add(Me.cboMes)
        Me.C1Sizer11.Controls.Add(Me.GroupBox3)
        Me.C1Sizer11.Controls.Add(Me.lblAvisosRojo)
        Me.C1Sizer11.Controls.Add(Me.lblAvisosVerde)
        Me.C1Sizer11.Controls.Add(Me.lblTareasRojo)
        Me.C1Sizer11.Controls.Add(Me.lblTareasVerde)
        Me.C1Sizer11.Controls.Add(Me.lblFechasRojo)
        Me.C1Sizer11.Controls.Add(Me.lblFechasVerde)
        Me.C1Sizer11.Controls.Add(Me.lblAnotRojo)
        Me.C1Sizer11.Controls.Add(Me.lblAnotVerde)
        Me.C1Sizer11.GridDefinition = resources.GetString("C1Sizer11.GridDefinition")
        Me.C1Sizer11.Location = New System.Drawing.Point(3, 3)
        Me.C1Sizer11.Name = "C1Sizer11"
        Me.C1Sizer11.Size = New System.Drawing.Size(221, 612)
        Me.C1Sizer11.TabIndex = 0
        Me.C1Sizer11.Text = "C1Sizer11"
        '
        'lblContAvisos
        '
        Me.lblContAvisos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContAvisos.Location = New System.Drawing.Point(183, 233)
        Me.lblContAvisos.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblContAvisos.Name = "lblContAvisos"
        Me.lblContAvisos.Size = New System.Drawing.Size(29, 21)
        Me.lblContAvisos.TabIndex = 11
        Me.lblContAvisos.Text = "N°"
        Me.lblContAvisos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAvisos
        '
        Me.lblAvisos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAvisos.Location = New System.Drawing.Point(124, 233)
        Me.lblAvisos.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblAvisos.Name = "lblAvisos"
        Me.lblAvisos.Size = New System.Drawing.Size(55, 21)
        Me.lblAvisos.TabIndex = 10
        Me.lblAvisos.Text = "fechas"
        Me.lblAvisos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblContTareas
        '
        Me.lblContTareas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContTareas.Location = New System.Drawing.Point(77, 233)
        Me.lblContTareas.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblContTareas.Name = "lblContTareas"
        Me.lblContTareas.Size = New System.Drawing.Size(20, 21)
        Me.lblContTareas.TabIndex = 12
        Me.lblContTareas.Text = "N°"
        Me.lblContTareas.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblContFechas
        '
        Me.lblContFechas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblContFechas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContFechas.Location = New System.Drawing.Point(183, 258)
        Me.lblContFechas.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblContFechas.Name = "lblContFechas"
        Me.lblContFechas.Size = New System.Drawing.Size(29, 21)
        Me.lblContFechas.TabIndex = 11
        Me.lblContFechas.Text = "N°"
        Me.lblContFechas.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFechas
        '
        Me.lblFechas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFechas.Location = New System.Drawing.Point(124, 258)
        Me.lblFechas.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblFechas.Name = "lblFechas"
        Me.lblFechas.Size = New System.Drawing.Size(55, 21)
        Me.lblFechas.TabIndex = 6
        Me.lblFechas.Text = "Fechas"
        Me.lblFechas.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTareas
        '
        Me.lblTareas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTareas.Location = New System.Drawing.Point(28, 233)
        Me.lblTareas.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTareas.Name = "lblTareas"
        Me.lblTareas.Size = New System.Drawing.Size(45, 21)
        Me.lblTareas.TabIndex = 6
        Me.lblTareas.Text = "Notas"
        Me.lblTareas.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdHoy
        '
        Me.cmdHoy.Image = CType(resources.GetObject("cmdHoy.Image"), System.Drawing.Image)
        Me.cmdHoy.Location = New System.Drawing.Point(77, 59)
        Me.cmdHoy.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdHoy.Name = "cmdHoy"
        Me.cmdHoy.Size = New System.Drawing.Size(72, 21)
        Me.cmdHoy.TabIndex = 1
        Me.cmdHoy.UseVisualStyleBackColor = True
        '
        'lblAnot
        '
        Me.lblAnot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAnot.Location = New System.Drawing.Point(28, 258)
        Me.lblAnot.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblAnot.Name = "lblAnot"
        Me.lblAnot.Size = New System.Drawing.Size(45, 21)
        Me.lblAnot.TabIndex = 9
        Me.lblAnot.Text = "Ingresos"
        Me.lblAnot.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblContAnot
        '
        Me.lblContAnot.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblContAnot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContAnot.Location = New System.Drawing.Point(77, 258)
        Me.lblContAnot.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblContAnot.Name = "lblContAnot"
        Me.lblContAnot.Size = New System.Drawing.Size(20, 21)
        Me.lblContAnot.TabIndex = 11
        Me.lblContAnot.Text = "N°"
        Me.lblContAnot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdAdelante
        '
        Me.cmdAdelante.Image = CType(resources.GetObject("cmdAdelante.Image"), System.Drawing.Image)
        Me.cmdAdelante.Location = New System.Drawing.Point(153, 59)
        Me.cmdAdelante.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdAdelante.Name = "cmdAdelante"
        Me.cmdAdelante.Size = New System.Drawing.Size(59, 21)
        Me.cmdAdelante.TabIndex = 2
        Me.cmdAdelante.UseVisualStyleBackColor = True
        '
        'DbiDate1
        '
        Me.DbiDate1.BackColor = System.Drawing.Color.Azure
        Me.DbiDate1.Button.BackColorTo = System.Drawing.Color.Empty
        Me.DbiDate1.Button.BorderOver = Dbi.enumBorderType.NoBorder
        Me.DbiDate1.Button.Bounds = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.DbiDate1.Button.DialogResult = System.Windows.Forms.DialogResult.None
        Me.DbiDate1.Button.Enabled = False
        Me.DbiDate1.Button.Focused = False
        Me.DbiDate1.Button.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DbiDate1.Button.OverColor = System.Drawing.Color.Empty
        Me.DbiDate1.Button.OverColorTo = System.Drawing.Color.Empty
        Me.DbiDate1.Button.Text = Nothing
        Me.DbiDate1.CalendarDimension = New System.Drawing.Size(1, 2)
        Me.DbiDate1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DbiDate1.Date = New Date(2011, 11, 20, 17, 46, 30, 0)
        Me.DbiDate1.DateBorder = Dbi.enumBorderType.[Single]
        Me.DbiDate1.DateMargin = New System.Drawing.Size(0, 0)
        Me.DbiDate1.DateOffset = New System.Drawing.Size(2, 2)
        Me.DbiDate1.ExtendedView = False
        Me.DbiDate1.FirstDayOfWeek = System.DayOfWeek.Monday
        Me.DbiDate1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DbiDate1.HeaderBackColor = System.Drawing.Color.Empty
        Me.DbiDate1.HeaderBackColorTo = System.Drawing.SystemColors.Window
        Me.DbiDate1.Location = New System.Drawing.Point(4, 290)
        Me.DbiDate1.Margin = New System.Windows.Forms.Padding(2)
        Me.DbiDate1.Name = "DbiDate1"
        Me.DbiDate1.SelectedBackColorTo = System.Drawing.Color.Gainsboro
        Me.DbiDate1.SelectedBorderColor = System.Drawing.Color.Coral
        Me.DbiDate1.SelectedBorderType = Dbi.enumBorderType.NoBorder
        Me.DbiDate1.ShowDate = New Date(2011, 11, 20, 0, 0, 0, 0)
        Me.DbiDate1.Size = New System.Drawing.Size(208, 318)
        Me.DbiDate1.TabIndex = 0
        Me.DbiDate1.TitleBackColor = System.Drawing.Color.DodgerBlue
        Me.DbiDate1.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DbiDate1.TitleForeColor = System.Drawing.Color.White
        Me.DbiDate1.TodayCircle = False
        Me.DbiDate1.TodayFont = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold)
        Me.DbiDate1.TodayFormat = Dbi.enumTodayFormat.Number
        Me.DbiDate1.WeekForeColor = System.Drawing.Color.DodgerBlue
        Me.DbiDate1.WeekLineColor = System.Drawing.SystemColors.ControlDarkDark
        Me.DbiDate1.WeekNumbers = Dbi.WinControl.Date.enumWeekNumbersPosition.Inside
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CrearNuevaCitaOTareaToolStripMenuItem, Me.CrearNuevoAvisoToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(204, 48)
        '
        'CrearNuevaCitaOTareaToolStripMenuItem
        '
        Me.CrearNuevaCitaOTareaToolStripMenuItem.Name = "CrearNuevaCitaOTareaToolStripMenuItem"
        Me.CrearNuevaCitaOTareaToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.CrearNuevaCitaOTareaToolStripMenuItem.Text = "Crear nueva cita o tarea"
        '
        'CrearNuevoAvisoToolStripMenuItem
        '
        Me.CrearNuevoAvisoToolStripMenuItem.Name = "CrearNuevoAvisoToolStripMenuItem"
        Me.CrearNuevoAvisoToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.CrearNuevoAvisoToolStripMenuItem.Text = "Crear nuevo aviso"
        '
        'cmdAtras
        '
        Me.cmdAtras.Image = CType(resources.GetObject("cmdAtras.Image"), System.Drawing.Image)
        Me.cmdAtras.Location = New System.Drawing.Point(4, 59)
        Me.cmdAtras.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdAtras.Name = "cmdAtras"
        Me.cmdAtras.Size = New System.Drawing.Size(69, 21)
        Me.cmdAtras.TabIndex = 0
        Me.cmdAtras.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBox1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.GroupBox1.Controls.Add(Me.txtFiestas)
        Me.GroupBox1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(77, 109)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Size = New System.Drawing.Size(135, 74)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Fiestas"
        '
        'txtFiestas
        '
        Me.txtFiestas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFiestas.BackColor = System.Drawing.Color.Lavender
        Me.txtFiestas.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFiestas.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFiestas.Location = New System.Drawing.Point(4, 18)
        Me.txtFiestas.Margin = New System.Windows.Forms.Padding(2)
        Me.txtFiestas.Multiline = True
        Me.txtFiestas.Name = "txtFiestas"
        Me.txtFiestas.ReadOnly = True
        Me.txtFiestas.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtFiestas.Size = New System.Drawing.Size(127, 51)
        Me.txtFiestas.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.PictureBox1)
        Me.GroupBox2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Black
        Me.GroupBox2.Location = New System.Drawing.Point(4, 109)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox2.Size = New System.Drawing.Size(69, 74)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Onomásticas"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Location = New System.Drawing.Point(7, 21)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(55, 49)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'cboYear
        '
        Me.cboYear.DropDownHeight = 110
        Me.cboYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboYear.DropDownWidth = 80
        Me.cboYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboYear.FormattingEnabled = True
        Me.cboYear.IntegralHeight = False
        Me.cboYear.Location = New System.Drawing.Point(153, 84)
        Me.cboYear.Margin = New System.Windows.Forms.Padding(2)
        Me.cboYear.Name = "cboYear"
        Me.cboYear.Size = New System.Drawing.Size(59, 24)
        Me.cboYear.TabIndex = 1
        '
        'lblDia
        '
        Me.lblDia.AutoEllipsis = True
        Me.lblDia.BackColor = System.Drawing.Color.DodgerBlue
        Me.lblDia.Font = New System.Drawing.Font("Verdana", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDia.ForeColor = System.Drawing.Color.Firebrick
        Me.lblDia.Location = New System.Drawing.Point(4, 4)
        Me.lblDia.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblDia.Name = "lblDia"
        Me.lblDia.Size = New System.Drawing.Size(208, 51)
        Me.lblDia.TabIndex = 12
        Me.lblDia.Text = "mihia"
        Me.lblDia.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboMes
        '
        Me.cboMes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMes.FormattingEnabled = True
        Me.cboMes.Items.AddRange(New Object() {"enero", "febrero", "marzo", "abril", "mayo", "junio", "julio", "agosto", "septiembre", "octubre", "noviembre", "diciembre"})
        Me.cboMes.Location = New System.Drawing.Point(4, 84)
        Me.cboMes.Margin = New System.Windows.Forms.Padding(2)
        Me.cboMes.Name = "cboMes"
        Me.cboMes.Size = New System.Drawing.Size(145, 24)
        Me.cboMes.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblOnomastica)
        Me.GroupBox3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.Black
        Me.GroupBox3.Location = New System.Drawing.Point(4, 187)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox3.Size = New System.Drawing.Size(208, 42)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Fecha"
        '
        'lblOnomastica
        '
        Me.lblOnomastica.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblOnomastica.BackColor = System.Drawing.Color.Lavender
        Me.lblOnomastica.Location = New System.Drawing.Point(7, 16)
        Me.lblOnomastica.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblOnomastica.Name = "lblOnomastica"
        Me.lblOnomastica.Size = New System.Drawing.Size(193, 21)
        Me.lblOnomastica.TabIndex = 0
        '
        'lblAvisosRojo
        '
        Me.lblAvisosRojo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAvisosRojo.Image = CType(resources.GetObject("lblAvisosRojo.Image"), System.Drawing.Image)
        Me.lblAvisosRojo.Location = New System.Drawing.Point(101, 233)
        Me.lblAvisosRojo.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblAvisosRojo.Name = "lblAvisosRojo"
        Me.lblAvisosRojo.Size = New System.Drawing.Size(19, 21)
        Me.lblAvisosRojo.TabIndex = 13
        Me.lblAvisosRojo.Text = "N°"
        '
        'lblAvisosVerde
        '
        Me.lblAvisosVerde.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAvisosVerde.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblAvisosVerde.Image = CType(resources.GetObject("lblAvisosVerde.Image"), System.Drawing.Image)
        Me.lblAvisosVerde.Location = New System.Drawing.Point(101, 233)
        Me.lblAvisosVerde.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblAvisosVerde.Name = "lblAvisosVerde"
        Me.lblAvisosVerde.Size = New System.Drawing.Size(19, 21)
        Me.lblAvisosVerde.TabIndex = 5
        Me.lblAvisosVerde.Text = "N°"
        '
        'lblTareasRojo
        '
        Me.lblTareasRojo.Image = CType(resources.GetObject("lblTareasRojo.Image"), System.Drawing.Image)
        Me.lblTareasRojo.Location = New System.Drawing.Point(4, 233)
        Me.lblTareasRojo.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTareasRojo.Name = "lblTareasRojo"
        Me.lblTareasRojo.Size = New System.Drawing.Size(20, 21)
        Me.lblTareasRojo.TabIndex = 10
        Me.lblTareasRojo.Text = "N°"
        '
        'lblTareasVerde
        '
        Me.lblTareasVerde.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTareasVerde.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblTareasVerde.Image = CType(resources.GetObject("lblTareasVerde.Image"), System.Drawing.Image)
        Me.lblTareasVerde.Location = New System.Drawing.Point(4, 233)
        Me.lblTareasVerde.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTareasVerde.Name = "lblTareasVerde"
        Me.lblTareasVerde.Size = New System.Drawing.Size(20, 21)
        Me.lblTareasVerde.TabIndex = 9
        Me.lblTareasVerde.Text = "N°"
        '
        'lblFechasRojo
        '
        Me.lblFechasRojo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFechasRojo.Image = CType(resources.GetObject("lblFechasRojo.Image"), System.Drawing.Image)
        Me.lblFechasRojo.Location = New System.Drawing.Point(101, 258)
        Me.lblFechasRojo.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblFechasRojo.Name = "lblFechasRojo"
        Me.lblFechasRojo.Size = New System.Drawing.Size(19, 21)
        Me.lblFechasRojo.TabIndex = 11
        Me.lblFechasRojo.Text = "N°"
        '
        'lblFechasVerde
        '
        Me.lblFechasVerde.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFechasVerde.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblFechasVerde.Image = CType(resources.GetObject("lblFechasVerde.Image"), System.Drawing.Image)
        Me.lblFechasVerde.Location = New System.Drawing.Point(101, 258)
        Me.lblFechasVerde.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblFechasVerde.Name = "lblFechasVerde"
        Me.lblFechasVerde.Size = New System.Drawing.Size(19, 21)
        Me.lblFechasVerde.TabIndex = 9
        Me.lblFechasVerde.Text = "N°"
        '
        'lblAnotRojo
        '
        Me.lblAnotRojo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAnotRojo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAnotRojo.Image = CType(resources.GetObject("lblAnotRojo.Image"), System.Drawing.Image)
        Me.lblAnotRojo.Location = New System.Drawing.Point(4, 258)
        Me.lblAnotRojo.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblAnotRojo.Name = "lblAnotRojo"
        Me.lblAnotRojo.Size = New System.Drawing.Size(20, 21)
        Me.lblAnotRojo.TabIndex = 12
        Me.lblAnotRojo.Text = "N°"
        '
        'lblAnotVerde
        '
        Me.lblAnotVerde.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAnotVerde.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblAnotVerde.Image = CType(resources.GetObject("lblAnotVerde.Image"), System.Drawing.Image)
        Me.lblAnotVerde.Location = New System.Drawing.Point(4, 258)
        Me.lblAnotVerde.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblAnotVerde.Name = "lblAnotVerde"
        Me.lblAnotVerde.Size = New System.Drawing.Size(20, 21)
        Me.lblAnotVerde.TabIndex = 10
        Me.lblAnotVerde.Text = "N°"
        '
        'ShapeContainer2
        '
        Me.ShapeContainer2.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1})
        Me.ShapeContainer2.Size = New System.Drawing.Size(729, 618)
        Me.ShapeContainer2.TabIndex = 0
        Me.ShapeContainer2.TabStop = False
        '
        'LineShape1
        '
        Me.LineShape1.BorderColor = System.Drawing.Color.Black
        Me.LineShape1.BorderWidth = 3
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.SelectionColor = System.Drawing.Color.LightSlateGray
        Me.LineShape1.X1 = 4
        Me.LineShape1.X2 = 4
        Me.LineShape1.Y1 = -1
        Me.LineShape1.Y2 = 876
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "new appointment.gif")
        Me.ImageList1.Images.SetKeyName(1, "new event.gif")
        Me.ImageList1.Images.SetKeyName(2, "workweek view.gif")
        Me.ImageList1.Images.SetKeyName(3, "Calendar.bmp")
        Me.ImageList1.Images.SetKeyName(4, "Terminar-stat2a.bmp")
        Me.ImageList1.Images.SetKeyName(5, "Important.bmp")
        Me.ImageList1.Images.SetKeyName(6, "agt_gael.png")
        Me.ImageList1.Images.SetKeyName(7, "iceant.png")
        Me.ImageList1.Images.SetKeyName(8, "firefox.png")
        Me.ImageList1.Images.SetKeyName(9, "Outlook.png")
        Me.ImageList1.Images.SetKeyName(10, "ktip.png")
        Me.ImageList1.Images.SetKeyName(11, "stock_people.png")
        Me.ImageList1.Images.SetKeyName(12, "groupwise.png")
        Me.ImageList1.Images.SetKeyName(13, "Downloads.png")
        Me.ImageList1.Images.SetKeyName(14, "no-smoking.png")
        Me.ImageList1.Images.SetKeyName(15, "stock_book_red.png")
        Me.ImageList1.Images.SetKeyName(16, "Wallpapers.png")
        Me.ImageList1.Images.SetKeyName(17, "stock_bookmark.png")
        Me.ImageList1.Images.SetKeyName(18, "dbiPim-version.bmp")
        Me.ImageList1.Images.SetKeyName(19, "previous-150.png")
        Me.ImageList1.Images.SetKeyName(20, "next-150.png")
        Me.ImageList1.Images.SetKeyName(21, "world.bmp")
        Me.ImageList1.Images.SetKeyName(22, "go-first.png")
        Me.ImageList1.Images.SetKeyName(23, "flag_red.png")
        Me.ImageList1.Images.SetKeyName(24, "date.bmp")
        Me.ImageList1.Images.SetKeyName(25, "previous-150.png")
        Me.ImageList1.Images.SetKeyName(26, "next-150.png")
        Me.ImageList1.Images.SetKeyName(27, "home.bmp")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(958, 657)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "MainForm"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "AgendaObreren"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.C1Sizer11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1Sizer11.ResumeLayout(False)
        Me.C1Sizer11.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents ShapeContainer2 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents C1Sizer11 As C1.Win.C1Sizer.C1Sizer
    Friend WithEvents lblContFechas As System.Windows.Forms.Label
    Friend WithEvents lblFechas As System.Windows.Forms.Label
    Friend WithEvents lblFechasRojo As System.Windows.Forms.Label
    Friend WithEvents cmdHoy As System.Windows.Forms.Button
    Friend WithEvents lblAnotRojo As System.Windows.Forms.Label
    Friend WithEvents lblAnot As System.Windows.Forms.Label
    Friend WithEvents lblContAnot As System.Windows.Forms.Label
    Friend WithEvents cmdAdelante As System.Windows.Forms.Button
    Friend WithEvents DbiDate1 As Dbi.WinControl.Date.dbiDate
    Friend WithEvents cmdAtras As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtFiestas As System.Windows.Forms.TextBox
    Friend WithEvents lblAnotVerde As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cboYear As System.Windows.Forms.ComboBox
    Friend WithEvents lblDia As System.Windows.Forms.Label
    Friend WithEvents cboMes As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lblOnomastica As System.Windows.Forms.Label
    Friend WithEvents lblFechasVerde As System.Windows.Forms.Label
    Friend WithEvents lblContTareas As System.Windows.Forms.Label
    Friend WithEvents lblAvisosRojo As System.Windows.Forms.Label
    Friend WithEvents lblTareasRojo As System.Windows.Forms.Label
    Friend WithEvents lblAvisos As System.Windows.Forms.Label
    Friend WithEvents lblContAvisos As System.Windows.Forms.Label
    Friend WithEvents lblTareas As System.Windows.Forms.Label
    Friend WithEvents lblTareasVerde As System.Windows.Forms.Label
    Friend WithEvents lblAvisosVerde As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CrearNuevaCitaOTareaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CrearNuevoAvisoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents OpcionesDelProgramaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpcionesDeCitasYAlarmasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PreferenciasDelCalendarioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LugaresDeTrabajoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UtilidadesYHerramientasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ActualizaciónDelProgramaPorInternetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ActualizaciónDeFiestasOficialesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModificarOnomásticasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopiasDeSeguridadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RealizarOProgramarCopiasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RestaurarDatosDesdeCopiaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportarDatosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LocalizarTextoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AyudaYRegistroToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AyudaDelProgramaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RegistroToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AcercaDeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripDropDownButton2 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents NuevaTareaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NuevoAvisoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NuevoContactoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NuevaNotaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuCambioLugar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuControlAccesos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents W_Bloc As System.Windows.Forms.ToolStripComboBox
End Class
