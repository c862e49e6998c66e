' Manages the schedule result grid and the calendar appointment menus on this form. The grid's
' MouseDown handler stores the clicked row in SelectedRow, and the menu, toolbar and double-click
' handlers then read that row's cells: column 0 is a check flag, 4 holds an optional image, 8 a
' date, 12 a user value, 13 the record id, and 14 and 15 the contact id and name. Changes go
' through DataAccess.RunQuery with a query string from ResourceStrings followed by the id. A
' result of 1 counts as success, after which the view is either patched in place or reloaded, and
' ScheduleDatabase.ValidateClock is called. ViewMode selects the view: 0 is the grid, 1 the day
' view, and 2 and 3 calendar views that reload with different arguments.
Imports C1.Win.C1FlexGrid

Partial Public NotInheritable Class CalendarForm
    Inherits System.Windows.Forms.Form

#Region "****************************************** CALENDARIO ****************************************************************************************"
    Private Sub DeleteSelectedAppointment2(ByVal sender As Object, ByVal e As System.EventArgs) Handles GetMenuItem10.Click
        Dim appointmentId As Long
        Try
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            ' The selected calendar appointment keeps its record id in Data.
            ' SelectedAppointmentIndex must point at a valid appointment, or the lookup throws and
            ' the catch block shows the error.
            With CalendarView().Appointments(SelectedAppointmentIndex)
                appointmentId = .Data
            End With

            ' Only a result of exactly 1 counts as success. Any other value, such as 0 or 2, shows
            ' the failure message and leaves the calendar and the selection unchanged.
            If DataAccess.DataAccess.RunQuery(ResourceStrings.GetString(-2071509275) & CStr(appointmentId) & "", QueryMode.NonQuery, "") = 1 Then
                'Delete o.k.
                If ViewMode = 2 Then
                    ' The reload argument depends on the view: 60 when ViewMode is 2 and 25 when
                    ' it is 3. In any other mode the calendar is not reloaded.
                    LoadAppointments(60)
                ElseIf ViewMode = 3 Then
                    LoadAppointments(25)
                End If
                ScheduleDatabase.ValidateClock()
                ' The index is reset after the reload because the old index may no longer match
                ' any appointment.
                SelectedAppointmentIndex = -1
            Else
                MessageBox.Show(ResourceStrings.GetString(-2071583988), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As System.Exception
            MessageBox.Show(ResourceStrings.GetString(-2071586603) & ex.Message & "", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try

    End Sub
    ''' <summary>
    ''' Does the same as DeleteSelectedAppointment2 but runs a different query prefix. That prefix
    ''' is the same one SetSelectedRowFlag uses for grid rows.
    ''' </summary>
    Private Sub CancelSelectedAppointment(ByVal sender As Object, ByVal e As System.EventArgs) Handles GetMenuItem11.Click
        Dim appointmentId As Long
        Try
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            With CalendarView().Appointments(SelectedAppointmentIndex)
                appointmentId = .Data
            End With

            If DataAccess.DataAccess.RunQuery(ResourceStrings.GetString(-2071509493) & CStr(appointmentId) & "", QueryMode.NonQuery, "") = 1 Then
                'Delete o.k.
                If ViewMode = 2 Then
                    LoadAppointments(60)
                ElseIf ViewMode = 3 Then
                    LoadAppointments(25)
                End If
                ScheduleDatabase.ValidateClock()
                SelectedAppointmentIndex = -1
            Else
                MessageBox.Show(ResourceStrings.GetString(-2071583988), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As System.Exception
            MessageBox.Show(ResourceStrings.GetString(-2071586603) & ex.Message & "", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try

    End Sub
    ''' <summary>
    ''' Switches back to the grid view (ViewMode 0), stores the view setting, and shows the grid
    ''' while hiding the day and calendar views.
    ''' </summary>
    Private Sub ReturnToHomeView(ByVal sender As Object, ByVal e As System.EventArgs) Handles GetToolButton1.Click
        Try
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            ViewMode = 0

            Call SaveSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071587930), ResourceStrings.GetString(-2071507045), ResourceStrings.GetString(-2071588045))

            ' CDate(Nothing) gives the default Date value, so no edit date is kept after leaving
            ' the calendar views.
            EditDate = CDate(Nothing)

            GetResultGrid().Visible = True
            DayViewPanel().Visible = False
            CalendarView().Visible = False

            ' Button 1 is the action that leads here, so it is disabled while the grid is showing.
            ' The other navigation buttons are enabled.
            GetToolButton1().Enabled = False
            GetToolButton2().Enabled = True
            GetToolButton3().Enabled = True
            GetToolButton4().Enabled = True
            ContactButton().Enabled = True
            ViewDropDownButton().Enabled = True

            LoadScheduleGrid()

            ' This block runs only if ViewMode is still 0 after LoadScheduleGrid returns. It hides
            ' the calendar delete entries and separators and shows the checked-rows item.
            If ViewMode = 0 Then
                GetToolButton6().Enabled = True
                GetToolButton7().Enabled = True

                DeleteOnProgramDayMenuItem().Visible = False
                DeleteFromProgramDayMenuItem().Visible = False
                DeleteFromProgramMonthMenuItem().Visible = False
                DeleteFromProgramYearMenuItem().Visible = False
                ZoomSeparator().Visible = False
                ToolsSeparator().Visible = False
                GetMenuItem23().Visible = True
            End If

        Catch ex As System.Exception
            MessageBox.Show(ResourceStrings.GetString(-2071586603) & ex.Message & "", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try
    End Sub
#End Region

#Region "****************************************** MASCHERA ****************************************************************************************"
    ''' <summary>
    ''' Only column 0, the check flag, can be edited. Any edit in column 1 or above is cancelled,
    ''' which keeps the data columns read-only.
    ''' </summary>
    Private Sub CancelColumnEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles GetResultGrid.BeforeEdit

        If e.Col > 0 Then
            e.Cancel = True
        End If

    End Sub
    ''' <summary>
    ''' Opens the record whose id is in column 13 of SelectedRow, the row saved by the last
    ''' MouseDown. Unlike OpenSelectedRecord, it does not check that SelectedRow is above 0.
    ''' </summary>
    Private Sub LoadSelectedRow(ByVal sender As Object, ByVal e As System.EventArgs) Handles GetResultGrid.DoubleClick
        Try
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            'Modifica scadenza

            ScheduleDatabase.LoadRecordForm(GetResultGrid().Item(SelectedRow, 13), 0)

        Catch ex As System.Exception
            MessageBox.Show(ResourceStrings.GetString(-2071586603) & ex.Message & "", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try

    End Sub
    Private Sub ShowGridContextMenu(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GetResultGrid.MouseDown
        ' The hit test runs on every mouse button, so a left click also moves the grid's current
        ' row to the row under the pointer. Clicking the header gives row 0, and empty space gives
        ' a negative row.
        Dim hitInfo As HitTestInfo = GetResultGrid().HitTest(e.X, e.Y)

        Try
            SelectedRow = hitInfo.Row
            GetResultGrid().Row = SelectedRow

            If e.Button = MouseButtons.Right Then
                If SelectedRow > 0 Then
                    ' On a data row, the first and third menu items are always enabled. The second
                    ' (contact) item depends on column 14.
                    GetContextMenu2().Items(ResourceStrings.GetString(-2071496350)).Enabled = True
                    ' Column 14 holds the contact id, and the contact item is enabled only when it
                    ' is positive. An empty or non-numeric cell disables the contact item.
                    If IsNumeric(GetResultGrid().Item(SelectedRow, 14)) AndAlso CDbl(GetResultGrid().Item(SelectedRow, 14)) > 0 Then
                        GetContextMenu2().Items(ResourceStrings.GetString(-2071496336)).Enabled = True
                    Else
                        GetContextMenu2().Items(ResourceStrings.GetString(-2071496336)).Enabled = False
                    End If
                    GetContextMenu2().Items(ResourceStrings.GetString(-2071496565)).Enabled = True
                    ' The row's column 12 value becomes AppSettings.CurrentUser, a shared setting
                    ' that other code can read after this right-click.
                    AppSettings.CurrentUser = GetResultGrid().Item(SelectedRow, 12)
                Else
                    ' Row 0 or below means a header or empty area, so all three row actions are
                    ' disabled.
                    GetContextMenu2().Items(ResourceStrings.GetString(-2071496350)).Enabled = False
                    GetContextMenu2().Items(ResourceStrings.GetString(-2071496336)).Enabled = False
                    GetContextMenu2().Items(ResourceStrings.GetString(-2071496565)).Enabled = False
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Opens a new booking form. If the selected row's column 8 holds a date, that date (with no
    ''' time part) is copied into the form and focus goes to the time box. Otherwise focus goes to
    ''' the date box.
    ''' </summary>
    Private Sub OpenDateEditor2(ByVal sender As Object, ByVal e As System.EventArgs) Handles GetMenuItem12.Click
        Dim bookingForm As New BookingForm
        Dim startDate As Date

        Try
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            bookingForm.Show()

            If IsDate(GetResultGrid().Item(SelectedRow, 8)) Then

                ' ToOADate of the date part passes the day as a number with the time part as 0.
                ' For example, a cell holding 14:30 on some day becomes midnight of that day.
                startDate = ScheduleHelpers.BuildDateTimeFromParts(CDate(GetResultGrid().Item(SelectedRow, 8)).Date.ToOADate, 0)

                bookingForm.GetDateBox().Value = startDate.Date
                bookingForm.GetTimeBox().Focus()

            Else
                bookingForm.GetDateBox().Focus()
            End If

            ' The form is marked clean after it is filled in, so the preset date does not count as
            ' an unsaved user change.
            bookingForm.IsDirty = False

        Catch ex As System.Exception
            MessageBox.Show(ResourceStrings.GetString(-2071586603) & ex.Message & "", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try
    End Sub
    Private Sub OpenSelectedRecord(ByVal sender As Object, ByVal e As System.EventArgs) Handles GetMenuItem13.Click
        ' Nothing happens for the header row or when no row has been hit.
        If SelectedRow > 0 Then
            Try
                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

                'Modifica scadenza

                ScheduleDatabase.LoadRecordForm(GetResultGrid().Item(SelectedRow, 13), 0)

            Catch ex As System.Exception
                MessageBox.Show(ResourceStrings.GetString(-2071586603) & ex.Message & "", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                Me.Cursor = System.Windows.Forms.Cursors.Default
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Runs one query on the row's record id. If the row has no image in column 4, the row is
    ''' updated in place: columns 6 to 12 get one named style and the check flag in column 0 is
    ''' cleared. If the row has an image, the whole grid is reloaded.
    ''' </summary>
    Private Sub ClearSelectedRowStatus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem20.Click
        Try
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            Dim recordId As Long
            Dim col As Integer

            ' Column 13 holds the record id. The cell value is converted to Long on assignment, so
            ' an empty cell throws and the catch block shows the message.
            recordId = GetResultGrid().Item(SelectedRow, 13)

            If DataAccess.DataAccess.RunQuery(ResourceStrings.GetString(-2071509313) & CStr(recordId) & "", QueryMode.NonQuery, "") = 1 Then
                'Delete o.k.

                If IsNothing(GetResultGrid().GetCellImage(SelectedRow, 4)) Then
                    For col = 6 To 12
                        ' The style goes on the grid's current Row, which ShowGridContextMenu set
                        ' to SelectedRow. The two match as long as the current row has not been
                        ' moved some other way.
                        GetResultGrid().SetCellStyle(GetResultGrid().Row, col, GetResultGrid().Styles(ResourceStrings.GetString(-2071583310)))
                    Next
                    GetResultGrid().Item(SelectedRow, 0) = 0
                Else
                    LoadScheduleGrid()
                End If

                ScheduleDatabase.ValidateClock()

            Else
                MessageBox.Show(ResourceStrings.GetString(-2071583988), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As System.Exception
            MessageBox.Show(ResourceStrings.GetString(-2071586603) & ex.Message & "", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same query prefix as DeleteSelectedAppointment2, but on the grid row's id. It
    ''' patches the row with a different style and also clears column 0.
    ''' </summary>
    Private Sub ClearSelectedRowFlag(ByVal sender As Object, ByVal e As System.EventArgs) Handles GetMenuItem21.Click
        Try
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            Dim recordId As Long
            Dim col As Integer

            recordId = GetResultGrid().Item(SelectedRow, 13)

            If DataAccess.DataAccess.RunQuery(ResourceStrings.GetString(-2071509275) & CStr(recordId) & "", QueryMode.NonQuery, "") = 1 Then
                'Delete o.k.
                If IsNothing(GetResultGrid().GetCellImage(SelectedRow, 4)) Then
                    For col = 6 To 12
                        GetResultGrid().SetCellStyle(GetResultGrid().Row, col, GetResultGrid().Styles(ResourceStrings.GetString(-2071503347)))
                    Next
                    GetResultGrid().Item(SelectedRow, 0) = 0
                Else
                    LoadScheduleGrid()
                End If

                ScheduleDatabase.ValidateClock()

            Else
                MessageBox.Show(ResourceStrings.GetString(-2071583988), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As System.Exception
            MessageBox.Show(ResourceStrings.GetString(-2071586603) & ex.Message & "", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try

    End Sub
    ''' <summary>
    ''' Does the same as the two handlers above, but with a third query prefix and style. It sets
    ''' column 0 to 1 instead of 0, so the row shows as checked after the update.
    ''' </summary>
    Private Sub SetSelectedRowFlag(ByVal sender As Object, ByVal e As System.EventArgs) Handles GetMenuItem22.Click

        Try
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            Dim recordId As Long
            Dim col As Integer

            recordId = GetResultGrid().Item(SelectedRow, 13)

            If DataAccess.DataAccess.RunQuery(ResourceStrings.GetString(-2071509493) & CStr(recordId) & "", QueryMode.NonQuery, "") = 1 Then
                'Delete o.k.
                If IsNothing(GetResultGrid().GetCellImage(SelectedRow, 4)) Then
                    For col = 6 To 12
                        GetResultGrid().SetCellStyle(GetResultGrid().Row, col, GetResultGrid().Styles(ResourceStrings.GetString(-2071503109)))
                    Next
                    GetResultGrid().Item(SelectedRow, 0) = 1
                Else
                    LoadScheduleGrid()
                End If

                ScheduleDatabase.ValidateClock()

            Else
                MessageBox.Show(ResourceStrings.GetString(-2071583988), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As System.Exception
            MessageBox.Show(ResourceStrings.GetString(-2071586603) & ex.Message & "", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try

    End Sub
    ''' <summary>
    ''' Each wheel event moves the grid by exactly one row, whatever the size of Delta. A negative
    ''' Delta (wheel toward the user) increases TopRow, and a positive one decreases it.
    ''' </summary>
    Private Sub ScrollGridWithWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GetResultGrid.MouseWheel

        Dim grid As C1.Win.C1FlexGrid.C1FlexGrid = GetResultGrid()
        Dim delta As Integer = e.Delta

        If delta < 0 Then
            grid.TopRow += 1
        ElseIf delta > 0 Then
            grid.TopRow -= 1
        End If
        grid = Nothing

    End Sub
#End Region

#Region "******************* FILTRI *************************"

    Private Sub UpdateToolbarVisibility(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem25.DropDownOpening
        If ViewMode = 0 Then
            DeleteFromColumnDayMenuItem().Visible = False
            DeleteFromColumnMonthMenuItem().Visible = False
            DeleteFromColumnYearMenuItem().Visible = False
            CutSeparator().Visible = False
        Else
            DeleteFromColumnDayMenuItem().Visible = True
            DeleteFromColumnMonthMenuItem().Visible = True
            DeleteFromColumnYearMenuItem().Visible = True
            CutSeparator().Visible = True
        End If
    End Sub

#End Region

#Region "***********************************  MASCHERA DI MANUTENZIONE ******************************************************************************"

    ''' <summary>
    ''' Runs one query for every row whose column 0 flag is true. It then reloads the grid, checks
    ''' the clock and reschedules reminders, but only if at least one row is checked and the user
    ''' answers Yes.
    ''' </summary>
    Private Sub ProcessCheckedRows(ByVal sender As Object, ByVal e As System.EventArgs) Handles GetMenuItem18.Click

        Dim grid As C1.Win.C1FlexGrid.C1FlexGrid = GetResultGrid()
        Dim gridRow As C1.Win.C1FlexGrid.Row
        Dim checkedCount As Integer

        Try
            ' This first pass only detects whether any row is checked. It stops at the first one,
            ' so checkedCount ends as 0 or 1. A cell that CBool cannot convert ends the pass early
            ' through the empty catch.
            For Each checkedRow As C1.Win.C1FlexGrid.Row In grid.Rows
                If checkedRow.Index > 0 AndAlso CBool(grid.Item(checkedRow.Index, 0)) Then
                    checkedCount += 1
                    Exit For
                End If
            Next
        Catch ex As Exception
        End Try

        If checkedCount = 0 Then
            'se sono 0 vuol dire che non ne è selezionato nessuno
            'pertanto avviso e lascio uscire
            MessageBox.Show(ResourceStrings.GetString(-2071496551), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf MessageBox.Show(ResourceStrings.GetString(-2071496506), AppSettings.ErrorCaption, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information) = DialogResult.Yes Then
            Try
                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

                Dim rbRedraw As Boolean

                ' The grid's Redraw state is saved here and restored after the reload.
                rbRedraw = GetResultGrid().Redraw
                For Each gridRow In grid.Rows
                    If gridRow.Index > 0 AndAlso CBool(grid.Item(gridRow.Index, 0)) Then
                        ' A failed row shows a message but does not stop the loop, so the
                        ' remaining checked rows are still processed.
                        If DataAccess.DataAccess.RunQuery(ResourceStrings.GetString(-2071516787) & CStr(CLng(GetResultGrid().Item(gridRow.Index, 13))) & "", QueryMode.NonQuery, "") = 1 Then
                            'cancellazione o.k.
                        Else
                            MessageBox.Show(ResourceStrings.GetString(-2071583108), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    End If

                Next

                ' The grid is reloaded once after all queries rather than per row, so the loop
                ' never changes the Rows collection while it is iterating over it.
                LoadScheduleGrid()

                grid.Redraw = rbRedraw
                ScheduleDatabase.ValidateClock()
                ScheduleDatabase.ScheduleReminders()

            Catch ex As System.Exception
                MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)

            Finally
                Me.Cursor = System.Windows.Forms.Cursors.Default
            End Try
        End If

        grid = Nothing

    End Sub
    Private Sub DeleteSelectedEntryFromMenu(ByVal sender As Object, ByVal e As System.EventArgs) Handles GetMenuItem17.Click
        DeleteSelectedEntry(sender, e)
    End Sub

    Private Sub ShowSearchWindowFromButton(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchButton.Click
        ShowSearchWindow(sender, e)
    End Sub

    Private Sub ShowMainWindow(ByVal sender As Object, ByVal e As System.EventArgs) Handles GetToolButton6.Click
        My.Forms.MainForm.Show()

        ' TopMost is set only briefly, to bring the window to the front.
        My.Forms.MainForm.TopMost = True
        My.Forms.MainForm.TopMost = False
    End Sub
    ''' <summary>
    ''' Every appointment add in the day view is allowed. SuppressChange is set to True before the
    ''' add goes ahead.
    ''' </summary>
    Private Sub AllowAppointmentAdd(ByVal sender As Object, ByVal e As Dbi.WinControl.DayView.BeforeAppointmentAddEventArgs) Handles DayViewPanel.BeforeAppointmentAdd
        e.AllowAdd = True
        SuppressChange = True
    End Sub
    Private Sub ShowOptionsWindowFromSplitButton(ByVal sender As Object, ByVal e As System.EventArgs) Handles ViewSplitButton.ButtonClick
        ShowOptionsWindow(sender, e)
    End Sub

    ''' <summary>
    ''' Column widths are given in thousandths of the width left after the vertical scrollbar. The
    ''' shares add up to 1000, and column 9 and columns after 12 keep their current widths. For
    ''' example, a 517-pixel grid with a 17-pixel scrollbar gives a factor of 0.5: column 0 becomes
    ''' 18 (ToInt32 rounds 17.5 half to even), column 8 becomes 55, and column 12 becomes 225.
    ''' </summary>
    Private Sub ResizeGridColumns(ByVal sender As Object, ByVal e As System.EventArgs) Handles GetResultGrid.Resize
        Try
            Dim grid As C1.Win.C1FlexGrid.C1FlexGrid = GetResultGrid()
            Dim factor As Decimal
            ' Integer divided by Integer with / gives a Double, so the factor keeps its fraction
            ' before being stored as Decimal.
            factor = (grid.Width - System.Windows.Forms.SystemInformation.VerticalScrollBarWidth) / 1000
            grid.Cols(0).Width = System.Convert.ToInt32(35 * factor)
            grid.Cols(1).Width = System.Convert.ToInt32(35 * factor)
            grid.Cols(2).Width = System.Convert.ToInt32(35 * factor)
            grid.Cols(3).Width = System.Convert.ToInt32(35 * factor)
            grid.Cols(4).Width = System.Convert.ToInt32(40 * factor)
            grid.Cols(5).Width = System.Convert.ToInt32(40 * factor)
            grid.Cols(6).Width = System.Convert.ToInt32(40 * factor)
            grid.Cols(7).Width = System.Convert.ToInt32(40 * factor)
            grid.Cols(8).Width = System.Convert.ToInt32(110 * factor)
            grid.Cols(10).Width = System.Convert.ToInt32(70 * factor)
            grid.Cols(11).Width = System.Convert.ToInt32(70 * factor)
            grid.Cols(12).Width = System.Convert.ToInt32(450 * factor)
            grid = Nothing
        Catch
        End Try
    End Sub
    Private Sub HandleCheckedRowsClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GetMenuItem23.Click
        ProcessCheckedRows(sender, e)
    End Sub

    Private Sub OpenContactForm(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenContactFormButton.Click
        ' The contact form is created before the view mode is checked. In any mode other than 0 or
        ' 1, or in day view with no appointment selected, it is never shown.
        Dim contactForm As New MainForm3
        Dim contactName As String

        Try
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            '****** SCHEDA CONTATTO *********

            If ViewMode = 0 Then
                contactForm.Show()
                ' In grid view, columns 14 and 15 of SelectedRow go straight into LoadRecord as
                ' the contact id and name.
                contactForm.LoadRecord(GetResultGrid().Item(SelectedRow, 14), GetResultGrid().Item(SelectedRow, 15))

            ElseIf ViewMode = 1 Then
                ' SelectedAppointment is negative when nothing is selected, so only an actual
                ' selection goes on to the name lookup.
                If DayViewPanel().SelectedAppointment >= 0 Then
                    ' The contact's name is fetched as a single scalar value by appending the
                    ' appointment's ContactID to the query prefix. It is then passed to the form
                    ' with that id.
                    contactName = CStr(DataAccess.DataAccess.RunQuery(ResourceStrings.GetString(-2071496677) & DayViewPanel().Appointments(DayViewPanel().SelectedAppointment).ContactID & "", QueryMode.Scalar))
                    contactForm.Show()
                    contactForm.LoadRecord(DayViewPanel().Appointments(DayViewPanel().SelectedAppointment).ContactID, contactName)
                End If

            End If

        Catch ex As System.Exception
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' On a click on a data row, the contact button is enabled only when column 14 converts to a
    ''' positive Long. On the header or empty area, the button keeps its current state.
    ''' </summary>
    Private Sub UpdateAmountButton(ByVal sender As Object, ByVal e As System.EventArgs) Handles GetResultGrid.Click
        If SelectedRow > 0 Then
            If CLng(GetResultGrid().Item(SelectedRow, 14)) > 0 Then
                OpenContactFormButton().Enabled = True
            Else
                OpenContactFormButton().Enabled = False
            End If
        End If

    End Sub
    Private Sub OpenAppointmentContact(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Dim contactForm As New MainForm3
        Dim contactName As String
        Dim calendar As Dbi.WinControl.Calendar.dbiCalendar = CalendarView()

        Try
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            ' A ContactID of 0 means the appointment has no contact. In that case the contact form
            ' is created but never shown.
            If CLng(calendar.Appointments(SelectedAppointmentIndex).ContactID) <> 0 Then
                contactName = CStr(DataAccess.DataAccess.RunQuery(ResourceStrings.GetString(-2071496677) & calendar.Appointments(SelectedAppointmentIndex).ContactID & "", QueryMode.Scalar))
                contactForm.Show()
                contactForm.LoadRecord(calendar.Appointments(SelectedAppointmentIndex).ContactID, contactName)
            End If
        Catch ex As System.Exception
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try

        calendar = Nothing

    End Sub

#End Region


End Class
