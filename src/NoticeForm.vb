''' <summary>
''' Notice dialog: the help button opens a topic from ayuda.chm, and OK counts one more
''' acknowledgement in the Novedades settings, then closes.
''' </summary>
Public Class NoticeForm

    Private Sub HelpButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HelpButton.Click
        System.Windows.Forms.Help.ShowHelp(Me, "ayuda.chm", HelpNavigator.TopicId, "519")
    End Sub

    Private Sub OkButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OkButton.Click
        Dim cta As Integer = 0
        ' A missing key reads as "0", so the first acknowledgement stores 1 under "Contador".
        cta = CInt(GetSetting("Agenda de familias", "Novedades", "Contador", "0"))
        ' A stored value that is not a whole number makes CInt throw, so nothing is saved and the
        ' dialog stays open.
        cta = cta + 1
        SaveSetting("Agenda de familias", "Novedades", "Contador", CStr(cta))
        Me.Close()
    End Sub

End Class
