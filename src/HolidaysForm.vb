Imports AppSettings

''' <summary>
''' Form that maintains table lb_festivos in garagen.mdb under the SixthDatabase folder, in three
''' modes picked by option buttons: import a whole year from a downloaded database, delete a whole
''' year, or edit rows one by one through HolidayGrid. Every handler opens its own OleDb connection
''' and closes it before returning. Grid columns are 0 date, 1 to 3 the three holiday texts
''' (a_FESTCOM1 to a_FESTCOM3) and 4 the row's A_ID.
''' </summary>
Public NotInheritable Class HolidaysForm
    ''' <summary>
    ''' Row last selected in HolidayGrid, written by guardarEn on every SelChange; no other shown
    ''' code reads it.
    ''' </summary>
    Dim RowSelAnte As Long
    ' Format of the dates written between # in the SQL; the help file and its holidays topic.
    Private Const fecha As String = "MM\/dd\/yyyy"
    Private Const sayudas As String = "Ayuda.chm"
    Private Const festivos As String = "8010"

    ''' <summary>
    ''' Enables the controls of whichever option is checked and disables the rest; if no option is
    ''' checked nothing changes. The date box and the three text boxes stay enabled in delete-year
    ''' mode even though the grid and its buttons are off.
    ''' </summary>
    Public Sub RefreshModeState()
        ' Automatic mode: only the download year combo and its button are usable.
        If Me.AutoUpdateOption.Checked = True Then
            Me.Year1Label.Enabled = True
            Me.AutoYearCombo.Enabled = True
            Me.AutoUpdateButton.Enabled = True
            Me.Year2Label.Enabled = False
            Me.DeleteYearButton.Enabled = False
            Me.DeleteYearCombo.Enabled = False
            Me.Year3Label.Enabled = False
            Me.ManualCombo.Enabled = False
            Me.HolidayGrid.Enabled = False
            Me.AddButton.Enabled = False
            Me.ModifyButton.Enabled = False
            Me.DeleteManualButton.Enabled = False
            Me.DateEdit.Enabled = False
            Me.StateTextBox.Enabled = False
            Me.AutonomyTextBox.Enabled = False
            Me.LocalTextBox.Enabled = False

        ElseIf Me.DeleteYearOption.Checked = True Then
            Me.Year1Label.Enabled = False
            Me.AutoYearCombo.Enabled = False
            Me.AutoUpdateButton.Enabled = False
            Me.Year2Label.Enabled = True
            Me.DeleteYearButton.Enabled = True
            Me.DeleteYearCombo.Enabled = True
            Me.Year3Label.Enabled = False
            Me.ManualCombo.Enabled = False
            Me.HolidayGrid.Enabled = False
            Me.AddButton.Enabled = False
            Me.ModifyButton.Enabled = False
            Me.DeleteManualButton.Enabled = False
            ' In delete-year mode the editors stay enabled although no enabled button uses them.
            Me.DateEdit.Enabled = True
            Me.StateTextBox.Enabled = True
            Me.AutonomyTextBox.Enabled = True
            Me.LocalTextBox.Enabled = True

        ElseIf Me.ManualOption.Checked = True Then
            ' Manual mode: the grid, the editors and the add, modify and delete buttons are
            ' usable; the year combos of the other two modes are not.
            Me.Year1Label.Enabled = False
            Me.AutoYearCombo.Enabled = False
            Me.AutoUpdateButton.Enabled = False
            Me.Year2Label.Enabled = False
            Me.DeleteYearButton.Enabled = False
            Me.DeleteYearCombo.Enabled = False
            Me.Year3Label.Enabled = True
            Me.ManualCombo.Enabled = True
            Me.HolidayGrid.Enabled = True
            Me.AddButton.Enabled = True
            Me.ModifyButton.Enabled = True
            Me.DeleteManualButton.Enabled = True
            Me.DateEdit.Enabled = True
            Me.StateTextBox.Enabled = True
            Me.AutonomyTextBox.Enabled = True
            Me.LocalTextBox.Enabled = True

        End If
    End Sub


    ''' <summary>
    ''' Replaces the chosen year's holidays in garagen.mdb with those of a downloaded
    ''' festividades.mdb. The temp folder is cleared, the zip is downloaded and its first entry
    ''' extracted, and that year's rows are read from the downloaded lb_festivos. After the user
    ''' confirms, the year is deleted locally and each non-empty text column of every source row is
    ''' inserted as its own row. A source row with all three columns filled therefore becomes three
    ''' local rows, each with only one column set.
    ''' </summary>
    Private Sub DescargarFestivos(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoUpdateButton.Click
        Dim iSql As New OleDb.OleDbCommand
        Dim oDrFest As OleDb.OleDbDataReader = Nothing
        Dim oCFestivos As OleDb.OleDbConnection = Nothing
        Dim cFestivosI As New OleDb.OleDbCommand
        Dim oCFestividadesI As OleDb.OleDbConnection = Nothing
        Dim strFechaI, strFechaF As String
        Dim cLocalidad, cAutonomica, cEstatal As String
        ' Without a year there is no date range to build, so the handler stops before touching any
        ' file.
        If AutoYearCombo.Text = String.Empty Then
            MessageBox.Show("Seleccione un año para hacer la descarga de los festivos", ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            AutoYearCombo.Focus()
            Exit Sub
        End If
        Try
            ' The start and end dates are written day first and reparsed by CDate with the current
            ' culture, then rewritten in fecha format; for 2024 this gives 01/01/2024 and
            ' 12/31/2024. The parse relies on the culture reading the day before the month.
            strFechaI = "01/01/" & AutoYearCombo.Text & ""
            strFechaF = "31/12/" & AutoYearCombo.Text & ""
            strFechaI = Format(CDate(strFechaI), fecha)
            strFechaF = Format(CDate(strFechaF), fecha)
            ' Creates the temp folder if needed and removes any earlier mdb and zip, so the
            ' existence check after the download only sees this download's file and the extraction
            ' does not meet an old copy.
            If System.IO.Directory.Exists(String.Empty & SixthDatabase & _
                                      "\temp\") = False Then
                System.IO.Directory.CreateDirectory(String.Empty & SixthDatabase & "\temp\")
            End If
            If System.IO.File.Exists(String.Empty & SixthDatabase & _
                                      "\temp\festividades.mdb") = True Then
                System.IO.File.Delete(String.Empty & SixthDatabase & _
                                      "\temp\festividades.mdb")
            End If

            If System.IO.File.Exists(String.Empty & SixthDatabase & _
                                      "\temp\festividades.zip") = True Then
                System.IO.File.Delete(String.Empty & SixthDatabase & _
                                      "\temp\festividades.zip")
            End If

        Catch ex As System.IO.IOException
            ' This Try only catches IOException from the folder and file calls; the handler stops
            ' here, before any download.
            MessageBox.Show("Error al borrar los ficheros temporales" & ex.Message, ErrorCaption, _
                       MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End Try
        Me.Cursor = Cursors.Arrow
        ' DownloadFile blocks the form until the file is written; a failure throws and lands in
        ' the outer Catch.
        Dim DescargaFichero As New System.Net.WebClient
        Try
            DescargaFichero.DownloadFile("http://www.holidays-download.example/descargas/festividades.zip", String.Empty & _
                                   SixthDatabase & "\temp\festividades.zip")

            ' The archive must exist before it is opened; otherwise the user is told the download
            ' failed.
            If System.IO.File.Exists(String.Empty & SixthDatabase & _
                     "\temp\festividades.zip") = True Then
                ' Only the first entry of the archive is extracted, and the connection below
                ' expects it to appear as festividades.mdb in the temp folder.
                Dim ZipFest As New C1.C1Zip.C1ZipFile
                ZipFest.Open(SixthDatabase & "\temp\festividades.zip")
                ZipFest.Entries.Extract(0)
                Dim cadenaConxF As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & SixthDatabase & "\temp\festividades.mdb"""""
                oCFestividadesI = New OleDb.OleDbConnection(cadenaConxF)
                oCFestividadesI.Open()
                iSql.Connection = oCFestividadesI
                ' Both ends are inclusive, so the reader gets every row from 1 January to 31
                ' December of the chosen year.
                iSql.CommandText = "SELECT * FROM lb_festivos" & _
                               " WHERE a_fecha >= #" & strFechaI & "#" & _
                               " AND a_fecha <= #" & strFechaF & "#"
                oDrFest = iSql.ExecuteReader()
                ' The local database is opened only when there is something to import.
                If oDrFest.HasRows Then
                    Dim cadenaConx As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & SixthDatabase & "\garagen.mdb"""""
                    oCFestivos = New OleDb.OleDbConnection(cadenaConx)
                    oCFestivos.Open()
                    cFestivosI.Connection = oCFestivos
                    ' Button1 (Yes) is the default, so pressing Enter confirms the replacement.
                    If MessageBox.Show("¿Desea actualizar sus festivos de " & AutoYearCombo.Text & "?", ErrorCaption, MessageBoxButtons.YesNo, _
                                   MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, _
                                   0) = Windows.Forms.DialogResult.Yes Then
                        ' The whole year is deleted before inserting, so re-running the import
                        ' does not duplicate rows; rows added by hand for that year are deleted
                        ' too.
                        cFestivosI.CommandText = "DELETE * FROM lb_festivos" & _
                                " WHERE A_FECHA >= #" & strFechaI & _
                                "# and A_FECHA <= #" & strFechaF & "#"
                        cFestivosI.ExecuteNonQuery()
                        ' The reader stays open on the downloaded database's connection while
                        ' cFestivosI writes through the other connection; two connections are
                        ' needed because an open reader blocks other commands on its own
                        ' connection.
                        While oDrFest.Read()
                            cLocalidad = String.Empty
                            cAutonomica = String.Empty
                            cEstatal = String.Empty
                            ' strFechaI is no longer needed as the range start once the DELETE has
                            ' run, so it now holds the current row's date in fecha format.
                            strFechaI = Format(oDrFest("A_FECHA"), fecha)
                            ' The DBNull test must come first because CStr of DBNull throws; a
                            ' column that is null or empty produces no row.
                            If Not IsDBNull(oDrFest("A_FESTCOM1")) Then
                                If CStr(oDrFest("A_FESTCOM1")) <> String.Empty Then
                                    cLocalidad = oDrFest("A_FESTCOM1").ToString
                                    cFestivosI.CommandText = "INSERT INTO lb_festivos (a_fecha, a_FESTCOM1)" & _
                                                " VALUES(#" & strFechaI & "#, ?)"
                                    ' cFestivosI is reused for every insert, so its old parameter
                                    ' is cleared first. OleDb binds ? placeholders by position,
                                    ' and the single value fills the only ? in the statement.
                                    cFestivosI.Parameters.Clear()
                                    cFestivosI.Parameters.AddWithValue("@festivo", cLocalidad)
                                    cFestivosI.ExecuteNonQuery()
                                End If
                            End If
                            ' The second text column is copied the same way into a_FESTCOM2.
                            If Not IsDBNull(oDrFest("A_FESTCOM2")) Then
                                If CStr(oDrFest("A_FESTCOM2")) <> String.Empty Then
                                    cAutonomica = oDrFest("A_FESTCOM2").ToString
                                    cFestivosI.CommandText = "INSERT INTO lb_festivos (a_fecha, a_FESTCOM2)" & _
                                                " VALUES(#" & strFechaI & "#, ?)"
                                    cFestivosI.Parameters.Clear()
                                    cFestivosI.Parameters.AddWithValue("@festivo", cAutonomica)
                                    cFestivosI.ExecuteNonQuery()
                                End If
                            End If
                            ' The third text column is copied the same way into a_FESTCOM3.
                            If Not IsDBNull(oDrFest("A_FESTCOM3")) Then
                                If CStr(oDrFest("A_FESTCOM3")) <> String.Empty Then
                                    cEstatal = oDrFest("A_FESTCOM3").ToString
                                    cFestivosI.CommandText = "INSERT INTO lb_festivos (a_fecha, a_FESTCOM3)" & _
                                                " VALUES(#" & strFechaI & "#, ?)"
                                    cFestivosI.Parameters.Clear()
                                    cFestivosI.Parameters.AddWithValue("@festivo", cEstatal)
                                    cFestivosI.ExecuteNonQuery()
                                End If
                            End If
                        End While
                        ' On success the reader and both connections are closed here, since the
                        ' Catch below only runs on errors.
                        MessageBox.Show("Proceso finalizado", ErrorCaption, _
                                       MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Me.Cursor = Cursors.[Default]
                        oDrFest.Close()
                        oCFestividadesI.Close()
                        oCFestivos.Close()
                    Else
                        ' If the user answers No, nothing is deleted or inserted and the open
                        ' resources are closed before leaving.
                        Me.Cursor = Cursors.[Default]
                        oDrFest.Close()
                        oCFestividadesI.Close()
                        oCFestivos.Close()
                        Exit Sub
                    End If

                Else
                    ' The local connection was never opened on this path, so only the reader and
                    ' the downloaded database's connection need closing.
                    MessageBox.Show("No hay festivos en el año seleccionado", ErrorCaption, _
                                               MessageBoxButtons.OK, MessageBoxIcon.Information)
                    If Not oDrFest.IsClosed Then
                        oDrFest.Close()
                    End If
                    If Not oCFestividadesI.State = ConnectionState.Closed Then
                        oCFestividadesI.Close()
                    End If
                    Exit Sub
                End If

            Else
                ' The download returned without error but the zip is missing, so nothing is
                ' extracted or written.
                MessageBox.Show("Existe un problema al descargar los festivos.", ErrorCaption, _
                 MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Cursor = Cursors.[Default]
            End If

        Catch ex As Exception
            ' Any error from the download, extraction or SQL lands here. Each object is closed
            ' only if it was created, because the Dim lines set them to Nothing.
            MessageBox.Show("Error al borrar los ficheros temporales" & ex.Message, ErrorCaption, _
                           MessageBoxButtons.OK, MessageBoxIcon.Information)
            MessageBox.Show("Existe un problema al descargar los festivos.", ErrorCaption, _
                        MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Cursor = Cursors.[Default]
            If oDrFest IsNot Nothing AndAlso Not oDrFest.IsClosed Then
                oDrFest.Close()
            End If
            If oCFestividadesI IsNot Nothing Then
                oCFestividadesI.Close()
            End If
            If oCFestivos IsNot Nothing Then
                oCFestivos.Close()
            End If

        End Try


    End Sub

    ''' <summary>
    ''' Deletes every row of lb_festivos dated within the year chosen in DeleteYearCombo, after a
    ''' read confirms there are any and the user agrees.
    ''' </summary>
    Private Sub EliminarAño(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteYearButton.Click
        Dim iSql As New OleDb.OleDbCommand
        Dim oDrFest As OleDb.OleDbDataReader = Nothing
        Dim oCFestivos As OleDb.OleDbConnection = Nothing

        If DeleteYearCombo.Text = String.Empty Then
            MessageBox.Show("Seleccione un año a eliminar", ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            DeleteYearCombo.Focus()
            Exit Sub
        End If
        Me.Cursor = Cursors.Arrow

        Try

            Dim strFechaI, strFechaF As String
            ' Same day-first build and reformat as in DescargarFestivos; for 2023 the range
            ' becomes 01/01/2023 to 12/31/2023.
            strFechaI = "01/01/" & DeleteYearCombo.Text & ""
            strFechaF = "31/12/" & DeleteYearCombo.Text & ""
            strFechaI = Format(CDate(strFechaI), fecha)
            strFechaF = Format(CDate(strFechaF), fecha)
            Dim cadenaConx As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & SixthDatabase & "\garagen.mdb"""""
            oCFestivos = New OleDb.OleDbConnection(cadenaConx)
            oCFestivos.Open()
            iSql.Connection = oCFestivos
            ' This SELECT only tests whether the year has rows; its reader is closed before the
            ' DELETE because a connection with an open reader cannot run another command.
            Dim sInsert As String = "SELECT * FROM lb_Festivos" & _
                                    " WHERE A_FECHA >= #" & strFechaI & _
                                    "# and A_FECHA <= #" & strFechaF & "#"
            iSql.CommandText = sInsert
            oDrFest = iSql.ExecuteReader()
            If oDrFest.HasRows Then
                oDrFest.Close()
                If MessageBox.Show("¿Desea eliminar toda la información de " & DeleteYearCombo.Text & "", ErrorCaption, MessageBoxButtons.YesNo, _
                                    MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, _
                                    0) = Windows.Forms.DialogResult.Yes Then
                    ' DELETE * is Jet syntax; the same inclusive range as the SELECT removes
                    ' exactly the rows that were found.
                    iSql.CommandText = "DELETE * FROM lb_festivos" & _
                        " WHERE A_FECHA >= #" & strFechaI & _
                        "# and A_FECHA <= #" & strFechaF & "#"
                    iSql.ExecuteNonQuery()
                    MessageBox.Show("Proceso finalizado", ErrorCaption, _
                                 MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.Cursor = Cursors.Default
                    oCFestivos.Close()
                Else
                    Me.Cursor = Cursors.Default
                    oCFestivos.Close()
                    Exit Sub
                End If
            Else
                ' With no rows the connection is still open here; the final block closes it.
                MessageBox.Show("No existen festivos en el año indicado", ErrorCaption, _
                               MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Cursor = Cursors.Default
            End If

        Catch ex As Exception
            MessageBox.Show("Error al borrar los ficheros temporales" & ex.Message, ErrorCaption, _
                           MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Cursor = Cursors.Default
        End Try
        ' Runs on every path that reaches it. The empty Catch absorbs errors such as reading State
        ' when the connection was never created.
        Try
            If oDrFest IsNot Nothing AndAlso Not oDrFest.IsClosed Then
                oDrFest.Close()
            End If
            If Not oCFestivos.State = ConnectionState.Closed Then
                oCFestivos.Close()
            End If
        Catch ex As Exception

        End Try
    End Sub


    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitButton.Click
        ' Closing the form discards any unsaved values in the editors.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reloads HolidayGrid with the rows of the year in ManualCombo. It runs when the combo
    ''' selection changes and again from AñadirFestivos after an insert.
    ''' </summary>
    Private Sub ConsultarLista(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManualCombo.SelectedIndexChanged
        Dim iSql As New OleDb.OleDbCommand
        Dim oDrFest As OleDb.OleDbDataReader = Nothing
        Dim oCFestividades As OleDb.OleDbConnection = Nothing
        Dim strFechaI, strFechaF As String
        If ManualCombo.Text = String.Empty Then
            MessageBox.Show("Seleccione un año para consultar sus festivos", ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ManualCombo.Focus()
            Exit Sub
        End If
        Me.Cursor = Cursors.Arrow

        Try
            ' Builds the range the same way as the other handlers: 1 January to 31 December,
            ' reformatted to fecha.
            strFechaI = "01/01/" & ManualCombo.Text
            strFechaF = "31/12/" & ManualCombo.Text
            strFechaI = Format(CDate(strFechaI), fecha)
            strFechaF = Format(CDate(strFechaF), fecha)
            Dim cadenaConx As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & SixthDatabase & "\garagen.mdb"""""
            oCFestividades = New OleDb.OleDbConnection(cadenaConx)
            oCFestividades.Open()
            iSql.Connection = oCFestividades
            iSql.CommandText = "SELECT * FROM lb_festivos" & _
                               " WHERE a_fecha >= #" & strFechaI & _
                               "# and a_fecha <= #" & strFechaF & "#"
            oDrFest = iSql.ExecuteReader()
            With Me.HolidayGrid
                If oDrFest.HasRows Then
                    ' Setting Rows.Count to 1 keeps only the header row, so earlier data rows are
                    ' cleared before the new ones are added.
                    .Rows.Count = 1
                    While oDrFest.Read()
                        ' AddItem splits the tab-separated text into columns in order. Field 1
                        ' goes to column 0, fields 2 to 4 to columns 1 to 3, and field 0 to column
                        ' 4, so the code assumes SELECT * returns A_ID first and then the date and
                        ' the three texts. A row (7, 6 January, "Reyes", "", "") becomes date
                        ' text, Reyes, empty, empty, 7.
                        .AddItem(CDate(oDrFest(1)) & Chr(9) & oDrFest(2).ToString & Chr(9) & _
                                 oDrFest(3).ToString & Chr(9) & oDrFest(4).ToString & Chr(9) & _
                                 CLng(oDrFest(0)))
                    End While
                Else
                    ' A year with no rows leaves the grid showing only its header.
                    .Rows.Count = 1
                    Me.Cursor = Cursors.Default
                    oDrFest.Close()
                    oCFestividades.Close()
                    Exit Sub
                End If
            End With

        Catch ex As Exception
            MessageBox.Show("Error al consultar festivos" & ex.Message, ErrorCaption, _
                           MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Cursor = Cursors.Default

        End Try
        ' Final cleanup; errors raised while closing are ignored.
        Try
            If oDrFest IsNot Nothing AndAlso Not oDrFest.IsClosed Then
                oDrFest.Close()
            End If
            If Not oCFestividades.State = ConnectionState.Closed Then
                oCFestividades.Close()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Fills all three year combos from next year down to 2005 inclusive, so in 2024 each gets 2025
    ''' to 2005, 21 items. It then sizes the grid columns and lines the editors up under them.
    ''' </summary>
    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim i As Integer
            For i = Year(Now) + 1 To 2005 Step -1
                AutoYearCombo.Items.Add(i)
                DeleteYearCombo.Items.Add(i)
                ManualCombo.Items.Add(i)
            Next i
            With Me.HolidayGrid
                ' Columns 1 to 3 share the width left after column 0 and the vertical scroll bar,
                ' less 2 pixels each; for a 600 wide grid, column 0 at 100 and a 17 pixel scroll
                ' bar, each gets 483 / 3 - 2 = 161 - 2 = 159.
                .Cols.Item(1).Width = CInt((.Width - .Cols.Item(0).Width - SystemInformation.VerticalScrollBarWidth) / 3) - 2
                .Cols.Item(2).Width = .Cols.Item(1).Width
                .Cols.Item(3).Width = .Cols.Item(1).Width
                ' Each editor is one pixel narrower than its column and placed 2 pixels after the
                ' previous one, so the date box and three text boxes line up with grid columns 0
                ' to 3.
                Me.DateEdit.Width = .Cols.Item(0).Width - 1
                Me.StateTextBox.Width = .Cols.Item(1).Width - 1
                Me.AutonomyTextBox.Width = Me.StateTextBox.Width
                Me.LocalTextBox.Width = Me.StateTextBox.Width
                Me.StateTextBox.Left = Me.DateEdit.Location.X + Me.DateEdit.Width + 2
                Me.AutonomyTextBox.Left = Me.StateTextBox.Location.X + Me.StateTextBox.Width + 2
                Me.LocalTextBox.Left = Me.AutonomyTextBox.Location.X + Me.AutonomyTextBox.Width + 2
                ' The header row is made at least 25 pixels high; any layout error is ignored by
                ' the empty Catch.
                If .Rows.Item(0).Height < 25 Then
                    .Rows.Item(0).Height = 25
                End If
            End With

        Catch
        End Try
    End Sub

    ''' <summary>
    ''' The three CheckedChanged handlers all call RefreshModeState. Each click fires it for the
    ''' option being cleared and the one being set, and since RefreshModeState only reads which
    ''' option is checked, both calls leave the same state.
    ''' </summary>
    Private Sub VerMante(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManualOption.CheckedChanged
        RefreshModeState()
    End Sub
    Private Sub VerMante1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoUpdateOption.CheckedChanged
        RefreshModeState()
    End Sub
    Private Sub VerMante2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteYearOption.CheckedChanged
        RefreshModeState()
    End Sub


    ''' <summary>
    ''' Copies the selected grid row into the editors and its A_ID into IdLabel, which
    ''' Modificarregistro uses as the key of its UPDATE. On the header row CDate fails first, so
    ''' nothing is copied and the empty Catch hides the error.
    ''' </summary>
    Private Sub CargarRegistro(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HolidayGrid.DoubleClick
        Dim xCombo As C1.Win.C1FlexGrid.C1FlexGrid
        xCombo = HolidayGrid
        Try

            Me.DateEdit.Text = CDate(xCombo.Item(xCombo.RowSel, 0))
            Me.StateTextBox.Text = xCombo.Item(xCombo.RowSel, 1)
            Me.AutonomyTextBox.Text = xCombo.Item(xCombo.RowSel, 2)
            Me.LocalTextBox.Text = xCombo.Item(xCombo.RowSel, 3)
            Me.IdLabel.Text = xCombo.Item(xCombo.RowSel, 4)
        Catch
        End Try
        xCombo = Nothing

    End Sub

    Private Sub guardarEn(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HolidayGrid.SelChange
        ' Runs on every selection change in the grid.
        RowSelAnte = HolidayGrid.RowSel
    End Sub

    ''' <summary>
    ''' Inserts one row from the editors, then reloads the grid and clears the editors for the next
    ''' entry. A date and at least one of the three texts are required.
    ''' </summary>
    Private Sub AñadirFestivos(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddButton.Click
        Dim iSql As New OleDb.OleDbCommand
        Dim oDrFest As OleDb.OleDbDataReader = Nothing
        Dim oCFestividades As OleDb.OleDbConnection = Nothing
        If Me.DateEdit.Text = String.Empty Then
            MessageBox.Show("Introduzca al menos una fecha", ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.DateEdit.Focus()
            Exit Sub
        End If
        ' Rejects the entry only when all three texts are empty; one filled text is enough.
        If Me.StateTextBox.Text = String.Empty And Me.AutonomyTextBox.Text = String.Empty And Me.LocalTextBox.Text = String.Empty Then
            MessageBox.Show("Debe introducir al menos un festivo", ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim xEstatal As String = Me.StateTextBox.Text
        Dim xAuton As String = Me.AutonomyTextBox.Text
        Dim xLocal As String = Me.LocalTextBox.Text

        Me.Cursor = Cursors.Arrow
        Try
            Dim cadenaConx As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & SixthDatabase & "\garagen.mdb"""""
            oCFestividades = New OleDb.OleDbConnection(cadenaConx)
            oCFestividades.Open()
            iSql.Connection = oCFestividades
            ' The date goes in as a # literal in fecha format, and the three texts are bound by
            ' position to the ? marks. StateTextBox fills a_FESTCOM1, AutonomyTextBox a_FESTCOM2
            ' and LocalTextBox a_FESTCOM3, so the order of the AddWithValue calls must match.
            Dim sInsert As String = "INSERT INTO lb_festivos" & _
                                      " (a_fecha, a_FESTCOM1, a_FESTCOM2, a_FESTCOM3)" & _
                                      " VALUES(#" & Format(Me.DateEdit.Value, fecha) & _
                                      "#, ?, ?, ?)"

            iSql.CommandText = sInsert
            iSql.Parameters.AddWithValue("@festcom1", xEstatal)
            iSql.Parameters.AddWithValue("@festcom2", xAuton)
            iSql.Parameters.AddWithValue("@festcom3", xLocal)
            Dim filas As Long = iSql.ExecuteNonQuery()
            If filas = 1 Then
                Dim xcombo As C1.Win.C1FlexGrid.C1FlexGrid
                xcombo = Me.HolidayGrid
                ' The command is reused for SELECT @@IDENTITY, so the three insert parameters are
                ' cleared first. Jet returns the identity for the connection that made the insert,
                ' so the same open connection is needed.
                iSql.Parameters.Clear()
                iSql.CommandText = "SELECT @@IDENTITY"
                oDrFest = iSql.ExecuteReader()
                oDrFest.Read()
                Dim novaId As Long = oDrFest.Item("@@IDENTITY")
                ' The reload shows the year selected in ManualCombo, so a holiday dated in another
                ' year is saved but does not appear in the grid.
                ConsultarLista(sender, e)
                ' Scrolls the grid so its last row is the top visible row.
                xcombo.TopRow = xcombo.Rows.Count - 1
                ' Clearing the editors and focusing the date box prepares the form for the next
                ' entry.
                Me.DateEdit.Value = Nothing
                Me.StateTextBox.Text = String.Empty
                Me.AutonomyTextBox.Text = String.Empty
                Me.LocalTextBox.Text = String.Empty
                Me.DateEdit.Focus()
                xcombo = Nothing
            End If
            ' The reader and this handler's connection are closed after the reload, which used its
            ' own connection.
            If Not oDrFest.IsClosed Then
                oDrFest.Close()
            End If
            If Not oCFestividades.State = ConnectionState.Closed Then
                oCFestividades.Close()
            End If

        Catch ex As Exception
            ' The connection is closed only if it reached the Open state.
            MessageBox.Show("Error al añadir registro" & ex.Message, ErrorCaption, _
                           MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Cursor = Cursors.Default
            If oCFestividades.State = ConnectionState.Open Then
                oCFestividades.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the selected grid row from lb_festivos by its A_ID and removes it from the grid. Row
    ''' 0 is the header, so it is rejected.
    ''' </summary>
    Private Sub EliminarLista(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteManualButton.Click
        Dim iSql As New OleDb.OleDbCommand
        Dim oCFestividades As OleDb.OleDbConnection = Nothing
        Dim xCombo As C1.Win.C1FlexGrid.C1FlexGrid
        xCombo = HolidayGrid
        If xCombo.RowSel = 0 Then
            MessageBox.Show("Seleccione un registro para eliminar", ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            xCombo.Focus()
            Exit Sub
        Else
            ' The confirmation names the date and the first non-empty of text columns 1 to 3; if
            ' all three are empty, no question is asked and the deletion goes ahead.
            If xCombo.GetData(xCombo.RowSel, 1).ToString <> String.Empty Then
                If MessageBox.Show("¿Esta seguro que quiere eliminar el festivo " & xCombo.GetData(xCombo.RowSel, 0).ToString & " " & xCombo.GetData(xCombo.RowSel, 1).ToString & "", ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                    Exit Sub
                End If

            ElseIf xCombo.GetData(xCombo.RowSel, 2).ToString <> String.Empty Then
                If MessageBox.Show("¿Esta seguro que quiere eliminar el festivo " & xCombo.GetData(xCombo.RowSel, 0).ToString & " " & xCombo.GetData(xCombo.RowSel, 2).ToString & "", ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                    Exit Sub
                End If

            ElseIf xCombo.GetData(xCombo.RowSel, 3).ToString <> String.Empty Then
                If MessageBox.Show("¿Esta seguro que quiere eliminar el festivo " & xCombo.GetData(xCombo.RowSel, 0).ToString & " " & xCombo.GetData(xCombo.RowSel, 3).ToString & "", ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                    Exit Sub
                End If

            End If
        End If
        ' The row's A_ID is kept in IdLabel so the grid row can be found again after the DELETE.
        Me.IdLabel.Text = xCombo.GetData(xCombo.RowSel, 4).ToString
        Me.Cursor = Cursors.Arrow
        Try
            Dim cadenaConx As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & SixthDatabase & "\garagen.mdb"""""
            oCFestividades = New OleDb.OleDbConnection(cadenaConx)
            oCFestividades.Open()
            iSql.Connection = oCFestividades
            ' CLng turns the id cell into a number before it is placed in the WHERE clause.
            iSql.CommandText = "DELETE FROM lb_festivos" & _
                                      " WHERE A_ID = " & CLng(xCombo.GetData(xCombo.RowSel, 4)) & _
                                      ""

            Dim filas As Long = iSql.ExecuteNonQuery()
            ' Zero affected rows means no row with that A_ID exists in the table, and the grid is
            ' left as it is.
            If filas = 0 Then
                MessageBox.Show("No existen festivos", ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                Dim Registros As Integer
                With xCombo
                    ' Removes the first grid row whose column 4 matches the deleted id and stops
                    ' there.
                    For Registros = 1 To .Rows.Count - 1
                        If xCombo.GetData(Registros, 4).ToString = Me.IdLabel.Text Then
                            .RemoveItem(Registros)
                            Exit For
                        End If
                    Next Registros
                End With
            End If
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            MessageBox.Show("Error al eliminar festivos" & ex.Message, ErrorCaption, _
                           MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Cursor = Cursors.Default

        End Try
        Try
            ' The connection is closed only if it is still open; errors here are ignored.
            If oCFestividades.State = ConnectionState.Open Then
                oCFestividades.Close()
            End If
        Catch ex As Exception

        End Try
        xCombo = Nothing
    End Sub

    ''' <summary>
    ''' Saves the editors over the row whose A_ID is in IdLabel, so a row must first be loaded by
    ''' double-clicking the grid. CLng of an empty IdLabel throws, and the Catch shows the error. On
    ''' success IdLabel is cleared, so a second modify needs a new double-click.
    ''' </summary>
    Private Sub Modificarregistro(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModifyButton.Click
        Dim iSql As New OleDb.OleDbCommand
        Dim xCombo As C1.Win.C1FlexGrid.C1FlexGrid
        Dim oCFestividades As OleDb.OleDbConnection = Nothing
        If Me.StateTextBox.Text = String.Empty And Me.AutonomyTextBox.Text = String.Empty And Me.LocalTextBox.Text = String.Empty Then
            MessageBox.Show("Debe introducir al menos un festivo", ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If Me.DateEdit.Text = String.Empty Then
            MessageBox.Show("Introduzca al menos una fecha", ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.DateEdit.Focus()
            Exit Sub
        End If
        ' The texts are bound by position to the three ? marks in the same column order as in
        ' AñadirFestivos.
        Dim xEstatal As String = Me.StateTextBox.Text
        Dim xAuton As String = Me.AutonomyTextBox.Text
        Dim xLocal As String = Me.LocalTextBox.Text

        Me.Cursor = Cursors.Arrow
        Try
            Dim cadenaConx As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & SixthDatabase & "\garagen.mdb"""""
            oCFestividades = New OleDb.OleDbConnection(cadenaConx)
            oCFestividades.Open()
            iSql.Connection = oCFestividades
            ' Every field of the row is rewritten, including the date, from the current editor
            ' values.
            Dim sInsert As String = "UPDATE lb_festivos SET " & _
                                    "A_FECHA = #" & Format(Me.DateEdit.Value, fecha) & "#, " & _
                                    "a_FESTCOM1 = ?, " & _
                                    "a_FESTCOM2 = ?, " & _
                                    "a_FESTCOM3 = ? " & _
                                    "WHERE A_ID = " & CLng(Me.IdLabel.Text) & _
                                    ""
            iSql.CommandText = sInsert
            iSql.Parameters.AddWithValue("@festcom1", xEstatal)
            iSql.Parameters.AddWithValue("@festcom2", xAuton)
            iSql.Parameters.AddWithValue("@festcom3", xLocal)
            Dim filas As Long = iSql.ExecuteNonQuery()
            ' When exactly one row changed, the matching grid row is updated in place rather than
            ' reloaded, so a date moved to another year stays visible until the next reload.
            If filas = 1 Then
                xCombo = Me.HolidayGrid
                Dim Registros As Integer
                With xCombo
                    For Registros = 1 To .Rows.Count - 1
                        If xCombo.GetData(Registros, 4).ToString = Me.IdLabel.Text Then
                            .Row = Registros
                            .Col = 0
                            ' Column 0 gets the date box's text as shown, not the reformatted SQL
                            ' date.
                            .SetData(.Row, .Col, Me.DateEdit.Text)
                            .Col = 1
                            .SetData(.Row, .Col, Me.StateTextBox.Text)
                            .Col = 2
                            .SetData(.Row, .Col, Me.AutonomyTextBox.Text)
                            .Col = 3
                            .SetData(.Row, .Col, Me.LocalTextBox.Text)
                            ' The editors and IdLabel are cleared only after a matching grid row
                            ' is found.
                            Me.DateEdit.Value = Nothing
                            Me.StateTextBox.Text = String.Empty
                            Me.AutonomyTextBox.Text = String.Empty
                            Me.LocalTextBox.Text = String.Empty
                            Me.IdLabel.Text = String.Empty
                            Exit For
                        End If
                    Next Registros
                End With
                xCombo = Nothing
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show("Error al actualizar festivo" & ex.Message, ErrorCaption, _
                           MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Cursor = Cursors.Default
        End Try
        Try
            ' Closes the connection if it was opened; errors are ignored, including when it was
            ' never created.
            If oCFestividades.State <> ConnectionState.Closed Then
                oCFestividades.Close()
            End If
        Catch
        End Try
    End Sub

    Private Sub AyudaFestivos(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpButton.Click
        ' Opens the help file at the holidays topic by its topic id, using HelpNavigator.TopicId.
        System.Windows.Forms.Help.ShowHelp(Me, sayudas, HelpNavigator.TopicId, festivos)
    End Sub
End Class
