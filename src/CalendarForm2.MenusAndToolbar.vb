' Handles the menu, toolbar, timer and calendar events of the appointment form, which shows the
' same entries either as a checkable grid or as a day, week or month calendar. Most handlers
' branch on ViewMode. In grid mode they read the entry id from grid column 6; in calendar modes
' they read it from an appointment's Data. They then pass that id to EntryOperations or
' DataAccess. After the form's own deletes, the active view is reloaded first, then
' ScheduleDatabase.ScheduleReminders and EntryOperations.CheckAccessDate run in that order. A
' calendar mouse-down stores the clicked appointment index and date, and the context-menu handlers
' read them afterwards; a timer polls for newer data.
Imports C1.Win.C1FlexGrid
Imports Dbi.WinControl.Calendar

Partial Public NotInheritable Class CalendarForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Index of the calendar appointment under the pointer at the last mouse-down, or a negative
    ''' value when no appointment was hit. DeleteSelectedAppointment sets it to -1 after a delete.
    ''' </summary>
    Public _selectedAppointmentIndex As Integer
    ''' <summary>
    ''' Date-only value of the calendar cell last pressed. Each view switch clears it to Nothing
    ''' (DateTime.MinValue), and OpenDayEditor then falls back to AppSettings.LastRunTime.
    ''' </summary>
    Public SavedDate As DateTime

    ''' <summary>
    ''' Set to True by the appointment double-click handler before the entry is opened.
    ''' </summary>
    Private SkipLoad As Boolean
    ''' <summary>
    ''' Confirms and deletes one entry. In grid mode the hovered row is used, and row 0 is never a
    ''' data row. In day view the selected appointment is used. Columns 5 and 2 of the grid row fill
    ''' the confirmation text. A return of 1 from ProcessLogin counts as success; any other value
    ''' shows message 33.
    ''' </summary>
    Private Sub DeleteSelectedItem(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Try
            Dim idevento As Integer
            Dim textoMostrar As String

            Me.Cursor = Cursors.WaitCursor

            Dim c1FlexGrid1 As C1.Win.C1FlexGrid.C1FlexGrid

            If Me.ViewMode = 0 Then
                c1FlexGrid1 = Me.Grid
                idevento = Me.HoveredRow
                If idevento > 0 Then
                    ' The confirmation text is built from message fragments 25, 26 and 27 wrapped
                    ' around the two cell values.
                    textoMostrar = Messages.Text_Message(25) & CStr(c1FlexGrid1(idevento, 5)) & Messages.Text_Message(26) & CStr(c1FlexGrid1(idevento, 2)) & Messages.Text_Message(27)
                    If MessageBox.Show(textoMostrar, AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        If EntryOperations.ProcessLogin(CLng(c1FlexGrid1(idevento, 6))) = 1 Then
                            ' The grid is reloaded before reminders are rescheduled, so the next
                            ' steps run against data that no longer contains the removed entry.
                            Me.ReloadGrid()
                            Call ScheduleDatabase.ScheduleReminders()
                            Call EntryOperations.CheckAccessDate()
                        Else
                            MessageBox.Show(Messages.Text_Message(33), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    End If
                End If
                c1FlexGrid1 = Nothing
            ElseIf Me.ViewMode = enumVista.enuVDia Then
                ' In day view the item is identified by its index in the Appointments collection,
                ' and the database id comes from that appointment's Data.
                idevento = Me.GetDayView.SelectedAppointment
                textoMostrar = Messages.Text_Message(25) & Me.GetDayView.Appointments(idevento).Text & Messages.Text_Message(26) & CStr(Me.GetDayView.Appointments(idevento).Start.Date) & Messages.Text_Message(27)
                If MessageBox.Show(textoMostrar, AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    If EntryOperations.ProcessLogin(CLng(Me.GetDayView.Appointments.Item(idevento).Data)) = 1 Then
                        Me.LoadDayView()
                        Call ScheduleDatabase.ScheduleReminders()
                        Call EntryOperations.CheckAccessDate()
                    Else
                        MessageBox.Show(Messages.Text_Message(33), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
            End If

        Catch ex As Exception
            ' Any exception during lookup, confirmation or deletion is reported with message 34
            ' plus the exception text, and the handler does not rethrow it.
            MessageBox.Show(Messages.Text_Message(34) & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            ' The Finally block restores the cursor on every path: cancelled, failed or
            ' successful.
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Removes entries for the day in AppSettings.LastRunTime. This handler passes the full
    ''' timestamp, including the time of day, with mode 0. For example, 06:00 adds a fraction of
    ''' 0.25 to the OLE Automation day number.
    ''' </summary>
    Private Sub ExcludeDayOff(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        If MessageBox.Show(Messages.Text_Message(458) & Format(AppSettings.LastRunTime, Messages.Text_Message(221)) & Messages.Text_Message(27), AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            EntryOperations.DeleteEntries(AppSettings.LastRunTime.ToOADate, 0)
        End If
    End Sub
    ''' <summary>
    ''' Same confirmation flow, but the timestamp is cut to midnight with .Date before conversion,
    ''' and mode 1 is passed instead of 0.
    ''' </summary>
    Private Sub ExcludeDayOn(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        If MessageBox.Show(Messages.Text_Message(457) & Format(AppSettings.LastRunTime, Messages.Text_Message(221)) & Messages.Text_Message(459), AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            EntryOperations.DeleteEntries(AppSettings.LastRunTime.Date.ToOADate, 1)
        End If

    End Sub
    ''' <summary>
    ''' Opens a new entry form. The form is shown before its fields are filled, so the date and
    ''' focus are set on a visible window.
    ''' </summary>
    Private Sub OpenDayEditor(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolbarButton1.Click
        Dim f As New EntryForm
        f.Show()
        f.RecordLabel.Visible = False
        ' Comparing a DateTime with Nothing tests for DateTime.MinValue, the value the view
        ' switches store.
        If Me.SavedDate = Nothing Then
            f.DateField.Date = AppSettings.LastRunTime.Date
        Else
            f.DateField.Date = Me.SavedDate.Date
        End If
        f.StartTimePicker.Focus()
    End Sub
    ''' <summary>
    ''' Builds a date string from message fragments 462 and 463 around the month and year of
    ''' LastRunTime, then parses it with CDate. The result therefore depends on those texts and the
    ''' current culture, and a string that does not parse raises an exception here, because this
    ''' handler has no Try.
    ''' </summary>
    Private Sub ExcludeMonth(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        If MessageBox.Show(Messages.Text_Message(460) & Format(AppSettings.LastRunTime, Messages.Text_Message(461)) & Messages.Text_Message(459), AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            EntryOperations.DeleteEntries(CDate(Messages.Text_Message(462) + CStr(Month(AppSettings.LastRunTime)) + Messages.Text_Message(463) + CStr(Year(AppSettings.LastRunTime))).ToOADate, 1)
        End If

    End Sub
    ''' <summary>
    ''' Like ExcludeMonth, but only the year is joined with fragment 466 before CDate parses it. The
    ''' resulting date is passed with mode 1.
    ''' </summary>
    Private Sub ExcludeYear(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        If MessageBox.Show(Messages.Text_Message(464) & Format(AppSettings.LastRunTime, Messages.Text_Message(465)) & Messages.Text_Message(459), AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            EntryOperations.DeleteEntries(CDate(Messages.Text_Message(466) & CStr(Year(AppSettings.LastRunTime))).ToOADate, 1)
        End If

    End Sub
    ''' <summary>
    ''' Deletes every grid row whose checkbox in column 0 is set. The first pass only checks that at
    ''' least one box is ticked; row 0 is skipped because it is not a data row.
    ''' </summary>
    Private Sub DeleteCheckedRows(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Dim grid As C1.Win.C1FlexGrid.C1FlexGrid = Me.Grid
        Dim anyChecked As Boolean = False
        For Each Row1 As C1.Win.C1FlexGrid.Row In grid.Rows
            If Row1.Index > 0 AndAlso CBool(grid(Row1.Index, 0)) Then
                anyChecked = True
                Exit For
            End If
        Next
        If Not anyChecked Then
            MessageBox.Show(Messages.Text_Message(467), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        ' The dialog offers Yes, No and Cancel, and only Yes continues. No and Cancel both leave
        ' without deleting anything.
        If MessageBox.Show(Messages.Text_Message(470), AppSettings.ErrorCaption, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information) <> DialogResult.Yes Then
            Return
        End If

        Try
            Me.Cursor = Cursors.WaitCursor
            Dim storedRedraw As Boolean = Me.Grid.Redraw
            For Each Row As C1.Win.C1FlexGrid.Row In grid.Rows
                ' AndAlso short-circuits, so DeleteConciliation runs only for checked data rows.
                ' Its filter is "[ConciliationId]=" followed by the id from column 6. A result
                ' other than 1 shows message 469, and the loop then moves on to the next row.
                If Row.Index > 0 AndAlso CBool(grid(Row.Index, 0)) AndAlso DataAccess.DataAccess.DeleteConciliation("[ConciliationId]=" & CStr(CLng(Me.Grid(Row.Index, 6))) & String.Empty, QueryMode.Appointments, String.Empty) <> 1 Then
                    MessageBox.Show(Messages.Text_Message(469), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Next
            ' The reload and rescheduling run once after the loop, even when some rows failed to
            ' delete.
            ReloadGrid()
            grid.Redraw = storedRedraw
            Call ScheduleDatabase.ScheduleReminders()
            Call EntryOperations.CheckAccessDate()
        Catch ex As Exception
            MessageBox.Show(Messages.Text_Message(34) & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = Cursors.Default
        End Try
        grid = Nothing
    End Sub
    ''' <summary>
    ''' Opens the current item for editing. It uses the hovered grid row in grid mode or the
    ''' selected day-view appointment in day view. A negative appointment index or row 0 does
    ''' nothing.
    ''' </summary>
    Private Sub OpenCurrentItem(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolbarButton2.Click
        If Me.ViewMode = 0 Then
            If Me.HoveredRow > 0 Then
                Call EntryOperations.LoadEntryIntoForm(CLng(Me.Grid(Me.HoveredRow, 6)), 0)
            End If
        ElseIf Me.ViewMode = enumVista.enuVDia Then
            If Me.GetDayView.SelectedAppointment >= 0 Then
                Call EntryOperations.LoadEntryIntoForm(CLng(Me.GetDayView.Appointments(Me.GetDayView.SelectedAppointment).Data), 0)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Shows the shared default instance of frmFrameZoomModal, after setting cadena_ser to message
    ''' 477. TopMost is set after Show, so the window stays in front of this form.
    ''' </summary>
    Private Sub ShowHelpPanel(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SplitButton1.ButtonClick
        My.Forms.frmFrameZoomModal.cadena_ser = Messages.Text_Message(477)
        My.Forms.frmFrameZoomModal.Show()
        My.Forms.frmFrameZoomModal.TopMost = True
    End Sub
    ''' <summary>
    ''' Prints according to the active view. In grid mode the grid's own PrintDocument is set to
    ''' landscape with a left margin of 150 hundredths of an inch (1.5 inches). It is then offered
    ''' in the print dialog, and the chosen printer is copied back into the page settings.
    ''' </summary>
    Private Sub PrintCurrentView(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolbarButton4.Click
        Try
            Dim ppd As System.Drawing.Printing.PrintDocument
            If Me.ViewMode = 0 Then
                ppd = Me.Grid.PrintParameters.PrintDocument
                Dim pageSettings As System.Drawing.Printing.PageSettings = ppd.DefaultPageSettings
                pageSettings.Landscape = True
                pageSettings.Margins.Left = 150

                Me.GetPrintDialog.Reset()
                Me.GetPrintDialog.Document = ppd

                Me.GetPrintDialog.AllowSomePages = True
                If Me.GetPrintDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Me.Cursor = Cursors.WaitCursor
                    pageSettings.PrinterSettings = Me.GetPrintDialog.PrinterSettings

                    ' Customize header and footer fonts if required
                    Me.Grid.PrintParameters.HeaderFont = New System.Drawing.Font("Tahoma", 12, System.Drawing.FontStyle.Regular)
                    Me.Grid.PrintParameters.FooterFont = New System.Drawing.Font("Tahoma", 8, System.Drawing.FontStyle.Italic)
                    ' The header is the current date formatted with message 221, and the footer is
                    ' empty. Because the ShowPrintDialog flag is included, the grid shows its own
                    ' dialog as well. The Return still passes through Finally, which resets the
                    ' cursor.
                    Me.Grid.PrintGrid("", C1.Win.C1FlexGrid.PrintGridFlags.FitToPageWidth Or C1.Win.C1FlexGrid.PrintGridFlags.ShowPrintDialog, "" & Format(Date.Now(), Messages.Text_Message(221)), "")
                    Return
                End If
                ' When the grid print dialog is cancelled, control leaves this branch and reaches
                ' the frmPrint dialog below.
                pageSettings = Nothing

            ElseIf Me.ViewMode = enumVista.enuVMes Or Me.ViewMode = enumVista.enuVSemana Then

                ' For month and week views, the print range is copied from the calendar's current
                ' visible range. Two panels of frmPrint are then disabled before that form opens.
                Me.GetCalendar.PrintDateStart = Me.GetCalendar.DateStart
                Me.GetCalendar.PrintDateEnd = Me.GetCalendar.DateEnd

                My.Forms.frmPrint.dbiPanel5.Enabled = False
                My.Forms.frmPrint.dbiPanel4.Enabled = False
            End If

            ' Day view comes straight here, without the range copy or the panel changes.
            My.Forms.frmPrint.ShowDialog()

        Catch ex As Exception
            MessageBox.Show(Messages.Text_Message(34) & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Opens the same new-entry form as the toolbar button, with the same date fallback.
    ''' </summary>
    Private Sub EditDayFromMenu(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        Call Me.OpenDayEditor(sender, e)
    End Sub
    ''' <summary>
    ''' Grid-only version of OpenCurrentItem. It opens the hovered row's entry using the id in
    ''' column 6, and row 0 is ignored.
    ''' </summary>
    Private Sub OpenSelectedRow(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        If Me.HoveredRow > 0 Then
            Call EntryOperations.LoadEntryIntoForm(CLng(Me.Grid(Me.HoveredRow, 6)), 0)
        End If
    End Sub
    ''' <summary>
    ''' Does the same as ShowHelpPanel: same form, same message 477 and the same TopMost step.
    ''' </summary>
    Private Sub ShowNotesPanel(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolbarButton3.Click
        My.Forms.frmFrameZoomModal.cadena_ser = Messages.Text_Message(477)
        My.Forms.frmFrameZoomModal.Show()
        My.Forms.frmFrameZoomModal.TopMost = True
    End Sub
    Private Sub DeleteSelectedFromEvent(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        Call Me.DeleteSelectedItem(sender, e)
    End Sub
    Private Sub DeleteCheckedFromEvent(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        Call Me.DeleteCheckedRows(sender, e)
    End Sub
    ''' <summary>
    ''' This handler and ShowSearchPanel both show the shared frmSearch instance, so opening it
    ''' twice reuses one window.
    ''' </summary>
    Private Sub ShowReportPanel(ByVal sender As Object, ByVal e As EventArgs) Handles SearchItem.Click
        My.Forms.frmSearch.Show()
    End Sub
    Private Sub ShowSearchPanel(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem12.Click
        My.Forms.frmSearch.Show()
    End Sub
    ''' <summary>
    ''' Switches to month view and persists "2" as the stored view value. The button for the active
    ''' view is disabled and the others are enabled. Grid-only actions are disabled, including the
    ''' open button, the drop-down and the check-all button.
    ''' </summary>
    Private Sub SwitchToMonthView(sender As Object, e As EventArgs) Handles ToolbarButton6.Click
        With Me.GetCalendar
            Me.ViewMode = enumVista.enuVMes
            SaveSetting(Messages.Text_Message(472), Messages.Text_Message(478), Messages.Text_Message(480), "2")
            Me.SavedDate = Nothing
            Me.GetCalendar.ViewType = enumViewType.Month
            ' Month view loads with argument 60 and week view with 25. DeleteSelectedAppointment
            ' and RefreshOnInterval reload with the same numbers, so a change must be made in all
            ' three places.
            Me.LoadCalendarRange(60)
            Me.Grid.Visible = False
            Me.GetDayView.Visible = False
            .Visible = True
            Me.ToolbarButton5.Enabled = True
            Me.GetToolbarButton10.Enabled = True
            Me.ToolbarButton6.Enabled = False
            Me.GetToolbarButton7.Enabled = True
            Me.ToolbarButton2.Enabled = False
            Me.GetDropDownButton1.Enabled = False
            Me.GetToolbarButton9.Enabled = False

        End With

    End Sub
    ''' <summary>
    ''' Switches to the grid and persists "0". Every grid action is re-enabled, and the
    ''' ToolbarButton5 button is disabled because it is the active view. Menu item 6 (delete
    ''' checked) is made visible again before the grid is reloaded.
    ''' </summary>
    Private Sub SwitchToGridView(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolbarButton5.Click
        Me.ViewMode = 0
        SaveSetting(Messages.Text_Message(472), Messages.Text_Message(478), Messages.Text_Message(480), "0")
        SavedDate = Nothing
        Grid.Visible = True
        GetDayView.Visible = False
        Me.GetCalendar.Visible = False

        Me.ToolbarButton5.Enabled = False
        Me.GetToolbarButton10.Enabled = True
        Me.ToolbarButton6.Enabled = True
        Me.GetToolbarButton7.Enabled = True
        Me.ToolbarButton2.Enabled = True
        Me.GetDropDownButton1.Enabled = True
        Me.GetToolbarButton9.Enabled = True
        Me.GetMenuItem6.Visible = True
        Call ReloadGrid()

    End Sub
    ''' <summary>
    ''' Switches to week view and persists "3". Unlike the month switch, it leaves the state of
    ''' ToolbarButton9 unchanged.
    ''' </summary>
    Private Sub SwitchToWeekView(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolbarButton7.Click
        With Me.GetCalendar
            Me.ViewMode = enumVista.enuVSemana
            SaveSetting(Messages.Text_Message(472), Messages.Text_Message(478), Messages.Text_Message(480), "3")
            SavedDate = Nothing
            Me.ToolbarButton5.Enabled = True
            Me.GetToolbarButton10.Enabled = True
            Me.ToolbarButton6.Enabled = True
            Me.GetToolbarButton7.Enabled = False
            Me.ToolbarButton2.Enabled = False
            Me.GetDropDownButton1.Enabled = False
            Me.GetCalendar.ViewType = enumViewType.Week
            Me.LoadCalendarRange(25)
            Me.Grid.Visible = False
            Me.GetDayView.Visible = False
            .Visible = True
        End With
    End Sub

    ''' <summary>
    ''' On hover, both tooltips are cleared first so they never overlap. The appointment text
    ''' becomes the title, and its start time (format from message 425) becomes the body. Turning
    ''' the timer off and on again restarts its interval, and any error is silently ignored.
    ''' </summary>
    Private Sub ShowAppointmentTooltip(ByVal sender As Object, ByVal e As Dbi.WinControl.Calendar.AppointmentItemEventArgs) Handles Calendar.AppointmentItemMouseEnter
        Try
            Me.GetTimer1.Enabled = False
            Me.GetToolTip1.RemoveAll()
            Me.GetToolTip1.Hide(Me.GetCalendar)
            Me.ToolTip2.RemoveAll()
            Me.ToolTip2.Hide(Me.GetCalendar)
            Me.GetToolTip1.ToolTipTitle = e.AppointmentItem.Text
            Dim msg As String
            msg = e.AppointmentItem.Start.ToString(Messages.Text_Message(425))
            Me.GetToolTip1.Show(msg, Me.GetCalendar)
            Me.GetTimer1.Enabled = True
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' A double-click opens the appointment's entry in mode 0, using the id stored in its Data.
    ''' </summary>
    Private Sub MarkAppointmentDeleting(ByVal sender As Object, ByVal e As Dbi.WinControl.Calendar.AppointmentItemEventArgs) Handles Calendar.AppointmentItemDoubleClick
        Me.SkipLoad = True
        EntryOperations.LoadEntryIntoForm(CLng(e.AppointmentItem.Data), 0)
    End Sub
    ''' <summary>
    ''' Lists every calendar appointment that touches the clicked date in a tooltip. An appointment
    ''' that starts and ends on that day is formatted with message 483. One that starts there and
    ''' ends later, ends there after starting earlier, or spans the whole day is formatted with 485.
    ''' </summary>
    Private Sub ShowDayTooltip(ByVal sender As Object, ByVal e As Dbi.WinControl.Calendar.ArrowIndicatorClickEventArgs) Handles Calendar.ArrowIndicatorClick
        Dim msg2 As String = String.Empty
        Dim ai As Dbi.PIM.dbiAppointmentItem
        Dim CheckHours As Boolean
        Dim CheckHoursInit As Boolean
        Dim firstapp As Boolean = False
        Me.GetTimer1.Enabled = False

        Try
            Me.GetToolTip1.RemoveAll()
            Me.GetToolTip1.Hide(Me.GetCalendar)
            Me.ToolTip2.RemoveAll()
            Me.ToolTip2.Hide(Me.GetCalendar)
            Dim dt As DateTime
            For Each ai In Me.GetCalendar.Appointments
                dt = ai.Start
                CheckHoursInit = False
                CheckHours = False

                ' Example: for a click on 10 March, an appointment from 9 March 22:00 to 11 March
                ' 02:00 fails the start and end tests. It then matches the spanning test, so it is
                ' listed with format 485.
                If dt.Date = e.Date Then
                    CheckHoursInit = True
                    dt = ai.End
                    If dt.Date = e.Date Then
                        CheckHours = True
                    Else
                        CheckHours = False
                    End If
                Else
                    dt = ai.End
                    If dt.Date = e.Date Then
                        CheckHoursInit = True
                        CheckHours = False
                    Else
                        dt = ai.Start
                        If dt.Date < e.Date And ai.End.Date > e.Date Then
                            CheckHoursInit = True
                            CheckHours = False
                        End If
                    End If
                End If

                If CheckHoursInit Then
                    ' firstapp puts a line break before every entry except the first, so the text
                    ' never starts with a blank line.
                    If firstapp Then
                        msg2 += ControlChars.CrLf
                    Else
                        firstapp = True
                    End If
                    If CheckHours Then
                        msg2 += Messages.Text_Message(482) + ai.Start.ToString(Messages.Text_Message(483))

                    Else
                        msg2 += Messages.Text_Message(482) + ai.Start.ToString(Messages.Text_Message(485))
                    End If
                    msg2 += Messages.Text_Message(486) + ai.Text
                End If

            Next

            ' The title is message 487 followed by the clicked date in long format. The timer
            ' restart mirrors the hover tooltip.
            Me.ToolTip2.ToolTipTitle = Messages.Text_Message(487) + e.Date.ToLongDateString()
            Me.ToolTip2.Show(msg2, Me.GetCalendar)
            Me.GetTimer1.Enabled = True

        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Unlike OpenDayEditor, this uses SavedDate with no fallback, so the date comes from the last
    ''' calendar mouse-down.
    ''' </summary>
    Private Sub OpenNewAppointment(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        Dim f As New EntryForm
        f.Show()
        f.RecordLabel.Visible = False

        f.DateField.Date = Me.SavedDate
        f.StartTimePicker.Focus()    'selecciona el control

    End Sub
    ''' <summary>
    ''' Records the appointment index and date under the pointer for the context-menu handlers. This
    ''' happens for any button; a right-click also enables the two menu entries keyed by messages
    ''' 530 and 529 only when an appointment was hit.
    ''' </summary>
    Private Sub HandleCalendarMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Calendar.MouseDown
        Try
            Dim calendar As Dbi.WinControl.Calendar.dbiCalendar = Me.GetCalendar
            Me._selectedAppointmentIndex = calendar.AppointmentAt(e.X, e.Y)
            ' Only the date part is kept, so SavedDate is always midnight of the pressed cell.
            Me.SavedDate = calendar.DateAt(e.X, e.Y).Date

            If Me.SavedDate = Nothing Then  'si es una hora o fecha inválida..
                Return
            End If

            If e.Button = MouseButtons.Right Then
                If Me._selectedAppointmentIndex >= 0 Then
                    Me.ContextMenu2.Items.Item(Messages.Text_Message(530)).Enabled = True
                    Me.ContextMenu2.Items.Item(Messages.Text_Message(529)).Enabled = True
                    ' The hit appointment's text is copied into AppSettings.CurrentUser.
                    AppSettings.CurrentUser = calendar.Appointments(Me._selectedAppointmentIndex).Text
                Else
                    Me.ContextMenu2.Items.Item(Messages.Text_Message(530)).Enabled = False
                    Me.ContextMenu2.Items.Item(Messages.Text_Message(529)).Enabled = False
                End If
            End If

            calendar = Nothing

        Catch ex As Exception
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub
    ''' <summary>
    ''' Opens the entry for the appointment index stored by the most recent mouse-down.
    ''' </summary>
    Private Sub OpenAppointmentData(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem16.Click
        EntryOperations.LoadEntryIntoForm(CLng(Me.GetCalendar.Appointments(Me._selectedAppointmentIndex).Data), 0)
    End Sub
    ''' <summary>
    ''' Deletes the appointment recorded at the last mouse-down after a confirmation. The filter is
    ''' message 479 followed by the appointment's id. On success, the active view is reloaded with
    ''' its own range argument before reminders are rescheduled.
    ''' </summary>
    Private Sub DeleteSelectedAppointment(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem17.Click
        Dim calendar As Dbi.WinControl.Calendar.dbiCalendar = Me.GetCalendar
        If Me._selectedAppointmentIndex >= 0 Then
            Dim msg As String = Messages.Text_Message(528) + calendar.Appointments(Me._selectedAppointmentIndex).Text + Messages.Text_Message(531) + Format(Me.SavedDate, Messages.Text_Message(221)) + ".?"
            If MessageBox.Show(msg, AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

                Try
                    Me.Cursor = Cursors.WaitCursor

                    If DataAccess.DataAccess.DeleteConciliation(Messages.Text_Message(479) + CStr(CLng(calendar.Appointments(Me._selectedAppointmentIndex).Data)) + String.Empty, QueryMode.Appointments, String.Empty) = 1 Then
                        If ViewMode = 0 Then
                            ReloadGrid()
                        ElseIf ViewMode = enumVista.enuVMes Then
                            Me.LoadCalendarRange(60)

                        Else
                            Me.LoadCalendarRange(25)
                        End If
                        ' Resetting the index stops later context actions from using an index that
                        ' belonged to the removed appointment.
                        Me._selectedAppointmentIndex = -1

                        Call ScheduleDatabase.ScheduleReminders()
                        Call EntryOperations.CheckAccessDate()
                    Else
                        MessageBox.Show(Messages.Text_Message(469), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If


                Catch ex As Exception
                    MessageBox.Show(Messages.Text_Message(34) & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Finally
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If
        calendar = Nothing
    End Sub
    ''' <summary>
    ''' Removes entries for the last pressed calendar date with mode 0. Because SavedDate holds only
    ''' a date, the value passed has no fractional time part.
    ''' </summary>
    Private Sub ExcludeSelectedDay(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        Dim msg As String = Messages.Text_Message(458) + Format(Me.SavedDate, Messages.Text_Message(221)) + Messages.Text_Message(27)

        If MessageBox.Show(msg, AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            EntryOperations.DeleteEntries(Me.SavedDate.ToOADate, 0)
        End If

    End Sub
    ''' <summary>
    ''' Check-all toggle: the state of row 1 decides the result for every row. Example: rows 1 to 3
    ''' set to True, False, True all become 0 because row 1 was checked. If row 1 is unchecked, all
    ''' become 1. A grid with only the header row is left alone.
    ''' </summary>
    Private Sub ToggleAllRows(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolbarButton9.Click
        Dim grid As C1.Win.C1FlexGrid.C1FlexGrid = Me.Grid
        If grid.Rows.Count > 1 Then

            If CBool(grid(1, 0)) Then
                For Each Row As C1.Win.C1FlexGrid.Row In grid.Rows
                    If Row.Index > 0 Then
                        grid(Row.Index, 0) = 0
                    End If
                Next
            Else
                For Each Row As C1.Win.C1FlexGrid.Row In grid.Rows
                    If Row.Index > 0 Then
                        grid(Row.Index, 0) = 1
                    End If
                Next
            End If
        End If
        grid = Nothing
    End Sub
    Private Sub ShowHelpTopic(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem9.Click
        'Muestra la ventana de ayuda
        System.Windows.Forms.Help.ShowHelp(Me, LinkApp.help_name, HelpNavigator.TopicId, "392")

    End Sub
    ''' <summary>
    ''' Called before entries are written or deleted elsewhere; those callers reload the view
    ''' themselves afterwards, so nothing more is read from them.
    ''' </summary>
    Public Sub PrepareRefresh()
    End Sub
    ''' <summary>
    ''' Polls a change marker, a Double returned by ConsultaUltimaConciliacion. The active view is
    ''' reloaded only when the marker is newer than LastRefreshed. LastRefreshed is updated before
    ''' the reload; day view has no case here, so the marker advances without a reload.
    ''' </summary>
    Private Sub RefreshOnInterval(ByVal sender As Object, ByVal e As EventArgs) Handles Timer2.Tick
        Try
            Dim retorno As Double = DataAccess.DataAccess.ConsultaUltimaConciliacion(Messages.Text_Message(347), QueryMode.Appointments)
            If retorno > LastRefreshed Then
                Me.LastRefreshed = retorno
                Select Case Me.ViewMode
                    Case 0
                        ReloadGrid()
                    Case enumVista.enuVMes
                        Me.LoadCalendarRange(60)
                    Case enumVista.enuVSemana
                        Me.LoadCalendarRange(25)
                End Select

            End If

        Catch
        End Try
    End Sub

End Class
