Imports System.Deployment.Application
Imports System.Net
Imports System.IO

''' <summary>
''' Checks for, licenses and installs a ClickOnce update of the running program, and stores whether
''' updates are allowed as a per-user setting.
''' </summary>
Public NotInheritable Class UpdateForm

    ' The licence file under SixthDatabase (the same one EntryForm checks before saving).
    Private Const FILE_NAME As String = "Licencia.dat"

    ''' <summary>
    ''' Runs one update pass: ask ClickOnce whether a newer deployment exists, then validate the
    ''' local licence against the web service, then install only if the server's date is not earlier
    ''' than the installed executable's creation date.
    ''' </summary>
    Private Sub btnIniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartButton.Click

        ' Hides all progress labels so each click starts from a clean display.
        CheckingLabel.Visible = False
        DownloadingLabel.Visible = False
        InstallLabel.Visible = False
        StatusLabel.Text = String.Empty

        ' Only ClickOnce-installed copies have a CurrentDeployment; any other launch goes straight
        ' to the connection message at the end.
        If ApplicationDeployment.IsNetworkDeployed Then

            ' Buscar versión

            Dim semáforoUpdate As Boolean = False
            Dim bfechaServer As Date = Nothing
            Dim efechaInicial As Date = Nothing
            Dim depupdate As ApplicationDeployment

            Try
                depupdate = ApplicationDeployment.CurrentDeployment
                CheckingLabel.Visible = True
                ' Lets the label repaint before CheckForUpdate blocks the UI thread.
                Application.DoEvents()
                ' True only when the deployment server reports a version newer than the one
                ' installed.
                semáforoUpdate = depupdate.CheckForUpdate
            Catch ex As DeploymentDownloadException
                MsgBox("No es posible establecer conexión con el Servidor Web. Verifique su acceso a Internet y la actividad del sitio www.updates.example", MsgBoxStyle.Critical)

                Exit Sub
            Catch ex As InvalidDeploymentException
                MessageBox.Show("No es posible verificar la actualización." & vbNewLine & ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            Catch ex As InvalidOperationException
                MessageBox.Show("No es posible verificar la actualización." & vbNewLine & ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End Try

            If semáforoUpdate Then
                Try
                    DownloadingLabel.Visible = True
                    Application.DoEvents()

                    ' Leer licencia

                    Dim LicMaquina As String = String.Empty
                    Dim LicRegistrada As String = String.Empty
                    Dim mytes As String = String.Empty
                    Dim resultado As String = String.Empty

                    ' The licence file must exist and be non-empty; otherwise the pass stops with
                    ' the "verifying" status and nothing is downloaded.
                    If File.Exists(String.Empty & AppSettings.SixthDatabase & FILE_NAME) Then
                        If FileLen(String.Empty & AppSettings.SixthDatabase & FILE_NAME) > 0 Then
                            ' Decrypts the licence into a temporary plain file, keyed by
                            ' ScheduleHelpers.ReadDatabaseVersion, so the same key must have been
                            ' used when the file was written.
                            FileCrypto.DecryptFile(String.Empty & AppSettings.SixthDatabase & FILE_NAME, String.Empty & AppSettings.SixthDatabase & "Licencia.Loadp", ScheduleHelpers.ReadDatabaseVersion())

                            Dim FS1 As New System.IO.FileStream(String.Empty & AppSettings.SixthDatabase & "Licencia.Loadp", IO.FileMode.Open, IO.FileAccess.Read)
                            Dim br1 As New System.IO.BinaryReader(FS1) ' Stream de Lectura

                            ' The licence holds three length-prefixed strings; the first is
                            ' skipped, and the next two are sent as the identifier and key query
                            ' parameters.
                            br1.ReadString()

                            LicMaquina = br1.ReadString()
                            LicRegistrada = br1.ReadString()

                            br1.Dispose()
                            FS1.Dispose()

                            ' The decrypted copy is removed right after reading so only the
                            ' encrypted file stays on disk.
                            File.Delete(String.Empty & AppSettings.SixthDatabase & "Licencia.Loadp")

                            Dim myClientLic As New WebClient
                            mytes = myClientLic.DownloadString("http://www.updates.example/numeros_de_serie/index.php?identificador=" & LicMaquina & "&clave=" & LicRegistrada & "")

                            ' Cuts the service reply between the data tag and its closing tag
                            ' using fixed offsets. If either tag is missing, IndexOf returns -1
                            ' and Substring throws, which lands in the catch below.
                            resultado = mytes.Substring(mytes.IndexOf("<data class=" & Chr(34) & Chr(34) & ">") + 9, mytes.IndexOf("</data>") - mytes.IndexOf("<data class=" & Chr(34) & Chr(34) & ">") - 11)

                            ' The first character is a status code. For "0", index 1 is skipped as
                            ' a separator and the rest is parsed as the server's date. Codes 1 to
                            ' 3 only set a status, leaving bfechaServer at Date's default.
                            Select Case resultado.Substring(0, 1)
                                Case "0"
                                    bfechaServer = CDate(resultado.Substring(2)).Date
                                Case "1"
                                    ' An expired or unknown licence is deleted, so the next pass
                                    ' stops at the missing-file branch.
                                    File.Delete(String.Empty & AppSettings.SixthDatabase & FILE_NAME)
                                    StatusLabel.Text = "Licencia expirada o inexistente…"
                                Case "2"
                                    StatusLabel.Text = "Licencia en verificación…"
                                Case "3"
                                    StatusLabel.Text = "Licencia bloqueada, contacte a su proveedor…"
                            End Select
                        Else
                            StatusLabel.Text = "Licencia en verificación…"
                            ' An empty licence file is removed before exiting.
                            File.Delete(String.Empty & AppSettings.SixthDatabase & FILE_NAME)
                            Exit Sub
                        End If
                    Else
                        StatusLabel.Text = "Licencia en verificación…"
                        Exit Sub
                    End If

                    ' Descargar versión

                    Dim wc2 As New WebClient
                    ' Starts in the background without waiting. The target path is relative, so
                    ' the file lands in the process's current directory.
                    wc2.DownloadFileAsync(New Uri("http://www.updates.example/numeros_de_serie/numero_version.txt"), "actualizacion.xml")

                    ' Fecha creación .exe
                    If File.Exists(Application.StartupPath & "\AgendaTelefonicaVB.exe.deploy") = True Then
                        ' The deployed executable's creation day stands for the installed
                        ' version's date. It is truncated to the day to match the server date.
                        efechaInicial = File.GetCreationTime(Application.StartupPath & "\AgendaTelefonicaVB.exe.deploy").Date

                        Application.DoEvents()
                    End If
                Catch ex As Exception
                    ' Any failure in licence reading, the web call or parsing ends the pass before
                    ' any install is attempted.
                    MessageBox.Show("No tiene licencia válida o No hay conexión con el servidor de actualizaciones." & vbNewLine & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End Try

                Try
                    If IsNothing(efechaInicial) = False And IsNothing(bfechaServer) = False Then

                        ' Comparar Fechas
                        If bfechaServer >= efechaInicial Then

                            InstallLabel.Visible = True
                            Application.DoEvents()

                            ' Downloads and applies the update synchronously; the new version only
                            ' runs after the restart below.
                            depupdate.Update()

                            MessageBox.Show("La actualización se ha instalado. Se cerrará el programa.", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            ' Restarts the process so the freshly installed version is loaded.
                            Application.Restart()
                        Else
                            StatusLabel.Text = "Versión al día…"
                            Exit Sub
                        End If
                    End If

                Catch ex As Exception
                    MessageBox.Show("Ocurrió un error durante la decarga, si el problema persiste comuníquese con soporte técnico del proveedor del sistema.", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try

            Else
                StatusLabel.Text = "Versión al día…"
                Exit Sub
            End If
        Else
            MessageBox.Show("No es posible establecer conexión con el Servidor Web. Verifique su acceso a Internet y la actividad del sitio www.updates.example", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        Me.Close()
    End Sub

    Private Sub Check1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PermissionCheckBox.CheckedChanged
        If PermissionCheckBox.Checked = True Then
            ' Saved through the VB per-user settings store under the same application, section and
            ' key that Form_Load reads.
            SaveSetting("AgendaObreren", "Programa", "Actualiz", "SI")
        Else
            SaveSetting("AgendaObreren", "Programa", "Actualiz", "NO")
        End If
    End Sub


    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The default "SI" makes updates allowed on first run. Changing Checked here can raise
        ' CheckedChanged, which writes the same value back.
        If GetSetting("AgendaObreren", "Programa", "Actualiz", "SI") = "SI" Then
            PermissionCheckBox.Checked = True
        Else
            PermissionCheckBox.Checked = False
        End If
    End Sub

    Private Sub btnAyuda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpButton.Click
        ' Opens a fixed topic in a help file at a hard-coded absolute path.
        Help.ShowHelp(Me, "c:\agenda.chm", HelpNavigator.Topic, "Seguimiento_de_clientes.htm#mantenimiento")
    End Sub

End Class
