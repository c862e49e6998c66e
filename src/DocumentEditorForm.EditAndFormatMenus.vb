' Provides an editor window around editorBox: it restores its size, font, background and option
' states from stored settings at load, tracks unsaved changes, and guards closing. The Modified
' flag links the handlers, since text changes, edit-state changes and resize ends set it,
' DiscardAndClose clears it, and HandleFormClosing reads it to decide whether to ask before
' closing. Menu clicks route editing and formatting to editorBox, while menuEntry9 to menuEntry23
' and the timer pass a number to ComputeSignature, and SubmitSelection builds one of fifteen
' queries from infoLabel and statusCaption. FindInDocument stores a match position in SearchIndex,
' which the right-click handler reads to enable menuEntry29. Window size and custom colors are
' written back with SaveSetting under the same section and key IDs that the reads use.
Partial Public NotInheritable Class DocumentEditorForm
    Inherits Form

    ''' <summary>
    ''' Set by TextChanged, ModifiedChanged and ResizeEnd, cleared only by DiscardAndClose, and read
    ''' by HandleFormClosing to decide whether the close needs confirming.
    ''' </summary>
    Public Modified As Boolean
    ''' <summary>
    ''' Holds the last match position plus one, so 0 means no successful search and a match at the
    ''' very start of the text still gives 1.
    ''' </summary>
    Public SearchIndex As Integer
    Public SearchText As String
    ''' <summary>
    ''' Mirrors which of yesPrivateMenuItem and noPrivateMenuItem LoadSettings checked: True when
    ''' the stored value is 0.
    ''' </summary>
    Public FirstOptionChecked As Boolean
    ''' <summary>
    ''' Decides in OnAutoSaveTick whether the timer is started again after a tick; LoadSettings sets
    ''' it from the stored flag.
    ''' </summary>
    Public AutoSaveEnabled As Boolean
    ''' <summary>
    ''' Stored auto-save period in minutes, which LoadSettings converts to milliseconds for
    ''' timer.Interval.
    ''' </summary>
    Private _autoSaveMinutes As Integer

    Private Sub HandleFormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing

        ' The question appears only when there are unsaved changes and the box is not empty, so a
        ' modified but emptied document closes without asking.
        If Modified = True Then
            If editorBox.Text <> String.Empty Then
                If MessageBox.Show(ResourceStrings.GetString(-2071499799), AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                    ' Answering No cancels the close and leaves the timer running; any other path
                    ' falls through and stops it.
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        End If

        ' Stops further ticks once the close is going ahead, so OnAutoSaveTick cannot run against
        ' a closing form.
        timer.Enabled = False

    End Sub

    Private Sub LoadSettings(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' One Try covers every read, so the first value that fails to convert stops all later
        ' settings from being applied and shows only the exception message.
        Try
            ' GetSetting returns its fourth argument when the key is absent, so each read falls
            ' back to a resource default; the size is read first because the Font constructor
            ' below needs it.
            Dim fontSize As Integer = CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071569546), ResourceStrings.GetString(-2071578734), ResourceStrings.GetString(-2071578714)))
            Me.Width = CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071569546), ResourceStrings.GetString(-2071579578), ResourceStrings.GetString(-2071499995)))
            Me.Height = CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071569546), ResourceStrings.GetString(-2071579568), ResourceStrings.GetString(-2071499989)))
            editorBox.Font = New System.Drawing.Font(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071569546), ResourceStrings.GetString(-2071578751), ResourceStrings.GetString(-2071586585)), fontSize, System.Drawing.FontStyle.Regular)
            ' A stored value equal to the default string means no color was chosen, so a random
            ' one from ScheduleHelpers.RandomColorCode is used; otherwise the stored text must
            ' parse as an ARGB integer.
            If GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071569546), ResourceStrings.GetString(-2071521069), ResourceStrings.GetString(-2071520918)) = ResourceStrings.GetString(-2071520918) Then
                Me.BackColor = Color.FromArgb(ScheduleHelpers.RandomColorCode())
            Else
                Me.BackColor = Color.FromArgb(CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071569546), ResourceStrings.GetString(-2071521069), ResourceStrings.GetString(-2071521280))))
            End If
            ' The editor takes the form's color so both surfaces match, the same pairing
            ' EditCustomColors keeps when a new color is picked.
            editorBox.BackColor = Me.BackColor

            ' A stored 0 checks the yes item and any other number checks the no item; the two
            ' items are always set as a pair so exactly one is checked.
            If CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071569546), ResourceStrings.GetString(-2071579521), ResourceStrings.GetString(-2071588053))) = 0 Then
                FirstOptionChecked = True
                yesPrivateMenuItem.Checked = True
                noPrivateMenuItem.Checked = False
            Else
                FirstOptionChecked = False
                yesPrivateMenuItem.Checked = False
                noPrivateMenuItem.Checked = True
            End If

            If CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071569546), ResourceStrings.GetString(-2071521052), ResourceStrings.GetString(-2071588045))) = 0 Then
                Me.AutoSaveEnabled = False
            Else
                Me.AutoSaveEnabled = True
                Dim VariableString As String = GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071569546), ResourceStrings.GetString(-2071521048), ResourceStrings.GetString(-2071564819))
                ' CInt throws on text that is not a number, which is caught below and leaves the
                ' interval unchanged.
                Me._autoSaveMinutes = CInt(VariableString)
                ' Minutes become milliseconds, for example 5 minutes gives 1000 * 5 * 60 = 300000.
                ' The product is Integer arithmetic, so 35792 minutes or more overflows, and
                ' Timer.Interval rejects a value below 1, so 0 minutes throws; either exception
                ' lands in the Catch. Only the interval is set here, the timer's Enabled state is
                ' not touched.
                timer.Interval = 1000 * Me._autoSaveMinutes * 60
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Try

    End Sub

    Private Sub HandleResize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Keeps the divider spanning the full form width after every resize.
        dividerLine.X2 = Me.Width
        ' The editor keeps fixed margins: a form 800 wide and 600 high gives an editor 775 wide
        ' and 500 high.
        editorBox.Width = Me.Width - 25
        editorBox.Height = Me.Height - 100
    End Sub

    Private Sub UpdateContextMenuState(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles editorBox.MouseDown
        ' Menu states are refreshed only on a right-click, just before the context menu shows, so
        ' they reflect the current text, selection and search state.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Try
                ' menuEntry42 needs a value in infoLabel, and menuEntry24, which runs
                ' SubmitSelection, also needs statusCaption filled, since that handler reads both
                ' labels.
                If infoLabel.Text = String.Empty Then
                    menuEntry42.Enabled = False
                    menuEntry24.Enabled = False
                Else
                    menuEntry42.Enabled = True
                    If statusCaption.Text = String.Empty Then
                        menuEntry24.Enabled = False
                    Else
                        menuEntry24.Enabled = True
                    End If
                End If
                If editorBox.CanUndo = False Then
                    menuEntry1.Enabled = False
                Else
                    menuEntry1.Enabled = True
                End If
                If editorBox.CanRedo = False Then
                    menuEntry2.Enabled = False
                Else
                    menuEntry2.Enabled = True
                End If
                ' FindInDocument sets SearchIndex to the match position plus one, so any
                ' successful search enables this entry and a failed one disables it.
                If SearchIndex > 0 Then
                    menuEntry29.Enabled = True
                Else
                    menuEntry29.Enabled = False
                End If
                ' menuEntry8 is offered only when there is text to act on.
                If editorBox.Text <> String.Empty Then
                    menuEntry8.Enabled = True
                Else
                    menuEntry8.Enabled = False
                End If
            Catch ex As Exception
                MessageBox.Show(ResourceStrings.GetString(-2071586603) & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End Try
        End If
    End Sub

    Private Sub menuEntry9_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuEntry9.Click
        ' Each of these fifteen handlers passes its own number, 1 to 15 in menu order, then
        ' closes; Modified is not reset here, so the close still goes through the check in
        ' HandleFormClosing.
        ComputeSignature(1)
        Me.Close()
    End Sub

    Private Sub menuEntry10_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuEntry10.Click
        ComputeSignature(2)
        Me.Close()
    End Sub

    Private Sub menuEntry11_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuEntry11.Click
        ComputeSignature(3)
        Me.Close()
    End Sub

    Private Sub menuEntry12_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuEntry12.Click
        ComputeSignature(4)
        Me.Close()
    End Sub

    Private Sub menuEntry13_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuEntry13.Click
        ComputeSignature(5)
        Me.Close()
    End Sub

    Private Sub menuEntry14_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuEntry14.Click
        ComputeSignature(6)
        Me.Close()
    End Sub

    Private Sub menuEntry15_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuEntry15.Click
        ComputeSignature(7)
        Me.Close()
    End Sub

    Private Sub menuEntry16_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuEntry16.Click
        ComputeSignature(8)
        Me.Close()
    End Sub

    Private Sub menuEntry17_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuEntry17.Click
        ComputeSignature(9)
        Me.Close()
    End Sub

    Private Sub menuEntry18_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuEntry18.Click
        ComputeSignature(10)
        Me.Close()
    End Sub

    Private Sub menuEntry19_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuEntry19.Click
        ComputeSignature(11)
        Me.Close()
    End Sub

    Private Sub menuEntry20_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuEntry20.Click
        ComputeSignature(12)
        Me.Close()
    End Sub

    Private Sub menuEntry21_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuEntry21.Click
        ComputeSignature(13)
        Me.Close()
    End Sub

    Private Sub menuEntry22_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuEntry22.Click
        ComputeSignature(14)
        Me.Close()
    End Sub

    Private Sub menuEntry23_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuEntry23.Click
        ComputeSignature(15)
        Me.Close()
    End Sub

    Private Sub OnAutoSaveTick(ByVal sender As Object, ByVal e As EventArgs) Handles timer.Tick
        ' Stopping the timer first keeps a second tick from firing while ComputeSignature is still
        ' running, for example while it shows a dialog.
        timer.Enabled = False
        ' An empty infoLabel skips the save. Otherwise it must hold a number here. Nothing in this
        ' handler catches a CInt failure, and the timer stays stopped if one happens.
        If infoLabel.Text <> String.Empty Then
            ComputeSignature(CInt(infoLabel.Text))
        End If
        ' The timer restarts only while auto-save is on, so a tick with the flag off ends the
        ' cycle.
        If AutoSaveEnabled = True Then
            timer.Enabled = True
        End If
    End Sub

    Private Sub SubmitSelection(ByVal sender As Object, ByVal e As EventArgs) Handles menuEntry24.Click
        ' Nothing is sent unless the user answers Yes.
        If MessageBox.Show(ResourceStrings.GetString(-2071499983), AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Try
                Dim codi As Integer
                Me.Cursor = Cursors.WaitCursor
                ' infoLabel picks which of fifteen resource query prefixes is used; a value
                ' outside 1 to 15 matches no case, codi stays 0 and the failure message below is
                ' shown. Text that is not a number throws and is reported by the Catch.
                Select Case CInt(infoLabel.Text)
                    Case 1
                        ' statusCaption is normalised before it joins the query: commas become
                        ' dots, then Val reads the leading number, so "12,5" becomes 12.5 and
                        ' "1.234,5" becomes "1.234.5", read as 1.234. Text with no leading digits
                        ' gives 0. The invariant culture keeps the dot as decimal separator in the
                        ' query text.
                        codi = DataAccess.DataAccess.ImportarValorScalar(ResourceStrings.GetString(-2071500159) & Val(statusCaption.Text.Replace(","c, "."c)).ToString(Globalization.CultureInfo.InvariantCulture) & String.Empty, QueryMode.Scalar, String.Empty)
                    Case 2
                        codi = DataAccess.DataAccess.ImportarValorScalar(ResourceStrings.GetString(-2071500116) & Val(statusCaption.Text.Replace(","c, "."c)).ToString(Globalization.CultureInfo.InvariantCulture) & String.Empty, QueryMode.Scalar, String.Empty)
                    Case 3
                        codi = DataAccess.DataAccess.ImportarValorScalar(ResourceStrings.GetString(-2071500073) & Val(statusCaption.Text.Replace(","c, "."c)).ToString(Globalization.CultureInfo.InvariantCulture) & String.Empty, QueryMode.Scalar, String.Empty)
                    Case 4
                        codi = DataAccess.DataAccess.ImportarValorScalar(ResourceStrings.GetString(-2071500046) & Val(statusCaption.Text.Replace(","c, "."c)).ToString(Globalization.CultureInfo.InvariantCulture) & String.Empty, QueryMode.Scalar, String.Empty)
                    Case 5
                        codi = DataAccess.DataAccess.ImportarValorScalar(ResourceStrings.GetString(-2071500259) & Val(statusCaption.Text.Replace(","c, "."c)).ToString(Globalization.CultureInfo.InvariantCulture) & String.Empty, QueryMode.Scalar, String.Empty)
                    Case 6
                        codi = DataAccess.DataAccess.ImportarValorScalar(ResourceStrings.GetString(-2071500232) & Val(statusCaption.Text.Replace(","c, "."c)).ToString(Globalization.CultureInfo.InvariantCulture) & String.Empty, QueryMode.Scalar, String.Empty)
                    Case 7
                        codi = DataAccess.DataAccess.ImportarValorScalar(ResourceStrings.GetString(-2071500189) & Val(statusCaption.Text.Replace(","c, "."c)).ToString(Globalization.CultureInfo.InvariantCulture) & String.Empty, QueryMode.Scalar, String.Empty)
                    Case 8
                        codi = DataAccess.DataAccess.ImportarValorScalar(ResourceStrings.GetString(-2071499378) & Val(statusCaption.Text.Replace(","c, "."c)).ToString(Globalization.CultureInfo.InvariantCulture) & String.Empty, QueryMode.Scalar, String.Empty)
                    Case 9
                        codi = DataAccess.DataAccess.ImportarValorScalar(ResourceStrings.GetString(-2071499351) & Val(statusCaption.Text.Replace(","c, "."c)).ToString(Globalization.CultureInfo.InvariantCulture) & String.Empty, QueryMode.Scalar, String.Empty)
                    Case 10
                        codi = DataAccess.DataAccess.ImportarValorScalar(ResourceStrings.GetString(-2071499308) & Val(statusCaption.Text.Replace(","c, "."c)).ToString(Globalization.CultureInfo.InvariantCulture) & String.Empty, QueryMode.Scalar, String.Empty)
                    Case 11
                        codi = DataAccess.DataAccess.ImportarValorScalar(ResourceStrings.GetString(-2071499266) & Val(statusCaption.Text.Replace(","c, "."c)).ToString(Globalization.CultureInfo.InvariantCulture) & String.Empty, QueryMode.Scalar, String.Empty)
                    Case 12
                        codi = DataAccess.DataAccess.ImportarValorScalar(ResourceStrings.GetString(-2071499496) & Val(statusCaption.Text.Replace(","c, "."c)).ToString(Globalization.CultureInfo.InvariantCulture) & String.Empty, QueryMode.Scalar, String.Empty)
                    Case 13
                        codi = DataAccess.DataAccess.ImportarValorScalar(ResourceStrings.GetString(-2071499454) & Val(statusCaption.Text.Replace(","c, "."c)).ToString(Globalization.CultureInfo.InvariantCulture) & String.Empty, QueryMode.Scalar, String.Empty)
                    Case 14
                        codi = DataAccess.DataAccess.ImportarValorScalar(ResourceStrings.GetString(-2071499412) & Val(statusCaption.Text.Replace(","c, "."c)).ToString(Globalization.CultureInfo.InvariantCulture) & String.Empty, QueryMode.Scalar, String.Empty)
                    Case 15
                        codi = DataAccess.DataAccess.ImportarValorScalar(ResourceStrings.GetString(-2071499626) & Val(statusCaption.Text.Replace(","c, "."c)).ToString(Globalization.CultureInfo.InvariantCulture) & String.Empty, QueryMode.Scalar, String.Empty)
                End Select
                ' A zero result is treated as failure and the form stays open so the user can
                ' retry.
                If codi = 0 Then
                    MessageBox.Show(ResourceStrings.GetString(-2071499600), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Else
                    If AppSettings.IsNotesViewOpen Then
                        ' Only when the other form shows the same number is its selection moved
                        ' away and back, because assigning the current SelectedIndex again does
                        ' not raise SelectedIndexChanged; the detour forces that form to reload
                        ' its view.
                        If My.Forms.frmAgendaObreren.ComboBox1.SelectedIndex = CInt(infoLabel.Text) Then
                            My.Forms.frmAgendaObreren.ComboBox1.SelectedIndex = 0
                            My.Forms.frmAgendaObreren.ComboBox1.SelectedIndex = CInt(infoLabel.Text)
                        End If
                    End If
                    ' The activity list is reloaded and the form closes only after a nonzero
                    ' result.
                    AppSettings.RecarregarActivitats()
                    Me.Close()
                End If
            Catch ex As Exception
                MessageBox.Show(ResourceStrings.GetString(-2071586603) & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Finally
                ' Runs on success, failure and after Close, so the wait cursor never stays set.
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub MarkModified(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        ' Ending a resize counts as a change, so closing afterwards asks for confirmation when the
        ' box has text.
        Modified = True
    End Sub

    Private Sub UpdateEditMenuAfterChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles editorBox.TextChanged
        ' Any text change marks the document as changed and refreshes Undo and Redo so the main
        ' menu matches editorBox between right-clicks.
        Modified = True
        If editorBox.CanUndo = False Then
            menuEntry1.Enabled = False
        Else
            menuEntry1.Enabled = True
        End If
        If editorBox.CanRedo = False Then
            menuEntry2.Enabled = False
        Else
            menuEntry2.Enabled = True
        End If
    End Sub

    Private Sub UpdateEditMenuAfterEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles editorBox.ModifiedChanged
        ' Same refresh as UpdateEditMenuAfterChange, for changes that alter editorBox's modified
        ' state without necessarily changing the text.
        Modified = True
        If editorBox.CanUndo = False Then
            menuEntry1.Enabled = False
        Else
            menuEntry1.Enabled = True
        End If
        If editorBox.CanRedo = False Then
            menuEntry2.Enabled = False
        Else
            menuEntry2.Enabled = True
        End If
    End Sub

    Private Sub DiscardAndClose(ByVal sender As Object, ByVal e As EventArgs) Handles menuEntry43.Click
        ' Clearing the flag before closing makes HandleFormClosing skip the confirmation, so
        ' unsaved changes are dropped without asking.
        Modified = False
        Me.Close()
    End Sub

    Private Sub CloseForm(ByVal sender As Object, ByVal e As EventArgs) Handles menuEntry44.Click
        ' Unlike DiscardAndClose this keeps Modified, so the close may be stopped by the
        ' confirmation question.
        Me.Close()
    End Sub

    Private Sub SaveWindowSize(ByVal sender As Object, ByVal e As EventArgs) Handles menuEntry26.Click
        If MessageBox.Show(ResourceStrings.GetString(-2071499568), AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' Writes under the same section and key IDs that LoadSettings reads for width and
            ' height, so the current size becomes the size at the next load.
            SaveSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071569546), ResourceStrings.GetString(-2071579578), CStr(Me.Width))
            SaveSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071569546), ResourceStrings.GetString(-2071579568), CStr(Me.Height))
        End If
    End Sub

    Private Sub UndoEdit(ByVal sender As Object, ByVal e As EventArgs) Handles menuEntry1.Click
        ' The CanUndo and CanRedo checks let these handlers run safely even if the menu state is
        ' stale.
        If editorBox.CanUndo = True Then
            editorBox.Undo()
        End If
    End Sub

    Private Sub RedoEdit(ByVal sender As Object, ByVal e As EventArgs) Handles menuEntry2.Click
        If editorBox.CanRedo = True Then
            editorBox.Redo()
        End If
    End Sub

    Private Sub CopySelection(ByVal sender As Object, ByVal e As EventArgs) Handles menuEntry4.Click
        editorBox.Copy()
    End Sub

    Private Sub CutSelection(ByVal sender As Object, ByVal e As EventArgs) Handles menuEntry5.Click
        editorBox.Cut()
    End Sub

    Private Sub PasteSelection(ByVal sender As Object, ByVal e As EventArgs) Handles menuEntry6.Click
        editorBox.Paste()
    End Sub

    Private Sub DeleteSelection(ByVal sender As Object, ByVal e As EventArgs) Handles menuEntry7.Click
        ' Clear removes the selected text only, not the whole document.
        editorBox.Clear()
    End Sub

    Private Sub ToggleTopMost(ByVal sender As Object, ByVal e As EventArgs) Handles menuEntry25.Click
        Try
            ' The check mark is the only record of the state: each click flips it and sets TopMost
            ' to match. Any exception is discarded with no message.
            If menuEntry25.CheckState = Windows.Forms.CheckState.Checked Then
                menuEntry25.CheckState = Windows.Forms.CheckState.Unchecked
                Me.TopMost = False
            Else
                menuEntry25.CheckState = Windows.Forms.CheckState.Checked
                Me.TopMost = True
            End If
        Catch
        End Try
    End Sub

    Private Sub ChooseFont(ByVal sender As Object, ByVal e As EventArgs) Handles menuEntry30.Click
        Try
            ' The dialog opens on the selection's current font; any exception is discarded,
            ' leaving the selection as it was.
            fontPicker.Font = editorBox.SelectionFont
            ' Only a Cancel result is ignored; any other result applies the chosen font to the
            ' selected text only.
            If fontPicker.ShowDialog <> System.Windows.Forms.DialogResult.Cancel Then
                editorBox.SelectionFont = fontPicker.Font
            End If
        Catch
        End Try
    End Sub

    Private Sub ChooseTextColor(ByVal sender As Object, ByVal e As EventArgs) Handles menuEntry31.Click
        Try
            ' Same pattern as ChooseFont, for the selection's text color instead of its font.
            colorPicker.Color = editorBox.SelectionColor
            If colorPicker.ShowDialog <> System.Windows.Forms.DialogResult.Cancel Then
                editorBox.SelectionColor = colorPicker.Color
            End If
        Catch
        End Try
    End Sub

    Private Sub EditCustomColors(ByVal sender As Object, ByVal e As EventArgs) Handles menuEntry32.Click
        Try
            Dim getColors As System.Int32()
            ' Sixteen slots, the number of custom color boxes a ColorDialog shows; each slot maps
            ' to its own stored key and all share one default.
            getColors = New Int32(15) {}
            ' The dialog opens on the current background, so OK without a new pick keeps that
            ' color.
            colorPicker.Color = editorBox.BackColor
            ' Every slot must convert with CInt; the first bad stored value throws before the
            ' dialog opens and the Catch shows the message.
            getColors(0) = CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071569546), ResourceStrings.GetString(-2071499736), ResourceStrings.GetString(-2071499717)))
            getColors(1) = CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071569546), ResourceStrings.GetString(-2071499700), ResourceStrings.GetString(-2071499717)))
            getColors(2) = CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071569546), ResourceStrings.GetString(-2071499681), ResourceStrings.GetString(-2071499717)))
            getColors(3) = CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071569546), ResourceStrings.GetString(-2071499678), ResourceStrings.GetString(-2071499717)))
            getColors(4) = CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071569546), ResourceStrings.GetString(-2071499659), ResourceStrings.GetString(-2071499717)))
            getColors(5) = CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071569546), ResourceStrings.GetString(-2071499656), ResourceStrings.GetString(-2071499717)))
            getColors(6) = CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071569546), ResourceStrings.GetString(-2071498869), ResourceStrings.GetString(-2071499717)))
            getColors(7) = CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071569546), ResourceStrings.GetString(-2071498850), ResourceStrings.GetString(-2071499717)))
            getColors(8) = CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071569546), ResourceStrings.GetString(-2071498847), ResourceStrings.GetString(-2071499717)))
            getColors(9) = CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071569546), ResourceStrings.GetString(-2071498828), ResourceStrings.GetString(-2071499717)))
            getColors(10) = CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071569546), ResourceStrings.GetString(-2071498809), ResourceStrings.GetString(-2071499717)))
            getColors(11) = CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071569546), ResourceStrings.GetString(-2071498807), ResourceStrings.GetString(-2071499717)))
            getColors(12) = CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071569546), ResourceStrings.GetString(-2071498789), ResourceStrings.GetString(-2071499717)))
            getColors(13) = CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071569546), ResourceStrings.GetString(-2071498771), ResourceStrings.GetString(-2071499717)))
            getColors(14) = CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071569546), ResourceStrings.GetString(-2071498753), ResourceStrings.GetString(-2071499717)))
            getColors(15) = CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071569546), ResourceStrings.GetString(-2071499007), ResourceStrings.GetString(-2071499717)))
            colorPicker.CustomColors = getColors
            If colorPicker.ShowDialog <> System.Windows.Forms.DialogResult.Cancel Then
                ' Values are read back from the dialog only after a non-Cancel result and written
                ' to the same key each was read from, index by index, so slot positions survive
                ' between sessions.
                getColors = colorPicker.CustomColors
                SaveSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071569546), ResourceStrings.GetString(-2071499736), CStr(getColors(0)))
                SaveSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071569546), ResourceStrings.GetString(-2071499700), CStr(getColors(1)))
                SaveSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071569546), ResourceStrings.GetString(-2071499681), CStr(getColors(2)))
                SaveSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071569546), ResourceStrings.GetString(-2071499678), CStr(getColors(3)))
                SaveSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071569546), ResourceStrings.GetString(-2071499659), CStr(getColors(4)))
                SaveSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071569546), ResourceStrings.GetString(-2071499656), CStr(getColors(5)))
                SaveSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071569546), ResourceStrings.GetString(-2071498869), CStr(getColors(6)))
                SaveSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071569546), ResourceStrings.GetString(-2071498850), CStr(getColors(7)))
                SaveSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071569546), ResourceStrings.GetString(-2071498847), CStr(getColors(8)))
                SaveSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071569546), ResourceStrings.GetString(-2071498828), CStr(getColors(9)))
                SaveSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071569546), ResourceStrings.GetString(-2071498809), CStr(getColors(10)))
                SaveSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071569546), ResourceStrings.GetString(-2071498807), CStr(getColors(11)))
                SaveSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071569546), ResourceStrings.GetString(-2071498789), CStr(getColors(12)))
                SaveSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071569546), ResourceStrings.GetString(-2071498771), CStr(getColors(13)))
                SaveSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071569546), ResourceStrings.GetString(-2071498753), CStr(getColors(14)))
                SaveSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071569546), ResourceStrings.GetString(-2071499007), CStr(getColors(15)))
                ' The chosen color is applied to editor and form together but is not written to
                ' the background key LoadSettings reads, so it lasts only for this session.
                editorBox.BackColor = colorPicker.Color
                Me.BackColor = colorPicker.Color
            End If
        Catch ex As Exception
            ' This handler's error message uses a resource string as caption, not
            ' AppSettings.ErrorCaption as the others do.
            MessageBox.Show(ex.Message, ResourceStrings.GetString(-2071585107))
        End Try
    End Sub

    Private Sub RemoveBullets(ByVal sender As Object, ByVal e As EventArgs) Handles menuEntry34.Click
        editorBox.SelectionBullet = False
    End Sub

    Private Sub AddBullets(ByVal sender As Object, ByVal e As EventArgs) Handles menuEntry35.Click
        editorBox.SelectionBullet = True
    End Sub

    Private Sub IndentIn(ByVal sender As Object, ByVal e As EventArgs) Handles menuEntry36.Click
        ' SelectionIndent takes an absolute value, so repeated clicks keep the indent at 30 rather
        ' than adding to it.
        editorBox.SelectionIndent = 30
    End Sub

    Private Sub IndentOut(ByVal sender As Object, ByVal e As EventArgs) Handles menuEntry37.Click
        ' Also absolute: the selected paragraphs get an indent of -30 however often this runs.
        editorBox.SelectionIndent = -30
    End Sub

    Private Sub AlignLeft(ByVal sender As Object, ByVal e As EventArgs) Handles menuEntry39.Click
        ' The three alignment handlers act on the paragraphs of the current selection only.
        editorBox.SelectionAlignment = HorizontalAlignment.Left
    End Sub

    Private Sub AlignCenter(ByVal sender As Object, ByVal e As EventArgs) Handles menuEntry40.Click
        editorBox.SelectionAlignment = HorizontalAlignment.Center
    End Sub

    Private Sub AlignRight(ByVal sender As Object, ByVal e As EventArgs) Handles menuEntry41.Click
        editorBox.SelectionAlignment = HorizontalAlignment.Right
    End Sub

    Private Sub FindInDocument(ByVal sender As Object, ByVal e As EventArgs) Handles menuEntry28.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' InputBox returns an empty string on Cancel, so the length test below treats Cancel
            ' and an empty entry alike and leaves SearchIndex unchanged.
            SearchText = InputBox(ResourceStrings.GetString(-2071498989), ResourceStrings.GetString(-2071498938))
            If SearchText.Length > 0 Then
                Dim indexf As Integer
                ' IndexOf always searches from the start, case-sensitively and with the current
                ' culture, so repeated searches find the same first match.
                indexf = editorBox.Text.IndexOf(SearchText)
                If indexf >= 0 Then
                    editorBox.SelectionStart = indexf
                    editorBox.SelectionLength = SearchText.Length
                    ' Storing the position plus one keeps a match at 0 distinct from the not-found
                    ' value: "abc" found at 12 selects characters 12 to 14 and sets SearchIndex to
                    ' 13.
                    SearchIndex = indexf + 1
                Else
                    MessageBox.Show(ResourceStrings.GetString(-2071573946), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    ' A failed search resets SearchIndex to 0, which disables menuEntry29 on the
                    ' next right-click.
                    SearchIndex = 0
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        Finally
            ' Restored in Finally so the cursor returns to normal even after an error or a
            ' cancelled prompt.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
