Imports System.Drawing.Printing
Imports System.Text

Imports System.Deployment.Application

Partial Public NotInheritable Class CalendarForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

  'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
  'Può essere modificata in Progettazione Windows Form.  
  'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        _components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CalendarForm))
        Me.SizerControl = New C1.Win.C1Sizer.C1Sizer
        Me.MainToolStrip = New System.Windows.Forms.ToolStrip
        Me.ToolButton0 = New System.Windows.Forms.ToolStripButton
        Me.ViewDropDownButton = New System.Windows.Forms.ToolStripDropDownButton
        Me.DeleteSelectedEntryMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ZoomSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.DeleteOnProgramDayMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.DeleteFromProgramDayMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteFromProgramMonthMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteFromProgramYearMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.GetMenuItem23 = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteAppointmentMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContactButton = New System.Windows.Forms.ToolStripButton
        Me.SearchButton = New System.Windows.Forms.ToolStripButton
        Me.GetToolButton6 = New System.Windows.Forms.ToolStripButton
        Me.GetToolButton7 = New System.Windows.Forms.ToolStripButton
        Me.PrintButton = New System.Windows.Forms.ToolStripButton
        Me.OpenContactFormButton = New System.Windows.Forms.ToolStripButton
        Me.ButtonSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.ViewSplitButton = New System.Windows.Forms.ToolStripSplitButton
        Me.MenuItem0 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.SetSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.GetMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.GetToolButton1 = New System.Windows.Forms.ToolStripButton
        Me.GetToolButton2 = New System.Windows.Forms.ToolStripButton
        Me.GetToolButton3 = New System.Windows.Forms.ToolStripButton
        Me.GetToolButton4 = New System.Windows.Forms.ToolStripButton
        Me.SetSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.GetToolButton5 = New System.Windows.Forms.ToolStripButton
        Me.CalendarView = New Dbi.WinControl.Calendar.dbiCalendar
        Me.SetContextMenu1 = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.MenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.GetMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem5 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.GetMenuItem6 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem7 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.GetMenuItem8 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetMenuItem9 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetMenuItem10 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetMenuItem11 = New System.Windows.Forms.ToolStripMenuItem
        Me.DayViewPanel = New Dbi.WinControl.DayView.dbiDayView
        Me.AppointmentMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.OpenSlotEditorMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FileSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.OpenSelectedAppointmentMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.ConfirmAppointmentSelectionMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem24 = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteEntryMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem25 = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteOnColumnDayMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.DeleteFromColumnDayMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteFromColumnMonthMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteFromColumnYearMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CutSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.DeleteAppointmentSubmenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopySeparator = New System.Windows.Forms.ToolStripSeparator
        Me.AddDayBookingMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AddTimedBookingMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AddSlotBookingMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AddRangeBookingsMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SelectSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.FindMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteSelectedBookingMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CancelSelectedBookingMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ClearSelectedBookingMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NotesBox = New System.Windows.Forms.RichTextBox
        Me.IconList = New System.Windows.Forms.ImageList(Me._components)
        Me.TitleLabel = New System.Windows.Forms.Label
        Me.StatusLabel = New System.Windows.Forms.Label
        Me.SetToolTip1 = New System.Windows.Forms.ToolTip(Me._components)
        Me.SetToolTip2 = New System.Windows.Forms.ToolTip(Me._components)
        Me.GetTimer1 = New System.Windows.Forms.Timer(Me._components)
        Me.GetResultGrid = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.GetContextMenu2 = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.GetMenuItem12 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.GetMenuItem13 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetMenuItem14 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.GetMenuItem15 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetMenuItem16 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.GetMenuItem17 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetMenuItem18 = New System.Windows.Forms.ToolStripMenuItem
        Me.SetSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.GetMenuItem19 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem20 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetMenuItem21 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetMenuItem22 = New System.Windows.Forms.ToolStripMenuItem
        Me.GetPrintDialog = New System.Windows.Forms.PrintDialog
        Me.GetTimer2 = New System.Windows.Forms.Timer(Me._components)
        CType(Me.SizerControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SizerControl.SuspendLayout()
        Me.MainToolStrip.SuspendLayout()
        Me.SetContextMenu1.SuspendLayout()
        Me.AppointmentMenu.SuspendLayout()
        CType(Me.GetResultGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GetContextMenu2.SuspendLayout()
        Me.SuspendLayout()
        '
        'SizerControl
        '
        Me.SizerControl.Controls.Add(Me.MainToolStrip)
        Me.SizerControl.Dock = System.Windows.Forms.DockStyle.Top
        Me.SizerControl.GridDefinition = ResourceStrings.GetString(-2071517727)
        Me.SizerControl.Location = New System.Drawing.Point(0, 0)
        Me.SizerControl.Name = ResourceStrings.GetString(-2071592583)
        Me.SizerControl.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.SizerControl.Size = New System.Drawing.Size(1022, 40)
        Me.SizerControl.TabIndex = 1
        Me.SizerControl.Text = ResourceStrings.GetString(-2071592583)
        '
        'MainToolStrip
        '
        Me.MainToolStrip.BackColor = System.Drawing.Color.LightSteelBlue
        Me.MainToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolButton0, Me.ViewDropDownButton, Me.ContactButton, Me.SearchButton, Me.GetToolButton6, Me.GetToolButton7, Me.PrintButton, Me.OpenContactFormButton, Me.ButtonSeparator, Me.ViewSplitButton, Me.GetSeparator2, Me.GetToolButton1, Me.GetToolButton2, Me.GetToolButton3, Me.GetToolButton4, Me.SetSeparator3, Me.GetToolButton5})
        Me.MainToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.MainToolStrip.Name = ResourceStrings.GetString(-2071592822)
        Me.MainToolStrip.Size = New System.Drawing.Size(1022, 31)
        Me.MainToolStrip.TabIndex = 2
        Me.MainToolStrip.Text = ResourceStrings.GetString(-2071592822)
        '
        'ToolButton0
        '
        Me.ToolButton0.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton0.Image = CType(resources.GetObject(ResourceStrings.GetString(-2071582221)), System.Drawing.Image)
        Me.ToolButton0.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolButton0.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton0.Name = ResourceStrings.GetString(-2071582456)
        Me.ToolButton0.Size = New System.Drawing.Size(28, 28)
        Me.ToolButton0.Text = ResourceStrings.GetString(-2071582429)
        Me.ToolButton0.ToolTipText = ResourceStrings.GetString(-2071569298)
        '
        'ViewDropDownButton
        '
        Me.ViewDropDownButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ViewDropDownButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteSelectedEntryMenuItem, Me.ZoomSeparator, Me.DeleteOnProgramDayMenuItem, Me.ToolsSeparator, Me.DeleteFromProgramDayMenuItem, Me.DeleteFromProgramMonthMenuItem, Me.DeleteFromProgramYearMenuItem, Me.AboutSeparator, Me.GetMenuItem23, Me.DeleteAppointmentMenuItem})
        Me.ViewDropDownButton.Image = CType(resources.GetObject(ResourceStrings.GetString(-2071582390)), System.Drawing.Image)
        Me.ViewDropDownButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ViewDropDownButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ViewDropDownButton.Name = ResourceStrings.GetString(-2071582368)
        Me.ViewDropDownButton.Size = New System.Drawing.Size(37, 28)
        Me.ViewDropDownButton.Text = ResourceStrings.GetString(-2071582340)
        Me.ViewDropDownButton.ToolTipText = ResourceStrings.GetString(-2071582571)
        '
        'DeleteSelectedEntryMenuItem
        '
        Me.DeleteSelectedEntryMenuItem.Name = ResourceStrings.GetString(-2071517924)
        Me.DeleteSelectedEntryMenuItem.Size = New System.Drawing.Size(351, 22)
        Me.DeleteSelectedEntryMenuItem.Text = ResourceStrings.GetString(-2071517876)
        '
        'ZoomSeparator
        '
        Me.ZoomSeparator.Name = ResourceStrings.GetString(-2071582501)
        Me.ZoomSeparator.Size = New System.Drawing.Size(348, 6)
        '
        'DeleteOnProgramDayMenuItem
        '
        Me.DeleteOnProgramDayMenuItem.Name = ResourceStrings.GetString(-2071517840)
        Me.DeleteOnProgramDayMenuItem.Size = New System.Drawing.Size(351, 22)
        Me.DeleteOnProgramDayMenuItem.Text = ResourceStrings.GetString(-2071518037)
        '
        'ToolsSeparator
        '
        Me.ToolsSeparator.Name = ResourceStrings.GetString(-2071582652)
        Me.ToolsSeparator.Size = New System.Drawing.Size(348, 6)
        '
        'DeleteFromProgramDayMenuItem
        '
        Me.DeleteFromProgramDayMenuItem.Name = ResourceStrings.GetString(-2071517977)
        Me.DeleteFromProgramDayMenuItem.Size = New System.Drawing.Size(351, 22)
        Me.DeleteFromProgramDayMenuItem.Text = ResourceStrings.GetString(-2071518183)
        '
        'DeleteFromProgramMonthMenuItem
        '
        Me.DeleteFromProgramMonthMenuItem.Name = ResourceStrings.GetString(-2071518117)
        Me.DeleteFromProgramMonthMenuItem.Size = New System.Drawing.Size(351, 22)
        Me.DeleteFromProgramMonthMenuItem.Text = ResourceStrings.GetString(-2071517282)
        '
        'DeleteFromProgramYearMenuItem
        '
        Me.DeleteFromProgramYearMenuItem.Name = ResourceStrings.GetString(-2071517229)
        Me.DeleteFromProgramYearMenuItem.Size = New System.Drawing.Size(351, 22)
        Me.DeleteFromProgramYearMenuItem.Text = ResourceStrings.GetString(-2071517418)
        '
        'AboutSeparator
        '
        Me.AboutSeparator.Name = ResourceStrings.GetString(-2071581860)
        Me.AboutSeparator.Size = New System.Drawing.Size(348, 6)
        '
        'GetMenuItem23
        '
        Me.GetMenuItem23.Name = ResourceStrings.GetString(-2071517365)
        Me.GetMenuItem23.Size = New System.Drawing.Size(351, 22)
        Me.GetMenuItem23.Text = ResourceStrings.GetString(-2071517330)
        '
        'DeleteAppointmentMenuItem
        '
        Me.DeleteAppointmentMenuItem.Name = ResourceStrings.GetString(-2071517557)
        Me.DeleteAppointmentMenuItem.Size = New System.Drawing.Size(351, 22)
        Me.DeleteAppointmentMenuItem.Text = ResourceStrings.GetString(-2071517501)
        '
        'ContactButton
        '
        Me.ContactButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ContactButton.Image = CType(resources.GetObject(ResourceStrings.GetString(-2071582025)), System.Drawing.Image)
        Me.ContactButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ContactButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ContactButton.Name = ResourceStrings.GetString(-2071582004)
        Me.ContactButton.Size = New System.Drawing.Size(28, 28)
        Me.ContactButton.Text = ResourceStrings.GetString(-2071581977)
        Me.ContactButton.ToolTipText = ResourceStrings.GetString(-2071517464)
        '
        'SearchButton
        '
        Me.SearchButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SearchButton.Image = CType(resources.GetObject(ResourceStrings.GetString(-2071582188)), System.Drawing.Image)
        Me.SearchButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SearchButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SearchButton.Name = ResourceStrings.GetString(-2071582168)
        Me.SearchButton.Size = New System.Drawing.Size(28, 28)
        Me.SearchButton.Text = ResourceStrings.GetString(-2071582429)
        Me.SearchButton.ToolTipText = ResourceStrings.GetString(-2071517675)
        '
        'GetToolButton6
        '
        Me.GetToolButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.GetToolButton6.Image = CType(resources.GetObject(ResourceStrings.GetString(-2071517653)), System.Drawing.Image)
        Me.GetToolButton6.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.GetToolButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GetToolButton6.Name = ResourceStrings.GetString(-2071517629)
        Me.GetToolButton6.Size = New System.Drawing.Size(28, 28)
        Me.GetToolButton6.Text = ResourceStrings.GetString(-2071582429)
        Me.GetToolButton6.ToolTipText = ResourceStrings.GetString(-2071559283)
        '
        'GetToolButton7
        '
        Me.GetToolButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.GetToolButton7.Image = CType(resources.GetObject(ResourceStrings.GetString(-2071582113)), System.Drawing.Image)
        Me.GetToolButton7.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.GetToolButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GetToolButton7.Name = ResourceStrings.GetString(-2071582104)
        Me.GetToolButton7.Size = New System.Drawing.Size(28, 28)
        Me.GetToolButton7.Text = ResourceStrings.GetString(-2071581305)
        '
        'PrintButton
        '
        Me.PrintButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintButton.Image = CType(resources.GetObject(ResourceStrings.GetString(-2071581282)), System.Drawing.Image)
        Me.PrintButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.PrintButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintButton.Name = ResourceStrings.GetString(-2071581259)
        Me.PrintButton.Size = New System.Drawing.Size(28, 28)
        Me.PrintButton.Text = ResourceStrings.GetString(-2071582429)
        Me.PrintButton.ToolTipText = ResourceStrings.GetString(-2071591451)
        '
        'OpenContactFormButton
        '
        Me.OpenContactFormButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.OpenContactFormButton.Enabled = False
        Me.OpenContactFormButton.Image = CType(resources.GetObject(ResourceStrings.GetString(-2071517615)), System.Drawing.Image)
        Me.OpenContactFormButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.OpenContactFormButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OpenContactFormButton.Name = ResourceStrings.GetString(-2071517592)
        Me.OpenContactFormButton.Size = New System.Drawing.Size(28, 28)
        Me.OpenContactFormButton.Text = ResourceStrings.GetString(-2071582340)
        Me.OpenContactFormButton.ToolTipText = ResourceStrings.GetString(-2071504507)
        '
        'ButtonSeparator
        '
        Me.ButtonSeparator.Name = ResourceStrings.GetString(-2071591434)
        Me.ButtonSeparator.Size = New System.Drawing.Size(6, 31)
        '
        'ViewSplitButton
        '
        Me.ViewSplitButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ViewSplitButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem0, Me.GetMenuItem1, Me.SetSeparator1, Me.GetMenuItem2})
        Me.ViewSplitButton.Image = CType(resources.GetObject(ResourceStrings.GetString(-2071504496)), System.Drawing.Image)
        Me.ViewSplitButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ViewSplitButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ViewSplitButton.Name = ResourceStrings.GetString(-2071581194)
        Me.ViewSplitButton.Size = New System.Drawing.Size(40, 28)
        Me.ViewSplitButton.Text = ResourceStrings.GetString(-2071581194)
        Me.ViewSplitButton.ToolTipText = ResourceStrings.GetString(-2071579814)
        '
        'MenuItem0
        '
        Me.MenuItem0.Name = ResourceStrings.GetString(-2071581430)
        Me.MenuItem0.Size = New System.Drawing.Size(225, 22)
        Me.MenuItem0.Text = ResourceStrings.GetString(-2071581381)
        '
        'GetMenuItem1
        '
        Me.GetMenuItem1.Name = ResourceStrings.GetString(-2071581351)
        Me.GetMenuItem1.Size = New System.Drawing.Size(225, 22)
        Me.GetMenuItem1.Text = ResourceStrings.GetString(-2071581559)
        '
        'SetSeparator1
        '
        Me.SetSeparator1.Name = ResourceStrings.GetString(-2071581514)
        Me.SetSeparator1.Size = New System.Drawing.Size(222, 6)
        '
        'GetMenuItem2
        '
        Me.GetMenuItem2.Name = ResourceStrings.GetString(-2071581493)
        Me.GetMenuItem2.Size = New System.Drawing.Size(225, 22)
        Me.GetMenuItem2.Text = ResourceStrings.GetString(-2071504450)
        '
        'GetSeparator2
        '
        Me.GetSeparator2.Name = ResourceStrings.GetString(-2071581676)
        Me.GetSeparator2.Size = New System.Drawing.Size(6, 31)
        '
        'GetToolButton1
        '
        Me.GetToolButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.GetToolButton1.Image = CType(resources.GetObject(ResourceStrings.GetString(-2071581655)), System.Drawing.Image)
        Me.GetToolButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.GetToolButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GetToolButton1.Name = ResourceStrings.GetString(-2071581617)
        Me.GetToolButton1.Size = New System.Drawing.Size(28, 28)
        Me.GetToolButton1.ToolTipText = ResourceStrings.GetString(-2071581605)
        '
        'GetToolButton2
        '
        Me.GetToolButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.GetToolButton2.Image = CType(resources.GetObject(ResourceStrings.GetString(-2071581577)), System.Drawing.Image)
        Me.GetToolButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.GetToolButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GetToolButton2.Name = ResourceStrings.GetString(-2071580785)
        Me.GetToolButton2.Size = New System.Drawing.Size(28, 28)
        Me.GetToolButton2.Text = ResourceStrings.GetString(-2071582340)
        Me.GetToolButton2.ToolTipText = ResourceStrings.GetString(-2071580771)
        '
        'GetToolButton3
        '
        Me.GetToolButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.GetToolButton3.Image = CType(resources.GetObject(ResourceStrings.GetString(-2071580758)), System.Drawing.Image)
        Me.GetToolButton3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.GetToolButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GetToolButton3.Name = ResourceStrings.GetString(-2071580734)
        Me.GetToolButton3.Size = New System.Drawing.Size(28, 28)
        Me.GetToolButton3.Text = ResourceStrings.GetString(-2071581977)
        Me.GetToolButton3.ToolTipText = ResourceStrings.GetString(-2071580720)
        '
        'GetToolButton4
        '
        Me.GetToolButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.GetToolButton4.Image = CType(resources.GetObject(ResourceStrings.GetString(-2071580692)), System.Drawing.Image)
        Me.GetToolButton4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.GetToolButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GetToolButton4.Name = ResourceStrings.GetString(-2071580924)
        Me.GetToolButton4.Size = New System.Drawing.Size(28, 28)
        Me.GetToolButton4.Text = ResourceStrings.GetString(-2071580910)
        Me.GetToolButton4.ToolTipText = ResourceStrings.GetString(-2071580885)
        '
        'SetSeparator3
        '
        Me.SetSeparator3.Name = ResourceStrings.GetString(-2071580857)
        Me.SetSeparator3.Size = New System.Drawing.Size(6, 31)
        '
        'GetToolButton5
        '
        Me.GetToolButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.GetToolButton5.Image = CType(resources.GetObject(ResourceStrings.GetString(-2071546883)), System.Drawing.Image)
        Me.GetToolButton5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.GetToolButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GetToolButton5.Name = ResourceStrings.GetString(-2071561724)
        Me.GetToolButton5.Size = New System.Drawing.Size(28, 28)
        Me.GetToolButton5.Text = ResourceStrings.GetString(-2071561724)
        Me.GetToolButton5.ToolTipText = ResourceStrings.GetString(-2071578214)
        '
        'CalendarView
        '
        Me.CalendarView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.CalendarView.AppointmentBackColor = System.Drawing.Color.White
        Me.CalendarView.AppointmentBackColorTo = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.CalendarView.AppointmentBorderColor = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.CalendarView.AppointmentBorderType = CType(7, Dbi.enumBorderType)
        Me.CalendarView.AppointmentDialog = False
        Me.CalendarView.AppointmentForeColor = System.Drawing.Color.Black
        Me.CalendarView.ArrowIndicatorStyle = CType(1, Dbi.WinControl.Calendar.enumArrowIndicator)
        Me.CalendarView.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CalendarView.BackColorTo = System.Drawing.Color.Transparent
        Me.CalendarView.BorderColor = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.CalendarView.ContextMenuStrip = Me.SetContextMenu1
        Me.CalendarView.DateBottomLineColor = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.CalendarView.DateBottomLineWidth = 2
        Me.CalendarView.DateFormat = ResourceStrings.GetString(-2071584337)
        Me.CalendarView.DateHeader = True
        Me.CalendarView.DateHeaderAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CalendarView.DateHeaderBackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.CalendarView.DateHeaderBackColorTo = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.CalendarView.DateHeaderBorderColor = System.Drawing.Color.FromArgb(CType(CType(141, Byte), Integer), CType(CType(174, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.CalendarView.DateHeaderFillType = CType(13, Dbi.enumFillType)
        Me.CalendarView.DateHeaderFont = New System.Drawing.Font(ResourceStrings.GetString(-2071586703), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CalendarView.DateHeaderHeight = 19
        Me.CalendarView.GroupWeekends = False
        Me.CalendarView.HeaderBackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CalendarView.HeaderBackColorTo = System.Drawing.Color.White
        Me.CalendarView.HeaderBorder = CType(1, Dbi.enumBorderType)
        Me.CalendarView.HeaderForeColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.CalendarView.HeaderVertLineColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.CalendarView.Location = New System.Drawing.Point(12, 56)
        Me.CalendarView.MonthEvenColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.CalendarView.MonthOddColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.CalendarView.Name = ResourceStrings.GetString(-2071584335)
        Me.CalendarView.PrintEvenColor = System.Drawing.Color.LightSalmon
        Me.CalendarView.PrintPageTitleFont = New System.Drawing.Font(ResourceStrings.GetString(-2071586703), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CalendarView.SelectedBackColor = System.Drawing.Color.LemonChiffon
        Me.CalendarView.SelectedBackColorTo = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.CalendarView.SelectedBorder = CType(2, Dbi.enumBorderType)
        Me.CalendarView.SelectedForeColor = System.Drawing.SystemColors.InfoText
        Me.CalendarView.SelectedType = CType(0, Dbi.WinControl.Calendar.enumSelectedType)
        Me.CalendarView.Size = New System.Drawing.Size(998, 635)
        Me.CalendarView.TabIndex = 2
        Me.CalendarView.TitleBackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CalendarView.TitleBorder = CType(1, Dbi.enumBorderType)
        Me.CalendarView.TodayBackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.CalendarView.TodayBackColorTo = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(17, Byte), Integer))
        Me.CalendarView.TodayBorderColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(17, Byte), Integer))
        Me.CalendarView.TodayFillType = CType(13, Dbi.enumFillType)
        Me.CalendarView.TodayHeaderBorderColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(17, Byte), Integer))
        Me.CalendarView.WeekendColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.CalendarView.WeekSummary = True
        Me.CalendarView.WeekSummaryBackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.CalendarView.WeekSummaryBackColorTo = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.CalendarView.WeekSummaryBorderColor = System.Drawing.Color.FromArgb(CType(CType(141, Byte), Integer), CType(CType(174, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.CalendarView.WeekSummaryFillType = CType(13, Dbi.enumFillType)
        Me.CalendarView.WeekSummaryFont = New System.Drawing.Font(ResourceStrings.GetString(-2071586703), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        '
        'SetContextMenu1
        '
        Me.SetContextMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem3, Me.GetSeparator4, Me.GetMenuItem4, Me.MenuItem5, Me.GetSeparator5, Me.GetMenuItem6, Me.MenuItem7, Me.GetSeparator6, Me.GetMenuItem8})
        Me.SetContextMenu1.Name = ResourceStrings.GetString(-2071581037)
        Me.SetContextMenu1.Size = New System.Drawing.Size(242, 154)
        '
        'MenuItem3
        '
        Me.MenuItem3.Name = ResourceStrings.GetString(-2071504419)
        Me.MenuItem3.Size = New System.Drawing.Size(241, 22)
        Me.MenuItem3.Text = ResourceStrings.GetString(-2071569298)
        '
        'GetSeparator4
        '
        Me.GetSeparator4.Name = ResourceStrings.GetString(-2071504407)
        Me.GetSeparator4.Size = New System.Drawing.Size(238, 6)
        '
        'GetMenuItem4
        '
        Me.GetMenuItem4.Name = ResourceStrings.GetString(-2071504626)
        Me.GetMenuItem4.Size = New System.Drawing.Size(241, 22)
        Me.GetMenuItem4.Text = ResourceStrings.GetString(-2071504615)
        '
        'MenuItem5
        '
        Me.MenuItem5.Name = ResourceStrings.GetString(-2071504585)
        Me.MenuItem5.Size = New System.Drawing.Size(241, 22)
        Me.MenuItem5.Text = ResourceStrings.GetString(-2071504507)
        '
        'GetSeparator5
        '
        Me.GetSeparator5.Name = ResourceStrings.GetString(-2071584268)
        Me.GetSeparator5.Size = New System.Drawing.Size(238, 6)
        '
        'GetMenuItem6
        '
        Me.GetMenuItem6.Name = ResourceStrings.GetString(-2071504561)
        Me.GetMenuItem6.Size = New System.Drawing.Size(241, 22)
        Me.GetMenuItem6.Text = ResourceStrings.GetString(-2071504537)
        '
        'MenuItem7
        '
        Me.MenuItem7.Name = ResourceStrings.GetString(-2071584479)
        Me.MenuItem7.Size = New System.Drawing.Size(241, 22)
        Me.MenuItem7.Text = ResourceStrings.GetString(-2071504526)
        '
        'GetSeparator6
        '
        Me.GetSeparator6.Name = ResourceStrings.GetString(-2071504742)
        Me.GetSeparator6.Size = New System.Drawing.Size(238, 6)
        '
        'GetMenuItem8
        '
        Me.GetMenuItem8.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GetMenuItem9, Me.GetMenuItem10, Me.GetMenuItem11})
        Me.GetMenuItem8.Name = ResourceStrings.GetString(-2071504705)
        Me.GetMenuItem8.Size = New System.Drawing.Size(241, 22)
        Me.GetMenuItem8.Text = ResourceStrings.GetString(-2071548725)
        '
        'GetMenuItem9
        '
        Me.GetMenuItem9.Name = ResourceStrings.GetString(-2071504690)
        Me.GetMenuItem9.Size = New System.Drawing.Size(132, 22)
        Me.GetMenuItem9.Text = ResourceStrings.GetString(-2071512924)
        '
        'GetMenuItem10
        '
        Me.GetMenuItem10.Name = ResourceStrings.GetString(-2071504678)
        Me.GetMenuItem10.Size = New System.Drawing.Size(132, 22)
        Me.GetMenuItem10.Text = ResourceStrings.GetString(-2071512954)
        '
        'GetMenuItem11
        '
        Me.GetMenuItem11.Name = ResourceStrings.GetString(-2071504664)
        Me.GetMenuItem11.Size = New System.Drawing.Size(132, 22)
        Me.GetMenuItem11.Text = ResourceStrings.GetString(-2071512731)
        '
        'DayViewPanel
        '
        Me.DayViewPanel.AllDayBackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.DayViewPanel.AllDayHeight = 38
        Me.DayViewPanel.AmPmPosition = CType(2, Dbi.WinControl.DayView.enumAmPmPosition)
        Me.DayViewPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.DayViewPanel.AppointmentBackColorTo = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.DayViewPanel.AppointmentBorderColor = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.DayViewPanel.AppointmentDialog = False
        Me.DayViewPanel.AppointmentFillType = CType(3, Dbi.enumFillType)
        Me.DayViewPanel.AppointmentShadow = True
        Me.DayViewPanel.ArrowBackColor = System.Drawing.Color.Yellow
        Me.DayViewPanel.ArrowForeColor = System.Drawing.Color.Black
        Me.DayViewPanel.ArrowPosition = CType(1, Dbi.WinControl.DayView.enumArrowPosition)
        Me.DayViewPanel.BarBottomColor = System.Drawing.Color.White
        Me.DayViewPanel.BarTopColor = System.Drawing.Color.White
        Me.DayViewPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.DayViewPanel.ColumnBuffer = 9
        Me.DayViewPanel.ColumnLineWide = True
        Me.DayViewPanel.ColumnSepColor = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.DayViewPanel.ColumnSepWidth = 2
        Me.DayViewPanel.ContextMenuStrip = Me.AppointmentMenu
        Me.DayViewPanel.DateEnd = New Date(2012, 12, 22, 0, 0, 0, 0)
        Me.DayViewPanel.DateFormat = ResourceStrings.GetString(-2071584337)
        Me.DayViewPanel.Days = 7
        Me.DayViewPanel.DisplayColumns = 3
        Me.DayViewPanel.EnterKey = CType(0, Dbi.WinControl.DayView.enumEnterKey)
        Me.DayViewPanel.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586703), 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DayViewPanel.HeaderBackColor = System.Drawing.Color.AliceBlue
        Me.DayViewPanel.HeaderBackColorTo = System.Drawing.Color.SteelBlue
        Me.DayViewPanel.HeaderBorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.DayViewPanel.HeaderBorderType = CType(2, Dbi.enumBorderType)
        Me.DayViewPanel.HeaderFillType = CType(3, Dbi.enumFillType)
        Me.DayViewPanel.HeaderFont = New System.Drawing.Font(ResourceStrings.GetString(-2071586703), 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DayViewPanel.HeaderHeight = 35
        Me.DayViewPanel.HotTrack = True
        Me.DayViewPanel.HourFont = New System.Drawing.Font(ResourceStrings.GetString(-2071584413), 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DayViewPanel.HourLineColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.DayViewPanel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DayViewPanel.InfoLinePriority = True
        Me.DayViewPanel.Location = New System.Drawing.Point(12, 56)
        Me.DayViewPanel.MaxAllDayApps = 5
        Me.DayViewPanel.MergeInfoLine = True
        Me.DayViewPanel.MilitaryTime = True
        Me.DayViewPanel.MinuteFormat = CType(1, Dbi.WinControl.DayView.enumMinuteFormat)
        Me.DayViewPanel.MinuteLineColor = System.Drawing.Color.PowderBlue
        Me.DayViewPanel.Name = ResourceStrings.GetString(-2071584395)
        Me.DayViewPanel.NonPrimeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.DayViewPanel.PrintFont = New System.Drawing.Font(ResourceStrings.GetString(-2071586703), 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DayViewPanel.PrintPageText = ResourceStrings.GetString(-2071584392)
        Me.DayViewPanel.PrintTitle = ResourceStrings.GetString(-2071585107)
        Me.DayViewPanel.PrintTitleAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.DayViewPanel.SelectedBackColor = System.Drawing.Color.DarkGray
        Me.DayViewPanel.SelectedForeColor = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.DayViewPanel.SelectedTimeColor = System.Drawing.Color.Orange
        Me.DayViewPanel.SelectLineInTime = False
        Me.DayViewPanel.Size = New System.Drawing.Size(998, 635)
        Me.DayViewPanel.TabIndex = 3
        Me.DayViewPanel.TaskBarBorder = False
        Me.DayViewPanel.TaskBarColor = System.Drawing.Color.Empty
        Me.DayViewPanel.TimeBackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DayViewPanel.TimeBorder = CType(1, Dbi.enumBorderType)
        Me.DayViewPanel.TimeBreakLine = True
        Me.DayViewPanel.TimeFont = New System.Drawing.Font(ResourceStrings.GetString(-2071584630), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DayViewPanel.TimeForeColor = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.DayViewPanel.TimeWidth = 60
        Me.DayViewPanel.TitleBackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DayViewPanel.TitleBorder = CType(1, Dbi.enumBorderType)
        Me.DayViewPanel.TitleFont = New System.Drawing.Font(ResourceStrings.GetString(-2071586703), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DayViewPanel.TodayBackColor = System.Drawing.Color.AliceBlue
        Me.DayViewPanel.TodayBackColorTo = System.Drawing.Color.SteelBlue
        Me.DayViewPanel.TodayDisplayStyle = CType(1, Dbi.WinControl.DayView.enumTodayDisplayStyle)
        Me.DayViewPanel.TodayFillType = CType(3, Dbi.enumFillType)
        Me.DayViewPanel.ViewBackColor = System.Drawing.Color.Empty
        Me.DayViewPanel.ZoneOffset = 3
        '
        'AppointmentMenu
        '
        Me.AppointmentMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenSlotEditorMenuItem, Me.FileSeparator, Me.OpenSelectedAppointmentMenuItem, Me.OpenMenuItem, Me.OpenSeparator, Me.ConfirmAppointmentSelectionMenuItem, Me.MenuItem24, Me.DeleteEntryMenuItem, Me.MenuItem25, Me.CopySeparator, Me.AddDayBookingMenuItem, Me.AddTimedBookingMenuItem, Me.AddSlotBookingMenuItem, Me.AddRangeBookingsMenuItem, Me.SelectSeparator, Me.FindMenuItem})
        Me.AppointmentMenu.Name = ResourceStrings.GetString(-2071578177)
        Me.AppointmentMenu.Size = New System.Drawing.Size(295, 292)
        '
        'OpenSlotEditorMenuItem
        '
        Me.OpenSlotEditorMenuItem.Name = ResourceStrings.GetString(-2071504892)
        Me.OpenSlotEditorMenuItem.Size = New System.Drawing.Size(294, 22)
        Me.OpenSlotEditorMenuItem.Text = ResourceStrings.GetString(-2071569298)
        '
        'FileSeparator
        '
        Me.FileSeparator.Name = ResourceStrings.GetString(-2071592298)
        Me.FileSeparator.Size = New System.Drawing.Size(291, 6)
        '
        'OpenSelectedAppointmentMenuItem
        '
        Me.OpenSelectedAppointmentMenuItem.Enabled = False
        Me.OpenSelectedAppointmentMenuItem.Name = ResourceStrings.GetString(-2071504851)
        Me.OpenSelectedAppointmentMenuItem.Size = New System.Drawing.Size(294, 22)
        Me.OpenSelectedAppointmentMenuItem.Text = ResourceStrings.GetString(-2071504615)
        '
        'OpenMenuItem
        '
        Me.OpenMenuItem.Enabled = False
        Me.OpenMenuItem.Name = ResourceStrings.GetString(-2071504821)
        Me.OpenMenuItem.Size = New System.Drawing.Size(294, 22)
        Me.OpenMenuItem.Text = ResourceStrings.GetString(-2071504507)
        '
        'OpenSeparator
        '
        Me.OpenSeparator.Name = ResourceStrings.GetString(-2071591800)
        Me.OpenSeparator.Size = New System.Drawing.Size(291, 6)
        '
        'ConfirmAppointmentSelectionMenuItem
        '
        Me.ConfirmAppointmentSelectionMenuItem.Name = ResourceStrings.GetString(-2071504778)
        Me.ConfirmAppointmentSelectionMenuItem.Size = New System.Drawing.Size(294, 22)
        Me.ConfirmAppointmentSelectionMenuItem.Text = ResourceStrings.GetString(-2071503972)
        '
        'MenuItem24
        '
        Me.MenuItem24.Name = ResourceStrings.GetString(-2071503937)
        Me.MenuItem24.Size = New System.Drawing.Size(294, 22)
        Me.MenuItem24.Text = ResourceStrings.GetString(-2071503899)
        '
        'DeleteEntryMenuItem
        '
        Me.DeleteEntryMenuItem.Name = ResourceStrings.GetString(-2071503880)
        Me.DeleteEntryMenuItem.Size = New System.Drawing.Size(294, 22)
        Me.DeleteEntryMenuItem.Text = ResourceStrings.GetString(-2071504537)
        '
        'MenuItem25
        '
        Me.MenuItem25.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteOnColumnDayMenuItem, Me.ExitSeparator, Me.DeleteFromColumnDayMenuItem, Me.DeleteFromColumnMonthMenuItem, Me.DeleteFromColumnYearMenuItem, Me.CutSeparator, Me.DeleteAppointmentSubmenuItem})
        Me.MenuItem25.Name = ResourceStrings.GetString(-2071504093)
        Me.MenuItem25.Size = New System.Drawing.Size(294, 22)
        Me.MenuItem25.Text = ResourceStrings.GetString(-2071504043)
        '
        'DeleteOnColumnDayMenuItem
        '
        Me.DeleteOnColumnDayMenuItem.Name = ResourceStrings.GetString(-2071504011)
        Me.DeleteOnColumnDayMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.DeleteOnColumnDayMenuItem.Text = ResourceStrings.GetString(-2071504226)
        '
        'ExitSeparator
        '
        Me.ExitSeparator.Name = ResourceStrings.GetString(-2071591424)
        Me.ExitSeparator.Size = New System.Drawing.Size(218, 6)
        '
        'DeleteFromColumnDayMenuItem
        '
        Me.DeleteFromColumnDayMenuItem.Name = ResourceStrings.GetString(-2071504204)
        Me.DeleteFromColumnDayMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.DeleteFromColumnDayMenuItem.Text = ResourceStrings.GetString(-2071504156)
        '
        'DeleteFromColumnMonthMenuItem
        '
        Me.DeleteFromColumnMonthMenuItem.Name = ResourceStrings.GetString(-2071504384)
        Me.DeleteFromColumnMonthMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.DeleteFromColumnMonthMenuItem.Text = ResourceStrings.GetString(-2071504335)
        '
        'DeleteFromColumnYearMenuItem
        '
        Me.DeleteFromColumnYearMenuItem.Name = ResourceStrings.GetString(-2071504304)
        Me.DeleteFromColumnYearMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.DeleteFromColumnYearMenuItem.Text = ResourceStrings.GetString(-2071503487)
        '
        'CutSeparator
        '
        Me.CutSeparator.Name = ResourceStrings.GetString(-2071578337)
        Me.CutSeparator.Size = New System.Drawing.Size(218, 6)
        '
        'DeleteAppointmentSubmenuItem
        '
        Me.DeleteAppointmentSubmenuItem.Name = ResourceStrings.GetString(-2071503456)
        Me.DeleteAppointmentSubmenuItem.Size = New System.Drawing.Size(221, 22)
        Me.DeleteAppointmentSubmenuItem.Text = ResourceStrings.GetString(-2071503410)
        '
        'CopySeparator
        '
        Me.CopySeparator.Name = ResourceStrings.GetString(-2071578484)
        Me.CopySeparator.Size = New System.Drawing.Size(291, 6)
        '
        'AddDayBookingMenuItem
        '
        Me.AddDayBookingMenuItem.Name = ResourceStrings.GetString(-2071503395)
        Me.AddDayBookingMenuItem.Size = New System.Drawing.Size(294, 22)
        Me.AddDayBookingMenuItem.Text = ResourceStrings.GetString(-2071503602)
        '
        'AddTimedBookingMenuItem
        '
        Me.AddTimedBookingMenuItem.Name = ResourceStrings.GetString(-2071503555)
        Me.AddTimedBookingMenuItem.Size = New System.Drawing.Size(294, 22)
        Me.AddTimedBookingMenuItem.Text = ResourceStrings.GetString(-2071503518)
        '
        'AddSlotBookingMenuItem
        '
        Me.AddSlotBookingMenuItem.Name = ResourceStrings.GetString(-2071578153)
        Me.AddSlotBookingMenuItem.Size = New System.Drawing.Size(294, 22)
        Me.AddSlotBookingMenuItem.Text = ResourceStrings.GetString(-2071503739)
        '
        'AddRangeBookingsMenuItem
        '
        Me.AddRangeBookingsMenuItem.Name = ResourceStrings.GetString(-2071503699)
        Me.AddRangeBookingsMenuItem.Size = New System.Drawing.Size(294, 22)
        Me.AddRangeBookingsMenuItem.Text = ResourceStrings.GetString(-2071503663)
        '
        'SelectSeparator
        '
        Me.SelectSeparator.Name = ResourceStrings.GetString(-2071577710)
        Me.SelectSeparator.Size = New System.Drawing.Size(291, 6)
        '
        'FindMenuItem
        '
        Me.FindMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteSelectedBookingMenuItem, Me.CancelSelectedBookingMenuItem, Me.ClearSelectedBookingMenuItem})
        Me.FindMenuItem.Name = ResourceStrings.GetString(-2071503628)
        Me.FindMenuItem.Size = New System.Drawing.Size(294, 22)
        Me.FindMenuItem.Text = ResourceStrings.GetString(-2071548725)
        '
        'DeleteSelectedBookingMenuItem
        '
        Me.DeleteSelectedBookingMenuItem.Name = ResourceStrings.GetString(-2071503850)
        Me.DeleteSelectedBookingMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.DeleteSelectedBookingMenuItem.Text = ResourceStrings.GetString(-2071512924)
        '
        'CancelSelectedBookingMenuItem
        '
        Me.CancelSelectedBookingMenuItem.Name = ResourceStrings.GetString(-2071503819)
        Me.CancelSelectedBookingMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.CancelSelectedBookingMenuItem.Text = ResourceStrings.GetString(-2071512954)
        '
        'ClearSelectedBookingMenuItem
        '
        Me.ClearSelectedBookingMenuItem.Name = ResourceStrings.GetString(-2071503786)
        Me.ClearSelectedBookingMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.ClearSelectedBookingMenuItem.Text = ResourceStrings.GetString(-2071512731)
        '
        'NotesBox
        '
        Me.NotesBox.Location = New System.Drawing.Point(22, 694)
        Me.NotesBox.Name = ResourceStrings.GetString(-2071584529)
        Me.NotesBox.Size = New System.Drawing.Size(100, 96)
        Me.NotesBox.TabIndex = 4
        Me.NotesBox.Text = String.Empty
        Me.NotesBox.Visible = False
        '
        'IconList
        '
        Me.IconList.ImageStream = CType(resources.GetObject(ResourceStrings.GetString(-2071576365)), System.Windows.Forms.ImageListStreamer)
        Me.IconList.TransparentColor = System.Drawing.Color.Transparent
        Me.IconList.Images.SetKeyName(0, ResourceStrings.GetString(-2071514671))
        Me.IconList.Images.SetKeyName(1, ResourceStrings.GetString(-2071514648))
        Me.IconList.Images.SetKeyName(2, ResourceStrings.GetString(-2071514870))
        Me.IconList.Images.SetKeyName(3, ResourceStrings.GetString(-2071576330))
        Me.IconList.Images.SetKeyName(4, ResourceStrings.GetString(-2071514837))
        Me.IconList.Images.SetKeyName(5, ResourceStrings.GetString(-2071514816))
        Me.IconList.Images.SetKeyName(6, ResourceStrings.GetString(-2071514792))
        Me.IconList.Images.SetKeyName(7, ResourceStrings.GetString(-2071514997))
        Me.IconList.Images.SetKeyName(8, ResourceStrings.GetString(-2071514976))
        Me.IconList.Images.SetKeyName(9, ResourceStrings.GetString(-2071514942))
        Me.IconList.Images.SetKeyName(10, ResourceStrings.GetString(-2071503755))
        Me.IconList.Images.SetKeyName(11, ResourceStrings.GetString(-2071502956))
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.TitleLabel.Location = New System.Drawing.Point(256, 694)
        Me.TitleLabel.Name = ResourceStrings.GetString(-2071585846)
        Me.TitleLabel.Size = New System.Drawing.Size(57, 17)
        Me.TitleLabel.TabIndex = 5
        Me.TitleLabel.Text = ResourceStrings.GetString(-2071585846)
        Me.TitleLabel.Visible = False
        '
        'StatusLabel
        '
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.BackColor = System.Drawing.Color.Beige
        Me.StatusLabel.Location = New System.Drawing.Point(338, 694)
        Me.StatusLabel.Name = ResourceStrings.GetString(-2071585898)
        Me.StatusLabel.Size = New System.Drawing.Size(57, 17)
        Me.StatusLabel.TabIndex = 6
        Me.StatusLabel.Text = ResourceStrings.GetString(-2071585898)
        Me.StatusLabel.Visible = False
        '
        'GetTimer1
        '
        Me.GetTimer1.Interval = 5000
        '
        'GetResultGrid
        '
        Me.GetResultGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.GetResultGrid.AutoResize = False
        Me.GetResultGrid.ColumnInfo = resources.GetString(ResourceStrings.GetString(-2071580836))
        Me.GetResultGrid.ContextMenuStrip = Me.GetContextMenu2
        Me.GetResultGrid.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.GetResultGrid.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetResultGrid.Location = New System.Drawing.Point(12, 56)
        Me.GetResultGrid.Name = ResourceStrings.GetString(-2071580811)
        Me.GetResultGrid.Rows.DefaultSize = 22
        Me.GetResultGrid.Rows.MinSize = 20
        Me.GetResultGrid.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.GetResultGrid.ShowCellLabels = True
        Me.GetResultGrid.Size = New System.Drawing.Size(998, 635)
        Me.GetResultGrid.StyleInfo = resources.GetString(ResourceStrings.GetString(-2071580807))
        Me.GetResultGrid.TabIndex = 7
        '
        'GetContextMenu2
        '
        Me.GetContextMenu2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GetMenuItem12, Me.GetSeparator7, Me.GetMenuItem13, Me.GetMenuItem14, Me.GetSeparator8, Me.GetMenuItem15, Me.GetMenuItem16, Me.GetSeparator9, Me.GetMenuItem17, Me.GetMenuItem18, Me.SetSeparator10, Me.GetMenuItem19})
        Me.GetContextMenu2.Name = ResourceStrings.GetString(-2071581037)
        Me.GetContextMenu2.Size = New System.Drawing.Size(258, 204)
        '
        'GetMenuItem12
        '
        Me.GetMenuItem12.Name = ResourceStrings.GetString(-2071502925)
        Me.GetMenuItem12.Size = New System.Drawing.Size(257, 22)
        Me.GetMenuItem12.Text = ResourceStrings.GetString(-2071569298)
        '
        'GetSeparator7
        '
        Me.GetSeparator7.Name = ResourceStrings.GetString(-2071502911)
        Me.GetSeparator7.Size = New System.Drawing.Size(254, 6)
        '
        'GetMenuItem13
        '
        Me.GetMenuItem13.Name = ResourceStrings.GetString(-2071502874)
        Me.GetMenuItem13.Size = New System.Drawing.Size(257, 22)
        Me.GetMenuItem13.Text = ResourceStrings.GetString(-2071504615)
        '
        'GetMenuItem14
        '
        Me.GetMenuItem14.Name = ResourceStrings.GetString(-2071502860)
        Me.GetMenuItem14.Size = New System.Drawing.Size(257, 22)
        Me.GetMenuItem14.Text = ResourceStrings.GetString(-2071504507)
        '
        'GetSeparator8
        '
        Me.GetSeparator8.Name = ResourceStrings.GetString(-2071580957)
        Me.GetSeparator8.Size = New System.Drawing.Size(254, 6)
        '
        'GetMenuItem15
        '
        Me.GetMenuItem15.Name = ResourceStrings.GetString(-2071580936)
        Me.GetMenuItem15.Size = New System.Drawing.Size(257, 22)
        Me.GetMenuItem15.Text = ResourceStrings.GetString(-2071581162)
        '
        'GetMenuItem16
        '
        Me.GetMenuItem16.Name = ResourceStrings.GetString(-2071503089)
        Me.GetMenuItem16.Size = New System.Drawing.Size(257, 22)
        Me.GetMenuItem16.Text = ResourceStrings.GetString(-2071503076)
        '
        'GetSeparator9
        '
        Me.GetSeparator9.Name = ResourceStrings.GetString(-2071581146)
        Me.GetSeparator9.Size = New System.Drawing.Size(254, 6)
        '
        'GetMenuItem17
        '
        Me.GetMenuItem17.Name = ResourceStrings.GetString(-2071503061)
        Me.GetMenuItem17.Size = New System.Drawing.Size(257, 22)
        Me.GetMenuItem17.Text = ResourceStrings.GetString(-2071504537)
        '
        'GetMenuItem18
        '
        Me.GetMenuItem18.Name = ResourceStrings.GetString(-2071503034)
        Me.GetMenuItem18.Size = New System.Drawing.Size(257, 22)
        Me.GetMenuItem18.Text = ResourceStrings.GetString(-2071503010)
        '
        'SetSeparator10
        '
        Me.SetSeparator10.Name = ResourceStrings.GetString(-2071503227)
        Me.SetSeparator10.Size = New System.Drawing.Size(254, 6)
        '
        'GetMenuItem19
        '
        Me.GetMenuItem19.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem20, Me.GetMenuItem21, Me.GetMenuItem22})
        Me.GetMenuItem19.Name = ResourceStrings.GetString(-2071503206)
        Me.GetMenuItem19.Size = New System.Drawing.Size(257, 22)
        Me.GetMenuItem19.Text = ResourceStrings.GetString(-2071548725)
        '
        'MenuItem20
        '
        Me.MenuItem20.Name = ResourceStrings.GetString(-2071503192)
        Me.MenuItem20.Size = New System.Drawing.Size(132, 22)
        Me.MenuItem20.Text = ResourceStrings.GetString(-2071512924)
        '
        'GetMenuItem21
        '
        Me.GetMenuItem21.Name = ResourceStrings.GetString(-2071503165)
        Me.GetMenuItem21.Size = New System.Drawing.Size(132, 22)
        Me.GetMenuItem21.Text = ResourceStrings.GetString(-2071512954)
        '
        'GetMenuItem22
        '
        Me.GetMenuItem22.Name = ResourceStrings.GetString(-2071503152)
        Me.GetMenuItem22.Size = New System.Drawing.Size(132, 22)
        Me.GetMenuItem22.Text = ResourceStrings.GetString(-2071512731)
        '
        'GetPrintDialog
        '
        Me.GetPrintDialog.UseEXDialog = True
        '
        'GetTimer2
        '
        Me.GetTimer2.Interval = 10000
        '
        'CalendarForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1022, 711)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.NotesBox)
        Me.Controls.Add(Me.SizerControl)
        Me.Controls.Add(Me.CalendarView)
        Me.Controls.Add(Me.DayViewPanel)
        Me.Controls.Add(Me.GetResultGrid)
        Me.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586703), 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = ResourceStrings.GetString(-2071503125)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = ResourceStrings.GetString(-2071587930)
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.SizerControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SizerControl.ResumeLayout(False)
        Me.SizerControl.PerformLayout()
        Me.MainToolStrip.ResumeLayout(False)
        Me.MainToolStrip.PerformLayout()
        Me.SetContextMenu1.ResumeLayout(False)
        Me.AppointmentMenu.ResumeLayout(False)
        CType(Me.GetResultGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GetContextMenu2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

  End Sub

#End Region

End Class
