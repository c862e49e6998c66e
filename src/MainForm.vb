' Hosts one of six child views inside SplitContainer1.Panel2 and keeps one current day,
' AppSettings.LastRunTime, in step with the day label, the month and year combos and the DbiDate1
' calendar. Navigation handlers change LastRunTime first, then push it to each of those controls
' and call AppSettings.UpdateMainView to refresh the day summary. Each view opener closes the
' other flagged views, makes its form a child with TopLevel False and Panel2 as parent, and shows
' it. Resizing and splitter moves refit the flagged view. Window layout and splitter distance
' persist in VB's per-user settings store between runs, and calendar clicks and selections drive
' pending range and appointment operations and the dates offered to new bookings.
Imports System.Data.OleDb
Imports System.Globalization
Imports C1.Win.C1FlexGrid

''' <summary>
''' Main window. Six views are embedded in SplitContainer1.Panel2, and each view is closed only when
''' its AppSettings flag is set: IsAppointmentsViewOpen for CalendarForm, IsRemindersViewOpen for
''' CalendarForm2, IsAnnotationsViewOpen for AnnotationsForm, IsContactsListOpen for MainForm4,
''' IsNotesViewOpen for NotesForm and IsDiaryViewOpen for CalendarForm3. Each opener closes every other flagged view before showing its own.
''' </summary>
Public Class MainForm

    ''' <summary>
    ''' Start day of a pending time-slot range; DbiDate1_DateClick passes it, with the clicked day,
    ''' to ScheduleDatabase.ValidateTimeSlots when _pendingRangeSave is set.
    ''' </summary>
    Public _lastRangeStart As Date
    ''' <summary>
    ''' When True, the next calendar click completes a range from _lastRangeStart to the clicked day
    ''' and resets this flag, so the range is processed once.
    ''' </summary>
    Public _pendingRangeSave As Boolean = False
    ''' <summary>
    ''' When True and no range is pending, each calendar click validates the clicked day's
    ''' appointment slot and clears the appointments view's selection; DateClick does not reset it,
    ''' so it acts on every click while set.
    ''' </summary>
    Public _pendingAppointmentClear As Boolean = False
    ''' <summary>
    ''' Bounds of the last DateSelected range on DbiDate1, rewritten on every selection. They decide
    ''' whether a new reminder may be created from the context menu, and they prefill a new
    ''' booking's start and end.
    ''' </summary>
    Private _rangeStart As Date
    Private _rangeEnd As Date
    ' When the gate opened workplace 2 and 3 (OLE Automation dates).
    Public dblFechaLugar2 As Double
    Public dblFechaLugar3 As Double

