<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class BookingForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent creates every control field declared below, and until it returns they
    ''' are all Nothing. No code may touch them before this call. Because the fields are WithEvents,
    ''' their Handles methods are wired up as each one is assigned inside it.
    ''' </summary>
    Public Sub New()
        ' Llamada necesaria para el Diseñador
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal e As Boolean)
        ' The Finally makes sure the base form still releases its handle and child controls even
        ' if disposing the component container throws.
        Try
            ' e is True only on an explicit Dispose call. On the finalizer path other managed
            ' objects may already be finalized, so the container is left alone. _components stays
            ' Nothing when the form holds no non-control components, hence the check.
            If e AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' Runs whether e is True or False and whether or not the container disposal failed, so
            ' the base cleanup is never skipped.
            MyBase.Dispose(e)
        End Try
    End Sub

    'Required by the Windows Form Designer

    ''' <summary>
    ''' Reassigning any WithEvents field detaches its Handles methods from the old control and
    ''' attaches them to the new one. Setting a field to Nothing silently disconnects those
    ''' handlers, so swap controls by assignment rather than by editing the Controls collection
    ''' alone.
    ''' </summary>
    Friend WithEvents _mainToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents _firstToolButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _addDocButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _saveButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _deleteButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _contactComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _contactLabel As System.Windows.Forms.Label
    Friend WithEvents _dateGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _endTimeEdit As C1.Win.C1Input.C1DateEdit
    Friend WithEvents _endDateEdit As C1.Win.C1Input.C1DateEdit
    Friend WithEvents _startTimeEdit As C1.Win.C1Input.C1DateEdit
    Friend WithEvents _startDateEdit As C1.Win.C1Input.C1DateEdit
    Friend WithEvents _secondLabel As System.Windows.Forms.Label
    Friend WithEvents _firstLabel As System.Windows.Forms.Label
    Friend WithEvents _sizerLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents _typeGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _typePictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents _typeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _warningGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _warningPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents _warningComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _periodComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _statusGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _finishedRadio As System.Windows.Forms.RadioButton
    Friend WithEvents _inProgressRadio As System.Windows.Forms.RadioButton
    Friend WithEvents _pendingRadio As System.Windows.Forms.RadioButton
    Friend WithEvents _phasesGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _endDelayLabel As System.Windows.Forms.Label
    Friend WithEvents _startDelayLabel As System.Windows.Forms.Label
    Friend WithEvents _finishedLabel As System.Windows.Forms.Label
    Friend WithEvents _startedLabel As System.Windows.Forms.Label
    Friend WithEvents _phaseCountLabel As System.Windows.Forms.Label
    Friend WithEvents _progressMeter As Dbi.WinControl.Meter.dbiMeter
    Friend WithEvents _tabControl As System.Windows.Forms.TabControl
    Friend WithEvents _firstTabPage As System.Windows.Forms.TabPage
    Friend WithEvents _secondTabPage As System.Windows.Forms.TabPage
    Friend WithEvents _imageList As System.Windows.Forms.ImageList
    Friend WithEvents _priorityCheck As System.Windows.Forms.CheckBox
    Friend WithEvents _ownCheck As System.Windows.Forms.CheckBox
    Friend WithEvents _tenthLabel As System.Windows.Forms.Label
    Friend WithEvents _fifthToolSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _contactButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _seventhToolButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _eighthToolButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _firstCombo As System.Windows.Forms.ComboBox
    Friend WithEvents _secondCombo As System.Windows.Forms.ComboBox
    Friend WithEvents _colorDialog As System.Windows.Forms.ColorDialog
    Friend WithEvents _documentsLabel As System.Windows.Forms.Label
    Friend WithEvents _documentsComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _secondToolSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _deleteDocButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _thirdToolSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _addPhaseButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _fourthToolSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _fifteenthToolButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _printSplitButton As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents _printDocument As System.Drawing.Printing.PrintDocument
    Friend WithEvents _printDialog As System.Windows.Forms.PrintDialog
    Friend WithEvents _pageSetupMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _printPreviewMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _pageSetupDialog As System.Windows.Forms.PageSetupDialog
    Friend WithEvents _printPreviewDialog As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents _fontDialog As System.Windows.Forms.FontDialog
    Friend WithEvents _sixteenthToolButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _contextMenu1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _firstMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _copyMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _cutMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _pasteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _firstMenuSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _deleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _fifthMenuSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _formatMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _textColorMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _backColorMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _sixthMenuSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _paragraphMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _normalMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _bulletMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _indentMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _outdentMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _printMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _openDocButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _docContactComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _optionsButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _panel As System.Windows.Forms.Panel
    Friend WithEvents _richTextBox As System.Windows.Forms.RichTextBox
    Friend WithEvents _clickLabel As System.Windows.Forms.Label
    Friend WithEvents _flexGrid As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents _nameTextBox As C1.Win.C1Input.C1TextBox
    Friend WithEvents _plannedStartEdit As C1.Win.C1Input.C1DateEdit
    Friend WithEvents _actualStartEdit As C1.Win.C1Input.C1DateEdit
    Friend WithEvents _startCondCombo As C1.Win.C1List.C1Combo
    Friend WithEvents _actualEndEdit As C1.Win.C1Input.C1DateEdit
    Friend WithEvents _plannedEndEdit As C1.Win.C1Input.C1DateEdit
    Friend WithEvents _endCondCombo As C1.Win.C1List.C1Combo
    Friend WithEvents _endCondStartCombo As C1.Win.C1List.C1Combo
    Friend WithEvents _startCondEndCombo As C1.Win.C1List.C1Combo
    Friend WithEvents _helpButton As C1.Win.C1Input.C1Button
    Friend WithEvents _deletePhaseButton As C1.Win.C1Input.C1Button
    Friend WithEvents _modifyPhaseButton As C1.Win.C1Input.C1Button
    Friend WithEvents _addFormButton As C1.Win.C1Input.C1Button
    Friend WithEvents _eighthLabel As C1.Win.C1Input.C1Label
    Friend WithEvents _ninthLabel As C1.Win.C1Input.C1Label
    Friend WithEvents _sixthLabel As C1.Win.C1Input.C1Label
    Friend WithEvents _seventhLabel As C1.Win.C1Input.C1Label
    Friend WithEvents _fourthLabel As C1.Win.C1Input.C1Label
    Friend WithEvents _fifthLabel As C1.Win.C1Input.C1Label
    Friend WithEvents _thirdLabel As C1.Win.C1Input.C1Label
    Friend WithEvents _secondC1Label As C1.Win.C1Input.C1Label
    Friend WithEvents _firstC1Label As C1.Win.C1Input.C1Label
    Friend WithEvents _endEndZeroButton As C1.Win.C1Input.C1Button
    Friend WithEvents _endEndOneButton As C1.Win.C1Input.C1Button
    Friend WithEvents _endStartZeroButton As C1.Win.C1Input.C1Button
    Friend WithEvents _endStartOneButton As C1.Win.C1Input.C1Button
    Friend WithEvents _startEndZeroButton As C1.Win.C1Input.C1Button
    Friend WithEvents _startEndOneButton As C1.Win.C1Input.C1Button
    Friend WithEvents _startStartZeroButton As C1.Win.C1Input.C1Button
    Friend WithEvents _startStartOneButton As C1.Win.C1Input.C1Button
    Friend WithEvents _endEndLabel As System.Windows.Forms.Label
    Friend WithEvents _endStartLabel As System.Windows.Forms.Label
    Friend WithEvents _startEndLabel As System.Windows.Forms.Label
    Friend WithEvents _startStartLabel As System.Windows.Forms.Label
    Friend WithEvents _phaseNumberLabel As System.Windows.Forms.Label
    Friend WithEvents _contextMenu2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _newPhaseMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _modifyPhaseMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _deletePhaseMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _seventhMenuSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _advanceMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _veryDelayedMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _delayedMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _normalStateMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _advancedMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _veryAdvancedMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _thirdMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _fourthMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _fifthMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _sixthMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _seventhMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _eighthMenuSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _exportExcelMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _saveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents _ninthToolButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _ninthToolSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _tenthToolSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _saveMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Starts False for every new form. It is a plain public field, so changing it raises no event,
    ''' and callers have to read it at the moment they need it.
    ''' </summary>
    Public IsDirty As Boolean = False

    ''' <summary>
    ''' Starts at 0 for each form instance, and being private only this class can change it.
    ''' </summary>
    Private _counter As Integer

    ''' <summary>
    ''' A new Process object is created with every form but is never started here. Its StartInfo
    ''' must be filled in before Start is called, since Start throws InvalidOperationException when
    ''' no file name is set.
    ''' </summary>
    Public LinkProcess As Process = New Process()

    ''' <summary>
    ''' All three start at 0 until assigned, so a value of 0 cannot tell "no row yet" apart from a
    ''' real row 0 of the grid.
    ''' </summary>
    Public ClickedRow As Integer, MatchedRow As Integer, ClickedRow2 As Integer

End Class
