' Event handlers for a contact card form. Edits and selection changes in the card's fields set
' AppSettings.IsContactCardChanged. Labels toggle a PaleGreen highlight that ValidateSelections
' must approve, and hint text boxes show Silver placeholder text while empty. Edit and print
' commands go to NotesBox when RichTextModeOption is checked and to PlainNotesBox otherwise.
' Printing carries a character offset in _pageIndex from BeginPrint through each PrintPage. Other
' handlers check a decrypted key file against MachineIdentity before enabling ContentPanel, delete
' the record whose id is in LabelNine, and step a stored setting up or down before calling
' ApplyFonts.
Imports System.IO

Partial Public NotInheritable Class MainForm3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows ImageList image 0 or 1, depending on CategoryComboBox's selection.
    ''' </summary>
    Friend WithEvents PictureBoxFour As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Clicking it opens a file dialog; the chosen picture is shown here and its path is written to
    ''' ImagePathTextBox.
    ''' </summary>
    Friend WithEvents ImagePictureBox As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' When checked, RichTextPanel is shown and the edit, font, colour and print commands act on
    ''' NotesBox; otherwise they act on PlainNotesBox.
    ''' </summary>
    Friend WithEvents RichTextModeOption As System.Windows.Forms.RadioButton
    Friend WithEvents PlainTextModeOption As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Disabled at the start of VerifyAndActivate and enabled again only when the stored key
    ''' matches the machine id.
    ''' </summary>
    Friend WithEvents ContentPanel As System.Windows.Forms.Panel
    Friend WithEvents RichTextPanel As System.Windows.Forms.Panel
    Friend WithEvents PlainTextPanel As System.Windows.Forms.Panel
    ''' <summary>
    ''' The hint text boxes use a Silver ForeColor as the only sign that they hold placeholder text
    ''' rather than user input.
    ''' </summary>
    Friend WithEvents FirstHintTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SecondHintTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ThirdHintTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FourthHintTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ImagePathTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SecondFieldLabel As System.Windows.Forms.Label
    Friend WithEvents ThirdFieldLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Edited when PlainTextModeOption is selected; because it is also a RichTextBox, its Rtf can
    ''' be printed the same way as NotesBox.
    ''' </summary>
    Friend WithEvents PlainNotesBox As System.Windows.Forms.RichTextBox
    Friend WithEvents NotesPrintDialog As System.Windows.Forms.PrintDialog
    ''' <summary>
    ''' Enabled only when the value read in ValidateKeyLength has at least six characters.
    ''' </summary>
    Friend WithEvents KeyConfirmButton As System.Windows.Forms.Button

