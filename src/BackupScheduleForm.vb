Imports System.IO

''' <summary>
''' Schedule of the automatic backups (AjustesCopiasSeguridad): the destination folder, the days of
''' the week and the time of the copy. Aceptar writes them to CopiasProgramadas.dat in the data
''' folder and has the tray host (MainForm2) read the file again in LoadReminderSchedule, which sets
''' Timer2 for the next copy.
''' </summary>
Public NotInheritable Class BackupScheduleForm

    Private Const cFichero As String = "CopiasProgramadas.dat"

    ' Messages.
    Private Const cMsg6 As String = "Se ha producido un problema: "
    Private Const cMsg45 As String = "Indique la carpeta donde se guardarán las copias."

    Private Sub btnRuta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRuta.Click
        Try
            If (FolderBrowserDialog1.ShowDialog) = Windows.Forms.DialogResult.OK Then
                txtRuta.Text = FolderBrowserDialog1.SelectedPath
            End If
        Catch ex As Exception
            MessageBox.Show(cMsg6 & ex.Message & "", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        If txtRuta.Text = String.Empty Then
            MessageBox.Show(cMsg45, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtRuta.Focus()
            Exit Sub
        End If

        ' The copy (MainForm2.BackupDataFiles) joins the folder to the file names, so it is stored
        ' ending with a separator.
        Dim carpeta As String = txtRuta.Text
        If Not carpeta.EndsWith(Path.DirectorySeparatorChar) Then carpeta = carpeta & Path.DirectorySeparatorChar

        Try
            ' The record LoadReminderSchedule reads: the folder (BinaryWriter string), seven Int32
            ' flags from Sunday to Saturday where 1 means on, then the time as an OLE date.
            Using escritor As New BinaryWriter(New FileStream(String.Concat(String.Empty, AppSettings.SixthDatabase, cFichero), FileMode.Create, FileAccess.Write))
                escritor.Write(carpeta)
                For Each dia As CheckBox In New CheckBox() {chkDomingo, chkLunes, chkMartes, chkMiercoles, chkJueves, chkViernes, chkSabado}
                    escritor.Write(If(dia.Checked, 1, 0))
                Next
                escritor.Write(dtpHora.Value.ToOADate)
            End Using

            My.Forms.MainForm2.LoadReminderSchedule()
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(cMsg6 & ex.Message & "", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

End Class
