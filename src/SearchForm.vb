#Region "Imports"
Imports C1.Win.C1FlexGrid
#End Region

''' <summary>
''' Search dialog for contacts. Results are written into the main window's grid, not kept in this
''' form.
''' </summary>
Public NotInheritable Class SearchForm

    ' The kind of search the opener asks for.
    Public Mode As String

#Region "Buscar"
    ''' <summary>
    ''' Fills the main window's fgContactos grid with the contacts matching the dialog's choices.
    ''' strGrupo is empty when no group is selected, because cboGrupos is a drop-down list. The *
    ''' wildcards are Jet LIKE syntax and match substrings, so group "Ami" also matches a Grupos
    ''' value containing "Amigos".
    ''' </summary>
    Public Sub RunSearch()
        Dim sQuery As String 'Consulta

        'Variables con valor de cada búsqueda
        Dim strGrupo As String = Me.cboGrupos.Text.Replace("'", "''")
        Dim strCampo As String
        ' Only the variable for the field chosen in cboCampos gets the text, so at most one of
        ' these six is non-empty, and that one picks the branch below. The combo items in the
        ' designer must match these literals exactly, otherwise the word is ignored and the search
        ' falls back to group or type only. Doubling single quotes keeps an apostrophe in the word
        ' from closing the SQL literal.
        Dim strNombres As String = IIf((Me.cboCampos.Text = "Nombres" And Me.txtTexto.Text <> String.Empty), Me.txtTexto.Text.Replace("'", "''"), String.Empty)
        Dim strApellidos As String = IIf((Me.cboCampos.Text = "Apellidos" And Me.txtTexto.Text <> String.Empty), Me.txtTexto.Text.Replace("'", "''"), String.Empty)
        Dim strEmpresa As String = IIf((Me.cboCampos.Text = "Empresa" And Me.txtTexto.Text <> String.Empty), Me.txtTexto.Text.Replace("'", "''"), String.Empty)
        Dim strDomicilio As String = IIf((Me.cboCampos.Text = "Direccion" And Me.txtTexto.Text <> String.Empty), Me.txtTexto.Text.Replace("'", "''"), String.Empty)
        Dim strPoblacion As String = IIf((Me.cboCampos.Text = "Poblacion" And Me.txtTexto.Text <> String.Empty), Me.txtTexto.Text.Replace("'", "''"), String.Empty)
        Dim strProvincia As String = IIf((Me.cboCampos.Text = "Provincia" And Me.txtTexto.Text <> String.Empty), Me.txtTexto.Text.Replace("'", "''"), String.Empty)

        'Datareader (Conjunto de datos de consulta de sólo lectura)
        Dim dr As OleDb.OleDbDataReader = Nothing

        Try

            ' The wait cursor is reset in Finally, so it comes back even when the query fails.
            Me.Cursor = Cursors.WaitCursor

            'Realizar búsqueda

            'Crear consulta
            'Tipo de contacto...
            Dim strTipoPar As String
            ' The chosen value is placed in front of "= Par" in every WHERE clause. "True = Par"
            ' keeps private persons, "False = Par" keeps companies, and "Par = Par" matches every
            ' row whose Par is not null.
            If Me.optParticulares.Checked Then

                'Solo particulares
                strTipoPar = "True"
            ElseIf Me.optEmpresas.Checked Then

                'Solo empresas
                strTipoPar = "False"
            Else

                'Todos los contactos
                strTipoPar = "Par"
            End If

            ' Cutting the grid down to one row keeps only the header row. AddItem below appends,
            ' so without this each search would add to the previous results. Each row is
            ' tab-separated: code, Par, an empty column, the display name in column 3, then up to
            ' three extra fields (Empresa, Direccion and Poblacion for companies). The final sort
            ' on column 3 orders by the displayed name, not by the Nombre column used in ORDER BY.
            With My.Forms.frmMain().FG()

                'Quitar la lista de búsqueda...
                .Rows.Count = 1

                'Ejecutar consulta
                'Consulta...
                If strNombres <> String.Empty Then

                    'Por palabras en nombres
                    If strGrupo <> String.Empty Then

                        'Dentro del grupo
                        sQuery = "SELECT * FROM Contactos WHERE " + _
                            strTipoPar + " = Par AND Grupos LIKE '*" + _
                        strGrupo + "*' AND Nombres LIKE '*" + strNombres + "*' ORDER BY Nombre"

                        'Guardar datos...
                        dr = DataAccess.DataAccess.ExecuteReader(sQuery, QueryMode.Lectura)

                    Else

                        'Sin grupo
                        sQuery = "SELECT * FROM Contactos WHERE " + _
                            strTipoPar + " = Par AND Nombres LIKE '*" + _
                        UCase(strNombres) + "*' ORDER BY Nombre"

                        'Guardar datos...
                        dr = DataAccess.DataAccess.ExecuteReader(sQuery, QueryMode.Lectura)
                    End If

                ElseIf strApellidos <> String.Empty Then

                    'Por palabras en apellidos
                    If strGrupo <> String.Empty Then

                        'Dentro del grupo
                        sQuery = "SELECT * FROM Contactos WHERE " + _
                            strTipoPar + " = Par AND Grupos LIKE '*" + _
                        strGrupo + "*' AND Apellidos LIKE '*" + strApellidos + "*' ORDER BY Nombre"

                        'Guardar datos...
                        dr = DataAccess.DataAccess.ExecuteReader(sQuery, QueryMode.Lectura)

                    Else

                        'Sin grupo
                        sQuery = "SELECT * FROM Contactos WHERE " + _
                            strTipoPar + " = Par AND Apellidos LIKE '*" + strApellidos + "*' ORDER BY Nombre"

                        'Guardar datos...
                        dr = DataAccess.DataAccess.ExecuteReader(sQuery, QueryMode.Lectura)
                    End If

                ElseIf strEmpresa <> String.Empty Then

                    'Por palabras en empresas
                    If strGrupo <> String.Empty Then

                        'Dentro del grupo
                        sQuery = "SELECT * FROM Contactos WHERE " + _
                            strTipoPar + " = Par AND Grupos LIKE '*" + _
                        strGrupo + "*' AND (Empresa LIKE '*" + strEmpresa + "*' OR Nombre LIKE '*" + strEmpresa + "*') ORDER BY Nombre"

                        'Guardar datos...
                        dr = DataAccess.DataAccess.ExecuteReader(sQuery, QueryMode.Lectura)

                    Else

                        'Sin grupo
                        sQuery = "SELECT * FROM Contactos WHERE " + _
                            strTipoPar + " = Par AND (Empresa LIKE '*" + _
                        strEmpresa + "*' OR Nombre LIKE '*" + strEmpresa + "*') ORDER BY Nombre"

                        'Guardar datos...
                        dr = DataAccess.DataAccess.ExecuteReader(sQuery, QueryMode.Lectura)
                    End If

                ElseIf strDomicilio <> String.Empty Then

                    'Por palabras en domicilio
                    If strGrupo <> String.Empty Then

                        'Dentro del grupo
                        sQuery = "SELECT * FROM Contactos WHERE " + _
                            strTipoPar + " = Par AND Grupos LIKE '*" + _
                        strGrupo + "*' AND (Direccion LIKE '*" + strDomicilio + "*' OR Direccion2 LIKE '*" + strDomicilio + "*') ORDER BY Nombre"

                        'Guardar datos...
                        dr = DataAccess.DataAccess.ExecuteReader(sQuery, QueryMode.Lectura)

                    Else

                        'Sin grupo
                        sQuery = "SELECT * FROM Contactos WHERE " + _
                            strTipoPar + " = Par AND (Direccion LIKE '*" + _
                        strDomicilio + "*' OR Direccion2 LIKE '*" + strDomicilio + "*') ORDER BY Nombre"

                        'Guardar datos...
                        dr = DataAccess.DataAccess.ExecuteReader(sQuery, QueryMode.Lectura)
                    End If

                ElseIf strPoblacion <> String.Empty Then

                    'Por palabras en población
                    If strGrupo <> String.Empty Then

                        'Dentro del grupo
                        sQuery = "SELECT * FROM Contactos WHERE " + _
                            strTipoPar + " = Par AND Grupos LIKE '*" + _
                        strGrupo + "*' AND (Poblacion LIKE '*" + strPoblacion + "*' OR Poblacion2 LIKE '*" + strPoblacion + "*') ORDER BY Nombre"

                        'Guardar datos...
                        dr = DataAccess.DataAccess.ExecuteReader(sQuery, QueryMode.Lectura)

                    Else

                        'Sin grupo
                        sQuery = "SELECT * FROM Contactos WHERE " + _
                            strTipoPar + " = Par AND (Poblacion LIKE '*" + strPoblacion + "*' OR Poblacion2 LIKE '*" + strPoblacion + "*') ORDER BY Nombre"

                        'Guardar datos...
                        dr = DataAccess.DataAccess.ExecuteReader(sQuery, QueryMode.Lectura)
                    End If

                ElseIf strProvincia <> String.Empty Then

                    'Por palabras en provincia
                    If strGrupo <> String.Empty Then

                        'Dentro del grupo
                        sQuery = "SELECT * FROM Contactos WHERE " + _
                            strTipoPar + " = Par AND Grupos LIKE '*" + _
                        strGrupo + "*' AND (Provincia LIKE '*" + strProvincia + "*' OR Provincia2 LIKE '*" + strProvincia + "*') ORDER BY Nombre"

                        'Guardar datos...
                        dr = DataAccess.DataAccess.ExecuteReader(sQuery, QueryMode.Lectura)

                    Else

                        'Sin grupo
                        sQuery = "SELECT * FROM Contactos WHERE " + _
                            strTipoPar + " = Par AND (Provincia LIKE '*" + strProvincia + "*' OR Provincia2 LIKE '*" + strProvincia + "*') ORDER BY Nombre"

                        'Guardar datos...
                        dr = DataAccess.DataAccess.ExecuteReader(sQuery, QueryMode.Lectura)
                    End If

                ElseIf strGrupo <> String.Empty Then

                    'Solo por grupo
                    If strTipoPar = "Par" Then

                        'Todos los contactos del grupo
                        sQuery = "SELECT * FROM Contactos WHERE Grupos LIKE '*" + strGrupo + "*' ORDER BY Nombre"

                        'Guardar datos...
                        dr = DataAccess.DataAccess.ExecuteReader(sQuery, QueryMode.Lectura)
                    Else

                        'Solo particulares o solo empresas del grupo
                        sQuery = "SELECT * FROM Contactos WHERE " + _
                            strTipoPar + " = Par AND Grupos LIKE '*" + strGrupo + "*' ORDER BY Nombre"

                        'Guardar datos...
                        dr = DataAccess.DataAccess.ExecuteReader(sQuery, QueryMode.Lectura)
                    End If
                Else

                    'Si se ha pulsado con todos los datos en blanco, se muestran los contactos del tipo elegido
                    sQuery = "SELECT * FROM Contactos WHERE " + _
                        strTipoPar + " = Par " + "ORDER BY Nombre"

                    'Guardar datos...
                    dr = DataAccess.DataAccess.ExecuteReader(sQuery, QueryMode.Lectura)
                End If

                'A contiuación se recorren los registros para ponerlos en el grid...
                If dr.HasRows Then

                    'Recorrer recordset para poner los datos necesarios
                    Do While dr.Read

                        'Si es un particular se muestran nombres y apellidos,
                        'en caso contrario se muestran los datos de la empresa
                        If CStr(dr("Par")) = "True" Then

                            'Leer el orden de nombres y apellidos
                            If GetSetting("AgendaObreren", "Opciones", "Contactos", "Apellidos_por_Nombre") = "Apellidos_por_Nombre" Then

                                'Si tiene campos adicionales a mostrar
                                If CStr(dr("MostrarCampos")) <> "0" Then
                                    ' MostrarCampos holds one digit per extra grid column and
                                    ' needs at least three characters. A non-zero digit d shows
                                    ' field ordinal d + 12 of the SELECT * row, and zero leaves
                                    ' that column blank. Example: "305" fills the three extra
                                    ' columns with fields 15, nothing and 17. Reordering the
                                    ' Contactos table's columns changes what is shown, and a value
                                    ' shorter than three characters throws, which ends the search
                                    ' in the Catch.
                                    strCampo = CStr(dr("MostrarCampos"))

                                    'Cargar campos en el flexgrid
                                    .AddItem([String].Concat(CStr(CLng(dr("CodContacto"))), vbTab, CStr(dr("Par")), vbTab & vbTab, CStr(dr("Nombres")), " ", CStr(dr("Apellidos")), vbTab, CStr(If(strCampo.Substring(0, 1) <> "0", CStr(dr(CInt(strCampo.Substring(0, 1)) + 12)), String.Empty)), vbTab, CStr(If(strCampo.Substring(1, 1) <> "0", CStr(dr(CInt(strCampo.Substring(1, 1)) + 12)), String.Empty)), vbTab, CStr(If(strCampo.Substring(2, 1) <> "0", CStr(dr(CInt(strCampo.Substring(2, 1)) + 12)), String.Empty))))
                                Else

                                    'Sin campos adicionales
                                    strCampo = "0"
                                    .AddItem([String].Concat(CStr(CLng(dr("CodContacto"))), vbTab, CStr(dr("Par")), vbTab & vbTab, CStr(dr("Nombres")), " ", CStr(dr("Apellidos"))))
                                End If
                            Else

                                'Si se muestran los apellidos delante
                                If CStr(dr("MostrarCampos")) <> "0" Then
                                    ' Reached when the stored option is anything but
                                    ' Apellidos_por_Nombre, which is also the default when no
                                    ' setting exists. Here Apellidos are shown first.
                                    strCampo = CStr(dr("MostrarCampos"))

                                    'Cargar campos en el flexgrid
                                    .AddItem([String].Concat(CStr(CLng(dr("CodContacto"))), vbTab, CStr(dr("Par")), vbTab & vbTab, CStr(dr("Apellidos")), " ", CStr(dr("Nombres")), vbTab, CStr(If(strCampo.Substring(0, 1) <> "0", CStr(dr(CInt(strCampo.Substring(0, 1)) + 12)), String.Empty)), vbTab, CStr(If(strCampo.Substring(1, 1) <> "0", CStr(dr(CInt(strCampo.Substring(1, 1)) + 12)), String.Empty)), vbTab, CStr(If(strCampo.Substring(2, 1) <> "0", CStr(dr(CInt(strCampo.Substring(2, 1)) + 12)), String.Empty))))
                                Else

                                    'Sin campos adicionales
                                    .AddItem([String].Concat(CStr(CLng(dr("CodContacto"))), vbTab, CStr(dr("Par")), vbTab & vbTab, CStr(dr("Apellidos")), " ", CStr(dr("Nombres"))))
                                End If
                            End If
                        Else

                            'Cargar los datos de la empresa...
                            .AddItem([String].Concat(CStr(CLng(dr("CodContacto"))), vbTab, CStr(dr("Par")), vbTab & vbTab, CStr(dr("Nombres")), vbTab, CStr(IIf(Not IsDBNull(dr("Empresa")), dr("Empresa"), String.Empty)), vbTab, CStr(IIf(Not IsDBNull(dr("Direccion")), dr("Direccion"), String.Empty)), vbTab, CStr(IIf(Not IsDBNull(dr("Poblacion")), dr("Poblacion"), String.Empty))))
                        End If
                    Loop
                End If

                'Ordenar datos cargados, por el campo Nombre
                .Sort(SortFlags.Ascending, 3) 'El valor 3 indica que es el campo Nombre
            End With

        Catch ex As Exception

            ' Any failure ends here, including a bad MostrarCampos value or a null in a converted
            ' field. Rows already added stay in the grid.
            MessageBox.Show("No se ha podido realizar la consulta." + vbCrLf + ex.Message + String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        Finally

            'Se cierra el ResultSet da datos
            If dr IsNot Nothing AndAlso dr.IsClosed = False Then
                ' Runs whether or not an exception occurred. The reader is closed first, then the
                ' read-mode connection.
                dr.Close()
            End If
            DataAccess.DataAccess.CloseConnection(QueryMode.Lectura)

            'Restauara el cursor
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Places the dialog at the top-left and fills cboGrupos from the Grupos table. Any error is
    ''' swallowed, leaving the list empty or partly filled, and then no group can be chosen.
    ''' </summary>
    Private Sub Buscar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Colocar la ventana en la esquina superior izquierda
        Me.Left = 5
        Me.Top = 5

        'Asignar a los combo los...
        'Datareader (Conjunto de datos de consulta de sólo lectura)
        Dim dr As OleDb.OleDbDataReader = Nothing

        Try

            'Combo de Grupos

            Dim cb As ComboBox = Me.cboGrupos

            dr = DataAccess.DataAccess.ExecuteReader("SELECT * FROM Grupos ORDER BY Grupo", QueryMode.Lectura)

            'Cargar los grupos
            If dr.HasRows Then
                Do While dr.Read
                    ' Blank group names are skipped. CStr on a null Grupo throws, which stops
                    ' loading at that row.
                    If CStr(dr("Grupo")) <> [String].Empty Then
                        cb.Items.Add(CStr(dr("Grupo")))
                    End If
                Loop
            End If

            'Quitar puntero
            cb = Nothing

        Catch ex As Exception

            'No hace nada
        Finally

            'Cerrar el lector y la conexión de lectura
            If dr IsNot Nothing AndAlso dr.IsClosed = False Then
                dr.Close()
            End If
            DataAccess.DataAccess.CloseConnection(QueryMode.Lectura)
        End Try
    End Sub

    Private Sub btnSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks run before searching. A ticked group box needs a selected group, and a ticked word
    ''' box needs both a field and non-empty text. When the word box is not ticked, RunSearch still
    ''' reads cboCampos and txtTexto, but with no field selected the combo text is empty and no word
    ''' filter applies.
    ''' </summary>
    Private Sub btnVer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVer.Click

        'Realizar la búsqueda según criterio
        If Me.chbGrupo.Checked = True And Me.cboGrupos.SelectedIndex = -1 Then

            MessageBox.Show("Si selecciona la opción por grupo, debe elegir forzosamente uno.", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Me.cboGrupos.Focus()
        Else
            If Me.chbCampo.Checked = True Then

                If Me.cboCampos.SelectedIndex = -1 Then
                    MessageBox.Show("Si selecciona la opción por palabras, debe elegir forzosamente un campo.", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Me.cboCampos.Focus()
                ElseIf Me.txtTexto.Text = String.Empty Then
                    MessageBox.Show("Si selecciona la opción por palabras, debe introducir forzosamente un valor.", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Me.txtTexto.Focus()
                Else

                    'Buscar sin ningún error
                    RunSearch()
                End If
            Else

                'Buscar sin ningún error
                RunSearch()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unticking clears the selection, so RunSearch reads empty group text and drops the group
    ''' filter.
    ''' </summary>
    Private Sub chbGrupo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbGrupo.CheckedChanged
        If Me.chbGrupo.Checked = False Then Me.cboGrupos.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' Unticking clears the field, so cboCampos.Text is empty and every word variable stays empty.
    ''' </summary>
    Private Sub chbCampo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbCampo.CheckedChanged
        If Me.chbCampo.Checked = False Then Me.cboCampos.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' Picking a group ticks the box, so the check in btnVer_Click applies to it.
    ''' </summary>
    Private Sub cboGrupos_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboGrupos.SelectedIndexChanged
        If Me.cboGrupos.SelectedIndex <> -1 Then Me.chbGrupo.Checked = True
    End Sub

    ''' <summary>
    ''' Picking a field ticks the box, so btnVer_Click then requires text.
    ''' </summary>
    Private Sub cboCampos_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCampos.SelectedIndexChanged
        If Me.cboCampos.SelectedIndex <> -1 Then Me.chbCampo.Checked = True
    End Sub

    Private Sub btnAyuda_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAyuda.Click
        ' Opens the help file's index at the search-criteria keyword.
        Help.ShowHelp(Me, "AgendaObreren.chm", HelpNavigator.KeywordIndex, "OPCIONAL-CO_Criterios_Busqueda")
    End Sub

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

    End Sub

End Class
