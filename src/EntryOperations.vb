' Reads, updates, counts and deletes agenda entries through OLE DB and keeps the calendar view and
' reminder schedule in step with the data. Queries go either through the shared DataAccess reader,
' which is released with CerrarReader using the same QueryMode it was opened with, or through a
' connection of their own built from AppSettings.ThirdDatabase. After a change, ProcessLogin and
' DeleteEntries reload CalendarForm2 according to its ViewMode, then call
' ScheduleDatabase.ScheduleReminders and CheckAccessDate in that order. The user is therefore
' warned about an empty future agenda only after the view and alarms have been refreshed.
Option Strict Off
Option Explicit On

Module EntryOperations

    ''' <summary>
    ''' Looks up the next entry scheduled at or after the current moment and warns when there is
    ''' none.
    ''' </summary>
    Public Sub CheckAccessDate()
        'Declaraciones
        Dim dFecha As Double
        ' Dates are compared as OLE Automation serial numbers, and CStr follows the current
        ' culture, so a value such as 100,25 is rewritten as 100.25 before it goes into the SQL
        ' literal.
        Try
            'Inicializamos
            dFecha = Now.ToOADate
            'Obtenemos el resultado
            Dim tempRst As System.Data.OleDb.OleDbDataReader = DataAccess.DataAccess.Ejecuta_Universal_Select _
                ("select * From Agenda where Fecha>= " + Replace(CStr(dFecha), ",", ".") + " Order By Fecha", _
                             QueryMode.INNER _
                             )
            ' Only whether any row exists matters here, so HasRows is captured before CerrarReader
            ' releases the shared reader.
            Dim blnHay As Boolean = tempRst.HasRows
            DataAccess.DataAccess.CerrarReader(QueryMode.INNER)
            If Not blnHay Then
                MessageBox.Show(My.Resources.ResMensajes.Str33_NO_HAY_MAS_ELEMENTOS_PARA_AGENDAR, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Exit Sub
            End If
            ' LastRefreshed is updated only when a later entry exists and the reminders view is
            ' open, because the warning path exits before this line.
            If AppSettings.IsRemindersViewOpen Then CalendarForm2.LastRefreshed = dFecha
        Catch excepc As Exception
            ' Any failure in the query or in closing the reader ends here with the exception text
            ' appended to the message.
            MessageBox.Show(My.Resources.ResMensajes.Str34_I_LOCALIZAR_EL_SIGUIENTE + excepc.Message + String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Try
    End Sub

    ''' <summary>
    ''' Marks the entry with the given ID as active by setting Activo to -1, the Access value for
    ''' True, and returns the row count that the update reported.
    ''' </summary>
    Public Function ProcessLogin(ByVal idElemento As Long) As Integer
        Dim intResultado As Integer = 0
        'Llamada a la funcion de ejecucion de Update Universal
        Try

            ' Exceptions are caught below without a message, so the caller gets 0 if the update
            ' throws.
            intResultado = DataAccess.DataAccess.EjecutaUpdateUniversal _
                            ("Update Agenda set Activo = -1 where Agenda.ID   = " + CStr(idElemento) + String.Empty, _
                            QueryMode.INNER, String.Empty)

            ' The refresh runs only when exactly one row is affected. An unknown ID gives 0 and
            ' returns without touching the view or the reminders.
            If intResultado = 1 Then

                ' The reload matches CalendarForm2.ViewMode, and any value other than 0 to 3
                ' leaves the view as it is.
                If AppSettings.IsRemindersViewOpen Then
                    'Aqui me monto aqui el proceso de actualizacion de la mini agenda
                    If CalendarForm2.ViewMode = 0 Then
                        CalendarForm2.ReloadGrid()
                    ElseIf CalendarForm2.ViewMode = 1 Then
                        CalendarForm2.LoadDayView()
                    ElseIf CalendarForm2.ViewMode = 2 Then
                        CalendarForm2.LoadCalendarRange(60)
                    ElseIf CalendarForm2.ViewMode = 3 Then
                        CalendarForm2.LoadCalendarRange(25)
                    End If
                End If
                'Activamos la siguiente alarma
                ScheduleDatabase.ScheduleReminders()
                ' This check runs last, after the view and alarms are refreshed, so the
                ' no-more-entries warning follows the updated state.
                CheckAccessDate()
            End If

        Catch errores As Exception
        End Try
        'Devolvemos el valor
        Return intResultado
    End Function

    ''' <summary>
    ''' Counts the entries on the calendar day of fecha, ignoring its time, on a separate
    ''' connection, and returns 0 after showing the error if anything fails.
    ''' </summary>
    Public Function CountEntriesOnDate(ByVal fecha As Date) As Integer
        'Declaraciones
        Dim conexion As System.Data.OleDb.OleDbConnection = Nothing
        Dim comando As New System.Data.OleDb.OleDbCommand
        Dim lector As System.Data.OleDb.OleDbDataReader = Nothing
        Dim intTotal As Integer = 0
        Dim strConexion As String
        Try
            'Inicializamos
            strConexion = "" & AppSettings.ThirdDatabase & ""
            conexion = New System.Data.OleDb.OleDbConnection(strConexion)
            conexion.Open()
            comando.Connection = conexion
            With comando
                ' The bounds are the day's start serial and the next day's start serial, so a date
                ' whose serial is 100.6 yields 100 and 101.
                .CommandText = "" & CStr(fecha.Date.ToOADate) & "" & CStr(DateAdd(DateInterval.Day, 1, fecha.Date).ToOADate) & String.Empty
            End With
            lector = comando.ExecuteReader()
            ' The count is read from the first row, and the result of Read is not checked, so the
            ' command has to return a row.
            lector.Read()
            intTotal = CInt(lector(""))
            lector.Close()
            If conexion.State = ConnectionState.Open Then
                conexion.Close()
            End If
        Catch excepc As Exception
            MessageBox.Show("" + excepc.Message + String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        Finally
            ' On success both objects were already closed, so these checks prevent a second Close.
            ' On failure they release whatever was opened.
            If lector IsNot Nothing AndAlso Not lector.IsClosed Then lector.Close()
            If conexion IsNot Nothing AndAlso conexion.State = ConnectionState.Open Then conexion.Close()
        End Try
        Return intTotal
    End Function

    ''' <summary>
    ''' Opens an EntryForm filled from the entry whose ID is num_seg, and a VENTANA of 1 keeps that
    ''' window above the others.
    ''' </summary>
    Public Sub LoadEntryIntoForm(ByVal num_seg As Long, ByVal VENTANA As Integer)
        'Declaraciones 
        Dim VentanaElementos As New EntryForm
        Dim tempRst As System.Data.OleDb.OleDbDataReader = Nothing
        Try
            tempRst = DataAccess.DataAccess.Ejecuta_Universal_Select _
                        ("select Elem,Agendado,FechaTemp,Ancho,Alto,Mensaje,ConAviso,ModoAviso,Hora,Minuto,Segundo,Recurrencia,Icono From Agenda where Agenda.ID  = " + CStr(num_seg) + String.Empty, _
                        QueryMode.INNER _
                        )
            ' With no matching row the form is never shown or filled, and only the reader is
            ' closed.
            If tempRst.HasRows Then
                'Inicializamos
                tempRst.Read()
                'Comprobamos
                If VENTANA = 1 Then
                    VentanaElementos.TopMost = True
                End If
                'Inicializamos
                VentanaElementos.Show()
                ' The form is shown before its fields are set, so the caption, size and values are
                ' applied to a window that is already visible.
                VentanaElementos.Text = tempRst("Elem").ToString
                VentanaElementos.RecordLabel.Text = CStr(num_seg)
                VentanaElementos.Width = CInt(tempRst("Ancho"))
                VentanaElementos.Height = CInt(tempRst("Alto"))
                ' Overlay visibility comes from the stored setting VIEW/Opcion2 under the
                ' ErrorCaption application name, and its default "0" becomes False through CBool.
                VentanaElementos.OverlayPanel.Visible = CBool(GetSetting(AppSettings.ErrorCaption, "VIEW", "Opcion2", "0"))
                VentanaElementos.DateField.Date = Date.FromOADate(CDbl(tempRst("Agendado"))).Date
                ' Agendado and Hora are OLE Automation serials, and hour and minute are joined
                ' without padding, so 9:05 becomes "9:5".
                VentanaElementos.StartTimePicker.Text = Date.FromOADate(CDbl(tempRst("Agendado"))).Hour & ":" & Date.FromOADate(CDbl(tempRst("Agendado"))).Minute
                VentanaElementos.EndTimePicker.Text = Date.FromOADate(CDbl(tempRst("Hora"))).Hour & ":" & Date.FromOADate(CDbl(tempRst("Hora"))).Minute
                'Inicializamos
                Select Case CInt(tempRst("Recurrencia"))
                    ' Recurrencia is a day count mapped to combo positions 0 to 7 for 0, 1, 7, 30,
                    ' 60, 90, 180 and 360, and any other value leaves the selection unchanged.
                    Case 0
                        VentanaElementos.PeriodCombo.SelectedIndex = 0
                    Case 1
                        VentanaElementos.PeriodCombo.SelectedIndex = 1
                    Case 7
                        VentanaElementos.PeriodCombo.SelectedIndex = 2
                    Case 30
                        VentanaElementos.PeriodCombo.SelectedIndex = 3
                    Case 60
                        VentanaElementos.PeriodCombo.SelectedIndex = 4
                    Case 90
                        VentanaElementos.PeriodCombo.SelectedIndex = 5
                    Case 180
                        VentanaElementos.PeriodCombo.SelectedIndex = 6
                    Case 360
                        VentanaElementos.PeriodCombo.SelectedIndex = 7
                End Select
                VentanaElementos.BodyText.Text = CStr(tempRst("Mensaje"))
                ' A null or empty Icono enables the filter and shows image 3, and any other value
                ' disables it and shows image 2.
                If IsDBNull(tempRst("Icono")) Then
                    VentanaElementos.FilterEnabled = True
                    VentanaElementos.ToggleButton.Image = VentanaElementos.IconImages.Images(3)
                ElseIf CStr(tempRst("Icono")) = String.Empty Then
                    VentanaElementos.FilterEnabled = True
                    VentanaElementos.ToggleButton.Image = VentanaElementos.IconImages.Images(3)
                Else
                    VentanaElementos.FilterEnabled = False
                    VentanaElementos.ToggleButton.Image = VentanaElementos.IconImages.Images(2)
                End If
            End If
            DataAccess.DataAccess.CerrarReader(QueryMode.INNER)
        Catch excepc As Exception
            MessageBox.Show(My.Resources.ResMensajes.Str98B + excepc.Message + String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            ' On error the partly filled form is closed, and the shared reader is released only if
            ' the select returned one.
            VentanaElementos.Close()
            If tempRst IsNot Nothing Then DataAccess.DataAccess.CerrarReader(QueryMode.INNER)
        End Try
    End Sub

    ''' <summary>
    ''' Removes entries relative to the day serial dFecha, then refreshes the view and reminders
    ''' whether or not the command succeeded.
    ''' </summary>
    Public Sub DeleteEntries(ByVal dFecha As Double, ByVal intModo As Integer)
        'Declaraciones
        Dim comando As New System.Data.OleDb.OleDbCommand
        Dim conexion As System.Data.OleDb.OleDbConnection = Nothing
        ' This call runs before the connection opens, whatever the outcome of the command.
        CalendarForm2.PrepareRefresh()
        Try
            Dim intRegistros As Integer
            Dim strConexion As String = "" & AppSettings.ThirdDatabase & ""
            conexion = New System.Data.OleDb.OleDbConnection(strConexion)
            conexion.Open()
            comando.Connection = conexion
            ' Int drops the time part, so for a dFecha of 100.75 the mode-0 bounds are 99 and 101,
            ' one day on either side.
            Dim dDesde As Double = Int(dFecha) - 1
            Dim dHasta As Double = Int(dFecha) + 1
            If intModo = 0 Then
                With comando
                    .CommandText = "" & CStr(dDesde) & "" & CStr(dHasta) & String.Empty
                End With
            Else
                ' Any other mode uses only the whole-day serial, which is 100 in the same example.
                comando.CommandText = "" & CStr(Int(dFecha)) & String.Empty
            End If
            intRegistros = comando.ExecuteNonQuery()
            If intRegistros > 0 Then
                ' The affected-row count is reported only when at least one row changed.
                MessageBox.Show("" & CStr(intRegistros) & "", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End If
            conexion.Close()
        Catch excepc As Exception
            If conexion IsNot Nothing AndAlso conexion.State = ConnectionState.Open Then conexion.Close()
            MessageBox.Show("", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Try
        ' Unlike ProcessLogin, this refresh does not check IsRemindersViewOpen, and ViewMode
        ' selects the same reload as it does there.
        If CalendarForm2.ViewMode = 0 Then
            CalendarForm2.ReloadGrid()
        ElseIf CalendarForm2.ViewMode = 1 Then
            CalendarForm2.LoadDayView()
        ElseIf CalendarForm2.ViewMode = 2 Then
            CalendarForm2.LoadCalendarRange(60)
        ElseIf CalendarForm2.ViewMode = 3 Then
            CalendarForm2.LoadCalendarRange(25)
        End If
        ScheduleDatabase.ScheduleReminders()
        CheckAccessDate()
    End Sub
End Module
