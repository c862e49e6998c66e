Partial Public NotInheritable Class BookingForm
    Inherits Form

#Region "REGISTRO"

    Private Sub SaveReservation(sender As Object, e As System.EventArgs)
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

        ' This check runs before the wait cursor is set, so an empty number returns without
        ' touching the cursor.
        If NumberTextBox.Text = String.Empty Then
            MessageBox.Show(ResourceStrings.GetString(-2071516744), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Finally restores the cursor on every exit from here, including each Exit Sub after a
        ' failed check.
        Try
            Cursor = Cursors.WaitCursor

            'Validación de Campos
            If NameTextBox.Text = String.Empty Then
                MessageBox.Show(ResourceStrings.GetString(-2071516922), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                NameTextBox.Focus()
                Exit Sub
            End If
            If StartDateTextBox.Text = String.Empty Then
                MessageBox.Show(ResourceStrings.GetString(-2071516885), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                StartDateTextBox.Focus()
                Exit Sub
            End If
            If EndDateTextBox.Text = String.Empty Then
                MessageBox.Show(ResourceStrings.GetString(-2071516811), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                EndDateTextBox.Focus()
                Exit Sub
            End If

            'Verifico si existe para no Duplicarlo
            If StartList1.ListCount > 0 Then
                entryId = FindLatestEntryId(CDate(StartDateTextBox.Text), StartListText1.Text, 1)
                ' A result of 0 counts as no clash, so the grid is only scanned when an existing
                ' entry was found.
                If entryId <> 0 Then
                    ' Rows 0 and 1 are never compared; column 10 holds the entry id matched
                    ' against the lookup and column 0 supplies the text named in the message.
                    For i = 2 To BookingsGrid.Rows.Count - 1
                        If entryId = CLng(BookingsGrid(i, 10)) Then
                            MessageBox.Show(ResourceStrings.GetString(-2071516999) & CStr(BookingsGrid(i, 0)) & ResourceStrings.GetString(-2071517184), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            AltStartDateTextBox.Focus()
                            Exit Sub
                        End If
                    Next
                End If
            End If
            If StartList2.ListCount > 0 Then
                entryId = FindLatestEntryId(CDate(StartDateTextBox.Text), StartListText2.Text, 2)
                If entryId <> 0 Then
                    For i = 2 To BookingsGrid.Rows.Count - 1
                        If entryId = CLng(BookingsGrid(i, 10)) Then
                            MessageBox.Show(ResourceStrings.GetString(-2071516999) & CStr(BookingsGrid(i, 0)) & ResourceStrings.GetString(-2071517157), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            StartDateTextBox.Focus()
                            Exit Sub
                        End If
                    Next
                End If
            End If
            If EndList1.ListCount > 0 Then
                entryId = FindLatestEntryId(CDate(EndDateTextBox.Text), EndListText1.Text, 1)
                If entryId <> 0 Then
                    For i = 2 To BookingsGrid.Rows.Count - 1
                        If entryId = CLng(BookingsGrid(i, 10)) Then
                            MessageBox.Show(ResourceStrings.GetString(-2071517132) & CStr(BookingsGrid(i, 0)) & ResourceStrings.GetString(-2071517184), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            EndDateTextBox.Focus()
                            Exit Sub
                        End If
                    Next
                End If
            End If
            If EndList2.ListCount > 0 Then
                entryId = FindLatestEntryId(CDate(EndDateTextBox.Text), EndListText2.Text, 2)
                If entryId <> 0 Then
                    For i = 2 To BookingsGrid.Rows.Count - 1
                        If entryId = CLng(BookingsGrid(i, 10)) Then
                            MessageBox.Show(ResourceStrings.GetString(-2071517132) & CStr(BookingsGrid(i, 0)) & ResourceStrings.GetString(-2071517157), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            EndDateTextBox.Focus()
                            Exit Sub
                        End If
                    Next
                End If
            End If
            ' Alternate dates are only checked when filled in; an empty one would make CDate
            ' throw.
            If AltStartDateTextBox.Text <> String.Empty Then
                If StartList1.ListCount > 0 Then
                    entryId = FindAlternateEntryId(CDate(AltStartDateTextBox.Text), StartListText1.Text, 1)
                    If entryId <> 0 Then
                        For i = 2 To BookingsGrid.Rows.Count - 1
                            If entryId = CLng(BookingsGrid(i, 10)) Then
                                MessageBox.Show(ResourceStrings.GetString(-2071516283) & CStr(BookingsGrid(i, 0)) & ResourceStrings.GetString(-2071517184), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                AltStartDateTextBox.Focus()
                                Exit Sub
                            End If
                        Next
                    End If
                End If
                If StartList2.ListCount > 0 Then
                    entryId = FindAlternateEntryId(CDate(AltStartDateTextBox.Text), StartListText2.Text, 2)
                    If entryId <> 0 Then
                        For i = 2 To BookingsGrid.Rows.Count - 1
                            If entryId = CLng(BookingsGrid(i, 10)) Then
                                MessageBox.Show(ResourceStrings.GetString(-2071516283) & CStr(BookingsGrid(i, 0)) & ResourceStrings.GetString(-2071517157), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                AltStartDateTextBox.Focus()
                                Exit Sub
                            End If
                        Next
                    End If
                End If
            End If
            If AltEndDateTextBox.Text <> String.Empty Then
                If EndList1.ListCount > 0 Then
                    entryId = FindAlternateEntryId(CDate(AltEndDateTextBox.Text), EndListText1.Text, 1)
                    If entryId <> 0 Then
                        For i = 2 To BookingsGrid.Rows.Count - 1
                            If entryId = CLng(BookingsGrid(i, 10)) Then
                                MessageBox.Show(ResourceStrings.GetString(-2071516224) & CStr(BookingsGrid(i, 0)) & ResourceStrings.GetString(-2071517184), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                AltEndDateTextBox.Focus()
                                Exit Sub
                            End If
                        Next
                    End If
                End If
                If EndList2.ListCount > 0 Then
                    entryId = FindAlternateEntryId(CDate(AltEndDateTextBox.Text), EndListText2.Text, 2)
                    If entryId <> 0 Then
                        For i = 2 To BookingsGrid.Rows.Count - 1
                            If entryId = CLng(BookingsGrid(i, 10)) Then
                                MessageBox.Show(ResourceStrings.GetString(-2071516224) & CStr(BookingsGrid(i, 0)) & ResourceStrings.GetString(-2071517157), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                AltEndDateTextBox.Focus()
                                Exit Sub
                            End If
                        Next
                    End If
                End If
            End If

            ' Only the date part is stored, as an OLE Automation day count, so a time of day never
            ' affects the saved value.
            If AltStartDateTextBox.Text <> String.Empty Then
                dateValue = CDate(AltStartDateTextBox.Text)
                dayValue = dateValue.Date
                altStartValue = dayValue.ToOADate()
            Else
                ' An empty alternate date is stored as 0 rather than left out of the command.
                altStartValue = 0
            End If
            If AltEndDateTextBox.Text <> String.Empty Then
                dayValue = CDate(AltEndDateTextBox.Text)
                dateValue = dayValue.Date
                altEndValue = dateValue.ToOADate()
            Else
                altEndValue = 0
            End If

            ' Any result other than 1 counts as a failed insert; the inputs are kept so the user
            ' can retry.
            If DataAccess.DataAccess.ExecuteCommand(ResourceStrings.GetString(-2071516395) & CLng(NumberTextBox.Text) &
                ResourceStrings.GetString(-2071579377) & NameTextBox.Text.Replace("'", "''") &
                ResourceStrings.GetString(-2071516506) & CDate(StartDateTextBox.Text).Date.ToOADate() &
                ResourceStrings.GetString(-2071579168) & altStartValue &
                ResourceStrings.GetString(-2071516503) & CDate(EndDateTextBox.Text).Date.ToOADate() &
                ResourceStrings.GetString(-2071579168) & altEndValue &
                ResourceStrings.GetString(-2071579377) & extraText1 &
                ResourceStrings.GetString(-2071589049) & extraText2 &
                ResourceStrings.GetString(-2071589049) & extraText3 &
                ResourceStrings.GetString(-2071589049) & extraText4 &
                ResourceStrings.GetString(-2071516481), QueryMode.Insert, String.Empty) <> 1 Then
                MessageBox.Show(ResourceStrings.GetString(-2071516475), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                DataAccess.DataAccess.CloseConnection(QueryMode.Insert)
                ' The list is reloaded only after the insert succeeds, so it shows the new booking
                ' before the range is widened.
                LoadGrid()
                ' The visible range only ever widens: From becomes the earliest of its current
                ' value, the start and the alternate start. For example, From 10 with start 5
                ' gives 5.
                If FromDateTextBox.Text = String.Empty Then
                    FromDateTextBox.Text = StartDateTextBox.Text
                ElseIf CDate(StartDateTextBox.Text) < CDate(FromDateTextBox.Text) Then
                    FromDateTextBox.Text = StartDateTextBox.Text
                End If
                ' This runs after the start comparison, so an alternate start earlier than both
                ' still wins.
                If AltStartDateTextBox.Text <> String.Empty AndAlso CDate(AltStartDateTextBox.Text) < CDate(FromDateTextBox.Text) Then
                    FromDateTextBox.Text = AltStartDateTextBox.Text
                End If
                FromDateTextBox.Focus()
                ' To is widened the same way, to the latest of its current value, the end and the
                ' alternate end.
                If ToDateTextBox.Text = String.Empty Then
                    ToDateTextBox.Text = EndDateTextBox.Text
                ElseIf CDate(EndDateTextBox.Text) > CDate(ToDateTextBox.Text) Then
                    ToDateTextBox.Text = EndDateTextBox.Text
                End If
                If AltEndDateTextBox.Text <> String.Empty AndAlso CDate(AltEndDateTextBox.Text) > CDate(ToDateTextBox.Text) Then
                    ToDateTextBox.Text = AltEndDateTextBox.Text
                End If
                ToDateTextBox.Focus()
                ' The form is cleared only on success; a failed insert leaves every input as
                ' typed.
                ResetForm(sender, e)
            End If
        Catch ex As Exception
            ' A date field holding text that CDate cannot parse throws and ends up here, so
            ' nothing is saved.
            MessageBox.Show(ResourceStrings.GetString(-2071516435) & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Validates the alternate start against the alternate end when either field is left.
    ''' </summary>
    Private Sub CheckStartDate(sender As Object, e As System.EventArgs)
        Try
            ' An empty start takes the alternate start so the required start field is not left
            ' blank.
            If StartDateTextBox.Text = String.Empty And Not AltStartDateTextBox.Text = String.Empty Then
                StartDateTextBox.Text = AltStartDateTextBox.Text
            End If
            ' An alternate start later than the alternate end is cleared rather than corrected,
            ' and focus returns to it.
            If AltEndDateTextBox.Text <> String.Empty AndAlso AltStartDateTextBox.Text <> String.Empty AndAlso CDate(AltStartDateTextBox.Text) > CDate(AltEndDateTextBox.Text) Then
                MessageBox.Show(ResourceStrings.GetString(-2071516665), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                AltStartDateTextBox.ValueIsDbNull = True
                AltStartDateTextBox.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-2071516435) & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Validates the alternate end: it needs an alternate start and must not fall before it.
    ''' </summary>
    Private Sub CheckEndDate(sender As Object, e As System.EventArgs)
        Try
            ' An empty end takes the alternate end so the required end field is not left blank.
            If EndDateTextBox.Text = String.Empty And Not AltEndDateTextBox.Text = String.Empty Then
                EndDateTextBox.Text = AltEndDateTextBox.Text
            End If
            If AltEndDateTextBox.Text <> String.Empty Then
                ' An alternate end without an alternate start is refused and cleared.
                If AltStartDateTextBox.Text = String.Empty Then
                    MessageBox.Show(ResourceStrings.GetString(-2071516588), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    AltEndDateTextBox.ValueIsDbNull = True
                    AltEndDateTextBox.Focus()
                ElseIf CDate(AltStartDateTextBox.Text) > CDate(AltEndDateTextBox.Text) Then
                    MessageBox.Show(ResourceStrings.GetString(-2071515765), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    AltEndDateTextBox.ValueIsDbNull = True
                    AltEndDateTextBox.Focus()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-2071516435) & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Puts the form back in add mode after a save: every input is emptied, the lists are cleared
    ''' and only Add is enabled.
    ''' </summary>
    Private Sub ResetForm(sender As Object, e As System.EventArgs)
        TypeComboBox.SelectedIndex = 1
        NameTextBox.Text = String.Empty
        ' Setting ValueIsDbNull empties the date inputs, which the save checks then see as blank
        ' text.
        StartDateTextBox.ValueIsDbNull = True
        AltStartDateTextBox.ValueIsDbNull = True
        EndDateTextBox.ValueIsDbNull = True
        AltEndDateTextBox.ValueIsDbNull = True
        StartList1.ClearItems()
        StartList2.ClearItems()
        EndList1.ClearItems()
        EndList2.ClearItems()
        StartListText1.Text = String.Empty
        StartListText2.Text = String.Empty
        EndListText1.Text = String.Empty
        EndListText2.Text = String.Empty
        NotesTextBox.Text = String.Empty
        ' Update stays disabled until an existing entry is loaded again.
        UpdateButton.Enabled = False
        AddButton.Enabled = True
        NameTextBox.Focus()
    End Sub

#End Region

End Class
