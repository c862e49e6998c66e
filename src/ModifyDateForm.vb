''' <summary>
''' Lets the user pick an interval to push a date forward, then saves the result and closes. The
''' date is read from Label6 as an OLE Automation number, and the record id comes from Label4.
''' Choosing an interval computes the new date and passes it with the id to the
''' sp_AgendaGenerarAgenda procedure. It then flags AppSettings.IsContactCardChanged so other
''' screens know to refresh. Buttons open the history view, the help topic, or close the form.
''' </summary>
Public Class ModifyDateForm

    Private Const gsHelpFile As String = "Ayuda.chm"

#Region ""
    Private Sub ModifyDateForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Setting index 0 raises SelectedIndexChanged, but the handler ignores index 0, so nothing
        ' is generated until the user picks a real interval.
        Me.ModifyComboBox.SelectedIndex = 0
    End Sub
#End Region

#Region "Click"

    Private Sub ModifyComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModifyComboBox.SelectedIndexChanged
        Dim datfecha As Date
        Try
            If ModifyComboBox.SelectedIndex > 0 Then
                Select Case ModifyComboBox.SelectedIndex
                    Case 1 'Se genera a 1 día
                        ' Label6 must hold a numeric OLE Automation date, for example "45000",
                        ' which moves one day forward to 45001 before being sent.
                        datfecha = DateAdd("d", 1, Date.FromOADate(CDbl(Label6.Text)))
                    Case 2 'Se genera a 1 semana
                        datfecha = DateAdd("d", 7, Date.FromOADate(CDbl(Label6.Text)))
                    Case 3 'Se genera a 1 quincena
                        datfecha = DateAdd("q", 1, Date.FromOADate(CDbl(Label6.Text)))
                    Case 4 'Se genera 2 quincenas
                        datfecha = DateAdd("q", 2, Date.FromOADate(CDbl(Label6.Text)))
                    Case 5 'Se genera a 1 mes
                        datfecha = DateAdd("m", 1, Date.FromOADate(CDbl(Label6.Text)))
                End Select

                ' ActionLabel values "Tod", "0" and "1" all run the same call, while any other
                ' text runs none but still sets the flag and closes.
                Select Case Me.ActionLabel.Text
                    Case "Tod"
                        DataAccess.DataAccess.EjecutaSQL("EXECUTE sp_AgendaGenerarAgenda " & datfecha.ToOADate & ", 1, '" & Label4.Text & "", QueryMode.NonQuery, "")
                    Case "0"
                        DataAccess.DataAccess.EjecutaSQL("EXECUTE sp_AgendaGenerarAgenda " & datfecha.ToOADate & ", 1, '" & Label4.Text & "", QueryMode.NonQuery, "")
                    Case "1"
                        DataAccess.DataAccess.EjecutaSQL("EXECUTE sp_AgendaGenerarAgenda " & datfecha.ToOADate & ", 1, '" & Label4.Text & "", QueryMode.NonQuery, "")
                End Select
                AppSettings.IsContactCardChanged = True
                Me.Close()
            End If
        Catch ex As Exception
            ' Any failure, including a non-numeric Label6 text, lands here and leaves the form
            ' open so the user can retry.
            MessageBox.Show("Error en la generación de agenda." & ex.Message & "", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub HistoryButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HistoryButton.Click
        Dim miOpcGenera As New MainForm3
        miOpcGenera.Show()
        ' CLng throws if Label4 does not hold a whole number, after the new form is already shown.
        miOpcGenera.LoadRecord(CLng(Label4.Text), "FGenerarAgendaSocio")
    End Sub

    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub

    Private Sub HelpButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpButton.Click
        Help.ShowHelp(Me, gsHelpFile, HelpNavigator.TopicId, "216")
    End Sub
#End Region

End Class
