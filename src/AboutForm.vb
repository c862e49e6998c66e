Imports System.Deployment.Application

Public NotInheritable Class AboutForm
    Private Sub AboutForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.VersionLabel.Text = "Versión:" & Application.ProductVersion
        ' Only the "EnCliente" licence kind shows a holder; for any other kind LicenseeLabel keeps
        ' the text it had when the form loaded.
        If LicenseKind = "EnCliente" Then
            Me.LicenseeLabel.Text = "Cliente: " & LicenseHolder
        End If
    End Sub

    Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click
        Me.Close()
    End Sub
End Class
