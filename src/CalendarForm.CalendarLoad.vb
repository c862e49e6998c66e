' Fills the CalendarView control from two queries against a Jet database, then shows on MainForm
' how many appointments fall on AppSettings.LastRunTime. LoadAppointments first fixes the visible
' range, DateStart to DateEnd, from LastRunTime and the control's first day of week. That range
' goes into both SQL texts as whole OLE Automation day numbers. Rows of the first query become an
' item on their own date, or only generated repeat items when dated before the range. Rows of the
' second query become one item per visible day their span covers. NotesBox is shared scratch
' state, refilled per row to supply fallback labels, and a single connection serves both readers
' in turn.
Imports System.Data.OleDb
Imports Dbi.PIM
Imports Dbi.WinControl.Calendar

Partial Public Class CalendarForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds every item in CalendarView for the week or month around AppSettings.LastRunTime,
    ''' then updates today's count on MainForm. nbcaraLoad does two jobs. A value of 60 selects
    ''' the one-week range and any other value selects the month grid. It is also the maximum length
    ''' of a label taken from the notes. It must not be negative, or Remove throws once a note is
    ''' longer than it.
    ''' </summary>
    Public Sub LoadAppointments(ByVal nbcaraLoad As Integer)

        ' Every loop pass assigns a fresh dbiAppointmentItem here before adding it, so no item
        ' object is shared between two calendar entries.
        Dim appStore As dbiAppointmentItem
        ' Starts as Nothing so the Finally block can tell whether a reader was ever opened; it
        ' holds the first query's reader and is later reassigned to the second one.
        Dim drTodo As OleDbDataReader = Nothing
        Dim CalendarTodo As dbiCalendar
        ' Day number returned by ScheduleHelpers.FindMatchingDateFrom; only values above zero
        ' become items, and the item is placed on that day number itself.
        Dim cbValue As Double
        ' Holds the day offset from the reference date to the first shown day, then is reused as
        ' the counter of every loop, so the offset does not survive past the range setup. If
        ' FirstDayOfWeek is neither Monday nor Sunday it keeps its default of 0.
        Dim i As Integer
        ' Read through the VB GetSetting function, whose fourth argument is the default returned
        ' when nothing is stored; the value is converted to Integer and used as the point size of
        ' the control font and of every item font.
        Dim AppFontSize As Integer = GetSetting(ResourceStrings.cxg(-2071585107), ResourceStrings.cxg(-2071587930), ResourceStrings.cxg(-2071583922), ResourceStrings.cxg(-2071578714))

        ' One command object serves both queries; only its CommandText changes between them, and
        ' it is disposed at the end of the Try and again in Finally.
        Dim cmTodo As New OleDbCommand

        Dim todayCount As Integer
        ' Left as Nothing until the constructor runs, so Finally skips Close when building the
        ' connection string or the connection itself failed.
        Dim connection As OleDbConnection = Nothing
        Try
            ' The Finally block restores the default cursor, so it returns to normal both after a
            ' successful load and after the error message.
            Cursor = Cursors.WaitCursor

            ' Only AppSettings.SecondDatabase plus a suffix goes into the connection string;
            ' AppSettings.SeventhDatabase is inserted into the SQL text of both queries instead.
            Dim connectionString As String = "Provider=Microsoft.Jet.OLEDB.4.0;" & "Data Source=" & _
                       AppSettings.SecondDatabase & ResourceStrings.cxg(-2071586557)

            connection = New OleDbConnection(connectionString)
            connection.Open()
            cmTodo.Connection = connection

            ' Local alias for CalendarView: every item added through it lands in the form's
            ' control, and setting it to Nothing at the end drops only this reference.
            CalendarTodo = CalendarView
            ' Cleared first, so each call rebuilds all items; if an exception stops the load, the
            ' items added up to that point remain in the control.
            CalendarTodo.Appointments.Clear()

            ' First day of LastRunTime's month with the time of day dropped; a LastRunTime on the
            ' 17th at 14:30 gives the 1st at midnight.
            Dim startMnth As Date = New Date(Year(AppSettings.LastRunTime), _
                                        Month(AppSettings.LastRunTime), _
                                    1)
            Dim TodayMnth As Date = startMnth.Date
            ' DateRows is needed before the range is set, because the month grid's DateEnd is
            ' derived from it.
            CalendarTodo.DateRows = ScheduleHelpers.GetDisplayWeekRows(TodayMnth)
            CalendarTodo.Date = AppSettings.LastRunTime

            CalendarTodo.Font = New Font(ResourceStrings.cxg(-2071586585), AppFontSize)


            ' In the one-week branch, a FirstDayOfWeek other than Monday or Sunday leaves
            ' DateStart and DateEnd as they already were on the control.
            If nbcaraLoad = 60 Then
                If CalendarTodo.FirstDayOfWeek = DayOfWeek.Monday Then
                    ' DayOfWeek counts Sunday as 0, so a Wednesday (3) gives i = -2 and DateStart
                    ' lands on the Monday two days earlier, while a Sunday gives -6 and reaches
                    ' back to the Monday of the week it closes.
                    i = IIf(AppSettings.LastRunTime.DayOfWeek = 0, -6, -AppSettings.LastRunTime.DayOfWeek + 1)
                    ' DateStart keeps LastRunTime's time of day here; the query bounds below take
                    ' .Date before converting, so only the day counts there.
                    CalendarTodo.DateStart = DateAdd(DateInterval.Day, i, AppSettings.LastRunTime)
                    ' The Monday range ends six days after DateStart, like the Sunday range
                    ' below.
                    CalendarTodo.DateEnd = DateAdd(DateInterval.Day, 6, CalendarTodo.DateStart)
                ElseIf CalendarTodo.FirstDayOfWeek = DayOfWeek.Sunday Then
                    ' Counting back by the weekday number reaches Sunday directly: a Wednesday (3)
                    ' gives i = -3.
                    i = -AppSettings.LastRunTime.DayOfWeek
                    CalendarTodo.DateStart = DateAdd(DateInterval.Day, i, AppSettings.LastRunTime)
                    CalendarTodo.DateEnd = DateAdd(DateInterval.Day, 6, CalendarTodo.DateStart)
                End If
            Else
                If CalendarTodo.FirstDayOfWeek = DayOfWeek.Monday Then
                    ' Same offset rule applied to the 1st of the month: a month beginning on a
                    ' Thursday (4) gives i = -3 with Monday first, or -4 with Sunday first, so the
                    ' grid opens on the week containing the 1st.
                    i = IIf(TodayMnth.DayOfWeek = 0, -6, -TodayMnth.DayOfWeek + 1)
                ElseIf CalendarTodo.FirstDayOfWeek = DayOfWeek.Sunday Then
                    i = -TodayMnth.DayOfWeek
                End If
                CalendarTodo.DateStart = DateAdd(DateInterval.Day, i, TodayMnth)
                ' The grid spans DateRows full weeks: with 5 rows DateEnd is 34 days after
                ' DateStart, 35 shown days in all.
                CalendarTodo.DateEnd = DateAdd(DateInterval.Day, CalendarTodo.DateRows * 7 - 1, CalendarTodo.DateStart)
            End If

            With cmTodo

                ' The bounds are midnight dates, so ToOADate yields whole day numbers whose string
                ' form has no decimal separator in any culture. The row date column read below is
                ' compared as a Double against these same numbers.
                .CommandText = ResourceStrings.cxg(-2071503344) & AppSettings.SeventhDatabase & ResourceStrings.cxg(-2071505449) & _
                                CalendarTodo.DateStart.Date.ToOADate & ResourceStrings.cxg(-2071584071) & _
                                CalendarTodo.DateEnd.Date.ToOADate & ResourceStrings.cxg(-2071508831) & _
                                CalendarTodo.DateStart.Date.ToOADate & ResourceStrings.cxg(-2071505632)

                drTodo = .ExecuteReader()
            End With

            ' Rows are read one at a time and each one is fully turned into items before the next
            ' Read.
            If drTodo.HasRows Then
                Do While drTodo.Read()

                    ' The notes column goes through NotesBox: text containing the "}\rtf1" marker
                    ' is assigned as Rtf, any other text as plain Text, and a null clears the box.
                    ' NotesBox.Text then supplies the fallback label for every item built from
                    ' this row.
                    If Not IsDBNull(drTodo.Item(ResourceStrings.cxg(-2071588057))) Then
                        If CStr(drTodo.Item(ResourceStrings.cxg(-2071588057))).Contains("}\rtf1") Then
                            NotesBox.Rtf = CStr(drTodo.Item(ResourceStrings.cxg(-2071588057)))
                        Else
                            NotesBox.Text = CStr(drTodo.Item(ResourceStrings.cxg(-2071588057)))
                        End If
                    Else
                        NotesBox.Text = String.Empty
                    End If

                    ' A row whose date number lies before the first shown day cannot be placed on
                    ' its own date; it contributes only through items generated from the column at
                    ' cxg(-2071548706).
                    If CDbl(drTodo.Item(ResourceStrings.cxg(-2071588288))) < CalendarTodo.DateStart.Date.ToOADate Then
                        If CInt(drTodo.Item(ResourceStrings.cxg(-2071548706))) = 1 Then

                            ' For a value of 1 one item is made per shown day: the bound is the
                            ' range length in days, so a week range (6) runs i = 0 to 6, seven
                            ' items, and a 35-day grid makes 35.
                            For i = 0 To CInt(CalendarTodo.DateEnd.Date.ToOADate - CalendarTodo.DateStart.Date.ToOADate)
                                appStore = New dbiAppointmentItem

                                ' All generated repeat items in this query share this EntryID; the
                                ' own-date item further down starts with a different one.
                                appStore.EntryID = "000000120B000"
                                appStore.Font = New Font(ResourceStrings.cxg(-2071586585), AppFontSize, FontStyle.Regular)
                                ' Every item built from one row carries that row's integer key in
                                ' Data, which is what links a calendar entry back to its record.
                                appStore.Data = CInt(drTodo.Item(ResourceStrings.cxg(-2071584051)))
                                ' Label rule repeated in every branch: a non-empty label column
                                ' becomes Text and also fills ContactID; an empty non-null one
                                ' falls back to the normalized notes cut to nbcaraLoad characters
                                ' (75 characters with 60 keep the first 60); a null one uses the
                                ' notes only when NotesBox holds text, otherwise Text stays unset.
                                If Not IsDBNull(drTodo.Item(ResourceStrings.cxg(-2071543868))) Then
                                    If CStr(drTodo.Item(ResourceStrings.cxg(-2071543868))).Length > 0 Then


                                        appStore.Text = CStr(drTodo.Item(ResourceStrings.cxg(-2071543868)))
                                        appStore.ContactID = CStr(drTodo.Item(ResourceStrings.cxg(-2071548924)))
                                    Else

                                        Dim noteText As String = ScheduleHelpers.NormalizeText(NotesBox.Text)
                                        If noteText.Length > nbcaraLoad Then
                                            appStore.Text = noteText.Remove(nbcaraLoad)
                                        Else
                                            appStore.Text = noteText
                                        End If

                                    End If
                                Else

                                    If NotesBox.Text <> String.Empty Then

                                        Dim noteText As String = ScheduleHelpers.NormalizeText(NotesBox.Text)
                                        If noteText.Length > nbcaraLoad Then
                                            appStore.Text = noteText.Remove(nbcaraLoad)
                                        Else
                                            appStore.Text = noteText
                                        End If

                                    End If
                                End If

                                ' A value of -1 in the column at cxg(-2071548549) makes an all-day
                                ' item whose Start and End are the same moment built with part 0;
                                ' any other value is passed as the start part and the column at
                                ' cxg(-2071548800) as the end part.
                                If CInt(drTodo.Item(ResourceStrings.cxg(-2071548549))) = -1 Then
                                    appStore.AllDayEvent = True
                                    ' The day of each generated item is DateStart's day number
                                    ' plus the loop offset i.
                                    appStore.Start = ScheduleHelpers.BuildDateTimeFromParts(CalendarTodo.DateStart.Date.ToOADate + i, 0)
                                    appStore.End = appStore.Start
                                    appStore.BackColor = Color.Bisque
                                    appStore.BackColorTo = Color.BurlyWood

                                Else
                                    appStore.Start = ScheduleHelpers.BuildDateTimeFromParts(CalendarTodo.DateStart.Date.ToOADate + i, _
                                                    CInt(drTodo.Item(ResourceStrings.cxg(-2071548549))))
                                    appStore.End = ScheduleHelpers.BuildDateTimeFromParts(CalendarTodo.DateStart.Date.ToOADate + i, _
                                                    CInt(drTodo.Item(ResourceStrings.cxg(-2071548800))))

                                    ' The boolean column only chooses between two gradient pairs;
                                    ' it does not change the item's times or text.
                                    If CBool(drTodo.Item(ResourceStrings.cxg(-2071548745))) Then
                                        appStore.BackColor = Color.GhostWhite
                                        appStore.BackColorTo = Color.Thistle
                                    Else
                                        appStore.BackColor = Color.Ivory
                                        appStore.BackColorTo = Color.YellowGreen

                                    End If
                                End If
                                CalendarTodo.Appointments.Add(appStore)
                            Next
                        Else

                            ' For any other value the range is walked in seven-day steps; the
                            ' bound is the range length minus 6, so a week range gives only i = 0,
                            ' and a five-row grid gives i = 0, 7, 14, 21 and 28, one search per
                            ' displayed week.
                            For i = 0 To CInt(CalendarTodo.DateEnd.Date.ToOADate - CalendarTodo.DateStart.Date.ToOADate) - 6 Step 7
                                ' FindMatchingDateFrom gets the row's date number, the value of
                                ' the column at cxg(-2071548706) and the first day of the current
                                ' week; its result, if positive, is the day number the item is
                                ' placed on.
                                cbValue = ScheduleHelpers.FindMatchingDateFrom(drTodo.Item(ResourceStrings.cxg(-2071588288)), _
                                                        drTodo.Item(ResourceStrings.cxg(-2071548706)), DateAdd(DateInterval.Day, _
                                                              i, _
                                                              CalendarTodo.DateStart))

                                If cbValue > 0 Then
                                    appStore = New dbiAppointmentItem

                                    appStore.EntryID = "000000120B000"
                                    appStore.Font = New Font(ResourceStrings.cxg(-2071586585), AppFontSize, FontStyle.Regular)

                                    appStore.Data = CInt(drTodo.Item(ResourceStrings.cxg(-2071584051)))
                                    If Not IsDBNull(drTodo.Item(ResourceStrings.cxg(-2071543868))) Then
                                        If CStr(drTodo.Item(ResourceStrings.cxg(-2071543868))).Length > 0 Then


                                            appStore.Text = CStr(drTodo.Item(ResourceStrings.cxg(-2071543868)))
                                            appStore.ContactID = CStr(drTodo.Item(ResourceStrings.cxg(-2071548924)))
                                        Else

                                            Dim noteText As String = ScheduleHelpers.NormalizeText(NotesBox.Text)
                                            If noteText.Length > nbcaraLoad Then
                                                appStore.Text = noteText.Remove(nbcaraLoad)
                                            Else
                                                appStore.Text = noteText
                                            End If

                                        End If
                                    Else
                                        If NotesBox.Text <> String.Empty Then

                                            Dim noteText As String = ScheduleHelpers.NormalizeText(NotesBox.Text)
                                            If noteText.Length > nbcaraLoad Then
                                                appStore.Text = noteText.Remove(nbcaraLoad)
                                            Else
                                                appStore.Text = noteText
                                            End If

                                        End If
                                    End If

                                    ' Unlike the daily loop above, the day here is cbValue itself
                                    ' rather than DateStart plus i.
                                    If CInt(drTodo.Item(ResourceStrings.cxg(-2071548549))) = -1 Then
                                        appStore.AllDayEvent = True
                                        appStore.Start = ScheduleHelpers.BuildDateTimeFromParts(cbValue, 0)
                                        appStore.End = appStore.Start
                                        appStore.BackColor = Color.Bisque
                                        appStore.BackColorTo = Color.BurlyWood

                                    Else
                                        appStore.Start = ScheduleHelpers.BuildDateTimeFromParts(cbValue, CInt(drTodo.Item(ResourceStrings.cxg(-2071548549))))
                                        appStore.End = ScheduleHelpers.BuildDateTimeFromParts(cbValue, CInt(drTodo.Item(ResourceStrings.cxg(-2071548800))))

                                        If CBool(drTodo.Item(ResourceStrings.cxg(-2071548745))) Then
                                            appStore.BackColor = Color.GhostWhite
                                            appStore.BackColorTo = Color.Thistle
                                        Else
                                            appStore.BackColor = Color.Ivory
                                            appStore.BackColorTo = Color.YellowGreen
                                        End If
                                    End If
                                    CalendarTodo.Appointments.Add(appStore)
                                End If

                            Next
                        End If
                    Else

                        ' Rows dated on or after the first shown day get one item on their own
                        ' date number; its EntryID switches to the repeat one when the column at
                        ' cxg(-2071548706) is positive.
                        appStore = New dbiAppointmentItem

                        appStore.EntryID = "000000140B000"
                        appStore.Font = New Font(ResourceStrings.cxg(-2071586585), AppFontSize, FontStyle.Regular)
                        appStore.Data = CInt(drTodo.Item(ResourceStrings.cxg(-2071584051)))
                        If CInt(drTodo.Item(ResourceStrings.cxg(-2071548706))) > 0 Then
                            appStore.EntryID = "000000120B000"
                        End If

                        If Not IsDBNull(drTodo.Item(ResourceStrings.cxg(-2071543868))) Then
                            If CStr(drTodo.Item(ResourceStrings.cxg(-2071543868))).Length > 0 Then


                                appStore.Text = CStr(drTodo.Item(ResourceStrings.cxg(-2071543868)))
                                appStore.ContactID = CStr(drTodo.Item(ResourceStrings.cxg(-2071548924)))
                            Else

                                Dim noteText As String = ScheduleHelpers.NormalizeText(NotesBox.Text)
                                If noteText.Length > nbcaraLoad Then
                                    appStore.Text = noteText.Remove(nbcaraLoad)
                                Else
                                    appStore.Text = noteText
                                End If

                            End If
                        Else

                            If NotesBox.Text <> String.Empty Then

                                Dim noteText As String = ScheduleHelpers.NormalizeText(NotesBox.Text)
                                If noteText.Length > nbcaraLoad Then
                                    appStore.Text = noteText.Remove(nbcaraLoad)
                                Else
                                    appStore.Text = noteText
                                End If

                            End If

                        End If
                        ' All-day own-date items use a different gradient from generated ones, so
                        ' the original occurrence can be told apart in the view.
                        If CInt(drTodo.Item(ResourceStrings.cxg(-2071548549))) = -1 Then
                            appStore.AllDayEvent = True
                            appStore.Start = ScheduleHelpers.BuildDateTimeFromParts(CDbl(drTodo.Item(ResourceStrings.cxg(-2071588288))), 0)
                            appStore.End = ScheduleHelpers.BuildDateTimeFromParts(CDbl(drTodo.Item(ResourceStrings.cxg(-2071588288))), 0)
                            appStore.BackColor = Color.OldLace
                            appStore.BackColorTo = Color.BurlyWood
                        Else
                            ' The row's date number supplies the day, and the two part columns
                            ' supply Start and End, exactly as for generated items.
                            appStore.Start = ScheduleHelpers.BuildDateTimeFromParts(CDbl(drTodo.Item(ResourceStrings.cxg(-2071588288))), CInt(drTodo.Item(ResourceStrings.cxg(-2071548549))))
                            appStore.End = ScheduleHelpers.BuildDateTimeFromParts(CDbl(drTodo.Item(ResourceStrings.cxg(-2071588288))), CInt(drTodo.Item(ResourceStrings.cxg(-2071548800))))

                            If CBool(drTodo.Item(ResourceStrings.cxg(-2071548745))) Then
                                appStore.BackColor = Color.AntiqueWhite
                                appStore.BackColorTo = Color.LightCoral
                            Else
                                appStore.BackColor = Color.LightCyan
                                appStore.BackColorTo = Color.CornflowerBlue
                            End If


                            ' This check runs after the boolean choice, so a value of 1 or 2 in
                            ' the column at cxg(-2071548725) overrides that pair while any other
                            ' value keeps it; all-day items never reach it.
                            If CInt(drTodo.Item(ResourceStrings.cxg(-2071548725))) = 1 Then
                                appStore.BackColor = Color.AntiqueWhite
                                appStore.BackColorTo = Color.Yellow

                            ElseIf CInt(drTodo.Item(ResourceStrings.cxg(-2071548725))) = 2 Then
                                appStore.BackColor = Color.AntiqueWhite
                                appStore.BackColorTo = Color.OrangeRed
                            End If

                        End If
                        ' The own-date item is added before any repeats, so a row's original
                        ' occurrence always precedes its generated ones in the collection.
                        CalendarTodo.Appointments.Add(appStore)


                        ' i starts at 1 so the own-date item is not duplicated; a row dated
                        ' DateStart+2 in a week range gives i = 1 to 4, items on the last four
                        ' days, and a row dated after DateEnd gives a negative bound and no items.
                        If CInt(drTodo.Item(ResourceStrings.cxg(-2071548706))) = 1 Then

                            For i = 1 To CInt(CalendarTodo.DateEnd.Date.ToOADate - CDbl(drTodo.Item(ResourceStrings.cxg(-2071588288))))
                                appStore = New dbiAppointmentItem

                                appStore.EntryID = "000000120B000"
                                appStore.Font = New Font(ResourceStrings.cxg(-2071586585), AppFontSize, FontStyle.Regular)

                                appStore.Data = CInt(drTodo.Item(ResourceStrings.cxg(-2071584051)))
                                If Not IsDBNull(drTodo.Item(ResourceStrings.cxg(-2071543868))) Then
                                    If CStr(drTodo.Item(ResourceStrings.cxg(-2071543868))).Length > 0 Then


                                        appStore.Text = CStr(drTodo.Item(ResourceStrings.cxg(-2071543868)))
                                        appStore.ContactID = CStr(drTodo.Item(ResourceStrings.cxg(-2071548924)))
                                    Else

                                        Dim noteText As String = ScheduleHelpers.NormalizeText(NotesBox.Text)
                                        If noteText.Length > nbcaraLoad Then
                                            appStore.Text = noteText.Remove(nbcaraLoad)
                                        Else
                                            appStore.Text = noteText
                                        End If

                                    End If
                                Else
                                    If NotesBox.Text <> String.Empty Then

                                        Dim noteText As String = ScheduleHelpers.NormalizeText(NotesBox.Text)
                                        If noteText.Length > nbcaraLoad Then
                                            appStore.Text = noteText.Remove(nbcaraLoad)
                                        Else
                                            appStore.Text = noteText
                                        End If

                                    End If
                                End If

                                If CInt(drTodo.Item(ResourceStrings.cxg(-2071548549))) = -1 Then
                                    appStore.AllDayEvent = True
                                    appStore.Start = ScheduleHelpers.BuildDateTimeFromParts(CDbl(drTodo.Item(ResourceStrings.cxg(-2071588288))) + i, 0)
                                    appStore.End = ScheduleHelpers.BuildDateTimeFromParts(CDbl(drTodo.Item(ResourceStrings.cxg(-2071588288))) + i, 0)
                                    appStore.BackColor = Color.Bisque
                                    appStore.BackColorTo = Color.BurlyWood

                                Else
                                    appStore.Start = ScheduleHelpers.BuildDateTimeFromParts(CDbl(drTodo.Item(ResourceStrings.cxg(-2071588288))) + i, _
                                                    CInt(drTodo.Item(ResourceStrings.cxg(-2071548549))))
                                    appStore.End = ScheduleHelpers.BuildDateTimeFromParts(CDbl(drTodo.Item(ResourceStrings.cxg(-2071588288))) + i, _
                                                    CInt(drTodo.Item(ResourceStrings.cxg(-2071548800))))

                                    If CBool(drTodo.Item(ResourceStrings.cxg(-2071548745))) Then
                                        appStore.BackColor = Color.GhostWhite
                                        appStore.BackColorTo = Color.Thistle
                                    Else
                                        appStore.BackColor = Color.Ivory
                                        appStore.BackColorTo = Color.YellowGreen

                                    End If
                                End If
                                CalendarTodo.Appointments.Add(appStore)
                            Next
                        ElseIf CInt(drTodo.Item(ResourceStrings.cxg(-2071548706))) > 1 Then
                            ' Searches start one day after the row's date and advance seven days:
                            ' a row dated DateStart+2 in a 35-day grid has a span of 32 and a
                            ' bound of 26, so i = 1, 8, 15 and 22. Within a week range the bound
                            ' is at most 0 and no search runs.
                            For i = 1 To CInt(CalendarTodo.DateEnd.Date.ToOADate - CDbl(drTodo.Item(ResourceStrings.cxg(-2071588288)))) - 6 Step 7
                                ' The search start is the row's own date number turned back into a
                                ' Date with FromOADate and moved i days forward, not an offset
                                ' from DateStart.
                                cbValue = ScheduleHelpers.FindMatchingDateFrom(drTodo.Item(ResourceStrings.cxg(-2071588288)), _
                                                        drTodo.Item(ResourceStrings.cxg(-2071548706)), _
                                                        DateAdd(DateInterval.Day, _
                                                              i, _
                                                              DateTime.FromOADate(drTodo.Item(ResourceStrings.cxg(-2071588288)))))
                                If cbValue > 0 Then
                                    appStore = New dbiAppointmentItem

                                    appStore.EntryID = "000000120B000"
                                    appStore.Font = New Font(ResourceStrings.cxg(-2071586585), AppFontSize, FontStyle.Regular)
                                    appStore.Data = CInt(drTodo.Item(ResourceStrings.cxg(-2071584051)))
                                    If Not IsDBNull(drTodo.Item(ResourceStrings.cxg(-2071543868))) Then
                                        If CStr(drTodo.Item(ResourceStrings.cxg(-2071543868))).Length > 0 Then


                                            appStore.Text = CStr(drTodo.Item(ResourceStrings.cxg(-2071543868)))
                                            appStore.ContactID = CStr(drTodo.Item(ResourceStrings.cxg(-2071548924)))
                                        Else

                                            Dim noteText As String = ScheduleHelpers.NormalizeText(NotesBox.Text)
                                            If noteText.Length > nbcaraLoad Then
                                                appStore.Text = noteText.Remove(nbcaraLoad)
                                            Else
                                                appStore.Text = noteText
                                            End If

                                        End If
                                    Else
                                        If NotesBox.Text <> String.Empty Then

                                            Dim noteText As String = ScheduleHelpers.NormalizeText(NotesBox.Text)
                                            If noteText.Length > nbcaraLoad Then
                                                appStore.Text = noteText.Remove(nbcaraLoad)
                                            Else
                                                appStore.Text = noteText
                                            End If

                                        End If
                                    End If

                                    If CInt(drTodo.Item(ResourceStrings.cxg(-2071548549))) = -1 Then
                                        appStore.AllDayEvent = True
                                        appStore.Start = ScheduleHelpers.BuildDateTimeFromParts(cbValue, 0)
                                        appStore.End = appStore.Start
                                        appStore.BackColor = Color.Bisque
                                        appStore.BackColorTo = Color.BurlyWood

                                    Else
                                        appStore.Start = ScheduleHelpers.BuildDateTimeFromParts(cbValue, CInt(drTodo.Item(ResourceStrings.cxg(-2071548549))))
                                        appStore.End = ScheduleHelpers.BuildDateTimeFromParts(cbValue, CInt(drTodo.Item(ResourceStrings.cxg(-2071548800))))

                                        If CBool(drTodo.Item(ResourceStrings.cxg(-2071548745))) Then
                                            appStore.BackColor = Color.GhostWhite
                                            appStore.BackColorTo = Color.Thistle
                                        Else
                                            appStore.BackColor = Color.Ivory
                                            appStore.BackColorTo = Color.YellowGreen
                                        End If
                                    End If
                                    CalendarTodo.Appointments.Add(appStore)
                                End If

                            Next

                        End If


                    End If

                Loop
            End If
            ' The first reader is closed before the command runs again, because OleDb allows only
            ' one open reader per connection.
            drTodo.Close()

            With cmTodo

                ' DateStart and DateEnd are embedded several times in the same whole day-number
                ' form; each returned row carries a start and an end date column that the loop
                ' below tests day by day.
                .CommandText = ResourceStrings.cxg(-2071506313) & AppSettings.SeventhDatabase & ResourceStrings.cxg(-2071505449) & _
                                CalendarTodo.DateStart.Date.ToOADate & ResourceStrings.cxg(-2071584071) & _
                                CalendarTodo.DateEnd.Date.ToOADate & ResourceStrings.cxg(-2071572657) & _
                                CalendarTodo.DateStart.Date.ToOADate & ResourceStrings.cxg(-2071584071) & _
                                CalendarTodo.DateEnd.Date.ToOADate & ResourceStrings.cxg(-2071572639) & _
                                CalendarTodo.DateStart.Date.ToOADate & ResourceStrings.cxg(-2071572610) & _
                                CalendarTodo.DateStart.Date.ToOADate & ResourceStrings.cxg(-2071572639) & _
                                CalendarTodo.DateEnd.Date.ToOADate & ResourceStrings.cxg(-2071572610) & _
                                CalendarTodo.DateEnd.Date.ToOADate & ResourceStrings.cxg(-2071505632)

                drTodo = .ExecuteReader()
            End With

            If drTodo.HasRows Then
                Do While drTodo.Read()

                    ' Same NotesBox handling as in the first pass, so labels for these rows also
                    ' come from their own notes.
                    If Not IsDBNull(drTodo.Item(ResourceStrings.cxg(-2071588057))) Then
                        If CStr(drTodo.Item(ResourceStrings.cxg(-2071588057))).Contains("}\rtf1") Then
                            NotesBox.Rtf = CStr(drTodo.Item(ResourceStrings.cxg(-2071588057)))
                        Else
                            NotesBox.Text = CStr(drTodo.Item(ResourceStrings.cxg(-2071588057)))
                        End If
                    Else
                        NotesBox.Text = String.Empty
                    End If


                    ' Each shown day gets an item when its day number lies within the row's start
                    ' and end date numbers, both inclusive: a row from DateStart+1 to DateStart+3
                    ' yields items at i = 1, 2 and 3. The bound omits .Date, which gives the same
                    ' span because both ends set above share one time of day.
                    For i = 0 To CInt(CalendarTodo.DateEnd.ToOADate - CalendarTodo.DateStart.ToOADate)
                        If (CalendarTodo.DateStart.Date.ToOADate + i >= CDbl(drTodo.Item(ResourceStrings.cxg(-2071588288))) _
                            And CalendarTodo.DateStart.Date.ToOADate + i <= CDbl(drTodo.Item(ResourceStrings.cxg(-2071584044)))) Then
                            appStore = New dbiAppointmentItem

                            ' Items from this query carry their own EntryID, distinct from the
                            ' ones used for the first query's items.
                            appStore.EntryID = "000170B00000"
                            appStore.Font = New Font(ResourceStrings.cxg(-2071586585), AppFontSize, FontStyle.Regular)
                            appStore.Data = CInt(drTodo.Item(ResourceStrings.cxg(-2071584051)))
                            If Not IsDBNull(drTodo.Item(ResourceStrings.cxg(-2071543868))) Then
                                If CStr(drTodo.Item(ResourceStrings.cxg(-2071543868))).Length > 0 Then


                                    appStore.Text = CStr(drTodo.Item(ResourceStrings.cxg(-2071543868)))
                                    appStore.ContactID = CStr(drTodo.Item(ResourceStrings.cxg(-2071548924)))
                                Else

                                    Dim noteText As String = ScheduleHelpers.NormalizeText(NotesBox.Text)
                                    If noteText.Length > nbcaraLoad Then
                                        appStore.Text = noteText.Remove(nbcaraLoad)
                                    Else
                                        appStore.Text = noteText
                                    End If

                                End If
                            Else
                                If NotesBox.Text <> String.Empty Then

                                    Dim noteText As String = ScheduleHelpers.NormalizeText(NotesBox.Text)
                                    If noteText.Length > nbcaraLoad Then
                                        appStore.Text = noteText.Remove(nbcaraLoad)
                                    Else
                                        appStore.Text = noteText
                                    End If

                                End If
                            End If

                            ' All-day items from this query are built with part 1 rather than the
                            ' 0 used for the first query's all-day items.
                            If CInt(drTodo.Item(ResourceStrings.cxg(-2071548549))) = -1 Then
                                appStore.AllDayEvent = True
                                appStore.Start = ScheduleHelpers.BuildDateTimeFromParts(CalendarTodo.DateStart.Date.ToOADate + i, 1)
                                appStore.End = appStore.Start
                                appStore.BackColor = Color.LemonChiffon
                                appStore.BackColorTo = Color.Olive

                            Else
                                appStore.Start = ScheduleHelpers.BuildDateTimeFromParts(CalendarTodo.DateStart.Date.ToOADate + i, _
                                                CInt(drTodo.Item(ResourceStrings.cxg(-2071548549))))
                                appStore.End = ScheduleHelpers.BuildDateTimeFromParts(CalendarTodo.DateStart.Date.ToOADate + i, _
                                                CInt(drTodo.Item(ResourceStrings.cxg(-2071548800))))

                                ' The boolean column again picks between two gradient pairs, here
                                ' distinct from those of the first query.
                                If CBool(drTodo.Item(ResourceStrings.cxg(-2071548745))) Then
                                    appStore.BackColor = Color.PapayaWhip
                                    appStore.BackColorTo = Color.Gold
                                Else
                                    appStore.BackColor = Color.LemonChiffon
                                    appStore.BackColorTo = Color.DarkKhaki

                                End If

                            End If
                            CalendarTodo.Appointments.Add(appStore)
                        End If
                    Next

                Loop
            End If

            ' The count comes from a separate ScheduleDatabase call for LastRunTime's date, not
            ' from counting the items just added.
            todayCount = ScheduleDatabase.CountAppointmentsOn(AppSettings.LastRunTime.Date)
            My.Forms.MainForm.lblContTareas.Text =
       todayCount.ToString
            ' A count of zero brings lblTareasRojo to the front; any other count brings lblTareasVerde forward.
            If todayCount = 0 Then

                My.Forms.MainForm.lblTareasRojo.BringToFront()

            Else
                My.Forms.MainForm.lblTareasVerde.BringToFront()
            End If

            ' Dropping the alias leaves CalendarView and its items untouched; the reader, command
            ' and connection are released next.
            CalendarTodo = Nothing
            If Not drTodo.IsClosed Then
                drTodo.Close()
            End If
            cmTodo.Dispose()
            ' The connection is closed here on success; the Finally block closes it again, so it
            ' is also released after a failure.
            If connection.State <> ConnectionState.Closed Then
                connection.Close()
            End If
        Catch ex As Exception
            ' Any failure, from opening the connection to converting a column, lands here: the
            ' message shows ex.Message, the calendar keeps the items added so far, and todayCount
            ' and the MainForm labels are not updated.
            MessageBox.Show(ResourceStrings.cxg(-2071507945) & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            ' Runs after both success and failure, so the cursor and the database objects are
            ' released on either path.
            Cursor = Cursors.Default
            ' The IsClosed check prevents a second Close on a reader already closed in the Try
            ' block.
            If drTodo IsNot Nothing AndAlso Not drTodo.IsClosed Then
                drTodo.Close()
            End If
            cmTodo.Dispose()
            ' Checked against Nothing because the connection may never have been created; when it
            ' is, Close runs again even if the Try block already closed it.
            If connection IsNot Nothing Then
                connection.Close()
            End If

        End Try

    End Sub


End Class
