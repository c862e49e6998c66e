' The reminders view (CalendarForm2 = RemindersView), opened as a user opens it: the main window's
' toolbar button "Notas" (ToolStripButton4), then its own toolbar, menus, grid and day view. The
' loaders read through a hidden connection string (the grid) or a hidden font-size default (day,
' month and week views), so they end in the program's own message or stop at that setting; the
' boxes are answered as a person would. The view's Shown switches it to the day view.

Public Class CalendarForm2Tests
    Implements IDisposable

    Public Sub New()
        RunGate()
        DataAccess.DataAccess.ExecuteCommand("DELETE FROM Agenda", QueryMode.INNER, Nothing)
        AppSettings.IsExporting = False
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseOpenForms(DialogResult.OK)
        AppSettings.IsExporting = False
    End Sub

    ' The main window as the gate shows it, then the reminders view from its toolbar.
    Private Shared Function OpenFromToolbar() As CalendarForm2
        ' Show the main window before its button is pressed, because the view is expected to dock
        ' into the main window's SplitContainer1.Panel2. The first test checks this.
        MainMDIP.Show()
        MainMDIP.ToolStripButton4.PerformClick()
        ' DoEvents runs queued messages, including the view's Shown event. Form.Shown is raised
        ' through the message queue, so without this ViewMode may still be at its Load value when
        ' callers read it.
        Application.DoEvents()
        ' The tests read the default instance, relying on the toolbar button showing that same
        ' instance.
        Return My.Forms.RemindersView
    End Function

    ' The grid as ReloadGrid fills it: check, flag, date, time, repeat, text, reminder id.
    Private Shared Sub FillGrid(ByVal view As CalendarForm2, ByVal ParamArray ids As Integer())
        ' Setting Rows.Count to 1 keeps only the header row, so reminders start at row 1. Each
        ' added row has seven tab-separated cells: check 0, flag 1, date 2, time 3, repeat 4, text
        ' 5, id 6. For example, FillGrid(view, 5, 6) puts "Aviso 5" with id 5 in row 1 and "Aviso
        ' 6" with id 6 in row 2.
        view.Grid.Rows.Count = 1
        For Each id As Integer In ids
            view.Grid.AddItem("0" & vbTab & "" & vbTab & Today & vbTab & "9:30" & vbTab & "Mensual" & vbTab & "Aviso " & id & vbTab & id)
        Next
    End Sub

    Private Shared Sub AddReminder(ByVal id As Integer, ByVal title As String)
        ' Each reminder is inserted with Activo 0, so the done tests can tell an untouched
        ' reminder (0) from a marked one (-1). The title is the only parameter and fills the first
        ' placeholder; the editor test later expects it as the EntryForm caption.
        DataAccess.DataAccess.ExecuteCommand("INSERT INTO Agenda (ID, Elem, Agendado, FechaTemp, Fecha, Ancho, Alto, Mensaje, ConAviso, ModoAviso, Hora, Minuto, Segundo, Recurrencia, Icono, Activo) VALUES (" & id & ", ?, 45000.5, 45000.5, 45000.5, 400, 300, 'texto', 1, 0, 45000.75, 0, 0, 30, '', 0)", QueryMode.INNER, title)
    End Sub

    <Fact>
    Public Sub OpensFromTheToolbarSetsReadOnlyAndAnotherViewClosesIt()
        ' The tests use the answerer's Texts and Shown to see which messages appeared and how
        ' many. Every box gets the same answer given here.
        Using boxes As New BoxAnswerer(DialogResult.OK)
            Dim view As CalendarForm2 = OpenFromToolbar()
            Assert.True(AppSettings.IsRemindersViewOpen)
            ' The view is hosted in the main window's right panel, not as a separate top-level
            ' window.
            Assert.Same(MainMDIP.SplitContainer1.Panel2, view.Parent)
            Assert.True(view.Visible)
            ' Load lists the reminders in the grid through the hidden connection: its own message.
            Assert.Contains(boxes.Texts, Function(t) t.StartsWith("Se ha producido un error."))
            ' Shown puts the day view in front.
            Assert.Equal(1, view.ViewMode)
            Assert.True(view.DayView.Visible)
            ' Pressing another view's button on the main window disposes this view and clears the
            ' open flag. Reopening therefore starts from a fresh instance.
            MainMDIP.ToolStripButton6.PerformClick()
            Assert.True(view.IsDisposed)
            Assert.False(AppSettings.IsRemindersViewOpen)
        End Using
    End Sub

    <Fact>
    Public Sub ListButtonShowsTheGridAndReloadsItThroughTheProgramsMessage()
        Using boxes As New BoxAnswerer(DialogResult.OK)
            Dim view As CalendarForm2 = OpenFromToolbar()
            ' Counting boxes before the click separates the list reload's message from the ones
            ' shown while the view opened.
            Dim before As Integer = boxes.Shown
            ' ToolbarButton5 is the list button. It shows the grid, hides the day view, disables
            ' itself and enables the check button ToolbarButton9.
            view.ToolbarButton5.PerformClick()
            Application.DoEvents()
            Assert.Equal(0, view.ViewMode)
            Assert.True(view.Grid.Visible)
            Assert.False(view.DayView.Visible)
            Assert.False(view.ToolbarButton5.Enabled)
            Assert.True(view.ToolbarButton9.Enabled)
            Assert.True(boxes.Shown > before)
            Assert.StartsWith("Se ha producido un error.", boxes.Texts(before))
            ' The form's Resize spreads the columns over the grid's width.
            Dim scale As Decimal = CDec((view.Grid.Width - SystemInformation.VerticalScrollBarWidth) / 1000)
            Assert.Equal(Convert.ToInt32(550 * scale), view.Grid.Cols(5).Width)
        End Using
    End Sub

    <Fact>
    Public Sub DayMonthAndWeekButtonsSwitchTheViewAndStopAtTheHiddenFontSize()
        Using New BoxAnswerer(DialogResult.OK)
            Dim view As CalendarForm2 = OpenFromToolbar()
            ' Starting from the list leaves the day button enabled, so its click really runs the
            ' switch.
            view.ToolbarButton5.PerformClick()
            ' The mode and visibility change before the font-size read fails. That is why the
            ' assertions that follow still see the new view despite the InvalidCastException.
            Assert.Throws(Of InvalidCastException)(Sub() view.ToolbarButton10.PerformClick())
            Assert.Equal(1, view.ViewMode)
            Assert.True(view.DayView.Visible)
            Assert.False(view.Grid.Visible)
            ' The button of the mode being shown is disabled while that view is in front.
            Assert.False(view.ToolbarButton10.Enabled)
            ' ToolbarButton6 gives mode 2 and ToolbarButton7 gives mode 3. Both use the same
            ' calendar control and differ only in its ViewType.
            Assert.Throws(Of InvalidCastException)(Sub() view.ToolbarButton6.PerformClick())
            Assert.Equal(2, view.ViewMode)
            Assert.Equal(Dbi.WinControl.Calendar.enumViewType.Month, view.Calendar.ViewType)
            Assert.Throws(Of InvalidCastException)(Sub() view.ToolbarButton7.PerformClick())
            Assert.Equal(3, view.ViewMode)
            Assert.Equal(Dbi.WinControl.Calendar.enumViewType.Week, view.Calendar.ViewType)
        End Using
    End Sub

    <Fact>
    Public Sub EditingTheRepeatInTheGridReachesTheStoreAndEndsInTheProgramsMessage()
        Using boxes As New BoxAnswerer(DialogResult.OK)
            Dim view As CalendarForm2 = OpenFromToolbar()
            view.ToolbarButton5.PerformClick()
            ' Row 1 holds reminder id 5, and column 4 is its repeat cell.
            FillGrid(view, 5)
            view.Grid.Row = 1
            view.Grid.Col = 4
            Dim before As Integer = boxes.Shown
            ' Raise calls the protected OnKeyDown by name, as a real key press would reach it; F2
            ' opens the in-place editor.
            Raise(view.Grid, "OnKeyDown", New KeyEventArgs(Keys.F2))
            ' Nothing is written while the cell is being edited; the edit is kept once it is done.
            Assert.Equal(before, boxes.Shown)
            ' Single fails the test if the grid holds no editor TextBox or more than one.
            Dim editor As TextBox = view.Grid.Controls.OfType(Of TextBox)().Single()
            editor.Text = "Semanal"
            ' Enter ends the edit. This commits the cell and triggers the save.
            Raise(editor, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            Assert.Equal("Semanal", view.Grid(1, 4))
            ' The update goes through the data layer's command text ("Interval=7$C=5"), which the
            ' store does not take: the program's own message.
            Assert.Equal(before + 1, boxes.Shown)
            Assert.StartsWith("Se ha producido un error.", boxes.Texts(before))
        End Using
    End Sub

    <Fact>
    Public Sub EditingARowWithoutAReminderSavesNothing()
        Using boxes As New BoxAnswerer(DialogResult.OK)
            Dim view As CalendarForm2 = OpenFromToolbar()
            view.ToolbarButton5.PerformClick()
            ' The id cell is left empty. The save is then skipped and no box appears, whereas the
            ' same edit on a row with id 5 shows exactly one message.
            view.Grid.Rows.Count = 1
            view.Grid.AddItem("0" & vbTab & "" & vbTab & Today & vbTab & "9:30" & vbTab & "Mensual" & vbTab & "Sin aviso" & vbTab & "")
            view.Grid.Row = 1
            view.Grid.Col = 4
            Dim before As Integer = boxes.Shown
            Raise(view.Grid, "OnKeyDown", New KeyEventArgs(Keys.F2))
            Dim editor As TextBox = view.Grid.Controls.OfType(Of TextBox)().Single()
            editor.Text = "Anual"
            Raise(editor, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            Assert.Equal(before, boxes.Shown)
        End Using
    End Sub

    <Fact>
    Public Sub DoubleClickOnARowOpensTheReminderInTheEditor()
        ' The double click loads the reminder from Agenda by the row's id, so the row must exist
        ' before the view opens.
        AddReminder(5, "Dentista")
        Using boxes As New BoxAnswerer(DialogResult.OK)
            Dim view As CalendarForm2 = OpenFromToolbar()
            view.ToolbarButton5.PerformClick()
            FillGrid(view, 5)
            ' ClickCell makes row 1 current; the double click then reads the id from that row.
            view.Grid.ClickCell(1, 2)
            Assert.Equal(1, view.Grid.Row)
            Raise(view.Grid, "OnDoubleClick", EventArgs.Empty)
            Dim editor As EntryForm = Application.OpenForms.OfType(Of EntryForm)().Single()
            ' The editor's caption is the title stored by AddReminder.
            Assert.Equal("Dentista", editor.Text)
        End Using
    End Sub

    <Fact>
    Public Sub DoneFromTheGridMenuMarksTheReminderAfterTheQuestion()
        AddReminder(5, "Dentista")
        AddReminder(6, "Banco")
        ' Yes answers the confirmation so the mark goes through.
        Using boxes As New BoxAnswerer(DialogResult.Yes)
            Dim view As CalendarForm2 = OpenFromToolbar()
            view.ToolbarButton5.PerformClick()
            FillGrid(view, 5, 6)
            ' Row 2 holds id 6, so only reminder 6 should change.
            view.Grid.ClickCell(2, 2)
            Dim before As Integer = boxes.Shown
            view.MenuItem13.PerformClick()
            ' The question is built from the selected row's text and date between fixed pieces.
            ' This shows the second row, not the first, was the one asked about.
            Assert.Equal("#25Aviso 6#26" & CStr(Today) & "#27", boxes.Texts(before))
        End Using
        ' The store is read only after the Using block has closed the view. Reminder 5 keeps the
        ' inserted 0, and reminder 6 holds -1, the stored true value.
        Assert.Equal(0L, CLng(DataAccess.DataAccess.GetScalar("SELECT Activo FROM Agenda WHERE ID = 5", QueryMode.INNER)))
        Assert.Equal(-1L, CLng(DataAccess.DataAccess.GetScalar("SELECT Activo FROM Agenda WHERE ID = 6", QueryMode.INNER)))
    End Sub

    <Fact>
    Public Sub DoneAnsweredNoLeavesTheReminder()
        AddReminder(5, "Dentista")
        Using boxes As New BoxAnswerer(DialogResult.No)
            Dim view As CalendarForm2 = OpenFromToolbar()
            view.ToolbarButton5.PerformClick()
            FillGrid(view, 5)
            view.Grid.ClickCell(1, 2)
            ' MenuItem1 also asks before marking. The No answer leaves Activo at 0.
            view.MenuItem1.PerformClick()
        End Using
        Assert.Equal(0L, CLng(DataAccess.DataAccess.GetScalar("SELECT Activo FROM Agenda WHERE ID = 5", QueryMode.INNER)))
    End Sub

    <Fact>
    Public Sub CheckButtonChecksEveryRowThenClearsThem()
        Using New BoxAnswerer(DialogResult.OK)
            Dim view As CalendarForm2 = OpenFromToolbar()
            view.ToolbarButton5.PerformClick()
            FillGrid(view, 5, 6, 7)
            ' One row is checked beforehand, yet the first press checks all three rows and the
            ' second clears all three. The button therefore sets every row together instead of
            ' flipping each cell.
            view.Grid(2, 0) = 1
            view.ToolbarButton9.PerformClick()
            Assert.All({1, 2, 3}, Sub(r) Assert.True(CBool(view.Grid(r, 0))))
            view.ToolbarButton9.PerformClick()
            Assert.All({1, 2, 3}, Sub(r) Assert.False(CBool(view.Grid(r, 0))))
        End Using
    End Sub

    <Fact>
    Public Sub DeleteCheckedAsksAndEndsInTheProgramsMessage()
        Using boxes As New BoxAnswerer(DialogResult.Yes)
            Dim view As CalendarForm2 = OpenFromToolbar()
            view.ToolbarButton5.PerformClick()
            FillGrid(view, 5, 6)
            Dim before As Integer = boxes.Shown
            ' None checked: only the notice.
            view.MenuItem14.PerformClick()
            Assert.Equal({"#467"}, boxes.Texts.Skip(before).ToArray())
            ' Every row is checked through the button so the delete has rows to confirm.
            view.ToolbarButton9.PerformClick()
            before = boxes.Shown
            view.MenuItem14.PerformClick()
            ' The delete's text is the missing data layer's ("[ConciliationId]=5").
            Assert.Equal("#470", boxes.Texts(before))
            Assert.StartsWith("#34", boxes.Texts(before + 1))
        End Using
    End Sub

    <Fact>
    Public Sub DeleteTheDayAsksThenEndsInTheProgramsMessage()
        ' A fixed LastRunTime makes the confirmation predictable, since that date is formatted
        ' into its text.
        AppSettings.LastRunTime = New Date(2026, 3, 9)
        Using boxes As New BoxAnswerer(DialogResult.Yes)
            Dim view As CalendarForm2 = OpenFromToolbar()
            view.ToolbarButton5.PerformClick()
            Dim before As Integer = boxes.Shown
            ' The delete's SQL was blanked in the source: its box has no text. The reminder queue
            ' rebuilt after it reads through hidden SQL.
            Assert.Equal("OleDbException", Assert.ThrowsAny(Of Exception)(Sub() view.MenuItem3.PerformClick()).GetType().Name)
            Assert.Equal("#457" & Format(AppSettings.LastRunTime, "#221") & "#459", boxes.Texts(before))
            Assert.Equal(String.Empty, boxes.Texts(before + 1))
        End Using
    End Sub

    <Fact>
    Public Sub DeleteTheDayAnsweredNoDeletesNothing()
        Using boxes As New BoxAnswerer(DialogResult.No)
            Dim view As CalendarForm2 = OpenFromToolbar()
            Dim before As Integer = boxes.Shown
            ' With No, only the question appears and nothing after it runs: exactly one box is
            ' added.
            view.MenuItem3.PerformClick()
            Assert.Equal(before + 1, boxes.Shown)
        End Using
    End Sub

    <Fact>
    Public Sub DeleteTheMonthOrYearStopsAtItsHiddenDateText()
        Using boxes As New BoxAnswerer(DialogResult.Yes)
            Dim view As CalendarForm2 = OpenFromToolbar()
            Dim before As Integer = boxes.Shown
            ' MenuItem4 and MenuItem5 each ask first (answered Yes) and then stop with
            ' InvalidCastException. So each adds exactly its own question, in click order.
            Assert.Throws(Of InvalidCastException)(Sub() view.MenuItem4.PerformClick())
            Assert.Throws(Of InvalidCastException)(Sub() view.MenuItem5.PerformClick())
            Assert.StartsWith("#460", boxes.Texts(before))
            Assert.StartsWith("#464", boxes.Texts(before + 1))
        End Using
    End Sub

    <Fact>
    Public Sub PrintOfTheListGoesThroughThePrintDialogToThePrinter()
        Using New BoxAnswerer(DialogResult.OK)
            Dim view As CalendarForm2 = OpenFromToolbar()
            view.ToolbarButton5.PerformClick()
            FillGrid(view, 5, 6)
            ' Counting PDFs before printing lets NewPdfAfter tell that this print wrote a new
            ' file.
            Dim before As Integer = PdfCount()
            ' From the list, printing goes through a standard dialog answered OK. The test only
            ' checks that some dialog was seen.
            Using dialogs As New DialogAnswerer(Sub(f) f.DialogResult = DialogResult.OK)
                view.ToolbarButton4.PerformClick()
                Assert.NotEmpty(dialogs.Seen)
            End Using
            Assert.True(NewPdfAfter(before))
        End Using
    End Sub

    <Fact>
    Public Sub PrintOfTheDayViewOpensThePrintOptionsAndPrints()
        Using New BoxAnswerer(DialogResult.OK)
            Dim view As CalendarForm2 = OpenFromToolbar()
            Assert.Equal(1, view.ViewMode)
            Dim before As Integer = PdfCount()
            ' From the day view, the only dialog is PrintOptionsForm2. Its print button is pressed
            ' to send the print.
            Using dialogs As New DialogAnswerer(Sub(f) DirectCast(f, PrintOptionsForm2).btnImprimir.PerformClick())
                view.ToolbarButton4.PerformClick()
                Assert.Equal({"PrintOptionsForm2"}, dialogs.Seen.ToArray())
            End Using
            Assert.True(NewPdfAfter(before))
        End Using
    End Sub

    <Fact>
    Public Sub SearchFromTheGridMenuOpensTheSearchWindow()
        Using New BoxAnswerer(DialogResult.OK)
            Dim view As CalendarForm2 = OpenFromToolbar()
            view.MenuItem12.PerformClick()
            Assert.True(My.Forms.frmSearch.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub NewFromTheDayViewMenuOpensTheEditorOnTheClickedDay()
        ' LastRunTime and DayView.Date are both today, so the middle of the day view falls on a
        ' slot of today.
        AppSettings.LastRunTime = Today
        Using New BoxAnswerer(DialogResult.OK)
            Dim view As CalendarForm2 = OpenFromToolbar()
            view.DayView.Date = Today
            Dim x As Integer = view.DayView.Width \ 2
            Dim y As Integer = view.DayView.Height \ 2
            ' The slot under the middle point is read before the click so the editor's date can be
            ' compared with it.
            Dim clicked As Date = view.DayView.DateTimeAt(x, y)
            ' A right click on an empty slot prepares the context menu: open and delete are
            ' enabled only when a reminder lies under the pointer.
            Raise(view.DayView, "OnMouseClick", New MouseEventArgs(MouseButtons.Right, 1, x, y, 0))
            ' No reminder under the pointer: open and delete are off.
            Assert.False(view.OpenItem.Enabled)
            Assert.False(view.DeleteItem.Enabled)
            view.NewItem.PerformClick()
            Dim editor As EntryForm = Application.OpenForms.OfType(Of EntryForm)().Single()
            ' Only the date part is compared; the slot's time is not checked.
            Assert.Equal(clicked.Date, editor.DateField.Date)
        End Using
    End Sub

    <Fact>
    Public Sub FontSizeMenuItemsStepTheSavedSize()
        Using New BoxAnswerer(DialogResult.OK)
            Dim view As CalendarForm2 = OpenFromToolbar()
            view.ToolbarButton5.PerformClick()
            ' The stored size is read with "9" as fallback. MenuItem7 adds one and MenuItem8
            ' subtracts one, so up once and down twice ends one below the start: 9, 10, 9, 8.
            Dim size As Integer = CInt(GetSetting("#-2071585107", "#-2071587902", "Styles", "9"))
            view.MenuItem7.PerformClick()
            Assert.Equal(CStr(size + 1), GetSetting("#-2071585107", "#-2071587902", "Styles"))
            view.MenuItem8.PerformClick()
            view.MenuItem8.PerformClick()
            Assert.Equal(CStr(size - 1), GetSetting("#-2071585107", "#-2071587902", "Styles"))
        End Using
    End Sub

    <Fact>
    Public Sub TimedRefreshRunsWhileExportingAndStopsWhenTheViewCloses()
        ' With exporting on, the view starts Timer2 when it opens. Dispose resets the flag for
        ' later tests.
        AppSettings.IsExporting = True
        Using New BoxAnswerer(DialogResult.OK)
            Dim view As CalendarForm2 = OpenFromToolbar()
            Assert.True(view.Timer2.Enabled)
            ' A LastRefreshed above zero shows a refresh already ran while opening.
            Assert.True(view.LastRefreshed > 0)
            view.Close()
            Assert.False(view.Timer2.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ZoomAndHelpButtonsOpenTheirWindows()
        Using New BoxAnswerer(DialogResult.OK)
            Dim view As CalendarForm2 = OpenFromToolbar()
            ' ToolbarButton3 opens the zoom window with a fixed resource text. ToolbarButton8
            ' opens help on a topic equal to the view's caption.
            view.ToolbarButton3.PerformClick()
            Assert.True(My.Forms.frmFrameZoomModal.Visible)
            Assert.Equal("#477", My.Forms.frmFrameZoomModal.cadena_ser)
            view.ToolbarButton8.PerformClick()
            Assert.True(My.Forms.HelpWindow.Visible)
            Assert.Equal(view.Text, My.Forms.HelpWindow.HelpTopic)
        End Using
    End Sub

    <Fact>
    Public Sub NewFromTheCalendarMenuOpensTheEditorOnThePressedDay()
        Using New BoxAnswerer(DialogResult.OK)
            Dim view As CalendarForm2 = OpenFromToolbar()
            ' The month calendar is shown first. Its switch happens before the font-size failure,
            ' so the calendar is visible for the clicks below.
            Assert.Throws(Of InvalidCastException)(Sub() view.ToolbarButton6.PerformClick())
            Dim x As Integer = view.Calendar.Width \ 2
            Dim y As Integer = view.Calendar.Height \ 2
            ' The day under the middle point is read before the press so it can be compared
            ' afterwards.
            Dim pressed As Date = view.Calendar.DateAt(x, y)
            ' A left mouse-down stores the pressed day in SavedDate. MenuItem15 then opens the
            ' editor on that day.
            Raise(view.Calendar, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, x, y, 0))
            Assert.Equal(pressed, view.SavedDate)
            view.MenuItem15.PerformClick()
            Dim editor As EntryForm = Application.OpenForms.OfType(Of EntryForm)().Single()
            Assert.Equal(pressed, editor.DateField.Date)
        End Using
    End Sub

End Class
