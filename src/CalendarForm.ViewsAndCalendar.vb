' Event handlers for the calendar form, which shows one of three display surfaces: a result grid
' (ViewMode 0), the day view panel (ViewMode 1), or the calendar control in a month layout
' (ViewMode 2) or a days layout (ViewMode 3). The switch methods set ViewMode, show one surface,
' hide the others, set the toolbar buttons, store the chosen view with SaveSetting and reload
' through LoadAppointments. Mouse and selection handlers record SelectedAppointmentIndex, EditDate
' and SuppressChange, and the later menu handlers read those values to open, add or delete
' appointments, so a mouse down on the calendar has to come before its context-menu actions.
' Deletes run commands through DataAccess and then reload the view for the current ViewMode.
' Calendar tooltips use two tooltip controls and a timer whose Tick hides them.
Option Strict Off
Option Explicit On

Imports C1.Win.C1FlexGrid
Imports Dbi.WinControl.Calendar
Imports Dbi.WinControl.DayView
Imports Dbi.PIM

Partial Public Class CalendarForm
    Inherits System.Windows.Forms.Form

#Region "Declaraciones del Formulario"
#End Region

#Region "Controles del DayView"

    ' Mensaje de evento de pasar por encima de una fecha o citas 
    Private Sub ClearDayViewFlags(ByVal sender As Object, ByVal e As EventArgs) Handles DayViewPanel.MouseLeave
        ' When the pointer leaves the day view panel, both pending flags on the main form are
        ' cleared and OpenContactFormButton is disabled, whatever the last selection had set.
        My.Forms.MainForm._pendingRangeSave = False
        My.Forms.MainForm._pendingAppointmentClear = False
        OpenContactFormButton.Enabled = False
    End Sub

    '--------------------------------------------------------
    'Evento de la fecha seleccionada
    '--------------------------------------------------------
    Private Sub OnAppointmentLeftClick(ByVal sender As Object, ByVal e As Dbi.WinControl.DayView.AppointmentLeftClickEventArgs) Handles DayViewPanel.AppointmentLeftClick
        ' Clears SuppressChange so the next selection can update OpenContactFormButton again, and drops any
        ' add or edit state on the main form.
        SuppressChange = False
        My.Forms.MainForm._pendingRangeSave = False
        My.Forms.MainForm._pendingAppointmentClear = False
        ' e.Index is used directly as the index into Appointments. OnAfterAppointmentSelect makes
        ' the same ReadOnly change through SelectedAppointment.
        DayViewPanel.Appointments(e.Index).ReadOnly = False
    End Sub

    Private Sub DeleteOnProgramDay(ByVal sender As Object, ByVal e As EventArgs) Handles DeleteOnProgramDayMenuItem.Click
        ' The question is built from two resource strings placed around AppSettings.LastRunTime,
        ' formatted with the same format resource that PrintView and DeleteOnEditDate use. Nothing
        ' is deleted unless the answer is Yes.
        Select Case MessageBox.Show(ResourceStrings.GetString(-2071507254) & Format(AppSettings.LastRunTime, ResourceStrings.GetString(-2071582766)) & ResourceStrings.GetString(-2071589124), _
                                    AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            Case DialogResult.Yes
                Try
                    Me.Cursor = Cursors.WaitCursor
                    ' The date is passed as an OLE Automation Double, which counts days from the
                    ' start of 30 Dec 1899 with the time of day as the fraction. For example,
                    ' midnight two days later gives 2.0, and noon on that day gives 2.5. The
                    ' second argument is 0 here and also in DeleteOnEditDate.
                    DeleteAppointment(AppSettings.LastRunTime.ToOADate, 0)
                Catch ex As Exception
                    MessageBox.Show(ResourceStrings.GetString(-2071586603) & ex.Message & "", _
                                    AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Finally
                    Me.Cursor = Cursors.Default
                End Try
            ' The dialog offers only Yes and No, so No leaves everything as it was.
            Case DialogResult.No
        End Select

    End Sub

    '--------------------------------------------------------------
    'Evento al mover el mouse fuera de la cita 
    '------------------------------------------------------------------
    Private Sub UpdateEditButtons(ByVal sender As Object, ByVal e As EventArgs) Handles ViewDropDownButton.DropDownOpening
        ' This runs each time the drop-down opens, so the delete item follows the selection at
        ' that moment in the grid (mode 0) or the day view (mode 1).
        If ViewMode = 0 Then
            ' A RowSel of 0 counts as no selection, so the delete needs a row below the first one. Modes
            ' 2 and 3 leave DeleteSelectedEntryMenuItem unchanged.
            If GetResultGrid.RowSel > 0 Then
                DeleteSelectedEntryMenuItem.Enabled = True
            Else
                DeleteSelectedEntryMenuItem.Enabled = False
            End If
        ElseIf ViewMode = 1 Then
            ' A SelectedAppointment of -1 means nothing is selected in the day view.
            If DayViewPanel.SelectedAppointment = -1 Then
                DeleteSelectedEntryMenuItem.Enabled = False
            Else
                DeleteSelectedEntryMenuItem.Enabled = True
            End If
        End If

    End Sub

    '-------------------------------------------------------------------------
    'Visualizar Ventana de Buscar
    Private Sub ShowSearchWindow(ByVal sender As Object, ByVal e As EventArgs) Handles GetMenuItem15.Click
        ' Mode is set before Show so the value is already in place when the form appears. TopMost
        ' is set afterwards. My.Forms gives the default instance, so repeated clicks reuse the
        ' same SearchForm.
        My.Forms.SearchForm.Mode = ResourceStrings.GetString(-2071587930)
        My.Forms.SearchForm.Show()
        My.Forms.SearchForm.TopMost = True
    End Sub

#End Region

#Region "Menú de la Ventana"

    '--------------------------------------------------------------------------------------------------
    'Tiempos de impresión
    '--------------------------------------------------------------------------------------------------
    Private Sub PrintView(ByVal sender As Object, ByVal e As EventArgs) Handles PrintButton.Click
        ' Mode 0 prints the grid directly and returns. Modes 2 and 3 copy the calendar's visible
        ' range into its print range and then open PrintForm. Mode 1 goes straight to PrintForm
        ' with no extra setup.
        Try
            Dim printDocument As System.Drawing.Printing.PrintDocument
            If ViewMode = 0 Then
                printDocument = GetResultGrid.PrintParameters.PrintDocument
                ' PageSettings margins are in hundredths of an inch, so 150 gives a 1.5 inch left
                ' margin on the landscape page.
                With printDocument.DefaultPageSettings
                    .Landscape = True
                    .Margins.Left = 150
                End With
                ' Reset clears whatever the dialog kept from an earlier use before the grid's
                ' document is attached. AllowSomePages lets the user choose a page range.
                GetPrintDialog.Reset()
                GetPrintDialog.Document = printDocument
                GetPrintDialog.AllowSomePages = True
                ' If the dialog is cancelled, the method leaves without opening the print form
                ' below.
                If GetPrintDialog.ShowDialog() = DialogResult.OK Then
                    Me.Cursor = Cursors.WaitCursor
                    ' The printer chosen in the dialog is copied into the document's page settings
                    ' before PrintGrid runs, so the grid prints to that printer.
                    printDocument.DefaultPageSettings.PrinterSettings = GetPrintDialog.PrinterSettings
                    GetResultGrid.PrintParameters.HeaderFont = New System.Drawing.Font(ResourceStrings.GetString(-2071570018), 12, System.Drawing.FontStyle.Bold)
                    GetResultGrid.PrintParameters.FooterFont = New System.Drawing.Font(ResourceStrings.GetString(-2071570004), 8, System.Drawing.FontStyle.Italic)
                    ' The arguments are a document name, the flags, a header made of a resource
                    ' prefix plus today's date in the shared format, and a footer. FitToPageWidth
                    ' scales the columns to the page width.
                    GetResultGrid.PrintGrid(ResourceStrings.GetString(-2071496271), PrintGridFlags.FitToPageWidth Or PrintGridFlags.ShowPrintDialog, ResourceStrings.GetString(-2071496245) & Format(Now, ResourceStrings.GetString(-2071582766)), ResourceStrings.GetString(-2071569948))
                    ' Exit Sub inside Try still runs Finally, so the wait cursor is reset. Both
                    ' branches exit, so grid printing never reaches PrintForm.
                    Exit Sub
                Else
                    Exit Sub
                End If
            ElseIf ViewMode = 2 Or ViewMode = 3 Then
                ' The print range is set to the calendar's current DateStart and DateEnd, and two
                ' option controls on PrintForm are disabled, so PrintForm starts from the range on
                ' screen.
                CalendarView.PrintDateStart = CalendarView.DateStart
                CalendarView.PrintDateEnd = CalendarView.DateEnd
                My.Forms.PrintForm.optParte.Enabled = False
                My.Forms.PrintForm.optCompleto.Enabled = False
            End If
            ' This is reached for every ViewMode except 0, and PrintForm is shown modally.
            My.Forms.PrintForm.ShowDialog()
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-2071586603) & ex.Message & "", _
                            AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

#End Region

#Region "Eventos del Dayview"

    '----------------------------------------------------------------------------------
    'Evento al seleccionar
    '----------------------------------------------------------------------------------
    Private Sub OnAfterAppointmentSelect(ByVal sender As Object, ByVal e As Dbi.WinControl.DayView.AfterAppointmentSelectEventArgs) Handles DayViewPanel.AfterAppointmentSelect

        ' This uses the panel's SelectedAppointment rather than the event arguments, and makes the
        ' appointment editable as OnAppointmentLeftClick does.
        DayViewPanel.Appointments(DayViewPanel.SelectedAppointment).ReadOnly = False
        ' While SuppressChange is True, selection leaves OpenContactFormButton alone. OnAppointmentLeftClick
        ' sets it back to False.
        If SuppressChange = False Then
            ' Appointments whose Data is zero or less leave OpenContactFormButton as it was. Otherwise saving
            ' needs a non-empty ContactID.
            If DayViewPanel.Appointments(DayViewPanel.SelectedAppointment).Data > 0 Then
                ' Examples: Data 12 with an empty ContactID disables the button, Data 12 with a
                ' ContactID enables it, and Data 0 leaves the button as it was.
                If DayViewPanel.Appointments(DayViewPanel.SelectedAppointment).ContactID = String.Empty Then
                    OpenContactFormButton.Enabled = False
                Else
                    OpenContactFormButton.Enabled = True
                End If
            End If
        End If
    End Sub

    '----------------------------------------------------------------------------------
    'Evento al deseleccionar
    '----------------------------------------------------------------------------------
    Private Sub OnAfterAppointmentUnselect(ByVal sender As Object, ByVal e As Dbi.WinControl.DayView.AfterAppointmentUnSelectEventArgs) Handles DayViewPanel.AfterAppointmentUnSelect
        ' Any unselect disables the button, whatever SuppressChange holds.
        OpenContactFormButton.Enabled = False
    End Sub

    Private Sub ShowOptionsWindow(ByVal sender As Object, ByVal e As EventArgs) Handles GetMenuItem2.Click
        ' Shows the default OptionsForm instance without a dialog, so a second click reuses the
        ' same form.
        My.Forms.OptionsForm.Show()
    End Sub

#End Region

#Region "Botones del formulario"

    '-------------------------------------------------------------------------
    'Boton de Subir 1 día 
    Private Sub ShowNextPeriod(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem0.Click
        'Sumar 1 dia a la fecha en la que estamos posicionados 
        SaveSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071587930), ResourceStrings.GetString(-2071583922), CStr(CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071587930), ResourceStrings.GetString(-2071583922), ResourceStrings.GetString(-2071578714))) + 1))

        ' The stored value is read with CInt, raised by one and written back. For example, a
        ' stored 3 becomes 4, and when nothing is stored the default resource value is used first.
        ' The view is then reloaded for the current ViewMode, with 60 for month and 25 for days,
        ' the same values the switch methods use. Any other ViewMode reloads nothing.
        If ViewMode = 0 Then
            LoadScheduleGrid()
        ElseIf ViewMode = 1 Then
            LoadAppointments()
        ElseIf ViewMode = 2 Then
            LoadAppointments(60)
        ElseIf ViewMode = 3 Then
            LoadAppointments(25)
        End If

    End Sub

    '-------------------------------------------------------------------------
    'Boton de bajar un día
    Private Sub ShowPreviousPeriod(ByVal sender As Object, ByVal e As EventArgs) Handles GetMenuItem1.Click
        'Bajar 1 día a la fecha en la que estamos posicionados 
        SaveSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071587930), ResourceStrings.GetString(-2071583922), CStr(CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071587930), ResourceStrings.GetString(-2071583922), ResourceStrings.GetString(-2071578714))) - 1))

        ' This mirrors ShowNextPeriod but subtracts one, so a stored 3 becomes 2. Negative results
        ' are stored as they are.
        If ViewMode = 0 Then
            LoadScheduleGrid()
        ElseIf ViewMode = 1 Then
            LoadAppointments()
        ElseIf ViewMode = 2 Then
            LoadAppointments(60)
        ElseIf ViewMode = 3 Then
            LoadAppointments(25)
        End If
    End Sub

    '--------------------------------------------------------------------------------------------------
    'Visualiza la vista de agenda
    '--------------------------------------------------------------------------------------------------
    Private Sub SwitchToDayView(ByVal sender As Object, ByVal e As EventArgs) Handles GetToolButton2.Click
        ' Switching to the day view clears AppointmentChanged, TextChanging and EditDate. An
        ' EditDate of Nothing is Date.MinValue, which HandleCalendarMouseDown treats as no day.
        Try
            Me.Cursor = Cursors.WaitCursor
            ViewMode = 1
            AppointmentChanged = False
            _isDayViewVisible = True
            TextChanging = False
            EditDate = Nothing
            DayViewPanel.Visible = True
            CalendarView.Visible = False
            GetResultGrid.Visible = False
            ' Each switch method writes a different resource value under the same settings key, so
            ' the setting holds the last view the user chose.
            SaveSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071587930), ResourceStrings.GetString(-2071507045), ResourceStrings.GetString(-2071588053))

            ' The toolbar button for the current view is disabled and the other view buttons are
            ' enabled. Only the day view enables ContactButton and ViewDropDownButton.
            GetToolButton1.Enabled = True
            GetToolButton2.Enabled = False
            GetToolButton3.Enabled = True
            GetToolButton4.Enabled = True
            ContactButton.Enabled = True
            ViewDropDownButton.Enabled = True
            ' ViewMode was set to 1 above, so this block always runs. It shows the
            ' delete-by-period menu items and the separators and hides GetMenuItem23.
            If ViewMode = 1 Then
                GetToolButton6.Enabled = False
                GetToolButton7.Enabled = False
                DeleteOnProgramDayMenuItem.Visible = True
                DeleteFromProgramDayMenuItem.Visible = True
                DeleteFromProgramMonthMenuItem.Visible = True
                DeleteFromProgramYearMenuItem.Visible = True
                ZoomSeparator.Visible = True
                ToolsSeparator.Visible = True
                GetMenuItem23.Visible = False

            End If
            ' The image list is assigned and ShowCurrentTime is called before LoadAppointments
            ' fills the panel.
            With DayViewPanel
                .ImageList = IconList
                .ShowCurrentTime()
            End With
            LoadAppointments()
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-2071586603) & ex.Message & "", _
                            AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub SwitchToMonthView(ByVal sender As Object, ByVal e As EventArgs) Handles GetToolButton3.Click
        ' lx_ocalendario is only a second reference to CalendarView. Setting it to Nothing at the
        ' end does not dispose the control.
        Dim lx_ocalendario As dbiCalendar

        lx_ocalendario = CalendarView
        Try
            Me.Cursor = Cursors.WaitCursor
            ViewMode = 2
            SaveSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071587930), ResourceStrings.GetString(-2071507045), ResourceStrings.GetString(-2071587910))
            EditDate = Nothing
            GetToolButton6.Enabled = False
            GetToolButton7.Enabled = False

            ' The month layout is set before LoadAppointments(60) runs, and the other surfaces are
            ' hidden only after loading. If loading throws, the old surface stays visible, but
            ' ViewMode and the stored setting have already changed to month.
            CalendarView.ViewType = enumViewType.View_Month
            LoadAppointments(60)
            DayViewPanel.Visible = False
            GetResultGrid.Visible = False
            lx_ocalendario.Visible = True

            GetToolButton1.Enabled = True
            GetToolButton2.Enabled = True
            GetToolButton3.Enabled = False
            GetToolButton4.Enabled = True
            ContactButton.Enabled = False
            ViewDropDownButton.Enabled = False

        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-2071586603) & ex.Message & "", _
                            AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = Cursors.Default
        End Try

        lx_ocalendario = Nothing
    End Sub

    Private Sub SwitchToCompactView(ByVal sender As Object, ByVal e As EventArgs) Handles GetToolButton4.Click
        ' This is the days-layout version of SwitchToMonthView and loads with 25. Here the toolbar
        ' buttons are updated before loading, so a failed load still leaves the buttons set for
        ' mode 3.
        Dim lx_ocalendario As dbiCalendar

        Try
            Me.Cursor = Cursors.WaitCursor
            lx_ocalendario = CalendarView
            ViewMode = 3
            SaveSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071587930), ResourceStrings.GetString(-2071507045), ResourceStrings.GetString(-2071592649))
            EditDate = Nothing
            GetToolButton6.Enabled = False
            GetToolButton7.Enabled = False

            GetToolButton1.Enabled = True
            GetToolButton2.Enabled = True
            GetToolButton3.Enabled = True
            GetToolButton4.Enabled = False
            ContactButton.Enabled = False
            ViewDropDownButton.Enabled = False

            CalendarView.ViewType = enumViewType.View_Days
            LoadAppointments(25)
            DayViewPanel.Visible = False
            GetResultGrid.Visible = False
            lx_ocalendario.Visible = True
            lx_ocalendario = Nothing
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-2071586603) & ex.Message & "", _
                            AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region


