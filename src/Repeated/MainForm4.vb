' Out of the build (App.vbproj leaves src/Repeated/** out). Moved verbatim from src/MainForm4.vb:
' its second list of the designer's 77 controls, under names that no code uses
' (MainForm4.designer.vb creates the same controls under its own names).
Partial Public NotInheritable Class MainForm4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Assigning a new instance to a WithEvents field moves every Handles clause to that instance,
    ''' so replacing a control at run time keeps its event handlers attached.
    ''' </summary>
    Friend WithEvents _flexGrid As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents _sizerMain As C1.Win.C1Sizer.C1Sizer
    ''' <summary>
    ''' ToolStripButton, ToolStripMenuItem, ToolStripSeparator, ToolStripDropDownButton and
    ''' ToolStripSplitButton, used from here on, derive from ToolStripItem. ToolStripItem is a
    ''' component, not a Control, so these items sit in the Items collection of a ToolStrip or
    ''' drop-down rather than in a Controls collection.
    ''' </summary>
    Friend WithEvents _toolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents _newContactButton As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' A ToolStripDropDownButton opens its drop-down when the button itself is clicked, and each of
    ''' its menu items raises its own Click event.
    ''' </summary>
    Friend WithEvents _deleteContactDropDown As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents _deleteSelectedNoticeMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _deleteMarkedNoticesMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _openContactButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _searchContactButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _printButton As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' A ToolStripSplitButton raises ButtonClick for its main part and opens its drop-down only
    ''' from the arrow part. The ToolStripDropDownButton fields instead open on any click.
    ''' </summary>
    Friend WithEvents _optionsSplitButton As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents _increaseFontMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _decreaseFontMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _separatorEleven As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _byNamesMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _separatorTwelve As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _helpButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _sizerSecondary As C1.Win.C1Sizer.C1Sizer
    ''' <summary>
    ''' This field and the next 26 are all C1Button fields. They run B and A, then Z down to C, with
    ''' _buttonEnye between _buttonO and _buttonN and cmdI where _buttonI would fall. Two more
    ''' C1Button fields, _button and _searchButton, come further down.
    ''' </summary>
    Friend WithEvents _buttonB As C1.Win.C1Input.C1Button
    Friend WithEvents _buttonA As C1.Win.C1Input.C1Button
    Friend WithEvents _buttonZ As C1.Win.C1Input.C1Button
    Friend WithEvents _buttonY As C1.Win.C1Input.C1Button
    Friend WithEvents _buttonX As C1.Win.C1Input.C1Button
    Friend WithEvents _buttonW As C1.Win.C1Input.C1Button
    Friend WithEvents _buttonV As C1.Win.C1Input.C1Button
    Friend WithEvents _buttonU As C1.Win.C1Input.C1Button
    Friend WithEvents _buttonT As C1.Win.C1Input.C1Button
    Friend WithEvents _buttonS As C1.Win.C1Input.C1Button
    Friend WithEvents _buttonR As C1.Win.C1Input.C1Button
    Friend WithEvents _buttonQ As C1.Win.C1Input.C1Button
    Friend WithEvents _buttonP As C1.Win.C1Input.C1Button
    Friend WithEvents _buttonO As C1.Win.C1Input.C1Button
    Friend WithEvents _buttonEnye As C1.Win.C1Input.C1Button
    Friend WithEvents _buttonN As C1.Win.C1Input.C1Button
    Friend WithEvents _buttonM As C1.Win.C1Input.C1Button
    Friend WithEvents _buttonL As C1.Win.C1Input.C1Button
    Friend WithEvents _buttonK As C1.Win.C1Input.C1Button
    Friend WithEvents _buttonJ As C1.Win.C1Input.C1Button
    ''' <summary>
    ''' cmdI does not follow the _button prefix of its neighbours, and any Handles clause for it
    ''' must use the name cmdI as it stands.
    ''' </summary>
    Friend WithEvents cmdI As C1.Win.C1Input.C1Button
    Friend WithEvents _buttonH As C1.Win.C1Input.C1Button
    Friend WithEvents _buttonG As C1.Win.C1Input.C1Button
    Friend WithEvents _buttonF As C1.Win.C1Input.C1Button
    Friend WithEvents _buttonE As C1.Win.C1Input.C1Button
    Friend WithEvents _buttonD As C1.Win.C1Input.C1Button
    Friend WithEvents _buttonC As C1.Win.C1Input.C1Button
    Friend WithEvents _filterContactButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _appointmentContactButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _separatorOne As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _separatorTwo As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _separatorThree As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _markButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _webButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _groupsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _byLastNamesMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _separatorFour As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' _printDialog, _printDocument and _printPreviewDialog are components here, not entries of a
    ''' Controls collection, although PrintPreviewDialog derives from Form. Each dialog works on the
    ''' PrintDocument assigned to its Document property before ShowDialog is called.
    ''' </summary>
    Friend WithEvents _printDialog As System.Windows.Forms.PrintDialog
    Friend WithEvents _emailDropDown As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents _emailSelectedContactMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _emailMarkedContactsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _labelsSplitButton As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents _printLabelsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _configureLabelPrintingMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _printDocument As System.Drawing.Printing.PrintDocument
    Friend WithEvents _printPreviewDialog As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents _menuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ContextMenuStrip appears only when it is assigned to a control's ContextMenuStrip property
    ''' or is opened explicitly with Show.
    ''' </summary>
    Friend WithEvents _contextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _viewOrEditContactMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _deleteContactMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _button As C1.Win.C1Input.C1Button
    Friend WithEvents _searchButton As C1.Win.C1Input.C1Button
    Friend WithEvents _searchTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _separatorFive As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _emailContactMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _openContactWebMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler can update the grid and
    ''' controls directly without Invoke.
    ''' </summary>
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents _separatorSix As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _exportMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