#Region "Events"

    ''' <summary>
    ''' An index of 0 and no selection (-1) both show image 0, and any later item shows image 1; for
    ''' example -1 or 0 gives image 0 and 2 gives image 1.
    ''' </summary>
    Private Sub UpdateLeftStatusImage(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBoxTwo.SelectedIndexChanged
        Try

            If ComboBoxTwo.SelectedIndex <= 0 Then
                PictureBoxThree.Image = ImageList.Images(0)
            Else
                PictureBoxThree.Image = ImageList.Images(1)
            End If
            ' An exception in the image step, such as an ImageList with fewer than two images,
            ' jumps to the empty Catch, so the changed flag is then left unset.
            AppSettings.IsContactCardChanged = True
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Same rule as UpdateLeftStatusImage, but CategoryComboBox drives PictureBoxFour.
    ''' </summary>
    Private Sub UpdateRightStatusImage(ByVal sender As Object, ByVal e As EventArgs) Handles CategoryComboBox.SelectedIndexChanged
        Try
            If CategoryComboBox.SelectedIndex <= 0 Then
                PictureBoxFour.Image = ImageList.Images(0)
            Else
                PictureBoxFour.Image = ImageList.Images(1)
            End If
            AppSettings.IsContactCardChanged = True
        Catch

        End Try
    End Sub

    Private Sub OnExitClicked(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButtonTwo.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each click creates a separate MainForm3 instance and shows it modeless, so several cards can
    ''' be open at once, each with its own controls.
    ''' </summary>
    Private Sub OnNewWindowClicked(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemOne.Click
        Dim newForm As New MainForm3
        newForm.Show()
    End Sub

    ''' <summary>
    ''' Only a truly empty FirstHintTextBox stops here; Silver placeholder text counts as filled. In
    ''' plain-text mode the box is not checked at all.
    ''' </summary>
    Private Sub VerifyAndActivate(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButtonOne.Click
        If RichTextModeOption.Checked And FirstHintTextBox.Text = String.Empty Then
            MessageBox.Show(ResourceStrings.cxg(-2071567559), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        ' Every path except a key match leaves ContentPanel disabled: a missing file, an empty
        ' file and an exception all do.
        ContentPanel.Enabled = False
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The path is plain string concatenation, so AppSettings.SixthDatabase must already
            ' end in whatever separator the resource name needs.
            If File.Exists(AppSettings.SixthDatabase + ResourceStrings.cxg(-2071578845)) Then
                ' A zero-length key file is handled the same as a missing one and shows the same
                ' message.
                If FileLen(AppSettings.SixthDatabase + ResourceStrings.cxg(-2071578845)) > 0 Then
                    ' Decrypts to a second path, using ScheduleHelpers.ReadDatabaseVersion() as
                    ' the third argument. The decrypted copy is read and then deleted below.
                    FileCrypto.DecryptFile(AppSettings.SixthDatabase + ResourceStrings.cxg(-2071578845), AppSettings.SixthDatabase + ResourceStrings.cxg(-2071578831), ScheduleHelpers.ReadDatabaseVersion())
                    Dim reader As System.IO.BinaryReader
                    Dim fs As New FileStream(AppSettings.SixthDatabase + ResourceStrings.cxg(-2071578831), FileMode.Open, FileAccess.Read)
                    reader = New BinaryReader(fs)
                    ' The decrypted file holds length-prefixed strings in BinaryReader format. The
                    ' first two are skipped and the third is the stored key. A file with fewer
                    ' strings throws EndOfStreamException, which the Catch below reports.
                    reader.ReadString()
                    reader.ReadString()
                    Dim clave As String = reader.ReadString()
                    ' The reader and stream are disposed before File.Delete, because the open
                    ' stream still holds the file and the delete would otherwise fail.
                    reader.Dispose()
                    fs.Dispose()
                    File.Delete(AppSettings.SixthDatabase + ResourceStrings.cxg(-2071578831))
                    ' On a match the panel is unlocked. On a mismatch the encrypted key file is
                    ' removed and End stops the whole application at once, closing every open
                    ' window.
                    If clave = MachineIdentity.ReadMachineId() Then
                        ContentPanel.Enabled = True
                    Else
                        File.Delete(AppSettings.SixthDatabase + ResourceStrings.cxg(-2071578845))
                        End
                    End If
                Else
                    MessageBox.Show(ResourceStrings.cxg(-2071567501), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            Else
                MessageBox.Show(ResourceStrings.cxg(-2071567501), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            ' Exceptions from decrypting, reading or deleting are shown after a resource-string
            ' prefix, and ContentPanel stays disabled.
            MessageBox.Show(ResourceStrings.cxg(-2071586603) + ex.Message + String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            ' The wait cursor is undone here whether the check passed, failed with a message or
            ' threw.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Enter clears the box only while it shows Silver placeholder text. Code that assigns real
    ''' text to a hint box must also set ForeColor to Black, or the next Enter would wipe that text.
    ''' </summary>
    Private Sub ClearFirstHintOnEnter(ByVal sender As Object, ByVal e As EventArgs) Handles FirstHintTextBox.Enter
        If FirstHintTextBox.ForeColor = Color.Silver Then
            FirstHintTextBox.Text = String.Empty
            FirstHintTextBox.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Only an empty box gets its Silver placeholder back; a box holding spaces keeps them.
    ''' </summary>
    Private Sub RestoreFirstHintOnLeave(ByVal sender As Object, ByVal e As EventArgs) Handles FirstHintTextBox.Leave
        If FirstHintTextBox.Text = String.Empty Then
            FirstHintTextBox.ForeColor = Color.Silver
            FirstHintTextBox.Text = ResourceStrings.cxg(-2071588715)
        End If
    End Sub

    ''' <summary>
    ''' Same placeholder pattern as the first hint box.
    ''' </summary>
    Private Sub ClearSecondHintOnEnter(ByVal sender As Object, ByVal e As EventArgs) Handles SecondHintTextBox.Enter
        If SecondHintTextBox.ForeColor = Color.Silver Then
            SecondHintTextBox.Text = String.Empty
            SecondHintTextBox.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Restores this box's own placeholder resource string when it is left empty.
    ''' </summary>
    Private Sub RestoreSecondHintOnLeave(ByVal sender As Object, ByVal e As EventArgs) Handles SecondHintTextBox.Leave
        If SecondHintTextBox.Text = String.Empty Then
            SecondHintTextBox.ForeColor = Color.Silver
            SecondHintTextBox.Text = ResourceStrings.cxg(-2071588704)
        End If
    End Sub

    ''' <summary>
    ''' Same placeholder pattern, for the third hint box.
    ''' </summary>
    Private Sub ClearThirdHintOnEnter(ByVal sender As Object, ByVal e As EventArgs) Handles ThirdHintTextBox.Enter
        If ThirdHintTextBox.ForeColor = Color.Silver Then
            ThirdHintTextBox.Text = String.Empty
            ThirdHintTextBox.ForeColor = Color.Black
        End If
    End Sub

    Private Sub RestoreThirdHintOnLeave(ByVal sender As Object, ByVal e As EventArgs) Handles ThirdHintTextBox.Leave
        If ThirdHintTextBox.Text = String.Empty Then
            ThirdHintTextBox.ForeColor = Color.Silver
            ThirdHintTextBox.Text = ResourceStrings.cxg(-2071586127)
        End If
    End Sub

    ''' <summary>
    ''' Same placeholder pattern, for the fourth hint box.
    ''' </summary>
    Private Sub ClearFourthHintOnEnter(ByVal sender As Object, ByVal e As EventArgs) Handles FourthHintTextBox.Enter
        If FourthHintTextBox.ForeColor = Color.Silver Then
            FourthHintTextBox.Text = String.Empty
            FourthHintTextBox.ForeColor = Color.Black
        End If
    End Sub

    Private Sub RestoreFourthHintOnLeave(ByVal sender As Object, ByVal e As EventArgs) Handles FourthHintTextBox.Leave
        If FourthHintTextBox.Text = String.Empty Then
            FourthHintTextBox.ForeColor = Color.Silver
            FourthHintTextBox.Text = ResourceStrings.cxg(-2071564219)
        End If
    End Sub

    ''' <summary>
    ''' BrowseAndLoadImage sets this box to Black before writing a path, so a chosen path is not
    ''' taken for placeholder text and cleared on the next Enter.
    ''' </summary>
    Private Sub ClearFifthHintOnEnter(ByVal sender As Object, ByVal e As EventArgs) Handles ImagePathTextBox.Enter
        If ImagePathTextBox.ForeColor = Color.Silver Then
            ImagePathTextBox.Text = String.Empty
            ImagePathTextBox.ForeColor = Color.Black
        End If
    End Sub

    Private Sub RestoreFifthHintOnLeave(ByVal sender As Object, ByVal e As EventArgs) Handles ImagePathTextBox.Leave
        If ImagePathTextBox.Text = String.Empty Then
            ImagePathTextBox.ForeColor = Color.Silver
            ImagePathTextBox.Text = ResourceStrings.cxg(-2071567574)
        End If
    End Sub

    ''' <summary>
    ''' A click on a PaleGreen label turns it White without validation. Otherwise a non-empty label
    ''' turns PaleGreen only if ValidateSelections returns True, and ValidateSelections then runs a
    ''' second time with its result ignored. A click on an empty label does nothing.
    ''' </summary>
    Private Sub ToggleFirstFieldHighlight(ByVal sender As Object, ByVal e As EventArgs) Handles LabelOne.Click
        Try

            If LabelOne.BackColor = Color.PaleGreen Then
                LabelOne.BackColor = Color.White
                Return
            End If

            If LabelOne.Text <> String.Empty Then
                If ValidateSelections() Then
                    LabelOne.BackColor = Color.PaleGreen
                    ValidateSelections()
                End If
            End If

        Catch

        End Try
    End Sub
    ''' <summary>
    ''' A text change re-applies the highlight when ValidateSelections passes but never removes it
    ''' when validation fails. Only empty text resets the label to White. The changed flag is set in
    ''' both cases unless an exception is swallowed first.
    ''' </summary>
    Private Sub UpdateFirstFieldHighlight(ByVal sender As Object, ByVal e As EventArgs) Handles LabelOne.TextChanged
        Try
            If LabelOne.Text <> String.Empty Then
                If ValidateSelections() Then
                    LabelOne.BackColor = Color.PaleGreen
                    ValidateSelections()
                End If
            Else
                LabelOne.BackColor = Color.White
            End If
            AppSettings.IsContactCardChanged = True
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Same toggle logic as ToggleFirstFieldHighlight, applied to SecondFieldLabel.
    ''' </summary>
    Private Sub ToggleSecondFieldHighlight(ByVal sender As Object, ByVal e As EventArgs) Handles SecondFieldLabel.Click
        Try
            If SecondFieldLabel.BackColor = Color.PaleGreen Then
                SecondFieldLabel.BackColor = Color.White
                Return
            End If

            If SecondFieldLabel.Text <> String.Empty Then
                If ValidateSelections() Then
                    SecondFieldLabel.BackColor = Color.PaleGreen
                    ValidateSelections()
                End If
            End If

        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Same text-change logic as UpdateFirstFieldHighlight, applied to SecondFieldLabel.
    ''' </summary>
    Private Sub UpdateSecondFieldHighlight(ByVal sender As Object, ByVal e As EventArgs) Handles SecondFieldLabel.TextChanged
        Try
            If SecondFieldLabel.Text <> String.Empty Then
                If ValidateSelections() Then
                    SecondFieldLabel.BackColor = Color.PaleGreen
                    ValidateSelections()
                End If
            Else
                SecondFieldLabel.BackColor = Color.White
            End If
            AppSettings.IsContactCardChanged = True
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Same toggle logic, applied to ThirdFieldLabel.
    ''' </summary>
    Private Sub ToggleThirdFieldHighlight(ByVal sender As Object, ByVal e As EventArgs) Handles ThirdFieldLabel.Click
        Try

            If ThirdFieldLabel.BackColor = Color.PaleGreen Then
                ThirdFieldLabel.BackColor = Color.White
                Return
            End If

            If ThirdFieldLabel.Text <> String.Empty Then
                If ValidateSelections() Then
                    ThirdFieldLabel.BackColor = Color.PaleGreen
                    ValidateSelections()
                End If
            End If

        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Same text-change logic, applied to ThirdFieldLabel.
    ''' </summary>
    Private Sub UpdateThirdFieldHighlight(ByVal sender As Object, ByVal e As EventArgs) Handles ThirdFieldLabel.TextChanged
        Try
            If ThirdFieldLabel.Text <> String.Empty Then
                If ValidateSelections() Then
                    ThirdFieldLabel.BackColor = Color.PaleGreen
                    ValidateSelections()
                End If
            Else
                ThirdFieldLabel.BackColor = Color.White
            End If
            AppSettings.IsContactCardChanged = True
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Same toggle logic, applied to LabelTen.
    ''' </summary>
    Private Sub ToggleFourthFieldHighlight(ByVal sender As Object, ByVal e As EventArgs) Handles LabelTen.Click
        Try

            If LabelTen.BackColor = Color.PaleGreen Then
                LabelTen.BackColor = Color.White
                Return
            End If

            If LabelTen.Text <> String.Empty Then
                If ValidateSelections() Then
                    LabelTen.BackColor = Color.PaleGreen
                    ValidateSelections()
                End If
            End If

        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Same text-change logic, applied to LabelTen.
    ''' </summary>
    Private Sub UpdateFourthFieldHighlight(ByVal sender As Object, ByVal e As EventArgs) Handles LabelTen.TextChanged
        Try
            If LabelTen.Text <> String.Empty Then
                If ValidateSelections() Then
                    LabelTen.BackColor = Color.PaleGreen
                    ValidateSelections()
                End If
            Else
                LabelTen.BackColor = Color.White
            End If
            AppSettings.IsContactCardChanged = True
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Same toggle logic, applied to LabelSeven.
    ''' </summary>
    Private Sub ToggleFifthFieldHighlight(ByVal sender As Object, ByVal e As EventArgs) Handles LabelSeven.Click
        Try

            If LabelSeven.BackColor = Color.PaleGreen Then
                LabelSeven.BackColor = Color.White
                Return
            End If

            If LabelSeven.Text <> String.Empty Then
                If ValidateSelections() Then
                    LabelSeven.BackColor = Color.PaleGreen
                    ValidateSelections()
                End If
            End If

        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Same text-change logic, applied to LabelSeven.
    ''' </summary>
    Private Sub UpdateFifthFieldHighlight(ByVal sender As Object, ByVal e As EventArgs) Handles LabelSeven.TextChanged
        Try
            If LabelSeven.Text <> String.Empty Then
                If ValidateSelections() Then
                    LabelSeven.BackColor = Color.PaleGreen
                    ValidateSelections()
                End If
            Else
                LabelSeven.BackColor = Color.White
            End If
            AppSettings.IsContactCardChanged = True
        Catch

        End Try
    End Sub

    Private Sub BrowseAndLoadImage(ByVal sender As Object, ByVal e As EventArgs) Handles ImagePictureBox.Click
        Try
            ' The dialog's filter comes from a resource string.
            OpenFileDialog.Filter = ResourceStrings.cxg(-2071567685)
            If OpenFileDialog.ShowDialog() = DialogResult.OK Then
                ImagePathTextBox.ForeColor = Color.Black
                ' The path is written before the image loads, so a file that fails to load still
                ' leaves its path in the box while the error is shown.
                ImagePathTextBox.Text = OpenFileDialog.FileName
                ' Image.FromFile keeps the file open for as long as the Image object is in use.
                ImagePictureBox.Image = Image.FromFile(ImagePathTextBox.Text)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Both radio buttons raise CheckedChanged when the choice changes, but only the newly checked
    ''' one passes its If. The panels swap visibility and both notes boxes keep their text.
    ''' </summary>
    Private Sub ShowRichTextMode(ByVal sender As Object, ByVal e As EventArgs) Handles RichTextModeOption.CheckedChanged
        If RichTextModeOption.Checked Then
            RichTextPanel.Visible = True
            PlainTextPanel.Visible = False
        End If
    End Sub

    Private Sub ShowPlainTextMode(ByVal sender As Object, ByVal e As EventArgs) Handles PlainTextModeOption.CheckedChanged
        If PlainTextModeOption.Checked Then
            PlainTextPanel.Visible = True
            RichTextPanel.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Every edit command chooses its target from RichTextModeOption alone, so PlainNotesBox is
    ''' used whenever that option is unchecked, including when neither option is checked.
    ''' </summary>
    Private Sub UndoEdit(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemThree.Click
        If RichTextModeOption.Checked Then
            If NotesBox.CanUndo Then
                NotesBox.Undo()
            End If
        Else
            If PlainNotesBox.CanUndo Then
                PlainNotesBox.Undo()
            End If
        End If
    End Sub

    Private Sub CopyEdit(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemFour.Click
        If RichTextModeOption.Checked Then
            NotesBox.Copy()
        Else
            PlainNotesBox.Copy()
        End If
    End Sub
    Private Sub CutEdit(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemFive.Click
        If RichTextModeOption.Checked Then
            NotesBox.Cut()
        Else
            PlainNotesBox.Cut()
        End If
    End Sub

    Private Sub PasteEdit(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemSix.Click
        If RichTextModeOption.Checked Then
            NotesBox.Paste()
        Else
            PlainNotesBox.Paste()
        End If
    End Sub
    ''' <summary>
    ''' Clear empties the whole active box, not just the selection.
    ''' </summary>
    Private Sub ClearEdit(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemSeven.Click
        If RichTextModeOption.Checked Then
            NotesBox.Clear()
        Else
            PlainNotesBox.Clear()
        End If
    End Sub

    ''' <summary>
    ''' The dialog opens on the active box's current selection font. Any result other than Cancel
    ''' applies the chosen font to the selection only, and errors are swallowed.
    ''' </summary>
    Private Sub ChangeFont(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemEight.Click
        Try
            If RichTextModeOption.Checked Then
                FontDialog.Font = NotesBox.SelectionFont
                If FontDialog.ShowDialog() <> DialogResult.Cancel Then
                    NotesBox.SelectionFont = FontDialog.Font
                End If
            Else
                FontDialog.Font = PlainNotesBox.SelectionFont
                If FontDialog.ShowDialog() <> DialogResult.Cancel Then
                    PlainNotesBox.SelectionFont = FontDialog.Font
                End If
            End If
        Catch

        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as ChangeFont, for the selection colour.
    ''' </summary>
    Private Sub ChangeTextColor(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemNine.Click
        Try
            If RichTextModeOption.Checked Then
                ColorDialog.Color = NotesBox.SelectionColor
                If ColorDialog.ShowDialog() <> DialogResult.Cancel Then
                    NotesBox.SelectionColor = ColorDialog.Color
                End If
            Else
                ColorDialog.Color = PlainNotesBox.SelectionColor
                If ColorDialog.ShowDialog() <> DialogResult.Cancel Then
                    PlainNotesBox.SelectionColor = ColorDialog.Color
                End If
            End If

        Catch

        End Try
    End Sub

    ''' <summary>
    ''' After the user confirms, PrintDocument.Print raises BeginPrint once and then PrintPage until
    ''' HasMorePages is False.
    ''' </summary>
    Private Sub PrintNotes(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemFifteen.Click
        Try

            If NotesPrintDialog.ShowDialog() = DialogResult.OK Then
                PrintDocument.Print()
            End If

        Catch ex As Exception
            MessageBox.Show(ResourceStrings.cxg(-2071586603) + ex.Message + String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
    ''' <summary>
    ''' Restarts at character 0 for each print job; otherwise a second job would begin where the
    ''' previous one ended.
    ''' </summary>
    Private Sub ResetPrintOffset(ByVal sender As Object, ByVal e As Printing.PrintEventArgs) Handles PrintDocument.BeginPrint
        _pageIndex = 0
    End Sub
    ''' <summary>
    ''' Each page builds a fresh PrintingRichTextBox from the active box; Rtf is assigned after
    ''' Text, so the formatted content is what gets printed.
    ''' </summary>
    Private Sub PrintPage(ByVal sender As Object, ByVal e As Printing.PrintPageEventArgs) Handles PrintDocument.PrintPage
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim printer As New PrintingRichTextBox
            If RichTextModeOption.Checked Then
                printer.Text = NotesBox.Text
                printer.Rtf = NotesBox.Rtf
            Else
                printer.Text = PlainNotesBox.Text
                printer.Rtf = PlainNotesBox.Rtf
            End If
            ' The value returned for this page becomes the next page's start offset. For example,
            ' with 5000 characters, if the first call returns 1800 then HasMorePages is True and
            ' the next page starts at 1800; the job ends once the returned offset reaches 5000.
            _pageIndex = printer.PrintRichText(_pageIndex, printer.TextLength, e)

            If _pageIndex < printer.TextLength Then
                e.HasMorePages = True
            Else
                e.HasMorePages = False
            End If
            printer.Dispose()

        Catch ex As Exception
            ' If a page throws, the error is shown, and if it threw before HasMorePages was set,
            ' that page's event args do not request another page.
            MessageBox.Show(ResourceStrings.cxg(-2071586603) + ex.Message + String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Each TextChanged handler from here on only flags the card as changed. Assigning text in
    ''' code, as well as typing, raises TextChanged and so also sets the flag.
    ''' </summary>
    Private Sub txtAdditional1_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtAdditional1.TextChanged
        AppSettings.IsContactCardChanged = True
    End Sub

    Private Sub TextBoxTwo_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextBoxTwo.TextChanged
        AppSettings.IsContactCardChanged = True
    End Sub

    Private Sub TextBoxThree_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextBoxThree.TextChanged
        AppSettings.IsContactCardChanged = True
    End Sub

    Private Sub txtDate1_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtDate1.TextChanged
        AppSettings.IsContactCardChanged = True
    End Sub

    Private Sub txtDate3_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtDate3.TextChanged
        AppSettings.IsContactCardChanged = True
    End Sub

    Private Sub txtDate2_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtDate2.TextChanged
        AppSettings.IsContactCardChanged = True
    End Sub

    Private Sub TextBoxSeven_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextBoxSeven.TextChanged
        AppSettings.IsContactCardChanged = True
    End Sub

    Private Sub TextBoxEight_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextBoxEight.TextChanged
        AppSettings.IsContactCardChanged = True
    End Sub

    Private Sub TextBoxNine_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextBoxNine.TextChanged
        AppSettings.IsContactCardChanged = True
    End Sub

    Private Sub TextBoxTen_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextBoxTen.TextChanged
        AppSettings.IsContactCardChanged = True
    End Sub

    ''' <summary>
    ''' Same changed-flag handler, for GradeBox.
    ''' </summary>
    Private Sub GradeBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles GradeBox.TextChanged
        AppSettings.IsContactCardChanged = True
    End Sub

    Private Sub DetailBox1_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DetailBox1.TextChanged
        AppSettings.IsContactCardChanged = True
    End Sub

    Private Sub DetailBox2_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DetailBox2.TextChanged
        AppSettings.IsContactCardChanged = True
    End Sub

    Private Sub DetailBox3_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DetailBox3.TextChanged
        AppSettings.IsContactCardChanged = True
    End Sub

    Private Sub DetailBox4_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DetailBox4.TextChanged
        AppSettings.IsContactCardChanged = True
    End Sub

    Private Sub DetailBox5_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DetailBox5.TextChanged
        AppSettings.IsContactCardChanged = True
    End Sub

    Private Sub DetailBox6_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DetailBox6.TextChanged
        AppSettings.IsContactCardChanged = True
    End Sub

    Private Sub DetailBox7_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DetailBox7.TextChanged
        AppSettings.IsContactCardChanged = True
    End Sub

    Private Sub DetailBox8_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DetailBox8.TextChanged
        AppSettings.IsContactCardChanged = True
    End Sub

    Private Sub DetailBox9_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DetailBox9.TextChanged
        AppSettings.IsContactCardChanged = True
    End Sub

    ''' <summary>
    ''' Runs on a mouse press on the tab page surface itself; clicks on its child controls do not
    ''' raise it. A resource string is the fallback value, and the scalar query result replaces it.
    ''' </summary>
    Private Sub ValidateKeyLength(ByVal sender As Object, ByVal e As MouseEventArgs) Handles TabPage5.MouseDown
        Dim patron As String = ResourceStrings.cxg(-2071588045)
        Try
            patron = DataAccess.DataAccess.GetScalar(ResourceStrings.cxg(-2071565125), QueryMode.Scalar)

        Catch ex As Exception
            MessageBox.Show(ResourceStrings.cxg(-2071586603) + ex.Message + String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' A failed query shows the error and leaves KeyConfirmButton in whatever state it
            ' already had.
            Exit Sub
        End Try
        ' Six characters enable the button and five disable it.
        If patron.Length >= 6 Then
            KeyConfirmButton.Enabled = True
        Else
            KeyConfirmButton.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Same changed-flag handler, for DetailBox10.
    ''' </summary>
    Private Sub DetailBox10_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DetailBox10.TextChanged
        AppSettings.IsContactCardChanged = True
    End Sub

    Private Sub IncrementUsageCount(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemEleven.Click
        ' Reads the stored setting, with a resource-string default, parses it with CInt, adds 1
        ' and writes it back; ApplyFonts then runs. The stored value must parse as an integer for
        ' CInt to succeed.
        SaveSetting(ResourceStrings.cxg(-2071585107), ResourceStrings.cxg(-2071565532), ResourceStrings.cxg(-2071583922), CStr(CInt(GetSetting(ResourceStrings.cxg(-2071585107), ResourceStrings.cxg(-2071565532), ResourceStrings.cxg(-2071583922), ResourceStrings.cxg(-2071578714))) + 1))
        ApplyFonts()
    End Sub

    Private Sub DecrementUsageCount(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemTwelve.Click
        ' Same as IncrementUsageCount but subtracts 1; no bound is checked here, so 0 becomes -1.
        SaveSetting(ResourceStrings.cxg(-2071585107), ResourceStrings.cxg(-2071565532), ResourceStrings.cxg(-2071583922), CStr(CInt(GetSetting(ResourceStrings.cxg(-2071585107), ResourceStrings.cxg(-2071565532), ResourceStrings.cxg(-2071583922), ResourceStrings.cxg(-2071578714))) - 1))
        ApplyFonts()
    End Sub

    Private Sub DeleteRecordAndClose(ByVal sender As Object, ByVal e As EventArgs) Handles DeleteButton.Click
        ' LabelNine holds the record id. If it is empty, a message is shown and the method returns
        ' without closing the form.
        If LabelNine.Text <> String.Empty Then
            If MessageBox.Show(ResourceStrings.cxg(-2071567781), AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Try
                    ' CLng sits inside the Try, so non-numeric id text raises an error that the
                    ' Catch reports. A result of exactly 1 is treated as success; any other count
                    ' shows a message.
                    If DataAccess.DataAccess.ExecuteCommand(ResourceStrings.cxg(-2071566957) + CStr(CLng(LabelNine.Text)) + String.Empty, QueryMode.Scalar, String.Empty) = 1 Then

                        AppSettings.ez()
                        If AppSettings.IsContactsListOpen Then
                            ' The list is reloaded only if AppSettings reports it open, and it is
                            ' reached through the My.Forms default instance of MainForm4.
                            My.Forms.MainForm4.LoadGrid()
                        End If
                    Else
                        MessageBox.Show(ResourceStrings.cxg(-2071583108), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If

                Catch ex As Exception
                    MessageBox.Show(ResourceStrings.cxg(-2071586603) + ex.Message + String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End Try
            End If
        Else
            MessageBox.Show(ResourceStrings.cxg(-2071566915), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        ' Reached whether the user answered Yes or No and even after a reported error, so the card
        ' closes in each of those cases.
        Me.Close()
    End Sub

#End Region

End Class
