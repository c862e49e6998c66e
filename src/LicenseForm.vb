''' <summary>
''' Makes the user pick accept or decline, then closes and reports the choice to the caller as
''' DialogResult OK or No.
''' </summary>
Public Class LicenseForm

    Private Sub ContinueButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContinueButton.Click
        ' With neither option chosen, the form shows a message and stays open without setting a
        ' result.
        If AcceptRadio.Checked = False And DeclineRadio.Checked = False Then
            MessageBox.Show("Indique si Acepta o NO los términos presentados", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else

            If AcceptRadio.Checked = True Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            Else
                ' Declining returns No rather than Cancel.
                Me.DialogResult = Windows.Forms.DialogResult.No
            End If

            Me.Close()

        End If

    End Sub
End Class