#Region "Mensaje informativo del Calendario"

    '--------------------------------------------------------------------------------------------------
    'Metodo que visualiza el ToolTip de una cita (appointment)
    '--------------------------------------------------------------------------------------------------
    Private Sub ShowAppointmentTooltip(ByVal sender As Object, ByVal e As Dbi.WinControl.Calendar.AppointmentItemEventArgs) Handles CalendarView.AppointmentItemMouseEnter
        Dim lx_popup As String
        Try
            ' The timer is stopped before the new tooltip is shown, so a tick left from an earlier
            ' tooltip cannot hide this one. Both tooltips are cleared so only one shows at a time.
            GetTimer1.Enabled = False
            SetToolTip1.RemoveAll()
            SetToolTip1.Hide(CalendarView)
            SetToolTip2.RemoveAll()
            SetToolTip2.Hide(CalendarView)
            SetToolTip1.ToolTipTitle = e.AppointmentItem.Text
            ' The body is a start label and the start time, then an end label and the end time,
            ' each formatted with the same resource format. The appointment's Text becomes the
            ' title.
            lx_popup = ResourceStrings.GetString(-2071496228) & e.AppointmentItem.Start.ToString(ResourceStrings.GetString(-2071569924))
            lx_popup = lx_popup & ResourceStrings.GetString(-2071496210) & e.AppointmentItem.End.ToString(ResourceStrings.GetString(-2071569924))
            SetToolTip1.Show(lx_popup, CalendarView)
            ' The timer is turned back on only after Show, so HideTooltips removes this tooltip
            ' when the timer next ticks.
            GetTimer1.Enabled = True
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-2071586603) & ex.Message & "", _
                            AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub
