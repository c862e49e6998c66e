' Connects the booking form's controls to their actions. Change events on the date, time, text,
' check and radio controls set IsDirty. Keys, toolbar buttons and menu items route to SaveRecord,
' to a record command keyed by MarkerLabel, to printing, and to rich-text formatting of
' TextEditor. Printing spans OnPrintBegin and OnPrintPage, which share _counter as the character
' position where the next page starts. The attachment buttons work on SelectionComboBox2 and
' HiddenComboBox3, two lists kept aligned by index, and most failures are caught and shown with
' AppSettings.ErrorCaption.
Imports System.Data.OleDb
Imports System.IO

Partial Public NotInheritable Class BookingForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Ctrl+Enter in SubjectBox asks for confirmation and then calls SaveRecord with this key
    ''' event. The Control test must come before the plain Enter branch, because Ctrl+Enter would
    ''' also match that branch and would just move focus. Plain Enter jumps to TextEditor, and
    ''' Delete empties the subject box.
    ''' </summary>
    Private Sub OnEditorKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles SubjectBox.KeyDown
        If e.KeyCode = Keys.Enter AndAlso e.Control Then
            If MessageBox.Show(ResourceStrings.cxg(-2071579105), AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                SaveRecord(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            TextEditor.Focus()
        ElseIf e.KeyCode = Keys.Delete Then
            SubjectBox.Clear()
        End If
    End Sub
    ''' <summary>
    ''' This and the other one-line change handlers below only set IsDirty, so any edit to a date,
    ''' time, text, style or view control marks the form as having unsaved changes.
    ''' </summary>
    Private Sub StartDateEdit_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles StartDateEdit.TextChanged
        IsDirty = True
    End Sub
    ''' <summary>
    ''' After a Yes, the text in MarkerLabel is converted with CLng and sent with the command. A
    ''' result of 1 counts as success; any other value shows the message in the Else branch. Text
    ''' that is not a number makes CLng throw, which the Catch reports, and the Finally restores the
    ''' cursor on every path.
    ''' </summary>
    Private Sub OnOkClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolButton4.Click
        If MessageBox.Show(ResourceStrings.cxg(-2071513528), AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
            'Obtem PastaId de acordo com a pasta selecionada
            Try
                Me.Cursor = Cursors.WaitCursor
                ' With no number in MarkerLabel there is no id to send, so the form closes without
                ' touching the database.
                If MarkerLabel.Text <> String.Empty Then
                    If DataAccess.DataAccess.ExecuteCommand(ResourceStrings.cxg(-2071516787) + CStr(CLng(Me.MarkerLabel.Text)) + String.Empty, QueryMode.Obreren, String.Empty) = 1 Then
                        ' On success the clock is validated and reminders are rescheduled before
                        ' the form closes, so the schedule reflects the change.
                        ScheduleDatabase.ValidateClock()
                        ScheduleDatabase.ScheduleReminders()
                        Me.Close()
                        If AppSettings.IsAppointmentsViewOpen Then
                            ' ViewMode values other than 0 to 3 fall through with no action. This runs
                            ' after Me.Close has been called.
                            Select Case My.Forms.AppointmentsView.ViewMode
                                Case 0
                                    My.Forms.AppointmentsView.LoadScheduleGrid()
                                Case 1
                                    My.Forms.AppointmentsView.LoadAppointments()
                                Case 2
                                    My.Forms.AppointmentsView.LoadAppointments(60)
                                Case 3
                                    My.Forms.AppointmentsView.LoadAppointments(25)
                            End Select
                        End If
                    Else
                        MessageBox.Show(ResourceStrings.cxg(-2071583108), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                Else
                    Me.Close()
                    Exit Sub
                End If
            Catch ex As Exception
                MessageBox.Show(ResourceStrings.cxg(-2071586603) & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub
    ''' <summary>
    ''' This prints with the document's current settings and does not copy
    ''' PrinterDialog.PrinterSettings onto it, unlike OnPrintWithSettingsClick. Exceptions are
    ''' swallowed, so a failed print shows nothing.
    ''' </summary>
    Private Sub OnPrintClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditorMenuItem10.Click
        Try
            If Me.PrinterDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.DocumentToPrint.Print()
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub OnPageSetupClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SplitMenuItem1.Click
        PageSetup.ShowDialog()
    End Sub
    Private Sub OnPrintSetupClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SplitMenuItem2.Click
        PreviewDialog.ShowDialog()
    End Sub
    ''' <summary>
    ''' Resetting _counter at the start of each print job makes OnPrintPage begin at character 0
    ''' rather than where the previous job stopped.
    ''' </summary>
    Private Sub OnPrintBegin(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles DocumentToPrint.BeginPrint
        _counter = 0
    End Sub
    ''' <summary>
    ''' Each page builds a temporary PrintingRichTextBox holding a copy of TextEditor's content and
    ''' prints from _counter to the end of the text. The value it returns becomes the next page's
    ''' start. For example, with 5000 characters, a first page returning 1800 sets HasMorePages, the
    ''' next call starts at 1800, and a return of 5000 ends the job.
    ''' </summary>
    Private Sub OnPrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles DocumentToPrint.PrintPage
        Dim myRTB As New PrintingRichTextBox

        Try
            Me.Cursor = Cursors.WaitCursor

            'Send text to richtextbox
            myRTB.Text = Me.TextEditor.Text
            ' Assigning Rtf replaces the plain text set just before with TextEditor's formatted
            ' content, so fonts, colors and bullets reach the printout.
            myRTB.Rtf = Me.TextEditor.Rtf

            _counter = myRTB.PrintRichText(_counter, myRTB.TextLength, e)

            ' Printing continues while the returned position is short of the text length. If a
            ' page makes no progress, _counter stays the same and the same page is asked for
            ' again.
            If _counter < (myRTB.TextLength) Then
                e.HasMorePages = True
            Else
                e.HasMorePages = False
            End If
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.cxg(-2071586603) & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = Cursors.Default
            ' Disposing in the Finally releases the temporary control after each page, including
            ' pages that raised an error.
            myRTB.Dispose()
        End Try
    End Sub
    Private Sub StartTimeEdit_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles StartTimeEdit.TextChanged
        IsDirty = True
    End Sub
    ''' <summary>
    ''' ContentsResized fires when the editor's content size changes, for example when lines are
    ''' added or removed, so it also marks the form dirty.
    ''' </summary>
    Private Sub OnContentsResized(ByVal sender As Object, ByVal e As System.Windows.Forms.ContentsResizedEventArgs) Handles TextEditor.ContentsResized
        IsDirty = True
    End Sub
    Private Sub EndDateEdit_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EndDateEdit.TextChanged
        IsDirty = True
    End Sub
    Private Sub EndTimeEdit_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EndTimeEdit.TextChanged
        IsDirty = True
    End Sub
    ''' <summary>
    ''' Ctrl+Enter in the text editor uses the same confirmation and SaveRecord call as SubjectBox.
    ''' Plain Enter is not handled here, so it inserts a line break as usual.
    ''' </summary>
    Private Sub OnKeyDownSend(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TextEditor.KeyDown
        If e.KeyCode = Keys.Enter AndAlso e.Control Then
            If MessageBox.Show(ResourceStrings.cxg(-2071579105), AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                SaveRecord(sender, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' The clicked link text is passed as the argument to a process whose file name comes from the
    ''' resource string, and the Process is kept in LinkProcess. A launch failure is reported rather
    ''' than thrown.
    ''' </summary>
    Private Sub OnLinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles TextEditor.LinkClicked
        Try
            LinkProcess = Process.Start(ResourceStrings.cxg(-2071516757), e.LinkText)
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.cxg(-2071586603) & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
    ''' <summary>
    ''' The first context-menu item is enabled or disabled on every mouse press, so its state
    ''' matches CanUndo by the time a right-click opens the menu.
    ''' </summary>
    Private Sub OnEditorMouseUpdateUndo(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextEditor.MouseDown
        If TextEditor.CanUndo Then
            EditorContextMenu.Items(0).Enabled = True
        Else
            EditorContextMenu.Items(0).Enabled = False
        End If

    End Sub
    Private Sub StyleCheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles StyleCheckBox1.CheckedChanged
        IsDirty = True
    End Sub
    Private Sub StyleCheckBox2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles StyleCheckBox2.CheckedChanged
        IsDirty = True
    End Sub
    Private Sub ViewRadioButton1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ViewRadioButton1.CheckedChanged
        IsDirty = True
    End Sub
    ''' <summary>
    ''' The font dialog opens on the selection's current font, and any result other than Cancel
    ''' applies the chosen font to the selected text.
    ''' </summary>
    Private Sub OnFontToolClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolButton5.Click
        Me.FontPicker.Font = Me.TextEditor.SelectionFont
        If Me.FontPicker.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            Me.TextEditor.SelectionFont = Me.FontPicker.Font
        End If
    End Sub
    Private Sub OnColorToolClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolButton6.Click
        Me.ColorPicker.Color = Me.TextEditor.SelectionColor
        If Me.ColorPicker.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            Me.TextEditor.SelectionColor = Me.ColorPicker.Color
        End If
    End Sub
    ''' <summary>
    ''' The period check runs when StyleComboBox3 is past its first entry and StyleComboBox2 is past
    ''' index 6. For indexes 2 and 8, IsPeriodExceeded is asked; for 2 and 5 it is skipped and the
    ''' form is marked dirty. When the check fails, StyleComboBox2 is reset to 0 and focused, and
    ''' the Exit Sub leaves IsDirty untouched.
    ''' </summary>
    Private Sub OnSelectionIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles StyleComboBox3.SelectedIndexChanged
        Try
            If Me.StyleComboBox3.SelectedIndex > 0 AndAlso StyleComboBox2.SelectedIndex > 6 Then
                If ScheduleHelpers.IsPeriodExceeded(Me.StyleComboBox3.SelectedIndex, Me.StyleComboBox2.SelectedIndex) = True Then
                    MsgBox(ResourceStrings.cxg(-2071513396), MsgBoxStyle.Information)
                    Me.StyleComboBox2.SelectedIndex = 0
                    Me.StyleComboBox2.Focus()
                    Exit Sub
                End If
            End If
            IsDirty = True
        Catch ex As Exception

        End Try
    End Sub
    Private Sub ViewRadioButton2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ViewRadioButton2.CheckedChanged
        IsDirty = True
    End Sub
    Private Sub ViewRadioButton3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ViewRadioButton3.CheckedChanged
        IsDirty = True
    End Sub
    Private Sub TextEditor_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextEditor.TextChanged
        IsDirty = True
    End Sub
    Private Sub txtCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCode.TextChanged
        IsDirty = True
    End Sub
    Private Sub NotesTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NotesTextBox.TextChanged
        IsDirty = True
    End Sub
    Private Sub OnCopyClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditorMenuItem3.Click
        Me.TextEditor.Copy()
    End Sub
    Private Sub OnPasteClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditorMenuItem4.Click
        Me.TextEditor.Paste()
    End Sub
    Private Sub OnCutClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditorMenuItem2.Click
        Me.TextEditor.Cut()
    End Sub
    ''' <summary>
    ''' CanUndo is checked first, so the menu command does nothing when the editor has no undo step.
    ''' </summary>
    Private Sub OnUndoClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditorMenuItem1.Click
        If Me.TextEditor.CanUndo Then
            TextEditor.Undo()
        End If
    End Sub
    Private Sub OnClearClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditorMenuItem5.Click
        Me.TextEditor.Clear()
    End Sub
    Private Sub OnBulletOffClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditorSubMenuItem2.Click
        Me.TextEditor.SelectionBullet = False
    End Sub
    ''' <summary>
    ''' SelectionIndent is set to a fixed value rather than added to the current one, so repeated
    ''' clicks leave the selection at the same indent.
    ''' </summary>
    Private Sub OnIndentIncreaseClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditorSubMenuItem3.Click
        Me.TextEditor.SelectionIndent = 30
    End Sub
    Private Sub OnIndentDecreaseClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditorSubMenuItem4.Click
        Me.TextEditor.SelectionIndent = -30
    End Sub
    Private Sub OnBulletOnClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditorSubMenuItem1.Click
        Me.TextEditor.SelectionBullet = True
    End Sub
    ''' <summary>
    ''' The chosen PrinterSettings are copied onto DocumentToPrint before Print, so the printer
    ''' picked in the dialog is the one used.
    ''' </summary>
    Private Sub OnPrintWithSettingsClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolSplitButton1.ButtonClick
        Try
            Me.Cursor = Cursors.WaitCursor
            If Me.PrinterDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.DocumentToPrint.PrinterSettings = Me.PrinterDialog.PrinterSettings
                Me.DocumentToPrint.Print()
            End If
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.cxg(-2071586603) & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub OnListSelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SelectionComboBox2.SelectedIndexChanged
        Try
            ' The two lists are kept in step by index: SelectionComboBox2 holds the text that is
            ' shown, and HiddenComboBox3 holds the numeric value passed to CLng in the
            ' queries below.
            Me.HiddenComboBox3.SelectedIndex = Me.SelectionComboBox2.SelectedIndex
            ' The open and delete buttons are enabled when the shown entry has text. The blank
            ' first entry added by OnLoadListClick therefore leaves them disabled.
            If Me.SelectionComboBox2.Text <> String.Empty Then
                Me.ToolButton11.Enabled = True
                Me.ToolButton12.Enabled = True
            Else
                Me.ToolButton11.Enabled = False
                Me.ToolButton12.Enabled = False
            End If
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.cxg(-2071553716) & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub
    ''' <summary>
    ''' The full path is fetched by a scalar query keyed by the number in HiddenComboBox3. If the
    ''' file exists it is started with no arguments. If it is missing, the user may remove the
    ''' attachment; a command result of 1 then drops the entry from both lists.
    ''' </summary>
    Private Sub OnOpenFileClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolButton11.Click
        If Me.SelectionComboBox2.Text <> String.Empty Then
            Try
                Me.Cursor = Cursors.WaitCursor
                Dim iLinkId As Integer
                Dim sPathCompleto As String
                Dim AnexoInfo As System.Diagnostics.Process

                'Obtem LinkId de acordo com o anexo selecionada
                sPathCompleto = DataAccess.DataAccess.GetScalar(ResourceStrings.cxg(-2071553690) & CStr(CLng(Me.HiddenComboBox3.Text)) & String.Empty, QueryMode.Obreren)
                If System.IO.File.Exists(sPathCompleto) Then
                    'Abre link
                    AnexoInfo = New System.Diagnostics.Process
                    AnexoInfo.StartInfo.FileName = sPathCompleto
                    AnexoInfo.StartInfo.Arguments = String.Empty

                    AnexoInfo.Start()
                Else
                    If MessageBox.Show(ResourceStrings.cxg(-2071553912), AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                        iLinkId = DataAccess.DataAccess.ExecuteCommand(ResourceStrings.cxg(-2071553839) & CStr(CLng(Me.HiddenComboBox3.Text)) & String.Empty, QueryMode.Agenda, String.Empty)

                        If iLinkId = 1 Then
                            'LIMPANDO DO LIST BOX
                            Me.HiddenComboBox3.Items.Remove(Me.HiddenComboBox3.SelectedItem)
                            Me.SelectionComboBox2.Items.RemoveAt(Me.SelectionComboBox2.SelectedIndex)

                            ' Clearing both selections afterwards leaves nothing pointing at the
                            ' removed entry.
                            Me.HiddenComboBox3.SelectedIndex = -1
                            Me.SelectionComboBox2.SelectedIndex = -1
                        End If
                    End If
                End If

            Catch ex As Exception
                MessageBox.Show(ResourceStrings.cxg(-2071586603) & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                Me.Cursor = Cursors.Default
            End Try
        End If

    End Sub
    ''' <summary>
    ''' After confirmation with the entry's name, a command keyed by the selected hidden id runs. On
    ''' a result of 1, both lists are rebuilt from the rows linked to the MarkerLabel id, and
    ''' anything else shows a message.
    ''' </summary>
    Private Sub OnLoadListClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolButton12.Click
        Dim iLinkId As Integer
        Dim drLink As OleDbDataReader

        If Me.SelectionComboBox2.Text <> String.Empty Then
            If MessageBox.Show(ResourceStrings.cxg(-2071553800) & Me.SelectionComboBox2.Text & ResourceStrings.cxg(-2071566447), AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                Try
                    Me.Cursor = Cursors.WaitCursor

                    'Obtem LinkId de acordo com a anexo selecionada
                    iLinkId = DataAccess.DataAccess.ExecuteCommand(ResourceStrings.cxg(-2071553839) & CStr(CLng(Me.HiddenComboBox3.Text)) & String.Empty, QueryMode.Obreren, String.Empty)

                    If iLinkId = 1 Then
                        'LIMPANDO DO LIST BOX
                        Me.HiddenComboBox3.Items.Clear()
                        Me.SelectionComboBox2.Items.Clear()

                        'Verificando se relacionamento Link-Pasta esta vazio
                        drLink = DataAccess.DataAccess.OpenReader(ResourceStrings.cxg(-2071565169) & CStr(CLng(Me.MarkerLabel.Text)) & String.Empty, QueryMode.Obreren)

                        ' When the query returns rows, a blank entry is added to both lists first,
                        ' then one pair per row, so index n means the same attachment in each
                        ' list. With no rows, both lists stay empty without the blank entry.
                        If drLink.HasRows = True Then
                            Me.SelectionComboBox2.Items.Add(String.Empty)
                            Me.HiddenComboBox3.Items.Add(String.Empty)
                            Do While drLink.Read
                                Me.SelectionComboBox2.Items.Add(drLink(ResourceStrings.cxg(-2071588715)))
                                Me.HiddenComboBox3.Items.Add(drLink(ResourceStrings.cxg(-2071565130)))
                            Loop

                            If drLink.IsClosed = False Then
                                drLink.Close()
                            End If

                            'Fecha conexao OleDb
                            DataAccess.DataAccess.CloseReader(QueryMode.Obreren)
                        End If
                    Else
                        MessageBox.Show(ResourceStrings.cxg(-2071554006), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If

                Catch ex As Exception
                    MessageBox.Show(ResourceStrings.cxg(-2071586603) & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Finally
                    ' CloseReader is called again here so the connection is closed even when an
                    ' exception interrupts the loop. On the success path it has already run once.
                    DataAccess.DataAccess.CloseReader(QueryMode.Obreren)
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' This is the menu version of the font command. Unlike the toolbar handler, it swallows any
    ''' exception.
    ''' </summary>
    Private Sub OnFontToolClickGuarded(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditorMenuItem6.Click
        Try
            Me.FontPicker.Font = Me.TextEditor.SelectionFont
            If Me.FontPicker.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                Me.TextEditor.SelectionFont = Me.FontPicker.Font
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub OnColorToolClickGuarded(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditorMenuItem7.Click
        Try
            Me.ColorPicker.Color = Me.TextEditor.SelectionColor
            If Me.ColorPicker.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                Me.TextEditor.SelectionColor = Me.ColorPicker.Color
            End If
        Catch ex As Exception

        End Try
    End Sub
#Region "Handlers"
    ''' <summary>
    ''' Instead of checking the dialog result, the handler compares the chosen color with the
    ''' current back color. IsDirty is set only when the color really differs, so cancelling or
    ''' re-picking the same color changes nothing.
    ''' </summary>
    Private Sub OnBackColorClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditorMenuItem8.Click
        Try
            Dim cd As ColorDialog = Me.ColorPicker
            cd.Color = Me.TextEditor.BackColor
            cd.ShowDialog()
            If cd.Color <> Me.TextEditor.BackColor Then
                'determina nova cor
                Me.TextEditor.BackColor = cd.Color
                IsDirty = True
            End If
            cd = Nothing
        Catch ex As Exception

        End Try
    End Sub

    Private Sub OnShowDebugClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolButton10.Click
        My.Forms.DebugForm.Show()
    End Sub
    ''' <summary>
    ''' Clicking either the notice panel or its label hides the panel.
    ''' </summary>
    Private Sub OnHideFirstClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles NoticePanel.Click
        Me.NoticePanel.Visible = False
    End Sub

    Private Sub OnHideSecondClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles NoticeLabel.Click
        Me.NoticePanel.Visible = False
    End Sub

    ''' <summary>
    ''' The hit-test runs before the grid handles the press and stores the row under the pointer in
    ''' ClickedRow for other handlers to read.
    ''' </summary>
    Private Sub OnGridBeforeMouseDown(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.BeforeMouseDownEventArgs) Handles BookingGrid.BeforeMouseDown
        Dim info As C1.Win.C1FlexGrid.HitTestInfo = BookingGrid.HitTest(e.X, e.Y)
        ClickedRow = info.Row
    End Sub

    ''' <summary>
    ''' The editor is sized to the tab page less 10 pixels, and NoticePanel is made to cover the
    ''' whole tab page.
    ''' </summary>
    Private Sub OnResizeLayout(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        TextEditor.Width = TextTabPage.Width - 10
        TextEditor.Height = TextTabPage.Height - 10
        NoticePanel.Size = TextTabPage.Size

        Dim fl As C1.Win.C1FlexGrid.C1FlexGrid = BookingGrid
        Dim dWidth As Double
        Dim iBorder As Integer
        Dim iVScroll As Integer
        ' Total content height is estimated as row 0's height times the row count. When it exceeds
        ' the grid's height, a vertical scrollbar is assumed and its width is kept out of the
        ' columns.
        If (fl.Rows(0).Height * fl.Rows.Count) > fl.Height Then
            iVScroll = SystemInformation.VerticalScrollBarWidth
        Else
            iVScroll = 0
        End If
        ' Column weights are 148, 88, four times 81 and four times 110, which sum to 1000, so
        ' dWidth is the pixel size of one thousandth of the usable width. For a 1017-pixel grid
        ' with a 17-pixel scrollbar, dWidth is 1.0 and columns get 147, 87, 80 and 109 pixels
        ' after the 1-pixel border. The grid needs at least ten columns for these indexes.
        dWidth = (fl.Width - iVScroll) / 1000
        iBorder = 1
        fl.Cols(0).Width = CInt(148 * dWidth - iBorder)
        fl.Cols(1).Width = CInt(88 * dWidth - iBorder)
        fl.Cols(2).Width = CInt(81 * dWidth - iBorder)
        fl.Cols(3).Width = CInt(81 * dWidth - iBorder)
        fl.Cols(8).Width = CInt(81 * dWidth - iBorder)
        fl.Cols(9).Width = CInt(81 * dWidth - iBorder)
        fl.Cols(4).Width = CInt(110 * dWidth - iBorder)
        fl.Cols(5).Width = CInt(110 * dWidth - iBorder)
        fl.Cols(6).Width = CInt(110 * dWidth - iBorder)
        fl.Cols(7).Width = CInt(110 * dWidth - iBorder)
        fl = Nothing
    End Sub

    ''' <summary>
    ''' The combo box is drawn by this handler: the background is painted for every item, and the
    ''' item text is drawn in black with the box's font. An index of -1 has no item, so only the
    ''' background is painted.
    ''' </summary>
    Private Sub OnListDrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles StyleComboBox1.DrawItem
        Try
            e.DrawBackground()
            If e.Index <> -1 Then
                e.Graphics.DrawString(StyleComboBox1.Items(e.Index).ToString(), StyleComboBox1.Font, Brushes.Black, New Rectangle(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height))
            End If
        Catch ex As Exception

        End Try
    End Sub
#End Region
End Class
