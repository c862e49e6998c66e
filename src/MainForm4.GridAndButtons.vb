' Shows contacts in the FG grid and wires its buttons, menu letters and keyboard shortcuts to grid
' actions: opening detail and booking forms, deleting a row, toggling check marks, changing stored
' settings and printing. Mouse-down records the clicked row in SelectedRowIndex, and the open,
' double-click and delete handlers depend on it. The toolbar links, the booking form and the
' print-grid action use FG.Row instead. Column 0 holds the record id, column 1 a second key,
' column 2 the check mark and column 3 the display name that letter jumps and delete prompts read.
' Handlers that change stored settings call LoadGrid afterwards so the grid shows the new state.
Partial Public NotInheritable Class MainForm4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' OLE Automation date (days as a Double) captured at load when AppSettings.IsFormOpen, at the
    ''' same moment TimerMinuto is enabled.
    ''' </summary>
    Public TimerStartedAt As Double

#Region "Form"

    Private Sub OnKeyDownJump(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Any A–Z key code triggers a jump whatever modifiers are held. Passing the matching mnCol
        ' control as sender lets JumpToRowByButtonLetter read that button's Text, exactly as a
        ' click would.
        If Not KeyShortcutsDisabled Then
            Select Case e.KeyCode
                Case Keys.A
                    JumpToRowByButtonLetter(mnColA, e)
                Case Keys.B
                    JumpToRowByButtonLetter(mnColB, e)
                Case Keys.C
                    JumpToRowByButtonLetter(mnColC, e)
                Case Keys.D
                    JumpToRowByButtonLetter(mnColD, e)
                Case Keys.E
                    JumpToRowByButtonLetter(mnColE, e)
                Case Keys.F
                    JumpToRowByButtonLetter(mnColF, e)
                Case Keys.G
                    JumpToRowByButtonLetter(mnColG, e)
                Case Keys.H
                    JumpToRowByButtonLetter(mnColH, e)
                Case Keys.I
                    JumpToRowByButtonLetter(mnColI, e)
                Case Keys.J
                    JumpToRowByButtonLetter(mnColJ, e)
                Case Keys.K
                    JumpToRowByButtonLetter(mnColK, e)
                Case Keys.L
                    JumpToRowByButtonLetter(mnColL, e)
                Case Keys.M
                    JumpToRowByButtonLetter(mnColM, e)
                Case Keys.N
                    JumpToRowByButtonLetter(mnColN, e)
                Case Keys.O
                    JumpToRowByButtonLetter(mnColO, e)
                Case Keys.P
                    JumpToRowByButtonLetter(mnColP, e)
                Case Keys.Q
                    JumpToRowByButtonLetter(mnColQ, e)
                Case Keys.R
                    JumpToRowByButtonLetter(mnColR, e)
                Case Keys.S
                    JumpToRowByButtonLetter(mnColS, e)
                Case Keys.T
                    JumpToRowByButtonLetter(mnColT, e)
                Case Keys.U
                    JumpToRowByButtonLetter(mnColU, e)
                Case Keys.V
                    JumpToRowByButtonLetter(mnColV, e)
                Case Keys.W
                    JumpToRowByButtonLetter(mnColW, e)
                Case Keys.X
                    JumpToRowByButtonLetter(mnColX, e)
                Case Keys.Y
                    JumpToRowByButtonLetter(mnColY, e)
                Case Keys.Z
                    JumpToRowByButtonLetter(mnColZ, e)
            End Select

        End If
    End Sub

    Private Sub OnFormLoad(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Set before LoadGrid so the flag is already true while the grid fills.
        AppSettings.IsContactsListOpen = True

        ' Header row is a third taller than the minimum, e.g. MinSize 18 gives 18 / 3 * 4 = 24.
        FG.Rows(0).Height = CInt(FG.Rows.MinSize / 3 * 4)

        LoadGrid()

        If AppSettings.IsFormOpen Then
            TimerStartedAt = DateTime.Now.ToOADate
            TimerMinuto.Enabled = True
        End If
    End Sub
#End Region
#Region "Grid"

    ''' <summary>
    ''' Reloads FG: the search typed in mmTexto, or every contact when it is empty.
    ''' </summary>
    Public Sub LoadGrid()
        ' Calls the loader with an event-handler signature, using this form as sender and no event
        ' data.
        LoadGridFromDatabase(Me, EventArgs.Empty)
    End Sub

    Private Sub OnBeforeEditCell(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles FG.BeforeEdit
        ' Only columns 0–2 are editable; every cell from column 3 rightwards is cancelled before
        ' an editor opens.
        If e.Col > 2 Then
            e.Cancel = True
        End If
    End Sub

    Private Sub ShowDetailForSelectedRow(sender As Object, e As EventArgs) Handles FG.DoubleClick
        ' SelectedRowIndex comes from the last mouse-down. Row 0 is the header, and a press
        ' outside any row gives a negative MouseRow, so both are ignored.
        If SelectedRowIndex > 0 Then
            Dim detail As New MainForm3
            ' Each double-click opens a new detail window. It is shown first and then loaded with
            ' the id (column 0, as Long) and the text in column 1.
            detail.Show()
            detail.LoadRecord(CLng(FG.Item(SelectedRowIndex, 0)), CStr(FG.Item(SelectedRowIndex, 1)))
        End If
    End Sub

    Private Sub OnGridMouseDown(sender As Object, e As MouseEventArgs) Handles FG.MouseDown
        ' Stored so the open, double-click and delete handlers act on the row under the pointer,
        ' and copied to FG.Row so the highlight matches.
        SelectedRowIndex = FG.MouseRow

        FG.Row = SelectedRowIndex

    End Sub

    Private Sub ResizeGridColumns(sender As Object, e As EventArgs) Handles FG.Resize
        Dim factor As Decimal
        With FG
            ' Widths are per-mille shares of the client width minus a vertical scrollbar. With
            ' width 2017 and scrollbar 17, factor is 2, giving col 2 = 90, col 3 = 1000 and cols
            ' 4–6 = 300 each. Shares sum to 995, leaving columns 0 and 1 untouched.
            factor = CDec((.Width - SystemInformation.VerticalScrollBarWidth) / 1000)
            .Cols(2).Width = CInt(45 * factor)
            .Cols(3).Width = CInt(500 * factor)
            .Cols(4).Width = CInt(150 * factor)
            .Cols(5).Width = CInt(150 * factor)
            .Cols(6).Width = CInt(150 * factor)
        End With
    End Sub

#End Region

#Region "Botones"

    Private Sub OpenReportsWindow(sender As Object, e As EventArgs) Handles bAlumnosOrden.Click
        My.Forms.ReportsForm.Show()
    End Sub

    Private Sub IncrementCounterSetting(sender As Object, e As EventArgs) Handles bNota.Click
        ' Reads the stored value (or the supplied default when absent), converts it to Integer,
        ' adds one and writes it back under the same three keys. The grid is then reloaded to
        ' reflect it.
        SaveSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071555320), ResourceStrings.GetString(-2071583922), CStr(CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071555320), ResourceStrings.GetString(-2071583922), ResourceStrings.GetString(-2071578714))) + 1))
        LoadGrid()
    End Sub

    Private Sub DecrementCounterSetting(sender As Object, e As EventArgs) Handles bEntradas.Click
        ' Same read-modify-write as IncrementCounterSetting, but subtracts one.
        SaveSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071555320), ResourceStrings.GetString(-2071583922), CStr(CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071555320), ResourceStrings.GetString(-2071583922), ResourceStrings.GetString(-2071578714))) - 1))
        LoadGrid()
    End Sub

    Private Sub OpenDetailForSelectedRow(sender As Object, e As EventArgs) Handles bAbrir.Click
        ' Same guard and load order as the double-click handler, so the button and a double-click
        ' open the same record.
        If SelectedRowIndex > 0 Then
            Dim detail As New MainForm3
            detail.Show()
            detail.LoadRecord(CLng(FG.Item(SelectedRowIndex, 0)), CStr(FG.Item(SelectedRowIndex, 1)))
        End If
    End Sub

    Private Sub DeleteSelectedRow(sender As Object, e As EventArgs) Handles bNovInicioDia.Click
        ' The confirmation quotes the column 3 text of the row. Nothing is sent to the database
        ' unless the user answers Yes and a data row is selected.
        If SelectedRowIndex > 0 AndAlso MessageBox.Show(ResourceStrings.GetString(-2071555383) & CStr(FG.Item(SelectedRowIndex, 3)) & ResourceStrings.GetString(-2071566447), AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Try
                ' The row leaves the grid and counters refresh only when exactly one record was
                ' affected. Zero or several affected records fall through to the information
                ' message and leave the grid as it was.
                If DataAccess.DataAccess.ExecuteSql(ResourceStrings.GetString(-2071566957) & CStr(CLng(FG.Item(SelectedRowIndex, 0))) & String.Empty, QueryMode.Main, String.Empty) = 1 Then
                    FG.RemoveItem(SelectedRowIndex)
                    AppSettings.UpdateCounters()
                    Exit Sub
                End If
                MessageBox.Show(ResourceStrings.GetString(-2071583108), AppSettings.ErrorCaption, MessageBoxButtons.OK, _
                    MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, _
                    MessageBoxIcon.Information)
            End Try
        End If
    End Sub

    Private Sub OpenGridPrintForm(sender As Object, e As EventArgs) Handles bNuevaInicio.Click
        My.Forms.GridPrintForm.Show()
        ' TopMost is set after Show so the shared default instance stays above this form.
        My.Forms.GridPrintForm.TopMost = True
    End Sub

    Private Sub OpenGridPropertiesForm(sender As Object, e As EventArgs) Handles bProfesores.Click
        My.Forms.GridPropertiesForm.Show()
        My.Forms.GridPropertiesForm.TopMost = True
    End Sub

    Private Sub ToggleAllCheckedRows(sender As Object, e As EventArgs) Handles bNovFinDia.Click
        With FG
            If .Rows.Count > 1 Then
                ' Row 1's check mark decides the direction. If it is checked, every data row is
                ' cleared; otherwise every data row is checked. Example: rows 1 and 3 checked, row
                ' 2 not, gives all three cleared.
                If CBool(.Item(1, 2)) Then
                    For Each r As C1.Win.C1FlexGrid.Row In .Rows
                        ' Row 0 is the header and is skipped in both loops.
                        If r.Index > 0 Then
                            .Item(r.Index, 2) = 0
                        End If
                    Next
                Else
                    For Each r As C1.Win.C1FlexGrid.Row In .Rows
                        If r.Index > 0 Then
                            .Item(r.Index, 2) = 1
                        End If
                    Next
                End If
            End If
        End With
    End Sub

    Private Sub ShowNewItemsForm(sender As Object, e As EventArgs) Handles bActividades.Click
        My.Forms.NewItemsForm.Show()
        My.Forms.NewItemsForm.BringToFront()
    End Sub

    ''' <summary>
    ''' Opens a new booking window on FG.Row (the current cell row, not SelectedRowIndex). Its two
    ''' combo texts are filled from columns 0 and 1 after Show, and the focus then goes to
    ''' SubjectBox.
    ''' </summary>
    Private Sub OpenEditForm(sender As Object, e As EventArgs) Handles bNuevo.Click
        Dim booking As New BookingForm
        With FG
            booking.Show()
            booking.HiddenComboBox1.Text = CStr(FG.Item(.Row, 0))
            booking.SelectionComboBox1.Text = CStr(FG.Item(.Row, 1))
            booking.SubjectBox.Focus()
        End With
    End Sub

    Private Sub ResetViewSetting(sender As Object, e As EventArgs) Handles bNuevaIntro.Click
        ' Writes one value to the view key and reloads; SetViewSetting writes a different value to
        ' the same key.
        SaveSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071574614), ResourceStrings.GetString(-2071555304), ResourceStrings.GetString(-2071555273))
        LoadGrid()
    End Sub

    Private Sub SetViewSetting(sender As Object, e As EventArgs) Handles bPalm.Click
        SaveSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071574614), ResourceStrings.GetString(-2071555304), ResourceStrings.GetString(-2071555581))
        LoadGrid()
    End Sub

