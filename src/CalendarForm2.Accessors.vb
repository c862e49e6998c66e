Partial Public NotInheritable Class CalendarForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the calendar control that ShowDayView hides and that HideTooltips passes as the
    ''' window both tooltips are hidden from. Like every getter here, it hands back whatever the
    ''' field holds, and callers such as ShowDayView use the result without checking for Nothing, so
    ''' an unassigned field fails at the first member call.
    ''' </summary>
    Friend Function GetCalendar() As Dbi.WinControl.Calendar.dbiCalendar
        Return Me.Calendar
    End Function
    ''' <summary>
    ''' Only the field reference changes: the control is not added to, removed from or disposed by
    ''' the form here. Because Calendar is declared WithEvents, the language moves any Handles-bound
    ''' handlers from the old object to the new one on assignment.
    ''' </summary>
    Friend Sub SetCalendar(ByVal value As Dbi.WinControl.Calendar.dbiCalendar)
        Me.Calendar = value
    End Sub
    ''' <summary>
    ''' Returns the ContextMenu member typed as a ContextMenuStrip. It is separate from ContextMenu1
    ''' and ContextMenu2, which have their own accessors below.
    ''' </summary>
    Friend Function GetContextMenu() As ContextMenuStrip
        Return Me.ContextMenu
    End Function
    Friend Sub SetContextMenu(ByVal value As ContextMenuStrip)
        Me.ContextMenu = value
    End Sub
    ''' <summary>
    ''' Returns ContextMenu1, one of the two context menus the form declares WithEvents.
    ''' </summary>
    Friend Function GetContextMenu1() As System.Windows.Forms.ContextMenuStrip
        Return Me.ContextMenu1
    End Function
    ''' <summary>
    ''' Since the field is WithEvents, assigning a new strip moves any Handles-bound handlers onto
    ''' it. The strip is not attached to any control here.
    ''' </summary>
    Friend Sub SetContextMenu1(ByVal value As System.Windows.Forms.ContextMenuStrip)
        Me.ContextMenu1 = value
    End Sub
    Friend Function GetContextMenu2() As System.Windows.Forms.ContextMenuStrip
        Return Me.ContextMenu2
    End Function
    Friend Sub SetContextMenu2(ByVal value As System.Windows.Forms.ContextMenuStrip)
        Me.ContextMenu2 = value
    End Sub
    ''' <summary>
    ''' Returns the day-view control that most DayView handlers work through. They look appointments
    ''' up by index, hit-test with AppointmentAt and DateTimeAt, and ShowDayView makes it the only
    ''' visible view. Each call reads the field again, so a later SetDayView takes effect at once.
    ''' </summary>
    Friend Function GetDayView() As Dbi.WinControl.DayView.dbiDayView
        Return Me.DayView
    End Function
    ''' <summary>
    ''' Assigning a new control moves every DayView handler onto it, from AfterAppointmentChange to
    ''' AfterTimeSelect and MouseClick, because the field is WithEvents. SelectedAppointmentIndex,
    ''' SelectionStart and SelectionEnd are not reset here, so indexes and times taken from the old
    ''' control stay in place until the next click or time selection.
    ''' </summary>
    Friend Sub SetDayView(ByVal value As Dbi.WinControl.DayView.dbiDayView)
        Me.DayView = value
    End Sub
    ''' <summary>
    ''' Returns the menu item that OnDayViewMouseClick enables on a right click over an appointment
    ''' and disables on a right click over empty space. Its Click runs DeleteSelectedAppointment2.
    ''' </summary>
    Friend Function GetDeleteItem() As ToolStripMenuItem
        Return Me.DeleteItem
    End Function
    ''' <summary>
    ''' The DeleteSelectedAppointment2 handler follows the assigned item, so the old item stops
    ''' deleting. The new item keeps its own Enabled state until the next right click sets it.
    ''' </summary>
    Friend Sub SetDeleteItem(ByVal value As ToolStripMenuItem)
        Me.DeleteItem = value
    End Sub
    ''' <summary>
    ''' ShowDayView enables this drop-down button each time the day view is shown.
    ''' </summary>
    Friend Function GetDropDownButton1() As System.Windows.Forms.ToolStripDropDownButton
        Return Me.DropDownButton1
    End Function
    Friend Sub SetDropDownButton1(ByVal value As System.Windows.Forms.ToolStripDropDownButton)
        Me.DropDownButton1 = value
    End Sub
    Friend Function GetFirstSeparator() As ToolStripSeparator
        Return Me.FirstSeparator
    End Function
    Friend Sub SetFirstSeparator(ByVal value As ToolStripSeparator)
        Me.FirstSeparator = value
    End Sub
    ''' <summary>
    ''' Returns the grid that ShowDayView hides and that OnGridMouseWheel scrolls by exactly one row
    ''' per wheel event through TopRow.
    ''' </summary>
    Friend Function GetGrid() As C1.Win.C1FlexGrid.C1FlexGrid
        Return Me.Grid
    End Function
    ''' <summary>
    ''' Reassigning moves the MouseWheel handler to the new grid. The old grid keeps its TopRow but
    ''' no longer scrolls through this form's handler.
    ''' </summary>
    Friend Sub SetGrid(ByVal value As C1.Win.C1FlexGrid.C1FlexGrid)
        Me.Grid = value
    End Sub
    Friend Function GetImageList() As System.Windows.Forms.ImageList
        Return Me.ImageList
    End Function
    Friend Sub SetImageList(ByVal value As System.Windows.Forms.ImageList)
        Me.ImageList = value
    End Sub
    Friend Function GetMainToolStrip() As System.Windows.Forms.ToolStrip
        Return Me.MainToolStrip
    End Function
    Friend Sub SetMainToolStrip(ByVal value As System.Windows.Forms.ToolStrip)
        Me.MainToolStrip = value
    End Sub
    Friend Function GetMenuItem1() As System.Windows.Forms.ToolStripMenuItem
        Return Me.MenuItem1
    End Function
    Friend Sub SetMenuItem1(ByVal value As System.Windows.Forms.ToolStripMenuItem)
        Me.MenuItem1 = value
    End Sub
    Friend Function GetMenuItem10() As System.Windows.Forms.ToolStripMenuItem
        Return Me.MenuItem10
    End Function
    Friend Sub SetMenuItem10(ByVal value As System.Windows.Forms.ToolStripMenuItem)
        Me.MenuItem10 = value
    End Sub
    Friend Function GetMenuItem11() As System.Windows.Forms.ToolStripMenuItem
        Return Me.MenuItem11
    End Function
    Friend Sub SetMenuItem11(ByVal value As System.Windows.Forms.ToolStripMenuItem)
        Me.MenuItem11 = value
    End Sub
    Friend Function GetMenuItem12() As System.Windows.Forms.ToolStripMenuItem
        Return Me.MenuItem12
    End Function
    Friend Sub SetMenuItem12(ByVal value As System.Windows.Forms.ToolStripMenuItem)
        Me.MenuItem12 = value
    End Sub
    Friend Function GetMenuItem13() As System.Windows.Forms.ToolStripMenuItem
        Return Me.MenuItem13
    End Function
    Friend Sub SetMenuItem13(ByVal value As System.Windows.Forms.ToolStripMenuItem)
        Me.MenuItem13 = value
    End Sub
    Friend Function GetMenuItem14() As System.Windows.Forms.ToolStripMenuItem
        Return Me.MenuItem14
    End Function
    Friend Sub SetMenuItem14(ByVal value As System.Windows.Forms.ToolStripMenuItem)
        Me.MenuItem14 = value
    End Sub
    Friend Function GetMenuItem15() As System.Windows.Forms.ToolStripMenuItem
        Return Me.MenuItem15
    End Function
    Friend Sub SetMenuItem15(ByVal value As System.Windows.Forms.ToolStripMenuItem)
        Me.MenuItem15 = value
    End Sub
    Friend Function GetMenuItem16() As System.Windows.Forms.ToolStripMenuItem
        Return Me.MenuItem16
    End Function
    Friend Sub SetMenuItem16(ByVal value As System.Windows.Forms.ToolStripMenuItem)
        Me.MenuItem16 = value
    End Sub
    Friend Function GetMenuItem17() As System.Windows.Forms.ToolStripMenuItem
        Return Me.MenuItem17
    End Function
    Friend Sub SetMenuItem17(ByVal value As System.Windows.Forms.ToolStripMenuItem)
        Me.MenuItem17 = value
    End Sub
    Friend Function GetMenuItem18() As System.Windows.Forms.ToolStripMenuItem
        Return Me.MenuItem18
    End Function
    Friend Sub SetMenuItem18(ByVal value As System.Windows.Forms.ToolStripMenuItem)
        Me.MenuItem18 = value
    End Sub
    Friend Function GetMenuItem2() As System.Windows.Forms.ToolStripMenuItem
        Return Me.MenuItem2
    End Function
    Friend Sub SetMenuItem2(ByVal value As System.Windows.Forms.ToolStripMenuItem)
        Me.MenuItem2 = value
    End Sub
    Friend Function GetMenuItem3() As System.Windows.Forms.ToolStripMenuItem
        Return Me.MenuItem3
    End Function
    Friend Sub SetMenuItem3(ByVal value As System.Windows.Forms.ToolStripMenuItem)
        Me.MenuItem3 = value
    End Sub
    Friend Function GetMenuItem4() As System.Windows.Forms.ToolStripMenuItem
        Return Me.MenuItem4
    End Function
    Friend Sub SetMenuItem4(ByVal value As System.Windows.Forms.ToolStripMenuItem)
        Me.MenuItem4 = value
    End Sub
    Friend Function GetMenuItem5() As System.Windows.Forms.ToolStripMenuItem
        Return Me.MenuItem5
    End Function
    Friend Sub SetMenuItem5(ByVal value As System.Windows.Forms.ToolStripMenuItem)
        Me.MenuItem5 = value
    End Sub
    ''' <summary>
    ''' ShowDayView hides this menu item whenever the day view is shown.
    ''' </summary>
    Friend Function GetMenuItem6() As System.Windows.Forms.ToolStripMenuItem
        Return Me.MenuItem6
    End Function
    Friend Sub SetMenuItem6(ByVal value As System.Windows.Forms.ToolStripMenuItem)
        Me.MenuItem6 = value
    End Sub
    Friend Function GetMenuItem7() As System.Windows.Forms.ToolStripMenuItem
        Return Me.MenuItem7
    End Function
    Friend Sub SetMenuItem7(ByVal value As System.Windows.Forms.ToolStripMenuItem)
        Me.MenuItem7 = value
    End Sub
    Friend Function GetMenuItem8() As System.Windows.Forms.ToolStripMenuItem
        Return Me.MenuItem8
    End Function
    Friend Sub SetMenuItem8(ByVal value As System.Windows.Forms.ToolStripMenuItem)
        Me.MenuItem8 = value
    End Sub
    Friend Function GetMenuItem9() As System.Windows.Forms.ToolStripMenuItem
        Return Me.MenuItem9
    End Function
    Friend Sub SetMenuItem9(ByVal value As System.Windows.Forms.ToolStripMenuItem)
        Me.MenuItem9 = value
    End Sub
    ''' <summary>
    ''' Its Click runs OpenNewAppointment2. That handler fills a new entry form from ClickedDateTime
    ''' and from the minutes kept by OnAfterTimeSelect.
    ''' </summary>
    Friend Function GetNewItem() As ToolStripMenuItem
        Return Me.NewItem
    End Function
    ''' <summary>
    ''' Because NewItem is bound by a Handles clause, assigning a new item moves OpenNewAppointment2
    ''' onto it and detaches it from the old one.
    ''' </summary>
    Friend Sub SetNewItem(ByVal value As ToolStripMenuItem)
        Me.NewItem = value
    End Sub
    Friend Function GetNotesBox() As System.Windows.Forms.RichTextBox
        Return Me.NotesBox
    End Function
    Friend Sub SetNotesBox(ByVal value As System.Windows.Forms.RichTextBox)
        Me.NotesBox = value
    End Sub
    ''' <summary>
    ''' Returns the item that is enabled and disabled together with DeleteItem on right clicks. Its
    ''' Click opens the appointment at SelectedAppointmentIndex only when that index is zero or
    ''' more.
    ''' </summary>
    Friend Function GetOpenItem() As ToolStripMenuItem
        Return Me.OpenItem
    End Function
    ''' <summary>
    ''' OpenSelectedAppointment moves with the assignment. The new item's Enabled state is whatever
    ''' it already had until the next right click on the day view.
    ''' </summary>
    Friend Sub SetOpenItem(ByVal value As ToolStripMenuItem)
        Me.OpenItem = value
    End Sub
    Friend Function GetPrintDialog() As System.Windows.Forms.PrintDialog
        Return Me.PrintDialog
    End Function
    Friend Sub SetPrintDialog(ByVal value As System.Windows.Forms.PrintDialog)
        Me.PrintDialog = value
    End Sub
    Friend Function GetSearchItem() As ToolStripMenuItem
        Return Me.SearchItem
    End Function
    Friend Sub SetSearchItem(ByVal value As ToolStripMenuItem)
        Me.SearchItem = value
    End Sub
    Friend Function GetSecondSeparator() As ToolStripSeparator
        Return Me.SecondSeparator
    End Function
    Friend Sub SetSecondSeparator(ByVal value As ToolStripSeparator)
        Me.SecondSeparator = value
    End Sub
    Friend Function GetSeparator1() As System.Windows.Forms.ToolStripSeparator
        Return Me.Separator1
    End Function
    Friend Sub SetSeparator1(ByVal value As System.Windows.Forms.ToolStripSeparator)
        Me.Separator1 = value
    End Sub
    Friend Function GetSeparator10() As System.Windows.Forms.ToolStripSeparator
        Return Me.Separator10
    End Function
    Friend Sub SetSeparator10(ByVal value As System.Windows.Forms.ToolStripSeparator)
        Me.Separator10 = value
    End Sub
    Friend Function GetSeparator2() As System.Windows.Forms.ToolStripSeparator
        Return Me.Separator2
    End Function
    Friend Sub SetSeparator2(ByVal value As System.Windows.Forms.ToolStripSeparator)
        Me.Separator2 = value
    End Sub
    Friend Function GetSeparator3() As System.Windows.Forms.ToolStripSeparator
        Return Me.Separator3
    End Function
    Friend Sub SetSeparator3(ByVal value As System.Windows.Forms.ToolStripSeparator)
        Me.Separator3 = value
    End Sub
    Friend Function GetSeparator4() As System.Windows.Forms.ToolStripSeparator
        Return Me.Separator4
    End Function
    Friend Sub SetSeparator4(ByVal value As System.Windows.Forms.ToolStripSeparator)
        Me.Separator4 = value
    End Sub
    Friend Function GetSeparator5() As System.Windows.Forms.ToolStripSeparator
        Return Me.Separator5
    End Function
    Friend Sub SetSeparator5(ByVal value As System.Windows.Forms.ToolStripSeparator)
        Me.Separator5 = value
    End Sub
    Friend Function GetSeparator6() As System.Windows.Forms.ToolStripSeparator
        Return Me.Separator6
    End Function
    Friend Sub SetSeparator6(ByVal value As System.Windows.Forms.ToolStripSeparator)
        Me.Separator6 = value
    End Sub
    Friend Function GetSeparator7() As System.Windows.Forms.ToolStripSeparator
        Return Me.Separator7
    End Function
    Friend Sub SetSeparator7(ByVal value As System.Windows.Forms.ToolStripSeparator)
        Me.Separator7 = value
    End Sub
    Friend Function GetSeparator8() As System.Windows.Forms.ToolStripSeparator
        Return Me.Separator8
    End Function
    Friend Sub SetSeparator8(ByVal value As System.Windows.Forms.ToolStripSeparator)
        Me.Separator8 = value
    End Sub
    Friend Function GetSeparator9() As System.Windows.Forms.ToolStripSeparator
        Return Me.Separator9
    End Function
    Friend Sub SetSeparator9(ByVal value As System.Windows.Forms.ToolStripSeparator)
        Me.Separator9 = value
    End Sub
    Friend Function GetSizer() As C1.Win.C1Sizer.C1Sizer
        Return Me.Sizer
    End Function
    Friend Sub SetSizer(ByVal value As C1.Win.C1Sizer.C1Sizer)
        Me.Sizer = value
    End Sub
    Friend Function GetSplitButton1() As System.Windows.Forms.ToolStripSplitButton
        Return Me.SplitButton1
    End Function
    Friend Sub SetSplitButton1(ByVal value As System.Windows.Forms.ToolStripSplitButton)
        Me.SplitButton1 = value
    End Sub
    ''' <summary>
    ''' Returns the timer whose Tick runs HideTooltips. That handler switches the timer off before
    ''' clearing the tooltips, so each start produces a single tick.
    ''' </summary>
    Friend Function GetTimer1() As System.Windows.Forms.Timer
        Return Me.Timer1
    End Function
    ''' <summary>
    ''' If the old timer is still running, it keeps ticking but no longer reaches HideTooltips,
    ''' which now listens only to the new timer.
    ''' </summary>
    Friend Sub SetTimer1(ByVal value As System.Windows.Forms.Timer)
        Me.Timer1 = value
    End Sub
    Friend Function GetTimer2() As System.Windows.Forms.Timer
        Return Me.Timer2
    End Function
    Friend Sub SetTimer2(ByVal value As System.Windows.Forms.Timer)
        Me.Timer2 = value
    End Sub
    ''' <summary>
    ''' HideTooltips calls RemoveAll on this tooltip and on ToolTip2, then hides both from the
    ''' calendar control.
    ''' </summary>
    Friend Function GetToolTip1() As System.Windows.Forms.ToolTip
        Return Me.ToolTip1
    End Function
    Friend Sub SetToolTip1(ByVal value As System.Windows.Forms.ToolTip)
        Me.ToolTip1 = value
    End Sub
    ''' <summary>
    ''' Returns the second tooltip, which HideTooltips clears and hides on the same tick as
    ''' ToolTip1.
    ''' </summary>
    Friend Function GetToolTip2() As System.Windows.Forms.ToolTip
        Return Me.ToolTip2
    End Function
    Friend Sub SetToolTip2(ByVal value As System.Windows.Forms.ToolTip)
        Me.ToolTip2 = value
    End Sub
    Friend Function GetToolbarButton1() As System.Windows.Forms.ToolStripButton
        Return Me.ToolbarButton1
    End Function
    Friend Sub SetToolbarButton1(ByVal value As System.Windows.Forms.ToolStripButton)
        Me.ToolbarButton1 = value
    End Sub
    ''' <summary>
    ''' Its Click runs ShowDayView. That handler disables this same button while the day view is up,
    ''' enables buttons 2, 5, 6 and 7 and disables button 9. Each of those buttons is read through
    ''' its getter every time.
    ''' </summary>
    Friend Function GetToolbarButton10() As System.Windows.Forms.ToolStripButton
        Return Me.ToolbarButton10
    End Function
    ''' <summary>
    ''' The new button takes over the ShowDayView handler but keeps its own Enabled state, so it
    ''' stays clickable until ShowDayView next runs and disables it.
    ''' </summary>
    Friend Sub SetToolbarButton10(ByVal value As System.Windows.Forms.ToolStripButton)
        Me.ToolbarButton10 = value
    End Sub
    ''' <summary>
    ''' One of the buttons ShowDayView enables whenever it switches to the day view.
    ''' </summary>
    Friend Function GetToolbarButton2() As System.Windows.Forms.ToolStripButton
        Return Me.ToolbarButton2
    End Function
    Friend Sub SetToolbarButton2(ByVal value As System.Windows.Forms.ToolStripButton)
        Me.ToolbarButton2 = value
    End Sub
    Friend Function GetToolbarButton3() As System.Windows.Forms.ToolStripButton
        Return Me.ToolbarButton3
    End Function
    Friend Sub SetToolbarButton3(ByVal value As System.Windows.Forms.ToolStripButton)
        Me.ToolbarButton3 = value
    End Sub
    Friend Function GetToolbarButton4() As System.Windows.Forms.ToolStripButton
        Return Me.ToolbarButton4
    End Function
    Friend Sub SetToolbarButton4(ByVal value As System.Windows.Forms.ToolStripButton)
        Me.ToolbarButton4 = value
    End Sub
    Friend Function GetToolbarButton5() As System.Windows.Forms.ToolStripButton
        Return Me.ToolbarButton5
    End Function
    Friend Sub SetToolbarButton5(ByVal value As System.Windows.Forms.ToolStripButton)
        Me.ToolbarButton5 = value
    End Sub
    Friend Function GetToolbarButton6() As System.Windows.Forms.ToolStripButton
        Return Me.ToolbarButton6
    End Function
    Friend Sub SetToolbarButton6(ByVal value As System.Windows.Forms.ToolStripButton)
        Me.ToolbarButton6 = value
    End Sub
    Friend Function GetToolbarButton7() As System.Windows.Forms.ToolStripButton
        Return Me.ToolbarButton7
    End Function
    Friend Sub SetToolbarButton7(ByVal value As System.Windows.Forms.ToolStripButton)
        Me.ToolbarButton7 = value
    End Sub
    ''' <summary>
    ''' Its Click runs ShowHelp, which sets the help topic, shows the help window and makes it
    ''' topmost.
    ''' </summary>
    Friend Function GetToolbarButton8() As System.Windows.Forms.ToolStripButton
        Return Me.ToolbarButton8
    End Function
    Friend Sub SetToolbarButton8(ByVal value As System.Windows.Forms.ToolStripButton)
        Me.ToolbarButton8 = value
    End Sub
    ''' <summary>
    ''' ShowDayView disables this button whenever the day view is shown.
    ''' </summary>
    Friend Function GetToolbarButton9() As System.Windows.Forms.ToolStripButton
        Return Me.ToolbarButton9
    End Function
    Friend Sub SetToolbarButton9(ByVal value As System.Windows.Forms.ToolStripButton)
        Me.ToolbarButton9 = value
    End Sub
End Class
