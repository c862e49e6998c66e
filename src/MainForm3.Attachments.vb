' Manages the form's two attachment lists and a few toolbar actions. Each list is a name combo box
' paired index-for-index with an id combo box, and both lists are filled from the data layer using
' the id in LabelNine. Choosing a name moves the id combo to the same index and enables the open
' and delete buttons. Opening looks up a stored path by id and starts it, and offers to delete the
' record when the file no longer exists; deleting removes the record and reloads that list. The
' remaining handlers show or hide a panel behind an optional password check, show help, print the
' grid, and pass control to SaveRecord.
Partial Public NotInheritable Class MainForm3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on the first add button. It stops with a message while LabelNine is empty, because the
    ''' id it holds is needed both by the entry dialog and by the reload query.
    ''' </summary>
    Private Sub LoadRecordsOnSearch(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddFileButton1.Click
        If LabelNine.Text = String.Empty Then
            MessageBox.Show(ResourceStrings.cxg(-2071553778), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        Try
            ' My.Forms returns the same default instance each time, so the id and operation string
            ' are set again before every showing.
            My.Forms.NewEntryForm.Label10.Text = LabelNine.Text
            My.Forms.NewEntryForm.Operation = ResourceStrings.cxg(-2071569626)
            ' Only an OK result triggers a reload; cancelling leaves the current lists as they
            ' are.
            If My.Forms.NewEntryForm.ShowDialog() = DialogResult.OK Then
                ' CLng turns the label text into a Long and CStr turns it back into text, so a
                ' non-numeric label throws here and the Catch below reports it.
                Dim dr As System.Data.OleDb.OleDbDataReader = DataAccess.DataAccess.OpenReader(ResourceStrings.cxg(-2071565169) + CStr(CLng(LabelNine.Text)) + ResourceStrings.cxg(-2071565461), QueryMode.Main)
                ' The lists are cleared only when rows come back; with no rows the previous
                ' entries stay in place.
                If dr.HasRows = True Then
                    FileNameComboBox1.Items.Clear()
                    FileIdComboBox1.Items.Clear()
                    ' Both lists start with a blank entry at index 0. This keeps them aligned and
                    ' gives a blank choice that disables the open and delete buttons through
                    ' SyncSelectionChanged.
                    FileNameComboBox1.Items.Add(String.Empty)
                    FileIdComboBox1.Items.Add(String.Empty)
                    ' Each row puts its name and its id at the same position in the two lists, and
                    ' the select, open and delete handlers rely on this. For example, the third
                    ' row lands at index 3 in both lists, after the blank at 0.
                    Do While dr.Read = True
                        FileNameComboBox1.Items.Add(dr.Item(ResourceStrings.cxg(-2071588715)))
                        FileIdComboBox1.Items.Add(dr.Item(ResourceStrings.cxg(-2071565130)))
                    Loop
                    ' The reader is closed first, then CloseReader is called for the same
                    ' QueryMode.Main that opened it.
                    If dr.IsClosed = False Then
                        dr.Close()
                    End If
                    DataAccess.DataAccess.CloseReader(QueryMode.Main)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.cxg(-2071586603) + ex.Message + String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the selected index to the id combo, so FileIdComboBox1.Text then holds the id that
    ''' belongs to the chosen name.
    ''' </summary>
    Private Sub SyncSelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileNameComboBox1.SelectedIndexChanged
        Try
            FileIdComboBox1.SelectedIndex = FileNameComboBox1.SelectedIndex
            ' The blank entry or no selection gives empty text and disables both buttons; any real
            ' name enables them.
            If FileNameComboBox1.Text = String.Empty Then
                OpenFileButton1.Enabled = False
                DeleteFileButton1.Enabled = False
            Else
                OpenFileButton1.Enabled = True
                DeleteFileButton1.Enabled = True
            End If
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.cxg(-2071553716) + ex.Message + String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the id from the paired combo to fetch a single value, which is treated as a file path.
    ''' </summary>
    Private Sub OpenAttachment(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenFileButton1.Click
        If FileNameComboBox1.Text <> String.Empty Then
            Dim locstr As String
            Dim vari As Integer
            Try
                locstr = DataAccess.DataAccess.GetScalar(ResourceStrings.cxg(-2071553690) + CStr(CLng(FileIdComboBox1.Text)) + String.Empty, QueryMode.Main)
                ' When the path exists, a process is started for it with empty arguments.
                If System.IO.File.Exists(locstr) = True Then
                    Dim myProcess As New System.Diagnostics.Process()
                    myProcess.StartInfo.FileName = locstr
                    myProcess.StartInfo.Arguments = String.Empty
                    myProcess.Start()
                Else
                    ' When the file is missing, the user gets a yes/no question, and only Yes runs
                    ' the command built from the same id.
                    If (MessageBox.Show(ResourceStrings.cxg(-2071553912), AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question)) = DialogResult.Yes Then
                        vari = DataAccess.DataAccess.ExecuteCommand(ResourceStrings.cxg(-2071553839) + CStr(CLng(FileIdComboBox1.Text)) + String.Empty, QueryMode.Main, String.Empty)
                        ' The lists change only when exactly one row was affected; a count of 0 or
                        ' more than 1 leaves them untouched.
                        If vari = 1 Then
                            ' The id is removed by value and the name by the current index;
                            ' because the lists are aligned, both removals hit the same position,
                            ' and both selections are then cleared.
                            FileIdComboBox1.Items.Remove(FileIdComboBox1.SelectedItem)
                            FileNameComboBox1.Items.RemoveAt(FileNameComboBox1.SelectedIndex)
                            FileIdComboBox1.SelectedIndex = -1
                            FileNameComboBox1.SelectedIndex = -1
                        End If
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(ResourceStrings.cxg(-2071586603) + ex.Message + String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected attachment after a yes/no confirmation that shows its name, then
    ''' rebuilds both lists from the data layer.
    ''' </summary>
    Private Sub DeleteAllRecords(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteFileButton1.Click
        If FileNameComboBox1.Text <> String.Empty Then
            If (MessageBox.Show(ResourceStrings.cxg(-2071553800) + FileNameComboBox1.Text + ResourceStrings.cxg(-2071566447), AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question)) = DialogResult.Yes Then
                Try
                    Dim dr2 As System.Data.OleDb.OleDbDataReader
                    Dim vari As Integer
                    vari = DataAccess.DataAccess.ExecuteCommand(ResourceStrings.cxg(-2071553839) + CStr(CLng(FileIdComboBox1.Text)) + String.Empty, QueryMode.Main, String.Empty)
                    If vari = 1 Then
                        ' Here the lists are cleared before the reload query runs, so if it
                        ' returns no rows both lists stay empty with no blank entry.
                        FileIdComboBox1.Items.Clear()
                        FileNameComboBox1.Items.Clear()
                        dr2 = DataAccess.DataAccess.OpenReader(ResourceStrings.cxg(-2071565169) + CStr(CLng(LabelNine.Text)) + String.Empty, QueryMode.Main)
                        If dr2.HasRows = True Then
                            FileNameComboBox1.Items.Add(String.Empty)
                            FileIdComboBox1.Items.Add(String.Empty)
                            Do While dr2.Read = True
                                FileNameComboBox1.Items.Add(dr2.Item(ResourceStrings.cxg(-2071588715)))
                                FileIdComboBox1.Items.Add(dr2.Item(ResourceStrings.cxg(-2071565130)))
                            Loop
                            If dr2.IsClosed = False Then
                                dr2.Close()
                            End If
                            DataAccess.DataAccess.CloseReader(QueryMode.Main)
                        End If
                    Else
                        ' Any affected count other than 1 is reported in a message, and the lists
                        ' stay unchanged.
                        MessageBox.Show(ResourceStrings.cxg(-2071554006), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                Catch ex As Exception
                    MessageBox.Show(ResourceStrings.cxg(-2071586603) + ex.Message + String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Does the same index copying and button enabling as SyncSelectionChanged, for the second pair
    ''' of combo boxes.
    ''' </summary>
    Private Sub SyncSecondSelection(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileNameComboBox2.SelectedIndexChanged
        Try
            FileIdComboBox2.SelectedIndex = FileNameComboBox2.SelectedIndex
            If FileNameComboBox2.Text = String.Empty Then
                OpenFileButton2.Enabled = False
                DeleteFileButton2.Enabled = False
            Else
                OpenFileButton2.Enabled = True
                DeleteFileButton2.Enabled = True
            End If
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.cxg(-2071586603) + ex.Message + String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the first add handler for the second pair. It still reads LabelNine, so both pairs
    ''' are loaded for the same id with the same query.
    ''' </summary>
    Private Sub LoadSecondaryRecords(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddFileButton2.Click
        If LabelNine.Text = String.Empty Then
            MessageBox.Show(ResourceStrings.cxg(-2071553778), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        Try
            My.Forms.NewEntryForm.Label10.Text = LabelNine.Text
            My.Forms.NewEntryForm.Operation = ResourceStrings.cxg(-2071569626)
            If My.Forms.NewEntryForm.ShowDialog() = DialogResult.OK Then
                Dim dr As OleDb.OleDbDataReader = DataAccess.DataAccess.OpenReader(ResourceStrings.cxg(-2071565169) + CStr(CLng(LabelNine.Text)) + ResourceStrings.cxg(-2071565461), QueryMode.Main)
                If dr.HasRows = True Then
                    FileNameComboBox2.Items.Clear()
                    FileIdComboBox2.Items.Clear()
                    FileNameComboBox2.Items.Add(String.Empty)
                    FileIdComboBox2.Items.Add(String.Empty)
                    Do While dr.Read = True
                        FileNameComboBox2.Items.Add(dr.Item(ResourceStrings.cxg(-2071588715)))
                        FileIdComboBox2.Items.Add(dr.Item(ResourceStrings.cxg(-2071565130)))
                    Loop
                    If dr.IsClosed = False Then
                        dr.Close()
                    End If
                    DataAccess.DataAccess.CloseReader(QueryMode.Main)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.cxg(-2071586603) + ex.Message + String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same flow as OpenAttachment for the second pair, except that the emptiness check
    ''' sits inside the Try.
    ''' </summary>
    Private Sub OpenSecondaryAttachment(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenFileButton2.Click
        Try
            If FileNameComboBox2.Text <> String.Empty Then
                Dim locstr As String
                Dim vari As Integer
                locstr = DataAccess.DataAccess.GetScalar(ResourceStrings.cxg(-2071553690) + CStr(CLng(FileIdComboBox2.Text)) + String.Empty, QueryMode.Main)
                If System.IO.File.Exists(locstr) = True Then
                    Dim myProcess As New System.Diagnostics.Process()
                    myProcess.StartInfo.FileName = locstr
                    myProcess.StartInfo.Arguments = String.Empty
                    myProcess.Start()
                Else
                    If (MessageBox.Show(ResourceStrings.cxg(-2071553912), AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question)) = DialogResult.Yes Then
                        vari = DataAccess.DataAccess.ExecuteCommand(ResourceStrings.cxg(-2071553839) + CStr(CLng(FileIdComboBox2.Text)) + String.Empty, QueryMode.Main, String.Empty)
                        If vari = 1 Then
                            FileIdComboBox2.Items.Remove(FileIdComboBox2.SelectedItem)
                            FileNameComboBox2.Items.RemoveAt(FileNameComboBox2.SelectedIndex)
                            FileIdComboBox2.SelectedIndex = -1
                            FileNameComboBox2.SelectedIndex = -1
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.cxg(-2071586603) + ex.Message + String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Second-pair version of DeleteAllRecords; the reload again uses the id in LabelNine.
    ''' </summary>
    Private Sub DeleteSecondaryRecords(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteFileButton2.Click
        If FileNameComboBox2.Text <> String.Empty Then
            If (MessageBox.Show(ResourceStrings.cxg(-2071553800) + FileNameComboBox2.Text + ResourceStrings.cxg(-2071566447), AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question)) = DialogResult.Yes Then
                Try
                    Dim dr2 As OleDb.OleDbDataReader
                    Dim vari As Integer
                    vari = DataAccess.DataAccess.ExecuteCommand(ResourceStrings.cxg(-2071553839) + CStr(CLng(FileIdComboBox2.Text)) + String.Empty, QueryMode.Main, String.Empty)
                    If vari = 1 Then
                        FileIdComboBox2.Items.Clear()
                        FileNameComboBox2.Items.Clear()
                        dr2 = DataAccess.DataAccess.OpenReader(ResourceStrings.cxg(-2071565169) + CStr(CLng(LabelNine.Text)) + String.Empty, QueryMode.Main)
                        If dr2.HasRows = True Then
                            FileNameComboBox2.Items.Add(String.Empty)
                            FileIdComboBox2.Items.Add(String.Empty)
                            Do While dr2.Read = True
                                FileNameComboBox2.Items.Add(dr2.Item(ResourceStrings.cxg(-2071588715)))
                                FileIdComboBox2.Items.Add(dr2.Item(ResourceStrings.cxg(-2071565130)))
                            Loop
                            If dr2.IsClosed = False Then
                                dr2.Close()
                            End If
                            DataAccess.DataAccess.CloseReader(QueryMode.Main)
                        End If
                    Else
                        MessageBox.Show(ResourceStrings.cxg(-2071554006), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                Catch ex As Exception
                    MessageBox.Show(ResourceStrings.cxg(-2071586603) + ex.Message + String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides Panel. Showing it needs no check, while hiding it may require a password
    ''' whenever LabelNine holds a value.
    ''' </summary>
    Private Sub TogglePasswordPanel(ByVal sender As Object, ByVal e As System.EventArgs) Handles PasswordButton.Click
        If Panel.Visible = False Then
            Panel.Visible = True
            PasswordButton.Text = ResourceStrings.cxg(-2071564074)
        Else
            If LabelNine.Text <> String.Empty Then
                ' com starts from a resource string and is replaced by the fetched value. If
                ' fetching throws, the handler exits and the panel stays visible.
                Dim com As String = ResourceStrings.cxg(-2071588045)
                Dim locstr As String
                Try
                    com = DataAccess.DataAccess.GetScalar(ResourceStrings.cxg(-2071565125), QueryMode.Main)
                Catch ex As Exception
                    MessageBox.Show(ResourceStrings.cxg(-2071586603) + ex.Message + String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End Try
                ' A stored value shorter than 6 characters skips the prompt and the panel hides at
                ' once; a 5-character value never prompts, while a 6-character one does.
                If com.Length >= 6 Then
                    My.Forms.PasswordForm.ShowDialog()
                    ' A result other than OK, or an entry that differs from com, exits early and
                    ' leaves the panel visible.
                    If My.Forms.PasswordForm.DialogResult = DialogResult.OK Then
                        locstr = My.Forms.PasswordForm.PasswordBox.Text
                        If com <> locstr Then
                            MessageBox.Show(ResourceStrings.cxg(-2071567141), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        End If
                    Else
                        Exit Sub
                    End If
                End If
            End If
            ' Reached when LabelNine is empty, when no password is required, or after a matching
            ' entry; focus then moves to NotesBox.
            Panel.Visible = False
            PasswordButton.Text = ResourceStrings.cxg(-2071567107)
            NotesBox.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Whenever help is requested on the form, opens the help file named by a resource string at a
    ''' topic id that also comes from resources.
    ''' </summary>
    Private Sub ShowHelp(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HelpRequested
        System.Windows.Forms.Help.ShowHelp(Me, ResourceStrings.cxg(-2071585152), HelpNavigator.TopicId, ResourceStrings.cxg(-2071553965))
    End Sub

    ''' <summary>
    ''' Prints C1FlexGrid1 after the user picks a printer; the Finally block restores the default
    ''' cursor on every path, including errors.
    ''' </summary>
    Private Sub PrintGridReport2(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnImprimirInforme.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim d As System.Drawing.Printing.PrintDocument = C1FlexGrid1.PrintParameters.PrintDocument
            ' The grid's own PrintDocument is set to landscape with a left margin of 150.
            ' PageSettings margins are in hundredths of an inch, so that is 1.5 inches.
            With d.DefaultPageSettings
                .Landscape = True
                .Margins.Left = 150
                ' Reset clears settings left over from an earlier use of the shared dialog before
                ' the dialog is bound to this document.
                PrintDialog.Reset()
                PrintDialog.Document = d
                PrintDialog.AllowSomePages = True
                If PrintDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' The chosen printer settings are copied onto the document; if the user
                    ' cancels, nothing is printed.
                    .PrinterSettings = PrintDialog.PrinterSettings
                    C1FlexGrid1.PrintParameters.HeaderFont = New System.Drawing.Font(ResourceStrings.cxg(-2071570018), 12, System.Drawing.FontStyle.Regular)
                    C1FlexGrid1.PrintParameters.FooterFont = New System.Drawing.Font(ResourceStrings.cxg(-2071570004), 8, System.Drawing.FontStyle.Italic)
                    ' FitToPageWidth scales the grid to the page width, and ShowPrintDialog asks
                    ' the grid to show its own dialog as well. The header argument joins a
                    ' resource prefix with DateTime.Now, formatted by a resource pattern.
                    C1FlexGrid1.PrintGrid(ResourceStrings.cxg(-2071553959), C1.Win.C1FlexGrid.PrintGridFlags.FitToPageWidth Or C1.Win.C1FlexGrid.PrintGridFlags.ShowPrintDialog, ResourceStrings.cxg(-2071553936) + Format(DateTime.Now, ResourceStrings.cxg(-2071582766)), ResourceStrings.cxg(-2071569948))
                End If
            End With
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, AppSettings.ErrorCaption, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Disables CommandPanel, then DoEvents processes pending messages so that the disabled state
    ''' and the two refreshed controls are painted before SaveRecord runs.
    ''' </summary>
    Private Sub RefreshViews(ByVal sender As Object, ByVal e As System.EventArgs) Handles SplitButton.ButtonClick
        CommandPanel.Enabled = False
        Application.DoEvents()
        StatusLabel.Refresh()
        HistoryPanel.Refresh()
        Me.SaveRecord()
    End Sub
End Class
