' Loads the current account's reminder rows from an OleDb table into a FlexGrid, sorts them by
' date and time, scrolls to the first row on or after the last-run date, and colours rows by
' whether they fall on that day, the next day or later. OnFormLoad registers the named styles that
' ReloadGrid later looks up, restores the saved view and sets toolbar state from ViewMode. Edits
' to the date, time or interval cells are written back through DataAccess using the value in
' column 6, and then reminders are rescheduled. MouseDown records the row that the double-click
' handler opens, and the font-size menu items change a saved setting and reload whichever view
' ViewMode selects.
Imports System.Math
Imports C1.Win.C1FlexGrid
Imports Microsoft.VisualBasic.PowerPacks

Partial Public NotInheritable Class CalendarForm2
    Inherits Form

    ''' <summary>
    ''' Scratch reference reused in OnFormLoad while each named style is added and configured; it
    ''' ends up pointing at the last style added.
    ''' </summary>
    Public CurrentStyle As C1.Win.C1FlexGrid.CellStyle
    ''' <summary>
    ''' HoveredRow is set on mouse-down and read on double-click, where only values above 0 (past
    ''' the header) open an entry. ViewMode selects the loader that the font-size handlers call, and
    ''' 0 means the grid view.
    ''' </summary>
    Public HoveredRow, ViewMode As Integer
    ''' <summary>
    ''' OLE Automation date stamped in OnFormLoad just before Timer2 is enabled.
    ''' </summary>
    Public LastRefreshed As Double

#Region "Methods"

    Sub ReloadGrid()
        Dim intervalText As String = String.Empty
        Dim messageText As String
        Dim command As OleDb.OleDbCommand = New OleDb.OleDbCommand()
        Dim reader As OleDb.OleDbDataReader
        Dim connection As OleDb.OleDbConnection
        Dim rowDate As DateTime
        Dim imageFlag As Integer
        ' The font size comes from the saved "Styles" setting, with a default of 9. This line runs
        ' before the Try, so a non-numeric stored value raises to the caller instead of reaching
        ' the message box.
        Dim fontSize As Integer = CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071587902), "Styles", "9"))

        Try
            Me.Cursor = Cursors.WaitCursor
            ' The connection string is built from two resource strings placed around
            ' AppSettings.ThirdDatabase.
            connection = New OleDb.OleDbConnection(ResourceStrings.GetString(-2071586429) & AppSettings.ThirdDatabase & ResourceStrings.GetString(-2071586514))
            connection.Open()
            command.Connection = connection
            ' The current Redraw state is captured so it can be restored after all rows are added
            ' with redraw suspended.
            Dim wasRedrawing As Boolean = Me.GetGrid().Redraw
            With Me.GetGrid()

                ' The fonts are reapplied on every reload, so a size changed through the menu
                ' handlers takes effect here.
                .Styles("Blue").Clear()
                .Styles.Fixed.Font = New Font("MS Sans Serif", CSng(fontSize), FontStyle.Bold)
                .Styles.Alternate.Font = New Font("MS Sans Serif", CSng(fontSize), FontStyle.Regular)
                .Styles.Normal.Font = New Font("MS Sans Serif", CSng(fontSize), FontStyle.Regular)
                .Redraw = False
                ' Keeping a count of 1 leaves only the header row and discards the previous load.
                .Rows.Count = 1
                ' Selects rows for one account with a non-negative interval, ordered by date.
                ' OleDb binds "?" by position, so the parameter name added below is only a label.
                command.CommandText = "SELECT PPagar.MessageData, PPagar.LD, PPagar.DateData, PPagar.Interval, PPagar.ID, PPagar.Direction" & " FROM PPagar" & " WHERE PPagar.CreatorAccount = ?" & _
                                 " AND PPagar.Interval >= 0" & _
                                 " Order by PPagar.DateData"
                command.Parameters.AddWithValue("@CreatorAccount", AppSettings.SeventhDatabase)
                reader = command.ExecuteReader()
                If reader.HasRows Then
                    While reader.Read
                        ' Messages longer than 60 characters are cut, so a 75-character text keeps
                        ' its first 60.
                        If CStr(reader.Item("MessageData")).Length <= 60 Then
                            messageText = CStr(reader.Item("MessageData"))
                        Else
                            messageText = CStr(reader.Item("MessageData")).Remove(60)   '// El tamaño maximo que  (60 Caracteres ) admite la base de datos es 255 !
                        End If
                        '// Señalo si es una entrada...

                        If IsDBNull(reader.Item("LD")) Then
                            imageFlag = 1
                        ElseIf CStr(reader.Item("LD")) = String.Empty Then
                            imageFlag = 1
                        Else
                            imageFlag = 0
                        End If

                        ' Interval days are mapped to labels. A value not listed here leaves
                        ' intervalText holding the previous row's label, because the variable
                        ' lives outside the loop and starts empty.
                        Select Case CInt(reader.Item("Interval"))
                            Case 0 : intervalText = "Todos los dias"
                            Case 1 : intervalText = "Todos los dias laborales"
                            Case 7 : intervalText = "Semanal"
                            Case 30 : intervalText = "Mensual"
                            Case 60 : intervalText = "Bimensual"
                            Case 90 : intervalText = "Trimestral"
                            Case 180 : intervalText = "Semestral"
                            Case 360 : intervalText = "Anual"
                        End Select

                        ' Column layout: 0 is "0", 1 is the image flag, 2 is the date part, 3 is
                        ' hour:minute without padding (09:05 becomes "9:5"), 4 is the interval
                        ' label, 5 is the trimmed message, and 6 is Direction, which the edit and
                        ' double-click handlers use as the row's identifier.
                        .AddItem("0" & vbTab & imageFlag & vbTab & Date.FromOADate(CDbl(reader.Item("DateData"))).Date & vbTab & Date.FromOADate(CDbl(reader.Item("DateData"))).Hour & ":" & Date.FromOADate(CDbl(reader.Item("DateData"))).Minute & vbTab & intervalText & vbTab & messageText.Trim() & vbTab & CLng(reader.Item("Direction")))

                    End While
                End If

                Dim range As CellRange

                '// Ordeno el grid... 

                range = .GetCellRange(1, 2, .Rows.Count - 1, 3)
                .Sort(SortFlags.Ascending, range)
                ' Must run after the sort, because it reads the flags that moved with their rows.
                ApplyRowImages()  '// Actualizo el indicadores de Nota y Tarea...

                '// Busco dentro del grid la primera fecha mayor o igual a la fecha para hacerla bisible...
                '// Esto solo podria parechersr mucho a un Sort pero lo manejo de esta forma paramejorar la ordenacion...
                '// Tamben quisiera aclarar por las dudas que sea mayor o igual... Busca dentro del horario.

                For i As Integer = 1 To .Rows.Count - 1
                    rowDate = CDate(.Item(i, 2))
                    If rowDate.Date >= AppSettings.LastRunTime.Date Then
                        .TopRow = i '// Hago visible la fecha
                        Exit For
                    End If
                Next

                ' Rows dated on the last-run day get Par or Impar, the next day gets Pendiente or
                ' Pendiente2, and later days get Futuro or Futuro2. Earlier rows keep the default
                ' style. Column 2 holds whole dates, so comparing OADates compares days, and +1
                ' means the next day. For i=3, Int(1.5)=1 differs from 1.5, so odd rows take the
                ' first style of each pair.
                For i As Integer = 1 To .Rows.Count - 1
                    rowDate = CDate(.Item(i, 2))
                    If rowDate.ToOADate = AppSettings.LastRunTime.Date.ToOADate Then
                        If Int(i / 2) <> i / 2 Then
                            .Rows(i).Style = .Styles("Par")
                        Else
                            .Rows(i).Style = .Styles("Impar")
                        End If
                    Else
                        rowDate = CDate(.Item(i, 2))
                        If rowDate.ToOADate = AppSettings.LastRunTime.Date.ToOADate + 1 Then
                            If Int(i / 2) <> i / 2 Then
                                .Rows(i).Style = .Styles("Pendiente")
                            Else
                                .Rows(i).Style = .Styles("Pendiente2")
                            End If
                        Else
                            rowDate = CDate(.Item(i, 2))
                            If rowDate.ToOADate > AppSettings.LastRunTime.Date.ToOADate + 1 Then
                                If Int(i / 2) <> i / 2 Then
                                    .Rows(i).Style = .Styles("Futuro")
                                Else
                                    .Rows(i).Style = .Styles("Futuro2")
                                End If
                            End If
                        End If
                    End If
                Next

                ' Moves the cursor to the header so that no data row starts selected.
                .Row = 0
                .Redraw = wasRedrawing
                ' The database objects are released here, and the Finally block repeats this with
                ' null and state guards for the error path.
                If reader.IsClosed = False Then reader.Close()
                command.Dispose()
                If connection.State <> ConnectionState.Closed Then connection.Close()

                '// Ventana flotante...

                Dim entryCount As Integer
                ' The number of entries on the last-run date is shown on MainForm. Zero brings the
                ' red label to the front, and any other count brings the green one.
                entryCount = EntryOperations.CountEntriesOnDate(AppSettings.LastRunTime.Date)
                My.Forms.MainForm.lblContAvisos.Text = entryCount.ToString()
                If entryCount = 0 Then
                    My.Forms.MainForm.lblAvisosRojo.BringToFront()
                Else
                    My.Forms.MainForm.lblAvisosVerde.BringToFront()
                End If

            End With

        Catch ex As Exception
            ' Errors are reported in an information box. Finally still releases the database
            ' objects and restores the cursor.
            MessageBox.Show("Se ha producido un error." & vbCrLf & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            If reader IsNot Nothing AndAlso reader.IsClosed = False Then reader.Close()
            command.Dispose()
            If connection IsNot Nothing AndAlso connection.State <> ConnectionState.Closed Then connection.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' For each data row with text in column 1, sets image flag+2 from the image list (flag 0 gives
    ''' image 2, flag 1 gives image 3) and then clears the text, so a second call skips rows already
    ''' converted. Selection switches to Cell mode during the loop and back to Row afterwards.
    ''' </summary>
    Sub ApplyRowImages()
        Dim row As Integer
        With Me.GetGrid()
            If .Rows.Count > 1 Then
                .SelectionMode = SelectionModeEnum.Cell
                For row = 1 To .Rows.Count - 1
                    If CStr(.Item(row, 1)) <> String.Empty Then .SetCellImage(row, 1, Me.GetImageList().Images(CInt(.Item(row, 1)) + 2)) : .Item(row, 1) = String.Empty
                Next
                .SelectionMode = SelectionModeEnum.Row
            End If
        End With
    End Sub

#End Region

#Region "Personal Methods"
    Private Sub HandleFormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' This undoes the IsRemindersViewOpen = True set in OnFormLoad.
        AppSettings.IsRemindersViewOpen = False
    End Sub

#End Region

#Region "Control Methods"

    ''' <summary>
    ''' Closes the popup form and stops both timers so that neither fires after this form is gone.
    ''' </summary>
    Private Sub HandleFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        My.Forms.GetPopupForm().Close()
        Me.GetTimer1().Enabled = False
        Me.GetTimer2().Enabled = False
    End Sub

    ''' <summary>
    ''' The styles must be registered before any view loader runs, because ReloadGrid clears "Blue"
    ''' and assigns the other styles by name.
    ''' </summary>
    Private Sub OnFormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        AppSettings.IsRemindersViewOpen = True
        With Me.GetGrid()
            CurrentStyle = .Styles.Add("Blue")
            ' The font family and size are read from saved settings, with defaults of MS Sans
            ' Serif and 9.
            CurrentStyle.Font = New Font(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071587902), ResourceStrings.GetString(-2071578751), "MS Sans Serif"), CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071587902), "Styles", "9")), FontStyle.Regular)

            CurrentStyle = .Styles.Add("Par")
            CurrentStyle.BackColor = System.Drawing.Color.PaleGreen
            CurrentStyle = .Styles.Add("Impar")
            CurrentStyle.BackColor = System.Drawing.Color.LawnGreen
            CurrentStyle = .Styles.Add("Pendiente")
            CurrentStyle.BackColor = System.Drawing.Color.Gold
            CurrentStyle = .Styles.Add("Pendiente2")
            CurrentStyle.BackColor = System.Drawing.Color.Khaki
            CurrentStyle = .Styles.Add("Futuro")
            CurrentStyle.BackColor = System.Drawing.Color.Moccasin
            CurrentStyle = .Styles.Add("Futuro2")
            CurrentStyle.BackColor = System.Drawing.Color.White
        End With

        Me.GetDayView().ShowCurrentTime()
        Me.GetDayView().DisplayCurrentTime = True
        ' A saved view index of 0 to 3 opens the grid, day, month or week view. Index 4 reads a
        ' second setting and applies the same 0 to 3 mapping. Any other value opens no view.
        Select Case CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071587902), "CitaSeleccionada", "0"))
            Case 0 : SwitchToGridView(sender, e)
            Case 1 : ShowDayView(sender, e)
            Case 2 : SwitchToMonthView(sender, e)
            Case 3 : SwitchToWeekView(sender, e)
            Case 4
                If CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071587902), ResourceStrings.GetString(-2071583556), "VistaMensual")) = 0 Then
                    SwitchToGridView(sender, e)
                ElseIf CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071587902), ResourceStrings.GetString(-2071583556), "VistaMensual")) = 1 Then
                    ShowDayView(sender, e)
                ElseIf CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071587902), ResourceStrings.GetString(-2071583556), "VistaMensual")) = 2 Then
                    SwitchToMonthView(sender, e)
                ElseIf CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071587902), ResourceStrings.GetString(-2071583556), "VistaMensual")) = 3 Then
                    SwitchToWeekView(sender, e)
                End If
        End Select

        ' The header row is made 4/3 of the minimum row height, so a MinSize of 18 gives 24.
        Me.GetGrid().Rows(0).Height = CInt((Me.GetGrid().Rows.MinSize / 3) * 4)

        ' Month and week views disable three toolbar controls. Other views enable them and show
        ' menu item 6, and the day view then disables button 9 again and hides that item.
        If ViewMode = enumVista.enuVMes Or ViewMode = enumVista.enuVSemana Then
            Me.GetToolbarButton2().Enabled = False
            Me.GetDropDownButton1().Enabled = False
            Me.GetToolbarButton9().Enabled = False
        Else
            Me.GetToolbarButton2().Enabled = True
            Me.GetDropDownButton1().Enabled = True
            Me.GetToolbarButton9().Enabled = True
            Me.GetMenuItem6().Visible = True
            If ViewMode = enumVista.enuVDia Then
                Me.GetToolbarButton9().Enabled = False
                Me.GetMenuItem6().Visible = False
            End If
        End If

        ' When exporting, the refresh time is stamped before Timer2 starts.
        If AppSettings.IsExporting = True Then  '// Y si puedo actualizar el indicador de msg...
            LastRefreshed = System.DateTime.Now.ToOADate()  '// Hago que en Date se almasene la fecha valida...
            Me.GetTimer2().Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Wired to AfterEdit. Rows whose column 6 is empty are treated as headers and the edit is
    ''' cancelled.
    ''' </summary>
    Private Sub OnBeforeRowEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles Grid.AfterEdit
        If CStr(Me.GetGrid().Item(e.Row, 6)) = String.Empty Then
            e.Cancel = True '// Si es una fila de cabecera debe salirse de aqui..
        Else
            Try
                Me.Cursor = Cursors.WaitCursor
                '// Obtengo la información que guardo en el Grid para hacer la verificación...
                Dim rowDate As Date = CDate(Me.GetGrid().Item(e.Row, 2))  '// Trabajo con el DateTime del grid.
                Dim datePart, timePart As String
                ' The date is turned into text and joined with "H:m" from column 3 so that CDate
                ' can parse one combined date-time. Both conversions follow the current culture.
                datePart = rowDate.Date '// parte fecha
                Dim hourText = CStr(CDate(Me.GetGrid().Item(e.Row, 3)).Hour) '// natural
                Dim separator = ":"
                Dim minuteValue = CDate(Me.GetGrid().Item(e.Row, 3)).Minute '// natural
                timePart = hourText & separator & minuteValue  '// La hora es en formato natural...
                Dim cellDate As Date
                cellDate = CDate(datePart & " " & timePart)  '// construyo el DateTime
                If e.Col = 2 Or e.Col = 3 Then
                    ' Commas in the OADate become dots, so "45000,5" under a comma-decimal culture
                    ' is sent as "45000.5". Column 6 supplies $C. Only a result of 1 triggers
                    ' rescheduling and the access-date check.
                    If DataAccess.DataAccess.ExecuteCommand("CellSelect=" & Replace(cellDate.ToOADate, ",", ".") & "$A=Scroll$B=" & Replace(cellDate.ToOADate, ",", ".") & "$C=" & CLng(Me.GetGrid().Item(e.Row, 6)) & String.Empty, QueryMode.Update, String.Empty) = 1 Then
                        ScheduleDatabase.ScheduleReminders()
                        EntryOperations.CheckAccessDate()
                    End If
                ElseIf e.Col = 4 Then      '// Se modifico el Intervalo en la columna 4...
                    Dim intervalText As String
                    Dim intervalDays As Integer
                    ' The label is mapped back to days, the reverse of ReloadGrid. Unmatched text
                    ' leaves intervalDays at 0.
                    intervalText = CStr(Me.GetGrid().Item(e.Row, 4))
                    Select Case intervalText
                        Case "Todos los dias" : intervalDays = 0
                        Case "Todos los dias laborales" : intervalDays = 1
                        Case "Semanal" : intervalDays = 7
                        Case "Mensual" : intervalDays = 30
                        Case "Bimensual" : intervalDays = 60
                        Case "Trimestral" : intervalDays = 90
                        Case "Semestral" : intervalDays = 180
                        Case "Anual" : intervalDays = 360
                    End Select
                    If DataAccess.DataAccess.ExecuteCommand("Interval=" & intervalDays & "$C=" & CLng(Me.GetGrid().Item(e.Row, 6)) & String.Empty, QueryMode.Update, String.Empty) = 1 Then
                        ScheduleDatabase.ScheduleReminders()
                        EntryOperations.CheckAccessDate()
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show("Se ha producido un error." & vbCrLf & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Opens the entry for the row captured at mouse-down, not the row under the pointer at the
    ''' moment of the double-click.
    ''' </summary>
    Private Sub OnRowSelected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Grid.DoubleClick
        '// Muestro la información del DateData referente al PPgar seleccionado en la grilla, en el indicador de msg...  
        If HoveredRow > 0 Then
            EntryOperations.LoadEntryIntoForm(CLng(Me.GetGrid().Item(HoveredRow, 6)), 0) '// El PassValue del indicador es el ID del PPagar.
        End If
    End Sub

    Private Sub OnGridMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Grid.MouseDown
        ' Records the row under the mouse and moves the grid cursor to it, so OnRowSelected knows
        ' which row was hit.
        HoveredRow = Me.GetGrid().MouseRow '///// obtengo el numero de fila para obtener el ID de la tarea.
        Me.GetGrid().Row = HoveredRow
    End Sub

    Private Sub OnFormResize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        With Me.GetGrid()
            Dim scale As Decimal
            ' The widths are proportions of 1000 units spread over the grid width minus a
            ' scrollbar, and the six columns sum to exactly 1000. With a width of 1017 and a
            ' 17-pixel scrollbar the scale is 1, so column 5 gets 550 pixels.
            scale = CDec((.Width - SystemInformation.VerticalScrollBarWidth) / 1000)
            .Cols(0).Width = Convert.ToInt32(40 * scale)
            .Cols(1).Width = Convert.ToInt32(40 * scale)
            .Cols(2).Width = Convert.ToInt32(130 * scale)
            .Cols(3).Width = Convert.ToInt32(90 * scale)
            .Cols(4).Width = Convert.ToInt32(150 * scale)
            .Cols(5).Width = Convert.ToInt32(550 * scale)
        End With
    End Sub

    Private Sub OnIncreaseSpan(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        ' Raises the saved font size by one and reloads the current view so the new size applies.
        ' OnDecreaseSpan mirrors this with minus one.
        SaveSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071587902), "Styles", CStr(CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071587902), "Styles", "9")) + 1))
        If ViewMode = 0 Then
            ReloadGrid()
        ElseIf ViewMode = enumVista.enuVDia Then
            LoadDayView()
        ElseIf ViewMode = enumVista.enuVMes Then
            ' The month view reloads with 60 and the week view with 25, and the same values are
            ' used in OnDecreaseSpan.
            LoadCalendarRange(60)
        ElseIf ViewMode = enumVista.enuVSemana Then
            LoadCalendarRange(25)
        End If
    End Sub

    Private Sub OnDecreaseSpan(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        SaveSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071587902), "Styles", CStr(CInt(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071587902), "Styles", "9")) - 1))
        If ViewMode = 0 Then
            ReloadGrid()
        ElseIf ViewMode = enumVista.enuVDia Then
            LoadDayView()
        ElseIf ViewMode = enumVista.enuVMes Then
            LoadCalendarRange(60)
        ElseIf ViewMode = enumVista.enuVSemana Then
            LoadCalendarRange(25)
        End If
    End Sub

#End Region

End Class
