' The contacts list (MainForm4), opened as a user opens it: the main window's
' "Perfiles" button (ToolStripButton3). The list's own query is hidden, so opening it ends in the
' program's message and leaves the grid empty; each test then puts in the grid what the query would
' (id, type, tick, name) and uses the list's buttons, menus and grid. OptionsForm2's dependent options
' come last.
Imports System.IO

''' <summary>
''' Each test gets a new instance, so each one starts from a freshly opened list. The grid's fixed
''' row 0 is the header, and the four contact rows are always rows 1 to 4, which is why a full grid
''' counts 5 rows.
''' </summary>
Public Class ContactsListTests
    Implements IDisposable

    ''' <summary>
    ''' This is the default instance the toolbar button shows, so the Parent check later tests the
    ''' very form the click opened.
    ''' </summary>
    Private ReadOnly _list As MainForm4
    ''' <summary>
    ''' The message texts are kept here because they are shown while the constructor's answerer is
    ''' in scope, before any test runs.
    ''' </summary>
    Private ReadOnly _openingBoxes As New List(Of String)
    ''' <summary>
    ''' The row count right after opening, before the fixture rows replace it; 1 means only the
    ''' header row survived.
    ''' </summary>
    Private ReadOnly _openingRows As Integer

    ''' <summary>
    ''' The order matters: the gate first, then the main window, whose toolbar opens the list.
    ''' </summary>
    Public Sub New()
        ' Now and then the gate's Load shows a box of its own under the test host; it is answered.
        Using New BoxAnswerer(DialogResult.OK)
            RunGate()
        End Using
        ShowMainWindow()
        Using boxes As New BoxAnswerer(DialogResult.OK)
            ' The click runs under the answerer because opening ends in a message box that would
            ' otherwise wait for a user.
            MainMDIP.ToolStripButton3.PerformClick()
            ' The texts are copied while the answerer is still in scope.
            _openingBoxes.AddRange(boxes.Texts)
        End Using
        _list = My.Forms.MainForm4
        _openingRows = _list.FG.Rows.Count
        ' Cutting the count to 1 drops whatever opening left and keeps the header row.
        _list.FG.Rows.Count = 1
        ' The columns are id, type, tick and name, and the names are in order by surname. Martín
        ' is row 2, Moreno row 3 and Ruiz row 4, the rows the letter jumps expect.
        For Each row As String() In {New String() {"11", "P", "0", "Alonso, Ana"}, New String() {"12", "P", "0", "Martín, Luis"}, New String() {"13", "E", "0", "Moreno, Eva"}, New String() {"14", "P", "0", "Ruiz, Pablo"}}
            ' AddItem splits the string on tabs, one piece per column.
            _list.FG.AddItem(String.Join(vbTab, row))
        Next
    End Sub

    ' Each test leaves no window open.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Any question a closing window asks is answered OK.
        CloseOpenForms(DialogResult.OK)
    End Sub

    ''' <summary>
    ''' Only visible forms of exactly this type count; a subclass or a hidden instance is left out.
    ''' </summary>
    Private Shared Function OpenCount(ByVal t As Type) As Integer
        Return Application.OpenForms.Cast(Of Form)().Count(Function(f) f.GetType() Is t AndAlso f.Visible)
    End Function

    ' The print dialogs accepted by PrintAnswerer.
    Private _printDialogs As Integer

    ' Accepts the print dialogs a job opens (the window's own, the grid's) and counts them.
    Private Function PrintAnswerer() As DialogAnswerer
        ' AcceptCommonDialog's result is tested for PrintDialog, so other common dialogs are
        ' accepted but not counted. The counter starts at 0 in each test because each test has its
        ' own instance.
        Return New DialogAnswerer(Sub(f) If TypeOf AcceptCommonDialog(f) Is PrintDialog Then _printDialogs += 1)
    End Function

    <Fact>
    Public Sub OpensFromTheToolbarAndEndsInTheHiddenQuerysMessage()
        ' Single requires exactly one box during opening.
        Assert.StartsWith("#-2071586603", _openingBoxes.Single())
        Assert.Same(MainMDIP.SplitContainer1.Panel2, _list.Parent)
        Assert.True(_list.Visible)
        ' 1 means the header alone, so the hidden query filled no rows.
        Assert.Equal(1, _openingRows)
    End Sub

    <Fact>
    Public Sub LetterButtonsJumpToTheFirstNameWithTheirLetter()
        _list.mnColM.PerformClick()
        ' M reaches Martín at row 2, not Moreno at row 3: the jump stops at the first match.
        Assert.Equal(2, _list.FG.Row)
        _list.mnColR.PerformClick()
        Assert.Equal(4, _list.FG.Row)
        ' No name starts with Z: the grid stays where it was.
        _list.mnColZ.PerformClick()
        Assert.Equal(4, _list.FG.Row)
    End Sub

    <Fact>
    Public Sub SearchBoxSearchesOnEnterAndKeepsLettersForItself()
        ' The box's Enter event turns the list's letter shortcuts off; its Leave at the end must
        ' turn them back on.
        Raise(_list.mmTexto, "OnEnter", EventArgs.Empty)
        _list.mmTexto.Text = "Mor"
        Using boxes As New BoxAnswerer(DialogResult.OK)
            ' While the box has the focus a letter goes to it, not to the letter jump.
            Raise(_list, "OnKeyDown", New KeyEventArgs(Keys.R))
            ' If the list had taken the R, the jump would have moved the grid to Ruiz at row 4.
            Raise(_list.mmTexto, "OnKeyDown", New KeyEventArgs(Keys.R))
            Assert.Equal(0, boxes.Shown)
            ' All four rows plus the header are still there, so nothing was searched yet.
            Assert.Equal(5, _list.FG.Rows.Count)
            Assert.NotEqual(4, _list.FG.Row)
            ' Enter runs the search: the hidden query ends in the program's message, the grid empty.
            Raise(_list.mmTexto, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            Assert.Equal(1, boxes.Shown)
            Assert.Equal(1, _list.FG.Rows.Count)
        End Using
        Raise(_list.mmTexto, "OnLeave", EventArgs.Empty)
        Assert.False(_list.KeyShortcutsDisabled)
    End Sub

    <Fact>
    Public Sub SearchAndListAllButtonsRunTheHiddenListQuery()
        Using boxes As New BoxAnswerer(DialogResult.OK)
            _list.bHoy.PerformClick()
            ' Single also proves the search shows exactly one box.
            Assert.Contains("#-2071554723", boxes.Texts.Single())
        End Using
        Assert.Equal(1, _list.FG.Rows.Count)
        ' The list-all button runs the same query with no message of its own.
        _list.FG.AddItem("15" & vbTab & "P" & vbTab & "0" & vbTab & "Sanz, Rosa")
        ' ThrowsAny accepts any exception type, since here the failure escapes instead of showing
        ' a box.
        Dim failure As Exception = Assert.ThrowsAny(Of Exception)(Sub() _list.bDown.PerformClick())
        Assert.Contains("#-2071554723", failure.Message)
        Assert.Equal(1, _list.FG.Rows.Count)
    End Sub

    <Fact>
    Public Sub AContactOpensInItsCardFromTheGridTheOpenButtonAndTheMenu()
        Dim before As Integer = OpenCount(GetType(MainForm3))
        ' Clicking the name cell of row 2 moves both the list's own selection index and the grid's
        ' current row.
        _list.FG.ClickCell(2, 3)
        Assert.Equal(2, _list.SelectedRowIndex)
        Assert.Equal(2, _list.FG.Row)
        ' The answerer covers the cards' own Load messages; the double-click, the open button and
        ' the menu item each add one visible card, three in all.
        Using New BoxAnswerer(DialogResult.OK)
            Raise(_list.FG, "OnDoubleClick", EventArgs.Empty)
            Assert.Equal(before + 1, OpenCount(GetType(MainForm3)))
            _list.bAbrir.PerformClick()
            _list.ConfirmarToolStripMenuItem.PerformClick()
        End Using
        Assert.Equal(before + 3, OpenCount(GetType(MainForm3)))
    End Sub

    <Fact>
    Public Sub NewButtonOpensTheEditor()
        ' Row 3 is Moreno, the only row of type E.
        _list.FG.ClickCell(3, 3)
        Using New BoxAnswerer(DialogResult.OK)
            _list.bNuevo.PerformClick()
        End Using
        ' The check expects exactly 1 because Dispose leaves no window open between tests.
        Assert.Equal(1, OpenCount(GetType(BookingForm)))
    End Sub

    <Fact>
    Public Sub DeleteAsksFirstAndKeepsTheRowAndSaysSoWhenTheHiddenDeleteFails()
        _list.FG.ClickCell(2, 3)
        Using boxes As New BoxAnswerer(DialogResult.No)
            _list.EliminarToolStripMenuItem2.PerformClick()
            Assert.Equal(1, boxes.Shown)
            ' The question names the chosen contact, here row 2.
            Assert.Contains("Martín, Luis", boxes.Texts(0))
        End Using
        Using boxes As New BoxAnswerer(DialogResult.Yes)
            ' The second button asks the same question; Yes lets the delete run.
            _list.bNovInicioDia.PerformClick()
            ' The question, then the failure of the hidden delete.
            Assert.Equal(2, boxes.Shown)
            Assert.Contains("#-2071566957", boxes.Texts(1))
        End Using
        ' All four rows remain after the failed delete.
        Assert.Equal(5, _list.FG.Rows.Count)
        ' With no row chosen nothing is asked.
        _list.SelectedRowIndex = 0
        Using boxes As New BoxAnswerer(DialogResult.Yes)
            _list.bNovInicioDia.PerformClick()
            Assert.Equal(0, boxes.Shown)
        End Using
    End Sub

    <Fact>
    Public Sub ClosingTheListDoesNotReloadIt()
        Using boxes As New BoxAnswerer(DialogResult.OK)
            _list.Close()
            ' A reload would end in the hidden query's message and empty the grid.
            Assert.Equal(0, boxes.Shown)
        End Using
        Assert.Equal(5, _list.FG.Rows.Count)
    End Sub

    <Fact>
    Public Sub MarkAllTicksEveryRowAndThenUnticksThem()
        ' One row is ticked beforehand, so the first press meets a mixed grid and still ticks rows
        ' 1 to 4.
        _list.FG(3, 2) = 1
        _list.bNovFinDia.PerformClick()
        Assert.All(Enumerable.Range(1, 4), Sub(r) Assert.True(CBool(_list.FG(r, 2))))
        _list.bNovFinDia.PerformClick()
        Assert.All(Enumerable.Range(1, 4), Sub(r) Assert.False(CBool(_list.FG(r, 2))))
    End Sub

    <Fact>
    Public Sub PrintButtonPrintsTheListOnThePdfPrinter()
        Dim before As Integer = PdfCount()
        Using PrintAnswerer()
            _list.tsbImprimir.PerformClick()
            ' The window's own print dialog, then the grid's.
            Assert.Equal(2, _printDialogs)
        End Using
        Assert.True(NewPdfAfter(before))
        ' The grid's print document is left in landscape after the job.
        Assert.True(_list.FG.PrintParameters.PrintDocument.DefaultPageSettings.Landscape)
    End Sub

    <Fact>
    Public Sub LabelsPrintOnlyWithAMarkAndReachThePdfPrinter()
        Using boxes As New BoxAnswerer(DialogResult.OK), printing As DialogAnswerer = PrintAnswerer()
            ' With no tick the job stops at one message and opens no print dialog.
            _list.bGuardar.PerformClick()
            Assert.Equal(1, boxes.Shown)
            Assert.Equal(0, _printDialogs)
            ' Ticking row 2 gives the labels job one contact to print.
            _list.FG(2, 2) = 1
            Dim before As Integer = PdfCount()
            _list.bGuardar.PerformClick()
            Assert.Equal(1, _printDialogs)
            Assert.True(NewPdfAfter(before))
        End Using
    End Sub

    <Fact>
    Public Sub PreviewButtonShowsTheLabelsPreview()
        ' Row 1 is ticked so the preview has a label to draw.
        _list.FG(1, 2) = 1
        Using boxes As New BoxAnswerer(DialogResult.OK), printing As DialogAnswerer = PrintAnswerer()
            _list.tsbPrevio.PerformClick()
            Assert.Equal(1, _printDialogs)
            Assert.True(_list.PrintPreviewDialog1.Visible)
            Assert.Same(_list.PrintDocument1, _list.PrintPreviewDialog1.Document)
            ' The page is drawn as the preview paints; the label fonts' settings are hidden.
            For i As Integer = 1 To 40
                If boxes.Shown > 0 Then Exit For
                Application.DoEvents()
                Threading.Thread.Sleep(100)
            Next
            ' If no box came within the wait, Texts(0) throws and the test fails.
            Assert.StartsWith("#-2071586603", boxes.Texts(0))
            _list.PrintPreviewDialog1.Close()
        End Using
    End Sub

    <Fact>
    Public Sub PageLayoutOpensFromItsButtonsAndKeepsItsValues()
        ' Two buttons open two layout windows of the same type; values accepted in the first must
        ' show in the second.
        _list.bNuevaInicio.PerformClick()
        Dim layout As PageLayoutForm = My.Forms.GridPrintForm
        Assert.True(layout.Visible)
        Assert.True(layout.TopMost)
        layout.txtMargenIzq.Value = 12
        layout.txtAnchoEt.Value = 60
        ' Accepting hides the window rather than leaving it on screen.
        layout.btnAceptar.PerformClick()
        Assert.False(layout.Visible)
        _list.bProfesores.PerformClick()
        layout = My.Forms.GridPropertiesForm
        Assert.True(layout.Visible)
        Assert.Equal(12, CInt(layout.txtMargenIzq.Value))
        Assert.Equal(60, CInt(layout.txtAnchoEt.Value))
    End Sub

    <Fact>
    Public Sub ExportWritesTheGridToTheFileTheDialogNames()
        ' GetTempFileName creates an empty file, which the export then overwrites.
        Dim target As String = Path.GetTempFileName()
        Using New DialogAnswerer(Sub(f)
                                     Dim dialog As FileSelectForm = TryCast(f, FileSelectForm)
                                     If dialog Is Nothing Then Return
                                     ' The answerer names the target in the dialog and confirms it
                                     ' in place of a user.
                                     dialog.PathTextBox.Text = target
                                     dialog.AcceptButton.PerformClick()
                                 End Sub)
            _list.ExportarPDFToolStripMenuItem.PerformClick()
        End Using
        Dim lines As String() = File.ReadAllLines(target)
        File.Delete(target)
        Assert.Equal(4, lines.Length)
        Assert.Contains("Moreno, Eva", lines(2))
    End Sub

    <Fact>
    Public Sub MailAndWebLinksEndInTheProgramsMessage()
        ' Row 1 is chosen and ticked so each item has a contact to act on.
        _list.FG.ClickCell(1, 3)
        _list.FG(1, 2) = 1
        ' Each of the five items must end in exactly one message.
        Dim items As Action() = {AddressOf _list.bNuevoAlu2.PerformClick, AddressOf _list.bNuevoAlu.PerformClick, AddressOf _list.CopiarToolStripMenuItem.PerformClick, AddressOf _list.PegarToolStripMenuItem.PerformClick, AddressOf _list.bNuevaAct.PerformClick}
        For Each item As Action In items
            Using boxes As New BoxAnswerer(DialogResult.OK)
            item()
                Assert.Equal(1, boxes.Shown)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub AlignAddressBooksNeedsAMarkAndAYes()
        Using boxes As New BoxAnswerer(DialogResult.No)
            ' The first press, with no tick, gives only the refusal; after row 4 is ticked, the
            ' second press asks, and No keeps all the rows.
            _list.bNuevoSusti.PerformClick()
            Assert.Equal("Nessuna Rubrica selezionata!", boxes.Texts.Single())
            _list.FG(4, 2) = 1
            _list.bNuevoSusti.PerformClick()
            Assert.Equal(2, boxes.Shown)
            Assert.StartsWith("Sei sicuro", boxes.Texts(1))
        End Using
        Assert.Equal(5, _list.FG.Rows.Count)
    End Sub

    <Fact>
    Public Sub NameOrderButtonsSaveTheOrderTheListReads()
        ' The setting is read again on each call, so each check sees what the last button stored.
        Dim key As Func(Of String) = Function() GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071574614), ResourceStrings.GetString(-2071555304), String.Empty)
        Using New BoxAnswerer(DialogResult.OK)
            _list.bPalm.PerformClick()
            Assert.Equal(ResourceStrings.GetString(-2071555581), key())
            _list.bNuevaIntro.PerformClick()
            Assert.Equal(ResourceStrings.GetString(-2071555273), key())
        End Using
    End Sub

    <Fact>
    Public Sub CounterButtonsAddAndTakeOneAndReloadTheList()
        Dim app As String = ResourceStrings.GetString(-2071585107), section As String = ResourceStrings.GetString(-2071555320), key As String = ResourceStrings.GetString(-2071583922)
        ' Starting from 5, two adds and one take leave 5 + 1 + 1 − 1 = 6.
        SaveSetting(app, section, key, "5")
        Using boxes As New BoxAnswerer(DialogResult.OK)
            _list.bNota.PerformClick()
            _list.bNota.PerformClick()
            _list.bEntradas.PerformClick()
            ' Each click reloads the list: the hidden query's message.
            Assert.Equal(3, boxes.Shown)
        End Using
        Assert.Equal("6", GetSetting(app, section, key, String.Empty))
    End Sub

    <Fact>
    Public Sub ReportsListAndNewItemsWindowsOpenFromTheirButtons()
        _list.bAlumnosOrden.PerformClick()
        _list.bAlumnos.PerformClick()
        _list.bActividades.PerformClick()
        ' All three windows stay visible together, so no button closes another's window.
        Assert.True(My.Forms.ReportsForm.Visible)
        Assert.True(My.Forms.ListForm.Visible)
        Assert.True(My.Forms.NewItemsForm.Visible)
    End Sub

    <Fact>
    Public Sub GridEditsOnlyTheFirstColumnsAndScrollsOneRowMoreAWheelStep()
        _list.FG.ClickCell(1, 3)
        ' Column 3 is the name column: F2 there opens no editor, while column 2 does.
        _list.FG.Col = 3
        Raise(_list.FG, "OnKeyDown", New KeyEventArgs(Keys.F2))
        Assert.Empty(_list.FG.Controls.OfType(Of TextBox)())
        _list.FG.Col = 2
        Raise(_list.FG, "OnKeyDown", New KeyEventArgs(Keys.F2))
        Dim editor As TextBox = _list.FG.Controls.OfType(Of TextBox)().Single()
        ' Escape ends the edit so the editor does not stay open over the scroll test.
        Raise(editor, "OnKeyDown", New KeyEventArgs(Keys.Escape))
        For i As Integer = 1 To 40
            ' Forty more rows give the grid room to scroll.
            _list.FG.AddItem(CStr(20 + i) & vbTab & "P" & vbTab & "0" & vbTab & "Zamora, " & i)
        Next
        _list.FG.TopRow = 1
        ' The grid scrolls three rows a wheel step, the list one more.
        Raise(_list.FG, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 10, 10, -120))
        ' One step down (−120) from TopRow 1 lands on row 5, four rows on.
        Assert.Equal(5, _list.FG.TopRow)
    End Sub

    <Fact>
    Public Sub GridColumnsFollowTheGridsWidth()
        ' With 1000 pixels left beside the scroll bar, the name column gets 500 and the tick
        ' column 45.
        _list.FG.Width = 1000 + SystemInformation.VerticalScrollBarWidth
        Assert.Equal(500, _list.FG.Cols(3).Width)
        Assert.Equal(45, _list.FG.Cols(2).Width)
    End Sub

    <Fact>
    Public Sub OptionsDependentChoicesFollowTheirBox()
        Dim options As New OptionsForm2()
        ' The form's Show runs under an answerer for any message its Load shows.
        Using New BoxAnswerer(DialogResult.OK)
            options.Show()
        End Using
        options.CheckBox11.Checked = True
        Assert.True(options.RadioButton12.Enabled)
        options.RadioButton12.Checked = True
        ' Clearing the box disables the dependent choice and unticks it.
        options.CheckBox11.Checked = False
        Assert.False(options.RadioButton12.Enabled)
        Assert.False(options.RadioButton12.Checked)
        options.CheckBox11.Checked = True
        Assert.True(options.RadioButton15.Enabled)
        ' Ticking the box again enables the choices but does not restore the earlier pick.
        Assert.False(options.RadioButton12.Checked)
        options.Close()
    End Sub

End Class
