' Loads appointment rows from an OleDb data source into a seven-day day view and a month-style
' calendar, and writes one day-view appointment back through DataAccess. SaveAppointment either
' writes a field string that carries a newly generated id (budget 1) or writes new times for the
' id already held in the item's Data. After a successful budget-1 write it calls LoadDayView to
' rebuild the view. Both loaders open their own connection, clear the control's appointments, fill
' them row by row and then refresh the entry counter on MainForm. AppointmentMoved and IsAdding
' are form state that the save and load paths clear when they finish.
Imports Dbi.PIM
Imports Dbi.WinControl.Calendar
Imports Dbi.WinControl.DayView

Partial Public Class CalendarForm2
    Inherits System.Windows.Forms.Form

#Region "Variables"

    Friend WithEvents ContextMenu As ContextMenuStrip
    Friend WithEvents NewItem As ToolStripMenuItem
    Friend WithEvents OpenItem As ToolStripMenuItem
    Friend WithEvents FirstSeparator As ToolStripSeparator
    Friend WithEvents SearchItem As ToolStripMenuItem
    Friend WithEvents SecondSeparator As ToolStripSeparator
    Friend WithEvents DeleteItem As ToolStripMenuItem

    ''' <summary>
    ''' Cleared at the start and end of SaveAppointment and after a completed LoadDayView; none of
    ''' the methods here set it to True.
    ''' </summary>
    Dim AppointmentMoved As Boolean
    ''' <summary>
    ''' Cleared by SaveAppointment at its end, or early when a budget-1 write fails; nothing here
    ''' sets it.
    ''' </summary>
    Dim IsAdding As Boolean

#End Region

