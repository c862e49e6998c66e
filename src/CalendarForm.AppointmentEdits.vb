' Saves appointment edits from the form's day view to the database, deletes appointments for a
' given day after asking the user which rows to remove, and loads shaded dead-zone areas into the
' day view. EditAppointment either inserts a copy of the selected appointment under a newly
' generated id or updates the row whose id is held in the appointment's Data field. Both save
' paths turn times into minutes after midnight and pass the notes as RTF, then re-run reminder
' scheduling and clock validation. DeleteAppointment and LoadCustomAreas each open their own OLE
' DB connection to the second database, while EditAppointment goes through the shared DataAccess
' object.
Imports System.Data.OleDb

Partial Public NotInheritable Class CalendarForm
    Inherits System.Windows.Forms.Form

#Region " Declarations "
#End Region

#Region " Methods "
    ' Save appointment
    Public Sub EditAppointment(ByVal appointmentIndex As Integer, ByVal mode As Integer)
        AppointmentChanged = False
        Dim dayView As Dbi.WinControl.DayView.dbiDayView = DayViewPanel()
        Dim startTime As Integer
        Dim dayValue As Double
        Dim endTime, flagValue, statusValue As Integer
        Dim appointmentId As Long
        Dim rtfText As String
        Dim tempDate, endDate, startDate As DateTime
        If mode = 1 Then
            ' Save as *new* appointment (used to duplicate selected appointment)
            Try
                Me.Cursor = Cursors.WaitCursor
                ' A fresh id is generated so the copy gets its own row instead of reusing the id
                ' stored in the original's Data field.
                appointmentId = ScheduleHelpers.GenerateUniqueNumber()
                ' An appointment flagged as all day is stored as an all-day entry, and its times are
                ' stored as -1 instead of minutes.
                If dayView.Appointments(appointmentIndex).AllDayEvent Then
                    tempDate = dayView.Appointments(appointmentIndex).Start
                    startDate = tempDate.Date
                    tempDate = dayView.Appointments(appointmentIndex).[End]
                    endDate = tempDate.Date
                    startTime = -1
                    endTime = -1
                Else
                    startDate = dayView.Appointments(appointmentIndex).Start
                    endDate = dayView.Appointments(appointmentIndex).[End]
                    ' Times become minutes after midnight, so 09:30 gives 570 and 17:00 gives
                    ' 1020.
                    startTime = (startDate.Hour * 60 + startDate.Minute)
                    endTime = (endDate.Hour * 60 + endDate.Minute)
                End If
                ' Assigning the plain appointment text to the notes box and then reading its Rtf
                ' property converts the text to RTF. That RTF is passed to ExecuteCommand as a
                ' separate argument, not joined into the command string.
                NotesBox().Text = dayView.Appointments(appointmentIndex).Text
                rtfText = NotesBox().Rtf
                tempDate = startDate.Date
                ' The OLE Automation date of the start day is the new row's first day field; the
                ' end day is written as the edit path below writes it.
                dayValue = tempDate.ToOADate()
                ' When this stored setting equals the value compared against, timed copies get
                ' status 0 and flag 1 and all-day copies get 100 and 0. For any other setting
                ' value, every copy gets 100 and 0.
                If GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071508983), ResourceStrings.GetString(-2071584749), ResourceStrings.GetString(-2071584733)) = ResourceStrings.GetString(-2071584733) Then
                    If startTime = -1 Then
                        statusValue = 100
                        flagValue = 0
                    Else
                        statusValue = 0
                        flagValue = 1
                    End If
                Else
                    statusValue = 100
                    flagValue = 0
                End If
                Dim databaseName As String
                ' The SeventhDatabase name goes into the insert only when this setting matches.
                ' Otherwise databaseName is Nothing, which VB string concatenation treats as an
                ' empty string.
                If GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071508983), ResourceStrings.GetString(-2071579521), ResourceStrings.GetString(-2071584726)) = ResourceStrings.GetString(-2071584733) Then
                    databaseName = AppSettings.SeventhDatabase
                Else
                    databaseName = Nothing
                End If
                Me.Cursor = Cursors.Arrow
                Dim connections As DatabaseConnections = DataAccess.DataAccess
                ' An all-day copy has an endTime of -1, so it takes the OA date of its end day. A
                ' timed copy ending at midnight, such as 22:00 to 00:00, has an endTime of 0, so
                ' it takes the start day. Any result other than 1 counts as failure.
                If connections.ExecuteCommand(ResourceStrings.GetString(-2071508963) & appointmentId & ResourceStrings.GetString(-2071579168) & dayValue & ResourceStrings.GetString(-2071579168) & IIf(endTime = 0, dayValue, endDate.Date.ToOADate()) & ResourceStrings.GetString(-2071579168) & startTime & ResourceStrings.GetString(-2071579168) & endTime & ResourceStrings.GetString(-2071508084) & statusValue & ResourceStrings.GetString(-2071579168) & flagValue & ResourceStrings.GetString(-2071579377) & databaseName & ResourceStrings.GetString(-2071590386), QueryMode.WithParameter, rtfText) <> 1 Then
                    Me.Cursor = Cursors.[Default]
                    Exit Sub ' Error
                End If
                Me.Cursor = Cursors.[Default]
                ' The appointments are reloaded so the new copy appears, and only then are
                ' reminders and the clock refreshed.
                LoadAppointments()
                ScheduleDatabase.ScheduleReminders()
                ScheduleDatabase.ValidateClock()
            Catch ex As Exception
                MessageBox.Show(ResourceStrings.GetString(-2071583805), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Finally
                Me.Cursor = Cursors.[Default]
            End Try
        Else
            ' Save changes to existing appointment
            Try
                Me.Cursor = Cursors.WaitCursor
                appointmentId = dayView.Appointments(appointmentIndex).Data ' use data field to store appointment's id
                startDate = dayView.Appointments(appointmentIndex).Start
                endDate = dayView.Appointments(appointmentIndex).[End]
                NotesBox().Text = dayView.Appointments(appointmentIndex).Text
                rtfText = NotesBox().Rtf
                tempDate = startDate.Date
                dayValue = tempDate.ToOADate()
                ' Here all-day entries also store -1 for both times, but startDate keeps its time
                ' of day. dayValue still comes from the date part alone.
                If dayView.Appointments(appointmentIndex).AllDayEvent Then
                    startTime = -1
                    endTime = -1
                    statusValue = 100
                    flagValue = 0
                Else
                    startTime = (startDate.Hour * 60 + startDate.Minute)
                    endTime = (endDate.Hour * 60 + endDate.Minute)
                End If
                Dim connections As DatabaseConnections = DataAccess.DataAccess
                ' An end at midnight (00:00 of the next day) keeps the start day as its end day.
                If connections.ExecuteCommand(ResourceStrings.GetString(-2071508053) & dayValue & ResourceStrings.GetString(-2071579290) & IIf(endTime = 0, dayValue, endDate.Date.ToOADate()) & ResourceStrings.GetString(-2071513781) & startTime & ResourceStrings.GetString(-2071513763) & endTime & ResourceStrings.GetString(-2071583774) & appointmentId & String.Empty, QueryMode.WithParameter, rtfText) = 1 Then
                    ScheduleDatabase.ScheduleReminders()
                    ScheduleDatabase.ValidateClock()
                Else
                    MessageBox.Show(ResourceStrings.GetString(-2071583988), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                End If
            Catch ex As Exception
                MessageBox.Show(ResourceStrings.GetString(-2071508019), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Finally
                Me.Cursor = Cursors.[Default]
            End Try
        End If
        ' These lines run after both branches, whether the save succeeded, showed an error
        ' message, or hit an exception.
        dayView.Focus()
        SuppressChange = False
        TextChanging = False
        AppointmentChanged = False
        _isDayViewVisible = True
        dayView = Nothing
    End Sub

    ' Delete appointment
    Public Sub DeleteAppointment(ByVal dayValue As Double, ByVal scope As Integer)
        Dim command As OleDbCommand
        command = New OleDbCommand
        ' The day view is redrawn before the confirmation dialogs appear.
        DayViewPanel.Refresh()
        Try
            Dim connection As OleDbConnection
            Dim connectionString As String
            connectionString = ResourceStrings.GetString(-2071586429) & AppSettings.SecondDatabase & ResourceStrings.GetString(-2071586557)
            connection = New OleDbConnection(connectionString)
            connection.Open()
            command.Connection = connection
            ' Set delete command text depending on selected scope
            If scope = 0 Then
                ' Yes deletes with the bare base command, and No adds a suffix to it.
                If MessageBox.Show(ResourceStrings.GetString(-2071507986), AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    command.CommandText = ResourceStrings.GetString(-2071508324) & CStr(dayValue) & String.Empty
                Else
                    command.CommandText = ResourceStrings.GetString(-2071508324) & CStr(dayValue) & ResourceStrings.GetString(-2071508283)
                End If
            Else
                If MessageBox.Show(ResourceStrings.GetString(-2071508243), AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    ' The second question is asked on both answers to the first. The two answers
                    ' together choose among three different suffixes.
                    If MessageBox.Show(ResourceStrings.GetString(-2071507566), AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        command.CommandText = ResourceStrings.GetString(-2071507648) & CStr(dayValue) & String.Empty
                    Else
                        command.CommandText = ResourceStrings.GetString(-2071507648) & CStr(dayValue) & ResourceStrings.GetString(-2071507607)
                    End If
                Else
                    If MessageBox.Show(ResourceStrings.GetString(-2071507566), AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        command.CommandText = ResourceStrings.GetString(-2071507648) & CStr(dayValue) & ResourceStrings.GetString(-2071570600)
                    Else
                        command.CommandText = ResourceStrings.GetString(-2071507648) & CStr(dayValue) & ResourceStrings.GetString(-2071508283)
                    End If
                End If
            End If
            ' Execute
            Dim deletedCount As Integer
            ' ExecuteNonQuery returns the number of affected rows, which is reported below only
            ' when it is greater than zero.
            deletedCount = command.ExecuteNonQuery
            connection.Close()
            ' Show number of records deleted
            If deletedCount > 0 Then
                MessageBox.Show(ResourceStrings.GetString(-2071576782) & CStr(deletedCount) & ResourceStrings.GetString(-2071507825), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End If
        Catch ex As Exception
            ' If the failure came after the connection was assigned, it is closed before the error
            ' message is shown.
            If command.Connection IsNot Nothing Then command.Connection.Close()
            MessageBox.Show(ResourceStrings.GetString(-2071507823), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Try
        ' The selection is cleared and the view reloaded whether the delete succeeded or failed.
        ' The reload depends on ViewMode: 0 rebuilds the schedule grid, 1 through 3 reload
        ' appointments with different arguments, and any other value skips the reload.
        AppSettings.SelectedIndex = -1
        SelectedAppointmentIndex = -1
        ' Reload
        If ViewMode = 0 Then
            LoadScheduleGrid()
        ElseIf ViewMode = 1 Then
            LoadAppointments()
        ElseIf ViewMode = 2 Then
            LoadAppointments(60)
        ElseIf ViewMode = 3 Then
            LoadAppointments(25)
        End If
        ScheduleDatabase.ValidateClock()
        ScheduleDatabase.ScheduleReminders()
    End Sub

    ''' <summary>
    ''' Replaces the day view's custom areas with one shaded dead zone per row found in a seven-day
    ''' window. The window starts on the date of AppSettings.LastRunTime.
    ''' </summary>
    Public Sub LoadCustomAreas()
        Dim reader As OleDbDataReader
        Dim area As Dbi.PIM.dbiCustomArea
        Dim command As OleDbCommand = New OleDbCommand
        Dim connection As OleDbConnection
        Dim dayView As Dbi.WinControl.DayView.dbiDayView
        Dim firstDay As Long
        Dim connectionString As String
        Dim loadError As Exception
        Try
            connectionString = ResourceStrings.GetString(-2071586429) & AppSettings.SecondDatabase & ResourceStrings.GetString(-2071586557)
            connection = New OleDbConnection(connectionString)
            connection.Open()
            command.Connection = connection
            dayView = DayViewPanel()
            dayView.CustomAreas.Clear()
            ' The OA date of a midnight is a whole number, so CLng gives the day number. For
            ' example, day 45000 queries days 45000 through 45006.
            firstDay = CLng(AppSettings.LastRunTime.Date.ToOADate())
            With command
                .CommandText = ResourceStrings.GetString(-2071507790) & firstDay & ResourceStrings.GetString(-2071507744) & (firstDay + 6) & String.Empty
            End With
            reader = command.ExecuteReader()
            ' When there are no rows, the areas cleared above stay empty.
            If reader.HasRows Then
                Do While reader.Read()
                    area = New Dbi.PIM.dbiCustomArea
                    ' Start and end use the same day column with two different minute columns, so
                    ' each area lies within a single day.
                    area.Start = ScheduleHelpers.BuildDateTimeFromParts(CDbl(reader(ResourceStrings.GetString(-2071547909))), CInt(reader(ResourceStrings.GetString(-2071548139))))
                    area.[End] = ScheduleHelpers.BuildDateTimeFromParts(CDbl(reader(ResourceStrings.GetString(-2071547909))), CInt(reader(ResourceStrings.GetString(-2071548135))))
                    area.BackColor = Color.FromArgb(204, 191, 179)
                    area.FillType = Dbi.enumFillType.dbiShading
                    ' Each area gets the fixed colour 204, 191, 179 with shading fill and DeadZone
                    ' set.
                    area.DeadZone = True
                    dayView.CustomAreas.Add(area)
                Loop
            End If
            dayView = Nothing
            reader.Close()
            connection.Close()
        Catch loadError
            ' On failure, the reader and connection are closed if they were opened, and the
            ' exception message is added to the text shown.
            If reader IsNot Nothing Then reader.Close()
            If connection IsNot Nothing Then connection.Close()
            MessageBox.Show(ResourceStrings.GetString(-2071507724) & loadError.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Try
    End Sub
#End Region

End Class
