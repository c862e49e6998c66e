' Shows a month calendar whose day cells are highlighted with the titles and categories of
' Registro records that start or end on that day. Opening the form and paging to another month
' both call LoadAppointments with the OLE Automation date of the month's first day, and each
' matching day is added to DbiMonth1 as a day format. Picking a date stores it in StartSel and
' EndSel, which the booking menu copies into BookingForm. A double-click opens EntryForm or
' BookingForm depending on a stored setting, and IsDiaryViewOpen is true while the form is open.
Imports Dbi.PIM
Imports Dbi.WinControl.Month
Imports System.Data.OleDb

Public Class CalendarForm3

    ''' <summary>
    ''' Both hold the date last picked in DateChange and keep Date's default value until a date is
    ''' picked.
    ''' </summary>
    Dim StartSel As Date
    Dim EndSel As Date
    ''' <summary>
    ''' Set on page change and used to build the first day of the shown month.
    ''' </summary>
    Dim MonthSel As Integer
    Dim YearSel As Integer

    Public Sub New()
        '
        ' Required for Windows Form Designer support
        '
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' DIA is an OLE Automation date that must be the first day of a month, because day i of the
    ''' loop is taken as DIA plus i minus 1 days.
    ''' </summary>
    Public Sub LoadAppointments(ByVal DIA As Long)
        Dim Sentencia As String = String.Empty
        Try


            Dim iCant As Integer = 4
            Dim dCind As Double = -1
            ' Last day of the month: the first of the next month minus one day (interval 4 is
            ' Day). For 15/02/2024 this is 1 March 2024 less one day, so iDay is 29.
            Dim sFechaIni As Date = New Date(Date.FromOADate(DIA).Date.Year, CInt(IIf(Date.FromOADate(DIA).Date.Month = 12, 1, Date.FromOADate(DIA).Date.Month + 1)), 1)
            Dim dFecha As Date = DateAdd("d", dCind, sFechaIni)
            Dim iDay As Integer = dFecha.Day
            Dim bExist As Boolean

            ' Sentencia and bExist are reset on each pass, so each day collects only its own
            ' lines.
            For i = 1 To iDay
                bExist = False
                Sentencia = String.Empty
                ' The query text does not depend on i, so every pass reads the same rows and only
                ' the date checks below choose the day. All three OR branches require FIN >= DIA,
                ' so the result is every record ending on or after DIA.
                Dim rs As OleDbDataReader = DataAccess.DataAccess.Execute("SELECT t2.FIN,t2.INICIO,t2.TITULO,t2.DESCRIPCION,t2.CATEGORIA FROM (FechasTareas INNER JOIN Registro t2 ON FechasTareas.ID = t2.ID) WHERE (((t2.INICIO) <= " & DIA & ") AND ((t2.FIN) >= " & DIA & ")) OR (((t2.INICIO) >= " & DIA & ") AND ((t2.FIN) >= " & DIA & "))OR (((t2.INICIO) <= " & DIA & ") AND ((t2.FIN) >= " & DIA & "))", QueryMode.Texto)

                If rs.HasRows Then
                    With rs
                        Do While .Read
                            ' A zero INICIO is skipped. The Date comparison drops the time of day,
                            ' so a record starting at any hour of day i matches.
                            If CLng(rs.Item("INICIO")) > 0 Then
                                If Date.FromOADate(rs.Item("INICIO")).Date = Date.FromOADate(DIA).AddDays(i - 1) Then
                                    Sentencia &= vbNewLine & CStr(rs.Item("TITULO")) & "   inicio " & CStr(rs.Item("CATEGORIA"))
                                    bExist = True
                                End If
                            End If
                            If CLng(rs.Item("FIN")) > 0 Then
                                If Date.FromOADate(rs.Item("FIN")).Date = Date.FromOADate(DIA).AddDays(i - 1) Then
                                    Sentencia &= vbNewLine & CStr(rs.Item("TITULO")) & "   inicio " & CStr(rs.Item("CATEGORIA"))
                                    bExist = True
                                End If
                            End If
                            If CLng(rs.Item("INICIO")) > 0 Then
                                If Date.FromOADate(rs.Item("INICIO")).Date = Date.FromOADate(DIA).AddDays(i - 1) Then
                                    Sentencia &= vbNewLine & CStr(rs.Item("TITULO")) & "   inicio " & CStr(rs.Item("CATEGORIA"))
                                    bExist = True
                                End If
                            End If
                        Loop

                    End With
                End If

                If bExist Then
                    ' The day's date is rebuilt as a "d/M/yyyy" string parsed by CDate under the
                    ' current culture. Start and end are the same date, so the highlight covers
                    ' one cell.
                    Show_Day_Formate(CDate(i & "/" & Date.FromOADate(DIA).Date.Date.Month & "/" & Date.FromOADate(DIA).Date.Year), CDate(i & "/" & Date.FromOADate(DIA).Date.Month & "/" & Date.FromOADate(DIA).Date.Year), Sentencia)
                    bExist = False
                End If

            Next
            'Ojo cerramos la conexion...
            DataAccess.DataAccess.CloseConnection(QueryMode.Texto)

        Catch ex As Exception
            MessageBox.Show(ex.Message, ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Each call adds another format to DbiMonth1, and nothing here clears DayFormats.
    ''' </summary>
    Private Sub Show_Day_Formate(ByVal Start As Date, ByVal [End] As Date, ByVal texto As String)
        Dim dayfmt = New dbiDayFormat(Start, [End])
        dayfmt.BackColor = Color.BurlyWood
        dayfmt.Text = texto
        dayfmt.Font = New Font("Verdana", 9, FontStyle.Regular)
        dayfmt.Image = 1
        DbiMonth1.DayFormats.Add(dayfmt)
    End Sub


    Private Sub CalendarForm3_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        IsDiaryViewOpen = False
    End Sub

    ''' <summary>
    ''' The calendar is set to today before the current month is loaded from its first day.
    ''' </summary>
    Private Sub CalendarForm3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        IsDiaryViewOpen = True
        DbiMonth1.Date = Now.Date
        Me.LoadAppointments(New Date(Now.Year, Now.Month, 1).ToOADate)
    End Sub


    ''' <summary>
    ''' Both ends are the same date, so a new booking starts and ends on the picked day.
    ''' </summary>
    Private Sub DbiMonth1_DateChange(ByVal sender As System.Object, ByVal e As Dbi.WinControl.Month.DateEventArgs) Handles DbiMonth1.DateChange

        StartSel = e.Date
        EndSel = e.Date

    End Sub


    Private Sub mnuIrAlDíaDeHoy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuIrAlDíaDeHoy.Click

        DbiMonth1.Date = Now.Date
        DbiMonth1.ShowDate = Now.Date
    End Sub
    ''' <summary>
    ''' GetSetting returns "Igual" when nothing is stored, so by default a double-click opens the
    ''' entry form.
    ''' </summary>
    Private Sub reference_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DbiMonth1.MouseDoubleClick
        If GetSetting(ErrorCaption, "tIPO_Creacion_Evento_Calendario", "rutinaI", "Igual") = "Igual" Then

            mnuNuevoAviso_Click(sender, e)
        Else
            mnuNuevaCitaOTarea_Click(sender, e)
        End If
    End Sub


    ''' <summary>
    ''' e.Month and e.Year describe the newly shown page, and loading from its first day meets
    ''' LoadAppointments' precondition.
    ''' </summary>
    Private Sub DbiMonth1_PageChange(ByVal sender As System.Object, ByVal e As Dbi.WinControl.Month.PageChangeEventArgs) Handles DbiMonth1.PageChange
        MonthSel = e.Month
        YearSel = e.Year
        Me.LoadAppointments(New Date(YearSel, MonthSel, 1).ToOADate)

    End Sub

    ''' <summary>
    ''' The form is shown before its fields are filled, and IsDirty is reset so the prefilled dates
    ''' do not count as edits. Using .Date gives midnight, and "h" is a 12-hour hour, so 15 Feb 2024
    ''' becomes "15/02/2024 12:00:00". Finally restores the cursor even when loading fails.
    ''' </summary>
    Private Sub mnuNuevaCitaOTarea_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNuevaCitaOTarea.Click

        Dim objFAD As New BookingForm
        Try
            Me.Cursor = Cursors.WaitCursor
            objFAD.Show()
            objFAD.StartDateEdit.Text = Format(StartSel.Date, "dd/MM/yyyy h:mm:ss")
            objFAD.EndDateEdit.Text = Format(EndSel.Date, "dd/MM/yyyy h:mm:ss")
            objFAD.SubjectBox.Focus()
            objFAD.IsDirty = False
        Catch ex As Exception
            MessageBox.Show("No se pudo cargar el formulario." & ex.Message & String.Empty, ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' The date comes from DbiMonth1.Date, not from StartSel, and the form's toolbar is hidden.
    ''' </summary>
    Private Sub mnuNuevoAviso_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNuevoAviso.Click

        Dim objFMD As New EntryForm
        Try
            Me.Cursor = Cursors.WaitCursor
            objFMD.Show()
            objFMD.MainToolStrip.Visible = False
            objFMD.DateField.Date = DbiMonth1.Date
            objFMD.StartTimePicker.Focus()
        Catch ex As Exception
            MessageBox.Show("No se pudo cargar el formulario." & ex.Message & String.Empty, ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub
End Class
