' Handles the main form's toolbar, menu, timer and grid events for the address-book grid. The
' grid's row 0 is the header, column 2 holds each data row's checkbox, and column 0 holds the
' entry id. Checked rows drive two actions: aligning each entry through a data-access command and
' then reloading the data and the grid, or gathering each entry's email into one mailto link. A
' timer reloads the grid when a selected-total count rises above the stored peak, and a
' dialog-driven export writes the grid to Excel.
Imports C1.Win.C1FlexGrid

Partial Public NotInheritable Class MainForm4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Highest total seen by RefreshPeakValue. It starts at 0 and is only raised, so the first
    ''' positive total triggers a reload.
    ''' </summary>
    Public SelectedTotalPeak As Double

#Region "Eventhandlers"

    Private Sub ProcessCheckedRows(ByVal sender As Object, ByVal e As System.EventArgs) Handles bNuevoSusti.Click
        Dim grid As C1FlexGrid = Me.FG
        Dim row As Row
        ' Looks for at least one checked data row. The first hit jumps past the warning to the
        ' confirmation step.
        For Each row In grid.Rows
            If row.Index > 0 AndAlso CBool(grid(row.Index, 2)) Then
                GoTo doback
            End If
        Next
        MessageBox.Show("Nessuna Rubrica selezionata!", _
                            AppSettings.ErrorCaption, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Information)


        Return
