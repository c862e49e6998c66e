''' <summary>
''' Collects a date range and, with the hours option, a daily time window, then stores them in the
''' shared wWelvaren range properties. The days option clears and disables the time editors. Accept
''' validates in order (start date, end date, date order, then times when hours is chosen), writes
''' dates as OLE Automation values and times as minutes since midnight, and closes with OK; cancel
''' closes without storing anything.
''' </summary>
Public NotInheritable Class DateRangeDialog

    Private Sub DaysOption_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DaysOption.CheckedChanged
        If DaysOption.Checked Then
            ' Clearing the values ensures that no time left over from an earlier hours selection
            ' stays visible while the editors are disabled.
            StartTimeEdit.Value() = Nothing
            EndTimeEdit.Value() = Nothing
            StartTimeEdit.Enabled = False
            EndTimeEdit.Enabled = False
        Else
            StartTimeEdit.Enabled = True
            EndTimeEdit.Enabled = True
        End If
    End Sub

    Private Sub AcceptButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AcceptButton.Click
        If StartDateEdit.Text = String.Empty Then
            MessageBox.Show("Debe indicar una fecha de inicio.", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            StartDateEdit.Focus()
            Return
        Else
            If EndDateEdit.Text = String.Empty Then
                MessageBox.Show("Debe indicar una fecha de finalización.", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                EndDateEdit.Focus()
                Return
            Else

                ' Only the date parts are compared, so a range starting and ending on the same day
                ' passes.
                If CDate(StartDateEdit.Value).Date > CDate(EndDateEdit.Value).Date Then
                    MessageBox.Show("La fecha de inicio no puede ser superior a la fecha final.", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    StartDateEdit.Focus()
                    Return
                End If
            End If
        End If

        If HoursOption.Checked Then
            If StartTimeEdit.Text = String.Empty Then
                MessageBox.Show("Debe indicar una hora de inicio.", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                StartTimeEdit.Focus()
                Return
            Else
                If EndTimeEdit.Text = String.Empty Then
                    MessageBox.Show("Debe indicar una hora de finalización.", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    EndTimeEdit.Focus()
                    Return
                Else
                    ' Equal start and end times are rejected too, because the test is >= rather
                    ' than >.
                    If CDate(StartTimeEdit.Text) >= CDate(EndTimeEdit.Text) Then
                        MessageBox.Show("La hora de inicio no puede ser superior a la hora final.", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        StartTimeEdit.Focus()
                        Return
                    Else
                        ' A window from 00:00 to 23:59 covers the whole day, so it is switched to
                        ' the days option, and the branch below then stores 0 to 1439.
                        If StartTimeEdit.Text = "00:00" And (EndTimeEdit.Text = "23:59" Or EndTimeEdit.Text = "23:59 h") Then
                            DaysOption.Checked = True
                        End If

                    End If
                End If
            End If
        End If

        ' ToOADate turns each date into a Double day count, and .Date drops any time part
        ' beforehand.
        wWelvaren.RangeStartDate = CDate(StartDateEdit.Value).Date.ToOADate
        wWelvaren.RangeEndDate = CDate(EndDateEdit.Value).Date.ToOADate

        If DaysOption.Checked Then
            'guardar para todos los dias: desde medianoche
            wWelvaren.RangeStartMinute = 0
            ' 23 * 60 + 59 = 1439, the last minute of the day.
            wWelvaren.RangeEndMinute = 23 * 60 + 59
        Else
            ' Minutes since midnight are built from the hour and the minute, for example 08:30
            ' gives 8 * 60 + 30 = 510.
            wWelvaren.RangeStartMinute = CInt(Format(CDate(StartTimeEdit.Text), "HH")) * 60 + CInt(Format(CDate(StartTimeEdit.Text), "mm"))
            wWelvaren.RangeEndMinute = CInt(Format(CDate(EndTimeEdit.Text), "HH")) * 60 + CInt(Format(CDate(EndTimeEdit.Text), "mm"))
        End If

        ' Setting DialogResult closes the modal dialog, and the caller receives OK.
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        ' Closing leaves the wWelvaren range values untouched.
        Me.Close()
    End Sub

    Private Sub HelpButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpButton.Click
        Help.ShowHelp(Me, "Agenda.chm", HelpNavigator.TopicId, "9")
    End Sub
End Class
