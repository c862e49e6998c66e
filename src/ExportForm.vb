Imports System.Data.OleDb

''' <summary>
''' Form that lets the user pick a folder, see which of four source files it holds, choose some of
''' them and import them; CheckExportFiles sets the boxes and AcceptButton_Click reads them.
''' </summary>
Public Class ExportForm
    ''' <summary>
    ''' Looks in the folder typed in PathTextBox for four source files and enables only the check
    ''' boxes whose file is present. AcceptButton_Click later opens the same file for each box, so
    ''' at the moment of checking, an enabled box has its file. It runs after a folder is picked in
    ''' the dialog and when Enter is pressed in the path box.
    ''' </summary>
    Public Sub CheckExportFiles()
        ' Becomes True as soon as any one of the four files is found; it is used only to decide
        ' whether the "nothing found" message appears at the end.
        Dim existe As Boolean = False
        Try
            ' All four boxes are unchecked first so that a choice made for a previously checked
            ' folder cannot carry over to the new one, even when the same box is enabled again
            ' below.
            Me.AppointmentsCheckBox.Checked = False
            Me.ContactsCheckBox.Checked = False
            Me.AnnotationsCheckBox.Checked = False
            Me.NotesCheckBox.Checked = False
            ' The file name is appended with its own leading backslash, so a path typed with a
            ' trailing backslash gives a doubled separator, e.g. "C:\Data\" becomes
            ' "C:\Data\\citas.adb". An empty path box gives the root-relative "\citas.adb". This
            ' file drives the Contacts box, and the contacts section of the import reads this same
            ' file.
            If IO.File.Exists(String.Empty & Me.PathTextBox.Text & "\citas.adb") Then
                existe = True
                Me.ContactsCheckBox.Enabled = True
            Else
                Me.ContactsCheckBox.Enabled = False
            End If
            ' cpersonales.adb enables the Appointments box, and the appointments section of the
            ' import opens this same file; changing the pairing means changing both places
            ' together.
            If IO.File.Exists(String.Empty & Me.PathTextBox.Text & "\cpersonales.adb") Then
                existe = True
                Me.AppointmentsCheckBox.Enabled = True
            Else
                Me.AppointmentsCheckBox.Enabled = False
            End If
            ' Notas.adb enables the Notes box; the import opens it as "notas.adb", which names the
            ' same file only because Windows file names ignore case.
            If IO.File.Exists(String.Empty & Me.PathTextBox.Text & "\Notas.adb") Then
                existe = True
                Me.NotesCheckBox.Enabled = True
            Else
                Me.NotesCheckBox.Enabled = False
            End If
            ' AnotPerso.adb enables the Annotations box, which the annotations section of the
            ' import reads with the same name.
            If IO.File.Exists(String.Empty & Me.PathTextBox.Text & "\AnotPerso.adb") Then
                existe = True
                Me.AnnotationsCheckBox.Enabled = True
            Else
                Me.AnnotationsCheckBox.Enabled = False
            End If
            ' Shown only when none of the four files exist. All boxes are then disabled and
            ' unchecked, so AcceptButton_Click would stop at its own "select something" check.
            If Not existe Then
                MessageBox.Show("No se encontró ningún archivo para importar.", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            ' An exception raised by the checks above is shown with its message. The boxes keep
            ' whatever state they had reached before the failure.
            MessageBox.Show("Error al seleccionar la ruta." & vbCr & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
    ''' <summary>
    ''' On OK, the chosen folder replaces the text box content and the file check runs at once, so
    ''' the enabled boxes match the folder just picked. Cancel leaves both the text and the boxes as
    ''' they were.
    ''' </summary>
    Private Sub PathBrowseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PathBrowseButton.Click
        Try
            If Me.FolderBrowser.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.PathTextBox.Text = Me.FolderBrowser.SelectedPath
                CheckExportFiles()
            End If
        Catch ex As Exception
            MessageBox.Show("Error al seleccionar la ruta." & vbCr & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
    ''' <summary>
    ''' Closes the form without running an import.
    ''' </summary>
    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Lets the user type a path and confirm it with Enter instead of browsing. Other keys do
    ''' nothing, so typed text re-checks the files only when Enter is pressed.
    ''' </summary>
    Private Sub PathTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PathTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then CheckExportFiles()
    End Sub
    ''' <summary>
    ''' Imports every checked source file into the program's own data through DataAccess, in a fixed
    ''' order: contacts, then appointments, then annotations, then notes. Each source is opened with
    ''' the Jet OLE DB provider and read row by row. Each row becomes one or more SQL strings, built
    ''' from ResourceStrings fragments and row values, which ExecuteCommand runs against the store
    ''' chosen by QueryMode. Each row has its own Try, so a bad row is skipped and only sets
    ''' hayErrores, and the closing message depends on that flag.
    ''' </summary>
    Private Sub AcceptButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AcceptButton.Click
        ' Shared by every reading block below; each block assigns it again from ExecuteReader
        ' before use.
        Dim rs As OleDbDataReader
        ' Shared by all sections. Every block sets Connection and CommandText again before
        ' executing, so no block depends on the text left by the previous one.
        Dim cmd As New OleDbCommand
        ' Starts as Nothing so that the Finally blocks can test it before closing. Each section
        ' replaces it with a new connection. Within the appointments and notes sections, later
        ' blocks use the connection the first block left open.
        Dim dbM As OleDbConnection = Nothing
        Dim parametro As OleDbParameter
        Dim rs1 As OleDbDataReader
        ' In the contacts section this holds the value read back right after a contact insert, and
        ' every dependent command of that row appends it. In the appointments section it takes a
        ' lookup result instead.
        Dim CodCont As Long
        Dim rutaBdAccess As String
        ' Stays empty unless one of the photo folder checks matches; while it is empty, no photo
        ' copy is attempted.
        Dim RutaImagen As String
        Dim Empresa As String
        Dim Observaciones As String
        Dim cmd1 As New OleDbCommand
        ' Set by any caught exception, whether at row level or at block level, and never reset
        ' during a click; it alone chooses the closing message.
        Dim hayErrores As Boolean = False
        parametro = New OleDbParameter("@Descripcion", OleDbType.LongVarWChar)
        ' Empty means no photo folder was found. It is set here because the contacts section
        ' assigns it only when one of its three folder checks matches.
        RutaImagen = String.Empty
        'Inicio de Importado
        If Not Me.NotesCheckBox.Checked And Not Me.AnnotationsCheckBox.Checked And Not Me.ContactsCheckBox.Checked And Not Me.AppointmentsCheckBox.Checked Then
            MessageBox.Show("Tiene que seleccionar algún archivo para importar.", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' These strings are declared once for the whole method and reset to empty at the start of
        ' every contact row. A null column therefore leaves its variable empty rather than keeping
        ' the previous row's text.
        Dim Codigo As String
        Dim Contacto As String
        Dim NombCont As String
        Dim Campo05 As String
        Dim Campo06 As String
        Dim Campo07 As String
        Dim Campo08 As String
        Dim Campo09 As String
        Dim Campo10 As String
        Dim Campo11 As String
        Dim Campo12 As String
        Dim Campo13 As String
        Dim Campo14 As String
        Dim Campo15 As String
        Dim Campo16 As String
        Dim Campo17 As String
        Dim Campo18 As String
        Dim Campo19 As String
        Dim Campo20 As String
        Dim Campo21 As String
        Dim Campo22 As String
        Dim Campo23 As String
        Dim Campo24 As String
        Dim Campo25 As String
        Dim Campo26 As String
        Dim Campo27 As String
        Dim Detalle1 As String
        Dim Detalle2 As String
        Dim Detalle3 As String
        Dim Detalle4 As String
        ' Receives the annotation lookup result; only its comparison with -1 is used.
        Dim resultado As Double
        ' Contacts are imported in two passes over citas.adb, each with its own connection; the
        ' first pass finishes and closes its connection before the second opens one.
        If ContactsCheckBox.Checked Then
            Dim Texto1 As String
            Dim Texto2 As String
            Dim Texto3 As String
            'Pasar fotos de los contactos a posibles análisis futuros
            Try
                Me.Cursor = Cursors.WaitCursor
                ' Photo folders are tried in order and the first match wins: "\Fotos" inside the
                ' chosen folder, then "\foto_cont", then a "\Fotos" folder derived from a path
                ' that contains "\mp3000".
                If System.IO.Directory.Exists(Me.PathTextBox.Text & "\Fotos") Then
                    RutaImagen = Me.PathTextBox.Text & "\Fotos"
                ElseIf IO.Directory.Exists(Me.PathTextBox.Text & "\foto_cont") Then
                    RutaImagen = Me.PathTextBox.Text & "\foto_cont"
                ElseIf Me.PathTextBox.Text.IndexOf("\mp3000") > 0 Then
                    ' Remove cuts the last six characters, the length of "mp3000". For
                    ' "C:\Data\mp3000" that gives "C:\Data\", and the probe becomes
                    ' "C:\Data\\Fotos". The cut is always the final six characters, wherever the
                    ' marker appears in the path.
                    If IO.Directory.Exists(Me.PathTextBox.Text.Remove(Me.PathTextBox.TextLength - 6) & "\Fotos") Then
                        RutaImagen = Me.PathTextBox.Text.Remove(Me.PathTextBox.TextLength - 6) & "\Fotos"
                    End If
                End If
                ' The Jet 4.0 OLE DB provider is available only to 32-bit processes; in a 64-bit
                ' process Open fails and control goes to the Catch below.
                rutaBdAccess = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & Me.PathTextBox.Text & "\citas.adb"
                dbM = New OleDbConnection(rutaBdAccess)
                dbM.Open()
                cmd.Connection = dbM
                ' First pass. Like every SQL fragment and column name in this method, the query
                ' text comes from ResourceStrings.
                cmd.CommandText = ResourceStrings.cxg(-2071565314)
                rs = cmd.ExecuteReader
                ' With no rows the loop is skipped and control goes straight to closing the
                ' reader.
                If rs.HasRows Then
                    While rs.Read
                        Try
                            ' For each row, the value of one column (the same column the second
                            ' pass stores as NombCont) is quote-doubled and spliced into a lookup.
                            ' A result of -1 leads to a second command carrying the same value.
                            ' Doubling turns abc'def into abc''def, so the quote stays inside the
                            ' SQL literal.
                            If DataAccess.DataAccess.GetScalar(ResourceStrings.cxg(-2071549056) & CStr(rs(ResourceStrings.cxg(-2071565334))).Replace("'", "''") & ResourceStrings.cxg(-2071547274), QueryMode.Contacts) = -1 Then DataAccess.DataAccess.ExecuteCommand(ResourceStrings.cxg(-2071546722) & CStr(rs(ResourceStrings.cxg(-2071565334))).Replace("'", "''") & ResourceStrings.cxg(-2071590386), QueryMode.Contacts, String.Empty)
                        Catch
                            ' A failing row is skipped without a message; only the flag records
                            ' it, and the next row still runs.
                            hayErrores = True
                        End Try
                    End While
                End If
                ' The reader is closed before the connection. The Finally below repeats the
                ' connection close, so a failure between Open and this point still releases the
                ' file.
                If Not rs.IsClosed Then rs.Close()
                If dbM.State = ConnectionState.Open Then dbM.Close()
            Catch ex As Exception
                hayErrores = True
                ' Unlike the appointment, annotation and notes sections, a connection-level
                ' failure here shows a message at once as well as setting the flag.
                MessageBox.Show(ResourceStrings.cxg(-2071549002) & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Finally
                If dbM IsNot Nothing AndAlso dbM.State = ConnectionState.Open Then dbM.Close()
                Me.Cursor = Cursors.Default
            End Try
            ' The second pass opens a fresh connection on the same file; the first pass has
            ' already closed its own.
            Try
                Me.Cursor = Cursors.WaitCursor
                rutaBdAccess = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & Me.PathTextBox.Text & "\citas.adb"
                dbM = New OleDbConnection(rutaBdAccess)
                dbM.Open()
                cmd.Connection = dbM
                cmd.CommandText = ResourceStrings.cxg(-2071548971)
                rs = cmd.ExecuteReader
                If rs.HasRows Then
                    While rs.Read
                        Try
                            ' Every field is cleared per row before reading, so a DBNull column
                            ' ends up empty instead of holding the previous row's text.
                            Codigo = String.Empty
                            Contacto = String.Empty
                            NombCont = String.Empty
                            Empresa = String.Empty
                            Campo05 = String.Empty
                            Campo06 = String.Empty
                            Campo07 = String.Empty
                            Campo08 = String.Empty
                            Campo09 = String.Empty
                            Campo10 = String.Empty
                            Campo11 = String.Empty
                            Campo12 = String.Empty
                            Campo13 = String.Empty
                            Campo14 = String.Empty
                            Campo15 = String.Empty
                            Campo16 = String.Empty
                            Campo17 = String.Empty
                            Campo18 = String.Empty
                            Campo19 = String.Empty
                            Campo20 = String.Empty
                            Campo21 = String.Empty
                            Campo22 = String.Empty
                            Campo23 = String.Empty
                            Campo24 = String.Empty
                            Texto1 = String.Empty
                            Texto2 = String.Empty
                            Texto3 = String.Empty
                            Campo25 = String.Empty
                            Campo26 = String.Empty
                            Campo27 = String.Empty
                            Observaciones = String.Empty
                            ' Codigo is read without a DBNull check. A null there makes CStr
                            ' throw, and the whole row is skipped through the row's Catch.
                            Codigo = CStr(rs(ResourceStrings.cxg(-2071588715))).Trim()
                            If Not IsDBNull(rs(ResourceStrings.cxg(-2071588704))) Then Contacto = CStr(rs(ResourceStrings.cxg(-2071588704))).Trim()
                            If Not IsDBNull(rs(ResourceStrings.cxg(-2071565334))) Then NombCont = CStr(rs(ResourceStrings.cxg(-2071565334))).Trim()
                            ' This column's value is used both as data and as a file name inside
                            ' the photo folder. When that file exists, it is copied into
                            ' AppSettings.SixthDatabase with the prefix "logoEmpre", overwriting
                            ' an older copy. With RutaImagen "C:\Data\Fotos" and value "a.jpg",
                            ' "C:\Data\Fotos\a.jpg" is copied to SixthDatabase\logoEmprea.jpg. A
                            ' failing copy throws before the insert below, so the row is skipped.
                            If Not IsDBNull(rs(ResourceStrings.cxg(-2071565603))) Then
                                Empresa = CStr(rs(ResourceStrings.cxg(-2071565603))).Trim()
                                If RutaImagen <> String.Empty Then
                                    If IO.File.Exists(RutaImagen & "\" & Empresa) Then
                                        System.IO.File.Copy(RutaImagen & "\" & Empresa, AppSettings.SixthDatabase & "\logoEmpre" & Empresa, True)
                                    End If
                                End If
                            End If
                            ' The Campo variables are filled out of numeric order (Campo18 to
                            ' Campo24 before Campo15 to Campo17). Each still takes exactly one
                            ' column, so when editing, only the pairing of column and variable
                            ' matters.
                            If Not IsDBNull(rs(ResourceStrings.cxg(-2071565598))) Then Campo05 = CStr(rs(ResourceStrings.cxg(-2071565598))).Trim()
                            If Not IsDBNull(rs(ResourceStrings.cxg(-2071564219))) Then Campo06 = CStr(rs(ResourceStrings.cxg(-2071564219))).Trim()
                            If Not IsDBNull(rs(ResourceStrings.cxg(-2071565578))) Then Campo07 = CStr(rs(ResourceStrings.cxg(-2071565578))).Trim()
                            If Not IsDBNull(rs(ResourceStrings.cxg(-2071565819))) Then Campo08 = CStr(rs(ResourceStrings.cxg(-2071565819))).Trim()
                            If Not IsDBNull(rs(ResourceStrings.cxg(-2071565801))) Then Campo09 = CStr(rs(ResourceStrings.cxg(-2071565801))).Trim()
                            If Not IsDBNull(rs(ResourceStrings.cxg(-2071565795))) Then Campo10 = CStr(rs(ResourceStrings.cxg(-2071565795))).Trim()
                            If Not IsDBNull(rs(ResourceStrings.cxg(-2071565780))) Then Campo11 = CStr(rs(ResourceStrings.cxg(-2071565780))).Trim()
                            If Not IsDBNull(rs(ResourceStrings.cxg(-2071565762))) Then Campo12 = CStr(rs(ResourceStrings.cxg(-2071565762))).Trim()
                            If Not IsDBNull(rs(ResourceStrings.cxg(-2071565758))) Then Campo13 = CStr(rs(ResourceStrings.cxg(-2071565758))).Trim()
                            If Not IsDBNull(rs(ResourceStrings.cxg(-2071565738))) Then Campo14 = CStr(rs(ResourceStrings.cxg(-2071565738))).Trim()
                            If Not IsDBNull(rs(ResourceStrings.cxg(-2071564833))) Then Campo18 = CStr(rs(ResourceStrings.cxg(-2071564833))).Trim()
                            If Not IsDBNull(rs(ResourceStrings.cxg(-2071565734))) Then Campo19 = CStr(rs(ResourceStrings.cxg(-2071565734))).Trim()
                            If Not IsDBNull(rs(ResourceStrings.cxg(-2071565717))) Then Campo20 = CStr(rs(ResourceStrings.cxg(-2071565717))).Trim()
                            If Not IsDBNull(rs(ResourceStrings.cxg(-2071565702))) Then Campo21 = CStr(rs(ResourceStrings.cxg(-2071565702))).Trim()
                            If Not IsDBNull(rs(ResourceStrings.cxg(-2071564916))) Then Campo22 = CStr(rs(ResourceStrings.cxg(-2071564916))).Trim()
                            If Not IsDBNull(rs(ResourceStrings.cxg(-2071564910))) Then Campo23 = CStr(rs(ResourceStrings.cxg(-2071564910))).Trim()
                            If Not IsDBNull(rs(ResourceStrings.cxg(-2071564895))) Then Campo24 = CStr(rs(ResourceStrings.cxg(-2071564895))).Trim()
                            If Not IsDBNull(rs(ResourceStrings.cxg(-2071564877))) Then Campo15 = CStr(rs(ResourceStrings.cxg(-2071564877))).Trim()
                            If Not IsDBNull(rs(ResourceStrings.cxg(-2071564857))) Then Campo16 = CStr(rs(ResourceStrings.cxg(-2071564857))).Trim()
                            If Not IsDBNull(rs(ResourceStrings.cxg(-2071564853))) Then Campo17 = CStr(rs(ResourceStrings.cxg(-2071564853))).Trim()
                            If Not IsDBNull(rs(ResourceStrings.cxg(-2071565003))) Then Campo25 = CStr(rs(ResourceStrings.cxg(-2071565003))).Trim()
                            If Not IsDBNull(rs(ResourceStrings.cxg(-2071564979))) Then Campo26 = CStr(rs(ResourceStrings.cxg(-2071564979))).Trim()
                            If Not IsDBNull(rs(ResourceStrings.cxg(-2071564955))) Then Campo27 = CStr(rs(ResourceStrings.cxg(-2071564955))).Trim()
                            If Not IsDBNull(rs(ResourceStrings.cxg(-2071564931))) Then Observaciones = CStr(rs(ResourceStrings.cxg(-2071564931))).Trim()
                            ' The row's first insert. One column goes in raw, without quote
                            ' doubling, while Codigo and Contacto are doubled. The id passes
                            ' through CDbl, and its text follows the current culture. A null in
                            ' the raw column or in the id makes the conversion throw and the row
                            ' is skipped.
                            DataAccess.DataAccess.ExecuteCommand(ResourceStrings.cxg(-2071548937) & CStr(rs(ResourceStrings.cxg(-2071555212))) & ResourceStrings.cxg(-2071589049) & Codigo.Replace("'", "''") & ResourceStrings.cxg(-2071589049) & Contacto.Replace("'", "''") & _
                                          ResourceStrings.cxg(-2071583811) & CDbl(rs(ResourceStrings.cxg(-2071584051))) & ResourceStrings.cxg(-2071579368), QueryMode.Contacts, String.Empty)
                            ' Read right after the insert and before any dependent command. Every
                            ' later command for this row appends it, so this call must stay
                            ' between the insert and those commands.
                            CodCont = DataAccess.DataAccess.GetScalar(ResourceStrings.cxg(-2071565249), QueryMode.Contacts)
                            ' The same raw column as in the insert chooses the shape. When it
                            ' equals a fixed resource string, the full field set and up to three
                            ' dated entries are written. Otherwise a shorter field set and the
                            ' detail rows from a second query are written.
                            If CStr(rs(ResourceStrings.cxg(-2071555212))) = ResourceStrings.cxg(-2071584012) Then
                                ' Each resource fragment precedes one value, so adding a field
                                ' needs a fragment and its value at the same position. Both
                                ' branches reuse fragment ids with different values: the fragment
                                ' before Campo21 here comes before Campo08 in the other branch.
                                DataAccess.DataAccess.ExecuteCommand(ResourceStrings.cxg(-2071549122) & NombCont.Replace("'", "''") & ResourceStrings.cxg(-2071564317) & Empresa.Replace("'", "''") & ResourceStrings.cxg(-2071564301) & Campo05.Replace("'", "''") & _
                                              ResourceStrings.cxg(-2071564542) & Campo06.Replace("'", "''") & ResourceStrings.cxg(-2071564525) & Campo07.Replace("'", "''") & ResourceStrings.cxg(-2071564499) & Campo08.Replace("'", "''") & _
                                              ResourceStrings.cxg(-2071564486) & Campo09.Replace("'", "''") & ResourceStrings.cxg(-2071564469) & Campo10.Replace("'", "''") & ResourceStrings.cxg(-2071564443) & Campo11.Replace("'", "''") & _
                                              ResourceStrings.cxg(-2071564430) & Campo12.Replace("'", "''") & ResourceStrings.cxg(-2071564671) & Campo13.Replace("'", "''") & ResourceStrings.cxg(-2071564656) & Campo14.Replace("'", "''") & _
                                              ResourceStrings.cxg(-2071564625) & Campo15.Replace("'", "''") & ResourceStrings.cxg(-2071564610) & Campo16.Replace("'", "''") & ResourceStrings.cxg(-2071564595) & Campo17.Replace("'", "''") & _
                                              ResourceStrings.cxg(-2071564580) & Campo18.Replace("'", "''") & ResourceStrings.cxg(-2071564563) & Campo19.Replace("'", "''") & ResourceStrings.cxg(-2071564551) & Campo20.Replace("'", "''") & _
                                              ResourceStrings.cxg(-2071564782) & Campo21.Replace("'", "''") & ResourceStrings.cxg(-2071564753) & Campo22.Replace("'", "''") & ResourceStrings.cxg(-2071564752) & Campo23.Replace("'", "''") & _
                                              ResourceStrings.cxg(-2071564726) & Campo24.Replace("'", "''") & ResourceStrings.cxg(-2071568307) & Campo25.Replace("'", "''") & ResourceStrings.cxg(-2071568043) & Campo26.Replace("'", "''") & _
                                              ResourceStrings.cxg(-2071568028) & Campo27.Replace("'", "''") & ResourceStrings.cxg(-2071546878) & CodCont & String.Empty, QueryMode.Contacts, String.Empty)
                                ' Each of the three dated entries is written only when its date
                                ' column is not null. .Date drops the time before conversion, so
                                ' an OA value of 40252.75 becomes 40252. The flag and number
                                ' columns go through CBool, written as True or False, and CInt; a
                                ' null in either throws and skips the rest of the row.
                                If Not IsDBNull(rs(ResourceStrings.cxg(-2071588494))) Then
                                    DataAccess.DataAccess.ExecuteCommand(ResourceStrings.cxg(-2071549093) & Texto1 & ResourceStrings.cxg(-2071549308) & CDate(rs(ResourceStrings.cxg(-2071588494))).Date.ToOADate & _
                                                  ResourceStrings.cxg(-2071567913) & CBool(rs(ResourceStrings.cxg(-2071564811))) & ResourceStrings.cxg(-2071568114) & CInt(rs(ResourceStrings.cxg(-2071588731))) & _
                                                  ResourceStrings.cxg(-2071549294) & CodCont & String.Empty, QueryMode.Contacts, String.Empty)
                                End If
                                ' Second dated entry; it follows the same rule with its own date,
                                ' flag and number columns.
                                If Not IsDBNull(rs(ResourceStrings.cxg(-2071588858))) Then
                                    DataAccess.DataAccess.ExecuteCommand(ResourceStrings.cxg(-2071549280) & Texto2 & ResourceStrings.cxg(-2071549239) & CDate(rs(ResourceStrings.cxg(-2071588858))).Date.ToOADate & _
                                                  ResourceStrings.cxg(-2071567900) & CBool(rs(ResourceStrings.cxg(-2071565035))) & ResourceStrings.cxg(-2071568101) & CInt(rs(ResourceStrings.cxg(-2071588855))) & _
                                                  ResourceStrings.cxg(-2071549294) & CodCont & String.Empty, QueryMode.Contacts, String.Empty)
                                End If
                                ' Third dated entry. All three end with the same fragment before
                                ' CodCont, so each is tied to the contact just inserted.
                                If Not IsDBNull(rs(ResourceStrings.cxg(-2071588776))) Then
                                    DataAccess.DataAccess.ExecuteCommand(ResourceStrings.cxg(-2071549209) & Texto3 & ResourceStrings.cxg(-2071549440) & CDate(rs(ResourceStrings.cxg(-2071588776))).Date.ToOADate & _
                                                  ResourceStrings.cxg(-2071567887) & CBool(rs(ResourceStrings.cxg(-2071565019))) & ResourceStrings.cxg(-2071568088) & CInt(rs(ResourceStrings.cxg(-2071588757))) & _
                                                  ResourceStrings.cxg(-2071549294) & CodCont & String.Empty, QueryMode.Contacts, String.Empty)
                                End If
                                ' Observations travel as ExecuteCommand's third argument instead
                                ' of being spliced into the SQL, which is why they are not
                                ' quote-doubled. An empty value writes nothing.
                                If Observaciones <> String.Empty Then DataAccess.DataAccess.ExecuteCommand(ResourceStrings.cxg(-2071549410) & CodCont & String.Empty, QueryMode.Contacts, Observaciones)
                            Else
                                ' Shorter branch: fewer fields, with values moved onto different
                                ' fragments. Empresa is not written here, although the logo copy
                                ' above has already happened for this row.
                                DataAccess.DataAccess.ExecuteCommand(ResourceStrings.cxg(-2071549122) & NombCont.Replace("'", "''") & ResourceStrings.cxg(-2071564301) & Campo05.Replace("'", "''") & ResourceStrings.cxg(-2071564542) & Campo06.Replace("'", "''") & _
                                              ResourceStrings.cxg(-2071549359) & Campo07.Replace("'", "''") & ResourceStrings.cxg(-2071564782) & Campo08.Replace("'", "''") & ResourceStrings.cxg(-2071564753) & Campo09.Replace("'", "''") & _
                                              ResourceStrings.cxg(-2071564752) & Campo10.Replace("'", "''") & ResourceStrings.cxg(-2071564726) & Campo11.Replace("'", "''") & ResourceStrings.cxg(-2071564625) & Campo12.Replace("'", "''") & _
                                              ResourceStrings.cxg(-2071564610) & Campo13.Replace("'", "''") & ResourceStrings.cxg(-2071564595) & Campo14.Replace("'", "''") & ResourceStrings.cxg(-2071568307) & Campo25.Replace("'", "''") & _
                                              ResourceStrings.cxg(-2071568043) & Campo26.Replace("'", "''") & ResourceStrings.cxg(-2071568028) & Campo27.Replace("'", "''") & ResourceStrings.cxg(-2071546878) & CodCont & String.Empty, QueryMode.Contacts, String.Empty)
                                ' Observations are written here before the detail rows, using the
                                ' same third-argument rule as the other branch.
                                If Observaciones <> String.Empty Then DataAccess.DataAccess.ExecuteCommand(ResourceStrings.cxg(-2071549410) & CodCont & String.Empty, QueryMode.Contacts, Observaciones)
                                ' Detail rows come from a second reader on the same source
                                ' connection while rs is still open on it. The detail query is
                                ' keyed by the row's id through CDbl.
                                Try
                                    cmd1.Connection = dbM
                                    cmd1.CommandText = ResourceStrings.cxg(-2071549333) & CDbl(rs(ResourceStrings.cxg(-2071584051))) & String.Empty
                                    rs1 = cmd1.ExecuteReader
                                    If rs1.HasRows Then
                                        Detalle1 = String.Empty
                                        Detalle2 = String.Empty
                                        Detalle3 = String.Empty
                                        Detalle4 = String.Empty
                                        ' Each detail row writes one command keyed by CodCont,
                                        ' with four quote-doubled values joined by the same
                                        ' fragment.
                                        While rs1.Read
                                            Try
                                                ' Reads the same column name that gave Codigo in the
                                                ' outer reader, here from the detail rows.
                                                If Not IsDBNull(rs1(ResourceStrings.cxg(-2071588715))) Then Detalle1 = CStr(rs1(ResourceStrings.cxg(-2071588715)))
                                                If Not IsDBNull(rs1(ResourceStrings.cxg(-2071565673))) Then Detalle2 = CStr(rs1(ResourceStrings.cxg(-2071565673)))
                                                If Not IsDBNull(rs1(ResourceStrings.cxg(-2071565669))) Then Detalle3 = CStr(rs1(ResourceStrings.cxg(-2071565669)))
                                                If Not IsDBNull(rs1(ResourceStrings.cxg(-2071565664))) Then Detalle4 = CStr(rs1(ResourceStrings.cxg(-2071565664)))
                                                DataAccess.DataAccess.ExecuteCommand(ResourceStrings.cxg(-2071567102) & CodCont & ResourceStrings.cxg(-2071579377) & Detalle1.Replace("'", "''") & ResourceStrings.cxg(-2071548525) & Detalle2.Replace("'", "''") & _
                                                              ResourceStrings.cxg(-2071548525) & Detalle3.Replace("'", "''") & ResourceStrings.cxg(-2071548525) & Detalle4.Replace("'", "''") & ResourceStrings.cxg(-2071590386), QueryMode.Contacts, String.Empty)
                                            Catch
                                                ' A failing detail row is skipped; the remaining
                                                ' detail rows of the same contact still run.
                                                hayErrores = True
                                            End Try
                                        End While
                                    End If
                                    ' rs1 is closed and cmd1 disposed once per contact row. The
                                    ' next row sets Connection and CommandText on cmd1 again
                                    ' before executing.
                                    If Not rs1.IsClosed Then rs1.Close()
                                    cmd1.Dispose()
                                Catch
                                    ' A failure while opening the detail reader affects only the
                                    ' detail rows; the row's insert and update have already been
                                    ' executed.
                                    hayErrores = True
                                End Try
                            End If
                        Catch
                            ' Any failure above ends this row at that point, but commands already
                            ' run for it stay in effect; e.g. the insert remains when the
                            ' following update throws.
                            hayErrores = True
                        End Try
                    End While
                End If
                If Not rs.IsClosed Then rs.Close()
                If dbM.State = ConnectionState.Open Then dbM.Close()
            Catch ex As Exception
                hayErrores = True
                MessageBox.Show(ResourceStrings.cxg(-2071549002) & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Finally
                ' Runs even when Open or ExecuteReader failed, so the source file is released in
                ' every case.
                If dbM IsNot Nothing AndAlso dbM.State = ConnectionState.Open Then dbM.Close()
                Me.Cursor = Cursors.Default
            End Try
        End If
        'Las Citas
        If Me.AppointmentsCheckBox.Checked Then
            Try
                Me.Cursor = Cursors.WaitCursor
                rutaBdAccess = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & Me.PathTextBox.Text & "\cpersonales.adb"
                dbM = New OleDbConnection(rutaBdAccess)
                dbM.Open()
                cmd.Connection = dbM
                cmd.CommandText = ResourceStrings.cxg(-2071548485)
                rs = cmd.ExecuteReader
                If rs.HasRows Then
                    While rs.Read
                        Try
                            ' The id is converted through CStr then CLng, so text "12" becomes 12
                            ' and "2.5" rounds to even, giving 2. The same long column is written
                            ' twice, each time plus 2, so 40000 becomes 40002. A byte column
                            ' outside 0 to 255 makes CByte throw and skips the row. The third
                            ' argument carries a text column.
                            DataAccess.DataAccess.ExecuteCommand(ResourceStrings.cxg(-2071548463) & CLng(CStr(rs(ResourceStrings.cxg(-2071584051)))) & ResourceStrings.cxg(-2071548562) & CInt(rs(ResourceStrings.cxg(-2071548549))) & _
                                          ResourceStrings.cxg(-2071579168) & CInt(rs(ResourceStrings.cxg(-2071548800))) & ResourceStrings.cxg(-2071579168) & (CLng(rs(ResourceStrings.cxg(-2071588288))) + 2) & _
                                          ResourceStrings.cxg(-2071579168) & (CLng(rs(ResourceStrings.cxg(-2071588288))) + 2) & ResourceStrings.cxg(-2071548779) & CBool(rs(ResourceStrings.cxg(-2071548745))) & _
                                          ResourceStrings.cxg(-2071548729) & CInt(rs(ResourceStrings.cxg(-2071548725))) & ResourceStrings.cxg(-2071579168) & CInt(rs(ResourceStrings.cxg(-2071548706))) & _
                                          ResourceStrings.cxg(-2071579168) & CInt(rs(ResourceStrings.cxg(-2071548704))) & ResourceStrings.cxg(-2071579168) & CByte(rs(ResourceStrings.cxg(-2071548685))) & _
                                          ResourceStrings.cxg(-2071579368), QueryMode.Appointments, CStr(rs(ResourceStrings.cxg(-2071588057))))
                            ' Only a positive value leads to the lookup and the update; zero or a
                            ' negative value leaves the appointment with just the insert above.
                            ' The contacts section runs earlier in this method, so its rows are
                            ' written before this lookup.
                            If CDbl(rs(ResourceStrings.cxg(-2071548924))) > 0 Then
                                CodCont = DataAccess.DataAccess.GetScalar(ResourceStrings.cxg(-2071548909) & CDbl(rs(ResourceStrings.cxg(-2071548924))) & String.Empty, QueryMode.Contacts)
                                ' One text column is quote-doubled and another goes in raw. The id
                                ' is converted the same way as in the insert, so the update
                                ' targets the value the insert used.
                                DataAccess.DataAccess.ExecuteCommand(ResourceStrings.cxg(-2071548861) & CStr(rs(ResourceStrings.cxg(-2071543868))).Replace("'", "''") & ResourceStrings.cxg(-2071548817) & CodCont & _
                                              ResourceStrings.cxg(-2071548806) & CStr(rs(ResourceStrings.cxg(-2071555212))) & ResourceStrings.cxg(-2071548019) & CLng(CStr(rs(ResourceStrings.cxg(-2071584051)))) & String.Empty, QueryMode.Appointments, String.Empty)
                            End If
                        Catch
                            hayErrores = True
                        End Try
                    End While
                End If
                If Not rs.IsClosed Then rs.Close()
                cmd.Dispose()
                Me.Cursor = Cursors.Default
            Catch
                ' Connection-level failures here only set the flag; no message is shown, unlike in
                ' the contacts section.
                hayErrores = True
            Finally
                Me.Cursor = Cursors.Default
            End Try
            ' Relies on dbM still being open from the block above. If that block failed before or
            ' at Open, ExecuteReader throws here and only the flag is set.
            Try
                Me.Cursor = Cursors.WaitCursor
                cmd.Connection = dbM
                cmd.CommandText = ResourceStrings.cxg(-2071548007)
                rs = cmd.ExecuteReader
                If rs.HasRows Then
                    While rs.Read
                        Try
                            ' Two long columns get 2 added, as in the appointment insert, and all
                            ' four values are concatenated without quotes.
                            DataAccess.DataAccess.ExecuteCommand(ResourceStrings.cxg(-2071547973) & (CLng(rs(ResourceStrings.cxg(-2071547909))) + 2) & ResourceStrings.cxg(-2071579168) & (CLng(rs(ResourceStrings.cxg(-2071548160))) + 2) & _
                                          ResourceStrings.cxg(-2071579168) & CInt(rs(ResourceStrings.cxg(-2071548139))) & ResourceStrings.cxg(-2071579168) & CInt(rs(ResourceStrings.cxg(-2071548135))) & _
                                          ResourceStrings.cxg(-2071579368), QueryMode.Appointments, String.Empty)
                        Catch
                            hayErrores = True
                        End Try
                    End While
                End If
                If Not rs.IsClosed Then rs.Close()
                cmd.Dispose()
                ' This block closes the connection that the first appointments block opened; the
                ' Finally repeats the close for the failure path.
                If dbM.State = ConnectionState.Open Then dbM.Close()
            Catch
                hayErrores = True
            Finally
                If dbM IsNot Nothing AndAlso dbM.State = ConnectionState.Open Then dbM.Close()
                Me.Cursor = Cursors.Default
            End Try
        End If
        ' Annotations use one block with their own connection on AnotPerso.adb.
        If Me.AnnotationsCheckBox.Checked Then
            Try
                Me.Cursor = Cursors.WaitCursor
                rutaBdAccess = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & Me.PathTextBox.Text & "\AnotPerso.adb"
                dbM = New OleDbConnection(rutaBdAccess)
                dbM.Open()
                cmd.Connection = dbM
                cmd.CommandText = ResourceStrings.cxg(-2071548083)
                rs = cmd.ExecuteReader
                If rs.HasRows Then
                    While rs.Read
                        Try
                            ' The lookup is keyed by a long column. A result of -1 chooses the
                            ' first command and any other value the second. Both carry the same
                            ' text column as their third argument, so only the SQL shape differs.
                            resultado = DataAccess.DataAccess.GetScalar(ResourceStrings.cxg(-2071577149) & CLng(rs(ResourceStrings.cxg(-2071588288))) & String.Empty, QueryMode.Annotations)
                            If resultado = -1 Then
                                DataAccess.DataAccess.ExecuteCommand(ResourceStrings.cxg(-2071577098) & CLng(rs(ResourceStrings.cxg(-2071588288))) & ResourceStrings.cxg(-2071577312), QueryMode.Annotations, CStr(rs(ResourceStrings.cxg(-2071588057))))
                            Else
                                DataAccess.DataAccess.ExecuteCommand(ResourceStrings.cxg(-2071577239) & CLng(rs(ResourceStrings.cxg(-2071588288))) & String.Empty, QueryMode.Annotations, CStr(rs(ResourceStrings.cxg(-2071588057))))
                            End If
                        Catch
                            hayErrores = True
                        End Try
                    End While
                End If
                ' Reader, command and connection are released in this order; the Finally closes
                ' the connection again if an exception skipped this point.
                If Not rs.IsClosed Then rs.Close()
                cmd.Dispose()
                If dbM.State = ConnectionState.Open Then dbM.Close()
            Catch
                hayErrores = True
            Finally
                If dbM IsNot Nothing AndAlso dbM.State = ConnectionState.Open Then dbM.Close()
                Me.Cursor = Cursors.Default
            End Try
        End If
        ' The first notes block opens notas.adb and leaves dbM open. Every later block in this
        ' section reuses it, and only the last block closes it. A block inserted between them must
        ' not close the connection.
        If Me.NotesCheckBox.Checked Then
            Try
                Me.Cursor = Cursors.WaitCursor
                rutaBdAccess = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & Me.PathTextBox.Text & "\notas.adb"
                dbM = New OleDbConnection(rutaBdAccess)
                dbM.Open()
                cmd.Connection = dbM
                cmd.CommandText = ResourceStrings.cxg(-2071548288)
                rs = cmd.ExecuteReader
                If rs.HasRows Then
                    While rs.Read
                        Try
                            ' Each of two text columns is written only when it is neither null nor
                            ' empty. The value is quote-doubled and keyed by the id through CDbl,
                            ' so an empty column leads to no command.
                            If Not IsDBNull(rs(ResourceStrings.cxg(-2071588715))) AndAlso CStr(rs(ResourceStrings.cxg(-2071588715))) <> String.Empty Then
                                DataAccess.DataAccess.ExecuteCommand(ResourceStrings.cxg(-2071548250) & CStr(rs(ResourceStrings.cxg(-2071588715))).Replace("'", "''") & ResourceStrings.cxg(-2071548218) & CDbl(rs(ResourceStrings.cxg(-2071584051))) & String.Empty, QueryMode.Notes, String.Empty)
                            End If
                            If Not IsDBNull(rs(ResourceStrings.cxg(-2071548204))) AndAlso CStr(rs(ResourceStrings.cxg(-2071548204))) <> String.Empty Then
                                DataAccess.DataAccess.ExecuteCommand(ResourceStrings.cxg(-2071548200) & CStr(rs(ResourceStrings.cxg(-2071548204))).Replace("'", "''") & ResourceStrings.cxg(-2071548218) & CDbl(rs(ResourceStrings.cxg(-2071584051))) & String.Empty, QueryMode.Notes, String.Empty)
                            End If
                        Catch
                            hayErrores = True
                        End Try
                    End While
                End If
                If Not rs.IsClosed Then rs.Close()
                cmd.Dispose()
            Catch
                hayErrores = True
            Finally
                Me.Cursor = Cursors.Default
            End Try
            ' This and each following notes block share one shape: run one query, then for every
            ' row write the id, the date column as an OA number, today's date, the value from
            ' ScheduleHelpers.ConvertColorValue and a quote-doubled text, with a further text
            ' column as the third argument. Only the select and insert fragments differ.
            Try
                Me.Cursor = Cursors.WaitCursor
                cmd.Connection = dbM
                cmd.CommandText = ResourceStrings.cxg(-2071548167)
                rs = cmd.ExecuteReader
                If rs.HasRows Then
                    While rs.Read
                        Try
                            ' InvariantCulture keeps the decimal point of the OA date as a period:
                            ' 40252.5 stays "40252.5" where a comma culture would give "40252,5".
                            ' Now.Date.ToOADate is a whole number and has no separator. The time
                            ' of day is kept here, unlike in the contact dates.
                            DataAccess.DataAccess.ExecuteCommand(ResourceStrings.cxg(-2071548386) & CDbl(rs(ResourceStrings.cxg(-2071584051))) & ResourceStrings.cxg(-2071579168) & _
                                          CDate(rs(ResourceStrings.cxg(-2071588288))).ToOADate.ToString(System.Globalization.CultureInfo.InvariantCulture) & ResourceStrings.cxg(-2071579168) & Now.Date.ToOADate & ResourceStrings.cxg(-2071579168) & _
                                          CStr(ScheduleHelpers.ConvertColorValue(CLng(rs(ResourceStrings.cxg(-2071543853))))) & ResourceStrings.cxg(-2071579377) & _
                                          CStr(rs(ResourceStrings.cxg(-2071543868))).Replace("'", "''") & ResourceStrings.cxg(-2071548290), QueryMode.Notes, CStr(rs(ResourceStrings.cxg(-2071588057))))
                        Catch
                            hayErrores = True
                        End Try
                    End While
                End If
                If Not rs.IsClosed Then rs.Close()
                cmd.Dispose()
            Catch
                hayErrores = True
            Finally
                Me.Cursor = Cursors.Default
            End Try
            ' Same shape as the block above, with its own select and insert fragments; it still
            ' reads from the connection opened by the first notes block.
            Try
                Me.Cursor = Cursors.WaitCursor
                cmd.Connection = dbM
                cmd.CommandText = ResourceStrings.cxg(-2071551588)
                rs = cmd.ExecuteReader
                If rs.HasRows Then
                    While rs.Read
                        Try
                            DataAccess.DataAccess.ExecuteCommand(ResourceStrings.cxg(-2071551567) & CDbl(rs(ResourceStrings.cxg(-2071584051))) & ResourceStrings.cxg(-2071579168) & _
                                          CDate(rs(ResourceStrings.cxg(-2071588288))).ToOADate.ToString(System.Globalization.CultureInfo.InvariantCulture) & ResourceStrings.cxg(-2071579168) & Now.Date.ToOADate & ResourceStrings.cxg(-2071579168) & _
                                          CStr(ScheduleHelpers.ConvertColorValue(CLng(rs(ResourceStrings.cxg(-2071543853))))) & ResourceStrings.cxg(-2071579377) & _
                                          CStr(rs(ResourceStrings.cxg(-2071543868))).Replace("'", "''") & ResourceStrings.cxg(-2071548290), QueryMode.Notes, CStr(rs(ResourceStrings.cxg(-2071588057))))
                        Catch
                            hayErrores = True
                        End Try
                    End While
                End If
                If Not rs.IsClosed Then rs.Close()
                cmd.Dispose()
            Catch
                hayErrores = True
            Finally
                Me.Cursor = Cursors.Default
            End Try
            Try
                Me.Cursor = Cursors.WaitCursor
                cmd.Connection = dbM
                cmd.CommandText = ResourceStrings.cxg(-2071551727)
                rs = cmd.ExecuteReader
                If rs.HasRows Then
                    While rs.Read
                        Try
                            DataAccess.DataAccess.ExecuteCommand(ResourceStrings.cxg(-2071551690) & CDbl(rs(ResourceStrings.cxg(-2071584051))) & ResourceStrings.cxg(-2071579168) & _
                                          CDate(rs(ResourceStrings.cxg(-2071588288))).ToOADate.ToString(System.Globalization.CultureInfo.InvariantCulture) & ResourceStrings.cxg(-2071579168) & Now.Date.ToOADate & ResourceStrings.cxg(-2071579168) & _
                                          CStr(ScheduleHelpers.ConvertColorValue(CLng(rs(ResourceStrings.cxg(-2071543853))))) & ResourceStrings.cxg(-2071579377) & _
                                          CStr(rs(ResourceStrings.cxg(-2071543868))).Replace("'", "''") & ResourceStrings.cxg(-2071548290), QueryMode.Notes, CStr(rs(ResourceStrings.cxg(-2071588057))))
                        Catch
                            hayErrores = True
                        End Try
                    End While
                End If
                If Not rs.IsClosed Then rs.Close()
                cmd.Dispose()
            Catch
                hayErrores = True
            Finally
                Me.Cursor = Cursors.Default
            End Try
            ' A failure in one of these blocks sets the flag and does not stop the later blocks,
            ' which reuse the same still-open connection.
            Try
                Me.Cursor = Cursors.WaitCursor
                cmd.Connection = dbM
                cmd.CommandText = ResourceStrings.cxg(-2071551850)
                rs = cmd.ExecuteReader
                If rs.HasRows Then
                    While rs.Read
                        Try
                            DataAccess.DataAccess.ExecuteCommand(ResourceStrings.cxg(-2071551829) & CDbl(rs(ResourceStrings.cxg(-2071584051))) & ResourceStrings.cxg(-2071579168) & _
                                          CDate(rs(ResourceStrings.cxg(-2071588288))).ToOADate.ToString(System.Globalization.CultureInfo.InvariantCulture) & ResourceStrings.cxg(-2071579168) & Now.Date.ToOADate & ResourceStrings.cxg(-2071579168) & _
                                          CStr(ScheduleHelpers.ConvertColorValue(CLng(rs(ResourceStrings.cxg(-2071543853))))) & ResourceStrings.cxg(-2071579377) & _
                                          CStr(rs(ResourceStrings.cxg(-2071543868))).Replace("'", "''") & ResourceStrings.cxg(-2071548290), QueryMode.Notes, CStr(rs(ResourceStrings.cxg(-2071588057))))
                        Catch
                            hayErrores = True
                        End Try
                    End While
                End If
                If Not rs.IsClosed Then rs.Close()
                cmd.Dispose()
            Catch
                hayErrores = True
            Finally
                Me.Cursor = Cursors.Default
            End Try
            Try
                Me.Cursor = Cursors.WaitCursor
                cmd.Connection = dbM
                cmd.CommandText = ResourceStrings.cxg(-2071551989)
                rs = cmd.ExecuteReader
                If rs.HasRows Then
                    While rs.Read
                        Try
                            DataAccess.DataAccess.ExecuteCommand(ResourceStrings.cxg(-2071551968) & CDbl(rs(ResourceStrings.cxg(-2071584051))) & ResourceStrings.cxg(-2071579168) & _
                                          CDate(rs(ResourceStrings.cxg(-2071588288))).ToOADate.ToString(System.Globalization.CultureInfo.InvariantCulture) & ResourceStrings.cxg(-2071579168) & Now.Date.ToOADate & ResourceStrings.cxg(-2071579168) & _
                                          CStr(ScheduleHelpers.ConvertColorValue(CLng(rs(ResourceStrings.cxg(-2071543853))))) & ResourceStrings.cxg(-2071579377) & _
                                          CStr(rs(ResourceStrings.cxg(-2071543868))).Replace("'", "''") & ResourceStrings.cxg(-2071548290), QueryMode.Notes, CStr(rs(ResourceStrings.cxg(-2071588057))))
                        Catch
                            hayErrores = True
                        End Try
                    End While
                End If
                If Not rs.IsClosed Then rs.Close()
                cmd.Dispose()
            Catch
                hayErrores = True
            Finally
                Me.Cursor = Cursors.Default
            End Try
            Try
                Me.Cursor = Cursors.WaitCursor
                cmd.Connection = dbM
                cmd.CommandText = ResourceStrings.cxg(-2071551104)
                rs = cmd.ExecuteReader
                If rs.HasRows Then
                    While rs.Read
                        Try
                            DataAccess.DataAccess.ExecuteCommand(ResourceStrings.cxg(-2071551067) & CDbl(rs(ResourceStrings.cxg(-2071584051))) & ResourceStrings.cxg(-2071579168) & _
                                          CDate(rs(ResourceStrings.cxg(-2071588288))).ToOADate.ToString(System.Globalization.CultureInfo.InvariantCulture) & ResourceStrings.cxg(-2071579168) & Now.Date.ToOADate & ResourceStrings.cxg(-2071579168) & _
                                          CStr(ScheduleHelpers.ConvertColorValue(CLng(rs(ResourceStrings.cxg(-2071543853))))) & ResourceStrings.cxg(-2071579377) & _
                                          CStr(rs(ResourceStrings.cxg(-2071543868))).Replace("'", "''") & ResourceStrings.cxg(-2071548290), QueryMode.Notes, CStr(rs(ResourceStrings.cxg(-2071588057))))
                        Catch
                            hayErrores = True
                        End Try
                    End While
                End If
                If Not rs.IsClosed Then rs.Close()
                cmd.Dispose()
            Catch
                hayErrores = True
            Finally
                Me.Cursor = Cursors.Default
            End Try
            Try
                Me.Cursor = Cursors.WaitCursor
                cmd.Connection = dbM
                cmd.CommandText = ResourceStrings.cxg(-2071551227)
                rs = cmd.ExecuteReader
                If rs.HasRows Then
                    While rs.Read
                        Try
                            DataAccess.DataAccess.ExecuteCommand(ResourceStrings.cxg(-2071551206) & CDbl(rs(ResourceStrings.cxg(-2071584051))) & ResourceStrings.cxg(-2071579168) & _
                                          CDate(rs(ResourceStrings.cxg(-2071588288))).ToOADate.ToString(System.Globalization.CultureInfo.InvariantCulture) & ResourceStrings.cxg(-2071579168) & Now.Date.ToOADate & ResourceStrings.cxg(-2071579168) & _
                                          CStr(ScheduleHelpers.ConvertColorValue(CLng(rs(ResourceStrings.cxg(-2071543853))))) & ResourceStrings.cxg(-2071579377) & _
                                          CStr(rs(ResourceStrings.cxg(-2071543868))).Replace("'", "''") & ResourceStrings.cxg(-2071548290), QueryMode.Notes, CStr(rs(ResourceStrings.cxg(-2071588057))))
                        Catch
                            hayErrores = True
                        End Try
                    End While
                End If
                If Not rs.IsClosed Then rs.Close()
                cmd.Dispose()
            Catch
                hayErrores = True
            Finally
                Me.Cursor = Cursors.Default
            End Try
            ' If the first notes block failed before or at Open, each block like this one throws
            ' at ExecuteReader and only sets the flag.
            Try
                Me.Cursor = Cursors.WaitCursor
                cmd.Connection = dbM
                cmd.CommandText = ResourceStrings.cxg(-2071551110)
                rs = cmd.ExecuteReader
                If rs.HasRows Then
                    While rs.Read
                        Try
                            DataAccess.DataAccess.ExecuteCommand(ResourceStrings.cxg(-2071551329) & CDbl(rs(ResourceStrings.cxg(-2071584051))) & ResourceStrings.cxg(-2071579168) & _
                                          CDate(rs(ResourceStrings.cxg(-2071588288))).ToOADate.ToString(System.Globalization.CultureInfo.InvariantCulture) & ResourceStrings.cxg(-2071579168) & Now.Date.ToOADate & ResourceStrings.cxg(-2071579168) & _
                                          CStr(ScheduleHelpers.ConvertColorValue(CLng(rs(ResourceStrings.cxg(-2071543853))))) & ResourceStrings.cxg(-2071579377) & _
                                          CStr(rs(ResourceStrings.cxg(-2071543868))).Replace("'", "''") & ResourceStrings.cxg(-2071548290), QueryMode.Notes, CStr(rs(ResourceStrings.cxg(-2071588057))))
                        Catch
                            hayErrores = True
                        End Try
                    End While
                End If
                If Not rs.IsClosed Then rs.Close()
                cmd.Dispose()
            Catch
                hayErrores = True
            Finally
                Me.Cursor = Cursors.Default
            End Try
            Try
                Me.Cursor = Cursors.WaitCursor
                cmd.Connection = dbM
                cmd.CommandText = ResourceStrings.cxg(-2071551233)
                rs = cmd.ExecuteReader
                If rs.HasRows Then
                    While rs.Read
                        Try
                            DataAccess.DataAccess.ExecuteCommand(ResourceStrings.cxg(-2071551468) & CDbl(rs(ResourceStrings.cxg(-2071584051))) & ResourceStrings.cxg(-2071579168) & _
                                          CDate(rs(ResourceStrings.cxg(-2071588288))).ToOADate.ToString(System.Globalization.CultureInfo.InvariantCulture) & ResourceStrings.cxg(-2071579168) & Now.Date.ToOADate & ResourceStrings.cxg(-2071579168) & _
                                          CStr(ScheduleHelpers.ConvertColorValue(CLng(rs(ResourceStrings.cxg(-2071543853))))) & ResourceStrings.cxg(-2071579377) & _
                                          CStr(rs(ResourceStrings.cxg(-2071543868))).Replace("'", "''") & ResourceStrings.cxg(-2071548290), QueryMode.Notes, CStr(rs(ResourceStrings.cxg(-2071588057))))
                        Catch
                            hayErrores = True
                        End Try
                    End While
                End If
                If Not rs.IsClosed Then rs.Close()
                cmd.Dispose()
            Catch
                hayErrores = True
            Finally
                Me.Cursor = Cursors.Default
            End Try
            Try
                Me.Cursor = Cursors.WaitCursor
                cmd.Connection = dbM
                cmd.CommandText = ResourceStrings.cxg(-2071551372)
                rs = cmd.ExecuteReader
                If rs.HasRows Then
                    While rs.Read
                        Try
                            DataAccess.DataAccess.ExecuteCommand(ResourceStrings.cxg(-2071550584) & CDbl(rs(ResourceStrings.cxg(-2071584051))) & ResourceStrings.cxg(-2071579168) & _
                                          CDate(rs(ResourceStrings.cxg(-2071588288))).ToOADate.ToString(System.Globalization.CultureInfo.InvariantCulture) & ResourceStrings.cxg(-2071579168) & Now.Date.ToOADate & ResourceStrings.cxg(-2071579168) & _
                                          CStr(ScheduleHelpers.ConvertColorValue(CLng(rs(ResourceStrings.cxg(-2071543853))))) & ResourceStrings.cxg(-2071579377) & _
                                          CStr(rs(ResourceStrings.cxg(-2071543868))).Replace("'", "''") & ResourceStrings.cxg(-2071548290), QueryMode.Notes, CStr(rs(ResourceStrings.cxg(-2071588057))))
                        Catch
                            hayErrores = True
                        End Try
                    End While
                End If
                If Not rs.IsClosed Then rs.Close()
                cmd.Dispose()
            Catch
                hayErrores = True
            Finally
                Me.Cursor = Cursors.Default
            End Try
            Try
                Me.Cursor = Cursors.WaitCursor
                cmd.Connection = dbM
                cmd.CommandText = ResourceStrings.cxg(-2071550473)
                rs = cmd.ExecuteReader
                If rs.HasRows Then
                    While rs.Read
                        Try
                            DataAccess.DataAccess.ExecuteCommand(ResourceStrings.cxg(-2071550709) & CDbl(rs(ResourceStrings.cxg(-2071584051))) & ResourceStrings.cxg(-2071579168) & _
                                          CDate(rs(ResourceStrings.cxg(-2071588288))).ToOADate.ToString(System.Globalization.CultureInfo.InvariantCulture) & ResourceStrings.cxg(-2071579168) & Now.Date.ToOADate & ResourceStrings.cxg(-2071579168) & _
                                          CStr(ScheduleHelpers.ConvertColorValue(CLng(rs(ResourceStrings.cxg(-2071543853))))) & ResourceStrings.cxg(-2071579377) & _
                                          CStr(rs(ResourceStrings.cxg(-2071543868))).Replace("'", "''") & ResourceStrings.cxg(-2071548290), QueryMode.Notes, CStr(rs(ResourceStrings.cxg(-2071588057))))
                        Catch
                            hayErrores = True
                        End Try
                    End While
                End If
                If Not rs.IsClosed Then rs.Close()
                cmd.Dispose()
            Catch
                hayErrores = True
            Finally
                Me.Cursor = Cursors.Default
            End Try
            ' The converted value from ScheduleHelpers.ConvertColorValue is written unquoted,
            ' between the two date numbers and the quoted text.
            Try
                Me.Cursor = Cursors.WaitCursor
                cmd.Connection = dbM
                cmd.CommandText = ResourceStrings.cxg(-2071550614)
                rs = cmd.ExecuteReader
                If rs.HasRows Then
                    While rs.Read
                        Try
                            DataAccess.DataAccess.ExecuteCommand(ResourceStrings.cxg(-2071550834) & CDbl(rs(ResourceStrings.cxg(-2071584051))) & ResourceStrings.cxg(-2071579168) & _
                                          CDate(rs(ResourceStrings.cxg(-2071588288))).ToOADate.ToString(System.Globalization.CultureInfo.InvariantCulture) & ResourceStrings.cxg(-2071579168) & Now.Date.ToOADate & ResourceStrings.cxg(-2071579168) & _
                                          CStr(ScheduleHelpers.ConvertColorValue(CLng(rs(ResourceStrings.cxg(-2071543853))))) & ResourceStrings.cxg(-2071579377) & _
                                          CStr(rs(ResourceStrings.cxg(-2071543868))).Replace("'", "''") & ResourceStrings.cxg(-2071548290), QueryMode.Notes, CStr(rs(ResourceStrings.cxg(-2071588057))))
                        Catch
                            hayErrores = True
                        End Try
                    End While
                End If
                If Not rs.IsClosed Then rs.Close()
                cmd.Dispose()
            Catch
                hayErrores = True
            Finally
                Me.Cursor = Cursors.Default
            End Try
            Try
                Me.Cursor = Cursors.WaitCursor
                cmd.Connection = dbM
                cmd.CommandText = ResourceStrings.cxg(-2071550739)
                rs = cmd.ExecuteReader
                If rs.HasRows Then
                    While rs.Read
                        Try
                            DataAccess.DataAccess.ExecuteCommand(ResourceStrings.cxg(-2071550975) & CDbl(rs(ResourceStrings.cxg(-2071584051))) & ResourceStrings.cxg(-2071579168) & _
                                          CDate(rs(ResourceStrings.cxg(-2071588288))).ToOADate.ToString(System.Globalization.CultureInfo.InvariantCulture) & ResourceStrings.cxg(-2071579168) & Now.Date.ToOADate & ResourceStrings.cxg(-2071579168) & _
                                          CStr(ScheduleHelpers.ConvertColorValue(CLng(rs(ResourceStrings.cxg(-2071543853))))) & ResourceStrings.cxg(-2071579377) & _
                                          CStr(rs(ResourceStrings.cxg(-2071543868))).Replace("'", "''") & ResourceStrings.cxg(-2071548290), QueryMode.Notes, CStr(rs(ResourceStrings.cxg(-2071588057))))
                        Catch
                            hayErrores = True
                        End Try
                    End While
                End If
                If Not rs.IsClosed Then rs.Close()
                cmd.Dispose()
            Catch
                hayErrores = True
            Finally
                Me.Cursor = Cursors.Default
            End Try
            Try
                Me.Cursor = Cursors.WaitCursor
                cmd.Connection = dbM
                cmd.CommandText = ResourceStrings.cxg(-2071550880)
                rs = cmd.ExecuteReader
                If rs.HasRows Then
                    While rs.Read
                        Try
                            DataAccess.DataAccess.ExecuteCommand(ResourceStrings.cxg(-2071550076) & CDbl(rs(ResourceStrings.cxg(-2071584051))) & ResourceStrings.cxg(-2071579168) & _
                                          CDate(rs(ResourceStrings.cxg(-2071588288))).ToOADate.ToString(System.Globalization.CultureInfo.InvariantCulture) & ResourceStrings.cxg(-2071579168) & Now.Date.ToOADate & ResourceStrings.cxg(-2071579168) & _
                                          CStr(ScheduleHelpers.ConvertColorValue(CLng(rs(ResourceStrings.cxg(-2071543853))))) & ResourceStrings.cxg(-2071579377) & _
                                          CStr(rs(ResourceStrings.cxg(-2071543868))).Replace("'", "''") & ResourceStrings.cxg(-2071548290), QueryMode.Notes, CStr(rs(ResourceStrings.cxg(-2071588057))))
                        Catch
                            hayErrores = True
                        End Try
                    End While
                End If
                If Not rs.IsClosed Then rs.Close()
                cmd.Dispose()
            Catch
                hayErrores = True
            Finally
                Me.Cursor = Cursors.Default
            End Try
            ' Last notes block. It closes dbM here and in its Finally, ending the connection the
            ' first notes block opened.
            Try
                Me.Cursor = Cursors.WaitCursor
                cmd.Connection = dbM
                cmd.CommandText = ResourceStrings.cxg(-2071549981)
                rs = cmd.ExecuteReader
                If rs.HasRows Then
                    While rs.Read
                        Try
                            DataAccess.DataAccess.ExecuteCommand(ResourceStrings.cxg(-2071550201) & CDbl(rs(ResourceStrings.cxg(-2071584051))) & ResourceStrings.cxg(-2071579168) & _
                                          CDate(rs(ResourceStrings.cxg(-2071588288))).ToOADate.ToString(System.Globalization.CultureInfo.InvariantCulture) & ResourceStrings.cxg(-2071579168) & Now.Date.ToOADate & ResourceStrings.cxg(-2071579168) & _
                                          CStr(ScheduleHelpers.ConvertColorValue(CLng(rs(ResourceStrings.cxg(-2071543853))))) & ResourceStrings.cxg(-2071579377) & _
                                          CStr(rs(ResourceStrings.cxg(-2071543868))).Replace("'", "''") & ResourceStrings.cxg(-2071548290), QueryMode.Notes, CStr(rs(ResourceStrings.cxg(-2071588057))))
                        Catch
                            hayErrores = True
                        End Try
                    End While
                End If
                If Not rs.IsClosed Then rs.Close()
                cmd.Dispose()
                If dbM.State = ConnectionState.Open Then dbM.Close()
            Catch
                hayErrores = True
            Finally
                If dbM IsNot Nothing AndAlso dbM.State = ConnectionState.Open Then dbM.Close()
                Me.Cursor = Cursors.Default
            End Try
        End If
        ' Only caught exceptions count as errors. Rows left out by a condition, such as a null
        ' date or a non-positive link value, still lead to the success message. Both messages use
        ' the ErrorCaption title.
        If hayErrores Then
            MessageBox.Show("La importación terminó con errores; algunos datos no se importaron.", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            MessageBox.Show("Importación Realizada con éxito", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If
    End Sub
    ''' <summary>
    ''' Opens the help file whose name comes from ResourceStrings, at topic id "10".
    ''' </summary>
    Private Sub HelpButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpButton.Click
        Help.ShowHelp(Me, ResourceStrings.cxg(-2071585152), HelpNavigator.TopicId, "10")
    End Sub
    Private Sub IntroLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IntroLabel.Click

    End Sub
    Private Sub PathTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PathTextBox.TextChanged

    End Sub
    Private Sub PathLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PathLabel.Click

    End Sub
End Class
