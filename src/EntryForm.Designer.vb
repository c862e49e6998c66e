<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EntryForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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


    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EntryForm))
        Me.Sizer = New C1.Win.C1Sizer.C1Sizer()
        Me.EndTimePicker = New Dbi.WinControl.DropDate.dbiDropDate()
        Me.StartTimePicker = New Dbi.WinControl.DropDate.dbiDropDate()
        Me.DateField = New Dbi.WinControl.DropDate.dbiDropDate()
        Me.DateRowPanel = New System.Windows.Forms.Panel()
        Me.MainToolStrip = New System.Windows.Forms.ToolStrip()
        Me.PeriodCombo = New System.Windows.Forms.ToolStripComboBox()
        Me.Separator = New System.Windows.Forms.ToolStripSeparator()
        Me.SpareButton = New System.Windows.Forms.ToolStripButton()
        Me.ToggleButton = New System.Windows.Forms.ToolStripButton()
        Me.RunButton = New System.Windows.Forms.ToolStripButton()
        Me.DeleteButton = New System.Windows.Forms.ToolStripButton()
        Me.PrintSetupButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveSizeButton = New System.Windows.Forms.ToolStripButton()
        Me.SettingsButton = New System.Windows.Forms.ToolStripButton()
        Me.HelpButton = New System.Windows.Forms.ToolStripButton()
        Me.RecordLabel = New System.Windows.Forms.Label()
        Me.OverlayPanel = New System.Windows.Forms.Panel()
        Me.OverlayLabel = New System.Windows.Forms.Label()
        Me.BodyText = New System.Windows.Forms.TextBox()
        Me.IconImages = New System.Windows.Forms.ImageList(Me.components)
        Me.DocumentToPrint = New System.Drawing.Printing.PrintDocument()
        Me.PrintSetupDialog = New System.Windows.Forms.PrintDialog()
        CType(Me.Sizer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Sizer.SuspendLayout()
        Me.DateRowPanel.SuspendLayout()
        Me.MainToolStrip.SuspendLayout()
        Me.OverlayPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'Sizer
        '
        Me.Sizer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.Sizer.Controls.Add(Me.EndTimePicker)
        Me.Sizer.Controls.Add(Me.StartTimePicker)
        Me.Sizer.Controls.Add(Me.DateField)
        Me.Sizer.Controls.Add(Me.DateRowPanel)
        Me.Sizer.Controls.Add(Me.RecordLabel)
        Me.Sizer.Controls.Add(Me.OverlayPanel)
        Me.Sizer.Controls.Add(Me.BodyText)
        Me.Sizer.GridDefinition = resources.GetString("C1Sizer1.GridDefinition")
        Me.Sizer.Location = New System.Drawing.Point(1, 2)
        Me.Sizer.Name = "C1Sizer1"
        Me.Sizer.Size = New System.Drawing.Size(530, 301)
        Me.Sizer.TabIndex = 0
        Me.Sizer.Text = "C1Sizer1"
        '
        'EndTimePicker
        '
        Me.EndTimePicker.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EndTimePicker.BorderColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.EndTimePicker.BorderType = Dbi.enumBorderType.Square
        Me.EndTimePicker.Calendar.BorderColor = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.EndTimePicker.Calendar.Button.BackColor = System.Drawing.Color.Transparent
        Me.EndTimePicker.Calendar.Button.BackColorTo = System.Drawing.Color.Transparent
        Me.EndTimePicker.Calendar.Button.BorderDown = Dbi.enumBorderType.SquareFlat
        Me.EndTimePicker.Calendar.Button.BorderType = Dbi.enumBorderType.SquareFlat
        Me.EndTimePicker.Calendar.Button.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndTimePicker.Calendar.Button.ForeColor = System.Drawing.Color.FromArgb(CType(CType(111, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.EndTimePicker.Calendar.Button.OverColor = System.Drawing.Color.Empty
        Me.EndTimePicker.Calendar.Button.OverColorTo = System.Drawing.Color.Empty
        Me.EndTimePicker.Calendar.FirstDay = System.DayOfWeek.Monday
        Me.EndTimePicker.Calendar.HeaderLineColor = System.Drawing.Color.FromArgb(CType(CType(111, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.EndTimePicker.Calendar.SelectedBackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(79, Byte), Integer))
        Me.EndTimePicker.Calendar.TitleBackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.EndTimePicker.Calendar.TitleHeight = 18
        Me.EndTimePicker.Calendar.TodayColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(3, Byte), Integer))
        Me.EndTimePicker.Calendar.TodayFormat = Dbi.enumTodayFormat.Peeking
        Me.EndTimePicker.Calendar.TodayText = "Today:"
        Me.EndTimePicker.Calendar.WeekendColor = System.Drawing.Color.Empty
        Me.EndTimePicker.Date = New Date(CType(0, Long))
        Me.EndTimePicker.DropButton.ArrowType = Dbi.enumArrowType.Down
        Me.EndTimePicker.DropButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.EndTimePicker.DropButton.BackColorTo = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.EndTimePicker.DropButton.FillType = Dbi.enumFillType.GradientVertical
        Me.EndTimePicker.DropButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndTimePicker.DropButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(77, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(133, Byte), Integer))
        Me.EndTimePicker.DropButton.OverColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.EndTimePicker.DropButton.OverColorTo = System.Drawing.Color.White
        Me.EndTimePicker.DropButton.VisualStyle = Dbi.WinControl.enumVisualStyle.XP
        Me.EndTimePicker.ExtendedView = False
        Me.EndTimePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndTimePicker.FormatType = Dbi.WinControl.DropDate.enumFormatType.ShortTime
        Me.EndTimePicker.Location = New System.Drawing.Point(155, 4)
        Me.EndTimePicker.MilitaryTime = True
        Me.EndTimePicker.Name = "DbiHoraFin"
        Me.EndTimePicker.Size = New System.Drawing.Size(47, 23)
        Me.EndTimePicker.SpinButton.ArrowType = Dbi.enumArrowType.Up
        Me.EndTimePicker.SpinButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.EndTimePicker.SpinButton.BackColorTo = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.EndTimePicker.SpinButton.FillType = Dbi.enumFillType.GradientVertical
        Me.EndTimePicker.SpinButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndTimePicker.SpinButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(77, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(133, Byte), Integer))
        Me.EndTimePicker.SpinButton.OverColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.EndTimePicker.SpinButton.OverColorTo = System.Drawing.Color.White
        Me.EndTimePicker.SpinButton.VisualStyle = Dbi.WinControl.enumVisualStyle.XP
        Me.EndTimePicker.TabIndex = 2
        '
        'StartTimePicker
        '
        Me.StartTimePicker.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StartTimePicker.BorderColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.StartTimePicker.BorderType = Dbi.enumBorderType.Square
        Me.StartTimePicker.Calendar.BorderColor = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.StartTimePicker.Calendar.Button.BackColor = System.Drawing.Color.Transparent
        Me.StartTimePicker.Calendar.Button.BackColorTo = System.Drawing.Color.Transparent
        Me.StartTimePicker.Calendar.Button.BorderDown = Dbi.enumBorderType.SquareFlat
        Me.StartTimePicker.Calendar.Button.BorderType = Dbi.enumBorderType.SquareFlat
        Me.StartTimePicker.Calendar.Button.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartTimePicker.Calendar.Button.ForeColor = System.Drawing.Color.FromArgb(CType(CType(111, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.StartTimePicker.Calendar.Button.OverColor = System.Drawing.Color.Empty
        Me.StartTimePicker.Calendar.Button.OverColorTo = System.Drawing.Color.Empty
        Me.StartTimePicker.Calendar.FirstDay = System.DayOfWeek.Monday
        Me.StartTimePicker.Calendar.HeaderLineColor = System.Drawing.Color.FromArgb(CType(CType(111, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.StartTimePicker.Calendar.SelectedBackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(79, Byte), Integer))
        Me.StartTimePicker.Calendar.TitleBackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.StartTimePicker.Calendar.TitleHeight = 18
        Me.StartTimePicker.Calendar.TodayColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(3, Byte), Integer))
        Me.StartTimePicker.Calendar.TodayFormat = Dbi.enumTodayFormat.Peeking
        Me.StartTimePicker.Calendar.TodayText = "Today:"
        Me.StartTimePicker.Calendar.WeekendColor = System.Drawing.Color.Empty
        Me.StartTimePicker.Date = New Date(CType(0, Long))
        Me.StartTimePicker.DropButton.ArrowType = Dbi.enumArrowType.Down
        Me.StartTimePicker.DropButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.StartTimePicker.DropButton.BackColorTo = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.StartTimePicker.DropButton.FillType = Dbi.enumFillType.GradientVertical
        Me.StartTimePicker.DropButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartTimePicker.DropButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(77, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(133, Byte), Integer))
        Me.StartTimePicker.DropButton.OverColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.StartTimePicker.DropButton.OverColorTo = System.Drawing.Color.White
        Me.StartTimePicker.DropButton.VisualStyle = Dbi.WinControl.enumVisualStyle.XP
        Me.StartTimePicker.ExtendedView = False
        Me.StartTimePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartTimePicker.FormatType = Dbi.WinControl.DropDate.enumFormatType.ShortTime
        Me.StartTimePicker.Location = New System.Drawing.Point(104, 4)
        Me.StartTimePicker.MilitaryTime = True
        Me.StartTimePicker.Name = "DbiHora"
        Me.StartTimePicker.Size = New System.Drawing.Size(47, 23)
        Me.StartTimePicker.SpinButton.ArrowType = Dbi.enumArrowType.Up
        Me.StartTimePicker.SpinButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.StartTimePicker.SpinButton.BackColorTo = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.StartTimePicker.SpinButton.FillType = Dbi.enumFillType.GradientVertical
        Me.StartTimePicker.SpinButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartTimePicker.SpinButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(77, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(133, Byte), Integer))
        Me.StartTimePicker.SpinButton.OverColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.StartTimePicker.SpinButton.OverColorTo = System.Drawing.Color.White
        Me.StartTimePicker.SpinButton.VisualStyle = Dbi.WinControl.enumVisualStyle.XP
        Me.StartTimePicker.TabIndex = 1
        '
        'DateField
        '
        Me.DateField.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DateField.BorderColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.DateField.BorderType = Dbi.enumBorderType.Square
        Me.DateField.Calendar.BorderColor = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.DateField.Calendar.Button.BackColor = System.Drawing.Color.Transparent
        Me.DateField.Calendar.Button.BackColorTo = System.Drawing.Color.Transparent
        Me.DateField.Calendar.Button.BorderDown = Dbi.enumBorderType.SquareFlat
        Me.DateField.Calendar.Button.BorderType = Dbi.enumBorderType.SquareFlat
        Me.DateField.Calendar.Button.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateField.Calendar.Button.ForeColor = System.Drawing.Color.FromArgb(CType(CType(111, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.DateField.Calendar.Button.OverColor = System.Drawing.Color.Empty
        Me.DateField.Calendar.Button.OverColorTo = System.Drawing.Color.Empty
        Me.DateField.Calendar.FirstDay = System.DayOfWeek.Monday
        Me.DateField.Calendar.HeaderLineColor = System.Drawing.Color.FromArgb(CType(CType(111, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.DateField.Calendar.SelectedBackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(79, Byte), Integer))
        Me.DateField.Calendar.TitleBackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DateField.Calendar.TitleHeight = 18
        Me.DateField.Calendar.TodayColor = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(3, Byte), Integer))
        Me.DateField.Calendar.TodayFormat = Dbi.enumTodayFormat.BottomTransparent
        Me.DateField.Calendar.TodayText = "Today:"
        Me.DateField.Calendar.WeekendColor = System.Drawing.Color.Empty
        Me.DateField.Date = New Date(CType(0, Long))
        Me.DateField.DropButton.ArrowType = Dbi.enumArrowType.Down
        Me.DateField.DropButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.DateField.DropButton.BackColorTo = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.DateField.DropButton.FillType = Dbi.enumFillType.GradientVertical
        Me.DateField.DropButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateField.DropButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(77, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(133, Byte), Integer))
        Me.DateField.DropButton.OverColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.DateField.DropButton.OverColorTo = System.Drawing.Color.White
        Me.DateField.DropButton.VisualStyle = Dbi.WinControl.enumVisualStyle.XP
        Me.DateField.DropVisible = True
        Me.DateField.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateField.FormatType = Dbi.WinControl.DropDate.enumFormatType.ShortDate
        Me.DateField.Location = New System.Drawing.Point(4, 4)
        Me.DateField.Name = "DbiFecha"
        Me.DateField.Size = New System.Drawing.Size(96, 23)
        Me.DateField.SpinButton.ArrowType = Dbi.enumArrowType.Up
        Me.DateField.SpinButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.DateField.SpinButton.BackColorTo = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.DateField.SpinButton.FillType = Dbi.enumFillType.GradientVertical
        Me.DateField.SpinButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateField.SpinButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(77, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(133, Byte), Integer))
        Me.DateField.SpinButton.OverColor = System.Drawing.Color.FromArgb(CType(CType(174, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.DateField.SpinButton.OverColorTo = System.Drawing.Color.White
        Me.DateField.SpinButton.VisualStyle = Dbi.WinControl.enumVisualStyle.XP
        Me.DateField.TabIndex = 0
        '
        'DateRowPanel
        '
        Me.DateRowPanel.Controls.Add(Me.MainToolStrip)
        Me.DateRowPanel.Location = New System.Drawing.Point(206, 4)
        Me.DateRowPanel.Name = "Panel2"
        Me.DateRowPanel.Size = New System.Drawing.Size(320, 25)
        Me.DateRowPanel.TabIndex = 26
        '
        'MainToolStrip
        '
        Me.MainToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PeriodCombo, Me.Separator, Me.SpareButton, Me.ToggleButton, Me.RunButton, Me.DeleteButton, Me.PrintSetupButton, Me.SaveSizeButton, Me.SettingsButton, Me.HelpButton})
        Me.MainToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.MainToolStrip.Name = "ToolStrip1"
        Me.MainToolStrip.Size = New System.Drawing.Size(320, 25)
        Me.MainToolStrip.TabIndex = 0
        Me.MainToolStrip.Text = "ToolStrip1"
        '
        'PeriodCombo
        '
        Me.PeriodCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PeriodCombo.Items.AddRange(New Object() {"0 minuts", "1 minut", "5 minuts", "15 minuts", "30 minuts", "45 minuts", "60 minuts", "90 minuts"})
        Me.PeriodCombo.Name = "TSCombo1"
        Me.PeriodCombo.Size = New System.Drawing.Size(100, 25)
        Me.PeriodCombo.ToolTipText = "Defineix els minuts abans dels quals s'avisa del compromís"
        '
        'Separator
        '
        Me.Separator.Name = "ToolStripSeparator1"
        Me.Separator.Size = New System.Drawing.Size(6, 25)
        '
        'SpareButton
        '
        Me.SpareButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SpareButton.Image = CType(resources.GetObject("TSButton8.Image"), System.Drawing.Image)
        Me.SpareButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SpareButton.Name = "TSButton8"
        Me.SpareButton.Size = New System.Drawing.Size(23, 22)
        Me.SpareButton.Text = "Endavant"
        '
        'ToggleButton
        '
        Me.ToggleButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToggleButton.Image = CType(resources.GetObject("TSButton2.Image"), System.Drawing.Image)
        Me.ToggleButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToggleButton.Name = "TSButton2"
        Me.ToggleButton.Size = New System.Drawing.Size(23, 22)
        Me.ToggleButton.ToolTipText = "Creixer lletra"
        '
        'RunButton
        '
        Me.RunButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.RunButton.Image = CType(resources.GetObject("TSButton7.Image"), System.Drawing.Image)
        Me.RunButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RunButton.Name = "TSButton7"
        Me.RunButton.Size = New System.Drawing.Size(23, 22)
        Me.RunButton.ToolTipText = "Disminuir lletra"
        '
        'DeleteButton
        '
        Me.DeleteButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.DeleteButton.Image = CType(resources.GetObject("TSButton3.Image"), System.Drawing.Image)
        Me.DeleteButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.DeleteButton.Name = "TSButton3"
        Me.DeleteButton.Size = New System.Drawing.Size(23, 22)
        Me.DeleteButton.ToolTipText = "Canvia el nom de l'arxiu del qual has carregat aquestes dades"
        '
        'PrintSetupButton
        '
        Me.PrintSetupButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintSetupButton.Image = CType(resources.GetObject("TSButton4.Image"), System.Drawing.Image)
        Me.PrintSetupButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintSetupButton.Name = "TSButton4"
        Me.PrintSetupButton.Size = New System.Drawing.Size(23, 22)
        Me.PrintSetupButton.ToolTipText = "Enrera 1 dia"
        '
        'SaveSizeButton
        '
        Me.SaveSizeButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveSizeButton.Image = CType(resources.GetObject("TSButton5.Image"), System.Drawing.Image)
        Me.SaveSizeButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveSizeButton.Name = "TSButton5"
        Me.SaveSizeButton.Size = New System.Drawing.Size(23, 22)
        Me.SaveSizeButton.ToolTipText = "Ver l'historial"
        '
        'SettingsButton
        '
        Me.SettingsButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SettingsButton.Image = CType(resources.GetObject("TSButton6.Image"), System.Drawing.Image)
        Me.SettingsButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SettingsButton.Name = "TSButton6"
        Me.SettingsButton.Size = New System.Drawing.Size(23, 22)
        Me.SettingsButton.ToolTipText = "Imprimir arxiu"
        '
        'HelpButton
        '
        Me.HelpButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HelpButton.Image = CType(resources.GetObject("TSButton1.Image"), System.Drawing.Image)
        Me.HelpButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HelpButton.Name = "TSButton1"
        Me.HelpButton.Size = New System.Drawing.Size(23, 22)
        Me.HelpButton.ToolTipText = "Valors per defecte"
        '
        'RecordLabel
        '
        Me.RecordLabel.Location = New System.Drawing.Point(4, 297)
        Me.RecordLabel.Name = "lblClic"
        Me.RecordLabel.Size = New System.Drawing.Size(96, 0)
        Me.RecordLabel.TabIndex = 24
        Me.RecordLabel.Visible = False
        '
        'OverlayPanel
        '
        Me.OverlayPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OverlayPanel.BackColor = System.Drawing.Color.Khaki
        Me.OverlayPanel.Controls.Add(Me.OverlayLabel)
        Me.OverlayPanel.Location = New System.Drawing.Point(4, 45)
        Me.OverlayPanel.Name = "Panel1"
        Me.OverlayPanel.Size = New System.Drawing.Size(522, 248)
        Me.OverlayPanel.TabIndex = 29
        Me.OverlayPanel.Visible = False
        '
        'OverlayLabel
        '
        Me.OverlayLabel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OverlayLabel.Font = New System.Drawing.Font("Tahoma", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OverlayLabel.ForeColor = System.Drawing.Color.Chocolate
        Me.OverlayLabel.Location = New System.Drawing.Point(102, 70)
        Me.OverlayLabel.Name = "Label10"
        Me.OverlayLabel.Size = New System.Drawing.Size(328, 69)
        Me.OverlayLabel.TabIndex = 0
        Me.OverlayLabel.Text = "No hi ha conclusions, clica sobre per afegir conclusió"
        Me.OverlayLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BodyText
        '
        Me.BodyText.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BodyText.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BodyText.Location = New System.Drawing.Point(4, 45)
        Me.BodyText.Margin = New System.Windows.Forms.Padding(5)
        Me.BodyText.Multiline = True
        Me.BodyText.Name = "txtTexto"
        Me.BodyText.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.BodyText.Size = New System.Drawing.Size(522, 248)
        Me.BodyText.TabIndex = 3
        '
        'IconImages
        '
        Me.IconImages.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.IconImages.TransparentColor = System.Drawing.Color.Transparent
        Me.IconImages.Images.SetKeyName(0, "")
        Me.IconImages.Images.SetKeyName(1, "")
        Me.IconImages.Images.SetKeyName(2, "")
        Me.IconImages.Images.SetKeyName(3, "")
        '
        'PrintSetupDialog
        '
        Me.PrintSetupDialog.Document = Me.DocumentToPrint
        Me.PrintSetupDialog.UseEXDialog = True
        '
        'EntryForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SteelBlue
        Me.ClientSize = New System.Drawing.Size(531, 304)
        Me.Controls.Add(Me.Sizer)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Visualizados_NotasTexto"
        Me.Text = "Notes de l'arxiu"
        CType(Me.Sizer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Sizer.ResumeLayout(False)
        Me.Sizer.PerformLayout()
        Me.DateRowPanel.ResumeLayout(False)
        Me.DateRowPanel.PerformLayout()
        Me.MainToolStrip.ResumeLayout(False)
        Me.MainToolStrip.PerformLayout()
        Me.OverlayPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Sizer As C1.Win.C1Sizer.C1Sizer
    Friend WithEvents BodyText As System.Windows.Forms.TextBox
    Friend WithEvents RecordLabel As System.Windows.Forms.Label
    Friend WithEvents DateRowPanel As System.Windows.Forms.Panel
    Friend WithEvents MainToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents PeriodCombo As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents Separator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToggleButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents RunButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DeleteButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintSetupButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveSizeButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DateField As Dbi.WinControl.DropDate.dbiDropDate
    Friend WithEvents IconImages As System.Windows.Forms.ImageList
    Friend WithEvents SettingsButton As System.Windows.Forms.ToolStripButton
    Friend Shadows WithEvents HelpButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DocumentToPrint As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintSetupDialog As System.Windows.Forms.PrintDialog
    Friend WithEvents OverlayPanel As System.Windows.Forms.Panel
    Friend WithEvents OverlayLabel As System.Windows.Forms.Label
    Friend WithEvents SpareButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents EndTimePicker As Dbi.WinControl.DropDate.dbiDropDate
    Friend WithEvents StartTimePicker As Dbi.WinControl.DropDate.dbiDropDate
End Class
