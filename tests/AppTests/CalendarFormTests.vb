' The appointments view (CalendarForm, AppointmentsView), opened as the user does: the main window's
' "Contactos" button (ToolStripButton5). Its Load reads the font size and the start view through
' hidden setting names whose hidden defaults are no numbers, so each test first stores the two
' settings under the same keys, as a user's earlier session leaves them. The view's loads go through
' a hidden connection string and end in the program's own message, which the boxes answer. The
' timed reload (Timer2's tick) reads its value through hidden SQL and swallows the failure, so no
' test can see it reload.
Imports System.Drawing

Public Class CalendarFormTests
    Implements IDisposable

    ''' <summary>
    ''' Both keys are read once per test class and shared by OpenView and StoredFontSize, so writing
    ''' and reading use the same names.
    ''' </summary>
    Private Shared ReadOnly Section As String = ResourceStrings.GetString(-2071587930)
    Private Shared ReadOnly FontSizeKey As String = ResourceStrings.GetString(-2071583922)

    Public Sub New()
        RunGate()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseOpenForms(DialogResult.OK)
    End Sub

    Private Shared Function StoredFontSize() As String
        ' The size is read back under the same application name, section and key that OpenView
        ' writes.
        Return GetSetting(ResourceStrings.GetString(-2071585107), Section, FontSizeKey)
    End Function

    ' The main window as the gate shows it, then its "Contactos" button; the view starts in the
    ' given stored view (0 list, 1 day, 2 month, 3 compact) with font size 9. The boxes shown until
    ' then are dropped.
    Private Shared Function OpenView(ByVal boxes As BoxAnswerer, ByVal startView As Integer) As CalendarForm
        ' Both settings must be saved before the button is pressed, since the view reads them
        ' during Load. startView picks the view it opens in.
        SaveSetting(ResourceStrings.GetString(-2071585107), Section, FontSizeKey, "9")
        SaveSetting(ResourceStrings.GetString(-2071585107), Section, ResourceStrings.GetString(-2071583572), CStr(startView))
        ShowMainWindow()
        MainMDIP.ToolStripButton5.PerformClick()
        ' The tests below expect Shown to be 0 right after opening. This means it counts only the
        ' boxes since this point.
        boxes.Texts.Clear()
        Return My.Forms.AppointmentsView
    End Function

    ' What the control does for the user's mouse.
    Private Shared Sub Mouse(ByVal control As Control, ByVal button As MouseButtons, ByVal p As Point, ParamArray ByVal methods As String())
        For Each method As String In methods
            ' The click count is 2 only for a double click and 1 otherwise. Methods run in the
            ' order given, so callers pass down, up, then double click, as a mouse produces them.
            Raise(control, method, New MouseEventArgs(button, If(method = "OnMouseDoubleClick", 2, 1), p.X, p.Y, 0))
        Next
    End Sub

    ' An appointment in the day view where the middle of the view is, as its load would put it.
    Private Shared Function AppointmentInTheMiddle(ByVal view As CalendarForm) As Point
        ' The appointment starts at the slot time under the middle point, so that point lies on
        ' it.
        Dim p As New Point(view.DayViewPanel.Width \ 2, view.DayViewPanel.Height \ 2)
        Dim item As New Dbi.PIM.dbiAppointmentItem With {.Text = "Dentista", .Data = 7}
        item.Start = view.DayViewPanel.DateTimeAt(p.X, p.Y)
        item.End = item.Start.AddHours(1)
        view.DayViewPanel.Appointments.Add(item)
        Return p
    End Function

    ' A point of the month view on its one appointment, in the first day column.
    Private Shared Function PointOnTheAppointment(ByVal calendar As Dbi.WinControl.Calendar.dbiCalendar) As Point
        ' The scan covers the first day column (width / 7) in 4 px steps across and 2 px steps
        ' down. A result of 0 is taken as the point lying on the only appointment. Within a row
        ' the last match wins, and the scan stops after the first row with a match. If nothing
        ' matched, the caller gets Point.Empty, which is (0, 0).
        Dim at As Point = Point.Empty
        For y As Integer = 0 To calendar.Height - 1 Step 2
            For x As Integer = 0 To calendar.Width \ 7 Step 4
                If calendar.AppointmentAt(x, y) = 0 Then at = New Point(x, y)
            Next
            If at <> Point.Empty Then Exit For
        Next
        Return at
    End Function

    <Fact>
    Public Sub ModeButtonsSwitchTheView()
        Using boxes As New BoxAnswerer(DialogResult.OK)
            Dim view As CalendarForm = OpenView(boxes, 0)
            Assert.True(view.GetResultGrid.Visible)
            ' GetToolButton1 to 4 select list, day, month and compact days. The contact button is
            ' disabled in the calendar views and enabled again in the list.
            view.GetToolButton2.PerformClick()
            Assert.Equal(1, view.ViewMode)
            Assert.True(view.DayViewPanel.Visible)
            Assert.False(view.GetResultGrid.Visible)
            view.GetToolButton3.PerformClick()
            Assert.Equal(2, view.ViewMode)
            Assert.True(view.CalendarView.Visible)
            Assert.False(view.DayViewPanel.Visible)
            Assert.Equal(Dbi.WinControl.Calendar.enumViewType.View_Month, view.CalendarView.ViewType)
            Assert.False(view.ContactButton.Enabled)
            view.GetToolButton4.PerformClick()
            Assert.Equal(3, view.ViewMode)
            Assert.Equal(Dbi.WinControl.Calendar.enumViewType.View_Days, view.CalendarView.ViewType)
            view.GetToolButton1.PerformClick()
            Assert.Equal(0, view.ViewMode)
            Assert.True(view.GetResultGrid.Visible)
            Assert.False(view.CalendarView.Visible)
            Assert.True(view.ContactButton.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub UpAndDownStepTheStoredFontSizeAndReloadTheView()
        Using boxes As New BoxAnswerer(DialogResult.OK)
            Dim view As CalendarForm = OpenView(boxes, 1)
            ' MenuItem0 raises the stored size by one and GetMenuItem1 lowers it. Each step saves
            ' the setting and reloads the view, and each reload adds one message: 9 to 10 gives 1
            ' box, then 10 to 9 to 8 gives 3 in all.
            view.MenuItem0.PerformClick()
            Assert.Equal("10", StoredFontSize())
            ' The day view's reload ends in the program's message for its hidden connection.
            Assert.Equal(1, boxes.Shown)
            view.GetMenuItem1.PerformClick()
            view.GetMenuItem1.PerformClick()
            Assert.Equal("8", StoredFontSize())
            Assert.Equal(3, boxes.Shown)
        End Using
    End Sub

    <Fact>
    Public Sub PrintGoesThroughThePrintOptionsToThePrinter()
        ' Counting before the view opens means any PDF written afterwards counts as new.
        Dim before As Integer = PdfCount()
        Using boxes As New BoxAnswerer(DialogResult.OK)
            Dim view As CalendarForm = OpenView(boxes, 1)
            Dim options As PrintOptionsForm = Nothing
            Using New DialogAnswerer(Sub(f)
                                         ' Only the print options form is answered here. If it
                                         ' never appears, options stays Nothing and the NotNull
                                         ' check fails.
                                         If TypeOf f IsNot PrintOptionsForm Then Return
                                         options = DirectCast(f, PrintOptionsForm)
                                         options.btnImprimir.PerformClick()
                                     End Sub)
                view.PrintButton.PerformClick()
            End Using
            Assert.NotNull(options)
            ' No box appears, so the day-view print does not run the failing load.
            Assert.Equal(0, boxes.Shown)
        End Using
        Assert.True(NewPdfAfter(before), "no new PDF under /root/PDF")
    End Sub

    <Fact>
    Public Sub NewOnADayViewSlotOpensTheEditorOnThatSlot()
        Using boxes As New BoxAnswerer(DialogResult.OK)
            Dim view As CalendarForm = OpenView(boxes, 1)
            Dim p As New Point(view.DayViewPanel.Width \ 2, view.DayViewPanel.Height \ 2)
            Dim slot As Date = view.DayViewPanel.DateTimeAt(p.X, p.Y)
            ' The left click selects the slot and the right click opens the menu on it. The item
            ' then opens the booking editor with that slot's date and time.
            Mouse(view.DayViewPanel, MouseButtons.Left, p, "OnMouseDown", "OnMouseUp")
            Mouse(view.DayViewPanel, MouseButtons.Right, p, "OnMouseDown", "OnMouseUp")
            view.OpenSlotEditorMenuItem.PerformClick()
            Dim editor As BookingForm = Application.OpenForms.OfType(Of BookingForm)().Single()
            Assert.Equal(slot.Date, CDate(editor.StartDateEdit.Value))
            Assert.Equal(slot.TimeOfDay, CDate(editor.StartTimeEdit.Value).TimeOfDay)
            Assert.Equal(0, boxes.Shown)
        End Using
    End Sub

    <Fact>
    Public Sub DoubleClickOnAnAppointmentOpensIt()
        Using boxes As New BoxAnswerer(DialogResult.OK)
            Dim view As CalendarForm = OpenView(boxes, 1)
            Dim p As Point = AppointmentInTheMiddle(view)
            ' The double click needs the down and up before it, in that order.
            Mouse(view.DayViewPanel, MouseButtons.Left, p, "OnMouseDown", "OnMouseUp", "OnMouseDoubleClick")
            ' The record is read through hidden SQL: the program's own message ends the opening.
            Assert.Equal(1, boxes.Shown)
            Assert.StartsWith("Errore visualizza modifica appuntamento", boxes.Texts(0))
        End Using
    End Sub

    ' Presses the range booking item and answers its dialog with the days and the hours given.
    Private Shared Sub BookRange(ByVal view As CalendarForm, ByVal firstDay As Date, ByVal lastDay As Date, ByVal startTime As String, ByVal endTime As String)
        ' The callback ignores other dialogs. It picks the hours option before setting the times,
        ' then confirms with AcceptButton.
        Using New DialogAnswerer(Sub(f)
                                     Dim d As DateRangeDialog = TryCast(f, DateRangeDialog)
                                     If d Is Nothing Then Return
                                     d.StartDateEdit.Value = firstDay
                                     d.EndDateEdit.Value = lastDay
                                     d.HoursOption.Checked = True
                                     d.StartTimeEdit.Text = startTime
                                     d.EndTimeEdit.Text = endTime
                                     d.AcceptButton.PerformClick()
                                 End Sub)
            view.AddRangeBookingsMenuItem.PerformClick()
        End Using
    End Sub

    <Fact>
    Public Sub RangeButtonBooksEachDayOfTheDialogsRange()
        ' 570 and 870 are minutes from midnight: 9 * 60 + 30 for 09:30 and 14 * 60 + 30 for 14:30.
        Dim count As Func(Of Integer) = Function() CInt(DataAccess.DataAccess.GetScalar("SELECT COUNT(*) FROM Date WHERE [Az.FromTime]=570 AND [Az.ToTime]=870", QueryMode.SecondDatabase))
        ' Rows left with the same times are removed first, so the count reflects only this
        ' booking. The range from tomorrow to three days ahead gives one row per day, three in
        ' all.
        DataAccess.DataAccess.ExecuteCommand("DELETE FROM Date WHERE [Az.FromTime]=570 AND [Az.ToTime]=870", QueryMode.SecondDatabase, Nothing)
        Using boxes As New BoxAnswerer(DialogResult.OK)
            BookRange(OpenView(boxes, 1), Today.AddDays(1), Today.AddDays(3), "09:30", "14:30")
        End Using
        Assert.Equal(3, count())
    End Sub

    <Fact>
    Public Sub RangeButtonBooksNoDayWhoseRowEnclosesTheWindow()
        Dim day As Double = Today.AddDays(5).ToOADate
        Dim count As Func(Of Integer) = Function() CInt(DataAccess.DataAccess.GetScalar("SELECT COUNT(*) FROM Date WHERE [Az.FromTime]=540 AND [Az.ToTime]=600", QueryMode.SecondDatabase))
        ' The seeded row runs from 480 to 720 minutes (08:00 to 12:00) and encloses the requested
        ' 540 to 600 (09:00 to 10:00). The booking is refused with its message and no row is
        ' added.
        DataAccess.DataAccess.ExecuteCommand("INSERT INTO Date ([Date.From], [Date.To], [Az.FromTime], [Az.ToTime]) VALUES (" & day & ", " & day & ", 480, 720)", QueryMode.SecondDatabase, Nothing)
        Try
            Using boxes As New BoxAnswerer(DialogResult.OK)
                BookRange(OpenView(boxes, 1), Today.AddDays(5), Today.AddDays(5), "09:00", "10:00")
                Assert.Contains(boxes.Texts, Function(t) t.StartsWith("Impossible to add a new event"))
            End Using
            Assert.Equal(0, count())
        Finally
            ' The seeded row is removed even when an assertion fails.
            DataAccess.DataAccess.ExecuteCommand("DELETE FROM Date WHERE [Date.From]=" & day, QueryMode.SecondDatabase, Nothing)
        End Try
    End Sub

    <Fact>
    Public Sub DeleteDropDownOffersTheSelectedDeleteOnlyWithASelection()
        Using boxes As New BoxAnswerer(DialogResult.OK)
            Dim view As CalendarForm = OpenView(boxes, 1)
            Dim p As Point = AppointmentInTheMiddle(view)
            ' The item's state is checked on each opening: off with nothing selected, on after the
            ' appointment is clicked.
            view.ViewDropDownButton.ShowDropDown()
            Assert.False(view.DeleteSelectedEntryMenuItem.Enabled)
            view.ViewDropDownButton.HideDropDown()
            Mouse(view.DayViewPanel, MouseButtons.Left, p, "OnMouseDown", "OnMouseUp")
            view.ViewDropDownButton.ShowDropDown()
            Assert.True(view.DeleteSelectedEntryMenuItem.Enabled)
            view.ViewDropDownButton.HideDropDown()
        End Using
    End Sub

    <Fact>
    Public Sub PointingAtAMonthAppointmentShowsItsTipUntilTheMouseLeaves()
        Using boxes As New BoxAnswerer(DialogResult.OK)
            Dim view As CalendarForm = OpenView(boxes, 2)
            Dim calendar As Dbi.WinControl.Calendar.dbiCalendar = view.CalendarView
            ' The appointment sits on the month view's first day, so it lies in the first day
            ' column that the scan covers.
            calendar.Appointments.Add(New Dbi.PIM.dbiAppointmentItem With {.Text = "Dentista", .Start = calendar.DateStart.AddHours(9), .End = calendar.DateStart.AddHours(10)})
            Dim at As Point = PointOnTheAppointment(calendar)
            ' Moving over the appointment puts its text in the tooltip title and starts Timer1.
            ' Leaving the calendar stops the timer.
            Mouse(calendar, MouseButtons.None, at, "OnMouseMove")
            Assert.Equal("Dentista", view.SetToolTip1.ToolTipTitle)
            Assert.True(view.GetTimer1.Enabled)
            Raise(calendar, "OnMouseLeave", EventArgs.Empty)
            Assert.False(view.GetTimer1.Enabled)
            Assert.Equal(0, boxes.Shown)
        End Using
    End Sub

    <Fact>
    Public Sub DoubleClickOnAMonthDaySwitchesToTheDayViewButNotOnAnAppointment()
        Using boxes As New BoxAnswerer(DialogResult.OK)
            Dim view As CalendarForm = OpenView(boxes, 2)
            Dim calendar As Dbi.WinControl.Calendar.dbiCalendar = view.CalendarView
            calendar.Appointments.Add(New Dbi.PIM.dbiAppointmentItem With {.Text = "Dentista", .Data = 7, .Start = calendar.DateStart.AddHours(9), .End = calendar.DateStart.AddHours(10)})
            Dim onAppointment As Point = PointOnTheAppointment(calendar)
            ' A double click on the appointment keeps month mode. On an empty day it switches to
            ' the day view.
            Mouse(calendar, MouseButtons.Left, onAppointment, "OnMouseDown", "OnMouseUp", "OnMouseDoubleClick")
            Assert.Equal(2, view.ViewMode)
            Mouse(calendar, MouseButtons.Left, New Point(calendar.Width \ 2, calendar.Height \ 2), "OnMouseDown", "OnMouseUp", "OnMouseDoubleClick")
            Assert.Equal(1, view.ViewMode)
            Assert.True(view.DayViewPanel.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub CancellingTheListsPrintDialogOpensNoPrintOptions()
        Using boxes As New BoxAnswerer(DialogResult.OK)
            Dim view As CalendarForm = OpenView(boxes, 0)
            ' From the list, printing first shows one standard dialog. Cancelling it ends the
            ' print before PrintOptionsForm appears.
            Using dialogs As New DialogAnswerer(Sub(f) f.DialogResult = DialogResult.Cancel)
                view.PrintButton.PerformClick()
                Assert.Equal(1, dialogs.Seen.Count)
                Assert.DoesNotContain(NameOf(PrintOptionsForm), dialogs.Seen)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub MainWindowButtonShowsTheMainWindowNotAlwaysOnTop()
        Using boxes As New BoxAnswerer(DialogResult.OK)
            Dim view As CalendarForm = OpenView(boxes, 0)
            ' GetToolButton6 shows the main window again without keeping it on top.
            view.GetToolButton6.PerformClick()
            Assert.True(MainMDIP.Visible)
            Assert.False(MainMDIP.TopMost)
        End Using
    End Sub
End Class