#Region "Agenda"

    ''' <summary>
    ''' The index selects an item in the day view's Appointments and must be in range, since an
    ''' out-of-range index throws inside the Try and only a message box follows. With budget 1 the
    ''' item is written under a new id and the whole day view is reloaded. Any other value writes
    ''' new start and end times for the id already in the item's Data and leaves the displayed items
    ''' as they are.
    ''' </summary>
    Sub SaveAppointment(ByVal index As Integer, ByVal budget As Integer)
        AppointmentMoved = False
        Dim camposAppointment As String
        With GetDayView()
            If budget = 1 Then
                Try
                    Me.Cursor = Cursors.Arrow
                    ' CInt throws for non-numeric stored text, and the Catch below turns that into
                    ' an error message, so nothing is written.
                    Dim _cw As Integer = CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071587902), ResourceStrings.GetString(-2071579578), ResourceStrings.GetString(-2071579574)))
                    Dim _ch As Integer = CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071587902), ResourceStrings.GetString(-2071579568), ResourceStrings.GetString(-2071579547)))
                    ' A new code is generated on every call, so saving the same item twice with
                    ' budget 1 yields two different ids.
                    Dim _id = ScheduleHelpers.GenerateUniqueCode()
                    Dim _start_date As Date = .Appointments(index).Start
                    Dim _end_date As Date = .Appointments(index).End
                    Dim _text = .Appointments(index).Text

                    ' Times enter the field string as OLE Automation day numbers, whole days plus
                    ' a fraction for the time: noon on 31 Dec 1899 becomes 1.5.
                    Dim _start As Double = _start_date.ToOADate()
                    Dim _end As Double = _end_date.ToOADate()
                    Dim _resizeableVertically As Integer
                    ' The default passed to GetSetting is the same string as the comparison value,
                    ' so a setting that was never saved gives 1.
                    If GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071587902), ResourceStrings.GetString(-2071584749), ResourceStrings.GetString(-2071584733)) = ResourceStrings.GetString(-2071584733) Then
                        _resizeableVertically = 1
                    Else
                        _resizeableVertically = 0
                    End If

                    Dim cadenaColor As String
                    ' When the setting matches, AppSettings.SeventhDatabase goes into the field
                    ' string; otherwise Nothing is concatenated, which & treats as an empty
                    ' string.
                    If GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071587902), ResourceStrings.GetString(-2071579521), ResourceStrings.GetString(-2071584726)) = ResourceStrings.GetString(-2071584733) Then
                        cadenaColor = AppSettings.SeventhDatabase
                    Else
                        cadenaColor = Nothing
                    End If

                    Dim resp As DatabaseConnections = DataAccess.DataAccess
                    ' CStr formats the day numbers with the current culture, and the same Replace
                    ' is applied to start and end before they are joined with the id, the flag,
                    ' the color value and the two size settings.
                    camposAppointment = ResourceStrings.GetString(-2071584719) & _id & ResourceStrings.GetString(-2071579168) & _
                                        Replace(CStr(_start), ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028)) & ResourceStrings.GetString(-2071579168) & _
                                        Replace(CStr(_end), ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028)) & ResourceStrings.GetString(-2071583848) & _resizeableVertically & _
                                        ResourceStrings.GetString(-2071579377) & cadenaColor & ResourceStrings.GetString(-2071583811) & _
                                        _cw & ResourceStrings.GetString(-2071579168) & _ch & ResourceStrings.GetString(-2071579368)
                    ' A result other than 1 shows an error, clears IsAdding and leaves through
                    ' Exit Sub, so the focus call and the TextChanged reset below are skipped.
                    ' AppointmentMoved was cleared at the top. Finally still restores the cursor.
                    If resp.UpdateRecord(camposAppointment,
                                         QueryMode.Id,
                                         _text) <> 1 Then
                        Me.Cursor = Cursors.Default
                        MessageBox.Show(ResourceStrings.GetString(-2071583988), AppSettings.ErrorCaption, MessageBoxButtons.OK,
                                        MessageBoxIcon.Information)
                        IsAdding = False
                        Exit Sub
                    End If
                    Me.Cursor = Cursors.Default
                    LoadDayView()
                    ' Reminders and the access-date check run only after UpdateRecord reports 1.
                    ScheduleDatabase.ScheduleReminders()
                    EntryOperations.CheckAccessDate()
                Catch ex As Exception
                    MessageBox.Show(ResourceStrings.GetString(-2071583805), AppSettings.ErrorCaption, MessageBoxButtons.OK,
                                    MessageBoxIcon.Information)
                Finally
                    Me.Cursor = Cursors.Default
                End Try
            Else
                Try
                    ' Data was filled by LoadDayView from the row's id column, so this path
                    ' addresses the stored row the item was loaded from.
                    Dim _Id As Long = .Appointments(index).Data
                    Dim _start_date As Date = .Appointments(index).Start
                    Dim _end_date As Date = .Appointments(index).End
                    Dim _text = .Appointments(index).Text

                    Dim _start As Double = _start_date.ToOADate()
                    Dim _end As Double = _end_date.ToOADate()


                    Dim resp As DatabaseConnections = DataAccess.DataAccess
                    ' Only start, end and id enter this string; the text goes to UpdateRecord as a
                    ' separate argument, as on the other path.
                    camposAppointment = ResourceStrings.GetString(-2071579323) & Replace(CStr(_start), ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028)) & _
                                        ResourceStrings.GetString(-2071579290) & Replace(CStr(_end), ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028)) & _
                                        ResourceStrings.GetString(-2071583774) & _Id & String.Empty
                    ' Unlike the budget-1 path, a failed write does not leave early, so the focus
                    ' call and the flag resets still run, and the view is not reloaded on either
                    ' outcome.
                    If resp.UpdateRecord(camposAppointment,
                                         QueryMode.Id,
                                         _text) = 1 Then

                        ScheduleDatabase.ScheduleReminders()
                        EntryOperations.CheckAccessDate()
                    Else

                        MessageBox.Show(ResourceStrings.GetString(-2071583988), AppSettings.ErrorCaption, MessageBoxButtons.OK,
                                        MessageBoxIcon.Information)

                    End If
                Catch ex As Exception
                    MessageBox.Show(ResourceStrings.GetString(-2071583955), AppSettings.ErrorCaption, MessageBoxButtons.OK,
                                    MessageBoxIcon.Information)
                Finally
                    Me.Cursor = Cursors.Default
                End Try
                Me.Cursor = Cursors.Default

            End If
            ' Reached after both branches unless the budget-1 write reported failure and left
            ' through Exit Sub.
            .Focus()

            IsAdding = False
            AppointmentMoved = False
            TextChanged = False
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds the day view from query rows for the seven days starting at
    ''' AppSettings.LastRunTime. The control is emptied and repainted before anything is read, so a
    ''' later error leaves it empty or partly filled and a message box shows the exception text.
    ''' </summary>
    Sub LoadDayView()

        Dim array As dbiAppointmentItem
        Dim _sqlCmd As New OleDb.OleDbCommand
        Dim _sqlConn As OleDb.OleDbConnection
        Dim _dReader As OleDb.OleDbDataReader
        GetDayView().Appointments.Clear()
        GetDayView().Refresh()

        ' Font size and name come from saved settings with resource-string defaults; this runs
        ' before the Try, so a non-numeric stored size throws out of the method.
        Dim _fontSize As Integer = CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071587902), ResourceStrings.GetString(-2071583922), ResourceStrings.GetString(-2071578714)))
        Dim _fontName As String = GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071587902), ResourceStrings.GetString(-2071578751), ResourceStrings.GetString(-2071586585))
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim _source As String = ResourceStrings.GetString(-2071586429) & AppSettings.ThirdDatabase & ResourceStrings.GetString(-2071586514)
            _sqlConn = New OleDb.OleDbConnection(_source)
            _sqlConn.Open()
            _sqlCmd.Connection = _sqlConn
            With GetDayView()
                ' DateEnd is six days after Date, so a Date on Monday runs through Sunday.
                .Days = 7
                .DisplayColumns = CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071587930), ResourceStrings.GetString(-2071587881), ResourceStrings.GetString(-2071587910)))
                .Date = AppSettings.LastRunTime
                .DateEnd = DateAdd(DateInterval.Day, 6.0R, AppSettings.LastRunTime)
                .PrimeTimeStart = 0
                .PrimeTimeEnd = 1439
                .Font = New System.Drawing.Font(String.Empty & _fontName & String.Empty, _fontSize)
                .ShowCurrentTime()
                .DisplayCurrentTime = True

                ' The query gets the start day number and that number plus 7; a start of 45000
                ' gives bounds 45000 and 45007.
                _sqlCmd.CommandText = ResourceStrings.GetString(-2071583920) & AppSettings.SeventhDatabase & _
                                 ResourceStrings.GetString(-2071584109) & .Date.Date.ToOADate() & _
                                 ResourceStrings.GetString(-2071584071) & .Date.Date.ToOADate() + 7 & ResourceStrings.GetString(-2071579368)

                _dReader = _sqlCmd.ExecuteReader()
                If _dReader.HasRows Then
                    Do While _dReader.Read
                        ' Keeps only rows whose start falls on a whole day no later than start
                        ' plus 6: with a start of 45000, a row at 45006.75 is shown and one at
                        ' 45007.2 is skipped.
                        If Int(CDbl(_dReader(ResourceStrings.GetString(-2071588288)))) <= .Date.Date.ToOADate() + 6 Then
                            array = New dbiAppointmentItem
                            array.Font = New System.Drawing.Font(_fontName, _fontSize, FontStyle.Regular)
                            ' SaveAppointment reads this id back from Data when writing an
                            ' existing item.
                            array.Data = CInt(_dReader(ResourceStrings.GetString(-2071584051)))
                            array.AllDayEvent = False
                            array.Start = System.DateTime.FromOADate(CDbl(_dReader(ResourceStrings.GetString(-2071588288))))
                            array.End = System.DateTime.FromOADate(CDbl(_dReader(ResourceStrings.GetString(-2071584044))))
                            ' A positive value in this column gives the white-to-gold gradient and
                            ' one EntryID; zero or negative gives white-to-light-green and the
                            ' other.
                            If CInt(_dReader(ResourceStrings.GetString(-2071584027))) > 0 Then
                                array.EntryID = ResourceStrings.GetString(-2071584012)
                                array.BackColor = System.Drawing.Color.White
                                array.BackColorTo = System.Drawing.Color.Gold
                            Else
                                array.EntryID = ResourceStrings.GetString(-2071584004)
                                array.BackColor = System.Drawing.Color.White
                                array.BackColorTo = System.Drawing.Color.LightGreen
                            End If

                            ' Texts longer than 60 characters keep only their first 60, so a
                            ' 75-character text shows 60.
                            If (CStr(_dReader(ResourceStrings.GetString(-2071588057))).Length <= 60) Then
                                array.Text = CStr(_dReader(ResourceStrings.GetString(-2071588057)))
                            Else
                                array.Text = CStr(_dReader(ResourceStrings.GetString(-2071588057))).Remove(60)
                            End If
                            .Appointments.Add(array)

                        End If
                    Loop
                End If
                _dReader.Close()

                ' The MainForm counter shows what CountEntriesOnDate reports for the LastRunTime
                ' date; zero brings lblAvisosRojo to the front and any other count brings
                ' lblAvisosVerde.
                Dim las As Integer = EntryOperations.CountEntriesOnDate(AppSettings.LastRunTime.Date)
                My.Forms.MainForm.lblContAvisos.Text = las.ToString
                If las = 0 Then
                    My.Forms.MainForm.lblAvisosRojo.BringToFront()
                Else
                    My.Forms.MainForm.lblAvisosVerde.BringToFront()
                End If

            End With
            If _dReader.IsClosed = False Then
                _dReader.Close()
            End If

            _sqlCmd.Dispose()
            If _sqlConn.State <> ConnectionState.Closed Then
                _sqlConn.Close()
            End If
            ' Cleared only when the load completes; an exception skips this and leaves the flag as
            ' it was.
            AppointmentMoved = False
        Catch exp As Exception
            MessageBox.Show(ResourceStrings.GetString(-2071584252) & exp.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK,
                            MessageBoxIcon.Information)
        Finally
            ' Runs on success and on failure, so the reader is closed and the connection disposed
            ' even when the query or a row conversion throws.
            If _dReader IsNot Nothing AndAlso Not _dReader.IsClosed Then
                _dReader.Close()
            End If
            If _sqlConn IsNot Nothing Then
                _sqlConn.Dispose()
            End If
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Fills the month-style calendar with the entries between DateStart and DateEnd, each shown as
    ''' a single point in time at its start. tmp_lent does two jobs: the value 60 limits the range
    ''' to the week containing LastRunTime while any other value spans DateRows whole weeks, and in
    ''' both cases it is the most characters of each text kept.
    ''' </summary>
    Sub LoadCalendarRange(ByVal tmp_lent As Integer)

        Dim _sqlCmd As New OleDb.OleDbCommand
        Dim array As dbiAppointmentItem
        Dim _sqlConn As OleDb.OleDbConnection
        Dim _dReader As OleDb.OleDbDataReader
        ' Uses its own resource-string default, separate from the one LoadDayView passes, and is
        ' read before the Try, so a non-numeric stored size throws out of the method.
        Dim _fontSize As Integer = CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071587902), ResourceStrings.GetString(-2071583922), ResourceStrings.GetString(-2071584228)))
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim _source As String = ResourceStrings.GetString(-2071586429) & AppSettings.ThirdDatabase & ResourceStrings.GetString(-2071586514)
            _sqlConn = New OleDb.OleDbConnection(_source)
            _sqlConn.Open()
            _sqlCmd.Connection = _sqlConn
            With GetCalendar()
                .Appointments.Clear()
                ' The date text is built from the month and year of LastRunTime and parsed by
                ' CDate under the current culture. _dateStart then sets the number of week rows
                ' and, outside the 60 case, the range start.
                Dim ape As String = ResourceStrings.GetString(-2071584220) & DateAndTime.Month(AppSettings.LastRunTime) & ResourceStrings.GetString(-2071588037) & DateAndTime.Year(AppSettings.LastRunTime)
                Dim _dateStart As Date = CDate(ape).Date
                .DateRows = ScheduleHelpers.GetDisplayWeekRows(_dateStart)
                .Date = AppSettings.LastRunTime
                .Font = New System.Drawing.Font(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071587902), ResourceStrings.GetString(-2071578751), ResourceStrings.GetString(-2071586585)), _fontSize)

                ' If FirstDayOfWeek is neither Monday nor Sunday, neither branch runs and
                ' DateStart and DateEnd keep what the control already held.
                If tmp_lent = 60 Then
                    If .FirstDayOfWeek = DayOfWeek.Monday Then
                        Dim cl As Integer
                        ' Steps back to the Monday on or before LastRunTime: a Wednesday
                        ' (DayOfWeek 3) gives -2, and a Sunday, which is 0, gives -6.
                        cl = CInt(IIf(AppSettings.LastRunTime.DayOfWeek = DayOfWeek.Sunday, -6, -CInt(AppSettings.LastRunTime.DayOfWeek) + 1))
                        .DateStart = DateAdd(DateInterval.Day, cl, AppSettings.LastRunTime)
                        .DateEnd = DateAdd(DateInterval.Day, 7, .DateStart)
                    ElseIf .FirstDayOfWeek = DayOfWeek.Sunday Then
                        ' Steps back to the Sunday on or before LastRunTime: a Wednesday gives -3
                        ' and a Sunday gives 0.
                        Dim cl As Integer = -CInt(AppSettings.LastRunTime.DayOfWeek)
                        .DateStart = DateAdd(DateInterval.Day, cl, AppSettings.LastRunTime)
                        .DateEnd = DateAdd(DateInterval.Day, 7, .DateStart)
                    End If

                Else
                    ' Starts at 0, so when the first weekday is neither Monday nor Sunday the
                    ' range begins at _dateStart itself.
                    Dim _dInteger As Integer
                    If .FirstDayOfWeek = DayOfWeek.Monday Then
                        _dInteger = CInt(IIf(_dateStart.DayOfWeek = DayOfWeek.Sunday, -6,
                                        -CInt(_dateStart.DayOfWeek) + 1))
                    ElseIf .FirstDayOfWeek = DayOfWeek.Sunday Then
                        _dInteger = -CInt(_dateStart.DayOfWeek)
                    End If
                    .DateStart = DateAdd(DateInterval.Day, _dInteger, _dateStart)
                    ' Covers every displayed row: five rows give 35 days after DateStart.
                    .DateEnd = DateAdd(DateInterval.Day, .DateRows * 7, .DateStart)
                End If

                ' Both bounds go into the query as whole-day OLE Automation numbers, with the time
                ' of day dropped by .Date.
                _sqlCmd.CommandText = ResourceStrings.GetString(-2071584213) & .DateStart.Date.ToOADate() & _
                ResourceStrings.GetString(-2071584071) & .DateEnd.Date.ToOADate() & _
                ResourceStrings.GetString(-2071584166) & AppSettings.SeventhDatabase & _
                ResourceStrings.GetString(-2071583359)
                _dReader = _sqlCmd.ExecuteReader()
                If _dReader.HasRows = True Then
                    Do While _dReader.Read
                        array = New dbiAppointmentItem

                        ' Each item starts with the default EntryID, replaced below only when the
                        ' flag column is positive; unlike the day view, no gradient colors are
                        ' set.
                        array.EntryID = ResourceStrings.GetString(-2071584004)
                        ' The font name is the resource-string default, not the saved font name
                        ' applied to the control.
                        array.Font = New System.Drawing.Font(ResourceStrings.GetString(-2071586585),
                                                             _fontSize, FontStyle.Regular)
                        array.Data = CInt(_dReader(ResourceStrings.GetString(-2071584051)))

                        If (CInt(_dReader(ResourceStrings.GetString(-2071584027))) > 0) Then
                            array.EntryID = ResourceStrings.GetString(-2071584012)
                        End If

                        Dim tmp As String = ScheduleHelpers.NormalizeText(CStr(_dReader(ResourceStrings.GetString(-2071588057))))
                        ' Normalized text longer than tmp_lent is cut to that many characters;
                        ' with tmp_lent 60 a 75-character text keeps 60.
                        If tmp.Length > tmp_lent Then
                            array.Text = tmp.Remove(tmp_lent)
                        Else
                            array.Text = tmp
                        End If
                        Dim fechaInicio As Date = System.DateTime.FromOADate(CDbl(_dReader(ResourceStrings.GetString(-2071588288))))
                        array.Start = fechaInicio
                        ' End equals Start, so only the start decides where an entry appears.
                        array.End = array.Start
                        .Appointments.Add(array)
                    Loop
                End If
                _dReader.Close()
                ' Refreshes the same MainForm counter and labels as LoadDayView, for the
                ' LastRunTime date rather than the calendar range.
                Dim las As Integer = EntryOperations.CountEntriesOnDate(AppSettings.LastRunTime.Date)
                My.Forms.MainForm.lblContAvisos.Text = las.ToString
                If las = 0 Then
                    My.Forms.MainForm.lblAvisosRojo.BringToFront()
                Else
                    My.Forms.MainForm.lblAvisosVerde.BringToFront()
                End If
            End With
            If _dReader.IsClosed = False Then
                _dReader.Close()
            End If
            _sqlCmd.Dispose()
            If _sqlConn.State <> ConnectionState.Closed Then
                _sqlConn.Close()
            End If
        Catch exp As Exception
            MessageBox.Show(ResourceStrings.GetString(-2071583333) & exp.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK,
                            MessageBoxIcon.Information)
        Finally
            ' As in LoadDayView, Finally closes and disposes what was opened whether or not the
            ' load threw; this method never touches AppointmentMoved.
            If _dReader IsNot Nothing AndAlso Not _dReader.IsClosed Then
                _dReader.Close()
            End If
            If _sqlConn IsNot Nothing Then
                _sqlConn.Dispose()
            End If
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region

End Class
