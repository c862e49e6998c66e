Imports System.Data.OleDb

Partial Public NotInheritable Class BookingForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the last id in idList, in list order, whose grid row has a date later than
    ''' afterDate. Mode 1 compares against column 2 and mode 2 against column 8; any other mode
    ''' leaves the result at 0. An empty list also gives 0. An exception stops the scan and returns
    ''' whatever was found before it.
    ''' </summary>
    Private Function FindLatestEntryId(ByVal afterDate As Date, ByVal idList As String, ByVal dateColumnMode As Byte) As Long

        Dim startPos As Integer, rowIndex As Integer
        Dim grid As C1.Win.C1FlexGrid.C1FlexGrid
        Dim currentId As Long
        Dim endPos As Integer
        Dim result As Long = 0

        Try

            grid = BookingGrid

            currentId = 0

            ' The scan starts at index 1, so the character at index 0 is never read as part of an
            ' id. After each id, startPos is set to the separator's index, and the loop's own
            ' increment then steps past exactly one character. For example, with a one-character
            ' separator S, "S12S7" gives endPos 3 and id 12, then startPos 4, endPos 5 and id 7.
            For startPos = 1 To idList.Length
                ' When no further separator exists, the id runs to the end of the string. IIf
                ' evaluates both branches, so IndexOf runs twice whenever a separator is found.
                endPos = IIf(idList.IndexOf(ResourceStrings.GetString(-2071511596), startPos) = -1, idList.Length, idList.IndexOf(ResourceStrings.GetString(-2071511596), startPos))

                ' Rows 0 and 1 are skipped because LoadGrid keeps two leading rows and adds data
                ' rows after them.
                For rowIndex = 2 To grid.Rows.Count - 1
                    ' Column 10 holds the numeric id that the list entries are matched against.
                    ' Every matching row is checked, so several rows with the same id can each set
                    ' the result.
                    If CLng(grid.Item(rowIndex, 10)) = CLng(idList.Substring(startPos, endPos - startPos)) Then
                        If dateColumnMode = 1 Then
                            If afterDate < CDate(grid.Item(rowIndex, 2)) Then
                                ' Later matches overwrite earlier ones. The returned id is
                                ' therefore the last qualifying one in list order, not the one
                                ' with the greatest date.
                                currentId = CLng(idList.Substring(startPos, endPos - startPos))
                                result = currentId
                            End If

                        ElseIf dateColumnMode = 2 Then
                            If afterDate < CDate(grid.Item(rowIndex, 8)) Then
                                currentId = CLng(idList.Substring(startPos, endPos - startPos))
                                result = currentId
                            End If
                        End If

                    End If
                Next

                ' Together with the For increment, this moves the cursor one past the separator
                ' just found.
                startPos = endPos
            Next

            grid = Nothing

        Catch ex As Exception
        End Try

        Return result

    End Function

    ''' <summary>
    ''' Rebuilds the grid from the database for the record whose id is in MarkerLabel. Each row's
    ''' four id-list fields are turned into name lists, and a status is set in column 1 for every
    ''' row added.
    ''' </summary>
    Public Sub LoadGrid()

        Dim position As Integer
        Dim reader As OleDbDataReader
        Dim idText As String, grid As C1.Win.C1FlexGrid.C1FlexGrid, endPos As Integer, fourthNames, thirdNames As String, secondNames, firstNames As String, lastRow As Integer, secondDateText, firstDateText As String
        Dim oldRedraw As Boolean
        Dim loadError As Exception

        Try

            grid = BookingGrid

            ' The previous Redraw setting is saved so that it can be restored once all rows are
            ' added. Painting is suspended during the fill.
            oldRedraw = grid.Redraw

            grid.Redraw = False
            ' Cutting the grid back to two rows keeps the first two rows and removes all data rows
            ' from an earlier load.
            grid.Rows.Count = 2

            ' CLng makes the query fail with an exception, reported by the Catch below, unless
            ' MarkerLabel holds a number. Only the numeric form is placed in the query text.
            reader = DataAccess.DataAccess.OpenReader(ResourceStrings.GetString(-2071514420) + CStr(CLng(MarkerLabel.Text)) + ResourceStrings.GetString(-2071514392), QueryMode.Second)

            If reader.HasRows Then
                Do While reader.Read
                    firstNames = String.Empty
                    secondNames = String.Empty
                    thirdNames = String.Empty
                    fourthNames = String.Empty
                    ' The four blocks below share one pattern. Each splits a separator-joined id
                    ' list, looks up each id's text through ScheduleDatabase.GetRecordText, and
                    ' joins the results with the same separator. A null or empty field leaves that
                    ' name list empty.
                    If Not IsDBNull(reader(ResourceStrings.GetString(-2071514603))) Then
                        If CStr(reader(ResourceStrings.GetString(-2071514603))) <> String.Empty Then
                            idText = CStr(reader(ResourceStrings.GetString(-2071514603)))
                            firstNames = String.Empty
                            ' This uses the same cursor stepping as FindLatestEntryId: the scan
                            ' starts at index 1 and skips one character after each separator.
                            For position = 1 To idText.Length
                                endPos = IIf(idText.IndexOf(ResourceStrings.GetString(-2071511596), position) = -1, idText.Length, idText.IndexOf(ResourceStrings.GetString(-2071511596), position))
                                firstNames = firstNames & ScheduleDatabase.GetRecordText(CLng(idText.Substring(position, endPos - position))) & ResourceStrings.GetString(-2071511596)
                                position = endPos
                            Next
                            ' Every name is appended with a trailing separator, so the last
                            ' character is removed. Because the field was checked to be non-empty,
                            ' at least one name and one separator were added before this runs.
                            firstNames = firstNames.Remove(firstNames.Length - 1)
                        End If
                    End If

                    If Not IsDBNull(reader(ResourceStrings.GetString(-2071514588))) Then
                        If CStr(reader(ResourceStrings.GetString(-2071514573))) <> String.Empty Then
                            idText = CStr(reader(ResourceStrings.GetString(-2071514573)))
                            secondNames = String.Empty
                            For position = 1 To idText.Length
                                endPos = IIf(idText.IndexOf(ResourceStrings.GetString(-2071511596), position) = -1, idText.Length, idText.IndexOf(ResourceStrings.GetString(-2071511596), position))
                                secondNames = secondNames & ScheduleDatabase.GetRecordText(CLng(idText.Substring(position, endPos - position))) & ResourceStrings.GetString(-2071511596)
                                position = endPos
                            Next
                            secondNames = secondNames.Remove(secondNames.Length - 1)
                        End If
                    End If

                    If Not IsDBNull(reader(ResourceStrings.GetString(-2071514558))) Then
                        If CStr(reader(ResourceStrings.GetString(-2071514543))) <> String.Empty Then
                            idText = CStr(reader(ResourceStrings.GetString(-2071514543)))
                            thirdNames = String.Empty
                            For position = 1 To idText.Length
                                endPos = IIf(idText.IndexOf(ResourceStrings.GetString(-2071511596), position) = -1, idText.Length, idText.IndexOf(ResourceStrings.GetString(-2071511596), position))
                                thirdNames = thirdNames & ScheduleDatabase.GetRecordText(CLng(idText.Substring(position, endPos - position))) & ResourceStrings.GetString(-2071511596)
                                position = endPos
                            Next
                            thirdNames = thirdNames.Remove(thirdNames.Length - 1)
                        End If
                    End If

                    If Not IsDBNull(reader(ResourceStrings.GetString(-2071514528))) Then
                        If CStr(reader(ResourceStrings.GetString(-2071514497))) <> String.Empty Then
                            idText = CStr(reader(ResourceStrings.GetString(-2071514497)))
                            fourthNames = String.Empty
                            For position = 1 To idText.Length
                                endPos = IIf(idText.IndexOf(ResourceStrings.GetString(-2071511596), position) = -1, idText.Length, idText.IndexOf(ResourceStrings.GetString(-2071511596), position))
                                fourthNames = fourthNames & ScheduleDatabase.GetRecordText(CLng(idText.Substring(position, endPos - position))) & ResourceStrings.GetString(-2071511596)
                                position = endPos
                            Next
                            fourthNames = fourthNames.Remove(fourthNames.Length - 1)
                        End If
                    End If


                    ' Stored dates are OLE Automation numbers. A null or a value of 0 or less is
                    ' shown as an empty cell instead of the 1899 base date.
                    If Not IsDBNull(reader(ResourceStrings.GetString(-2071514354))) Then
                        If CDbl(reader(ResourceStrings.GetString(-2071514354))) > 0 Then
                            firstDateText = CStr(Date.FromOADate(CDbl(reader(ResourceStrings.GetString(-2071514354)))))
                        Else
                            firstDateText = String.Empty
                        End If
                    Else
                        firstDateText = String.Empty
                    End If

                    If Not IsDBNull(reader(ResourceStrings.GetString(-2071514115))) Then
                        If CDbl(reader(ResourceStrings.GetString(-2071514115))) > 0 Then
                            secondDateText = CStr(Date.FromOADate(CDbl(reader(ResourceStrings.GetString(-2071514115)))))
                        Else
                            secondDateText = String.Empty
                        End If
                    Else
                        secondDateText = String.Empty
                    End If


                    ' One call fills a whole row from a single delimited string. The field order
                    ' here fixes the grid's column positions that the status code below,
                    ' FindLatestEntryId and the button logic read. Adding or reordering fields
                    ' shifts those columns.
                    grid.AddItem(CStr(reader(ResourceStrings.GetString(-2071588715))) & ResourceStrings.GetString(-2071566547) & CStr(Date.FromOADate(CDbl(reader(ResourceStrings.GetString(-2071514336))))) & ResourceStrings.GetString(-2071588969) & firstDateText & ResourceStrings.GetString(-2071588969) & firstNames & ResourceStrings.GetString(-2071588969) & secondNames & ResourceStrings.GetString(-2071588969) & thirdNames & ResourceStrings.GetString(-2071588969) & fourthNames & ResourceStrings.GetString(-2071588969) & CStr(Date.FromOADate(CDbl(reader(ResourceStrings.GetString(-2071514337))))) & ResourceStrings.GetString(-2071588969) & secondDateText & ResourceStrings.GetString(-2071588969) & CStr(CLng(reader(ResourceStrings.GetString(-2071513714)))) & ResourceStrings.GetString(-2071588969) & reader(ResourceStrings.GetString(-2071514603)).ToString() & ResourceStrings.GetString(-2071588969) & reader(ResourceStrings.GetString(-2071514573)).ToString() & ResourceStrings.GetString(-2071588969) & reader(ResourceStrings.GetString(-2071514543)).ToString() & ResourceStrings.GetString(-2071588969) & reader(ResourceStrings.GetString(-2071514497)).ToString())
                    ' AddItem appends at the end, so the row just added is always the last one.
                    lastRow = grid.Rows.Count - 1
                    ' Column 1 receives one of three status texts. The first is used when column 3
                    ' is empty. The second is used when column 3 has a value but column 9 is
                    ' empty. The third is used when both have values.
                    If CStr(grid.Item(lastRow, 3)) = String.Empty Then
                        grid.Item(lastRow, 1) = ResourceStrings.GetString(-2071512924)
                    Else
                        If CStr(grid.Item(lastRow, 9)) = String.Empty Then
                            grid.Item(lastRow, 1) = ResourceStrings.GetString(-2071512954)
                        Else
                            grid.Item(lastRow, 1) = ResourceStrings.GetString(-2071513711)
                        End If
                    End If
                Loop

            End If

            ' The reader is closed through the same QueryMode it was opened with.
            DataAccess.DataAccess.CloseReader(QueryMode.Second)
            ' Moving to row 0 leaves no data row selected. RefreshButtons then sets the row
            ' buttons from that state.
            grid.Row = 0
            grid.Redraw = oldRedraw
            ' Column widths and buttons are refreshed only after Redraw is restored and every row
            ' is present.
            RefreshGridLayout()
            RefreshButtons()

            grid = Nothing

        Catch loadError

            ' A failure part-way through leaves the rows added so far in the grid.
            MessageBox.Show(ResourceStrings.GetString(-2071513696) & loadError.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)

        End Try

    End Sub

    ''' <summary>
    ''' Writes the form's fields to the record whose id is in MarkerLabel. If MarkerLabel is empty,
    ''' a new record with a fresh random id is inserted first. On success, reminders and any open
    ''' appointments view are refreshed and the form closes.
    ''' </summary>
    Public Sub SaveRecord()
        Dim reminderOffset, repeatDays, optionIndex As Integer
        Dim cmd As New OleDbCommand
        Dim endMinutes, startMinutes As Integer
        Dim addResult As Integer
        Dim startDate, linkedId As Double
        Dim reminderFlag As Byte
        Dim newId As Long
        Dim checkDate As New Date
        Dim compareDate As New Date
        Dim rtfParameter As New OleDbParameter(ResourceStrings.GetString(-2071586631), OleDbType.LongVarWChar)
        Dim extraPath, linkedName, connectionString As String
        Dim endDate As Double
        Dim formHeight, formWidth, dayCount As Integer
        Dim saveError As Exception
        Dim parsedDate As Date

        Try

            Cursor = Cursors.WaitCursor

            ' Both dates are stored as OLE Automation doubles, the same form LoadGrid converts
            ' back with Date.FromOADate.
            parsedDate = CDate(StartDateEdit.Text & ResourceStrings.GetString(-2071590876))

            startDate = parsedDate.ToOADate

            parsedDate = CDate(EndDateEdit.Text & ResourceStrings.GetString(-2071590876))

            endDate = parsedDate.ToOADate

            ' The form's current size is saved with the record.
            formWidth = Width
            formHeight = Height


            If StartTimeEdit.Text <> String.Empty Then
                ' The hour comes from the text before the colon: two characters for "09:45"
                ' (length 5) and one for "9:45". It is multiplied by 60 and added to the minute
                ' value that Format gives for the parsed time. For example, "09:45" gives 9*60 +
                ' 45 = 585.
                startMinutes = CInt(StartTimeEdit.Text.Remove(IIf(StartTimeEdit.Text.Length = 5, 2, 1))) * 60 + CInt(Format(CDate(StartTimeEdit.Text), ResourceStrings.GetString(-2071573397)))
            Else
                ' -1 marks an empty time. It is passed as-is to the slot check and stored in the
                ' record.
                startMinutes = -1
            End If

            If EndTimeEdit.Text <> String.Empty Then
                endMinutes = CInt(EndTimeEdit.Text.Remove(IIf(EndTimeEdit.Text.Length = 5, 2, 1))) * 60 + CInt(Format(CDate(EndTimeEdit.Text), ResourceStrings.GetString(-2071573397)))
            Else
                endMinutes = -1
            End If

            If checkDate.Date = compareDate.Date Then
                ' If the slot is not free, the save stops before any connection is opened. The
                ' Finally block still resets the cursor.
                If Not ScheduleHelpers.IsSlotAvailable(startDate, startMinutes, endMinutes) Then
                    MessageBox.Show(ResourceStrings.GetString(-2071520306), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If

            connectionString = ResourceStrings.GetString(-2071586429) & AppSettings.SecondDatabase & ResourceStrings.GetString(-2071586557)


            Dim connection As New OleDbConnection(connectionString)

            connection.Open()
            cmd.Connection = connection
            ' Refreshing of the appointments view is suspended before the write.
            My.Forms.AppointmentsView.SuspendRefresh()


            If MarkerLabel.Text = String.Empty Then


                ' A random id from 1 to 10,000,000 is drawn, and the loop repeats until the lookup
                ' query returns no rows for it. The new record is then inserted with that id, and
                ' MarkerLabel receives it so the update below targets the new record.
                Do
                    Randomize()
                    newId = CLng(Int(Int(10000000 * Rnd() + 1)))

                    cmd.CommandText = ResourceStrings.GetString(-2071513658) & CStr(newId) & String.Empty
                    Dim existingReader As OleDbDataReader
                    ' The reader must be closed on both branches before the same command can run
                    ' another statement on this connection.
                    existingReader = cmd.ExecuteReader

                    If Not existingReader.HasRows Then
                        existingReader.Close()
                        cmd.CommandText = ResourceStrings.GetString(-2071513630) & CStr(newId) & ResourceStrings.GetString(-2071579368)

                        addResult = cmd.ExecuteNonQuery()
                        ' If the insert does not report exactly one row, the connection is closed
                        ' and the save stops. MarkerLabel stays empty, so a later save tries a new
                        ' id again.
                        If addResult = 1 Then
                            MarkerLabel.Text = newId.ToString
                            cmd.Dispose()
                            Exit Do
                        Else
                            MessageBox.Show(ResourceStrings.GetString(-2071513844), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            connection.Close()
                            Cursor = Cursors.Default
                            Exit Sub

                        End If
                    Else
                        existingReader.Close()
                    End If

                Loop

            End If

            ' An empty hidden combo means no linked item: the id is 0 and a fixed text is used as
            ' the name.
            If HiddenComboBox1.Text = String.Empty Then
                linkedId = 0
                linkedName = ResourceStrings.GetString(-2071513823)
            Else
                linkedId = CLng(HiddenComboBox1.Text)
                ' Single quotes are doubled because the name is placed inside a quoted literal in
                ' the SQL text. The subject text below is treated the same way.
                linkedName = SelectionComboBox1.Text.Replace("'", "''")
            End If

            ' If no radio button is checked, optionIndex keeps its default of 0, the same as the
            ' third button.
            If ViewRadioButton3.Checked Then
                optionIndex = 0
            ElseIf ViewRadioButton2.Checked Then
                optionIndex = 1
            ElseIf ViewRadioButton1.Checked Then
                optionIndex = 2
            End If

            If StyleComboBox3.SelectedIndex > 0 Then
                ' The selected index maps to a day count: 1→1, 2→7, 3→30, 4→60, 5→90, 6→180 and
                ' 7→360. Index 0 or none means 0.
                Select Case StyleComboBox3.SelectedIndex
                    Case 1

                        repeatDays = 1
                    Case 2

                        repeatDays = 7
                    Case 3

                        repeatDays = 30
                    Case 4

                        repeatDays = 60
                    Case 5

                        repeatDays = 90
                    Case 6

                        repeatDays = 180
                    Case 7

                        repeatDays = 360

                End Select

            Else
                repeatDays = 0
            End If

            ' Indexes 1 to 6 store 0 or a negative offset (0, -10, -30, -60, -120, -180). Indexes
            ' 7 to 12 store positive offsets (1, 2, 3, 7, 14, 30). With no choice, the flag is 0
            ' and the offset is 100.
            If StyleComboBox2.SelectedIndex > 0 Then
                reminderFlag = 1

                Select Case StyleComboBox2.SelectedIndex
                    Case 1

                        reminderOffset = 0
                    Case 2

                        reminderOffset = -10
                    Case 3

                        reminderOffset = -30
                    Case 4

                        reminderOffset = -60
                    Case 5

                        reminderOffset = -120
                    Case 6

                        reminderOffset = -180
                    Case 7

                        reminderOffset = 1
                    Case 8

                        reminderOffset = 2
                    Case 9

                        reminderOffset = 3
                    Case 10

                        reminderOffset = 7
                    Case 11

                        reminderOffset = 14
                    Case 12

                        reminderOffset = 30

                End Select

            Else
                reminderOffset = 100
                reminderFlag = 0
            End If

            If StyleCheckBox2.Checked = True Then
                extraPath = AppSettings.SeventhDatabase
            Else
                extraPath = Nothing
            End If

            cmd.Connection = connection
            ' Every field except the rich-text body is written into the SQL text. The body goes
            ' through the parameter added below, and MarkerLabel's numeric id selects the row. The
            ' stored style value is the combo index plus 2.
            cmd.CommandText = ResourceStrings.GetString(-2071513815) & CStr(formWidth) & ResourceStrings.GetString(-2071579443) & CStr(formHeight) & ResourceStrings.GetString(-2071513781) & CStr(startMinutes) & ResourceStrings.GetString(-2071513763) & CStr(endMinutes) & ResourceStrings.GetString(-2071513745) & CStr(startDate) & ResourceStrings.GetString(-2071579290) & CStr(endDate) & ResourceStrings.GetString(-2071513744) & SubjectBox.Text.Replace("'", "''") & ResourceStrings.GetString(-2071513973) & CStr(TextEditor.BackColor.ToArgb) & ResourceStrings.GetString(-2071513932) & CStr(CInt(StyleCheckBox1.CheckState)) & ResourceStrings.GetString(-2071513920) & CStr(StyleComboBox1.SelectedIndex + 2) & ResourceStrings.GetString(-2071513903) & CStr(linkedId) & ResourceStrings.GetString(-2071548806) & linkedName & ResourceStrings.GetString(-2071513875) & CStr(optionIndex) & ResourceStrings.GetString(-2071513860) & CStr(repeatDays) & ResourceStrings.GetString(-2071514101) & CStr(reminderOffset) & ResourceStrings.GetString(-2071514085) & CStr(reminderFlag) & ResourceStrings.GetString(-2071579494) & extraPath & ResourceStrings.GetString(-2071514071) & CStr(CLng(MarkerLabel.Text)) & String.Empty

            rtfParameter.Value = TextEditor.Rtf

            ' OleDb parameters bind by position, so this single parameter fills the one
            ' placeholder in the command text.
            cmd.Parameters.Add(rtfParameter)
            addResult = cmd.ExecuteNonQuery

            If addResult = 1 Then

                ' The connection is closed before the reminder refresh and the view reloads, so
                ' those run without it held open.
                If connection.State <> ConnectionState.Closed Then
                    connection.Close()
                End If

                ScheduleDatabase.ValidateClock()
                ScheduleDatabase.ScheduleReminders()
                If AppSettings.IsAppointmentsViewOpen Then

                    ' The view is reloaded the way its current ViewMode shows data. Modes 2 and 3
                    ' pass 60 and 25 to LoadAppointments, and any other mode skips the reload.
                    If My.Forms.AppointmentsView.ViewMode = 0 Then
                        My.Forms.AppointmentsView.LoadScheduleGrid()
                    ElseIf My.Forms.AppointmentsView.ViewMode = 1 Then
                        My.Forms.AppointmentsView.LoadAppointments()
                    ElseIf My.Forms.AppointmentsView.ViewMode = 2 Then
                        My.Forms.AppointmentsView.LoadAppointments(60)
                    ElseIf My.Forms.AppointmentsView.ViewMode = 3 Then
                        My.Forms.AppointmentsView.LoadAppointments(25)
                    End If

                End If

                ' Clearing IsDirty first lets Close() pass ConfirmClose without asking the user.
                IsDirty = False


                Close()

            Else

                MessageBox.Show(ResourceStrings.GetString(-2071579412), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                If connection.State <> ConnectionState.Closed Then
                    connection.Close()
                End If

                Exit Sub
            End If

            ' This still runs after Close() in the same call. It updates the main form's count for
            ' the last-run day and brings one of two labels to the front depending on whether that
            ' count is zero.
            If AppSettings.IsLoggedIn And AppSettings.IsAppointmentsViewOpen = False Then
                dayCount = ScheduleDatabase.CountAppointmentsOn(AppSettings.LastRunTime.Date)
                My.Forms.MainForm.lblContTareas.Text = dayCount.ToString

                If dayCount = 0 Then
                    My.Forms.MainForm.lblTareasRojo.BringToFront()
                Else
                    My.Forms.MainForm.lblTareasVerde.BringToFront()
                End If

            End If

        Catch saveError
            MessageBox.Show(ResourceStrings.GetString(-2071586603) & saveError.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            ' Finally also runs on each Exit Sub inside the Try, so the wait cursor is reset on
            ' every path.
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' If there are unsaved changes, the user is asked to confirm the close. Answering No cancels
    ''' it. Any other answer, or a form with no changes, closes normally.
    ''' </summary>
    Private Sub ConfirmClose(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If IsDirty Then
            If MessageBox.Show(ResourceStrings.GetString(-2071579629), AppSettings.ErrorCaption,
                               MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                e.Cancel = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Fits the grid's column widths to the grid after it is reloaded.
    ''' </summary>
    Private Sub RefreshGridLayout()
        ' The resize handler is called directly with empty arguments, so the layout is refreshed
        ' without the form changing size.
        OnResizeLayout(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Sets the row buttons for the grid's current row after it is reloaded.
    ''' </summary>
    Private Sub RefreshButtons()
        ' The handler is called directly, so the button state follows the grid's current row after
        ' a reload.
        UpdateRowButtonsState(Me, EventArgs.Empty)
    End Sub

End Class
