Partial Public NotInheritable Class MainForm4
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm4))
        Me.FG = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.EliminarToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfirmarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CopiarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PegarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.PegarTodoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.C1Sizer1 = New C1.Win.C1Sizer.C1Sizer()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbNuevo = New System.Windows.Forms.ToolStripButton()
        Me.tsbControl = New System.Windows.Forms.ToolStripDropDownButton()
        Me.PrimeraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FinalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbGuardar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbImprimir = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrevio = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbEstado = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbAlumnosFicha = New System.Windows.Forms.ToolStripButton()
        Me.tsbDatos = New System.Windows.Forms.ToolStripDropDownButton()
        Me.VerDatosBaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NuevaActualizaciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbCalendario = New System.Windows.Forms.ToolStripButton()
        Me.tsbAyudas = New System.Windows.Forms.ToolStripSplitButton()
        Me.VisualizarToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportarPDFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsbPalm = New System.Windows.Forms.ToolStripSplitButton()
        Me.DesdePalmAlPCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.CalendarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.TareasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ComentariosToolStripMenuItem = New System.Windows.Forms.ToolStripButton()
        Me.C1Sizer2 = New C1.Win.C1Sizer.C1Sizer()
        Me.mmTexto = New System.Windows.Forms.TextBox()
        Me.bHoy = New C1.Win.C1Input.C1Button()
        Me.bNovFinDia = New C1.Win.C1Input.C1Button()
        Me.bNovInicioDia = New C1.Win.C1Input.C1Button()
        Me.bEnd2 = New C1.Win.C1Input.C1Button()
        Me.bPos2 = New C1.Win.C1Input.C1Button()
        Me.bUpDateDia = New C1.Win.C1Input.C1Button()
        Me.bPrevious2 = New C1.Win.C1Input.C1Button()
        Me.ToolStripButton10 = New C1.Win.C1Input.C1Button()
        Me.bEnterMañana = New C1.Win.C1Input.C1Button()
        Me.bFecha = New C1.Win.C1Input.C1Button()
        Me.bInstantanea = New C1.Win.C1Input.C1Button()
        Me.bMaterias = New C1.Win.C1Input.C1Button()
        Me.bActividades = New C1.Win.C1Input.C1Button()
        Me.bProfesores = New C1.Win.C1Input.C1Button()
        Me.bAlumnos = New C1.Win.C1Input.C1Button()
        Me.bAlumnosOrden = New C1.Win.C1Input.C1Button()
        Me.bEntradas = New C1.Win.C1Input.C1Button()
        Me.bNota = New C1.Win.C1Input.C1Button()
        Me.bPalm = New C1.Win.C1Input.C1Button()
        Me.bNuevaIntro = New C1.Win.C1Input.C1Button()
        Me.bNuevoSusti = New C1.Win.C1Input.C1Button()
        Me.bNuevaAct = New C1.Win.C1Input.C1Button()
        Me.bNuevoAlu = New C1.Win.C1Input.C1Button()
        Me.bNuevoAlu2 = New C1.Win.C1Input.C1Button()
        Me.bNuevaInicio = New C1.Win.C1Input.C1Button()
        Me.bGuardar = New C1.Win.C1Input.C1Button()
        Me.bAbrir = New C1.Win.C1Input.C1Button()
        Me.bNuevo = New C1.Win.C1Input.C1Button()
        Me.bDown = New C1.Win.C1Input.C1Button()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.TimerMinuto = New System.Windows.Forms.Timer(Me._components)
        CType(Me.FG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.C1Sizer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1Sizer1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.C1Sizer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1Sizer2.SuspendLayout()
        Me.SuspendLayout()
        '
        'FG
        '
        Me.FG.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FG.AutoResize = False
        Me.FG.BackColor = System.Drawing.Color.WhiteSmoke
        Me.FG.ColumnInfo = resources.GetString("FG.ColumnInfo")
        Me.FG.ContextMenuStrip = Me.ContextMenuStrip1
        Me.FG.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.FG.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FG.Location = New System.Drawing.Point(12, 75)
        Me.FG.Name = "FG"
        Me.FG.Rows.DefaultSize = 22
        Me.FG.Rows.MinSize = 23
        Me.FG.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.FG.ShowCellLabels = True
        Me.FG.Size = New System.Drawing.Size(988, 610)
        Me.FG.StyleInfo = resources.GetString("FG.StyleInfo")
        Me.FG.TabIndex = 9
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EliminarToolStripMenuItem2, Me.ConfirmarToolStripMenuItem, Me.ToolStripSeparator1, Me.CopiarToolStripMenuItem, Me.PegarToolStripMenuItem, Me.ToolStripSeparator8, Me.PegarTodoToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(227, 148)
        '
        'EliminarToolStripMenuItem2
        '
        Me.EliminarToolStripMenuItem2.Name = "EliminarToolStripMenuItem2"
        Me.EliminarToolStripMenuItem2.Size = New System.Drawing.Size(226, 22)
        Me.EliminarToolStripMenuItem2.Text = "Eliminar"
        '
        'ConfirmarToolStripMenuItem
        '
        Me.ConfirmarToolStripMenuItem.Name = "ConfirmarToolStripMenuItem"
        Me.ConfirmarToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.ConfirmarToolStripMenuItem.Text = "Confirmar"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(223, 6)
        '
        'CopiarToolStripMenuItem
        '
        Me.CopiarToolStripMenuItem.Name = "CopiarToolStripMenuItem"
        Me.CopiarToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.CopiarToolStripMenuItem.Text = "Copiar"
        '
        'PegarToolStripMenuItem
        '
        Me.PegarToolStripMenuItem.Name = "PegarToolStripMenuItem"
        Me.PegarToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.PegarToolStripMenuItem.Text = "Pegar"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(223, 6)
        '
        'PegarTodoToolStripMenuItem
        '
        Me.PegarTodoToolStripMenuItem.Name = "PegarTodoToolStripMenuItem"
        Me.PegarTodoToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.PegarTodoToolStripMenuItem.Text = "Pegar todo ..."
        '
        'C1Sizer1
        '
        Me.C1Sizer1.Controls.Add(Me.ToolStrip1)
        Me.C1Sizer1.Dock = System.Windows.Forms.DockStyle.Top
        Me.C1Sizer1.GridDefinition = "5.63330252218689:False:True;84.4082304526749:False:False;"
        Me.C1Sizer1.Location = New System.Drawing.Point(0, 0)
        Me.C1Sizer1.Name = "C1Sizer1"
        Me.C1Sizer1.Padding = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.C1Sizer1.Size = New System.Drawing.Size(1012, 40)
        Me.C1Sizer1.TabIndex = 10
        Me.C1Sizer1.Text = "C1Sizer1"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNuevo, Me.tsbControl, Me.tsbGuardar, Me.ToolStripSeparator2, Me.tsbImprimir, Me.tsbPrevio, Me.ToolStripSeparator5, Me.tsbEstado, Me.ToolStripButton9, Me.ToolStripSeparator10, Me.tsbAlumnosFicha, Me.tsbDatos, Me.tsbCalendario, Me.tsbAyudas, Me.TsbPalm, Me.ToolStripSeparator3, Me.ComentariosToolStripMenuItem})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1012, 31)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbNuevo
        '
        Me.tsbNuevo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbNuevo.Image = CType(resources.GetObject("tsbNuevo.Image"), System.Drawing.Image)
        Me.tsbNuevo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNuevo.Name = "tsbNuevo"
        Me.tsbNuevo.Size = New System.Drawing.Size(28, 28)
        Me.tsbNuevo.Text = "tsbNuevo"
        Me.tsbNuevo.ToolTipText = "Crear nueva reserva"
        '
        'tsbControl
        '
        Me.tsbControl.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbControl.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrimeraToolStripMenuItem, Me.FinalToolStripMenuItem})
        Me.tsbControl.Image = CType(resources.GetObject("tsbControl.Image"), System.Drawing.Image)
        Me.tsbControl.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbControl.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbControl.Name = "tsbControl"
        Me.tsbControl.Size = New System.Drawing.Size(37, 28)
        Me.tsbControl.Text = "Control"
        Me.tsbControl.ToolTipText = "Control"
        '
        'PrimeraToolStripMenuItem
        '
        Me.PrimeraToolStripMenuItem.Name = "PrimeraToolStripMenuItem"
        Me.PrimeraToolStripMenuItem.Size = New System.Drawing.Size(253, 22)
        Me.PrimeraToolStripMenuItem.Text = "Posicionar Primero"
        '
        'FinalToolStripMenuItem
        '
        Me.FinalToolStripMenuItem.Name = "FinalToolStripMenuItem"
        Me.FinalToolStripMenuItem.Size = New System.Drawing.Size(253, 22)
        Me.FinalToolStripMenuItem.Text = "Posicionar Ultimo"
        '
        'tsbGuardar
        '
        Me.tsbGuardar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbGuardar.Image = CType(resources.GetObject("tsbGuardar.Image"), System.Drawing.Image)
        Me.tsbGuardar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbGuardar.Name = "tsbGuardar"
        Me.tsbGuardar.Size = New System.Drawing.Size(28, 28)
        Me.tsbGuardar.Text = "tsbAnual"
        Me.tsbGuardar.ToolTipText = "Guardar Modificaciones actuales"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 31)
        '
        'tsbImprimir
        '
        Me.tsbImprimir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbImprimir.Image = CType(resources.GetObject("tsbImprimir.Image"), System.Drawing.Image)
        Me.tsbImprimir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbImprimir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbImprimir.Name = "tsbImprimir"
        Me.tsbImprimir.Size = New System.Drawing.Size(28, 28)
        Me.tsbImprimir.Text = "tsbNuevo"
        Me.tsbImprimir.ToolTipText = "Imprimir Ficha Actual"
        '
        'tsbPrevio
        '
        Me.tsbPrevio.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrevio.Image = CType(resources.GetObject("tsbPrevio.Image"), System.Drawing.Image)
        Me.tsbPrevio.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrevio.Name = "tsbPrevio"
        Me.tsbPrevio.Size = New System.Drawing.Size(28, 28)
        Me.tsbPrevio.Text = "tsbNuevo"
        Me.tsbPrevio.ToolTipText = "Vista Previa"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 31)
        '
        'tsbEstado
        '
        Me.tsbEstado.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbEstado.Image = CType(resources.GetObject("tsbEstado.Image"), System.Drawing.Image)
        Me.tsbEstado.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEstado.Name = "tsbEstado"
        Me.tsbEstado.Size = New System.Drawing.Size(28, 28)
        Me.tsbEstado.Text = "Control"
        Me.tsbEstado.ToolTipText = "Control Estado"
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton9.Image = CType(resources.GetObject("ToolStripButton9.Image"), System.Drawing.Image)
        Me.ToolStripButton9.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Size = New System.Drawing.Size(28, 28)
        Me.ToolStripButton9.Text = "tsbNuevo"
        Me.ToolStripButton9.ToolTipText = "Control "
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 31)
        '
        'tsbAlumnosFicha
        '
        Me.tsbAlumnosFicha.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbAlumnosFicha.Image = CType(resources.GetObject("tsbAlumnosFicha.Image"), System.Drawing.Image)
        Me.tsbAlumnosFicha.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAlumnosFicha.Name = "tsbAlumnosFicha"
        Me.tsbAlumnosFicha.Size = New System.Drawing.Size(28, 28)
        Me.tsbAlumnosFicha.ToolTipText = "Datos Ficha Actual - Control"
        '
        'tsbDatos
        '
        Me.tsbDatos.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDatos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VerDatosBaseToolStripMenuItem, Me.NuevaActualizaciónToolStripMenuItem})
        Me.tsbDatos.Image = CType(resources.GetObject("tsbDatos.Image"), System.Drawing.Image)
        Me.tsbDatos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDatos.Name = "tsbDatos"
        Me.tsbDatos.Size = New System.Drawing.Size(37, 28)
        Me.tsbDatos.Text = "tsbAnual"
        Me.tsbDatos.ToolTipText = "Datos Controlados mediante DataBase"
        '
        'VerDatosBaseToolStripMenuItem
        '
        Me.VerDatosBaseToolStripMenuItem.Name = "VerDatosBaseToolStripMenuItem"
        Me.VerDatosBaseToolStripMenuItem.Size = New System.Drawing.Size(313, 22)
        Me.VerDatosBaseToolStripMenuItem.Text = "Ver Datos Base"
        '
        'NuevaActualizaciónToolStripMenuItem
        '
        Me.NuevaActualizaciónToolStripMenuItem.Name = "NuevaActualizaciónToolStripMenuItem"
        Me.NuevaActualizaciónToolStripMenuItem.Size = New System.Drawing.Size(313, 22)
        Me.NuevaActualizaciónToolStripMenuItem.Text = "Nueva Actualización"
        '
        'tsbCalendario
        '
        Me.tsbCalendario.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbCalendario.Image = CType(resources.GetObject("tsbCalendario.Image"), System.Drawing.Image)
        Me.tsbCalendario.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCalendario.Name = "tsbCalendario"
        Me.tsbCalendario.Size = New System.Drawing.Size(28, 28)
        Me.tsbCalendario.Text = "Datos Ficha Actual"
        Me.tsbCalendario.ToolTipText = "Pegar"
        '
        'tsbAyudas
        '
        Me.tsbAyudas.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbAyudas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VisualizarToolStripMenuItem3, Me.ExportarPDFToolStripMenuItem, Me.ToolStripMenuItem1})
        Me.tsbAyudas.Image = CType(resources.GetObject("tsbAyudas.Image"), System.Drawing.Image)
        Me.tsbAyudas.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAyudas.Name = "tsbAyudas"
        Me.tsbAyudas.Size = New System.Drawing.Size(40, 28)
        Me.tsbAyudas.Text = "Ayudas"
        Me.tsbAyudas.ToolTipText = "Ayudas,Manual y avisos DBI"
        '
        'VisualizarToolStripMenuItem3
        '
        Me.VisualizarToolStripMenuItem3.Name = "VisualizarToolStripMenuItem3"
        Me.VisualizarToolStripMenuItem3.Size = New System.Drawing.Size(254, 22)
        Me.VisualizarToolStripMenuItem3.Text = "Visualizar Manual Reservas PDF"
        '
        'ExportarPDFToolStripMenuItem
        '
        Me.ExportarPDFToolStripMenuItem.Name = "ExportarPDFToolStripMenuItem"
        Me.ExportarPDFToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.ExportarPDFToolStripMenuItem.Text = "Exportar PDF"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(254, 22)
        Me.ToolStripMenuItem1.Text = "Visualizar Ayudas DBI"
        '
        'TsbPalm
        '
        Me.TsbPalm.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsbPalm.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DesdePalmAlPCToolStripMenuItem, Me.ToolStripMenuItem2, Me.ToolStripSeparator6, Me.CalendarioToolStripMenuItem, Me.ToolStripMenuItem3, Me.ToolStripSeparator9, Me.TareasToolStripMenuItem})
        Me.TsbPalm.Image = CType(resources.GetObject("TsbPalm.Image"), System.Drawing.Image)
        Me.TsbPalm.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TsbPalm.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbPalm.Name = "TsbPalm"
        Me.TsbPalm.Size = New System.Drawing.Size(40, 28)
        Me.TsbPalm.Text = "Palm"
        Me.TsbPalm.ToolTipText = "Programa PC-PALM"
        '
        'DesdePalmAlPCToolStripMenuItem
        '
        Me.DesdePalmAlPCToolStripMenuItem.Name = "DesdePalmAlPCToolStripMenuItem"
        Me.DesdePalmAlPCToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.DesdePalmAlPCToolStripMenuItem.Text = "Desde PALM al PC"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(225, 22)
        Me.ToolStripMenuItem2.Text = "ToolStripMenuItem2"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(222, 6)
        '
        'CalendarioToolStripMenuItem
        '
        Me.CalendarioToolStripMenuItem.Name = "CalendarioToolStripMenuItem"
        Me.CalendarioToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.CalendarioToolStripMenuItem.Text = "Calendario"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(225, 22)
        Me.ToolStripMenuItem3.Text = "Notas para Familias"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(222, 6)
        '
        'TareasToolStripMenuItem
        '
        Me.TareasToolStripMenuItem.Name = "TareasToolStripMenuItem"
        Me.TareasToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.TareasToolStripMenuItem.Text = "Monitores Calendario"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 31)
        '
        'ComentariosToolStripMenuItem
        '
        Me.ComentariosToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ComentariosToolStripMenuItem.Image = CType(resources.GetObject("ComentariosToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ComentariosToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ComentariosToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ComentariosToolStripMenuItem.Name = "ComentariosToolStripMenuItem"
        Me.ComentariosToolStripMenuItem.Size = New System.Drawing.Size(28, 28)
        Me.ComentariosToolStripMenuItem.Text = "Pruebas"
        Me.ComentariosToolStripMenuItem.ToolTipText = "Rebuild Pruebas"
        '
        'C1Sizer2
        '
        Me.C1Sizer2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C1Sizer2.Controls.Add(Me.mmTexto)
        Me.C1Sizer2.Controls.Add(Me.bHoy)
        Me.C1Sizer2.Controls.Add(Me.bNovFinDia)
        Me.C1Sizer2.Controls.Add(Me.bNovInicioDia)
        Me.C1Sizer2.Controls.Add(Me.bEnd2)
        Me.C1Sizer2.Controls.Add(Me.bPos2)
        Me.C1Sizer2.Controls.Add(Me.bUpDateDia)
        Me.C1Sizer2.Controls.Add(Me.bPrevious2)
        Me.C1Sizer2.Controls.Add(Me.ToolStripButton10)
        Me.C1Sizer2.Controls.Add(Me.bEnterMañana)
        Me.C1Sizer2.Controls.Add(Me.bFecha)
        Me.C1Sizer2.Controls.Add(Me.bInstantanea)
        Me.C1Sizer2.Controls.Add(Me.bMaterias)
        Me.C1Sizer2.Controls.Add(Me.bActividades)
        Me.C1Sizer2.Controls.Add(Me.bProfesores)
        Me.C1Sizer2.Controls.Add(Me.bAlumnos)
        Me.C1Sizer2.Controls.Add(Me.bAlumnosOrden)
        Me.C1Sizer2.Controls.Add(Me.bEntradas)
        Me.C1Sizer2.Controls.Add(Me.bNota)
        Me.C1Sizer2.Controls.Add(Me.bPalm)
        Me.C1Sizer2.Controls.Add(Me.bNuevaIntro)
        Me.C1Sizer2.Controls.Add(Me.bNuevoSusti)
        Me.C1Sizer2.Controls.Add(Me.bNuevaAct)
        Me.C1Sizer2.Controls.Add(Me.bNuevoAlu)
        Me.C1Sizer2.Controls.Add(Me.bNuevoAlu2)
        Me.C1Sizer2.Controls.Add(Me.bNuevaInicio)
        Me.C1Sizer2.Controls.Add(Me.bGuardar)
        Me.C1Sizer2.Controls.Add(Me.bAbrir)
        Me.C1Sizer2.Controls.Add(Me.bNuevo)
        Me.C1Sizer2.Controls.Add(Me.bDown)
        Me.C1Sizer2.GridDefinition = resources.GetString("C1Sizer2.GridDefinition")
        Me.C1Sizer2.Location = New System.Drawing.Point(6, 39)
        Me.C1Sizer2.Name = "C1Sizer2"
        Me.C1Sizer2.Size = New System.Drawing.Size(994, 34)
        Me.C1Sizer2.SplitterWidth = 1
        Me.C1Sizer2.TabIndex = 11
        Me.C1Sizer2.Text = "C1Sizer2"
        '
        'mmTexto
        '
        Me.mmTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mmTexto.Location = New System.Drawing.Point(844, 6)
        Me.mmTexto.MaxLength = 30
        Me.mmTexto.Name = "mmTexto"
        Me.mmTexto.Size = New System.Drawing.Size(94, 21)
        Me.mmTexto.TabIndex = 30
        '
        'bHoy
        '
        Me.bHoy.Image = CType(resources.GetObject("bHoy.Image"), System.Drawing.Image)
        Me.bHoy.Location = New System.Drawing.Point(939, 6)
        Me.bHoy.Name = "bHoy"
        Me.bHoy.Size = New System.Drawing.Size(40, 24)
        Me.bHoy.TabIndex = 29
        Me.bHoy.UseVisualStyleBackColor = True
        '
        'bNovFinDia
        '
        Me.bNovFinDia.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bNovFinDia.Location = New System.Drawing.Point(4, 6)
        Me.bNovFinDia.Name = "bNovFinDia"
        Me.bNovFinDia.Size = New System.Drawing.Size(29, 24)
        Me.bNovFinDia.TabIndex = 27
        Me.bNovFinDia.Text = "*,*"
        Me.bNovFinDia.UseVisualStyleBackColor = True
        '
        'bNovInicioDia
        '
        Me.bNovInicioDia.Location = New System.Drawing.Point(124, 6)
        Me.bNovInicioDia.Name = "bNovInicioDia"
        Me.bNovInicioDia.Size = New System.Drawing.Size(29, 24)
        Me.bNovInicioDia.TabIndex = 3
        Me.bNovInicioDia.Text = "."
        Me.bNovInicioDia.UseVisualStyleBackColor = True
        '
        'bEnd2
        '
        Me.bEnd2.Location = New System.Drawing.Point(814, 6)
        Me.bEnd2.Name = "bEnd2"
        Me.bEnd2.Size = New System.Drawing.Size(29, 24)
        Me.bEnd2.TabIndex = 26
        Me.bEnd2.Text = ">|"
        Me.bEnd2.UseVisualStyleBackColor = True
        '
        'bPos2
        '
        Me.bPos2.Location = New System.Drawing.Point(784, 6)
        Me.bPos2.Name = "bPos2"
        Me.bPos2.Size = New System.Drawing.Size(29, 24)
        Me.bPos2.TabIndex = 25
        Me.bPos2.Text = "| <"
        Me.bPos2.UseVisualStyleBackColor = True
        '
        'bUpDateDia
        '
        Me.bUpDateDia.Location = New System.Drawing.Point(754, 6)
        Me.bUpDateDia.Name = "bUpDateDia"
        Me.bUpDateDia.Size = New System.Drawing.Size(29, 24)
        Me.bUpDateDia.TabIndex = 24
        Me.bUpDateDia.Text = "Up>"
        Me.bUpDateDia.UseVisualStyleBackColor = True
        '
        'bPrevious2
        '
        Me.bPrevious2.Location = New System.Drawing.Point(724, 6)
        Me.bPrevious2.Name = "bPrevious2"
        Me.bPrevious2.Size = New System.Drawing.Size(29, 24)
        Me.bPrevious2.TabIndex = 23
        Me.bPrevious2.Text = "<<"
        Me.bPrevious2.UseVisualStyleBackColor = True
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.Location = New System.Drawing.Point(694, 6)
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Size = New System.Drawing.Size(29, 24)
        Me.ToolStripButton10.TabIndex = 22
        Me.ToolStripButton10.Text = ">"
        Me.ToolStripButton10.UseVisualStyleBackColor = True
        '
        'bEnterMañana
        '
        Me.bEnterMañana.Location = New System.Drawing.Point(664, 6)
        Me.bEnterMañana.Name = "bEnterMañana"
        Me.bEnterMañana.Size = New System.Drawing.Size(29, 24)
        Me.bEnterMañana.TabIndex = 21
        Me.bEnterMañana.Text = "М"
        Me.bEnterMañana.UseVisualStyleBackColor = True
        '
        'bFecha
        '
        Me.bFecha.Location = New System.Drawing.Point(634, 6)
        Me.bFecha.Name = "bFecha"
        Me.bFecha.Size = New System.Drawing.Size(29, 24)
        Me.bFecha.TabIndex = 20
        Me.bFecha.Text = "d/m"
        Me.bFecha.UseVisualStyleBackColor = True
        '
        'bInstantanea
        '
        Me.bInstantanea.Location = New System.Drawing.Point(604, 6)
        Me.bInstantanea.Name = "bInstantanea"
        Me.bInstantanea.Size = New System.Drawing.Size(29, 24)
        Me.bInstantanea.TabIndex = 19
        Me.bInstantanea.Text = "д"
        Me.bInstantanea.UseVisualStyleBackColor = True
        '
        'bMaterias
        '
        Me.bMaterias.Location = New System.Drawing.Point(574, 6)
        Me.bMaterias.Name = "bMaterias"
        Me.bMaterias.Size = New System.Drawing.Size(29, 24)
        Me.bMaterias.TabIndex = 18
        Me.bMaterias.Text = "Ma"
        Me.bMaterias.UseVisualStyleBackColor = True
        '
        'bActividades
        '
        Me.bActividades.Location = New System.Drawing.Point(544, 6)
        Me.bActividades.Name = "bActividades"
        Me.bActividades.Size = New System.Drawing.Size(29, 24)
        Me.bActividades.TabIndex = 17
        Me.bActividades.Text = "Ac"
        Me.bActividades.UseVisualStyleBackColor = True
        '
        'bProfesores
        '
        Me.bProfesores.Location = New System.Drawing.Point(514, 6)
        Me.bProfesores.Name = "bProfesores"
        Me.bProfesores.Size = New System.Drawing.Size(29, 24)
        Me.bProfesores.TabIndex = 16
        Me.bProfesores.Text = "Pr"
        Me.bProfesores.UseVisualStyleBackColor = True
        '
        'bAlumnos
        '
        Me.bAlumnos.Location = New System.Drawing.Point(484, 6)
        Me.bAlumnos.Name = "bAlumnos"
        Me.bAlumnos.Size = New System.Drawing.Size(29, 24)
        Me.bAlumnos.TabIndex = 15
        Me.bAlumnos.Text = "Ak"
        Me.bAlumnos.UseVisualStyleBackColor = True
        '
        'bAlumnosOrden
        '
        Me.bAlumnosOrden.Location = New System.Drawing.Point(454, 6)
        Me.bAlumnosOrden.Name = "bAlumnosOrden"
        Me.bAlumnosOrden.Size = New System.Drawing.Size(29, 24)
        Me.bAlumnosOrden.TabIndex = 14
        Me.bAlumnosOrden.Text = "Ao"
        Me.bAlumnosOrden.UseVisualStyleBackColor = True
        '
        'bEntradas
        '
        Me.bEntradas.Location = New System.Drawing.Point(424, 6)
        Me.bEntradas.Name = "bEntradas"
        Me.bEntradas.Size = New System.Drawing.Size(29, 24)
        Me.bEntradas.TabIndex = 13
        Me.bEntradas.Text = "En"
        Me.bEntradas.UseVisualStyleBackColor = True
        '
        'bNota
        '
        Me.bNota.Location = New System.Drawing.Point(394, 6)
        Me.bNota.Name = "bNota"
        Me.bNota.Size = New System.Drawing.Size(29, 24)
        Me.bNota.TabIndex = 12
        Me.bNota.Text = "Ni"
        Me.bNota.UseVisualStyleBackColor = True
        '
        'bPalm
        '
        Me.bPalm.Location = New System.Drawing.Point(364, 6)
        Me.bPalm.Name = "bPalm"
        Me.bPalm.Size = New System.Drawing.Size(29, 24)
        Me.bPalm.TabIndex = 11
        Me.bPalm.Text = "Pl"
        Me.bPalm.UseVisualStyleBackColor = True
        '
        'bNuevaIntro
        '
        Me.bNuevaIntro.Location = New System.Drawing.Point(334, 6)
        Me.bNuevaIntro.Name = "bNuevaIntro"
        Me.bNuevaIntro.Size = New System.Drawing.Size(29, 24)
        Me.bNuevaIntro.TabIndex = 10
        Me.bNuevaIntro.Text = "Ni"
        Me.bNuevaIntro.UseVisualStyleBackColor = True
        '
        'bNuevoSusti
        '
        Me.bNuevoSusti.Location = New System.Drawing.Point(304, 6)
        Me.bNuevoSusti.Name = "bNuevoSusti"
        Me.bNuevoSusti.Size = New System.Drawing.Size(29, 24)
        Me.bNuevoSusti.TabIndex = 9
        Me.bNuevoSusti.Text = "Nn"
        Me.bNuevoSusti.UseVisualStyleBackColor = True
        '
        'bNuevaAct
        '
        Me.bNuevaAct.Location = New System.Drawing.Point(274, 6)
        Me.bNuevaAct.Name = "bNuevaAct"
        Me.bNuevaAct.Size = New System.Drawing.Size(29, 24)
        Me.bNuevaAct.TabIndex = 8
        Me.bNuevaAct.Text = "Na"
        Me.bNuevaAct.UseVisualStyleBackColor = True
        '
        'bNuevoAlu
        '
        Me.bNuevoAlu.Location = New System.Drawing.Point(244, 6)
        Me.bNuevoAlu.Name = "bNuevoAlu"
        Me.bNuevoAlu.Size = New System.Drawing.Size(29, 24)
        Me.bNuevoAlu.TabIndex = 7
        Me.bNuevoAlu.Text = "Ns"
        Me.bNuevoAlu.UseVisualStyleBackColor = True
        '
        'bNuevoAlu2
        '
        Me.bNuevoAlu2.Location = New System.Drawing.Point(214, 6)
        Me.bNuevoAlu2.Name = "bNuevoAlu2"
        Me.bNuevoAlu2.Size = New System.Drawing.Size(29, 24)
        Me.bNuevoAlu2.TabIndex = 6
        Me.bNuevoAlu2.Text = "Ne"
        Me.bNuevoAlu2.UseVisualStyleBackColor = True
        '
        'bNuevaInicio
        '
        Me.bNuevaInicio.Location = New System.Drawing.Point(184, 6)
        Me.bNuevaInicio.Name = "bNuevaInicio"
        Me.bNuevaInicio.Size = New System.Drawing.Size(29, 24)
        Me.bNuevaInicio.TabIndex = 5
        Me.bNuevaInicio.Text = "N'"
        Me.bNuevaInicio.UseVisualStyleBackColor = True
        '
        'bGuardar
        '
        Me.bGuardar.Location = New System.Drawing.Point(154, 6)
        Me.bGuardar.Name = "bGuardar"
        Me.bGuardar.Size = New System.Drawing.Size(29, 24)
        Me.bGuardar.TabIndex = 4
        Me.bGuardar.Text = "Descarga"
        Me.bGuardar.UseVisualStyleBackColor = True
        '
        'bAbrir
        '
        Me.bAbrir.Location = New System.Drawing.Point(94, 6)
        Me.bAbrir.Name = "bAbrir"
        Me.bAbrir.Size = New System.Drawing.Size(29, 24)
        Me.bAbrir.TabIndex = 2
        Me.bAbrir.Text = "Abrir"
        Me.bAbrir.UseVisualStyleBackColor = True
        '
        'bNuevo
        '
        Me.bNuevo.Location = New System.Drawing.Point(64, 6)
        Me.bNuevo.Name = "bNuevo"
        Me.bNuevo.Size = New System.Drawing.Size(29, 24)
        Me.bNuevo.TabIndex = 1
        Me.bNuevo.Text = "Nuevo"
        Me.bNuevo.UseVisualStyleBackColor = True
        '
        'bDown
        '
        Me.bDown.Location = New System.Drawing.Point(34, 6)
        Me.bDown.Name = "bDown"
        Me.bDown.Size = New System.Drawing.Size(29, 24)
        Me.bDown.TabIndex = 0
        Me.bDown.Text = "  ᮌ   "
        Me.bDown.UseVisualStyleBackColor = True
        '
        'PrintDialog1
        '
        Me.PrintDialog1.AllowPrintToFile = False
        Me.PrintDialog1.Document = Me.PrintDocument1
        Me.PrintDialog1.UseEXDialog = True
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'TimerMinuto
        '
        Me.TimerMinuto.Interval = 10000
        '
        'MainForm4
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1012, 701)
        Me.Controls.Add(Me.C1Sizer2)
        Me.Controls.Add(Me.C1Sizer1)
        Me.Controls.Add(Me.FG)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MainForm4"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Agenda del Día"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.FG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.C1Sizer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1Sizer1.ResumeLayout(False)
        Me.C1Sizer1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.C1Sizer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1Sizer2.ResumeLayout(False)
        Me.C1Sizer2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
