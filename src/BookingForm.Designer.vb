Partial Public NotInheritable Class BookingForm
    Inherits System.Windows.Forms.Form

    Private _components As System.ComponentModel.IContainer

    Friend WithEvents MainToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolSplitButton1 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents SplitMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolButton7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolButton8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolButton9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolButton10 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolButton11 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolButton12 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolButton13 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolButton14 As System.Windows.Forms.ToolStripButton
    Friend WithEvents SelectionComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents SelectionLabel1 As System.Windows.Forms.Label
    Friend WithEvents PeriodGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents StartDateEdit As C1.Win.C1Input.C1DateEdit
    Friend WithEvents EndLabel As System.Windows.Forms.Label
    Friend WithEvents StartTimeEdit As C1.Win.C1Input.C1DateEdit
    Friend WithEvents EndDateEdit As C1.Win.C1Input.C1DateEdit
    Friend WithEvents StartLabel As System.Windows.Forms.Label
    Friend WithEvents EndTimeEdit As C1.Win.C1Input.C1DateEdit
    Friend WithEvents FormSizer As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents PreviewDialog As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents DocumentToPrint As System.Drawing.Printing.PrintDocument
    Friend WithEvents StyleGroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents StyleCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents StyleCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents StylePictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents StyleComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents StyleGroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents StylePictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents StyleComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents StyleComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents ViewGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents ViewRadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents ViewRadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents ViewRadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents SummaryGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SummaryMeter As Dbi.WinControl.Meter.dbiMeter
    Friend WithEvents SummaryLabel1 As System.Windows.Forms.Label
    Friend WithEvents SummaryLabel2 As System.Windows.Forms.Label
    Friend WithEvents SummaryLabel3 As System.Windows.Forms.Label
    Friend WithEvents SummaryLabel4 As System.Windows.Forms.Label
    Friend WithEvents SummaryLabel5 As System.Windows.Forms.Label
    Friend WithEvents MainTabControl As System.Windows.Forms.TabControl
    Friend WithEvents TextTabPage As System.Windows.Forms.TabPage
    Friend WithEvents NoticePanel As System.Windows.Forms.Panel
    Friend WithEvents NoticeLabel As System.Windows.Forms.Label
    Friend WithEvents TextEditor As System.Windows.Forms.RichTextBox
    Friend WithEvents EditorContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EditorMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditorSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EditorMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditorMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditorMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditorMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditorSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EditorMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditorMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditorMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditorSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EditorMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditorSubMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditorSubMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditorSubMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditorSubMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditorMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditorSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EditorMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridTabPage As System.Windows.Forms.TabPage
    Friend WithEvents HiddenLabel1 As System.Windows.Forms.Label
    Friend WithEvents HiddenLabel2 As System.Windows.Forms.Label
    Friend WithEvents HiddenLabel3 As System.Windows.Forms.Label
    Friend WithEvents HiddenLabel4 As System.Windows.Forms.Label
    Friend WithEvents HiddenLabel5 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel1 As C1.Win.C1Input.C1Label
    Friend WithEvents CaptionLabel2 As C1.Win.C1Input.C1Label
    Friend WithEvents CaptionLabel3 As C1.Win.C1Input.C1Label
    Friend WithEvents CaptionLabel4 As C1.Win.C1Input.C1Label
    Friend WithEvents CaptionLabel5 As C1.Win.C1Input.C1Label
    Friend WithEvents CaptionLabel6 As C1.Win.C1Input.C1Label
    Friend WithEvents CaptionLabel7 As C1.Win.C1Input.C1Label
    Friend WithEvents CaptionLabel8 As C1.Win.C1Input.C1Label
    Friend WithEvents CaptionLabel9 As C1.Win.C1Input.C1Label
    Friend WithEvents GridButton1 As C1.Win.C1Input.C1Button
    Friend WithEvents GridButton2 As C1.Win.C1Input.C1Button
    Friend WithEvents GridButton3 As C1.Win.C1Input.C1Button
    Friend WithEvents GridButton4 As C1.Win.C1Input.C1Button
    Friend WithEvents GridButton5 As C1.Win.C1Input.C1Button
    Friend WithEvents GridButton6 As C1.Win.C1Input.C1Button
    Friend WithEvents GridButton7 As C1.Win.C1Input.C1Button
    Friend WithEvents GridButton8 As C1.Win.C1Input.C1Button
    Friend WithEvents GridButton9 As C1.Win.C1Input.C1Button
    Friend WithEvents GridButton10 As C1.Win.C1Input.C1Button
    Friend WithEvents GridButton11 As C1.Win.C1Input.C1Button
    Friend WithEvents GridButton12 As C1.Win.C1Input.C1Button
    Friend WithEvents EntryDateEdit1 As C1.Win.C1Input.C1DateEdit
    Friend WithEvents EntryDateEdit2 As C1.Win.C1Input.C1DateEdit
    Friend WithEvents EntryCombo1 As C1.Win.C1List.C1Combo
    Friend WithEvents EntryCombo2 As C1.Win.C1List.C1Combo
    Friend WithEvents EntryCombo3 As C1.Win.C1List.C1Combo
    Friend WithEvents EntryCombo4 As C1.Win.C1List.C1Combo
    Friend WithEvents EntryDateEdit3 As C1.Win.C1Input.C1DateEdit
    Friend WithEvents EntryDateEdit4 As C1.Win.C1Input.C1DateEdit
    Friend WithEvents EntryTextBox As C1.Win.C1Input.C1TextBox
    Friend WithEvents BookingGrid As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents GridContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents GridMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GridMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridSubMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridSubMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridSubMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridSubMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridSubMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridSubMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridSubMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridSubMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridSubMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridSubMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GridMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IconImageList As System.Windows.Forms.ImageList
    Friend WithEvents MarkerLabel As System.Windows.Forms.Label
    Friend WithEvents HiddenComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents HiddenComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents ColorPicker As System.Windows.Forms.ColorDialog
    Friend WithEvents SelectionLabel2 As System.Windows.Forms.Label
    Friend WithEvents SelectionComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents PrinterDialog As System.Windows.Forms.PrintDialog
    Friend WithEvents PageSetup As System.Windows.Forms.PageSetupDialog
    Friend WithEvents FontPicker As System.Windows.Forms.FontDialog
    Friend WithEvents HiddenComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents ExportFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents lbTitle As System.Windows.Forms.Label
    Friend WithEvents SubjectBox As System.Windows.Forms.TextBox
    Friend WithEvents txtCode As System.Windows.Forms.TextBox
    Friend WithEvents NotesTextBox As System.Windows.Forms.TextBox

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BookingForm))
        Me.MainToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolSplitButton1 = New System.Windows.Forms.ToolStripSplitButton()
        Me.SplitMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolButton8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolButton9 = New System.Windows.Forms.ToolStripButton()
        Me.ToolSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolButton10 = New System.Windows.Forms.ToolStripButton()
        Me.ToolButton11 = New System.Windows.Forms.ToolStripButton()
        Me.ToolButton12 = New System.Windows.Forms.ToolStripButton()
        Me.ToolSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolButton13 = New System.Windows.Forms.ToolStripButton()
        Me.ToolSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolButton14 = New System.Windows.Forms.ToolStripButton()
        Me.SelectionComboBox1 = New System.Windows.Forms.ComboBox()
        Me.SelectionLabel1 = New System.Windows.Forms.Label()
        Me.PeriodGroupBox = New System.Windows.Forms.GroupBox()
        Me.StartDateEdit = New C1.Win.C1Input.C1DateEdit()
        Me.EndLabel = New System.Windows.Forms.Label()
        Me.StartTimeEdit = New C1.Win.C1Input.C1DateEdit()
        Me.EndDateEdit = New C1.Win.C1Input.C1DateEdit()
        Me.StartLabel = New System.Windows.Forms.Label()
        Me.EndTimeEdit = New C1.Win.C1Input.C1DateEdit()
        Me.FormSizer = New C1.Win.C1Sizer.C1SizerLight(Me._components)
        Me.PreviewDialog = New System.Windows.Forms.PrintPreviewDialog()
        Me.DocumentToPrint = New System.Drawing.Printing.PrintDocument()
        Me.StyleGroupBox1 = New System.Windows.Forms.GroupBox()
        Me.StyleCheckBox1 = New System.Windows.Forms.CheckBox()
        Me.StyleCheckBox2 = New System.Windows.Forms.CheckBox()
        Me.StylePictureBox1 = New System.Windows.Forms.PictureBox()
        Me.StyleComboBox1 = New System.Windows.Forms.ComboBox()
        Me.StyleGroupBox2 = New System.Windows.Forms.GroupBox()
        Me.StylePictureBox2 = New System.Windows.Forms.PictureBox()
        Me.StyleComboBox2 = New System.Windows.Forms.ComboBox()
        Me.StyleComboBox3 = New System.Windows.Forms.ComboBox()
        Me.ViewGroupBox = New System.Windows.Forms.GroupBox()
        Me.ViewRadioButton1 = New System.Windows.Forms.RadioButton()
        Me.ViewRadioButton2 = New System.Windows.Forms.RadioButton()
        Me.ViewRadioButton3 = New System.Windows.Forms.RadioButton()
        Me.SummaryGroupBox = New System.Windows.Forms.GroupBox()
        Me.SummaryMeter = New Dbi.WinControl.Meter.dbiMeter()
        Me.SummaryLabel1 = New System.Windows.Forms.Label()
        Me.SummaryLabel2 = New System.Windows.Forms.Label()
        Me.SummaryLabel3 = New System.Windows.Forms.Label()
        Me.SummaryLabel4 = New System.Windows.Forms.Label()
        Me.SummaryLabel5 = New System.Windows.Forms.Label()
        Me.MainTabControl = New System.Windows.Forms.TabControl()
        Me.TextTabPage = New System.Windows.Forms.TabPage()
        Me.NoticePanel = New System.Windows.Forms.Panel()
        Me.NoticeLabel = New System.Windows.Forms.Label()
        Me.TextEditor = New System.Windows.Forms.RichTextBox()
        Me.EditorContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.EditorMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditorSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.EditorMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditorMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditorMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditorMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditorSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.EditorMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditorMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditorMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditorSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.EditorMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditorSubMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditorSubMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditorSubMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditorSubMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditorMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditorSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.EditorMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridTabPage = New System.Windows.Forms.TabPage()
        Me.HiddenLabel1 = New System.Windows.Forms.Label()
        Me.HiddenLabel2 = New System.Windows.Forms.Label()
        Me.HiddenLabel3 = New System.Windows.Forms.Label()
        Me.HiddenLabel4 = New System.Windows.Forms.Label()
        Me.HiddenLabel5 = New System.Windows.Forms.Label()
        Me.CaptionLabel1 = New C1.Win.C1Input.C1Label()
        Me.CaptionLabel2 = New C1.Win.C1Input.C1Label()
        Me.CaptionLabel3 = New C1.Win.C1Input.C1Label()
        Me.CaptionLabel4 = New C1.Win.C1Input.C1Label()
        Me.CaptionLabel5 = New C1.Win.C1Input.C1Label()
        Me.CaptionLabel6 = New C1.Win.C1Input.C1Label()
        Me.CaptionLabel7 = New C1.Win.C1Input.C1Label()
        Me.CaptionLabel8 = New C1.Win.C1Input.C1Label()
        Me.CaptionLabel9 = New C1.Win.C1Input.C1Label()
        Me.GridButton1 = New C1.Win.C1Input.C1Button()
        Me.GridButton2 = New C1.Win.C1Input.C1Button()
        Me.GridButton3 = New C1.Win.C1Input.C1Button()
        Me.GridButton4 = New C1.Win.C1Input.C1Button()
        Me.GridButton5 = New C1.Win.C1Input.C1Button()
        Me.GridButton6 = New C1.Win.C1Input.C1Button()
        Me.GridButton7 = New C1.Win.C1Input.C1Button()
        Me.GridButton8 = New C1.Win.C1Input.C1Button()
        Me.GridButton9 = New C1.Win.C1Input.C1Button()
        Me.GridButton10 = New C1.Win.C1Input.C1Button()
        Me.GridButton11 = New C1.Win.C1Input.C1Button()
        Me.GridButton12 = New C1.Win.C1Input.C1Button()
        Me.EntryDateEdit1 = New C1.Win.C1Input.C1DateEdit()
        Me.EntryDateEdit2 = New C1.Win.C1Input.C1DateEdit()
        Me.EntryCombo1 = New C1.Win.C1List.C1Combo()
        Me.EntryCombo2 = New C1.Win.C1List.C1Combo()
        Me.EntryCombo3 = New C1.Win.C1List.C1Combo()
        Me.EntryCombo4 = New C1.Win.C1List.C1Combo()
        Me.EntryDateEdit3 = New C1.Win.C1Input.C1DateEdit()
        Me.EntryDateEdit4 = New C1.Win.C1Input.C1DateEdit()
        Me.EntryTextBox = New C1.Win.C1Input.C1TextBox()
        Me.BookingGrid = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.GridContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.GridMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.GridMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridSubMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridSubMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridSubMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridSubMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridSubMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridSubMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridSubMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridSubMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridSubMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridSubMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.GridMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.IconImageList = New System.Windows.Forms.ImageList(Me._components)
        Me.MarkerLabel = New System.Windows.Forms.Label()
        Me.HiddenComboBox1 = New System.Windows.Forms.ComboBox()
        Me.HiddenComboBox2 = New System.Windows.Forms.ComboBox()
        Me.ColorPicker = New System.Windows.Forms.ColorDialog()
        Me.SelectionLabel2 = New System.Windows.Forms.Label()
        Me.SelectionComboBox2 = New System.Windows.Forms.ComboBox()
        Me.PrinterDialog = New System.Windows.Forms.PrintDialog()
        Me.PageSetup = New System.Windows.Forms.PageSetupDialog()
        Me.FontPicker = New System.Windows.Forms.FontDialog()
        Me.HiddenComboBox3 = New System.Windows.Forms.ComboBox()
        Me.ExportFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.lbTitle = New System.Windows.Forms.Label()
        Me.SubjectBox = New System.Windows.Forms.TextBox()
        Me.txtCode = New System.Windows.Forms.TextBox()
        Me.NotesTextBox = New System.Windows.Forms.TextBox()
        Me.MainToolStrip.SuspendLayout()
        Me.PeriodGroupBox.SuspendLayout()
        CType(Me.StartDateEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StartTimeEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EndDateEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EndTimeEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FormSizer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StyleGroupBox1.SuspendLayout()
        CType(Me.StylePictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StyleGroupBox2.SuspendLayout()
        CType(Me.StylePictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ViewGroupBox.SuspendLayout()
        Me.SummaryGroupBox.SuspendLayout()
        Me.MainTabControl.SuspendLayout()
        Me.TextTabPage.SuspendLayout()
        Me.NoticePanel.SuspendLayout()
        Me.EditorContextMenu.SuspendLayout()
        Me.GridTabPage.SuspendLayout()
        CType(Me.CaptionLabel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CaptionLabel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CaptionLabel3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CaptionLabel4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CaptionLabel5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CaptionLabel6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CaptionLabel7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CaptionLabel8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CaptionLabel9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EntryDateEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EntryDateEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EntryCombo1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EntryCombo2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EntryCombo3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EntryCombo4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EntryDateEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EntryDateEdit4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EntryTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BookingGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GridContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainToolStrip
        '
        Me.MainToolStrip.BackColor = System.Drawing.Color.Honeydew
        Me.MainToolStrip.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.MainToolStrip.ImageScalingSize = New System.Drawing.Size(22, 22)
        Me.MainToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolButton1, Me.ToolButton2, Me.ToolButton3, Me.ToolSplitButton1, Me.ToolSeparator1, Me.ToolButton4, Me.ToolButton5, Me.ToolButton6, Me.ToolButton7, Me.ToolSeparator2, Me.ToolButton8, Me.ToolButton9, Me.ToolSeparator3, Me.ToolButton10, Me.ToolButton11, Me.ToolButton12, Me.ToolSeparator4, Me.ToolButton13, Me.ToolSeparator5, Me.ToolButton14})
        Me.MainToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.MainToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.MainToolStrip.Name = ResourceStrings.GetString(-2071592822)
        Me.MainToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MainToolStrip.Size = New System.Drawing.Size(1019, 29)
        Me.MainToolStrip.TabIndex = 31
        Me.MainToolStrip.Text = ResourceStrings.GetString(-2071592822)
        '
        'ToolButton1
        '
        Me.ToolButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton1.Image = CType(resources.GetObject(ResourceStrings.GetString(-2071562110)), System.Drawing.Image)
        Me.ToolButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton1.Name = ResourceStrings.GetString(-2071582429)
        Me.ToolButton1.Size = New System.Drawing.Size(26, 26)
        Me.ToolButton1.Text = ResourceStrings.GetString(-2071582429)
        Me.ToolButton1.ToolTipText = ResourceStrings.GetString(-2071572418)
        '
        'ToolButton2
        '
        Me.ToolButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton2.Image = CType(resources.GetObject(ResourceStrings.GetString(-2071592807)), System.Drawing.Image)
        Me.ToolButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton2.Name = ResourceStrings.GetString(-2071592782)
        Me.ToolButton2.Size = New System.Drawing.Size(26, 26)
        Me.ToolButton2.Text = ResourceStrings.GetString(-2071581977)
        Me.ToolButton2.ToolTipText = ResourceStrings.GetString(-2071580563)
        '
        'ToolButton3
        '
        Me.ToolButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton3.Image = CType(resources.GetObject(ResourceStrings.GetString(-2071561916)), System.Drawing.Image)
        Me.ToolButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton3.Name = ResourceStrings.GetString(-2071561892)
        Me.ToolButton3.Size = New System.Drawing.Size(26, 26)
        Me.ToolButton3.Text = ResourceStrings.GetString(-2071580910)
        Me.ToolButton3.ToolTipText = ResourceStrings.GetString(-2071526450)
        '
        'ToolSplitButton1
        '
        Me.ToolSplitButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolSplitButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SplitMenuItem1, Me.SplitMenuItem2})
        Me.ToolSplitButton1.Image = CType(resources.GetObject(ResourceStrings.GetString(-2071526417)), System.Drawing.Image)
        Me.ToolSplitButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolSplitButton1.Name = ResourceStrings.GetString(-2071526406)
        Me.ToolSplitButton1.Size = New System.Drawing.Size(38, 26)
        Me.ToolSplitButton1.ToolTipText = ResourceStrings.GetString(-2071526645)
        '
        'SplitMenuItem1
        '
        Me.SplitMenuItem1.Name = ResourceStrings.GetString(-2071526621)
        Me.SplitMenuItem1.Size = New System.Drawing.Size(205, 22)
        Me.SplitMenuItem1.Text = ResourceStrings.GetString(-2071526570)
        '
        'SplitMenuItem2
        '
        Me.SplitMenuItem2.Name = ResourceStrings.GetString(-2071526552)
        Me.SplitMenuItem2.Size = New System.Drawing.Size(205, 22)
        Me.SplitMenuItem2.Text = ResourceStrings.GetString(-2071526767)
        '
        'ToolSeparator1
        '
        Me.ToolSeparator1.Name = ResourceStrings.GetString(-2071561724)
        Me.ToolSeparator1.Size = New System.Drawing.Size(6, 29)
        '
        'ToolButton4
        '
        Me.ToolButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton4.Enabled = False
        Me.ToolButton4.Image = CType(resources.GetObject(ResourceStrings.GetString(-2071526742)), System.Drawing.Image)
        Me.ToolButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton4.Name = ResourceStrings.GetString(-2071526718)
        Me.ToolButton4.Size = New System.Drawing.Size(26, 26)
        Me.ToolButton4.Text = ResourceStrings.GetString(-2071591850)
        Me.ToolButton4.ToolTipText = ResourceStrings.GetString(-2071526704)
        '
        'ToolButton5
        '
        Me.ToolButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton5.Image = CType(resources.GetObject(ResourceStrings.GetString(-2071519240)), System.Drawing.Image)
        Me.ToolButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton5.Name = ResourceStrings.GetString(-2071519461)
        Me.ToolButton5.Size = New System.Drawing.Size(26, 26)
        Me.ToolButton5.Text = ResourceStrings.GetString(-2071519461)
        Me.ToolButton5.ToolTipText = ResourceStrings.GetString(-2071526680)
        '
        'ToolButton6
        '
        Me.ToolButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton6.Image = CType(resources.GetObject(ResourceStrings.GetString(-2071526898)), System.Drawing.Image)
        Me.ToolButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton6.Name = ResourceStrings.GetString(-2071526880)
        Me.ToolButton6.Size = New System.Drawing.Size(26, 26)
        Me.ToolButton6.Text = ResourceStrings.GetString(-2071526880)
        Me.ToolButton6.ToolTipText = ResourceStrings.GetString(-2071591554)
        '
        'ToolButton7
        '
        Me.ToolButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton7.Image = CType(resources.GetObject(ResourceStrings.GetString(-2071526856)), System.Drawing.Image)
        Me.ToolButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton7.Name = ResourceStrings.GetString(-2071526821)
        Me.ToolButton7.Size = New System.Drawing.Size(26, 26)
        Me.ToolButton7.Text = ResourceStrings.GetString(-2071526821)
        Me.ToolButton7.ToolTipText = ResourceStrings.GetString(-2071526796)
        '
        'ToolSeparator2
        '
        Me.ToolSeparator2.Name = ResourceStrings.GetString(-2071581860)
        Me.ToolSeparator2.Size = New System.Drawing.Size(6, 29)
        '
        'ToolButton8
        '
        Me.ToolButton8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton8.Image = CType(resources.GetObject(ResourceStrings.GetString(-2071525995)), System.Drawing.Image)
        Me.ToolButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton8.Name = ResourceStrings.GetString(-2071525976)
        Me.ToolButton8.Size = New System.Drawing.Size(26, 26)
        Me.ToolButton8.Text = ResourceStrings.GetString(-2071525976)
        Me.ToolButton8.ToolTipText = ResourceStrings.GetString(-2071525951)
        '
        'ToolButton9
        '
        Me.ToolButton9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton9.Image = CType(resources.GetObject(ResourceStrings.GetString(-2071561229)), System.Drawing.Image)
        Me.ToolButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton9.Name = ResourceStrings.GetString(-2071561461)
        Me.ToolButton9.Size = New System.Drawing.Size(26, 26)
        Me.ToolButton9.Text = ResourceStrings.GetString(-2071581194)
        Me.ToolButton9.ToolTipText = ResourceStrings.GetString(-2071579814)
        '
        'ToolSeparator3
        '
        Me.ToolSeparator3.Name = ResourceStrings.GetString(-2071591800)
        Me.ToolSeparator3.Size = New System.Drawing.Size(6, 29)
        '
        'ToolButton10
        '
        Me.ToolButton10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton10.Enabled = False
        Me.ToolButton10.Image = CType(resources.GetObject(ResourceStrings.GetString(-2071525892)), System.Drawing.Image)
        Me.ToolButton10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton10.Name = ResourceStrings.GetString(-2071526122)
        Me.ToolButton10.Size = New System.Drawing.Size(26, 26)
        Me.ToolButton10.Text = ResourceStrings.GetString(-2071582340)
        Me.ToolButton10.ToolTipText = ResourceStrings.GetString(-2071526106)
        '
        'ToolButton11
        '
        Me.ToolButton11.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton11.Enabled = False
        Me.ToolButton11.Image = CType(resources.GetObject(ResourceStrings.GetString(-2071526074)), System.Drawing.Image)
        Me.ToolButton11.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton11.Name = ResourceStrings.GetString(-2071526050)
        Me.ToolButton11.Size = New System.Drawing.Size(26, 26)
        Me.ToolButton11.Text = ResourceStrings.GetString(-2071526036)
        Me.ToolButton11.ToolTipText = ResourceStrings.GetString(-2071526268)
        '
        'ToolButton12
        '
        Me.ToolButton12.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton12.Enabled = False
        Me.ToolButton12.Image = CType(resources.GetObject(ResourceStrings.GetString(-2071526236)), System.Drawing.Image)
        Me.ToolButton12.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton12.Name = ResourceStrings.GetString(-2071526215)
        Me.ToolButton12.Size = New System.Drawing.Size(26, 26)
        Me.ToolButton12.Text = ResourceStrings.GetString(-2071526188)
        Me.ToolButton12.ToolTipText = ResourceStrings.GetString(-2071526164)
        '
        'ToolSeparator4
        '
        Me.ToolSeparator4.Name = ResourceStrings.GetString(-2071591424)
        Me.ToolSeparator4.Size = New System.Drawing.Size(6, 29)
        '
        'ToolButton13
        '
        Me.ToolButton13.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton13.Enabled = False
        Me.ToolButton13.Image = CType(resources.GetObject(ResourceStrings.GetString(-2071526384)), System.Drawing.Image)
        Me.ToolButton13.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton13.Name = ResourceStrings.GetString(-2071526359)
        Me.ToolButton13.Size = New System.Drawing.Size(26, 26)
        Me.ToolButton13.Text = ResourceStrings.GetString(-2071526344)
        Me.ToolButton13.ToolTipText = ResourceStrings.GetString(-2071526320)
        '
        'ToolSeparator5
        '
        Me.ToolSeparator5.Name = ResourceStrings.GetString(-2071578337)
        Me.ToolSeparator5.Size = New System.Drawing.Size(6, 29)
        '
        'ToolButton14
        '
        Me.ToolButton14.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton14.Image = CType(resources.GetObject(ResourceStrings.GetString(-2071526296)), System.Drawing.Image)
        Me.ToolButton14.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton14.Name = ResourceStrings.GetString(-2071525494)
        Me.ToolButton14.Size = New System.Drawing.Size(26, 26)
        Me.ToolButton14.Text = ResourceStrings.GetString(-2071525494)
        Me.ToolButton14.ToolTipText = ResourceStrings.GetString(-2071578214)
        '
        'SelectionComboBox1
        '
        Me.SelectionComboBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.SelectionComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SelectionComboBox1.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectionComboBox1.FormattingEnabled = True
        Me.SelectionComboBox1.Location = New System.Drawing.Point(98, 45)
        Me.SelectionComboBox1.Name = ResourceStrings.GetString(-2071525470)
        Me.SelectionComboBox1.Size = New System.Drawing.Size(437, 23)
        Me.SelectionComboBox1.TabIndex = 6
        '
        'SelectionLabel1
        '
        Me.SelectionLabel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SelectionLabel1.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectionLabel1.ForeColor = System.Drawing.Color.Black
        Me.SelectionLabel1.Location = New System.Drawing.Point(15, 45)
        Me.SelectionLabel1.Name = ResourceStrings.GetString(-2071525456)
        Me.SelectionLabel1.Size = New System.Drawing.Size(77, 22)
        Me.SelectionLabel1.TabIndex = 15
        Me.SelectionLabel1.Text = ResourceStrings.GetString(-2071565351)
        Me.SelectionLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PeriodGroupBox
        '
        Me.PeriodGroupBox.Controls.Add(Me.StartDateEdit)
        Me.PeriodGroupBox.Controls.Add(Me.EndLabel)
        Me.PeriodGroupBox.Controls.Add(Me.StartTimeEdit)
        Me.PeriodGroupBox.Controls.Add(Me.EndDateEdit)
        Me.PeriodGroupBox.Controls.Add(Me.StartLabel)
        Me.PeriodGroupBox.Controls.Add(Me.EndTimeEdit)
        Me.PeriodGroupBox.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PeriodGroupBox.ForeColor = System.Drawing.Color.Black
        Me.PeriodGroupBox.Location = New System.Drawing.Point(11, 80)
        Me.PeriodGroupBox.Name = ResourceStrings.GetString(-2071525426)
        Me.PeriodGroupBox.Size = New System.Drawing.Size(248, 90)
        Me.PeriodGroupBox.TabIndex = 16
        Me.PeriodGroupBox.TabStop = False
        Me.PeriodGroupBox.Text = ResourceStrings.GetString(-2071525409)
        '
        'StartDateEdit
        '
        Me.StartDateEdit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.StartDateEdit.Calendar.ClearText = ResourceStrings.GetString(-2071574289)
        Me.StartDateEdit.Calendar.DayNameLength = 3
        Me.StartDateEdit.Calendar.DayNamesFont = New System.Drawing.Font(ResourceStrings.GetString(-2071584630), 8.0!)
        Me.StartDateEdit.Calendar.TitleFont = New System.Drawing.Font(ResourceStrings.GetString(-2071584630), 8.0!)
        Me.StartDateEdit.Calendar.TodayText = ResourceStrings.GetString(-2071574287)
        Me.StartDateEdit.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.StartDateEdit.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.StartDateEdit.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.StartDateEdit.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.StartDateEdit.ErrorInfo.BeepOnError = True
        Me.StartDateEdit.ErrorInfo.ErrorMessage = ResourceStrings.GetString(-2071574522)
        Me.StartDateEdit.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartDateEdit.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.StartDateEdit.Location = New System.Drawing.Point(53, 22)
        Me.StartDateEdit.Name = ResourceStrings.GetString(-2071574510)
        Me.StartDateEdit.Size = New System.Drawing.Size(126, 19)
        Me.StartDateEdit.TabIndex = 0
        Me.StartDateEdit.Tag = Nothing
        Me.StartDateEdit.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.DropDown
        '
        'EndLabel
        '
        Me.EndLabel.AutoSize = True
        Me.EndLabel.Location = New System.Drawing.Point(6, 58)
        Me.EndLabel.Name = ResourceStrings.GetString(-2071585898)
        Me.EndLabel.Size = New System.Drawing.Size(34, 15)
        Me.EndLabel.TabIndex = 60
        Me.EndLabel.Text = ResourceStrings.GetString(-2071525396)
        Me.EndLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'StartTimeEdit
        '
        Me.StartTimeEdit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.StartTimeEdit.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortTime
        Me.StartTimeEdit.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.StartTimeEdit.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortTime
        Me.StartTimeEdit.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.StartTimeEdit.EmptyAsNull = True
        Me.StartTimeEdit.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartTimeEdit.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortTime
        Me.StartTimeEdit.Location = New System.Drawing.Point(182, 21)
        Me.StartTimeEdit.MaskInfo.ErrorMessage = ResourceStrings.GetString(-2071573044)
        Me.StartTimeEdit.MaskInfo.Inherit = CType(17, C1.Win.C1Input.MaskInfoInheritFlags)
        Me.StartTimeEdit.Name = ResourceStrings.GetString(-2071573005)
        Me.StartTimeEdit.ShowContextMenu = False
        Me.StartTimeEdit.Size = New System.Drawing.Size(55, 19)
        Me.StartTimeEdit.TabIndex = 1
        Me.StartTimeEdit.Tag = Nothing
        Me.StartTimeEdit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.StartTimeEdit.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.None
        '
        'EndDateEdit
        '
        Me.EndDateEdit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EndDateEdit.Calendar.ClearText = ResourceStrings.GetString(-2071574289)
        Me.EndDateEdit.Calendar.DayNameLength = 3
        Me.EndDateEdit.Calendar.DayNamesFont = New System.Drawing.Font(ResourceStrings.GetString(-2071584630), 8.0!)
        Me.EndDateEdit.Calendar.TitleFont = New System.Drawing.Font(ResourceStrings.GetString(-2071584630), 8.0!)
        Me.EndDateEdit.Calendar.TodayText = ResourceStrings.GetString(-2071574287)
        Me.EndDateEdit.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.EndDateEdit.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.EndDateEdit.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.EndDateEdit.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.EndDateEdit.ErrorInfo.BeepOnError = True
        Me.EndDateEdit.ErrorInfo.ErrorMessage = ResourceStrings.GetString(-2071574522)
        Me.EndDateEdit.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndDateEdit.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.EndDateEdit.Location = New System.Drawing.Point(53, 56)
        Me.EndDateEdit.Name = ResourceStrings.GetString(-2071574495)
        Me.EndDateEdit.Size = New System.Drawing.Size(126, 19)
        Me.EndDateEdit.TabIndex = 2
        Me.EndDateEdit.Tag = Nothing
        Me.EndDateEdit.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.DropDown
        '
        'StartLabel
        '
        Me.StartLabel.AutoSize = True
        Me.StartLabel.Location = New System.Drawing.Point(6, 22)
        Me.StartLabel.Name = ResourceStrings.GetString(-2071585846)
        Me.StartLabel.Size = New System.Drawing.Size(36, 15)
        Me.StartLabel.TabIndex = 50
        Me.StartLabel.Text = ResourceStrings.GetString(-2071525392)
        Me.StartLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'EndTimeEdit
        '
        Me.EndTimeEdit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EndTimeEdit.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortTime
        Me.EndTimeEdit.DisplayFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.EndTimeEdit.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortTime
        Me.EndTimeEdit.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.EndTimeEdit.EmptyAsNull = True
        Me.EndTimeEdit.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndTimeEdit.Location = New System.Drawing.Point(182, 55)
        Me.EndTimeEdit.Name = ResourceStrings.GetString(-2071573245)
        Me.EndTimeEdit.Size = New System.Drawing.Size(55, 19)
        Me.EndTimeEdit.TabIndex = 3
        Me.EndTimeEdit.Tag = Nothing
        Me.EndTimeEdit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.EndTimeEdit.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.None
        '
        'FormSizer
        '
        Me.FormSizer.ResizeFonts = False
        Me.FormSizer.SetAutoResize(Me.PreviewDialog, True)
        '
        'PreviewDialog
        '
        Me.PreviewDialog.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PreviewDialog.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PreviewDialog.ClientSize = New System.Drawing.Size(400, 300)
        Me.PreviewDialog.Document = Me.DocumentToPrint
        Me.PreviewDialog.Enabled = True
        Me.PreviewDialog.Icon = CType(resources.GetObject(ResourceStrings.GetString(-2071555132)), System.Drawing.Icon)
        Me.PreviewDialog.Name = ResourceStrings.GetString(-2071555099)
        Me.PreviewDialog.Visible = False
        '
        'StyleGroupBox1
        '
        Me.StyleGroupBox1.Controls.Add(Me.StyleCheckBox1)
        Me.StyleGroupBox1.Controls.Add(Me.StyleCheckBox2)
        Me.StyleGroupBox1.Controls.Add(Me.StylePictureBox1)
        Me.StyleGroupBox1.Controls.Add(Me.StyleComboBox1)
        Me.StyleGroupBox1.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleGroupBox1.ForeColor = System.Drawing.Color.Black
        Me.StyleGroupBox1.Location = New System.Drawing.Point(268, 78)
        Me.StyleGroupBox1.Name = ResourceStrings.GetString(-2071525629)
        Me.StyleGroupBox1.Size = New System.Drawing.Size(181, 92)
        Me.StyleGroupBox1.TabIndex = 17
        Me.StyleGroupBox1.TabStop = False
        Me.StyleGroupBox1.Text = ResourceStrings.GetString(-2071525611)
        '
        'StyleCheckBox1
        '
        Me.StyleCheckBox1.AutoSize = True
        Me.StyleCheckBox1.Location = New System.Drawing.Point(85, 63)
        Me.StyleCheckBox1.Name = ResourceStrings.GetString(-2071525588)
        Me.StyleCheckBox1.Size = New System.Drawing.Size(61, 19)
        Me.StyleCheckBox1.TabIndex = 9
        Me.StyleCheckBox1.Text = ResourceStrings.GetString(-2071525561)
        Me.StyleCheckBox1.UseVisualStyleBackColor = True
        '
        'StyleCheckBox2
        '
        Me.StyleCheckBox2.AutoSize = True
        Me.StyleCheckBox2.Location = New System.Drawing.Point(7, 63)
        Me.StyleCheckBox2.Name = ResourceStrings.GetString(-2071525560)
        Me.StyleCheckBox2.Size = New System.Drawing.Size(62, 19)
        Me.StyleCheckBox2.TabIndex = 8
        Me.StyleCheckBox2.Text = ResourceStrings.GetString(-2071525544)
        Me.StyleCheckBox2.UseVisualStyleBackColor = True
        '
        'StylePictureBox1
        '
        Me.StylePictureBox1.BackColor = System.Drawing.SystemColors.Window
        Me.StylePictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.StylePictureBox1.Location = New System.Drawing.Point(7, 25)
        Me.StylePictureBox1.Name = ResourceStrings.GetString(-2071525525)
        Me.StylePictureBox1.Size = New System.Drawing.Size(29, 29)
        Me.StylePictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.StylePictureBox1.TabIndex = 1
        Me.StylePictureBox1.TabStop = False
        '
        'StyleComboBox1
        '
        Me.StyleComboBox1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.StyleComboBox1.DropDownHeight = 105
        Me.StyleComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.StyleComboBox1.FormattingEnabled = True
        Me.StyleComboBox1.IntegralHeight = False
        Me.StyleComboBox1.ItemHeight = 17
        Me.StyleComboBox1.Items.AddRange(New Object() {ResourceStrings.GetString(-2071532494), ResourceStrings.GetString(-2071525507), ResourceStrings.GetString(-2071525758), ResourceStrings.GetString(-2071525729), ResourceStrings.GetString(-2071525724), ResourceStrings.GetString(-2071562243), ResourceStrings.GetString(-2071525707), ResourceStrings.GetString(-2071525689)})
        Me.StyleComboBox1.Location = New System.Drawing.Point(40, 26)
        Me.StyleComboBox1.Margin = New System.Windows.Forms.Padding(1)
        Me.StyleComboBox1.Name = ResourceStrings.GetString(-2071525685)
        Me.StyleComboBox1.Size = New System.Drawing.Size(132, 23)
        Me.StyleComboBox1.TabIndex = 7
        '
        'StyleGroupBox2
        '
        Me.StyleGroupBox2.Controls.Add(Me.StylePictureBox2)
        Me.StyleGroupBox2.Controls.Add(Me.StyleComboBox2)
        Me.StyleGroupBox2.Controls.Add(Me.StyleComboBox3)
        Me.StyleGroupBox2.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleGroupBox2.ForeColor = System.Drawing.Color.Black
        Me.StyleGroupBox2.Location = New System.Drawing.Point(456, 78)
        Me.StyleGroupBox2.Name = ResourceStrings.GetString(-2071525667)
        Me.StyleGroupBox2.Size = New System.Drawing.Size(187, 92)
        Me.StyleGroupBox2.TabIndex = 18
        Me.StyleGroupBox2.TabStop = False
        Me.StyleGroupBox2.Text = ResourceStrings.GetString(-2071525650)
        '
        'StylePictureBox2
        '
        Me.StylePictureBox2.BackColor = System.Drawing.SystemColors.Window
        Me.StylePictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.StylePictureBox2.Location = New System.Drawing.Point(8, 24)
        Me.StylePictureBox2.Name = ResourceStrings.GetString(-2071525885)
        Me.StylePictureBox2.Size = New System.Drawing.Size(29, 29)
        Me.StylePictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.StylePictureBox2.TabIndex = 3
        Me.StylePictureBox2.TabStop = False
        '
        'StyleComboBox2
        '
        Me.StyleComboBox2.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.StyleComboBox2.DropDownHeight = 100
        Me.StyleComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.StyleComboBox2.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleComboBox2.FormattingEnabled = True
        Me.StyleComboBox2.IntegralHeight = False
        Me.StyleComboBox2.ItemHeight = 17
        Me.StyleComboBox2.Items.AddRange(New Object() {ResourceStrings.GetString(-2071559473), ResourceStrings.GetString(-2071525869), ResourceStrings.GetString(-2071525841), ResourceStrings.GetString(-2071525832), ResourceStrings.GetString(-2071525807), ResourceStrings.GetString(-2071525778), ResourceStrings.GetString(-2071525766), ResourceStrings.GetString(-2071512682), ResourceStrings.GetString(-2071512668), ResourceStrings.GetString(-2071512655), ResourceStrings.GetString(-2071512626), ResourceStrings.GetString(-2071512615), ResourceStrings.GetString(-2071512589)})
        Me.StyleComboBox2.Location = New System.Drawing.Point(8, 57)
        Me.StyleComboBox2.Margin = New System.Windows.Forms.Padding(1)
        Me.StyleComboBox2.Name = ResourceStrings.GetString(-2071512831)
        Me.StyleComboBox2.Size = New System.Drawing.Size(170, 23)
        Me.StyleComboBox2.TabIndex = 11
        '
        'StyleComboBox3
        '
        Me.StyleComboBox3.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.StyleComboBox3.DropDownHeight = 105
        Me.StyleComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.StyleComboBox3.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleComboBox3.FormattingEnabled = True
        Me.StyleComboBox3.IntegralHeight = False
        Me.StyleComboBox3.ItemHeight = 17
        Me.StyleComboBox3.Items.AddRange(New Object() {ResourceStrings.GetString(-2071512815), ResourceStrings.GetString(-2071583705), ResourceStrings.GetString(-2071580362), ResourceStrings.GetString(-2071580360), ResourceStrings.GetString(-2071580342), ResourceStrings.GetString(-2071580326), ResourceStrings.GetString(-2071580311), ResourceStrings.GetString(-2071580295)})
        Me.StyleComboBox3.Location = New System.Drawing.Point(43, 26)
        Me.StyleComboBox3.Margin = New System.Windows.Forms.Padding(1)
        Me.StyleComboBox3.Name = ResourceStrings.GetString(-2071512786)
        Me.StyleComboBox3.Size = New System.Drawing.Size(136, 23)
        Me.StyleComboBox3.TabIndex = 10
        '
        'ViewGroupBox
        '
        Me.ViewGroupBox.Controls.Add(Me.ViewRadioButton1)
        Me.ViewGroupBox.Controls.Add(Me.ViewRadioButton2)
        Me.ViewGroupBox.Controls.Add(Me.ViewRadioButton3)
        Me.ViewGroupBox.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ViewGroupBox.ForeColor = System.Drawing.Color.Black
        Me.ViewGroupBox.Location = New System.Drawing.Point(649, 78)
        Me.ViewGroupBox.Name = ResourceStrings.GetString(-2071512776)
        Me.ViewGroupBox.Size = New System.Drawing.Size(118, 92)
        Me.ViewGroupBox.TabIndex = 19
        Me.ViewGroupBox.TabStop = False
        Me.ViewGroupBox.Text = ResourceStrings.GetString(-2071548725)
        '
        'ViewRadioButton1
        '
        Me.ViewRadioButton1.AutoSize = True
        Me.ViewRadioButton1.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071570004), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ViewRadioButton1.Location = New System.Drawing.Point(7, 63)
        Me.ViewRadioButton1.Name = ResourceStrings.GetString(-2071512760)
        Me.ViewRadioButton1.Size = New System.Drawing.Size(69, 20)
        Me.ViewRadioButton1.TabIndex = 14
        Me.ViewRadioButton1.TabStop = True
        Me.ViewRadioButton1.Text = ResourceStrings.GetString(-2071512731)
        Me.ViewRadioButton1.UseVisualStyleBackColor = True
        '
        'ViewRadioButton2
        '
        Me.ViewRadioButton2.AutoSize = True
        Me.ViewRadioButton2.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071570004), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ViewRadioButton2.Location = New System.Drawing.Point(7, 42)
        Me.ViewRadioButton2.Name = ResourceStrings.GetString(-2071512715)
        Me.ViewRadioButton2.Size = New System.Drawing.Size(64, 20)
        Me.ViewRadioButton2.TabIndex = 13
        Me.ViewRadioButton2.TabStop = True
        Me.ViewRadioButton2.Text = ResourceStrings.GetString(-2071512954)
        Me.ViewRadioButton2.UseVisualStyleBackColor = True
        '
        'ViewRadioButton3
        '
        Me.ViewRadioButton3.AutoSize = True
        Me.ViewRadioButton3.Checked = True
        Me.ViewRadioButton3.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071570004), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ViewRadioButton3.Location = New System.Drawing.Point(7, 20)
        Me.ViewRadioButton3.Name = ResourceStrings.GetString(-2071512937)
        Me.ViewRadioButton3.Size = New System.Drawing.Size(67, 20)
        Me.ViewRadioButton3.TabIndex = 12
        Me.ViewRadioButton3.TabStop = True
        Me.ViewRadioButton3.Text = ResourceStrings.GetString(-2071512924)
        Me.ViewRadioButton3.UseVisualStyleBackColor = True
        '
        'SummaryGroupBox
        '
        Me.SummaryGroupBox.Controls.Add(Me.SummaryMeter)
        Me.SummaryGroupBox.Controls.Add(Me.SummaryLabel1)
        Me.SummaryGroupBox.Controls.Add(Me.SummaryLabel2)
        Me.SummaryGroupBox.Controls.Add(Me.SummaryLabel3)
        Me.SummaryGroupBox.Controls.Add(Me.SummaryLabel4)
        Me.SummaryGroupBox.Controls.Add(Me.SummaryLabel5)
        Me.SummaryGroupBox.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SummaryGroupBox.ForeColor = System.Drawing.Color.Black
        Me.SummaryGroupBox.Location = New System.Drawing.Point(774, 78)
        Me.SummaryGroupBox.Name = ResourceStrings.GetString(-2071512908)
        Me.SummaryGroupBox.Size = New System.Drawing.Size(232, 92)
        Me.SummaryGroupBox.TabIndex = 20
        Me.SummaryGroupBox.TabStop = False
        Me.SummaryGroupBox.Text = ResourceStrings.GetString(-2071512891)
        '
        'SummaryMeter
        '
        Me.SummaryMeter.BackColorFrom = System.Drawing.Color.Empty
        Me.SummaryMeter.BlockColor = System.Drawing.Color.Pink
        Me.SummaryMeter.BorderType = CType(7, Dbi.enumBorderType)
        Me.SummaryMeter.DisplayStyle = CType(2, Dbi.WinControl.Meter.enumDisplayStyle)
        Me.SummaryMeter.DisplayText = False
        Me.SummaryMeter.Location = New System.Drawing.Point(7, 75)
        Me.SummaryMeter.MaskColor = System.Drawing.Color.Empty
        Me.SummaryMeter.Name = ResourceStrings.GetString(-2071512887)
        Me.SummaryMeter.Size = New System.Drawing.Size(214, 12)
        Me.SummaryMeter.SquareBlocks = True
        Me.SummaryMeter.TabIndex = 27
        Me.SummaryMeter.Text = ResourceStrings.GetString(-2071512887)
        '
        'SummaryLabel1
        '
        Me.SummaryLabel1.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.SummaryLabel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SummaryLabel1.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071570004), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SummaryLabel1.Location = New System.Drawing.Point(119, 47)
        Me.SummaryLabel1.Name = ResourceStrings.GetString(-2071512871)
        Me.SummaryLabel1.Size = New System.Drawing.Size(101, 23)
        Me.SummaryLabel1.TabIndex = 26
        Me.SummaryLabel1.Text = ResourceStrings.GetString(-2071512843)
        '
        'SummaryLabel2
        '
        Me.SummaryLabel2.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.SummaryLabel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SummaryLabel2.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071570004), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SummaryLabel2.Location = New System.Drawing.Point(7, 47)
        Me.SummaryLabel2.Name = ResourceStrings.GetString(-2071513087)
        Me.SummaryLabel2.Size = New System.Drawing.Size(101, 23)
        Me.SummaryLabel2.TabIndex = 25
        Me.SummaryLabel2.Text = ResourceStrings.GetString(-2071513059)
        '
        'SummaryLabel3
        '
        Me.SummaryLabel3.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.SummaryLabel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SummaryLabel3.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071570004), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SummaryLabel3.Location = New System.Drawing.Point(154, 21)
        Me.SummaryLabel3.Name = ResourceStrings.GetString(-2071513047)
        Me.SummaryLabel3.Size = New System.Drawing.Size(66, 23)
        Me.SummaryLabel3.TabIndex = 24
        Me.SummaryLabel3.Text = ResourceStrings.GetString(-2071513020)
        '
        'SummaryLabel4
        '
        Me.SummaryLabel4.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.SummaryLabel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SummaryLabel4.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071570004), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SummaryLabel4.Location = New System.Drawing.Point(81, 21)
        Me.SummaryLabel4.Name = ResourceStrings.GetString(-2071513002)
        Me.SummaryLabel4.Size = New System.Drawing.Size(66, 23)
        Me.SummaryLabel4.TabIndex = 23
        Me.SummaryLabel4.Text = ResourceStrings.GetString(-2071512989)
        '
        'SummaryLabel5
        '
        Me.SummaryLabel5.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.SummaryLabel5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SummaryLabel5.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071570004), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SummaryLabel5.Location = New System.Drawing.Point(8, 21)
        Me.SummaryLabel5.Name = ResourceStrings.GetString(-2071512972)
        Me.SummaryLabel5.Size = New System.Drawing.Size(66, 23)
        Me.SummaryLabel5.TabIndex = 0
        Me.SummaryLabel5.Text = ResourceStrings.GetString(-2071512188)
        '
        'MainTabControl
        '
        Me.MainTabControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MainTabControl.Controls.Add(Me.TextTabPage)
        Me.MainTabControl.Controls.Add(Me.GridTabPage)
        Me.MainTabControl.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586703), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MainTabControl.ItemSize = New System.Drawing.Size(150, 21)
        Me.MainTabControl.Location = New System.Drawing.Point(7, 206)
        Me.MainTabControl.Name = ResourceStrings.GetString(-2071530674)
        Me.MainTabControl.SelectedIndex = 0
        Me.MainTabControl.Size = New System.Drawing.Size(1006, 515)
        Me.MainTabControl.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.MainTabControl.TabIndex = 4
        '
        'TextTabPage
        '
        Me.TextTabPage.Controls.Add(Me.NoticePanel)
        Me.TextTabPage.Controls.Add(Me.TextEditor)
        Me.TextTabPage.Location = New System.Drawing.Point(4, 25)
        Me.TextTabPage.Name = ResourceStrings.GetString(-2071530660)
        Me.TextTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.TextTabPage.Size = New System.Drawing.Size(998, 486)
        Me.TextTabPage.TabIndex = 0
        Me.TextTabPage.Text = ResourceStrings.GetString(-2071588057)
        Me.TextTabPage.UseVisualStyleBackColor = True
        '
        'NoticePanel
        '
        Me.NoticePanel.BackColor = System.Drawing.Color.LightSalmon
        Me.NoticePanel.Controls.Add(Me.NoticeLabel)
        Me.NoticePanel.Location = New System.Drawing.Point(0, 0)
        Me.NoticePanel.Name = ResourceStrings.GetString(-2071579993)
        Me.NoticePanel.Size = New System.Drawing.Size(1002, 485)
        Me.NoticePanel.TabIndex = 30
        Me.NoticePanel.Visible = False
        '
        'NoticeLabel
        '
        Me.NoticeLabel.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586703), 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoticeLabel.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.NoticeLabel.Location = New System.Drawing.Point(365, 186)
        Me.NoticeLabel.Name = ResourceStrings.GetString(-2071579990)
        Me.NoticeLabel.Size = New System.Drawing.Size(266, 40)
        Me.NoticeLabel.TabIndex = 0
        Me.NoticeLabel.Text = ResourceStrings.GetString(-2071579972)
        Me.NoticeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextEditor
        '
        Me.TextEditor.AcceptsTab = True
        Me.TextEditor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextEditor.ContextMenuStrip = Me.EditorContextMenu
        Me.TextEditor.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586585), 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextEditor.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TextEditor.Location = New System.Drawing.Point(5, 5)
        Me.TextEditor.Margin = New System.Windows.Forms.Padding(6)
        Me.TextEditor.Name = ResourceStrings.GetString(-2071578194)
        Me.TextEditor.Size = New System.Drawing.Size(979, 472)
        Me.TextEditor.TabIndex = 4
        Me.TextEditor.Text = ""
        '
        'EditorContextMenu
        '
        Me.EditorContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditorMenuItem1, Me.EditorSeparator1, Me.EditorMenuItem2, Me.EditorMenuItem3, Me.EditorMenuItem4, Me.EditorMenuItem5, Me.EditorSeparator2, Me.EditorMenuItem6, Me.EditorMenuItem7, Me.EditorMenuItem8, Me.EditorSeparator3, Me.EditorMenuItem9, Me.EditorMenuItem10, Me.EditorSeparator4, Me.EditorMenuItem11})
        Me.EditorContextMenu.Name = ResourceStrings.GetString(-2071578177)
        Me.EditorContextMenu.Size = New System.Drawing.Size(165, 270)
        '
        'EditorMenuItem1
        '
        Me.EditorMenuItem1.Name = ResourceStrings.GetString(-2071578153)
        Me.EditorMenuItem1.Size = New System.Drawing.Size(164, 22)
        Me.EditorMenuItem1.Text = ResourceStrings.GetString(-2071578130)
        '
        'EditorSeparator1
        '
        Me.EditorSeparator1.Name = ResourceStrings.GetString(-2071592298)
        Me.EditorSeparator1.Size = New System.Drawing.Size(161, 6)
        '
        'EditorMenuItem2
        '
        Me.EditorMenuItem2.Name = ResourceStrings.GetString(-2071578315)
        Me.EditorMenuItem2.Size = New System.Drawing.Size(164, 22)
        Me.EditorMenuItem2.Text = ResourceStrings.GetString(-2071592234)
        '
        'EditorMenuItem3
        '
        Me.EditorMenuItem3.Name = ResourceStrings.GetString(-2071578281)
        Me.EditorMenuItem3.Size = New System.Drawing.Size(164, 22)
        Me.EditorMenuItem3.Text = ResourceStrings.GetString(-2071592445)
        '
        'EditorMenuItem4
        '
        Me.EditorMenuItem4.Name = ResourceStrings.GetString(-2071578263)
        Me.EditorMenuItem4.Size = New System.Drawing.Size(164, 22)
        Me.EditorMenuItem4.Text = ResourceStrings.GetString(-2071592398)
        '
        'EditorMenuItem5
        '
        Me.EditorMenuItem5.Name = ResourceStrings.GetString(-2071512184)
        Me.EditorMenuItem5.Size = New System.Drawing.Size(164, 22)
        Me.EditorMenuItem5.Text = ResourceStrings.GetString(-2071582571)
        '
        'EditorSeparator2
        '
        Me.EditorSeparator2.Name = ResourceStrings.GetString(-2071578484)
        Me.EditorSeparator2.Size = New System.Drawing.Size(161, 6)
        '
        'EditorMenuItem6
        '
        Me.EditorMenuItem6.Name = ResourceStrings.GetString(-2071578462)
        Me.EditorMenuItem6.Size = New System.Drawing.Size(164, 22)
        Me.EditorMenuItem6.Text = ResourceStrings.GetString(-2071591627)
        '
        'EditorMenuItem7
        '
        Me.EditorMenuItem7.Name = ResourceStrings.GetString(-2071578533)
        Me.EditorMenuItem7.Size = New System.Drawing.Size(164, 22)
        Me.EditorMenuItem7.Text = ResourceStrings.GetString(-2071577721)
        '
        'EditorMenuItem8
        '
        Me.EditorMenuItem8.Name = ResourceStrings.GetString(-2071512152)
        Me.EditorMenuItem8.Size = New System.Drawing.Size(164, 22)
        Me.EditorMenuItem8.Text = ResourceStrings.GetString(-2071512109)
        '
        'EditorSeparator3
        '
        Me.EditorSeparator3.Name = ResourceStrings.GetString(-2071577710)
        Me.EditorSeparator3.Size = New System.Drawing.Size(161, 6)
        '
        'EditorMenuItem9
        '
        Me.EditorMenuItem9.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditorSubMenuItem1, Me.EditorSubMenuItem2, Me.EditorSubMenuItem3, Me.EditorSubMenuItem4})
        Me.EditorMenuItem9.Name = ResourceStrings.GetString(-2071577688)
        Me.EditorMenuItem9.Size = New System.Drawing.Size(164, 22)
        Me.EditorMenuItem9.Text = ResourceStrings.GetString(-2071577655)
        '
        'EditorSubMenuItem1
        '
        Me.EditorSubMenuItem1.Name = ResourceStrings.GetString(-2071577637)
        Me.EditorSubMenuItem1.Size = New System.Drawing.Size(151, 22)
        Me.EditorSubMenuItem1.Text = ResourceStrings.GetString(-2071577603)
        '
        'EditorSubMenuItem2
        '
        Me.EditorSubMenuItem2.Name = ResourceStrings.GetString(-2071577856)
        Me.EditorSubMenuItem2.Size = New System.Drawing.Size(151, 22)
        Me.EditorSubMenuItem2.Text = ResourceStrings.GetString(-2071577822)
        '
        'EditorSubMenuItem3
        '
        Me.EditorSubMenuItem3.Name = ResourceStrings.GetString(-2071577803)
        Me.EditorSubMenuItem3.Size = New System.Drawing.Size(151, 22)
        Me.EditorSubMenuItem3.Text = ResourceStrings.GetString(-2071577776)
        '
        'EditorSubMenuItem4
        '
        Me.EditorSubMenuItem4.Name = ResourceStrings.GetString(-2071577749)
        Me.EditorSubMenuItem4.Size = New System.Drawing.Size(151, 22)
        Me.EditorSubMenuItem4.Text = ResourceStrings.GetString(-2071577962)
        '
        'EditorMenuItem10
        '
        Me.EditorMenuItem10.Name = ResourceStrings.GetString(-2071577951)
        Me.EditorMenuItem10.Size = New System.Drawing.Size(164, 22)
        Me.EditorMenuItem10.Text = ResourceStrings.GetString(-2071591451)
        '
        'EditorSeparator4
        '
        Me.EditorSeparator4.Name = ResourceStrings.GetString(-2071591434)
        Me.EditorSeparator4.Size = New System.Drawing.Size(161, 6)
        '
        'EditorMenuItem11
        '
        Me.EditorMenuItem11.Name = ResourceStrings.GetString(-2071512083)
        Me.EditorMenuItem11.Size = New System.Drawing.Size(164, 22)
        Me.EditorMenuItem11.Text = ResourceStrings.GetString(-2071580563)
        '
        'GridTabPage
        '
        Me.GridTabPage.BackColor = System.Drawing.Color.Transparent
        Me.GridTabPage.Controls.Add(Me.HiddenLabel1)
        Me.GridTabPage.Controls.Add(Me.HiddenLabel2)
        Me.GridTabPage.Controls.Add(Me.HiddenLabel3)
        Me.GridTabPage.Controls.Add(Me.HiddenLabel4)
        Me.GridTabPage.Controls.Add(Me.HiddenLabel5)
        Me.GridTabPage.Controls.Add(Me.CaptionLabel1)
        Me.GridTabPage.Controls.Add(Me.CaptionLabel2)
        Me.GridTabPage.Controls.Add(Me.CaptionLabel3)
        Me.GridTabPage.Controls.Add(Me.CaptionLabel4)
        Me.GridTabPage.Controls.Add(Me.CaptionLabel5)
        Me.GridTabPage.Controls.Add(Me.CaptionLabel6)
        Me.GridTabPage.Controls.Add(Me.CaptionLabel7)
        Me.GridTabPage.Controls.Add(Me.CaptionLabel8)
        Me.GridTabPage.Controls.Add(Me.CaptionLabel9)
        Me.GridTabPage.Controls.Add(Me.GridButton1)
        Me.GridTabPage.Controls.Add(Me.GridButton2)
        Me.GridTabPage.Controls.Add(Me.GridButton3)
        Me.GridTabPage.Controls.Add(Me.GridButton4)
        Me.GridTabPage.Controls.Add(Me.GridButton5)
        Me.GridTabPage.Controls.Add(Me.GridButton6)
        Me.GridTabPage.Controls.Add(Me.GridButton7)
        Me.GridTabPage.Controls.Add(Me.GridButton8)
        Me.GridTabPage.Controls.Add(Me.GridButton9)
        Me.GridTabPage.Controls.Add(Me.GridButton10)
        Me.GridTabPage.Controls.Add(Me.GridButton11)
        Me.GridTabPage.Controls.Add(Me.GridButton12)
        Me.GridTabPage.Controls.Add(Me.EntryDateEdit1)
        Me.GridTabPage.Controls.Add(Me.EntryDateEdit2)
        Me.GridTabPage.Controls.Add(Me.EntryCombo1)
        Me.GridTabPage.Controls.Add(Me.EntryCombo2)
        Me.GridTabPage.Controls.Add(Me.EntryCombo3)
        Me.GridTabPage.Controls.Add(Me.EntryCombo4)
        Me.GridTabPage.Controls.Add(Me.EntryDateEdit3)
        Me.GridTabPage.Controls.Add(Me.EntryDateEdit4)
        Me.GridTabPage.Controls.Add(Me.EntryTextBox)
        Me.GridTabPage.Controls.Add(Me.BookingGrid)
        Me.GridTabPage.Controls.Add(Me.NotesTextBox)
        Me.GridTabPage.Location = New System.Drawing.Point(4, 25)
        Me.GridTabPage.Name = ResourceStrings.GetString(-2071529722)
        Me.GridTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.GridTabPage.Size = New System.Drawing.Size(998, 486)
        Me.GridTabPage.TabIndex = 1
        Me.GridTabPage.Text = ResourceStrings.GetString(-2071512891)
        '
        'HiddenLabel1
        '
        Me.HiddenLabel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HiddenLabel1.Location = New System.Drawing.Point(816, 458)
        Me.HiddenLabel1.Name = ResourceStrings.GetString(-2071512306)
        Me.HiddenLabel1.Size = New System.Drawing.Size(105, 18)
        Me.HiddenLabel1.TabIndex = 39
        Me.HiddenLabel1.Visible = False
        '
        'HiddenLabel2
        '
        Me.HiddenLabel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HiddenLabel2.Location = New System.Drawing.Point(712, 458)
        Me.HiddenLabel2.Name = ResourceStrings.GetString(-2071512289)
        Me.HiddenLabel2.Size = New System.Drawing.Size(105, 18)
        Me.HiddenLabel2.TabIndex = 38
        Me.HiddenLabel2.Visible = False
        '
        'HiddenLabel3
        '
        Me.HiddenLabel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HiddenLabel3.Location = New System.Drawing.Point(608, 458)
        Me.HiddenLabel3.Name = ResourceStrings.GetString(-2071512274)
        Me.HiddenLabel3.Size = New System.Drawing.Size(105, 18)
        Me.HiddenLabel3.TabIndex = 37
        Me.HiddenLabel3.Visible = False
        '
        'HiddenLabel4
        '
        Me.HiddenLabel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HiddenLabel4.Location = New System.Drawing.Point(504, 458)
        Me.HiddenLabel4.Name = ResourceStrings.GetString(-2071512259)
        Me.HiddenLabel4.Size = New System.Drawing.Size(105, 18)
        Me.HiddenLabel4.TabIndex = 36
        Me.HiddenLabel4.Visible = False
        '
        'HiddenLabel5
        '
        Me.HiddenLabel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HiddenLabel5.Location = New System.Drawing.Point(400, 458)
        Me.HiddenLabel5.Name = ResourceStrings.GetString(-2071512244)
        Me.HiddenLabel5.Size = New System.Drawing.Size(105, 18)
        Me.HiddenLabel5.TabIndex = 35
        Me.HiddenLabel5.Visible = False
        '
        'CaptionLabel1
        '
        Me.CaptionLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CaptionLabel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.CaptionLabel1.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586585), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CaptionLabel1.ForeColor = System.Drawing.Color.Blue
        Me.CaptionLabel1.Location = New System.Drawing.Point(712, 394)
        Me.CaptionLabel1.Name = ResourceStrings.GetString(-2071512229)
        Me.CaptionLabel1.Size = New System.Drawing.Size(96, 18)
        Me.CaptionLabel1.TabIndex = 30
        Me.CaptionLabel1.Tag = Nothing
        Me.CaptionLabel1.Value = ResourceStrings.GetString(-2071512212)
        Me.CaptionLabel1.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'CaptionLabel2
        '
        Me.CaptionLabel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CaptionLabel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.CaptionLabel2.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586585), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CaptionLabel2.ForeColor = System.Drawing.Color.Blue
        Me.CaptionLabel2.Location = New System.Drawing.Point(608, 393)
        Me.CaptionLabel2.Name = ResourceStrings.GetString(-2071512200)
        Me.CaptionLabel2.Size = New System.Drawing.Size(98, 18)
        Me.CaptionLabel2.TabIndex = 29
        Me.CaptionLabel2.Tag = Nothing
        Me.CaptionLabel2.Value = ResourceStrings.GetString(-2071512439)
        Me.CaptionLabel2.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'CaptionLabel3
        '
        Me.CaptionLabel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CaptionLabel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.CaptionLabel3.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586585), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CaptionLabel3.ForeColor = System.Drawing.Color.Blue
        Me.CaptionLabel3.Location = New System.Drawing.Point(504, 393)
        Me.CaptionLabel3.Name = ResourceStrings.GetString(-2071512411)
        Me.CaptionLabel3.Size = New System.Drawing.Size(98, 18)
        Me.CaptionLabel3.TabIndex = 28
        Me.CaptionLabel3.Tag = Nothing
        Me.CaptionLabel3.Value = ResourceStrings.GetString(-2071512394)
        Me.CaptionLabel3.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'CaptionLabel4
        '
        Me.CaptionLabel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CaptionLabel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.CaptionLabel4.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586585), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CaptionLabel4.ForeColor = System.Drawing.Color.Blue
        Me.CaptionLabel4.Location = New System.Drawing.Point(400, 394)
        Me.CaptionLabel4.Name = ResourceStrings.GetString(-2071512382)
        Me.CaptionLabel4.Size = New System.Drawing.Size(98, 18)
        Me.CaptionLabel4.TabIndex = 27
        Me.CaptionLabel4.Tag = Nothing
        Me.CaptionLabel4.Value = ResourceStrings.GetString(-2071512365)
        Me.CaptionLabel4.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'CaptionLabel5
        '
        Me.CaptionLabel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CaptionLabel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.CaptionLabel5.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586585), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CaptionLabel5.ForeColor = System.Drawing.Color.Blue
        Me.CaptionLabel5.Location = New System.Drawing.Point(905, 393)
        Me.CaptionLabel5.Name = ResourceStrings.GetString(-2071512337)
        Me.CaptionLabel5.Size = New System.Drawing.Size(87, 18)
        Me.CaptionLabel5.TabIndex = 26
        Me.CaptionLabel5.Tag = Nothing
        Me.CaptionLabel5.Value = ResourceStrings.GetString(-2071512336)
        Me.CaptionLabel5.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'CaptionLabel6
        '
        Me.CaptionLabel6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CaptionLabel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.CaptionLabel6.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586585), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CaptionLabel6.ForeColor = System.Drawing.Color.Blue
        Me.CaptionLabel6.Location = New System.Drawing.Point(819, 393)
        Me.CaptionLabel6.Name = ResourceStrings.GetString(-2071512561)
        Me.CaptionLabel6.Size = New System.Drawing.Size(80, 18)
        Me.CaptionLabel6.TabIndex = 25
        Me.CaptionLabel6.Tag = Nothing
        Me.CaptionLabel6.Value = ResourceStrings.GetString(-2071512560)
        Me.CaptionLabel6.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'CaptionLabel7
        '
        Me.CaptionLabel7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CaptionLabel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.CaptionLabel7.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586585), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CaptionLabel7.ForeColor = System.Drawing.Color.Blue
        Me.CaptionLabel7.Location = New System.Drawing.Point(308, 393)
        Me.CaptionLabel7.Name = ResourceStrings.GetString(-2071512530)
        Me.CaptionLabel7.Size = New System.Drawing.Size(74, 18)
        Me.CaptionLabel7.TabIndex = 24
        Me.CaptionLabel7.Tag = Nothing
        Me.CaptionLabel7.Value = ResourceStrings.GetString(-2071512513)
        Me.CaptionLabel7.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'CaptionLabel8
        '
        Me.CaptionLabel8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CaptionLabel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.CaptionLabel8.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586585), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CaptionLabel8.ForeColor = System.Drawing.Color.Blue
        Me.CaptionLabel8.Location = New System.Drawing.Point(220, 393)
        Me.CaptionLabel8.Name = ResourceStrings.GetString(-2071512498)
        Me.CaptionLabel8.Size = New System.Drawing.Size(80, 18)
        Me.CaptionLabel8.TabIndex = 23
        Me.CaptionLabel8.Tag = Nothing
        Me.CaptionLabel8.Value = ResourceStrings.GetString(-2071512481)
        Me.CaptionLabel8.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'CaptionLabel9
        '
        Me.CaptionLabel9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CaptionLabel9.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.CaptionLabel9.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586585), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CaptionLabel9.ForeColor = System.Drawing.Color.Blue
        Me.CaptionLabel9.Location = New System.Drawing.Point(10, 392)
        Me.CaptionLabel9.Margin = New System.Windows.Forms.Padding(0)
        Me.CaptionLabel9.Name = ResourceStrings.GetString(-2071512467)
        Me.CaptionLabel9.Size = New System.Drawing.Size(80, 18)
        Me.CaptionLabel9.TabIndex = 22
        Me.CaptionLabel9.Tag = Nothing
        Me.CaptionLabel9.Value = ResourceStrings.GetString(-2071588715)
        Me.CaptionLabel9.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'GridButton1
        '
        Me.GridButton1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridButton1.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586703), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridButton1.Location = New System.Drawing.Point(250, 452)
        Me.GridButton1.Name = ResourceStrings.GetString(-2071512450)
        Me.GridButton1.Size = New System.Drawing.Size(79, 24)
        Me.GridButton1.TabIndex = 34
        Me.GridButton1.Text = ResourceStrings.GetString(-2071578214)
        Me.GridButton1.UseVisualStyleBackColor = True
        Me.GridButton1.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'GridButton2
        '
        Me.GridButton2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridButton2.Enabled = False
        Me.GridButton2.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586703), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridButton2.Location = New System.Drawing.Point(170, 452)
        Me.GridButton2.Name = ResourceStrings.GetString(-2071511666)
        Me.GridButton2.Size = New System.Drawing.Size(79, 24)
        Me.GridButton2.TabIndex = 33
        Me.GridButton2.Text = ResourceStrings.GetString(-2071582571)
        Me.GridButton2.UseVisualStyleBackColor = True
        Me.GridButton2.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'GridButton3
        '
        Me.GridButton3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridButton3.Enabled = False
        Me.GridButton3.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586703), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridButton3.Location = New System.Drawing.Point(90, 452)
        Me.GridButton3.Name = ResourceStrings.GetString(-2071511653)
        Me.GridButton3.Size = New System.Drawing.Size(79, 24)
        Me.GridButton3.TabIndex = 32
        Me.GridButton3.Text = ResourceStrings.GetString(-2071547120)
        Me.GridButton3.UseVisualStyleBackColor = True
        Me.GridButton3.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'GridButton4
        '
        Me.GridButton4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridButton4.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586703), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridButton4.Location = New System.Drawing.Point(10, 452)
        Me.GridButton4.Name = ResourceStrings.GetString(-2071511625)
        Me.GridButton4.Size = New System.Drawing.Size(79, 24)
        Me.GridButton4.TabIndex = 31
        Me.GridButton4.Text = ResourceStrings.GetString(-2071546921)
        Me.GridButton4.UseVisualStyleBackColor = True
        Me.GridButton4.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'GridButton5
        '
        Me.GridButton5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridButton5.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586585), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridButton5.Location = New System.Drawing.Point(725, 436)
        Me.GridButton5.Margin = New System.Windows.Forms.Padding(0)
        Me.GridButton5.Name = ResourceStrings.GetString(-2071511610)
        Me.GridButton5.Size = New System.Drawing.Size(38, 20)
        Me.GridButton5.TabIndex = 21
        Me.GridButton5.Text = ResourceStrings.GetString(-2071511596)
        Me.GridButton5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.GridButton5.UseVisualStyleBackColor = True
        Me.GridButton5.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'GridButton6
        '
        Me.GridButton6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridButton6.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586585), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridButton6.Location = New System.Drawing.Point(763, 436)
        Me.GridButton6.Margin = New System.Windows.Forms.Padding(0)
        Me.GridButton6.Name = ResourceStrings.GetString(-2071511588)
        Me.GridButton6.Size = New System.Drawing.Size(38, 20)
        Me.GridButton6.TabIndex = 20
        Me.GridButton6.Text = ResourceStrings.GetString(-2071511574)
        Me.GridButton6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.GridButton6.UseVisualStyleBackColor = True
        Me.GridButton6.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'GridButton7
        '
        Me.GridButton7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridButton7.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586585), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridButton7.Location = New System.Drawing.Point(624, 436)
        Me.GridButton7.Margin = New System.Windows.Forms.Padding(0)
        Me.GridButton7.Name = ResourceStrings.GetString(-2071511566)
        Me.GridButton7.Size = New System.Drawing.Size(38, 20)
        Me.GridButton7.TabIndex = 19
        Me.GridButton7.Text = ResourceStrings.GetString(-2071511596)
        Me.GridButton7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.GridButton7.UseVisualStyleBackColor = True
        Me.GridButton7.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'GridButton8
        '
        Me.GridButton8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridButton8.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586585), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridButton8.Location = New System.Drawing.Point(662, 436)
        Me.GridButton8.Margin = New System.Windows.Forms.Padding(0)
        Me.GridButton8.Name = ResourceStrings.GetString(-2071511808)
        Me.GridButton8.Size = New System.Drawing.Size(38, 20)
        Me.GridButton8.TabIndex = 18
        Me.GridButton8.Text = ResourceStrings.GetString(-2071511574)
        Me.GridButton8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.GridButton8.UseVisualStyleBackColor = True
        Me.GridButton8.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'GridButton9
        '
        Me.GridButton9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridButton9.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586585), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridButton9.Location = New System.Drawing.Point(520, 436)
        Me.GridButton9.Margin = New System.Windows.Forms.Padding(0)
        Me.GridButton9.Name = ResourceStrings.GetString(-2071511778)
        Me.GridButton9.Size = New System.Drawing.Size(38, 20)
        Me.GridButton9.TabIndex = 17
        Me.GridButton9.Text = ResourceStrings.GetString(-2071511596)
        Me.GridButton9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.GridButton9.UseVisualStyleBackColor = True
        Me.GridButton9.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'GridButton10
        '
        Me.GridButton10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridButton10.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586585), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridButton10.Location = New System.Drawing.Point(558, 436)
        Me.GridButton10.Margin = New System.Windows.Forms.Padding(0)
        Me.GridButton10.Name = ResourceStrings.GetString(-2071511764)
        Me.GridButton10.Size = New System.Drawing.Size(38, 20)
        Me.GridButton10.TabIndex = 16
        Me.GridButton10.Text = ResourceStrings.GetString(-2071511574)
        Me.GridButton10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.GridButton10.UseVisualStyleBackColor = True
        Me.GridButton10.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'GridButton11
        '
        Me.GridButton11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridButton11.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586585), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridButton11.Location = New System.Drawing.Point(416, 436)
        Me.GridButton11.Margin = New System.Windows.Forms.Padding(0)
        Me.GridButton11.Name = ResourceStrings.GetString(-2071511750)
        Me.GridButton11.Size = New System.Drawing.Size(38, 20)
        Me.GridButton11.TabIndex = 15
        Me.GridButton11.Text = ResourceStrings.GetString(-2071511596)
        Me.GridButton11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.GridButton11.UseVisualStyleBackColor = True
        Me.GridButton11.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'GridButton12
        '
        Me.GridButton12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridButton12.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586585), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridButton12.Location = New System.Drawing.Point(454, 436)
        Me.GridButton12.Margin = New System.Windows.Forms.Padding(0)
        Me.GridButton12.Name = ResourceStrings.GetString(-2071511736)
        Me.GridButton12.Size = New System.Drawing.Size(38, 20)
        Me.GridButton12.TabIndex = 14
        Me.GridButton12.Text = ResourceStrings.GetString(-2071511574)
        Me.GridButton12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.GridButton12.UseVisualStyleBackColor = True
        Me.GridButton12.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'EntryDateEdit1
        '
        Me.EntryDateEdit1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EntryDateEdit1.AutoSize = False
        Me.EntryDateEdit1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EntryDateEdit1.Calendar.ClearText = ResourceStrings.GetString(-2071574289)
        Me.EntryDateEdit1.Calendar.TodayText = ResourceStrings.GetString(-2071574287)
        Me.EntryDateEdit1.DisplayFormat.EmptyAsNull = False
        Me.EntryDateEdit1.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.EntryDateEdit1.DisplayFormat.Inherit = CType(204, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.EntryDateEdit1.EditFormat.EmptyAsNull = False
        Me.EntryDateEdit1.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.EntryDateEdit1.EditFormat.Inherit = CType(200, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.EntryDateEdit1.EmptyAsNull = True
        Me.EntryDateEdit1.ErrorInfo.BeepOnError = True
        Me.EntryDateEdit1.ErrorInfo.ErrorMessage = ResourceStrings.GetString(-2071574522)
        Me.EntryDateEdit1.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586585), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EntryDateEdit1.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.EntryDateEdit1.Location = New System.Drawing.Point(905, 412)
        Me.EntryDateEdit1.MaskInfo.EmptyAsNull = False
        Me.EntryDateEdit1.MaskInfo.Inherit = CType(33, C1.Win.C1Input.MaskInfoInheritFlags)
        Me.EntryDateEdit1.MaskInfo.PromptChar = "-"c
        Me.EntryDateEdit1.Name = ResourceStrings.GetString(-2071511706)
        Me.EntryDateEdit1.Size = New System.Drawing.Size(91, 20)
        Me.EntryDateEdit1.TabIndex = 13
        Me.EntryDateEdit1.Tag = Nothing
        Me.EntryDateEdit1.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.DropDown
        Me.EntryDateEdit1.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.EntryDateEdit1.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'EntryDateEdit2
        '
        Me.EntryDateEdit2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EntryDateEdit2.AutoSize = False
        Me.EntryDateEdit2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EntryDateEdit2.Calendar.ClearText = ResourceStrings.GetString(-2071574289)
        Me.EntryDateEdit2.Calendar.TodayText = ResourceStrings.GetString(-2071574287)
        Me.EntryDateEdit2.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.EntryDateEdit2.DisplayFormat.Inherit = CType(204, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.EntryDateEdit2.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.EntryDateEdit2.EditFormat.Inherit = CType(200, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.EntryDateEdit2.ErrorInfo.BeepOnError = True
        Me.EntryDateEdit2.ErrorInfo.ErrorMessage = ResourceStrings.GetString(-2071574522)
        Me.EntryDateEdit2.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586585), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EntryDateEdit2.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.EntryDateEdit2.Location = New System.Drawing.Point(815, 412)
        Me.EntryDateEdit2.MaskInfo.Inherit = CType(33, C1.Win.C1Input.MaskInfoInheritFlags)
        Me.EntryDateEdit2.MaskInfo.PromptChar = "-"c
        Me.EntryDateEdit2.Name = ResourceStrings.GetString(-2071511691)
        Me.EntryDateEdit2.Size = New System.Drawing.Size(91, 20)
        Me.EntryDateEdit2.TabIndex = 12
        Me.EntryDateEdit2.Tag = Nothing
        Me.EntryDateEdit2.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.DropDown
        Me.EntryDateEdit2.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.EntryDateEdit2.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'EntryCombo1
        '
        Me.EntryCombo1.AddItemSeparator = ";"c
        Me.EntryCombo1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EntryCombo1.AutoSize = False
        Me.EntryCombo1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EntryCombo1.Caption = ""
        Me.EntryCombo1.CaptionHeight = 19
        Me.EntryCombo1.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.EntryCombo1.ColumnCaptionHeight = 19
        Me.EntryCombo1.ColumnFooterHeight = 19
        Me.EntryCombo1.ColumnWidth = 100
        Me.EntryCombo1.ComboStyle = C1.Win.C1List.ComboStyleEnum.DropdownList
        Me.EntryCombo1.ContentHeight = 16
        Me.EntryCombo1.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.EntryCombo1.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.EntryCombo1.EditorBackColor = System.Drawing.SystemColors.Window
        Me.EntryCombo1.EditorFont = New System.Drawing.Font(ResourceStrings.GetString(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EntryCombo1.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.EntryCombo1.EditorHeight = 16
        Me.EntryCombo1.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586585), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EntryCombo1.Images.Add(CType(resources.GetObject(ResourceStrings.GetString(-2071511932)), System.Drawing.Image))
        Me.EntryCombo1.ItemHeight = 19
        Me.EntryCombo1.Location = New System.Drawing.Point(711, 412)
        Me.EntryCombo1.Margin = New System.Windows.Forms.Padding(2)
        Me.EntryCombo1.MatchEntryTimeout = CType(2000, Long)
        Me.EntryCombo1.MaxDropDownItems = CType(5, Short)
        Me.EntryCombo1.MaxLength = 32767
        Me.EntryCombo1.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.EntryCombo1.Name = ResourceStrings.GetString(-2071511911)
        Me.EntryCombo1.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.EntryCombo1.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.EntryCombo1.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.EntryCombo1.Size = New System.Drawing.Size(105, 20)
        Me.EntryCombo1.TabIndex = 11
        Me.EntryCombo1.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.EntryCombo1.PropBag = resources.GetString(ResourceStrings.GetString(-2071511883))
        '
        'EntryCombo2
        '
        Me.EntryCombo2.AddItemSeparator = ";"c
        Me.EntryCombo2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EntryCombo2.AutoSize = False
        Me.EntryCombo2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EntryCombo2.Caption = ""
        Me.EntryCombo2.CaptionHeight = 19
        Me.EntryCombo2.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.EntryCombo2.ColumnCaptionHeight = 19
        Me.EntryCombo2.ColumnFooterHeight = 19
        Me.EntryCombo2.ColumnWidth = 100
        Me.EntryCombo2.ComboStyle = C1.Win.C1List.ComboStyleEnum.DropdownList
        Me.EntryCombo2.ContentHeight = 16
        Me.EntryCombo2.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.EntryCombo2.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.EntryCombo2.EditorBackColor = System.Drawing.SystemColors.Window
        Me.EntryCombo2.EditorFont = New System.Drawing.Font(ResourceStrings.GetString(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EntryCombo2.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.EntryCombo2.EditorHeight = 16
        Me.EntryCombo2.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586585), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EntryCombo2.Images.Add(CType(resources.GetObject(ResourceStrings.GetString(-2071511863)), System.Drawing.Image))
        Me.EntryCombo2.ItemHeight = 19
        Me.EntryCombo2.Location = New System.Drawing.Point(607, 412)
        Me.EntryCombo2.Margin = New System.Windows.Forms.Padding(2)
        Me.EntryCombo2.MatchEntryTimeout = CType(2000, Long)
        Me.EntryCombo2.MaxDropDownItems = CType(5, Short)
        Me.EntryCombo2.MaxLength = 32767
        Me.EntryCombo2.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.EntryCombo2.Name = ResourceStrings.GetString(-2071511826)
        Me.EntryCombo2.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.EntryCombo2.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.EntryCombo2.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.EntryCombo2.Size = New System.Drawing.Size(105, 20)
        Me.EntryCombo2.TabIndex = 10
        Me.EntryCombo2.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.EntryCombo2.PropBag = resources.GetString(ResourceStrings.GetString(-2071511814))
        '
        'EntryCombo3
        '
        Me.EntryCombo3.AddItemSeparator = ";"c
        Me.EntryCombo3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EntryCombo3.AutoSize = False
        Me.EntryCombo3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EntryCombo3.Caption = ""
        Me.EntryCombo3.CaptionHeight = 19
        Me.EntryCombo3.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.EntryCombo3.ColumnCaptionHeight = 19
        Me.EntryCombo3.ColumnFooterHeight = 19
        Me.EntryCombo3.ColumnWidth = 0
        Me.EntryCombo3.ComboStyle = C1.Win.C1List.ComboStyleEnum.DropdownList
        Me.EntryCombo3.ContentHeight = 16
        Me.EntryCombo3.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.EntryCombo3.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.EntryCombo3.EditorBackColor = System.Drawing.SystemColors.Window
        Me.EntryCombo3.EditorFont = New System.Drawing.Font(ResourceStrings.GetString(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EntryCombo3.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.EntryCombo3.EditorHeight = 16
        Me.EntryCombo3.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586585), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EntryCombo3.Images.Add(CType(resources.GetObject(ResourceStrings.GetString(-2071512034)), System.Drawing.Image))
        Me.EntryCombo3.ItemHeight = 19
        Me.EntryCombo3.Location = New System.Drawing.Point(503, 412)
        Me.EntryCombo3.Margin = New System.Windows.Forms.Padding(2)
        Me.EntryCombo3.MatchEntryTimeout = CType(2000, Long)
        Me.EntryCombo3.MaxDropDownItems = CType(5, Short)
        Me.EntryCombo3.MaxLength = 32767
        Me.EntryCombo3.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.EntryCombo3.Name = ResourceStrings.GetString(-2071512013)
        Me.EntryCombo3.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.EntryCombo3.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.EntryCombo3.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.EntryCombo3.Size = New System.Drawing.Size(105, 20)
        Me.EntryCombo3.TabIndex = 9
        Me.EntryCombo3.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.EntryCombo3.PropBag = resources.GetString(ResourceStrings.GetString(-2071511985))
        '
        'EntryCombo4
        '
        Me.EntryCombo4.AddItemSeparator = ";"c
        Me.EntryCombo4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EntryCombo4.AutoSize = False
        Me.EntryCombo4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EntryCombo4.Caption = ""
        Me.EntryCombo4.CaptionHeight = 19
        Me.EntryCombo4.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.EntryCombo4.ColumnCaptionHeight = 19
        Me.EntryCombo4.ColumnFooterHeight = 19
        Me.EntryCombo4.ColumnWidth = 100
        Me.EntryCombo4.ComboStyle = C1.Win.C1List.ComboStyleEnum.DropdownList
        Me.EntryCombo4.ContentHeight = 16
        Me.EntryCombo4.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.EntryCombo4.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.EntryCombo4.EditorBackColor = System.Drawing.SystemColors.Window
        Me.EntryCombo4.EditorFont = New System.Drawing.Font(ResourceStrings.GetString(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EntryCombo4.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.EntryCombo4.EditorHeight = 16
        Me.EntryCombo4.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586585), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EntryCombo4.Images.Add(CType(resources.GetObject(ResourceStrings.GetString(-2071511965)), System.Drawing.Image))
        Me.EntryCombo4.ItemHeight = 19
        Me.EntryCombo4.Location = New System.Drawing.Point(399, 412)
        Me.EntryCombo4.Margin = New System.Windows.Forms.Padding(2)
        Me.EntryCombo4.MatchEntryTimeout = CType(2000, Long)
        Me.EntryCombo4.MaxDropDownItems = CType(5, Short)
        Me.EntryCombo4.MaxLength = 32767
        Me.EntryCombo4.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.EntryCombo4.Name = ResourceStrings.GetString(-2071511944)
        Me.EntryCombo4.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.EntryCombo4.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.EntryCombo4.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.EntryCombo4.Size = New System.Drawing.Size(105, 20)
        Me.EntryCombo4.TabIndex = 8
        Me.EntryCombo4.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.EntryCombo4.PropBag = resources.GetString(ResourceStrings.GetString(-2071511148))
        '
        'EntryDateEdit3
        '
        Me.EntryDateEdit3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EntryDateEdit3.AutoSize = False
        Me.EntryDateEdit3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EntryDateEdit3.Calendar.ClearText = ResourceStrings.GetString(-2071574289)
        Me.EntryDateEdit3.Calendar.TodayText = ResourceStrings.GetString(-2071574287)
        Me.EntryDateEdit3.DisplayFormat.EmptyAsNull = False
        Me.EntryDateEdit3.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.EntryDateEdit3.DisplayFormat.Inherit = CType(204, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.EntryDateEdit3.EditFormat.EmptyAsNull = False
        Me.EntryDateEdit3.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.EntryDateEdit3.EditFormat.Inherit = CType(200, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.EntryDateEdit3.EmptyAsNull = True
        Me.EntryDateEdit3.ErrorInfo.BeepOnError = True
        Me.EntryDateEdit3.ErrorInfo.ErrorMessage = ResourceStrings.GetString(-2071574522)
        Me.EntryDateEdit3.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586585), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EntryDateEdit3.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.EntryDateEdit3.Location = New System.Drawing.Point(309, 412)
        Me.EntryDateEdit3.MaskInfo.EmptyAsNull = False
        Me.EntryDateEdit3.MaskInfo.Inherit = CType(33, C1.Win.C1Input.MaskInfoInheritFlags)
        Me.EntryDateEdit3.MaskInfo.PromptChar = "-"c
        Me.EntryDateEdit3.Name = ResourceStrings.GetString(-2071511128)
        Me.EntryDateEdit3.Size = New System.Drawing.Size(91, 20)
        Me.EntryDateEdit3.TabIndex = 4
        Me.EntryDateEdit3.Tag = Nothing
        Me.EntryDateEdit3.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.DropDown
        Me.EntryDateEdit3.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.EntryDateEdit3.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'EntryDateEdit4
        '
        Me.EntryDateEdit4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EntryDateEdit4.AutoSize = False
        Me.EntryDateEdit4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EntryDateEdit4.Calendar.ClearText = ResourceStrings.GetString(-2071574289)
        Me.EntryDateEdit4.Calendar.TodayText = ResourceStrings.GetString(-2071574287)
        Me.EntryDateEdit4.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.EntryDateEdit4.DisplayFormat.Inherit = CType(204, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.EntryDateEdit4.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.EntryDateEdit4.EditFormat.Inherit = CType(200, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.EntryDateEdit4.ErrorInfo.BeepOnError = True
        Me.EntryDateEdit4.ErrorInfo.ErrorMessage = ResourceStrings.GetString(-2071574522)
        Me.EntryDateEdit4.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586585), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EntryDateEdit4.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.EntryDateEdit4.Location = New System.Drawing.Point(219, 412)
        Me.EntryDateEdit4.MaskInfo.Inherit = CType(33, C1.Win.C1Input.MaskInfoInheritFlags)
        Me.EntryDateEdit4.MaskInfo.PromptChar = "-"c
        Me.EntryDateEdit4.Name = ResourceStrings.GetString(-2071511097)
        Me.EntryDateEdit4.Size = New System.Drawing.Size(91, 20)
        Me.EntryDateEdit4.TabIndex = 3
        Me.EntryDateEdit4.Tag = Nothing
        Me.EntryDateEdit4.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.DropDown
        Me.EntryDateEdit4.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'EntryTextBox
        '
        Me.EntryTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EntryTextBox.AutoSize = False
        Me.EntryTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EntryTextBox.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586585), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EntryTextBox.Location = New System.Drawing.Point(3, 412)
        Me.EntryTextBox.Margin = New System.Windows.Forms.Padding(0)
        Me.EntryTextBox.MaxLength = 50
        Me.EntryTextBox.Name = ResourceStrings.GetString(-2071511082)
        Me.EntryTextBox.Size = New System.Drawing.Size(217, 20)
        Me.EntryTextBox.TabIndex = 2
        Me.EntryTextBox.Tag = Nothing
        Me.EntryTextBox.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.EntryTextBox.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'BookingGrid
        '
        Me.BookingGrid.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.FixedOnly
        Me.BookingGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BookingGrid.AutoClipboard = True
        Me.BookingGrid.ColumnInfo = resources.GetString(ResourceStrings.GetString(-2071580836))
        Me.BookingGrid.ContextMenuStrip = Me.GridContextMenu
        Me.BookingGrid.ExtendLastCol = True
        Me.BookingGrid.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586703), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BookingGrid.ForeColor = System.Drawing.Color.Black
        Me.BookingGrid.Location = New System.Drawing.Point(2, 8)
        Me.BookingGrid.Name = ResourceStrings.GetString(-2071580811)
        Me.BookingGrid.Rows.Count = 2
        Me.BookingGrid.Rows.DefaultSize = 21
        Me.BookingGrid.Rows.Fixed = 2
        Me.BookingGrid.Rows.MinSize = 25
        Me.BookingGrid.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.BookingGrid.ShowCellLabels = True
        Me.BookingGrid.Size = New System.Drawing.Size(996, 370)
        Me.BookingGrid.StyleInfo = resources.GetString(ResourceStrings.GetString(-2071580807))
        Me.BookingGrid.TabIndex = 5
        '
        'GridContextMenu
        '
        Me.GridContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GridMenuItem1, Me.GridMenuItem2, Me.GridMenuItem3, Me.GridSeparator1, Me.GridMenuItem4, Me.GridSeparator2, Me.GridMenuItem5})
        Me.GridContextMenu.Name = ResourceStrings.GetString(-2071581037)
        Me.GridContextMenu.Size = New System.Drawing.Size(187, 126)
        '
        'GridMenuItem1
        '
        Me.GridMenuItem1.Name = ResourceStrings.GetString(-2071511065)
        Me.GridMenuItem1.Size = New System.Drawing.Size(186, 22)
        Me.GridMenuItem1.Text = ResourceStrings.GetString(-2071511052)
        '
        'GridMenuItem2
        '
        Me.GridMenuItem2.Name = ResourceStrings.GetString(-2071511293)
        Me.GridMenuItem2.Size = New System.Drawing.Size(186, 22)
        Me.GridMenuItem2.Text = ResourceStrings.GetString(-2071511268)
        '
        'GridMenuItem3
        '
        Me.GridMenuItem3.Name = ResourceStrings.GetString(-2071511241)
        Me.GridMenuItem3.Size = New System.Drawing.Size(186, 22)
        Me.GridMenuItem3.Text = ResourceStrings.GetString(-2071511231)
        '
        'GridSeparator1
        '
        Me.GridSeparator1.Name = ResourceStrings.GetString(-2071582501)
        Me.GridSeparator1.Size = New System.Drawing.Size(183, 6)
        '
        'GridMenuItem4
        '
        Me.GridMenuItem4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GridSubMenuItem1, Me.GridSubMenuItem2, Me.GridSubMenuItem3, Me.GridSubMenuItem4, Me.GridSubMenuItem5, Me.GridSubMenuItem6, Me.GridSubMenuItem7, Me.GridSubMenuItem8, Me.GridSubMenuItem9, Me.GridSubMenuItem10})
        Me.GridMenuItem4.Name = ResourceStrings.GetString(-2071511203)
        Me.GridMenuItem4.Size = New System.Drawing.Size(186, 22)
        Me.GridMenuItem4.Text = ResourceStrings.GetString(-2071511177)
        '
        'GridSubMenuItem1
        '
        Me.GridSubMenuItem1.Name = ResourceStrings.GetString(-2071511409)
        Me.GridSubMenuItem1.Size = New System.Drawing.Size(149, 22)
        Me.GridSubMenuItem1.Text = ResourceStrings.GetString(-2071511399)
        '
        'GridSubMenuItem2
        '
        Me.GridSubMenuItem2.Name = ResourceStrings.GetString(-2071511373)
        Me.GridSubMenuItem2.Size = New System.Drawing.Size(149, 22)
        Me.GridSubMenuItem2.Text = ResourceStrings.GetString(-2071511360)
        '
        'GridSubMenuItem3
        '
        Me.GridSubMenuItem3.Name = ResourceStrings.GetString(-2071511338)
        Me.GridSubMenuItem3.Size = New System.Drawing.Size(149, 22)
        Me.GridSubMenuItem3.Text = ResourceStrings.GetString(-2071511322)
        '
        'GridSubMenuItem4
        '
        Me.GridSubMenuItem4.Name = ResourceStrings.GetString(-2071511316)
        Me.GridSubMenuItem4.Size = New System.Drawing.Size(149, 22)
        Me.GridSubMenuItem4.Text = ResourceStrings.GetString(-2071511304)
        '
        'GridSubMenuItem5
        '
        Me.GridSubMenuItem5.Name = ResourceStrings.GetString(-2071511538)
        Me.GridSubMenuItem5.Size = New System.Drawing.Size(149, 22)
        Me.GridSubMenuItem5.Text = ResourceStrings.GetString(-2071511513)
        '
        'GridSubMenuItem6
        '
        Me.GridSubMenuItem6.Name = ResourceStrings.GetString(-2071569321)
        Me.GridSubMenuItem6.Size = New System.Drawing.Size(149, 22)
        Me.GridSubMenuItem6.Text = ResourceStrings.GetString(-2071511507)
        '
        'GridSubMenuItem7
        '
        Me.GridSubMenuItem7.Name = ResourceStrings.GetString(-2071568442)
        Me.GridSubMenuItem7.Size = New System.Drawing.Size(149, 22)
        Me.GridSubMenuItem7.Text = ResourceStrings.GetString(-2071511501)
        '
        'GridSubMenuItem8
        '
        Me.GridSubMenuItem8.Name = ResourceStrings.GetString(-2071568507)
        Me.GridSubMenuItem8.Size = New System.Drawing.Size(149, 22)
        Me.GridSubMenuItem8.Text = ResourceStrings.GetString(-2071511495)
        '
        'GridSubMenuItem9
        '
        Me.GridSubMenuItem9.Name = ResourceStrings.GetString(-2071511473)
        Me.GridSubMenuItem9.Size = New System.Drawing.Size(149, 22)
        Me.GridSubMenuItem9.Text = ResourceStrings.GetString(-2071511450)
        '
        'GridSubMenuItem10
        '
        Me.GridSubMenuItem10.Name = ResourceStrings.GetString(-2071511444)
        Me.GridSubMenuItem10.Size = New System.Drawing.Size(149, 22)
        Me.GridSubMenuItem10.Text = ResourceStrings.GetString(-2071514749)
        '
        'GridSeparator2
        '
        Me.GridSeparator2.Name = ResourceStrings.GetString(-2071582652)
        Me.GridSeparator2.Size = New System.Drawing.Size(183, 6)
        '
        'GridMenuItem5
        '
        Me.GridMenuItem5.Name = ResourceStrings.GetString(-2071514743)
        Me.GridMenuItem5.Size = New System.Drawing.Size(186, 22)
        Me.GridMenuItem5.Text = ResourceStrings.GetString(-2071514690)
        '
        'IconImageList
        '
        Me.IconImageList.ImageStream = CType(resources.GetObject(ResourceStrings.GetString(-2071576365)), System.Windows.Forms.ImageListStreamer)
        Me.IconImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.IconImageList.Images.SetKeyName(0, ResourceStrings.GetString(-2071514671))
        Me.IconImageList.Images.SetKeyName(1, ResourceStrings.GetString(-2071514648))
        Me.IconImageList.Images.SetKeyName(2, ResourceStrings.GetString(-2071514870))
        Me.IconImageList.Images.SetKeyName(3, ResourceStrings.GetString(-2071576330))
        Me.IconImageList.Images.SetKeyName(4, ResourceStrings.GetString(-2071514837))
        Me.IconImageList.Images.SetKeyName(5, ResourceStrings.GetString(-2071514816))
        Me.IconImageList.Images.SetKeyName(6, ResourceStrings.GetString(-2071514792))
        Me.IconImageList.Images.SetKeyName(7, ResourceStrings.GetString(-2071514997))
        Me.IconImageList.Images.SetKeyName(8, ResourceStrings.GetString(-2071514976))
        Me.IconImageList.Images.SetKeyName(9, ResourceStrings.GetString(-2071514942))
        '
        'MarkerLabel
        '
        Me.MarkerLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MarkerLabel.Location = New System.Drawing.Point(999, 73)
        Me.MarkerLabel.Name = ResourceStrings.GetString(-2071580011)
        Me.MarkerLabel.Size = New System.Drawing.Size(20, 26)
        Me.MarkerLabel.TabIndex = 100
        Me.MarkerLabel.Visible = False
        '
        'HiddenComboBox1
        '
        Me.HiddenComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.HiddenComboBox1.FormattingEnabled = True
        Me.HiddenComboBox1.Location = New System.Drawing.Point(0, 36)
        Me.HiddenComboBox1.Name = ResourceStrings.GetString(-2071514918)
        Me.HiddenComboBox1.Size = New System.Drawing.Size(21, 23)
        Me.HiddenComboBox1.TabIndex = 28
        Me.HiddenComboBox1.Visible = False
        '
        'HiddenComboBox2
        '
        Me.HiddenComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.HiddenComboBox2.FormattingEnabled = True
        Me.HiddenComboBox2.Location = New System.Drawing.Point(21, 37)
        Me.HiddenComboBox2.Name = ResourceStrings.GetString(-2071514899)
        Me.HiddenComboBox2.Size = New System.Drawing.Size(24, 23)
        Me.HiddenComboBox2.TabIndex = 29
        Me.HiddenComboBox2.Visible = False
        '
        'SelectionLabel2
        '
        Me.SelectionLabel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SelectionLabel2.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectionLabel2.ForeColor = System.Drawing.Color.Black
        Me.SelectionLabel2.Location = New System.Drawing.Point(541, 48)
        Me.SelectionLabel2.Name = ResourceStrings.GetString(-2071514896)
        Me.SelectionLabel2.Size = New System.Drawing.Size(114, 22)
        Me.SelectionLabel2.TabIndex = 220
        Me.SelectionLabel2.Text = ResourceStrings.GetString(-2071561601)
        Me.SelectionLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SelectionComboBox2
        '
        Me.SelectionComboBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.SelectionComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SelectionComboBox2.DropDownWidth = 500
        Me.SelectionComboBox2.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectionComboBox2.FormattingEnabled = True
        Me.SelectionComboBox2.Location = New System.Drawing.Point(661, 45)
        Me.SelectionComboBox2.Name = ResourceStrings.GetString(-2071562988)
        Me.SelectionComboBox2.Size = New System.Drawing.Size(344, 23)
        Me.SelectionComboBox2.TabIndex = 15
        '
        'PrinterDialog
        '
        Me.PrinterDialog.Document = Me.DocumentToPrint
        Me.PrinterDialog.UseEXDialog = True
        '
        'PageSetup
        '
        Me.PageSetup.Document = Me.DocumentToPrint
        '
        'HiddenComboBox3
        '
        Me.HiddenComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.HiddenComboBox3.FormattingEnabled = True
        Me.HiddenComboBox3.Location = New System.Drawing.Point(999, 36)
        Me.HiddenComboBox3.Name = ResourceStrings.GetString(-2071563751)
        Me.HiddenComboBox3.Size = New System.Drawing.Size(20, 23)
        Me.HiddenComboBox3.TabIndex = 30
        Me.HiddenComboBox3.Visible = False
        '
        'lbTitle
        '
        Me.lbTitle.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTitle.ForeColor = System.Drawing.Color.Black
        Me.lbTitle.Location = New System.Drawing.Point(15, 179)
        Me.lbTitle.Name = "lbTitle"
        Me.lbTitle.Size = New System.Drawing.Size(77, 22)
        Me.lbTitle.TabIndex = 221
        Me.lbTitle.Text = ResourceStrings.GetString(-2071584051)
        Me.lbTitle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SubjectBox
        '
        Me.SubjectBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SubjectBox.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SubjectBox.Location = New System.Drawing.Point(98, 178)
        Me.SubjectBox.Name = "SubjectBox"
        Me.SubjectBox.Size = New System.Drawing.Size(757, 23)
        Me.SubjectBox.TabIndex = 5
        '
        'txtCode
        '
        Me.txtCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCode.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586585), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCode.Location = New System.Drawing.Point(861, 178)
        Me.txtCode.Name = "txtCode"
        Me.txtCode.Size = New System.Drawing.Size(144, 23)
        Me.txtCode.TabIndex = 7
        '
        'NotesTextBox
        '
        Me.NotesTextBox.Location = New System.Drawing.Point(335, 454)
        Me.NotesTextBox.Name = "NotesTextBox"
        Me.NotesTextBox.Size = New System.Drawing.Size(657, 23)
        Me.NotesTextBox.TabIndex = 40
        '
        'BookingForm
        '
        Me.FormSizer.SetAutoResize(Me, True)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.ClientSize = New System.Drawing.Size(1019, 728)
        Me.Controls.Add(Me.MainToolStrip)
        Me.Controls.Add(Me.PeriodGroupBox)
        Me.Controls.Add(Me.HiddenComboBox3)
        Me.Controls.Add(Me.SelectionComboBox2)
        Me.Controls.Add(Me.HiddenComboBox2)
        Me.Controls.Add(Me.HiddenComboBox1)
        Me.Controls.Add(Me.SelectionLabel2)
        Me.Controls.Add(Me.MarkerLabel)
        Me.Controls.Add(Me.MainTabControl)
        Me.Controls.Add(Me.SummaryGroupBox)
        Me.Controls.Add(Me.ViewGroupBox)
        Me.Controls.Add(Me.StyleGroupBox2)
        Me.Controls.Add(Me.StyleGroupBox1)
        Me.Controls.Add(Me.SelectionComboBox1)
        Me.Controls.Add(Me.SelectionLabel1)
        Me.Controls.Add(Me.lbTitle)
        Me.Controls.Add(Me.SubjectBox)
        Me.Controls.Add(Me.txtCode)
        Me.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586703), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject(ResourceStrings.GetString(-2071586092)), System.Drawing.Icon)
        Me.Name = ResourceStrings.GetString(-2071515124)
        Me.Text = ResourceStrings.GetString(-2071532494)
        Me.MainToolStrip.ResumeLayout(False)
        Me.MainToolStrip.PerformLayout()
        Me.PeriodGroupBox.ResumeLayout(False)
        Me.PeriodGroupBox.PerformLayout()
        CType(Me.StartDateEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StartTimeEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EndDateEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EndTimeEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FormSizer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StyleGroupBox1.ResumeLayout(False)
        Me.StyleGroupBox1.PerformLayout()
        CType(Me.StylePictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StyleGroupBox2.ResumeLayout(False)
        CType(Me.StylePictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ViewGroupBox.ResumeLayout(False)
        Me.ViewGroupBox.PerformLayout()
        Me.SummaryGroupBox.ResumeLayout(False)
        Me.MainTabControl.ResumeLayout(False)
        Me.TextTabPage.ResumeLayout(False)
        Me.NoticePanel.ResumeLayout(False)
        Me.EditorContextMenu.ResumeLayout(False)
        Me.GridTabPage.ResumeLayout(False)
        CType(Me.CaptionLabel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CaptionLabel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CaptionLabel3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CaptionLabel4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CaptionLabel5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CaptionLabel6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CaptionLabel7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CaptionLabel8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CaptionLabel9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EntryDateEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EntryDateEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EntryCombo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EntryCombo2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EntryCombo3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EntryCombo4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EntryDateEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EntryDateEdit4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EntryTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BookingGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GridContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
