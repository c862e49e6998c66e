' Out of the build (App.vbproj leaves src/Repeated/** out). Moved verbatim from src/CalendarForm.vb:
' its second list of the designer's 101 controls, under names that no code uses
' (CalendarForm.Designer.vb declares and CalendarForm.Layout.vb creates the same controls; 13 of these clashed, BC31060).
Partial Public NotInheritable Class CalendarForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These are WithEvents fields, so any handler declared with a Handles clause on them is
    ''' detached from the old object and attached to the new one whenever the field is reassigned.
    ''' </summary>
    Friend WithEvents _sizer As C1.Win.C1Sizer.C1Sizer
    ''' <summary>
    ''' Friend lets any code in the same assembly read or replace these controls. Each field holds
    ''' Nothing until an instance is assigned. A control shows only after it is added to a parent's
    ''' Controls collection; a ToolStrip item shows only after it is added to a strip's Items or to
    ''' a menu item's DropDownItems.
    ''' </summary>
    Friend WithEvents _toolStrip As System.Windows.Forms.ToolStrip
    ''' <summary>
    ''' ToolStripButton derives from ToolStripItem, not Control, so it has no window handle of its
    ''' own. The ToolStrip whose Items hold it draws it, and it raises Click only while it sits in
    ''' that collection.
    ''' </summary>
    Friend WithEvents _newTaskButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _calendar As Dbi.WinControl.Calendar.dbiCalendar
    ''' <summary>
    ''' Text returns only the plain characters, while Rtf returns the formatted markup. Assigning
    ''' Text drops every bold, colour or font change, so content that must keep its formatting has
    ''' to be read and written through Rtf.
    ''' </summary>
    Friend WithEvents _taskTextBox As System.Windows.Forms.RichTextBox
    ''' <summary>
    ''' ImageList is a component, not a control, so it is never added to Controls. Every image in it
    ''' is drawn at the one ImageSize. Items that use it refer to an image by index or key, so
    ''' reordering Images changes what index-based items show.
    ''' </summary>
    Friend WithEvents _imageList As System.Windows.Forms.ImageList
    Friend WithEvents _firstLabel As System.Windows.Forms.Label
    Friend WithEvents _secondLabel As System.Windows.Forms.Label
    Friend WithEvents _dayView As Dbi.WinControl.DayView.dbiDayView
    ''' <summary>
    ''' A ContextMenuStrip opens on right-click only for a control whose ContextMenuStrip property
    ''' points to it. Opening fires before the menu appears and can stop it through e.Cancel, so
    ''' items can be enabled or hidden there for the clicked spot.
    ''' </summary>
    Friend WithEvents _calendarContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _newAppointmentMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ToolStripSeparator only draws a divider. Keyboard navigation skips it, and it carries no
    ''' command.
    ''' </summary>
    Friend WithEvents _separatorOne As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _openTaskMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _openContactMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _separatorTwo As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _moveTaskToNextDayMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _moveAllToNextDayMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _deleteTaskMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _deleteAllTasksMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _deleteDayMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _separatorThree As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _previousToDayMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _previousToMonthMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _previousToYearMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _separatorFour As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _completedMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _separatorFive As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _markNonWorkingPeriodMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _markNonWorkingDayMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _restoreWorkingDayMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _separatorSix As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' The items shown under this one must be in its DropDownItems. A menu item with sub-items
    ''' opens them on hover, and its own Click still fires if the item itself is clicked.
    ''' </summary>
    Friend WithEvents _statusMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' CheckOnClick is False by default, so a check mark on this item and the two below changes
    ''' only when code sets Checked.
    ''' </summary>
    Friend WithEvents _pendingMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _inProgressMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _doneMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Clicking a ToolStripDropDownButton only opens its DropDownItems. The commands are the Click
    ''' events of those items, not of the button.
    ''' </summary>
    Friend WithEvents _deleteTaskDropDownButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents _selectedAppointmentMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _separatorSeven As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _allTasksOfDayMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _separatorEight As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _allTasksBeforeDayMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _allTasksBeforeMonthMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _allTasksBeforeYearMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _separatorNine As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _deleteCompletedTasksMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _openTaskButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _viewMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _searchTaskButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _printButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _contactButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _separatorTen As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' A split button has two parts. ButtonClick fires only for the main face, while the arrow part
    ''' opens the items in DropDownItems, and each of those items raises its own Click.
    ''' </summary>
    Friend WithEvents _optionsSplitButton As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents _increaseFontMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _decreaseFontMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _separatorEleven As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _optionsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _separatorTwelve As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _listViewButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _dayViewButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _weekViewButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _monthViewButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _separatorThirteen As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _refreshButton As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' One ToolTip component serves many controls. Text is attached per control with SetToolTip,
    ''' and calling it again for the same control replaces the earlier text. Its delays, such as
    ''' InitialDelay and AutoPopDelay, apply to every control it serves.
    ''' </summary>
    Friend WithEvents _appointmentToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents _arrowToolTip As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Windows Forms timers raise Tick on the UI thread, so their handlers can touch controls
    ''' directly. A timer left Enabled keeps ticking until it is stopped or disposed.
    ''' </summary>
    Friend WithEvents _refreshTimer As System.Windows.Forms.Timer
    ''' <summary>
    ''' Each ContextMenuStrip owns its own items. A ToolStripItem can sit in only one collection at
    ''' a time, so adding it to a second menu takes it out of the first. That is why each menu
    ''' declares its own copy of the new, open, delete and status items.
    ''' </summary>
    Friend WithEvents _secondContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _quickNewAppointmentMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _quickSeparatorOne As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _quickOpenTaskMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _quickOpenContactMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _quickSeparatorTwo As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _quickDeleteTaskMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _quickDeleteDayMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _quickSeparatorThree As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _quickStatusMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _quickPendingMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _quickInProgressMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _quickDoneMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Fixed rows and columns count toward Rows.Count and Cols.Count, so data rows start at index
    ''' Rows.Fixed. A loop starting at 0 would read the header cells as data.
    ''' </summary>
    Friend WithEvents _taskGrid As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents _gridContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _gridNewTaskMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _gridSeparatorOne As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _gridOpenTaskMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _gridOpenContactMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _gridSeparatorTwo As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _gridSearchMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _gridFilterMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _gridSeparatorThree As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _gridDeleteTaskMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _gridDeleteMarkedMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _gridSeparatorFour As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _gridStatusMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _gridPendingMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _gridInProgressMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _gridDoneMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _deleteMarkedTasksMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _filterButton As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' ShowDialog returns OK only when the user confirms. The chosen printer is written into the
    ''' PrinterSettings of the assigned Document, so that same PrintDocument must be the one printed
    ''' for the choice to apply.
    ''' </summary>
    Friend WithEvents _printDialog As System.Windows.Forms.PrintDialog
    Friend WithEvents _markButton As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Interval is in milliseconds and defaults to 100. Enabled defaults to False, so the timer
    ''' raises nothing until Start is called or Enabled is set. Setting Interval below 1 throws
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Friend WithEvents _tickTimer As System.Windows.Forms.Timer

End Class