#Region "Form Inicializar y Cerrar datos"


    ''' <summary>
    ''' Clears the session state once the window is gone. Putting NextCheckTime back to Nothing also
    ''' stops the month and year combo handlers from rebuilding LastRunTime, since both test it
    ''' first.
    ''' </summary>
    Private Sub MainForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        AppSettings.NextCheckTime = Nothing
        AppSettings.IsLoggedIn = False
    End Sub

    ''' <summary>
    ''' Saves the layout before the form closes. Maximized stores only the mode and keeps the last
    ''' Normal size and position for the next Normal restore; Minimized writes nothing, so the
    ''' previous values stay.
    ''' </summary>
    Private Sub MainForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Guardar la ventana si no esta minimizada
        If WindowState = FormWindowState.Maximized Then
            SaveSetting("AgendaVentana", "Posicion", "MainForm", "Maximized")
        ElseIf WindowState <> FormWindowState.Minimized Then
            SaveSetting("AgendaVentana", "Posicion", "MainForm", "Normal")
            SaveSetting("AgendaVentana", "Posicion", "Ancho", CStr(Me.Width))
            SaveSetting("AgendaVentana", "Posicion", "Alto", CStr(Me.Height))
            SaveSetting("AgendaVentana", "Posicion", "Izquierda", CStr(Me.Location.X))
            SaveSetting("AgendaVentana", "Posicion", "Arriba", CStr(Me.Location.Y))
        End If

        ' The ElseIf chain closes at most one embedded view: the first whose flag is set in this
        ' order.
        If AppSettings.IsAppointmentsViewOpen Then
            My.Forms.AppointmentsView.Close()
        ElseIf AppSettings.IsRemindersViewOpen Then
            My.Forms.RemindersView.Close()
        ElseIf AppSettings.IsAnnotationsViewOpen Then
            My.Forms.AnnotationsForm.Close()
        ElseIf AppSettings.IsContactsListOpen Then
            My.Forms.MainForm4.Close()
        ElseIf AppSettings.IsNotesViewOpen Then
            My.Forms.NotesForm.Close()
        ElseIf AppSettings.IsDiaryViewOpen Then
            My.Forms.DiaryView.Close()
        End If
    End Sub

    ''' <summary>
    ''' Restores the saved window layout, fills the year list, loads the current day and may show
    ''' the welcome form. It uses LastRunTime as it stands when the form loads.
    ''' </summary>
    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim Pos As String
        AppSettings.IsLoggedIn = True
        ' With no saved value the default is Maximized, so a first run opens maximized and skips
        ' the size reads below.
        Pos = GetSetting("AgendaVentana", "Posicion", "MainForm", "Maximized")
        If Pos = "Maximized" Then
            WindowState = FormWindowState.Maximized
        Else
            WindowState = FormWindowState.Normal
            ' Normal is written only together with these four keys in FormClosing, so they are
            ' expected to exist; the empty default would make CInt throw, and this part is outside
            ' the Try.
            Me.Width = CInt(GetSetting("AgendaVentana", "Posicion", "Ancho", ""))
            Me.Height = CInt(GetSetting("AgendaVentana", "Posicion", "Alto", ""))
            Me.Left = CInt(GetSetting("AgendaVentana", "Posicion", "Izquierda", ""))
            Me.Top = CInt(GetSetting("AgendaVentana", "Posicion", "Arriba", ""))
            ' Under Mono a window restored to Normal here shows the MDI client area in front of
            ' SplitContainer1; moving the container back and then to the front stacks it above again.
            SplitContainer1.SendToBack()
            SplitContainer1.BringToFront()
        End If

        ' LineShape1 becomes a vertical line on the left edge, with both X values at 0, as tall as
        ' the form is at load; MainForm_Resize does not change it.
        LineShape1.Y2 = Size.Height
        LineShape1.X1 = 0
        LineShape1.X2 = 0

        ' The splitter distance is restored only when a value was saved. It is written in
        ' SplitContainer1_MouseLeave under this same key.
        If GetSetting("AgendaObreren", "Divisor", "Distancia", "") <> "" Then SplitContainer1.SplitterDistance = CInt(GetSetting("AgendaObreren", "Divisor", "Distancia", ""))

        Try

            ' Adds 250 years, 1901 through 2150, as Integers; the year handlers read the choice
            ' through cboYear.Text.
            For i As Integer = 1901 To 2150
                cboYear.Items.Add(i)
            Next

            ' The time part is dropped before CLng, so a time after noon still gives the same
            ' day's number. For example, 20 November 2011 at 18:00 gives 40867.
            AppSettings.LoadEntries(CLng(AppSettings.LastRunTime.Date.ToOADate()))
            AppSettings.UpdateMainView()

            ' When LicenseKind is anything but this value, the welcome form appears while the
            ' counter is below 2. With no stored counter the default 0 shows it.
            If AppSettings.LicenseKind <> "actualizadp" Then
                Dim Respuesta As Integer
                ' The what's-new box (NoticeForm) counts its Aceptar under this key.
                Respuesta = CInt(GetSetting("Agenda de familias", "Novedades", "Contador", "0"))
                If Respuesta < 2 Then
                    My.Forms.WelcomeForm.Show()
                End If

            End If

        Catch ex As Exception
            ' A failure in loading the day or in the counter's CInt only reports the message; the
            ' form still opens.
            MessageBox.Show("Se ha producido un problema: " + ex.Message + "", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Shows the appointments view in Panel2. Unlike lblTareasVerde_Click it runs even when that
    ''' view is already flagged, and it does not force Maximized before Show.
    ''' </summary>
    Public Sub ToolStripButton5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        Try
            Cursor = Cursors.WaitCursor

            If AppSettings.IsRemindersViewOpen Then My.Forms.RemindersView.Close()
            If AppSettings.IsContactsListOpen Then My.Forms.MainForm4.Close()
            If AppSettings.IsAnnotationsViewOpen Then My.Forms.AnnotationsForm.Close()
            If AppSettings.IsNotesViewOpen Then My.Forms.NotesForm.Close()
            If AppSettings.IsDiaryViewOpen Then My.Forms.DiaryView.Close()

            ' TopLevel must be False before Parent is set, because WinForms does not accept a
            ' top-level form as a child control.
            My.Forms.AppointmentsView.TopLevel = False
            My.Forms.AppointmentsView.Parent = SplitContainer1.Panel2
            My.Forms.AppointmentsView.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Setting Normal and then Maximized makes the embedded view lay out again to the new panel
    ''' size; assigning Maximized to a form that is already maximized changes nothing.
    ''' </summary>
    Private Sub MainForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        'ajustar ventana cuando cambie de tamaño
        If AppSettings.IsAppointmentsViewOpen Then
            My.Forms.AppointmentsView.WindowState = FormWindowState.Normal
            My.Forms.AppointmentsView.WindowState = FormWindowState.Maximized
        ElseIf AppSettings.IsRemindersViewOpen Then
            My.Forms.RemindersView.WindowState = FormWindowState.Normal
            My.Forms.RemindersView.WindowState = FormWindowState.Maximized
        ElseIf AppSettings.IsContactsListOpen Then
            My.Forms.MainForm4.WindowState = FormWindowState.Normal
            My.Forms.MainForm4.WindowState = FormWindowState.Maximized
        ElseIf AppSettings.IsAnnotationsViewOpen Then
            My.Forms.AnnotationsForm.WindowState = FormWindowState.Normal
            My.Forms.AnnotationsForm.WindowState = FormWindowState.Maximized
        ElseIf AppSettings.IsNotesViewOpen Then
            My.Forms.NotesForm.WindowState = FormWindowState.Normal
            My.Forms.NotesForm.WindowState = FormWindowState.Maximized
        ElseIf AppSettings.IsDiaryViewOpen Then
            My.Forms.DiaryView.WindowState = FormWindowState.Normal
            My.Forms.DiaryView.WindowState = FormWindowState.Maximized
        End If
    End Sub


    ''' <summary>
    ''' Persists the splitter distance each time the pointer leaves the container; MainForm_Load
    ''' reads it back at the next start.
    ''' </summary>
    Private Sub SplitContainer1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles SplitContainer1.MouseLeave
        SaveSetting("AgendaObreren", "Divisor", "Distancia", SplitContainer1.SplitterDistance.ToString)
    End Sub

    ''' <summary>
    ''' Uses the same Normal-then-Maximized refit as MainForm_Resize, so the flagged view fills
    ''' Panel2 at its new width.
    ''' </summary>
    Private Sub SplitContainer1_SplitterMoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles SplitContainer1.SplitterMoved
        If AppSettings.IsAppointmentsViewOpen Then
            My.Forms.AppointmentsView.WindowState = FormWindowState.Normal
            My.Forms.AppointmentsView.WindowState = FormWindowState.Maximized
        ElseIf AppSettings.IsRemindersViewOpen Then
            My.Forms.RemindersView.WindowState = FormWindowState.Normal
            My.Forms.RemindersView.WindowState = FormWindowState.Maximized
        ElseIf AppSettings.IsAnnotationsViewOpen Then
            My.Forms.AnnotationsForm.WindowState = FormWindowState.Normal
            My.Forms.AnnotationsForm.WindowState = FormWindowState.Maximized
        ElseIf AppSettings.IsContactsListOpen Then
            My.Forms.MainForm4.WindowState = FormWindowState.Normal
            My.Forms.MainForm4.WindowState = FormWindowState.Maximized
        ElseIf AppSettings.IsNotesViewOpen Then
            My.Forms.NotesForm.WindowState = FormWindowState.Normal
            My.Forms.NotesForm.WindowState = FormWindowState.Maximized
        ElseIf AppSettings.IsDiaryViewOpen Then
            My.Forms.DiaryView.WindowState = FormWindowState.Normal
            My.Forms.DiaryView.WindowState = FormWindowState.Maximized
        End If

    End Sub

    ''' <summary>
    ''' Steps the current day back by one and syncs every date control. LastRunTime is updated
    ''' before cboMes.SelectedIndex because a changed index raises the month handler, which rebuilds
    ''' the date from LastRunTime's year and day. From the 1st of a month this gives the last day of
    ''' the previous month. From the 1st of January, cboMes moves to index 11 and the year text
    ''' drops by one.
    ''' </summary>
    Private Sub cmdAtras_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAtras.Click
        Try
            Cursor = Cursors.WaitCursor
            ' .Date drops any time of day, keeping LastRunTime at midnight as the other navigation
            ' handlers set it.
            AppSettings.LastRunTime = DateAdd(DateInterval.Day, -1, AppSettings.LastRunTime).Date         ' menos 1 dia
            lblDia.Text = CStr(AppSettings.LastRunTime)
            ' Month indexes run from 0 to 11, so the month number minus one selects the month.
            cboMes.SelectedIndex = AppSettings.LastRunTime.Date.Month - 1
            cboYear.Text = CStr(AppSettings.LastRunTime.Year)
            DbiDate1.Date = AppSettings.LastRunTime
            DbiDate1.ShowDate = DbiDate1.Date
            AppSettings.UpdateMainView()
        Catch ex As Exception
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub


    ''' <summary>
    ''' Mirror of cmdAtras_Click one day forward. From the last day of December it moves cboMes to
    ''' index 0 and the year text up by one.
    ''' </summary>
    Private Sub cmdAdelante_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdelante.Click
        ' los elementos para el dia siguiente
        Try
            Cursor = Cursors.WaitCursor
            AppSettings.LastRunTime = DateAdd(DateInterval.Day, 1, AppSettings.LastRunTime).Date
            lblDia.Text = CStr(AppSettings.LastRunTime)
            cboMes.SelectedIndex = AppSettings.LastRunTime.Date.Month - 1
            cboYear.Text = CStr(AppSettings.LastRunTime.Year)
            DbiDate1.Date = AppSettings.LastRunTime
            DbiDate1.ShowDate = DbiDate1.Date
            AppSettings.UpdateMainView()
        Catch ex As Exception
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Jumps to today at midnight and syncs the same controls as the arrow buttons.
    ''' </summary>
    Private Sub cmdHoy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdHoy.Click
        Try
            Cursor = Cursors.WaitCursor
            AppSettings.LastRunTime = Today.Date
            lblDia.Text = CStr(AppSettings.LastRunTime)
            cboMes.SelectedIndex = AppSettings.LastRunTime.Month - 1
            cboYear.Text = CStr(AppSettings.LastRunTime.Year)
            DbiDate1.Date = AppSettings.LastRunTime
            DbiDate1.ShowDate = DbiDate1.Date
            AppSettings.UpdateMainView()
        Catch ex As Exception
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the year and day of LastRunTime and swaps in the chosen month. Nothing happens while
    ''' NextCheckTime is Nothing, which FormClosed sets. The date is built as year/month/day text
    ''' and parsed with CDate, so an impossible day raises an error and falls through to the Catch.
    ''' </summary>
    Private Sub cboMes_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMes.SelectedIndexChanged
        Dim sFecha As String
        Dim gc As Calendar
        Try
            If AppSettings.NextCheckTime <> Nothing Then
                sFecha = AppSettings.LastRunTime.Year & "/" & cboMes.SelectedIndex + 1 & "/" & AppSettings.LastRunTime.Day
                AppSettings.LastRunTime = CDate(sFecha).Date
                lblDia.Text = CStr(AppSettings.LastRunTime)
                DbiDate1.Date = AppSettings.LastRunTime
                DbiDate1.ShowDate = DbiDate1.Date
                AppSettings.UpdateMainView()
            End If
        Catch
            gc = New GregorianCalendar
            ' Reached when the built date does not exist in the chosen month, such as day 31
            ' moving to February. In that case the day is clamped to GetDaysInMonth; for February
            ' 2011 that is 28. The label, calendar and main view are then refreshed with the
            ' clamped date.
            sFecha = AppSettings.LastRunTime.Year & "/" & cboMes.Text & "/" & gc.GetDaysInMonth(CInt(cboYear.Text), cboMes.SelectedIndex + 1)
            AppSettings.LastRunTime = CDate(sFecha).Date
            lblDia.Text = CStr(AppSettings.LastRunTime)
            DbiDate1.Date = AppSettings.LastRunTime
            DbiDate1.ShowDate = DbiDate1.Date
            AppSettings.UpdateMainView()
        End Try

    End Sub

    ''' <summary>
    ''' Works in two passes. The first moves LastRunTime into the chosen year and month. The second
    ''' loads entries for every Sunday of that year and refreshes the counters, and it runs even
    ''' when NextCheckTime is Nothing.
    ''' </summary>
    Private Sub cboYear_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboYear.SelectedIndexChanged
        Dim sFecha As String
        Dim gc As New GregorianCalendar
        Dim Año As DateTime
        Dim First As DateTime

        Try
            Cursor = Cursors.WaitCursor

            If AppSettings.NextCheckTime <> Nothing Then
                ' Here the month comes from cboMes.Text, so that text must be something CDate
                ' accepts in the middle of year/month/day.
                sFecha = cboYear.Text & "/" & cboMes.Text & "/" & AppSettings.LastRunTime.Day
                AppSettings.LastRunTime = CDate(sFecha).Date
                lblDia.Text = CStr(AppSettings.LastRunTime)
                DbiDate1.Date = AppSettings.LastRunTime
                DbiDate1.ShowDate = DbiDate1.Date
                AppSettings.UpdateMainView()
            End If
        Catch
            ' An impossible day, such as the 29th of February after switching to a non-leap year,
            ' is clamped to GetDaysInMonth, which is 28 in that case.
            sFecha = cboYear.Text & "/" & cboMes.Text & "/" & gc.GetDaysInMonth(CInt(cboYear.Text), cboMes.SelectedIndex + 1)
            AppSettings.LastRunTime = CDate(sFecha).Date
            lblDia.Text = CStr(AppSettings.LastRunTime)
            DbiDate1.Date = AppSettings.LastRunTime
            DbiDate1.ShowDate = DbiDate1.Date
            AppSettings.UpdateMainView()
        Finally
            Cursor = Cursors.Default
        End Try

        Try
            Cursor = Cursors.WaitCursor

            Año = CDate(Year(DbiDate1.Date) & "/1/1")
            Año = CDate(cboYear.Text & "/1/1")
            ' d runs from 0 to 365, which is 366 steps from January 1. In a 365-day year the last
            ' step is January 1 of the next year, and that day is loaded too if it is a Sunday.
            For d As Integer = 0 To 365

                First = DateAdd(DateInterval.Day, d, Año)

                If gc.GetDayOfWeek(First) = DayOfWeek.Sunday Then
                    ' The two-date LoadEntries gets the same day as start and end, once per
                    ' Sunday, which is 52 or 53 calls per pass.
                    AppSettings.LoadEntries(First, First)
                End If
            Next
            ' Counters are refreshed once, after all Sundays are loaded. Any error in this pass is
            ' swallowed by the empty Catch, and only the cursor is restored.
            AppSettings.UpdateCounters()
        Catch

        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Follows a date picked on DbiDate1: LastRunTime takes its date part, and the label and combos
    ''' follow. DbiDate1 itself is not written here.
    ''' </summary>
    Private Sub DbiDate1_DateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles DbiDate1.DateChanged
        Try
            Cursor = Cursors.WaitCursor
            AppSettings.LastRunTime = DbiDate1.Date.Date
            lblDia.Text = CStr(AppSettings.LastRunTime)
            cboMes.SelectedIndex = AppSettings.LastRunTime.Month - 1
            cboYear.Text = CStr(AppSettings.LastRunTime.Year)
            AppSettings.UpdateMainView()

        Catch ex As Exception
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' A click finishes whichever calendar operation is pending. The range save takes precedence
    ''' over the appointment clear when both flags are set.
    ''' </summary>
    Private Sub DbiDate1_DateClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles DbiDate1.DateClick
        Try
            Cursor = Cursors.WaitCursor

            If _pendingRangeSave = True Then
                _pendingRangeSave = False
                ' Both ends are whole-day OLE Automation numbers: the start comes from
                ' _lastRangeStart and the end from the clicked day.
                Call ScheduleDatabase.ValidateTimeSlots(_lastRangeStart.Date.ToOADate, DbiDate1.Date.Date.ToOADate)
            Else

                If _pendingAppointmentClear = True Then
                    ' Passes the clicked day's OADate with 0, then sets SelectedAppointment to -1
                    ' so the appointments view has nothing selected.
                    Call ScheduleDatabase.ValidateAppointmentSlot(DbiDate1.Date.ToOADate, 0)
                    My.Forms.AppointmentsView.DayViewPanel.SelectedAppointment = -1
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            ' InvalidIndex is reset to -1 on every click, whether or not an operation ran and
            ' whether or not it failed.
            AppSettings.InvalidIndex = -1
            Cursor = Cursors.Default
        End Try
    End Sub


    ''' <summary>
    ''' Opens the reminders view. Unlike the appointments opener, it sets Maximized before Show.
    ''' </summary>
    Public Sub ToolStripButton4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        Try
            Cursor = Cursors.WaitCursor

            If AppSettings.IsAppointmentsViewOpen Then My.Forms.AppointmentsView.Close()
            If AppSettings.IsContactsListOpen Then My.Forms.MainForm4.Close()
            If AppSettings.IsAnnotationsViewOpen Then My.Forms.AnnotationsForm.Close()
            If AppSettings.IsNotesViewOpen Then My.Forms.NotesForm.Close()
            If AppSettings.IsDiaryViewOpen Then My.Forms.DiaryView.Close()

            My.Forms.RemindersView.TopLevel = False
            My.Forms.RemindersView.Parent = SplitContainer1.Panel2
            My.Forms.RemindersView.WindowState = FormWindowState.Maximized
            My.Forms.RemindersView.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub lblAvisosVerde_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblAvisosVerde.Click
        ' Does nothing when the reminders view's flag is already set. Every other flagged view
        ' is closed first.
        If Not AppSettings.IsRemindersViewOpen Then
            Try
                Cursor = Cursors.WaitCursor
                If AppSettings.IsAppointmentsViewOpen Then My.Forms.AppointmentsView.Close()
                If AppSettings.IsContactsListOpen Then My.Forms.MainForm4.Close()
                If AppSettings.IsAnnotationsViewOpen Then My.Forms.AnnotationsForm.Close()
                If AppSettings.IsNotesViewOpen Then My.Forms.NotesForm.Close()
                If AppSettings.IsDiaryViewOpen Then My.Forms.DiaryView.Close()

                My.Forms.RemindersView.TopLevel = False
                My.Forms.RemindersView.Parent = SplitContainer1.Panel2
                My.Forms.RemindersView.WindowState = FormWindowState.Maximized
                My.Forms.RemindersView.Show()
            Catch ex As Exception
                MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub lblTareasVerde_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTareasVerde.Click
        ' Does nothing when the appointments view's flag is already set. Every other flagged view
        ' is closed first.
        If Not AppSettings.IsAppointmentsViewOpen Then
            Try
                Cursor = Cursors.WaitCursor
                If AppSettings.IsRemindersViewOpen Then My.Forms.RemindersView.Close()
                If AppSettings.IsContactsListOpen Then My.Forms.MainForm4.Close()
                If AppSettings.IsAnnotationsViewOpen Then My.Forms.AnnotationsForm.Close()
                If AppSettings.IsNotesViewOpen Then My.Forms.NotesForm.Close()
                If AppSettings.IsDiaryViewOpen Then My.Forms.DiaryView.Close()

                My.Forms.AppointmentsView.TopLevel = False
                My.Forms.AppointmentsView.Parent = SplitContainer1.Panel2
                My.Forms.AppointmentsView.WindowState = FormWindowState.Maximized
                My.Forms.AppointmentsView.Show()
            Catch ex As Exception
                MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                Cursor = Cursors.Default
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Opens the contacts list. lblFechasVerde_Click calls it first so that this view's grid is
    ''' available.
    ''' </summary>
    Public Sub ToolStripButton3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        Try
            Cursor = Cursors.WaitCursor
            If AppSettings.IsAppointmentsViewOpen Then My.Forms.AppointmentsView.Close()
            If AppSettings.IsRemindersViewOpen Then My.Forms.RemindersView.Close()
            If AppSettings.IsAnnotationsViewOpen Then My.Forms.AnnotationsForm.Close()
            If AppSettings.IsNotesViewOpen Then My.Forms.NotesForm.Close()
            If AppSettings.IsDiaryViewOpen Then My.Forms.DiaryView.Close()

            My.Forms.MainForm4.TopLevel = False
            My.Forms.MainForm4.Parent = SplitContainer1.Panel2
            My.Forms.MainForm4.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Shows the contacts list, then marks column 2 of its grid for each row whose column 0 matches
    ''' an Anotaciones record for the current day. Every data row is first set to 0, and matching
    ''' rows are then set to 1. Row 0 is skipped and left as it is.
    ''' </summary>
    Private Sub lblFechasVerde_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblFechasVerde.Click
        ToolStripButton3_Click(sender, e)
        Dim infoA As Row
        Dim auxBin As Integer
        Dim MiConsulta As String
        Dim RsAuxCita As OleDbDataReader
        Dim Grid As C1FlexGrid
        Try
            Cursor = Cursors.WaitCursor
            Grid = My.Forms.MainForm4.FG
            For Each infoA In Grid.Rows
                If infoA.Index > 0 Then
                    Grid(infoA.Index, 2) = 0
                End If
            Next

            ' All three tests compare nFch with the same day number N, so the filter selects rows
            ' where nFch equals N; a value such as N plus a half fails all three. Because .Date
            ' makes N whole, its text has no decimal separator.
            MiConsulta = "SELECT * FROM Anotaciones WHERE nFch >= " & AppSettings.LastRunTime.Date.ToOADate & " and nFch <= " & AppSettings.LastRunTime.Date.ToOADate & " or nFch = " & AppSettings.LastRunTime.Date.ToOADate & ""

            RsAuxCita = DataAccess.DataAccess.ExecuteReader(MiConsulta, QueryMode.Reader)
            If RsAuxCita.HasRows Then

                While RsAuxCita.Read
                    ' Each record scans every data row, so rows with no match keep the 0 written
                    ' above.
                    For auxBin = 1 To Grid.Rows.Count - 1
                        If CLng(RsAuxCita.Item("IdAnotacion")) = CLng(Grid(auxBin, 0)) Then Grid(auxBin, 2) = 1
                    Next
                End While
                ' The notice appears whenever the query returned rows, even if none of them
                ' matched a grid row.
                MessageBox.Show("Hay elementos para hoy.", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            ' The reader is released through DataAccess with the same QueryMode it was opened
            ' with.
            DataAccess.DataAccess.CloseReader(QueryMode.Reader)
            Grid = Nothing
        Catch ex As Exception
            MessageBox.Show("Se ha producido un problema: " + ex.Message + "", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub


    ''' <summary>
    ''' Opens annotations behind an optional password. The other views are closed before the check,
    ''' so a wrong or cancelled password returns with none of them shown. Return still runs the
    ''' Finally and resets the cursor.
    ''' </summary>
    Public Sub ToolStripButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Dim pasw As String
        Try
            Cursor = Cursors.WaitCursor
            If AppSettings.IsAppointmentsViewOpen Then My.Forms.AppointmentsView.Close()
            If AppSettings.IsRemindersViewOpen Then My.Forms.RemindersView.Close()
            If AppSettings.IsContactsListOpen Then My.Forms.MainForm4.Close()
            If AppSettings.IsNotesViewOpen Then My.Forms.NotesForm.Close()
            If AppSettings.IsDiaryViewOpen Then My.Forms.DiaryView.Close()

            ' An empty stored value means there is no password, and the dialog is skipped.
            pasw = ScheduleHelpers.LoadDatabaseValue()
            If pasw <> "" Then
                If My.Forms.PasswordForm.ShowDialog() = DialogResult.OK Then
                    If My.Forms.PasswordForm.PasswordBox.Text <> pasw Then
                        MessageBox.Show("La contraseña no es correcta.", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return
                    End If
                Else
                    Return
                End If
            End If

            My.Forms.AnnotationsForm.TopLevel = False
            My.Forms.AnnotationsForm.Parent = SplitContainer1.Panel2
            My.Forms.AnnotationsForm.Show()

            ' Entries are loaded after Show, for the day number of LastRunTime. LockButton is
            ' checked exactly when a password is stored.
            AppSettings.LoadEntries(AppSettings.LastRunTime.Date.ToOADate)
            If pasw <> "" Then
                My.Forms.AnnotationsForm.LockButton.Checked = True
            Else
                My.Forms.AnnotationsForm.LockButton.Checked = False
            End If

        Catch ex As Exception
            MessageBox.Show("Se ha producido un problema: " + ex.Message + "", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub


    ''' <summary>
    ''' Opens the notes view after closing the other flagged views.
    ''' </summary>
    Public Sub ToolStripButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Try
            Cursor = Cursors.WaitCursor
            If AppSettings.IsAppointmentsViewOpen Then My.Forms.AppointmentsView.Close()
            If AppSettings.IsRemindersViewOpen Then My.Forms.RemindersView.Close()
            If AppSettings.IsContactsListOpen Then My.Forms.MainForm4.Close()
            If AppSettings.IsAnnotationsViewOpen Then My.Forms.AnnotationsForm.Close()
            If AppSettings.IsDiaryViewOpen Then My.Forms.DiaryView.Close()
            My.Forms.NotesForm.TopLevel = False
            My.Forms.NotesForm.Parent = SplitContainer1.Panel2
            My.Forms.NotesForm.Show()
        Catch ex As Exception
            MessageBox.Show("Se ha producido un problema: " + ex.Message + "", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Behaves the same as the annotations toolbar button, password check included.
    ''' </summary>
    Private Sub lblAnotVerde_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblAnotVerde.Click
        ToolStripButton2_Click(sender, e)
    End Sub


    ''' <summary>
    ''' Opens the diary view. Its month calendar is set to today before Show, so it does not follow
    ''' LastRunTime.
    ''' </summary>
    Public Sub ToolStripButton6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        Try
            Cursor = Cursors.WaitCursor
            If AppSettings.IsAppointmentsViewOpen Then My.Forms.AppointmentsView.Close()
            If AppSettings.IsRemindersViewOpen Then My.Forms.RemindersView.Close()
            If AppSettings.IsContactsListOpen Then My.Forms.MainForm4.Close()
            If AppSettings.IsAnnotationsViewOpen Then My.Forms.AnnotationsForm.Close()
            If AppSettings.IsNotesViewOpen Then My.Forms.NotesForm.Close()
            My.Forms.DiaryView.TopLevel = False
            My.Forms.DiaryView.Parent = SplitContainer1.Panel2
            My.Forms.DiaryView.DbiMonth1.Date = Now.Date
            My.Forms.DiaryView.DbiMonth1.ShowDate = Now.Date
            My.Forms.DiaryView.Show()
        Catch ex As Exception
            MessageBox.Show("Se ha producido un problema: " + ex.Message + "", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub DbiDate1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbiDate1.Click

    End Sub

    ''' <summary>
    ''' Opens a new booking prefilled with the last DbiDate1 selection. Each call creates a fresh
    ''' BookingForm, so several can be open at once. In a custom Format pattern the slash stands for
    ''' the current culture's date separator, so dd/MM/yyyy is written with that separator.
    ''' </summary>
    Private Sub CrearNuevaCitaOTareaToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CrearNuevaCitaOTareaToolStripMenuItem.Click
        Dim Fechas As New BookingForm
        Try
            Cursor = Cursors.WaitCursor
            ' Shown first so its controls exist before the labels are filled. Focus ends on
            ' SubjectBox.
            Fechas.Show()
            Fechas.StartDateEdit.Text = Format(_rangeStart.Date, "dd/MM/yyyy")
            Fechas.EndDateEdit.Text = Format(_rangeEnd.Date, "dd/MM/yyyy")
            Fechas.EndDateEdit.Focus()
            Fechas.SubjectBox.Focus()
            ' IsDirty is cleared only after both date boxes are written and focus has moved.
            Fechas.IsDirty = False
        Catch ex As Exception
            MessageBox.Show("Se ha producido un problema: " + ex.Message + "", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Opens a new reminder for DbiDate1's date with its delete button hidden. DbiDate1_MouseDown
    ''' enables this item only when the selection is a single day.
    ''' </summary>
    Private Sub CrearNuevoAvisoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CrearNuevoAvisoToolStripMenuItem.Click
        Dim Fechas As New EntryForm
        Try
            Cursor = Cursors.WaitCursor
            Fechas.Show()
            Fechas.DeleteButton.Visible = False
            Fechas.DateField.Date = DbiDate1.Date
            Fechas.StartTimePicker.Focus()
        Catch ex As Exception
            MessageBox.Show("Se ha producido un problema: " + ex.Message + "", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the selected range; for a single-day click both ends are equal.
    ''' </summary>
    Private Sub DbiDate1_DateSelected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles DbiDate1.DateSelected
        _rangeStart = e.Start
        _rangeEnd = e.End
    End Sub

    ''' <summary>
    ''' On each right-button press, the new-reminder item is disabled when the selection spans more
    ''' than one day and enabled for a one-day range.
    ''' </summary>
    Private Sub DbiDate1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DbiDate1.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If _rangeStart <> _rangeEnd Then
                CrearNuevoAvisoToolStripMenuItem.Enabled = False
            Else
                CrearNuevoAvisoToolStripMenuItem.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens Ayuda.chm at a fixed topic id; the Help menu item uses the same topic.
    ''' </summary>
    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
        Help.ShowHelp(Me, "Ayuda.chm", HelpNavigator.TopicId, "8002")
    End Sub

    Private Sub MainForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

    End Sub

    Private Sub OpcionesDelProgramaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpcionesDelProgramaToolStripMenuItem.Click
        My.Forms.OptionsForm.Show()
    End Sub

    Private Sub OpcionesDeCitasYAlarmasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpcionesDeCitasYAlarmasToolStripMenuItem.Click
        My.Forms.AlarmSettingsForm.Show()
    End Sub

    Private Sub PreferenciasDelCalendarioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreferenciasDelCalendarioToolStripMenuItem.Click
        My.Forms.FontColorForm.Show()
    End Sub

    Private Sub LugaresDeTrabajoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LugaresDeTrabajoToolStripMenuItem.Click
        My.Forms.OptionsForm2.Show()
    End Sub

    Private Sub ActualizaciónDelProgramaPorInternetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActualizaciónDelProgramaPorInternetToolStripMenuItem.Click
        My.Forms.UpdateForm.Show()
    End Sub

    Private Sub ActualizaciónDeFiestasOficialesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActualizaciónDeFiestasOficialesToolStripMenuItem.Click
        My.Forms.HolidaysForm.Show()
    End Sub

    Private Sub ModificarOnomásticasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModificarOnomásticasToolStripMenuItem.Click
        My.Forms.NameDaysForm.Show()
    End Sub

    Private Sub RealizarOProgramarCopiasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RealizarOProgramarCopiasToolStripMenuItem.Click
        ' The backup schedule window, as the tray host's item of the same name.
        AjustesCopiasSeguridad.Show()
    End Sub

    Private Sub RestaurarDatosDesdeCopiaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RestaurarDatosDesdeCopiaToolStripMenuItem.Click
        My.Forms.RestoreForm.Show()
    End Sub

    Private Sub ImportarDatosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportarDatosToolStripMenuItem.Click
        My.Forms.ImportForm.Show()
    End Sub

    Private Sub LocalizarTextoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LocalizarTextoToolStripMenuItem.Click
        ' The filter fills the query window's grid for the kind picked there, so that window is shown too.
        My.Forms.ContenedorConsulta.Show()
        My.Forms.FilterForm.Show()
    End Sub

    Private Sub AyudaDelProgramaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AyudaDelProgramaToolStripMenuItem.Click
        Help.ShowHelp(Me, "Ayuda.chm", HelpNavigator.TopicId, "8002")
    End Sub

    Private Sub RegistroToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegistroToolStripMenuItem.Click
        My.Forms.RegistrationForm.Show()
    End Sub

    Private Sub AcercaDeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AcercaDeToolStripMenuItem.Click
        My.Forms.AboutForm.Show()
    End Sub

    ''' <summary>
    ''' Exit closes MainForm2, not this window.
    ''' </summary>
    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        My.Forms.MainForm2.Close()
    End Sub

    ''' <summary>
    ''' Called after a bloc was imported (ImportForm): the day summary is read again.
    ''' </summary>
    Public Sub ListarMaquinas(ByVal bloc As Integer)
        AppSettings.UpdateMainView()
    End Sub

    ''' <summary>
    ''' Opens a new booking without dates taken from the calendar, unlike the context-menu item.
    ''' </summary>
    Private Sub NuevaTareaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevaTareaToolStripMenuItem.Click
        Dim Fechas As New BookingForm
        Fechas.Show()
        Fechas.SubjectBox.Focus()
        Fechas.IsDirty = False
    End Sub

    ''' <summary>
    ''' Opens a new reminder with the date field focused but not filled from DbiDate1, unlike the
    ''' context-menu item.
    ''' </summary>
    Private Sub NuevoAvisoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoAvisoToolStripMenuItem.Click
        Dim Fechas As New EntryForm
        Fechas.Show()
        Fechas.DeleteButton.Visible = False
        Fechas.DateField.Focus()
    End Sub

    Private Sub NuevoContactoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoContactoToolStripMenuItem.Click
        Dim Contacto As New MainForm3
        Contacto.Show()
    End Sub

    ''' <summary>
    ''' The new note's status label is set to the current date and time text before the note is
    ''' shown.
    ''' </summary>
    Private Sub NuevaNotaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevaNotaToolStripMenuItem.Click
        Dim Nota As New DocumentEditorForm
        Nota.GetStatusLabel.Text = CStr(Now)
        Nota.Show()
    End Sub
End Class
