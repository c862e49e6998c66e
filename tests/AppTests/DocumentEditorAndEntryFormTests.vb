' The notes editor (DocumentEditorForm) and the reminder editor (EntryForm), opened from the main
' window's "nuevo" items or from a reminder's entry as the program opens them, and used through their
' menus, buttons and events. The notes editor's settings, section names and saves go through hidden
' strings or the licence check: those end in the program's own messages, answered here as a person would.
Public Class DocumentEditorAndEntryFormTests
    Implements IDisposable

    Public Sub New()
        RunGate()
    End Sub

    ' Each test leaves no window open.
    Public Sub Dispose() Implements IDisposable.Dispose
        CloseOpenForms(DialogResult.Yes)
    End Sub

    ' The input box: types the text and presses its OK button.
    Private Shared Function Typing(ByVal text As String) As Action(Of Form)
        Return Sub(f)
                   f.Controls.OfType(Of TextBox)().Single().Text = text
                   f.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
               End Sub
    End Function

    Private Shared Sub PressOK(ByVal f As Form)
        f.DialogResult = DialogResult.OK
    End Sub

    ' MainForm's "Nueva nota" item.
    Private Shared Function OpenNewNote(Optional ByRef boxes As List(Of String) = Nothing) As DocumentEditorForm
        boxes = Answering(DialogResult.OK, Sub() MainMDIP.NuevaNotaToolStripMenuItem.PerformClick())
        Return Application.OpenForms.OfType(Of DocumentEditorForm)().Last()
    End Function

    ' What the reminders view runs to open an entry.
    Private Shared Function OpenReminder(ByVal id As Long) As EntryForm
        Answering(DialogResult.OK, Sub() EntryOperations.LoadEntryIntoForm(id, 1))
        Dim editor As EntryForm = Application.OpenForms.OfType(Of EntryForm)().Last()
        editor.IsDirty = False
        Return editor
    End Function

    <Fact>
    Public Sub NotesEditorOpensFromItsMenuAndFitsItsTextToTheWindow()
        Dim boxes As List(Of String) = Nothing
        Dim Nota As DocumentEditorForm = OpenNewNote(boxes)
        Assert.True(Nota.Visible)
        ' Load reads the text size under hidden setting names and the sections' names through a hidden
        ' query: the program's own messages say so, and the section items keep their names.
        Assert.Equal(2, boxes.Count)
        Assert.Contains("#-2071578714", boxes(0))
        Assert.StartsWith("Problemas con la impresora ", boxes(1))
        Assert.Equal("menuEntry9", Nota.menuEntry9.Text)
        Nota.Size = New Drawing.Size(500, 400)
        Assert.Equal(New Drawing.Size(475, 300), Nota.editorBox.Size)
    End Sub

    <Fact>
    Public Sub AutoSaveTickSavesIntoTheNoteSectionAndIsRefused()
        Dim Nota As DocumentEditorForm = OpenNewNote()
        Nota.editorBox.Text = "Lista de la compra"
        ' A note kept in section 3; the auto-save is off in the settings, so one tick saves and stops.
        Nota.infoLabel.Text = "3"
        Nota.timer.Interval = 50
        Dim boxes As List(Of String) = Answering(DialogResult.OK, Sub()
                                                                       Nota.timer.Enabled = True
                                                                       Dim until As Date = Now.AddSeconds(5)
                                                                       While Nota.timer.Enabled AndAlso Now < until
                                                                           Application.DoEvents()
                                                                       End While
                                                                   End Sub)
        Assert.Equal({ResourceStrings.GetString(-2071497258)}, boxes.ToArray())
        Assert.False(Nota.timer.Enabled)
        Assert.False(Nota.Modified)
        Assert.True(Nota.Visible)
    End Sub

    <Fact>
    Public Sub SaveButtonOnANoteWithoutASectionSavesNothing()
        Dim Nota As DocumentEditorForm = OpenNewNote()
        Nota.editorBox.Text = "Lista de la compra"
        ' A new note has no section yet (infoLabel is empty): the save has nowhere to go.
        Dim boxes As List(Of String) = Answering(DialogResult.OK, Sub() Nota.saveButton.PerformClick())
        Assert.Empty(boxes)
        Assert.True(Nota.Modified)
        Assert.True(Nota.Visible)
    End Sub

    <Fact>
    Public Sub EditItemsCutPasteCopyAndClearTheText()
        Dim Nota As DocumentEditorForm = OpenNewNote()
        Nota.editorBox.Text = "hola mundo"
        Nota.editorBox.Select(0, 5)
        Nota.cutButton.PerformClick()
        Assert.Equal("mundo", Nota.editorBox.Text)
        Nota.editorBox.Select(Nota.editorBox.TextLength, 0)
        Nota.menuEntry6.PerformClick()
        ' The rich text box pastes the cut text with its paragraph end.
        Assert.StartsWith("mundohola ", Nota.editorBox.Text)
        Nota.editorBox.Select(0, 2)
        Nota.menuEntry4.PerformClick()
        Nota.editorBox.Select(0, 0)
        Nota.pasteButton.PerformClick()
        Assert.StartsWith("mumundohola ", Nota.editorBox.Text)
        Nota.menuEntry7.PerformClick()
        Assert.Equal(String.Empty, Nota.editorBox.Text)
    End Sub

    <Fact>
    Public Sub FindSelectsTheFirstMatchAndFindNextTheFollowingOnes()
        Dim Nota As DocumentEditorForm = OpenNewNote()
        Nota.editorBox.Text = "uno dos uno tres"
        Dim boxes As List(Of String) = Answering(DialogResult.OK, Sub() Nota.menuEntry28.PerformClick(), Typing("uno"))
        Assert.Empty(boxes)
        Assert.Equal(0, Nota.editorBox.SelectionStart)
        Assert.Equal(3, Nota.editorBox.SelectionLength)
        Nota.menuEntry29.PerformClick()
        Assert.Equal(8, Nota.editorBox.SelectionStart)
        ' Past the last match it says so and starts again from the beginning.
        boxes = Answering(DialogResult.OK, Sub() Nota.menuEntry29.PerformClick())
        Assert.Equal({"Señor Usuario: La búsqueda ha llegado al final."}, boxes.ToArray())
        Assert.Equal(0, Nota.SearchIndex)
        boxes = Answering(DialogResult.OK, Sub() Nota.menuEntry28.PerformClick(), Typing("cuatro"))
        Assert.Equal({ResourceStrings.GetString(-2071573946)}, boxes.ToArray())
    End Sub

    <Fact>
    Public Sub PrintButtonPrintsTheNoteOnThePrinterChosen()
        Dim Nota As DocumentEditorForm = OpenNewNote()
        Nota.editorBox.Text = String.Join(vbLf, Enumerable.Repeat("Una línea de la nota que se imprime", 120))
        Dim before As Integer = PdfCount()
        Dim boxes As List(Of String) = Answering(DialogResult.OK, Sub() Nota.printButton.PerformClick(), AddressOf PressOK)
        Assert.Empty(boxes)
        Assert.True(NewPdfAfter(before))
    End Sub

    <Fact>
    Public Sub ClosingAfterAnEditAsksAndDiscardClosesWithoutAsking()
        Dim Nota As DocumentEditorForm = OpenNewNote()
        Nota.editorBox.Text = "Llamar al fontanero"
        Dim boxes As List(Of String) = Answering(DialogResult.No, Sub() Nota.menuEntry44.PerformClick())
        Assert.Equal({ResourceStrings.GetString(-2071499799)}, boxes.ToArray())
        Assert.True(Nota.Visible)
        boxes = Answering(DialogResult.No, Sub() Nota.menuEntry43.PerformClick())
        Assert.Empty(boxes)
        Assert.True(Nota.IsDisposed)
    End Sub

    <Fact>
    Public Sub NewReminderStartsAtTheCurrentDateAndTime()
        Answering(DialogResult.OK, Sub() MainMDIP.NuevoAvisoToolStripMenuItem.PerformClick())
        Dim editor As EntryForm = Application.OpenForms.OfType(Of EntryForm)().Last()
        Assert.Equal(Today, editor.DateField.Date.Date)
        Assert.True(Math.Abs((editor.StartTimePicker.Date - Now).TotalMinutes) < 1)
        Assert.False(editor.IsDirty)
        ' A time changed by the user marks the reminder as changed.
        editor.EndTimePicker.Value = editor.EndTimePicker.Value.AddMinutes(30)
        Assert.True(editor.IsDirty)
    End Sub

    <Fact>
    Public Sub CtrlEnterInThePeriodListAsksToSaveAndTheLicenceRefuses()
        Answering(DialogResult.OK, Sub() MainMDIP.NuevoAvisoToolStripMenuItem.PerformClick())
        Dim editor As EntryForm = Application.OpenForms.OfType(Of EntryForm)().Last()
        editor.BodyText.Text = "Pasar la ITV"
        ' The key as the list box gets it from the keyboard.
        Dim press As Action = Sub() Raise(editor.PeriodCombo.ComboBox, "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.Enter))
        Dim boxes As List(Of String) = Answering(DialogResult.Yes, press)
        Assert.Equal({"Desea guardar los cambios?", "No se ha encontrado una licencia valida"}, boxes.ToArray())
        Assert.True(editor.Visible)
    End Sub

    <Fact>
    Public Sub ExistingReminderDeletesFromItsEditor()
        Dim id As Long = NewAgendaEntry("Revisión caldera", Today.AddDays(3).AddHours(9), "Llamar antes")
        Dim editor As EntryForm = OpenReminder(id)
        Assert.Equal(CStr(id), editor.RecordLabel.Text)
        Dim boxes As List(Of String) = Answering(DialogResult.Yes, Sub() editor.DeleteButton.PerformClick())
        Assert.Equal({"Vas a borrar esta nota conforme ya la trataste?"}, boxes.ToArray())
        Assert.Equal(-1, CInt(DataAccess.DataAccess.GetScalar("SELECT Activo FROM Agenda WHERE ID = " & id, QueryMode.INNER)))
        Assert.True(editor.IsDisposed)
    End Sub

    <Fact>
    Public Sub ExistingReminderPrintsOnThePrinterChosen()
        Dim editor As EntryForm = OpenReminder(NewAgendaEntry("Seguro del coche", Today.AddDays(5).AddHours(11), "Renovar la póliza"))
        Dim before As Integer = PdfCount()
        Dim boxes As List(Of String) = Answering(DialogResult.OK, Sub() editor.PrintSetupButton.PerformClick(), AddressOf PressOK)
        Assert.Empty(boxes)
        Assert.True(NewPdfAfter(before))
    End Sub

End Class
