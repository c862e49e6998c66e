' Sets up the booking form when it loads and keeps its fields consistent while the user edits.
' Loading restores colour, size and fonts from stored user settings. It fills a visible contact
' list and two hidden lists kept at the same indexes, one for contact IDs and one for departments,
' and builds a two-row header on the booking grid. Handlers on the date, time and option controls
' keep end values no earlier than start values, disable the period options when the start and end
' dates differ, and swap icons to match selections. Most edits set IsDirty, which the load resets
' to False once its own setup is done, and Ctrl+Enter in the date and time fields asks before
' calling SaveRecord.
Imports System.Data.OleDb, C1.Win.C1FlexGrid

Partial Public NotInheritable Class BookingForm
    Inherits System.Windows.Forms.Form

#Region "Private Sub Events"

    ''' <summary>
    ''' Runs once on Load. Settings come first, then the contact lists, then the grid header. Any
    ''' exception stops the remaining steps, shows a message and still restores the cursor in
    ''' Finally.
    ''' </summary>
    Private Sub LoadForm(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim sqlCmd As New OleDbCommand
        Dim SqlReader As OleDbDataReader
        Dim strItem As String

        '*** Inicialización del Tamaño y la Ubicación del Separador del Calendario ***
        Me.StyleComboBox1.SelectedIndex = 0
        ' Setting these indexes raises their SelectedIndexChanged handlers, which set IsDirty, so
        ' the flag is reset to False further down once the setup is finished.
        Me.StyleComboBox3.SelectedIndex = 0

        NoticePanel.Size = TextEditor.Size

        ' Centres the label inside the panel by subtracting half widths. For example, a panel 300
        ' wide and a label 80 wide give Left = 150 - 40 = 110.
        NoticeLabel.Left = (Int(NoticePanel.Width / 2)) - (Int(NoticeLabel.Width / 2))
        NoticeLabel.Top = (Int(NoticePanel.Height / 2)) - (Int(NoticeLabel.Height / 2))

        ' A missing setting keeps the designer's colour, size and font.
        TextEditor.BackColor = Color.FromArgb(CInt(GetSetting(My.Application.Info.ProductName, "Settings", "BackColor", TextEditor.BackColor.ToArgb)))

        ' GetSetting returns the stored string or the given default, so the first run keeps the
        ' designer size.
        Me.Width = CInt(GetSetting(My.Application.Info.ProductName, "Settings", "Width", Width))
        Me.Height = CInt(GetSetting(My.Application.Info.ProductName, "Settings", "Height", Height))

        Dim fontGrid As New Font("Trebuchet MS", CSng(GetSetting(My.Application.Info.ProductName, "Settings", "FontGrid", TextEditor.Font.Size)))
        TextEditor.Font = fontGrid

        ' CInt rounds the stored value before comparing. A stored "11" differs from 9 and applies
        ' 11-point fonts below, while "9.4" rounds to 9 and leaves every font unchanged.
        If CInt(GetSetting(My.Application.Info.ProductName, "Settings", "Font", "9")) <> 9 Then

            ' Entry controls get Trebuchet MS and labels or group boxes get Tahoma, both at the
            ' stored size. StartLabel is assigned both fonts, and the later Trebuchet assignment
            ' is the one that stays.
            Dim ft As New Font("Trebuchet MS", CSng(GetSetting(My.Application.Info.ProductName, "Settings", "Font", "")))
            Dim fb As New Font("Tahoma", CSng(GetSetting(My.Application.Info.ProductName, "Settings", "Font", "")))

            StartDateEdit.Font = ft
            EndDateEdit.Font = ft
            StartTimeEdit.Font = ft
            EndTimeEdit.Font = ft
            StyleComboBox1.Font = ft
            StyleComboBox2.Font = ft
            StyleComboBox3.Font = ft
            StyleCheckBox2.Font = ft
            StyleCheckBox1.Font = ft

            lbTitle.Font = fb
            SelectionLabel1.Font = fb
            StartLabel.Font = fb
            EndLabel.Font = fb
            StyleGroupBox2.Font = fb
            PeriodGroupBox.Font = fb
            SummaryGroupBox.Font = fb
            ViewGroupBox.Font = fb

            SubjectBox.Font = ft
            NotesTextbox.Font = ft
            SelectionLabel2.Font = ft
            StartLabel.Font = ft
            NoticeLabel.Font = ft
            StyleGroupBox1.Font = ft
            NoticeLabel.Font = ft
        End If

        ' Only a stored Mode equal to the compared text selects item 0. Any other value, including
        ' the default when nothing is stored, selects item 1.
        If GetSetting(My.Application.Info.ProductName, "Settings", "Mode", "True") = "Clio" Then
            StyleComboBox2.SelectedIndex = 0
        Else
            StyleComboBox2.SelectedIndex = 1
        End If

        ' The default differs from "True", so a missing setting leaves the box unchecked.
        If GetSetting(My.Application.Info.ProductName, "Settings", "Rule_Meeting", "Clio") = "True" Then
            StyleCheckBox1.Checked = True
        End If

        Try

            Me.Cursor = Cursors.WaitCursor

            ' The database path is built from two values held elsewhere in the program, the first
            ' database location and a place name kept on AuthorizationForm.
            Dim strCon As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & AppSettings.FirstDatabase & AuthorizationForm.gs_BD_Lugar1 & ";Jet OLEDB:Database Password=YOUR_PASSWORD;"
            Dim sqlCon As New OleDbConnection(strCon)
            sqlCon.Open()

            sqlCmd.Connection = sqlCon

            ' Index 0 of all three lists is a blank placeholder. It keeps entry i of the visible
            ' list paired with the ID and department at the same index in the hidden lists, which
            ' SyncComboSelection relies on.
            SelectionComboBox1.Items.Add(String.Empty)
            HiddenComboBox1.Items.Add(0)
            HiddenComboBox2.Items.Add("Todos")

            If GetSetting(My.Application.Info.ProductName, "Settings", "Contact_Department", "True") = "True" Then

                sqlCmd.CommandText = "SELECT * FROM [CONTACTS] ORDER BY Department, ID ASC"
                SqlReader = sqlCmd.ExecuteReader()

                If SqlReader.HasRows Then
                    While SqlReader.Read()

                        If SqlReader("Department").ToString = "Todos" Then

                            strItem = SqlReader("Contact").ToString & " " & SqlReader("Last_Name").ToString
                            strItem = strItem.Trim
                            ' Remove(50) keeps only the first 50 characters, so a 62-character
                            ' name is cut to 50 before it is listed.
                            If strItem.Length > 50 Then
                                strItem = strItem.Remove(50)
                            End If

                            SelectionComboBox1.Items.Add(strItem)
                            HiddenComboBox1.Items.Add(SqlReader("ID").ToString)
                            HiddenComboBox2.Items.Add(SqlReader("Department").ToString)

                        Else

                            strItem = SqlReader("Contact").ToString
                            strItem = strItem.Trim
                            If strItem.Length > 50 Then
                                strItem = strItem.Trim.Remove(50)
                            End If

                            SelectionComboBox1.Items.Add(strItem)
                            HiddenComboBox1.Items.Add(SqlReader("ID").ToString)
                            HiddenComboBox2.Items.Add(SqlReader("Department").ToString)

                        End If

                    End While
                End If

            Else

                sqlCmd.CommandText = "SELECT * FROM [CONTACTS] ORDER BY Last_Name, Contact ASC"
                SqlReader = sqlCmd.ExecuteReader()

                If SqlReader.HasRows Then
                    While SqlReader.Read()

                        If SqlReader("Department").ToString = "Todos" Then

                            strItem = SqlReader("Last_Name").ToString & " " & SqlReader("Contact").ToString
                            strItem = strItem.Trim
                            If strItem.Length > 50 Then
                                strItem = strItem.Remove(50)
                            End If

                            SelectionComboBox1.Items.Add(strItem)
                            HiddenComboBox1.Items.Add(SqlReader("ID").ToString)
                            HiddenComboBox2.Items.Add(SqlReader("Department").ToString)

                        Else

                            strItem = SqlReader("Contact").ToString
                            strItem = strItem.Trim
                            If strItem.Length > 50 Then
                                strItem = strItem.Remove(50)
                            End If

                            SelectionComboBox1.Items.Add(strItem)
                            HiddenComboBox1.Items.Add(SqlReader("ID").ToString)
                            HiddenComboBox2.Items.Add(SqlReader("Department").ToString)

                        End If

                    End While
                End If

            End If

            ' Clears the dirty flag raised by the index changes above, so a freshly opened form
            ' counts as unchanged.
            IsDirty = False

            ' The reader is closed before its connection. Reaching this line needs one of the two
            ' branches above to have opened it.
            SqlReader.Close()
            sqlCon.Close()

            Dim grid As C1FlexGrid = Me.BookingGrid

            Dim csGrid As C1.Win.C1FlexGrid.CellStyle
            ' Adds a shared centred style used by every header cell set below.
            csGrid = grid.Styles.Add("GroupHeader")
            csGrid.TextAlign = TextAlignEnum.CenterCenter
            grid.SetCellStyle(0, 0, csGrid)
            grid.SetCellStyle(0, 1, csGrid)

            grid.Rows(0).AllowMerging = True

            ' Row 0 groups columns in pairs: 2–3, 4–5, 6–7 and 8–9 (the last titled "Total").
            ' Assigning Data to a range writes the value into each of its cells, so the equal
            ' neighbours can merge into one heading.
            Dim rg As CellRange = grid.GetCellRange(0, 2, 0, 3)
            rg.Data = "Maria"
            rg.Style = csGrid

            rg = grid.GetCellRange(0, 4, 0, 5)
            rg.Data = "Orlando"
            rg.Style = csGrid

            rg = grid.GetCellRange(0, 6, 0, 7)
            rg.Data = "Claudia"
            rg.Style = csGrid

            rg = grid.GetCellRange(0, 8, 0, 9)
            rg.Data = "Total"
            rg.Style = csGrid

            ' Row 1 holds the start and end subheading under each pair of columns from row 0.
            grid.Item(1, 2) = "Inicio"
            grid.Item(1, 3) = "Fin"
            grid.Item(1, 4) = "Inicio"
            grid.Item(1, 5) = "Fin"
            grid.Item(1, 6) = "Inicio"
            grid.Item(1, 7) = "Fin"
            grid.Item(1, 8) = "Inicio"
            grid.Item(1, 9) = "Fin"

            ' Columns 0 and 1 merge vertically, and the ranges below write the same title into
            ' rows 0 and 1 so each spans both header rows.
            grid.Cols(0).AllowMerging = True
            grid.Cols(1).AllowMerging = True

            rg = grid.GetCellRange(0, 0, 1, 0)
            rg.Data = "Contact"

            rg = grid.GetCellRange(0, 1, 1, 1)
            rg.Data = "Presupuesto"

        Catch ex As Exception
            MessageBox.Show("Se produjo el siguiente error:" + vbCrLf + ex.Message + String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub
#End Region

    ''' <summary>
    ''' Owner-draw handler that paints each item's text in black over the standard background. Index
    ''' -1 means there is no item to draw, so only the background is painted. Errors during painting
    ''' are ignored so drawing goes on.
    ''' </summary>
    Private Sub DrawFirstComboItem(ByVal sender As Object,
                ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles StyleComboBox3.DrawItem
        Try

            e.DrawBackground()

            If e.Index <> -1 Then
                e.Graphics.DrawString(StyleComboBox3.Items(e.Index).ToString(),
                                      StyleComboBox3.Font,
                                      Brushes.Black,
                                      New Rectangle(e.Bounds.X,
                                                    e.Bounds.Y,
                                                    e.Bounds.Width,
                                                    e.Bounds.Height))
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same drawing as DrawFirstComboItem, but for StyleComboBox1 with its own font.
    ''' </summary>
    Private Sub DrawSecondComboItem(ByVal sender As Object,
               ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles StyleComboBox1.DrawItem
        Try

            e.DrawBackground()

            If e.Index <> -1 Then
                e.Graphics.DrawString(StyleComboBox1.Items(e.Index).ToString(),
                                      StyleComboBox1.Font,
                                      Brushes.Black,
                                      New Rectangle(e.Bounds.X,
                                                    e.Bounds.Y,
                                                    e.Bounds.Width,
                                                    e.Bounds.Height))
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same drawing as DrawFirstComboItem, but for StyleComboBox2 with its own font.
    ''' </summary>
    Private Sub DrawThirdComboItem(ByVal sender As Object,
               ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles StyleComboBox2.DrawItem
        Try

            e.DrawBackground()

            If e.Index <> -1 Then
                e.Graphics.DrawString(StyleComboBox2.Items(e.Index).ToString(),
                                      StyleComboBox2.Font,
                                      Brushes.Black,
                                      New Rectangle(e.Bounds.X,
                                                    e.Bounds.Y,
                                                    e.Bounds.Width,
                                                    e.Bounds.Height))
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' An emptied start time, or end and start date texts that differ, put StyleComboBox2 back on
    ''' item 0. This raises ApplyOptions, which updates the icon and the dirty flag.
    ''' </summary>
    Private Sub ResetSecondSelection(ByVal sender As Object, ByVal e As System.EventArgs) Handles StartTimeEdit.ValueChanged

        If StartTimeEdit.Text = String.Empty Then
            StyleComboBox2.SelectedIndex = 0
        End If

        If EndDateEdit.Text <> String.Empty Then
            If EndDateEdit.Text <> StartDateEdit.Text Then
                StyleComboBox2.SelectedIndex = 0
            End If
        End If

    End Sub

    ''' <summary>
    ''' Validates the new choice and updates the icon for it. The check only runs when
    ''' StyleComboBox3 is past item 0 and StyleComboBox2 is past item 6, because AndAlso skips
    ''' ScheduleHelpers.IsPeriodExceeded otherwise.
    ''' </summary>
    Private Sub ApplyOptions(ByVal sender As Object, ByVal e As System.EventArgs) Handles StyleComboBox2.SelectedIndexChanged

        Try

            Me.Cursor = Cursors.WaitCursor

            If StyleComboBox3.SelectedIndex > 0 AndAlso StyleComboBox2.SelectedIndex > 6 AndAlso ScheduleHelpers.IsPeriodExceeded(StyleComboBox3.SelectedIndex, StyleComboBox2.SelectedIndex) Then
                MsgBox("¡La hora no es Valida! Debe ser igual o superior a la Hora de Finalización" & vbCrLf, MsgBoxStyle.Information)
                ' Resetting to item 0 raises this handler again, which passes the check and shows
                ' image 1. Exit Sub then stops the outer call from overwriting that.
                StyleComboBox2.SelectedIndex = 0
                StyleComboBox2.Focus()
                Exit Sub
            End If

            ' Item 0 pairs with image 1 and any other item with image 0, the same pairing
            ' ToggleSelection uses.
            If StyleComboBox2.SelectedIndex = 0 Then
                StylePictureBox2.Image = IconImageList.Images(1)
            Else
                StylePictureBox2.Image = IconImageList.Images(0)
            End If

            IsDirty = True

        Catch ex As Exception
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Clicking the icon flips StyleComboBox2 between items 0 and 1, and any item past 1 goes back
    ''' to 0. The index change raises ApplyOptions, which sets the same image again and marks the
    ''' form dirty.
    ''' </summary>
    Private Sub ToggleSelection(ByVal sender As Object, ByVal e As System.EventArgs) Handles StylePictureBox2.Click

        If StyleComboBox2.SelectedIndex = 0 Then
            StylePictureBox2.Image = IconImageList.Images(0)
            StyleComboBox2.SelectedIndex = 1
        Else
            StylePictureBox2.Image = IconImageList.Images(1)
            StyleComboBox2.SelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' The dialog opens on the editor's current colour, so only a different pick changes the colour
    ''' and marks the form dirty.
    ''' </summary>
    Private Sub PickBackColor(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolButton7.Click

        With ColorPicker

            .Color = TextEditor.BackColor
            .ShowDialog()

            If .Color <> TextEditor.BackColor Then
                TextEditor.BackColor = .Color
                IsDirty = True
            End If
        End With

    End Sub

    Private Sub UpdateImageFromIndex(ByVal sender As Object, ByVal e As System.EventArgs) Handles StyleComboBox1.SelectedIndexChanged
        ' Images 0 and 1 are the two duration icons, so StyleComboBox1 item n uses image n + 2. For example,
        ' index 3 shows image 5.
        StylePictureBox1.Image = IconImageList.Images(StyleComboBox1.SelectedIndex + 2)
        IsDirty = True
    End Sub

    ''' <summary>
    ''' Moves both hidden lists to the same index so the chosen contact's ID and department can be
    ''' read from them. Setting HiddenComboBox1 raises SyncComboSelectionBack, which sets back the
    ''' index this list already has.
    ''' </summary>
    Private Sub SyncComboSelection(ByVal sender As Object, ByVal e As System.EventArgs) Handles SelectionComboBox1.SelectedIndexChanged

        HiddenComboBox1.SelectedIndex = SelectionComboBox1.SelectedIndex
        HiddenComboBox2.SelectedIndex = SelectionComboBox1.SelectedIndex

        ' The blank placeholder at index 0 leaves ToolButton13 disabled, so it works only with a
        ' real contact.
        If SelectionComboBox1.Text <> String.Empty Then
            ToolButton13.Enabled = True
        Else
            ToolButton13.Enabled = False
        End If

        IsDirty = True

    End Sub

#Region "Key Press"

    ''' <summary>
    ''' Ctrl+Enter asks whether to save and passes the key event to SaveRecord. A plain Enter sends
    ''' Tab, which moves focus to the next control like a form field.
    ''' </summary>
    Private Sub HandleEnterKey(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles StartDateEdit.KeyDown

        If e.KeyCode = Keys.Enter AndAlso e.Control Then

            If MessageBox.Show("¿Desea guardar la cita?", AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) =
                Windows.Forms.DialogResult.Yes Then
                SaveRecord(sender, e)
            End If

            Exit Sub

        ElseIf e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If

    End Sub

    ''' <summary>
    ''' Compares the start and end dates as text. When both are filled in and differ, both option
    ''' lists are forced to item 0 and locked. Matching or empty dates unlock them again.
    ''' </summary>
    Private Sub UpdateDependentControls(ByVal sender As Object, ByVal e As System.EventArgs) Handles StartDateEdit.TextChanged

        If StartDateEdit.Text <> String.Empty And EndDateEdit.Text <> String.Empty Then

            If EndDateEdit.Text <> StartDateEdit.Text Then
                StyleComboBox3.SelectedIndex = 0
                StyleComboBox3.Enabled = False
                StyleComboBox2.SelectedIndex = 0
                StyleComboBox2.Enabled = False
            Else
                StyleComboBox3.Enabled = True
                StyleComboBox2.Enabled = True
            End If
        Else
            StyleComboBox3.Enabled = True
            StyleComboBox2.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Same keys as HandleEnterKey, for the end date field.
    ''' </summary>
    Private Sub HandleEnterKeyAlt(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles EndDateEdit.KeyDown

        If e.KeyCode = Keys.Enter AndAlso e.Control Then

            If MessageBox.Show("¿Desea guardar la cita?", AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) =
                Windows.Forms.DialogResult.Yes Then

                SaveRecord(sender, e)
            End If

            Exit Sub

        ElseIf e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If

    End Sub

    ''' <summary>
    ''' Same rule as UpdateDependentControls, run when the end date changes, so editing either date
    ''' keeps the options in step.
    ''' </summary>
    Private Sub UpdateDependentControlsAlt(sender As Object, e As EventArgs) Handles EndDateEdit.TextChanged

        If StartDateEdit.Text <> String.Empty And EndDateEdit.Text <> String.Empty Then

            If EndDateEdit.Text <> StartDateEdit.Text Then
                StyleComboBox3.SelectedIndex = 0
                StyleComboBox3.Enabled = False
                StyleComboBox2.SelectedIndex = 0
                StyleComboBox2.Enabled = False

            Else
                StyleComboBox3.Enabled = True
                StyleComboBox2.Enabled = True
            End If
        Else
            StyleComboBox3.Enabled = True
            StyleComboBox2.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Reverse of SyncComboSelection: a change in the hidden ID list moves the visible list and the
    ''' department list to the same index.
    ''' </summary>
    Private Sub SyncComboSelectionBack(ByVal sender As Object, ByVal e As System.EventArgs) Handles HiddenComboBox1.SelectedIndexChanged

        SelectionComboBox1.SelectedIndex = HiddenComboBox1.SelectedIndex

        HiddenComboBox2.SelectedIndex = HiddenComboBox1.SelectedIndex

    End Sub

    ''' <summary>
    ''' Needs a code in txtCode before it opens the lookup dialog. The code and the "Settings"
    ''' origin are set on the default LookupForm instance before it is shown.
    ''' </summary>
    Private Sub ShowLookupDialog(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolButton8.Click

        If txtCode.Text = String.Empty Then
            MessageBox.Show("Debe introducir un código.", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Try
                Me.Cursor = Cursors.WaitCursor

                My.Forms.LookupForm().txtCode.Text = txtCode.Text
                My.Forms.LookupForm().Origin = "Settings"

                If My.Forms.LookupForm().ShowDialog() = Windows.Forms.DialogResult.OK Then

                    ' CLng turns the code into a number, so " 42" is sent as 42. Text that is not
                    ' a number throws and reaches the catch message.
                    Dim reader As OleDbDataReader = DataAccess.DataAccess.GetReader("SELECT * FROM [CONTACTS] WHERE Client_ID = " & CStr(CLng(txtCode.Text)) & " ORDER BY Contact ASC", QueryMode.Lookup)

                    ' When contacts match, the visible list and the ID list are rebuilt with a
                    ' blank first entry and hold contact names and codes. Without rows both lists
                    ' stay as they were.
                    If reader.HasRows Then
                        SelectionComboBox1.Items.Clear()
                        HiddenComboBox1.Items.Clear()
                        SelectionComboBox1.Items.Add(String.Empty)
                        HiddenComboBox1.Items.Add(String.Empty)

                        While reader.Read()
                            SelectionComboBox1.Items.Add(reader("Contact"))
                            HiddenComboBox1.Items.Add(reader("Code"))
                        End While

                        If Not reader.IsClosed Then
                            reader.Close()
                        End If

                        DataAccess.DataAccess.CloseConnection(QueryMode.Lookup)
                    End If

                End If

            Catch ex As Exception
                MessageBox.Show("Error al buscar los contactos:" + vbCrLf + ex.Message + String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                Me.Cursor = Cursors.Default
            End Try
        End If

    End Sub

    Private Sub CloseForm(sender As Object, e As EventArgs) Handles ToolButton2.Click, EditorMenuItem11.Click

        Me.Close()

    End Sub

#End Region

    ''' <summary>
    ''' Moves the end date up to the start date when the start is later. For example, a start one
    ''' day after the end sets the end equal to the start.
    ''' </summary>
    Private Sub ClampEndDate(ByVal sender As Object, ByVal e As System.EventArgs) Handles StartDateEdit.ValueChanged

        ' An emptied start date has nothing to compare (CDate of an empty text would throw).
        If EndDateEdit.Text <> String.Empty AndAlso StartDateEdit.Text <> String.Empty Then
            If CDate(StartDateEdit.Text) > CDate(EndDateEdit.Text) Then
                EndDateEdit.Text = StartDateEdit.Text
            End If
        End If

        IsDirty = True

    End Sub

    Private Sub MarkChanged(sender As Object, e As EventArgs) Handles SubjectBox.TextChanged
        IsDirty = True
    End Sub

    ''' <summary>
    ''' Shared by both time fields. Ctrl+Enter and Enter act as in the date fields, and Delete
    ''' clears both times together so a start is never left without its end.
    ''' </summary>
    Private Sub HandleKeyDownWithDelete(sender As Object, e As KeyEventArgs) Handles StartTimeEdit.KeyDown, EndTimeEdit.KeyDown

        If e.KeyCode = Keys.Enter AndAlso e.Control Then

            If MessageBox.Show("¿Desea guardar la cita?", AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) =
Windows.Forms.DialogResult.Yes Then

                Me.SaveRecord(sender, e)
            End If

            Exit Sub

        ElseIf e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        ElseIf e.KeyCode = Keys.Delete Then
            EndTimeEdit.Clear()
            StartTimeEdit.Clear()
        End If
    End Sub

    ''' <summary>
    ''' The same clamp for times: a start of 14:30 with an end of 13:00 sets the end to 14:30. Both
    ''' fields must hold text, because CDate cannot read an empty one.
    ''' </summary>
    Private Sub ClampStartDate(ByVal sender As Object, ByVal e As System.EventArgs) Handles StartTimeEdit.ValueChanged

        If EndTimeEdit.Text <> String.Empty AndAlso StartTimeEdit.Text <> String.Empty Then
            If CDate(StartTimeEdit.Text) > CDate(EndTimeEdit.Text) Then
                EndTimeEdit.Text = StartTimeEdit.Text
            End If
        End If

        IsDirty = True

    End Sub

End Class
