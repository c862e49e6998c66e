' Out of the build (App.vbproj leaves src/Repeated/** out). Moved verbatim from src/OptionsForm2.vb:
' its second list of the designer's 77 controls, under names that no code uses
' (OptionsForm2.Designer.vb declares and creates the same controls; 1 of these clashed, BC31060).
Partial Public NotInheritable Class OptionsForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Friend makes each field reachable from any code in the same assembly. WithEvents lets
    ''' methods of this class attach to the control's events with a Handles clause, and assigning
    ''' another control to the field moves those handlers to it.
    ''' </summary>
    Friend WithEvents _tabControl As System.Windows.Forms.TabControl
    Friend WithEvents _firstTab As System.Windows.Forms.TabPage
    Friend WithEvents _secondTab As System.Windows.Forms.TabPage
    Friend WithEvents _thirdTab As System.Windows.Forms.TabPage
    ''' <summary>
    ''' These are declarations only, so each field stays Nothing until a control is assigned to it;
    ''' reading a member of it before then throws.
    ''' </summary>
    Friend WithEvents _loadProgramCheck As System.Windows.Forms.CheckBox
    Friend WithEvents _acceptButton As System.Windows.Forms.Button
    Friend WithEvents _helpButton As System.Windows.Forms.Button
    Friend WithEvents _cancelButton As System.Windows.Forms.Button
    Friend WithEvents _firstGroup As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Radio buttons exclude one another per parent container, not per field, so whether these four
    ''' options and _byNoticesOption act as one choice depends on where their controls are placed.
    ''' </summary>
    Friend WithEvents _byTasksOption As System.Windows.Forms.RadioButton
    Friend WithEvents _alwaysCheck As System.Windows.Forms.CheckBox
    Friend WithEvents _byNotesOption As System.Windows.Forms.RadioButton
    Friend WithEvents _byAnnotationsOption As System.Windows.Forms.RadioButton
    Friend WithEvents _byContactsOption As System.Windows.Forms.RadioButton
    Friend WithEvents _byNoticesOption As System.Windows.Forms.RadioButton
    Friend WithEvents _secondGroup As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Declaring the combo box adds no items; its list and text must be filled by whatever code
    ''' assigns and uses it.
    ''' </summary>
    Friend WithEvents _timeDiffCombo As System.Windows.Forms.ComboBox
    Friend WithEvents _label1 As System.Windows.Forms.Label
    Friend WithEvents _thirdGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' The ten open and new options are declared in sequence, but declaration order here sets
    ''' neither their layout nor their tab order.
    ''' </summary>
    Friend WithEvents _openCalendarOption As System.Windows.Forms.RadioButton
    Friend WithEvents _openNotesOption As System.Windows.Forms.RadioButton
    Friend WithEvents _openAnnotationsOption As System.Windows.Forms.RadioButton
    Friend WithEvents _openContactsOption As System.Windows.Forms.RadioButton
    Friend WithEvents _openNoticesOption As System.Windows.Forms.RadioButton
    Friend WithEvents _openTasksOption As System.Windows.Forms.RadioButton
    Friend WithEvents _newNoteOption As System.Windows.Forms.RadioButton
    Friend WithEvents _newContactOption As System.Windows.Forms.RadioButton
    Friend WithEvents _newNoticeOption As System.Windows.Forms.RadioButton
    Friend WithEvents _newTaskOption As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Notes, annotations, contacts, notices and tasks each get the same five fields: a group box,
    ''' a button, a text box and a network and local pair of radio buttons. This mirrors the
    ''' per-group shape the load code handles for the workplace folders.
    ''' </summary>
    Friend WithEvents _notesGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _notesNetworkButton As System.Windows.Forms.Button
    Friend WithEvents _notesNetworkText As System.Windows.Forms.TextBox
    Friend WithEvents _notesNetworkOption As System.Windows.Forms.RadioButton
    Friend WithEvents _notesLocalOption As System.Windows.Forms.RadioButton
    Friend WithEvents _annotationsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _annotationsNetworkButton As System.Windows.Forms.Button
    Friend WithEvents _annotationsNetworkText As System.Windows.Forms.TextBox
    Friend WithEvents _annotationsNetworkOption As System.Windows.Forms.RadioButton
    Friend WithEvents _annotationsLocalOption As System.Windows.Forms.RadioButton
    Friend WithEvents _contactsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _contactsNetworkButton As System.Windows.Forms.Button
    Friend WithEvents _contactsNetworkText As System.Windows.Forms.TextBox
    Friend WithEvents _contactsNetworkOption As System.Windows.Forms.RadioButton
    Friend WithEvents _contactsLocalOption As System.Windows.Forms.RadioButton
    Friend WithEvents _noticesGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _noticesNetworkButton As System.Windows.Forms.Button
    Friend WithEvents _noticesNetworkText As System.Windows.Forms.TextBox
    Friend WithEvents _noticesNetworkOption As System.Windows.Forms.RadioButton
    Friend WithEvents _noticesLocalOption As System.Windows.Forms.RadioButton
    Friend WithEvents _tasksGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _tasksNetworkButton As System.Windows.Forms.Button
    Friend WithEvents _tasksNetworkText As System.Windows.Forms.TextBox
    Friend WithEvents _tasksNetworkOption As System.Windows.Forms.RadioButton
    Friend WithEvents _tasksLocalOption As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' This network and local pair sits outside the five per-kind groups, so it can only exclude
    ''' its own partner if both controls share a parent.
    ''' </summary>
    Friend WithEvents _dataNetworkOption As System.Windows.Forms.RadioButton
    Friend WithEvents _dataLocalOption As System.Windows.Forms.RadioButton
    Friend WithEvents _fifthGroup As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Five combo boxes, one per data kind in the same order as the groups above, followed by five
    ''' labels numbered downward from 9 to 5.
    ''' </summary>
    Friend WithEvents _notesCompCombo As System.Windows.Forms.ComboBox
    Friend WithEvents _annotationsCompCombo As System.Windows.Forms.ComboBox
    Friend WithEvents _contactsCompCombo As System.Windows.Forms.ComboBox
    Friend WithEvents _noticesCompCombo As System.Windows.Forms.ComboBox
    Friend WithEvents _tasksCompCombo As System.Windows.Forms.ComboBox
    Friend WithEvents _label9 As System.Windows.Forms.Label
    Friend WithEvents _label8 As System.Windows.Forms.Label
    Friend WithEvents _label7 As System.Windows.Forms.Label
    Friend WithEvents _label6 As System.Windows.Forms.Label
    Friend WithEvents _label5 As System.Windows.Forms.Label
    Friend WithEvents _fourthGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _label4 As System.Windows.Forms.Label
    ''' <summary>
    ''' Each password text box is preceded by its label field. The repeat field follows its own
    ''' label, so the pairs read label and box.
    ''' </summary>
    Friend WithEvents _repeatPasswordText As System.Windows.Forms.TextBox
    Friend WithEvents _label3 As System.Windows.Forms.Label
    Friend WithEvents _passwordText As System.Windows.Forms.TextBox
    Friend WithEvents _sixthGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _createTaskOption As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' It differs from CreaAvisoRadio only by the leading underscore, so the two names stay
    ''' distinct in one class even though Visual Basic ignores case.
    ''' </summary>
    Friend WithEvents _creaAvisoRadio As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' A FolderBrowserDialog is a component, not a control, so it has no parent and shows only when
    ''' ShowDialog is called on it.
    ''' </summary>
    Friend WithEvents _folderDialog As System.Windows.Forms.FolderBrowserDialog

End Class
