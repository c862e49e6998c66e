''' <summary>
''' The password-protected annotations view that MainForm and MainForm2
''' (VentanaAnotaciones) embed. IsAnnotationsViewOpen is set while it is open. LockButton is checked when an
''' access password is stored. AppSettings.LoadEntries fills EntriesGrid with the day's rows.
''' </summary>
Public Class AnnotationsForm

    Private Sub AnnotationsForm_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        AppSettings.IsAnnotationsViewOpen = False
    End Sub

    Private Sub AnnotationsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        AppSettings.IsAnnotationsViewOpen = True
    End Sub

    ''' <summary>
    ''' Shows the Anotaciones rows whose day (nFch, an OLE Automation day number) lies from desde to
    ''' hasta. The table is read whole and the rows are picked here, so no value goes into the SQL.
    ''' </summary>
    Public Sub LoadEntries(ByVal desde As Double, ByVal hasta As Double)
        Dim reader As System.Data.OleDb.OleDbDataReader
        Try
            EntriesGrid.Rows.Clear()
            EntriesGrid.Columns.Clear()
            reader = DataAccess.DataAccess.OpenReader("SELECT * FROM Anotaciones", QueryMode.Reader)
            For i As Integer = 0 To reader.FieldCount - 1
                EntriesGrid.Columns.Add(reader.GetName(i), reader.GetName(i))
            Next
            While reader.Read()
                If CDbl(reader("nFch")) >= desde And CDbl(reader("nFch")) <= hasta Then
                    Dim values(reader.FieldCount - 1) As Object
                    reader.GetValues(values)
                    EntriesGrid.Rows.Add(values)
                End If
            End While
            DataAccess.DataAccess.CloseReader(QueryMode.Reader)
        Catch ex As Exception
            MessageBox.Show("Se ha producido un problema: " + ex.Message + "", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

End Class
