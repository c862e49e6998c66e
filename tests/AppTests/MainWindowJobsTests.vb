' The main window (MainForm) shown as the gate shows it, the tray host's items that open it, and
' the windows whose jobs pass through message boxes: the restore of a backup and the registration.
' The main window's Load runs the day counters, whose SQL is among the hidden strings, and so does
' setting its year list to the program date; the boxes that follow are answered, as a person would.

Public Class MainWindowJobsTests
    Implements IDisposable

    Public Sub New()
        RunGate()
    End Sub

    ' Each test leaves no window open.
    Public Sub Dispose() Implements IDisposable.Dispose
        CloseOpenForms(DialogResult.OK)
    End Sub

    ' ToolStripButton5 (AppointmentsView = CalendarForm) is left out: the view's Load reads its font
    ' size through hidden setting names and can't be built here.
    <Fact>
    Public Sub ToolbarButtonsEmbedEachViewAndCloseTheOthers()
        Assert.Equal(4, ShowMainWindow().Count)
        Dim main As MainForm = MainMDIP
        Dim buttons As ToolStripButton() = {main.ToolStripButton3, main.ToolStripButton2, main.ToolStripButton1, main.ToolStripButton6, main.ToolStripButton4}
        Dim views As Func(Of Form)() = {Function() My.Forms.MainForm4, Function() My.Forms.AnnotationsForm, Function() My.Forms.NotesForm, Function() My.Forms.DiaryView, Function() My.Forms.RemindersView}
        Dim previous As Form = Nothing
        Using New BoxAnswerer(DialogResult.OK)
            For i As Integer = 0 To buttons.Length - 1
                buttons(i).PerformClick()
                Dim view As Form = views(i)()
                Assert.Same(main.SplitContainer1.Panel2, view.Parent)
                Assert.True(view.Visible)
                If previous IsNot Nothing Then Assert.True(previous.IsDisposed, previous.GetType().Name & " left open by " & buttons(i).Name)
                previous = view
            Next
        End Using
    End Sub

    <Fact>
    Public Sub YearAndMonthListsKeepTheDayOrClampIt()
        Assert.Equal(4, ShowMainWindow().Count)
        Dim main As MainForm = MainMDIP
        Assert.Equal(250, main.cboYear.Items.Count)
        Assert.Equal(CStr(Today.Year), main.cboYear.Text)
        Assert.Equal(Today, main.DbiDate1.Date)
        Using New BoxAnswerer(DialogResult.OK)
            ClickDay(main.DbiDate1, New Date(2012, 1, 31))
            main.cboMes.SelectedIndex = 1
            Assert.Equal(New Date(2012, 2, 29), AppSettings.LastRunTime)
            main.cboYear.Text = "2015"
            Assert.Equal(New Date(2015, 2, 28), AppSettings.LastRunTime)
            main.cboMes.SelectedIndex = 6
            main.cboYear.Text = "2014"
            Assert.Equal(New Date(2014, 7, 28), AppSettings.LastRunTime)
            Assert.Equal(CStr(New Date(2014, 7, 28)), main.lblDia.Text)
            Assert.Equal(New Date(2014, 7, 28), main.DbiDate1.Date)
        End Using
    End Sub

    ' A month without the day shows the clamped day on the label and the calendar.
    <Fact>
    Public Sub MonthListShowsTheClampedDay()
        ShowMainWindow()
        Dim main As MainForm = MainMDIP
        Using New BoxAnswerer(DialogResult.OK)
            ClickDay(main.DbiDate1, New Date(2012, 1, 31))
            main.cboMes.SelectedIndex = 1
        End Using
        Assert.Equal(CStr(New Date(2012, 2, 29)), main.lblDia.Text)
        Assert.Equal(New Date(2012, 2, 29), main.DbiDate1.Date)
    End Sub

    ' A year without 29 February shows the clamped day on the label and the calendar.
    <Fact>
    Public Sub YearListShowsTheClampedDay()
        ShowMainWindow()
        Dim main As MainForm = MainMDIP
        Using New BoxAnswerer(DialogResult.OK)
            ClickDay(main.DbiDate1, New Date(2012, 2, 29))
            main.cboYear.Text = "2013"
        End Using
        Assert.Equal(CStr(New Date(2013, 2, 28)), main.lblDia.Text)
        Assert.Equal(New Date(2013, 2, 28), main.DbiDate1.Date)
    End Sub

    ' The reminders counter's label embeds the reminders view and closes the view that was open.
    <Fact>
    Public Sub RemindersLabelClosesTheOpenView()
        ShowMainWindow()
        Dim main As MainForm = MainMDIP
        Using New BoxAnswerer(DialogResult.OK)
            main.ToolStripButton1.PerformClick()
            Dim contacts As Form = My.Forms.NotesForm
            Raise(main.lblAvisosVerde, "OnClick", EventArgs.Empty)
            Assert.True(contacts.IsDisposed)
            Assert.True(My.Forms.RemindersView.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub MenusOpenTheirWindows()
        Assert.Equal(4, ShowMainWindow().Count)
        Dim main As MainForm = MainMDIP
        Dim items As ToolStripMenuItem() = {main.OpcionesDelProgramaToolStripMenuItem, main.OpcionesDeCitasYAlarmasToolStripMenuItem, main.PreferenciasDelCalendarioToolStripMenuItem, main.LugaresDeTrabajoToolStripMenuItem, main.ActualizaciónDelProgramaPorInternetToolStripMenuItem, main.ActualizaciónDeFiestasOficialesToolStripMenuItem, main.ModificarOnomásticasToolStripMenuItem, main.RealizarOProgramarCopiasToolStripMenuItem, main.RestaurarDatosDesdeCopiaToolStripMenuItem, main.ImportarDatosToolStripMenuItem, main.LocalizarTextoToolStripMenuItem, main.RegistroToolStripMenuItem, main.AcercaDeToolStripMenuItem}
        Dim opened As Type() = {GetType(OptionsForm), GetType(AlarmSettingsForm), GetType(FontColorForm), GetType(OptionsForm2), GetType(UpdateForm), GetType(HolidaysForm), GetType(ItemForm), GetType(BackupScheduleForm), GetType(BackupForm), GetType(ImportForm), GetType(FilterForm), GetType(ActivationForm), GetType(AboutForm)}
        Using New BoxAnswerer(DialogResult.OK)
            For i As Integer = 0 To items.Length - 1
                items(i).PerformClick()
                Dim t As Type = opened(i)
                Assert.True(Application.OpenForms.Cast(Of Form)().Any(Function(f) f.GetType() Is t AndAlso f.Visible), t.Name & " not opened by " & items(i).Name)
            Next
        End Using
        ' The filter fills the query window, which comes up with it.
        Assert.True(My.Forms.ContenedorConsulta.Visible)
    End Sub

    <Fact>
    Public Sub WindowLayoutIsSavedOnCloseAndRestoredOnOpen()
        Assert.Equal(4, ShowMainWindow().Count)
        Dim main As MainForm = MainMDIP
        main.WindowState = FormWindowState.Normal
        main.Bounds = New Drawing.Rectangle(30, 40, 900, 700)
        main.SplitContainer1.SplitterDistance = 260
        Raise(main.SplitContainer1, "OnMouseLeave", EventArgs.Empty)
        main.Close()
        Assert.Equal("Normal", GetSetting("AgendaVentana", "Posicion", "MainForm", ""))
        Assert.Equal("900", GetSetting("AgendaVentana", "Posicion", "Ancho", ""))
        Assert.Equal("260", GetSetting("AgendaObreren", "Divisor", "Distancia", ""))
        Assert.Equal(4, ShowMainWindow().Count)
        main = MainMDIP
        Assert.Equal(FormWindowState.Normal, main.WindowState)
        Assert.Equal(New Drawing.Size(900, 700), main.Size)
        Assert.Equal(New Drawing.Point(30, 40), main.Location)
        Assert.Equal(260, main.SplitContainer1.SplitterDistance)
    End Sub

    ' A window closed while not maximized opens at its stored size and place on the next start; the
    ' views still stand in front of the MDI client area.
    <Fact>
    Public Sub NormalLayoutStartShowsTheViews()
        SaveSetting("AgendaVentana", "Posicion", "MainForm", "Normal")
        SaveSetting("AgendaVentana", "Posicion", "Ancho", "1000")
        SaveSetting("AgendaVentana", "Posicion", "Alto", "700")
        SaveSetting("AgendaVentana", "Posicion", "Izquierda", "20")
        SaveSetting("AgendaVentana", "Posicion", "Arriba", "20")
        ShowMainWindow()
        Dim main As MainForm = MainMDIP
        Using New BoxAnswerer(DialogResult.OK)
            main.ToolStripButton6.PerformClick()
        End Using
        Dim view As Form = My.Forms.DiaryView
        Application.DoEvents()
        ' What the screen shows at the view's left margin: the view's own background, not the grey MDI client area.
        Dim point As Drawing.Point = view.PointToScreen(New Drawing.Point(10, view.ClientSize.Height \ 2))
        Using shot As New Drawing.Bitmap(1, 1), g As Drawing.Graphics = Drawing.Graphics.FromImage(shot)
            g.CopyFromScreen(point, Drawing.Point.Empty, shot.Size)
            Assert.Equal(view.BackColor.ToArgb(), shot.GetPixel(0, 0).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub TrayItemsOpenTheMainWindowAndItsViews()
        Dim host As New MainForm2()
        Using New BoxAnswerer(DialogResult.OK)
            host.AgendaToolStripMenuItem.PerformClick()
            Assert.True(MainMDIP.Visible)
            host.ContactosToolStripMenuItem.PerformClick()
            Dim contacts As Form = My.Forms.MainForm4
            Assert.Same(MainMDIP.SplitContainer1.Panel2, contacts.Parent)
            host.CalendarioToolStripMenuItem.PerformClick()
            Assert.Same(MainMDIP.SplitContainer1.Panel2, My.Forms.DiaryView.Parent)
            Assert.True(My.Forms.DiaryView.Visible)
            Assert.True(contacts.IsDisposed)
        End Using
        host.Dispose()
    End Sub

    ' A backup folder with the base database, the tasks set and a CSV file; the data folder's own
    ' files are put back afterwards.
    Private Shared Function MakeBackup() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "t-main2-backup-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder & "/CSV")
        File.WriteAllText(folder & "/ObrerenAgenda2010.adb", "base de la copia")
        File.WriteAllText(folder & "/Tareas.mdb", "tareas de la copia")
        Return folder
    End Function

    <Fact>
    Public Sub RestoreCopiesTheBackupWhenConfirmedAndNothingWhenDeclined()
        Dim data As String = AppSettings.SixthDatabase & "ObrerenAgenda2010.adb"
        Dim original As Byte() = File.ReadAllBytes(data)
        Dim backup As String = MakeBackup()
        Try
            Dim restore As BackupForm = My.Forms.RestoreForm
            restore.Show()
            restore.txtRuta.Text = backup
            Using boxes As New BoxAnswerer(DialogResult.No)
                restore.Button2.PerformClick()
                Assert.Equal(2, boxes.Shown)
            End Using
            Assert.Equal(original, File.ReadAllBytes(data))

            restore.chkRTareas.Checked = True
            Using boxes As New BoxAnswerer(DialogResult.Yes)
                restore.Button2.PerformClick()
                Assert.Equal(2, boxes.Shown)
            End Using
            Assert.Equal("base de la copia", File.ReadAllText(data))
            Assert.Equal("tareas de la copia", File.ReadAllText(AppSettings.SixthDatabase & "Tareas.mdb"))
        Finally
            File.WriteAllBytes(data, original)
            File.Delete(AppSettings.SixthDatabase & "Tareas.mdb")
            Directory.Delete(backup, True)
        End Try
    End Sub

    <Fact>
    Public Sub RegistrationWithTheNetworkClosedRegistersNothing()
        My.Forms.RegistrationForm.Show()
        Dim registration As ActivationForm = My.Forms.RegistrationForm
        registration.NameTextBox.Text = "Ana Pérez"
        registration.Block1TextBox.Text = "AB12C"
        registration.Block2TextBox.Text = "DE34F"
        registration.Block3TextBox.Text = "GH56J"
        registration.Block4TextBox.Text = "KL78M"
        Using boxes As New BoxAnswerer(DialogResult.OK)
            registration.AcceptButton.PerformClick()
            Assert.Equal(1, boxes.Shown)
        End Using
        Assert.False(registration.IsDisposed)
        Assert.Equal("EVALUACION", AppSettings.LicenseKind)
        For Each name As String In {"licd.dat", "db.a", "db.pdc", AuthorizationForm.gs_BD_CTL_SYSTEM}
            Assert.False(File.Exists(AppSettings.SixthDatabase & name), name)
        Next
    End Sub

End Class
