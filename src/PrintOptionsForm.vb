''' <summary>
''' Prints or previews the main form's current calendar view using options the user picks here. The
''' main form's ViewMode chooses the target. Mode 1 drives the day view panel with columns, an hour
''' range and a report type. Modes 2 and 3 drive the calendar view, which takes only titles. One
''' handler serves both buttons: it pushes the settings onto the view, builds subtitles, prints or
''' previews, then closes the form.
''' </summary>
Public NotInheritable Class PrintOptionsForm

	''' <summary>
	''' Builds the title and subtitle for whichever view is printing. The title is always the
	''' lcTituloPr constant, and the subtitle reads the current hour fields.
	''' </summary>
	Private Sub cargoMensajePrinvcipal()
		Const lcTituloPr As String = ""
		Dim lcTituloSec As String = Constantes.ImprimirDiasOpcion

		If My.Forms.oPrincipal.ViewMode = 1 Then

			If optCompleto.Checked = True Then
				' With hours 8 and 17 the subtitle gains " desde 8 hasta 17".
				lcTituloSec &= " desde " & numDesde.Value & " hasta " & numHasta.Value & ""
			Else
				lcTituloSec &= " el día completo"
			End If

			My.Forms.oPrincipal.DayViewPanel.PrintTitle = lcTituloPr
			My.Forms.oPrincipal.DayViewPanel.PrintSubTitle = lcTituloSec

		Else

			If My.Forms.oPrincipal.ViewMode = 2 Then
				' Week mode (2) and the other mode differ only in the leading words. Both span the
				' view's start and end dates.
				lcTituloSec = "Semana del " & Format(My.Forms.oPrincipal.CalendarView.DateStart.Date, Constantes.DateWeekFormat) & Constantes.dateFormat & Format(My.Forms.oPrincipal.CalendarView.DateEnd.Date, Constantes.DateWeekFormat)
			Else
				lcTituloSec = "Desde " & Format(My.Forms.oPrincipal.CalendarView.DateStart.Date, Constantes.DateWeekFormat) & Constantes.dateFormat & Format(My.Forms.oPrincipal.CalendarView.DateEnd.Date, Constantes.DateWeekFormat)
			End If

			My.Forms.oPrincipal.CalendarView.PrintPageTitleText = lcTituloPr
			My.Forms.oPrincipal.CalendarView.PrintPageSubTitleText = lcTituloSec
		End If

	End Sub

	Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
		Me.Close()
	End Sub

	Private Sub numDesde_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numDesde.ValueChanged
		' Keeps the end hour above the start. Moving Desde to 5 while Hasta is 5 pushes Hasta to
		' 6, and Hasta's own handler then finds nothing to change.
		If numHasta.Value <= numDesde.Value Then
			numHasta.Value = numDesde.Value + 1
		End If
	End Sub

	Private Sub numHasta_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numHasta.ValueChanged
		If numHasta.Value <= numDesde.Value Then
			numDesde.Value = numHasta.Value - 1
		End If
	End Sub

	Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimir.Click, btnPrevia.Click
		Try

			Me.Cursor = Cursors.WaitCursor

			If My.Forms.oPrincipal.ViewMode = 1 Then

				My.Forms.oPrincipal.DayViewPanel.PrintDisplayColumns = Convert.ToInt32(numDias.Value)
				' Hours become minutes, so hour 8 gives 480.
				My.Forms.oPrincipal.DayViewPanel.PrintTimeStart = Convert.ToInt32(numDesde.Value) * 60
				My.Forms.oPrincipal.DayViewPanel.PrintTimeEnd = Convert.ToInt32(numHasta.Value) * 60

				cargoMensajePrinvcipal()

				' The sender tells printing from preview.
				If sender Is btnImprimir Then
					My.Forms.oPrincipal.DayViewPanel.Print()
				Else
					My.Forms.oPrincipal.DayViewPanel.PrintPreview()
				End If

			ElseIf My.Forms.oPrincipal.ViewMode = 2 _
			Or My.Forms.oPrincipal.ViewMode = 3 Then

				Dim pSetting As New System.Drawing.Printing.PrinterSettings

				cargoMensajePrinvcipal()

				If sender Is btnImprimir Then
					My.Forms.oPrincipal.CalendarView.Print()
				Else
					My.Forms.oPrincipal.CalendarView.PrintPreview()
				End If

			End If

		Catch ex As Exception
			' Errors are shown, the cursor is restored in Finally, and the form still closes
			' afterwards.
			MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
		Finally
			Me.Cursor = Cursors.Default
		End Try

		Me.Close()
	End Sub

	Private Sub frmCalendarPrintDialogBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' This raises optParte_CheckedChanged when it changes the state, so the form opens with
		' the hour inputs locked.
		optParte.Checked = True
	End Sub


	Private Sub optParte_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optParte.CheckedChanged
		' Checked resets the hours to 0–1 and the columns to 1, disables those inputs and sets
		' report type Completo. Unchecked re-enables them, focuses the start hour and sets Parte.
		If optParte.Checked = True Then

			numDesde.Value = 0
			numHasta.Value = 1
			numDias.Value = 1

			lblDesde.Enabled = False
			lblHasta.Enabled = False
			lblDias.Enabled = False
			numDesde.Enabled = False
			numHasta.Enabled = False
			numDias.Enabled = False

			My.Forms.oPrincipal.DayViewPanel.PrintReportType = Dbi.WinControl.DayView.enumPrintReportType.Completo

		Else

			lblDesde.Enabled = True
			lblHasta.Enabled = True
			lblDias.Enabled = True
			numDesde.Enabled = True
			numHasta.Enabled = True
			numDias.Enabled = True

			numDesde.Focus()

			My.Forms.oPrincipal.DayViewPanel.PrintReportType = Dbi.WinControl.DayView.enumPrintReportType.Parte

		End If
	End Sub

	Private Sub btnAyuda_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAyuda.Click
		Const lcHelpKey As String = "frmCalendarPrintDialogBox"
		' Opens the help file's keyword index at this dialog's key.
		Help.ShowHelp(Me, Constantes.ArchivoAyuda, HelpNavigator.KeywordIndex, lcHelpKey)
	End Sub

End Class