#End Region

#Region "Print"
    'dar formato de impresion
    Private Sub PrintGridWithPageSetup(sender As Object, e As EventArgs) Handles tsbImprimir.Click
        Try
            ' Settings are applied to the grid's own PrintDocument default page, so they carry
            ' into PrintGrid: landscape with a 150-unit (hundredths of an inch) left margin.
            Dim dp As Printing.PrintDocument = FG.PrintParameters.PrintDocument
            Dim ps As Printing.PageSettings = dp.DefaultPageSettings

            ps.Landscape = True
            ps.Margins.Left = 150

            ' PrintCheckedRows turns off several options on the same PrintDialog1. Reset restores
            ' defaults before page ranges are re-enabled here.
            PrintDialog1.Reset()
            PrintDialog1.Document = dp
            PrintDialog1.AllowSomePages = True
            ' Printer choice, fonts and grid output apply only when the dialog returns OK; a
            ' cancel just falls through to Finally.
            If PrintDialog1.ShowDialog() = DialogResult.OK Then
                Me.Cursor = Cursors.WaitCursor
                ps.PrinterSettings = PrintDialog1.PrinterSettings
                FG.PrintParameters.HeaderFont = New Font(ResourceStrings.GetString(-2071570018), 12, FontStyle.Regular)
                FG.PrintParameters.FooterFont = New Font(ResourceStrings.GetString(-2071570004), 8, FontStyle.Italic)
                ' Prints with the last column stretched to the page width, a fixed header and a
                ' footer made from a prefix plus the current time in a resource-defined format.
                FG.PrintGrid(ResourceStrings.GetString(-2071555575), C1.Win.C1FlexGrid.PrintGridFlags.ExtendLastCol Or C1.Win.C1FlexGrid.PrintGridFlags.ShowPrintDialog, ResourceStrings.GetString(-2071553936) & Format(DateTime.Now, ResourceStrings.GetString(-2071582766)), ResourceStrings.GetString(-2071569948))
            End If
            ps = Nothing
        Catch ex As Exception
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, _
                           MessageBoxIcon.Information)
        Finally
            ' Runs on success, cancel and error, so the wait cursor never stays set.
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

