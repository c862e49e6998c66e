' Out of the build (App.vbproj leaves src/Repeated/** out). Moved verbatim from src/MainForm3.vb:
' its second list of controls, under names that no code uses (MainForm3.Designer.vb declares the
' controls that the code uses; 12 of these clashed with them, BC31060).
Partial Public NotInheritable Class MainForm3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Because these fields are declared WithEvents, assigning a new instance moves every Handles
    ''' clause to the new object and detaches the old one. Replacing a control at run time therefore
    ''' keeps its handlers, and the old control stops raising them.
    ''' </summary>
    Friend WithEvents _sizerHeader As C1.Win.C1Sizer.C1Sizer
    ''' <summary>
    ''' RadioButtons with AutoCheck on clear each other only within the same parent container. These
    ''' two options exclude each other only if they share a parent. CheckedChanged fires on both
    ''' buttons: the one cleared and the one set.
    ''' </summary>
    Friend WithEvents _optCompany As System.Windows.Forms.RadioButton
    Friend WithEvents _optPrivate As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' A ToolStrip shows only the items in its Items collection. Items that do not fit move to the
    ''' overflow button, because CanOverflow is True by default.
    ''' </summary>
    Friend WithEvents _toolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents _btnExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents _btnSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents _btnDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents _separatorSave As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _btnEmail As System.Windows.Forms.ToolStripButton
    Friend WithEvents _btnWeb As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' ButtonClick fires only when the main face is pressed. The arrow opens DropDownItems, which
    ''' hold the font size items declared next, each raising its own Click.
    ''' </summary>
    Friend WithEvents _btnOptions As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents _increaseFontItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _decreaseFontItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The separator only draws a divider, and keyboard navigation skips it.
    ''' </summary>
    Friend WithEvents _separatorHelp As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _btnHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents _sizerPersonal As C1.Win.C1Sizer.C1Sizer
    Friend WithEvents _sizerContact As C1.Win.C1Sizer.C1Sizer
    Friend WithEvents _txtName As C1.Win.C1Input.C1TextBox
    Friend WithEvents _btnPhoto As C1.Win.C1Input.C1Button
    Friend WithEvents _txtPhotoPath As C1.Win.C1Input.C1TextBox
    Friend WithEvents _txtWeb As C1.Win.C1Input.C1TextBox
    Friend WithEvents _txtEmail As C1.Win.C1Input.C1TextBox
    Friend WithEvents _txtSurnames As C1.Win.C1Input.C1TextBox
    Friend WithEvents _txtPersonalPhone3 As C1.Win.C1Input.C1TextBox
    Friend WithEvents _txtPersonalPhone2 As C1.Win.C1Input.C1TextBox
    ''' <summary>
    ''' A Label takes no focus. With UseMnemonic on, which is the default, an ampersand in Text
    ''' marks an access key that moves focus to the next control in tab order. A literal ampersand
    ''' therefore has to be written twice.
    ''' </summary>
    Friend WithEvents _lblPersonalPhones As System.Windows.Forms.Label
    Friend WithEvents _txtPersonalCountry As C1.Win.C1Input.C1TextBox
    Friend WithEvents _txtPersonalZip As C1.Win.C1Input.C1TextBox
    Friend WithEvents _lblPersonalProvince As System.Windows.Forms.Label
    Friend WithEvents _lblPersonalCity As System.Windows.Forms.Label
    Friend WithEvents _lblPersonalAddress As System.Windows.Forms.Label
    Friend WithEvents _txtPersonalPhone1 As C1.Win.C1Input.C1TextBox
    Friend WithEvents _txtPersonalProvince As C1.Win.C1Input.C1TextBox
    Friend WithEvents _txtPersonalCity As C1.Win.C1Input.C1TextBox
    Friend WithEvents _txtPersonalAddress As C1.Win.C1Input.C1TextBox
    ''' <summary>
    ''' An image loaded with Image.FromFile keeps its file locked until that Image is disposed.
    ''' Assigning a new Image to a PictureBox does not dispose the old one.
    ''' </summary>
    Friend WithEvents _picPhoto As System.Windows.Forms.PictureBox
    Friend WithEvents _lblCompany As System.Windows.Forms.Label
    Friend WithEvents _txtCompany As C1.Win.C1Input.C1TextBox
    Friend WithEvents _txtFax As C1.Win.C1Input.C1TextBox
    Friend WithEvents _txtCompanyPhone2 As C1.Win.C1Input.C1TextBox
    Friend WithEvents _lblCompanyPhones As System.Windows.Forms.Label
    Friend WithEvents _txtCompanyCountry As C1.Win.C1Input.C1TextBox
    Friend WithEvents _txtCompanyZip As C1.Win.C1Input.C1TextBox
    Friend WithEvents _lblCompanyProvince As System.Windows.Forms.Label
    Friend WithEvents _lblCompanyCity As System.Windows.Forms.Label
    Friend WithEvents _lblCompanyAddress As System.Windows.Forms.Label
    Friend WithEvents _txtCompanyPhone1 As C1.Win.C1Input.C1TextBox
    Friend WithEvents _txtCompanyProvince As C1.Win.C1Input.C1TextBox
    Friend WithEvents _txtCompanyCity As C1.Win.C1Input.C1TextBox
    Friend WithEvents _txtCompanyAddress As C1.Win.C1Input.C1TextBox
    Friend WithEvents _dateOther As Dbi.WinControl.DropDate.dbiDropDate
    Friend WithEvents _dateSaint As Dbi.WinControl.DropDate.dbiDropDate
    Friend WithEvents _dateBirthday As Dbi.WinControl.DropDate.dbiDropDate
    Friend WithEvents _picBirthday As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' ImageList is a component, not a control, so it never appears in Controls. Controls that use
    ''' it pick an image by index or key, so the order of Images decides what index-based picture
    ''' boxes or buttons show.
    ''' </summary>
    Friend WithEvents _imageList As System.Windows.Forms.ImageList
    ''' <summary>
    ''' SelectedIndex is -1 while nothing is chosen. With the DropDown style the typed Text need not
    ''' match any item, so a value read from Text may not be in Items.
    ''' </summary>
    Friend WithEvents _cmbBeforeOther As System.Windows.Forms.ComboBox
    Friend WithEvents _cmbBeforeSaint As System.Windows.Forms.ComboBox
    Friend WithEvents _cmbBeforeBirthday As System.Windows.Forms.ComboBox
    Friend WithEvents _picOther As System.Windows.Forms.PictureBox
    Friend WithEvents _picSaint As System.Windows.Forms.PictureBox
    Friend WithEvents _lblCaption13 As System.Windows.Forms.Label
    Friend WithEvents _lblCaption12 As System.Windows.Forms.Label
    Friend WithEvents _lblAdditional1 As System.Windows.Forms.Label
    Friend WithEvents _txtAdditional1 As C1.Win.C1Input.C1TextBox
    Friend WithEvents _lblAdditional3 As System.Windows.Forms.Label
    Friend WithEvents _lblAdditional2 As System.Windows.Forms.Label
    Friend WithEvents _txtAdditional3 As C1.Win.C1Input.C1TextBox
    Friend WithEvents _txtAdditional2 As C1.Win.C1Input.C1TextBox
    ''' <summary>
    ''' SelectionBullet, SelectionIndent and SelectionColor act on the current selection, or on text
    ''' typed next when nothing is selected. Only the Rtf property keeps those settings when the
    ''' content is stored.
    ''' </summary>
    Friend WithEvents _rtbExpanded As System.Windows.Forms.RichTextBox
    Friend WithEvents _lblCaption19 As System.Windows.Forms.Label
    Friend WithEvents _lblCaption15 As System.Windows.Forms.Label
    Friend WithEvents _lblCaption14 As System.Windows.Forms.Label
    Friend WithEvents _cmbGroup As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Hiding, moving or disabling a Panel applies to all of its child controls. A child of a
    ''' disabled panel reports Enabled as False even though its own setting is unchanged.
    ''' </summary>
    Friend WithEvents _panel1 As System.Windows.Forms.Panel
    Friend WithEvents _lblReserved As C1.Win.C1Input.C1Label
    Friend WithEvents _btnNew As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' The main face raises ButtonClick. The print choices below sit in DropDownItems and each
    ''' raise their own Click, so pressing the face and choosing an item are separate paths.
    ''' </summary>
    Friend WithEvents _btnPrint As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents _printSheetItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _printExpandedItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _btnExtra As System.Windows.Forms.ToolStripButton
    Friend WithEvents _lblCaption11 As System.Windows.Forms.Label
    ''' <summary>
    ''' ShowDialog returns DialogResult.OK only when a file is chosen, and FileName is read after
    ''' that. Filter takes pairs of description and pattern separated by a vertical bar, and a
    ''' malformed Filter throws ArgumentException when it is set.
    ''' </summary>
    Friend WithEvents _openFileDialog As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' SourceControl returns the control on which the menu was opened. That lets one menu's cut,
    ''' copy, paste and format items serve several text boxes.
    ''' </summary>
    Friend WithEvents _contextMenu As System.Windows.Forms.ContextMenuStrip
    ''' <summary>
    ''' CanUndo is False when a text control has nothing to undo, so calling Undo then changes
    ''' nothing.
    ''' </summary>
    Friend WithEvents _undoItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _separatorEdit1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _copyItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _cutItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _pasteItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _deleteItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _separatorFormat As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _formatTextItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _colorTextItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _paragraphItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _normalParagraphItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _bulletItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _indentMoreItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _indentLessItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _printItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _separatorPrint As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' The chosen Font and Color are read after ShowDialog returns OK. The colour choice is offered
    ''' only when ShowColor is True.
    ''' </summary>
    Friend WithEvents _fontDialog As System.Windows.Forms.FontDialog
    ''' <summary>
    ''' Color holds the choice after OK. On Cancel it keeps the value it had before the dialog
    ''' opened.
    ''' </summary>
    Friend WithEvents _colorDialog As System.Windows.Forms.ColorDialog
    ''' <summary>
    ''' The printer the user picks is stored in the PrinterSettings of the Document assigned to this
    ''' dialog. That document must then be printed for the choice to take effect.
    ''' </summary>
    Friend WithEvents _printDialog As System.Windows.Forms.PrintDialog
    ''' <summary>
    ''' The PrintPage handler of this document is called once per page. Setting HasMorePages to
    ''' False is what ends the print job, so a handler that never clears it keeps printing.
    ''' </summary>
    Friend WithEvents _printDocument As System.Drawing.Printing.PrintDocument
    Friend WithEvents _txtDate1 As C1.Win.C1Input.C1TextBox
    Friend WithEvents _txtDate3 As C1.Win.C1Input.C1TextBox
    Friend WithEvents _txtDate2 As C1.Win.C1Input.C1TextBox
    Friend WithEvents _lblWebCaption As System.Windows.Forms.Label
    Friend WithEvents _lblEmailCaption As System.Windows.Forms.Label
    Friend WithEvents _lblTaxIdCaption As System.Windows.Forms.Label
    Friend WithEvents _lblNameCaption As System.Windows.Forms.Label
    ''' <summary>
    ''' These fields duplicate the name, address, phone, web and group fields declared above. Both
    ''' sets exist on the form at once, so code that fills or reads one set leaves the other
    ''' unchanged.
    ''' </summary>
    Friend WithEvents _txtPhoneLegacy1 As C1.Win.C1Input.C1TextBox
    Friend WithEvents _txtWebLegacy As C1.Win.C1Input.C1TextBox
    Friend WithEvents _cmbGroupLegacy As System.Windows.Forms.ComboBox
    Friend WithEvents _lblAdditional1Legacy As System.Windows.Forms.Label
    Friend WithEvents _txtAdditional1Legacy As C1.Win.C1Input.C1TextBox
    Friend WithEvents _lblAdditional3Legacy As System.Windows.Forms.Label
    Friend WithEvents _lblAdditional2Legacy As System.Windows.Forms.Label
    Friend WithEvents _txtAdditional3Legacy As C1.Win.C1Input.C1TextBox
    Friend WithEvents _txtAdditional2Legacy As C1.Win.C1Input.C1TextBox
    Friend WithEvents _txtFaxLegacy As C1.Win.C1Input.C1TextBox
    Friend WithEvents _txtPhone2Legacy As C1.Win.C1Input.C1TextBox
    Friend WithEvents _lblPhonesLegacy As System.Windows.Forms.Label
    Friend WithEvents _txtCountryLegacy As C1.Win.C1Input.C1TextBox
    Friend WithEvents _txtZipLegacy As C1.Win.C1Input.C1TextBox
    Friend WithEvents _lblProvinceLegacy As System.Windows.Forms.Label
    Friend WithEvents _lblCityLegacy As System.Windows.Forms.Label
    Friend WithEvents _lblAddressLegacy As System.Windows.Forms.Label
    Friend WithEvents _txtProvinceLegacy As C1.Win.C1Input.C1TextBox
    Friend WithEvents _txtCityLegacy As C1.Win.C1Input.C1TextBox
    Friend WithEvents _txtAddressLegacy As C1.Win.C1Input.C1TextBox
    Friend WithEvents _txtEmailLegacy As C1.Win.C1Input.C1TextBox
    Friend WithEvents _txtTaxIdLegacy As C1.Win.C1Input.C1TextBox
    Friend WithEvents _txtNameLegacy As C1.Win.C1Input.C1TextBox
    Friend WithEvents _lblCaption17 As System.Windows.Forms.Label
    ''' <summary>
    ''' Fixed rows count in Rows.Count, so data rows start at Rows.Fixed. Reading from row 0 would
    ''' return header captions instead of data.
    ''' </summary>
    Friend WithEvents _gridFlex As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents _rtbExpandedCompany As System.Windows.Forms.RichTextBox
    Friend WithEvents _btnAccessLegacy As C1.Win.C1Input.C1Button
    Friend WithEvents _lblCaption18 As System.Windows.Forms.Label
    Friend WithEvents _panel2 As System.Windows.Forms.Panel
    Friend WithEvents _panel3 As System.Windows.Forms.Panel
    Friend WithEvents _lblReservedCompany As C1.Win.C1Input.C1Label
    ''' <summary>
    ''' PrintForm prints an image of the form's client area as it is drawn. Anything scrolled out of
    ''' view or hidden at print time does not appear on the page.
    ''' </summary>
    Friend WithEvents _printForm As Microsoft.VisualBasic.PowerPacks.Printing.PrintForm
    Friend WithEvents _printPersonalItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _removePasswordItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _btnRemoveKey As System.Windows.Forms.ToolStripButton
    Friend WithEvents _btnPassword As System.Windows.Forms.ToolStripButton
    Friend WithEvents _lblCaption1 As System.Windows.Forms.Label
    ''' <summary>
    ''' Items can hold any object. The list shows each object's ToString, or the member named by
    ''' DisplayMember, so SelectedItem returns the object itself, not the shown text.
    ''' </summary>
    Friend WithEvents _cmbDocuments As System.Windows.Forms.ComboBox
    Friend WithEvents _sizerDocuments As C1.Win.C1Sizer.C1Sizer
    ''' <summary>
    ''' One ToolTip serves every control given text through SetToolTip. Setting new text for the
    ''' same control replaces the old text, and setting Nothing removes it.
    ''' </summary>
    Friend WithEvents _toolTip As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Each ToolStrip holds its own Items. A ToolStripItem belongs to one strip at a time, so the
    ''' add, view and delete buttons of each strip are declared separately.
    ''' </summary>
    Friend WithEvents _toolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents _btnAddPersonal As System.Windows.Forms.ToolStripButton
    Friend WithEvents _btnRemovePersonal As System.Windows.Forms.ToolStripButton
    Friend WithEvents _btnEditPersonal As System.Windows.Forms.ToolStripButton
    Friend WithEvents _toolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents _btnAdd3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents _btnView3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents _btnDelete3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents _cmbContactDocs As System.Windows.Forms.ComboBox
    Friend WithEvents _btnReserved As C1.Win.C1Input.C1Button
    ''' <summary>
    ''' This is a separate ComboBox from the documents combo declared above. Items added to one do
    ''' not appear in the other.
    ''' </summary>
    Friend WithEvents _cmbDocumentsLegacy As System.Windows.Forms.ComboBox
    Friend WithEvents _lblCaption2 As System.Windows.Forms.Label
    Friend WithEvents _sizerContacts As C1.Win.C1Sizer.C1Sizer
    Friend WithEvents _toolStrip4 As System.Windows.Forms.ToolStrip
    Friend WithEvents _btnAdd4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents _btnView4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents _btnDelete4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents _cmbContactDocsLegacy As System.Windows.Forms.ComboBox
    Friend WithEvents _btnPrintPersonal As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread through the message loop. Handlers may
    ''' therefore touch controls directly, but a long handler blocks the window.
    ''' </summary>
    Friend WithEvents _timer As System.Windows.Forms.Timer

End Class
