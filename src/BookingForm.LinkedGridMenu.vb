' Handles the booking grid and the entry fields around it: grid selection, the right-click menu,
' row deletion, status marks, Excel export and the saving of an entry. Every mouse press on the
' grid records the row in ClickedRow2. The status menu items later store the chosen status for
' that row's id (column 10) in EntryCategories through ProcessCategory, and the same function is
' read back on a right-click to tick the current status. Deleting a row first uses CheckLink to
' confirm that no other row lists its id in columns 11 to 14, then removes it in the database and
' the grid, and reloads through LoadGrid. Rows 0 and 1 are never treated as entries, so data rows
' start at 2. Saving checks dates, times and text in a fixed order and writes the entry only after
' a decrypted file's third string matches ReadMachineId.
Partial Public NotInheritable Class BookingForm
    Inherits Form

    ''' <summary>
    ''' Runs when EntryDateEdit4 loses focus. When both date fields hold text and EntryDateEdit4 is
    ''' later than EntryDateEdit2, a message is shown, EntryDateEdit4 is cleared and focus returns
    ''' to it. If CDate cannot read a text, it throws, and the empty Catch drops the exception, so
    ''' nothing is shown.
    ''' </summary>
    Private Sub ValidateFirstDate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EntryDateEdit4.Leave
        Try
            If EntryDateEdit4.Text <> String.Empty And EntryDateEdit2.Text <> String.Empty Then
                If CDate(EntryDateEdit4.Text) > CDate(EntryDateEdit2.Text) Then
                    MessageBox.Show(ResourceStrings.GetString(-2071515427), AppSettings.ErrorCaption, _
                                     MessageBoxButtons.OK, _
                                     MessageBoxIcon.Information)
                    EntryDateEdit4.ValueIsDbNull = True
                    EntryDateEdit4.Focus()
                End If
            End If
        Catch x As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Applies the same order test as ValidateFirstDate, but the field just left is the one cleared
    ''' and focused. For example, leaving EntryDateEdit2 at a date earlier than EntryDateEdit4
    ''' empties EntryDateEdit2.
    ''' </summary>
    Private Sub ValidateSecondDate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EntryDateEdit2.Leave
        Try
            If EntryDateEdit4.Text <> String.Empty And EntryDateEdit2.Text <> String.Empty Then
                If CDate(EntryDateEdit4.Text) > CDate(EntryDateEdit2.Text) Then
                    MessageBox.Show(ResourceStrings.GetString(-2071515588), AppSettings.ErrorCaption, _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Information)
                    EntryDateEdit2.ValueIsDbNull = True
                    EntryDateEdit2.Focus()
                End If
            End If
        Catch x As Exception
        End Try
    End Sub
    ''' <summary>
    ''' GridButton2 runs DeleteSelectedRow, so it is enabled only for data rows (row 2 and below).
    ''' RefreshSelection also calls this after a removal.
    ''' </summary>
    Private Sub UpdateRowButtonsState(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BookingGrid.SelChange
        If BookingGrid.Row > 1 Then
            GridButton2.Enabled = True
        Else
            GridButton2.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Deletes the selected entry after a Yes/No question that shows its column 0 text. r keeps the
    ''' row index so that every later step uses the row that was confirmed.
    ''' </summary>
    Private Sub DeleteSelectedRow(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridButton2.Click
        Dim c As Integer
        Try
            With BookingGrid
                Dim r As Integer = .Row
                If MessageBox.Show(ResourceStrings.GetString(-2071518820) + CStr(.Item(.Row, 0)) + ResourceStrings.GetString(-2071589124), AppSettings.ErrorCaption, _
                                 MessageBoxButtons.YesNo, _
                                 MessageBoxIcon.Question) = DialogResult.Yes Then
                    ' Refuses the delete when any other data row links to this one: CheckLink
                    ' looks for this row's id (column 10) in each of that row's columns 11 to 14.
                    ' For example, if this row's id is 42 and row 5 holds "17|42" in column 12,
                    ' CheckLink returns 1, the message names row 5's column 0 text and nothing is
                    ' deleted. Columns 11 and 12 share one message, and columns 13 and 14 share
                    ' another.
                    For c = 2 To .Rows.Count - 1
                        If c <> r Then
                            If CStr(.Item(c, 11)) <> String.Empty Then
                                If CheckLink(CLng(.Item(r, 10)), CStr(.Item(c, 11))) = 1 Then
                                    MessageBox.Show(ResourceStrings.GetString(-2071518773) + CStr(.Item(c, 0)) + ResourceStrings.GetString(-2071518959), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    Exit Sub
                                End If
                            End If
                            If CStr(.Item(c, 12)) <> String.Empty Then
                                If CheckLink(CLng(.Item(r, 10)), CStr(.Item(c, 12))) = 1 Then
                                    MessageBox.Show(ResourceStrings.GetString(-2071518773) + CStr(.Item(c, 0)) + ResourceStrings.GetString(-2071518959), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    Exit Sub
                                End If
                            End If
                            If CStr(.Item(c, 13)) <> String.Empty Then
                                If CheckLink(CLng(.Item(r, 10)), CStr(.Item(c, 13))) = 1 Then
                                    MessageBox.Show(ResourceStrings.GetString(-2071518874) + CStr(.Item(c, 0)) + ResourceStrings.GetString(-2071518959), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    Exit Sub
                                End If
                            End If
                            If CStr(.Item(c, 14)) <> String.Empty Then
                                If CheckLink(CLng(.Item(r, 10)), CStr(.Item(c, 14))) = 1 Then
                                    MessageBox.Show(ResourceStrings.GetString(-2071518874) + CStr(.Item(c, 0)) + ResourceStrings.GetString(-2071518959), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    Exit Sub
                                End If
                            End If
                        End If
                    Next
                    ' The delete query is a resource text followed by the id, and only a result of
                    ' 1 removes the row from the grid. Row is set to 0 before RefreshSelection so
                    ' that GridButton2 ends up disabled. Aggiorna then reloads the grid from the
                    ' database.
                    If DataAccess.ExecuteQuery(ResourceStrings.GetString(-2071519050) + CStr(CLng(.Item(r, 10))) + String.Empty, QueryMode.Execute, String.Empty) = 1 Then
                        .RemoveItem(r)
                        .Row = 0
                        RefreshSelection()
                        Aggiorna()
                    Else
                        MessageBox.Show(ResourceStrings.GetString(-2071519024), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
            End With
        Catch x As Exception
            ' Any failure, including a column 10 value that CLng cannot read, is reported with the
            ' exception's own message.
            MessageBox.Show(x.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Menu item 3 runs ResetForm with the same sender and arguments.
    ''' </summary>
    Private Sub HandleRowDelete(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridMenuItem3.Click
        ResetForm(sender, e)
    End Sub

    ''' <summary>
    ''' ClickedRow2 is set on every mouse button press, not only the right one, and ProcessCategory
    ''' later writes statuses to that row. A right-click also moves the selection to the clicked row
    ''' before the menu items are set.
    ''' </summary>
    Private Sub ShowRowContextMenu(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BookingGrid.MouseDown
        Dim hti As C1.Win.C1FlexGrid.HitTestInfo = BookingGrid.HitTest(e.X, e.Y)
        ClickedRow2 = hti.Row
        Try
            If e.Button = Windows.Forms.MouseButtons.Right Then
                With BookingGrid
                    .Row = ClickedRow2
                    ' Items 1 and 2 are enabled only on data rows; a right-click on row 0 or 1
                    ' disables them.
                    If .Row > 1 Then
                        GridMenuItem1.Enabled = True
                        GridMenuItem2.Enabled = True
                        ' Item 4 is enabled only when column 3 has text and column 9 is empty.
                        If CStr(.Item(ClickedRow2, 3)) = String.Empty Then
                            GridMenuItem4.Enabled = False
                        Else
                            If CStr(.Item(ClickedRow2, 9)) = String.Empty Then
                                GridMenuItem4.Enabled = True
                                ' All ten marks are cleared first, so at most one is ticked after
                                ' the lookup below.
                                Me.GridSubMenuItem1.Checked = False
                                Me.GridSubMenuItem2.Checked = False
                                Me.GridSubMenuItem3.Checked = False
                                Me.GridSubMenuItem4.Checked = False
                                Me.GridSubMenuItem5.Checked = False
                                Me.GridSubMenuItem6.Checked = False
                                Me.GridSubMenuItem7.Checked = False
                                Me.GridSubMenuItem8.Checked = False
                                Me.GridSubMenuItem9.Checked = False
                                Me.GridSubMenuItem10.Checked = False
                                ' Passing the row's id makes ProcessCategory return its stored
                                ' status, or 0 when none was set, so an entry without a status
                                ' shows the first item ticked. Status n ticks GridSubMenuItem n+1;
                                ' for example, status 4 ticks GridSubMenuItem5.
                                Dim category As Long = ProcessCategory(CLng(.Item(ClickedRow2, 10)))
                                Select Case category
                                    Case 0
                                        Me.GridSubMenuItem1.Checked = True
                                        Exit Select
                                    Case 1
                                        Me.GridSubMenuItem2.Checked = True
                                        Exit Select
                                    Case 2
                                        Me.GridSubMenuItem3.Checked = True
                                        Exit Select
                                    Case 3
                                        Me.GridSubMenuItem4.Checked = True
                                        Exit Select
                                    Case 4
                                        Me.GridSubMenuItem5.Checked = True
                                        Exit Select
                                    Case 5
                                        Me.GridSubMenuItem6.Checked = True
                                        Exit Select
                                    Case 6
                                        Me.GridSubMenuItem7.Checked = True
                                        Exit Select
                                    Case 7
                                        Me.GridSubMenuItem8.Checked = True
                                        Exit Select
                                    Case 8
                                        Me.GridSubMenuItem9.Checked = True
                                        Exit Select
                                    Case 9
                                        Me.GridSubMenuItem10.Checked = True
                                        Exit Select
                                End Select
                            Else
                                GridMenuItem4.Enabled = False
                            End If
                        End If
                    Else
                        GridMenuItem1.Enabled = False
                        GridMenuItem2.Enabled = False
                    End If
                End With
            End If
        Catch x As Exception
            MessageBox.Show(x.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
    ''' <summary>
    ''' Menu item 1 runs LoadSelectedRow on the row that the right-click has just selected.
    ''' </summary>
    Private Sub ForwardToRowMenu(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridMenuItem1.Click
        LoadSelectedRow(sender, e)
    End Sub
    ''' <summary>
    ''' Uses GridButton2's enabled state as the gate, so the menu deletes only under the same rule
    ''' the button follows: a data row must be selected.
    ''' </summary>
    Private Sub DeleteRowIfEnabled(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridMenuItem2.Click
        If GridButton2.Enabled = True Then
            DeleteSelectedRow(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' GridSubMenuItem1 to GridSubMenuItem10 store statuses 0 to 9 for the row in ClickedRow2. Each
    ''' value is in the 0 to 9 range, so ProcessCategory takes its write branch.
    ''' </summary>
    Private Sub SetCategory0(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridSubMenuItem1.Click
        ProcessCategory(0)
    End Sub
    Private Sub SetCategory1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridSubMenuItem2.Click
        ProcessCategory(1)
    End Sub
    Private Sub SetCategory2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridSubMenuItem3.Click
        ProcessCategory(2)
    End Sub
    Private Sub SetCategory3(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridSubMenuItem4.Click
        ProcessCategory(3)
    End Sub
    Private Sub SetCategory4(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridSubMenuItem5.Click
        ProcessCategory(4)
    End Sub
    Private Sub SetCategory5(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridSubMenuItem6.Click
        ProcessCategory(5)
    End Sub
    Private Sub SetCategory6(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridSubMenuItem7.Click
        ProcessCategory(6)
    End Sub
    Private Sub SetCategory7(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridSubMenuItem8.Click
        ProcessCategory(7)
    End Sub
    Private Sub SetCategory8(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridSubMenuItem9.Click
        ProcessCategory(8)
    End Sub
    Private Sub SetCategory9(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridSubMenuItem10.Click
        ProcessCategory(9)
    End Sub
    Private Sub ExportGridToExcel(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridMenuItem5.Click
        Try
            ExportFileDialog.Filter = ResourceStrings.GetString(-2071518978)
            ' Clearing FileName on any result other than OK stops a name from an earlier export
            ' from being used again.
            If ExportFileDialog.ShowDialog() <> DialogResult.OK Then ExportFileDialog.FileName = String.Empty
            Dim fileName As String = ExportFileDialog.FileName
            ' A cancelled dialog leaves no name. An empty name shows a message instead of writing
            ' a file.
            If fileName <> String.Empty Then
                ' IncludeFixedCells writes the fixed rows and columns along with the data.
                BookingGrid.SaveExcel(fileName, C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells)
                Exit Sub
            Else
                MessageBox.Show(ResourceStrings.GetString(-2071519212), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch x As Exception
            MessageBox.Show(x.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
    ''' <summary>
    ''' After a Yes, stores the form's current Width and Height under two keys of the same
    ''' application section through SaveSetting, which keeps them in the Visual Basic settings area
    ''' of the user's registry.
    ''' </summary>
    Private Sub SaveWindowSize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolButton9.Click
        If MessageBox.Show(ResourceStrings.GetString(-2071519132), AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            SaveSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071587930), ResourceStrings.GetString(-2071579578), CStr(Me.Width))
            SaveSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071587930), ResourceStrings.GetString(-2071579568), CStr(Me.Height))
        End If
    End Sub
    ''' <summary>
    ''' Each click opens a new MainForm3 and loads the record named by HiddenComboBox1, passing its
    ''' text both as a number and as text.
    ''' </summary>
    Private Sub OpenDetailsForm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolButton13.Click
        Dim ir As New MainForm3
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The form is shown before the record loads, so if HiddenComboBox1 is not a whole number the form
            ' stays open and the error is reported here.
            ir.Show()
            ir.LoadRecord(CLng(HiddenComboBox1.Text), HiddenComboBox1.Text)
        Catch x As Exception
            MessageBox.Show(x.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Opens the help file named by one resource string at the topic id given by another.
    ''' </summary>
    Private Sub ShowHelpTopic(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolButton14.Click
        Help.ShowHelp(Me, ResourceStrings.GetString(-2071585152), HelpNavigator.TopicId, ResourceStrings.GetString(-2071518269))
    End Sub
    ''' <summary>
    ''' Checks the entry fields in order. Each failure shows a message, focuses the field and stops,
    ''' and only after every check passes is the machine file checked before the parameterless
    ''' SaveRecord overload is called. The first line makes the save respect ToolButton1's state
    ''' even when this is called directly.
    ''' </summary>
    Private Sub SaveRecord(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ToolButton1.Enabled = False Then Exit Sub
        Try
            Me.Cursor = Cursors.WaitCursor
            If StartDateEdit.Text = String.Empty Then
                MessageBox.Show(ResourceStrings.GetString(-2071518262), AppSettings.ErrorCaption, _
                         MessageBoxButtons.OK, _
                         MessageBoxIcon.Information)
                StartDateEdit.Focus()
                Exit Sub
            End If
            ' A missing end date is set to the start date, so a one-day entry needs only the
            ' start. The start may not fall after the end, and times are ignored in this
            ' comparison.
            If EndDateEdit.Text = String.Empty Then EndDateEdit.Text = StartDateEdit.Text
            If CDate(StartDateEdit.Text).Date > CDate(EndDateEdit.Text).Date Then
                MessageBox.Show(ResourceStrings.GetString(-2071518459), AppSettings.ErrorCaption, _
                                  MessageBoxButtons.OK, _
                                  MessageBoxIcon.Information)
                StartDateEdit.Focus()
                Exit Sub
            End If
            ' When the entry spans more than one day, StyleComboBox3 and StyleComboBox2 go back to their first item.
            If CDate(StartDateEdit.Text).Date <> CDate(EndDateEdit.Text).Date Then
                StyleComboBox3.SelectedIndex = 0
                StyleComboBox2.SelectedIndex = 0
            End If
            ' An end time without a start time is rejected.
            If StartTimeEdit.Text = String.Empty And EndTimeEdit.Text <> String.Empty Then
                MessageBox.Show(ResourceStrings.GetString(-2071518398), AppSettings.ErrorCaption, _
                                  MessageBoxButtons.OK, _
                                  MessageBoxIcon.Information)
                StartTimeEdit.Focus()
                Exit Sub
            End If
            ' A start time without an end time is copied; for example, 10:30 with an empty end
            ' becomes 10:30 to 10:30.
            If StartTimeEdit.Text <> String.Empty And EndTimeEdit.Text = String.Empty Then
                EndTimeEdit.Text = StartTimeEdit.Text
            End If
            If StartTimeEdit.Text = String.Empty And EndTimeEdit.Text = String.Empty Then
                ' With no times set, TextEditor must also be empty.
                If TextEditor.Text <> String.Empty Then
                    MessageBox.Show(ResourceStrings.GetString(-2071518341), AppSettings.ErrorCaption, _
                                      MessageBoxButtons.OK, _
                                      MessageBoxIcon.Information)
                    TextEditor.Focus()
                    Exit Sub
                End If
            ElseIf StartDateEdit.Text = EndDateEdit.Text Then
                If CDate(StartTimeEdit.Text) > CDate(EndTimeEdit.Text) Then
                    MessageBox.Show(ResourceStrings.GetString(-2071518474), AppSettings.ErrorCaption, _
                                 MessageBoxButtons.OK, _
                                 MessageBoxIcon.Information)
                    StartTimeEdit.Focus()
                    Exit Sub
                End If
            End If
            ' At least one of TextEditor and SubjectBox must be filled.
            If TextEditor.Text = String.Empty And SubjectBox.Text = String.Empty Then
                MessageBox.Show(ResourceStrings.GetString(-2071518677), AppSettings.ErrorCaption, _
                                  MessageBoxButtons.OK, _
                                  MessageBoxIcon.Information)
                SubjectBox.Focus()
                Exit Sub
            End If
            ' The file at SixthDatabase plus a resource name must exist and be non-empty;
            ' otherwise the same message is shown and nothing is saved.
            If System.IO.File.Exists(String.Empty + AppSettings.SixthDatabase + ResourceStrings.GetString(-2071578845)) Then
                If FileLen(String.Empty + AppSettings.SixthDatabase + ResourceStrings.GetString(-2071578845)) > 0 Then
                    ' The file is decrypted into a second file using the value from
                    ' ReadDatabaseVersion. After the read, the decrypted copy is deleted before
                    ' any comparison is made.
                    FileCrypto.DecryptFile(String.Empty + AppSettings.SixthDatabase + ResourceStrings.GetString(-2071578845), String.Empty + AppSettings.SixthDatabase + ResourceStrings.GetString(-2071578831), ScheduleHelpers.ReadDatabaseVersion())
                    Dim stream As New System.IO.FileStream(String.Empty + AppSettings.SixthDatabase + ResourceStrings.GetString(-2071578831), IO.FileMode.Open, IO.FileAccess.Read)
                    Dim reader As New System.IO.BinaryReader(stream)
                    ' The first two strings are skipped, and only the third is compared.
                    reader.ReadString()
                    reader.ReadString()
                    Dim st1 As String = reader.ReadString
                    reader.Dispose()
                    stream.Dispose()
                    System.IO.File.Delete(String.Empty + AppSettings.SixthDatabase + ResourceStrings.GetString(-2071578831))
                    ' A match with ReadMachineId lets the save go ahead. A mismatch deletes the
                    ' encrypted file and ends the whole application with End, without showing any
                    ' message.
                    If st1 = MachineIdentity.ReadMachineId() Then
                        SaveRecord()
                    Else
                        System.IO.File.Delete(String.Empty + AppSettings.SixthDatabase + ResourceStrings.GetString(-2071578845))
                        End
                    End If
                Else
                    MessageBox.Show(ResourceStrings.GetString(-2071518623), AppSettings.ErrorCaption, _
                                  MessageBoxButtons.OK, _
                                  MessageBoxIcon.Information)
                End If
            Else
                MessageBox.Show(ResourceStrings.GetString(-2071518623), AppSettings.ErrorCaption, _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Information)
            End If
        Catch x As Exception
            ' Any exception, including a date or time that CDate cannot read, is shown after a
            ' fixed resource prefix.
            MessageBox.Show(ResourceStrings.GetString(-2071586603) + x.Message + String.Empty, AppSettings.ErrorCaption, _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Information)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' ToolButton1 runs SaveRecord, and SaveRecord itself exits when the button is disabled.
    ''' </summary>
    Private Sub HandleSaveClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolButton1.Click
        SaveRecord(sender, e)
    End Sub
    Private Sub ShowGuideHelp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridButton1.Click
        Help.ShowHelp(Me, ResourceStrings.GetString(-2071585152), HelpNavigator.TopicId, ResourceStrings.GetString(-2071517734))
    End Sub
    ''' <summary>
    ''' 1 when id is one of the ids in idList (a link column, 11 to 14, of the grid), else 0.
    ''' The ids are separated as LoadGrid reads them, or by '|' as the list buttons add them.
    ''' </summary>
    Private Function CheckLink(ByVal id As Long, ByVal idList As String) As Integer
        ' Empty pieces are dropped and each piece is trimmed, so "12| 7||" splits into "12" and "
        ' 7", and id 7 returns 1. The comparison is on text, so a piece must read exactly as
        ' CStr(id): "07" does not match 7. An empty list returns 0.
        For Each linkedId As String In idList.Split(New String() {ResourceStrings.GetString(-2071511596), ChrW(124)}, StringSplitOptions.RemoveEmptyEntries)
            If linkedId.Trim = CStr(id) Then Return 1
        Next
        Return 0
    End Function

    ''' <summary>
    ''' A status number (0 to 9, from the status menu items) becomes the status of the row last
    ''' right-clicked, and is returned. Any other value is an entry id (column 10): its status is
    ''' returned, 0 when none was given.
    ''' </summary>
    Private Function ProcessCategory(ByVal value As Long) As Long
        ' For example, value 3 stores 3 under the column 10 id of ClickedRow2 and returns 3. Value
        ' 1045 returns the status stored for id 1045, or 0 when that id has none. The write goes
        ' to the row recorded by the last mouse press on the grid.
        If value >= 0 AndAlso value <= 9 Then
            EntryCategories(CLng(BookingGrid.Item(ClickedRow2, 10))) = value
            Return value
        End If
        If EntryCategories.ContainsKey(value) Then Return EntryCategories(value)
        Return 0
    End Function

    ''' <summary>
    ''' Sets the row buttons for the selection left after a row is removed.
    ''' </summary>
    Private Sub RefreshSelection()
        ' Passes this form as the sender; UpdateRowButtonsState ignores both arguments and reads
        ' only BookingGrid.Row.
        UpdateRowButtonsState(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Reloads the grid from the database after a row is removed.
    ''' </summary>
    Private Sub Aggiorna()
        LoadGrid()
    End Sub

End Class
