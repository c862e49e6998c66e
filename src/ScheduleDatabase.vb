''' <summary>
''' Reads and writes appointment and deadline data through OleDb and turns it into a queue of
''' pending reminders. GetRecordValue, CountAppointmentsOn, GetRecordText and GetRecordNumber each
''' open their own connection. The other methods go through DataAccess.DataAccess with a QueryMode
''' and close that connection after each reader, before the next query. LoadRecordForm copies one
''' stored entry into a BookingForm. The two Validate…Slot methods insert day entries only when no
''' overlapping slot exists; after an insert they refresh reminders with ScheduleReminders and then
''' ValidateClock. ScheduleReminders empties the shared Pending arrays and refills them through
''' QueuePendingReminder.
''' </summary>
Public Module ScheduleDatabase
    ''' <summary>
    ''' Parallel to PendingIds and PendingKinds: index k in all three arrays describes the same
    ''' queued reminder, and only indexes below PendingCount hold entries.
    ''' </summary>
    Public PendingTimes() As Date
    Public PendingIds() As Long
    ''' <summary>
    ''' Set by ScheduleReminders to 1 for reminders built from appointment rows and to 2 for
    ''' reminders built from deadline rows.
    ''' </summary>
    Public PendingKinds() As Byte
    ''' <summary>
    ''' Number of valid entries in the Pending arrays. ScheduleReminders resets it to 0, each
    ''' QueuePendingReminder call raises it by one, and a value above 0 is what enables
    ''' MainForm2.Timer1.
    ''' </summary>
    Public PendingCount As Integer

    ''' <summary>
    ''' Counts the rows of the table whose name is the numeric argument appended as text to the SQL.
    ''' The result is 0 when the query fails, and the user sees a message in that case.
    ''' </summary>
    Public Function GetRecordValue(ByVal nometabella As Long) As Integer
        Dim rs As OleDb.OleDbDataReader
        Dim dbo As OleDb.OleDbConnection
        Dim comm_1 As New OleDb.OleDbCommand
        Dim cnt As Integer
        Dim con As String

        Try
            cnt = 0

            ' The connection string wraps AppSettings.SecondDatabase between two resource strings.
            ' CountAppointmentsOn, GetRecordText and GetRecordNumber build theirs the same way.
            con = ResourceStrings.GetString(-2071586429) & AppSettings.SecondDatabase & ResourceStrings.GetString(-2071586557)
            dbo = New OleDb.OleDbConnection(con)
            dbo.Open()
            comm_1.Connection = dbo
            comm_1.CommandText = "select count (*) as cnt from " & nometabella & ";"
            rs = comm_1.ExecuteReader
            rs.Read()
            ' A NULL count leaves cnt at 0. Otherwise the value under the alias cnt from the query
            ' above is taken.
            If Not IsDBNull(rs("cnt")) Then cnt = rs("cnt")
            ' The reader is closed before the connection, and each is closed only if still open.
            If Not rs.IsClosed Then rs.Close()
            If dbo.State <> ConnectionState.Closed Then dbo.Close()

        Catch ex As Exception
            ' Resets cnt, so any failure after the count was read, such as during closing, still
            ' returns 0.
            cnt = 0
            MessageBox.Show("Errore durante il conteggio degli appuntamenti " & ex.Message & vbCrLf, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

        Return cnt
    End Function

    ''' <summary>
    ''' Counts the entries that fall on dtsca. Repeating entries are matched through their next
    ''' occurrence, and ranged entries count when dtsca lies inside their range. On any error it
    ''' returns 0, because result is only set after both queries finish.
    ''' </summary>
    Public Function CountAppointmentsOn(ByVal dtsca As Date) As Integer
        ' comm_2 is reused for both queries. The first reader is closed before CommandText is
        ' changed and the command runs again.
        Dim comm_2 As New OleDb.OleDbCommand
        Dim rs As OleDb.OleDbDataReader
        Dim con As String
        Dim dbo As OleDb.OleDbConnection
        Dim dtini As Date
        Dim cnt As Integer
        Dim result As Integer
        Dim i As Integer
        Dim x As Double

        Try
            result = 0
            cnt = 0
            con = ResourceStrings.GetString(-2071586429) & AppSettings.SecondDatabase & ResourceStrings.GetString(-2071586557)
            dbo = New OleDb.OleDbConnection(con)
            dbo.Open()
            comm_2.Connection = dbo

            ' Dates are embedded as OLE Automation numbers, with dtsca.ToOADate + 6 as the far end
            ' of a seven-day span. For example, a dtsca of 45000 sends 45000 and 45006.
            comm_2.CommandText = ResourceStrings.GetString(-2071503344) & AppSettings.SeventhDatabase & ResourceStrings.GetString(-2071505449) & dtsca.ToOADate & ResourceStrings.GetString(-2071584071) & dtsca.ToOADate + 6 & ResourceStrings.GetString(-2071508831) & dtsca.ToOADate & ResourceStrings.GetString(-2071505632)
            rs = comm_2.ExecuteReader
            If rs.HasRows Then
                Do While rs.Read = True
                    ' For rows that start before dtsca, an interval value of 1 counts the row
                    ' outright as a daily entry. Any other value asks
                    ' ScheduleHelpers.FindMatchingDate for an occurrence, measured from the date
                    ' of AppSettings.LastRunTime rather than from dtsca.
                    If CDbl(rs(ResourceStrings.GetString(-2071588288))) < dtsca.ToOADate Then
                        If CInt(rs(ResourceStrings.GetString(-2071548706))) = 1 Then
                            cnt += 1
                        Else
                            x = ScheduleHelpers.FindMatchingDate(CDbl(rs(ResourceStrings.GetString(-2071588288))), CInt(rs(ResourceStrings.GetString(-2071548706))), AppSettings.LastRunTime.Date.ToOADate)
                            ' A result of 0 or less means no occurrence was found, and the row is
                            ' not counted. A positive result is counted only when its date part
                            ' equals dtsca's date.
                            If x > 0 Then
                                dtini = Date.FromOADate(x)
                                If dtsca.Date = dtini.Date Then cnt += 1
                            End If
                        End If
                    Else
                        ' Rows starting on or after dtsca count only when their stored start
                        ' equals dtsca exactly. Later starts inside the seven-day span add
                        ' nothing.
                        If CDbl(rs(ResourceStrings.GetString(-2071588288))) = dtsca.ToOADate Then cnt += 1
                    End If
                Loop
            End If
            rs.Close()

            ' The second query passes dtsca several times, so the range conditions are checked
            ' against the single day.
            comm_2.CommandText = ResourceStrings.GetString(-2071506313) & AppSettings.SeventhDatabase & ResourceStrings.GetString(-2071505449) & dtsca.ToOADate & ResourceStrings.GetString(-2071584071) & dtsca.ToOADate & ResourceStrings.GetString(-2071507924) & dtsca.ToOADate & ResourceStrings.GetString(-2071584071) & dtsca.ToOADate & ResourceStrings.GetString(-2071507893) & dtsca.ToOADate & ResourceStrings.GetString(-2071572610) & dtsca.ToOADate & ResourceStrings.GetString(-2071505632)
            rs = comm_2.ExecuteReader
            If rs.HasRows Then
                Do While rs.Read = True
                    ' The loop walks seven offsets, but only i = 0 increments cnt. A row therefore
                    ' counts once when start <= dtsca <= end. For example, start 45000, end 45005
                    ' and dtsca 45003 add 1.
                    For i = 0 To 6
                        If ((dtsca.ToOADate + i) >= CDbl(rs(ResourceStrings.GetString(-2071588288)))) And ((dtsca.ToOADate + i) <= CDbl(rs(ResourceStrings.GetString(-2071584044)))) Then
                            If i = 0 Then
                                cnt += 1
                            End If
                        End If
                    Next
                Loop
            End If
            result = cnt

            ' A failure before these lines is caught with the reader and connection left open.
            If Not rs.IsClosed Then rs.Close()
            comm_2.Dispose()
            If dbo.State = ConnectionState.Open Then dbo.Close()

        Catch ex As Exception
            result = 0
            MessageBox.Show("Errore durante il conteggio degli appuntamenti in scadenza " & ex.Message & vbCrLf, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)

        End Try

        Return result

    End Function

    ''' <summary>
    ''' Returns one text column of record adr. The result is String.Empty when no row matches or
    ''' when an error is reported.
    ''' </summary>
    Public Function GetRecordText(ByVal adr As Long) As String

        Dim dbo As OleDb.OleDbConnection
        Dim rs As OleDb.OleDbDataReader
        Dim comm_1 As New OleDb.OleDbCommand
        Dim con As String

        Dim tags As String = String.Empty
        Try

            con = ResourceStrings.GetString(-2071586429) & AppSettings.SecondDatabase & ResourceStrings.GetString(-2071586557)
            dbo = New OleDb.OleDbConnection(con)
            dbo.Open()

            comm_1.Connection = dbo
            comm_1.CommandText = ResourceStrings.GetString(-2071487171) & adr & ";"
            rs = comm_1.ExecuteReader
            ' Read runs before HasRows is tested. HasRows reflects the whole result, so when no
            ' row matches, tags keeps its empty starting value.
            rs.Read()
            If rs.HasRows Then tags = rs(ResourceStrings.GetString(-2071588715))

            rs.Close()
            If dbo.State = ConnectionState.Open Then dbo.Close()

        Catch ex As Exception
            MessageBox.Show("Errore nella pulizia vecchi appuntamenti " & ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

        Return tags

    End Function

    ''' <summary>
    ''' Returns one integer column of record adr, or 0 when reading fails.
    ''' </summary>
    Public Function GetRecordNumber(ByVal adr As Long) As Integer
        Dim dbo As OleDb.OleDbConnection
        Dim comm_1 As New OleDb.OleDbCommand
        Dim rs As OleDb.OleDbDataReader
        Dim vi As Integer = 0
        Dim con As String

        Try

            con = ResourceStrings.GetString(-2071586429) & AppSettings.SecondDatabase & ResourceStrings.GetString(-2071586557)
            dbo = New OleDb.OleDbConnection(con)
            dbo.Open()

            comm_1.Connection = dbo
            comm_1.CommandText = ResourceStrings.GetString(-2071487112) & adr & ";"
            rs = comm_1.ExecuteReader

            ' When no row matches, indexing the reader after a failed Read throws. The Catch then
            ' shows the message and returns the initial 0.
            rs.Read()
            vi = CInt(rs(ResourceStrings.GetString(-2071501085)))
            rs.Close()
            If dbo.State = ConnectionState.Open Then dbo.Close()
            Return vi

        Catch ex As Exception
            MessageBox.Show("Errore nella pulizia vecchi appuntamenti " & ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return vi
        End Try

    End Function

    ''' <summary>
    ''' Shows a BookingForm filled from record adr. A mintopmost value of 1 keeps the form above
    ''' other windows. The form is shown first and then populated, and it is closed again if any
    ''' step throws.
    ''' </summary>
    Public Sub LoadRecordForm(ByVal adr As Long, ByVal mintopmost As Integer)
        Dim editor As New BookingForm
        Dim rs As OleDb.OleDbDataReader
        Dim vi As Integer
        Dim tdate As Date
        Dim tdate1 As Date

        Try

            ' Reads the record through DataAccess in Segnalazioni mode. The connection is closed
            ' at the step below, before the second query reuses the same mode.
            rs = DataAccess.DataAccess.OpenReader(ResourceStrings.GetString(-2071513658) & adr, QueryMode.Segnalazioni)
            If rs.HasRows = True Then
                rs.Read()
                If mintopmost = 1 Then editor.TopMost = True
                editor.Show()

                ' A NULL stored width falls back to a value saved with GetSetting, using a
                ' resource string as its default. Height follows the same pattern.
                If IsDBNull(rs.Item(ResourceStrings.GetString(-2071579578))) Then
                    editor.Width = CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071587930), ResourceStrings.GetString(-2071579578), ResourceStrings.GetString(-2071514043)))
                Else
                    editor.Width = CInt(rs.Item(ResourceStrings.GetString(-2071579578)))
                End If

                If IsDBNull(rs.Item(ResourceStrings.GetString(-2071579568))) Then
                    editor.Height = CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071587930), ResourceStrings.GetString(-2071579568), ResourceStrings.GetString(-2071514037)))
                Else
                    editor.Height = CInt(rs.Item(ResourceStrings.GetString(-2071579568)))
                End If


                editor.SubjectBox.Text = rs.Item(ResourceStrings.GetString(-2071584051)).ToString

                ' StyleCheckBox2 becomes visible only when a saved setting equals a given resource
                ' value. Whether it is ticked is decided later from the record.
                If GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071587930), ResourceStrings.GetString(-2071533978), ResourceStrings.GetString(-2071584733)) = ResourceStrings.GetString(-2071584726) Then
                    editor.StyleCheckBox2.Visible = True
                End If
                ' The date column is combined with a minute-of-day column. A stored -1, meaning no
                ' time, is turned into 0 so that BuildDateTimeFromParts gets midnight. For
                ' example, minutes 570 give 09:30, and -1 gives 00:00.
                tdate = ScheduleHelpers.BuildDateTimeFromParts(rs(ResourceStrings.GetString(-2071588288)), CInt(IIf(CInt(rs(ResourceStrings.GetString(-2071548549))) = -1, 0, CInt(rs(ResourceStrings.GetString(-2071548549))))))
                tdate1 = ScheduleHelpers.BuildDateTimeFromParts(rs(ResourceStrings.GetString(-2071584044)), CInt(IIf(CInt(rs(ResourceStrings.GetString(-2071487311))) = -1, 0, CInt(rs(ResourceStrings.GetString(-2071487311))))))

                editor.StartDateEdit.Value = tdate.Date
                editor.EndDateEdit.Value = tdate1.Date

                ' The time pickers are set only when the stored minutes are not -1, so a date-only
                ' entry keeps the picker's current time.
                If CInt(rs(ResourceStrings.GetString(-2071548549))) <> -1 Then editor.StartTimeEdit.Value = tdate.TimeOfDay
                If CInt(rs(ResourceStrings.GetString(-2071548800))) <> -1 Then editor.EndTimeEdit.Value = tdate1.TimeOfDay

                ' A positive value in this numeric column is shown in HiddenComboBox1 and enables
                ' ToolButton13. A value of 0 or less leaves both untouched.
                If CDbl(rs(ResourceStrings.GetString(-2071548924))) > 0 Then
                    editor.HiddenComboBox1.Text = rs(ResourceStrings.GetString(-2071548924))
                    editor.ToolButton13.Enabled = True

                End If


                editor.TextEditor.Rtf = rs(ResourceStrings.GetString(-2071588057))
                ' A non-empty stored value is treated as an ARGB integer for the editor
                ' background.
                If rs(ResourceStrings.GetString(-2071543853)).ToString <> String.Empty Then editor.TextEditor.BackColor = Color.FromArgb(rs(ResourceStrings.GetString(-2071543853)))
                ' The stored value is two above the combo index. For example, a stored 2 selects
                ' index 0 and a stored 4 selects index 2.
                editor.StyleComboBox1.SelectedIndex = CInt(rs(ResourceStrings.GetString(-2071506333))) - 2

                ' Stored values 0, 1 and 2 tick ViewRadioButton3, ViewRadioButton2 and
                ' ViewRadioButton1, in reverse order. Any other value ticks none of them.
                If CInt(rs(ResourceStrings.GetString(-2071548725))) = 0 Then
                    editor.ViewRadioButton3.Checked = True
                ElseIf CInt(rs(ResourceStrings.GetString(-2071548725))) = 1 Then
                    editor.ViewRadioButton2.Checked = True
                ElseIf CInt(rs(ResourceStrings.GetString(-2071548725))) = 2 Then
                    editor.ViewRadioButton1.Checked = True
                End If


                ' Maps the repeat interval in days to a combo position: 1→1, 7→2, 30→3, 60→4,
                ' 90→5, 180→6 and 360→7. Zero or a negative value selects 0. Any other positive
                ' value leaves the selection as it was.
                If CInt(rs(ResourceStrings.GetString(-2071548706))) > 0 Then
                    vi = CInt(rs(ResourceStrings.GetString(-2071548706)))

                    If vi = 1 Then
                        editor.StyleComboBox3.SelectedIndex() = 1
                    ElseIf vi = 7 Then
                        editor.StyleComboBox3.SelectedIndex() = 2
                    ElseIf vi = 30 Then
                        editor.StyleComboBox3.SelectedIndex() = 3
                    ElseIf vi = 60 Then
                        editor.StyleComboBox3.SelectedIndex() = 4
                    ElseIf vi = 90 Then
                        editor.StyleComboBox3.SelectedIndex() = 5
                    ElseIf vi = 180 Then
                        editor.StyleComboBox3.SelectedIndex() = 6
                    ElseIf vi = 360 Then
                        editor.StyleComboBox3.SelectedIndex() = 7
                    End If

                Else
                    editor.StyleComboBox3.SelectedIndex() = 0
                End If

                ' Maps the reminder offset. Zero, -10, -30, -60, -120 and -180 are minutes
                ' relative to the start and select indexes 1 to 6. Positive 1, 2, 3, 7, 14 and 30
                ' are days before and select indexes 7 to 12, the way ScheduleReminders reads
                ' them. A value of 100 or more selects 0, and unlisted values below 100 change
                ' nothing.
                If CInt(rs(ResourceStrings.GetString(-2071548704))) < 100 Then

                    vi = CInt(rs(ResourceStrings.GetString(-2071548704)))
                    If vi = 0 Then
                        editor.StyleComboBox2.SelectedIndex() = 1
                    ElseIf vi = -10 Then
                        editor.StyleComboBox2.SelectedIndex() = 2
                    ElseIf vi = -30 Then
                        editor.StyleComboBox2.SelectedIndex() = 3
                    ElseIf vi = -60 Then
                        editor.StyleComboBox2.SelectedIndex() = 4
                    ElseIf vi = -120 Then
                        editor.StyleComboBox2.SelectedIndex() = 5
                    ElseIf vi = -180 Then
                        editor.StyleComboBox2.SelectedIndex() = 6
                    ElseIf vi = 1 Then
                        editor.StyleComboBox2.SelectedIndex() = 7
                    ElseIf vi = 2 Then
                        editor.StyleComboBox2.SelectedIndex() = 8
                    ElseIf vi = 3 Then
                        editor.StyleComboBox2.SelectedIndex() = 9
                    ElseIf vi = 7 Then
                        editor.StyleComboBox2.SelectedIndex() = 10
                    ElseIf vi = 14 Then
                        editor.StyleComboBox2.SelectedIndex() = 11
                    ElseIf vi = 30 Then
                        editor.StyleComboBox2.SelectedIndex() = 12
                    End If

                Else
                    editor.StyleComboBox2.SelectedIndex() = 0
                End If

                If rs(ResourceStrings.GetString(-2071548745)) Then editor.StyleCheckBox1.Checked = True


                ' StyleCheckBox2 is ticked only for a non-NULL, non-empty text value.
                If Not IsDBNull(rs(ResourceStrings.GetString(-2071583471))) Then
                    If CStr(rs(ResourceStrings.GetString(-2071583471))) <> String.Empty Then editor.StyleCheckBox2.Checked = True
                End If
                editor.ToolButton4.Enabled = True
            End If

            If Not rs.IsClosed Then rs.Close()
            DataAccess.DataAccess.CloseConnection(QueryMode.Segnalazioni)

            ' Loads the related rows into two combos side by side. The blank first item is added
            ' to both, so index k of SelectionComboBox2 and index k of HiddenComboBox3 refer to
            ' the same row.
            rs = DataAccess.DataAccess.OpenReader(ResourceStrings.GetString(-2071565169) & adr & ResourceStrings.GetString(-2071565461), QueryMode.Segnalazioni)
            If rs.HasRows Then
                editor.SelectionComboBox2.Items.Add(String.Empty)
                editor.HiddenComboBox3.Items.Add(String.Empty)
                Do While rs.Read()
                    editor.SelectionComboBox2.Items.Add(rs(ResourceStrings.GetString(-2071588715)).ToString)
                    editor.HiddenComboBox3.Items.Add(rs(ResourceStrings.GetString(-2071565130)).ToString)
                Loop
            End If
            If Not rs.IsClosed Then rs.Close()
            DataAccess.DataAccess.CloseConnection(QueryMode.Segnalazioni)

            editor.LoadGrid()

            editor.ToolButton1.Enabled = True
            editor.TextEditor.Focus()
            ' Cleared after every control has been filled, so the form starts out marked as
            ' unmodified.
            editor.IsDirty = False
            editor.BringToFront()


        Catch ex As Exception
            MessageBox.Show("Errore visualizza modifica appuntamento " & ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' The form was already shown before the failure, so it is closed here rather than left
            ' half filled.
            editor.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Tries to store the agenda appointment at AppSettings.InvalidIndex on day dti, where dti is
    ''' an OLE Automation date. It refuses a day booked from minute 0 to 1439 and a slot that
    ''' overlaps an existing one. InvalidIndex goes back to -1 whatever the outcome.
    ''' </summary>
    Public Sub ValidateAppointmentSlot(ByVal dti As Double, ByVal mintopmost As Integer)
        Dim insertedCount As Integer
        Dim rs As OleDb.OleDbDataReader
        Dim imin, imax As Integer
        Dim chek As Boolean

        chek = False

        ' Start and end are turned into minutes since midnight. For example, 09:30 gives 570 and
        ' 10:15 gives 615, matching the minute columns the queries compare.
        Dim CntMinIni As Integer = CInt((My.Forms.Agenda.DayViewPanel.Appointments.Item(AppSettings.InvalidIndex).Start.Hour * 60)) + My.Forms.Agenda.DayViewPanel.Appointments.Item(AppSettings.InvalidIndex).Start.Minute
        Dim CntMinFine As Integer = (CInt(My.Forms.Agenda.DayViewPanel.Appointments.Item(AppSettings.InvalidIndex).End.Hour * 60)) + My.Forms.Agenda.DayViewPanel.Appointments.Item(AppSettings.InvalidIndex).End.Minute

        ' When the day has no rows yet, nothing can overlap, so the entry is inserted directly.
        rs = DataAccess.DataAccess.OpenReader(ResourceStrings.GetString(-2071501310) & dti, QueryMode.Segnalazioni)
        If Not rs.HasRows Then
            rs.Close()
            DataAccess.DataAccess.CloseConnection(QueryMode.Segnalazioni)

            ' Single quotes in the appointment's Data are doubled so the text stays inside its SQL
            ' string literal.
            insertedCount = DataAccess.DataAccess.Execute(ResourceStrings.GetString(-2071508053) & dti & ResourceStrings.GetString(-2071579290) & dti & ResourceStrings.GetString(-2071570732) & Replace(CStr(My.Forms.Agenda.DayViewPanel.Appointments.Item(AppSettings.InvalidIndex).Data), "'", "''") & "','');", QueryMode.Segnalazioni, "")
            If insertedCount = 0 Then
                MessageBox.Show(ResourceStrings.GetString(-2071487279), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                chek = True
            End If

        Else
            rs.Read()
            ' A row from minute 0 to minute 1439 (23*60+59) covers the whole day and blocks any
            ' insert.
            If CInt(rs(ResourceStrings.GetString(-2071548139))) = 0 And CInt(rs(ResourceStrings.GetString(-2071548135))) = 1439 Then
                MessageBox.Show("Il giorno " & Date.FromOADate(dti).Date & ResourceStrings.GetString(-2071487454), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                rs.Close()
                DataAccess.DataAccess.CloseConnection(QueryMode.Segnalazioni)
                ' The reader from the whole-day check is closed first, because the overlap query
                ' reuses the Segnalazioni connection. The start and end minutes are each passed
                ' several times to test the overlap conditions.
                rs = DataAccess.DataAccess.OpenReader(ResourceStrings.GetString(-2071501310) & dti & ResourceStrings.GetString(-2071501272) & CntMinIni & ResourceStrings.GetString(-2071509766) & CntMinIni & ResourceStrings.GetString(-2071501246) & CntMinFine & ResourceStrings.GetString(-2071509766) & CntMinFine & ResourceStrings.GetString(-2071487425) & CntMinIni & ResourceStrings.GetString(-2071487422) & CntMinFine & ResourceStrings.GetString(-2071487394), QueryMode.Segnalazioni)

                If rs.HasRows Then
                    ' Splits the start minutes into hours and minutes for the message. For
                    ' example, 570 gives 9 and 30. Minutes are not zero-padded, so 540 shows as
                    ' 9:0.
                    imin = CInt(Int(CntMinIni / 60))
                    imax = CInt(CntMinIni - (Int(CntMinIni / 60) * 60))
                    MessageBox.Show("Nella giornata selezionata esiste già un app che termina alle " & imin & ":" & imax & " e non è possibile inserire un altro appuntamento in questo slot.", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)

                Else
                    insertedCount = DataAccess.DataAccess.Execute(ResourceStrings.GetString(-2071508053) & dti & ResourceStrings.GetString(-2071579290) & dti & ResourceStrings.GetString(-2071486548) & Replace(CStr(My.Forms.Agenda.DayViewPanel.Appointments.Item(AppSettings.InvalidIndex).Data), "'", "''"), QueryMode.Segnalazioni, "")
                    If insertedCount = 0 Then
                        MessageBox.Show(ResourceStrings.GetString(-2071486534) & imin & ":" & imax & ResourceStrings.GetString(-2071546165), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        chek = True
                    End If

                End If

            End If

        End If
        ' The agenda is refreshed only when dti is the date of AppSettings.LastRunTime. Reminders
        ' are rebuilt before ValidateClock stores the time.
        If chek Then
            If dti = AppSettings.LastRunTime.Date.ToOADate Then My.Forms.Agenda.aggiorna()
            ScheduleReminders()
            ValidateClock()
        End If

        AppSettings.InvalidIndex = -1
        My.Forms.AppointmentList.IsDirty = False

        ' A mintopmost value of 1 refreshes the agenda whether or not anything was inserted.
        If mintopmost = 1 Then My.Forms.Agenda.aggiorna()

    End Sub

    ''' <summary>
    ''' Works like ValidateAppointmentSlot, but copies each slot of the entries tied to idapp onto
    ''' day dti. Each slot is checked and inserted on its own, so some can succeed while others are
    ''' rejected. Reminders are rebuilt when at least one insert succeeds.
    ''' </summary>
    Public Sub ValidateTimeSlots(ByVal idapp As Double, ByVal dti As Double)
        Dim rs As OleDb.OleDbDataReader
        Dim i As Integer
        Dim oreIni() As Double
        Dim napp As Integer
        Dim oreFine(), ids() As Double
        Dim chk As Boolean

        chk = False

        rs = DataAccess.DataAccess.OpenReader(ResourceStrings.GetString(-2071501310) & dti, QueryMode.Segnalazioni)
        Dim insertedCount, imin, imax As Integer
        If Not rs.HasRows Then
            rs.Close()
            DataAccess.DataAccess.CloseConnection(QueryMode.Segnalazioni)

            ' With no rows on dti, the insert is driven by idapp alone and skips the per-slot
            ' checks.
            insertedCount = DataAccess.DataAccess.Execute(ResourceStrings.GetString(-2071508053) & dti & ResourceStrings.GetString(-2071579290) & dti & ResourceStrings.GetString(-2071486478) & idapp & ResourceStrings.GetString(-2071507607), QueryMode.Segnalazioni, "")
            If insertedCount = 0 Then
                MessageBox.Show(ResourceStrings.GetString(-2071487279), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                chk = True
            End If

        Else
            rs.Read()
            Dim esiste As Double
            If CInt(rs(ResourceStrings.GetString(-2071548139))) = 0 And CInt(rs(ResourceStrings.GetString(-2071548135))) = 1439 Then
                MessageBox.Show("Il giorno " & Date.FromOADate(dti).Date & ResourceStrings.GetString(-2071487454), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else

                rs.Close()
                DataAccess.DataAccess.CloseConnection(QueryMode.Segnalazioni)

                ' Collects id, start minute and end minute into three parallel arrays. Each is
                ' grown by one with ReDim Preserve per row, and napp starts at its default of 0.
                rs = DataAccess.DataAccess.OpenReader(ResourceStrings.GetString(-2071486707) & idapp & ResourceStrings.GetString(-2071507607), QueryMode.Segnalazioni)
                If rs.HasRows Then
                    Do While rs.Read()
                        ReDim Preserve ids(napp)
                        ReDim Preserve oreIni(napp)
                        ReDim Preserve oreFine(napp)
                        ids(napp) = CInt(rs(ResourceStrings.GetString(-2071584051)))
                        oreIni(napp) = CInt(rs(ResourceStrings.GetString(-2071548549)))
                        oreFine(napp) = CInt(rs(ResourceStrings.GetString(-2071548800)))
                        napp += 1
                    Loop
                End If
                If Not rs.IsClosed Then rs.Close()
                DataAccess.DataAccess.CloseConnection(QueryMode.Segnalazioni)

                If napp > 0 Then
                    For i = 0 To napp - 1
                        ' GetScalar gives the overlap count for this slot. Any value above 0 means
                        ' an existing row collides, and this slot is skipped.
                        esiste = DataAccess.DataAccess.GetScalar(ResourceStrings.GetString(-2071486663) & dti & ResourceStrings.GetString(-2071501272) & oreIni(i) & ResourceStrings.GetString(-2071509766) & oreIni(i) & ResourceStrings.GetString(-2071501246) & oreFine(i) & ResourceStrings.GetString(-2071509766) & oreFine(i) & ResourceStrings.GetString(-2071487425) & oreIni(i) & ResourceStrings.GetString(-2071487422) & oreFine(i) & ResourceStrings.GetString(-2071487394), QueryMode.Segnalazioni)

                        If esiste > 0 Then
                            ' Converts the slot start for the message. For example, 615 minutes
                            ' shows as 10:15.
                            imin = CInt(Int(oreIni(i) / 60))
                            imax = CInt(oreIni(i) - (Int(oreIni(i) / 60) * 60))
                            MessageBox.Show("Nella giornata selezionata esiste già un app che termina alle " & imin & ":" & imax & " e non è possibile inserire un altro appuntamento in questo slot.", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)

                        Else
                            insertedCount = DataAccess.DataAccess.Execute(ResourceStrings.GetString(-2071508053) & dti & ResourceStrings.GetString(-2071579290) & dti & ResourceStrings.GetString(-2071486548) & ids(i), QueryMode.Segnalazioni, "")

                            If insertedCount = 0 Then
                                MessageBox.Show(ResourceStrings.GetString(-2071486534) & imin & ":" & imax & ResourceStrings.GetString(-2071546165), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Else
                                ' Set by any single successful insert, so the refresh below runs
                                ' even if other slots were rejected.
                                chk = True
                            End If

                        End If
                    Next
                End If
            End If

        End If

        If chk Then
            If dti = AppSettings.LastRunTime.Date.ToOADate Then
                My.Forms.Agenda.aggiorna()
            End If
            ScheduleReminders()
            ValidateClock()
        End If

    End Sub


    ''' <summary>
    ''' Writes the current time as an OLE Automation number through DataAccess and expects exactly
    ''' one affected row. Any other count shows a message and stops before the agenda's copy is
    ''' updated.
    ''' </summary>
    Public Sub ValidateClock()
        Dim ora_int As Double

        Try

            ora_int = Now.ToOADate()

            ' CStr formats the double in the current culture. Replace then swaps one resource
            ' string for another in that text before it is embedded in the statement.
            If DataAccess.DataAccess.Execute(ResourceStrings.GetString(-2071585067) & Replace(CStr(ora_int), ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028)) & ResourceStrings.GetString(-2071585276), QueryMode.Segnalazioni, "") <> 1 Then
                MessageBox.Show(ResourceStrings.GetString(-2071486610), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' When the appointments view is open, the agenda keeps the same value that was just
            ' written.
            If AppSettings.IsAppointmentsViewOpen Then My.Forms.Agenda.LastReadValue = ora_int

        Catch ex As Exception

            MessageBox.Show(ResourceStrings.GetString(-2071486809) & ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)

        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the whole reminder queue. The first pass covers appointments up to 30 days ahead
    ''' and queues kind 1, and the second covers deadlines and queues kind 2. MainForm2.Timer1 runs
    ''' again only if something was queued.
    ''' </summary>
    Public Sub ScheduleReminders()
        ' The alarm timer stays off unless at least one entry is queued below.
        My.Forms.MainForm2.Timer1.Enabled = False

        ' The queue is emptied before reading. Entries already held are discarded, not merged.
        ReDim PendingTimes(0)
        ReDim PendingIds(0)
        PendingCount = 0

        Dim rs As OleDb.OleDbDataReader
        Dim dtavviso As Date
        Dim startTime As Date
        Dim nxt As Double
        Dim dtallarme As Date
        Dim chk As Boolean = False

        ' The cutoff is the date 30 days from now, as an OLE Automation number.
        rs = DataAccess.DataAccess.OpenReader(ResourceStrings.GetString(-2071486786) & AppSettings.SeventhDatabase & ResourceStrings.GetString(-2071486748) & DateAdd(DateInterval.Day, 30, Now).Date.ToOADate & ResourceStrings.GetString(-2071486963), QueryMode.Segnalazioni)

        If rs.HasRows Then
            Do While rs.Read()
                Dim rdnt As String = rs(ResourceStrings.GetString(-2071588057))

                ' Builds the start from the date column and the minute-of-day column. A result
                ' equal to Nothing (Date.MinValue) matches the empty first branch, and that row is
                ' skipped.
                startTime = ScheduleHelpers.BuildDateTimeFromParts(rs(ResourceStrings.GetString(-2071588288)), rs(ResourceStrings.GetString(-2071548549)))

                If startTime = Nothing Then
                ElseIf startTime < Now And CInt(rs(ResourceStrings.GetString(-2071548706))) > 0 Then
                    ' For daily entries the offset is added as minutes to today at the stored
                    ' start minute. If that moment has passed, it moves to tomorrow. For example,
                    ' start 540, offset -10 and now 09:05 give 08:50 tomorrow.
                    If CInt(rs(ResourceStrings.GetString(-2071548706))) = 1 Then
                        dtavviso = ScheduleHelpers.BuildDateTimeFromParts(Now.Date.ToOADate, CInt(rs(ResourceStrings.GetString(-2071548549))))
                        dtavviso = DateAdd(DateInterval.Minute, CInt(rs(ResourceStrings.GetString(-2071548704))), dtavviso)
                        If dtavviso < Now Then dtavviso = DateAdd(DateInterval.Day, 1, dtavviso)
                        QueuePendingReminder(dtavviso, CLng(rs(ResourceStrings.GetString(-2071584051))), 1)
                    ElseIf CInt(rs(ResourceStrings.GetString(-2071548706))) > 1 Then
                        ' An offset of 0 or less shifts the start by that many minutes. The
                        ' shifted moment is split into a day and a minute of day, and
                        ' FindMatchingDateFromNow finds the next repeating day. For example, 09:00
                        ' with -30 gives minuti 510, which is 08:30 on that day.
                        If CInt(rs(ResourceStrings.GetString(-2071548704))) <= 0 Then
                            dtallarme = startTime
                            dtallarme = DateAdd(DateInterval.Minute, CInt(rs(ResourceStrings.GetString(-2071548704))), dtallarme)
                            Dim giorno As Double = dtallarme.Date.ToOADate
                            Dim minuti As Integer = dtallarme.Hour * 60 + dtallarme.Minute
                            nxt = ScheduleHelpers.FindMatchingDateFromNow(giorno, CInt(rs(ResourceStrings.GetString(-2071548706))))
                            If nxt > 0 Then
                                dtavviso = ScheduleHelpers.BuildDateTimeFromParts(nxt, minuti)
                                If dtavviso > Now Then QueuePendingReminder(dtavviso, CLng(rs(ResourceStrings.GetString(-2071584051))), 1)
                            End If
                        Else
                            ' A positive offset counts days. The stored start date is moved back
                            ' by that many days, the next repeating day is found from there, and
                            ' the reminder is placed at the start minute. A result of 0 or less
                            ' queues nothing.
                            nxt = ScheduleHelpers.FindMatchingDateFromNow(DateAdd(DateInterval.Day, -CInt(rs(ResourceStrings.GetString(-2071548704))), Date.FromOADate(CDbl(rs(ResourceStrings.GetString(-2071588288))))).ToOADate, CInt(rs(ResourceStrings.GetString(-2071548706))))
                            If nxt > 0 Then
                                dtavviso = ScheduleHelpers.BuildDateTimeFromParts(nxt, CInt(rs(ResourceStrings.GetString(-2071548549))))
                                If dtavviso > Now Then QueuePendingReminder(dtavviso, CLng(rs(ResourceStrings.GetString(-2071584051))), 1)
                            End If
                        End If
                    End If
                ElseIf startTime >= Now Then
                    If CInt(rs(ResourceStrings.GetString(-2071548704))) <= 0 Then
                        dtavviso = startTime
                        dtavviso = DateAdd(DateInterval.Minute, CInt(rs(ResourceStrings.GetString(-2071548704))), dtavviso)
                        If dtavviso > Now Then QueuePendingReminder(dtavviso, CLng(rs(ResourceStrings.GetString(-2071584051))), 1)
                    Else
                        dtavviso = startTime
                        dtavviso = DateAdd(DateInterval.Day, -CInt(rs(ResourceStrings.GetString(-2071548704))), dtavviso)
                        If dtavviso > Now Then QueuePendingReminder(dtavviso, CLng(rs(ResourceStrings.GetString(-2071584051))), 1)
                    End If
                End If
            Loop
        End If
        If Not rs.IsClosed Then rs.Close()
        DataAccess.DataAccess.CloseConnection(QueryMode.Segnalazioni)

        ' The deadline pass uses the Scadenze connection. Each row's date is queued as it stands,
        ' without the future-only check the appointment pass applies.
        rs = DataAccess.DataAccess.OpenReader(ResourceStrings.GetString(-2071486936) & AppSettings.SeventhDatabase & ResourceStrings.GetString(-2071486748) & DateAdd(DateInterval.Day, 30, Now).Date.ToOADate & ResourceStrings.GetString(-2071486883), QueryMode.Scadenze)

        If rs.HasRows Then
            Do While rs.Read()
                dtavviso = Date.FromOADate(CDbl(rs(ResourceStrings.GetString(-2071588288))))

                QueuePendingReminder(dtavviso, CLng(rs(ResourceStrings.GetString(-2071584051))), 2)

                chk = True
            Loop
        End If

        ' chk is set only by deadline rows, so the view is reloaded only when at least one deadline
        ' was read and the app is read-only. ViewMode 1 and any other value leave the view as it
        ' is.
        If chk AndAlso AppSettings.IsRemindersViewOpen Then
            ' ViewMode 0 reloads the grid, while 2 and 3 reload the calendar with ranges of 60 and
            ' 25.
            If My.Forms.AlarmClock.ViewMode = 0 Then
                My.Forms.AlarmClock.ReloadGrid()
            ElseIf My.Forms.AlarmClock.ViewMode = 2 Then
                My.Forms.AlarmClock.LoadCalendarRange(60)
            ElseIf My.Forms.AlarmClock.ViewMode = 3 Then
                My.Forms.AlarmClock.LoadCalendarRange(25)
            End If

        End If

        If Not rs.IsClosed Then rs.Close()
        DataAccess.DataAccess.CloseConnection(QueryMode.Scadenze)

        If PendingCount > 0 Then My.Forms.MainForm2.Timer1.Enabled = True

    End Sub

    ''' <summary>
    ''' Appends one reminder by growing all three arrays to PendingCount + 1 elements, so every call
    ''' copies the arrays. For example, with PendingCount 2 the entry goes to index 2 and the count
    ''' becomes 3.
    ''' </summary>
    Public Sub QueuePendingReminder(ByVal DaDt As DateTime, ByVal id_imp As Long, ByVal by As Byte)
        ReDim Preserve PendingTimes(PendingCount)
        ReDim Preserve PendingIds(PendingCount)
        ReDim Preserve PendingKinds(PendingCount)
        PendingTimes(PendingCount) = DaDt
        PendingIds(PendingCount) = id_imp
        PendingKinds(PendingCount) = by

        PendingCount += 1

    End Sub

End Module
