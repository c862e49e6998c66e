' Restores a backup from a folder the user picks into the application's data folder,
' AppSettings.SixthDatabase. btnRuta_Click fills txtRuta through a folder dialog, or the user
' types the path. Button2_Click then checks that the folder exists and holds the main database,
' and asks for confirmation. It copies the main database, its auxiliary tables and the CSV files,
' then each optional database whose check box is ticked. A summary string grows as each optional
' part is copied and is shown at the end.
Imports System.Windows.Forms

Public NotInheritable Class BackupForm

    ' Files in the backup folder (cS*, cF*: after the chosen folder) and in the data folder
    ' (cC*: after SixthDatabase).
    Private Const cSBD As String = "\ObrerenAgenda2010.adb"
    Private Const cCBaseDatos As String = "ObrerenAgenda2010.adb"
    ''' <summary>
    ''' Backup names carry a leading backslash because they are appended to the folder text, which
    ''' normally has no trailing separator. Data-folder names have none because they are appended
    ''' straight to AppSettings.SixthDatabase, which must therefore end in a separator.
    ''' </summary>
    Private Const cSensores As String = "\Sensores.mdb"
    Private Const cCSensores As String = "Sensores.mdb"
    Private Const cSTipTar As String = "\TiposTareas.mdb"
    Private Const cCTipTar As String = "TiposTareas.mdb"
    Private Const cSTipClases As String = "\TiposClases.mdb"
    Private Const cCTipClases As String = "TiposClases.mdb"
    Private Const cSPrioridades As String = "\Prioridades.mdb"
    Private Const cCPrioridades As String = "Prioridades.mdb"
    Private Const cSPlantillas As String = "\Plantillas.mdb"
    Private Const cCPlantillas As String = "Plantillas.mdb"
    Private Const cSSesiones As String = "\Sesiones.mdb"
    Private Const cCSesiones As String = "Sesiones.mdb"
    Private Const cCsvPath As String = "\CSV\"
    Private Const cFilCSV As String = "*.csv"
    ''' <summary>
    ''' These five names have no extension; the restore code appends ".mdb" when it builds each
    ''' backup path, while the matching cCbox* names already include it.
    ''' </summary>
    Private Const cFTar As String = "\Tareas"
    Private Const cCboxT As String = "Tareas.mdb"
    Private Const cFAvi As String = "\Avisos"
    Private Const cCboxA As String = "Avisos.mdb"
    Private Const cFC As String = "\Contactos"
    Private Const cCboxC As String = "Contactos.mdb"
    ''' <summary>
    ''' Both photo folder names end in a separator so a file name can be appended directly after
    ''' them.
    ''' </summary>
    Private Const cFImgC As String = "\Fotos\"
    Private Const cCImgC As String = "Fotos\"
    Private Const cFANot As String = "\Anotaciones"
    Private Const cCboxANot As String = "Anotaciones.mdb"
    Private Const cFNotas As String = "\Notas"
    Private Const cCboxN As String = "Notas.mdb"
    Private Const cFHelp As String = "Ayuda.chm"

    ' Messages.
    Private Const cOConta As String = "restaurado"
    Private Const cMsg6 As String = "Se ha producido un problema: "
    Private Const cMsg38 As String = "La carpeta indicada no contiene una copia de seguridad."
    Private Const cMsg39 As String = "No ha marcado ningún elemento: solo se restaurará la base de datos. ¿Desea continuar?"
    Private Const cMsg40 As String = "Los datos actuales se sustituirán por los de la copia. ¿Desea continuar?"
    Private Const cMsg41 As String = "No se ha restaurado ningún dato."
    Private Const cMsg42 As String = "Restauración terminada. "
    Private Const cMsg45 As String = "Indique la carpeta de la copia de seguridad."
    Private Const cMsg46 As String = "La carpeta indicada no existe."
    Private Const cMsg47 As String = "No se encuentra la copia de las tareas."
    Private Const cMsg48 As String = "No se encuentra la copia de los avisos."
    Private Const cMsg49 As String = "No se encuentra la copia de los contactos."
    Private Const cMsg50 As String = "No se encuentra la copia de las anotaciones."
    Private Const cMsg51 As String = "No se encuentra la copia de las notas."

    ''' <summary>
    ''' Closes the form without copying anything.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    Private Sub btnRuta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRuta.Click

        Try
            ' Only OK changes txtRuta; cancelling keeps whatever path was already there.
            If (FolderBrowserDialog1.ShowDialog) = Windows.Forms.DialogResult.OK Then
                txtRuta.Text = FolderBrowserDialog1.SelectedPath
            End If
        Catch ex As Exception
            MessageBox.Show(cMsg6 & ex.Message & "", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' Checking the empty text first gives a specific message before Directory.Exists is
        ' consulted.
        If txtRuta.Text = String.Empty Then
            MessageBox.Show(cMsg45, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtRuta.Focus()
            Exit Sub
        End If

        If System.IO.Directory.Exists(txtRuta.Text) = False Then
            MessageBox.Show(cMsg46, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtRuta.Focus()
            Exit Sub
        End If

        Dim myPath, genPath As String

        ' The backup is accepted if the main database exists either with an added backslash or
        ' appended directly. The second form covers folder text that already ends in a separator,
        ' such as a drive root "D:\".
        If System.IO.File.Exists(String.Empty & txtRuta.Text & cSBD) Then
            myPath = txtRuta.Text
        ElseIf System.IO.File.Exists(String.Empty & txtRuta.Text & cCBaseDatos) Then
            myPath = txtRuta.Text
        Else
            MessageBox.Show(cMsg38, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' And evaluates every operand; the prompt appears only when all five boxes are clear,
        ' since the main database is always restored.
        If chkRTareas.Checked = False And chkRAvisos.Checked = False And chkRContactos.Checked = False And _
           chkRAnotac.Checked = False And chkRNotas.Checked = False Then
            ' The default button is No, so pressing Enter abandons the restore and reports that
            ' nothing was restored.
            If MessageBox.Show(cMsg39, AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                MessageBox.Show(cMsg41, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        End If

        ' The final confirmation also defaults to No; declining leaves the If and ends with no
        ' message and no files copied.
        If MessageBox.Show(cMsg40, AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then

            Try

                ' The wait cursor is reset in Finally, so it is cleared on success and on any
                ' exception.
                Me.Cursor = Windows.Forms.Cursors.WaitCursor
                ' PASO 1 == BASE DE DATOS

                If System.IO.File.Exists(String.Empty & myPath & cSBD) Then
                    FileCopy(String.Empty & myPath & cSBD, String.Empty & AppSettings.SixthDatabase & cCBaseDatos)
                ElseIf System.IO.File.Exists(String.Empty & myPath & cCBaseDatos) Then
                    FileCopy(String.Empty & myPath & cCBaseDatos, String.Empty & AppSettings.SixthDatabase & cCBaseDatos)
                End If

                ' The auxiliary tables are copied only when present in the backup; a missing one
                ' is skipped without any message.
                If System.IO.File.Exists(String.Empty & myPath & cSensores) Then
                    FileCopy(String.Empty & myPath & cSensores, String.Empty & AppSettings.SixthDatabase & cCSensores)
                End If

                If System.IO.File.Exists(String.Empty & myPath & cSTipTar) Then
                    FileCopy(String.Empty & myPath & cSTipTar, String.Empty & AppSettings.SixthDatabase & cCTipTar)
                End If

                If System.IO.File.Exists(String.Empty & myPath & cSTipClases) Then
                    FileCopy(String.Empty & myPath & cSTipClases, String.Empty & AppSettings.SixthDatabase & cCTipClases)
                End If

                If System.IO.File.Exists(String.Empty & myPath & cSPrioridades) Then
                    FileCopy(String.Empty & myPath & cSPrioridades, String.Empty & AppSettings.SixthDatabase & cCPrioridades)
                End If

                If System.IO.File.Exists(String.Empty & myPath & cSPlantillas) Then
                    FileCopy(String.Empty & myPath & cSPlantillas, String.Empty & AppSettings.SixthDatabase & cCPlantillas)
                End If

                If System.IO.File.Exists(String.Empty & myPath & cSSesiones) Then
                    FileCopy(String.Empty & myPath & cSSesiones, String.Empty & AppSettings.SixthDatabase & cCSesiones)
                End If

                ' If the backup has no CSV subfolder, GetFiles throws. The Catch then reports the
                ' error and every later step is skipped, after the database files above have
                ' already been copied.
                For Each strFileCSV As String In System.IO.Directory.GetFiles(String.Empty & myPath & cCsvPath, cFilCSV)
                    ' The source path is rebuilt from the file name alone, and the file keeps that
                    ' name in the data folder's CSV subfolder.
                    FileCopy(String.Empty & myPath & cCsvPath & System.IO.Path.GetFileName(strFileCSV) & String.Empty, String.Empty & AppSettings.SixthDatabase & cCsvPath & System.IO.Path.GetFileName(strFileCSV) & String.Empty)
                Next

                ' The summary starts with the always-restored database; each optional step that
                ' succeeds appends its own part.
                genPath = "Se han " & cOConta & " elemento(s) en la Base de Datos"

                ' The five optional steps are independent. A missing file only shows its message,
                ' and the loop moves on to the next ticked box.
                If chkRTareas.Checked = True Then
                    ' PASO 2 == TAREAS
                    If System.IO.File.Exists(String.Empty & myPath & cFTar & ".mdb") Then
                        FileCopy(String.Empty & myPath & cFTar & ".mdb", String.Empty & AppSettings.SixthDatabase & cCboxT)
                        genPath &= ", Tareas "
                    Else
                        ' This message is informational and does not stop the restore; the final
                        ' summary just omits Tareas.
                        MessageBox.Show(cMsg47, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If

                If chkRAvisos.Checked = True Then
                    ' PASO 3 == AVISOS
                    If System.IO.File.Exists(String.Empty & myPath & cFAvi & ".mdb") Then
                        FileCopy(String.Empty & myPath & cFAvi & ".mdb", String.Empty & AppSettings.SixthDatabase & cCboxA)
                        genPath &= ", Avisos "
                    Else
                        MessageBox.Show(cMsg48, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If

                If chkRContactos.Checked = True Then
                    ' PASO 4 == CONTACTOS
                    If System.IO.File.Exists(String.Empty & myPath & cFC & ".mdb") Then
                        FileCopy(String.Empty & myPath & cFC & ".mdb", String.Empty & AppSettings.SixthDatabase & cCboxC)

                        ' Photos are restored only with the contacts database, only when the
                        ' backup has the photo folder, and only files matching *.bmp.
                        If System.IO.Directory.Exists(String.Empty & myPath & cFImgC) Then
                            For Each strFileImgP As String In System.IO.Directory.GetFiles(String.Empty & myPath & cFImgC, "*.bmp")
                                FileCopy(String.Empty & myPath & cFImgC & System.IO.Path.GetFileName(strFileImgP) & String.Empty, _
                                         String.Empty & AppSettings.SixthDatabase & cCImgC & System.IO.Path.GetFileName(strFileImgP) & String.Empty)
                            Next
                        End If
                        genPath &= ", Contactos "
                    Else
                        MessageBox.Show(cMsg49, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If

                If chkRAnotac.Checked = True Then
                    ' PASO 5 == ANOTACIONES
                    If System.IO.File.Exists(String.Empty & myPath & cFANot & ".mdb") Then
                        FileCopy(String.Empty & myPath & cFANot & ".mdb", String.Empty & AppSettings.SixthDatabase & cCboxANot)
                        genPath &= ", Anotaciones "
                    Else
                        MessageBox.Show(cMsg50, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
                ' Unlike the earlier parts, this one is appended without a trailing space because
                ' it is the last part.
                If chkRNotas.Checked = True Then
                    ' PASO 6 == NOTAS
                    If System.IO.File.Exists(String.Empty & myPath & cFNotas & ".mdb") Then
                        FileCopy(String.Empty & myPath & cFNotas & ".mdb", String.Empty & AppSettings.SixthDatabase & cCboxN)
                        genPath &= ", Notas"
                    Else
                        MessageBox.Show(cMsg51, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If

                ' With Tareas and Notas ticked and both found, this shows "Restauración terminada.
                ' Se han restaurado elemento(s) en la Base de Datos, Tareas , Notas".
                MessageBox.Show(cMsg42 & genPath & "", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)


            Catch ex As Exception
                ' Any failing copy ends the whole restore here. Files copied before the failure
                ' stay in the data folder, and the summary is not shown.
                MessageBox.Show(cMsg6 & ex.Message & "", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                Me.Cursor = Windows.Forms.Cursors.Default
            End Try
        End If

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Opens the help file at topic ID "120"; the file name is given without a folder.
        System.Windows.Forms.Help.ShowHelp(Me, cFHelp, HelpNavigator.TopicId, "120")
    End Sub
End Class
