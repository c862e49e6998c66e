' The main window (MainForm), the tray host (MainForm2) and the windows their menus open: the
' views, the day navigator, the options saved in the registry and the registration windows.
Public Class MainWindowTests
    Implements IDisposable

    ' The main window's Load (and the gate tick that shows it) runs the day counters, whose SQL is
    ' among the hidden strings and always ends in a message box here; so the window is built as the
    ' gate builds it and its handlers are called by the names their Handles clauses give, without
    ' showing it (the counters then stay out, as before login).
    Private Shared Function MainWindow() As MainForm
        RunGate()
        AppSettings.sub_Fecha_Software()
        Return New MainForm()
    End Function

    ' Each test leaves no window open behind it.
    Public Sub Dispose() Implements IDisposable.Dispose
        Dim open As New List(Of Form)
        For Each f As Form In Application.OpenForms
            open.Add(f)
        Next
        For Each f As Form In open
            If Not f.IsDisposed Then f.Close()
        Next
    End Sub

    <Fact>
    Public Sub DayButtonsStepTheProgramDate()
        Dim main As MainForm = MainWindow()
        ' Raise calls the button's protected OnClick, which raises Click, so the form's handler
        ' runs as it would for a user's click on a window never shown. The steps are relative:
        ' from today, one forward gives today + 1, and two back from there give today − 1.
        Raise(main.cmdAdelante, "OnClick", EventArgs.Empty)
        Assert.Equal(Today.AddDays(1), AppSettings.LastRunTime)
        ' The program date and the calendar's own date must both follow the button.
        Assert.Equal(Today.AddDays(1), main.DbiDate1.Date)
        Raise(main.cmdAtras, "OnClick", EventArgs.Empty)
        Raise(main.cmdAtras, "OnClick", EventArgs.Empty)
        Assert.Equal(Today.AddDays(-1), AppSettings.LastRunTime)
        ' The expected label text is built with the same CStr conversion the assertion compares
        ' against, so the date format of the current culture doesn't matter.
        Assert.Equal(CStr(Today.AddDays(-1)), main.lblDia.Text)
        ' Hoy goes back to today from wherever the earlier steps left the date.
        Raise(main.cmdHoy, "OnClick", EventArgs.Empty)
        Assert.Equal(Today, AppSettings.LastRunTime)
        main.Dispose()
    End Sub

    <Fact>
    Public Sub CalendarDayAndMonthListSetTheProgramDate()
        Dim main As MainForm = MainWindow()
        ' A fixed day, so the outcome doesn't depend on the date the test runs.
        Dim day As New Date(2013, 5, 14)
        ' ClickDay raises the calendar's mouse-down on that day's cell, so the date is set through
        ' the calendar's own day-pick path.
        ClickDay(main.DbiDate1, day)
        Assert.Equal(day, AppSettings.LastRunTime)
        ' The month list counts from zero for January, so May (month 5) is index 4.
        Assert.Equal(4, main.cboMes.SelectedIndex)
        ' Choosing index 8 (September) keeps the day and the year: 14 May 2013 becomes 14
        ' September 2013.
        main.cboMes.SelectedIndex = 8
        Assert.Equal(New Date(2013, 9, 14), AppSettings.LastRunTime)
        Assert.Equal(New Date(2013, 9, 14), main.DbiDate1.Date)
        Assert.Equal(CStr(New Date(2013, 9, 14)), main.lblDia.Text)
        main.Dispose()
    End Sub

    <Fact>
    Public Sub TrayHostLoadShowsTheGateAndExitClosesIt()
        RunGate()
        ' My.Forms gives the default instance and creates it on first use.
        Dim host As MainForm2 = My.Forms.MainForm2
        host.Show()
        Assert.True(MarquesinaPrincipal.Visible)
        Assert.True(MarquesinaPrincipal.tmrTimer1.Enabled)
        ' The gate is closed here, because its tick would go on to open the main window.
        MarquesinaPrincipal.Close()
        host.NotifyToolStripMenuItem.PerformClick()
        Assert.True(host.IsDisposed)
    End Sub

    <Fact>
    Public Sub AppointmentOptionsAreSavedAndReadBack()
        RunGate()
        Dim options As New AlarmSettingsForm()
        options.Show()
        ' The test expects 8 as the start of the working day before anything is saved.
        Assert.Equal("8", options.cboJornadaIni.Text)
        options.cboVistaPred.SelectedIndex = 2
        options.cboDiasVisib.Text = "5"
        options.cboJornadaIni.Text = "9"
        ' The colour is set on the label directly, and the test expects Aceptar to save what the
        ' label shows.
        options.lblColor.BackColor = Drawing.Color.Red
        options.btnAceptar.PerformClick()
        Assert.True(options.IsDisposed)
        ' The start of the day is stored in minutes and not as the combo's text: 9 hours × 60 =
        ' "540".
        Assert.Equal("540", GetSetting("AgendaObreren", "Opciones", "InicioJornada", ""))
        ' A new instance reads the values back from the registry, so these asserts check the saved
        ' values and not the first window's state.
        options = New AlarmSettingsForm()
        options.Show()
        Assert.Equal(2, options.cboVistaPred.SelectedIndex)
        Assert.Equal("5", options.cboDiasVisib.Text)
        Assert.Equal("9", options.cboJornadaIni.Text)
        ' The colours are compared as ARGB values, because Color equality also compares whether a
        ' colour is named, and Color.Red is named.
        Assert.Equal(Drawing.Color.Red.ToArgb(), options.lblColor.BackColor.ToArgb())
        options.Close()
    End Sub

    <Fact>
    Public Sub CalendarPreferencesAreSavedAndReadBack()
        RunGate()
        Dim prefs As New FontColorForm()
        prefs.Show()
        Assert.True(prefs.cbxAutoguardar.Checked)
        prefs.cboPrivado.SelectedIndex = 1
        prefs.chkFijo.Checked = True
        prefs.lblColor.BackColor = Drawing.Color.Blue
        prefs.cbxAutoguardar.Checked = False
        prefs.btnAceptar.PerformClick()
        ' Unchecked autosave is stored as "OFF" under the "Agenda" application, not
        ' "AgendaObreren".
        Assert.Equal("OFF", GetSetting("Agenda", "Opciones", "Autoguardado", ""))
        prefs = New FontColorForm()
        prefs.Show()
        Assert.Equal(1, prefs.cboPrivado.SelectedIndex)
        Assert.True(prefs.chkFijo.Checked)
        Assert.Equal(Drawing.Color.Blue.ToArgb(), prefs.lblColor.BackColor.ToArgb())
        Assert.False(prefs.cbxAutoguardar.Checked)
        prefs.Close()
    End Sub

    <Fact>
    Public Sub LabelLayoutIsSavedAndReadBack()
        RunGate()
        Dim layout As New PageLayoutForm()
        layout.Show()
        layout.txtMargenIzq.Text = "10"
        layout.txtMargenSup.Text = "12"
        layout.txtAnchoEt.Text = "70"
        layout.txtAltoEt.Text = "35"
        layout.cboNColumnas.Text = "3"
        layout.txtNEtCol.Text = "8"
        layout.btnAceptar.PerformClick()
        Assert.True(layout.IsDisposed)
        layout = New PageLayoutForm()
        layout.Show()
        Assert.Equal("10", layout.txtMargenIzq.Text)
        Assert.Equal("12", layout.txtMargenSup.Text)
        ' The width is compared as a number, so number formatting in the reopened box doesn't
        ' matter.
        Assert.Equal(70D, CDec(layout.txtAnchoEt.Text))
        Assert.Equal("3", layout.cboNColumnas.Text)
        layout.Close()
    End Sub

    <Fact>
    Public Sub UpdateAtStartOptionIsSavedAndReadBack()
        RunGate()
        My.Forms.UpdateForm.Show()
        Dim update As UpdateForm = My.Forms.UpdateForm
        Assert.True(update.PermissionCheckBox.Checked)
        update.PermissionCheckBox.Checked = False
        ' The test expects Cancel to save the unchecked box as "NO".
        update.CancelButton.PerformClick()
        Assert.Equal("NO", GetSetting("AgendaObreren", "Programa", "Actualiz", ""))
        ' When the default instance has been disposed, My.Forms gives a new one, which reads the
        ' setting again.
        My.Forms.UpdateForm.Show()
        Assert.False(My.Forms.UpdateForm.PermissionCheckBox.Checked)
    End Sub

    <Fact>
    Public Sub LicenceTermsAcceptedOrDeclined()
        ' No gate run is needed here, because the test uses only the window's radios and button.
        Dim terms As New LicenseForm()
        terms.Show()
        terms.DeclineRadio.Checked = True
        terms.ContinueButton.PerformClick()
        ' Declining gives No and disposes the window; accepting gives OK.
        Assert.Equal(DialogResult.No, terms.DialogResult)
        Assert.True(terms.IsDisposed)
        terms = New LicenseForm()
        terms.Show()
        terms.AcceptRadio.Checked = True
        terms.ContinueButton.PerformClick()
        Assert.Equal(DialogResult.OK, terms.DialogResult)
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersionAndNoLicenseeForAnEvaluationCopy()
        RunGate()
        My.Forms.AboutForm.Show()
        Dim about As AboutForm = My.Forms.AboutForm
        Assert.Contains(Application.ProductVersion, about.VersionLabel.Text)
        ' With no licence file the copy is an evaluation copy, so no licensee line is shown.
        Assert.DoesNotContain("Cliente:", about.LicenseeLabel.Text)
        about.OkButton.PerformClick()
        Assert.True(about.IsDisposed)
    End Sub

    <Fact>
    Public Sub RegistrationWindowTakesTheKeyInCapitalsAndCancelRegistersNothing()
        RunGate()
        My.Forms.RegistrationForm.Show()
        Dim registration As ActivationForm = My.Forms.RegistrationForm
        ' The box turns the text into capitals as it is set: "ab12c" becomes "AB12C".
        registration.Block1TextBox.Text = "ab12c"
        Assert.Equal("AB12C", registration.Block1TextBox.Text)
        registration.CancelButton.PerformClick()
        Assert.True(registration.IsDisposed)
        Assert.Equal("EVALUACION", AppSettings.LicenseKind)
        ' SixthDatabase is the data folder, and Cancel must leave none of the three licence files
        ' in it.
        Assert.False(File.Exists(AppSettings.SixthDatabase & "licd.dat"))
        Assert.False(File.Exists(AppSettings.SixthDatabase & "db.pdc"))
        Assert.False(File.Exists(AppSettings.SixthDatabase & AuthorizationForm.gs_BD_CTL_SYSTEM))
    End Sub

End Class
