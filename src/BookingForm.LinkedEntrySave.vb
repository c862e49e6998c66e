' Saves one booking entry typed into the form's entry fields. The save handler checks the required
' fields and rejects the save when an id, picked from the hidden id lists by date lookups, matches
' a grid row. Otherwise it inserts the entry through DataAccess and reloads the grid. The grid is
' the shared state: column 10 holds ids, column 0 the text named in messages, and columns 3 and 9
' the alternate dates read by FindAlternateEntryId. Leave handlers on the two alternate date
' editors keep the alternate start no later than the alternate end and copy an alternate date into
' an empty main date. After a successful insert the visible start/end range is widened to cover
' the new dates, and ResetForm clears the entry fields and id lists for the next entry.
Partial Public NotInheritable Class BookingForm
    Inherits Form

#Region "REGISTRO"

    ''' <summary>
    ''' Nothing is written unless every check passes. Each failed check shows a message, moves focus
    ''' to a related editor and leaves the method. Because those exits sit inside Try, the Finally
    ''' block still restores the default cursor.
    ''' </summary>
    Private Sub SaveReservation(sender As Object, e As System.EventArgs) Handles GridButton4.Click
        Dim i As Integer
        Dim entryId As Long
        Dim altEndValue As Double
        Dim altStartValue As Double
        Dim dateValue As Date
        Dim dayValue As Date
        Dim extraText1 As String = String.Empty
        Dim extraText2 As String = String.Empty
        Dim extraText3 As String = String.Empty
        Dim extraText4 As String = String.Empty

        ' This check runs before Try, so the wait cursor is never set when MarkerLabel is empty;
        ' its text is later converted with CLng for the insert.
        If MarkerLabel.Text = String.Empty Then
            MessageBox.Show(ResourceStrings.GetString(-2071516744), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Try
            Cursor = Cursors.WaitCursor

            'Validación de Campos
            If EntryTextBox.Text = String.Empty Then
                MessageBox.Show(ResourceStrings.GetString(-2071516922), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                EntryTextBox.Focus()
                Exit Sub
            End If
            ' Both main dates are required because the insert converts them with CDate, while the
            ' alternate dates in EntryDateEdit3 and EntryDateEdit1 may stay empty.
            If EntryDateEdit4.Text = String.Empty Then
                MessageBox.Show(ResourceStrings.GetString(-2071516885), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                EntryDateEdit4.Focus()
                Exit Sub
            End If
            If EntryDateEdit2.Text = String.Empty Then
                MessageBox.Show(ResourceStrings.GetString(-2071516811), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                EntryDateEdit2.Focus()
                Exit Sub
            End If

            'Verifico si existe para no Duplicarlo
            If EntryCombo4.ListCount > 0 Then
                ' Four lookups pair each id list with a date and a mode. HiddenLabel5 and
                ' HiddenLabel4 go with EntryDateEdit4 (modes 1 and 2), and HiddenLabel3 and
                ' HiddenLabel2 go with EntryDateEdit2. A list is checked only when its combo has
                ' items, and a nonzero id is then searched in grid column 10, naming the first
                ' matching row's column 0 text in the message.
                entryId = FindLatestEntryId(CDate(EntryDateEdit4.Text), HiddenLabel5.Text, 1)
                If entryId <> 0 Then
                    ' Rows 0 and 1 are skipped, as in every grid scan in this file.
                    For i = 2 To BookingGrid.Rows.Count - 1
                        If entryId = CLng(BookingGrid(i, 10)) Then
                            MessageBox.Show(ResourceStrings.GetString(-2071516999) & CStr(BookingGrid(i, 0)) & ResourceStrings.GetString(-2071517184), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            EntryDateEdit3.Focus()
                            Exit Sub
                        End If
                    Next
                End If
            End If
            If EntryCombo3.ListCount > 0 Then
                entryId = FindLatestEntryId(CDate(EntryDateEdit4.Text), HiddenLabel4.Text, 2)
                If entryId <> 0 Then
                    For i = 2 To BookingGrid.Rows.Count - 1
                        If entryId = CLng(BookingGrid(i, 10)) Then
                            MessageBox.Show(ResourceStrings.GetString(-2071516999) & CStr(BookingGrid(i, 0)) & ResourceStrings.GetString(-2071517157), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            EntryDateEdit4.Focus()
                            Exit Sub
                        End If
                    Next
                End If
            End If
            If EntryCombo2.ListCount > 0 Then
                entryId = FindLatestEntryId(CDate(EntryDateEdit2.Text), HiddenLabel3.Text, 1)
                If entryId <> 0 Then
                    For i = 2 To BookingGrid.Rows.Count - 1
                        If entryId = CLng(BookingGrid(i, 10)) Then
                            MessageBox.Show(ResourceStrings.GetString(-2071517132) & CStr(BookingGrid(i, 0)) & ResourceStrings.GetString(-2071517184), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            EntryDateEdit2.Focus()
                            Exit Sub
                        End If
                    Next
                End If
            End If
            If EntryCombo1.ListCount > 0 Then
                entryId = FindLatestEntryId(CDate(EntryDateEdit2.Text), HiddenLabel2.Text, 2)
                If entryId <> 0 Then
                    For i = 2 To BookingGrid.Rows.Count - 1
                        If entryId = CLng(BookingGrid(i, 10)) Then
                            MessageBox.Show(ResourceStrings.GetString(-2071517132) & CStr(BookingGrid(i, 0)) & ResourceStrings.GetString(-2071517157), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            EntryDateEdit2.Focus()
                            Exit Sub
                        End If
                    Next
                End If
            End If
            ' Alternate-date checks run only for a filled alternate editor, since
            ' FindAlternateEntryId needs a date. EntryDateEdit3 is checked against the lists used
            ' with EntryDateEdit4, and EntryDateEdit1 against those used with EntryDateEdit2.
            If EntryDateEdit3.Text <> String.Empty Then
                If EntryCombo4.ListCount > 0 Then
                    entryId = FindAlternateEntryId(CDate(EntryDateEdit3.Text), HiddenLabel5.Text, 1)
                    If entryId <> 0 Then
                        For i = 2 To BookingGrid.Rows.Count - 1
                            If entryId = CLng(BookingGrid(i, 10)) Then
                                MessageBox.Show(ResourceStrings.GetString(-2071516283) & CStr(BookingGrid(i, 0)) & ResourceStrings.GetString(-2071517184), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                EntryDateEdit3.Focus()
                                Exit Sub
                            End If
                        Next
                    End If
                End If
                If EntryCombo3.ListCount > 0 Then
                    entryId = FindAlternateEntryId(CDate(EntryDateEdit3.Text), HiddenLabel4.Text, 2)
                    If entryId <> 0 Then
                        For i = 2 To BookingGrid.Rows.Count - 1
                            If entryId = CLng(BookingGrid(i, 10)) Then
                                MessageBox.Show(ResourceStrings.GetString(-2071516283) & CStr(BookingGrid(i, 0)) & ResourceStrings.GetString(-2071517157), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                EntryDateEdit3.Focus()
                                Exit Sub
                            End If
                        Next
                    End If
                End If
            End If
            If EntryDateEdit1.Text <> String.Empty Then
                If EntryCombo2.ListCount > 0 Then
                    entryId = FindAlternateEntryId(CDate(EntryDateEdit1.Text), HiddenLabel3.Text, 1)
                    If entryId <> 0 Then
                        For i = 2 To BookingGrid.Rows.Count - 1
                            If entryId = CLng(BookingGrid(i, 10)) Then
                                MessageBox.Show(ResourceStrings.GetString(-2071516224) & CStr(BookingGrid(i, 0)) & ResourceStrings.GetString(-2071517184), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                EntryDateEdit1.Focus()
                                Exit Sub
                            End If
                        Next
                    End If
                End If
                If EntryCombo1.ListCount > 0 Then
                    entryId = FindAlternateEntryId(CDate(EntryDateEdit1.Text), HiddenLabel2.Text, 2)
                    If entryId <> 0 Then
                        For i = 2 To BookingGrid.Rows.Count - 1
                            If entryId = CLng(BookingGrid(i, 10)) Then
                                MessageBox.Show(ResourceStrings.GetString(-2071516224) & CStr(BookingGrid(i, 0)) & ResourceStrings.GetString(-2071517157), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                EntryDateEdit1.Focus()
                                Exit Sub
                            End If
                        Next
                    End If
                End If
            End If

            ' Each alternate date is stored as the OLE Automation day number of its date part,
            ' with 0 for an empty editor. Dropping the time keeps the value whole; a time of 6 pm
            ' would otherwise add 0.75.
            If EntryDateEdit3.Text <> String.Empty Then
                dateValue = CDate(EntryDateEdit3.Text)
                dayValue = dateValue.Date
                altStartValue = dayValue.ToOADate()
            Else
                altStartValue = 0
            End If
            If EntryDateEdit1.Text <> String.Empty Then
                dayValue = CDate(EntryDateEdit1.Text)
                dateValue = dayValue.Date
                altEndValue = dateValue.ToOADate()
            Else
                altEndValue = 0
            End If

            ' The insert text is built from resource fragments around the values, and single
            ' quotes in the entry text are doubled so it stays one literal. extraText1 to
            ' extraText4 are never assigned, so they go in as empty strings. Any affected count
            ' other than 1 is reported as a failed save and leaves the fields as typed.
            If DataAccess.DataAccess.ExecuteCommand(ResourceStrings.GetString(-2071516395) & CLng(MarkerLabel.Text) &
                ResourceStrings.GetString(-2071579377) & EntryTextBox.Text.Replace("'", "''") &
                ResourceStrings.GetString(-2071516506) & CDate(EntryDateEdit4.Text).Date.ToOADate() &
                ResourceStrings.GetString(-2071579168) & altStartValue &
                ResourceStrings.GetString(-2071516503) & CDate(EntryDateEdit2.Text).Date.ToOADate() &
                ResourceStrings.GetString(-2071579168) & altEndValue &
                ResourceStrings.GetString(-2071579377) & extraText1 &
                ResourceStrings.GetString(-2071589049) & extraText2 &
                ResourceStrings.GetString(-2071589049) & extraText3 &
                ResourceStrings.GetString(-2071589049) & extraText4 &
                ResourceStrings.GetString(-2071516481), QueryMode.Insert, String.Empty) <> 1 Then
                MessageBox.Show(ResourceStrings.GetString(-2071516475), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                ' On success the connection is closed before LoadGrid reads the new row back into
                ' the grid.
                DataAccess.DataAccess.CloseConnection(QueryMode.Insert)
                LoadGrid()
                ' The range editors only grow. Start becomes the earliest of its current value,
                ' EntryDateEdit4 and a filled EntryDateEdit3; with start empty, main date on day
                ' 10 and alternate on day 8, start is first set to day 10 and then to day 8.
                If StartDateEdit.Text = String.Empty Then
                    StartDateEdit.Text = EntryDateEdit4.Text
                ElseIf CDate(EntryDateEdit4.Text) < CDate(StartDateEdit.Text) Then
                    StartDateEdit.Text = EntryDateEdit4.Text
                End If
                If EntryDateEdit3.Text <> String.Empty AndAlso CDate(EntryDateEdit3.Text) < CDate(StartDateEdit.Text) Then
                    StartDateEdit.Text = EntryDateEdit3.Text
                End If
                StartDateEdit.Focus()
                ' End is widened the same way, to the latest of its current value, EntryDateEdit2
                ' and a filled EntryDateEdit1.
                If EndDateEdit.Text = String.Empty Then
                    EndDateEdit.Text = EntryDateEdit2.Text
                ElseIf CDate(EntryDateEdit2.Text) > CDate(EndDateEdit.Text) Then
                    EndDateEdit.Text = EntryDateEdit2.Text
                End If
                If EntryDateEdit1.Text <> String.Empty AndAlso CDate(EntryDateEdit1.Text) > CDate(EndDateEdit.Text) Then
                    EndDateEdit.Text = EntryDateEdit1.Text
                End If
                EndDateEdit.Focus()
                ' The reset comes last because the range updates above still read the entry
                ' editors.
                ResetForm(sender, e)
            End If
        Catch ex As Exception
            ' Any exception, including CDate failing on badly typed date text, is shown with its
            ' message, and the remaining steps are skipped.
            MessageBox.Show(ResourceStrings.GetString(-2071516435) & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' When focus leaves the alternate start, an empty main start is first filled from it. An
    ''' alternate start later than the alternate end is then refused by clearing the editor to a
    ''' null value and refocusing it, while equal dates pass. Because the copy happens first, the
    ''' main start keeps the value even when the alternate start is cleared.
    ''' </summary>
    Private Sub CheckStartDate(sender As Object, e As System.EventArgs) Handles EntryDateEdit3.Leave
        Try
            If EntryDateEdit4.Text = String.Empty And Not EntryDateEdit3.Text = String.Empty Then
                EntryDateEdit4.Text = EntryDateEdit3.Text
            End If
            If EntryDateEdit1.Text <> String.Empty AndAlso EntryDateEdit3.Text <> String.Empty AndAlso CDate(EntryDateEdit3.Text) > CDate(EntryDateEdit1.Text) Then
                MessageBox.Show(ResourceStrings.GetString(-2071516665), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                EntryDateEdit3.ValueIsDbNull = True
                EntryDateEdit3.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-2071516435) & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' On leaving the alternate end, an empty main end is copied from it before any check, so the
    ''' main end keeps the value even if the alternate end is cleared. A filled alternate end must
    ''' then have a filled alternate start no later than itself. Otherwise this handler clears and
    ''' refocuses it, so an alternate end is not kept without an alternate start.
    ''' </summary>
    Private Sub CheckEndDate(sender As Object, e As System.EventArgs) Handles EntryDateEdit1.Leave
        Try
            If EntryDateEdit2.Text = String.Empty And Not EntryDateEdit1.Text = String.Empty Then
                EntryDateEdit2.Text = EntryDateEdit1.Text
            End If
            If EntryDateEdit1.Text <> String.Empty Then
                If EntryDateEdit3.Text = String.Empty Then
                    MessageBox.Show(ResourceStrings.GetString(-2071516588), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    EntryDateEdit1.ValueIsDbNull = True
                    EntryDateEdit1.Focus()
                ElseIf CDate(EntryDateEdit3.Text) > CDate(EntryDateEdit1.Text) Then
                    MessageBox.Show(ResourceStrings.GetString(-2071515765), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    EntryDateEdit1.ValueIsDbNull = True
                    EntryDateEdit1.Focus()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-2071516435) & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the entry area to its blank state after a save. Clearing the combos and hidden id
    ''' lists matters because SaveReservation's duplicate checks run only for combos with items and
    ''' read those lists.
    ''' </summary>
    Private Sub ResetForm(sender As Object, e As System.EventArgs)
        ' Index 1 selects the second item, so this combo must hold at least two items.
        StyleComboBox1.SelectedIndex = 1
        EntryTextBox.Text = String.Empty
        EntryDateEdit4.ValueIsDbNull = True
        EntryDateEdit3.ValueIsDbNull = True
        EntryDateEdit2.ValueIsDbNull = True
        EntryDateEdit1.ValueIsDbNull = True
        EntryCombo4.ClearItems()
        EntryCombo3.ClearItems()
        EntryCombo2.ClearItems()
        EntryCombo1.ClearItems()
        HiddenLabel5.Text = String.Empty
        HiddenLabel4.Text = String.Empty
        HiddenLabel3.Text = String.Empty
        HiddenLabel2.Text = String.Empty
        NotesTextBox.Text = String.Empty
        GridButton3.Enabled = False
        GridButton4.Enabled = True
        EntryTextBox.Focus()
    End Sub

