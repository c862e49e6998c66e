''' <summary>
''' The notes view that MainForm and MainForm2 (DivisionNotas) embed. IsNotesViewOpen is
''' set while it is open. ComboBox1 picks the note section, 1 to 15 (index 0 is empty). The
''' notes editor sets ForceReload before moving the selection to 0 and back to have the section
''' read again.
''' </summary>
Public Class NotesForm

    Public ForceReload As Boolean

    Private Sub NotesForm_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        AppSettings.IsNotesViewOpen = False
    End Sub

    Private Sub NotesForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        AppSettings.IsNotesViewOpen = True
    End Sub

End Class
