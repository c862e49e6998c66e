' Fills the schedule grid returned by GetResultGrid with rows from two OleDb queries, covering a
' window from 30 days before to 90 days after AppSettings.LastRunTime. Rows from the first query
' either stand alone or repeat by day. Repeat value 1 adds a row for every day in the window, and
' other values add a row only on days where ScheduleHelpers.AdvanceToMatchingDate returns a
' positive result. Rows from the second query span a start-to-end range and get one grid row per
' day of their overlap with the window. Every row is built as one delimited string for AddItem and
' styled on columns 6 to 12 by a status value. NotesBox acts as a shared scratch control for
' turning notes into plain text, and drawing stays off until the grid has been sorted, scrolled,
' colored by date and the main form's counter labels updated.
Imports System
Imports System.Data
Imports System.Data.OleDb

Partial Public Class CalendarForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the styles "Today", "today0", "Tomorrow", "Tomorrow0", "apart" and "apart0" from the
    ''' grid by name. The grid needs at least 13 columns, because styles are set through column 12
    ''' and the sorts read columns 8 and 10. Column 8 of every data row must convert with CDate, or
    ''' the load ends in the Catch block.
    ''' </summary>
    Public Sub LoadScheduleGrid()

        ' dr holds the first query's reader and then the second's, so the first must be closed
        ' before the command is run again.
        Dim dr As OleDbDataReader
        Dim grilla As C1.Win.C1FlexGrid.C1FlexGrid
        Dim test As Integer
        Dim tDesc As Double
        Dim j As Integer
        ' dia is an OLE Automation day number and steps by 1.0 in the For loops, so it keeps any
        ' fraction its start value had.
        Dim dia As Double
        Dim pint As Integer
        Dim strDoctor As String
        Dim dHourC As String
        Dim dHourF As String
        Dim strTk As String

        Dim cmd As New OleDbCommand
        Dim objConnection As System.Data.OleDb.OleDbConnection = Nothing
        Dim bolRedraw As Boolean
        ' sde is the first day number of a record's loop. tDesc is either the result of
        ' AdvanceToMatchingDate or the clamped end of a ranged record.
        Dim sde As Double
        ' ipa is the column index for styling, while itf and ivl hold per-record values from
        ' ScheduleDatabase.
        Dim itf As Integer, ipa As Integer, ivl As Integer

        ' The font size is read with GetSetting and defaults to "10" when nothing is stored. This
        ' runs before the Try, so a stored value CInt cannot convert throws straight to the caller
        ' instead of showing the message box.
        Dim isize As Integer = CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071587930), ResourceStrings.GetString(-2071583922), "10"))

        Try

            ' The Finally block puts the cursor back to Default however the method exits.
            Me.Cursor = Cursors.WaitCursor

            ' abrimos conexion
            Dim strConnSql As String = ResourceStrings.GetString(-2071586429) & AppSettings.SecondDatabase & ResourceStrings.GetString(-2071586557)
            ' The connection string is built from two resource pieces around
            ' AppSettings.SecondDatabase.
            objConnection = New System.Data.OleDb.OleDbConnection(strConnSql)

            ' If opening fails, the Catch block shows the message and the grid is left as it was,
            ' since Rows.Count has not been reset yet.
            objConnection.Open()
            cmd.Connection = objConnection

            ' The caller's Redraw setting is saved here so it can be put back after filling, both
            ' on success and in Finally.
            bolRedraw = GetResultGrid().Redraw

            grilla = GetResultGrid()

            ' Apply the regular styles
            grilla.Styles("normal").Clear()

            ' The three custom styles are cleared and then added again below with the current
            ' isize, so each call rebuilds them at the configured font size.
            grilla.Styles("Strike").Clear()
            grilla.Styles("itali").Clear()

            ' The same font family and size go to the scrollable cells and the fixed cells, so
            ' header and body match.
            grilla.Font = New Font(ResourceStrings.GetString(-2071586585), isize)

            grilla.Styles.Fixed.Font = New Font(ResourceStrings.GetString(-2071586585), isize)

            ' GridStyle is not a local here. It is reused for each of the three styles, and after
            ' the last Add it is left pointing at "itali".
            GridStyle = grilla.Styles.Add("normal")
            GridStyle.Font = New Font(ResourceStrings.GetString(-2071586585), isize, FontStyle.Regular)

            GridStyle = grilla.Styles.Add("Strike")
            GridStyle.Font = New Font(ResourceStrings.GetString(-2071586585), isize, FontStyle.Strikeout)

            GridStyle = grilla.Styles.Add("itali")
            GridStyle.Font = New Font(ResourceStrings.GetString(-2071586585), isize, FontStyle.Italic)

            ' Redraw stays off while rows are added, because each AddItem would otherwise repaint
            ' the grid.
            grilla.Redraw = False
            ' Only row 0, the fixed header row, is kept, so each call starts from an empty body.
            grilla.Rows.Count = 1

            ' The window bounds go into the query text as OADate numbers: LastRunTime minus 30
            ' days and plus 90 days, with the time of day kept. A LastRunTime of 45000.5 gives
            ' 44970.5 and 45090.5.
            cmd.CommandText = ResourceStrings.GetString(-2071503344) & AppSettings.SeventhDatabase & ResourceStrings.GetString(-2071505449) & CStr(DateAdd(DateInterval.Day, -30, AppSettings.LastRunTime).ToOADate) & ResourceStrings.GetString(-2071584071) & CStr(DateAdd(DateInterval.Day, 90, AppSettings.LastRunTime).ToOADate) & ResourceStrings.GetString(-2071508831) & CStr(DateAdd(DateInterval.Day, -30, AppSettings.LastRunTime).ToOADate) & ResourceStrings.GetString(-2071505632)

            ' With no rows, the loop below is skipped and only the second query fills the grid.
            dr = cmd.ExecuteReader()

            If dr.HasRows = True Then

                ' leemos el evento
                While dr.Read

                    ' itf is looked up once per record and written into column 6 of every row that
                    ' record produces.
                    itf = ScheduleDatabase.GetRecordNumber(CLng(dr(ResourceStrings.GetString(-2071584051))))

                    ' Notes containing the marker string are loaded as Rtf, so that NotesBox.Text
                    ' returns plain text. Other notes are assigned as text directly. After the
                    ' method ends, NotesBox holds the last record's notes.
                    If CStr(dr(ResourceStrings.GetString(-2071588057))).Contains(ResourceStrings.GetString(-2071506352)) = True Then
                        NotesBox.Rtf = CStr(dr(ResourceStrings.GetString(-2071588057)))
                    Else
                        NotesBox.Text = CStr(dr(ResourceStrings.GetString(-2071588057)))
                    End If
                    ' Only the normalized, plain-text form is used later, as the fallback title.
                    NotesBox.Text = ScheduleHelpers.NormalizeText(NotesBox.Text)

                    ' condicion de repeticion
                    dHourC = String.Empty
                    ' Both times are reset for each record, so a record without times does not
                    ' carry over the previous record's times.
                    dHourF = String.Empty

                    ' Repeat value 0 falls to the single-row Else branch, 1 means every day, and
                    ' any other nonzero value is filtered day by day through
                    ' AdvanceToMatchingDate.
                    If CInt(dr(ResourceStrings.GetString(-2071548706))) > 0 Then

                        If CInt(dr(ResourceStrings.GetString(-2071548706))) = 1 Then
                            ' sde is the record's start or LastRunTime minus 30 days, whichever is
                            ' later. The time fraction is kept here, unlike the .Date bound in the
                            ' second query. With LastRunTime at 45000.5 and a start of 44900, sde
                            ' is 44970.5, and the loop runs 44970.5 through 45090.5, which is 121
                            ' rows.
                            sde = CDbl(IIf(CDbl(dr(ResourceStrings.GetString(-2071588288))) < AppSettings.LastRunTime.ToOADate - 30, (AppSettings.LastRunTime.ToOADate - 30), CDbl(dr(ResourceStrings.GetString(-2071588288)))))

                            ' A null start time or a start time of -1 leaves both time strings
                            ' empty.
                            If IsDBNull(dr(ResourceStrings.GetString(-2071548549))) = True Then
                                ' no hacer nada
                            Else
                                ' The end-time column is read only when the start time is present.
                                ' A null end time with a present start time would make CInt throw
                                ' and end the load in the Catch block.
                                If CInt(dr(ResourceStrings.GetString(-2071548549))) = -1 Then
                                Else

                                    ' Minutes since midnight become hours, the separator, then
                                    ' minutes, without zero padding. For example, 570 gives
                                    ' Int(9.5) = 9 and 570 - 540 = 30, so "9" and "30". A value of
                                    ' 545 gives "9" and "5".
                                    dHourC = String.Empty & Int(CInt(dr(ResourceStrings.GetString(-2071548549))) / 60) & ResourceStrings.GetString(-2071583452) & CInt(dr(ResourceStrings.GetString(-2071548549))) - Int(CInt(dr(ResourceStrings.GetString(-2071548549))) / 60) * 60 & String.Empty
                                    dHourF = String.Empty & Int(CInt(dr(ResourceStrings.GetString(-2071548800))) / 60) & ResourceStrings.GetString(-2071583452) & CInt(dr(ResourceStrings.GetString(-2071548800))) - Int(CInt(dr(ResourceStrings.GetString(-2071548800))) / 60) * 60 & String.Empty

                                End If

                            End If

                            ' vemos el titulo del evento
                            If IsDBNull(dr(ResourceStrings.GetString(-2071543868))) = True Then

                                ' The title comes from the title column when it is non-null and
                                ' non-empty, otherwise from the trimmed notes text. Either way,
                                ' Remove(60) cuts it to its first 60 characters. Only the notes
                                ' text is trimmed, not the title column.
                                If NotesBox.Text.Trim.Length <= 60 Then
                                    strTk = NotesBox.Text.Trim
                                Else
                                    strTk = NotesBox.Text.Trim.Remove(60)
                                End If

                            Else
                                If CStr(dr(ResourceStrings.GetString(-2071543868))) <> String.Empty Then

                                    If CStr(dr(ResourceStrings.GetString(-2071543868))).Length <= 60 Then
                                        strTk = CStr(dr(ResourceStrings.GetString(-2071543868)))
                                    Else
                                        strTk = CStr(dr(ResourceStrings.GetString(-2071543868))).Remove(60)
                                    End If

                                Else
                                    If NotesBox.Text.Trim.Length <= 60 Then
                                        strTk = NotesBox.Text.Trim
                                    Else
                                        strTk = NotesBox.Text.Trim.Remove(60)
                                    End If

                                End If

                            End If

                            ' doctor
                            If IsDBNull(dr(ResourceStrings.GetString(-2071583471))) Then
                                ' strDoctor is one of two fixed resource strings, picked by
                                ' whether the column is null or empty. The column's own text never
                                ' reaches the grid.
                                strDoctor = ResourceStrings.GetString(-2071588712)
                            Else

                                If CStr(dr(ResourceStrings.GetString(-2071583471))) = String.Empty Then
                                    strDoctor = ResourceStrings.GetString(-2071588712)
                                Else
                                    strDoctor = ResourceStrings.GetString(-2071584012)
                                End If

                            End If

                            ' The end bound keeps LastRunTime's time fraction. If sde is already
                            ' past it, the loop adds no rows.
                            For dia = sde To AppSettings.LastRunTime.ToOADate + 90

                                ' Fields are joined by the separator string and split into columns
                                ' by AddItem. The date is formatted with the resource pattern and
                                ' parsed back with CDate, so how much of a fractional dia survives
                                ' depends on that pattern.
                                grilla.AddItem(0 & ResourceStrings.GetString(-2071588969) & CStr(IIf(CInt(dr(ResourceStrings.GetString(-2071548704))) = 100, 1, 0)) & ResourceStrings.GetString(-2071588969) & CStr(IIf(CInt(dr(ResourceStrings.GetString(-2071506333))) = 0, String.Empty, CInt(dr(ResourceStrings.GetString(-2071506333))))) & ResourceStrings.GetString(-2071588969) & CStr(IIf(CBool(dr(ResourceStrings.GetString(-2071548745))) = CBool(True), 10, String.Empty)) & ResourceStrings.GetString(-2071588969) & CStr(IIf(CInt(dr(ResourceStrings.GetString(-2071548706))) <> 0, 2, String.Empty)) & ResourceStrings.GetString(-2071588969) & strDoctor & ResourceStrings.GetString(-2071588969) & itf & ResourceStrings.GetString(-2071566547) & CStr(CDate(Format(Date.FromOADate(dia), ResourceStrings.GetString(-2071582766)))) & ResourceStrings.GetString(-2071588969) & CStr(CDate(Format(Date.FromOADate(dia), ResourceStrings.GetString(-2071582766)))) & ResourceStrings.GetString(-2071588969) & dHourC & ResourceStrings.GetString(-2071588969) & dHourF & ResourceStrings.GetString(-2071588969) & strTk & ResourceStrings.GetString(-2071588969) & CLng(dr(ResourceStrings.GetString(-2071584930))) & ResourceStrings.GetString(-2071588969) & CDbl(dr(ResourceStrings.GetString(-2071548924))) & ResourceStrings.GetString(-2071588969) & CStr(dr(ResourceStrings.GetString(-2071555212))))

                                ' Row is moved to the row just added so that SetCellStyle targets
                                ' it. This also moves the grid's current row.
                                grilla.Row = grilla.Rows.Count - 1

                                ' A status of 2 gives strikeout, 1 gives italic, and anything else
                                ' gives normal, on columns 6 through 12 only. The fixed row styles
                                ' applied later cover the rest of the row.
                                If CInt(dr(ResourceStrings.GetString(-2071548725))) = 2 Then
                                    For ipa = 6 To 12
                                        grilla.SetCellStyle(grilla.Row, ipa, grilla.Styles("Strike"))
                                    Next
                                Else
                                    If CInt(dr(ResourceStrings.GetString(-2071548725))) = 1 Then
                                        For ipa = 6 To 12
                                            grilla.SetCellStyle(grilla.Row, ipa, grilla.Styles("itali"))
                                        Next
                                    Else
                                        For ipa = 6 To 12
                                            grilla.SetCellStyle(grilla.Row, ipa, grilla.Styles("normal"))
                                        Next
                                    End If

                                End If

                            Next

                        Else
                            ' A record whose start is not before the window's end adds no rows.
                            ' This bound uses LastRunTime.Date, while the loop end below keeps the
                            ' time of day.
                            If CDbl(dr(ResourceStrings.GetString(-2071588288))) < AppSettings.LastRunTime.Date.ToOADate + 90 Then
                                sde = CDbl(IIf(CDbl(dr(ResourceStrings.GetString(-2071588288))) < AppSettings.LastRunTime.ToOADate - 30, (AppSettings.LastRunTime.ToOADate - 30), CDbl(dr(ResourceStrings.GetString(-2071588288)))))

                                For dia = sde To AppSettings.LastRunTime.ToOADate + 90
                                    ' AdvanceToMatchingDate gets the record's start, the current
                                    ' day and the repeat value, and only the sign of its result is
                                    ' used: a positive result adds a row for dia.
                                    tDesc = ScheduleHelpers.AdvanceToMatchingDate(CDbl(dr(ResourceStrings.GetString(-2071588288))), dia, CInt(dr(ResourceStrings.GetString(-2071548706))))

                                    If tDesc > 0 Then

                                        ' Times, title and strDoctor are recomputed on each
                                        ' matching day from the same reader row, so they come out
                                        ' the same for every row of this record.
                                        If IsDBNull(dr(ResourceStrings.GetString(-2071548549))) = True Then
                                            ' no hacer nada
                                        Else
                                            If CInt(dr(ResourceStrings.GetString(-2071548549))) = -1 Then
                                            Else

                                                ' Same minutes-to-text conversion as in the
                                                ' every-day branch.
                                                dHourC = String.Empty & Int(CInt(dr(ResourceStrings.GetString(-2071548549))) / 60) & ResourceStrings.GetString(-2071583452) & CInt(dr(ResourceStrings.GetString(-2071548549))) - Int(CInt(dr(ResourceStrings.GetString(-2071548549))) / 60) * 60 & String.Empty
                                                dHourF = String.Empty & Int(CInt(dr(ResourceStrings.GetString(-2071548800))) / 60) & ResourceStrings.GetString(-2071583452) & CInt(dr(ResourceStrings.GetString(-2071548800))) - Int(CInt(dr(ResourceStrings.GetString(-2071548800))) / 60) * 60 & String.Empty
                                            End If
                                        End If
                                        ' vemos el titulo del evento
                                        If IsDBNull(dr(ResourceStrings.GetString(-2071543868))) = True Then

                                            If NotesBox.Text.Trim.Length <= 60 Then
                                                strTk = NotesBox.Text.Trim
                                            Else
                                                strTk = NotesBox.Text.Trim.Remove(60)
                                            End If

                                        Else
                                            If CStr(dr(ResourceStrings.GetString(-2071543868))) <> String.Empty Then

                                                If CStr(dr(ResourceStrings.GetString(-2071543868))).Length <= 60 Then
                                                    strTk = CStr(dr(ResourceStrings.GetString(-2071543868)))
                                                Else
                                                    strTk = CStr(dr(ResourceStrings.GetString(-2071543868))).Remove(60)
                                                End If

                                            Else
                                                If NotesBox.Text.Trim.Length <= 60 Then
                                                    strTk = NotesBox.Text.Trim
                                                Else
                                                    strTk = NotesBox.Text.Trim.Remove(60)
                                                End If

                                            End If

                                        End If
                                        ' doctor
                                        If IsDBNull(dr(ResourceStrings.GetString(-2071583471))) Then
                                            strDoctor = ResourceStrings.GetString(-2071588712)
                                        Else

                                            If CStr(dr(ResourceStrings.GetString(-2071583471))) = String.Empty Then
                                                strDoctor = ResourceStrings.GetString(-2071588712)
                                            Else
                                                strDoctor = ResourceStrings.GetString(-2071584012)
                                            End If

                                        End If

                                        ' Same row layout as in the every-day branch, so these
                                        ' rows sort and color the same way.
                                        grilla.AddItem(0 & ResourceStrings.GetString(-2071588969) & CStr(IIf(CInt(dr(ResourceStrings.GetString(-2071548704))) = 100, 1, 0)) & ResourceStrings.GetString(-2071588969) & CStr(IIf(CInt(dr(ResourceStrings.GetString(-2071506333))) = 0, String.Empty, CInt(dr(ResourceStrings.GetString(-2071506333))))) & ResourceStrings.GetString(-2071588969) & CStr(IIf(CBool(dr(ResourceStrings.GetString(-2071548745))) = CBool(True), 10, String.Empty)) & ResourceStrings.GetString(-2071588969) & CStr(IIf(CInt(dr(ResourceStrings.GetString(-2071548706))) <> 0, 2, String.Empty)) & ResourceStrings.GetString(-2071588969) & strDoctor & ResourceStrings.GetString(-2071588969) & itf & ResourceStrings.GetString(-2071566547) & CStr(CDate(Format(Date.FromOADate(dia), ResourceStrings.GetString(-2071582766)))) & ResourceStrings.GetString(-2071588969) & CStr(CDate(Format(Date.FromOADate(dia), ResourceStrings.GetString(-2071582766)))) & ResourceStrings.GetString(-2071588969) & dHourC & ResourceStrings.GetString(-2071588969) & dHourF & ResourceStrings.GetString(-2071588969) & strTk & ResourceStrings.GetString(-2071588969) & CLng(dr(ResourceStrings.GetString(-2071584930))) & ResourceStrings.GetString(-2071588969) & CDbl(dr(ResourceStrings.GetString(-2071548924))) & ResourceStrings.GetString(-2071588969) & CStr(dr(ResourceStrings.GetString(-2071555212))))

                                        grilla.Row = grilla.Rows.Count - 1

                                        If CInt(dr(ResourceStrings.GetString(-2071548725))) = 2 Then
                                            For ipa = 6 To 12
                                                grilla.SetCellStyle(grilla.Row, ipa, grilla.Styles("Strike"))
                                            Next
                                        Else
                                            If CInt(dr(ResourceStrings.GetString(-2071548725))) = 1 Then
                                                For ipa = 6 To 12
                                                    grilla.SetCellStyle(grilla.Row, ipa, grilla.Styles("itali"))
                                                Next
                                            Else
                                                For ipa = 6 To 12
                                                    grilla.SetCellStyle(grilla.Row, ipa, grilla.Styles("normal"))
                                                Next
                                            End If

                                        End If

                                    End If

                                Next

                            End If

                        End If

                    Else
                        ' A non-repeating record adds exactly one row, whatever the window.
                        If IsDBNull(dr(ResourceStrings.GetString(-2071548549))) = True Then
                            ' no hacer nada
                        Else
                            If CInt(dr(ResourceStrings.GetString(-2071548549))) = -1 Then
                            Else

                                dHourC = String.Empty & Int(CInt(dr(ResourceStrings.GetString(-2071548549))) / 60) & ResourceStrings.GetString(-2071583452) & CInt(dr(ResourceStrings.GetString(-2071548549))) - Int(CInt(dr(ResourceStrings.GetString(-2071548549))) / 60) * 60 & String.Empty
                                dHourF = String.Empty & Int(CInt(dr(ResourceStrings.GetString(-2071548800))) / 60) & ResourceStrings.GetString(-2071583452) & CInt(dr(ResourceStrings.GetString(-2071548800))) - Int(CInt(dr(ResourceStrings.GetString(-2071548800))) / 60) * 60 & String.Empty
                            End If
                        End If
                        ' veo titulo
                        If IsDBNull(dr(ResourceStrings.GetString(-2071543868))) = True Then

                            If NotesBox.Text.Trim.Length <= 60 Then
                                strTk = NotesBox.Text.Trim
                            Else
                                strTk = NotesBox.Text.Trim.Remove(60)
                            End If

                        Else
                            If CStr(dr(ResourceStrings.GetString(-2071543868))) <> String.Empty Then

                                If CStr(dr(ResourceStrings.GetString(-2071543868))).Length <= 60 Then
                                    strTk = CStr(dr(ResourceStrings.GetString(-2071543868)))
                                Else
                                    strTk = CStr(dr(ResourceStrings.GetString(-2071543868))).Remove(60)
                                End If

                            Else
                                If NotesBox.Text.Trim.Length <= 60 Then
                                    strTk = NotesBox.Text.Trim
                                Else
                                    strTk = NotesBox.Text.Trim.Remove(60)
                                End If

                            End If

                        End If

                        If IsDBNull(dr(ResourceStrings.GetString(-2071583471))) Then
                            strDoctor = ResourceStrings.GetString(-2071588712)
                        Else

                            If CStr(dr(ResourceStrings.GetString(-2071583471))) = String.Empty Then
                                strDoctor = ResourceStrings.GetString(-2071588712)
                            Else
                                strDoctor = ResourceStrings.GetString(-2071584012)
                            End If

                        End If

                        ' Unlike the repeating rows, column 8 gets the record's start and column 9
                        ' its end column, rather than the same day twice.
                        grilla.AddItem(0 & ResourceStrings.GetString(-2071588969) & CStr(IIf(CInt(dr(ResourceStrings.GetString(-2071548704))) = 100, 1, 0)) & ResourceStrings.GetString(-2071588969) & CStr(IIf(CInt(dr(ResourceStrings.GetString(-2071506333))) = 0, String.Empty, CInt(dr(ResourceStrings.GetString(-2071506333))))) & ResourceStrings.GetString(-2071588969) & CStr(IIf(CBool(dr(ResourceStrings.GetString(-2071548745))) = CBool(True), 10, String.Empty)) & ResourceStrings.GetString(-2071588969) & CStr(IIf(CInt(dr(ResourceStrings.GetString(-2071548706))) <> 0, 2, String.Empty)) & ResourceStrings.GetString(-2071588969) & strDoctor & ResourceStrings.GetString(-2071588969) & itf & ResourceStrings.GetString(-2071566547) & CStr(CDate(Format(Date.FromOADate(CDbl(dr(ResourceStrings.GetString(-2071588288)))), ResourceStrings.GetString(-2071582766)))) & ResourceStrings.GetString(-2071588969) & CStr(CDate(Format(Date.FromOADate(CDbl(dr(ResourceStrings.GetString(-2071584044)))), ResourceStrings.GetString(-2071582766)))) & ResourceStrings.GetString(-2071588969) & dHourC & ResourceStrings.GetString(-2071588969) & dHourF & ResourceStrings.GetString(-2071588969) & strTk & ResourceStrings.GetString(-2071588969) & CLng(dr(ResourceStrings.GetString(-2071584930))) & ResourceStrings.GetString(-2071588969) & CDbl(dr(ResourceStrings.GetString(-2071548924))) & ResourceStrings.GetString(-2071588969) & CStr(dr(ResourceStrings.GetString(-2071555212))))

                        grilla.Row = grilla.Rows.Count - 1

                        If CInt(dr(ResourceStrings.GetString(-2071548725))) = 2 Then
                            For ipa = 6 To 12
                                grilla.SetCellStyle(grilla.Row, ipa, grilla.Styles("Strike"))
                            Next
                        Else
                            If CInt(dr(ResourceStrings.GetString(-2071548725))) = 1 Then
                                For ipa = 6 To 12
                                    grilla.SetCellStyle(grilla.Row, ipa, grilla.Styles("itali"))
                                Next
                            Else
                                For ipa = 6 To 12
                                    grilla.SetCellStyle(grilla.Row, ipa, grilla.Styles("normal"))
                                Next
                            End If

                        End If

                    End If

                End While

            End If

            ' Closed here because dr and cmd are reused for the second query.
            If dr.IsClosed = False Then
                dr.Close()
            End If

            ' This query's text puts the same window bounds in three times, as start/end pairs.
            cmd.CommandText = ResourceStrings.GetString(-2071506313) & AppSettings.SeventhDatabase & ResourceStrings.GetString(-2071505449) & CStr(DateAdd(DateInterval.Day, -30, AppSettings.LastRunTime).ToOADate) & ResourceStrings.GetString(-2071584071) & CStr(DateAdd(DateInterval.Day, 90, AppSettings.LastRunTime).ToOADate) & ResourceStrings.GetString(-2071572657) & CStr(DateAdd(DateInterval.Day, -30, AppSettings.LastRunTime).ToOADate) & ResourceStrings.GetString(-2071584071) & CStr(DateAdd(DateInterval.Day, 90, AppSettings.LastRunTime).ToOADate) & ResourceStrings.GetString(-2071508786) & CStr(DateAdd(DateInterval.Day, -30, AppSettings.LastRunTime).ToOADate) & ResourceStrings.GetString(-2071508775) & CStr(DateAdd(DateInterval.Day, 90, AppSettings.LastRunTime).ToOADate) & ResourceStrings.GetString(-2071505632)

            dr = cmd.ExecuteReader()

            If dr.HasRows = True Then

                While dr.Read

                    ' Start and end are clamped to the window so the loop covers only the overlap.
                    ' For example, an item running from 44960 to 44980, with a window from 44970.5
                    ' to 45090.5, gives sde = 44970 and tDesc = 44980. That adds rows for
                    ' 44970 through 44980, which is 11 rows. If sde ends up above tDesc, no
                    ' rows are added.
                    sde = CDbl(IIf(CDbl(dr(ResourceStrings.GetString(-2071588288))) < AppSettings.LastRunTime.Date.ToOADate - 30, (AppSettings.LastRunTime.Date.ToOADate - 30), CDbl(dr(ResourceStrings.GetString(-2071588288)))))
                    ' tDesc is the record's end or LastRunTime plus 90 days, whichever is earlier.
                    ' Here the upper bound keeps the time fraction, while sde uses the whole-day
                    ' lower bound.
                    tDesc = CDbl(IIf(CDbl(dr(ResourceStrings.GetString(-2071584044))) > AppSettings.LastRunTime.ToOADate + 90, AppSettings.LastRunTime.ToOADate + 90, CDbl(dr(ResourceStrings.GetString(-2071584044)))))
                    itf = ScheduleDatabase.GetRecordNumber(CLng(dr(ResourceStrings.GetString(-2071584051))))
                    ' ivl is only produced for this second query and fills its own column 7 in
                    ' each row.
                    ivl = ScheduleDatabase.GetRecordValue(CLng(dr(ResourceStrings.GetString(-2071584051))))

                    ' Same Rtf or plain-text handling as for the first query, again leaving
                    ' NotesBox with this record's notes.
                    If CStr(dr(ResourceStrings.GetString(-2071588057))).Contains(ResourceStrings.GetString(-2071506352)) = True Then
                        NotesBox.Rtf = CStr(dr(ResourceStrings.GetString(-2071588057)))
                    Else
                        NotesBox.Text = CStr(dr(ResourceStrings.GetString(-2071588057)))
                    End If

                    NotesBox.Text = ScheduleHelpers.NormalizeText(NotesBox.Text)

                    ' The times are reset per record for the same reason as in the first loop.
                    dHourC = String.Empty
                    dHourF = String.Empty

                    If IsDBNull(dr(ResourceStrings.GetString(-2071548549))) = True Then
                        ' no hacer nada
                    Else
                        If CInt(dr(ResourceStrings.GetString(-2071548549))) = -1 Then
                        Else

                            dHourC = String.Empty & Int(CInt(dr(ResourceStrings.GetString(-2071548549))) / 60) & ResourceStrings.GetString(-2071583452) & CInt(dr(ResourceStrings.GetString(-2071548549))) - Int(CInt(dr(ResourceStrings.GetString(-2071548549))) / 60) * 60 & String.Empty
                            dHourF = String.Empty & Int(CInt(dr(ResourceStrings.GetString(-2071548800))) / 60) & ResourceStrings.GetString(-2071583452) & CInt(dr(ResourceStrings.GetString(-2071548800))) - Int(CInt(dr(ResourceStrings.GetString(-2071548800))) / 60) * 60 & String.Empty

                        End If

                    End If

                    ' vemos el titulo del evento
                    If IsDBNull(dr(ResourceStrings.GetString(-2071543868))) = True Then
                        ' Same 60-character title rule as in the first query.
                        If NotesBox.Text.Trim.Length <= 60 Then
                            strTk = NotesBox.Text.Trim
                        Else
                            strTk = NotesBox.Text.Trim.Remove(60)
                        End If

                    Else
                        If CStr(dr(ResourceStrings.GetString(-2071543868))) <> String.Empty Then

                            If CStr(dr(ResourceStrings.GetString(-2071543868))).Length <= 60 Then
                                strTk = CStr(dr(ResourceStrings.GetString(-2071543868)))
                            Else
                                strTk = CStr(dr(ResourceStrings.GetString(-2071543868))).Remove(60)
                            End If

                        Else
                            If NotesBox.Text.Trim.Length <= 60 Then
                                strTk = NotesBox.Text.Trim
                            Else
                                strTk = NotesBox.Text.Trim.Remove(60)
                            End If

                        End If

                    End If

                    ' Same two-string choice for strDoctor as above.
                    If IsDBNull(dr(ResourceStrings.GetString(-2071583471))) Then
                        strDoctor = ResourceStrings.GetString(-2071588712)
                    Else

                        If CStr(dr(ResourceStrings.GetString(-2071583471))) = String.Empty Then
                            strDoctor = ResourceStrings.GetString(-2071588712)
                        Else
                            strDoctor = ResourceStrings.GetString(-2071584012)
                        End If

                    End If

                    ' One row per day from sde to tDesc inclusive.
                    For dia = sde To tDesc

                        ' Counting fields, column 6 is itf, 7 is ivl, 8 and 9 are the day, 10 and
                        ' 11 the times, and 12 the title. These are the columns the styles, sorts
                        ' and date coloring rely on.
                        grilla.AddItem(0 & ResourceStrings.GetString(-2071588969) & CStr(IIf(CInt(dr(ResourceStrings.GetString(-2071548704))) = 100, 1, 0)) & ResourceStrings.GetString(-2071588969) & CStr(IIf(CInt(dr(ResourceStrings.GetString(-2071506333))) = 0, String.Empty, CInt(dr(ResourceStrings.GetString(-2071506333))))) & ResourceStrings.GetString(-2071588969) & CStr(IIf(CBool(dr(ResourceStrings.GetString(-2071548745))) = CBool(True), 10, String.Empty)) & ResourceStrings.GetString(-2071588969) & CStr(IIf(CInt(dr(ResourceStrings.GetString(-2071548706))) <> 0, 2, String.Empty)) & ResourceStrings.GetString(-2071588969) & strDoctor & ResourceStrings.GetString(-2071588969) & itf & ResourceStrings.GetString(-2071588969) & ivl & ResourceStrings.GetString(-2071588969) & CStr(CDate(Format(Date.FromOADate(dia), ResourceStrings.GetString(-2071582766)))) & ResourceStrings.GetString(-2071588969) & CStr(CDate(Format(Date.FromOADate(dia), ResourceStrings.GetString(-2071582766)))) & ResourceStrings.GetString(-2071588969) & dHourC & ResourceStrings.GetString(-2071588969) & dHourF & ResourceStrings.GetString(-2071588969) & strTk & ResourceStrings.GetString(-2071588969) & CLng(dr(ResourceStrings.GetString(-2071584930))) & ResourceStrings.GetString(-2071588969) & CDbl(dr(ResourceStrings.GetString(-2071548924))) & ResourceStrings.GetString(-2071588969) & CStr(dr(ResourceStrings.GetString(-2071555212))))

                        grilla.Row = grilla.Rows.Count - 1

                        ' Same status-to-style rule as the first query, over the same seven
                        ' columns.
                        If CInt(dr(ResourceStrings.GetString(-2071548725))) = 2 Then
                            For ipa = 6 To 12
                                grilla.SetCellStyle(grilla.Row, ipa, grilla.Styles("Strike"))
                            Next
                        Else
                            If CInt(dr(ResourceStrings.GetString(-2071548725))) = 1 Then
                                For ipa = 6 To 12
                                    grilla.SetCellStyle(grilla.Row, ipa, grilla.Styles("itali"))
                                Next
                            Else
                                For ipa = 6 To 12
                                    grilla.SetCellStyle(grilla.Row, ipa, grilla.Styles("normal"))
                                Next
                            End If

                        End If

                    Next

                End While

            End If

            ' The reader is closed before the command is disposed and the connection is closed.
            If dr.IsClosed = False Then
                dr.Close()
            End If

            cmd.Dispose()

            ' cerramos la conexion
            If objConnection.State <> ConnectionState.Closed Then
                ' The connection is not needed for sorting or coloring. Finally closes it again,
                ' which OleDbConnection allows on an already closed connection.
                objConnection.Close()
            End If

            Dim rng1 As C1.Win.C1FlexGrid.CellRange
            ' Rows are sorted by column 10 and then by column 8. The later sort on column 8 sets
            ' the main order, and row 0 is left out of both ranges.
            rng1 = grilla.GetCellRange(1, 10, grilla.Rows.Count - 1, 10)
            grilla.Sort(C1.Win.C1FlexGrid.SortFlags.Ascending, rng1)
            rng1 = grilla.GetCellRange(1, 8, grilla.Rows.Count - 1, 8)
            grilla.Sort(C1.Win.C1FlexGrid.SortFlags.Ascending, rng1)

            ClearCellImages()

            ' If no row's date reaches LastRunTime.Date, the For loop ends with j = Rows.Count and
            ' the coloring loop below runs zero times. With only the header row, j is 1 and
            ' neither loop body runs.
            For j = 1 To grilla.Rows.Count - 1
                If CDate(grilla.Item(j, 8)).Date >= AppSettings.LastRunTime.Date Then
                    grilla.TopRow = j
                    Exit For
                End If
            Next

            ' pintamos
            For pint = j To grilla.Rows.Count - 1
                ' Rows dated today, tomorrow or later get a style chosen by row parity. Row 5
                ' gives Int(2.5) = 2, which differs from 2.5, so it takes "Today", and row 6 takes
                ' "today0". A column-8 value with a time part, such as 45000.5 when today is
                ' 45000, matches none of the three tests and keeps its previous style.
                If CDate(grilla.Item(pint, 8)).ToOADate = AppSettings.LastRunTime.Date.ToOADate Then
                    If Int(pint / 2) <> pint / 2 Then
                        grilla.Rows(pint).Style = grilla.Styles("Today")
                    Else
                        grilla.Rows(pint).Style = grilla.Styles("today0")
                    End If
                Else
                    If CDate(grilla.Item(pint, 8)).ToOADate = AppSettings.LastRunTime.Date.ToOADate + 1 Then
                        If Int(pint / 2) <> pint / 2 Then
                            grilla.Rows(pint).Style = grilla.Styles("Tomorrow")
                        Else
                            grilla.Rows(pint).Style = grilla.Styles("Tomorrow0")
                        End If
                    Else
                        If CDate(grilla.Item(pint, 8)).ToOADate > AppSettings.LastRunTime.Date.ToOADate + 1 Then
                            If Int(pint / 2) <> pint / 2 Then
                                grilla.Rows(pint).Style = grilla.Styles("apart")
                            Else
                                grilla.Rows(pint).Style = grilla.Styles("apart0")
                            End If
                        End If
                    End If

                End If
            Next

            ' Drawing is restored to the saved state now that all rows and styles are in place.
            grilla.Redraw = bolRedraw

            ' The count comes from a separate ScheduleDatabase call for LastRunTime's date, not
            ' from the grid rows.
            test = ScheduleDatabase.CountAppointmentsOn(AppSettings.LastRunTime.Date)

            My.Forms.MainForm.lblContTareas.Text = test.ToString()

            ' A count of 0 brings lblTareasRojo to the front. Any other count brings
            ' lblTareasVerde to the front.
            If test = 0 Then
                My.Forms.MainForm.lblTareasRojo.BringToFront()
            Else
                My.Forms.MainForm.lblTareasVerde.BringToFront()
            End If

            ' With grilla set to Nothing after success, Finally skips its Redraw restore. After an
            ' exception grilla is still set, so Finally restores Redraw.
            grilla = Nothing

        Catch ex As Exception
            ' Any exception in the Try becomes an information message made of a resource prefix
            ' and ex.Message, and nothing is rethrown to the caller.
            MessageBox.Show(ResourceStrings.GetString(-2071508749) & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = Cursors.Default
            ' Rows added before a failure stay in the grid. Only drawing, the reader and the
            ' connection are restored here.
            If grilla IsNot Nothing Then grilla.Redraw = bolRedraw
            If dr IsNot Nothing AndAlso dr.IsClosed = False Then dr.Close()
            If objConnection IsNot Nothing Then objConnection.Close()
        End Try

    End Sub

End Class
