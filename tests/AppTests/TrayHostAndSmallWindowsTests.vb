' Smaller jobs of the main window and the tray host: the what's-new box's counter, the backup schedule
' window and the scheduled copy, ImportForm's bloc list and the contact card's recipient lists (the
' new menu items are in MainWindowJobsTests).
Imports Mono.Data.Sqlite

Public Class TrayHostAndSmallWindowsTests
    Implements IDisposable

    Public Sub New()
        RunGate()
    End Sub

    ' Each test leaves no window open behind it.
    Public Sub Dispose() Implements IDisposable.Dispose
        CloseOpenForms(DialogResult.OK)
    End Sub

    ' The main window is closed and shown again, as on the next start; whether the box came up.
    Private Shared Function NextStartShowsTheNews() As Boolean
        MainMDIP.Close()
        ShowMainWindow()
        Return Application.OpenForms.OfType(Of NoticeForm)().Any(Function(f) f.Visible)
    End Function

    <Fact>
    Public Sub WhatsNewBoxStopsOnceAcknowledged()
        SaveSetting("Agenda de familias", "Novedades", "Contador", "0")
        Try
            ShowMainWindow()
            Assert.True(My.Forms.WelcomeForm.Visible)
            My.Forms.WelcomeForm.OkButton.PerformClick()
            Assert.Equal("1", GetSetting("Agenda de familias", "Novedades", "Contador", ""))
            ' The main window shows it while fewer than two Aceptar have been counted.
            Assert.True(NextStartShowsTheNews())
            My.Forms.WelcomeForm.OkButton.PerformClick()
            Assert.False(NextStartShowsTheNews())
        Finally
            DeleteSetting("Agenda de familias")
        End Try
    End Sub

    ' The tray host's item opens the schedule window; the days from Sunday to Saturday.
    Private Shared Function ScheduleWindow(ByVal host As MainForm2) As BackupScheduleForm
        host.RealizarOProgramarToolStripMenuItem.PerformClick()
        Return Application.OpenForms.OfType(Of BackupScheduleForm)().Single(Function(f) f.Visible)
    End Function

    Private Shared Function Days(ByVal f As BackupScheduleForm) As CheckBox()
        Return {f.chkDomingo, f.chkLunes, f.chkMartes, f.chkMiercoles, f.chkJueves, f.chkViernes, f.chkSabado}
    End Function

    <Fact>
    Public Sub ScheduleWindowWritesTheFileTheTrayHostReads()
        Dim file As String = AppSettings.SixthDatabase & "CopiasProgramadas.dat"
        Dim host As MainForm2 = My.Forms.MainForm2
        Try
            ' Every day but today: Timer2 comes on and checks hourly.
            Dim f As BackupScheduleForm = ScheduleWindow(host)
            f.txtRuta.Text = Path.GetTempPath()
            For Each day As CheckBox In Days(f)
                day.Checked = True
            Next
            Days(f)(Now.DayOfWeek).Checked = False
            f.dtpHora.Value = Today.AddSeconds(86399)
            f.btnAceptar.PerformClick()
            Assert.True(f.IsDisposed)
            Assert.True(host.Timer2.Enabled)
            Assert.Equal(3600000, host.Timer2.Interval)

            ' Today at a time still to come: Timer2 watches every second for the copy.
            f = ScheduleWindow(host)
            f.txtRuta.Text = Path.GetTempPath()
            Days(f)(Now.DayOfWeek).Checked = True
            f.dtpHora.Value = Today.AddSeconds(86399)
            f.btnAceptar.PerformClick()
            Assert.True(host.Timer2.Enabled)
            Assert.Equal(1000, host.Timer2.Interval)
        Finally
            host.Dispose()
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub ScheduleWithoutAFolderIsNotWritten()
        Dim host As MainForm2 = My.Forms.MainForm2
        Try
            Dim f As BackupScheduleForm = ScheduleWindow(host)
            f.chkLunes.Checked = True
            Using boxes As New BoxAnswerer(DialogResult.OK)
                f.btnAceptar.PerformClick()
                Assert.Equal(1, boxes.Shown)
            End Using
            Assert.False(f.IsDisposed)
            Assert.False(IO.File.Exists(AppSettings.SixthDatabase & "CopiasProgramadas.dat"))
        Finally
            host.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub BlocListFillsFromTheBackupFile()
        Dim backup As String = Path.Combine(Path.GetTempPath(), "t-blocs-" & Guid.NewGuid().ToString("N") & "-CON_SEGURIDAD.mdb")
        SqliteConnection.CreateFile(backup)
        Using db As New SqliteConnection("Data Source=" & backup)
            db.Open()
            For Each sql As String In {"CREATE TABLE Listas (L1 TEXT, L2ID INTEGER, L2DESC TEXT)", "INSERT INTO Listas VALUES ('INDICATIVO', 7, 'Casa')", "INSERT INTO Listas VALUES ('INDICATIVO', 9, 'Oficina')", "INSERT INTO Listas VALUES ('OTRA', 3, 'Fuera')"}
                Using cmd As New SqliteCommand(sql, db)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
        Try
            ShowMainWindow()
            Dim main As MainForm = MainMDIP
            main.ImportarDatosToolStripMenuItem.PerformClick()
            Dim import As ImportForm = My.Forms.ImportForm
            Using boxes As New BoxAnswerer(DialogResult.OK)
                import.txtRuta.Text = backup
                Assert.Equal(0, boxes.Shown)
            End Using
            Assert.Equal({"Casa", "Oficina"}, import.C1Blocs.Items.Cast(Of String)().OrderBy(Function(s) s).ToArray())
            ' The import reads the bloc's id from the list's second column.
            Dim oficina As Integer = import.C1Blocs.Items.IndexOf("Oficina")
            Assert.Equal("9", import.C1Blocs.GetItemText(oficina, 1))
            Assert.True(import.btnImportar.Enabled)
        Finally
            SqliteConnection.ClearAllPools()
            IO.File.Delete(backup)
        End Try
    End Sub

    ' The contact card's Load, once its font size is stored (as its own size items store it), lists the
    ' recipients of the protocol register after "Nessuno" and leaves the untouched card unmarked.
    <Fact>
    Public Sub ContactCardListsTheRecipientsAndClosesUntouchedWithoutAsking()
        Dim app As String = ResourceStrings.cxg(-2071585107), section As String = ResourceStrings.cxg(-2071565532), key As String = ResourceStrings.cxg(-2071583922)
        SaveSetting(app, section, key, "10")
        DataAccess.DataAccess.ExecuteCommand("INSERT INTO Destinatari (Nessuno) VALUES (?)", QueryMode.Protocol, "Comune di Roma")
        Try
            ShowMainWindow()
            Assert.Empty(Answering(DialogResult.OK, Sub() MainMDIP.NuevoContactoToolStripMenuItem.PerformClick()))
            Dim card As MainForm3 = Application.OpenForms.OfType(Of MainForm3)().Last()
            Assert.Equal({"Nessuno", "Comune di Roma"}, card.ComboBoxFour.Items.Cast(Of String)().ToArray())
            Assert.Equal({"Nessuno", "Comune di Roma"}, card.ComboBoxFive.Items.Cast(Of String)().ToArray())
            Assert.Empty(Answering(DialogResult.No, Sub() card.ToolStripButtonTwo.PerformClick()))
            Assert.True(card.IsDisposed)
        Finally
            DeleteSetting(app, section, key)
            DataAccess.DataAccess.ExecuteCommand("DELETE FROM Destinatari", QueryMode.Protocol, Nothing)
        End Try
    End Sub

    ' A copy scheduled for today, a moment from now, runs on the tray host's timer to its end: the
    ' databases and the Plantillas folder reach the chosen folder and the next copy is scheduled.
    <Fact>
    Public Sub ScheduledCopyRunsToItsEnd()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "t-copy-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Dim host As MainForm2 = My.Forms.MainForm2
        Try
            Dim f As BackupScheduleForm = ScheduleWindow(host)
            f.txtRuta.Text = folder
            Days(f)(Now.DayOfWeek).Checked = True
            f.dtpHora.Value = Now.AddSeconds(2)
            f.btnAceptar.PerformClick()
            ' The copy holds the tray host's thread for its pauses (about 11 s) and then closes its window.
            Dim until As Date = Now.AddSeconds(40)
            While Now < until AndAlso Not (Directory.Exists(folder & "/Plantillas") AndAlso host.Timer2.Enabled)
                Application.DoEvents()
                Threading.Thread.Sleep(100)
            End While
            For Each name As String In {"ObrerenAgenda2010.adb", "dbiddaten.mdb", "AgendaObreren.accdb"}
                Assert.True(File.Exists(Path.Combine(folder, name)), name)
            Next
            Assert.True(Directory.Exists(folder & "/Plantillas"))
            Assert.True(host.Timer2.Enabled)
        Finally
            host.Dispose()
            File.Delete(AppSettings.SixthDatabase & "CopiasProgramadas.dat")
            Directory.Delete(folder, True)
        End Try
    End Sub

End Class