#End Region

    ''' <summary>
    ''' FindLatestEntryId on the alternate dates: the last id of idList whose alternate date
    ''' (column 3 for mode 1, column 9 for mode 2) is later than afterDate. Entries without an
    ''' alternate date are passed over; 0 when none is found.
    ''' </summary>
    Private Function FindAlternateEntryId(ByVal afterDate As Date, ByVal idList As String, ByVal dateColumnMode As Byte) As Long
        Dim startPos, endPos, rowIndex As Integer
        ' IIf yields an Object that is converted to Integer here, and any mode other than 1 reads
        ' column 9.
        Dim dateColumn As Integer = IIf(dateColumnMode = 1, 3, 9)
        Dim result As Long = 0
        ' A failed conversion during the scan ends it without a message, returning whatever id was
        ' found before the failure.
        Try
            ' Parsing starts at index 1, so the first character of idList is never part of an id.
            ' Each pass takes the text from startPos up to the next separator, or to the end, as
            ' one id. An empty idList skips the loop entirely.
            For startPos = 1 To idList.Length
                endPos = IIf(idList.IndexOf(ResourceStrings.GetString(-2071511596), startPos) = -1, idList.Length, idList.IndexOf(ResourceStrings.GetString(-2071511596), startPos))
                For rowIndex = 2 To BookingGrid.Rows.Count - 1
                    ' A grid row counts only when its column 10 id equals the parsed id and its
                    ' chosen date column has text. Each qualifying id simply overwrites result,
                    ' which is how the last one in list order is kept.
                    If CLng(BookingGrid.Item(rowIndex, 10)) = CLng(idList.Substring(startPos, endPos - startPos)) AndAlso CStr(BookingGrid.Item(rowIndex, dateColumn)) <> String.Empty Then
                        If afterDate < CDate(BookingGrid.Item(rowIndex, dateColumn)) Then result = CLng(idList.Substring(startPos, endPos - startPos))
                    End If
                Next
                ' Setting startPos to the separator and letting Next add 1 moves it to the
                ' character after the separator. With a one-character separator at indexes 3 and 6
                ' in a 9-character list, the ids read are at 1–2, 4–5 and 7–8.
                startPos = endPos
            Next
        Catch ex As Exception
        End Try
        Return result
    End Function

End Class
