' Removes items from four entry lists and saves appointment changes, all against BookingGrid. Each
' delete handler drops the chosen item from one list (EntryCombo4, EntryCombo3, EntryCombo2 or
' EntryCombo1). It then rebuilds that list's hidden label from column 10 of the grid rows whose
' column 0 matches a remaining item. OnSaveClick reads the same four labels twice: it passes them
' to FindLatestEntryId and FindLatestEntryIdByTime to look for conflicts, then writes them into
' the Cla1 to Cla4 columns of the CalAppuntamenti row. A save therefore uses whatever text the
' labels hold at that moment, so they need to be rebuilt after every removal.
Imports C1.Win.C1FlexGrid

Partial Public NotInheritable Class BookingForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Removes the selected entry from EntryCombo4 after confirmation. It then rebuilds
    ''' HiddenLabel5 from column 10 of each grid row whose column 0 equals a remaining item.
    ''' </summary>
    Private Sub OnDeleteFirstEntryClick(sender As System.Object, e As System.EventArgs) Handles GridButton12.Click
        ' The wait cursor is set inside Try, so the Finally block puts the default cursor back on
        ' every path, including the empty-selection notice and a caught exception.
        Try
            Me.Cursor = Cursors.WaitCursor

            ' X indexes the items left in the list and Y indexes the grid rows.
            Dim X As Integer
            Dim Y As Integer
            ' FlexGrid is only a local alias for BookingGrid. Setting it to Nothing at the end
            ' drops the alias and does not affect the control.
            Dim FlexGrid As C1.Win.C1FlexGrid.C1FlexGrid = BookingGrid
            ' An empty Text counts as no selection, so the handler shows a notice and changes
            ' neither the list nor the label.
            If EntryCombo4.Text = String.Empty Then
                MessageBox.Show("Non hai selezionato nessun Docente/Classe da eliminare!", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                'Esco
            Else
                ' Nothing is removed unless the user answers Yes. HiddenLabel5, rebuilt below,
                ' feeds the mode 1 start-date and start-time checks in OnSaveClick and is stored
                ' as Cla1.
                If MessageBox.Show("Volete davvero eliminare la classe " + EntryCombo4.Text + "?", AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    ' RemoveItem is given the list's current Row, so the item removed is the one
                    ' at the current row position. The list is refreshed before the loop reads
                    ' ListCount and item texts.
                    EntryCombo4.RemoveItem(EntryCombo4.Row)
                    EntryCombo4.Refresh()
                    ' The label is cleared before it is rebuilt. If the removed item was the last
                    ' one, the ListCount test fails and the label stays empty.
                    HiddenLabel5.Text = String.Empty
                    If EntryCombo4.ListCount > 0 Then
                        ' Every remaining item is compared with every grid row from row 2 onward,
                        ' so rows 0 and 1 are never read. For example, suppose items A and B
                        ' remain, and rows 3 and 5 hold A and B in column 0 with 7 and 9 in column
                        ' 10. The label then becomes ", 7, 9", because each value, including the
                        ' first, is preceded by a comma and a space. A name found in two rows adds
                        ' both of its values.
                        For X = 0 To EntryCombo4.ListCount - 1
                            For Y = 2 To FlexGrid.Rows.Count - 1
                                If CStr(FlexGrid(Y, 0)) = EntryCombo4.GetItemText(X, 0) Then
                                    ' Values are appended in list order first and grid order
                                    ' second. The text therefore follows the order of the items in
                                    ' the list, not the order of the grid.
                                    HiddenLabel5.Text = HiddenLabel5.Text + ", " + CStr(FlexGrid(Y, 10))
                                End If
                            Next Y
                        Next X
                    End If
                End If
            End If
            FlexGrid = Nothing
        Catch exc As Exception
            ' This reports any failure from the list calls or from CStr on a grid cell. A removal
            ' that already happened is not undone, and the label keeps whatever was appended
            ' before the failure.
            MessageBox.Show("Errore: " + exc.Message + String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as the EntryCombo4 handler, for EntryCombo3, rebuilding HiddenLabel4.
    ''' </summary>
    Private Sub OnDeleteSecondEntryClick(sender As System.Object, e As System.EventArgs) Handles GridButton10.Click
        Try
            Me.Cursor = Cursors.WaitCursor

            Dim X As Integer
            Dim Y As Integer
            Dim FlexGrid As C1.Win.C1FlexGrid.C1FlexGrid = BookingGrid
            If EntryCombo3.Text = String.Empty Then
                MessageBox.Show("Non hai selezionato nessun Docente/Classe da eliminare!", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                'Esco
            Else
                If MessageBox.Show("Volete davvero eliminare la classe " + EntryCombo3.Text + "?", AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    ' This runs the same removal and rebuild as the EntryCombo4 handler.
                    ' HiddenLabel4 feeds the mode 2 start-date and start-time checks in
                    ' OnSaveClick and is stored as Cla2.
                    EntryCombo3.RemoveItem(EntryCombo3.Row)
                    EntryCombo3.Refresh()
                    ' Cleared before rebuilding. It stays empty when EntryCombo3 has no items left.
                    HiddenLabel4.Text = String.Empty
                    If EntryCombo3.ListCount > 0 Then
                        For X = 0 To EntryCombo3.ListCount - 1
                            For Y = 2 To FlexGrid.Rows.Count - 1
                                If CStr(FlexGrid(Y, 0)) = EntryCombo3.GetItemText(X, 0) Then
                                    HiddenLabel4.Text = HiddenLabel4.Text + ", " + CStr(FlexGrid(Y, 10))
                                End If
                            Next Y
                        Next X
                    End If
                End If
            End If
            FlexGrid = Nothing
        Catch exc As Exception
            MessageBox.Show("Errore: " + exc.Message + String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as the EntryCombo4 handler, for EntryCombo2, rebuilding HiddenLabel3.
    ''' </summary>
    Private Sub OnDeleteThirdEntryClick(sender As System.Object, e As System.EventArgs) Handles GridButton8.Click
        Try
            Me.Cursor = Cursors.WaitCursor

            Dim X As Integer
            Dim Y As Integer
            Dim FlexGrid As C1.Win.C1FlexGrid.C1FlexGrid = BookingGrid
            If EntryCombo2.Text = String.Empty Then
                MessageBox.Show("Non hai selezionato nessun Docente/Classe da eliminare!", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                'Esco
            Else
                If MessageBox.Show("Volete davvero eliminare la classe " + EntryCombo2.Text + "?", AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    ' This runs the same removal and rebuild as the EntryCombo4 handler.
                    ' HiddenLabel3 feeds the mode 1 end-date and end-time checks in OnSaveClick
                    ' and is stored as Cla3.
                    EntryCombo2.RemoveItem(EntryCombo2.Row)
                    EntryCombo2.Refresh()
                    ' Cleared before rebuilding. It stays empty when EntryCombo2 has no items left.
                    HiddenLabel3.Text = String.Empty
                    If EntryCombo2.ListCount > 0 Then
                        For X = 0 To EntryCombo2.ListCount - 1
                            For Y = 2 To FlexGrid.Rows.Count - 1
                                If CStr(FlexGrid(Y, 0)) = EntryCombo2.GetItemText(X, 0) Then
                                    HiddenLabel3.Text = HiddenLabel3.Text + ", " + CStr(FlexGrid(Y, 10))
                                End If
                            Next Y
                        Next X
                    End If
                End If
            End If
            FlexGrid = Nothing
        Catch exc As Exception
            MessageBox.Show("Errore: " + exc.Message + String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as the EntryCombo4 handler, for EntryCombo1, rebuilding HiddenLabel2.
    ''' </summary>
    Private Sub OnDeleteFourthEntryClick(sender As System.Object, e As System.EventArgs) Handles GridButton6.Click
        Try
            Me.Cursor = Cursors.WaitCursor

            Dim X As Integer
            Dim Y As Integer
            Dim FlexGrid As C1.Win.C1FlexGrid.C1FlexGrid = BookingGrid
            If EntryCombo1.Text = String.Empty Then
                MessageBox.Show("Non hai selezionato nessun Docente/Classe da eliminare!", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                'Esco
            Else
                If MessageBox.Show("Volete davvero eliminare la classe " + EntryCombo1.Text + "?", AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    ' This runs the same removal and rebuild as the EntryCombo4 handler.
                    ' HiddenLabel2 feeds the mode 2 end-date and end-time checks in OnSaveClick
                    ' and is stored as Cla4.
                    EntryCombo1.RemoveItem(EntryCombo1.Row)
                    EntryCombo1.Refresh()
                    ' Cleared before rebuilding. It stays empty when EntryCombo1 has no items left.
                    HiddenLabel2.Text = String.Empty
                    If EntryCombo1.ListCount > 0 Then
                        For X = 0 To EntryCombo1.ListCount - 1
                            For Y = 2 To FlexGrid.Rows.Count - 1
                                If CStr(FlexGrid(Y, 0)) = EntryCombo1.GetItemText(X, 0) Then
                                    HiddenLabel2.Text = HiddenLabel2.Text + ", " + CStr(FlexGrid(Y, 10))
                                End If
                            Next Y
                        Next X
                    End If
                End If
            End If
            FlexGrid = Nothing
        Catch exc As Exception
            MessageBox.Show("Errore: " + exc.Message + String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Saves changes to the appointment whose id is in HiddenLabel1. Checks run in this order:
    ''' subject, place, start date, end date, date conflicts per list, then time conflicts. The
    ''' first failure stops the save.
    ''' </summary>
    Private Sub OnSaveClick(sender As System.Object, e As System.EventArgs) Handles GridButton3.Click
        ' The subject check sits outside the Try, so it runs before the wait cursor is set. Every
        ' later Exit Sub sits inside the Try, so Finally still restores the cursor on those paths.
        If SubjectBox.Text = String.Empty Then
            MessageBox.Show("Devi inserire l'oggetto dell'evento!", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            'Esco
        Else
            Try
                Dim X As Integer
                Me.Cursor = Cursors.WaitCursor
                Dim FlexGrid As C1.Win.C1FlexGrid.C1FlexGrid = BookingGrid
                ' Required fields are checked one at a time. The first empty field shows a
                ' message, takes focus and ends the handler before any conflict lookup or database
                ' call.
                If EntryTextBox.Text = String.Empty Then
                    MessageBox.Show("Devi inserire il luogo dell'evento!", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    EntryTextBox.Focus()
                    'Esco
                Else
                    If EntryDateEdit4.Text = String.Empty Then
                        MessageBox.Show("Devi inserire la data di inizio da ripetere dell'evento!", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                        EntryDateEdit4.Focus()
                        'Esco
                    Else
                        If EntryDateEdit2.Text = String.Empty Then
                            MessageBox.Show("Devi inserire la data di fine per la ripetizione dell'evento!", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                            EntryDateEdit2.Focus()
                            'Esco
                        Else
                            ' TmpIDItem is reused for all eight conflict lookups, and a result of
                            ' 0 is read as no conflict.
                            Dim TmpIDItem As Long

                            '-------------CONTROLLO NELL'AGENDA DEI DOCENTI--------------
                            If EntryCombo4.ListCount > 0 Then
                                ' The start date and HiddenLabel5's id text go to
                                ' FindLatestEntryId in mode 1. A non-zero id is searched for in
                                ' column 10 so the message can name that row's column 0 entry. If
                                ' no grid row carries the id, the loop finds nothing and the save
                                ' continues.
                                TmpIDItem = FindLatestEntryId(CDate(EntryDateEdit4.Text), HiddenLabel5.Text, 1)
                                If TmpIDItem <> 0 Then
                                    ' CLng of an empty cell gives 0, while a non-numeric cell
                                    ' throws. The Catch below reports that error, and the save
                                    ' stops.
                                    For X = 2 To BookingGrid.Rows.Count - 1
                                        If TmpIDItem = CLng(BookingGrid(X, 10)) Then
                                            MessageBox.Show("Eventuale evento NON aggiorato a causa del docente " + CStr(BookingGrid(X, 0)) + " impegnato!", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                                            EntryDateEdit4.Focus()
                                            'Esco
                                            Exit Sub
                                        End If
                                    Next
                                End If
                            End If
                            '-------------CONTROLLO NELL'AGENDA DELLE CLASSI--------------
                            If EntryCombo3.ListCount > 0 Then
                                ' This check uses mode 2 with HiddenLabel4 against the same start
                                ' date. Across the four checks, the EntryCombo4 and EntryCombo3
                                ' lists pair with the start date, and the EntryCombo2 and
                                ' EntryCombo1 lists pair with the end date.
                                TmpIDItem = FindLatestEntryId(CDate(EntryDateEdit4.Text), HiddenLabel4.Text, 2)
                                If TmpIDItem <> 0 Then
                                    For X = 2 To BookingGrid.Rows.Count - 1
                                        If TmpIDItem = CLng(BookingGrid(X, 10)) Then
                                            MessageBox.Show("Eventuale evento NON aggiorato a causa del docente " + CStr(BookingGrid(X, 0)) + " impegnata!", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                            EntryDateEdit4.Focus()
                                            'Esco
                                            Exit Sub
                                        End If
                                    Next
                                End If
                            End If
                            If EntryCombo2.ListCount > 0 Then
                                ' The EntryCombo2 list is checked against the end date in mode 1,
                                ' using HiddenLabel3.
                                TmpIDItem = FindLatestEntryId(CDate(EntryDateEdit2.Text), HiddenLabel3.Text, 1)
                                If TmpIDItem <> 0 Then
                                    For X = 2 To BookingGrid.Rows.Count - 1
                                        If TmpIDItem = CLng(BookingGrid(X, 10)) Then
                                            MessageBox.Show("Evento NON aggiorato a causa del docente " + CStr(BookingGrid(X, 0)) + " impegnato!", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                            EntryDateEdit2.Focus()
                                            'Esco
                                            Exit Sub
                                        End If
                                    Next
                                End If
                            End If

                            '-------------CONTROLLO NELL'AGENDA DELLE CLASSI--------------
                            If EntryCombo1.ListCount > 0 Then
                                ' The list 4 check uses the end date and mode 2, with the text
                                ' from HiddenLabel2.
                                TmpIDItem = FindLatestEntryId(CDate(EntryDateEdit2.Text), HiddenLabel2.Text, 2)
                                If TmpIDItem <> 0 Then
                                    For X = 2 To BookingGrid.Rows.Count - 1
                                        If TmpIDItem = CLng(BookingGrid(X, 10)) Then
                                            MessageBox.Show("Evento NON aggiorato a causa del docente " + CStr(BookingGrid(X, 0)) + " impegnata!", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                            EntryDateEdit2.Focus()
                                            'Esco
                                            Exit Sub
                                        End If
                                    Next
                                End If
                            End If

                            ' Time checks run only after all four date checks pass, and only when
                            ' a start time was entered. The start time is tested with the
                            ' EntryCombo4 list in mode 1, then with the EntryCombo3 list in mode
                            ' 2.
                            If EntryDateEdit3.Text <> String.Empty Then
                                If EntryCombo4.ListCount > 0 Then
                                    ' FindLatestEntryIdByTime passes these arguments to
                                    ' FindAlternateEntryId. Its result is handled as above: 0
                                    ' means no conflict, and any other value is looked up in
                                    ' column 10 to name the entry.
                                    TmpIDItem = FindLatestEntryIdByTime(CDate(EntryDateEdit3.Text), HiddenLabel5.Text, 1)
                                    If TmpIDItem <> 0 Then
                                        For X = 2 To BookingGrid.Rows.Count - 1
                                            If TmpIDItem = CLng(BookingGrid(X, 10)) Then
                                                MessageBox.Show("Evento NON aggiornato all'ora di inizio a causa di " + CStr(BookingGrid(X, 0)) + " impegnato!", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                                                EntryDateEdit3.Focus()
                                                'Esco
                                                Exit Sub
                                            End If
                                        Next
                                    End If
                                End If
                                If EntryCombo3.ListCount > 0 Then
                                    ' A start-time conflict found for the EntryCombo4 list stops
                                    ' the handler before this check runs. Only the first conflict
                                    ' found is ever reported.
                                    TmpIDItem = FindLatestEntryIdByTime(CDate(EntryDateEdit3.Text), HiddenLabel4.Text, 2)
                                    If TmpIDItem <> 0 Then
                                        For X = 2 To BookingGrid.Rows.Count - 1
                                            If TmpIDItem = CLng(BookingGrid(X, 10)) Then
                                                MessageBox.Show("Evento NON aggiornato all'ora di inizio a causa di " + CStr(BookingGrid(X, 0)) + " impegnata!", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                                                EntryDateEdit3.Focus()
                                                'Esco
                                                Exit Sub
                                            End If
                                        Next
                                    End If
                                End If
                            End If
                            ' The end time is checked only when EntryDateEdit1 has text. An empty end
                            ' time skips these checks and stores 0.
                            If EntryDateEdit1.Text <> String.Empty Then
                                If EntryCombo2.ListCount > 0 Then
                                    ' The end time pairs with the EntryCombo2 and EntryCombo1
                                    ' lists, the same pairing the end date uses above.
                                    TmpIDItem = FindLatestEntryIdByTime(CDate(EntryDateEdit1.Text), HiddenLabel3.Text, 1)
                                    If TmpIDItem <> 0 Then
                                        For X = 2 To BookingGrid.Rows.Count - 1
                                            If TmpIDItem = CLng(BookingGrid(X, 10)) Then
                                                MessageBox.Show("Evento NON aggiornato all'ora di fine a causa di " + CStr(BookingGrid(X, 0)) + " impegnato!", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                                                EntryDateEdit1.Focus()
                                                'Esco
                                                Exit Sub
                                            End If
                                        Next
                                    End If
                                End If
                                If EntryCombo1.ListCount > 0 Then
                                    ' This is the last conflict check. If it passes, the handler
                                    ' goes on to build the update.
                                    TmpIDItem = FindLatestEntryIdByTime(CDate(EntryDateEdit1.Text), HiddenLabel2.Text, 2)
                                    If TmpIDItem <> 0 Then
                                        For X = 2 To BookingGrid.Rows.Count - 1
                                            If TmpIDItem = CLng(BookingGrid(X, 10)) Then
                                                MessageBox.Show("Evento NON aggiornato all'ora di fine a causa di " + CStr(BookingGrid(X, 0)) + " impegnata!", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                                                EntryDateEdit1.Focus()
                                                'Esco
                                                Exit Sub
                                            End If
                                        Next
                                    End If
                                End If
                            End If

                            '-------------------------------
                            Dim TmpCla1 As String
                            ' The four Cla values follow the same list order as the checks:
                            ' EntryCombo4 to Cla1, EntryCombo3 to Cla2, EntryCombo2 to Cla3 and
                            ' EntryCombo1 to Cla4.
                            Dim TmpCla2 As String
                            Dim TmpCla3 As String
                            Dim TmpCla4 As String
                            Dim TmpOraInizio As Double
                            Dim TmpOraFine As Double

                            ' Each Cla value starts as Nothing and takes its hidden label's text
                            ' only when the matching list still has items. Leftover label text is
                            ' therefore ignored once its list is empty.
                            TmpCla1 = Nothing
                            TmpCla2 = Nothing
                            TmpCla3 = Nothing
                            TmpCla4 = Nothing
                            If EntryCombo4.ListCount > 0 Then TmpCla1 = HiddenLabel5.Text
                            If EntryCombo3.ListCount > 0 Then TmpCla2 = HiddenLabel4.Text
                            If EntryCombo2.ListCount > 0 Then TmpCla3 = HiddenLabel3.Text
                            If EntryCombo1.ListCount > 0 Then TmpCla4 = HiddenLabel2.Text
                            '-------------------------
                            If EntryDateEdit3.Text <> String.Empty Then
                                ' CDate parses the entered time, and ToOADate of its Date part
                                ' gives the OLE Automation day number as a Double. An empty field
                                ' stores 0 instead.
                                TmpOraInizio = CDate(EntryDateEdit3.Text).Date.ToOADate
                            Else
                                TmpOraInizio = 0
                            End If
                            If EntryDateEdit1.Text <> String.Empty Then
                                TmpOraFine = CDate(EntryDateEdit1.Text).Date.ToOADate
                            Else
                                TmpOraFine = 0
                            End If
                            '-------------------------
                            If DataAccess.DataAccess.MsgSql("Update CalAppuntamenti Set OggettoAppuntamenti='" & Replace(EntryTextBox.Text, "'", "''") & "', " &
                                    "DaInAppuntamenti=" & CDate(EntryDateEdit4.Text).Date.ToOADate & ", " &
                                    "DaOraInAppuntamenti=" & TmpOraInizio & ", " &
                                    "AInAppuntamenti=" & CDate(EntryDateEdit2.Text).Date.ToOADate & ", " &
                                    "AOraInAppuntamenti=" & TmpOraFine & ", " &
                                    "Cla1Appuntamenti='" & Replace(TmpCla1, "'", "''") & "', " &
                                    "Cla2Appuntamenti='" & Replace(TmpCla2, "'", "''") & "', " &
                                    "Cla3Appuntamenti='" & Replace(TmpCla3, "'", "''") & "', " &
                                    "Cla4Appuntamenti='" & Replace(TmpCla4, "'", "''") & "' Where IdAppuntamenti=" & CStr(CLng(HiddenLabel1.Text)) & String.Empty, QueryMode.Write, String.Empty) = 1 Then
                                ' Only a MsgSql result of exactly 1 counts as success. ResetForm
                                ' receives this handler's sender and e and runs before LoadGrid,
                                ' so the form is cleared first and the grid is refilled
                                ' afterwards.
                                ResetForm(sender, e)
                                LoadGrid()
                            Else
                                ' Any other result leaves the form contents and the hidden labels
                                ' as they were, so the same values can be saved again.
                                MessageBox.Show("Errore durante l'aggiornamento. Impossibile continuare!", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                            End If
                        End If
                    End If
                End If
            Catch exc As Exception
                ' This catches CDate failures on unparsable dates or times, and CLng failures on
                ' HiddenLabel1. Nothing is written when one of these throws before the update.
                MessageBox.Show("Errore: " + exc.Message + String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Finally
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub
    ''' <summary>
    ''' The same search for the second pair of dates (EntryDateEdit3 and EntryDateEdit1), which the
    ''' grid keeps in the alternate date columns.
    ''' </summary>
    Private Function FindLatestEntryIdByTime(ByVal afterDate As Date, ByVal idList As String, ByVal dateColumnMode As Byte) As Long
        ' The date, id text and mode pass through unchanged. OnSaveClick compares the returned id
        ' with column 10, just as it does for FindLatestEntryId.
        Return FindAlternateEntryId(afterDate, idList, dateColumnMode)
    End Function

End Class
