' Runs the calendar form's menu commands that delete, add, reserve, cancel and clear bookings in
' the Date table of the second database. The add handlers first query for clashing rows by day
' number and minute range, closing each reader before the next query, and insert only when no
' clash is found; whole-day bookings span minutes 0 to 1439. After a successful change the
' handlers reload the panel (LoadCustomAreas or LoadAppointments) and call
' ScheduleDatabase.ValidateClock. Shared form state picks the day and time: ColumnIndex,
' ClickedDateTime and the SelectionStartMinute/SelectionEndMinute pair, which is reset to 0 after
' timed and slot bookings. Date choice and stop requests are passed back through flags on
' BookingForm.
Imports System.Data.OleDb

Partial Public NotInheritable Class CalendarForm
    Inherits Form

    '********************************************************************************************************************************
    '* CONTROLS ON BUTTONS AND MNU EVENTS
    '********************************************************************************************************************************
    Private Sub DeleteFromProgramMonth(ByVal sender As Object, ByVal e As EventArgs) Handles DeleteFromProgramMonthMenuItem.Click
        ' Only a Yes answer goes on to the delete; the prompt names the month and year of
        ' AppSettings.LastRunTime.
        If MessageBox.Show("Confirm the operation for the month of " & Format(AppSettings.LastRunTime, "MMMM yyyy") & "?", AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Try
                Cursor = Cursors.WaitCursor 'wait cursor
                With Me
                    ' The date is built from its parts, so it does not depend on the current
                    ' culture's order. For example, a LastRunTime in March of year Y gives 1 March Y.
                    .DeleteAppointment(New Date(Year(AppSettings.LastRunTime), Month(AppSettings.LastRunTime), 1).ToOADate, 1)
                End With
            Catch ex As Exception
                MessageBox.Show("An error occurred: " & ex.Message & vbNullString, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                ' The Finally block restores the default cursor whether the call succeeds or
                ' throws.
                Cursor = Cursors.Default 'default cursor
            End Try
        End If
    End Sub

    Private Sub DeleteFromProgramYear(ByVal sender As Object, ByVal e As EventArgs) Handles DeleteFromProgramYearMenuItem.Click
        If MessageBox.Show("Confirm the operation for the year " & Format(AppSettings.LastRunTime, "yyyy") & "?", AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Try
                Cursor = Cursors.WaitCursor 'wait cursor
                With Me
                    ' "1/1/Y" reads as 1 January whether the culture puts the day or the month
                    ' first, so parsing the text gives the same date as building it from parts.
                    .DeleteAppointment(CDate("1/1/" & Year(AppSettings.LastRunTime)).ToOADate, 1)
                End With
            Catch ex As Exception
                MessageBox.Show("An error occurred: " & ex.Message & vbNullString, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                Cursor = Cursors.Default 'default cursor
            End Try
        End If
    End Sub

    Private Sub DeleteAppointment(ByVal sender As Object, ByVal e As EventArgs) Handles DeleteAppointmentMenuItem.Click
        Dim cm As New OleDbCommand

        ' This is the first of two questions; answering No here leaves the table and the view
        ' untouched.
        If MessageBox.Show("Would you like to really delete all appointments?", AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

            ' Refresh repaints the panel at once, before the wait cursor and the delete begin.
            DayViewPanel.Refresh()

            Try
                Cursor = Cursors.WaitCursor 'wait cursor

                Dim StringaConnessione As String

                ' The connection opens the Jet file named by AppSettings.SecondDatabase directly
                ' instead of going through DataAccess.
                StringaConnessione = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & AppSettings.SecondDatabase & ";Persist Security Info=False"
                Dim cn As New OleDbConnection(StringaConnessione)

                cn.Open()
                cm.Connection = cn

                ' The second question picks the scope: Yes removes every row, and No keeps rows
                ' whose [Date.From] is before today.
                If MessageBox.Show("Do you also want to delete the past appointments?", AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    cm.CommandText = "DELETE * FROM Date"
                Else
                    ' Access Date() is today at midnight, so a row starting at any time today is
                    ' still deleted, while one from yesterday is kept.
                    cm.CommandText = "DELETE * FROM Date WHERE [Date.From]>=Date()"
                End If

                ' ExecuteNonQuery returns the number of deleted rows, and it is 0 when the table
                ' was already empty.
                Dim Result As Integer = cm.ExecuteNonQuery()

                ' A count of 0 shows no message at all.
                If Result > 0 Then
                    MessageBox.Show("Success on deleting " & CStr(Result) & " appointment/s.", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

                cn.Close()

            Catch ex As Exception
                MessageBox.Show("An error occurred: " & ex.Message & vbNullString, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                If cm.Connection IsNot Nothing Then cm.Connection.Close()
                Cursor = Cursors.Default 'default cursor
            End Try
            ' These steps run after the Try, so the selection is cleared and the view reloaded
            ' even when the delete failed.
            AppSettings.SelectedIndex = -1
            ' ViewMode picks the reload: 0 rebuilds the schedule grid, 1 loads appointments with
            ' no argument, and 2 and 3 pass 60 and 25.
            If ViewMode = 0 Then
                LoadScheduleGrid()
            ElseIf ViewMode = 1 Then
                LoadAppointments()
            ElseIf ViewMode = 2 Then
                LoadAppointments(60)
            ElseIf ViewMode = 3 Then
                LoadAppointments(25)
            End If

            ' The clock is validated and reminders rescheduled once the rows are gone.
            ScheduleDatabase.ValidateClock()
            ScheduleDatabase.ScheduleReminders()
        End If
    End Sub

    Private Sub OnDeleteAppointmentClick(ByVal sender As Object, ByVal e As EventArgs) Handles DeleteAppointmentSubmenuItem.Click
        ' The submenu item reuses the main handler, so both items ask the same two questions.
        DeleteAppointment(sender, e)
    End Sub

    Private Sub OpenSelectedAppointment(ByVal sender As Object, ByVal e As EventArgs) Handles OpenSelectedAppointmentMenuItem.Click
        Try
            Cursor = Cursors.WaitCursor 'wait cursor
            ' AppSettings.SelectedIndex picks the appointment, and its Data value goes to
            ' LoadRecordForm together with 0.
            ScheduleDatabase.LoadRecordForm(DayViewPanel.Appointments(AppSettings.SelectedIndex).Data, 0)
        Catch ex As Exception
            MessageBox.Show("An error occurred: " & ex.Message & vbNullString, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Cursor = Cursors.Default 'default cursor
        End Try
    End Sub

    Private Sub ChooseDate(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem24.Click
        ' The booking date is the panel's date, without its time, plus ColumnIndex days; for
        ' example, a panel date of Monday with ColumnIndex 2 gives Wednesday.
        My.Forms.BookingForm.BookingDate = DateAdd(DateInterval.Day, ColumnIndex, DayViewPanel.Date.Date)
        ' OK sets DateConfirmed to True and Cancel sets it to False, so an earlier confirmation is
        ' overwritten either way.
        If MessageBox.Show("Selected date: " & My.Forms.BookingForm.BookingDate & vbNullString, AppSettings.ErrorCaption, MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.OK Then
            My.Forms.BookingForm.DateConfirmed = True
        Else
            My.Forms.BookingForm.DateConfirmed = False
        End If
    End Sub

    Private Sub AddDayBooking(ByVal sender As Object, ByVal e As EventArgs) Handles AddDayBookingMenuItem.Click
        Dim Data As Double
        Dim reader As OleDbDataReader
        Dim rowsChanged As Integer
        With DayViewPanel
            Try
                Cursor = Cursors.WaitCursor 'wait cursor
                ' .Date removes the time, so Data is a whole OLE Automation day number, and its
                ' text in the SQL has no decimal separator.
                Data = DateAdd(DateInterval.Day, ColumnIndex, .Date).Date.ToOADate
                ' Format with '#' turns the stored date into a number with no decimals, so that it
                ' can be compared with the day number Data; any row starting on that day blocks a
                ' whole-day booking.
                reader = DataAccess.DataAccess.OpenReader("SELECT * FROM Date WHERE Val(Format([Date.From],'#'))=" & Data & vbNullString, QueryMode.SecondDatabase)
                If reader.HasRows Then
                    MessageBox.Show("The selected date or time is already taken by another appointment.", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    DataAccess.DataAccess.CloseReader(QueryMode.SecondDatabase)
                Else
                    DataAccess.DataAccess.CloseReader(QueryMode.SecondDatabase)
                    If MessageBox.Show("Add a booking for the whole day " & Date.FromOADate(Data).Date & "?", AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        ' This catches rows that start on an earlier day and end on or after this
                        ' one, and all-day rows that start on it.
                        reader = DataAccess.DataAccess.OpenReader("SELECT * FROM Date WHERE (Val(Format([Date.From],'#'))<" & Data & " AND Val(Format([Date.To],'#'))>=" & Data & ") OR (Val(Format([Date.From],'#'))=" & Data & " AND [AllDayEvent]=1)", QueryMode.SecondDatabase)
                        If reader.HasRows Then
                            MessageBox.Show("The selected date is covered by another booking.", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            DataAccess.DataAccess.CloseReader(QueryMode.SecondDatabase)
                        Else
                            DataAccess.DataAccess.CloseReader(QueryMode.SecondDatabase)
                            ' Rows with a null Subject that start and end on this day are removed
                            ' before the insert; ClearSelectedBooking produces such rows.
                            rowsChanged = DataAccess.DataAccess.ExecuteCommand("DELETE FROM Date WHERE [Subject] IS NULL AND Val(Format([Date.From],'#'))=" & Data & " AND Val(Format([Date.To],'#'))=" & Data & vbNullString, QueryMode.SecondDatabase, "")
                            ' 0 and 1439 are 00:00 and 23:59 (23 * 60 + 59), which is the whole
                            ' day in minutes.
                            rowsChanged = DataAccess.DataAccess.ExecuteCommand("INSERT INTO Date ([Date.From], [Date.To], [Az.FromTime], [Az.ToTime]) VALUES (" & Data & ", " & Data & ", 0, 1439)", QueryMode.SecondDatabase, "")
                            ' The panel and clock are refreshed only when exactly one row was
                            ' inserted.
                            If rowsChanged = 1 Then
                                LoadCustomAreas()
                                ScheduleDatabase.ValidateClock()
                            End If
                        End If
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show("An error occurred: " & ex.Message & vbNullString, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                Cursor = Cursors.Default 'default cursor
            End Try
        End With
    End Sub

    Private Sub AddTimedBooking(ByVal sender As Object, ByVal e As EventArgs) Handles AddTimedBookingMenuItem.Click
        Dim Data As Double
        Dim reader As OleDbDataReader
        Dim rowsChanged As Integer
        With DayViewPanel
            Try
                Cursor = Cursors.WaitCursor 'wait cursor
                Data = DateAdd(DateInterval.Day, ColumnIndex, .Date).Date.ToOADate
                ' With no dragged selection, both minutes are 0, and the booking defaults to 15
                ' minutes from the clicked time; for example, a click at 9:30 gives 570 to 585.
                If SelectionStartMinute = 0 And SelectionEndMinute = 0 Then
                    SelectionStartMinute = ClickedDateTime.Hour * 60 + ClickedDateTime.Minute
                    SelectionEndMinute = SelectionStartMinute + 15
                End If
                ' Ranges that only touch do not clash: against 570 to 585, a row from 540 to 570
                ' matches none of the four conditions, while a row from 575 to 585 matches the
                ' last one.
                reader = DataAccess.DataAccess.OpenReader("SELECT * FROM Date WHERE Val(Format([Date.From],'#'))=" & Data & " AND (([Az.FromTime]<=" & SelectionStartMinute & " AND [Az.ToTime]>" & SelectionStartMinute & ") OR ([Az.FromTime]<" & SelectionEndMinute & " AND [Az.ToTime]>" & SelectionEndMinute & ") OR ([Az.FromTime]<" & SelectionStartMinute & " AND [Az.ToTime]>" & SelectionEndMinute & ") OR ([Az.FromTime]>=" & SelectionStartMinute & " AND [Az.ToTime]<=" & SelectionEndMinute & "))", QueryMode.SecondDatabase)
                If reader.HasRows Then
                    MessageBox.Show("The selected date or time is already taken by another appointment.", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    DataAccess.DataAccess.CloseReader(QueryMode.SecondDatabase)
                Else
                    DataAccess.DataAccess.CloseReader(QueryMode.SecondDatabase)
                    ' A second check looks for reserved rows ([CalendarState]=1, set by
                    ' AddSlotBooking) on the same day that start or end strictly inside the
                    ' selection, or match it exactly.
                    reader = DataAccess.DataAccess.OpenReader("SELECT * FROM Date WHERE [CalendarState]=1 AND Val(Format([Date.From],'#'))=" & Data & " AND (([Az.FromTime]>" & SelectionStartMinute & " AND [Az.FromTime]<" & SelectionEndMinute & ") OR ([Az.ToTime]>" & SelectionStartMinute & " AND [Az.ToTime]<" & SelectionEndMinute & ") OR ([Az.FromTime]=" & SelectionStartMinute & " AND [Az.ToTime]=" & SelectionEndMinute & "))", QueryMode.SecondDatabase)
                    If reader.HasRows Then
                        MessageBox.Show("The selected time is reserved. Choose another time.", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        DataAccess.DataAccess.CloseReader(QueryMode.SecondDatabase)
                    Else
                        DataAccess.DataAccess.CloseReader(QueryMode.SecondDatabase)
                        ' The row takes the selected minutes as its start and end on the chosen
                        ' day.
                        rowsChanged = DataAccess.DataAccess.ExecuteCommand("INSERT INTO Date ([Date.From], [Date.To], [Az.FromTime], [Az.ToTime]) VALUES (" & Data & ", " & Data & ", " & SelectionStartMinute & ", " & SelectionEndMinute & ")", QueryMode.SecondDatabase, "")
                        If rowsChanged = 1 Then
                            LoadCustomAreas()
                            ScheduleDatabase.ValidateClock()
                        End If
                    End If
                End If
                ' The reset sits inside the Try, so if an exception occurs the selection minutes
                ' keep their values for the next click.
                SelectionStartMinute = 0
                SelectionEndMinute = 0
            Catch ex As Exception
                MessageBox.Show("An error occurred: " & ex.Message & vbNullString, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                Cursor = Cursors.Default 'default cursor
            End Try
        End With
    End Sub

    Private Sub AddSlotBooking(ByVal sender As Object, ByVal e As EventArgs) Handles AddSlotBookingMenuItem.Click
        Try
            Dim Minutes As Integer
            Dim Data As Double
            Dim rowsChanged As Integer
            Cursor = Cursors.WaitCursor 'wait cursor
            Data = DateAdd(DateInterval.Day, ColumnIndex, DayViewPanel.Date).Date.ToOADate
            ' The clicked time as minutes after midnight; for example, 10:05 gives 605.
            Minutes = ClickedDateTime.Hour * 60 + ClickedDateTime.Minute
            ' Every row on that day whose minutes cover the clicked minute is marked reserved; at
            ' 605, a row from 600 to 615 matches, but one from 590 to 605 does not because its end
            ' is exclusive.
            rowsChanged = DataAccess.DataAccess.ExecuteCommand("UPDATE Date SET [CalendarState]=1 WHERE Val(Format([Date.From],'#'))=" & Data & " AND [Az.FromTime]<=" & Minutes & " AND [Az.ToTime]>" & Minutes & vbNullString, QueryMode.SecondDatabase, "")
            ' Unlike the add handlers, a successful reservation reloads the custom areas but does
            ' not call ValidateClock.
            If rowsChanged > 0 Then
                LoadCustomAreas()
            Else
                MessageBox.Show("No appointment found at the selected time.", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            SelectionStartMinute = 0
            SelectionEndMinute = 0
        Catch ex As Exception
            MessageBox.Show("Error while saving the booking: " & ex.Message & vbNullString, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Cursor = Cursors.Default 'default cursor
        End Try
    End Sub

    Private Sub AddRangeBookings(ByVal sender As Object, ByVal e As EventArgs) Handles AddRangeBookingsMenuItem.Click
        Dim Data As Double
        Dim reader As OleDbDataReader
        Dim rowsChanged As Integer
        Dim TotRese As Boolean = False
        ' The loop runs only when the range dialog returns OK.
        If My.Forms.RangeBookingForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            DayViewPanel.Refresh()
            Try
                Cursor = Cursors.WaitCursor 'wait cursor
                ' Data is a Double stepping by 1, so each pass handles one OLE Automation day, and
                ' both RangeStartDate and RangeEndDate are included.
                For Data = RangeStartDate To RangeEndDate
                    ' A window of 0 to 1439 is handled as a whole-day booking.
                    If RangeStartMinute = 0 And RangeEndMinute = 1439 Then
                        reader = DataAccess.DataAccess.OpenReader("SELECT * FROM Date WHERE Val(Format([Date.From],'#'))=" & Data & vbNullString, QueryMode.SecondDatabase)
                        If reader.HasRows Then
                            ' A clash reports the date and then moves on to the next day; it does
                            ' not stop the range.
                            MessageBox.Show("Appointments already exist on the date " & Date.FromOADate(Data).Date & ".", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            DataAccess.DataAccess.CloseReader(QueryMode.SecondDatabase)
                        Else
                            DataAccess.DataAccess.CloseReader(QueryMode.SecondDatabase)
                            ' Days covered by a spanning or all-day row are skipped with no
                            ' message.
                            reader = DataAccess.DataAccess.OpenReader("SELECT * FROM Date WHERE (Val(Format([Date.From],'#'))<" & Data & " AND Val(Format([Date.To],'#'))>=" & Data & ") OR (Val(Format([Date.From],'#'))=" & Data & " AND [AllDayEvent]=1)", QueryMode.SecondDatabase)
                            If reader.HasRows Then
                                DataAccess.DataAccess.CloseReader(QueryMode.SecondDatabase)
                            Else
                                DataAccess.DataAccess.CloseReader(QueryMode.SecondDatabase)
                                rowsChanged = DataAccess.DataAccess.ExecuteCommand("DELETE FROM Date WHERE [Subject] IS NULL AND Val(Format([Date.From],'#'))=" & Data & " AND Val(Format([Date.To],'#'))=" & Data & vbNullString, QueryMode.SecondDatabase, "")
                                rowsChanged = DataAccess.DataAccess.ExecuteCommand("INSERT INTO Date ([Date.From], [Date.To], [Az.FromTime], [Az.ToTime]) VALUES (" & Data & ", " & Data & ", 0, 1439)", QueryMode.SecondDatabase, "")
                                If rowsChanged = 1 Then
                                    TotRese = True
                                End If
                            End If
                        End If
                    Else
                        ' A row clashes when it starts in [start, end), ends in (start, end], or
                        ' encloses the window.
                        ' For example, with a window of 540 to 600, a row from 570 to 630 clashes
                        ' and a row from 600 to 660 does not.
                        reader = DataAccess.DataAccess.OpenReader("SELECT * FROM Date WHERE Val(Format([Date.From],'#'))=" & Data & " AND (([Az.FromTime]>=" & RangeStartMinute & " AND [Az.FromTime]<" & RangeEndMinute & ") OR ([Az.ToTime]>" & RangeStartMinute & " AND [Az.ToTime]<=" & RangeEndMinute & ") OR ([Az.FromTime]<" & RangeStartMinute & " AND [Az.ToTime]>" & RangeEndMinute & "))", QueryMode.SecondDatabase)
                        If reader.HasRows Then
                            MessageBox.Show("Impossible to add a new event on the date " & Date.FromOADate(Data).Date & ".", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            DataAccess.DataAccess.CloseReader(QueryMode.SecondDatabase)
                        Else
                            DataAccess.DataAccess.CloseReader(QueryMode.SecondDatabase)
                            ' A timed window is also skipped silently when a non-all-day row from
                            ' an earlier day reaches this day and its minutes enclose the window
                            ' or end at the same minute after starting later.
                            reader = DataAccess.DataAccess.OpenReader("SELECT * FROM Date WHERE [AllDayEvent]=0 AND (Val(Format([Date.From],'#'))<" & Data & " AND Val(Format([Date.To],'#'))>=" & Data & ") AND (([Az.FromTime]<" & RangeStartMinute & " AND [Az.ToTime]>=" & RangeEndMinute & ") OR ([Az.FromTime]>" & RangeStartMinute & " AND [Az.ToTime]=" & RangeEndMinute & "))", QueryMode.SecondDatabase)
                            If reader.HasRows Then
                                DataAccess.DataAccess.CloseReader(QueryMode.SecondDatabase)
                            Else
                                DataAccess.DataAccess.CloseReader(QueryMode.SecondDatabase)
                                rowsChanged = DataAccess.DataAccess.ExecuteCommand("INSERT INTO Date ([Date.From], [Date.To], [Az.FromTime], [Az.ToTime]) VALUES (" & Data & ", " & Data & ", " & RangeStartMinute & ", " & RangeEndMinute & ")", QueryMode.SecondDatabase, "")
                                If rowsChanged = 1 Then
                                    TotRese = True
                                End If
                            End If
                        End If
                    End If
                Next
                ' The panel and clock are refreshed once, after the loop, if at least one day was
                ' inserted; an exception ends the loop and skips this refresh.
                If TotRese Then
                    LoadCustomAreas()
                    ScheduleDatabase.ValidateClock()
                End If

            Catch ex As Exception
                MessageBox.Show("An error occurred: " & ex.Message & vbNullString, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                Cursor = Cursors.Default 'default cursor
            End Try
        End If
    End Sub

    Private Sub DeleteSelectedBooking(ByVal sender As Object, ByVal e As EventArgs) Handles DeleteSelectedBookingMenuItem.Click
        Try
            Cursor = Cursors.WaitCursor 'wait cursor
            ' The selected appointment's Data holds the row Id used in the command.
            Dim Id As Long = DayViewPanel.Appointments(DayViewPanel.SelectedAppointment).Data
            ' Only exactly one affected row counts as success; any other count, such as 0 when the
            ' row is already gone, falls through to the message.
            If DataAccess.DataAccess.ExecuteCommand("DELETE FROM Date WHERE Id=" & Id & vbNullString, QueryMode.SecondDatabase, "") = 1 Then
                LoadAppointments()
                ScheduleDatabase.ValidateClock()
                DayViewPanel.SelectedAppointment = -1
                Return
            End If
            MessageBox.Show("This appointment could not be updated.", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("An error occurred: " & ex.Message & vbNullString, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Cursor = Cursors.Default 'default cursor
        End Try
    End Sub

    Private Sub CancelSelectedBooking(ByVal sender As Object, ByVal e As EventArgs) Handles CancelSelectedBookingMenuItem.Click
        Try
            Cursor = Cursors.WaitCursor 'wait cursor
            Dim Id As Long = DayViewPanel.Appointments(DayViewPanel.SelectedAppointment).Data
            ' [CalendarState]=2 marks the row cancelled and leaves the row itself in the table.
            If DataAccess.DataAccess.ExecuteCommand("UPDATE Date SET [CalendarState]=2 WHERE Id=" & Id & vbNullString, QueryMode.SecondDatabase, "") = 1 Then
                LoadAppointments()
                ScheduleDatabase.ValidateClock()
                DayViewPanel.SelectedAppointment = -1
                Return
            End If
            MessageBox.Show("This appointment could not be updated.", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("An error occurred: " & ex.Message & vbNullString, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Cursor = Cursors.Default 'default cursor
        End Try
    End Sub

    Private Sub ClearSelectedBooking(ByVal sender As Object, ByVal e As EventArgs) Handles ClearSelectedBookingMenuItem.Click
        Try
            Cursor = Cursors.WaitCursor 'wait cursor
            Dim Id As Long = DayViewPanel.Appointments(DayViewPanel.SelectedAppointment).Data
            ' Setting Subject to Null keeps the time slot but makes the row one that the
            ' null-Subject delete in AddDayBooking and AddRangeBookings can remove.
            If DataAccess.DataAccess.ExecuteCommand("UPDATE Date SET [Subject]=Null WHERE Id=" & Id & vbNullString, QueryMode.SecondDatabase, "") = 1 Then
                LoadAppointments()
                ScheduleDatabase.ValidateClock()
                DayViewPanel.SelectedAppointment = -1
                Return
            End If
            MessageBox.Show("This appointment could not be updated.", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("An error occurred: " & ex.Message & vbNullString, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Cursor = Cursors.Default 'default cursor
        End Try
    End Sub

    Private Sub ConfirmAppointmentSelection(ByVal sender As Object, ByVal e As EventArgs) Handles ConfirmAppointmentSelectionMenuItem.Click
        ' The guard tests AppSettings.InvalidIndex, while the question shows the text of
        ' DayViewPanel.SelectedAppointment; OK sets BookingStopped and clears DateConfirmed on
        ' BookingForm.
        If AppSettings.InvalidIndex = -1 Then
            MessageBox.Show("No appointment is selected.", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf MessageBox.Show("Do you really want to stop the booking of the selected appointment (" & DayViewPanel.Appointments(DayViewPanel.SelectedAppointment).Text & ")?", AppSettings.ErrorCaption, MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.OK Then
            My.Forms.BookingForm.DateConfirmed = False
            My.Forms.BookingForm.BookingStopped = True
        End If
    End Sub
End Class
