Partial Public NotInheritable Class CalendarForm2
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CalendarForm2))
        Me.SetSizer(New C1.Win.C1Sizer.C1Sizer)
        Me.SetMainToolStrip(New System.Windows.Forms.ToolStrip)
        Me.SetToolbarButton1(New System.Windows.Forms.ToolStripButton)
        Me.SetDropDownButton1(New System.Windows.Forms.ToolStripDropDownButton)
        Me.SetMenuItem1(New System.Windows.Forms.ToolStripMenuItem)
        Me.SetSeparator1(New System.Windows.Forms.ToolStripSeparator)
        Me.SetMenuItem2(New System.Windows.Forms.ToolStripMenuItem)
        Me.SetSeparator2(New System.Windows.Forms.ToolStripSeparator)
        Me.SetMenuItem3(New System.Windows.Forms.ToolStripMenuItem)
        Me.SetMenuItem4(New System.Windows.Forms.ToolStripMenuItem)
        Me.SetMenuItem5(New System.Windows.Forms.ToolStripMenuItem)
        Me.SetSeparator3(New System.Windows.Forms.ToolStripSeparator)
        Me.SetMenuItem6(New System.Windows.Forms.ToolStripMenuItem)
        Me.SetToolbarButton2(New System.Windows.Forms.ToolStripButton)
        Me.SetToolbarButton3(New System.Windows.Forms.ToolStripButton)
        Me.SetToolbarButton9(New System.Windows.Forms.ToolStripButton)
        Me.SetToolbarButton4(New System.Windows.Forms.ToolStripButton)
        Me.SetSeparator4(New System.Windows.Forms.ToolStripSeparator)
        Me.SetSplitButton1(New System.Windows.Forms.ToolStripSplitButton)
        Me.SetMenuItem7(New System.Windows.Forms.ToolStripMenuItem)
        Me.SetMenuItem8(New System.Windows.Forms.ToolStripMenuItem)
        Me.SetSeparator5(New System.Windows.Forms.ToolStripSeparator)
        Me.SetMenuItem9(New System.Windows.Forms.ToolStripMenuItem)
        Me.SetSeparator6(New System.Windows.Forms.ToolStripSeparator)
        Me.SetToolbarButton5(New System.Windows.Forms.ToolStripButton)
        Me.SetToolbarButton10(New System.Windows.Forms.ToolStripButton)
        Me.SetToolbarButton6(New System.Windows.Forms.ToolStripButton)
        Me.SetToolbarButton7(New System.Windows.Forms.ToolStripButton)
        Me.SetSeparator7(New System.Windows.Forms.ToolStripSeparator)
        Me.SetToolbarButton8(New System.Windows.Forms.ToolStripButton)
        Me.SetGrid(New C1.Win.C1FlexGrid.C1FlexGrid)
        Me.SetContextMenu1(New System.Windows.Forms.ContextMenuStrip(Me.components))
        Me.SetMenuItem10(New System.Windows.Forms.ToolStripMenuItem)
        Me.SetMenuItem11(New System.Windows.Forms.ToolStripMenuItem)
        Me.SetSeparator8(New System.Windows.Forms.ToolStripSeparator)
        Me.SetMenuItem12(New System.Windows.Forms.ToolStripMenuItem)
        Me.SetSeparator9(New System.Windows.Forms.ToolStripSeparator)
        Me.SetMenuItem13(New System.Windows.Forms.ToolStripMenuItem)
        Me.SetMenuItem14(New System.Windows.Forms.ToolStripMenuItem)
        Me.SetImageList(New System.Windows.Forms.ImageList(Me.components))
        Me.SetPrintDialog(New System.Windows.Forms.PrintDialog)
        Me.SetCalendar(New Dbi.WinControl.Calendar.dbiCalendar)
        Me.SetContextMenu2(New System.Windows.Forms.ContextMenuStrip(Me.components))
        Me.SetMenuItem15(New System.Windows.Forms.ToolStripMenuItem)
        Me.SetMenuItem16(New System.Windows.Forms.ToolStripMenuItem)
        Me.SetSeparator10(New System.Windows.Forms.ToolStripSeparator)
        Me.SetMenuItem17(New System.Windows.Forms.ToolStripMenuItem)
        Me.SetMenuItem18(New System.Windows.Forms.ToolStripMenuItem)
        Me.SetToolTip1(New System.Windows.Forms.ToolTip(Me.components))
        Me.SetToolTip2(New System.Windows.Forms.ToolTip(Me.components))
        Me.SetTimer1(New System.Windows.Forms.Timer(Me.components))
        Me.SetTimer2(New System.Windows.Forms.Timer(Me.components))
        Me.SetDayView(New Dbi.WinControl.DayView.dbiDayView)
        Me.SetContextMenu(New System.Windows.Forms.ContextMenuStrip(Me.components))
        Me.SetNewItem(New System.Windows.Forms.ToolStripMenuItem)
        Me.SetOpenItem(New System.Windows.Forms.ToolStripMenuItem)
        Me.SetFirstSeparator(New System.Windows.Forms.ToolStripSeparator)
        Me.SetSearchItem(New System.Windows.Forms.ToolStripMenuItem)
        Me.SetSecondSeparator(New System.Windows.Forms.ToolStripSeparator)
        Me.SetDeleteItem(New System.Windows.Forms.ToolStripMenuItem)
        Me.SetNotesBox(New System.Windows.Forms.RichTextBox)
        CType(Me.GetSizer(), System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GetSizer().SuspendLayout()
        Me.GetMainToolStrip().SuspendLayout()
        CType(Me.GetGrid(), System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GetContextMenu1().SuspendLayout()
        Me.GetContextMenu2().SuspendLayout()
        Me.GetContextMenu().SuspendLayout()
        Me.SuspendLayout()
        '
        'Sizer
        '
        Me.GetSizer().Controls.Add(Me.GetMainToolStrip())
        Me.GetSizer().Dock = System.Windows.Forms.DockStyle.Top
        Me.GetSizer().GridDefinition = ResourceStrings.GetText(-2071582293)
        Me.GetSizer().Location = New System.Drawing.Point(0, 0)
        Me.GetSizer().Name = ResourceStrings.GetText(-2071592583)
        Me.GetSizer().Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.GetSizer().Size = New System.Drawing.Size(1012, 32)
        Me.GetSizer().SplitterWidth = 1
        Me.GetSizer().TabIndex = 2
        Me.GetSizer().Text = ResourceStrings.GetText(-2071592583)
        '
        'MainToolStrip
        '
        Me.GetMainToolStrip().AutoSize = False
        Me.GetMainToolStrip().BackColor = System.Drawing.Color.LightSteelBlue
        Me.GetMainToolStrip().Dock = System.Windows.Forms.DockStyle.None
        Me.GetMainToolStrip().Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GetToolbarButton1(), Me.GetDropDownButton1(), Me.GetToolbarButton2(), Me.GetToolbarButton3(), Me.GetToolbarButton9(), Me.GetToolbarButton4(), Me.GetSeparator4(), Me.GetSplitButton1(), Me.GetSeparator6(), Me.GetToolbarButton5(), Me.GetToolbarButton10(), Me.GetToolbarButton6(), Me.GetToolbarButton7(), Me.GetSeparator7(), Me.GetToolbarButton8()})
        Me.GetMainToolStrip().Location = New System.Drawing.Point(2, 0)
        Me.GetMainToolStrip().Name = ResourceStrings.GetText(-2071592822)
        Me.GetMainToolStrip().Size = New System.Drawing.Size(1008, 32)
        Me.GetMainToolStrip().TabIndex = 2
        Me.GetMainToolStrip().Text = ResourceStrings.GetText(-2071592822)
        '
        'ToolbarButton1
        '
        Me.GetToolbarButton1().DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.GetToolbarButton1().Image = CType(resources.GetObject(ResourceStrings.GetText(-2071582221)), System.Drawing.Image)
        Me.GetToolbarButton1().ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.GetToolbarButton1().ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GetToolbarButton1().Name = ResourceStrings.GetText(-2071582456)
        Me.GetToolbarButton1().Size = New System.Drawing.Size(28, 29)
        Me.GetToolbarButton1().Text = ResourceStrings.GetText(-2071582429)
        Me.GetToolbarButton1().ToolTipText = ResourceStrings.GetText(-2071582404)
        '
        'DropDownButton1
        '
        Me.GetDropDownButton1().DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.GetDropDownButton1().DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GetMenuItem1(), Me.GetSeparator1(), Me.GetMenuItem2(), Me.GetSeparator2(), Me.GetMenuItem3(), Me.GetMenuItem4(), Me.GetMenuItem5(), Me.GetSeparator3(), Me.GetMenuItem6()})
        Me.GetDropDownButton1().Image = CType(resources.GetObject(ResourceStrings.GetText(-2071582390)), System.Drawing.Image)
        Me.GetDropDownButton1().ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.GetDropDownButton1().ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GetDropDownButton1().Name = ResourceStrings.GetText(-2071582368)
        Me.GetDropDownButton1().Size = New System.Drawing.Size(37, 29)
        Me.GetDropDownButton1().Text = ResourceStrings.GetText(-2071582340)
        Me.GetDropDownButton1().ToolTipText = ResourceStrings.GetText(-2071582571)
        '
        'MenuItem1
        '
        Me.GetMenuItem1().Name = ResourceStrings.GetText(-2071582554)
        Me.GetMenuItem1().Size = New System.Drawing.Size(353, 22)
        Me.GetMenuItem1().Text = ResourceStrings.GetText(-2071582544)
        '
        'Separator1
        '
        Me.GetSeparator1().Name = ResourceStrings.GetText(-2071582501)
        Me.GetSeparator1().Size = New System.Drawing.Size(350, 6)
        '
        'MenuItem2
        '
        Me.GetMenuItem2().Name = ResourceStrings.GetText(-2071582479)
        Me.GetMenuItem2().Size = New System.Drawing.Size(353, 22)
        Me.GetMenuItem2().Text = ResourceStrings.GetText(-2071582712)
        '
        'Separator2
        '
        Me.GetSeparator2().Name = ResourceStrings.GetText(-2071582652)
        Me.GetSeparator2().Size = New System.Drawing.Size(350, 6)
        '
        'MenuItem3
        '
        Me.GetMenuItem3().Name = ResourceStrings.GetText(-2071582630)
        Me.GetMenuItem3().Size = New System.Drawing.Size(353, 22)
        Me.GetMenuItem3().Text = ResourceStrings.GetText(-2071582608)
        '
        'MenuItem4
        '
        Me.GetMenuItem4().Name = ResourceStrings.GetText(-2071581774)
        Me.GetMenuItem4().Size = New System.Drawing.Size(353, 22)
        Me.GetMenuItem4().Text = ResourceStrings.GetText(-2071581750)
        '
        'MenuItem5
        '
        Me.GetMenuItem5().Name = ResourceStrings.GetText(-2071581937)
        Me.GetMenuItem5().Size = New System.Drawing.Size(353, 22)
        Me.GetMenuItem5().Text = ResourceStrings.GetText(-2071581913)
        '
        'Separator3
        '
        Me.GetSeparator3().Name = ResourceStrings.GetText(-2071581860)
        Me.GetSeparator3().Size = New System.Drawing.Size(350, 6)
        '
        'MenuItem6
        '
        Me.GetMenuItem6().Name = ResourceStrings.GetText(-2071581838)
        Me.GetMenuItem6().Size = New System.Drawing.Size(353, 22)
        Me.GetMenuItem6().Text = ResourceStrings.GetText(-2071582070)
        '
        'ToolbarButton2
        '
        Me.GetToolbarButton2().DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.GetToolbarButton2().Image = CType(resources.GetObject(ResourceStrings.GetText(-2071582025)), System.Drawing.Image)
        Me.GetToolbarButton2().ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.GetToolbarButton2().ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GetToolbarButton2().Name = ResourceStrings.GetText(-2071582004)
        Me.GetToolbarButton2().Size = New System.Drawing.Size(28, 29)
        Me.GetToolbarButton2().Text = ResourceStrings.GetText(-2071581977)
        Me.GetToolbarButton2().ToolTipText = ResourceStrings.GetText(-2071581968)
        '
        'ToolbarButton3
        '
        Me.GetToolbarButton3().DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.GetToolbarButton3().Image = CType(resources.GetObject(ResourceStrings.GetText(-2071582188)), System.Drawing.Image)
        Me.GetToolbarButton3().ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.GetToolbarButton3().ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GetToolbarButton3().Name = ResourceStrings.GetText(-2071582168)
        Me.GetToolbarButton3().Size = New System.Drawing.Size(28, 29)
        Me.GetToolbarButton3().Text = ResourceStrings.GetText(-2071582429)
        Me.GetToolbarButton3().ToolTipText = ResourceStrings.GetText(-2071582142)
        '
        'ToolbarButton9
        '
        Me.GetToolbarButton9().DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.GetToolbarButton9().Image = CType(resources.GetObject(ResourceStrings.GetText(-2071582113)), System.Drawing.Image)
        Me.GetToolbarButton9().ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.GetToolbarButton9().ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GetToolbarButton9().Name = ResourceStrings.GetText(-2071582104)
        Me.GetToolbarButton9().Size = New System.Drawing.Size(28, 29)
        Me.GetToolbarButton9().Text = ResourceStrings.GetText(-2071581305)
        '
        'ToolbarButton4
        '
        Me.GetToolbarButton4().DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.GetToolbarButton4().Image = CType(resources.GetObject(ResourceStrings.GetText(-2071581282)), System.Drawing.Image)
        Me.GetToolbarButton4().ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.GetToolbarButton4().ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GetToolbarButton4().Name = ResourceStrings.GetText(-2071581259)
        Me.GetToolbarButton4().Size = New System.Drawing.Size(28, 29)
        Me.GetToolbarButton4().Text = ResourceStrings.GetText(-2071591451)
        Me.GetToolbarButton4().ToolTipText = ResourceStrings.GetText(-2071591451)
        '
        'Separator4
        '
        Me.GetSeparator4().Name = ResourceStrings.GetText(-2071591434)
        Me.GetSeparator4().Size = New System.Drawing.Size(6, 32)
        '
        'SplitButton1
        '
        Me.GetSplitButton1().DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.GetSplitButton1().DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GetMenuItem7(), Me.GetMenuItem8(), Me.GetSeparator5(), Me.GetMenuItem9()})
        Me.GetSplitButton1().Image = CType(resources.GetObject(ResourceStrings.GetText(-2071581246)), System.Drawing.Image)
        Me.GetSplitButton1().ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.GetSplitButton1().ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GetSplitButton1().Name = ResourceStrings.GetText(-2071581223)
        Me.GetSplitButton1().Size = New System.Drawing.Size(40, 29)
        Me.GetSplitButton1().Text = ResourceStrings.GetText(-2071581194)
        Me.GetSplitButton1().ToolTipText = ResourceStrings.GetText(-2071579814)
        '
        'MenuItem7
        '
        Me.GetMenuItem7().Name = ResourceStrings.GetText(-2071581430)
        Me.GetMenuItem7().Size = New System.Drawing.Size(225, 22)
        Me.GetMenuItem7().Text = ResourceStrings.GetText(-2071581381)
        '
        'MenuItem8
        '
        Me.GetMenuItem8().Name = ResourceStrings.GetText(-2071581351)
        Me.GetMenuItem8().Size = New System.Drawing.Size(225, 22)
        Me.GetMenuItem8().Text = ResourceStrings.GetText(-2071581559)
        '
        'Separator5
        '
        Me.GetSeparator5().Name = ResourceStrings.GetText(-2071581514)
        Me.GetSeparator5().Size = New System.Drawing.Size(222, 6)
        '
        'MenuItem9
        '
        Me.GetMenuItem9().Name = ResourceStrings.GetText(-2071581493)
        Me.GetMenuItem9().Size = New System.Drawing.Size(225, 22)
        Me.GetMenuItem9().Text = ResourceStrings.GetText(-2071581443)
        '
        'Separator6
        '
        Me.GetSeparator6().Name = ResourceStrings.GetText(-2071581676)
        Me.GetSeparator6().Size = New System.Drawing.Size(6, 32)
        '
        'ToolbarButton5
        '
        Me.GetToolbarButton5().DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.GetToolbarButton5().Image = CType(resources.GetObject(ResourceStrings.GetText(-2071581655)), System.Drawing.Image)
        Me.GetToolbarButton5().ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.GetToolbarButton5().ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GetToolbarButton5().Name = ResourceStrings.GetText(-2071581617)
        Me.GetToolbarButton5().Size = New System.Drawing.Size(28, 29)
        Me.GetToolbarButton5().ToolTipText = ResourceStrings.GetText(-2071581605)
        '
        'ToolbarButton10
        '
        Me.GetToolbarButton10().DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.GetToolbarButton10().Image = CType(resources.GetObject(ResourceStrings.GetText(-2071581577)), System.Drawing.Image)
        Me.GetToolbarButton10().ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.GetToolbarButton10().ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GetToolbarButton10().Name = ResourceStrings.GetText(-2071580785)
        Me.GetToolbarButton10().Size = New System.Drawing.Size(28, 29)
        Me.GetToolbarButton10().Text = ResourceStrings.GetText(-2071582429)
        Me.GetToolbarButton10().ToolTipText = ResourceStrings.GetText(-2071580771)
        '
        'ToolbarButton6
        '
        Me.GetToolbarButton6().DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.GetToolbarButton6().Image = CType(resources.GetObject(ResourceStrings.GetText(-2071580758)), System.Drawing.Image)
        Me.GetToolbarButton6().ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.GetToolbarButton6().ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GetToolbarButton6().Name = ResourceStrings.GetText(-2071580734)
        Me.GetToolbarButton6().Size = New System.Drawing.Size(28, 29)
        Me.GetToolbarButton6().Text = ResourceStrings.GetText(-2071581977)
        Me.GetToolbarButton6().ToolTipText = ResourceStrings.GetText(-2071580720)
        '
        'ToolbarButton7
        '
        Me.GetToolbarButton7().DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.GetToolbarButton7().Image = CType(resources.GetObject(ResourceStrings.GetText(-2071580692)), System.Drawing.Image)
        Me.GetToolbarButton7().ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.GetToolbarButton7().ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GetToolbarButton7().Name = ResourceStrings.GetText(-2071580924)
        Me.GetToolbarButton7().Size = New System.Drawing.Size(28, 29)
        Me.GetToolbarButton7().Text = ResourceStrings.GetText(-2071580910)
        Me.GetToolbarButton7().ToolTipText = ResourceStrings.GetText(-2071580885)
        '
        'Separator7
        '
        Me.GetSeparator7().Name = ResourceStrings.GetText(-2071580857)
        Me.GetSeparator7().Size = New System.Drawing.Size(6, 32)
        '
        'ToolbarButton8
        '
        Me.GetToolbarButton8().DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.GetToolbarButton8().Image = CType(resources.GetObject(ResourceStrings.GetText(-2071578225)), System.Drawing.Image)
        Me.GetToolbarButton8().ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.GetToolbarButton8().ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GetToolbarButton8().Name = ResourceStrings.GetText(-2071586801)
        Me.GetToolbarButton8().Size = New System.Drawing.Size(28, 29)
        Me.GetToolbarButton8().ToolTipText = ResourceStrings.GetText(-2071578214)
        '
        'Grid
        '
        Me.GetGrid().Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GetGrid().AutoResize = False
        Me.GetGrid().BackColor = System.Drawing.Color.FloralWhite
        Me.GetGrid().ColumnInfo = resources.GetString(ResourceStrings.GetText(-2071580836))
        Me.GetGrid().ContextMenuStrip = Me.GetContextMenu1()
        Me.GetGrid().FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.GetGrid().Font = New System.Drawing.Font(ResourceStrings.GetText(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetGrid().Location = New System.Drawing.Point(12, 56)
        Me.GetGrid().Name = ResourceStrings.GetText(-2071580811)
        Me.GetGrid().Rows.DefaultSize = 22
        Me.GetGrid().Rows.MinSize = 23
        Me.GetGrid().SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.GetGrid().ShowCellLabels = True
        Me.GetGrid().Size = New System.Drawing.Size(988, 635)
        Me.GetGrid().StyleInfo = resources.GetString(ResourceStrings.GetText(-2071580807))
        Me.GetGrid().TabIndex = 8
        '
        'ContextMenu1
        '
        Me.GetContextMenu1().Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GetMenuItem10(), Me.GetMenuItem11(), Me.GetSeparator8(), Me.GetMenuItem12(), Me.GetSeparator9(), Me.GetMenuItem13(), Me.GetMenuItem14()})
        Me.GetContextMenu1().Name = ResourceStrings.GetText(-2071581037)
        Me.GetContextMenu1().Size = New System.Drawing.Size(260, 126)
        '
        'MenuItem10
        '
        Me.GetMenuItem10().Name = ResourceStrings.GetText(-2071581013)
        Me.GetMenuItem10().Size = New System.Drawing.Size(259, 22)
        Me.GetMenuItem10().Text = ResourceStrings.GetText(-2071582404)
        '
        'MenuItem11
        '
        Me.GetMenuItem11().Name = ResourceStrings.GetText(-2071581000)
        Me.GetMenuItem11().Size = New System.Drawing.Size(259, 22)
        Me.GetMenuItem11().Text = ResourceStrings.GetText(-2071580971)
        '
        'Separator8
        '
        Me.GetSeparator8().Name = ResourceStrings.GetText(-2071580957)
        Me.GetSeparator8().Size = New System.Drawing.Size(256, 6)
        '
        'MenuItem12
        '
        Me.GetMenuItem12().Name = ResourceStrings.GetText(-2071580936)
        Me.GetMenuItem12().Size = New System.Drawing.Size(259, 22)
        Me.GetMenuItem12().Text = ResourceStrings.GetText(-2071581162)
        '
        'Separator9
        '
        Me.GetSeparator9().Name = ResourceStrings.GetText(-2071581146)
        Me.GetSeparator9().Size = New System.Drawing.Size(256, 6)
        '
        'MenuItem13
        '
        Me.GetMenuItem13().Name = ResourceStrings.GetText(-2071581125)
        Me.GetMenuItem13().Size = New System.Drawing.Size(259, 22)
        Me.GetMenuItem13().Text = ResourceStrings.GetText(-2071581099)
        '
        'MenuItem14
        '
        Me.GetMenuItem14().Name = ResourceStrings.GetText(-2071581088)
        Me.GetMenuItem14().Size = New System.Drawing.Size(259, 22)
        Me.GetMenuItem14().Text = ResourceStrings.GetText(-2071581064)
        '
        'ImageList
        '
        Me.GetImageList().ImageStream = CType(resources.GetObject(ResourceStrings.GetText(-2071579948)), System.Windows.Forms.ImageListStreamer)
        Me.GetImageList().TransparentColor = System.Drawing.Color.Transparent
        Me.GetImageList().Images.SetKeyName(0, ResourceStrings.GetText(-2071579913))
        Me.GetImageList().Images.SetKeyName(1, ResourceStrings.GetText(-2071580151))
        Me.GetImageList().Images.SetKeyName(2, ResourceStrings.GetText(-2071580128))
        Me.GetImageList().Images.SetKeyName(3, ResourceStrings.GetText(-2071580081))
        '
        'PrintDialog
        '
        Me.GetPrintDialog().UseEXDialog = True
        '
        'Calendar
        '
        Me.GetCalendar().Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GetCalendar().AppointmentBackColor = System.Drawing.Color.Honeydew
        Me.GetCalendar().AppointmentBackColorTo = System.Drawing.Color.Chartreuse
        Me.GetCalendar().AppointmentBorderColor = System.Drawing.Color.Silver
        Me.GetCalendar().AppointmentDialog = False
        Me.GetCalendar().AppointmentForeColor = System.Drawing.Color.Black
        Me.GetCalendar().BackColor = System.Drawing.Color.WhiteSmoke
        Me.GetCalendar().BackColorTo = System.Drawing.Color.Silver
        Me.GetCalendar().ContextMenuStrip = Me.GetContextMenu2()
        Me.GetCalendar().DateBottomLine = False
        Me.GetCalendar().DateBottomLineColor = System.Drawing.Color.Black
        Me.GetCalendar().DateBottomLineWidth = 2
        Me.GetCalendar().DateFormat = ResourceStrings.GetText(-2071584337)
        Me.GetCalendar().DateHeaderBackColor = System.Drawing.Color.WhiteSmoke
        Me.GetCalendar().DateHeaderBackColorTo = System.Drawing.Color.LightSteelBlue
        Me.GetCalendar().DateHeaderBorder = Dbi.enumBorderType.Sunken
        Me.GetCalendar().DateHeaderBorderColor = System.Drawing.Color.Black
        Me.GetCalendar().DateHeaderFillType = Dbi.enumFillType.LinearTopLeft_WhiteSmoke
        Me.GetCalendar().DateHeaderFont = New System.Drawing.Font(ResourceStrings.GetText(-2071586703), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetCalendar().DateHeaderHeight = 19
        Me.GetCalendar().FillType = Dbi.enumFillType.Solid
        Me.GetCalendar().GroupWeekends = False
        Me.GetCalendar().HeaderBackColor = System.Drawing.Color.WhiteSmoke
        Me.GetCalendar().HeaderBackColorTo = System.Drawing.Color.LightSteelBlue
        Me.GetCalendar().HeaderBorder = Dbi.enumBorderType.Sunken
        Me.GetCalendar().HeaderFillType = Dbi.enumFillType.LinearTopLeft_WhiteSmoke
        Me.GetCalendar().HeaderFont = New System.Drawing.Font(ResourceStrings.GetText(-2071586703), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetCalendar().HeaderVertLineColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.GetCalendar().Location = New System.Drawing.Point(12, 56)
        Me.GetCalendar().MonthEvenColor = System.Drawing.Color.WhiteSmoke
        Me.GetCalendar().MonthOddColor = System.Drawing.Color.Cornsilk
        Me.GetCalendar().Name = ResourceStrings.GetText(-2071584335)
        Me.GetCalendar().PrintEvenColor = System.Drawing.Color.LightSalmon
        Me.GetCalendar().PrintOddColor = System.Drawing.Color.White
        Me.GetCalendar().PrintPageTitleFont = New System.Drawing.Font(ResourceStrings.GetText(-2071586703), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetCalendar().PrintWeekendColor = System.Drawing.Color.Gainsboro
        Me.GetCalendar().SelectedBackColor = System.Drawing.Color.PaleGoldenrod
        Me.GetCalendar().SelectedBackColorTo = System.Drawing.Color.White
        Me.GetCalendar().SelectedBorder = Dbi.enumBorderType.Square
        Me.GetCalendar().Size = New System.Drawing.Size(988, 633)
        Me.GetCalendar().TabIndex = 9
        Me.GetCalendar().TitleBackColor = System.Drawing.Color.Snow
        Me.GetCalendar().TitleBackColorTo = System.Drawing.Color.LightSteelBlue
        Me.GetCalendar().TitleBorder = Dbi.enumBorderType.Sunken
        Me.GetCalendar().TitleFillType = Dbi.enumFillType.LinearTopLeft_WhiteSmoke
        Me.GetCalendar().TodayBackColor = System.Drawing.Color.AntiqueWhite
        Me.GetCalendar().TodayBackColorTo = System.Drawing.Color.Goldenrod
        Me.GetCalendar().TodayBorderColor = System.Drawing.Color.DarkGoldenrod
        Me.GetCalendar().TodayHeaderBorder = Dbi.enumBorderType.Flat
        Me.GetCalendar().TodayHeaderBorderColor = System.Drawing.Color.CadetBlue
        Me.GetCalendar().WeekendColor = System.Drawing.Color.Bisque
        Me.GetCalendar().WeekSummaryBackColor = System.Drawing.SystemColors.ButtonFace
        Me.GetCalendar().WeekSummaryBackColorTo = System.Drawing.SystemColors.ButtonFace
        '
        'ContextMenu2
        '
        Me.GetContextMenu2().Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GetMenuItem15(), Me.GetMenuItem16(), Me.GetSeparator10(), Me.GetMenuItem17(), Me.GetMenuItem18()})
        Me.GetContextMenu2().Name = ResourceStrings.GetText(-2071581037)
        Me.GetContextMenu2().Size = New System.Drawing.Size(243, 98)
        '
        'MenuItem15
        '
        Me.GetMenuItem15().Name = ResourceStrings.GetText(-2071584306)
        Me.GetMenuItem15().Size = New System.Drawing.Size(242, 22)
        Me.GetMenuItem15().Text = ResourceStrings.GetText(-2071582404)
        '
        'MenuItem16
        '
        Me.GetMenuItem16().Name = ResourceStrings.GetText(-2071584295)
        Me.GetMenuItem16().Size = New System.Drawing.Size(242, 22)
        Me.GetMenuItem16().Text = ResourceStrings.GetText(-2071580971)
        '
        'Separator10
        '
        Me.GetSeparator10().Name = ResourceStrings.GetText(-2071584268)
        Me.GetSeparator10().Size = New System.Drawing.Size(239, 6)
        '
        'MenuItem17
        '
        Me.GetMenuItem17().Name = ResourceStrings.GetText(-2071584503)
        Me.GetMenuItem17().Size = New System.Drawing.Size(242, 22)
        Me.GetMenuItem17().Text = ResourceStrings.GetText(-2071581099)
        '
        'MenuItem18
        '
        Me.GetMenuItem18().Name = ResourceStrings.GetText(-2071584479)
        Me.GetMenuItem18().Size = New System.Drawing.Size(242, 22)
        Me.GetMenuItem18().Text = ResourceStrings.GetText(-2071584453)
        '
        'Timer1
        '
        Me.GetTimer1().Interval = 5000
        '
        'Timer2
        '
        Me.GetTimer2().Interval = 10000
        '
        'DayView
        '
        Me.GetDayView().AllDayBackColor = System.Drawing.Color.NavajoWhite
        Me.GetDayView().AllDayHeight = 20
        Me.GetDayView().AmPmPosition = Dbi.WinControl.DayView.enumAmPmPosition.AfterHour
        Me.GetDayView().Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GetDayView().AppointmentBackColorTo = System.Drawing.Color.LightGreen
        Me.GetDayView().AppointmentBorderColor = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.GetDayView().AppointmentDialog = False
        Me.GetDayView().AppointmentFillType = Dbi.enumFillType.LinearTopLeft_WhiteSmoke
        Me.GetDayView().AppointmentShadow = True
        Me.GetDayView().ArrowBackColor = System.Drawing.Color.Yellow
        Me.GetDayView().ArrowForeColor = System.Drawing.Color.Black
        Me.GetDayView().ArrowPosition = Dbi.WinControl.DayView.enumArrowPosition.Right
        Me.GetDayView().BackColor = System.Drawing.Color.WhiteSmoke
        Me.GetDayView().BarBottomColor = System.Drawing.Color.White
        Me.GetDayView().BarTopColor = System.Drawing.Color.White
        Me.GetDayView().BorderColor = System.Drawing.Color.Peru
        Me.GetDayView().ColumnBuffer = 9
        Me.GetDayView().ColumnLineWide = True
        Me.GetDayView().ColumnSepColor = System.Drawing.Color.PeachPuff
        Me.GetDayView().ColumnSepColorTo = System.Drawing.Color.Empty
        Me.GetDayView().ColumnSepWidth = 2
        Me.GetDayView().ContextMenuStrip = Me.GetContextMenu()
        Me.GetDayView().CurrentShadowColor = System.Drawing.Color.NavajoWhite
        Me.GetDayView().DateEnd = New Date(2012, 12, 25, 0, 0, 0, 0)
        Me.GetDayView().DateFormat = ResourceStrings.GetText(-2071584337)
        Me.GetDayView().Days = 7
        Me.GetDayView().DisplayColumns = 3
        Me.GetDayView().EnterKey = Dbi.WinControl.DayView.enumEnterKey.NewLine
        Me.GetDayView().Font = New System.Drawing.Font(ResourceStrings.GetText(-2071586703), 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetDayView().HeaderBackColor = System.Drawing.Color.FloralWhite
        Me.GetDayView().HeaderBackColorTo = System.Drawing.Color.BurlyWood
        Me.GetDayView().HeaderBorderColor = System.Drawing.Color.BurlyWood
        Me.GetDayView().HeaderBorderType = Dbi.enumBorderType.Square
        Me.GetDayView().HeaderFillType = Dbi.enumFillType.LinearTopLeft_WhiteSmoke
        Me.GetDayView().HeaderFont = New System.Drawing.Font(ResourceStrings.GetText(-2071586703), 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetDayView().HeaderHeight = 35
        Me.GetDayView().HotTrack = True
        Me.GetDayView().HourFont = New System.Drawing.Font(ResourceStrings.GetText(-2071584413), 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetDayView().HourLineColor = System.Drawing.Color.BurlyWood
        Me.GetDayView().ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GetDayView().InfoLinePriority = True
        Me.GetDayView().Location = New System.Drawing.Point(12, 56)
        Me.GetDayView().MaxAllDayApps = 5
        Me.GetDayView().MergeInfoLine = True
        Me.GetDayView().MilitaryTime = True
        Me.GetDayView().MinuteFormat = Dbi.WinControl.DayView.enumMinuteFormat.Line
        Me.GetDayView().MinuteLineColor = System.Drawing.Color.PaleGoldenrod
        Me.GetDayView().Name = ResourceStrings.GetText(-2071584395)
        Me.GetDayView().NonPrimeColor = System.Drawing.Color.PapayaWhip
        Me.GetDayView().PrimeTimeColor = System.Drawing.Color.WhiteSmoke
        Me.GetDayView().PrimeTimeEnd = 1440
        Me.GetDayView().PrimeTimeStart = 0
        Me.GetDayView().PrintFont = New System.Drawing.Font(ResourceStrings.GetText(-2071586703), 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetDayView().PrintPageText = ResourceStrings.GetText(-2071584392)
        Me.GetDayView().PrintTitle = ResourceStrings.GetText(-2071585107)
        Me.GetDayView().PrintTitleAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GetDayView().SelectedBackColor = System.Drawing.Color.LightGray
        Me.GetDayView().SelectedForeColor = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.GetDayView().SelectedTimeColor = System.Drawing.Color.PaleGoldenrod
        Me.GetDayView().SelectLineInTime = False
        Me.GetDayView().Size = New System.Drawing.Size(998, 635)
        Me.GetDayView().TabIndex = 10
        Me.GetDayView().TaskBarBorder = False
        Me.GetDayView().TaskBarColor = System.Drawing.Color.Empty
        Me.GetDayView().TimeBackColor = System.Drawing.Color.Beige
        Me.GetDayView().TimeBorder = Dbi.enumBorderType.Flat
        Me.GetDayView().TimeBreakLine = True
        Me.GetDayView().TimeFont = New System.Drawing.Font(ResourceStrings.GetText(-2071584630), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetDayView().TimeForeColor = System.Drawing.Color.DimGray
        Me.GetDayView().TimeWidth = 60
        Me.GetDayView().TitleBackColor = System.Drawing.Color.Beige
        Me.GetDayView().TitleBorder = Dbi.enumBorderType.Flat
        Me.GetDayView().TitleFont = New System.Drawing.Font(ResourceStrings.GetText(-2071586703), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetDayView().TodayBackColor = System.Drawing.Color.FloralWhite
        Me.GetDayView().TodayBackColorTo = System.Drawing.Color.BurlyWood
        Me.GetDayView().TodayDisplayStyle = Dbi.WinControl.DayView.enumTodayDisplayStyle.ColorOnHead
        Me.GetDayView().TodayFillType = Dbi.enumFillType.LinearTopLeft_WhiteSmoke
        Me.GetDayView().ViewBackColor = System.Drawing.Color.Empty
        Me.GetDayView().ZoneOffset = 3
        '
        'ContextMenu
        '
        Me.GetContextMenu().Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GetNewItem(), Me.GetOpenItem(), Me.GetFirstSeparator(), Me.GetSearchItem(), Me.GetSecondSeparator(), Me.GetDeleteItem()})
        Me.GetContextMenu().Name = ResourceStrings.GetText(-2071578177)
        Me.GetContextMenu().Size = New System.Drawing.Size(150, 104)
        '
        'NewItem
        '
        Me.GetNewItem().Name = ResourceStrings.GetText(-2071584611)
        Me.GetNewItem().Size = New System.Drawing.Size(149, 22)
        Me.GetNewItem().Text = ResourceStrings.GetText(-2071582404)
        '
        'OpenItem
        '
        Me.GetOpenItem().Name = ResourceStrings.GetText(-2071584598)
        Me.GetOpenItem().Size = New System.Drawing.Size(149, 22)
        Me.GetOpenItem().Text = ResourceStrings.GetText(-2071580971)
        '
        'FirstSeparator
        '
        Me.GetFirstSeparator().Name = ResourceStrings.GetText(-2071592298)
        Me.GetFirstSeparator().Size = New System.Drawing.Size(146, 6)
        '
        'SearchItem
        '
        Me.GetSearchItem().Name = ResourceStrings.GetText(-2071584569)
        Me.GetSearchItem().Size = New System.Drawing.Size(149, 22)
        Me.GetSearchItem().Text = ResourceStrings.GetText(-2071581162)
        '
        'SecondSeparator
        '
        Me.GetSecondSeparator().Name = ResourceStrings.GetText(-2071591800)
        Me.GetSecondSeparator().Size = New System.Drawing.Size(146, 6)
        '
        'DeleteItem
        '
        Me.GetDeleteItem().Name = ResourceStrings.GetText(-2071584555)
        Me.GetDeleteItem().Size = New System.Drawing.Size(149, 22)
        Me.GetDeleteItem().Text = ResourceStrings.GetText(-2071581099)
        '
        'NotesBox
        '
        Me.GetNotesBox().Location = New System.Drawing.Point(4, 37)
        Me.GetNotesBox().Name = ResourceStrings.GetText(-2071584529)
        Me.GetNotesBox().Size = New System.Drawing.Size(26, 21)
        Me.GetNotesBox().TabIndex = 11
        Me.GetNotesBox().Text = String.Empty
        Me.GetNotesBox().Visible = False
        '
        'CalendarForm2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1012, 701)
        Me.Controls.Add(Me.GetNotesBox())
        Me.Controls.Add(Me.GetSizer())
        Me.Controls.Add(Me.GetGrid())
        Me.Controls.Add(Me.GetDayView())
        Me.Controls.Add(Me.GetCalendar())
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = ResourceStrings.GetText(-2071584528)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = ResourceStrings.GetText(-2071584768)
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.GetSizer(), System.ComponentModel.ISupportInitialize).EndInit()
        Me.GetSizer().ResumeLayout(False)
        Me.GetMainToolStrip().ResumeLayout(False)
        Me.GetMainToolStrip().PerformLayout()
        CType(Me.GetGrid(), System.ComponentModel.ISupportInitialize).EndInit()
        Me.GetContextMenu1().ResumeLayout(False)
        Me.GetContextMenu2().ResumeLayout(False)
        Me.GetContextMenu().ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