#End Region

#Region "Clicks del Calendario"

    '--------------------------------------------------------------------------------------------------
    'Editar una cita del calendario 
    '--------------------------------------------------------------------------------------------------
    Private Sub OnAppointmentDoubleClick(ByVal sender As Object, ByVal e As Dbi.WinControl.Calendar.AppointmentItemEventArgs) Handles CalendarView.AppointmentItemDoubleClick
        ' This flag is set before the record loads, and this method does not clear it.
        _isAppointmentClickBusy = True

        Try
            Me.Cursor = Cursors.WaitCursor
            ' The appointment's Data is converted to Long and used as the record key. The second
            ' argument is 0, the same as in OpenSelectedAppointment2.
            ScheduleDatabase.LoadRecordForm(CLng(e.AppointmentItem.Data), 0)
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-2071586603) & ex.Message & "", _
                            AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    '--------------------------------------------------------------------------------------------------
    'Mostrar las citas del día seleccionado
    '--------------------------------------------------------------------------------------------------
    Private Sub ShowDayTooltip(ByVal sender As Object, ByVal e As Dbi.WinControl.Calendar.ArrowIndicatorClickEventArgs) Handles CalendarView.ArrowIndicatorClick
        ' Every appointment is tested against the clicked day D. lx_mult marks an appointment that
        ' touches D, and lx_multileft marks one that starts and ends on D. Examples: one running
        ' from D-1 to D+1 matches through the between test with lx_multileft False. One that
        ' starts and ends on D sets both. One running from D-2 to D-1 is skipped.
        Dim lx_popup As String = String.Empty

        Dim lx_appt As dbiAppointmentItem
        Dim lx_mult As Boolean
        Dim lx_multileft As Boolean
        Dim lx_sw As Boolean = False
        Try

            GetTimer1.Enabled = False
            SetToolTip1.RemoveAll()
            SetToolTip1.Hide(CalendarView)
            SetToolTip2.RemoveAll()
            SetToolTip2.Hide(CalendarView)
            For Each lx_appt In CalendarView.Appointments
                lx_mult = False
                lx_multileft = False

                ' The comparisons use .Date, so times of day are ignored and only calendar days
                ' count.
                If lx_appt.Start.Date = e.Date Then

                    lx_mult = True
                    If lx_appt.End.Date = e.Date Then
                        lx_multileft = True
                    Else
                        lx_multileft = False
                    End If
                Else
                    If lx_appt.End.Date = e.Date Then

                        lx_mult = True
                        lx_multileft = False
                    Else
                        If lx_appt.Start.Date < e.Date And lx_appt.End.Date > e.Date Then

                            lx_mult = True
                            lx_multileft = False
                        End If
                    End If
                End If
                ' lx_sw is False until the first match is written, so the separator resource is
                ' added only between entries and never before the first one.
                If lx_mult Then
                    If lx_sw Then
                        lx_popup = lx_popup & ResourceStrings.GetString(-2071570153)
                    Else
                        lx_sw = True
                    End If
                    ' Appointments that fall within D use one time format. Appointments that reach
                    ' past D use another, and their end text uses the same end label.
                    If lx_multileft Then
                        lx_popup = lx_popup & ResourceStrings.GetString(-2071496228) & lx_appt.Start.ToString(ResourceStrings.GetString(-2071570143))
                        lx_popup = lx_popup & ResourceStrings.GetString(-2071496194) & lx_appt.End.ToString(ResourceStrings.GetString(-2071570143))
                    Else
                        lx_popup = lx_popup & ResourceStrings.GetString(-2071496228) & lx_appt.Start.ToString(ResourceStrings.GetString(-2071570123))
                        lx_popup = lx_popup & ResourceStrings.GetString(-2071496194) & lx_appt.End.ToString(ResourceStrings.GetString(-2071570123))
                    End If
                    ' Each entry ends with a separator resource and the appointment's Text.
                    lx_popup = lx_popup & ResourceStrings.GetString(-2071570101) & lx_appt.Text
                End If
            Next lx_appt
            ' The title is a resource prefix plus D as a long date. If no appointment touches D,
            ' the body stays an empty string.
            SetToolTip2.ToolTipTitle = ResourceStrings.GetString(-2071496433) & e.Date.ToLongDateString
            SetToolTip2.Show(lx_popup, CalendarView)
            GetTimer1.Enabled = True
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-2071586603) & ex.Message & "", _
                            AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

