' The task editor (BookingForm) opened from the main window's "Nueva tarea", as a new user finds it:
' save and its checks, the close prompt after an edit, the notes editor's menu and print, and the
' linked-entries grid with its buttons, lists and row menu. Every step goes through a control.
Public Class BookingFormTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of this class for each test, so RunGate runs before every test
    ''' and Dispose after it.
    ''' </summary>
    Public Sub New()
        RunGate()
    End Sub

    ' Each test leaves no window open, and no editor's edit asks to be kept.
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each editor As BookingForm In Application.OpenForms.OfType(Of BookingForm)().ToArray()
            ' Without this, closing an edited editor would bring up the keep-changes question that
            ' ClosingAfterAnEditAsksFirst expects, and the teardown would have to answer it.
            editor.IsDirty = False
        Next
        CloseOpenForms(DialogResult.OK)
    End Sub

    ' The main window as the gate shows it (its two day-counter boxes answered), then "Nueva tarea".
    Private Shared Function NewTask() As BookingForm
        ShowMainWindow()
        ' Any box the menu click brings up is answered OK, so the new editor opens without the
        ' test having to step in.
        Answering(DialogResult.OK, Sub() MainMDIP.NuevaTareaToolStripMenuItem.PerformClick())
        ' Last() takes the newest BookingForm in OpenForms, in case an earlier one is still open.
        Return Application.OpenForms.OfType(Of BookingForm)().Last()
    End Function

    ' A row of the linked-entries grid as LoadGrid lays it out (name, state, start, alternate start, the
    ' four name lists, end, alternate end, id and the four id lists), on the grid's tab, which the user opens.
    Private Shared Sub AddEntry(ByVal editor As BookingForm, ByVal name As String, ByVal id As Long, Optional ByVal altStart As String = "", Optional ByVal names4 As String = "", Optional ByVal ids4 As String = "")
        ' names4 goes in column 7 and ids4 in column 14, the last of each group of four. The tests
        ' read them back through EntryCombo1 and HiddenLabel2, the list that GridButton5 and
        ' GridButton6 change.
        editor.BookingGrid.AddItem(String.Join(vbTab, {name, "", "01/03/2026", altStart, "", "", "", names4, "05/03/2026", "", CStr(id), "", "", "", ids4}))
        editor.MainTabControl.SelectedTab = editor.GridTabPage
        ' DoEvents lets the messages queued by the tab switch be handled before the test clicks
        ' the grid.
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub SaveWithoutSubjectOrNotesGivesTheFormsMessage()
        Dim editor As BookingForm = NewTask()
        editor.StartDateEdit.Value = Today
        ' With a start date but no subject or notes, saving brings up exactly one box, the form's
        ' own message, and the editor is not closed.
        Dim boxes As List(Of String) = Answering(DialogResult.OK, Sub() editor.ToolButton1.PerformClick())
        Assert.Equal({ResourceStrings.GetString(-2071518677)}, boxes.ToArray())
        Assert.True(editor.Visible)
    End Sub

    <Fact>
    Public Sub SaveWithoutStartDateAsksForIt()
        Dim editor As BookingForm = NewTask()
        editor.SubjectBox.Text = "Revisión anual"
        Dim boxes As List(Of String) = Answering(DialogResult.OK, Sub() editor.ToolButton1.PerformClick())
        ' A subject with no start date also gives a single box, with a different message from the
        ' empty-subject case.
        Assert.Equal({ResourceStrings.GetString(-2071518262)}, boxes.ToArray())
    End Sub

    ' The end time typed and left shows as a time, so the save's check of an end before the start sees it.
    <Fact>
    Public Sub EndTimeShowsAsATimeAndAnEndBeforeTheStartIsRefused()
        Dim editor As BookingForm = NewTask()
        editor.StartDateEdit.Value = Today
        editor.SubjectBox.Text = "Revisión anual"
        editor.StartTimeEdit.Value = New TimeSpan(10, 0, 0)
        editor.EndTimeEdit.Text = "09:00"
        ' OnValidating is what runs when the focus leaves the field. Here it is called directly,
        ' without moving the focus, so the typed text is turned into the end time.
        Raise(editor.EndTimeEdit, "OnValidating", New ComponentModel.CancelEventArgs())
        Assert.Equal("09:00", editor.EndTimeEdit.Text)
        ' With the start at 10:00 and the end at 09:00, the save must refuse with that one
        ' message.
        Dim boxes As List(Of String) = Answering(DialogResult.OK, Sub() editor.ToolButton1.PerformClick())
        Assert.Equal({ResourceStrings.GetString(-2071518474)}, boxes.ToArray())
    End Sub

    <Fact>
    Public Sub ClosingAfterAnEditAsksFirst()
        Dim editor As BookingForm = NewTask()
        editor.SubjectBox.Text = "Llamar al gestor"
        ' Answering No to the prompt leaves the editor alive. The next click, answered Yes, closes
        ' it with no second box.
        Dim boxes As List(Of String) = Answering(DialogResult.No, Sub() editor.ToolButton2.PerformClick())
        Assert.Equal({ResourceStrings.GetString(-2071579629)}, boxes.ToArray())
        Assert.False(editor.IsDisposed)
        boxes = Answering(DialogResult.Yes, Sub() editor.ToolButton2.PerformClick())
        Assert.Single(boxes)
        Assert.True(editor.IsDisposed)
    End Sub

    <Fact>
    Public Sub ClosingWithoutAnEditAsksNothing()
        Dim editor As BookingForm = NewTask()
        ' No edit means IsDirty stays false, so the close button disposes the editor at once and
        ' no box is counted.
        Dim boxes As List(Of String) = Answering(DialogResult.No, Sub() editor.ToolButton2.PerformClick())
        Assert.Empty(boxes)
        Assert.True(editor.IsDisposed)
    End Sub

    <Fact>
    Public Sub NotesMenuCutsPastesAndClears()
        Dim editor As BookingForm = NewTask()
        editor.TextEditor.Text = "Primera nota"
        ' The first 8 characters are "Primera " with its space, so the cut leaves "nota". Pasting
        ' at the end then gives "notaPrimera ".
        editor.TextEditor.Select(0, 8)
        editor.EditorMenuItem2.PerformClick()
        Assert.Equal("nota", editor.TextEditor.Text)
        editor.TextEditor.Select(editor.TextEditor.TextLength, 0)
        editor.EditorMenuItem4.PerformClick()
        ' The trim drops a trailing line feed that the paste may leave in the editor's text.
        Assert.Equal("notaPrimera ", editor.TextEditor.Text.TrimEnd(ControlChars.Lf))
        Assert.True(editor.IsDirty)
        editor.EditorMenuItem5.PerformClick()
        Assert.Equal(String.Empty, editor.TextEditor.Text)
    End Sub

    <Fact>
    Public Sub NotesPrintToThePdfPrinter()
        Dim editor As BookingForm = NewTask()
        ' Eight hex characters of a new Guid make the text unique, so a PDF from an earlier run
        ' cannot match it.
        Dim mark As String = "Notas " & Guid.NewGuid().ToString("N").Substring(0, 8)
        editor.TextEditor.Text = mark
        ' The PDFs already there are listed first, so that NewPdfWith looks only at a file this
        ' print made.
        Dim before As String() = PdfFiles()
        Using New DialogAnswerer(AddressOf AcceptCommonDialog)
            ' PerformButtonClick presses the split button's main part, not its drop-down.
            ' AcceptCommonDialog accepts the print dialog that follows.
            editor.ToolSplitButton1.PerformButtonClick()
        End Using
        Assert.True(NewPdfWith(before, mark))
    End Sub

    <Fact>
    Public Sub DoubleClickedRowIsLoadedIntoTheEntryFields()
        Dim editor As BookingForm = NewTask()
        AddEntry(editor, "Aula 3", 101, names4:="Pérez|Gómez")
        ' Entries start at row 2, because the grid keeps two rows above them (two entries make
        ' Rows.Count 4). A double click loads the row into the fields below the grid.
        editor.BookingGrid.ClickCell(2, 0, clicks:=2)
        Assert.Equal("Aula 3", editor.EntryTextBox.Text)
        Assert.Equal("101", editor.HiddenLabel1.Text)
        ' The fourth name list "Pérez|Gómez" is split on the bar into the two combo items.
        Assert.Equal({"Pérez", "Gómez"}, editor.EntryCombo1.Items.Cast(Of Object)().Select(Function(i) CStr(i)).ToArray())
        Assert.True(editor.GridButton3.Enabled)
        ' Loading a row enables GridButton3, the button that writes the loaded entry back, while
        ' GridButton4 stays disabled.
        Assert.False(editor.GridButton4.Enabled)
    End Sub

    <Fact>
    Public Sub PlusButtonAddsTheClickedRowToItsList()
        Dim editor As BookingForm = NewTask()
        AddEntry(editor, "Aula 3", 101)
        AddEntry(editor, "Aula 7", 102)
        editor.BookingGrid.ClickCell(2, 0, clicks:=2)
        ' The double click makes Aula 3 the row being edited, and the single click makes Aula 7
        ' the row to add, so the plus button adds a row other than the loaded one.
        editor.BookingGrid.ClickCell(3, 0)
        Dim boxes As List(Of String) = Answering(DialogResult.Yes, Sub() editor.GridButton5.PerformClick())
        Assert.Single(boxes)
        Assert.Equal({"Aula 7"}, editor.EntryCombo1.Items.Cast(Of Object)().Select(Function(i) CStr(i)).ToArray())
        ' The id is appended with a leading bar, so 102 added to an empty list gives "|102".
        Assert.Equal("|102", editor.HiddenLabel2.Text)
    End Sub

    <Fact>
    Public Sub NoticeStandsInTheMiddleOfTheNotesPanel()
        Dim editor As BookingForm = NewTask()
        ' The centres are compared with integer halves, so a rounding difference of one pixel
        ' either way passes.
        Assert.InRange(editor.NoticeLabel.Left + editor.NoticeLabel.Width \ 2 - editor.NoticePanel.Width \ 2, -1, 1)
        Assert.InRange(editor.NoticeLabel.Top + editor.NoticeLabel.Height \ 2 - editor.NoticePanel.Height \ 2, -1, 1)
    End Sub

    ' An id that only a part of a stored id matches (102 in 1020) is not yet in the list.
    <Fact>
    Public Sub PlusButtonsTakeAnIdThatIsOnlyPartOfAStoredOne()
        Dim editor As BookingForm = NewTask()
        editor.BookingGrid.AddItem(String.Join(vbTab, {"Aula 3", "", "01/03/2026", "", "", "", "", "", "05/03/2026", "", "101", "|1020", "|1020", "|1020", "|1020"}))
        AddEntry(editor, "Aula 7", 102)
        editor.BookingGrid.ClickCell(2, 0, clicks:=2)
        editor.BookingGrid.ClickCell(3, 0)
        ' The four plus buttons fill HiddenLabel5, 4, 3 and 2 in turn. Each starts at "|1020", and
        ' each must add 102, giving "|1020|102". If the check matched 102 inside 1020, that id
        ' would count as already listed and nothing would be added.
        For Each button As C1.Win.C1Input.C1Button In {editor.GridButton11, editor.GridButton9, editor.GridButton7, editor.GridButton5}
            Answering(DialogResult.Yes, Sub() button.PerformClick())
        Next
        Assert.Equal({"|1020|102", "|1020|102", "|1020|102", "|1020|102"}, {editor.HiddenLabel5.Text, editor.HiddenLabel4.Text, editor.HiddenLabel3.Text, editor.HiddenLabel2.Text})
    End Sub

    ' A reminder beyond the repeat period, picked in either list, is refused and the reminder list reset.
    <Fact>
    Public Sub AReminderBeyondTheRepeatPeriodIsReset()
        Dim editor As BookingForm = NewTask()
        editor.StyleComboBox3.SelectedIndex = 1
        ' The refusal is checked from both sides: here the reminder is picked after the period is
        ' set, and below the period is set after the reminder. Each time one box comes up and
        ' StyleComboBox2 goes back to index 0.
        Dim boxes As List(Of String) = Answering(DialogResult.OK, Sub() editor.StyleComboBox2.SelectedIndex = 7)
        Assert.Single(boxes)
        Assert.Equal(0, editor.StyleComboBox2.SelectedIndex)
        editor.StyleComboBox3.SelectedIndex = 0
        editor.StyleComboBox2.SelectedIndex = 7
        boxes = Answering(DialogResult.OK, Sub() editor.StyleComboBox3.SelectedIndex = 1)
        Assert.Single(boxes)
        Assert.Equal(0, editor.StyleComboBox2.SelectedIndex)
    End Sub

    <Fact>
    Public Sub PlusButtonRefusesTheRowBeingEdited()
        Dim editor As BookingForm = NewTask()
        AddEntry(editor, "Aula 3", 101)
        editor.BookingGrid.ClickCell(2, 0, clicks:=2)
        Dim boxes As List(Of String) = Answering(DialogResult.Yes, Sub() editor.GridButton11.PerformClick())
        ' Single() also checks that exactly one box came up, answered Yes. The list behind
        ' GridButton11, EntryCombo4, must stay empty.
        Assert.Contains("La referencia no puede ser la misma del registro actual.", boxes.Single())
        Assert.Equal(0, editor.EntryCombo4.ListCount)
    End Sub

    <Fact>
    Public Sub MinusButtonRemovesTheChosenListEntry()
        Dim editor As BookingForm = NewTask()
        ' The second entry gives id 8 a row of its own named Gómez, matching the second name in
        ' the list "|7|8".
        AddEntry(editor, "Aula 3", 101, names4:="Pérez|Gómez", ids4:="|7|8")
        AddEntry(editor, "Gómez", 8)
        editor.BookingGrid.ClickCell(2, 0, clicks:=2)
        editor.EntryCombo1.SelectedIndex = 0
        Dim boxes As List(Of String) = Answering(DialogResult.Yes, Sub() editor.GridButton6.PerformClick())
        Assert.Single(boxes)
        Assert.Equal({"Gómez"}, editor.EntryCombo1.Items.Cast(Of Object)().Select(Function(i) CStr(i)).ToArray())
        ' Removing Pérez, the first entry, from the ids "|7|8" leaves the text ", 8", which the
        ' assertion expects exactly.
        Assert.Equal(", 8", editor.HiddenLabel2.Text)
    End Sub

    <Fact>
    Public Sub UpdateButtonWritesTheLoadedEntry()
        Dim editor As BookingForm = NewTask()
        DataAccess.DataAccess.ExecuteCommand("INSERT INTO CalAppuntamenti (OggettoAppuntamenti, DaInAppuntamenti, AInAppuntamenti) VALUES ('Aula 3', 0, 0)", QueryMode.Write, Nothing)
        ' The row is written first so the update has a stored row to change. MAX(IdAppuntamenti)
        ' finds its id.
        Dim id As Long = CLng(DataAccess.DataAccess.GetScalar("SELECT MAX(IdAppuntamenti) FROM CalAppuntamenti", QueryMode.Write))
        AddEntry(editor, "Aula 3", id)
        editor.SubjectBox.Text = "Clases de marzo"
        editor.BookingGrid.ClickCell(2, 0, clicks:=2)
        editor.EntryTextBox.Text = "Aula 4"
        Answering(DialogResult.OK, Sub() editor.GridButton3.PerformClick())
        Assert.Equal("Aula 4", CStr(DataAccess.DataAccess.GetScalar("SELECT OggettoAppuntamenti FROM CalAppuntamenti WHERE IdAppuntamenti = " & id, QueryMode.Write)))
        ' The stored start is compared as a date serial (ToOADate), the form in which the column
        ' is read back as a Double.
        Assert.Equal(CDate("01/03/2026").ToOADate(), CDbl(DataAccess.DataAccess.GetScalar("SELECT DaInAppuntamenti FROM CalAppuntamenti WHERE IdAppuntamenti = " & id, QueryMode.Write)))
        ' After the update the name field is emptied, ready for the next entry.
        Assert.Equal(String.Empty, editor.EntryTextBox.Text)
    End Sub

    <Fact>
    Public Sub DeleteIsRefusedWhileAnotherEntryLinksToTheRow()
        Dim editor As BookingForm = NewTask()
        AddEntry(editor, "Aula 3", 101)
        ' Aula 7's fourth id list "|101" points at Aula 3. That link is what makes the delete of
        ' Aula 3 fail.
        AddEntry(editor, "Aula 7", 102, ids4:="|101")
        editor.BookingGrid.ClickCell(2, 0)
        Assert.True(editor.GridButton2.Enabled)
        ' The first box, answered Yes, comes before the refusal. The second box names the linking
        ' entry between two messages of the program.
        Dim boxes As List(Of String) = Answering(DialogResult.Yes, Sub() editor.GridButton2.PerformClick())
        Assert.Equal(2, boxes.Count)
        Assert.Equal(ResourceStrings.GetString(-2071518874) & "Aula 7" & ResourceStrings.GetString(-2071518959), boxes(1))
        ' Still two rows above plus the two entries, so nothing was deleted.
        Assert.Equal(4, editor.BookingGrid.Rows.Count)
    End Sub

    <Fact>
    Public Sub RowMenuGivesTheRightClickedRowItsStatus()
        Dim editor As BookingForm = NewTask()
        AddEntry(editor, "Aula 3", 101, altStart:="02/03/2026")
        editor.BookingGrid.ClickCell(2, 0, MouseButtons.Right)
        Assert.True(editor.GridMenuItem4.Enabled)
        editor.GridSubMenuItem3.PerformClick()
        ' The second right click opens the menu again for the same row. The status chosen through
        ' GridSubMenuItem3 then shows as the checked item, and GridSubMenuItem1 is left unchecked.
        editor.BookingGrid.ClickCell(2, 0, MouseButtons.Right)
        Assert.True(editor.GridSubMenuItem3.Checked)
        Assert.False(editor.GridSubMenuItem1.Checked)
    End Sub

    <Fact>
    Public Sub RowMenuExportEndsInTheProgramsMessage()
        Dim editor As BookingForm = NewTask()
        AddEntry(editor, "Aula 3", 101)
        Dim file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".xls")
        ' A unique path in the temp folder, set before the dialog is accepted, lets the test check
        ' that no file was written there.
        editor.ExportFileDialog.FileName = file
        ' The file type filter is among the hidden strings, which the file dialog refuses: the export
        ' ends in the program's message and writes nothing.
        Dim boxes As List(Of String) = Answering(DialogResult.OK, Sub() editor.GridMenuItem5.PerformClick(), AddressOf AcceptCommonDialog)
        Assert.Single(boxes)
        Assert.False(IO.File.Exists(file))
    End Sub

    <Fact>
    Public Sub LaterStartDatePullsTheEndDateUp()
        Dim editor As BookingForm = NewTask()
        editor.StartDateEdit.Value = #3/10/2026#
        editor.EndDateEdit.Value = #3/12/2026#
        ' With the start at 10 March and the end at 12 March, moving the start to 20 March sets
        ' the end to 20 March too, the same day as the start, not two days after it.
        editor.StartDateEdit.Value = #3/20/2026#
        Assert.Equal(#3/20/2026#, CDate(editor.EndDateEdit.Value))
        Assert.True(editor.IsDirty)
    End Sub

    <Fact>
    Public Sub ClearingTheStartTimeKeepsTheEndTimeAndDropsTheReminder()
        Dim editor As BookingForm = NewTask()
        editor.StartTimeEdit.Text = "09:30"
        editor.EndTimeEdit.Text = "10:00"
        ' Emptying the start time leaves the end time as typed and sets the reminder list back to
        ' index 0.
        editor.StartTimeEdit.Text = String.Empty
        Assert.Equal("10:00", editor.EndTimeEdit.Text)
        Assert.Equal(0, editor.StyleComboBox2.SelectedIndex)
    End Sub

    <Fact>
    Public Sub LookupByCodeWantsACode()
        Dim editor As BookingForm = NewTask()
        ' With no code typed, the lookup gives just this one text, compared word for word.
        Dim boxes As List(Of String) = Answering(DialogResult.OK, Sub() editor.ToolButton8.PerformClick())
        Assert.Equal({"Debe introducir un código."}, boxes.ToArray())
    End Sub

End Class
