Imports System.Data.OleDb

''' <summary>
''' Lets the user pick an Access .mdb file, lists the entries of its Listas table in the C1Blocs
''' combo, and imports the matching Codarr rows into the agenda through DataAccess. The shown flow
''' is: btnRuta sets the path, txtRuta_TextChanged loads the combo, and btnImportar_Click copies the
''' rows.
''' </summary>
Public Class ImportForm

    ''' <summary>
    ''' Sets the path through txtRuta.Text, which raises txtRuta_TextChanged. Any loading of the
    ''' combo happens in that handler, not here.
    ''' </summary>
    Private Sub btnRuta_Click(sender As Object, e As System.EventArgs) Handles btnRuta.Click

        Try
            ' Limits the dialog to .mdb files, because the path is later opened with the Jet OLE
            ' DB provider.
            OpenFileDialog1.Filter = "Fichero MicroSoft Access (*.mdb)|*.mdb"

            If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
                ' Clears the combo before the new path is assigned. If the new file name does not
                ' pass the check in txtRuta_TextChanged, the combo stays empty instead of still
                ' showing entries from the previous file.
                C1Blocs.ClearItems()
                ' Assigning the text fires txtRuta_TextChanged synchronously. By the time this
                ' line returns, the combo has been reloaded if the name matched.
                txtRuta.Text = OpenFileDialog1.FileName
            End If

        Catch ex As Exception
            ' Any failure, such as the dialog failing to open, is reported to the user and not
            ' rethrown, so the form stays usable.
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs on every change to the box, whether from typing or from btnRuta_Click. So each
    ''' keystroke that leaves a matching name in the box opens the database again.
    ''' </summary>
    Private Sub txtRuta_TextChanged(sender As Object, e As System.EventArgs) Handles txtRuta.TextChanged

        ' The match ignores case because both sides are upper-cased. Because the test is > 0 and
        ' not >= 0, a match at position 0 is skipped. For example, "D:\datos\con_seguridad.mdb"
        ' gives index 9 and loads, while a bare "con_seguridad.mdb" gives 0 and loads nothing.
        If txtRuta.Text.ToUpper.IndexOf("CON_SEGURIDAD.MDB".ToUpper) > 0 Then
            ' Created outside the Try, so it exists even if opening the connection throws.
            Dim cmd As New OleDbCommand()

            Try
                Dim bd As OleDbConnection
                ' The path is placed into the Jet 4.0 connection string as typed.
                ' btnImportar_Click builds the same string, so any change to how the file is
                ' opened must be made in both places.
                Dim strCon As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & txtRuta.Text & ";Jet OLEDB:Database Password=<password>;"
                bd = New OleDbConnection(strCon)
                bd.Open()

                cmd.Connection = bd
                ' DISTINCT applies to the whole selected row, not only to L2DESC. The same
                ' description can therefore appear more than once if it has different L2ID values.
                cmd.CommandText = "select distinct(L2DESC), L2ID from Listas where l1='INDICATIVO'"

                Dim dato As OleDbDataReader
                dato = cmd.ExecuteReader()

                ' When the query returns no rows, the combo keeps its current items and
                ' btnImportar is left as it was.
                If dato.HasRows Then

                    ' Cleared only once rows are known to exist, so a file with no matching rows
                    ' does not wipe a list already shown.
                    C1Blocs.ClearItems()

                    Do While dato.Read = True
                        ' Joins description and ID with the control's AddItemSeparator, so the
                        ' description lands in column 0 and the ID in column 1. btnImportar_Click
                        ' reads that ID back with GetItemText(index, 1). A null in either field
                        ' would make CStr throw, which ends up in the Catch below.
                        C1Blocs.AddItem(CStr(dato.Item("L2DESC")) & C1Blocs.AddItemSeparator & CStr(dato.Item("L2ID")))
                    Loop

                    ' Import becomes possible only after at least one entry has been loaded.
                    ' Nothing in this form sets Enabled back to False.
                    btnImportar.Enabled = True
                End If

                ' The reader is closed before its connection, because an open reader keeps the
                ' connection busy.
                dato.Close()
                bd.Close()

            Catch ex As Exception
                ' Errors such as a wrong path, a locked file or a missing Listas table are shown
                ' as a message, and the combo stays as it was.
                MessageBox.Show("Error: " & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try


        End If
    End Sub
    ''' <summary>
    ''' Runs once when the form loads, before the user can pick a file.
    ''' </summary>
    Private Sub Importar_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

        ' The default and current column widths are both set to the control's full width, so the
        ' first column, the description, spans the whole box.
        C1Blocs.DefColWidth = C1Blocs.Width
        C1Blocs.ColumnWidth = C1Blocs.Width

    End Sub

    ''' <summary>
    ''' Runs guard checks in order: a bloc is selected in Inicio, the file still exists, an entry is
    ''' picked, and the optional password matches. Only then does it copy each matching Codarr row
    ''' into the agenda. Each failed guard shows a message and returns before the wait cursor is
    ''' set, so no cursor reset is needed on those paths.
    ''' </summary>
    Private Sub btnImportar_Click(sender As Object, e As System.EventArgs) Handles btnImportar.Click

        Dim cmd As New OleDbCommand()

        Dim dato As OleDbDataReader

        ' Both -1 (nothing selected) and 0 are rejected. Only an index of 1 or more in
        ' Inicio.W_Bloc lets the import go ahead.
        If Inicio.W_Bloc.SelectedIndex <= 0 Then
            MessageBox.Show("No existen blocs configurados, deberá crear al menos uno.", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        ' Checked again here because the path can be typed by hand, or the file moved after the
        ' combo was filled.
        If System.IO.File.Exists(txtRuta.Text) = False Then
            MessageBox.Show("El fichero no existe, lo ha movido o borrado. Compruebe que el fichero exista en esta RUTA: ", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Focus goes back to the path box so the user can correct it.
            txtRuta.Focus()
            Return
        End If

        ' An empty Text means no entry of the combo has been chosen, even if the list is filled.
        If C1Blocs.Text = String.Empty Then
            MessageBox.Show("No se ha seleccionado ningun bloc.", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            C1Blocs.Focus()
            Return
        End If

        Dim IDBBD As String
        Dim cla As String
        Dim Id As String

        Try
            'Comprobamos que el blocs en el que vamos a grabar sea el mismo.
            Dim bd As OleDbConnection

            ' The combo index is shifted by one before it is passed. When the returned string is
            ' not empty, it is the value the password dialog must match.
            IDBBD = ScheduleHelpers.ExecuteNamedQuery(C1Blocs.SelectedIndex + 1)

            If IDBBD <> String.Empty Then
                ' Cancelling the dialog leaves silently through Exit Sub. A wrong entry shows a
                ' message and returns. Neither path changes the cursor or opens the file.
                If W_PASSWD.ShowDialog() = DialogResult.OK Then
                    If W_PASSWD.PasswordBox.Text <> IDBBD Then
                        MessageBox.Show("El bloc no coincide con el bloc que está visualizando.", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return
                    End If
                Else
                    Exit Sub
                End If
            End If

            ' Set only after every check has passed. Both the success path and the Catch restore
            ' the default cursor.
            Me.Cursor = Cursors.WaitCursor

            ' Must stay in step with the connection string in txtRuta_TextChanged, since both open
            ' the same kind of file.
            Dim strCon As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & txtRuta.Text & ";Jet OLEDB:Database Password=<password>;"
            bd = New OleDbConnection(strCon)
            bd.Open()
            cmd.Connection = bd

            ' OleDb binds "?" placeholders by position, not by name. The "@l3id0" name in the next
            ' line is only a label, and the order of added parameters is what counts.
            cmd.CommandText = "SELECT * FROM Codarr where l3id0=?"
            ' The filter value is the ID held in column 1 of the selected combo item, as stored by
            ' txtRuta_TextChanged.
            cmd.Parameters.AddWithValue("@l3id0", C1Blocs.GetItemText(C1Blocs.SelectedIndex, 1))

            dato = cmd.ExecuteReader()

            cla = C1Blocs.GetItemText(C1Blocs.SelectedIndex, 1)

            ' Each Codarr row of the chosen entry is handled on its own. A row either gets
            ' inserted or raises a warning, then the loop moves on.
            If dato.HasRows Then
                Do While dato.Read = True

                    Dim tel As String
                    Dim tipoBloc As String

                    ' Only CODTERC is checked for null; a null becomes an empty string. The other
                    ' fields go straight through CStr or CLng, so a null or non-numeric value
                    ' there throws. That jumps to the Catch and stops the import, leaving any rows
                    ' already inserted in place.
                    If IsDBNull(dato.Item("CODTERC")) = True Then
                        tel = String.Empty
                    Else
                        tel = CStr(dato.Item("CODTERC"))
                    End If

                    ' The branch is picked from the text form of the bloc index in Inicio. For
                    ' example, index 2 becomes "2".
                    tipoBloc = CStr(Inicio.W_Bloc.SelectedIndex)
                    ' Select Case takes the first Case whose label equals tipoBloc. There is no
                    ' Case Else, so a value matching no label skips the row with no message.
                    Select Case tipoBloc
                        Case ""
                            ' First looks up whether a row with this CODARR already exists in the
                            ' agenda. QueryMode.Agenda sends the query to the agenda store.
                            Id = DataAccess.DataAccess.ExecuteQuery("select l3id from codarr where CODARR='" & CStr(dato.Item("CODARR")) & "'", QueryMode.Agenda)

                            ' An empty result means no existing row, so a new one is written.
                            ' Otherwise a warning naming the returned Id is shown.
                            If Id = String.Empty Then
                                ' The insert is built from the reader's text fields passed through
                                ' Replace, three numeric fields converted with CLng, CODARR, and
                                ' tel. L3ID is passed as a separate third argument.
                                DataAccess.DataAccess.ExecuteQuery("" _
                                    & Replace(CStr(dato.Item("")), "", "", 1, -1, CompareMethod.Binary) & "" _
                                    & Replace(CStr(dato.Item("")), "", "", 1, -1, CompareMethod.Binary) & "" _
                                    & Replace(CStr(dato.Item("")), "", "", 1, -1, CompareMethod.Binary) & "" _
                                    & CLng(dato.Item("")) & "" _
                                    & CStr(dato.Item("CODARR")) & "" _
                                    & CLng(dato.Item("")) & "" _
                                    & CLng(dato.Item("")) & "" _
                                    & tel & "", QueryMode.Agenda, CStr(dato.Item("L3ID")))
                            Else
                                ' Shown once for each such row, so many matches mean many modal
                                ' boxes in a row. The row itself is not written.
                                MessageBox.Show("No está dado de alta el Bloque (" & Id & ")", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If

                        ' Follows the same lookup, then insert-or-warn steps as the branch above,
                        ' with its own query text.
                        Case ""
                            Id = DataAccess.DataAccess.ExecuteQuery("" & CStr(dato.Item("CODARR")) & "'", QueryMode.Agenda)

                            If Id = String.Empty Then
                                DataAccess.DataAccess.ExecuteQuery("" _
                                    & Replace(CStr(dato.Item("")), "", "", 1, -1, CompareMethod.Binary) & "" _
                                    & Replace(CStr(dato.Item("")), "", "", 1, -1, CompareMethod.Binary) & "" _
                                    & Replace(CStr(dato.Item("")), "", "", 1, -1, CompareMethod.Binary) & "" _
                                    & CLng(dato.Item("")) & "" _
                                    & CStr(dato.Item("CODARR")) & "" _
                                    & CLng(dato.Item("")) & "" _
                                    & CLng(dato.Item("")) & "" _
                                    & tel & "", QueryMode.Agenda, CStr(dato.Item("L3ID")))
                            Else
                                MessageBox.Show("No está dado de alta el Bloque (" & Id & ")", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If

                        ' Same lookup, then insert-or-warn pattern. Any change to the insert's
                        ' field list has to be repeated in every branch, because each branch
                        ' builds its own string.
                        Case ""
                            Id = DataAccess.DataAccess.ExecuteQuery("" & CStr(dato.Item("CODARR")) & "'", QueryMode.Agenda)

                            If Id = String.Empty Then
                                DataAccess.DataAccess.ExecuteQuery("" _
                                    & Replace(CStr(dato.Item("")), "", "", 1, -1, CompareMethod.Binary) & "" _
                                    & Replace(CStr(dato.Item("")), "", "", 1, -1, CompareMethod.Binary) & "" _
                                    & Replace(CStr(dato.Item("")), "", "", 1, -1, CompareMethod.Binary) & "" _
                                    & CLng(dato.Item("")) & "" _
                                    & CStr(dato.Item("CODARR")) & "" _
                                    & CLng(dato.Item("")) & "" _
                                    & CLng(dato.Item("")) & "" _
                                    & tel & "", QueryMode.Agenda, CStr(dato.Item("L3ID")))
                            Else
                                MessageBox.Show("No está dado de alta el Bloque (" & Id & ")", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If

                        Case ""
                            Id = DataAccess.DataAccess.ExecuteQuery("" & CStr(dato.Item("CODARR")) & "'", QueryMode.Agenda)

                            If Id = String.Empty Then
                                DataAccess.DataAccess.ExecuteQuery("" _
                                    & Replace(CStr(dato.Item("")), "", "", 1, -1, CompareMethod.Binary) & "" _
                                    & Replace(CStr(dato.Item("")), "", "", 1, -1, CompareMethod.Binary) & "" _
                                    & Replace(CStr(dato.Item("")), "", "", 1, -1, CompareMethod.Binary) & "" _
                                    & CLng(dato.Item("")) & "" _
                                    & CStr(dato.Item("CODARR")) & "" _
                                    & CLng(dato.Item("")) & "" _
                                    & CLng(dato.Item("")) & "" _
                                    & tel & "", QueryMode.Agenda, CStr(dato.Item("L3ID")))
                            Else
                                MessageBox.Show("No está dado de alta el Bloque (" & Id & ")", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If

                        Case ""
                            Id = DataAccess.DataAccess.ExecuteQuery("" & CStr(dato.Item("CODARR")) & "'", QueryMode.Agenda)

                            If Id = String.Empty Then
                                DataAccess.DataAccess.ExecuteQuery("" _
                                    & Replace(CStr(dato.Item("")), "", "", 1, -1, CompareMethod.Binary) & "" _
                                    & Replace(CStr(dato.Item("")), "", "", 1, -1, CompareMethod.Binary) & "" _
                                    & Replace(CStr(dato.Item("")), "", "", 1, -1, CompareMethod.Binary) & "" _
                                    & CLng(dato.Item("")) & "" _
                                    & CStr(dato.Item("CODARR")) & "" _
                                    & CLng(dato.Item("")) & "" _
                                    & CLng(dato.Item("")) & "" _
                                    & tel & "", QueryMode.Agenda, CStr(dato.Item("L3ID")))
                            Else
                                MessageBox.Show("No está dado de alta el Bloque (" & Id & ")", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If

                        ' Same steps as the branches above: look up by CODARR, insert when nothing
                        ' is found, otherwise warn with the returned Id.
                        Case ""
                            Id = DataAccess.DataAccess.ExecuteQuery("" & CStr(dato.Item("CODARR")) & "'", QueryMode.Agenda)

                            If Id = String.Empty Then
                                DataAccess.DataAccess.ExecuteQuery("" _
                                    & Replace(CStr(dato.Item("")), "", "", 1, -1, CompareMethod.Binary) & "" _
                                    & Replace(CStr(dato.Item("")), "", "", 1, -1, CompareMethod.Binary) & "" _
                                    & Replace(CStr(dato.Item("")), "", "", 1, -1, CompareMethod.Binary) & "" _
                                    & CLng(dato.Item("")) & "" _
                                    & CStr(dato.Item("CODARR")) & "" _
                                    & CLng(dato.Item("")) & "" _
                                    & CLng(dato.Item("")) & "" _
                                    & tel & "", QueryMode.Agenda, CStr(dato.Item("L3ID")))
                            Else
                                MessageBox.Show("No está dado de alta el Bloque (" & Id & ")", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If

                        Case ""
                            Id = DataAccess.DataAccess.ExecuteQuery("" & CStr(dato.Item("CODARR")) & "'", QueryMode.Agenda)

                            If Id = String.Empty Then
                                DataAccess.DataAccess.ExecuteQuery("" _
                                    & Replace(CStr(dato.Item("")), "", "", 1, -1, CompareMethod.Binary) & "" _
                                    & Replace(CStr(dato.Item("")), "", "", 1, -1, CompareMethod.Binary) & "" _
                                    & Replace(CStr(dato.Item("")), "", "", 1, -1, CompareMethod.Binary) & "" _
                                    & CLng(dato.Item("")) & "" _
                                    & CStr(dato.Item("CODARR")) & "" _
                                    & CLng(dato.Item("")) & "" _
                                    & CLng(dato.Item("")) & "" _
                                    & tel & "", QueryMode.Agenda, CStr(dato.Item("L3ID")))
                            Else
                                MessageBox.Show("No está dado de alta el Bloque (" & Id & ")", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If

                        Case ""
                            Id = DataAccess.DataAccess.ExecuteQuery("" & CStr(dato.Item("CODARR")) & "'", QueryMode.Agenda)

                            If Id = String.Empty Then
                                DataAccess.DataAccess.ExecuteQuery("" _
                                    & Replace(CStr(dato.Item("")), "", "", 1, -1, CompareMethod.Binary) & "" _
                                    & Replace(CStr(dato.Item("")), "", "", 1, -1, CompareMethod.Binary) & "" _
                                    & Replace(CStr(dato.Item("")), "", "", 1, -1, CompareMethod.Binary) & "" _
                                    & CLng(dato.Item("")) & "" _
                                    & CStr(dato.Item("CODARR")) & "" _
                                    & CLng(dato.Item("")) & "" _
                                    & CLng(dato.Item("")) & "" _
                                    & tel & "", QueryMode.Agenda, CStr(dato.Item("L3ID")))
                            Else
                                MessageBox.Show("No está dado de alta el Bloque (" & Id & ")", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If

                        ' Same lookup, then insert-or-warn steps. As in every branch, a CLng
                        ' failure here aborts the whole remaining import through the Catch.
                        Case ""
                            Id = DataAccess.DataAccess.ExecuteQuery("" & CStr(dato.Item("CODARR")) & "'", QueryMode.Agenda)

                            If Id = String.Empty Then
                                DataAccess.DataAccess.ExecuteQuery("" _
                                    & Replace(CStr(dato.Item("")), "", "", 1, -1, CompareMethod.Binary) & "" _
                                    & Replace(CStr(dato.Item("")), "", "", 1, -1, CompareMethod.Binary) & "" _
                                    & Replace(CStr(dato.Item("")), "", "", 1, -1, CompareMethod.Binary) & "" _
                                    & CLng(dato.Item("")) & "" _
                                    & CStr(dato.Item("CODARR")) & "" _
                                    & CLng(dato.Item("")) & "" _
                                    & CLng(dato.Item("")) & "" _
                                    & tel & "", QueryMode.Agenda, CStr(dato.Item("L3ID")))
                            Else
                                MessageBox.Show("No está dado de alta el Bloque (" & Id & ")", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If

                        Case ""
                            Id = DataAccess.DataAccess.ExecuteQuery("" & CStr(dato.Item("CODARR")) & "'", QueryMode.Agenda)

                            If Id = String.Empty Then
                                DataAccess.DataAccess.ExecuteQuery("" _
                                    & Replace(CStr(dato.Item("")), "", "", 1, -1, CompareMethod.Binary) & "" _
                                    & Replace(CStr(dato.Item("")), "", "", 1, -1, CompareMethod.Binary) & "" _
                                    & Replace(CStr(dato.Item("")), "", "", 1, -1, CompareMethod.Binary) & "" _
                                    & CLng(dato.Item("")) & "" _
                                    & CStr(dato.Item("CODARR")) & "" _
                                    & CLng(dato.Item("")) & "" _
                                    & CLng(dato.Item("")) & "" _
                                    & tel & "", QueryMode.Agenda, CStr(dato.Item("L3ID")))
                            Else
                                MessageBox.Show("No está dado de alta el Bloque (" & Id & ")", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If

                        Case ""
                            Id = DataAccess.DataAccess.ExecuteQuery("" & CStr(dato.Item("CODARR")) & "'", QueryMode.Agenda)

                            If Id = String.Empty Then
                                DataAccess.DataAccess.ExecuteQuery("" _
                                    & Replace(CStr(dato.Item("")), "", "", 1, -1, CompareMethod.Binary) & "" _
                                    & Replace(CStr(dato.Item("")), "", "", 1, -1, CompareMethod.Binary) & "" _
                                    & Replace(CStr(dato.Item("")), "", "", 1, -1, CompareMethod.Binary) & "" _
                                    & CLng(dato.Item("")) & "" _
                                    & CStr(dato.Item("CODARR")) & "" _
                                    & CLng(dato.Item("")) & "" _
                                    & CLng(dato.Item("")) & "" _
                                    & tel & "", QueryMode.Agenda, CStr(dato.Item("L3ID")))
                            Else
                                MessageBox.Show("No está dado de alta el Bloque (" & Id & ")", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If

                        ' Same pattern again: look up by CODARR, then either insert with L3ID as
                        ' the third argument or show the Id.
                        Case ""
                            Id = DataAccess.DataAccess.ExecuteQuery("" & CStr(dato.Item("CODARR")) & "'", QueryMode.Agenda)

                            If Id = String.Empty Then
                                DataAccess.DataAccess.ExecuteQuery("" _
                                    & Replace(CStr(dato.Item("")), "", "", 1, -1, CompareMethod.Binary) & "" _
                                    & Replace(CStr(dato.Item("")), "", "", 1, -1, CompareMethod.Binary) & "" _
                                    & Replace(CStr(dato.Item("")), "", "", 1, -1, CompareMethod.Binary) & "" _
                                    & CLng(dato.Item("")) & "" _
                                    & CStr(dato.Item("CODARR")) & "" _
                                    & CLng(dato.Item("")) & "" _
                                    & CLng(dato.Item("")) & "" _
                                    & tel & "", QueryMode.Agenda, CStr(dato.Item("L3ID")))
                            Else
                                MessageBox.Show("No está dado de alta el Bloque (" & Id & ")", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If

                        Case ""
                            Id = DataAccess.DataAccess.ExecuteQuery("" & CStr(dato.Item("CODARR")) & "'", QueryMode.Agenda)

                            If Id = String.Empty Then
                                DataAccess.DataAccess.ExecuteQuery("" _
                                    & Replace(CStr(dato.Item("")), "", "", 1, -1, CompareMethod.Binary) & "" _
                                    & Replace(CStr(dato.Item("")), "", "", 1, -1, CompareMethod.Binary) & "" _
                                    & Replace(CStr(dato.Item("")), "", "", 1, -1, CompareMethod.Binary) & "" _
                                    & CLng(dato.Item("")) & "" _
                                    & CStr(dato.Item("CODARR")) & "" _
                                    & CLng(dato.Item("")) & "" _
                                    & CLng(dato.Item("")) & "" _
                                    & tel & "", QueryMode.Agenda, CStr(dato.Item("L3ID")))
                            Else
                                MessageBox.Show("No está dado de alta el Bloque (" & Id & ")", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If

                        Case ""
                            Id = DataAccess.DataAccess.ExecuteQuery("" & CStr(dato.Item("CODARR")) & "'", QueryMode.Agenda)

                            If Id = String.Empty Then
                                DataAccess.DataAccess.ExecuteQuery("" _
                                    & Replace(CStr(dato.Item("")), "", "", 1, -1, CompareMethod.Binary) & "" _
                                    & Replace(CStr(dato.Item("")), "", "", 1, -1, CompareMethod.Binary) & "" _
                                    & Replace(CStr(dato.Item("")), "", "", 1, -1, CompareMethod.Binary) & "" _
                                    & CLng(dato.Item("")) & "" _
                                    & CStr(dato.Item("CODARR")) & "" _
                                    & CLng(dato.Item("")) & "" _
                                    & CLng(dato.Item("")) & "" _
                                    & tel & "", QueryMode.Agenda, CStr(dato.Item("L3ID")))
                            Else
                                MessageBox.Show("No está dado de alta el Bloque (" & Id & ")", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If

                        ' The last branch, with the same steps as the others.
                        Case ""
                            Id = DataAccess.DataAccess.ExecuteQuery("" & CStr(dato.Item("CODARR")) & "'", QueryMode.Agenda)

                            If Id = String.Empty Then
                                DataAccess.DataAccess.ExecuteQuery("" _
                                    & Replace(CStr(dato.Item("")), "", "", 1, -1, CompareMethod.Binary) & "" _
                                    & Replace(CStr(dato.Item("")), "", "", 1, -1, CompareMethod.Binary) & "" _
                                    & Replace(CStr(dato.Item("")), "", "", 1, -1, CompareMethod.Binary) & "" _
                                    & CLng(dato.Item("")) & "" _
                                    & CStr(dato.Item("CODARR")) & "" _
                                    & CLng(dato.Item("")) & "" _
                                    & CLng(dato.Item("")) & "" _
                                    & tel & "", QueryMode.Agenda, CStr(dato.Item("L3ID")))
                            Else
                                MessageBox.Show("No está dado de alta el Bloque (" & Id & ")", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                    End Select
                Loop
            End If

            ' Refreshes the list in Inicio for the current bloc. It runs even when the file had no
            ' matching rows, and before the reader is closed.
            Inicio.ListarMaquinas(Inicio.W_Bloc.SelectedIndex)

            ' Reached only when the loop ends without an exception. The reader is closed before
            ' its connection.
            dato.Close()
            bd.Close()

            Me.Cursor = Cursors.Default

            ' Shown whenever the loop completes, even if some rows were skipped with the "not
            ' registered" warning.
            MessageBox.Show("El bloc ha sido importado con exito.", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' The form closes only on success. After an error it stays open so the user can adjust
            ' the choice and retry.
            Me.Close()
        Catch ex As Exception
            ' Restores the cursor that was set to WaitCursor before the file was opened.
            Me.Cursor = Cursors.Default
            ' Every error from opening the file, reading it or running the agenda queries ends
            ' here as a single message.
            MessageBox.Show("Error: " & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub btnAyuda_Click(sender As System.Object, e As System.EventArgs) Handles btnAyuda.Click
        ' Opens help by topic ID through HelpNavigator.TopicId, passing "7002" as the topic.
        System.Windows.Forms.Help.ShowHelp(Me, "", HelpNavigator.TopicId, "7002")
    End Sub
End Class
