' Loads records of the kind picked in the ContenedorConsulta form's cboConsulta list into that
' form's FlexData grid. FilterButton_Click keeps only records whose coTexto contains the search
' text, and ShowAllButton_Click loads every record of that kind; pressing Enter in SearchTextBox
' runs the filter as well. Both handlers open their own Jet connection, cut the grid back to its
' first row, map the list index to a coTipo value, and append one tab-separated row per record
' with column 0 tinted from coBloc. The other form's grid is the only output, and any failure is
' reported in a message box.
Option Strict On
Option Explicit On

Public NotInheritable Class FilterForm

    ''' <summary>
    ''' Closes only this window; the grid on the other form keeps whatever the last search loaded.
    ''' </summary>
    Private Sub ExitButton_Click(ByVal Sender As Object, ByVal E As EventArgs) Handles ExitButton.Click
        Close()
    End Sub

    Private Sub FilterForm_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Puts the window 5 pixels in from the top and left edges of the screen each time it
        ' loads.
        Me.Top = 5
        Me.Left = 5
    End Sub

    ''' <summary>
    ''' Runs the text search: it builds a parameterised query for the selected record kind, clears
    ''' the shared grid and refills it from a data reader. The matching ShowAllButton_Click must
    ''' stay in step with it, since both write the same column layout.
    ''' </summary>
    Private Sub FilterButton_Click(Sender As Object, e As EventArgs) Handles FilterButton.Click
        Dim dbComand As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim Rs As OleDb.OleDbDataReader = Nothing
        Dim dbConnection As OleDb.OleDbConnection = Nothing
        Dim FlexOriginal As c1.win.c1flexgrid.C1FlexGrid
        Dim DatosOriginales As Boolean
        Dim tamFuente As Integer

        ' Font size is read from the per-user VB settings store (app "Agenda", section
        ' "Configuracion"), with "10" when nothing is stored. The conversion sits before the Try,
        ' so a stored value that is not a whole number is not handled by the Catch below.
        tamFuente = CType(GetSetting("Agenda", _
                           "Configuracion", _
                           "tamFuente", _
                           "10"), Integer)

        Try
            Dim fstyle As c1.win.c1flexgrid.CellStyle
            ' The Jet 4.0 provider opens the file whose path is the two values joined directly
            ' with no separator, so any separator must already be in one of them.
            Dim cPath As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & AppSettings.FifthDatabase & AuthorizationForm.gs_BD_Co_Loc_BD & ";"

            dbConnection = New OleDb.OleDbConnection(cPath)
            dbConnection.Open()

            dbComand.Connection = dbConnection

            ' Keeps the grid's current Redraw setting so it can be written back once the rows are
            ' added.
            DatosOriginales = My.Forms.ContenedorConsulta.FlexData.Redraw

            FlexOriginal = My.Forms.ContenedorConsulta.FlexData

            ' All three styles and the control itself get the same face and configured size, so
            ' header, plain and alternate rows match after a size change.
            FlexOriginal.Styles.Alternate.Font = New Font("MS Reference Sans Serif", tamFuente, FontStyle.Regular)
            FlexOriginal.Styles.Normal.Font = New Font("MS Reference Sans Serif", tamFuente, FontStyle.Regular)
            FlexOriginal.Styles.Fixed.Font = New Font("MS Reference Sans Serif", tamFuente, FontStyle.Regular)
            FlexOriginal.Font = New Font("MS Reference Sans Serif", tamFuente, FontStyle.Regular)

            ' Leaves only the first row, so every search starts empty. This runs before the query
            ' is chosen, so the grid is cleared even when the search then fails.
            FlexOriginal.Rows.Count = 1

            ' Each list index maps to one coTipo value; the trailing comments name the kinds.
            ' Index 0, or any index above 15, sets no CommandText, so ExecuteReader throws and the
            ' Catch shows its message over an empty grid.
            Select Case My.Forms.ContenedorConsulta.cboConsulta.SelectedIndex
                Case 1 ' Obligaciones
                    ' The ? placeholder takes the search text, and InStr(coTexto, ?) <> 0 keeps
                    ' records whose text contains it anywhere. The coAgd value is joined into the
                    ' SQL text rather than passed as a parameter.
                    dbComand.CommandText = "Select coEve, coFch, coFchHoraFin, coTexto, coNeto, coBloc, coColo, coStatus FROM CitaOtros WHERE coTipo = 4 AND coStatus = 2 AND ( InStr(coTexto, ?) <> 0 ) AND coAgd = " & AppSettings.SeventhDatabase & " ORDER BY coFch, coFchHoraFin"
                Case 2 ' Recordatorios
                    dbComand.CommandText = "Select coEve, coFch, coFchHoraFin, coTexto, coNeto, coBloc, coColo, coStatus FROM CitaOtros WHERE coTipo = 8 AND coStatus = 2 AND ( InStr(coTexto, ?) <> 0 ) AND coAgd = " & AppSettings.SeventhDatabase & " ORDER BY coFch, coFchHoraFin"
                Case 3 ' Cumpleaños
                    dbComand.CommandText = "Select coEve, coFch, coFchHoraFin, coTexto, coNeto, coBloc, coColo, coStatus FROM CitaOtros WHERE coTipo = 5 AND coStatus = 2 AND ( InStr(coTexto, ?) <> 0 ) AND coAgd = " & AppSettings.SeventhDatabase & " ORDER BY coFch, coFchHoraFin"
                Case 4 ' Festivos
                    dbComand.CommandText = "Select coEve, coFch, coFchHoraFin, coTexto, coNeto, coBloc, coColo, coStatus FROM CitaOtros WHERE coTipo = 6 AND coStatus = 2 AND ( InStr(coTexto, ?) <> 0 ) AND coAgd = " & AppSettings.SeventhDatabase & " ORDER BY coFch, coFchHoraFin"
                Case 5 ' Reuniones
                    dbComand.CommandText = "Select coEve, coFch, coFchHoraFin, coTexto, coNeto, coBloc, coColo, coStatus FROM CitaOtros WHERE coTipo = 7 AND coStatus = 2 AND ( InStr(coTexto, ?) <> 0 ) AND coAgd = " & AppSettings.SeventhDatabase & " ORDER BY coFch, coFchHoraFin"
                Case 6 ' Viajes
                    dbComand.CommandText = "Select coEve, coFch, coFchHoraFin, coTexto, coNeto, coBloc, coColo, coStatus FROM CitaOtros WHERE coTipo = 3 AND coStatus = 2 AND ( InStr(coTexto, ?) <> 0 ) AND coAgd = " & AppSettings.SeventhDatabase & " ORDER BY coFch, coFchHoraFin"
                Case 7 ' Tareas
                    dbComand.CommandText = "Select coEve, coFch, coFchHoraFin, coTexto, coNeto, coBloc, coColo, coStatus FROM CitaOtros WHERE coTipo = 9 AND coStatus = 2 AND ( InStr(coTexto, ?) <> 0 ) AND coAgd = " & AppSettings.SeventhDatabase & " ORDER BY coFch, coFchHoraFin"
                Case 8 ' Aniversarios
                    dbComand.CommandText = "Select coEve, coFch, coFchHoraFin, coTexto, coNeto, coBloc, coColo, coStatus FROM CitaOtros WHERE coTipo = 10 AND coStatus = 2 AND ( InStr(coTexto, ?) <> 0 ) AND coAgd = " & AppSettings.SeventhDatabase & " ORDER BY coFch, coFchHoraFin"
                Case 9 ' Llamadas
                    dbComand.CommandText = "Select coEve, coFch, coFchHoraFin, coTexto, coNeto, coBloc, coColo, coStatus FROM CitaOtros WHERE coTipo = 12 AND coStatus = 2 AND ( InStr(coTexto, ?) <> 0 ) AND coAgd = " & AppSettings.SeventhDatabase & " ORDER BY coFch, coFchHoraFin"
                Case 10 ' Mensajes
                    dbComand.CommandText = "Select coEve, coFch, coFchHoraFin, coTexto, coNeto, coBloc, coColo, coStatus FROM CitaOtros WHERE coTipo = 13 AND coStatus = 2 AND ( InStr(coTexto, ?) <> 0 ) AND coAgd = " & AppSettings.SeventhDatabase & " ORDER BY coFch, coFchHoraFin"
                Case 11 ' Cuentas de correo
                    dbComand.CommandText = "Select coEve, coFch, coFchHoraFin, coTexto, coNeto, coBloc, coColo, coStatus FROM CitaOtros WHERE coTipo = 11 AND coStatus = 2 AND ( InStr(coTexto, ?) <> 0 ) AND coAgd = " & AppSettings.SeventhDatabase & " ORDER BY coFch, coFchHoraFin"
                Case 12 ' Lista tareas
                    dbComand.CommandText = "Select coEve, coFch, coFchHoraFin, coTexto, coNeto, coBloc, coColo, coStatus FROM CitaOtros WHERE coTipo = 15 AND coStatus = 2 AND ( InStr(coTexto, ?) <> 0 ) AND coAgd = " & AppSettings.SeventhDatabase & " ORDER BY coFch, coFchHoraFin"
                Case 13 ' Direcciones
                    dbComand.CommandText = "Select coEve, coFch, coFchHoraFin, coTexto, coNeto, coBloc, coColo, coStatus FROM CitaOtros WHERE coTipo = 2 AND coStatus = 2 AND ( InStr(coTexto, ?) <> 0 ) AND coAgd = " & AppSettings.SeventhDatabase & " ORDER BY coFch, coFchHoraFin"
                Case 14 ' Telefonos
                    dbComand.CommandText = "Select coEve, coFch, coFchHoraFin, coTexto, coNeto, coBloc, coColo, coStatus FROM CitaOtros WHERE coTipo = 1 AND coStatus = 2 AND ( InStr(coTexto, ?) <> 0 ) AND coAgd = " & AppSettings.SeventhDatabase & " ORDER BY coFch, coFchHoraFin"
                Case 15 ' Cuentas corrientes
                    dbComand.CommandText = "Select coEve, coFch, coFchHoraFin, coTexto, coNeto, coBloc, coColo, coStatus FROM CitaOtros WHERE coTipo = 14 AND coStatus = 2 AND ( InStr(coTexto, ?) <> 0 ) AND coAgd = " & AppSettings.SeventhDatabase & " ORDER BY coFch, coFchHoraFin"
            End Select

            ' OleDb parameters are matched by position, not by name, so this single value fills
            ' the single ? whatever it is called. The text is trimmed and upper-cased before it is
            ' compared.
            dbComand.Parameters.AddWithValue("@texto", SearchTextBox.Text.Trim.ToUpper)

            Rs = dbComand.ExecuteReader()

            ' Read alone would already return False on an empty result; with no rows the grid
            ' simply stays at its first row.
            If Rs.HasRows = True Then
                Do While Rs.Read
                    ' One tab-separated string fills one new row, with column 0 left blank for the
                    ' colour. coFch and coFchHoraFin hold OLE Automation dates, where the whole
                    ' part counts days and the fraction is the time of day, so 0.5 past a whole
                    ' number is noon. coEve is selected but not placed in the row.
                    FlexOriginal.AddItem("" & Chr(9) & System.DateTime.FromOADate(CDbl(Rs.Item("coFch"))) & Chr(9) & System.DateTime.FromOADate(CDbl(Rs.Item("coFchHoraFin"))) & Chr(9) & CStr(Rs.Item("coTexto")) & Chr(9) & CDbl(Rs.Item("coNeto")) & Chr(9) & CInt(Rs.Item("coBloc")) & Chr(9) & CInt(Rs.Item("coColo")) & Chr(9) & CInt(Rs.Item("coStatus")))
                    ' Each row gets a style named after its coBloc number. Color.FromArgb reads
                    ' that Integer as packed ARGB bits, so -65536 (&HFFFF0000) gives opaque red.
                    fstyle = FlexOriginal.Styles.Add(CStr(Rs.Item("coBloc")))
                    fstyle.BackColor = Color.FromArgb(CInt(Rs.Item("coBloc")))
                    ' Rows.Count - 1 is the index of the row AddItem just appended, so only that
                    ' row's column 0 is tinted.
                    FlexOriginal.SetCellStyle((FlexOriginal.Rows.Count - 1), 0, fstyle)
                Loop
            End If

            ' Moves the cursor back to the first row and restores the saved Redraw setting before
            ' focus goes to the grid.
            FlexOriginal.Row = 0
            FlexOriginal.Redraw = DatosOriginales
            FlexOriginal.Focus()

            ' The Finally block closes it again, which also covers the error path; Close on an
            ' already closed OleDbConnection does nothing.
            dbConnection.Close()

            ' Clears only the local reference; the grid itself stays on the other form.
            FlexOriginal = Nothing

        Catch excepcion As Exception
            ' Any failure from opening, the query, or a conversion in the loop ends up here. Rows
            ' added before the failure stay in the grid.
            MessageBox.Show("No se puede filtrar debido al siguiente error : " & excepcion.Message & String.Empty, AppSettings.ErrorCaption, _
                                    MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            ' The reader is closed before its connection; both checks allow for a failure that
            ' happened before either object was created.
            If Rs IsNot Nothing Then Rs.Close()
            If dbConnection IsNot Nothing Then dbConnection.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Enter in the search box runs the same path as the Filter button, passing on the key event as
    ''' plain EventArgs.
    ''' </summary>
    Private Sub SearchTextBox_KeyDown(Sender As Object, e As KeyEventArgs) Handles SearchTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            FilterButton_Click(Sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Left empty: typing alone does not start a search.
    ''' </summary>
    Private Sub SearchTextBox_TextChanged(sender As Object, e As EventArgs) Handles SearchTextBox.TextChanged

    End Sub

    Private Sub HelpButton_Click(Sender As Object, e As EventArgs) Handles HelpButton.Click
        ' Opens the help file found by relative name, at topic "31".
        Help.ShowHelp(Me, "Agenda.chm", HelpNavigator.TopicId, "31")
    End Sub

    ''' <summary>
    ''' Same flow as FilterButton_Click without the text condition: every coStatus = 2 record of the
    ''' chosen kind for the coAgd value is loaded. The list-index to coTipo table must match the one
    ''' in FilterButton_Click.
    ''' </summary>
    Private Sub ShowAllButton_Click(sender As System.Object, e As System.EventArgs) Handles ShowAllButton.Click
        Dim dbComand As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim Rs As OleDb.OleDbDataReader = Nothing
        Dim dbConnection As OleDb.OleDbConnection = Nothing
        Dim FlexOriginal As c1.win.c1flexgrid.C1FlexGrid
        Dim DatosOriginales As Boolean
        Dim tamFuente As Integer

        ' Same settings lookup as the filter path, also outside the Try.
        tamFuente = CType(GetSetting("Agenda", _
                           "Configuracion", _
                           "tamFuente", _
                           "10"), Integer)

        Try
            Dim fstyle As c1.win.c1flexgrid.CellStyle
            Dim cPath As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & AppSettings.FifthDatabase & AuthorizationForm.gs_BD_Co_Loc_BD & ";"

            dbConnection = New OleDb.OleDbConnection(cPath)
            dbConnection.Open()

            dbComand.Connection = dbConnection

            ' Same save-and-restore of Redraw as in FilterButton_Click.
            DatosOriginales = My.Forms.ContenedorConsulta.FlexData.Redraw

            FlexOriginal = My.Forms.ContenedorConsulta.FlexData

            FlexOriginal.Styles.Alternate.Font = New Font("MS Reference Sans Serif", tamFuente, FontStyle.Regular)
            FlexOriginal.Styles.Normal.Font = New Font("MS Reference Sans Serif", tamFuente, FontStyle.Regular)
            FlexOriginal.Styles.Fixed.Font = New Font("MS Reference Sans Serif", tamFuente, FontStyle.Regular)
            FlexOriginal.Font = New Font("MS Reference Sans Serif", tamFuente, FontStyle.Regular)

            ' Clears the grid to its first row before the query runs, as in the filter path.
            FlexOriginal.Rows.Count = 1

            ' Each IN list holds a single value, so it works like the = test in
            ' FilterButton_Click. Index 0, or any index above 15, again leaves no command text,
            ' and the failure goes to the Catch.
            Select Case My.Forms.ContenedorConsulta.cboConsulta.SelectedIndex
                Case 1 ' Obligaciones
                    dbComand.CommandText = "Select coEve, coFch, coFchHoraFin, coTexto, coNeto, coBloc, coColo, coStatus FROM CitaOtros WHERE coTipo in (4) AND coStatus = 2 AND coAgd = " & AppSettings.SeventhDatabase & " ORDER BY coFch, coFchHoraFin"
                Case 2 ' Recordatorios
                    dbComand.CommandText = "Select coEve, coFch, coFchHoraFin, coTexto, coNeto, coBloc, coColo, coStatus FROM CitaOtros WHERE coTipo in (8) AND coStatus = 2 AND coAgd = " & AppSettings.SeventhDatabase & " ORDER BY coFch, coFchHoraFin"
                Case 3 ' cumpleaños
                    dbComand.CommandText = "Select coEve, coFch, coFchHoraFin, coTexto, coNeto, coBloc, coColo, coStatus FROM CitaOtros WHERE coTipo in (5) AND coStatus = 2 AND coAgd = " & AppSettings.SeventhDatabase & " ORDER BY coFch, coFchHoraFin"
                Case 4 ' festivos
                    dbComand.CommandText = "Select coEve, coFch, coFchHoraFin, coTexto, coNeto, coBloc, coColo, coStatus FROM CitaOtros WHERE coTipo in (6) AND coStatus = 2 AND coAgd = " & AppSettings.SeventhDatabase & " ORDER BY coFch, coFchHoraFin"
                Case 5 ' reuniones
                    dbComand.CommandText = "Select coEve, coFch, coFchHoraFin, coTexto, coNeto, coBloc, coColo, coStatus FROM CitaOtros WHERE coTipo in (7) AND coStatus = 2 AND coAgd = " & AppSettings.SeventhDatabase & " ORDER BY coFch, coFchHoraFin"
                Case 6 ' viajes
                    dbComand.CommandText = "Select coEve, coFch, coFchHoraFin, coTexto, coNeto, coBloc, coColo, coStatus FROM CitaOtros WHERE coTipo in (3) AND coStatus = 2 AND coAgd = " & AppSettings.SeventhDatabase & " ORDER BY coFch, coFchHoraFin"
                Case 7 ' tareas
                    dbComand.CommandText = "Select coEve, coFch, coFchHoraFin, coTexto, coNeto, coBloc, coColo, coStatus FROM CitaOtros WHERE coTipo in (9) AND coStatus = 2 AND coAgd = " & AppSettings.SeventhDatabase & " ORDER BY coFch, coFchHoraFin"
                Case 8 ' aniversarios
                    dbComand.CommandText = "Select coEve, coFch, coFchHoraFin, coTexto, coNeto, coBloc, coColo, coStatus FROM CitaOtros WHERE coTipo in (10) AND coStatus = 2 AND coAgd = " & AppSettings.SeventhDatabase & " ORDER BY coFch, coFchHoraFin"
                Case 9 ' llamadas
                    dbComand.CommandText = "Select coEve, coFch, coFchHoraFin, coTexto, coNeto, coBloc, coColo, coStatus FROM CitaOtros WHERE coTipo in (12) AND coStatus = 2 AND coAgd = " & AppSettings.SeventhDatabase & " ORDER BY coFch, coFchHoraFin"
                Case 10 ' mensajes
                    dbComand.CommandText = "Select coEve, coFch, coFchHoraFin, coTexto, coNeto, coBloc, coColo, coStatus FROM CitaOtros WHERE coTipo in (13) AND coStatus = 2 AND coAgd = " & AppSettings.SeventhDatabase & " ORDER BY coFch, coFchHoraFin"
                Case 11 ' cuentas de correo
                    dbComand.CommandText = "Select coEve, coFch, coFchHoraFin, coTexto, coNeto, coBloc, coColo, coStatus FROM CitaOtros WHERE coTipo in (11) AND coStatus = 2 AND coAgd = " & AppSettings.SeventhDatabase & " ORDER BY coFch, coFchHoraFin"
                Case 12 ' lista 
                    dbComand.CommandText = "Select coEve, coFch, coFchHoraFin, coTexto, coNeto, coBloc, coColo, coStatus FROM CitaOtros WHERE coTipo in (15) AND coStatus = 2 AND coAgd = " & AppSettings.SeventhDatabase & " ORDER BY coFch, coFchHoraFin"
                Case 13 ' direcciones
                    dbComand.CommandText = "Select coEve, coFch, coFchHoraFin, coTexto, coNeto, coBloc, coColo, coStatus FROM CitaOtros WHERE coTipo in (2) AND coStatus = 2 AND coAgd = " & AppSettings.SeventhDatabase & " ORDER BY coFch, coFchHoraFin"
                Case 14 ' telefonos
                    dbComand.CommandText = "Select coEve, coFch, coFchHoraFin, coTexto, coNeto, coBloc, coColo, coStatus FROM CitaOtros WHERE coTipo in (1) AND coStatus = 2 AND coAgd = " & AppSettings.SeventhDatabase & " ORDER BY coFch, coFchHoraFin"
                Case 15 ' cuentas corrientes
                    dbComand.CommandText = "Select coEve, coFch, coFchHoraFin, coTexto, coNeto, coBloc, coColo, coStatus FROM CitaOtros WHERE coTipo in (14) AND coStatus = 2 AND coAgd = " & AppSettings.SeventhDatabase & " ORDER BY coFch, coFchHoraFin"
            End Select

            ' No parameter is added here because these queries contain no ? placeholder.
            Rs = dbComand.ExecuteReader()

            If Rs.HasRows = True Then
                Do While Rs.Read
                    ' Same row layout and date conversion as FilterButton_Click, so both paths
                    ' fill the grid identically.
                    FlexOriginal.AddItem("" & Chr(9) & System.DateTime.FromOADate(CDbl(Rs.Item("coFch"))) & Chr(9) & System.DateTime.FromOADate(CDbl(Rs.Item("coFchHoraFin"))) & Chr(9) & CStr(Rs.Item("coTexto")) & Chr(9) & CDbl(Rs.Item("coNeto")) & Chr(9) & CInt(Rs.Item("coBloc")) & Chr(9) & CInt(Rs.Item("coColo")) & Chr(9) & CInt(Rs.Item("coStatus")))
                    ' As in the filter path, the style is named after the coBloc number and its
                    ' Integer is read as packed ARGB for the column 0 tint.
                    fstyle = FlexOriginal.Styles.Add(CStr(Rs.Item("coBloc")))
                    fstyle.BackColor = Color.FromArgb(CInt(Rs.Item("coBloc")))
                    FlexOriginal.SetCellStyle((FlexOriginal.Rows.Count - 1), 0, fstyle)
                Loop
            End If

            FlexOriginal.Row = 0
            FlexOriginal.Redraw = DatosOriginales
            FlexOriginal.Focus()

            ' Closed here on success and again in Finally for every path.
            dbConnection.Close()

            FlexOriginal = Nothing

        Catch excepcion As Exception
            ' Same message text as the filter path, so the user cannot tell which button failed.
            MessageBox.Show("No se puede filtrar debido al siguiente error : " & excepcion.Message & String.Empty, AppSettings.ErrorCaption, _
                                    MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            ' Reader first, then connection, each only if it was created.
            If Rs IsNot Nothing Then Rs.Close()
            If dbConnection IsNot Nothing Then dbConnection.Close()
        End Try
    End Sub

End Class
