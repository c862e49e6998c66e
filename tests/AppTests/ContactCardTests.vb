' The contact card (MainForm3) opened as the main window's "Nuevo contacto" item opens it, over the
' databases the gate leaves, and its jobs reached through the card's own controls: the change marks
' and the close, the save into the protocol register, the photo, the phone book grid, the documents,
' the private notes' password and the printing of the notes.

Public Class ContactCardTests
    Implements IDisposable

    Private ReadOnly _card As MainForm3

    ' MainForm's "Nuevo contacto" item: New MainForm3 and Show. Its Load stops at the font size whose
    ' default is hidden, with the message of its own Try, answered here.
    Public Sub New()
        RunGate()
        _card = New MainForm3
        Using New BoxAnswerer(DialogResult.OK)
            _card.Show()
            Application.DoEvents()
        End Using
    End Sub

    ' Each test leaves no window open and no change mark behind.
    Public Sub Dispose() Implements IDisposable.Dispose
        CloseOpenForms(DialogResult.Yes)
        AppSettings.IsContactCardChanged = False
    End Sub

    <Fact>
    Public Sub EditsMarkTheCardChangedAndClosingAsksFirst()
        ' The Load would clear the mark last, had the hidden font size not stopped it first.
        AppSettings.IsContactCardChanged = False
        _card.GradeBox.Text = "Rossi"
        Assert.True(AppSettings.IsContactCardChanged)
        AppSettings.IsContactCardChanged = False
        _card.SecondDetailBox1.Text = "Bianchi"
        Dim boxes As List(Of String) = Answering(DialogResult.No, Sub() _card.ToolStripButtonTwo.PerformClick())
        Assert.Equal({"Documento non salvato. Chiudere senza salvare?"}, boxes.ToArray())
        Assert.False(_card.IsDisposed)
        Answering(DialogResult.Yes, Sub() _card.ToolStripButtonTwo.PerformClick())
        Assert.True(_card.IsDisposed)
    End Sub

    <Fact>
    Public Sub SaveWritesTheOutgoingRecordIntoEntrate()
        ' A record of the register, numbered as LoadRecord would show it (its own query is hidden).
        Dim number As Long = CLng(DataAccess.DataAccess.GetScalar("SELECT COALESCE(MAX(Progressivo), 0) + 1 FROM Entrate", QueryMode.Protocol))
        DataAccess.DataAccess.ExecuteCommand("INSERT INTO Entrate (Progressivo) VALUES (" & number & ")", QueryMode.Protocol, Nothing)
        _card.LabelNine.Text = CStr(number)
        ' No contacts view is open, whose list the save would reload (an earlier test may leave its flag).
        AppSettings.IsContactsListOpen = False
        _card.cmbDestinataUscita.Text = "Comune di Roma"
        _card.txtAnnotazioneUscita.Text = "Richiesta certificato"
        _card.TextBoxSeven.Text = "15/12/2026"
        _card.cmbclassificazioneUscita.Text = "P-17"
        Dim boxes As List(Of String) = Answering(DialogResult.OK, Sub() _card.SplitButton.PerformButtonClick())
        Assert.Equal({"Documento salvato con successo e chiuso."}, boxes.ToArray())
        Assert.False(AppSettings.IsContactCardChanged)
        Using reader = DataAccess.DataAccess.OpenReader("SELECT Oggetto, Oggetto_Uscita, Data_Invio, Protocollo_Uscita FROM Entrate WHERE Progressivo = " & number, QueryMode.Protocol)
            Assert.True(reader.Read())
            Assert.Equal({"Comune di Roma", "Richiesta certificato", "15/12/2026", "P-17"}, {CStr(reader(0)), CStr(reader(1)), CStr(reader(2)), CStr(reader(3))})
        End Using
    End Sub

    <Fact>
    Public Sub SaveOfACardWithoutARegisterRecordIsRefused()
        ' The card's number is the designer's placeholder: the save stops before its SQL.
        Dim boxes As List(Of String) = Answering(DialogResult.OK, Sub() _card.SplitButton.PerformButtonClick())
        Assert.Single(boxes)
        Assert.StartsWith("Rilevato Errore: ", boxes(0))
    End Sub

    <Fact>
    Public Sub PhotoChoiceEndsInTheMessageOfItsHiddenFilter()
        ' The file dialog's filter is among the hidden strings: setting it fails, and the program's
        ' own message of that failure ends the job before the dialog opens.
        Dim expected As String = Nothing
        Try
            Using dialog As New OpenFileDialog
                dialog.Filter = ResourceStrings.cxg(-2071567685)
            End Using
        Catch ex As ArgumentException
            expected = ex.Message
        End Try
        Dim boxes As List(Of String) = Answering(DialogResult.OK, Sub() Raise(_card.ImagePictureBox, "OnClick", EventArgs.Empty))
        Assert.Equal({expected}, boxes.ToArray())
        Assert.Null(_card.ImagePictureBox.Image)
    End Sub

    <Fact>
    Public Sub PhoneBookGridAddsARowAndSavesIt()
        _card.TabControl1.SelectedTab = _card.TabPage4
        Dim grid As C1.Win.C1FlexGrid.C1FlexGrid = _card.C1FlexGrid1
        _card.BtnAnadir.PerformClick()
        Application.DoEvents()
        Assert.Equal(2, grid.Rows.Count)
        ' The button sends F2 to the grid through SendKeys, which reaches no window under the test
        ' host: the key is pressed here. Then the address is typed and Enter ends the edit.
        Raise(grid, "OnKeyDown", New KeyEventArgs(Keys.F2))
        Dim editor As TextBox = grid.Controls.OfType(Of TextBox)().Single()
        editor.Text = "Via Roma 1"
        Dim boxes As List(Of String) = Answering(DialogResult.OK, Sub() Raise(editor, "OnKeyDown", New KeyEventArgs(Keys.Enter)))
        Assert.Equal("Via Roma 1", grid(1, 1))
        ' The row is stored under the card's name and takes its code.
        Assert.Empty(boxes)
        Assert.Equal(CStr(DataAccess.DataAccess.GetScalar("SELECT MAX(CODIGO) FROM agenda WHERE DIRECCION = 'Via Roma 1'", QueryMode.Standard)), CStr(grid(1, 0)))
    End Sub

    <Fact>
    Public Sub PhoneBookGridDeletesTheChosenRow()
        DataAccess.DataAccess.ExecuteCommand("INSERT INTO agenda (NOMBRE, DIRECCION) VALUES ('" & _card.LabelNine.Text & "', 'Via Po 2')", QueryMode.Standard, Nothing)
        Dim code As Object = DataAccess.DataAccess.GetScalar("SELECT MAX(CODIGO) FROM agenda", QueryMode.Standard)
        _card.TabControl1.SelectedTab = _card.TabPage4
        Dim grid As C1.Win.C1FlexGrid.C1FlexGrid = _card.C1FlexGrid1
        ' A new row and entering the grid enable its buttons; "editar" reloads the card's stored rows.
        _card.BtnAnadir.PerformClick()
        Raise(grid, "OnEnter", EventArgs.Empty)
        _card.BtnEditar.PerformClick()
        Dim rows As Integer = grid.Rows.Count
        grid.Row = rows - 1
        Assert.Equal(CStr(code), CStr(grid(grid.Row, 0)))
        Dim boxes As List(Of String) = Answering(DialogResult.Yes, Sub() _card.BtnNext.PerformClick())
        Assert.Single(boxes)
        Assert.Null(DataAccess.DataAccess.GetScalar("SELECT CODIGO FROM agenda WHERE CODIGO = " & CStr(code), QueryMode.Standard))
        Assert.Equal(rows - 1, grid.Rows.Count)
    End Sub

    <Fact>
    Public Sub NamePanelClosesAndAppointmentSearchFollowsTheChosenRow()
        _card.TabControl1.SelectedTab = _card.TabPage4
        ' With no phone row chosen there is no stored name to check: the name list closes.
        Dim boxes As List(Of String) = Answering(DialogResult.OK, Sub() _card.btnNuevoNombre.PerformClick())
        Assert.Empty(boxes)
        Assert.False(_card.CmbNombre.Visible)
        Assert.Equal("NUEVA PERSONA", _card.btnNuevoNombre.Text)
        ' A press on the page enables the appointment search for a chosen row whose name has six
        ' characters or more, and disables it without one. The rows are this person's alone.
        _card.LabelNine.Text = "Rossi Bianchi"
        DataAccess.DataAccess.ExecuteCommand("INSERT INTO agenda (NOMBRE, DIRECCION) VALUES ('Rossi Bianchi', 'Via Po 3')", QueryMode.Standard, Nothing)
        Dim grid As C1.Win.C1FlexGrid.C1FlexGrid = _card.C1FlexGrid1
        _card.BtnAnadir.PerformClick()
        Raise(grid, "OnEnter", EventArgs.Empty)
        _card.BtnEditar.PerformClick()
        grid.Row = grid.Rows.Count - 1
        boxes = Answering(DialogResult.OK, Sub() Raise(_card.TabPage4, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)))
        Assert.Empty(boxes)
        Assert.True(_card.BtnBuscaCita.Enabled)
        grid.Row = 0
        Raise(_card.TabPage4, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Assert.False(_card.BtnBuscaCita.Enabled)
    End Sub

    <Fact>
    Public Sub DocumentsButtonOpensTheDocumentChooser()
        _card.TabControl1.SelectedTab = _card.TabPage6
        Dim shown As NewEntryForm = Nothing
        Using New DialogAnswerer(Sub(f)
                                     If TypeOf f IsNot NewEntryForm Then Return
                                     shown = DirectCast(f, NewEntryForm)
                                     shown.DialogResult = DialogResult.Cancel
                                 End Sub)
            _card.AddFileButton1.PerformClick()
        End Using
        Assert.NotNull(shown)
        Assert.Equal(_card.LabelNine.Text, shown.Label10.Text)
        Assert.Equal(ResourceStrings.cxg(-2071569626), shown.Operation)
    End Sub

    <Fact>
    Public Sub PasswordPanelOpensAndItsHidingAsksTheStoredKey()
        _card.TabControl1.SelectedTab = _card.TabPage5
        _card.PasswordButton.PerformClick()
        Assert.True(_card.Panel.Visible)
        ' Hiding it reads the stored key first: that query is hidden, so the program's message ends
        ' it before PasswordForm, and the panel stays open.
        Dim boxes As List(Of String) = Answering(DialogResult.OK, Sub() _card.PasswordButton.PerformClick())
        Assert.Single(boxes)
        Assert.StartsWith(ResourceStrings.cxg(-2071586603), boxes(0))
        Assert.True(_card.Panel.Visible)
        Assert.Empty(Application.OpenForms.OfType(Of PasswordForm)())
    End Sub

    <Fact>
    Public Sub NotesPrintOnThePrinter()
        Dim before As String() = PdfFiles()
        _card.NotesBox.Text = "Llamar el lunes"
        Using New DialogAnswerer(AddressOf AcceptCommonDialog)
            _card.MenuItemFifteen.PerformClick()
        End Using
        ' The job ends as a PDF a moment later; other jobs may land there too.
        Assert.True(NewPdfWith(before, "Llamar el lunes"))
    End Sub

    <Fact>
    Public Sub DeleteAsksThenClosesTheCardWhateverTheResult()
        ' The delete's SQL is hidden, and the card's number is the designer's placeholder: the
        ' program's message reports the failure, and the card closes all the same.
        Dim boxes As List(Of String) = Answering(DialogResult.Yes, Sub() _card.DeleteButton.PerformClick())
        Assert.Equal(ResourceStrings.cxg(-2071567781), boxes(0))
        Assert.StartsWith(ResourceStrings.cxg(-2071586603), boxes(1))
        Assert.True(_card.IsDisposed)
    End Sub

    <Fact>
    Public Sub HintComesBackOnlyInAnEmptyFieldAndTypedTextStays()
        _card.FirstHintTextBox.Focus()
        _card.SecondHintTextBox.Focus()
        Assert.Equal(ResourceStrings.cxg(-2071588715), _card.FirstHintTextBox.Text)
        Assert.Equal(Drawing.Color.Silver, _card.FirstHintTextBox.ForeColor)
        _card.FirstHintTextBox.Focus()
        Assert.Equal("", _card.FirstHintTextBox.Text)
        _card.FirstHintTextBox.Text = "Rossi"
        _card.SecondHintTextBox.Focus()
        _card.FirstHintTextBox.Focus()
        Assert.Equal("Rossi", _card.FirstHintTextBox.Text)
    End Sub

    <Fact>
    Public Sub AThirdHighlightedFieldIsRefusedUntilOneIsCleared()
        _card.TabControl1.SelectedTab = _card.TabPage3
        ' Setting their captions at start has highlighted three fields; one is cleared first.
        Raise(_card.LabelOne, "OnClick", EventArgs.Empty)
        Assert.Equal(Drawing.Color.White, _card.LabelOne.BackColor)
        Raise(_card.SecondFieldLabel, "OnClick", EventArgs.Empty)
        Assert.Equal(Drawing.Color.PaleGreen, _card.SecondFieldLabel.BackColor)
        Raise(_card.ThirdFieldLabel, "OnClick", EventArgs.Empty)
        Assert.Equal(Drawing.Color.White, _card.ThirdFieldLabel.BackColor)
    End Sub

End Class