#Region "Enlaces"
    Private Sub OpenLinkFromCellText(sender As Object, e As EventArgs) Handles bNuevoAlu2.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            If FG.Row > 0 Then
                ' Looks up a value for the current row's id. An empty result shows a message and
                ' leaves; otherwise the value is prefixed and handed to the shell to open.
                Dim value As String = DataAccess.DataAccess.ExecuteSql(ResourceStrings.GetString(-2071555552) & CStr(CLng(FG.Item(FG.Row, 0))) & String.Empty, QueryMode.Main)
                Dim target As String
                If value.Length > 0 Then
                    target = ResourceStrings.GetString(-2071566623) & value
                Else
                    MessageBox.Show(ResourceStrings.GetString(-2071555501), AppSettings.ErrorCaption, MessageBoxButtons.OK, _
                                           MessageBoxIcon.Information)
                    ' Exit Sub still passes through Finally, so the cursor is restored.
                    Exit Sub
                End If
                System.Diagnostics.Process.Start(target)
            End If
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-2071586603) & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK,
                        MessageBoxIcon.Information)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub OpenRowLink(sender As Object, e As EventArgs) Handles bNuevoAlu.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            If FG.Row > 0 Then
                ' Unlike OpenLinkFromCellText, the looked-up value is opened as-is with no prefix.
                Dim path As String = DataAccess.DataAccess.ExecuteSql(ResourceStrings.GetString(-2071554676) & CStr(CLng(FG.Item(FG.Row, 0))) & String.Empty, QueryMode.Main)
                If path.Length > 0 Then
                    System.Diagnostics.Process.Start(path)
                Else
                    MessageBox.Show(ResourceStrings.GetString(-2071554639), AppSettings.ErrorCaption, MessageBoxButtons.OK, _
                                           MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-2071586603) & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK,
                        MessageBoxIcon.Information)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

    Private Sub JumpToRowByButtonLetter(sender As Object, e As EventArgs) Handles mnColA.Click, mnColB.Click, mnColC.Click, mnColD.Click, mnColE.Click, mnColF.Click, mnColG.Click, mnColH.Click, mnColI.Click, mnColJ.Click, mnColK.Click, mnColL.Click, mnColM.Click, mnColN.Click, mnColO.Click, mnColP.Click, mnColQ.Click, mnColR.Click, mnColS.Click, mnColT.Click, mnColU.Click, mnColV.Click, mnColW.Click, mnColX.Click, mnColY.Click, mnColZ.Click
        Dim i As Integer
        ' Works both for real clicks and for keyboard calls from OnKeyDownJump, because both pass
        ' the mnCol control as sender.
        Dim b As Button = CType(sender, Button)

        Try
            With FG
                ' Scans data rows from the top and stops at the first row whose column 3 text
                ' starts with the button's text. Setting TopRow scrolls that row to the top of the
                ' view. If none match, the selection is unchanged.
                For i = 1 To .Rows.Count - 1
                    If Strings.Left(CStr(.Item(i, 3)), 1) = b.Text Then
                        .Row = i
                        .TopRow = i
                        Exit For
                    End If
                Next
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub OpenListForm(sender As Object, e As EventArgs) Handles bAlumnos.Click
        My.Forms.ListForm.Show()
    End Sub

    Private Sub PrintCheckedRows(sender As Object, e As EventArgs) Handles bGuardar.Click
        Dim i As Integer
        Dim found As Boolean
        Try
            With FG
                ' Printing goes ahead only if at least one data row has column 2 checked; the
                ' first checked row ends the search.
                For i = 1 To .Rows.Count - 1
                    If CBool(.Item(i, 2)) Then
                        found = True
                        Exit For
                    End If
                Next
            End With
            If Not found Then
                MessageBox.Show(ResourceStrings.GetString(-2071554596), AppSettings.ErrorCaption, MessageBoxButtons.OK, _
                                       MessageBoxIcon.Information)
                Exit Sub
            End If

            ' Restarts the shared NextStartRow position at the first data row, so each print run
            ' begins from the top instead of where a previous run ended.
            NextStartRow = 1
            PrintDialog1.AllowSomePages = False
            PrintDialog1.AllowSelection = False
            PrintDialog1.AllowPrintToFile = False
            ' Any result other than Cancel prints, using the printer picked in the dialog.
            If PrintDialog1.ShowDialog() <> DialogResult.Cancel Then
                PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
                PrintDocument1.Print()
            End If
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-2071586603) & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK,
                        MessageBoxIcon.Information)
        End Try
    End Sub
End Class