#End Region


#Region "Eventos del día presionado del calendario"
    ''--------------------------------------------------------------------------------------------------
    'Quitar ToolTip que esta apareciendo por el Evento MouseLeave
    '--------------------------------------------------------------------------------------------------
    Private Sub HideTooltips(ByVal sender As Object, ByVal e As EventArgs) Handles CalendarView.MouseLeave, GetTimer1.Tick
        ' Handles both the calendar's MouseLeave and the timer's Tick. Stopping the timer first
        ' makes each shown tooltip time out only once.
        GetTimer1.Enabled = False
        SetToolTip1.RemoveAll()
        SetToolTip1.Hide(CalendarView)
        SetToolTip2.RemoveAll()
        SetToolTip2.Hide(CalendarView)
    End Sub

    ''--------------------------------------------------------------------------------------------------
    'Agregar una cita en la fecha seleccionada del calendario
    Private Sub OpenDateEntry(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem3.Click
        ' Each click creates a new BookingForm. Both date editors get EditDate, which is the
        ' date-only value from the last calendar mouse down.
        Dim lx_agregarcitas As BookingForm
        lx_agregarcitas = New BookingForm
        Try
            Me.Cursor = Cursors.WaitCursor
            lx_agregarcitas.Show()
            lx_agregarcitas.StartDateEdit.Value = EditDate
            lx_agregarcitas.EndDateEdit.Value = EditDate
            lx_agregarcitas.SubjectBox.Focus()
            ' IsDirty is set to False only after the dates are filled in and the subject box has
            ' focus, so the form starts with IsDirty False.
            lx_agregarcitas.IsDirty = False
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-2071586603) & ex.Message & "", _
                            AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub
