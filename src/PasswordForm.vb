''' <summary>
''' Asks for the access password (PasswordForm, frmClave, FormularioPassword, W_PASSWD, daj). The
''' caller compares PasswordBox.Text with the stored value after ShowDialog returns OK.
''' </summary>
Public Class PasswordForm

    Private Sub PasswordForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        PasswordBox.Clear()
        PasswordBox.Focus()
    End Sub

End Class
