' The editors: the appointment/task editor (BookingForm), the reminder editor (EntryForm), the notes
' editor (DocumentEditorForm), the contact card (MainForm3) and the date-range dialog, opened as the
' program opens them, over the databases and state the gate leaves.
Imports System.Security.Cryptography

''' <summary>
''' Each test calls RunGate first, then opens the editor the way the named menu item does. Tests
''' that leave unsaved edits clear IsDirty, Modified or IsContactCardChanged before closing.
''' </summary>
Public Class EditorTests

    ' Every file of the data folder with a hash of its content: equal before and after means nothing was written.
    Private Shared Function DataFolderState() As Dictionary(Of String, String)
        Dim state As New Dictionary(Of String, String)
        ' Hashes every file in the folder the database settings point to. Comparing two of these
        ' dictionaries with Assert.Equal checks both the set of file names and each file's
        ' content, so any new or changed file fails the comparison.
        For Each name As String In Directory.GetFiles(AppSettings.SixthDatabase)
            ' Using disposes both the hash and the stream, so no data file is left open while the
            ' program keeps working on it.
            Using sha As SHA1 = SHA1.Create(), stream As FileStream = File.OpenRead(name)
                state(name) = Convert.ToBase64String(sha.ComputeHash(stream))
            End Using
        Next
        Return state
    End Function

    Private Shared Function OpenEntryForm(ByVal caption As String) As EntryForm
        ' Last with a predicate returns the most recently opened EntryForm with that caption, and
        ' it throws if none matches, which fails the test.
        Return Application.OpenForms.OfType(Of EntryForm)().Last(Function(f) f.Text = caption)
    End Function

    ' MainForm's "Nueva tarea" item.
    Private Shared Function OpenNewTask() As BookingForm
        ' Show runs the form's Load, then focus moves to the subject box. IsDirty is cleared last
        ' so the test starts from an unchanged form, whatever Load or the focus change did.
        Dim Fechas As New BookingForm
        Fechas.Show()
        Fechas.SubjectBox.Focus()
        Fechas.IsDirty = False
        Return Fechas
    End Function

    ' MainForm's "Nuevo aviso" item.
    Private Shared Function OpenNewReminder() As EntryForm
        ' The delete button is hidden as the menu item hides it for a new reminder. DoEvents lets
        ' queued messages from showing and focusing run before the test reads the form.
        Dim Fechas As New EntryForm
        Fechas.Show()
        Fechas.DeleteButton.Visible = False
        Fechas.DateField.Focus()
        Application.DoEvents()
        Return Fechas
    End Function

    <Fact>
    Public Sub NewTaskEditorOpensWithTheContactList()
        RunGate()
        ' The contact is inserted before the editor opens so that loading can list it; the list
        ' shows it as the first name followed by the last name.
        DataAccess.DataAccess.ExecuteCommand("INSERT INTO CONTACTS (Client_ID, Contact, Last_Name, Department) VALUES (7, 'Marta', 'Puig', 'Todos')", QueryMode.FirstDatabase, Nothing)
        Dim editor As BookingForm = Nothing
        ' The lambda assigns editor from inside Answering, which records every message box shown
        ' meanwhile and answers it with OK. An empty list means opening showed none.
        Dim boxes As List(Of String) = Answering(DialogResult.OK, Sub() editor = OpenNewTask())
        Assert.Empty(boxes)
        Assert.True(editor.Visible)
        Assert.Contains("Marta Puig", editor.SelectionComboBox1.Items.Cast(Of Object)().Select(Function(i) CStr(i)))
        Assert.False(editor.IsDirty)
        editor.Close()
    End Sub

    <Fact>
    Public Sub TaskSaveIsRefusedOnTheEvaluationMachine()
        RunGate()
        Dim editor As BookingForm = Nothing
        Answering(DialogResult.OK, Sub() editor = OpenNewTask())
        editor.StartDateEdit.Value = Today
        editor.SubjectBox.Text = "Revisión anual"
        ' The snapshot is taken after the fields are filled, so only the save can account for a
        ' difference.
        Dim before As Dictionary(Of String, String) = DataFolderState()
        Dim boxes As List(Of String) = Answering(DialogResult.OK, Sub() editor.ToolButton1.PerformClick())
        ' The licence check (L8) finds no licence file: it says so and saves nothing.
        Assert.Equal({ResourceStrings.GetString(-2071518623)}, boxes.ToArray())
        Assert.Equal(before, DataFolderState())
        Assert.Equal(String.Empty, editor.MarkerLabel.Text)
        Assert.True(editor.Visible)
        ' The edits are still unsaved, so the flag is cleared before Close.
        editor.IsDirty = False
        editor.Close()
    End Sub

    <Fact>
    Public Sub NewReminderEditorOpensWithTheSavedSizeAndModes()
        RunGate()
        ' These stored values are read when the form loads. The size comes back exactly as 520 by
        ' 340, and with these two mode values both AutoSave and FilterEnabled are on.
        SaveSetting("OBREREN", "NOTAS", "CX", "520")
        SaveSetting("OBREREN", "NOTAS", "CY", "340")
        SaveSetting("OBREREN", "NOTAS", "MODOTEXTO", "1")
        SaveSetting("OBREREN", "NOTAS", "MODSEGUIMENT", "0")
        Dim editor As EntryForm = Nothing
        Dim boxes As List(Of String) = Answering(DialogResult.OK, Sub() editor = OpenNewReminder())
        Assert.Empty(boxes)
        Assert.Equal(New Drawing.Size(520, 340), editor.Size)
        Assert.True(editor.AutoSave)
        Assert.True(editor.FilterEnabled)
        Assert.Equal(0, editor.PeriodCombo.SelectedIndex)
        Assert.False(editor.DeleteButton.Visible)
        Assert.False(editor.IsDirty)
        editor.Close()
    End Sub

    <Fact>
    Public Sub NewReminderEditorOnAFirstRunTakesTheDefaultModes()
        RunGate()
        ' A first run: no size or modes stored.
        SaveSetting("OBREREN", "NOTAS", "CX", "465")
        DeleteSetting("OBREREN", "NOTAS")
        Dim editor As EntryForm = Nothing
        Dim boxes As List(Of String) = Answering(DialogResult.OK, Sub() editor = OpenNewReminder())
        Assert.Empty(boxes)
        ' The modes the notes options window shows unticked: no text mode, no follow mode.
        Assert.False(editor.AutoSave)
        ' FilterEnabled is on with no stored value, just as with MODSEGUIMENT "0".
        Assert.True(editor.FilterEnabled)
        editor.Close()
    End Sub

    <Fact>
    Public Sub ReminderOpensInTheEditorFromItsEntry()
        RunGate()
        ' The entry starts at 18:30 two days ahead. The editor shows it ending at 19:30, one hour
        ' later, with the period list at index 2.
        Dim start As Date = Today.AddDays(2).AddHours(18).AddMinutes(30)
        Dim id As Long = NewAgendaEntry("Dentista", start, "Llevar el informe")
        ' The form opened here is found by its caption, which equals the entry's subject.
        Dim boxes As List(Of String) = Answering(DialogResult.OK, Sub() EntryOperations.LoadEntryIntoForm(id, 1))
        Assert.Empty(boxes)
        Dim editor As EntryForm = OpenEntryForm("Dentista")
        Assert.Equal(start.Date, editor.DateField.Date)
        Assert.Equal("18:30", editor.StartTimePicker.Text)
        Assert.Equal("19:30", editor.EndTimePicker.Text)
        Assert.Equal(2, editor.PeriodCombo.SelectedIndex)
        Assert.Equal("Llevar el informe", editor.BodyText.Text)
        Assert.Equal(New Drawing.Size(520, 330), editor.Size)
        Assert.True(editor.FilterEnabled)
        Assert.True(editor.TopMost)
        editor.IsDirty = False
        editor.Close()
    End Sub

    <Fact>
    Public Sub ReminderSaveIsRefusedOnTheEvaluationMachine()
        RunGate()
        Dim editor As EntryForm = Nothing
        Answering(DialogResult.OK, Sub() editor = OpenNewReminder())
        editor.DateField.Date = Today
        editor.StartTimePicker.Date = Today.AddHours(9)
        editor.BodyText.Text = "Llamar al taller"
        Dim before As Dictionary(Of String, String) = DataFolderState()
        Dim boxes As List(Of String) = Answering(DialogResult.OK, Sub() editor.RunButton.PerformClick())
        ' The licence check (L7) finds no Licencia.dat: it says so and saves nothing.
        Assert.Equal({"No se ha encontrado una licencia valida"}, boxes.ToArray())
        Assert.Equal(before, DataFolderState())
        ' NOTAS still counts 0 rows, so the refused save wrote no reminder.
        Assert.Equal(0, CInt(DataAccess.DataAccess.GetScalar("SELECT COUNT(*) FROM NOTAS", QueryMode.INNER)))
        Assert.True(editor.Visible)
        editor.IsDirty = False
        editor.Close()
    End Sub

    <Fact>
    Public Sub ReminderMarkedDoneIsDeactivated()
        RunGate()
        ' What the reminder editor's "done" button runs for the entry's key.
        Dim id As Long = NewAgendaEntry("Pagar recibo", Today.AddDays(1).AddHours(10), "Luz")
        ' ProcessLogin returns 1 when it marks the entry done. Activo then reads -1, while an
        ' unmarked entry reads 0, as the unknown-key test shows.
        Dim result As Integer
        Dim boxes As List(Of String) = Answering(DialogResult.OK, Sub() result = EntryOperations.ProcessLogin(id))
        Assert.Empty(boxes)
        Assert.Equal(1, result)
        Assert.Equal(-1, CInt(DataAccess.DataAccess.GetScalar("SELECT Activo FROM Agenda WHERE ID = " & id, QueryMode.INNER)))
    End Sub

    <Fact>
    Public Sub NextEventNoticeFindsALaterReminder()
        RunGate()
        ' Three days ahead of now; the notice check must run without showing any box.
        NewAgendaEntry("Revisión", Now.AddDays(3), "x")
        ' What the tray host's next-event notice runs.
        Assert.Empty(Answering(DialogResult.OK, Sub() AppSettings.VerificarAvisoProximoEvento()))
    End Sub

    <Fact>
    Public Sub MarkingAnUnknownReminderDoneChangesNothing()
        RunGate()
        Dim id As Long = NewAgendaEntry("Cita", Today.AddHours(12), "x")
        ' An id 1000 above the new entry's matches no entry, so ProcessLogin returns 0 and the
        ' real entry keeps Activo at 0.
        Assert.Equal(0, EntryOperations.ProcessLogin(id + 1000))
        Assert.Equal(0, CInt(DataAccess.DataAccess.GetScalar("SELECT Activo FROM Agenda WHERE ID = " & id, QueryMode.INNER)))
    End Sub

    <Fact>
    Public Sub NewNoteEditorOpensWithTheCurrentTime()
        RunGate()
        ' MainForm's "Nueva nota" item.
        Dim Nota As New DocumentEditorForm
        ' The status label gets the current time before Show, as the menu item does. Show runs
        ' inside Answering because Load shows two messages.
        Dim boxes As List(Of String) = Answering(DialogResult.OK, Sub()
                                                                       Nota.GetStatusLabel.Text = CStr(Now)
                                                                       Nota.Show()
                                                                   End Sub)
        ' Load reads its settings and the sections' names through hidden strings: the program's own messages say so.
        Assert.Equal(2, boxes.Count)
        Assert.True(Nota.Visible)
        ' The time goes through CStr and CDate, both in the current culture, and only has to be
        ' within a minute of now.
        Assert.True(Math.Abs((CDate(Nota.GetStatusLabel.Text) - Now).TotalMinutes) < 1)
        Nota.Close()
    End Sub

    <Fact>
    Public Sub NoteSaveIntoASectionIsRefusedOnTheEvaluationMachine()
        RunGate()
        Dim Nota As New DocumentEditorForm
        Answering(DialogResult.OK, Sub()
                                       Nota.GetStatusLabel.Text = CStr(Now)
                                       Nota.Show()
                                   End Sub)
        Nota.editorBox.Text = "Lista de la compra"
        ' Modified is set explicitly so the section save has changes to write.
        Nota.Modified = True
        Dim before As Dictionary(Of String, String) = DataFolderState()
        Dim boxes As List(Of String) = Answering(DialogResult.OK, Sub() Nota.menuEntry9.PerformClick())
        ' The licence check (L9) finds no licence file: it says so, saves nothing and the note is not kept.
        Assert.Equal({ResourceStrings.GetString(-2071497258)}, boxes.ToArray())
        Assert.Equal(before, DataFolderState())
        ' infoLabel stays empty, so after the refusal the note belongs to no section.
        Assert.Equal(String.Empty, Nota.infoLabel.Text)
        Assert.False(Nota.Modified)
    End Sub

    <Fact>
    Public Sub ContactCardStaysLockedOnTheEvaluationMachine()
        RunGate()
        ' MainForm's "Nuevo contacto" item.
        Dim Contacto As New MainForm3
        ' Show runs inside Answering so any box from loading is answered, but its texts are not
        ' checked.
        Answering(DialogResult.OK, Sub() Contacto.Show())
        Contacto.FirstHintTextBox.Text = "Rossi"
        Dim before As Dictionary(Of String, String) = DataFolderState()
        Dim boxes As List(Of String) = Answering(DialogResult.OK, Sub() Contacto.ToolStripButtonOne.PerformClick())
        ' The licence check (L10) finds no licence file: the content panel stays disabled.
        Assert.Equal({ResourceStrings.cxg(-2071567501)}, boxes.ToArray())
        Assert.False(Contacto.ContentPanel.Enabled)
        Assert.Equal(before, DataFolderState())
        ' The shared changed flag is cleared before Close because the typed last name is still
        ' unsaved.
        AppSettings.IsContactCardChanged = False
        Contacto.Close()
    End Sub

    <Fact>
    Public Sub DateRangeIsHandedToTheAppointmentsView()
        RunGate()
        ' My.Forms gives the form's default instance, used here as a DateRangeDialog.
        Dim dialog As DateRangeDialog = My.Forms.RangeBookingForm
        dialog.Show()
        dialog.StartDateEdit.Value = Today
        dialog.EndDateEdit.Value = Today.AddDays(3)
        dialog.HoursOption.Checked = True
        dialog.StartTimeEdit.Text = "09:30"
        dialog.EndTimeEdit.Text = "11:00"
        ' On accept, the dialog hands the range to the view in FormNames.wWelvaren. Dates are
        ' stored as OLE Automation doubles and times as minutes from midnight, so 09:30 gives
        ' 9*60+30 = 570 and 11:00 gives 660.
        Dim boxes As List(Of String) = Answering(DialogResult.OK, Sub() dialog.AcceptButton.PerformClick())
        Assert.Empty(boxes)
        Assert.Equal(DialogResult.OK, dialog.DialogResult)
        Dim view As CalendarForm = FormNames.wWelvaren
        Assert.Equal(Today.ToOADate, view.RangeStartDate)
        Assert.Equal(Today.AddDays(3).ToOADate, view.RangeEndDate)
        Assert.Equal(9 * 60 + 30, view.RangeStartMinute)
        Assert.Equal(11 * 60, view.RangeEndMinute)
        dialog.Close()
    End Sub

    <Fact>
    Public Sub WholeDayRangeCoversEveryMinute()
        RunGate()
        Dim dialog As DateRangeDialog = My.Forms.RangeBookingForm
        dialog.Show()
        dialog.StartDateEdit.Value = Today
        dialog.EndDateEdit.Value = Today
        dialog.HoursOption.Checked = True
        dialog.StartTimeEdit.Text = "00:00"
        dialog.EndTimeEdit.Text = "23:59"
        Dim boxes As List(Of String) = Answering(DialogResult.OK, Sub() dialog.AcceptButton.PerformClick())
        Assert.Empty(boxes)
        ' For 00:00 to 23:59 the dialog switches itself back to DaysOption, and the range covers
        ' minutes 0 to 1439, which is 23*60+59.
        Assert.True(dialog.DaysOption.Checked)
        Assert.Equal(0, FormNames.wWelvaren.RangeStartMinute)
        Assert.Equal(1439, FormNames.wWelvaren.RangeEndMinute)
        dialog.Close()
    End Sub

End Class
