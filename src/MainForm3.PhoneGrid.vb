' Manages the phone and address grid for the person whose name LabelNine shows, along with other
' form handlers for printing, mail and web links, a start-time record in the reloj table and the
' saved window size. RefreshGrid fills C1FlexGrid1 from the agenda table when the form is shown
' and when EDITAR is pressed, with each row's CODIGO in column 0 and the address and three phones
' in columns 1 to 4. AddGridRow opens a blank row with an empty column 0. SaveGridRow then inserts
' that row when its address is edited, writing the new CODIGO back into column 0.
' DeleteSelectedRow and later edits locate the stored record through that code, so a new row's
' address must be saved before its phone columns are edited. Many text boxes only raise
' AppSettings.IsContactCardChanged when their text changes.
Imports C1.Win.C1FlexGrid

Partial Public NotInheritable Class MainForm3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs after each committed cell edit. Column 0 empty marks a row that is not stored yet.
    ''' </summary>
    Private Sub SaveGridRow(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles C1FlexGrid1.AfterEdit
        Try
            ' A phone column (2 to 4) can't be edited on an unsaved row, so the address in column
            ' 1 is the edit that first stores a row.
            If e.Col > 1 Then
                If IsDBNull(C1FlexGrid1(e.Row, 0)) OrElse CStr(C1FlexGrid1(e.Row, 0)) = String.Empty Then
                    MessageBox.Show("Por favor, Pulse en EDITAR", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    e.Cancel = True
                    Exit Sub
                End If
            End If
            ' The duplicate lookup and the insert are joined with AndAlso, so the insert runs only
            ' when the lookup returns Nothing, and the row counts as saved only when the insert
            ' reports one affected row.
            If CStr(C1FlexGrid1(e.Row, 0)) = String.Empty Then
                ' Every value is spliced into the SQL text with its single quotes doubled, so a
                ' value with an apostrophe stays inside its literal.
                ' A row that is not stored yet is inserted; one already stored is refused below.
                If DataAccess.DataAccess.GetScalar("select * from agenda where NOMBRE = '" & Replace(LabelNine.Text, "'", "''") & "' AND DIRECCION= '" & Replace(CStr(C1FlexGrid1(e.Row, 1)), "'", "''") & "' AND TELEFONO= '" & Replace(CStr(C1FlexGrid1(e.Row, 2)), "'", "''") & "' AND TELEFONO1= '" & Replace(CStr(C1FlexGrid1(e.Row, 3)), "'", "''") & "' AND TELEFONO2= '" & Replace(CStr(C1FlexGrid1(e.Row, 4)), "'", "''") & "' and CODIGO <>''", QueryMode.Standard) Is Nothing _
                    AndAlso DataAccess.DataAccess.ExecuteWithValues("insert into agenda (NOMBRE, DIRECCION, TELEFONO, TELEFONO1, TELEFONO2) values (?, ?, ?, ?, ?)", QueryMode.Standard, LabelNine.Text, CStr(C1FlexGrid1(e.Row, 1)), CStr(C1FlexGrid1(e.Row, 2)), CStr(C1FlexGrid1(e.Row, 3)), CStr(C1FlexGrid1(e.Row, 4))) = 1 Then
                    ' Takes the largest CODIGO in agenda as the code of the row just inserted and
                    ' writes it into column 0, which turns the row into a stored one for the next
                    ' edit and for DeleteSelectedRow.
                    C1FlexGrid1(e.Row, 0) = DataAccess.DataAccess.GetScalar("select max(CODIGO) from agenda ", QueryMode.Standard)
                    C1FlexGrid1.Row = e.Row
                Else
                    ' Reached when a record with the same name, address and phones already exists,
                    ' or when the insert did not report exactly one row.
                    MessageBox.Show("Este registro ya existe", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            Else
                ' For a stored row, the current address and phones are queried together with its
                ' code from column 0. CLng throws when that cell is not numeric, and the Catch
                ' below handles it. The row is selected again only when Execute returns 1.
                If DataAccess.DataAccess.Execute("select * from agenda where DIRECCION='" & Replace(CStr(C1FlexGrid1(e.Row, 1)), "'", "''") & "' AND TELEFONO='" & Replace(CStr(C1FlexGrid1(e.Row, 2)), "'", "''") & "' AND TELEFONO1='" & Replace(CStr(C1FlexGrid1(e.Row, 3)), "'", "''") & "' and TELEFONO2='" & Replace(CStr(C1FlexGrid1(e.Row, 4)), "'", "''") & "' and Codigo =" & CStr(CLng(C1FlexGrid1(e.Row, 0))) & " limit 1", QueryMode.Standard, String.Empty) = 1 Then
                    C1FlexGrid1.Row = e.Row
                Else
                    MessageBox.Show("Este registro ya existe", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        Catch ex As Exception
            ' Any failure in the lookups, the insert or the conversions ends here as a message.
            ' The edited cell keeps its new text.
            MessageBox.Show("Error en " & ex.Message & vbCr, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Enables the delete button (BtnNext) and EDITAR only when the grid has a data row below its
    ''' header row. Entering the grid never disables them, which only happens in DisableRowActions.
    ''' </summary>
    Private Sub EnableRowActions(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1FlexGrid1.Enter
        If C1FlexGrid1.Rows.Count > 1 Then
            BtnNext.Enabled = True
            BtnEditar.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Entering the name combo turns the row buttons off until the grid is entered again.
    ''' </summary>
    Private Sub DisableRowActions(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbNombre.Enter
        BtnNext.Enabled = False
        BtnEditar.Enabled = False
    End Sub

    ''' <summary>
    ''' Splits the grid width, minus a vertical scroll bar, into 40, 20, 20 and 20 percent for
    ''' columns 1 to 4. For example, a width of 517 with a 17-pixel bar gives mult 5, so the widths
    ''' are 200, 100, 100 and 100. Column 0 keeps its own width.
    ''' </summary>
    Private Sub ResizeGridColumns(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1FlexGrid1.Resize
        With C1FlexGrid1
            Dim mult As Decimal = CDec((.Width - SystemInformation.VerticalScrollBarWidth) / 100)
            .Cols(1).Width = CInt(40 * mult)
            .Cols(2).Width = CInt(20 * mult)
            .Cols(3).Width = CInt(20 * mult)
            .Cols(4).Width = CInt(20 * mult)
        End With

    End Sub

    ''' <summary>
    ''' The first click shows the name combo. The second click hides it again, but when a name is
    ''' typed and the person stored for the current grid row has a name of six or more characters,
    ''' the user must first confirm that same name in NameListForm.
    ''' </summary>
    Private Sub ToggleSearchPanel(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNuevoNombre.Click
        If Not CmbNombre.Visible Then
            CmbNombre.Visible = True
            btnNuevoNombre.Text = "Listado Nombre"
        Else
            ' With LabelNine empty, or with a stored name shorter than six characters, no
            ' confirmation is asked and the combo is hidden directly.
            If LabelNine.Text <> String.Empty Then 'cuando hay un texto escrito, comprobamos si esta seleccionada la misma persona
                Dim sNombre As String = String.Empty
                Dim txt As String
                Try
                    ' The name stored for the phone row chosen in the grid; empty with none chosen.
                    sNombre = DataAccess.DataAccess.GetScalar("select nombre from agenda where CODIGO = ?", QueryMode.Standard, If(C1FlexGrid1.Row > 0, C1FlexGrid1(C1FlexGrid1.Row, 0) & String.Empty, String.Empty)) & String.Empty
                Catch ex As Exception
                    ' A failed lookup leaves the combo visible.
                    MessageBox.Show("Error en " & ex.Message & vbCr, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End Try
                '  si tiene 2 apellidos, la longitud debe ser >=6
                If sNombre.Length >= 6 Then
                    ' The dialog is modal, so its DialogResult and LstNombre are read only after
                    ' it closes.
                    My.Forms.NameListForm.ShowDialog()
                    If My.Forms.NameListForm.DialogResult <> Windows.Forms.DialogResult.OK Then
                        Exit Sub
                    End If

                    ' The comparison below is an exact string match against the name stored under
                    ' the current row's CODIGO.
                    txt = My.Forms.NameListForm.LstNombre.Text     'devuelve la cadena que este seleccionada
                    'comparamos si ha hecho clic sobre el mismo nombre que esta o sobre otro
                    If sNombre <> txt Then
                        MessageBox.Show("Por favor, pulse sobre el Nombre de la Persona que Desea activar en el listado", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                End If
            End If
            ' Reached after a confirmed or skipped check. The button text returns to its
            ' first-state label and focus moves to FirstHintTextBox.
            CmbNombre.Visible = False
            btnNuevoNombre.Text = "NUEVA PERSONA"
            FirstHintTextBox.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Opens a row for a new address, but only once a person's name is present, because SaveGridRow
    ''' stores rows under LabelNine's text.
    ''' </summary>
    Private Sub AddGridRow(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAnadir.Click
        With C1FlexGrid1
            If LabelNine.Text = String.Empty Then
                MessageBox.Show("Por favor, Primero Rellene el Nombre de la Persona para añadir una Fecha", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ' An empty column 1 in the last row means a blank row already exists, so that row is
            ' reused rather than another being added.
            If CStr(.Item(.Rows.Count - 1, 1)) <> String.Empty Then 'si la direccion no esta vacia de la ultima fila
                .AddItem("") 'añadimos una fila en blanco
                ' Column 1 is selected because the address is the edit that first stores a new row
                ' in SaveGridRow.
                .Col = 1
                .Row = .Rows.Count - 1

                .Focus() ' ponemos el foco en la grill
                SendKeys.Send("{F2}") ' y forzamos la edicion de la celda
            Else ' si la direccion saliese vacia es por que la ultima fila esta en blanco, la activaremos para editar
                ' Scrolls so the reused last row is the top visible row before editing starts.
                .TopRow = .Rows.Count - 1
                .Col = 1
                .Row = .Rows.Count - 1

                .Focus()
                SendKeys.Send("{F2}")
            End If
        End With
    End Sub

    ''' <summary>
    ''' A double-click sends F2 to the focused grid, so the current cell opens for editing.
    ''' </summary>
    Private Sub SendNavigationKey(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1FlexGrid1.DoubleClick
        SendKeys.Send("{F2}")

    End Sub

    Private Sub DetailBox11_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DetailBox11.TextChanged
        ' This handler and each similar TextChanged handler below only raise IsContactCardChanged.
        ' None of them reads or clears it.
        AppSettings.IsContactCardChanged = True
    End Sub


    Private Sub DetailBox12_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DetailBox12.TextChanged
        AppSettings.IsContactCardChanged = True
    End Sub

    ''' <summary>
    ''' Loads the grid once the form is first shown. The empty state means no previous row is
    ''' selected again.
    ''' </summary>
    Private Sub RefreshSavedRow(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        RefreshGrid("")
    End Sub


    Private Sub DetailBox13_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DetailBox13.TextChanged
        AppSettings.IsContactCardChanged = True
    End Sub

    Private Sub DetailBox14_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DetailBox14.TextChanged
        AppSettings.IsContactCardChanged = True
    End Sub

    Private Sub DetailBox15_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DetailBox15.TextChanged
        AppSettings.IsContactCardChanged = True
    End Sub

    Private Sub DetailBox16_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DetailBox16.TextChanged
        AppSettings.IsContactCardChanged = True
    End Sub

    Private Sub ExercisesBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExercisesBox.TextChanged
        AppSettings.IsContactCardChanged = True
    End Sub

    Private Sub AddressBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddressBox.TextChanged
        AppSettings.IsContactCardChanged = True
    End Sub

    Private Sub ReasonBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReasonBox.TextChanged
        AppSettings.IsContactCardChanged = True
    End Sub

    Private Sub LastNameBox2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LastNameBox2.TextChanged
        AppSettings.IsContactCardChanged = True
    End Sub

    Private Sub FirstNameBox2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FirstNameBox2.TextChanged
        AppSettings.IsContactCardChanged = True
    End Sub

    Private Sub PercentageBox2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PercentageBox2.TextChanged
        AppSettings.IsContactCardChanged = True
    End Sub

    Private Sub SecondDetailBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SecondDetailBox1.TextChanged
        AppSettings.IsContactCardChanged = True
    End Sub

    Private Sub SecondDetailBox2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SecondDetailBox2.TextChanged
        AppSettings.IsContactCardChanged = True
    End Sub

    Private Sub SecondDetailBox3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SecondDetailBox3.TextChanged
        AppSettings.IsContactCardChanged = True
    End Sub

    Private Sub SecondDetailBox4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SecondDetailBox4.TextChanged
        AppSettings.IsContactCardChanged = True
    End Sub

    Private Sub SecondDetailBox5_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SecondDetailBox5.TextChanged
        AppSettings.IsContactCardChanged = True
    End Sub

    ''' <summary>
    ''' Enables BtnBuscaCita only when the name stored under the current row's CODIGO has six or
    ''' more characters. On the header row an empty code is passed, so the looked-up name is
    ''' expected to come back empty.
    ''' </summary>
    Private Sub ToggleConfirmButton(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TabPage4.MouseDown
        Dim sNombre As String = String.Empty
        Try
            sNombre = DataAccess.DataAccess.GetScalar("select nombre from agenda where CODIGO = ?", QueryMode.Standard, If(C1FlexGrid1.Row > 0, C1FlexGrid1(C1FlexGrid1.Row, 0) & String.Empty, String.Empty)) & String.Empty
        Catch ex As Exception
            ' On a failed lookup, the button's state stays as it was.
            MessageBox.Show("Error en " & ex.Message & vbCr, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End Try
        If sNombre.Length >= 6 Then   'si tiene 2 apellidos,el nombre debe ser >=6
            BtnBuscaCita.Enabled = True
        Else
            BtnBuscaCita.Enabled = False
        End If
    End Sub


    Private Sub SecondDetailBox6_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SecondDetailBox6.TextChanged
        AppSettings.IsContactCardChanged = True
    End Sub

    Private Sub SecondDetailBox7_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SecondDetailBox7.TextChanged
        AppSettings.IsContactCardChanged = True
    End Sub

    Private Sub SecondDetailBox8_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SecondDetailBox8.TextChanged
        AppSettings.IsContactCardChanged = True
    End Sub

    Private Sub iptxtFileHistory_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles iptxtFileHistory.TextChanged
        AppSettings.IsContactCardChanged = True
    End Sub
    ''' <summary>
    ''' Bound to BtnNext's click. Deletes the current row's record by the CODIGO in column 0 and
    ''' removes the grid row only when Execute returns 1.
    ''' </summary>
    Private Sub DeleteSelectedRow(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnNext.Click
        With C1FlexGrid1
            ' Row 0 is the grid's header row.
            If .Row > 0 Then 'si esta en la primera fila no dejamos borrar
                If MessageBox.Show("esta seguro que desea borrar el telefono" & CStr(C1FlexGrid1(C1FlexGrid1.Row, 1)) & " a esta Persona", AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Try
                        ' An unsaved row with an empty code fails in CLng and ends in the Catch
                        ' message, with nothing deleted.
                        If DataAccess.DataAccess.Execute("Delete from Agenda where Codigo =" & CStr(CLng(C1FlexGrid1(C1FlexGrid1.Row, 0))) & "", QueryMode.Standard, String.Empty) = 1 Then
                            .RemoveItem(.Row)
                        Else
                            MessageBox.Show("No existe El registro ", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    Catch ex As Exception
                        MessageBox.Show("Error en " & ex.Message & vbCr, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End Try
                End If
            Else
                MessageBox.Show("No se puede borrar el Nombre", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        End With

    End Sub

    Private Sub ShowSecondaryForm(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnBuscaCita.Click
        ' Shown modeless. BringToFront raises the form when it is already open behind this one.
        My.Forms.AppointmentsForm.Show()
        My.Forms.AppointmentsForm.BringToFront()
    End Sub

    ''' <summary>
    ''' Reloads the grid and selects the previously current row again. Any exception is caught with
    ''' no message.
    ''' </summary>
    Private Sub RefreshGridSafely(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnEditar.Click
        Try
            RefreshGrid("editado")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reloads from agenda the rows of the person named in LabelNine, in the grid's columns CODIGO,
    ''' DIRECCION, TELEFONO, TELEFONO1 and TELEFONO2. After an edit ("editado") the row that was
    ''' current is selected again.
    ''' </summary>
    Private Sub RefreshGrid(ByVal estado As String)
        ' Saved before the grid is cut back to its header row, which resets the selection.
        Dim fila As Integer = C1FlexGrid1.Row
        ' Reads every agenda record in CODIGO order and keeps only those whose NOMBRE equals
        ' LabelNine's text exactly, so the grid lists that person's rows by ascending code.
        Dim dr As System.Data.OleDb.OleDbDataReader = DataAccess.DataAccess.OpenReader("select CODIGO, DIRECCION, TELEFONO, TELEFONO1, TELEFONO2, NOMBRE from agenda order by CODIGO", QueryMode.Standard)
        ' Keeps only the fixed header row.
        C1FlexGrid1.Rows.Count = 1
        Do While dr.Read
            If dr("NOMBRE").ToString = LabelNine.Text Then
                ' The tab-separated string fills columns 0 to 4 in order, matching the column use
                ' in SaveGridRow and DeleteSelectedRow.
                C1FlexGrid1.AddItem(dr("CODIGO").ToString & vbTab & dr("DIRECCION").ToString & vbTab & dr("TELEFONO").ToString & vbTab & dr("TELEFONO1").ToString & vbTab & dr("TELEFONO2").ToString)
            End If
        Loop
        dr.Close()
        ' Both the reader and the data layer's reader for this mode are closed before the method
        ' returns.
        DataAccess.DataAccess.CloseReader(QueryMode.Standard)
        ' The old row is selected only if it still exists. For example, with fila 5 and four data
        ' rows, Rows.Count is 5, so 5 < 5 is false and no row is forced.
        If estado = "editado" AndAlso fila < C1FlexGrid1.Rows.Count Then C1FlexGrid1.Row = fila
    End Sub

    ''' <summary>
    ''' Prints the whole window to the chosen printer after hiding chtelf and one of two control
    ''' groups, picked by rdnombretelefono. The same group is made visible again afterwards.
    ''' </summary>
    Private Sub PrintFormWithControlsHidden(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImpTelDireccion.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            If PrintDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then

                chtelf.Visible = False
                If rdnombretelefono.Checked Then

                    LabelSix.Visible = False
                    NotesBox.Visible = False
                    C1Sizer1.Visible = False
                    SplitButton.Visible = False

                Else  ''Si selecciona impresion por direccion

                    SecondHintTextBox.Visible = False
                    FirstHintTextBox.Visible = False
                    btnNuevoNombre.Visible = False
                    CmbNombre.Visible = False
                End If


                ' The inner Try ensures that a failed print still reaches the code that shows the
                ' hidden controls again.
                Try
                    PrintForm1.PrintAction = System.Drawing.Printing.PrintAction.PrintToPrinter
                    PrintForm1.PrinterSettings = PrintDialog.PrinterSettings
                    PrintForm1.Print(Me, Microsoft.VisualBasic.PowerPacks.Printing.PrintForm.PrintOption.FullWindow)

                Catch ex As Exception
                    MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)

                End Try

                chtelf.Visible = True
                If rdnombretelefono.Checked Then
                    LabelSix.Visible = True
                    NotesBox.Visible = True
                    C1Sizer1.Visible = True
                    SplitButton.Visible = True

                Else
                    SecondHintTextBox.Visible = True
                    FirstHintTextBox.Visible = True
                    btnNuevoNombre.Visible = True
                    CmbNombre.Visible = True
                End If

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            ' The cursor is reset on every path, including a cancelled dialog.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub PrintFormFromEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemFourteen.Click
        ' The menu item runs the same print as btnImpTelDireccion.
        PrintFormWithControlsHidden(sender, e)

    End Sub
    Private Sub PrintGridReport(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnImprimirListado.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim grid As C1.Win.C1FlexGrid.C1FlexGrid = C1FlexGrid1
            ' The grid's PrintDocument is taken before the dialog so the chosen printer settings
            ' can be copied onto it.
            Dim printDoc As System.Drawing.Printing.PrintDocument = grid.PrintParameters.PrintDocument()

            If PrintDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                printDoc.PrinterSettings = PrintDialog.PrinterSettings                             ' obtener la Impresora del PrinterSetup()
                grid.PrintParameters.HeaderFont = New Font("ARIAL", 12.0, FontStyle.Regular)      'cambiamos la fuente de la cabecera
                grid.PrintParameters.FooterFont = New Font("ARIAL", 9.0, FontStyle.Regular)      ' Cambiamos la Fuente del pie de pagina
                ' Prints the grid scaled to page width, with a preview. The header is the title,
                ' the footer carries txtPersona's text and today's date as dd-MM-yyyy, and {0} is
                ' replaced by the page number.
                grid.PrintGrid("Listado de la Agenda", PrintGridFlags.FitToPageWidth _
                            Or PrintGridFlags.ShowPreviewDialog, txtPersona.Text & " Fecha Listado:" & Format(Date.Now, "dd-MM-yyyy"), "Pg. {0}")
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub ToggleDetailPanel(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdnombretelefono.CheckedChanged
        ' The print-by-phone/address button is shown only while rdnombretelefono is unchecked.
        If rdnombretelefono.Checked = True Then
            btnImpTelDireccion.Visible = False 'boton de impresion por telef
        Else
            btnImpTelDireccion.Visible = True 'por nombre
        End If
    End Sub


    Private Sub SaveRowFromEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemThirteen.Click
        ' Prints PrintDocument straight away, with no printer dialog.
        PrintDocument.Print()

    End Sub

    ''' <summary>
    ''' Both double-click events share this handler, and the box used is chosen by rdnombretelefono,
    ''' not by the sender. The text must be non-empty and contain "@" before it is passed as a
    ''' mailto: link to the shell.
    ''' </summary>
    Private Sub OpenWebLink(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtemail1.DoubleClick, txtCorreo.DoubleClick
        Dim s As String = String.Empty
        Try
            Me.Cursor = Cursors.WaitCursor
            If rdnombretelefono.Checked = True Then
                If txtemail1.Text = String.Empty Then
                    MessageBox.Show("Por favor primero escriba un Email", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                Else
                    If txtemail1.Text.IndexOf("@") = -1 Then
                        MessageBox.Show("Campo Email Invalido", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    Else
                        s = "mailto:" & txtemail1.Text
                    End If
                End If
            Else
                If txtCorreo.Text = String.Empty Then
                    MessageBox.Show("Por favor primero escriba un Email", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                Else
                    If txtCorreo.Text.IndexOf("@") = -1 Then
                        MessageBox.Show("Campo Email Invalido", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    Else
                        s = "mailto:" & txtCorreo.Text
                    End If

                End If

            End If
            ' Process.Start hands the mailto: URI to the system's default handler. A missing
            ' handler ends in the Catch message.
            Process.Start(s)
        Catch ex As Exception
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Opens the web box chosen by rdnombretelefono. The only check is that the text is non-empty,
    ''' and it is passed unchanged to Process.Start.
    ''' </summary>
    Private Sub OpenRawLink(ByVal sender As Object, ByVal e As System.EventArgs) Handles FourthHintTextBox.DoubleClick, TextBoxEight.DoubleClick
        Dim s As String = String.Empty
        Try
            Me.Cursor = Cursors.WaitCursor
            If rdnombretelefono.Checked = True Then
                If FourthHintTextBox.Text = String.Empty Then
                    MessageBox.Show("Debe escribir  algún dato en Web", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                s = FourthHintTextBox.Text
            Else
                If TextBoxEight.Text = String.Empty Then
                    MessageBox.Show("Debe escribir  algún dato en Web", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                s = TextBoxEight.Text
            End If

            Process.Start(s)
        Catch ex As Exception
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Deletes every row of the reloj table, then clears BtnReloj, hides the status and clock
    ''' labels and enables MenuItemTwo again so a new start time can be recorded.
    ''' </summary>
    Private Sub ResetDatabase(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnReloj.Click
        Try
            DataAccess.DataAccess.Execute("Delete from reloj", QueryMode.Standard, String.Empty)
            BtnReloj.Checked = False
            StatusLabel.Visible = False
            ClockLabel.Visible = False
            ' The interface is changed only after the delete succeeds. On failure, the message
            ' shows and the state is left as it was.
            MenuItemTwo.Enabled = True

        Catch ex As Exception
            MessageBox.Show("Error en " & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try


    End Sub

    ''' <summary>
    ''' ResizeEnd is also raised when the user finishes moving the form, so the question can appear
    ''' without a size change. Answering Yes stores the current width and height through
    ''' SaveSetting.
    ''' </summary>
    Private Sub SaveWindowSize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        If MessageBox.Show("Desea guardar las Dimensiones ", AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            SaveSetting(cstrNomeAgenda, cstrSezioneSettings, cstrWidthHistory1, CStr(Width))
            SaveSetting(cstrNomeAgenda, cstrSezioneSettings, cstrHeightHistory1, CStr(Height))

        End If

    End Sub

    Private Sub ConnectDatabase(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemTwo.Click
        ' A start time can be recorded only while BtnReloj is unchecked, which the block below
        ' enforces by checking it and disabling this menu item.
        If BtnReloj.Checked = False Then


            My.Forms.ClockForm.ShowDialog()
            If My.Forms.ClockForm.DialogResult = Windows.Forms.DialogResult.OK Then
                Dim sFecha As String = My.Forms.ClockForm.dt.Text
                Try

                    ' The text picked in ClockForm is stored as COMIENZO, with its single quotes
                    ' doubled to keep it inside the literal.
                    DataAccess.DataAccess.Execute("INSERT INTO reloj (COMIENZO) VALUES('" & Replace(sFecha, "'", "''") & "')", QueryMode.Standard, String.Empty)
                    ' The button, the labels and the menu item change only after the insert
                    ' succeeds. ResetDatabase reverses these changes.
                    BtnReloj.Checked = True
                    StatusLabel.Visible = True
                    ClockLabel.Visible = True
                    MenuItemTwo.Enabled = False
                Catch ex As Exception
                    MessageBox.Show("Error en " & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End Try
            End If
        End If
    End Sub
End Class
