' Loads a seven-day window of appointments from an OleDb database into the form's day-view
' control, with the window starting at AppSettings.LastRunTime. The code first clears the control
' and applies display settings read through GetSetting. It then opens one connection and runs two
' queries, one after the other, on the same command. Rows from the first query carry one OADate
' day value and become a single item, a copy on each of seven days, or one item on the next
' matching date that ScheduleHelpers finds. Rows from the second query carry two OADate bounds and
' get an item on every window day inside those bounds. NotesBox is used as a scratch control to
' turn each row's notes into fallback text, and at the end a count from ScheduleDatabase is shown
' on MainForm.
Imports System.Data.OleDb
Imports Dbi.PIM
Imports Dbi.WinControl.DayView

Partial Public NotInheritable Class CalendarForm
    Inherits System.Windows.Forms.Form

#Region "'Metodi"
    ''' <summary>
    ''' Rebuilds the whole view on every call. Every item takes its Start and End from
    ''' ScheduleHelpers.BuildDateTimeFromParts, given an OADate day number and a time value read
    ''' from the row, and takes the row's integer key as Data. Font, text fallback and image rules
    ''' repeat the same way in each branch, so a change to one branch usually has to be made in all
    ''' of them.
    ''' </summary>
    Public Sub LoadAppointments()
        ' One variable is reused for each item built; each loop pass assigns a new instance before
        ' filling it, so items already added are not changed.
        Dim e As dbiAppointmentItem
        Dim reader As OleDb.OleDbDataReader = Nothing
        Dim dayView As dbiDayView
        Dim i As Integer
        Dim todayCount As Integer
        Dim fontSize As Integer
        Dim command As New OleDb.OleDbCommand
        Dim connection As OleDb.OleDbConnection = Nothing
        Dim connectionString As String
        ' Holds the OADate day returned by ScheduleHelpers.FindMatchingDate; a value of zero or
        ' less means no item is added for that row.
        Dim nextDate As Double

        ' The cast shows that Appointments derives from CollectionBase, which is where the public
        ' Clear comes from. Clearing first keeps a repeated call from adding the same items twice,
        ' and Refresh repaints the empty view before the slower load starts.
        DirectCast(DayViewPanel.Appointments, System.Collections.CollectionBase).Clear()
        DirectCast(DayViewPanel, Control).Refresh()
        ' This is read before the Try, so a stored value that CInt cannot convert throws here and
        ' is not handled by this method's Catch. The fourth argument is the default GetSetting
        ' returns when nothing is stored.
        fontSize = CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071587930),
                                   ResourceStrings.GetString(-2071583922), ResourceStrings.GetString(-2071578714)))

        Try
            ' The wait cursor is put back in the Finally block, so it is restored on both the
            ' normal and the error path.
            Me.Cursor = Cursors.WaitCursor

            DayViewPanel.Date = AppSettings.LastRunTime
            ' The window covers the start day plus six more. For example, a LastRunTime on a
            ' Monday sets DateEnd to the following Sunday, which matches the seven columns set
            ' below.
            DayViewPanel.DateEnd = DateAdd(DateInterval.Day, 6, AppSettings.LastRunTime)
            DirectCast(DayViewPanel, Control).Font = New Font(ResourceStrings.GetString(-2071586585), fontSize)

            DayViewPanel.ShowCurrentTime()
            DayViewPanel.DisplayCurrentTime = True
            ' The connection string wraps the AppSettings.SecondDatabase path in two resource
            ' fragments. The query text later also inserts AppSettings.SeventhDatabase.
            connectionString = ResourceStrings.GetString(-2071586429) & AppSettings.SecondDatabase & ResourceStrings.GetString(-2071586557)
            connection = New OleDb.OleDbConnection(connectionString)
            connection.Open()

            command.Connection = connection
            dayView = DayViewPanel
            ' Seven days matches every loop below, which runs i from 0 to 6 over the window.
            dayView.Days = 7

            dayView.DisplayColumns = CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071587930), ResourceStrings.GetString(-2071587881), ResourceStrings.GetString(-2071587910)))
            dayView.MaxAllDayApps = CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071587930), ResourceStrings.GetString(-2071534024), ResourceStrings.GetString(-2071564819)))
            ' The stored setting is read as a number of slots per hour and turned into minutes per
            ' slot. For example, 4 gives 60/4 = 15, and 7 gives 8.57, which CInt rounds to 9. A
            ' stored 0 makes the division Infinity, and CInt then throws an OverflowException that
            ' the Catch reports.
            dayView.TimeIncrement = CInt(60 / CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071587930), ResourceStrings.GetString(-2071531433), ResourceStrings.GetString(-2071564827))))
            dayView.PrimeTimeStart = CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071587930), ResourceStrings.GetString(-2071534065), ResourceStrings.GetString(-2071534050)))
            dayView.PrimeTimeEnd = CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071587930), ResourceStrings.GetString(-2071534044), ResourceStrings.GetString(-2071534029)))
            dayView.Date = AppSettings.LastRunTime
            dayView.DateEnd = DateAdd(DateInterval.Day, 6, AppSettings.LastRunTime)

            DirectCast(dayView, Control).Font = New Font(ResourceStrings.GetString(-2071586585), fontSize, FontStyle.Regular)

            ' Runs only after the window dates and display settings have been applied to the
            ' control.
            LoadCustomAreas()

            ' Because + binds tighter than &, the start day number plus 6 is added before it is
            ' turned into text. For example, 45000 becomes "45006", not "450006". Date.Date makes
            ' the serial a whole number, so no decimal separator appears in the SQL text.
            command.CommandText = ResourceStrings.GetString(-2071503344) & AppSettings.SeventhDatabase & ResourceStrings.GetString(-2071505449) & dayView.Date.Date.ToOADate() &
                                  ResourceStrings.GetString(-2071584071) & dayView.Date.Date.ToOADate() + 6 &
                                  ResourceStrings.GetString(-2071508831) & dayView.Date.Date.ToOADate() &
                                  ResourceStrings.GetString(-2071505632)

            reader = command.ExecuteReader

            ' With no rows, the loop is skipped and the reader is still closed below before the
            ' second query.
            If reader.HasRows Then
                While reader.Read
                    ' NotesBox is set again for every row, either to the notes or to empty, so
                    ' fallback text never carries over from the previous row. When the notes
                    ' contain the resource marker they are assigned as Rtf, so that NotesBox.Text
                    ' afterwards gives the plain text used below.
                    If Not IsDBNull(reader.Item(ResourceStrings.GetString(-2071588057))) Then
                        If CStr(reader.Item(ResourceStrings.GetString(-2071588057))).Contains(ResourceStrings.GetString(-2071506352)) = True Then
                            NotesBox.Rtf = CStr(reader.Item(ResourceStrings.GetString(-2071588057)))
                        Else
                            NotesBox.Text = CStr(reader.Item(ResourceStrings.GetString(-2071588057)))
                        End If
                    Else
                        NotesBox.Text = System.String.Empty
                    End If

                    ' Rows whose day falls before the window start can only appear as repeats.
                    ' Rows on or after the start are handled in the Else branch further down.
                    If CDbl(reader.Item(ResourceStrings.GetString(-2071588288))) < dayView.Date.Date.ToOADate() Then
                        ' The value 1 here means one copy on each of the seven window days,
                        ' whatever the row's own day is.
                        If CInt(reader.Item(ResourceStrings.GetString(-2071548706))) = 1 Then
                            todayCount = todayCount + 1
                            i = 0
                            While i <= 6

                                e = New Dbi.PIM.dbiAppointmentItem
                                ' Every generated repeat in this method is given this same EntryID
                                ' resource. Single items start with a different one.
                                e.EntryID = ResourceStrings.GetString(-2071584012)
                                e.Font = New Font(ResourceStrings.GetString(-2071586585), fontSize, FontStyle.Regular)
                                ' Data stores the row's integer key. The integer key and ContactID
                                ' are what tie a drawn item back to its row.
                                e.Data = CInt(reader.Item(ResourceStrings.GetString(-2071584051)))
                                'descrizione
                                If Not IsDBNull(reader.Item(ResourceStrings.GetString(-2071543868))) Then
                                    ' Text comes from the row when that column is non-empty;
                                    ' ContactID is copied only in that case. Otherwise the trimmed
                                    ' notes are used, cut to 60 characters; for example, 75
                                    ' trimmed characters keep the first 60.
                                    If CStr(reader.Item(ResourceStrings.GetString(-2071543868))).Length > 0 Then
                                        e.Text = CStr(reader.Item(ResourceStrings.GetString(-2071543868)))
                                        e.ContactID = CStr(reader.Item(ResourceStrings.GetString(-2071548924)))
                                    Else
                                        If NotesBox.Text.Trim.Length > 60 Then
                                            e.Text = NotesBox.Text.Trim.Remove(60)
                                        Else
                                            e.Text = NotesBox.Text.Trim
                                        End If
                                    End If
                                Else
                                    ' When that column is null and the notes are empty, Text is
                                    ' left unset on the item.
                                    If NotesBox.Text <> System.String.Empty Then
                                        If NotesBox.Text.Trim.Length > 60 Then
                                            e.Text = NotesBox.Text.Trim.Remove(60)
                                        Else
                                            e.Text = NotesBox.Text.Trim
                                        End If
                                    End If
                                End If

                                ' A start-time value of -1 marks an all-day entry. It is placed at
                                ' time 0 on its day, with End equal to Start.
                                If CInt(reader.Item(ResourceStrings.GetString(-2071548549))) = (-1) Then
                                    e.AllDayEvent = True
                                    ' The window start day number plus i gives each day of the
                                    ' window; for example, 45000 + 3 is the fourth column.
                                    e.Start = ScheduleHelpers.BuildDateTimeFromParts(dayView.Date.Date.ToOADate() + i, 0)
                                    e.End = e.Start

                                    e.BackColor = System.Drawing.Color.Bisque
                                    e.BackColorTo = System.Drawing.Color.BurlyWood

                                Else

                                    ' Timed copies use the row's start and end time values on day
                                    ' i of the window.
                                    e.Start = ScheduleHelpers.BuildDateTimeFromParts(dayView.Date.Date.ToOADate() + i, CInt(reader.Item(ResourceStrings.GetString(-2071548549))))
                                    e.End = ScheduleHelpers.BuildDateTimeFromParts(dayView.Date.Date.ToOADate() + i, CInt(reader.Item(ResourceStrings.GetString(-2071548800))))
                                    ' Any value below 100 picks image 0; 100 or more picks image
                                    ' 1.
                                    If CInt(reader.Item(ResourceStrings.GetString(-2071548704))) < 100 Then
                                        e.Image1 = 0

                                    Else
                                        e.Image1 = 1
                                    End If

                                    ' Repeats always use image 11 here. Single items later take
                                    ' Image2 from a row column instead.
                                    e.Image2 = 11
                                    ' When the row's boolean flag is true, image 10 is added and a
                                    ' separate color pair is used. The pairs differ between
                                    ' repeats, single items and range items.
                                    If CBool(reader.Item(ResourceStrings.GetString(-2071548745))) = True Then
                                        e.Image3 = 10
                                        e.BackColor = System.Drawing.Color.GhostWhite
                                        e.BackColorTo = System.Drawing.Color.Thistle
                                    Else

                                        e.BackColor = System.Drawing.Color.Ivory
                                        e.BackColorTo = System.Drawing.Color.YellowGreen
                                    End If

                                End If
                                dayView.Appointments.Add(e)
                                i = i + 1
                            End While

                        Else
                            ' The row's day value, the repeat value and the window start are
                            ' passed in. The result is taken as the OADate day on which to show
                            ' one item.
                            nextDate = ScheduleHelpers.FindMatchingDate(CDbl(reader.Item(ResourceStrings.GetString(-2071588288))), CInt(reader.Item(ResourceStrings.GetString(-2071548706))),
                                                                        dayView.Date.Date.ToOADate())
                            If nextDate > 0 Then
                                ' This is compared with today's date, not with the window start,
                                ' so it can differ from the window's first day when LastRunTime is
                                ' not today.
                                If Now.Date = System.DateTime.FromOADate(nextDate).Date Then
                                    todayCount = todayCount + 1
                                End If
                                e = New Dbi.PIM.dbiAppointmentItem
                                e.EntryID = ResourceStrings.GetString(-2071584012)
                                e.Font = New Font(ResourceStrings.GetString(-2071586585), fontSize, FontStyle.Regular)
                                e.Data = CInt(reader.Item(ResourceStrings.GetString(-2071584051)))
                                'descrizione
                                If Not IsDBNull(reader.Item(ResourceStrings.GetString(-2071543868))) Then
                                    If CStr(reader.Item(ResourceStrings.GetString(-2071543868))).Length > 0 Then
                                        e.Text = CStr(reader.Item(ResourceStrings.GetString(-2071543868)))
                                        e.ContactID = CStr(reader.Item(ResourceStrings.GetString(-2071548924)))
                                    Else
                                        If NotesBox.Text.Trim.Length > 60 Then
                                            e.Text = NotesBox.Text.Trim.Remove(60)
                                        Else
                                            e.Text = NotesBox.Text.Trim
                                        End If
                                    End If
                                Else
                                    If NotesBox.Text <> System.String.Empty Then
                                        If NotesBox.Text.Trim.Length > 60 Then
                                            e.Text = NotesBox.Text.Trim.Remove(60)
                                        Else
                                            e.Text = NotesBox.Text.Trim
                                        End If
                                    End If
                                End If

                                If CInt(reader.Item(ResourceStrings.GetString(-2071548549))) = (-1) Then
                                    e.AllDayEvent = True
                                    ' All-day items land on the found day at time 0, the same
                                    ' all-day rule used for the daily repeats.
                                    e.Start = ScheduleHelpers.BuildDateTimeFromParts(nextDate, 0)
                                    e.End = e.Start
                                    e.BackColor = System.Drawing.Color.Bisque
                                    e.BackColorTo = System.Drawing.Color.BurlyWood

                                Else
                                    e.Start = ScheduleHelpers.BuildDateTimeFromParts(nextDate, CInt(reader.Item(ResourceStrings.GetString(-2071548549))))
                                    e.End = ScheduleHelpers.BuildDateTimeFromParts(nextDate, CInt(reader.Item(ResourceStrings.GetString(-2071548800))))
                                    If CInt(reader.Item(ResourceStrings.GetString(-2071548704))) < 100 Then
                                        e.Image1 = 0

                                    Else
                                        e.Image1 = 1
                                    End If

                                    e.Image2 = 11
                                    If CBool(reader.Item(ResourceStrings.GetString(-2071548745))) = True Then
                                        e.Image3 = 10
                                        e.BackColor = System.Drawing.Color.GhostWhite
                                        e.BackColorTo = System.Drawing.Color.Thistle
                                    Else

                                        e.BackColor = System.Drawing.Color.Ivory
                                        e.BackColorTo = System.Drawing.Color.YellowGreen
                                    End If

                                End If
                                dayView.Appointments.Add(e)
                            End If

                        End If
                    Else
                        ' Rows dated on or after the window start are shown only up to start + 6.
                        ' For example, with the start at 45000, a row at 45007 is skipped
                        ' completely, including its repeats.
                        If CDbl(reader.Item(ResourceStrings.GetString(-2071588288))) <= dayView.Date.Date.ToOADate() + 6 Then

                            ' An exact match on the start day number counts as today for this
                            ' branch.
                            If CDbl(reader.Item(ResourceStrings.GetString(-2071588288))) = dayView.Date.Date.ToOADate() Then
                                todayCount = todayCount + 1
                            End If
                            e = New Dbi.PIM.dbiAppointmentItem
                            ' Single items start with their own EntryID resource. It is replaced
                            ' just below by the repeat resource whenever the repeat value is
                            ' positive.
                            e.EntryID = ResourceStrings.GetString(-2071584004)

                            e.Font = New Font(ResourceStrings.GetString(-2071586585), fontSize, FontStyle.Regular)
                            e.Data = CInt(reader.Item(ResourceStrings.GetString(-2071584051)))
                            If CInt(reader.Item(ResourceStrings.GetString(-2071548706))) > 0 Then
                                e.EntryID = ResourceStrings.GetString(-2071584012)
                            End If

                            'descrizione
                            If Not IsDBNull(reader.Item(ResourceStrings.GetString(-2071543868))) Then
                                If CStr(reader.Item(ResourceStrings.GetString(-2071543868))).Length > 0 Then
                                    e.Text = CStr(reader.Item(ResourceStrings.GetString(-2071543868)))
                                    e.ContactID = CStr(reader.Item(ResourceStrings.GetString(-2071548924)))
                                Else
                                    If NotesBox.Text.Trim.Length > 60 Then
                                        e.Text = NotesBox.Text.Trim.Remove(60)
                                    Else
                                        e.Text = NotesBox.Text.Trim
                                    End If
                                End If
                            Else
                                If NotesBox.Text <> System.String.Empty Then
                                    If NotesBox.Text.Trim.Length > 60 Then
                                        e.Text = NotesBox.Text.Trim.Remove(60)
                                    Else
                                        e.Text = NotesBox.Text.Trim
                                    End If
                                End If
                            End If


                            ' The all-day rule is the same as elsewhere (-1 means time 0 with End
                            ' equal to Start), but this branch uses its own color pair.
                            If CInt(reader.Item(ResourceStrings.GetString(-2071548549))) = (-1) Then
                                e.AllDayEvent = True
                                e.Start = ScheduleHelpers.BuildDateTimeFromParts(CDbl(reader.Item(ResourceStrings.GetString(-2071588288))), 0)
                                e.End = ScheduleHelpers.BuildDateTimeFromParts(CDbl(reader.Item(ResourceStrings.GetString(-2071588288))), 0)
                                e.BackColor = System.Drawing.Color.OldLace
                                e.BackColorTo = System.Drawing.Color.BurlyWood
                            Else
                                ' Single items use the row's own day number rather than a window
                                ' offset.
                                e.Start = ScheduleHelpers.BuildDateTimeFromParts(CDbl(reader.Item(ResourceStrings.GetString(-2071588288))), CInt(reader.Item(ResourceStrings.GetString(-2071548549))))
                                e.End = ScheduleHelpers.BuildDateTimeFromParts(CDbl(reader.Item(ResourceStrings.GetString(-2071588288))), CInt(reader.Item(ResourceStrings.GetString(-2071548800))))

                                If CInt(reader.Item(ResourceStrings.GetString(-2071548704))) < 100 Then
                                    e.Image1 = 0
                                Else
                                    e.Image1 = 1
                                End If

                                ' Unlike repeats, single items take Image2 from a row column, so
                                ' the image shown depends on the stored value.
                                e.Image2 = CInt(reader.Item(ResourceStrings.GetString(-2071506333)))
                                If CBool(reader.Item(ResourceStrings.GetString(-2071548745))) = True Then
                                    e.Image3 = 10
                                    e.BackColor = System.Drawing.Color.AntiqueWhite
                                    e.BackColorTo = System.Drawing.Color.LightCoral

                                Else
                                    e.BackColor = System.Drawing.Color.LightCyan
                                    e.BackColorTo = System.Drawing.Color.CornflowerBlue
                                End If

                                ' This check runs after the flag colors are set, so a value of 1
                                ' or 2 overrides them, each with its own target color. Any other
                                ' value keeps the flag colors.
                                If CInt(reader.Item(ResourceStrings.GetString(-2071548725))) = 1 Then
                                    e.BackColor = System.Drawing.Color.AntiqueWhite
                                    e.BackColorTo = System.Drawing.Color.Yellow
                                Else
                                    If CInt(reader.Item(ResourceStrings.GetString(-2071548725))) = 2 Then
                                        e.BackColor = System.Drawing.Color.AntiqueWhite
                                        e.BackColorTo = System.Drawing.Color.OrangeRed
                                    End If
                                End If

                            End If

                            ' The row's own item is added before any daily copies, so the original
                            ' day is not duplicated by the loop below.
                            dayView.Appointments.Add(e)



                            ' The copies start at i = 1 because day 0 is the item just added. They
                            ' follow the row's own day, not the window start, so a row at start +
                            ' 4 gets copies at +5 through +10, past DateEnd.
                            If CInt(reader.Item(ResourceStrings.GetString(-2071548706))) = 1 Then
                                i = 1
                                While i <= 6

                                    e = New Dbi.PIM.dbiAppointmentItem
                                    e.EntryID = ResourceStrings.GetString(-2071584012)
                                    e.Font = New Font(ResourceStrings.GetString(-2071586585), fontSize, FontStyle.Regular)
                                    e.Data = CInt(reader.Item(ResourceStrings.GetString(-2071584051)))
                                    'descrizione
                                    If Not IsDBNull(reader.Item(ResourceStrings.GetString(-2071543868))) Then
                                        If CStr(reader.Item(ResourceStrings.GetString(-2071543868))).Length > 0 Then
                                            e.Text = CStr(reader.Item(ResourceStrings.GetString(-2071543868)))
                                            e.ContactID = CStr(reader.Item(ResourceStrings.GetString(-2071548924)))
                                        Else
                                            If NotesBox.Text.Trim.Length > 60 Then
                                                e.Text = NotesBox.Text.Trim.Remove(60)
                                            Else
                                                e.Text = NotesBox.Text.Trim
                                            End If
                                        End If
                                    Else
                                        If NotesBox.Text <> System.String.Empty Then
                                            If NotesBox.Text.Trim.Length > 60 Then
                                                e.Text = NotesBox.Text.Trim.Remove(60)
                                            Else
                                                e.Text = NotesBox.Text.Trim
                                            End If
                                        End If
                                    End If

                                    If CInt(reader.Item(ResourceStrings.GetString(-2071548549))) = (-1) Then
                                        e.AllDayEvent = True
                                        ' Copies are placed on the row's day number plus i; for
                                        ' example, 45002 + 1 through 45002 + 6.
                                        e.Start = ScheduleHelpers.BuildDateTimeFromParts(CDbl(reader.Item(ResourceStrings.GetString(-2071588288))) + i, 0)
                                        e.End = ScheduleHelpers.BuildDateTimeFromParts(CDbl(reader.Item(ResourceStrings.GetString(-2071588288))) + i, 0)

                                        e.BackColor = System.Drawing.Color.Bisque
                                        e.BackColorTo = System.Drawing.Color.BurlyWood
                                    Else
                                        e.Start = ScheduleHelpers.BuildDateTimeFromParts(CDbl(reader.Item(ResourceStrings.GetString(-2071588288))) + i, CInt(reader.Item(ResourceStrings.GetString(-2071548549))))
                                        e.End = ScheduleHelpers.BuildDateTimeFromParts(CDbl(reader.Item(ResourceStrings.GetString(-2071588288))) + i, CInt(reader.Item(ResourceStrings.GetString(-2071548800))))
                                        If CInt(reader.Item(ResourceStrings.GetString(-2071548704))) < 100 Then
                                            e.Image1 = 0

                                        Else
                                            e.Image1 = 1
                                        End If

                                        e.Image2 = 11
                                        If CBool(reader.Item(ResourceStrings.GetString(-2071548745))) = True Then
                                            e.Image3 = 10
                                            e.BackColor = System.Drawing.Color.GhostWhite
                                            e.BackColorTo = System.Drawing.Color.Thistle
                                        Else

                                            e.BackColor = System.Drawing.Color.Ivory
                                            e.BackColorTo = System.Drawing.Color.YellowGreen
                                        End If

                                    End If
                                    dayView.Appointments.Add(e)
                                    i = i + 1
                                End While
                            End If

                        End If

                    End If
                End While

            End If
            ' The first reader is closed before the same command is given new text and executed
            ' again, which frees the connection for the second query.
            reader.Close()

            ' The window start day number is inserted at every place in the query text, so this
            ' query is anchored only to the window start. Its rows are then tested against all
            ' seven days in the loop below.
            command.CommandText = ResourceStrings.GetString(-2071506313) & AppSettings.SeventhDatabase & ResourceStrings.GetString(-2071505449) & dayView.Date.Date.ToOADate() &
             ResourceStrings.GetString(-2071584071) & dayView.Date.Date.ToOADate() & ResourceStrings.GetString(-2071507924) & dayView.Date.Date.ToOADate() &
             ResourceStrings.GetString(-2071584071) & dayView.Date.Date.ToOADate() & ResourceStrings.GetString(-2071507893) & dayView.Date.Date.ToOADate() &
             ResourceStrings.GetString(-2071572610) & dayView.Date.Date.ToOADate() & ResourceStrings.GetString(-2071505632)

            reader = command.ExecuteReader
            If reader.HasRows Then

                While reader.Read
                    ' Same notes handling as in the first query: NotesBox is reset for every row,
                    ' and RTF content is loaded through Rtf so that its Text gives the plain text.
                    If Not IsDBNull(reader.Item(ResourceStrings.GetString(-2071588057))) Then
                        If CStr(reader.Item(ResourceStrings.GetString(-2071588057))).Contains(ResourceStrings.GetString(-2071506352)) = True Then
                            NotesBox.Rtf = CStr(reader.Item(ResourceStrings.GetString(-2071588057)))
                        Else
                            NotesBox.Text = CStr(reader.Item(ResourceStrings.GetString(-2071588057)))
                        End If
                    Else
                        NotesBox.Text = System.String.Empty
                    End If

                    ' Every row is checked against all seven window days, and an item is added for
                    ' each day inside the row's two bounds.
                    i = 0
                    While i <= 6

                        e = New Dbi.PIM.dbiAppointmentItem
                        ' Range items use their own EntryID resource, distinct from both the
                        ' single and the repeat ones.
                        e.EntryID = ResourceStrings.GetString(-2071555182)
                        e.Font = New Font(ResourceStrings.GetString(-2071586585), fontSize, FontStyle.Regular)

                        ' Both bounds are inclusive. For example, with the window start at 45000
                        ' and a row running from 45001 to 45003, items are added for i = 1, 2 and
                        ' 3.
                        If dayView.Date.Date.ToOADate() + i >= CDbl(reader.Item(ResourceStrings.GetString(-2071588288))) And dayView.Date.Date.ToOADate() + i <= CDbl(reader.Item(ResourceStrings.GetString(-2071584044))) Then

                            If i = 0 Then
                                todayCount = todayCount + 1
                            End If
                            e.Data = CInt(reader.Item(ResourceStrings.GetString(-2071584051)))
                            If Not IsDBNull(reader.Item(ResourceStrings.GetString(-2071543868))) Then

                                'descrizione
                                If CStr(reader.Item(ResourceStrings.GetString(-2071543868))).Length > 0 Then
                                    e.Text = CStr(reader.Item(ResourceStrings.GetString(-2071543868)))
                                    e.ContactID = CStr(reader.Item(ResourceStrings.GetString(-2071548924)))
                                Else
                                    If NotesBox.Text.Trim.Length > 60 Then
                                        e.Text = NotesBox.Text.Trim.Remove(60)
                                    Else
                                        e.Text = NotesBox.Text.Trim
                                    End If
                                End If
                            Else
                                'descrizione
                                If NotesBox.Text <> System.String.Empty Then
                                    If NotesBox.Text.Trim.Length > 60 Then
                                        e.Text = NotesBox.Text.Trim.Remove(60)
                                    Else
                                        e.Text = NotesBox.Text.Trim
                                    End If
                                End If
                            End If

                            ' All-day range items follow the same -1 rule, with their own color
                            ' pair.
                            If CInt(reader.Item(ResourceStrings.GetString(-2071548549))) = (-1) Then
                                e.AllDayEvent = True
                                e.Start = ScheduleHelpers.BuildDateTimeFromParts(dayView.Date.Date.ToOADate() + i, 0)
                                e.End = e.Start
                                e.BackColor = System.Drawing.Color.LemonChiffon
                                e.BackColorTo = System.Drawing.Color.Olive
                            Else

                                e.Start = ScheduleHelpers.BuildDateTimeFromParts(dayView.Date.Date.ToOADate() + i, CInt(reader.Item(ResourceStrings.GetString(-2071548549))))
                                e.End = ScheduleHelpers.BuildDateTimeFromParts(dayView.Date.Date.ToOADate() + i, CInt(reader.Item(ResourceStrings.GetString(-2071548800))))
                                If CInt(reader.Item(ResourceStrings.GetString(-2071548704))) < 100 Then
                                    e.Image1 = 0
                                Else
                                    e.Image1 = 1
                                End If

                                ' As with single items, Image2 comes from the row, and the boolean
                                ' flag picks between two color pairs.
                                e.Image2 = CInt(reader.Item(ResourceStrings.GetString(-2071506333)))
                                If CBool(reader.Item(ResourceStrings.GetString(-2071548745))) = True Then
                                    e.Image3 = 10
                                    e.BackColor = System.Drawing.Color.PapayaWhip
                                    e.BackColorTo = System.Drawing.Color.Gold

                                Else
                                    e.BackColor = System.Drawing.Color.LemonChiffon
                                    e.BackColorTo = System.Drawing.Color.DarkKhaki
                                End If

                            End If

                            dayView.Appointments.Add(e)
                        End If
                        i = i + 1
                    End While


                End While


            End If


            ' The count shown on MainForm comes from a separate ScheduleDatabase call for the
            ' start date, not from the items loaded above.
            Dim appointmentCount As Integer = ScheduleDatabase.CountAppointmentsOn(AppSettings.LastRunTime.Date)
            My.Forms.MainForm.lblContTareas.Text = appointmentCount.ToString

            ' A count of zero brings one label to the front and any other count brings the other,
            ' so exactly one of the two is visible on top.
            If appointmentCount = 0 Then

                My.Forms.MainForm.lblTareasRojo.BringToFront()

            Else

                My.Forms.MainForm.lblTareasVerde.BringToFront()

            End If

            dayView = Nothing
            ' On the normal path the reader, command and connection are closed here. The Finally
            ' block below handles the same cleanup when an exception skips these lines.
            If reader.IsClosed = False Then reader.Close()

            command.Dispose()
            If connection.State <> ConnectionState.Closed Then connection.Close()

        Catch ex As Exception
            ' Any failure after the font-size read, whether connection, query, conversion of a row
            ' value or control update, ends up here. The exception message is appended to a
            ' resource prefix and shown with the information icon, and the items added before the
            ' failure stay in the view.
            MessageBox.Show(ResourceStrings.GetString(-2071507867) & ex.Message & System.String.Empty, AppSettings.ErrorCaption,
                           MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            ' Both checks guard against an exception thrown before the reader or the connection
            ' was created. Calling Close on a connection that is already closed does nothing.
            If reader IsNot Nothing AndAlso Not reader.IsClosed Then reader.Close()
            If connection IsNot Nothing Then connection.Close()
            Me.Cursor = Cursors.Default
        End Try


    End Sub
#End Region
End Class
