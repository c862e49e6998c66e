Partial NotInheritable Class MainForm3
    Inherits System.Windows.Forms.Form

    Friend WithEvents DropDate As Dbi.WinControl.DropDate.dbiDropDate
    Friend WithEvents PictureBoxHeader As System.Windows.Forms.PictureBox
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents CategoryComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxTwo As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxThree As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBoxTwo As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxThree As System.Windows.Forms.PictureBox
    Friend WithEvents LabelOne As System.Windows.Forms.Label
    Friend WithEvents LabelTwo As System.Windows.Forms.Label
    Friend WithEvents LabelThree As System.Windows.Forms.Label
    Friend WithEvents txtAdditional1 As C1.Win.C1Input.C1TextBox
    Friend WithEvents LabelFour As System.Windows.Forms.Label
    Friend WithEvents LabelFive As System.Windows.Forms.Label
    Friend WithEvents TextBoxTwo As C1.Win.C1Input.C1TextBox
    Friend WithEvents TextBoxThree As C1.Win.C1Input.C1TextBox
    Friend WithEvents NotesBox As System.Windows.Forms.RichTextBox
    Friend WithEvents LabelSix As System.Windows.Forms.Label
    Friend WithEvents LabelSeven As System.Windows.Forms.Label
    Friend WithEvents LabelEight As System.Windows.Forms.Label
    Friend WithEvents ComboBoxFour As System.Windows.Forms.ComboBox
    Friend WithEvents Panel As System.Windows.Forms.Panel
    Friend WithEvents StatusLabel As C1.Win.C1Input.C1Label
    Friend WithEvents ToolStripButtonOne As System.Windows.Forms.ToolStripButton
    Friend WithEvents SplitButton As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents MenuItemOne As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemTwo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButtonTwo As System.Windows.Forms.ToolStripButton
    Friend WithEvents LabelNine As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuItemThree As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SeparatorOne As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItemFour As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemFive As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSix As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSeven As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SeparatorTwo As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItemEight As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemNine As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemTen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemEleven As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemTwelve As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemThirteen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemFourteen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemFifteen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SeparatorThree As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FontDialog As System.Windows.Forms.FontDialog
    Friend WithEvents ColorDialog As System.Windows.Forms.ColorDialog
    Friend WithEvents PrintDialog As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintDocument As System.Drawing.Printing.PrintDocument
    Friend WithEvents txtDate1 As C1.Win.C1Input.C1TextBox
    Friend WithEvents txtDate3 As C1.Win.C1Input.C1TextBox
    Friend WithEvents txtDate2 As C1.Win.C1Input.C1TextBox
    Friend WithEvents LabelTen As System.Windows.Forms.Label
    Friend WithEvents LabelEleven As System.Windows.Forms.Label
    Friend WithEvents LabelTwelve As System.Windows.Forms.Label
    Friend WithEvents LabelThirteen As System.Windows.Forms.Label
    Friend WithEvents TextBoxSeven As C1.Win.C1Input.C1TextBox
    Friend WithEvents TextBoxEight As C1.Win.C1Input.C1TextBox
    Friend WithEvents ComboBoxFive As System.Windows.Forms.ComboBox
    Friend WithEvents lblAdditional1Legacy As System.Windows.Forms.Label
    Friend WithEvents TextBoxNine As C1.Win.C1Input.C1TextBox
    Friend WithEvents LabelFifteen As System.Windows.Forms.Label
    Friend WithEvents LabelSixteen As System.Windows.Forms.Label
    Friend WithEvents TextBoxTen As C1.Win.C1Input.C1TextBox
    Friend WithEvents myc1RichZgl01ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents BtnReloj As System.Windows.Forms.ToolStripButton
    Friend WithEvents PasswordButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents HolderRadio As System.Windows.Forms.RadioButton
    Friend WithEvents SubstituteRadio As System.Windows.Forms.RadioButton
    Friend WithEvents AllLeaveCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents AllLeaveTypeBox As System.Windows.Forms.ComboBox
    Friend WithEvents GradeBox As C1.Win.C1Input.C1TextBox
    Friend WithEvents DetailBox1 As C1.Win.C1Input.C1TextBox
    Friend WithEvents DetailBox2 As C1.Win.C1Input.C1TextBox
    Friend WithEvents DetailBox3 As C1.Win.C1Input.C1TextBox
    Friend WithEvents DetailBox4 As C1.Win.C1Input.C1TextBox
    Friend WithEvents DetailBox5 As C1.Win.C1Input.C1TextBox
    Friend WithEvents DetailBox6 As C1.Win.C1Input.C1TextBox
    Friend WithEvents DetailBox7 As C1.Win.C1Input.C1TextBox
    Friend WithEvents DetailBox8 As C1.Win.C1Input.C1TextBox
    Friend WithEvents DetailBox9 As C1.Win.C1Input.C1TextBox
    Friend WithEvents DetailBox10 As C1.Win.C1Input.C1TextBox
    Friend WithEvents DetailBox11 As C1.Win.C1Input.C1TextBox
    Friend WithEvents DetailBox12 As C1.Win.C1Input.C1TextBox
    Friend WithEvents DetailBox13 As C1.Win.C1Input.C1TextBox
    Friend WithEvents DetailBox14 As C1.Win.C1Input.C1TextBox
    Friend WithEvents DetailBox15 As C1.Win.C1Input.C1TextBox
    Friend WithEvents DetailBox16 As C1.Win.C1Input.C1TextBox
    Friend WithEvents ExercisesBox As C1.Win.C1Input.C1TextBox
    Friend WithEvents AddressBox As C1.Win.C1Input.C1TextBox
    Friend WithEvents ReasonBox As C1.Win.C1Input.C1TextBox
    Friend WithEvents txtDataScadenza As Dbi.WinControl.DropDate.dbiDropDate
    Friend WithEvents txtDataEvasione As Dbi.WinControl.DropDate.dbiDropDate
    Friend WithEvents HolderNameList As System.Windows.Forms.ListBox
    Friend WithEvents HolderReasonList As System.Windows.Forms.ListBox
    Friend WithEvents DataFieldOne As System.Windows.Forms.Label
    Friend WithEvents DataFieldTwo As System.Windows.Forms.Label
    Friend WithEvents DataFieldThree As System.Windows.Forms.Label
    Friend WithEvents DataFieldFour As System.Windows.Forms.Label
    Friend WithEvents DataFieldFive As System.Windows.Forms.Label
    Friend WithEvents DataFieldSix As System.Windows.Forms.Label
    Friend WithEvents DataFieldSeven As System.Windows.Forms.Label
    Friend WithEvents DataFieldEight As System.Windows.Forms.Label
    Friend WithEvents DataFieldNine As System.Windows.Forms.Label
    Friend WithEvents DataFieldTen As System.Windows.Forms.Label
    Friend WithEvents DataFieldEleven As System.Windows.Forms.Label
    Friend WithEvents DataFieldTwelve As System.Windows.Forms.Label
    Friend WithEvents DataFieldThirteen As System.Windows.Forms.Label
    Friend WithEvents DataFieldFourteen As System.Windows.Forms.Label
    Friend WithEvents DataFieldFifteen As System.Windows.Forms.Label
    Friend WithEvents DataFieldSixteen As System.Windows.Forms.Label
    Friend WithEvents LastNameBox2 As C1.Win.C1Input.C1TextBox
    Friend WithEvents FirstNameBox2 As C1.Win.C1Input.C1TextBox
    Friend WithEvents PercentageBox2 As C1.Win.C1Input.C1TextBox
    Friend WithEvents SecondDetailBox1 As C1.Win.C1Input.C1TextBox
    Friend WithEvents SecondDetailBox2 As C1.Win.C1Input.C1TextBox
    Friend WithEvents SecondDetailBox3 As C1.Win.C1Input.C1TextBox
    Friend WithEvents SecondDetailBox4 As C1.Win.C1Input.C1TextBox
    Friend WithEvents SecondDetailBox5 As C1.Win.C1Input.C1TextBox
    Friend WithEvents SecondDetailBox6 As C1.Win.C1Input.C1TextBox
    Friend WithEvents SecondDetailBox7 As C1.Win.C1Input.C1TextBox
    Friend WithEvents SecondDetailBox8 As C1.Win.C1Input.C1TextBox
    Friend WithEvents NotesBox2 As System.Windows.Forms.RichTextBox
    Friend WithEvents SubstituteNameList As System.Windows.Forms.ListBox
    Friend WithEvents SubstituteReasonList As System.Windows.Forms.ListBox
    Friend WithEvents CommandPanel As System.Windows.Forms.Panel
    Friend WithEvents HistoryPanel As System.Windows.Forms.Panel
    Friend WithEvents iptxtFileHistory As C1.Win.C1Input.C1TextBox
    Friend WithEvents txtAnnotazioneEntrata As C1.Win.C1Input.C1TextBox
    Friend WithEvents txtProgrpec As C1.Win.C1Input.C1TextBox
    Friend WithEvents txtMezzo As C1.Win.C1Input.C1TextBox
    Friend WithEvents txtinoltrada As C1.Win.C1Input.C1TextBox
    Friend WithEvents cmbCategoriaEntrata As System.Windows.Forms.ComboBox
    Friend WithEvents cmbTiposaeEntrata As System.Windows.Forms.ComboBox
    Friend WithEvents cmbclassificazioneEntrata As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDestinataUscita As System.Windows.Forms.ComboBox
    Friend WithEvents lblMittenteUscita As System.Windows.Forms.Label
    Friend WithEvents txtAnnotazioneUscita As C1.Win.C1Input.C1TextBox
    Friend WithEvents cmbCategoriaUscita As System.Windows.Forms.ComboBox
    Friend WithEvents cmbTiposaeUscita As System.Windows.Forms.ComboBox
    Friend WithEvents cmbclassificazioneUscita As System.Windows.Forms.ComboBox
    Friend WithEvents CmbmezzoUscita As System.Windows.Forms.ComboBox
    Friend WithEvents txtcitazionepaginaUscita As C1.Win.C1Input.C1TextBox
    Friend WithEvents txtprognumUscita As C1.Win.C1Input.C1TextBox
    Friend WithEvents txtprognumcateUscita As C1.Win.C1Input.C1TextBox
    Friend WithEvents C1FlexGrid1 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents CmbNombre As System.Windows.Forms.ComboBox
    Friend WithEvents btnNuevoNombre As System.Windows.Forms.Button
    Friend WithEvents BtnNext As System.Windows.Forms.Button
    Friend WithEvents BtnEditar As System.Windows.Forms.Button
    Friend WithEvents BtnBuscaCita As System.Windows.Forms.Button
    Friend WithEvents btnImpTelDireccion As System.Windows.Forms.Button
    Friend WithEvents rdnombretelefono As System.Windows.Forms.RadioButton
    Friend WithEvents rddireccion As System.Windows.Forms.RadioButton
    Friend WithEvents chtelf As System.Windows.Forms.CheckBox
    Friend WithEvents txtemail1 As C1.Win.C1Input.C1TextBox
    Friend WithEvents txtCorreo As C1.Win.C1Input.C1TextBox
    Friend WithEvents txtPersona As C1.Win.C1Input.C1TextBox
    Friend WithEvents ClockLabel As System.Windows.Forms.Label
    Friend WithEvents PrintForm1 As Microsoft.VisualBasic.PowerPacks.Printing.PrintForm
    Friend WithEvents C1Sizer1 As C1.Win.C1Sizer.C1Sizer
    Friend WithEvents FileNameComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents FileIdComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents FileNameComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents FileIdComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents OpenFileButton1 As System.Windows.Forms.Button
    Friend WithEvents DeleteFileButton1 As System.Windows.Forms.Button
    Friend WithEvents OpenFileButton2 As System.Windows.Forms.Button
    Friend WithEvents DeleteFileButton2 As System.Windows.Forms.Button
    Friend WithEvents AddFileButton1 As System.Windows.Forms.Button
    Friend WithEvents AddFileButton2 As System.Windows.Forms.Button
    Friend WithEvents BtnAnadir As System.Windows.Forms.Button
    Friend WithEvents BtnImprimirListado As System.Windows.Forms.Button
    Friend WithEvents BtnImprimirInforme As System.Windows.Forms.Button
    Friend WithEvents DeleteButton As System.Windows.Forms.ToolStripButton

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm3))
        Me.DropDate = New Dbi.WinControl.DropDate.dbiDropDate()
        Me.PictureBoxHeader = New System.Windows.Forms.PictureBox()
        Me.ImageList = New System.Windows.Forms.ImageList(Me._components)
        Me.CategoryComboBox = New System.Windows.Forms.ComboBox()
        Me.ComboBoxTwo = New System.Windows.Forms.ComboBox()
        Me.ComboBoxThree = New System.Windows.Forms.ComboBox()
        Me.PictureBoxTwo = New System.Windows.Forms.PictureBox()
        Me.PictureBoxThree = New System.Windows.Forms.PictureBox()
        Me.LabelOne = New System.Windows.Forms.Label()
        Me.LabelTwo = New System.Windows.Forms.Label()
        Me.LabelThree = New System.Windows.Forms.Label()
        Me.txtAdditional1 = New C1.Win.C1Input.C1TextBox()
        Me.LabelFour = New System.Windows.Forms.Label()
        Me.LabelFive = New System.Windows.Forms.Label()
        Me.TextBoxTwo = New C1.Win.C1Input.C1TextBox()
        Me.TextBoxThree = New C1.Win.C1Input.C1TextBox()
        Me.NotesBox = New System.Windows.Forms.RichTextBox()
        Me.LabelSix = New System.Windows.Forms.Label()
        Me.LabelSeven = New System.Windows.Forms.Label()
        Me.LabelEight = New System.Windows.Forms.Label()
        Me.ComboBoxFour = New System.Windows.Forms.ComboBox()
        Me.Panel = New System.Windows.Forms.Panel()
        Me.StatusLabel = New C1.Win.C1Input.C1Label()
        Me.ToolStripButtonOne = New System.Windows.Forms.ToolStripButton()
        Me.SplitButton = New System.Windows.Forms.ToolStripSplitButton()
        Me.MenuItemOne = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemTwo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButtonTwo = New System.Windows.Forms.ToolStripButton()
        Me.LabelNine = New System.Windows.Forms.Label()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.ContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.MenuItemThree = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeparatorOne = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItemFour = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemFive = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSix = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSeven = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeparatorTwo = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItemEight = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemNine = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemTen = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemEleven = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemTwelve = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemThirteen = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemFourteen = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemFifteen = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeparatorThree = New System.Windows.Forms.ToolStripSeparator()
        Me.FontDialog = New System.Windows.Forms.FontDialog()
        Me.ColorDialog = New System.Windows.Forms.ColorDialog()
        Me.PrintDialog = New System.Windows.Forms.PrintDialog()
        Me.PrintDocument = New System.Drawing.Printing.PrintDocument()
        Me.txtDate1 = New C1.Win.C1Input.C1TextBox()
        Me.txtDate3 = New C1.Win.C1Input.C1TextBox()
        Me.txtDate2 = New C1.Win.C1Input.C1TextBox()
        Me.LabelTen = New System.Windows.Forms.Label()
        Me.LabelEleven = New System.Windows.Forms.Label()
        Me.LabelTwelve = New System.Windows.Forms.Label()
        Me.LabelThirteen = New System.Windows.Forms.Label()
        Me.TextBoxSeven = New C1.Win.C1Input.C1TextBox()
        Me.TextBoxEight = New C1.Win.C1Input.C1TextBox()
        Me.ComboBoxFive = New System.Windows.Forms.ComboBox()
        Me.lblAdditional1Legacy = New System.Windows.Forms.Label()
        Me.TextBoxNine = New C1.Win.C1Input.C1TextBox()
        Me.LabelFifteen = New System.Windows.Forms.Label()
        Me.LabelSixteen = New System.Windows.Forms.Label()
        Me.TextBoxTen = New C1.Win.C1Input.C1TextBox()
        Me.myc1RichZgl01ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.BtnReloj = New System.Windows.Forms.ToolStripButton()
        Me.PasswordButton = New System.Windows.Forms.ToolStripButton()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.HolderRadio = New System.Windows.Forms.RadioButton()
        Me.SubstituteRadio = New System.Windows.Forms.RadioButton()
        Me.AllLeaveCheckBox = New System.Windows.Forms.CheckBox()
        Me.AllLeaveTypeBox = New System.Windows.Forms.ComboBox()
        Me.GradeBox = New C1.Win.C1Input.C1TextBox()
        Me.DetailBox1 = New C1.Win.C1Input.C1TextBox()
        Me.DetailBox2 = New C1.Win.C1Input.C1TextBox()
        Me.DetailBox3 = New C1.Win.C1Input.C1TextBox()
        Me.DetailBox4 = New C1.Win.C1Input.C1TextBox()
        Me.DetailBox5 = New C1.Win.C1Input.C1TextBox()
        Me.DetailBox6 = New C1.Win.C1Input.C1TextBox()
        Me.DetailBox7 = New C1.Win.C1Input.C1TextBox()
        Me.DetailBox8 = New C1.Win.C1Input.C1TextBox()
        Me.DetailBox9 = New C1.Win.C1Input.C1TextBox()
        Me.DetailBox10 = New C1.Win.C1Input.C1TextBox()
        Me.DetailBox11 = New C1.Win.C1Input.C1TextBox()
        Me.DetailBox12 = New C1.Win.C1Input.C1TextBox()
        Me.DetailBox13 = New C1.Win.C1Input.C1TextBox()
        Me.DetailBox14 = New C1.Win.C1Input.C1TextBox()
        Me.DetailBox15 = New C1.Win.C1Input.C1TextBox()
        Me.DetailBox16 = New C1.Win.C1Input.C1TextBox()
        Me.ExercisesBox = New C1.Win.C1Input.C1TextBox()
        Me.AddressBox = New C1.Win.C1Input.C1TextBox()
        Me.ReasonBox = New C1.Win.C1Input.C1TextBox()
        Me.txtDataScadenza = New Dbi.WinControl.DropDate.dbiDropDate()
        Me.txtDataEvasione = New Dbi.WinControl.DropDate.dbiDropDate()
        Me.HolderNameList = New System.Windows.Forms.ListBox()
        Me.HolderReasonList = New System.Windows.Forms.ListBox()
        Me.DataFieldOne = New System.Windows.Forms.Label()
        Me.DataFieldTwo = New System.Windows.Forms.Label()
        Me.DataFieldThree = New System.Windows.Forms.Label()
        Me.DataFieldFour = New System.Windows.Forms.Label()
        Me.DataFieldFive = New System.Windows.Forms.Label()
        Me.DataFieldSix = New System.Windows.Forms.Label()
        Me.DataFieldSeven = New System.Windows.Forms.Label()
        Me.DataFieldEight = New System.Windows.Forms.Label()
        Me.DataFieldNine = New System.Windows.Forms.Label()
        Me.DataFieldTen = New System.Windows.Forms.Label()
        Me.DataFieldEleven = New System.Windows.Forms.Label()
        Me.DataFieldTwelve = New System.Windows.Forms.Label()
        Me.DataFieldThirteen = New System.Windows.Forms.Label()
        Me.DataFieldFourteen = New System.Windows.Forms.Label()
        Me.DataFieldFifteen = New System.Windows.Forms.Label()
        Me.DataFieldSixteen = New System.Windows.Forms.Label()
        Me.LastNameBox2 = New C1.Win.C1Input.C1TextBox()
        Me.FirstNameBox2 = New C1.Win.C1Input.C1TextBox()
        Me.PercentageBox2 = New C1.Win.C1Input.C1TextBox()
        Me.SecondDetailBox1 = New C1.Win.C1Input.C1TextBox()
        Me.SecondDetailBox2 = New C1.Win.C1Input.C1TextBox()
        Me.SecondDetailBox3 = New C1.Win.C1Input.C1TextBox()
        Me.SecondDetailBox4 = New C1.Win.C1Input.C1TextBox()
        Me.SecondDetailBox5 = New C1.Win.C1Input.C1TextBox()
        Me.SecondDetailBox6 = New C1.Win.C1Input.C1TextBox()
        Me.SecondDetailBox7 = New C1.Win.C1Input.C1TextBox()
        Me.SecondDetailBox8 = New C1.Win.C1Input.C1TextBox()
        Me.NotesBox2 = New System.Windows.Forms.RichTextBox()
        Me.SubstituteNameList = New System.Windows.Forms.ListBox()
        Me.SubstituteReasonList = New System.Windows.Forms.ListBox()
        Me.CommandPanel = New System.Windows.Forms.Panel()
        Me.HistoryPanel = New System.Windows.Forms.Panel()
        Me.iptxtFileHistory = New C1.Win.C1Input.C1TextBox()
        Me.txtAnnotazioneEntrata = New C1.Win.C1Input.C1TextBox()
        Me.txtProgrpec = New C1.Win.C1Input.C1TextBox()
        Me.txtMezzo = New C1.Win.C1Input.C1TextBox()
        Me.txtinoltrada = New C1.Win.C1Input.C1TextBox()
        Me.cmbCategoriaEntrata = New System.Windows.Forms.ComboBox()
        Me.cmbTiposaeEntrata = New System.Windows.Forms.ComboBox()
        Me.cmbclassificazioneEntrata = New System.Windows.Forms.ComboBox()
        Me.cmbDestinataUscita = New System.Windows.Forms.ComboBox()
        Me.lblMittenteUscita = New System.Windows.Forms.Label()
        Me.txtAnnotazioneUscita = New C1.Win.C1Input.C1TextBox()
        Me.cmbCategoriaUscita = New System.Windows.Forms.ComboBox()
        Me.cmbTiposaeUscita = New System.Windows.Forms.ComboBox()
        Me.cmbclassificazioneUscita = New System.Windows.Forms.ComboBox()
        Me.CmbmezzoUscita = New System.Windows.Forms.ComboBox()
        Me.txtcitazionepaginaUscita = New C1.Win.C1Input.C1TextBox()
        Me.txtprognumUscita = New C1.Win.C1Input.C1TextBox()
        Me.txtprognumcateUscita = New C1.Win.C1Input.C1TextBox()
        Me.C1FlexGrid1 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.CmbNombre = New System.Windows.Forms.ComboBox()
        Me.btnNuevoNombre = New System.Windows.Forms.Button()
        Me.BtnNext = New System.Windows.Forms.Button()
        Me.BtnEditar = New System.Windows.Forms.Button()
        Me.BtnBuscaCita = New System.Windows.Forms.Button()
        Me.btnImpTelDireccion = New System.Windows.Forms.Button()
        Me.rdnombretelefono = New System.Windows.Forms.RadioButton()
        Me.rddireccion = New System.Windows.Forms.RadioButton()
        Me.chtelf = New System.Windows.Forms.CheckBox()
        Me.txtemail1 = New C1.Win.C1Input.C1TextBox()
        Me.txtCorreo = New C1.Win.C1Input.C1TextBox()
        Me.txtPersona = New C1.Win.C1Input.C1TextBox()
        Me.ClockLabel = New System.Windows.Forms.Label()
        Me.PrintForm1 = New Microsoft.VisualBasic.PowerPacks.Printing.PrintForm()
        Me.C1Sizer1 = New C1.Win.C1Sizer.C1Sizer()
        Me.FileNameComboBox1 = New System.Windows.Forms.ComboBox()
        Me.FileIdComboBox1 = New System.Windows.Forms.ComboBox()
        Me.FileNameComboBox2 = New System.Windows.Forms.ComboBox()
        Me.FileIdComboBox2 = New System.Windows.Forms.ComboBox()
        Me.OpenFileButton1 = New System.Windows.Forms.Button()
        Me.DeleteFileButton1 = New System.Windows.Forms.Button()
        Me.OpenFileButton2 = New System.Windows.Forms.Button()
        Me.DeleteFileButton2 = New System.Windows.Forms.Button()
        Me.AddFileButton1 = New System.Windows.Forms.Button()
        Me.AddFileButton2 = New System.Windows.Forms.Button()
        Me.BtnAnadir = New System.Windows.Forms.Button()
        Me.BtnImprimirListado = New System.Windows.Forms.Button()
        Me.BtnImprimirInforme = New System.Windows.Forms.Button()
        Me.DeleteButton = New System.Windows.Forms.ToolStripButton()
        Me.PictureBoxFour = New System.Windows.Forms.PictureBox()
        Me.ImagePictureBox = New System.Windows.Forms.PictureBox()
        Me.RichTextModeOption = New System.Windows.Forms.RadioButton()
        Me.PlainTextModeOption = New System.Windows.Forms.RadioButton()
        Me.ContentPanel = New System.Windows.Forms.Panel()
        Me.RichTextPanel = New System.Windows.Forms.Panel()
        Me.PlainTextPanel = New System.Windows.Forms.Panel()
        Me.FirstHintTextBox = New System.Windows.Forms.TextBox()
        Me.SecondHintTextBox = New System.Windows.Forms.TextBox()
        Me.ThirdHintTextBox = New System.Windows.Forms.TextBox()
        Me.FourthHintTextBox = New System.Windows.Forms.TextBox()
        Me.ImagePathTextBox = New System.Windows.Forms.TextBox()
        Me.SecondFieldLabel = New System.Windows.Forms.Label()
        Me.ThirdFieldLabel = New System.Windows.Forms.Label()
        Me.PlainNotesBox = New System.Windows.Forms.RichTextBox()
        Me.NotesPrintDialog = New System.Windows.Forms.PrintDialog()
        Me.KeyConfirmButton = New System.Windows.Forms.Button()
        Me.myc1RichZgl01ToolStrip.SuspendLayout()
        Me.ContextMenu.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.CommandPanel.SuspendLayout()
        Me.HistoryPanel.SuspendLayout()
        Me.Panel.SuspendLayout()
        Me.ContentPanel.SuspendLayout()
        Me.RichTextPanel.SuspendLayout()
        Me.PlainTextPanel.SuspendLayout()
        Me.C1Sizer1.SuspendLayout()
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Sizer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DropDate
        '
        Me.DropDate.Location = New System.Drawing.Point(136, 262)
        Me.DropDate.Name = "DropDate"
        Me.DropDate.Size = New System.Drawing.Size(120, 20)
        Me.DropDate.TabIndex = 57
        '
        'PictureBoxHeader
        '
        Me.PictureBoxHeader.Location = New System.Drawing.Point(388, 262)
        Me.PictureBoxHeader.Name = "PictureBoxHeader"
        Me.PictureBoxHeader.Size = New System.Drawing.Size(20, 20)
        Me.PictureBoxHeader.TabIndex = 59
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        '
        'CategoryComboBox
        '
        Me.CategoryComboBox.Location = New System.Drawing.Point(262, 312)
        Me.CategoryComboBox.Name = "CategoryComboBox"
        Me.CategoryComboBox.Size = New System.Drawing.Size(120, 21)
        Me.CategoryComboBox.TabIndex = 64
        '
        'ComboBoxTwo
        '
        Me.ComboBoxTwo.Location = New System.Drawing.Point(262, 287)
        Me.ComboBoxTwo.Name = "ComboBoxTwo"
        Me.ComboBoxTwo.Size = New System.Drawing.Size(120, 21)
        Me.ComboBoxTwo.TabIndex = 61
        '
        'ComboBoxThree
        '
        Me.ComboBoxThree.Location = New System.Drawing.Point(262, 262)
        Me.ComboBoxThree.Name = "ComboBoxThree"
        Me.ComboBoxThree.Size = New System.Drawing.Size(120, 21)
        Me.ComboBoxThree.TabIndex = 58
        '
        'PictureBoxTwo
        '
        Me.PictureBoxTwo.Location = New System.Drawing.Point(232, 337)
        Me.PictureBoxTwo.Name = "PictureBoxTwo"
        Me.PictureBoxTwo.Size = New System.Drawing.Size(20, 20)
        Me.PictureBoxTwo.TabIndex = 67
        '
        'PictureBoxThree
        '
        Me.PictureBoxThree.Location = New System.Drawing.Point(388, 287)
        Me.PictureBoxThree.Name = "PictureBoxThree"
        Me.PictureBoxThree.Size = New System.Drawing.Size(20, 20)
        Me.PictureBoxThree.TabIndex = 62
        '
        'LabelOne
        '
        Me.LabelOne.BackColor = System.Drawing.Color.White
        Me.LabelOne.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelOne.Location = New System.Drawing.Point(8, 8)
        Me.LabelOne.Name = "LabelOne"
        Me.LabelOne.Size = New System.Drawing.Size(150, 20)
        Me.LabelOne.TabIndex = 101
        Me.LabelOne.Text = "LabelOne"
        '
        'LabelTwo
        '
        Me.LabelTwo.Location = New System.Drawing.Point(136, 337)
        Me.LabelTwo.Name = "LabelTwo"
        Me.LabelTwo.Size = New System.Drawing.Size(90, 20)
        Me.LabelTwo.TabIndex = 66
        Me.LabelTwo.Text = "LabelTwo"
        '
        'LabelThree
        '
        Me.LabelThree.Location = New System.Drawing.Point(136, 134)
        Me.LabelThree.Name = "LabelThree"
        Me.LabelThree.Size = New System.Drawing.Size(90, 20)
        Me.LabelThree.TabIndex = 35
        Me.LabelThree.Text = "LabelThree"
        '
        'txtAdditional1
        '
        Me.txtAdditional1.Location = New System.Drawing.Point(228, 134)
        Me.txtAdditional1.Name = "txtAdditional1"
        Me.txtAdditional1.Size = New System.Drawing.Size(120, 20)
        Me.txtAdditional1.TabIndex = 36
        '
        'LabelFour
        '
        Me.LabelFour.Location = New System.Drawing.Point(588, 134)
        Me.LabelFour.Name = "LabelFour"
        Me.LabelFour.Size = New System.Drawing.Size(90, 20)
        Me.LabelFour.TabIndex = 39
        Me.LabelFour.Text = "LabelFour"
        '
        'LabelFive
        '
        Me.LabelFive.Location = New System.Drawing.Point(362, 134)
        Me.LabelFive.Name = "LabelFive"
        Me.LabelFive.Size = New System.Drawing.Size(90, 20)
        Me.LabelFive.TabIndex = 37
        Me.LabelFive.Text = "LabelFive"
        '
        'TextBoxTwo
        '
        Me.TextBoxTwo.Location = New System.Drawing.Point(680, 134)
        Me.TextBoxTwo.Name = "TextBoxTwo"
        Me.TextBoxTwo.Size = New System.Drawing.Size(120, 20)
        Me.TextBoxTwo.TabIndex = 40
        '
        'TextBoxThree
        '
        Me.TextBoxThree.Location = New System.Drawing.Point(454, 134)
        Me.TextBoxThree.Name = "TextBoxThree"
        Me.TextBoxThree.Size = New System.Drawing.Size(120, 20)
        Me.TextBoxThree.TabIndex = 38
        '
        'NotesBox
        '
        Me.NotesBox.ContextMenuStrip = Me.ContextMenu
        Me.NotesBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NotesBox.Location = New System.Drawing.Point(0, 0)
        Me.NotesBox.Name = "NotesBox"
        Me.NotesBox.Size = New System.Drawing.Size(850, 452)
        Me.NotesBox.TabIndex = 146
        '
        'LabelSix
        '
        Me.LabelSix.Location = New System.Drawing.Point(8, 8)
        Me.LabelSix.Name = "LabelSix"
        Me.LabelSix.Size = New System.Drawing.Size(150, 20)
        Me.LabelSix.TabIndex = 138
        Me.LabelSix.Text = "LabelSix"
        '
        'LabelSeven
        '
        Me.LabelSeven.BackColor = System.Drawing.Color.White
        Me.LabelSeven.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelSeven.Location = New System.Drawing.Point(632, 8)
        Me.LabelSeven.Name = "LabelSeven"
        Me.LabelSeven.Size = New System.Drawing.Size(150, 20)
        Me.LabelSeven.TabIndex = 105
        Me.LabelSeven.Text = "LabelSeven"
        '
        'LabelEight
        '
        Me.LabelEight.Location = New System.Drawing.Point(8, 32)
        Me.LabelEight.Name = "LabelEight"
        Me.LabelEight.Size = New System.Drawing.Size(90, 20)
        Me.LabelEight.TabIndex = 76
        Me.LabelEight.Text = "LabelEight"
        '
        'ComboBoxFour
        '
        Me.ComboBoxFour.Location = New System.Drawing.Point(454, 61)
        Me.ComboBoxFour.Name = "ComboBoxFour"
        Me.ComboBoxFour.Size = New System.Drawing.Size(120, 21)
        Me.ComboBoxFour.TabIndex = 20
        '
        'Panel
        '
        Me.Panel.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Panel.Visible = False
        Me.Panel.Location = New System.Drawing.Point(8, 36)
        Me.Panel.Name = "Panel"
        Me.Panel.Size = New System.Drawing.Size(850, 476)
        Me.Panel.TabIndex = 140
        '
        'StatusLabel
        '
        Me.StatusLabel.Location = New System.Drawing.Point(134, 30)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(120, 20)
        Me.StatusLabel.TabIndex = 2
        Me.StatusLabel.Text = "StatusLabel"
        Me.StatusLabel.Visible = False
        '
        'ToolStripButtonOne
        '
        Me.ToolStripButtonOne.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonOne.Name = "ToolStripButtonOne"
        Me.ToolStripButtonOne.Text = "ToolStripButtonOne"
        '
        'SplitButton
        '
        Me.SplitButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.SplitButton.Name = "SplitButton"
        Me.SplitButton.Text = "SplitButton"
        Me.SplitButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemOne, Me.MenuItemTwo})
        '
        'MenuItemOne
        '
        Me.MenuItemOne.Name = "MenuItemOne"
        Me.MenuItemOne.Size = New System.Drawing.Size(180, 22)
        Me.MenuItemOne.Text = "MenuItemOne"
        '
        'MenuItemTwo
        '
        Me.MenuItemTwo.Name = "MenuItemTwo"
        Me.MenuItemTwo.Size = New System.Drawing.Size(180, 22)
        Me.MenuItemTwo.Text = "MenuItemTwo"
        '
        'ToolStripButtonTwo
        '
        Me.ToolStripButtonTwo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonTwo.Name = "ToolStripButtonTwo"
        Me.ToolStripButtonTwo.Text = "ToolStripButtonTwo"
        '
        'LabelNine
        '
        Me.LabelNine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelNine.Location = New System.Drawing.Point(8, 30)
        Me.LabelNine.Name = "LabelNine"
        Me.LabelNine.Size = New System.Drawing.Size(120, 20)
        Me.LabelNine.TabIndex = 1
        Me.LabelNine.Text = "LabelNine"
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.FileName = "OpenFileDialog"
        '
        'ContextMenu
        '
        Me.ContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemThree, Me.SeparatorOne, Me.MenuItemFour, Me.MenuItemFive, Me.MenuItemSix, Me.MenuItemSeven, Me.SeparatorTwo, Me.MenuItemEight, Me.MenuItemNine, Me.MenuItemTen, Me.SeparatorThree, Me.MenuItemFifteen})
        Me.ContextMenu.Name = "ContextMenu"
        Me.ContextMenu.Size = New System.Drawing.Size(181, 236)
        '
        'MenuItemThree
        '
        Me.MenuItemThree.Name = "MenuItemThree"
        Me.MenuItemThree.Size = New System.Drawing.Size(180, 22)
        Me.MenuItemThree.Text = "MenuItemThree"
        '
        'SeparatorOne
        '
        Me.SeparatorOne.Name = "SeparatorOne"
        Me.SeparatorOne.Size = New System.Drawing.Size(177, 6)
        '
        'MenuItemFour
        '
        Me.MenuItemFour.Name = "MenuItemFour"
        Me.MenuItemFour.Size = New System.Drawing.Size(180, 22)
        Me.MenuItemFour.Text = "MenuItemFour"
        '
        'MenuItemFive
        '
        Me.MenuItemFive.Name = "MenuItemFive"
        Me.MenuItemFive.Size = New System.Drawing.Size(180, 22)
        Me.MenuItemFive.Text = "MenuItemFive"
        '
        'MenuItemSix
        '
        Me.MenuItemSix.Name = "MenuItemSix"
        Me.MenuItemSix.Size = New System.Drawing.Size(180, 22)
        Me.MenuItemSix.Text = "MenuItemSix"
        '
        'MenuItemSeven
        '
        Me.MenuItemSeven.Name = "MenuItemSeven"
        Me.MenuItemSeven.Size = New System.Drawing.Size(180, 22)
        Me.MenuItemSeven.Text = "MenuItemSeven"
        '
        'SeparatorTwo
        '
        Me.SeparatorTwo.Name = "SeparatorTwo"
        Me.SeparatorTwo.Size = New System.Drawing.Size(177, 6)
        '
        'MenuItemEight
        '
        Me.MenuItemEight.Name = "MenuItemEight"
        Me.MenuItemEight.Size = New System.Drawing.Size(180, 22)
        Me.MenuItemEight.Text = "MenuItemEight"
        '
        'MenuItemNine
        '
        Me.MenuItemNine.Name = "MenuItemNine"
        Me.MenuItemNine.Size = New System.Drawing.Size(180, 22)
        Me.MenuItemNine.Text = "MenuItemNine"
        '
        'MenuItemTen
        '
        Me.MenuItemTen.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemEleven, Me.MenuItemTwelve, Me.MenuItemThirteen, Me.MenuItemFourteen})
        Me.MenuItemTen.Name = "MenuItemTen"
        Me.MenuItemTen.Size = New System.Drawing.Size(180, 22)
        Me.MenuItemTen.Text = "MenuItemTen"
        '
        'MenuItemEleven
        '
        Me.MenuItemEleven.Name = "MenuItemEleven"
        Me.MenuItemEleven.Size = New System.Drawing.Size(180, 22)
        Me.MenuItemEleven.Text = "MenuItemEleven"
        '
        'MenuItemTwelve
        '
        Me.MenuItemTwelve.Name = "MenuItemTwelve"
        Me.MenuItemTwelve.Size = New System.Drawing.Size(180, 22)
        Me.MenuItemTwelve.Text = "MenuItemTwelve"
        '
        'MenuItemThirteen
        '
        Me.MenuItemThirteen.Name = "MenuItemThirteen"
        Me.MenuItemThirteen.Size = New System.Drawing.Size(180, 22)
        Me.MenuItemThirteen.Text = "MenuItemThirteen"
        '
        'MenuItemFourteen
        '
        Me.MenuItemFourteen.Name = "MenuItemFourteen"
        Me.MenuItemFourteen.Size = New System.Drawing.Size(180, 22)
        Me.MenuItemFourteen.Text = "MenuItemFourteen"
        '
        'MenuItemFifteen
        '
        Me.MenuItemFifteen.Name = "MenuItemFifteen"
        Me.MenuItemFifteen.Size = New System.Drawing.Size(180, 22)
        Me.MenuItemFifteen.Text = "MenuItemFifteen"
        '
        'SeparatorThree
        '
        Me.SeparatorThree.Name = "SeparatorThree"
        Me.SeparatorThree.Size = New System.Drawing.Size(177, 6)
        '
        'PrintDialog
        '
        Me.PrintDialog.UseEXDialog = True
        '
        'txtDate1
        '
        Me.txtDate1.Location = New System.Drawing.Point(228, 110)
        Me.txtDate1.Name = "txtDate1"
        Me.txtDate1.Size = New System.Drawing.Size(120, 20)
        Me.txtDate1.TabIndex = 30
        '
        'txtDate3
        '
        Me.txtDate3.Location = New System.Drawing.Point(680, 110)
        Me.txtDate3.Name = "txtDate3"
        Me.txtDate3.Size = New System.Drawing.Size(120, 20)
        Me.txtDate3.TabIndex = 34
        '
        'txtDate2
        '
        Me.txtDate2.Location = New System.Drawing.Point(454, 110)
        Me.txtDate2.Name = "txtDate2"
        Me.txtDate2.Size = New System.Drawing.Size(120, 20)
        Me.txtDate2.TabIndex = 32
        '
        'LabelTen
        '
        Me.LabelTen.BackColor = System.Drawing.Color.White
        Me.LabelTen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelTen.Location = New System.Drawing.Point(476, 8)
        Me.LabelTen.Name = "LabelTen"
        Me.LabelTen.Size = New System.Drawing.Size(150, 20)
        Me.LabelTen.TabIndex = 104
        Me.LabelTen.Text = "LabelTen"
        '
        'LabelEleven
        '
        Me.LabelEleven.Location = New System.Drawing.Point(460, 8)
        Me.LabelEleven.Name = "LabelEleven"
        Me.LabelEleven.Size = New System.Drawing.Size(90, 20)
        Me.LabelEleven.TabIndex = 74
        Me.LabelEleven.Text = "LabelEleven"
        '
        'LabelTwelve
        '
        Me.LabelTwelve.Location = New System.Drawing.Point(234, 8)
        Me.LabelTwelve.Name = "LabelTwelve"
        Me.LabelTwelve.Size = New System.Drawing.Size(90, 20)
        Me.LabelTwelve.TabIndex = 72
        Me.LabelTwelve.Text = "LabelTwelve"
        '
        'LabelThirteen
        '
        Me.LabelThirteen.Location = New System.Drawing.Point(8, 8)
        Me.LabelThirteen.Name = "LabelThirteen"
        Me.LabelThirteen.Size = New System.Drawing.Size(90, 20)
        Me.LabelThirteen.TabIndex = 70
        Me.LabelThirteen.Text = "LabelThirteen"
        '
        'TextBoxSeven
        '
        Me.TextBoxSeven.Location = New System.Drawing.Point(552, 32)
        Me.TextBoxSeven.Name = "TextBoxSeven"
        Me.TextBoxSeven.Size = New System.Drawing.Size(120, 20)
        Me.TextBoxSeven.TabIndex = 81
        '
        'TextBoxEight
        '
        Me.TextBoxEight.Location = New System.Drawing.Point(100, 32)
        Me.TextBoxEight.Name = "TextBoxEight"
        Me.TextBoxEight.Size = New System.Drawing.Size(120, 20)
        Me.TextBoxEight.TabIndex = 77
        '
        'ComboBoxFive
        '
        Me.ComboBoxFive.Location = New System.Drawing.Point(326, 32)
        Me.ComboBoxFive.Name = "ComboBoxFive"
        Me.ComboBoxFive.Size = New System.Drawing.Size(120, 21)
        Me.ComboBoxFive.TabIndex = 79
        '
        'lblAdditional1Legacy
        '
        Me.lblAdditional1Legacy.Location = New System.Drawing.Point(460, 57)
        Me.lblAdditional1Legacy.Name = "lblAdditional1Legacy"
        Me.lblAdditional1Legacy.Size = New System.Drawing.Size(90, 20)
        Me.lblAdditional1Legacy.TabIndex = 86
        Me.lblAdditional1Legacy.Text = "lblAdditional1Legacy"
        '
        'TextBoxNine
        '
        Me.TextBoxNine.Location = New System.Drawing.Point(552, 57)
        Me.TextBoxNine.Name = "TextBoxNine"
        Me.TextBoxNine.Size = New System.Drawing.Size(120, 20)
        Me.TextBoxNine.TabIndex = 87
        '
        'LabelFifteen
        '
        Me.LabelFifteen.Location = New System.Drawing.Point(234, 81)
        Me.LabelFifteen.Name = "LabelFifteen"
        Me.LabelFifteen.Size = New System.Drawing.Size(90, 20)
        Me.LabelFifteen.TabIndex = 90
        Me.LabelFifteen.Text = "LabelFifteen"
        '
        'LabelSixteen
        '
        Me.LabelSixteen.Location = New System.Drawing.Point(8, 81)
        Me.LabelSixteen.Name = "LabelSixteen"
        Me.LabelSixteen.Size = New System.Drawing.Size(90, 20)
        Me.LabelSixteen.TabIndex = 88
        Me.LabelSixteen.Text = "LabelSixteen"
        '
        'TextBoxTen
        '
        Me.TextBoxTen.Location = New System.Drawing.Point(326, 81)
        Me.TextBoxTen.Name = "TextBoxTen"
        Me.TextBoxTen.Size = New System.Drawing.Size(120, 20)
        Me.TextBoxTen.TabIndex = 91
        '
        'myc1RichZgl01ToolStrip
        '
        Me.myc1RichZgl01ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonOne, Me.ToolStripButtonTwo, Me.SplitButton, Me.BtnReloj, Me.PasswordButton, Me.DeleteButton})
        Me.myc1RichZgl01ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.myc1RichZgl01ToolStrip.Name = "myc1RichZgl01ToolStrip"
        Me.myc1RichZgl01ToolStrip.Size = New System.Drawing.Size(875, 25)
        Me.myc1RichZgl01ToolStrip.TabIndex = 0
        '
        'BtnReloj
        '
        Me.BtnReloj.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.BtnReloj.Name = "BtnReloj"
        Me.BtnReloj.Text = "BtnReloj"
        '
        'PasswordButton
        '
        Me.PasswordButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.PasswordButton.Name = "PasswordButton"
        Me.PasswordButton.Text = "PasswordButton"
        '
        'DeleteButton
        '
        Me.DeleteButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.DeleteButton.Name = "DeleteButton"
        Me.DeleteButton.Text = "DeleteButton"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Location = New System.Drawing.Point(0, 56)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(875, 546)
        Me.TabControl1.TabIndex = 4
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.ImagePictureBox)
        Me.TabPage1.Controls.Add(Me.ImagePathTextBox)
        Me.TabPage1.Controls.Add(Me.HolderRadio)
        Me.TabPage1.Controls.Add(Me.SubstituteRadio)
        Me.TabPage1.Controls.Add(Me.AllLeaveCheckBox)
        Me.TabPage1.Controls.Add(Me.AllLeaveTypeBox)
        Me.TabPage1.Controls.Add(Me.DataFieldOne)
        Me.TabPage1.Controls.Add(Me.FirstHintTextBox)
        Me.TabPage1.Controls.Add(Me.DataFieldTwo)
        Me.TabPage1.Controls.Add(Me.SecondHintTextBox)
        Me.TabPage1.Controls.Add(Me.DataFieldThree)
        Me.TabPage1.Controls.Add(Me.ThirdHintTextBox)
        Me.TabPage1.Controls.Add(Me.DataFieldFour)
        Me.TabPage1.Controls.Add(Me.FourthHintTextBox)
        Me.TabPage1.Controls.Add(Me.DataFieldFive)
        Me.TabPage1.Controls.Add(Me.ComboBoxFour)
        Me.TabPage1.Controls.Add(Me.DataFieldSix)
        Me.TabPage1.Controls.Add(Me.GradeBox)
        Me.TabPage1.Controls.Add(Me.DataFieldSeven)
        Me.TabPage1.Controls.Add(Me.ExercisesBox)
        Me.TabPage1.Controls.Add(Me.DataFieldEight)
        Me.TabPage1.Controls.Add(Me.AddressBox)
        Me.TabPage1.Controls.Add(Me.DataFieldNine)
        Me.TabPage1.Controls.Add(Me.ReasonBox)
        Me.TabPage1.Controls.Add(Me.DataFieldTen)
        Me.TabPage1.Controls.Add(Me.txtDate1)
        Me.TabPage1.Controls.Add(Me.DataFieldEleven)
        Me.TabPage1.Controls.Add(Me.txtDate2)
        Me.TabPage1.Controls.Add(Me.DataFieldTwelve)
        Me.TabPage1.Controls.Add(Me.txtDate3)
        Me.TabPage1.Controls.Add(Me.LabelThree)
        Me.TabPage1.Controls.Add(Me.txtAdditional1)
        Me.TabPage1.Controls.Add(Me.LabelFive)
        Me.TabPage1.Controls.Add(Me.TextBoxThree)
        Me.TabPage1.Controls.Add(Me.LabelFour)
        Me.TabPage1.Controls.Add(Me.TextBoxTwo)
        Me.TabPage1.Controls.Add(Me.DetailBox1)
        Me.TabPage1.Controls.Add(Me.DetailBox2)
        Me.TabPage1.Controls.Add(Me.DetailBox3)
        Me.TabPage1.Controls.Add(Me.DetailBox4)
        Me.TabPage1.Controls.Add(Me.DetailBox5)
        Me.TabPage1.Controls.Add(Me.DetailBox6)
        Me.TabPage1.Controls.Add(Me.DetailBox7)
        Me.TabPage1.Controls.Add(Me.DetailBox8)
        Me.TabPage1.Controls.Add(Me.DetailBox9)
        Me.TabPage1.Controls.Add(Me.DetailBox10)
        Me.TabPage1.Controls.Add(Me.DetailBox11)
        Me.TabPage1.Controls.Add(Me.DetailBox12)
        Me.TabPage1.Controls.Add(Me.DetailBox13)
        Me.TabPage1.Controls.Add(Me.DetailBox14)
        Me.TabPage1.Controls.Add(Me.DetailBox15)
        Me.TabPage1.Controls.Add(Me.DetailBox16)
        Me.TabPage1.Controls.Add(Me.DropDate)
        Me.TabPage1.Controls.Add(Me.ComboBoxThree)
        Me.TabPage1.Controls.Add(Me.PictureBoxHeader)
        Me.TabPage1.Controls.Add(Me.txtDataScadenza)
        Me.TabPage1.Controls.Add(Me.ComboBoxTwo)
        Me.TabPage1.Controls.Add(Me.PictureBoxThree)
        Me.TabPage1.Controls.Add(Me.txtDataEvasione)
        Me.TabPage1.Controls.Add(Me.CategoryComboBox)
        Me.TabPage1.Controls.Add(Me.PictureBoxFour)
        Me.TabPage1.Controls.Add(Me.LabelTwo)
        Me.TabPage1.Controls.Add(Me.PictureBoxTwo)
        Me.TabPage1.Controls.Add(Me.HolderNameList)
        Me.TabPage1.Controls.Add(Me.HolderReasonList)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(867, 520)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.LabelThirteen)
        Me.TabPage2.Controls.Add(Me.LastNameBox2)
        Me.TabPage2.Controls.Add(Me.LabelTwelve)
        Me.TabPage2.Controls.Add(Me.FirstNameBox2)
        Me.TabPage2.Controls.Add(Me.LabelEleven)
        Me.TabPage2.Controls.Add(Me.PercentageBox2)
        Me.TabPage2.Controls.Add(Me.LabelEight)
        Me.TabPage2.Controls.Add(Me.TextBoxEight)
        Me.TabPage2.Controls.Add(Me.DataFieldThirteen)
        Me.TabPage2.Controls.Add(Me.ComboBoxFive)
        Me.TabPage2.Controls.Add(Me.DataFieldFourteen)
        Me.TabPage2.Controls.Add(Me.TextBoxSeven)
        Me.TabPage2.Controls.Add(Me.DataFieldFifteen)
        Me.TabPage2.Controls.Add(Me.SecondDetailBox1)
        Me.TabPage2.Controls.Add(Me.DataFieldSixteen)
        Me.TabPage2.Controls.Add(Me.SecondDetailBox2)
        Me.TabPage2.Controls.Add(Me.lblAdditional1Legacy)
        Me.TabPage2.Controls.Add(Me.TextBoxNine)
        Me.TabPage2.Controls.Add(Me.LabelSixteen)
        Me.TabPage2.Controls.Add(Me.SecondDetailBox8)
        Me.TabPage2.Controls.Add(Me.LabelFifteen)
        Me.TabPage2.Controls.Add(Me.TextBoxTen)
        Me.TabPage2.Controls.Add(Me.SecondDetailBox3)
        Me.TabPage2.Controls.Add(Me.SecondDetailBox4)
        Me.TabPage2.Controls.Add(Me.SecondDetailBox5)
        Me.TabPage2.Controls.Add(Me.SecondDetailBox6)
        Me.TabPage2.Controls.Add(Me.SecondDetailBox7)
        Me.TabPage2.Controls.Add(Me.NotesBox2)
        Me.TabPage2.Controls.Add(Me.SubstituteNameList)
        Me.TabPage2.Controls.Add(Me.SubstituteReasonList)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(867, 520)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.CommandPanel)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(867, 520)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.C1FlexGrid1)
        Me.TabPage4.Controls.Add(Me.CmbNombre)
        Me.TabPage4.Controls.Add(Me.btnNuevoNombre)
        Me.TabPage4.Controls.Add(Me.BtnNext)
        Me.TabPage4.Controls.Add(Me.BtnEditar)
        Me.TabPage4.Controls.Add(Me.BtnBuscaCita)
        Me.TabPage4.Controls.Add(Me.rdnombretelefono)
        Me.TabPage4.Controls.Add(Me.rddireccion)
        Me.TabPage4.Controls.Add(Me.chtelf)
        Me.TabPage4.Controls.Add(Me.btnImpTelDireccion)
        Me.TabPage4.Controls.Add(Me.txtemail1)
        Me.TabPage4.Controls.Add(Me.txtCorreo)
        Me.TabPage4.Controls.Add(Me.txtPersona)
        Me.TabPage4.Controls.Add(Me.BtnAnadir)
        Me.TabPage4.Controls.Add(Me.BtnImprimirListado)
        Me.TabPage4.Controls.Add(Me.BtnImprimirInforme)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(867, 520)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "TabPage4"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.LabelSix)
        Me.TabPage5.Controls.Add(Me.KeyConfirmButton)
        Me.TabPage5.Controls.Add(Me.Panel)
        Me.TabPage5.Controls.Add(Me.ContentPanel)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(867, 520)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "TabPage5"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.C1Sizer1)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(867, 520)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "TabPage6"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'HolderRadio
        '
        Me.HolderRadio.Location = New System.Drawing.Point(136, 8)
        Me.HolderRadio.Name = "HolderRadio"
        Me.HolderRadio.Size = New System.Drawing.Size(110, 20)
        Me.HolderRadio.TabIndex = 7
        Me.HolderRadio.Text = "HolderRadio"
        '
        'SubstituteRadio
        '
        Me.SubstituteRadio.Location = New System.Drawing.Point(252, 8)
        Me.SubstituteRadio.Name = "SubstituteRadio"
        Me.SubstituteRadio.Size = New System.Drawing.Size(110, 20)
        Me.SubstituteRadio.TabIndex = 8
        Me.SubstituteRadio.Text = "SubstituteRadio"
        '
        'AllLeaveCheckBox
        '
        Me.AllLeaveCheckBox.Location = New System.Drawing.Point(368, 8)
        Me.AllLeaveCheckBox.Name = "AllLeaveCheckBox"
        Me.AllLeaveCheckBox.Size = New System.Drawing.Size(120, 20)
        Me.AllLeaveCheckBox.TabIndex = 9
        Me.AllLeaveCheckBox.Text = "AllLeaveCheckBox"
        '
        'AllLeaveTypeBox
        '
        Me.AllLeaveTypeBox.Location = New System.Drawing.Point(494, 8)
        Me.AllLeaveTypeBox.Name = "AllLeaveTypeBox"
        Me.AllLeaveTypeBox.Size = New System.Drawing.Size(120, 21)
        Me.AllLeaveTypeBox.TabIndex = 10
        Me.AllLeaveTypeBox.Visible = False
        '
        'GradeBox
        '
        Me.GradeBox.Location = New System.Drawing.Point(680, 61)
        Me.GradeBox.Name = "GradeBox"
        Me.GradeBox.Size = New System.Drawing.Size(120, 20)
        Me.GradeBox.TabIndex = 22
        '
        'DetailBox1
        '
        Me.DetailBox1.Location = New System.Drawing.Point(136, 162)
        Me.DetailBox1.Name = "DetailBox1"
        Me.DetailBox1.Size = New System.Drawing.Size(120, 20)
        Me.DetailBox1.TabIndex = 41
        '
        'DetailBox2
        '
        Me.DetailBox2.Location = New System.Drawing.Point(262, 162)
        Me.DetailBox2.Name = "DetailBox2"
        Me.DetailBox2.Size = New System.Drawing.Size(120, 20)
        Me.DetailBox2.TabIndex = 42
        '
        'DetailBox3
        '
        Me.DetailBox3.Location = New System.Drawing.Point(388, 162)
        Me.DetailBox3.Name = "DetailBox3"
        Me.DetailBox3.Size = New System.Drawing.Size(120, 20)
        Me.DetailBox3.TabIndex = 43
        '
        'DetailBox4
        '
        Me.DetailBox4.Location = New System.Drawing.Point(514, 162)
        Me.DetailBox4.Name = "DetailBox4"
        Me.DetailBox4.Size = New System.Drawing.Size(120, 20)
        Me.DetailBox4.TabIndex = 44
        '
        'DetailBox5
        '
        Me.DetailBox5.Location = New System.Drawing.Point(640, 162)
        Me.DetailBox5.Name = "DetailBox5"
        Me.DetailBox5.Size = New System.Drawing.Size(120, 20)
        Me.DetailBox5.TabIndex = 45
        '
        'DetailBox6
        '
        Me.DetailBox6.Location = New System.Drawing.Point(136, 186)
        Me.DetailBox6.Name = "DetailBox6"
        Me.DetailBox6.Size = New System.Drawing.Size(120, 20)
        Me.DetailBox6.TabIndex = 46
        '
        'DetailBox7
        '
        Me.DetailBox7.Location = New System.Drawing.Point(262, 186)
        Me.DetailBox7.Name = "DetailBox7"
        Me.DetailBox7.Size = New System.Drawing.Size(120, 20)
        Me.DetailBox7.TabIndex = 47
        '
        'DetailBox8
        '
        Me.DetailBox8.Location = New System.Drawing.Point(388, 186)
        Me.DetailBox8.Name = "DetailBox8"
        Me.DetailBox8.Size = New System.Drawing.Size(120, 20)
        Me.DetailBox8.TabIndex = 48
        '
        'DetailBox9
        '
        Me.DetailBox9.Location = New System.Drawing.Point(514, 186)
        Me.DetailBox9.Name = "DetailBox9"
        Me.DetailBox9.Size = New System.Drawing.Size(120, 20)
        Me.DetailBox9.TabIndex = 49
        '
        'DetailBox10
        '
        Me.DetailBox10.Location = New System.Drawing.Point(640, 186)
        Me.DetailBox10.Name = "DetailBox10"
        Me.DetailBox10.Size = New System.Drawing.Size(120, 20)
        Me.DetailBox10.TabIndex = 50
        '
        'DetailBox11
        '
        Me.DetailBox11.Location = New System.Drawing.Point(136, 210)
        Me.DetailBox11.Name = "DetailBox11"
        Me.DetailBox11.Size = New System.Drawing.Size(120, 20)
        Me.DetailBox11.TabIndex = 51
        '
        'DetailBox12
        '
        Me.DetailBox12.Location = New System.Drawing.Point(262, 210)
        Me.DetailBox12.Name = "DetailBox12"
        Me.DetailBox12.Size = New System.Drawing.Size(120, 20)
        Me.DetailBox12.TabIndex = 52
        '
        'DetailBox13
        '
        Me.DetailBox13.Location = New System.Drawing.Point(388, 210)
        Me.DetailBox13.Name = "DetailBox13"
        Me.DetailBox13.Size = New System.Drawing.Size(120, 20)
        Me.DetailBox13.TabIndex = 53
        '
        'DetailBox14
        '
        Me.DetailBox14.Location = New System.Drawing.Point(514, 210)
        Me.DetailBox14.Name = "DetailBox14"
        Me.DetailBox14.Size = New System.Drawing.Size(120, 20)
        Me.DetailBox14.TabIndex = 54
        '
        'DetailBox15
        '
        Me.DetailBox15.Location = New System.Drawing.Point(640, 210)
        Me.DetailBox15.Name = "DetailBox15"
        Me.DetailBox15.Size = New System.Drawing.Size(120, 20)
        Me.DetailBox15.TabIndex = 55
        '
        'DetailBox16
        '
        Me.DetailBox16.Location = New System.Drawing.Point(136, 234)
        Me.DetailBox16.Name = "DetailBox16"
        Me.DetailBox16.Size = New System.Drawing.Size(120, 20)
        Me.DetailBox16.TabIndex = 56
        '
        'ExercisesBox
        '
        Me.ExercisesBox.Location = New System.Drawing.Point(228, 86)
        Me.ExercisesBox.Name = "ExercisesBox"
        Me.ExercisesBox.Size = New System.Drawing.Size(120, 20)
        Me.ExercisesBox.TabIndex = 24
        '
        'AddressBox
        '
        Me.AddressBox.Location = New System.Drawing.Point(454, 86)
        Me.AddressBox.Name = "AddressBox"
        Me.AddressBox.Size = New System.Drawing.Size(120, 20)
        Me.AddressBox.TabIndex = 26
        '
        'ReasonBox
        '
        Me.ReasonBox.Location = New System.Drawing.Point(680, 86)
        Me.ReasonBox.Name = "ReasonBox"
        Me.ReasonBox.Size = New System.Drawing.Size(120, 20)
        Me.ReasonBox.TabIndex = 28
        '
        'txtDataScadenza
        '
        Me.txtDataScadenza.Location = New System.Drawing.Point(136, 287)
        Me.txtDataScadenza.Name = "txtDataScadenza"
        Me.txtDataScadenza.Size = New System.Drawing.Size(120, 20)
        Me.txtDataScadenza.TabIndex = 60
        '
        'txtDataEvasione
        '
        Me.txtDataEvasione.Location = New System.Drawing.Point(136, 312)
        Me.txtDataEvasione.Name = "txtDataEvasione"
        Me.txtDataEvasione.Size = New System.Drawing.Size(120, 20)
        Me.txtDataEvasione.TabIndex = 63
        '
        'HolderNameList
        '
        Me.HolderNameList.Location = New System.Drawing.Point(136, 365)
        Me.HolderNameList.Name = "HolderNameList"
        Me.HolderNameList.Size = New System.Drawing.Size(150, 95)
        Me.HolderNameList.TabIndex = 68
        '
        'HolderReasonList
        '
        Me.HolderReasonList.Location = New System.Drawing.Point(292, 365)
        Me.HolderReasonList.Name = "HolderReasonList"
        Me.HolderReasonList.Size = New System.Drawing.Size(150, 95)
        Me.HolderReasonList.TabIndex = 69
        '
        'DataFieldOne
        '
        Me.DataFieldOne.Location = New System.Drawing.Point(136, 37)
        Me.DataFieldOne.Name = "DataFieldOne"
        Me.DataFieldOne.Size = New System.Drawing.Size(90, 20)
        Me.DataFieldOne.TabIndex = 11
        Me.DataFieldOne.Text = "DataFieldOne"
        '
        'DataFieldTwo
        '
        Me.DataFieldTwo.Location = New System.Drawing.Point(362, 37)
        Me.DataFieldTwo.Name = "DataFieldTwo"
        Me.DataFieldTwo.Size = New System.Drawing.Size(90, 20)
        Me.DataFieldTwo.TabIndex = 13
        Me.DataFieldTwo.Text = "DataFieldTwo"
        '
        'DataFieldThree
        '
        Me.DataFieldThree.Location = New System.Drawing.Point(588, 37)
        Me.DataFieldThree.Name = "DataFieldThree"
        Me.DataFieldThree.Size = New System.Drawing.Size(90, 20)
        Me.DataFieldThree.TabIndex = 15
        Me.DataFieldThree.Text = "DataFieldThree"
        '
        'DataFieldFour
        '
        Me.DataFieldFour.Location = New System.Drawing.Point(136, 61)
        Me.DataFieldFour.Name = "DataFieldFour"
        Me.DataFieldFour.Size = New System.Drawing.Size(90, 20)
        Me.DataFieldFour.TabIndex = 17
        Me.DataFieldFour.Text = "DataFieldFour"
        '
        'DataFieldFive
        '
        Me.DataFieldFive.Location = New System.Drawing.Point(362, 61)
        Me.DataFieldFive.Name = "DataFieldFive"
        Me.DataFieldFive.Size = New System.Drawing.Size(90, 20)
        Me.DataFieldFive.TabIndex = 19
        Me.DataFieldFive.Text = "DataFieldFive"
        '
        'DataFieldSix
        '
        Me.DataFieldSix.Location = New System.Drawing.Point(588, 61)
        Me.DataFieldSix.Name = "DataFieldSix"
        Me.DataFieldSix.Size = New System.Drawing.Size(90, 20)
        Me.DataFieldSix.TabIndex = 21
        Me.DataFieldSix.Text = "DataFieldSix"
        '
        'DataFieldSeven
        '
        Me.DataFieldSeven.Location = New System.Drawing.Point(136, 86)
        Me.DataFieldSeven.Name = "DataFieldSeven"
        Me.DataFieldSeven.Size = New System.Drawing.Size(90, 20)
        Me.DataFieldSeven.TabIndex = 23
        Me.DataFieldSeven.Text = "DataFieldSeven"
        '
        'DataFieldEight
        '
        Me.DataFieldEight.Location = New System.Drawing.Point(362, 86)
        Me.DataFieldEight.Name = "DataFieldEight"
        Me.DataFieldEight.Size = New System.Drawing.Size(90, 20)
        Me.DataFieldEight.TabIndex = 25
        Me.DataFieldEight.Text = "DataFieldEight"
        '
        'DataFieldNine
        '
        Me.DataFieldNine.Location = New System.Drawing.Point(588, 86)
        Me.DataFieldNine.Name = "DataFieldNine"
        Me.DataFieldNine.Size = New System.Drawing.Size(90, 20)
        Me.DataFieldNine.TabIndex = 27
        Me.DataFieldNine.Text = "DataFieldNine"
        '
        'DataFieldTen
        '
        Me.DataFieldTen.Location = New System.Drawing.Point(136, 110)
        Me.DataFieldTen.Name = "DataFieldTen"
        Me.DataFieldTen.Size = New System.Drawing.Size(90, 20)
        Me.DataFieldTen.TabIndex = 29
        Me.DataFieldTen.Text = "DataFieldTen"
        '
        'DataFieldEleven
        '
        Me.DataFieldEleven.Location = New System.Drawing.Point(362, 110)
        Me.DataFieldEleven.Name = "DataFieldEleven"
        Me.DataFieldEleven.Size = New System.Drawing.Size(90, 20)
        Me.DataFieldEleven.TabIndex = 31
        Me.DataFieldEleven.Text = "DataFieldEleven"
        '
        'DataFieldTwelve
        '
        Me.DataFieldTwelve.Location = New System.Drawing.Point(588, 110)
        Me.DataFieldTwelve.Name = "DataFieldTwelve"
        Me.DataFieldTwelve.Size = New System.Drawing.Size(90, 20)
        Me.DataFieldTwelve.TabIndex = 33
        Me.DataFieldTwelve.Text = "DataFieldTwelve"
        '
        'DataFieldThirteen
        '
        Me.DataFieldThirteen.Location = New System.Drawing.Point(234, 32)
        Me.DataFieldThirteen.Name = "DataFieldThirteen"
        Me.DataFieldThirteen.Size = New System.Drawing.Size(90, 20)
        Me.DataFieldThirteen.TabIndex = 78
        Me.DataFieldThirteen.Text = "DataFieldThirteen"
        '
        'DataFieldFourteen
        '
        Me.DataFieldFourteen.Location = New System.Drawing.Point(460, 32)
        Me.DataFieldFourteen.Name = "DataFieldFourteen"
        Me.DataFieldFourteen.Size = New System.Drawing.Size(90, 20)
        Me.DataFieldFourteen.TabIndex = 80
        Me.DataFieldFourteen.Text = "DataFieldFourteen"
        '
        'DataFieldFifteen
        '
        Me.DataFieldFifteen.Location = New System.Drawing.Point(8, 57)
        Me.DataFieldFifteen.Name = "DataFieldFifteen"
        Me.DataFieldFifteen.Size = New System.Drawing.Size(90, 20)
        Me.DataFieldFifteen.TabIndex = 82
        Me.DataFieldFifteen.Text = "DataFieldFifteen"
        '
        'DataFieldSixteen
        '
        Me.DataFieldSixteen.Location = New System.Drawing.Point(234, 57)
        Me.DataFieldSixteen.Name = "DataFieldSixteen"
        Me.DataFieldSixteen.Size = New System.Drawing.Size(90, 20)
        Me.DataFieldSixteen.TabIndex = 84
        Me.DataFieldSixteen.Text = "DataFieldSixteen"
        '
        'LastNameBox2
        '
        Me.LastNameBox2.Location = New System.Drawing.Point(100, 8)
        Me.LastNameBox2.Name = "LastNameBox2"
        Me.LastNameBox2.Size = New System.Drawing.Size(120, 20)
        Me.LastNameBox2.TabIndex = 71
        '
        'FirstNameBox2
        '
        Me.FirstNameBox2.Location = New System.Drawing.Point(326, 8)
        Me.FirstNameBox2.Name = "FirstNameBox2"
        Me.FirstNameBox2.Size = New System.Drawing.Size(120, 20)
        Me.FirstNameBox2.TabIndex = 73
        '
        'PercentageBox2
        '
        Me.PercentageBox2.Location = New System.Drawing.Point(552, 8)
        Me.PercentageBox2.Name = "PercentageBox2"
        Me.PercentageBox2.Size = New System.Drawing.Size(120, 20)
        Me.PercentageBox2.TabIndex = 75
        '
        'SecondDetailBox1
        '
        Me.SecondDetailBox1.Location = New System.Drawing.Point(100, 57)
        Me.SecondDetailBox1.Name = "SecondDetailBox1"
        Me.SecondDetailBox1.Size = New System.Drawing.Size(120, 20)
        Me.SecondDetailBox1.TabIndex = 83
        '
        'SecondDetailBox2
        '
        Me.SecondDetailBox2.Location = New System.Drawing.Point(326, 57)
        Me.SecondDetailBox2.Name = "SecondDetailBox2"
        Me.SecondDetailBox2.Size = New System.Drawing.Size(120, 20)
        Me.SecondDetailBox2.TabIndex = 85
        '
        'SecondDetailBox3
        '
        Me.SecondDetailBox3.Location = New System.Drawing.Point(8, 109)
        Me.SecondDetailBox3.Name = "SecondDetailBox3"
        Me.SecondDetailBox3.Size = New System.Drawing.Size(120, 20)
        Me.SecondDetailBox3.TabIndex = 92
        '
        'SecondDetailBox4
        '
        Me.SecondDetailBox4.Location = New System.Drawing.Point(134, 109)
        Me.SecondDetailBox4.Name = "SecondDetailBox4"
        Me.SecondDetailBox4.Size = New System.Drawing.Size(120, 20)
        Me.SecondDetailBox4.TabIndex = 93
        '
        'SecondDetailBox5
        '
        Me.SecondDetailBox5.Location = New System.Drawing.Point(260, 109)
        Me.SecondDetailBox5.Name = "SecondDetailBox5"
        Me.SecondDetailBox5.Size = New System.Drawing.Size(120, 20)
        Me.SecondDetailBox5.TabIndex = 94
        '
        'SecondDetailBox6
        '
        Me.SecondDetailBox6.Location = New System.Drawing.Point(386, 109)
        Me.SecondDetailBox6.Name = "SecondDetailBox6"
        Me.SecondDetailBox6.Size = New System.Drawing.Size(120, 20)
        Me.SecondDetailBox6.TabIndex = 95
        '
        'SecondDetailBox7
        '
        Me.SecondDetailBox7.Location = New System.Drawing.Point(512, 109)
        Me.SecondDetailBox7.Name = "SecondDetailBox7"
        Me.SecondDetailBox7.Size = New System.Drawing.Size(120, 20)
        Me.SecondDetailBox7.TabIndex = 96
        '
        'SecondDetailBox8
        '
        Me.SecondDetailBox8.Location = New System.Drawing.Point(100, 81)
        Me.SecondDetailBox8.Name = "SecondDetailBox8"
        Me.SecondDetailBox8.Size = New System.Drawing.Size(120, 20)
        Me.SecondDetailBox8.TabIndex = 89
        '
        'NotesBox2
        '
        Me.NotesBox2.Location = New System.Drawing.Point(8, 137)
        Me.NotesBox2.Name = "NotesBox2"
        Me.NotesBox2.Size = New System.Drawing.Size(560, 200)
        Me.NotesBox2.TabIndex = 97
        '
        'SubstituteNameList
        '
        Me.SubstituteNameList.Location = New System.Drawing.Point(574, 137)
        Me.SubstituteNameList.Name = "SubstituteNameList"
        Me.SubstituteNameList.Size = New System.Drawing.Size(150, 95)
        Me.SubstituteNameList.TabIndex = 98
        '
        'SubstituteReasonList
        '
        Me.SubstituteReasonList.Location = New System.Drawing.Point(8, 345)
        Me.SubstituteReasonList.Name = "SubstituteReasonList"
        Me.SubstituteReasonList.Size = New System.Drawing.Size(150, 95)
        Me.SubstituteReasonList.TabIndex = 99
        '
        'CommandPanel
        '
        Me.CommandPanel.Controls.Add(Me.LabelOne)
        Me.CommandPanel.Controls.Add(Me.SecondFieldLabel)
        Me.CommandPanel.Controls.Add(Me.ThirdFieldLabel)
        Me.CommandPanel.Controls.Add(Me.LabelTen)
        Me.CommandPanel.Controls.Add(Me.LabelSeven)
        Me.CommandPanel.Controls.Add(Me.txtAnnotazioneEntrata)
        Me.CommandPanel.Controls.Add(Me.cmbCategoriaEntrata)
        Me.CommandPanel.Controls.Add(Me.cmbTiposaeEntrata)
        Me.CommandPanel.Controls.Add(Me.cmbclassificazioneEntrata)
        Me.CommandPanel.Controls.Add(Me.txtProgrpec)
        Me.CommandPanel.Controls.Add(Me.txtMezzo)
        Me.CommandPanel.Controls.Add(Me.txtinoltrada)
        Me.CommandPanel.Controls.Add(Me.cmbDestinataUscita)
        Me.CommandPanel.Controls.Add(Me.lblMittenteUscita)
        Me.CommandPanel.Controls.Add(Me.txtAnnotazioneUscita)
        Me.CommandPanel.Controls.Add(Me.cmbCategoriaUscita)
        Me.CommandPanel.Controls.Add(Me.cmbTiposaeUscita)
        Me.CommandPanel.Controls.Add(Me.cmbclassificazioneUscita)
        Me.CommandPanel.Controls.Add(Me.CmbmezzoUscita)
        Me.CommandPanel.Controls.Add(Me.txtcitazionepaginaUscita)
        Me.CommandPanel.Controls.Add(Me.txtprognumUscita)
        Me.CommandPanel.Controls.Add(Me.txtprognumcateUscita)
        Me.CommandPanel.Controls.Add(Me.HistoryPanel)
        Me.CommandPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CommandPanel.Location = New System.Drawing.Point(3, 3)
        Me.CommandPanel.Name = "CommandPanel"
        Me.CommandPanel.Size = New System.Drawing.Size(861, 514)
        Me.CommandPanel.TabIndex = 100
        '
        'HistoryPanel
        '
        Me.HistoryPanel.Controls.Add(Me.iptxtFileHistory)
        Me.HistoryPanel.Location = New System.Drawing.Point(8, 143)
        Me.HistoryPanel.Name = "HistoryPanel"
        Me.HistoryPanel.Size = New System.Drawing.Size(400, 30)
        Me.HistoryPanel.TabIndex = 123
        '
        'iptxtFileHistory
        '
        Me.iptxtFileHistory.ForeColor = System.Drawing.Color.Silver
        Me.iptxtFileHistory.Location = New System.Drawing.Point(3, 5)
        Me.iptxtFileHistory.Name = "iptxtFileHistory"
        Me.iptxtFileHistory.Size = New System.Drawing.Size(390, 20)
        Me.iptxtFileHistory.TabIndex = 124
        '
        'txtAnnotazioneEntrata
        '
        Me.txtAnnotazioneEntrata.Location = New System.Drawing.Point(8, 36)
        Me.txtAnnotazioneEntrata.Name = "txtAnnotazioneEntrata"
        Me.txtAnnotazioneEntrata.Size = New System.Drawing.Size(150, 20)
        Me.txtAnnotazioneEntrata.TabIndex = 106
        '
        'txtProgrpec
        '
        Me.txtProgrpec.Location = New System.Drawing.Point(632, 36)
        Me.txtProgrpec.Name = "txtProgrpec"
        Me.txtProgrpec.Size = New System.Drawing.Size(150, 20)
        Me.txtProgrpec.TabIndex = 110
        '
        'txtMezzo
        '
        Me.txtMezzo.Location = New System.Drawing.Point(8, 61)
        Me.txtMezzo.Name = "txtMezzo"
        Me.txtMezzo.Size = New System.Drawing.Size(150, 20)
        Me.txtMezzo.TabIndex = 111
        '
        'txtinoltrada
        '
        Me.txtinoltrada.Location = New System.Drawing.Point(164, 61)
        Me.txtinoltrada.Name = "txtinoltrada"
        Me.txtinoltrada.Size = New System.Drawing.Size(150, 20)
        Me.txtinoltrada.TabIndex = 112
        '
        'cmbCategoriaEntrata
        '
        Me.cmbCategoriaEntrata.Location = New System.Drawing.Point(164, 36)
        Me.cmbCategoriaEntrata.Name = "cmbCategoriaEntrata"
        Me.cmbCategoriaEntrata.Size = New System.Drawing.Size(150, 21)
        Me.cmbCategoriaEntrata.TabIndex = 107
        '
        'cmbTiposaeEntrata
        '
        Me.cmbTiposaeEntrata.Location = New System.Drawing.Point(320, 36)
        Me.cmbTiposaeEntrata.Name = "cmbTiposaeEntrata"
        Me.cmbTiposaeEntrata.Size = New System.Drawing.Size(150, 21)
        Me.cmbTiposaeEntrata.TabIndex = 108
        '
        'cmbclassificazioneEntrata
        '
        Me.cmbclassificazioneEntrata.Location = New System.Drawing.Point(476, 36)
        Me.cmbclassificazioneEntrata.Name = "cmbclassificazioneEntrata"
        Me.cmbclassificazioneEntrata.Size = New System.Drawing.Size(150, 21)
        Me.cmbclassificazioneEntrata.TabIndex = 109
        '
        'cmbDestinataUscita
        '
        Me.cmbDestinataUscita.Location = New System.Drawing.Point(8, 89)
        Me.cmbDestinataUscita.Name = "cmbDestinataUscita"
        Me.cmbDestinataUscita.Size = New System.Drawing.Size(150, 21)
        Me.cmbDestinataUscita.TabIndex = 113
        '
        'lblMittenteUscita
        '
        Me.lblMittenteUscita.Location = New System.Drawing.Point(164, 89)
        Me.lblMittenteUscita.Name = "lblMittenteUscita"
        Me.lblMittenteUscita.Size = New System.Drawing.Size(150, 20)
        Me.lblMittenteUscita.TabIndex = 114
        Me.lblMittenteUscita.Text = "lblMittenteUscita"
        '
        'txtAnnotazioneUscita
        '
        Me.txtAnnotazioneUscita.Location = New System.Drawing.Point(320, 89)
        Me.txtAnnotazioneUscita.Name = "txtAnnotazioneUscita"
        Me.txtAnnotazioneUscita.Size = New System.Drawing.Size(150, 20)
        Me.txtAnnotazioneUscita.TabIndex = 115
        '
        'cmbCategoriaUscita
        '
        Me.cmbCategoriaUscita.Location = New System.Drawing.Point(476, 89)
        Me.cmbCategoriaUscita.Name = "cmbCategoriaUscita"
        Me.cmbCategoriaUscita.Size = New System.Drawing.Size(150, 21)
        Me.cmbCategoriaUscita.TabIndex = 116
        '
        'cmbTiposaeUscita
        '
        Me.cmbTiposaeUscita.Location = New System.Drawing.Point(632, 89)
        Me.cmbTiposaeUscita.Name = "cmbTiposaeUscita"
        Me.cmbTiposaeUscita.Size = New System.Drawing.Size(150, 21)
        Me.cmbTiposaeUscita.TabIndex = 117
        '
        'cmbclassificazioneUscita
        '
        Me.cmbclassificazioneUscita.Location = New System.Drawing.Point(8, 114)
        Me.cmbclassificazioneUscita.Name = "cmbclassificazioneUscita"
        Me.cmbclassificazioneUscita.Size = New System.Drawing.Size(150, 21)
        Me.cmbclassificazioneUscita.TabIndex = 118
        '
        'CmbmezzoUscita
        '
        Me.CmbmezzoUscita.Location = New System.Drawing.Point(164, 114)
        Me.CmbmezzoUscita.Name = "CmbmezzoUscita"
        Me.CmbmezzoUscita.Size = New System.Drawing.Size(150, 21)
        Me.CmbmezzoUscita.TabIndex = 119
        '
        'txtcitazionepaginaUscita
        '
        Me.txtcitazionepaginaUscita.Location = New System.Drawing.Point(320, 114)
        Me.txtcitazionepaginaUscita.Name = "txtcitazionepaginaUscita"
        Me.txtcitazionepaginaUscita.Size = New System.Drawing.Size(150, 20)
        Me.txtcitazionepaginaUscita.TabIndex = 120
        '
        'txtprognumUscita
        '
        Me.txtprognumUscita.Location = New System.Drawing.Point(476, 114)
        Me.txtprognumUscita.Name = "txtprognumUscita"
        Me.txtprognumUscita.Size = New System.Drawing.Size(150, 20)
        Me.txtprognumUscita.TabIndex = 121
        '
        'txtprognumcateUscita
        '
        Me.txtprognumcateUscita.Location = New System.Drawing.Point(632, 114)
        Me.txtprognumcateUscita.Name = "txtprognumcateUscita"
        Me.txtprognumcateUscita.Size = New System.Drawing.Size(150, 20)
        Me.txtprognumcateUscita.TabIndex = 122
        '
        'C1FlexGrid1
        '
        Me.C1FlexGrid1.ColumnInfo = "5,1,0,0,0,85,Columns:1{Caption:""DIRECCION"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "2{Caption:""TELEFONO"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "3{Caption:""TELEFONO1"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "4{Caption:""TELEFONO2"";}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.C1FlexGrid1.Rows.Count = 1
        Me.C1FlexGrid1.Location = New System.Drawing.Point(8, 8)
        Me.C1FlexGrid1.Name = "C1FlexGrid1"
        Me.C1FlexGrid1.Size = New System.Drawing.Size(560, 500)
        Me.C1FlexGrid1.TabIndex = 125
        '
        'CmbNombre
        '
        Me.CmbNombre.Location = New System.Drawing.Point(580, 8)
        Me.CmbNombre.Name = "CmbNombre"
        Me.CmbNombre.Size = New System.Drawing.Size(270, 21)
        Me.CmbNombre.TabIndex = 126
        '
        'btnNuevoNombre
        '
        Me.btnNuevoNombre.Location = New System.Drawing.Point(580, 33)
        Me.btnNuevoNombre.Name = "btnNuevoNombre"
        Me.btnNuevoNombre.Size = New System.Drawing.Size(270, 23)
        Me.btnNuevoNombre.TabIndex = 127
        Me.btnNuevoNombre.Text = "btnNuevoNombre"
        '
        'BtnNext
        '
        Me.BtnNext.Location = New System.Drawing.Point(580, 60)
        Me.BtnNext.Name = "BtnNext"
        Me.BtnNext.Size = New System.Drawing.Size(270, 23)
        Me.BtnNext.TabIndex = 128
        Me.BtnNext.Text = "BtnNext"
        Me.BtnNext.Enabled = False
        '
        'BtnEditar
        '
        Me.BtnEditar.Location = New System.Drawing.Point(580, 87)
        Me.BtnEditar.Name = "BtnEditar"
        Me.BtnEditar.Size = New System.Drawing.Size(270, 23)
        Me.BtnEditar.TabIndex = 129
        Me.BtnEditar.Text = "BtnEditar"
        Me.BtnEditar.Enabled = False
        '
        'BtnBuscaCita
        '
        Me.BtnBuscaCita.Location = New System.Drawing.Point(580, 114)
        Me.BtnBuscaCita.Name = "BtnBuscaCita"
        Me.BtnBuscaCita.Size = New System.Drawing.Size(270, 23)
        Me.BtnBuscaCita.TabIndex = 130
        Me.BtnBuscaCita.Text = "BtnBuscaCita"
        Me.BtnBuscaCita.Enabled = False
        '
        'btnImpTelDireccion
        '
        Me.btnImpTelDireccion.Location = New System.Drawing.Point(580, 213)
        Me.btnImpTelDireccion.Name = "btnImpTelDireccion"
        Me.btnImpTelDireccion.Size = New System.Drawing.Size(270, 23)
        Me.btnImpTelDireccion.TabIndex = 134
        Me.btnImpTelDireccion.Text = "btnImpTelDireccion"
        Me.btnImpTelDireccion.Visible = False
        '
        'rdnombretelefono
        '
        Me.rdnombretelefono.Location = New System.Drawing.Point(580, 141)
        Me.rdnombretelefono.Name = "rdnombretelefono"
        Me.rdnombretelefono.Size = New System.Drawing.Size(270, 20)
        Me.rdnombretelefono.TabIndex = 131
        Me.rdnombretelefono.Text = "rdnombretelefono"
        Me.rdnombretelefono.Checked = True
        '
        'rddireccion
        '
        Me.rddireccion.Location = New System.Drawing.Point(580, 165)
        Me.rddireccion.Name = "rddireccion"
        Me.rddireccion.Size = New System.Drawing.Size(270, 20)
        Me.rddireccion.TabIndex = 132
        Me.rddireccion.Text = "rddireccion"
        '
        'chtelf
        '
        Me.chtelf.Location = New System.Drawing.Point(580, 189)
        Me.chtelf.Name = "chtelf"
        Me.chtelf.Size = New System.Drawing.Size(270, 20)
        Me.chtelf.TabIndex = 133
        Me.chtelf.Text = "chtelf"
        '
        'txtemail1
        '
        Me.txtemail1.Location = New System.Drawing.Point(580, 240)
        Me.txtemail1.Name = "txtemail1"
        Me.txtemail1.Size = New System.Drawing.Size(270, 20)
        Me.txtemail1.TabIndex = 135
        '
        'txtCorreo
        '
        Me.txtCorreo.Location = New System.Drawing.Point(580, 264)
        Me.txtCorreo.Name = "txtCorreo"
        Me.txtCorreo.Size = New System.Drawing.Size(270, 20)
        Me.txtCorreo.TabIndex = 136
        '
        'txtPersona
        '
        Me.txtPersona.Location = New System.Drawing.Point(580, 288)
        Me.txtPersona.Name = "txtPersona"
        Me.txtPersona.Size = New System.Drawing.Size(270, 20)
        Me.txtPersona.TabIndex = 137
        '
        'BtnAnadir
        '
        Me.BtnAnadir.Location = New System.Drawing.Point(580, 314)
        Me.BtnAnadir.Name = "BtnAnadir"
        Me.BtnAnadir.Size = New System.Drawing.Size(270, 23)
        Me.BtnAnadir.TabIndex = 157
        Me.BtnAnadir.Text = "BtnAnadir"
        '
        'BtnImprimirListado
        '
        Me.BtnImprimirListado.Location = New System.Drawing.Point(580, 341)
        Me.BtnImprimirListado.Name = "BtnImprimirListado"
        Me.BtnImprimirListado.Size = New System.Drawing.Size(270, 23)
        Me.BtnImprimirListado.TabIndex = 158
        Me.BtnImprimirListado.Text = "BtnImprimirListado"
        '
        'BtnImprimirInforme
        '
        Me.BtnImprimirInforme.Location = New System.Drawing.Point(580, 368)
        Me.BtnImprimirInforme.Name = "BtnImprimirInforme"
        Me.BtnImprimirInforme.Size = New System.Drawing.Size(270, 23)
        Me.BtnImprimirInforme.TabIndex = 159
        Me.BtnImprimirInforme.Text = "BtnImprimirInforme"
        '
        'ClockLabel
        '
        Me.ClockLabel.Location = New System.Drawing.Point(260, 30)
        Me.ClockLabel.Name = "ClockLabel"
        Me.ClockLabel.Size = New System.Drawing.Size(120, 20)
        Me.ClockLabel.TabIndex = 3
        Me.ClockLabel.Text = "ClockLabel"
        Me.ClockLabel.Visible = False
        '
        'C1Sizer1
        '
        Me.C1Sizer1.Controls.Add(Me.FileNameComboBox1)
        Me.C1Sizer1.Controls.Add(Me.FileIdComboBox1)
        Me.C1Sizer1.Controls.Add(Me.OpenFileButton1)
        Me.C1Sizer1.Controls.Add(Me.DeleteFileButton1)
        Me.C1Sizer1.Controls.Add(Me.FileNameComboBox2)
        Me.C1Sizer1.Controls.Add(Me.FileIdComboBox2)
        Me.C1Sizer1.Controls.Add(Me.OpenFileButton2)
        Me.C1Sizer1.Controls.Add(Me.DeleteFileButton2)
        Me.C1Sizer1.Controls.Add(Me.AddFileButton1)
        Me.C1Sizer1.Controls.Add(Me.AddFileButton2)
        Me.C1Sizer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1Sizer1.Location = New System.Drawing.Point(3, 3)
        Me.C1Sizer1.Name = "C1Sizer1"
        Me.C1Sizer1.Size = New System.Drawing.Size(861, 514)
        Me.C1Sizer1.TabIndex = 148
        '
        'FileNameComboBox1
        '
        Me.FileNameComboBox1.Location = New System.Drawing.Point(8, 8)
        Me.FileNameComboBox1.Name = "FileNameComboBox1"
        Me.FileNameComboBox1.Size = New System.Drawing.Size(300, 21)
        Me.FileNameComboBox1.TabIndex = 149
        '
        'FileIdComboBox1
        '
        Me.FileIdComboBox1.Location = New System.Drawing.Point(314, 8)
        Me.FileIdComboBox1.Name = "FileIdComboBox1"
        Me.FileIdComboBox1.Size = New System.Drawing.Size(60, 21)
        Me.FileIdComboBox1.TabIndex = 150
        Me.FileIdComboBox1.Visible = False
        '
        'FileNameComboBox2
        '
        Me.FileNameComboBox2.Location = New System.Drawing.Point(8, 39)
        Me.FileNameComboBox2.Name = "FileNameComboBox2"
        Me.FileNameComboBox2.Size = New System.Drawing.Size(300, 21)
        Me.FileNameComboBox2.TabIndex = 153
        '
        'FileIdComboBox2
        '
        Me.FileIdComboBox2.Location = New System.Drawing.Point(314, 39)
        Me.FileIdComboBox2.Name = "FileIdComboBox2"
        Me.FileIdComboBox2.Size = New System.Drawing.Size(60, 21)
        Me.FileIdComboBox2.TabIndex = 154
        Me.FileIdComboBox2.Visible = False
        '
        'OpenFileButton1
        '
        Me.OpenFileButton1.Location = New System.Drawing.Point(380, 8)
        Me.OpenFileButton1.Name = "OpenFileButton1"
        Me.OpenFileButton1.Size = New System.Drawing.Size(110, 23)
        Me.OpenFileButton1.TabIndex = 151
        Me.OpenFileButton1.Text = "OpenFileButton1"
        Me.OpenFileButton1.Enabled = False
        '
        'DeleteFileButton1
        '
        Me.DeleteFileButton1.Location = New System.Drawing.Point(496, 8)
        Me.DeleteFileButton1.Name = "DeleteFileButton1"
        Me.DeleteFileButton1.Size = New System.Drawing.Size(110, 23)
        Me.DeleteFileButton1.TabIndex = 152
        Me.DeleteFileButton1.Text = "DeleteFileButton1"
        Me.DeleteFileButton1.Enabled = False
        '
        'OpenFileButton2
        '
        Me.OpenFileButton2.Location = New System.Drawing.Point(380, 39)
        Me.OpenFileButton2.Name = "OpenFileButton2"
        Me.OpenFileButton2.Size = New System.Drawing.Size(110, 23)
        Me.OpenFileButton2.TabIndex = 155
        Me.OpenFileButton2.Text = "OpenFileButton2"
        Me.OpenFileButton2.Enabled = False
        '
        'DeleteFileButton2
        '
        Me.DeleteFileButton2.Location = New System.Drawing.Point(496, 39)
        Me.DeleteFileButton2.Name = "DeleteFileButton2"
        Me.DeleteFileButton2.Size = New System.Drawing.Size(110, 23)
        Me.DeleteFileButton2.TabIndex = 156
        Me.DeleteFileButton2.Text = "DeleteFileButton2"
        Me.DeleteFileButton2.Enabled = False
        '
        'AddFileButton1
        '
        Me.AddFileButton1.Location = New System.Drawing.Point(612, 8)
        Me.AddFileButton1.Name = "AddFileButton1"
        Me.AddFileButton1.Size = New System.Drawing.Size(110, 23)
        Me.AddFileButton1.TabIndex = 160
        Me.AddFileButton1.Text = "AddFileButton1"
        '
        'AddFileButton2
        '
        Me.AddFileButton2.Location = New System.Drawing.Point(612, 39)
        Me.AddFileButton2.Name = "AddFileButton2"
        Me.AddFileButton2.Size = New System.Drawing.Size(110, 23)
        Me.AddFileButton2.TabIndex = 161
        Me.AddFileButton2.Text = "AddFileButton2"
        '
        'PictureBoxFour
        '
        Me.PictureBoxFour.Location = New System.Drawing.Point(388, 312)
        Me.PictureBoxFour.Name = "PictureBoxFour"
        Me.PictureBoxFour.Size = New System.Drawing.Size(20, 20)
        Me.PictureBoxFour.TabIndex = 65
        '
        'ImagePictureBox
        '
        Me.ImagePictureBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImagePictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ImagePictureBox.Location = New System.Drawing.Point(8, 8)
        Me.ImagePictureBox.Name = "ImagePictureBox"
        Me.ImagePictureBox.Size = New System.Drawing.Size(120, 140)
        Me.ImagePictureBox.TabIndex = 5
        '
        'RichTextModeOption
        '
        Me.RichTextModeOption.Checked = True
        Me.RichTextModeOption.Location = New System.Drawing.Point(0, 0)
        Me.RichTextModeOption.Name = "RichTextModeOption"
        Me.RichTextModeOption.Size = New System.Drawing.Size(150, 20)
        Me.RichTextModeOption.TabIndex = 142
        Me.RichTextModeOption.Text = "RichTextModeOption"
        '
        'PlainTextModeOption
        '
        Me.PlainTextModeOption.Location = New System.Drawing.Point(156, 0)
        Me.PlainTextModeOption.Name = "PlainTextModeOption"
        Me.PlainTextModeOption.Size = New System.Drawing.Size(150, 20)
        Me.PlainTextModeOption.TabIndex = 143
        Me.PlainTextModeOption.Text = "PlainTextModeOption"
        '
        'ContentPanel
        '
        Me.ContentPanel.Controls.Add(Me.RichTextModeOption)
        Me.ContentPanel.Controls.Add(Me.PlainTextModeOption)
        Me.ContentPanel.Controls.Add(Me.RichTextPanel)
        Me.ContentPanel.Controls.Add(Me.PlainTextPanel)
        Me.ContentPanel.Enabled = False
        Me.ContentPanel.Location = New System.Drawing.Point(8, 36)
        Me.ContentPanel.Name = "ContentPanel"
        Me.ContentPanel.Size = New System.Drawing.Size(850, 476)
        Me.ContentPanel.TabIndex = 141
        '
        'RichTextPanel
        '
        Me.RichTextPanel.Controls.Add(Me.NotesBox)
        Me.RichTextPanel.Location = New System.Drawing.Point(0, 24)
        Me.RichTextPanel.Name = "RichTextPanel"
        Me.RichTextPanel.Size = New System.Drawing.Size(850, 452)
        Me.RichTextPanel.TabIndex = 144
        '
        'PlainTextPanel
        '
        Me.PlainTextPanel.Controls.Add(Me.PlainNotesBox)
        Me.PlainTextPanel.Visible = False
        Me.PlainTextPanel.Location = New System.Drawing.Point(0, 24)
        Me.PlainTextPanel.Name = "PlainTextPanel"
        Me.PlainTextPanel.Size = New System.Drawing.Size(850, 452)
        Me.PlainTextPanel.TabIndex = 145
        '
        'FirstHintTextBox
        '
        Me.FirstHintTextBox.Location = New System.Drawing.Point(228, 37)
        Me.FirstHintTextBox.Name = "FirstHintTextBox"
        Me.FirstHintTextBox.Size = New System.Drawing.Size(120, 20)
        Me.FirstHintTextBox.TabIndex = 12
        Me.FirstHintTextBox.ForeColor = System.Drawing.Color.Silver
        '
        'SecondHintTextBox
        '
        Me.SecondHintTextBox.Location = New System.Drawing.Point(454, 37)
        Me.SecondHintTextBox.Name = "SecondHintTextBox"
        Me.SecondHintTextBox.Size = New System.Drawing.Size(120, 20)
        Me.SecondHintTextBox.TabIndex = 14
        Me.SecondHintTextBox.ForeColor = System.Drawing.Color.Silver
        '
        'ThirdHintTextBox
        '
        Me.ThirdHintTextBox.Location = New System.Drawing.Point(680, 37)
        Me.ThirdHintTextBox.Name = "ThirdHintTextBox"
        Me.ThirdHintTextBox.Size = New System.Drawing.Size(120, 20)
        Me.ThirdHintTextBox.TabIndex = 16
        Me.ThirdHintTextBox.ForeColor = System.Drawing.Color.Silver
        '
        'FourthHintTextBox
        '
        Me.FourthHintTextBox.Location = New System.Drawing.Point(228, 61)
        Me.FourthHintTextBox.Name = "FourthHintTextBox"
        Me.FourthHintTextBox.Size = New System.Drawing.Size(120, 20)
        Me.FourthHintTextBox.TabIndex = 18
        Me.FourthHintTextBox.ForeColor = System.Drawing.Color.Silver
        '
        'ImagePathTextBox
        '
        Me.ImagePathTextBox.Location = New System.Drawing.Point(8, 152)
        Me.ImagePathTextBox.Name = "ImagePathTextBox"
        Me.ImagePathTextBox.Size = New System.Drawing.Size(120, 20)
        Me.ImagePathTextBox.TabIndex = 6
        Me.ImagePathTextBox.ForeColor = System.Drawing.Color.Silver
        '
        'SecondFieldLabel
        '
        Me.SecondFieldLabel.BackColor = System.Drawing.Color.White
        Me.SecondFieldLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SecondFieldLabel.Location = New System.Drawing.Point(164, 8)
        Me.SecondFieldLabel.Name = "SecondFieldLabel"
        Me.SecondFieldLabel.Size = New System.Drawing.Size(150, 20)
        Me.SecondFieldLabel.TabIndex = 102
        Me.SecondFieldLabel.Text = "SecondFieldLabel"
        '
        'ThirdFieldLabel
        '
        Me.ThirdFieldLabel.BackColor = System.Drawing.Color.White
        Me.ThirdFieldLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ThirdFieldLabel.Location = New System.Drawing.Point(320, 8)
        Me.ThirdFieldLabel.Name = "ThirdFieldLabel"
        Me.ThirdFieldLabel.Size = New System.Drawing.Size(150, 20)
        Me.ThirdFieldLabel.TabIndex = 103
        Me.ThirdFieldLabel.Text = "ThirdFieldLabel"
        '
        'PlainNotesBox
        '
        Me.PlainNotesBox.ContextMenuStrip = Me.ContextMenu
        Me.PlainNotesBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PlainNotesBox.Location = New System.Drawing.Point(0, 0)
        Me.PlainNotesBox.Name = "PlainNotesBox"
        Me.PlainNotesBox.Size = New System.Drawing.Size(850, 452)
        Me.PlainNotesBox.TabIndex = 147
        '
        'NotesPrintDialog
        '
        Me.NotesPrintDialog.Document = Me.PrintDocument
        Me.NotesPrintDialog.UseEXDialog = True
        '
        'KeyConfirmButton
        '
        Me.KeyConfirmButton.Enabled = False
        Me.KeyConfirmButton.Location = New System.Drawing.Point(166, 6)
        Me.KeyConfirmButton.Name = "KeyConfirmButton"
        Me.KeyConfirmButton.Size = New System.Drawing.Size(150, 23)
        Me.KeyConfirmButton.TabIndex = 139
        Me.KeyConfirmButton.Text = "KeyConfirmButton"
        '
        'MainForm3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(875, 602)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ClockLabel)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.LabelNine)
        Me.Controls.Add(Me.myc1RichZgl01ToolStrip)
        Me.Name = "MainForm3"
        Me.Text = "MainForm3"
        CType(Me.C1Sizer1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1Sizer1.ResumeLayout(False)
        Me.C1Sizer1.PerformLayout()
        Me.PlainTextPanel.ResumeLayout(False)
        Me.RichTextPanel.ResumeLayout(False)
        Me.ContentPanel.ResumeLayout(False)
        Me.ContentPanel.PerformLayout()
        Me.Panel.ResumeLayout(False)
        Me.HistoryPanel.ResumeLayout(False)
        Me.CommandPanel.ResumeLayout(False)
        Me.CommandPanel.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.ContextMenu.ResumeLayout(False)
        Me.myc1RichZgl01ToolStrip.ResumeLayout(False)
        Me.myc1RichZgl01ToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
