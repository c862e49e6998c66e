''' <summary>
''' Options of the note editor (EntryForm's settings button): text mode, follow-up mode and the text
''' font, kept in the registry under OBREREN\NOTAS where EntryForm reads them.
''' </summary>
Public Class NotesOptionsForm

    Private Sub NotesOptionsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        TextModeCheck.Checked = (GetSetting("OBREREN", "NOTAS", "MODOTEXTO", "0") = "1")
        FollowModeCheck.Checked = (GetSetting("OBREREN", "NOTAS", "MODSEGUIMENT", "0") = "1")
        FontDialog1.Font = New Font(GetSetting("OBREREN", "NOTAS", "NAMELLETRA", "Microsoft Sans Serif"), _
                                    CSng(GetSetting("OBREREN", "NOTAS", "MIDALETRA", "9.75")))
    End Sub

    Private Sub FontButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FontButton.Click
        FontDialog1.ShowDialog()
    End Sub

    Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click
        SaveSetting("OBREREN", "NOTAS", "MODOTEXTO", IIf(TextModeCheck.Checked, "1", "0"))
        SaveSetting("OBREREN", "NOTAS", "MODSEGUIMENT", IIf(FollowModeCheck.Checked, "1", "0"))
        SaveSetting("OBREREN", "NOTAS", "NAMELLETRA", FontDialog1.Font.Name)
        SaveSetting("OBREREN", "NOTAS", "MIDALETRA", CStr(FontDialog1.Font.Size))
    End Sub

End Class
