' The views the main window embeds in SplitContainer1.Panel2: the month viewer (DiaryView =
' CalendarForm3), the reminders view (RemindersView = CalendarForm2), the notes view (NotesForm), the
' annotations view (AnnotationsForm) and the contacts list (MainForm4). The main window itself is not
' shown here: its Load counts the day's appointments through hidden SQL and shows a box. A view's own
' Load runs only once it is shown, so the tests that need it show the view on its own.
Imports System.Reflection

''' <summary>
''' Each test starts with the Registro, FechasTareas and Anotaciones tables emptied, and ends with
''' the four views closed and disposed, so My.Forms gives the next test new forms whose Load runs
''' again.
''' </summary>
Public Class ViewTests
    Implements IDisposable

    Private ReadOnly _main As MainForm

    Public Sub New()
        RunGate()
        _main = My.Forms.MainForm
        ' Emptying the tables first keeps the fixed IDs (1, 2, 7, 8) from clashing and keeps the
        ' marked-day and row counts exact; otherwise rows from an earlier test would add marked
        ' days or grid rows.
        For Each sql As String In {"DELETE FROM Registro", "DELETE FROM FechasTareas", "DELETE FROM Anotaciones"}
            DataAccess.DataAccess.ExecuteCommand(sql, QueryMode.Texto, Nothing)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In {My.Forms.DiaryView, My.Forms.RemindersView, My.Forms.NotesForm, My.Forms.AnnotationsForm}
            f.Close()
            f.Dispose()
        Next
    End Sub

    ' A task (Registro, listed in FechasTareas) from start to finish.
    Private Shared Sub AddTask(ByVal id As Integer, ByVal start As Date, ByVal finish As Date, ByVal title As String)
        ' The id and dates are joined into the SQL as numbers, each date as its OLE Automation day
        ' count from ToOADate. The title goes through the ? parameter.
        DataAccess.DataAccess.ExecuteCommand("INSERT INTO Registro (ID, INICIO, FIN, TITULO, DESCRIPCION, CATEGORIA) VALUES (" & id & ", " & start.ToOADate() & ", " & finish.ToOADate() & ", ?, '', 'Trabajo')", QueryMode.Texto, title)
        DataAccess.DataAccess.ExecuteCommand("INSERT INTO FechasTareas (ID) VALUES (" & id & ")", QueryMode.Texto, Nothing)
    End Sub

    Private Shared Function MarkedDays(ByVal month As Dbi.WinControl.Month.dbiMonth) As List(Of Date)
        Dim days As New List(Of Date)
        For Each f As Dbi.WinControl.Month.dbiDayFormat In month.DayFormats
            ' Each day format's start date sits in its non-public instance field Start, read by
            ' reflection. If that field were absent, GetField would return Nothing and the call
            ' would throw.
            days.Add(CDate(f.GetType().GetField("Start", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
        Next
        Return days
    End Function

    ''' <summary>
    ''' Shared, so it is fixed when the class is first used. Every task date below is an offset from
    ''' it; for example, AddDays(9) is the 10th of the current month.
    ''' </summary>
    Private Shared ReadOnly FirstOfMonth As Date = New Date(Today.Year, Today.Month, 1)

    <Fact>
    Public Sub MonthViewerOpensOnTodayAndMarksTheDaysWithTasks()
        AddTask(1, FirstOfMonth.AddDays(9), FirstOfMonth.AddDays(9), "Dentista")
        Dim diary As CalendarForm3 = My.Forms.DiaryView
        diary.Show()
        Assert.True(AppSettings.IsDiaryViewOpen)
        Assert.Equal(Today, diary.DbiMonth1.Date)
        Assert.Contains(FirstOfMonth.AddDays(9), MarkedDays(diary.DbiMonth1))
        ' The task is the only marked day, so DayFormats(0) belongs to it and its Text carries the
        ' title.
        Assert.Contains("Dentista", diary.DbiMonth1.DayFormats(0).Text)
        diary.Close()
        Assert.False(AppSettings.IsDiaryViewOpen)
    End Sub

    <Fact>
    Public Sub MonthViewerMarksNoDayForATaskOfAnotherMonth()
        ' The same day number one month later and one year later.
        AddTask(1, FirstOfMonth.AddMonths(1).AddDays(10), FirstOfMonth.AddMonths(1).AddDays(10), "Revisión")
        ' AddYears(1) keeps the month number, so this task falls in the same month of next year
        ' and still must not be marked.
        AddTask(2, FirstOfMonth.AddYears(1).AddDays(12), FirstOfMonth.AddYears(1).AddDays(12), "Seguro")
        Dim diary As CalendarForm3 = My.Forms.DiaryView
        diary.Show()
        Assert.Empty(MarkedDays(diary.DbiMonth1))
    End Sub

    <Fact>
    Public Sub MonthViewerPageButtonShowsTheNextMonthWithItsTasks()
        AddTask(1, FirstOfMonth.AddMonths(1).AddDays(10), FirstOfMonth.AddMonths(1).AddDays(10), "Revisión")
        Dim diary As CalendarForm3 = My.Forms.DiaryView
        diary.Show()
        ' The press 5 pixels in from the right edge and 5 down from the top falls on the viewer's
        ' next-month page button. OnMouseDown is protected, which is why the event goes through
        ' Raise.
        Raise(diary.DbiMonth1, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, diary.DbiMonth1.ClientSize.Width - 5, 5, 0))
        Assert.Equal(FirstOfMonth.AddMonths(1), diary.DbiMonth1.ShowDate)
        Assert.Contains(FirstOfMonth.AddMonths(1).AddDays(10), MarkedDays(diary.DbiMonth1))
    End Sub

    <Fact>
    Public Sub MonthViewerGoToTodayReturnsToTheCurrentMonth()
        Dim diary As CalendarForm3 = My.Forms.DiaryView
        diary.Show()
        ' Moving three months back takes ShowDate off the current month, so the menu item's return
        ' to it can be seen.
        diary.DbiMonth1.ShowDate = FirstOfMonth.AddMonths(-3)
        diary.mnuIrAlDíaDeHoy.PerformClick()
        Assert.Equal(FirstOfMonth, diary.DbiMonth1.ShowDate)
        Assert.Equal(Today, diary.DbiMonth1.Date)
    End Sub

    <Fact>
    Public Sub OpeningTheMonthViewerClosesTheNotesViewAndEmbedsTheViewer()
        Dim notes As NotesForm = My.Forms.NotesForm
        notes.Show()
        Assert.True(AppSettings.IsNotesViewOpen)
        _main.ToolStripButton6_Click(_main.ToolStripButton6, EventArgs.Empty)
        Assert.False(AppSettings.IsNotesViewOpen)
        Assert.True(notes.IsDisposed)
        Dim diary As CalendarForm3 = My.Forms.DiaryView
        Assert.False(diary.TopLevel)
        Assert.Same(_main.SplitContainer1.Panel2, diary.Parent)
        Assert.Equal(Today, diary.DbiMonth1.Date)
    End Sub

    <Fact>
    Public Sub RemindersViewOpensMaximizedInTheMainPanel()
        ' The view's loaders end in the program's own messages (their connection is hidden).
        Using New BoxAnswerer(DialogResult.OK)
            ' The handler runs inside the Using so the OK answers cover the boxes shown while the
            ' view loads.
            _main.ToolStripButton4_Click(_main.ToolStripButton4, EventArgs.Empty)
        End Using
        Dim reminders As CalendarForm2 = My.Forms.RemindersView
        Assert.False(reminders.TopLevel)
        Assert.Same(_main.SplitContainer1.Panel2, reminders.Parent)
        Assert.Equal(FormWindowState.Maximized, reminders.WindowState)
    End Sub

    <Fact>
    Public Sub NotesViewOpensInTheMainPanelWithFifteenSections()
        _main.ToolStripButton1_Click(_main.ToolStripButton1, EventArgs.Empty)
        Dim notes As NotesForm = My.Forms.NotesForm
        Assert.False(notes.TopLevel)
        Assert.Same(_main.SplitContainer1.Panel2, notes.Parent)
        ' Index 0 is empty; sections 1 to 15 follow.
        Assert.Equal(16, notes.ComboBox1.Items.Count)
        notes.ComboBox1.SelectedIndex = 15
        ' Item i reads "i", so index 15 shows "15".
        Assert.Equal("15", notes.ComboBox1.Text)
    End Sub

    <Fact>
    Public Sub AnnotationsViewFollowsTheDayOfTheMainWindow()
        Dim day As Date = Today.AddDays(1)
        DataAccess.DataAccess.ExecuteCommand("INSERT INTO Anotaciones (IdAnotacion, nFch) VALUES (7, " & Today.ToOADate() & ")", QueryMode.Texto, Nothing)
        ' Entry 7 is today and entry 8 tomorrow; after one step forward, only 8 may show.
        DataAccess.DataAccess.ExecuteCommand("INSERT INTO Anotaciones (IdAnotacion, nFch) VALUES (8, " & day.ToOADate() & ")", QueryMode.Texto, Nothing)
        Dim annotations As AnnotationsForm = My.Forms.AnnotationsForm
        annotations.Show()
        Assert.True(AppSettings.IsAnnotationsViewOpen)
        ' Setting LastRunTime to today makes the next-day step land on Today.AddDays(1), the day
        ' of entry 8.
        AppSettings.LastRunTime = Today
        ' The main window's "next day" button.
        GetType(MainForm).GetMethod("cmdAdelante_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(_main, New Object() {_main.cmdAdelante, EventArgs.Empty})
        Assert.Equal(day, AppSettings.LastRunTime)
        Assert.Equal(1, annotations.EntriesGrid.Rows.Count)
        Assert.Equal(8L, CLng(annotations.EntriesGrid.Rows(0).Cells("IdAnotacion").Value))
        annotations.Close()
        Assert.False(AppSettings.IsAnnotationsViewOpen)
    End Sub

    <Fact>
    Public Sub ContactsListLetterKeyJumpsToTheFirstNameWithThatLetter()
        Dim contacts As New MainForm4()
        ' Keeping one row leaves only the header, so the names fill rows 1 to 4. "Martín" at row 2
        ' is the first name with M, ahead of "Moreno" at row 3.
        contacts.FG.Rows.Count = 1
        For Each name As String In {"Alonso, Ana", "Martín, Luis", "Moreno, Eva", "Ruiz, Pablo"}
            ' Each row is tab-separated: its row number, an empty cell, "0", then the name in the
            ' fourth column.
            contacts.FG.AddItem(contacts.FG.Rows.Count & vbTab & "" & vbTab & "0" & vbTab & name)
        Next
        Raise(contacts, "OnKeyDown", New KeyEventArgs(Keys.M))
        Assert.Equal(2, contacts.FG.Row)
        ' While the search box is being typed in, letters do not jump.
        contacts.KeyShortcutsDisabled = True
        ' R would otherwise go to "Ruiz" at row 4; with shortcuts off, the row stays at 2.
        Raise(contacts, "OnKeyDown", New KeyEventArgs(Keys.R))
        Assert.Equal(2, contacts.FG.Row)
        contacts.Dispose()
    End Sub

End Class
