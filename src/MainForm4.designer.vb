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
        Me.mnColA = New C1.Win.C1Input.C1Button()
        Me.mnColB = New C1.Win.C1Input.C1Button()
        Me.mnColC = New C1.Win.C1Input.C1Button()
        Me.mnColD = New C1.Win.C1Input.C1Button()
        Me.mnColE = New C1.Win.C1Input.C1Button()
        Me.mnColF = New C1.Win.C1Input.C1Button()
        Me.mnColG = New C1.Win.C1Input.C1Button()
        Me.mnColH = New C1.Win.C1Input.C1Button()
        Me.mnColI = New C1.Win.C1Input.C1Button()
        Me.mnColJ = New C1.Win.C1Input.C1Button()
        Me.mnColK = New C1.Win.C1Input.C1Button()
        Me.mnColL = New C1.Win.C1Input.C1Button()
        Me.mnColM = New C1.Win.C1Input.C1Button()
        Me.mnColN = New C1.Win.C1Input.C1Button()
        Me.mnColO = New C1.Win.C1Input.C1Button()
        Me.mnColP = New C1.Win.C1Input.C1Button()
        Me.mnColQ = New C1.Win.C1Input.C1Button()
        Me.mnColR = New C1.Win.C1Input.C1Button()
        Me.mnColS = New C1.Win.C1Input.C1Button()
        Me.mnColT = New C1.Win.C1Input.C1Button()
        Me.mnColU = New C1.Win.C1Input.C1Button()
        Me.mnColV = New C1.Win.C1Input.C1Button()
        Me.mnColW = New C1.Win.C1Input.C1Button()
        Me.mnColX = New C1.Win.C1Input.C1Button()
        Me.mnColY = New C1.Win.C1Input.C1Button()
        Me.mnColZ = New C1.Win.C1Input.C1Button()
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
        Me.FG.Size = New System.Drawing.Size(988, 584)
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
        'mnColA
        '
        Me.mnColA.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.mnColA.Location = New System.Drawing.Point(12, 663)
        Me.mnColA.Name = "mnColA"
        Me.mnColA.Size = New System.Drawing.Size(24, 24)
        Me.mnColA.TabIndex = 12
        Me.mnColA.Text = "A"
        Me.mnColA.UseVisualStyleBackColor = True
        '
        'mnColB
        '
        Me.mnColB.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.mnColB.Location = New System.Drawing.Point(38, 663)
        Me.mnColB.Name = "mnColB"
        Me.mnColB.Size = New System.Drawing.Size(24, 24)
        Me.mnColB.TabIndex = 13
        Me.mnColB.Text = "B"
        Me.mnColB.UseVisualStyleBackColor = True
        '
        'mnColC
        '
        Me.mnColC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.mnColC.Location = New System.Drawing.Point(64, 663)
        Me.mnColC.Name = "mnColC"
        Me.mnColC.Size = New System.Drawing.Size(24, 24)
        Me.mnColC.TabIndex = 14
        Me.mnColC.Text = "C"
        Me.mnColC.UseVisualStyleBackColor = True
        '
        'mnColD
        '
        Me.mnColD.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.mnColD.Location = New System.Drawing.Point(90, 663)
        Me.mnColD.Name = "mnColD"
        Me.mnColD.Size = New System.Drawing.Size(24, 24)
        Me.mnColD.TabIndex = 15
        Me.mnColD.Text = "D"
        Me.mnColD.UseVisualStyleBackColor = True
        '
        'mnColE
        '
        Me.mnColE.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.mnColE.Location = New System.Drawing.Point(116, 663)
        Me.mnColE.Name = "mnColE"
        Me.mnColE.Size = New System.Drawing.Size(24, 24)
        Me.mnColE.TabIndex = 16
        Me.mnColE.Text = "E"
        Me.mnColE.UseVisualStyleBackColor = True
        '
        'mnColF
        '
        Me.mnColF.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.mnColF.Location = New System.Drawing.Point(142, 663)
        Me.mnColF.Name = "mnColF"
        Me.mnColF.Size = New System.Drawing.Size(24, 24)
        Me.mnColF.TabIndex = 17
        Me.mnColF.Text = "F"
        Me.mnColF.UseVisualStyleBackColor = True
        '
        'mnColG
        '
        Me.mnColG.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.mnColG.Location = New System.Drawing.Point(168, 663)
        Me.mnColG.Name = "mnColG"
        Me.mnColG.Size = New System.Drawing.Size(24, 24)
        Me.mnColG.TabIndex = 18
        Me.mnColG.Text = "G"
        Me.mnColG.UseVisualStyleBackColor = True
        '
        'mnColH
        '
        Me.mnColH.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.mnColH.Location = New System.Drawing.Point(194, 663)
        Me.mnColH.Name = "mnColH"
        Me.mnColH.Size = New System.Drawing.Size(24, 24)
        Me.mnColH.TabIndex = 19
        Me.mnColH.Text = "H"
        Me.mnColH.UseVisualStyleBackColor = True
        '
        'mnColI
        '
        Me.mnColI.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.mnColI.Location = New System.Drawing.Point(220, 663)
        Me.mnColI.Name = "mnColI"
        Me.mnColI.Size = New System.Drawing.Size(24, 24)
        Me.mnColI.TabIndex = 20
        Me.mnColI.Text = "I"
        Me.mnColI.UseVisualStyleBackColor = True
        '
        'mnColJ
        '
        Me.mnColJ.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.mnColJ.Location = New System.Drawing.Point(246, 663)
        Me.mnColJ.Name = "mnColJ"
        Me.mnColJ.Size = New System.Drawing.Size(24, 24)
        Me.mnColJ.TabIndex = 21
        Me.mnColJ.Text = "J"
        Me.mnColJ.UseVisualStyleBackColor = True
        '
        'mnColK
        '
        Me.mnColK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.mnColK.Location = New System.Drawing.Point(272, 663)
        Me.mnColK.Name = "mnColK"
        Me.mnColK.Size = New System.Drawing.Size(24, 24)
        Me.mnColK.TabIndex = 22
        Me.mnColK.Text = "K"
        Me.mnColK.UseVisualStyleBackColor = True
        '
        'mnColL
        '
        Me.mnColL.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.mnColL.Location = New System.Drawing.Point(298, 663)
        Me.mnColL.Name = "mnColL"
        Me.mnColL.Size = New System.Drawing.Size(24, 24)
        Me.mnColL.TabIndex = 23
        Me.mnColL.Text = "L"
        Me.mnColL.UseVisualStyleBackColor = True
        '
        'mnColM
        '
        Me.mnColM.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.mnColM.Location = New System.Drawing.Point(324, 663)
        Me.mnColM.Name = "mnColM"
        Me.mnColM.Size = New System.Drawing.Size(24, 24)
        Me.mnColM.TabIndex = 24
        Me.mnColM.Text = "M"
        Me.mnColM.UseVisualStyleBackColor = True
        '
        'mnColN
        '
        Me.mnColN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.mnColN.Location = New System.Drawing.Point(350, 663)
        Me.mnColN.Name = "mnColN"
        Me.mnColN.Size = New System.Drawing.Size(24, 24)
        Me.mnColN.TabIndex = 25
        Me.mnColN.Text = "N"
        Me.mnColN.UseVisualStyleBackColor = True
        '
        'mnColO
        '
        Me.mnColO.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.mnColO.Location = New System.Drawing.Point(376, 663)
        Me.mnColO.Name = "mnColO"
        Me.mnColO.Size = New System.Drawing.Size(24, 24)
        Me.mnColO.TabIndex = 26
        Me.mnColO.Text = "O"
        Me.mnColO.UseVisualStyleBackColor = True
        '
        'mnColP
        '
        Me.mnColP.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.mnColP.Location = New System.Drawing.Point(402, 663)
        Me.mnColP.Name = "mnColP"
        Me.mnColP.Size = New System.Drawing.Size(24, 24)
        Me.mnColP.TabIndex = 27
        Me.mnColP.Text = "P"
        Me.mnColP.UseVisualStyleBackColor = True
        '
        'mnColQ
        '
        Me.mnColQ.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.mnColQ.Location = New System.Drawing.Point(428, 663)
        Me.mnColQ.Name = "mnColQ"
        Me.mnColQ.Size = New System.Drawing.Size(24, 24)
        Me.mnColQ.TabIndex = 28
        Me.mnColQ.Text = "Q"
        Me.mnColQ.UseVisualStyleBackColor = True
        '
        'mnColR
        '
        Me.mnColR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.mnColR.Location = New System.Drawing.Point(454, 663)
        Me.mnColR.Name = "mnColR"
        Me.mnColR.Size = New System.Drawing.Size(24, 24)
        Me.mnColR.TabIndex = 29
        Me.mnColR.Text = "R"
        Me.mnColR.UseVisualStyleBackColor = True
        '
        'mnColS
        '
        Me.mnColS.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.mnColS.Location = New System.Drawing.Point(480, 663)
        Me.mnColS.Name = "mnColS"
        Me.mnColS.Size = New System.Drawing.Size(24, 24)
        Me.mnColS.TabIndex = 30
        Me.mnColS.Text = "S"
        Me.mnColS.UseVisualStyleBackColor = True
        '
        'mnColT
        '
        Me.mnColT.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.mnColT.Location = New System.Drawing.Point(506, 663)
        Me.mnColT.Name = "mnColT"
        Me.mnColT.Size = New System.Drawing.Size(24, 24)
        Me.mnColT.TabIndex = 31
        Me.mnColT.Text = "T"
        Me.mnColT.UseVisualStyleBackColor = True
        '
        'mnColU
        '
        Me.mnColU.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.mnColU.Location = New System.Drawing.Point(532, 663)
        Me.mnColU.Name = "mnColU"
        Me.mnColU.Size = New System.Drawing.Size(24, 24)
        Me.mnColU.TabIndex = 32
        Me.mnColU.Text = "U"
        Me.mnColU.UseVisualStyleBackColor = True
        '
        'mnColV
        '
        Me.mnColV.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.mnColV.Location = New System.Drawing.Point(558, 663)
        Me.mnColV.Name = "mnColV"
        Me.mnColV.Size = New System.Drawing.Size(24, 24)
        Me.mnColV.TabIndex = 33
        Me.mnColV.Text = "V"
        Me.mnColV.UseVisualStyleBackColor = True
        '
        'mnColW
        '
        Me.mnColW.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.mnColW.Location = New System.Drawing.Point(584, 663)
        Me.mnColW.Name = "mnColW"
        Me.mnColW.Size = New System.Drawing.Size(24, 24)
        Me.mnColW.TabIndex = 34
        Me.mnColW.Text = "W"
        Me.mnColW.UseVisualStyleBackColor = True
        '
        'mnColX
        '
        Me.mnColX.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.mnColX.Location = New System.Drawing.Point(610, 663)
        Me.mnColX.Name = "mnColX"
        Me.mnColX.Size = New System.Drawing.Size(24, 24)
        Me.mnColX.TabIndex = 35
        Me.mnColX.Text = "X"
        Me.mnColX.UseVisualStyleBackColor = True
        '
        'mnColY
        '
        Me.mnColY.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.mnColY.Location = New System.Drawing.Point(636, 663)
        Me.mnColY.Name = "mnColY"
        Me.mnColY.Size = New System.Drawing.Size(24, 24)
        Me.mnColY.TabIndex = 36
        Me.mnColY.Text = "Y"
        Me.mnColY.UseVisualStyleBackColor = True
        '
        'mnColZ
        '
        Me.mnColZ.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.mnColZ.Location = New System.Drawing.Point(662, 663)
        Me.mnColZ.Name = "mnColZ"
        Me.mnColZ.Size = New System.Drawing.Size(24, 24)
        Me.mnColZ.TabIndex = 37
        Me.mnColZ.Text = "Z"
        Me.mnColZ.UseVisualStyleBackColor = True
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
        Me.Controls.Add(Me.mnColA)
        Me.Controls.Add(Me.mnColB)
        Me.Controls.Add(Me.mnColC)
        Me.Controls.Add(Me.mnColD)
        Me.Controls.Add(Me.mnColE)
        Me.Controls.Add(Me.mnColF)
        Me.Controls.Add(Me.mnColG)
        Me.Controls.Add(Me.mnColH)
        Me.Controls.Add(Me.mnColI)
        Me.Controls.Add(Me.mnColJ)
        Me.Controls.Add(Me.mnColK)
        Me.Controls.Add(Me.mnColL)
        Me.Controls.Add(Me.mnColM)
        Me.Controls.Add(Me.mnColN)
        Me.Controls.Add(Me.mnColO)
        Me.Controls.Add(Me.mnColP)
        Me.Controls.Add(Me.mnColQ)
        Me.Controls.Add(Me.mnColR)
        Me.Controls.Add(Me.mnColS)
        Me.Controls.Add(Me.mnColT)
        Me.Controls.Add(Me.mnColU)
        Me.Controls.Add(Me.mnColV)
        Me.Controls.Add(Me.mnColW)
        Me.Controls.Add(Me.mnColX)
        Me.Controls.Add(Me.mnColY)
        Me.Controls.Add(Me.mnColZ)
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

    Friend WithEvents FG As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EliminarToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConfirmarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CopiarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PegarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PegarTodoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents C1Sizer1 As C1.Win.C1Sizer.C1Sizer
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbNuevo As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbControl As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents PrimeraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FinalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbImprimir As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPrevio As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbEstado As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbAlumnosFicha As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDatos As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents VerDatosBaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NuevaActualizaciónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbCalendario As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbAyudas As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents VisualizarToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportarPDFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsbPalm As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents DesdePalmAlPCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CalendarioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TareasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ComentariosToolStripMenuItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents C1Sizer2 As C1.Win.C1Sizer.C1Sizer
    Friend WithEvents mmTexto As System.Windows.Forms.TextBox
    Friend WithEvents bHoy As C1.Win.C1Input.C1Button
    Friend WithEvents bNovFinDia As C1.Win.C1Input.C1Button
    Friend WithEvents bNovInicioDia As C1.Win.C1Input.C1Button
    Friend WithEvents bEnd2 As C1.Win.C1Input.C1Button
    Friend WithEvents bPos2 As C1.Win.C1Input.C1Button
    Friend WithEvents bUpDateDia As C1.Win.C1Input.C1Button
    Friend WithEvents bPrevious2 As C1.Win.C1Input.C1Button
    Friend WithEvents ToolStripButton10 As C1.Win.C1Input.C1Button
    Friend WithEvents bEnterMañana As C1.Win.C1Input.C1Button
    Friend WithEvents bFecha As C1.Win.C1Input.C1Button
    Friend WithEvents bInstantanea As C1.Win.C1Input.C1Button
    Friend WithEvents bMaterias As C1.Win.C1Input.C1Button
    Friend WithEvents bActividades As C1.Win.C1Input.C1Button
    Friend WithEvents bProfesores As C1.Win.C1Input.C1Button
    Friend WithEvents bAlumnos As C1.Win.C1Input.C1Button
    Friend WithEvents bAlumnosOrden As C1.Win.C1Input.C1Button
    Friend WithEvents bEntradas As C1.Win.C1Input.C1Button
    Friend WithEvents bNota As C1.Win.C1Input.C1Button
    Friend WithEvents bPalm As C1.Win.C1Input.C1Button
    Friend WithEvents bNuevaIntro As C1.Win.C1Input.C1Button
    Friend WithEvents bNuevoSusti As C1.Win.C1Input.C1Button
    Friend WithEvents bNuevaAct As C1.Win.C1Input.C1Button
    Friend WithEvents bNuevoAlu As C1.Win.C1Input.C1Button
    Friend WithEvents bNuevoAlu2 As C1.Win.C1Input.C1Button
    Friend WithEvents bNuevaInicio As C1.Win.C1Input.C1Button
    Friend WithEvents bGuardar As C1.Win.C1Input.C1Button
    Friend WithEvents bAbrir As C1.Win.C1Input.C1Button
    Friend WithEvents bNuevo As C1.Win.C1Input.C1Button
    Friend WithEvents bDown As C1.Win.C1Input.C1Button
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents TimerMinuto As System.Windows.Forms.Timer
    Friend WithEvents mnColA As C1.Win.C1Input.C1Button
    Friend WithEvents mnColB As C1.Win.C1Input.C1Button
    Friend WithEvents mnColC As C1.Win.C1Input.C1Button
    Friend WithEvents mnColD As C1.Win.C1Input.C1Button
    Friend WithEvents mnColE As C1.Win.C1Input.C1Button
    Friend WithEvents mnColF As C1.Win.C1Input.C1Button
    Friend WithEvents mnColG As C1.Win.C1Input.C1Button
    Friend WithEvents mnColH As C1.Win.C1Input.C1Button
    Friend WithEvents mnColI As C1.Win.C1Input.C1Button
    Friend WithEvents mnColJ As C1.Win.C1Input.C1Button
    Friend WithEvents mnColK As C1.Win.C1Input.C1Button
    Friend WithEvents mnColL As C1.Win.C1Input.C1Button
    Friend WithEvents mnColM As C1.Win.C1Input.C1Button
    Friend WithEvents mnColN As C1.Win.C1Input.C1Button
    Friend WithEvents mnColO As C1.Win.C1Input.C1Button
    Friend WithEvents mnColP As C1.Win.C1Input.C1Button
    Friend WithEvents mnColQ As C1.Win.C1Input.C1Button
    Friend WithEvents mnColR As C1.Win.C1Input.C1Button
    Friend WithEvents mnColS As C1.Win.C1Input.C1Button
    Friend WithEvents mnColT As C1.Win.C1Input.C1Button
    Friend WithEvents mnColU As C1.Win.C1Input.C1Button
    Friend WithEvents mnColV As C1.Win.C1Input.C1Button
    Friend WithEvents mnColW As C1.Win.C1Input.C1Button
    Friend WithEvents mnColX As C1.Win.C1Input.C1Button
    Friend WithEvents mnColY As C1.Win.C1Input.C1Button
    Friend WithEvents mnColZ As C1.Win.C1Input.C1Button

End Class