doback:

        Dim answer As DialogResult = MessageBox.Show("Sei sicuro di voler ALLINEARE le Rubriche selezionate?", _
                                AppSettings.ErrorCaption, _
                                MessageBoxButtons.YesNoCancel, _
                                MessageBoxIcon.Information)

        ' Both No and Cancel abort, so only an explicit Yes runs the alignment.
        If answer <> Windows.Forms.DialogResult.Yes Then
            Return
        End If

        Try
            Cursor = Cursors.WaitCursor


            ' Saves the grid's Redraw state so it can be restored after LoadGrid.
            Dim redraw As Boolean = FG.Redraw


            For Each checkedRow As Row In grid.Rows
                If checkedRow.Index > 0 Then
                    If CBool(grid(checkedRow.Index, 2)) Then
                        ' Any result other than 1 counts as a failure for that row. The loop goes
                        ' on with the remaining rows, so several failures show several messages.
                        If DataAccess.DataAccess.RunCommand("RUB_ID=" & CLng(FG(checkedRow.Index, 0)) & String.Empty, QueryMode.AddressBook, String.Empty) <> 1 Then
                            MessageBox.Show("GRR! Problemi nell'allineare la Rubrica!", _
                                AppSettings.ErrorCaption, _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Information)

                        End If
                    End If
                End If
            Next

            ' The reload runs after every row, even after failures, so the grid shows the stored
            ' state. An exception skips the reload.
            DataAccess.DataAccess.ReloadData(QueryMode.AddressBook)
            LoadGrid()
            grid.Redraw = redraw
            AppSettings.UpdateStatus()
        Catch En As Exception
            MessageBox.Show(En.Message, _
                                AppSettings.ErrorCaption, _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Information)

        Finally
            Cursor = Cursors.Default
        End Try
        grid = Nothing
    End Sub

    ''' <summary>
    ''' reperimento id Rubriche selezionate e creazione mail
    ''' </summary>
    Private Sub OpenCheckedItems(ByVal sender As Object, ByVal e As System.EventArgs) Handles bNuevaAct.Click
        Dim grid As C1FlexGrid = Me.FG
        Dim addresses As String = String.Empty

        Try
            Cursor = Cursors.WaitCursor


            ' With only the header row, nothing happens and no message is shown.
            If grid.Rows.Count > 1 Then

                For Each currentRow As Row In grid.Rows
                    If currentRow.Index > 0 AndAlso CBool(grid(currentRow.Index, 2)) Then
                        ' Column 0 is converted with CLng, so a non-numeric id throws and lands in
                        ' the Catch below.
                        Dim address As String = DataAccess.DataAccess.RunCommand("RUB_EMA=" & CLng(FG(currentRow.Index, 0)) & String.Empty, QueryMode.AddressBook)

                        If address.Length > 0 Then
                            ' Every address keeps a trailing separator; for example, two rows give
                            ' "a;b;".
                            addresses += address & ";"
                        End If

                    End If
                Next

                ' VB treats a Nothing string as empty in this comparison, so the test passes once
                ' any address was appended.
                If addresses <> Nothing Then
                    Dim mailLink As String = "mailto:" & addresses
                    ' Process.Start on a mailto link hands it to the system's default mail
                    ' handler.
                    System.Diagnostics.Process.Start(mailLink)
                Else

                    MessageBox.Show("Nessun indirizzo Email disponibile!", _
                        AppSettings.ErrorCaption, _
                        MessageBoxButtons.OK, _
                        MessageBoxIcon.Information)
                End If

            End If

        Catch En As Exception
            MessageBox.Show(En.Message, _
                                AppSettings.ErrorCaption, _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Information)

        Finally
            Cursor = Cursors.Default
        End Try
        grid = Nothing
    End Sub

    Private Sub ClearSuppressFlag(ByVal sender As Object, ByVal e As System.EventArgs) Handles mmTexto.Leave
        ' Re-enables keyboard shortcuts once the text box loses focus.
        KeyShortcutsDisabled = False
    End Sub

    Private Sub OnPlaceholderClick(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub OnRefreshRequested(ByVal sender As Object, ByVal e As System.EventArgs) Handles CopiarToolStripMenuItem.Click
        ' Forwards the menu click unchanged, passing on the same sender and arguments.
        OpenLinkFromCellText(sender, e)
    End Sub

    Private Sub OnReloadRequested(ByVal sender As Object, ByVal e As System.EventArgs) Handles PegarToolStripMenuItem.Click
        OpenRowLink(sender, e)
    End Sub

    Private Sub ShowHelpTopic(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        System.Windows.Forms.Help.ShowHelp(Me, "agendaobreren.chm", HelpNavigator.KeywordIndex, "InfoRubriche")
    End Sub

    ''' <summary>
    ''' catturo totale voci selezionate
    ''' </summary>
    Private Sub RefreshPeakValue(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerMinuto.Tick
        Try
            Dim total As Double = DataAccess.DataAccess.GetNumber("RUB_TOT_SEL", QueryMode.AddressBook)

            ' Reloads only when the total strictly exceeds the peak; equal or lower totals change
            ' nothing. Any error in this tick is silently ignored.
            If total > SelectedTotalPeak Then
                SelectedTotalPeak = total
                LoadGrid()
            End If

        Catch
        End Try
    End Sub
    ''' <summary>
    ''' scroll del mouse ruotale
    ''' </summary>
    Private Sub OnGridMouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FG.MouseWheel
        Dim grid As C1.Win.C1FlexGrid.C1FlexGrid = FG

        Dim delta As Integer = e.Delta

        ' Moves exactly one row per wheel event, whatever the size of the delta. A negative delta
        ' (scrolling down) advances TopRow.
        If delta < 0 Then
            grid.TopRow = grid.TopRow + 1
        ElseIf delta > 0 Then
            grid.TopRow = grid.TopRow - 1
        End If
        grid = Nothing
    End Sub

    ''' <summary>
    ''' compilo una excel
    ''' </summary>
    Private Sub ExportToExcel(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExportarPDFToolStripMenuItem.Click
        Try
            My.Forms.ExportDialog.ShowDialog()

            ' Reads the result from the dialog form after ShowDialog returns; any result other
            ' than OK exports nothing.
            If My.Forms.ExportDialog.DialogResult = Windows.Forms.DialogResult.OK Then
                ' VisibleOnly writes only visible rows and columns, to the path typed in the
                ' dialog's text box.
                FG.SaveExcel(My.Forms.ExportDialog.PathTextBox.Text, FileFlags.VisibleOnly)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)

        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub OnPlaceholderLoad(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

#End Region

End Class
