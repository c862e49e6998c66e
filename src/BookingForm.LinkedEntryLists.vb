' Loads a grid record into the form's entry controls and maintains four lists of linked records
' for it. Each list is a combo of record names (grid column 0) paired with a hidden label of ids
' (grid column 10). Double-clicking the grid fills the dates, splits the '|'-joined lists in
' columns 4 to 7 into EntryCombo4 to EntryCombo1, and copies columns 10 to 14 into the hidden
' labels. The add buttons append the currently clicked row to one name/id pair, and choosing a
' name in a combo stores its grid row in the shared MatchedRow. Only rows from 2 onward are
' treated as records.
Imports C1.Win.C1Input
Imports C1.Win.C1FlexGrid

Partial Public NotInheritable Class BookingForm
    Inherits System.Windows.Forms.Form

#Region "Mostrar Datos"

    ''' <summary>
    ''' ResetForm runs before any copying, so a ClickedRow of 0 or 1 leaves the form as ResetForm
    ''' left it and changes neither button state.
    ''' </summary>
    Private Sub LoadSelectedRow(ByVal sender As Object, ByVal e As System.EventArgs) Handles BookingGrid.DoubleClick
        Dim items As String
        Dim pos, sepPos As Integer
        Try
            Cursor = Cursors.WaitCursor
            ResetForm(sender, e)
            With BookingGrid
                ' Rows 0 and 1 never load. The other handlers likewise scan from row 2 and treat a
                ' count of 2 as an empty grid.
                If ClickedRow > 1 Then
                    EntryTextBox.Text = .Item(ClickedRow, 0)
                    EntryDateEdit4.Text = .Item(ClickedRow, 2)
                    ' An empty column 3 marks the date control as DB null rather than assigning
                    ' empty text to it. Column 9 is handled the same way for EntryDateEdit1.
                    If CStr(.Item(ClickedRow, 3)) = String.Empty Then
                        EntryDateEdit3.ValueIsDbNull = True
                    Else
                        EntryDateEdit3.Text = .Item(ClickedRow, 3)
                    End If
                    EntryDateEdit2.Text = .Item(ClickedRow, 8)
                    If CStr(.Item(ClickedRow, 9)) = String.Empty Then
                        EntryDateEdit1.ValueIsDbNull = True
                    Else
                        EntryDateEdit1.Text = .Item(ClickedRow, 9)
                    End If
                    'REGISTROS AGENDA DETALLE
                    EntryCombo4.ClearItems()
                    ' The combo is cleared first so an empty cell leaves it empty. Items are only
                    ' added when the cell holds text.
                    If CStr(.Item(ClickedRow, 4)) <> String.Empty Then
                        items = .Item(ClickedRow, 4)
                        pos = 0
                        ' The loop walks '|'-separated segments. For "A|B": pos 0 finds '|' at 1
                        ' and adds "A", then pos 2 finds none, uses length 3 and adds "B", then
                        ' pos 4 ends the loop. A trailing '|', as in "A|", also adds an empty
                        ' item, because pos then equals the length.
                        While pos <= items.Length
                            ' IIf evaluates both arguments, so IndexOf runs twice each pass. A
                            ' result of -1 means no separator remains, so the last segment runs to
                            ' the end of the string.
                            sepPos = IIf(items.IndexOf(ChrW(124), pos) = -1, items.Length, items.IndexOf(ChrW(124), pos))
                            EntryCombo4.AddItem(items.Substring(pos, sepPos - pos))
                            ' Stepping one past the separator skips it. When sepPos is the length,
                            ' this pushes pos past the end and stops the loop.
                            pos = sepPos : pos += 1
                        End While
                    End If
                    EntryCombo3.ClearItems()
                    If CStr(.Item(ClickedRow, 5)) <> String.Empty Then
                        items = .Item(ClickedRow, 5)
                        pos = 0
                        ' Only this combo's adds are wrapped in SuspendBinding and ResumeBinding.
                        ' ResumeBinding is skipped if an add throws, because the Catch exits
                        ' straight away.
                        EntryCombo3.SuspendBinding()
                        While pos <= items.Length
                            sepPos = IIf(items.IndexOf(ChrW(124), pos) = -1, items.Length, items.IndexOf(ChrW(124), pos))
                            ' Concatenating String.Empty on both sides leaves the segment text
                            ' unchanged.
                            EntryCombo3.AddItem(String.Empty & items.Substring(pos, sepPos - pos) & String.Empty)
                            pos = sepPos : pos += 1
                        End While
                        EntryCombo3.ResumeBinding()
                    End If
                    EntryCombo2.ClearItems()
                    If CStr(.Item(ClickedRow, 6)) <> String.Empty Then
                        items = .Item(ClickedRow, 6)
                        pos = 0
                        While pos <= items.Length
                            sepPos = IIf(items.IndexOf(ChrW(124), pos) = -1, items.Length, items.IndexOf(ChrW(124), pos))
                            EntryCombo2.AddItem(items.Substring(pos, sepPos - pos))
                            pos = sepPos : pos += 1
                        End While
                    End If
                    EntryCombo1.ClearItems()
                    If CStr(.Item(ClickedRow, 7)) <> String.Empty Then
                        items = .Item(ClickedRow, 7)
                        pos = 0
                        While pos <= items.Length
                            sepPos = IIf(items.IndexOf(ChrW(124), pos) = -1, items.Length, items.IndexOf(ChrW(124), pos))
                            EntryCombo1.AddItem(items.Substring(pos, sepPos - pos))
                            pos = sepPos : pos += 1
                        End While
                    End If
                    'FIN REGISTROS AGENDA DETALLE
                    HiddenLabel1.Text = .Item(ClickedRow, 10)
                    ' Each label is blanked before the conditional copy so an empty cell yields
                    ' "". Column 11 feeds HiddenLabel5, whose ids pair with the column 4 names in
                    ' EntryCombo4; 12 pairs with 5, 13 with 6 and 14 with 7.
                    HiddenLabel5.Text = String.Empty
                    If CStr(.Item(ClickedRow, 11)) <> String.Empty Then HiddenLabel5.Text = .Item(ClickedRow, 11)
                    HiddenLabel4.Text = String.Empty
                    If CStr(.Item(ClickedRow, 12)) <> String.Empty Then HiddenLabel4.Text = .Item(ClickedRow, 12)
                    HiddenLabel3.Text = String.Empty
                    If CStr(.Item(ClickedRow, 13)) <> String.Empty Then HiddenLabel3.Text = .Item(ClickedRow, 13)
                    HiddenLabel2.Text = String.Empty
                    If CStr(.Item(ClickedRow, 14)) <> String.Empty Then HiddenLabel2.Text = .Item(ClickedRow, 14)
                    ' These button states change only after a record with ClickedRow above 1 has
                    ' been copied in.
                    GridButton3.Enabled = True
                    GridButton4.Enabled = False
                End If
            End With
        Catch ex As Exception
            ' Exit Sub inside Catch still runs Finally, so the wait cursor is restored on errors
            ' too.
            MessageBox.Show(ChrW(13) & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region "AutoDropDown"

    ''' <summary>
    ''' Sets the list wider than the combo each time before it opens. For a combo 100 wide,
    ''' ColumnWidth becomes 160 and DropDownWidth 165.
    ''' </summary>
    Private Sub ConfigureColumn5Dropdown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles EntryCombo3.BeforeOpen
        EntryCombo3.AutoDropDown = True
        EntryCombo3.ColumnWidth = 1.6 * EntryCombo3.Width
        EntryCombo3.DropDownWidth = EntryCombo3.ColumnWidth + 5
    End Sub

    ''' <summary>
    ''' Same sizing rule as EntryCombo3, applied to EntryCombo4.
    ''' </summary>
    Private Sub ConfigureColumn4Dropdown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles EntryCombo4.BeforeOpen
        EntryCombo4.AutoDropDown = True
        EntryCombo4.ColumnWidth = 1.6 * EntryCombo4.Width
        EntryCombo4.DropDownWidth = EntryCombo4.ColumnWidth + 5
    End Sub

    Private Sub ConfigureColumn6Dropdown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles EntryCombo2.BeforeOpen
        EntryCombo2.AutoDropDown = True
        EntryCombo2.ColumnWidth = 1.6 * EntryCombo2.Width
        EntryCombo2.DropDownWidth = EntryCombo2.ColumnWidth + 5
    End Sub

    Private Sub ConfigureColumn7Dropdown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles EntryCombo1.BeforeOpen
        EntryCombo1.AutoDropDown = True
        EntryCombo1.ColumnWidth = 1.6 * EntryCombo1.Width
        EntryCombo1.DropDownWidth = EntryCombo1.ColumnWidth + 5
    End Sub

#End Region

#Region "Botones"

    ''' <summary>
    ''' Links the clicked grid row to the loaded record as a "has reference" entry in
    ''' EntryCombo2/HiddenLabel3, the pair loaded from columns 6 and 13. It uses ClickedRow, the row
    ''' last clicked, not the record shown in the form.
    ''' </summary>
    Private Sub AddToColumn6List(ByVal sender As Object, ByVal e As EventArgs) Handles GridButton7.Click
        Try
            With BookingGrid
                ' A count of 2 means the grid has no record rows, so there is nothing to
                ' reference.
                If .Rows.Count = 2 Then
                    MessageBox.Show(ChrW(13) & "Necesita tener mas de por lo menos una referencia." & ChrW(13), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                ' HiddenLabel1 was loaded from column 10 of the record in the form, so equal values
                ' mean the picked row is that same record.
                If CStr(.Item(ClickedRow, 10)) = HiddenLabel1.Text Then
                    MessageBox.Show(ChrW(13) & "La referencia no puede ser la misma del registro actual." & ChrW(13), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                ' The text holds ids joined by '|' (or by ", " once an entry was removed); only a
                ' whole id equal to the column-10 value counts as already present.
                If Array.IndexOf(HiddenLabel3.Text.Split(ChrW(124), ","c, " "c), CStr(.Item(ClickedRow, 10))) = -1 Then
                    ' The prompt names the loaded record (EntryTextBox) and the picked row's name.
                    ' Nothing changes unless the user answers Yes.
                    Dim prompt As String() = New String(4) {ChrW(13), EntryTextBox.Text, " va a tener la referencia ", .Item(ClickedRow, 0), ChrW(13)}
                    If MessageBox.Show(String.Concat(prompt), AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        EntryCombo2.AddItem(.Item(ClickedRow, 0))
                        ' The id is appended with a leading '|'. When the label starts empty, its
                        ' text becomes "|id", and splitting that gives an empty first element that
                        ' never matches a non-empty id.
                        HiddenLabel3.Text = HiddenLabel3.Text & ChrW(124) & .Item(ClickedRow, 10)
                        ' Sorting reorders the names while the ids stay in insertion order. The
                        ' two lists correspond as sets, not by position.
                        EntryCombo2.Sort(0, C1.Win.C1List.SortDirEnum.Ascending)
                        ' Shows the newly added name as the combo's current text.
                        EntryCombo2.Text = .Item(ClickedRow, 0)
                    End If
                Else
                    MessageBox.Show(ChrW(13) & "El registro " & .Item(ClickedRow, 0) & " ya contiene la referencia del actual registro." & ChrW(13), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End With
        Catch ex As Exception
            ' Any failure is reported in a message box and leaves the combo and label as they were
            ' at that moment.
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Adds the clicked row to EntryCombo3/HiddenLabel4, the pair loaded from columns 5 and 12,
    ''' with the same guards as AddToColumn6List.
    ''' </summary>
    Private Sub AddToColumn5List(ByVal sender As Object, ByVal e As EventArgs) Handles GridButton9.Click
        Try
            With BookingGrid
                If .Rows.Count = 2 Then
                    MessageBox.Show(ChrW(13) & "Necesita tener mas de por lo menos una referencia." & ChrW(13), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                If CStr(.Item(ClickedRow, 10)) = HiddenLabel1.Text Then
                    MessageBox.Show(ChrW(13) & "La referencia no puede ser la misma del registro actual." & ChrW(13), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                If Array.IndexOf(HiddenLabel4.Text.Split(ChrW(124), ","c, " "c), CStr(.Item(ClickedRow, 10))) = -1 Then
                    ' Same checks as the column 6 method, but for the reverse direction: this
                    ' record is referenced by the picked one, kept in HiddenLabel4 and EntryCombo3.
                    Dim prompt As String() = New String(4) {ChrW(13), EntryTextBox.Text, " va a ser referenciado por ", .Item(ClickedRow, 0), ChrW(13)}
                    ' On Yes, the name goes into EntryCombo3 and the id is appended to
                    ' HiddenLabel4, then the combo is sorted and shows the new name.
                    If MessageBox.Show(String.Concat(prompt), AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        EntryCombo3.AddItem(.Item(ClickedRow, 0))
                        HiddenLabel4.Text = HiddenLabel4.Text & ChrW(124) & .Item(ClickedRow, 10)
                        EntryCombo3.Sort(0, C1.Win.C1List.SortDirEnum.Ascending)
                        EntryCombo3.Text = .Item(ClickedRow, 0)
                    End If
                Else
                    MessageBox.Show(ChrW(13) & "El registro " & .Item(ClickedRow, 0) & " ya contiene la referencia del actual registro." & ChrW(13), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Adds the clicked row to EntryCombo4/HiddenLabel5, the pair loaded from columns 4 and 11. The
    ''' prompt wording matches the column 6 method.
    ''' </summary>
    Private Sub AddToColumn4List(ByVal sender As Object, ByVal e As EventArgs) Handles GridButton11.Click
        Try
            With BookingGrid
                If .Rows.Count = 2 Then
                    MessageBox.Show(ChrW(13) & "Necesita tener mas de por lo menos una referencia." & ChrW(13), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                If CStr(.Item(ClickedRow, 10)) = HiddenLabel1.Text Then
                    MessageBox.Show(ChrW(13) & "La referencia no puede ser la misma del registro actual." & ChrW(13), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                ' HiddenLabel5 holds the column 10 values that pair with the names in EntryCombo4.
                If Array.IndexOf(HiddenLabel5.Text.Split(ChrW(124), ","c, " "c), CStr(.Item(ClickedRow, 10))) = -1 Then
                    Dim prompt As String() = New String(4) {ChrW(13), EntryTextBox.Text, " va a tener la referencia ", .Item(ClickedRow, 0), ChrW(13)}
                    ' Only a Yes answer changes anything. No and closing the box leave both
                    ' controls untouched.
                    If MessageBox.Show(String.Concat(prompt), AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        EntryCombo4.AddItem(.Item(ClickedRow, 0))
                        HiddenLabel5.Text = HiddenLabel5.Text & ChrW(124) & .Item(ClickedRow, 10)
                        EntryCombo4.Sort(0, C1.Win.C1List.SortDirEnum.Ascending)
                        EntryCombo4.Text = .Item(ClickedRow, 0)
                    End If
                Else
                    MessageBox.Show(ChrW(13) & "El registro " & .Item(ClickedRow, 0) & " ya contiene la referencia del actual registro." & ChrW(13), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Adds the clicked row to EntryCombo1/HiddenLabel2, the pair loaded from columns 7 and 14. The
    ''' prompt wording matches the column 5 method.
    ''' </summary>
    Private Sub AddToColumn7List(ByVal sender As Object, ByVal e As EventArgs) Handles GridButton5.Click
        Try
            With BookingGrid
                If .Rows.Count = 2 Then
                    MessageBox.Show(ChrW(13) & "Necesita tener mas de por lo menos una referencia." & ChrW(13), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                If CStr(.Item(ClickedRow, 10)) = HiddenLabel1.Text Then
                    MessageBox.Show(ChrW(13) & "La referencia no puede ser la misma del registro actual." & ChrW(13), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                ' HiddenLabel2 holds the column 10 values that pair with the names in EntryCombo1.
                If Array.IndexOf(HiddenLabel2.Text.Split(ChrW(124), ","c, " "c), CStr(.Item(ClickedRow, 10))) = -1 Then
                    Dim prompt As String() = New String(4) {ChrW(13), EntryTextBox.Text, " va a ser referenciado por ", .Item(ClickedRow, 0), ChrW(13)}
                    If MessageBox.Show(String.Concat(prompt), AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        EntryCombo1.AddItem(.Item(ClickedRow, 0))
                        ' Appending keeps every earlier id. A later duplicate check splits this
                        ' text on '|', ',' and ' '.
                        HiddenLabel2.Text = HiddenLabel2.Text & ChrW(124) & .Item(ClickedRow, 10)
                        EntryCombo1.Sort(0, C1.Win.C1List.SortDirEnum.Ascending)
                        EntryCombo1.Text = .Item(ClickedRow, 0)
                    End If
                Else
                    MessageBox.Show(ChrW(13) & "El registro " & .Item(ClickedRow, 0) & " ya contiene la referencia del actual registro." & ChrW(13), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

#End Region

#Region "Drop Down"

    ''' <summary>
    ''' Finds the grid row whose column 0 equals the chosen name and stores it in MatchedRow for
    ''' other handlers of the form.
    ''' </summary>
    Private Sub FindRowForColumn4Item(ByVal sender As Object, ByVal e As System.EventArgs) Handles EntryCombo4.SelectedIndexChanged
        Try
            With BookingGrid
                ' Scanning starts at row 2 to skip the two non-record rows.
                Dim row As Integer = 2
                While row <= .Rows.Count - 1
                    ' The loop never stops early, so the last matching row wins; with "X" in rows
                    ' 3 and 7, MatchedRow becomes 7. With no match, MatchedRow keeps its earlier
                    ' value.
                    If CStr(.Item(row, 0)) = EntryCombo4.Text Then MatchedRow = row
                    row += 1
                End While
            End With
        Catch
        End Try
    End Sub

    Private Sub FindRowForColumn5Item(ByVal sender As Object, ByVal e As System.EventArgs) Handles EntryCombo3.SelectedIndexChanged
        ' Any exception during the scan is silently ignored, so MatchedRow may be left at whatever
        ' the scan reached.
        Try
            With BookingGrid
                Dim row As Integer = 2
                While row <= .Rows.Count - 1
                    If CStr(.Item(row, 0)) = EntryCombo3.Text Then MatchedRow = row
                    row += 1
                End While
            End With
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Same lookup for EntryCombo2, the list filled from column 6 and extended by AddToColumn6List.
    ''' </summary>
    Private Sub FindRowForColumn6Item(ByVal sender As Object, ByVal e As System.EventArgs) Handles EntryCombo2.SelectedIndexChanged
        Try
            With BookingGrid
                Dim row As Integer = 2
                While row <= .Rows.Count - 1
                    If CStr(.Item(row, 0)) = EntryCombo2.Text Then MatchedRow = row
                    row += 1
                End While
            End With
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Same lookup for EntryCombo1, the list filled from column 7 and extended by AddToColumn7List.
    ''' </summary>
    Private Sub FindRowForColumn7Item(ByVal sender As Object, ByVal e As System.EventArgs) Handles EntryCombo1.SelectedIndexChanged
        Try
            With BookingGrid
                Dim row As Integer = 2
                While row <= .Rows.Count - 1
                    If CStr(.Item(row, 0)) = EntryCombo1.Text Then MatchedRow = row
                    row += 1
                End While
            End With
        Catch
        End Try
    End Sub

#End Region

End Class
