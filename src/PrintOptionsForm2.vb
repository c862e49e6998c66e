' Collects print options for the calendar form's current view and sends that view to the printer
' or to a print preview. In day view the user chooses a whole day or a span of hours, plus a count
' of day columns. The hour pickers' change handlers keep the span in order, and the radio button
' switches the day view's report type. The print and preview buttons share one handler: it sets
' the range, calls ConfiguraImpresion for the title and subtitle, prints, and then closes the
' form. Month and week views get a date-range subtitle taken from the calendar.
Imports System.Resources

Public NotInheritable Class PrintOptionsForm2

    ' Title and subtitle start of the printed page; the help file.
    Private Const cTitulo As String = "AgendaObreren"
    Private Const cSubTitulo As String = "Agenda del día: "
    Private Const gsHLP As String = "Ayuda.chm"

#Region "Funciones privadas"
    ''' <summary>
    ''' Builds the page title and subtitle and writes them to whichever control the calendar form's
    ''' view mode uses. It is called just before Print or PrintPreview so the headings reach the
    ''' page.
    ''' </summary>
    Private Sub ConfiguraImpresion()
        Dim title As String
        Dim subTitle As String

        Try

            title = cTitulo
            subTitle = cSubTitulo

            'Datos necesarios para imprimir
            If My.Forms.CalendarForm2.ViewMode = enumVista.enuVDia Then
                If optCompleto.Checked Then
                    ' With optCompleto checked, the subtitle names the hour span: 8 and 14 give
                    ' "Agenda del día: de 8 a 14 horas".
                    subTitle = subTitle & "de " & numDesde.Value & " a " & numHasta.Value & " horas"
                Else
                    subTitle = subTitle & "Día completo"
                End If
                My.Forms.CalendarForm2.DayView.PrintTitle = title
                My.Forms.CalendarForm2.DayView.PrintSubTitle = subTitle
            Else
                ' Month and week views both show the calendar's visible range as "Del dd/MMM/yyyy
                ' al dd/MMM/yyyy". This replaces the default subtitle rather than appending to it.
                If My.Forms.CalendarForm2.ViewMode = enumVista.enuVMes Then
                    subTitle = "Del " & Format(My.Forms.CalendarForm2.Calendar.DateStart.Date, "dd/MMM/yyyy") & " al " & Format(My.Forms.CalendarForm2.Calendar.DateEnd.Date, "dd/MMM/yyyy") & String.Empty
                Else
                    subTitle = "Del " & Format(My.Forms.CalendarForm2.Calendar.DateStart.Date, "dd/MMM/yyyy") & " al " & Format(My.Forms.CalendarForm2.Calendar.DateEnd.Date, "dd/MMM/yyyy") & String.Empty
                End If
                My.Forms.CalendarForm2.Calendar.PrintPageTitleText = title
                My.Forms.CalendarForm2.Calendar.PrintPageSubTitleText = subTitle
            End If

        Catch objErr As System.Exception
            ' The error is only shown to the user, so printing then goes on with whatever headings
            ' were already set.
            MessageBox.Show(objErr.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub


#End Region

    Private Sub numDesde_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numDesde.ValueChanged
        'Cuando cambia el valor, hay que verificar que el otro no sea menor o igual
        If numHasta.Value <= numDesde.Value Then
            ' Keeps the span at least one hour: a start of 8 with an end of 8 moves the end to 9.
            ' That assignment fires numhasta_ValueChanged, whose check then passes, so the two
            ' handlers do not loop.
            numHasta.Value = numDesde.Value + 1
        End If
    End Sub

    Private Sub numhasta_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numHasta.ValueChanged
        'Cuando cambia el valor, hay que verificar que el otro no sea mayor o igual
        If numHasta.Value <= numDesde.Value Then
            ' Mirror rule: lowering the end to or below the start pulls the start back to one hour
            ' before it.
            numDesde.Value = numHasta.Value - 1
        End If
    End Sub

    ''' <summary>
    ''' Serves both buttons, and sender tells Print from PrintPreview. The form closes afterwards in
    ''' every case, including after an error or for a view mode that is not day, week or month.
    ''' </summary>
    Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimir.Click, btnPrevia.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            If My.Forms.CalendarForm2.ViewMode = enumVista.enuVDia Then
                'Establece qué se va a imprimir
                My.Forms.CalendarForm2.DayView.PrintDisplayColumns = CInt(numDias.Value)

                'Datos para la impresión
                My.Forms.CalendarForm2.DayView.PrintTimeStart = CInt(numDesde.Value) * 60
                ' Hours become minutes for the day view, so 9 and 17 give 540 and 1020.
                My.Forms.CalendarForm2.DayView.PrintTimeEnd = CInt(numHasta.Value) * 60

                ' Headings are set after the range and before printing, so the subtitle matches
                ' the hours just chosen.
                ConfiguraImpresion()
                If sender Is btnImprimir Then
                    My.Forms.CalendarForm2.DayView.Print()
                Else
                    My.Forms.CalendarForm2.DayView.PrintPreview()
                End If

            Else
                If My.Forms.CalendarForm2.ViewMode = enumVista.enuVMes Or My.Forms.CalendarForm2.ViewMode = enumVista.enuVSemana Then
                    Dim lps As New Printing.PrinterSettings
                    ConfiguraImpresion()

                    If sender Is btnImprimir Then
                        My.Forms.CalendarForm2.Calendar.Print()
                    Else
                        My.Forms.CalendarForm2.Calendar.PrintPreview()
                    End If
                End If

            End If

        Catch objErr As Exception
            MessageBox.Show(objErr.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            ' Restoring the cursor in Finally means an error does not leave the wait cursor
            ' showing.
            Me.Cursor = Cursors.Default
        End Try
        Me.Close()
    End Sub

    ''' <summary>
    ''' If optParte was not already checked, checking it fires optParte_CheckedChanged, which resets
    ''' and disables the range controls and sets the daily report type.
    ''' </summary>
    Private Sub fImpresionDiaria_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Normalmente va a ser parcial
        optParte.Checked = True
    End Sub

    Private Sub optParte_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optParte.CheckedChanged
        'verifica si es completo
        If optParte.Checked Then
            ' Values are reset before the controls are disabled. A start of 0 and an end of 1
            ' already satisfy the ordering handlers, so neither value gets pushed.
            numDesde.Value = 0
            numHasta.Value = 1
            numDias.Value = 1
            lblDesde.Enabled = False
            lblHasta.Enabled = False
            lblDias.Enabled = False
            numDesde.Enabled = False
            numHasta.Enabled = False
            numDias.Enabled = False
            My.Forms.CalendarForm2.DayView.PrintReportType = Dbi.WinControl.DayView.enumPrintReportType.enuTP_Daily
        Else
            lblDesde.Enabled = True
            lblHasta.Enabled = True
            lblDias.Enabled = True
            numDesde.Enabled = True
            numHasta.Enabled = True
            numDias.Enabled = True

            ' Focus moves to the start hour so the user can type the span straight away.
            numDesde.Focus()
            My.Forms.CalendarForm2.DayView.PrintReportType = Dbi.WinControl.DayView.enumPrintReportType.enuTP_Partial
        End If

    End Sub

    Private Sub btnAyuda_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAyuda.Click
        ' Opens the help file named in gsHLP at topic ID "3", with this form as the owner.
        Help.ShowHelp(Me, gsHLP, HelpNavigator.TopicId, "3")
    End Sub
End Class
