' Prints address labels from the rows checked in the FG grid and refills that grid from a database
' search. ShowPrintDialog sets NextStartRow to 1 and opens the preview. PrintDocument1 then calls
' PrintReportPage once per page. Each call reads onward from NextStartRow, draws labels until the
' configured row count is reached, stores the next row back in NextStartRow and sets HasMorePages.
' The search side runs from the search box or buttons through LoadGridFromDatabase to FillGrid.
' FillGrid empties the grid, reads one query and adds one row per record before sorting.
Option Strict Off
Option Explicit On

Partial Public NotInheritable Class MainForm4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws one page of labels. The layout values all come from GetSetting and are read again on
    ''' every page. Each checked grid row becomes a label: a bold title from grid column 3, then up
    ''' to four normal lines from the database record found by the row's column 0 id. Positions are
    ''' in the Graphics page units; one label line is one measured font height.
    ''' </summary>
    Private Sub PrintReportPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim textLength As Integer
        Dim fonteNormal As Font = Nothing
        Dim fonteNegrito As Font = Nothing
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim rsPonto As OleDb.OleDbDataReader
            ' colCont counts finished label rows on this page. LinhaCont counts labels placed in
            ' the current row for the two- and three-across layouts.
            Dim colCont As Integer = 0
            Dim rows As Integer
            Dim IsrecX As Integer = 0
            Dim LinhaAtual As Integer
            Dim FlexGridp As C1.Win.C1FlexGrid.C1FlexGrid
            Dim LinhaCont As Integer = 0
            Dim Flag As Boolean = False
            Dim _strPAgeNum As String = String.Empty
            Dim IsrecLine As Integer

            ' Set up the printing font and calculate its height.
            fonteNormal = New Font(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071574614), ResourceStrings.GetString(-2071574729), ResourceStrings.GetString(-2071586585)),
                 CSng(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071574614), ResourceStrings.GetString(-2071574726), ResourceStrings.GetString(-2071578714))), FontStyle.Regular)

            fonteNegrito = New Font(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071574614), ResourceStrings.GetString(-2071574729), ResourceStrings.GetString(-2071586585)),
                 CSng(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071574614), ResourceStrings.GetString(-2071574726), ResourceStrings.GetString(-2071578714))), FontStyle.Bold)

            Dim dim2 As SizeF

            ' A sample string is measured only for its height. That gives the line step for normal
            ' text (intLineLength) and for the bold title (LinhaX).
            dim2 = e.Graphics.MeasureString(ResourceStrings.GetString(-2071554784), fonteNormal)

            Dim intLineLength As Integer = CInt(dim2.Height)

            dim2 = e.Graphics.MeasureString(ResourceStrings.GetString(-2071554784), fonteNegrito)
            Dim LinhaX As Integer = CInt(dim2.Height)

            ' Coluna Inicial
            Dim ColunaInicial As Integer = CType(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071574614), ResourceStrings.GetString(-2071574596), ResourceStrings.GetString(-2071588045)), Integer)
            Dim LinhaInicial As Integer = CType(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071574614), ResourceStrings.GetString(-2071574578), ResourceStrings.GetString(-2071588045)), Integer)

            ' Distancia Entre Colunas
            Dim IntColuna As Integer = Convert.ToInt32(CType(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071574614), ResourceStrings.GetString(-2071574576), ResourceStrings.GetString(-2071574558)), Decimal))
            Dim IntLinha As Integer = Convert.ToInt32(CType(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071574614), ResourceStrings.GetString(-2071574552), ResourceStrings.GetString(-2071574533)), Decimal))

            ' rec2 picks 1, 2 or 3 labels across a row, and rec is the number of label rows per
            ' page. Any other rec2 value matches no branch below, so colCont never grows and no
            ' page break is triggered.
            Dim rec2 As Integer = CType(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071574614), ResourceStrings.GetString(-2071574784), ResourceStrings.GetString(-2071587910)), Integer)
            Dim rec As Integer = CType(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071574614), ResourceStrings.GetString(-2071574766), ResourceStrings.GetString(-2071578714)), Integer)

            FlexGridp = FG

            ' Starts where the previous page stopped. NextStartRow is a form field that survives
            ' between PrintPage calls; ShowPrintDialog resets it to 1.
            For rows = Me.NextStartRow To FlexGridp.Rows.Count - 1
                ' Column 2 is the print check; unchecked rows use no label slot.
                If CBool(FlexGridp.Item(rows, 2)) Then
                    LinhaCont = LinhaCont + 1
                    ' The y position uses colCont before it is incremented. The first label row
                    ' sits at LinhaInicial, the next at LinhaInicial + IntLinha, and so on.
                    IsrecLine = LinhaInicial + (colCont * IntLinha)
                    If rec2 = 1 Then
                        IsrecLine = LinhaInicial + (colCont * IntLinha)
                        colCont = colCont + 1
                        IsrecX = ColunaInicial
                        If colCont = rec Then
                            Flag = True
                        End If
                    ElseIf rec2 = 2 Then
                        ' With two across, the first label of a row goes at ColunaInicial and the
                        ' second at ColunaInicial + IntColuna. The second one closes the row. With
                        ' rec = 5, the page ends after the tenth checked label.
                        If LinhaCont = 1 Then
                            IsrecX = ColunaInicial
                        Else
                            colCont = colCont + 1
                            IsrecX = ColunaInicial + IntColuna
                            LinhaCont = 0
                            If colCont = rec Then
                                Flag = True
                            End If
                        End If
                    ElseIf rec2 = 3 Then
                        ' Three across works the same way, with x offsets of 0, IntColuna and 2 *
                        ' IntColuna. Only the third label advances colCont and resets LinhaCont.
                        If LinhaCont = 1 Then
                            IsrecX = ColunaInicial
                        ElseIf LinhaCont = 2 Then
                            IsrecX = ColunaInicial + IntColuna
                        ElseIf LinhaCont = 3 Then
                            colCont = colCont + 1
                            IsrecX = ColunaInicial + (2 * IntColuna)
                            LinhaCont = 0
                            If colCont = rec Then
                                Flag = True
                            End If
                        End If
                    End If

                    ' The record for this label is read by the numeric id in grid column 0,
                    ' appended to the query text. Only the first returned row is used.
                    rsPonto = DataAccess.GetDAdos(ResourceStrings.GetString(-2071554763) & CStr(CLng(FlexGridp.Item(rows, 0))), QueryMode.Normal)

                    If rsPonto.HasRows Then
                        rsPonto.Read()

                        textLength = CStr(FlexGridp.Item(rows, 3)).Length
                        _strPAgeNum = CStr(FlexGridp.Item(rows, 3))
                        ' Shortens the title one character at a time until it fits the column
                        ' spacing. Both widths are divided by 3.94 before 5 is subtracted. With a
                        ' spacing setting of 250, the limit is 250/3.94 - 5 ≈ 58.45, so the
                        ' measured width must stay under about 230.3. Text shorter than 10
                        ' characters is never measured.
                        While textLength >= 10
                            dim2 = e.Graphics.MeasureString(CStr(FlexGridp.Item(rows, 3)).Substring(0, textLength), fonteNormal)
                            If CType(dim2.Width / 3.94, Decimal) < CType(CDec(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071574614), ResourceStrings.GetString(-2071574576), ResourceStrings.GetString(-2071574558))) / 3.94, Decimal) - 5 Then
                                _strPAgeNum = CStr(FlexGridp.Item(rows, 3)).Substring(0, textLength)
                                Exit While
                            End If
                            ' If trimming reaches 9 characters without a fit, this leaves the full
                            ' title, so the title is printed untrimmed.
                            _strPAgeNum = CStr(FlexGridp.Item(rows, 3))

                            textLength = textLength - 1
                        End While

                        ' After the title, LinhaAtual moves down by the bold line height. Every
                        ' following line that is drawn adds intLineLength, and empty fields add
                        ' nothing, so the lines close up.
                        e.Graphics.DrawString(_strPAgeNum, fonteNegrito, Brushes.Black, IsrecX, IsrecLine)
                        LinhaAtual = IsrecLine + LinhaX

                        Dim _att As String = String.Empty

                        ' Each label line reads a first column and falls back to a second one when
                        ' the first is DBNull. The same fit-and-trim loop then runs with the
                        ' normal font. Unlike the title loop, a field that never fits keeps its
                        ' full text.
                        If Not IsDBNull(rsPonto.Item(ResourceStrings.GetString(-2071565578))) Then
                            _att = CStr(rsPonto.Item(ResourceStrings.GetString(-2071565578)))
                        ElseIf Not IsDBNull(rsPonto.Item(ResourceStrings.GetString(-2071565717))) Then
                            _att = CStr(rsPonto.Item(ResourceStrings.GetString(-2071565717)))
                        End If
                        If _att <> String.Empty Then
                            textLength = _att.Length
                            While textLength >= 10
                                dim2 = e.Graphics.MeasureString(_att.Substring(0, textLength), fonteNormal)
                                If CType(dim2.Width / 3.94, Decimal) < CType(CDec(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071574614), ResourceStrings.GetString(-2071574576), ResourceStrings.GetString(-2071574558))) / 3.94, Decimal) - 5 Then
                                    _att = _att.Substring(0, textLength)
                                    Exit While
                                End If

                                textLength = textLength - 1
                            End While
                            e.Graphics.DrawString(_att, fonteNormal, Brushes.Black, IsrecX, LinhaAtual)
                            LinhaAtual = LinhaAtual + intLineLength
                        End If

                        Dim _modelo As String = String.Empty

                        If Not IsDBNull(rsPonto.Item(ResourceStrings.GetString(-2071565819))) Then
                            _modelo = CStr(rsPonto.Item(ResourceStrings.GetString(-2071565819)))
                        ElseIf Not IsDBNull(rsPonto.Item(ResourceStrings.GetString(-2071565702))) Then
                            _modelo = CStr(rsPonto.Item(ResourceStrings.GetString(-2071565702)))
                        End If
                        If _modelo <> String.Empty Then
                            textLength = _modelo.Length
                            While textLength >= 10
                                dim2 = e.Graphics.MeasureString(_modelo.Substring(0, textLength), fonteNormal)
                                If CType(dim2.Width / 3.94, Decimal) < CType(CDec(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071574614), ResourceStrings.GetString(-2071574576), ResourceStrings.GetString(-2071574558))) / 3.94, Decimal) - 5 Then
                                    _modelo = _modelo.Substring(0, textLength)
                                    Exit While
                                End If

                                textLength = textLength - 1
                            End While
                            e.Graphics.DrawString(_modelo, fonteNormal, Brushes.Black, IsrecX, LinhaAtual)
                            LinhaAtual = LinhaAtual + intLineLength
                        End If

                        Dim _cep As String = String.Empty

                        If Not IsDBNull(rsPonto.Item(ResourceStrings.GetString(-2071565795))) Then
                            ' This line is built from two columns joined by a separator string,
                            ' but only the second column is tested for DBNull. Convert.ToString
                            ' turns a DBNull first part into an empty string.
                            _cep = Convert.ToString(rsPonto.Item(ResourceStrings.GetString(-2071565801))) & ResourceStrings.GetString(-2071588712) & CStr(rsPonto.Item(ResourceStrings.GetString(-2071565795)))

                        ElseIf Not IsDBNull(rsPonto.Item(ResourceStrings.GetString(-2071564910))) Then
                            _cep = Convert.ToString(rsPonto.Item(ResourceStrings.GetString(-2071564916))) & ResourceStrings.GetString(-2071588712) & CStr(rsPonto.Item(ResourceStrings.GetString(-2071564910)))
                        End If
                        If _cep <> String.Empty Then
                            textLength = _cep.Length
                            While textLength >= 10
                                dim2 = e.Graphics.MeasureString(_cep.Substring(0, textLength), fonteNormal)
                                If CType(dim2.Width / 3.94, Decimal) < CType(CDec(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071574614), ResourceStrings.GetString(-2071574576), ResourceStrings.GetString(-2071574558))) / 3.94, Decimal) - 5 Then
                                    _cep = _cep.Substring(0, textLength)
                                    Exit While
                                End If

                                textLength = textLength - 1
                            End While
                            e.Graphics.DrawString(_cep, fonteNormal, Brushes.Black, IsrecX, LinhaAtual)
                            LinhaAtual = LinhaAtual + intLineLength
                        End If

                        Dim _city As String = String.Empty

                        If Not IsDBNull(rsPonto.Item(ResourceStrings.GetString(-2071565780))) Then
                            _city = CStr(rsPonto.Item(ResourceStrings.GetString(-2071565780)))

                        ElseIf Not IsDBNull(rsPonto.Item(ResourceStrings.GetString(-2071564895))) Then
                            _city = CStr(rsPonto.Item(ResourceStrings.GetString(-2071564895)))
                        End If
                        If _city <> String.Empty Then
                            textLength = _city.Length
                            While textLength >= 10
                                dim2 = e.Graphics.MeasureString(_city.Substring(0, textLength), fonteNormal)
                                If CType(dim2.Width / 3.94, Decimal) < CType(CDec(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071574614), ResourceStrings.GetString(-2071574576), ResourceStrings.GetString(-2071574558))) / 3.94, Decimal) - 5 Then
                                    _city = _city.Substring(0, textLength)
                                    Exit While
                                End If

                                textLength = textLength - 1
                            End While
                            e.Graphics.DrawString(_city, fonteNormal, Brushes.Black, IsrecX, LinhaAtual)
                        End If

                        ' The page is full. colCont is cleared and NextStartRow points past this
                        ' label, so the next PrintPage call resumes there.
                        If Flag = True Then
                            colCont = 0
                            Me.NextStartRow = rows + 1
                            Call DataAccess.dbDesconecta(QueryMode.Normal)
                            Dim maisLinhas As Boolean = False
                            ' Looks ahead for any further checked row. HasMorePages is set only if
                            ' one exists, which avoids an empty trailing page when the last label
                            ' exactly fills a page.
                            For proxima As Integer = rows + 1 To FlexGridp.Rows.Count - 1
                                If CBool(FlexGridp.Item(proxima, 2)) Then
                                    maisLinhas = True
                                    Exit For
                                End If
                            Next proxima
                            e.HasMorePages = maisLinhas
                            Return

                        End If

                    End If
                End If
            Next rows

            ' The grid ran out before the page filled, so this is the last page.
            Call DataAccess.dbDesconecta(QueryMode.Normal)

            e.HasMorePages = False
            FlexGridp = Nothing
            Return

        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-2071586603) & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

        Finally
            ' Runs on every exit, including the early Return after a full page, so both fonts are
            ' disposed on each page.
            Me.Cursor = Cursors.Default
            If fonteNormal IsNot Nothing Then fonteNormal.Dispose()
            If fonteNegrito IsNot Nothing Then fonteNegrito.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Refuses to print when no row is checked. Otherwise it prepares the dialog and previews
    ''' PrintDocument1 with the chosen printer.
    ''' </summary>
    Private Sub ShowPrintDialog(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbPrevio.Click
        Try
            Dim FlexGridp As C1.Win.C1FlexGrid.C1FlexGrid = FG
            Dim Cont As Integer
            ' Starts at row 1. Row 0 is the row FillGrid keeps when it sets Rows.Count to 1, so
            ' only data rows are checked.
            For Cont = 1 To FlexGridp.Rows.Count - 1
                If CBool(FlexGridp.Item(Cont, 2)) Then
                    GoTo IsrecBloco
                End If
            Next Cont
            FlexGridp = Nothing
            MessageBox.Show(ResourceStrings.GetString(-2071554596), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
IsrecBloco:
            ' Printing must start again from the first data row. Without this, a new preview would
            ' continue from where the last print run stopped.
            Me.NextStartRow = 1
            PrintDialog1.AllowSomePages = False
            PrintDialog1.AllowSelection = False
            PrintDialog1.AllowPrintToFile = False

            ' Any result other than Cancel copies the chosen printer into the document and opens
            ' the preview without blocking the form.
            If Not PrintDialog1.ShowDialog() = DialogResult.Cancel Then
                PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings

                PrintPreviewDialog1.Document = PrintDocument1
                PrintPreviewDialog1.Show()
            End If

        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-2071586603) & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Try
    End Sub

    ''' <summary>
    ''' Forwards the menu click to OpenDetailForSelectedRow with the same sender and arguments.
    ''' </summary>
    Private Sub PageSetupClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConfirmarToolStripMenuItem.Click
        OpenDetailForSelectedRow(sender, e)
    End Sub

    ''' <summary>
    ''' Forwards the menu click to DeleteSelectedRow.
    ''' </summary>
    Private Sub PrintPreviewClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles EliminarToolStripMenuItem2.Click
        DeleteSelectedRow(sender, e)
    End Sub

    ''' <summary>
    ''' Refills the grid with the empty-text search through SelecionaMarcadosNaoMarcado.
    ''' </summary>
    Private Sub RefreshGridOnEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles bDown.Click
        SelecionaMarcadosNaoMarcado()
    End Sub

    ''' <summary>
    ''' Lists every contact in FG when the search box is empty: the search of LoadGridFromDatabase
    ''' with an empty text, filled and sorted the same way.
    ''' </summary>
    Private Sub SelecionaMarcadosNaoMarcado()
        FillGrid(String.Empty)
    End Sub

    ''' <summary>
    ''' Runs the search from the button or the Enter key. Non-empty text is searched as typed; empty
    ''' text takes the list-all path.
    ''' </summary>
    Private Sub LoadGridFromDatabase(ByVal sender As Object, ByVal e As System.EventArgs) Handles bHoy.Click
        Dim FlexGridp As C1.Win.C1FlexGrid.C1FlexGrid = FG
        Try

            Dim rsPont As OleDb.OleDbDataReader
            Dim LigaPAg As String
            Me.Cursor = Cursors.WaitCursor
            If mmTexto.Text <> String.Empty Then
                ' Single quotes are doubled because FillGrid splices the text straight into the
                ' query string, twice.
                FillGrid(mmTexto.Text.Replace("'", "''"))
            Else
                Call RefreshGridOnEvent(sender, e)

            End If

        Catch ex As Exception
            ' On failure the connection is closed here before the message, since FillGrid only
            ' disconnects when it finishes normally.
            Call DataAccess.dbDesconecta(QueryMode.Normal)

            MessageBox.Show(ResourceStrings.GetString(-2071586603) & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

        Finally
            Me.Cursor = Cursors.Default
        End Try
        FlexGridp = Nothing
    End Sub

    ''' <summary>
    ''' Refills FG with the contacts the search text finds, sorted on the label title column.
    ''' </summary>
    Private Sub FillGrid(ByVal TextoBusca As String)
        Dim FlexGridp As C1.Win.C1FlexGrid.C1FlexGrid = FG
        Dim rsPont As OleDb.OleDbDataReader
        Dim LigaPAg As String
        ' Setting Rows.Count to 1 drops every data row and keeps only row 0, so repeated searches
        ' do not pile up.
        FlexGridp.Rows.Count = 1
        rsPont = DataAccess.GetDAdos(ResourceStrings.GetString(-2071554723) & TextoBusca & ResourceStrings.GetString(-2071585361) & TextoBusca & ResourceStrings.GetString(-2071554934), QueryMode.Normal)
        If rsPont.HasRows Then
            Do While rsPont.Read()
                ' Records whose type column equals a given value get a composite title: one column
                ' plus two name parts. All other records go to the final Else branch.
                If CStr(rsPont.Item(ResourceStrings.GetString(-2071555212))) = ResourceStrings.GetString(-2071584012) Then
                    ' This setting is compared with its own default value. When it holds the
                    ' default, the two name parts are joined in one order; otherwise the Else
                    ' branch below swaps them.
                    If GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071574614), ResourceStrings.GetString(-2071555304), ResourceStrings.GetString(-2071555273)) = ResourceStrings.GetString(-2071555273) Then
                        If CStr(rsPont.Item(ResourceStrings.GetString(-2071564833))) <> ResourceStrings.GetString(-2071588045) Then
                            LigaPAg = CStr(rsPont.Item(ResourceStrings.GetString(-2071564833)))
                            ' Each character of LigaPAg chooses one extra column. A digit d reads
                            ' reader column d + 12, so "1" reads column 13 and "3" reads column
                            ' 15. A character equal to the compared value leaves that cell empty.
                            FlexGridp.AddItem(CStr(CLng(rsPont.Item(ResourceStrings.GetString(-2071584930)))) &
                                     ResourceStrings.GetString(-2071588969) & CStr(rsPont.Item(ResourceStrings.GetString(-2071555212))) & ResourceStrings.GetString(-2071566547) & CStr(rsPont.Item(ResourceStrings.GetString(-2071588715))) & ResourceStrings.GetString(-2071588712) & CStr(rsPont.Item(ResourceStrings.GetString(-2071588704))) & ResourceStrings.GetString(-2071588969) &
                                     CStr(IIf(LigaPAg <> ResourceStrings.GetString(-2071588045), CStr(rsPont.Item(CInt(LigaPAg.Substring(0, 1)) + 12)), String.Empty)) & ResourceStrings.GetString(-2071588969) &
                                     CStr(IIf(LigaPAg.Substring(1, 1) <> ResourceStrings.GetString(-2071588045), CStr(rsPont.Item(CInt(LigaPAg.Substring(1, 1)) + 12)), String.Empty)) & ResourceStrings.GetString(-2071588969) &
                                     CStr(IIf(LigaPAg.Substring(2, 1) <> ResourceStrings.GetString(-2071588045), CStr(rsPont.Item(CInt(LigaPAg.Substring(2, 1)) + 12)), String.Empty)))
                        Else
                            LigaPAg = ResourceStrings.GetString(-2071588045)
                            FlexGridp.AddItem(CStr(CLng(rsPont.Item(ResourceStrings.GetString(-2071584930)))) &
                                  ResourceStrings.GetString(-2071588969) & CStr(rsPont.Item(ResourceStrings.GetString(-2071555212))) & ResourceStrings.GetString(-2071566547) & CStr(rsPont.Item(ResourceStrings.GetString(-2071588715))) & ResourceStrings.GetString(-2071588712) & CStr(rsPont.Item(ResourceStrings.GetString(-2071588704))))
                        End If
                    Else
                        If CStr(rsPont.Item(ResourceStrings.GetString(-2071564833))) <> ResourceStrings.GetString(-2071588045) Then
                            LigaPAg = CStr(rsPont.Item(ResourceStrings.GetString(-2071564833)))
                            FlexGridp.AddItem(CStr(CLng(rsPont.Item(ResourceStrings.GetString(-2071584930)))) &
                                      ResourceStrings.GetString(-2071588969) & CStr(rsPont.Item(ResourceStrings.GetString(-2071555212))) & ResourceStrings.GetString(-2071566547) & CStr(rsPont.Item(ResourceStrings.GetString(-2071588704))) & ResourceStrings.GetString(-2071588712) & CStr(rsPont.Item(ResourceStrings.GetString(-2071588715))) & ResourceStrings.GetString(-2071588969) &
                                      CStr(IIf(LigaPAg <> ResourceStrings.GetString(-2071588045), CStr(rsPont.Item(CInt(LigaPAg.Substring(0, 1)) + 12)), String.Empty)) & ResourceStrings.GetString(-2071588969) &
                                      CStr(IIf(LigaPAg.Substring(1, 1) <> ResourceStrings.GetString(-2071588045), CStr(rsPont.Item(CInt(LigaPAg.Substring(1, 1)) + 12)), String.Empty)) & ResourceStrings.GetString(-2071588969) &
                                      CStr(IIf(LigaPAg.Substring(2, 1) <> ResourceStrings.GetString(-2071588045), CStr(rsPont.Item(CInt(LigaPAg.Substring(2, 1)) + 12)), String.Empty)))

                        Else
                            FlexGridp.AddItem(CStr(CLng(rsPont.Item(ResourceStrings.GetString(-2071584930)))) &
                                    ResourceStrings.GetString(-2071588969) & CStr(rsPont.Item(ResourceStrings.GetString(-2071555212))) & ResourceStrings.GetString(-2071566547) & CStr(rsPont.Item(ResourceStrings.GetString(-2071588704))) & ResourceStrings.GetString(-2071588712) & CStr(rsPont.Item(ResourceStrings.GetString(-2071588715))))
                        End If
                    End If
                Else
                    ' Other record types take the title from one column plus one part and fill the
                    ' three extra cells from fixed columns. DBNull becomes an empty string.
                    FlexGridp.AddItem(CStr(CLng(rsPont.Item(ResourceStrings.GetString(-2071584930)))) & ResourceStrings.GetString(-2071588969) & CStr(rsPont.Item(ResourceStrings.GetString(-2071555212))) & ResourceStrings.GetString(-2071566547) & CStr(rsPont.Item(ResourceStrings.GetString(-2071588715))) & ResourceStrings.GetString(-2071588969) &
                     CStr(IIf(Not IsDBNull(rsPont.Item(ResourceStrings.GetString(-2071564877))), rsPont.Item(ResourceStrings.GetString(-2071564877)), String.Empty)) & ResourceStrings.GetString(-2071588969) &
                     CStr(IIf(Not IsDBNull(rsPont.Item(ResourceStrings.GetString(-2071564857))), rsPont.Item(ResourceStrings.GetString(-2071564857)), String.Empty)) & ResourceStrings.GetString(-2071588969) &
                     CStr(IIf(Not IsDBNull(rsPont.Item(ResourceStrings.GetString(-2071564853))), rsPont.Item(ResourceStrings.GetString(-2071564853)), String.Empty)))
                End If
            Loop
        End If
        ' Sorting happens after every row is added, so the grid order does not depend on the
        ' query's order.
        FlexGridp.Sort(C1.Win.C1FlexGrid.SortFlags.Ascending, 3)
        If Not rsPont.IsClosed Then rsPont.Close()
        Call DataAccess.dbDesconecta(QueryMode.Normal)
    End Sub

    ''' <summary>
    ''' Entering the search box sets KeyShortcutsDisabled to True.
    ''' </summary>
    Private Sub MarkReloadRequired(ByVal sender As Object, ByVal e As System.EventArgs) Handles mmTexto.Enter
        KeyShortcutsDisabled = True
    End Sub

    ''' <summary>
    ''' Only the Enter key starts a search; all other keys are left to the text box.
    ''' </summary>
    Private Sub SearchKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mmTexto.KeyDown
        If Not (e.KeyCode = System.Windows.Forms.Keys.Enter) Then Exit Sub
        LoadGridFromDatabase(sender, e)
    End Sub
End Class
