' The look-up windows: holidays (HolidaysForm), name days (ItemForm), contact search (SearchForm),
' the query-results filter (FilterForm) and the old-installation import's folder check (ExportForm),
' each opened as the program opens it and worked through its own buttons and handlers.
Imports Mono.Data.Sqlite

''' <summary>
''' Each test opens its window through the default instance in My.Forms and closes it in Finally;
''' closing disposes the form, so the next test's My.Forms access builds a fresh one rather than
''' reusing the state left by an earlier test.
''' </summary>
Public Class LookupFormsTests

    ' Runs a statement on one of the data folder's databases; gives the first column of the first row.
    Private Shared Function Db(ByVal name As String, ByVal sql As String, ParamArray values() As Object) As Object
        ' The database name is appended to the folder setting with no separator added, so that
        ' setting is expected to end with its own. Each call opens and closes its own connection,
        ' so seeded rows are already committed when the form under test reads them.
        Using connection As New SqliteConnection("Data Source=" & AppSettings.SixthDatabase & name)
            connection.Open()
            Using command As SqliteCommand = connection.CreateCommand()
                command.CommandText = sql
                For Each value As Object In values
                    ' The parameters are unnamed and bind by position to the ? placeholders, so
                    ' values must be passed in the order their placeholders appear in the SQL.
                    command.Parameters.Add(New SqliteParameter() With {.Value = value})
                Next
                ' This gives the first column of the first row, or Nothing when no row comes back;
                ' DELETE, INSERT and UPDATE callers ignore the result.
                Return command.ExecuteScalar()
            End Using
        End Using
    End Function

    Private Shared Function Cells(ByVal grid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal row As Integer) As String()
        ' Empty cells become "" rather than Nothing, so whole rows can be compared against string
        ' arrays with "" in the blank positions.
        Return Enumerable.Range(0, grid.Cols.Count).Select(Function(c) If(grid(row, c) Is Nothing, "", CStr(grid(row, c)))).ToArray()
    End Function

    ' ---- HolidaysForm (Festivos, garagen.mdb / lb_festivos) ----

    Private Shared Function SeedHolidays() As Long
        ' The rows use the current year because the manual combo lists years and the tests pick
        ' Today.Year; the third row is dated 1 January of the next year, so it must stay out of
        ' the current year's list.
        Dim y As Integer = Today.Year
        Db(AuthorizationForm.gs_BD_Maestro, "DELETE FROM lb_festivos")
        Db(AuthorizationForm.gs_BD_Maestro, "INSERT INTO lb_festivos (A_FECHA, A_FESTCOM1, A_FESTCOM2, A_FESTCOM3) VALUES (?, 'Reyes', '', '')", y & "-01-06 00:00:00")
        ' Read straight after the first insert into the emptied table, MAX gives that row's id
        ' whatever value the id counter had reached before.
        Dim id As Long = CLng(Db(AuthorizationForm.gs_BD_Maestro, "SELECT MAX(A_ID) FROM lb_festivos"))
        Db(AuthorizationForm.gs_BD_Maestro, "INSERT INTO lb_festivos (A_FECHA, A_FESTCOM1, A_FESTCOM2, A_FESTCOM3) VALUES (?, '', '', 'Fin de año')", y & "-12-31 00:00:00")
        Db(AuthorizationForm.gs_BD_Maestro, "INSERT INTO lb_festivos (A_FECHA, A_FESTCOM1, A_FESTCOM2, A_FESTCOM3) VALUES (?, 'Año nuevo', '', '')", (y + 1) & "-01-01 00:00:00")
        ' Only the Reyes id is returned; tests use it to check the id column and to read that row
        ' back after it is modified.
        Return id
    End Function

    <Fact>
    Public Sub HolidaysModeOptionsEnableTheirOwnControls()
        RunGate()
        Dim f As HolidaysForm = My.Forms.HolidaysForm
        f.Show()
        Try
            ' In its opening state only the automatic update is available and the grid cannot be
            ' edited.
            Assert.True(f.AutoUpdateButton.Enabled)
            Assert.False(f.HolidayGrid.Enabled)
            f.ManualOption.Checked = True
            ' The operator is And rather than AndAlso, so every control is evaluated and the
            ' assertion needs all of them enabled.
            Assert.True(f.ManualCombo.Enabled And f.HolidayGrid.Enabled And f.AddButton.Enabled And f.ModifyButton.Enabled And f.DeleteManualButton.Enabled)
            Assert.False(f.AutoUpdateButton.Enabled Or f.DeleteYearButton.Enabled)
            ' The options exclude each other: choosing the delete-year mode must disable what the
            ' manual mode had enabled and enable only its own button and combo.
            f.DeleteYearOption.Checked = True
            Assert.True(f.DeleteYearButton.Enabled And f.DeleteYearCombo.Enabled)
            Assert.False(f.ManualCombo.Enabled Or f.HolidayGrid.Enabled Or f.AutoUpdateButton.Enabled)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub HolidaysListTheChosenYearOnly()
        RunGate()
        Dim id As Long = SeedHolidays()
        Dim f As HolidaysForm = My.Forms.HolidaysForm
        f.Show()
        Try
            f.ManualOption.Checked = True
            ' IndexOf is given an Integer, so it finds the year only if the combo holds its years
            ' as Integer values, not as strings.
            f.ManualCombo.SelectedIndex = f.ManualCombo.Items.IndexOf(Today.Year)
            ' Three rows means the header plus the two current-year holidays; the next year's 1
            ' January is left out.
            Assert.Equal(3, f.HolidayGrid.Rows.Count)
            ' Grid columns run date, first comment, second comment, third comment, id; the id
            ' column is what ties a grid row to its table row.
            Assert.Equal({CStr(New Date(Today.Year, 1, 6)), "Reyes", "", "", CStr(id)}, Cells(f.HolidayGrid, 1).Take(5).ToArray())
            Assert.Equal("Fin de año", CStr(f.HolidayGrid(2, 3)))
            ' A year without holidays leaves the list empty.
            f.ManualCombo.SelectedIndex = f.ManualCombo.Items.IndexOf(2005)
            Assert.Equal(1, f.HolidayGrid.Rows.Count)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub HolidaysModifyTheDoubleClickedHoliday()
        RunGate()
        Dim id As Long = SeedHolidays()
        Dim f As HolidaysForm = My.Forms.HolidaysForm
        f.Show()
        Try
            f.ManualOption.Checked = True
            f.ManualCombo.SelectedIndex = f.ManualCombo.Items.IndexOf(Today.Year)
            f.HolidayGrid.Row = 1
            ' The current row must be set before the double-click, because the handler loads
            ' whichever row is current into the edit fields.
            Raise(f.HolidayGrid, "OnDoubleClick", EventArgs.Empty)
            Assert.Equal("Reyes", f.StateTextBox.Text)
            Assert.Equal(CStr(id), f.IdLabel.Text)
            ' The user types the new date and leaves the box, which checks it.
            f.DateEdit.Text = CStr(New Date(Today.Year, 1, 7))
            Dim leaving As New System.ComponentModel.CancelEventArgs()
            ' Validating must not set Cancel for a well-formed date; a cancelled Validating would
            ' keep focus in the box.
            Raise(f.DateEdit, "OnValidating", leaving)
            Assert.False(leaving.Cancel)
            f.AutonomyTextBox.Text = "Día de la comunidad"
            f.ModifyButton.PerformClick()
            ' Modify writes to the row whose id the label holds: the date and A_FESTCOM2 change,
            ' taken from the date box and AutonomyTextBox, while A_FESTCOM1 keeps its old value.
            Assert.Equal(New Date(Today.Year, 1, 7), CDate(Db(AuthorizationForm.gs_BD_Maestro, "SELECT A_FECHA FROM lb_festivos WHERE A_ID = ?", id)))
            Assert.Equal("Día de la comunidad", CStr(Db(AuthorizationForm.gs_BD_Maestro, "SELECT A_FESTCOM2 FROM lb_festivos WHERE A_ID = ?", id)))
            Assert.Equal("Reyes", CStr(Db(AuthorizationForm.gs_BD_Maestro, "SELECT A_FESTCOM1 FROM lb_festivos WHERE A_ID = ?", id)))
            ' Column 2 of the grid shows A_FESTCOM2, so the list is reloaded after the save.
            Assert.Equal("Día de la comunidad", CStr(f.HolidayGrid(1, 2)))
            ' The id label is cleared after saving, so a second Modify has no row to write to
            ' until another row is double-clicked.
            Assert.Equal("", f.IdLabel.Text)
        Finally
            f.Close()
        End Try
    End Sub

    ' ---- ItemForm (Onomásticas, Santos) ----

    Private Shared Sub SeedSaints()
        Db(AuthorizationForm.gs_BD, "DELETE FROM Santos")
        ' The year 2000 plays no part in the check: the grid shows only the day and the month
        ' name, and the fixed Idesan values give the expected first column.
        Db(AuthorizationForm.gs_BD, "INSERT INTO Santos (Idesan, Fecha, Santo) VALUES (1, '2000-03-19 00:00:00', 'San José')")
        Db(AuthorizationForm.gs_BD, "INSERT INTO Santos (Idesan, Fecha, Santo) VALUES (2, '2000-07-25 00:00:00', 'Santiago')")
    End Sub

    <Fact>
    Public Sub NameDaysListTheSaintOfEachDate()
        RunGate()
        SeedSaints()
        Dim f As ItemForm = My.Forms.NameDaysForm
        f.Show()
        Try
            Assert.Equal(3, f.C1FG1.Rows.Count)
            ' Column 1 is not checked. The month name comes from ScheduleHelpers.GetMonthName, so
            ' the expectation follows the program's own month names instead of a literal.
            Assert.Equal({"1", "19", ScheduleHelpers.GetMonthName(3), "San José"}, {CStr(f.C1FG1(1, 0)), CStr(f.C1FG1(1, 2)), CStr(f.C1FG1(1, 3)), CStr(f.C1FG1(1, 4))})
            Assert.Equal("Santiago", CStr(f.C1FG1(2, 4)))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub NameDaysDoubleClickedRowFillsTheEditFields()
        RunGate()
        SeedSaints()
        Dim f As ItemForm = My.Forms.NameDaysForm
        f.Show()
        Try
            Dim y As Integer = 0
            ' Steps down one pixel at a time from the top, at x = 5, until the hit test lands on
            ' row 2, giving a point inside Santiago's row whatever the header and row heights are.
            While f.C1FG1.HitTest(5, y).Row <> 2
                y += 1
            End While
            Dim click As New MouseEventArgs(MouseButtons.Left, 1, 5, y, 0)
            ' MouseDown comes first so the grid moves its current row to the clicked row before
            ' the double-click handler reads it.
            Raise(f.C1FG1, "OnMouseDown", click)
            Raise(f.C1FG1, "OnMouseDoubleClick", click)
            Assert.Equal({"2", "25", ScheduleHelpers.GetMonthName(7), "Santiago"}, {f.lblIde.Text, f.lblDia.Text, f.lblMes.Text, f.txtSanto.Text})
        Finally
            f.Close()
        End Try
    End Sub

    ' ---- SearchForm (contacts search into the contacts view's grid) ----

    Private Shared Sub SeedContacts()
        Db(AuthorizationForm.gs_BD, "DELETE FROM Grupos")
        Db(AuthorizationForm.gs_BD, "DELETE FROM Contactos")
        ' An empty group name sits between the real ones; the group-list test expects only the two
        ' named groups, so blank names must be skipped when the list is filled.
        For Each g As String In {"Amigos", "", "Trabajo"}
            Db(AuthorizationForm.gs_BD, "INSERT INTO Grupos (Grupo) VALUES (?)", g)
        Next
        ' Par marks the private contacts: the three people have Par = 1 and appear under the
        ' private option, while Bar Sol has Par = 0 and appears under the company option.
        Db(AuthorizationForm.gs_BD, "INSERT INTO Contactos (CodContacto, Par, Grupos, Nombre, Nombres, Apellidos) VALUES (1, 1, 'Amigos', 'Ana López', 'Ana', 'López')")
        Db(AuthorizationForm.gs_BD, "INSERT INTO Contactos (CodContacto, Par, Grupos, Nombre, Nombres, Apellidos) VALUES (2, 1, 'Trabajo', 'Andrés Gil', 'Andrés', 'Gil')")
        Db(AuthorizationForm.gs_BD, "INSERT INTO Contactos (CodContacto, Par, Grupos, Nombre, Nombres, Apellidos) VALUES (3, 1, 'Amigos', 'Luis Ruiz', 'Luis', 'Ruiz')")
        Db(AuthorizationForm.gs_BD, "INSERT INTO Contactos (CodContacto, Par, Grupos, Nombre, Nombres, Apellidos, Empresa, Direccion, Poblacion) VALUES (4, 0, 'Amigos', 'Bar Sol', 'Bar Sol', '', 'Bar Sol SL', 'Calle Mayor 1', 'Vigo')")
    End Sub

    <Fact>
    Public Sub SearchOpensWithTheGroupsToChooseFrom()
        RunGate()
        SeedContacts()
        Dim f As SearchForm = My.Forms.SearchForm
        f.Show()
        Try
            Assert.Equal({"Amigos", "Trabajo"}, f.cboGrupos.Items.Cast(Of String)().ToArray())
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SearchPrivateContactsByNameWithinAGroup()
        RunGate()
        SeedContacts()
        Dim f As SearchForm = My.Forms.SearchForm
        f.Show()
        Try
            f.cboGrupos.SelectedItem = "Amigos"
            f.cboCampos.SelectedItem = "Nombres"
            ' Worked case: within Amigos, "an" is searched in Nombres. Ana matches even though
            ' "Ana" holds "an" only when case is ignored. Andrés is in Trabajo, Luis has no "an"
            ' and Bar Sol is a company, so one row is expected.
            f.txtTexto.Text = "an"
            f.optParticulares.Checked = True
            f.btnVer.PerformClick()
            ' The search form keeps no grid of its own; its results fill the main window's grid.
            Dim grid As C1.Win.C1FlexGrid.C1FlexGrid = My.Forms.frmMain.FG
            Assert.Equal(2, grid.Rows.Count)
            ' The first four columns are the code, Par shown as a boolean, a blank column and the
            ' full name.
            Assert.Equal({"1", "True", "", "Ana López"}, Cells(grid, 1).Take(4).ToArray())
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SearchCompaniesShowsTheirCompanyAddressAndTown()
        RunGate()
        SeedContacts()
        Dim f As SearchForm = My.Forms.SearchForm
        f.Show()
        Try
            f.optEmpresas.Checked = True
            f.btnVer.PerformClick()
            Dim grid As C1.Win.C1FlexGrid.C1FlexGrid = My.Forms.frmMain.FG
            Assert.Equal(2, grid.Rows.Count)
            ' For companies, columns 4 to 6 hold the company, the address and the town.
            Assert.Equal({"4", "False", "", "Bar Sol", "Bar Sol SL", "Calle Mayor 1", "Vigo"}, Cells(grid, 1).Take(7).ToArray())
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SearchShowsTheExtraFieldsAContactAsksForSortedByName()
        RunGate()
        SeedContacts()
        ' MostrarCampos: one digit per extra column; digit d shows field d + 12, 0 leaves it blank.
        Db(AuthorizationForm.gs_BD, "UPDATE Contactos SET MostrarCampos = '305', Campo12 = 'c12', Campo13 = 'c13', Campo15 = '600 111 222', Campo17 = 'ana@example.org' WHERE CodContacto = 3")
        Dim f As SearchForm = My.Forms.SearchForm
        f.Show()
        Try
            f.optParticulares.Checked = True
            f.btnVer.PerformClick()
            Dim grid As C1.Win.C1FlexGrid.C1FlexGrid = My.Forms.frmMain.FG
            Assert.Equal({"Ana López", "Andrés Gil", "Luis Ruiz"}, Enumerable.Range(1, grid.Rows.Count - 1).Select(Function(r) CStr(grid(r, 3))).ToArray())
            ' Row 3 is Luis Ruiz; skipping three columns starts at the name, followed by the three
            ' extra columns.
            Assert.Equal({"Luis Ruiz", "600 111 222", "", "ana@example.org"}, Cells(grid, 3).Skip(3).Take(4).ToArray())
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SearchLeavesTheExtraColumnOfAZeroDigitBlank()
        RunGate()
        SeedContacts()
        ' The first digit 0: the first extra column stays blank (the contact has no field 12).
        Db(AuthorizationForm.gs_BD, "UPDATE Contactos SET MostrarCampos = '035', Campo15 = '600 111 222', Campo17 = 'ana@example.org' WHERE CodContacto = 3")
        Dim f As SearchForm = My.Forms.SearchForm
        f.Show()
        Try
            f.optParticulares.Checked = True
            ' Answering returns the text of every message box shown while the action runs, so an
            ' empty list means the search raised no box.
            Assert.Empty(Answering(DialogResult.OK, Sub() f.btnVer.PerformClick()))
            Dim grid As C1.Win.C1FlexGrid.C1FlexGrid = My.Forms.frmMain.FG
            Assert.Equal({"Luis Ruiz", "", "600 111 222", "ana@example.org"}, Cells(grid, 3).Skip(3).Take(4).ToArray())
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SearchWithoutTheGroupOnceItsBoxIsUnticked()
        RunGate()
        SeedContacts()
        Dim f As SearchForm = My.Forms.SearchForm
        f.Show()
        Try
            f.optParticulares.Checked = True
            f.cboGrupos.SelectedItem = "Trabajo"
            ' Unticking the box drops the group: the search runs over all private contacts.
            f.chbGrupo.Checked = False
            Assert.Empty(Answering(DialogResult.OK, Sub() f.btnVer.PerformClick()))
            ' Four rows are the header plus all three private contacts from both groups, Ana and
            ' Luis in Amigos and Andrés in Trabajo.
            Assert.Equal(4, My.Forms.frmMain.FG.Rows.Count)
        Finally
            f.Close()
        End Try
    End Sub

    ' ---- FilterForm (filters the query results, CitaOtros) ----

    Private Shared Sub SeedOtherEntries()
        ' Entries are keyed to the agenda number held in settings; the last seeded row uses the
        ' next number and must never be listed.
        Dim agenda As Long = CLng(AppSettings.SeventhDatabase)
        ' OLE Automation dates count in days, so +0.25 is six hours, 9:00 to 15:00, and +1 is the
        ' next day.
        Dim day As Double = New Date(2024, 5, 10, 9, 0, 0).ToOADate()
        Db(AuthorizationForm.gs_BD_Co_Loc_BD, "DELETE FROM CitaOtros")
        ' The last three columns take fixed values so the grid's columns 4 to 6 can be checked as
        ' literals.
        Dim add As String = "INSERT INTO CitaOtros (coAgd, coTipo, coStatus, coFch, coFchHoraFin, coTexto, coNeto, coBloc, coColo) VALUES (?, ?, ?, ?, ?, ?, 0, -16776961, 0)"
        Db(AuthorizationForm.gs_BD_Co_Loc_BD, add, agenda, 9, 2, day + 1, day + 1.25, "Comprar pan")
        Db(AuthorizationForm.gs_BD_Co_Loc_BD, add, agenda, 9, 2, day, day + 0.25, "Cita con el DENTISTA")
        Db(AuthorizationForm.gs_BD_Co_Loc_BD, add, agenda, 9, 1, day, day, "DENTISTA (hecha)")
        Db(AuthorizationForm.gs_BD_Co_Loc_BD, add, agenda, 7, 2, day, day, "Reunión con el DENTISTA")
        Db(AuthorizationForm.gs_BD_Co_Loc_BD, add, agenda + 1, 9, 2, day, day, "DENTISTA de otra agenda")
    End Sub

    ' The query window with Tareas chosen and the filter window over it, as the user has them.
    Private Shared Function OpenFilterOnTasks() As FilterForm
        ' The category is chosen in the query window before the filter opens, and the filter
        ' writes its results into that window's FlexData grid.
        My.Forms.ContenedorConsulta.Show()
        My.Forms.ContenedorConsulta.cboConsulta.SelectedItem = "Tareas"
        My.Forms.FilterForm.Show()
        Return My.Forms.FilterForm
    End Function

    Private Shared Function Captioned(ByVal form As Form, ByVal caption As String) As Button
        ' Captions include the & mnemonic; Single throws if no button, or more than one, carries
        ' the caption.
        Return form.Controls.OfType(Of Button)().Single(Function(b) b.Text = caption)
    End Function

    <Fact>
    Public Sub FilterListsTheCategorysEntriesHoldingTheText()
        RunGate()
        SeedOtherEntries()
        Dim f As FilterForm = OpenFilterOnTasks()
        Try
            ' Padded lowercase text still finds "DENTISTA", so the search is expected to trim the
            ' text and ignore case.
            f.SearchTextBox.Text = " dentista "
            Captioned(f, "&Filtrar").PerformClick()
            Dim grid As C1.Win.C1FlexGrid.C1FlexGrid = My.Forms.ContenedorConsulta.FlexData
            Assert.Equal(2, grid.Rows.Count)
            ' Expected: a blank column, start 9:00, end 15:00 from day + 0.25, the text, the three
            ' fixed values and status 2.
            Assert.Equal({"", CStr(New Date(2024, 5, 10, 9, 0, 0)), CStr(New Date(2024, 5, 10, 15, 0, 0)), "Cita con el DENTISTA", "0", "-16776961", "0", "2"}, Cells(grid, 1).Take(8).ToArray())
        Finally
            f.Close()
            My.Forms.ContenedorConsulta.Close()
        End Try
    End Sub

    <Fact>
    Public Sub FilterShowsAllOfTheCategoryInDateOrder()
        RunGate()
        SeedOtherEntries()
        Dim f As FilterForm = OpenFilterOnTasks()
        Try
            f.SearchTextBox.Text = "dentista"
            Captioned(f, "&Todos").PerformClick()
            Dim grid As C1.Win.C1FlexGrid.C1FlexGrid = My.Forms.ContenedorConsulta.FlexData
            Assert.Equal({"Cita con el DENTISTA", "Comprar pan"}, Enumerable.Range(1, grid.Rows.Count - 1).Select(Function(r) CStr(grid(r, 3))).ToArray())
        Finally
            f.Close()
            My.Forms.ContenedorConsulta.Close()
        End Try
    End Sub

    ' Direcciones (index 13) lists its entries with their dates, as the other categories do.
    <Fact>
    Public Sub FilterListsAddressesWithTheirDates()
        RunGate()
        Dim day As Double = New Date(2024, 5, 10, 9, 0, 0).ToOADate()
        Db(AuthorizationForm.gs_BD_Co_Loc_BD, "DELETE FROM CitaOtros")
        Db(AuthorizationForm.gs_BD_Co_Loc_BD, "INSERT INTO CitaOtros (coAgd, coTipo, coStatus, coFch, coFchHoraFin, coTexto, coNeto, coBloc, coColo) VALUES (?, 2, 2, ?, ?, 'Calle Mayor 1', 0, -16776961, 0)", CLng(AppSettings.SeventhDatabase), day, day)
        My.Forms.ContenedorConsulta.Show()
        My.Forms.ContenedorConsulta.cboConsulta.SelectedItem = "Direcciones"
        Dim f As FilterForm = My.Forms.FilterForm
        f.Show()
        Try
            f.SearchTextBox.Text = "mayor"
            Assert.Empty(Answering(DialogResult.OK, Sub() Captioned(f, "&Filtrar").PerformClick()))
            Dim grid As C1.Win.C1FlexGrid.C1FlexGrid = My.Forms.ContenedorConsulta.FlexData
            Assert.Equal(2, grid.Rows.Count)
            ' Column 1 holds the entry's start date for this category as well, with the text in
            ' column 3.
            Assert.Equal({CStr(New Date(2024, 5, 10, 9, 0, 0)), "Calle Mayor 1"}, {CStr(grid(1, 1)), CStr(grid(1, 3))})
        Finally
            f.Close()
            My.Forms.ContenedorConsulta.Close()
        End Try
    End Sub

    ' ---- ExportForm (import from an older installation: which files the chosen folder holds) ----

    <Fact>
    Public Sub ImportFolderEnablesTheBoxesOfTheFilesFound()
        RunGate()
        ' Each test gets its own folder under a fresh GUID, so the runs never see each other's
        ' files.
        Dim folder As String = Path.Combine(Path.GetTempPath(), "agenda-old-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        ' Empty files are enough here: the folder check looks only at which file names are
        ' present.
        File.WriteAllText(Path.Combine(folder, "citas.adb"), "")
        File.WriteAllText(Path.Combine(folder, "Notas.adb"), "")
        Dim f As ExportForm = FormNames.CopiarDatosExter
        f.Show()
        Try
            f.PathTextBox.Text = folder
            ' Pressing Enter in the path box runs the folder check, with no button click.
            Raise(f.PathTextBox, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            ' The old installation kept its contacts in citas.adb and its appointments in cpersonales.adb.
            Assert.True(f.ContactsCheckBox.Enabled And f.NotesCheckBox.Enabled)
            ' cpersonales.adb and AnotPerso.adb are missing, so their boxes stay disabled.
            Assert.False(f.AppointmentsCheckBox.Enabled Or f.AnnotationsCheckBox.Enabled)
            ' Finding a file only enables its box; the user still has to tick it.
            Assert.False(f.ContactsCheckBox.Checked Or f.NotesCheckBox.Checked)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ImportThatCannotReadItsFileDoesNotReportSuccess()
        RunGate()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "agenda-old-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        ' AnotPerso.adb is present so the annotations box is enabled and can be ticked, but the
        ' file is empty.
        File.WriteAllText(Path.Combine(folder, "AnotPerso.adb"), "")
        Dim f As ExportForm = FormNames.CopiarDatosExter
        f.Show()
        Try
            f.PathTextBox.Text = folder
            Raise(f.PathTextBox, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            f.AnnotationsCheckBox.Checked = True
            ' The empty file holds no annotations to read.
            Dim boxes As List(Of String) = Answering(DialogResult.OK, Sub() f.AcceptButton.PerformClick())
            ' Exactly one box is expected, the error summary, with no success message shown before
            ' or after it.
            Assert.Equal({"La importación terminó con errores; algunos datos no se importaron."}, boxes.ToArray())
        Finally
            f.Close()
        End Try
    End Sub

End Class
