Partial Class DocumentEditorForm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DocumentEditorForm))
        Me.statusLabel = New System.Windows.Forms.Label()
        Me.shapeHost = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.dividerLine = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.editorBox = New System.Windows.Forms.RichTextBox()
        Me.editorContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.menuEntry1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEntry2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEntry3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEntry4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEntry5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEntry6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEntry7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.separator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuEntry8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEntry9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEntry10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEntry11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEntry12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEntry13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEntry14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEntry15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEntry16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEntry17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEntry18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEntry19 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEntry20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEntry21 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEntry22 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEntry23 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEntry24 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEntry25 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEntry45 = New System.Windows.Forms.ToolStripMenuItem()
        Me.yesPrivateMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.noPrivateMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEntry26 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEntry27 = New System.Windows.Forms.ToolStripMenuItem()
        Me.separator22 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuEntry28 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEntry29 = New System.Windows.Forms.ToolStripMenuItem()
        Me.separator32 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuEntry30 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEntry31 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEntry32 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEntry33 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEntry34 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEntry35 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEntry36 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEntry37 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEntry38 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEntry39 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEntry40 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEntry41 = New System.Windows.Forms.ToolStripMenuItem()
        Me.separator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuEntry42 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEntry43 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEntry44 = New System.Windows.Forms.ToolStripMenuItem()
        Me.separator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.helpMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.infoLabel = New System.Windows.Forms.Label()
        Me.statusCaption = New System.Windows.Forms.Label()
        Me.fontPicker = New System.Windows.Forms.FontDialog()
        Me.colorPicker = New System.Windows.Forms.ColorDialog()
        Me.printPicker = New System.Windows.Forms.PrintDialog()
        Me.printDocument = New System.Drawing.Printing.PrintDocument()
        Me.timer = New System.Windows.Forms.Timer(Me.components)
        Me.toolStrip = New System.Windows.Forms.ToolStrip()
        Me.saveButton = New System.Windows.Forms.ToolStripButton()
        Me.printButton = New System.Windows.Forms.ToolStripButton()
        Me.separator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.undoButton = New System.Windows.Forms.ToolStripButton()
        Me.redoButton = New System.Windows.Forms.ToolStripButton()
        Me.separator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.copyButton = New System.Windows.Forms.ToolStripButton()
        Me.cutButton = New System.Windows.Forms.ToolStripButton()
        Me.pasteButton = New System.Windows.Forms.ToolStripButton()
        Me.separator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.fontButton = New System.Windows.Forms.ToolStripButton()
        Me.textColorButton = New System.Windows.Forms.ToolStripButton()
        Me.backColorButton = New System.Windows.Forms.ToolStripButton()
        Me.separator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.helpButton = New System.Windows.Forms.ToolStripButton()
        Me.editorContextMenu.SuspendLayout()
        Me.toolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'statusLabel
        '
        Me.statusLabel.AutoSize = True
        Me.statusLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.statusLabel.ForeColor = System.Drawing.Color.Black
        Me.statusLabel.Location = New System.Drawing.Point(1, 31)
        Me.statusLabel.Name = "statusLabel"
        Me.statusLabel.Size = New System.Drawing.Size(0, 15)
        Me.statusLabel.TabIndex = 0
        '
        'shapeHost
        '
        Me.shapeHost.Location = New System.Drawing.Point(0, 0)
        Me.shapeHost.Margin = New System.Windows.Forms.Padding(0)
        Me.shapeHost.Name = "shapeHost"
        Me.shapeHost.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.dividerLine})
        Me.shapeHost.Size = New System.Drawing.Size(349, 275)
        Me.shapeHost.TabIndex = 1
        Me.shapeHost.TabStop = False
        '
        'dividerLine
        '
        Me.dividerLine.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.dividerLine.Name = "dividerLine"
        Me.dividerLine.X1 = -1
        Me.dividerLine.X2 = 346
        Me.dividerLine.Y1 = 50
        Me.dividerLine.Y2 = 50
        '
        'editorBox
        '
        Me.editorBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.editorBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.editorBox.ContextMenuStrip = Me.editorContextMenu
        Me.editorBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.editorBox.Location = New System.Drawing.Point(6, 59)
        Me.editorBox.Name = "editorBox"
        Me.editorBox.Size = New System.Drawing.Size(340, 204)
        Me.editorBox.TabIndex = 2
        Me.editorBox.Text = String.Empty
        '
        'editorContextMenu
        '
        Me.editorContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuEntry1, Me.menuEntry2, Me.menuEntry3, Me.separator1, Me.menuEntry8, Me.menuEntry24, Me.menuEntry25, Me.menuEntry45, Me.menuEntry26, Me.menuEntry27, Me.separator22, Me.menuEntry28, Me.menuEntry29, Me.separator32, Me.menuEntry30, Me.menuEntry31, Me.menuEntry32, Me.menuEntry33, Me.separator4, Me.menuEntry42, Me.menuEntry43, Me.menuEntry44, Me.separator2, Me.helpMenuItem})
        Me.editorContextMenu.Name = "editorContextMenu"
        Me.editorContextMenu.Size = New System.Drawing.Size(266, 452)
        '
        'menuEntry1
        '
        Me.menuEntry1.Name = "menuEntry1"
        Me.menuEntry1.Size = New System.Drawing.Size(265, 22)
        Me.menuEntry1.Text = "Desfazer"
        '
        'menuEntry2
        '
        Me.menuEntry2.Name = "menuEntry2"
        Me.menuEntry2.Size = New System.Drawing.Size(265, 22)
        Me.menuEntry2.Text = "Refazer"
        '
        'menuEntry3
        '
        Me.menuEntry3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuEntry4, Me.menuEntry5, Me.menuEntry6, Me.menuEntry7})
        Me.menuEntry3.Name = "menuEntry3"
        Me.menuEntry3.Size = New System.Drawing.Size(265, 22)
        Me.menuEntry3.Text = "menuEntry3"
        '
        'menuEntry4
        '
        Me.menuEntry4.Name = "menuEntry4"
        Me.menuEntry4.Size = New System.Drawing.Size(117, 22)
        Me.menuEntry4.Text = "Copiar"
        '
        'menuEntry5
        '
        Me.menuEntry5.Name = "menuEntry5"
        Me.menuEntry5.Size = New System.Drawing.Size(117, 22)
        Me.menuEntry5.Text = "Recortar"
        '
        'menuEntry6
        '
        Me.menuEntry6.Name = "menuEntry6"
        Me.menuEntry6.Size = New System.Drawing.Size(117, 22)
        Me.menuEntry6.Text = "Colar"
        '
        'menuEntry7
        '
        Me.menuEntry7.Name = "menuEntry7"
        Me.menuEntry7.Size = New System.Drawing.Size(117, 22)
        Me.menuEntry7.Text = "Selecionar Todas"
        '
        'separator1
        '
        Me.separator1.Name = "separator1"
        Me.separator1.Size = New System.Drawing.Size(262, 6)
        '
        'menuEntry8
        '
        Me.menuEntry8.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuEntry9, Me.menuEntry10, Me.menuEntry11, Me.menuEntry12, Me.menuEntry13, Me.menuEntry14, Me.menuEntry15, Me.menuEntry16, Me.menuEntry17, Me.menuEntry18, Me.menuEntry19, Me.menuEntry20, Me.menuEntry21, Me.menuEntry22, Me.menuEntry23})
        Me.menuEntry8.Name = "menuEntry8"
        Me.menuEntry8.Size = New System.Drawing.Size(265, 22)
        Me.menuEntry8.Text = "Caracteres"
        '
        'menuEntry9
        '
        Me.menuEntry9.Name = "menuEntry9"
        Me.menuEntry9.Size = New System.Drawing.Size(162, 22)
        Me.menuEntry9.Text = "menuEntry9"
        '
        'menuEntry10
        '
        Me.menuEntry10.Name = "menuEntry10"
        Me.menuEntry10.Size = New System.Drawing.Size(162, 22)
        Me.menuEntry10.Text = "menuEntry10"
        '
        'menuEntry11
        '
        Me.menuEntry11.Name = "menuEntry11"
        Me.menuEntry11.Size = New System.Drawing.Size(162, 22)
        Me.menuEntry11.Text = "menuEntry11"
        '
        'menuEntry12
        '
        Me.menuEntry12.Name = "menuEntry12"
        Me.menuEntry12.Size = New System.Drawing.Size(162, 22)
        Me.menuEntry12.Text = "menuEntry12"
        '
        'menuEntry13
        '
        Me.menuEntry13.Name = "menuEntry13"
        Me.menuEntry13.Size = New System.Drawing.Size(162, 22)
        Me.menuEntry13.Text = "menuEntry13"
        '
        'menuEntry14
        '
        Me.menuEntry14.Name = "menuEntry14"
        Me.menuEntry14.Size = New System.Drawing.Size(162, 22)
        Me.menuEntry14.Text = "menuEntry14"
        '
        'menuEntry15
        '
        Me.menuEntry15.Name = "menuEntry15"
        Me.menuEntry15.Size = New System.Drawing.Size(162, 22)
        Me.menuEntry15.Text = "menuEntry15"
        '
        'menuEntry16
        '
        Me.menuEntry16.Name = "menuEntry16"
        Me.menuEntry16.Size = New System.Drawing.Size(162, 22)
        Me.menuEntry16.Text = "menuEntry16"
        '
        'menuEntry17
        '
        Me.menuEntry17.Name = "menuEntry17"
        Me.menuEntry17.Size = New System.Drawing.Size(162, 22)
        Me.menuEntry17.Text = "menuEntry17"
        '
        'menuEntry18
        '
        Me.menuEntry18.Name = "menuEntry18"
        Me.menuEntry18.Size = New System.Drawing.Size(162, 22)
        Me.menuEntry18.Text = "menuEntry18"
        '
        'menuEntry19
        '
        Me.menuEntry19.Name = "menuEntry19"
        Me.menuEntry19.Size = New System.Drawing.Size(162, 22)
        Me.menuEntry19.Text = "menuEntry19"
        '
        'menuEntry20
        '
        Me.menuEntry20.Name = "menuEntry20"
        Me.menuEntry20.Size = New System.Drawing.Size(162, 22)
        Me.menuEntry20.Text = "menuEntry20"
        '
        'menuEntry21
        '
        Me.menuEntry21.Name = "menuEntry21"
        Me.menuEntry21.Size = New System.Drawing.Size(162, 22)
        Me.menuEntry21.Text = "menuEntry21"
        '
        'menuEntry22
        '
        Me.menuEntry22.Name = "menuEntry22"
        Me.menuEntry22.Size = New System.Drawing.Size(162, 22)
        Me.menuEntry22.Text = "menuEntry22"
        '
        'menuEntry23
        '
        Me.menuEntry23.Name = "menuEntry23"
        Me.menuEntry23.Size = New System.Drawing.Size(162, 22)
        Me.menuEntry23.Text = "menuEntry23"
        '
        'menuEntry24
        '
        Me.menuEntry24.Name = "menuEntry24"
        Me.menuEntry24.Size = New System.Drawing.Size(265, 22)
        Me.menuEntry24.Text = "menuEntry24"
        '
        'menuEntry25
        '
        Me.menuEntry25.Name = "menuEntry25"
        Me.menuEntry25.Size = New System.Drawing.Size(265, 22)
        Me.menuEntry25.Text = "menuEntry25"
        '
        'menuEntry45
        '
        Me.menuEntry45.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.yesPrivateMenuItem, Me.noPrivateMenuItem})
        Me.menuEntry45.Name = "menuEntry45"
        Me.menuEntry45.Size = New System.Drawing.Size(265, 22)
        Me.menuEntry45.Text = "menuEntry45"
        '
        'yesPrivateMenuItem
        '
        Me.yesPrivateMenuItem.Name = "yesPrivateMenuItem"
        Me.yesPrivateMenuItem.Size = New System.Drawing.Size(92, 22)
        Me.yesPrivateMenuItem.Text = "yesPrivateMenuItem"
        '
        'noPrivateMenuItem
        '
        Me.noPrivateMenuItem.Checked = True
        Me.noPrivateMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.noPrivateMenuItem.Name = "noPrivateMenuItem"
        Me.noPrivateMenuItem.Size = New System.Drawing.Size(92, 22)
        Me.noPrivateMenuItem.Text = "noPrivateMenuItem"
        '
        'menuEntry26
        '
        Me.menuEntry26.Name = "menuEntry26"
        Me.menuEntry26.Size = New System.Drawing.Size(265, 22)
        Me.menuEntry26.Text = "menuEntry26"
        '
        'menuEntry27
        '
        Me.menuEntry27.Name = "menuEntry27"
        Me.menuEntry27.Size = New System.Drawing.Size(265, 22)
        Me.menuEntry27.Text = "Imprimir"
        '
        'separator22
        '
        Me.separator22.Name = "separator22"
        Me.separator22.Size = New System.Drawing.Size(262, 6)
        '
        'menuEntry28
        '
        Me.menuEntry28.Name = "menuEntry28"
        Me.menuEntry28.Size = New System.Drawing.Size(265, 22)
        Me.menuEntry28.Text = "menuEntry28"
        '
        'menuEntry29
        '
        Me.menuEntry29.Name = "menuEntry29"
        Me.menuEntry29.Size = New System.Drawing.Size(265, 22)
        Me.menuEntry29.Text = "menuEntry29"
        '
        'separator32
        '
        Me.separator32.Name = "separator32"
        Me.separator32.Size = New System.Drawing.Size(262, 6)
        '
        'menuEntry30
        '
        Me.menuEntry30.Name = "menuEntry30"
        Me.menuEntry30.Size = New System.Drawing.Size(265, 22)
        Me.menuEntry30.Text = "menuEntry30"
        '
        'menuEntry31
        '
        Me.menuEntry31.Name = "menuEntry31"
        Me.menuEntry31.Size = New System.Drawing.Size(265, 22)
        Me.menuEntry31.Text = "menuEntry31"
        '
        'menuEntry32
        '
        Me.menuEntry32.Name = "menuEntry32"
        Me.menuEntry32.Size = New System.Drawing.Size(265, 22)
        Me.menuEntry32.Text = "Cor do fundo"
        '
        'menuEntry33
        '
        Me.menuEntry33.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuEntry34, Me.menuEntry35, Me.menuEntry36, Me.menuEntry37, Me.menuEntry38})
        Me.menuEntry33.Name = "menuEntry33"
        Me.menuEntry33.Size = New System.Drawing.Size(265, 22)
        Me.menuEntry33.Text = "Justificar" & Global.Microsoft.VisualBasic.ChrW(9)
        '
        'menuEntry34
        '
        Me.menuEntry34.Name = "menuEntry34"
        Me.menuEntry34.Size = New System.Drawing.Size(151, 22)
        Me.menuEntry34.Text = "Alinhar no centro"
        '
        'menuEntry35
        '
        Me.menuEntry35.Name = "menuEntry35"
        Me.menuEntry35.Size = New System.Drawing.Size(151, 22)
        Me.menuEntry35.Text = "Negrito" & Global.Microsoft.VisualBasic.ChrW(9)
        '
        'menuEntry36
        '
        Me.menuEntry36.Name = "menuEntry36"
        Me.menuEntry36.Size = New System.Drawing.Size(151, 22)
        Me.menuEntry36.Text = "Itálico" & Global.Microsoft.VisualBasic.ChrW(9)
        '
        'menuEntry37
        '
        Me.menuEntry37.Name = "menuEntry37"
        Me.menuEntry37.Size = New System.Drawing.Size(151, 22)
        Me.menuEntry37.Text = "Sublinhado"
        '
        'menuEntry38
        '
        Me.menuEntry38.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuEntry39, Me.menuEntry40, Me.menuEntry41})
        Me.menuEntry38.Name = "menuEntry38"
        Me.menuEntry38.Size = New System.Drawing.Size(151, 22)
        Me.menuEntry38.Text = "Estilos" & Global.Microsoft.VisualBasic.ChrW(9)
        '
        'menuEntry39
        '
        Me.menuEntry39.Name = "menuEntry39"
        Me.menuEntry39.Size = New System.Drawing.Size(123, 22)
        Me.menuEntry39.Text = "Normal" & Global.Microsoft.VisualBasic.ChrW(9)
        '
        'menuEntry40
        '
        Me.menuEntry40.Name = "menuEntry40"
        Me.menuEntry40.Size = New System.Drawing.Size(123, 22)
        Me.menuEntry40.Text = "Titulo 1"
        '
        'menuEntry41
        '
        Me.menuEntry41.Name = "menuEntry41"
        Me.menuEntry41.Size = New System.Drawing.Size(123, 22)
        Me.menuEntry41.Text = "Titulo 2"
        '
        'separator4
        '
        Me.separator4.Name = "separator4"
        Me.separator4.Size = New System.Drawing.Size(262, 6)
        '
        'menuEntry42
        '
        Me.menuEntry42.Name = "menuEntry42"
        Me.menuEntry42.Size = New System.Drawing.Size(265, 22)
        Me.menuEntry42.Text = "menuEntry42"
        '
        'menuEntry43
        '
        Me.menuEntry43.Name = "menuEntry43"
        Me.menuEntry43.Size = New System.Drawing.Size(265, 22)
        Me.menuEntry43.Text = "menuEntry43"
        '
        'menuEntry44
        '
        Me.menuEntry44.Name = "menuEntry44"
        Me.menuEntry44.Size = New System.Drawing.Size(265, 22)
        Me.menuEntry44.Text = "menuEntry44"
        '
        'separator2
        '
        Me.separator2.Name = "separator2"
        Me.separator2.Size = New System.Drawing.Size(262, 6)
        '
        'helpMenuItem
        '
        Me.helpMenuItem.Name = "helpMenuItem"
        Me.helpMenuItem.Size = New System.Drawing.Size(265, 22)
        Me.helpMenuItem.Text = "helpMenuItem"
        '
        'infoLabel
        '
        Me.infoLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.infoLabel.Location = New System.Drawing.Point(297, 32)
        Me.infoLabel.Name = "infoLabel"
        Me.infoLabel.Size = New System.Drawing.Size(49, 14)
        Me.infoLabel.TabIndex = 3
        Me.infoLabel.Visible = False
        '
        'statusCaption
        '
        Me.statusCaption.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.statusCaption.Location = New System.Drawing.Point(242, 32)
        Me.statusCaption.Name = "statusCaption"
        Me.statusCaption.Size = New System.Drawing.Size(49, 14)
        Me.statusCaption.TabIndex = 4
        Me.statusCaption.Visible = False
        '
        'printPicker
        '
        Me.printPicker.UseEXDialog = True
        '
        'toolStrip
        '
        Me.toolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.saveButton, Me.printButton, Me.separator3, Me.undoButton, Me.redoButton, Me.separator9, Me.copyButton, Me.cutButton, Me.pasteButton, Me.separator7, Me.fontButton, Me.textColorButton, Me.backColorButton, Me.separator8, Me.helpButton})
        Me.toolStrip.Location = New System.Drawing.Point(0, 0)
        Me.toolStrip.Name = "toolStrip"
        Me.toolStrip.Size = New System.Drawing.Size(349, 25)
        Me.toolStrip.TabIndex = 5
        Me.toolStrip.Text = "toolStrip"
        '
        'saveButton
        '
        Me.saveButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.saveButton.Enabled = False
        Me.saveButton.Image = CType(resources.GetObject("saveButton.Image"), System.Drawing.Image)
        Me.saveButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.saveButton.Name = "saveButton"
        Me.saveButton.Size = New System.Drawing.Size(23, 22)
        Me.saveButton.Text = "saveButton"
        Me.saveButton.ToolTipText = "saveButton"
        '
        'printButton
        '
        Me.printButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.printButton.Image = CType(resources.GetObject("printButton.Image"), System.Drawing.Image)
        Me.printButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.printButton.Name = "printButton"
        Me.printButton.Size = New System.Drawing.Size(23, 22)
        Me.printButton.Text = "Print"
        Me.printButton.ToolTipText = "Imprimir"
        '
        'separator3
        '
        Me.separator3.Name = "separator3"
        Me.separator3.Size = New System.Drawing.Size(6, 25)
        '
        'undoButton
        '
        Me.undoButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.undoButton.Image = CType(resources.GetObject("undoButton.Image"), System.Drawing.Image)
        Me.undoButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.undoButton.Name = "undoButton"
        Me.undoButton.Size = New System.Drawing.Size(23, 22)
        Me.undoButton.Text = "Undo"
        Me.undoButton.ToolTipText = "Desfazer"
        '
        'redoButton
        '
        Me.redoButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.redoButton.Image = CType(resources.GetObject("redoButton.Image"), System.Drawing.Image)
        Me.redoButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.redoButton.Name = "redoButton"
        Me.redoButton.Size = New System.Drawing.Size(23, 22)
        Me.redoButton.Text = "redoButton"
        Me.redoButton.ToolTipText = "Refazer"
        '
        'separator9
        '
        Me.separator9.Name = "separator9"
        Me.separator9.Size = New System.Drawing.Size(6, 25)
        '
        'copyButton
        '
        Me.copyButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.copyButton.Image = CType(resources.GetObject("copyButton.Image"), System.Drawing.Image)
        Me.copyButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.copyButton.Name = "copyButton"
        Me.copyButton.Size = New System.Drawing.Size(23, 22)
        Me.copyButton.Text = "Copy"
        Me.copyButton.ToolTipText = "Copiar"
        '
        'cutButton
        '
        Me.cutButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cutButton.Image = CType(resources.GetObject("cutButton.Image"), System.Drawing.Image)
        Me.cutButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cutButton.Name = "cutButton"
        Me.cutButton.Size = New System.Drawing.Size(23, 22)
        Me.cutButton.Text = "Cut"
        Me.cutButton.ToolTipText = "Recortar"
        '
        'pasteButton
        '
        Me.pasteButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.pasteButton.Image = CType(resources.GetObject("pasteButton.Image"), System.Drawing.Image)
        Me.pasteButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.pasteButton.Name = "pasteButton"
        Me.pasteButton.Size = New System.Drawing.Size(23, 22)
        Me.pasteButton.Text = "Paste"
        Me.pasteButton.ToolTipText = "Colar"
        '
        'separator7
        '
        Me.separator7.Name = "separator7"
        Me.separator7.Size = New System.Drawing.Size(6, 25)
        '
        'fontButton
        '
        Me.fontButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.fontButton.Image = CType(resources.GetObject("fontButton.Image"), System.Drawing.Image)
        Me.fontButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.fontButton.Name = "fontButton"
        Me.fontButton.Size = New System.Drawing.Size(23, 22)
        Me.fontButton.Text = "fontButton"
        Me.fontButton.ToolTipText = "Fonte"
        '
        'textColorButton
        '
        Me.textColorButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.textColorButton.Image = CType(resources.GetObject("textColorButton.Image"), System.Drawing.Image)
        Me.textColorButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.textColorButton.Name = "textColorButton"
        Me.textColorButton.Size = New System.Drawing.Size(23, 22)
        Me.textColorButton.Text = "textColorButton"
        Me.textColorButton.ToolTipText = "Cor texto"
        '
        'backColorButton
        '
        Me.backColorButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.backColorButton.Image = CType(resources.GetObject("backColorButton.Image"), System.Drawing.Image)
        Me.backColorButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.backColorButton.Name = "backColorButton"
        Me.backColorButton.Size = New System.Drawing.Size(23, 22)
        Me.backColorButton.Text = "backColorButton"
        Me.backColorButton.ToolTipText = "Cor do fundo"
        '
        'separator8
        '
        Me.separator8.Name = "separator8"
        Me.separator8.Size = New System.Drawing.Size(6, 25)
        '
        'helpButton
        '
        Me.helpButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.helpButton.Image = CType(resources.GetObject("helpButton.Image"), System.Drawing.Image)
        Me.helpButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.helpButton.Name = "helpButton"
        Me.helpButton.Size = New System.Drawing.Size(23, 22)
        Me.helpButton.Text = "helpButton"
        Me.helpButton.ToolTipText = "helpMenuItem"
        '
        'DocumentEditorForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(349, 275)
        Me.ContextMenuStrip = Me.editorContextMenu
        Me.Controls.Add(Me.toolStrip)
        Me.Controls.Add(Me.statusCaption)
        Me.Controls.Add(Me.infoLabel)
        Me.Controls.Add(Me.editorBox)
        Me.Controls.Add(Me.statusLabel)
        Me.Controls.Add(Me.shapeHost)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "DocumentEditorForm"
        Me.Text = "###########################"
        Me.editorContextMenu.ResumeLayout(False)
        Me.toolStrip.ResumeLayout(False)
        Me.toolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