#End Region

#Region "Clicks Derechos Calendario"
    '============================================
    'Evento para visualizar le menu del calendario
    Private Sub HandleCalendarMouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles CalendarView.MouseDown
        Dim lx_calendario As dbiCalendar

        Try
            lx_calendario = CalendarView
            ' Any mouse button updates the shared selection state. A result of 0 or more is
            ' treated as an appointment index and a negative result as no appointment.
            ' DateAt(...).Date removes the time, so EditDate is always a whole day.
            SelectedAppointmentIndex = lx_calendario.AppointmentAt(e.X, e.Y)
            'Dia seleccionado
            EditDate = lx_calendario.DateAt(e.X, e.Y).Date
            ' If the click gives the default Date, the menu is not set up. SelectedAppointmentIndex has
            ' already been updated by then.
            If EditDate = Nothing Then
                ' SelectedAppointmentIndex has already changed even when the method leaves here.
                Exit Sub
            End If
            'BOTON DERECHO
            If e.Button = MouseButtons.Right Then
                'click derecho sobre una cita (appointment)
                If SelectedAppointmentIndex >= 0 Then
                    ' Menu items are looked up by their names through resource strings. For an
                    ' appointment, adding, deleting and sending mail are always enabled, and
                    ' editing depends on ContactID.
                    SetContextMenu1.Items(ResourceStrings.GetString(-2071504626)).Enabled = True '**agregar Cita
                    ' Editing is offered only for appointments with a ContactID, the same rule
                    ' that enables OpenContactFormButton in the day view.
                    If lx_calendario.Appointments(SelectedAppointmentIndex).ContactID <> String.Empty Then
                        SetContextMenu1.Items(ResourceStrings.GetString(-2071504585)).Enabled = True '**Editar Cita
                    Else
                        SetContextMenu1.Items(ResourceStrings.GetString(-2071504585)).Enabled = False '**Editar Cita
                    End If
                    SetContextMenu1.Items(ResourceStrings.GetString(-2071504561)).Enabled = True '**Eliminar Cita
                    SetContextMenu1.Items(ResourceStrings.GetString(-2071504705)).Enabled = True '**Enviar correo
                    ' On a right click over an appointment, its Text is copied into
                    ' AppSettings.CurrentUser.
                    AppSettings.CurrentUser = lx_calendario.Appointments(SelectedAppointmentIndex).Text
                Else 'click derecho sobre un dia sin cita (appointment)
                    ' On an empty day all four items are disabled, including adding. Only a right
                    ' click changes the menu, while any button updates SelectedAppointmentIndex and
                    ' EditDate.
                    SetContextMenu1.Items(ResourceStrings.GetString(-2071504626)).Enabled = False '**agregar Cita
                    SetContextMenu1.Items(ResourceStrings.GetString(-2071504585)).Enabled = False '**Editar Cita
                    SetContextMenu1.Items(ResourceStrings.GetString(-2071504561)).Enabled = False '**Eliminar Cita
                    SetContextMenu1.Items(ResourceStrings.GetString(-2071504705)).Enabled = False '**Enviar correo
                End If
            End If
            lx_calendario = Nothing
        Catch ex As Exception
            ' Unlike the other handlers, this message shows ex.Message alone, without the shared
            ' prefix resource.
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub


    ''--------------------------------------------------------------------------------------------------
    'Mostrar contacto de la cita
    Private Sub OpenSelectedAppointment2(ByVal sender As Object, ByVal e As EventArgs) Handles GetMenuItem4.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The record key comes from SelectedAppointmentIndex as set by the last calendar mouse
            ' down, converted to Long the same way as in OnAppointmentDoubleClick.
            ScheduleDatabase.LoadRecordForm(CLng(CalendarView.Appointments(SelectedAppointmentIndex).Data), 0)
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-2071586603) & ex.Message & "", _
                            AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''--------------------------------------------------------------------------------------------------
    'Borrar la cita seleccionada del calendario
    '-----------------------------------------------------------------------------------------------
    Private Sub DeleteSelectedAppointment(ByVal sender As Object, ByVal e As EventArgs) Handles GetMenuItem6.Click
        Dim lx_calendario As dbiCalendar

        lx_calendario = CalendarView
        ' With no appointment under the last mouse down the index is below 0, and the handler does
        ' nothing, with no prompt.
        If SelectedAppointmentIndex >= 0 Then
            ' The question puts the appointment's Text between two resource strings.
            Select Case MessageBox.Show(ResourceStrings.GetString(-2071496401) & lx_calendario.Appointments(SelectedAppointmentIndex).Text & ResourceStrings.GetString(-2071566447), _
                              AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                Case DialogResult.Yes
                    Try
                        Me.Cursor = Cursors.WaitCursor
                        ' Success means exactly one affected row. Any other count shows the
                        ' failure message and leaves SelectedAppointmentIndex as it was.
                        If DataAccess.DataAccess.ExecuteCommand(ResourceStrings.GetString(-2071516787) & CStr(CLng(lx_calendario.Appointments(SelectedAppointmentIndex).Data)) & "", QueryMode.Execute, "") = 1 Then
                            ' Any ViewMode other than 2 reloads with 25, the days-layout count.
                            If ViewMode = 2 Then
                                LoadAppointments(60)
                            Else
                                LoadAppointments(25)
                            End If
                            ' SelectedAppointmentIndex is reset after the reload so the old index is not
                            ' reused. Reminders are rescheduled before the clock is validated.
                            SelectedAppointmentIndex = -1
                            ScheduleDatabase.ScheduleReminders()
                            ScheduleDatabase.ValidateClock()
                        Else
                            MessageBox.Show(ResourceStrings.GetString(-2071583108), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ResourceStrings.GetString(-2071586603) & ex.Message & "", _
                                        AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Finally
                        Me.Cursor = Cursors.Default
                    End Try

                Case DialogResult.No
            End Select

        End If

        lx_calendario = Nothing
    End Sub


    'Borrar todas las citas del día seleccionado  
    Private Sub DeleteOnEditDate(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem7.Click
        ' This uses the same question as DeleteOnProgramDay, but with EditDate from the last
        ' calendar mouse down. Because EditDate has no time part, its OLE Automation value is a
        ' whole number.
        Select Case MessageBox.Show(ResourceStrings.GetString(-2071507254) & Format(EditDate, ResourceStrings.GetString(-2071582766)) & ResourceStrings.GetString(-2071589124), _
                                        AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            Case DialogResult.Yes
                Try
                    Me.Cursor = Cursors.WaitCursor
                    DeleteAppointment(EditDate.ToOADate, 0)
                Catch ex As Exception
                    MessageBox.Show(ResourceStrings.GetString(-2071586603) & ex.Message & "", _
                                    AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Finally
                    Me.Cursor = Cursors.Default
                End Try
            Case DialogResult.No
        End Select
    End Sub


    ''--------------------------------------------------------------------------------------------------
    'Borra cita individual seleccionada del calendario
    Private Sub DeleteAppointmentByData(ByVal sender As Object, ByVal e As EventArgs) Handles GetMenuItem9.Click
        Dim lx_calendar_id As Long

        Try
            Me.Cursor = Cursors.WaitCursor
            ' Uses SelectedAppointmentIndex from the last calendar mouse down. Data is converted to Long
            ' before it goes into the command text.
            lx_calendar_id = CalendarView.Appointments(SelectedAppointmentIndex).Data
            ' This uses a different command prefix from DeleteSelectedAppointment and asks for no
            ' confirmation. Success again means exactly one affected row.
            If DataAccess.DataAccess.ExecuteCommand(ResourceStrings.GetString(-2071509313) & CStr(lx_calendar_id) & "", QueryMode.Execute, "") = 1 Then
                ' Only modes 2 and 3 reload. Unlike DeleteSelectedAppointment, this path calls
                ' ValidateClock without ScheduleReminders, and it clears the index after
                ' validating.
                If ViewMode = 2 Then
                    LoadAppointments(60)
                ElseIf ViewMode = 3 Then
                    LoadAppointments(25)
                End If
                ScheduleDatabase.ValidateClock()
                SelectedAppointmentIndex = -1
            Else
                ' A failed delete here shows a different resource message from
                ' DeleteSelectedAppointment and leaves SelectedAppointmentIndex unchanged.
                MessageBox.Show(ResourceStrings.GetString(-2071583988), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-2071586603) & ex.Message & "", _
                            AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region


End Class
