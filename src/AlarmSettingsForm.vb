' Options dialog for the agenda's view and alarm preferences, stored under the
' "AgendaObreren"/"Opciones" application settings. Load reads each stored value into a control,
' applying the defaults given in each GetSetting call. The sound and alarm combo handlers keep the
' sound-file controls enabled only when they apply. Accept validates any custom sound, copies it
' into the "Sonidos" folder under AppSettings.SixthDatabase if needed, writes every setting back,
' and refreshes the main form's day view when it is open.
Imports System.IO

Public NotInheritable Class AlarmSettingsForm

    ''' <summary>
    ''' Set by Accept to the saved tile colour as a decimal ARGB string, so code that keeps a
    ''' reference to the form can read it after the dialog closes.
    ''' </summary>
    Public ColorArgb As String

    Private Sub AlarmSettingsForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Any failure while reading or converting a stored value is shown in a message box, and
        ' the remaining controls keep their designer values.
        Try
            cboVistaPred.SelectedIndex = GetSetting("AgendaObreren", "Opciones", "VistaPredeterminada", "1")
            cboDiasVisib.Text = GetSetting("AgendaObreren", "Opciones", "DiasVisibles", "2")
            cboNPeriodos.Text = GetSetting("AgendaObreren", "Opciones", "PeriodosHora", "4")
            ' Working-day bounds are stored as minutes from midnight but shown as hours, so the
            ' default 480 appears as 8 and 1200 appears as 20.
            cboJornadaIni.Text = CInt(GetSetting("AgendaObreren", "Opciones", "InicioJornada", "480")) / 60
            cboJornadaFin.Text = CInt(GetSetting("AgendaObreren", "Opciones", "FinJornada", "1200")) / 60
            cboMaxTodoDia.Text = GetSetting("AgendaObreren", "Opciones", "MaxTodoDia", "5")
            cboNTexto.Text = GetSetting("AgendaObreren", "Opciones", "TamanoTexto", "10")
            cboTextCampos.Text = GetSetting("AgendaObreren", "Opciones", "TamanoCampos", "9")
            cboMomento.Text = GetSetting("AgendaObreren", "Opciones", "MomentoAlarma", "Si")
            cboPropias.Text = GetSetting("AgendaObreren", "Opciones", "CitasOcupado", "No")
            cboVisible.Text = GetSetting("AgendaObreren", "Opciones", "VisibleRedes", "Si")
            ' The sentinel text stands for the built-in sound. Any other stored value is taken as
            ' a custom file name, which selects index 1 and enables the file controls.
            If GetSetting("AgendaObreren", "Opciones", "FicheroSonido", "Nuevo que toque uno") = "Nuevo que toque uno" Then
                cboSonido.SelectedIndex = 0
            Else
                cboSonido.SelectedIndex = 1
                txtAudio.Enabled = True
                txtAudio.Text = GetSetting("AgendaObreren", "Opciones", "FicheroSonido", "Nuevo que toque uno")
                btnAudio.Enabled = True
                lblArchivoSon.Enabled = True
            End If
            cboSuena.Text = GetSetting("AgendaObreren", "Opciones", "SuenaAlarma", "Si")
            ' When the alarm is silent, every sound control is disabled, overriding what the sound
            ' branch above enabled.
            If cboSuena.Text = "No" Then
                lblSonAlarma.Enabled = False
                lblArchivoSon.Enabled = False
                cboSonido.Enabled = False
                btnAudio.Enabled = False
                txtAudio.Enabled = False
            End If
            ' The colour is stored as a signed ARGB integer. The default -1 has all bits set,
            ' which is opaque white.
            lblColor.BackColor = System.Drawing.Color.FromArgb(CInt(GetSetting("AgendaObreren", "Opciones", "ColorFichas", "-1")))
        Catch ex As Exception
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

    Private Sub cboSonido_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSonido.SelectedIndexChanged

        Try
            ' Choosing the custom entry fills the box with the stored file name prefixed by the
            ' Sonidos folder. A path in that folder passes Accept's comparison, so the file is not
            ' copied again.
            If cboSonido.SelectedIndex = 1 Then
                lblArchivoSon.Enabled = True
                txtAudio.Enabled = True
                btnAudio.Enabled = True
                If GetSetting("AgendaObreren", "Opciones", "FicheroSonido", "Nuevo que toque uno") <> "Nuevo que toque uno" Then
                    txtAudio.Text = AppSettings.SixthDatabase & "Sonidos\" & GetSetting("AgendaObreren", "Opciones", "FicheroSonido", "Nuevo que toque uno")
                Else
                    txtAudio.Text = String.Empty
                End If
            Else
                txtAudio.Text = String.Empty
                lblArchivoSon.Enabled = False
                txtAudio.Enabled = False
                btnAudio.Enabled = False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

    ''' <summary>
    ''' Closes without saving, so nothing changed in the dialog is persisted.
    ''' </summary>
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click

        Me.Close()

    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click

        ' Stays 0 unless a full path is validated below. Substring(0) then returns the whole text,
        ' so a bare file name is saved unchanged.
        Dim ultcont As Integer
        Try
            Cursor = Cursors.WaitCursor
            If cboSonido.SelectedIndex = 1 Then
                If txtAudio.Text = String.Empty Then
                    MessageBox.Show("Indique el fichero de sonido.", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    txtAudio.Focus()
                    ' Exit Sub inside Try still runs Finally, which restores the cursor, but it
                    ' skips the Close below, so the dialog stays open for correction.
                    Exit Sub
                ElseIf (txtAudio.Text.LastIndexOf("\")) = -1 Then
                    If (File.Exists(AppSettings.SixthDatabase & "Sonidos\" & txtAudio.Text)) = False Then
                        MessageBox.Show("No se encuentra el fichero de sonido.", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        txtAudio.Focus()
                        Exit Sub
                    End If
                Else
                    If (File.Exists(txtAudio.Text)) = False Then
                        MessageBox.Show("No se encuentra el fichero de sonido.", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        txtAudio.Focus()
                        Exit Sub
                    Else
                        ' Index just past the last backslash. For example, "C:\a\b.wav" gives 5,
                        ' so Substring(5) is "b.wav".
                        ultcont = txtAudio.Text.LastIndexOf("\") + 1
                        ' The comparison ignores case. The file is copied only when it does not
                        ' already sit in the Sonidos folder, so only its name needs to be stored.
                        If String.Compare(txtAudio.Text, AppSettings.SixthDatabase & "Sonidos\" & txtAudio.Text.Substring(ultcont), True) <> 0 Then
                            ' A file with the same name is deleted first because File.Copy without
                            ' the overwrite flag throws if the target exists.
                            If File.Exists(AppSettings.SixthDatabase & "Sonidos\" & txtAudio.Text.Substring(ultcont)) = True Then
                                File.Delete(AppSettings.SixthDatabase & "Sonidos\" & txtAudio.Text.Substring(ultcont))
                            End If
                            File.Copy(txtAudio.Text, AppSettings.SixthDatabase & "Sonidos\" & txtAudio.Text.Substring(ultcont))
                        End If
                    End If
                End If
            End If
            SaveSetting("AgendaObreren", "Opciones", "VistaPredeterminada", CStr(cboVistaPred.SelectedIndex))
            SaveSetting("AgendaObreren", "Opciones", "DiasVisibles", cboDiasVisib.Text)
            SaveSetting("AgendaObreren", "Opciones", "PeriodosHora", cboNPeriodos.Text)
            ' Converts hours back to minutes. For example, "9" is saved as 540. A non-numeric
            ' entry throws and is reported by the Catch below.
            SaveSetting("AgendaObreren", "Opciones", "InicioJornada", CInt(cboJornadaIni.Text) * 60)
            SaveSetting("AgendaObreren", "Opciones", "FinJornada", CInt(cboJornadaFin.Text) * 60)
            SaveSetting("AgendaObreren", "Opciones", "MaxTodoDia", cboMaxTodoDia.Text)
            SaveSetting("AgendaObreren", "Opciones", "TamanoTexto", cboNTexto.Text)
            SaveSetting("AgendaObreren", "Opciones", "TamanoCampos", cboTextCampos.Text)
            SaveSetting("AgendaObreren", "Opciones", "MomentoAlarma", cboMomento.Text)
            SaveSetting("AgendaObreren", "Opciones", "CitasOcupado", cboPropias.Text)
            SaveSetting("AgendaObreren", "Opciones", "VisibleRedes", cboVisible.Text)
            SaveSetting("AgendaObreren", "Opciones", "SuenaAlarma", cboSuena.Text)
            ' Index 0 saves the sentinel. Otherwise only the file name is saved, because the file
            ' now lives in the Sonidos folder.
            If cboSonido.SelectedIndex = 0 Then
                SaveSetting("AgendaObreren", "Opciones", "FicheroSonido", "Nuevo que toque uno")
            Else
                SaveSetting("AgendaObreren", "Opciones", "FicheroSonido", txtAudio.Text.Substring(ultcont))
            End If
            ColorArgb = CStr(lblColor.BackColor.ToArgb)
            SaveSetting("AgendaObreren", "Opciones", "ColorFichas", ColorArgb)
            ' New values reach the open day view only when it is in mode 1. Other modes keep their
            ' old layout.
            If AppSettings.IsAppointmentsViewOpen = True Then
                If My.Forms.Principal.ViewMode = 1 Then
                    My.Forms.Principal.DayViewPanel.DisplayColumns = GetSetting("AgendaObreren", "Opciones", "DiasVisibles", "2")
                    My.Forms.Principal.DayViewPanel.Days = 7
                    My.Forms.Principal.DayViewPanel.MaxAllDayApps = GetSetting("AgendaObreren", "Opciones", "MaxTodoDia", "5")
                    ' Converts periods per hour into minutes per slot. For example, the default 4
                    ' gives 60 / 4 = 15.
                    My.Forms.Principal.DayViewPanel.TimeIncrement = 60 / CInt(GetSetting("AgendaObreren", "Opciones", "PeriodosHora", "4"))
                    My.Forms.Principal.DayViewPanel.PrimeTimeStart = GetSetting("AgendaObreren", "Opciones", "InicioJornada", "480")
                    My.Forms.Principal.DayViewPanel.PrimeTimeEnd = GetSetting("AgendaObreren", "Opciones", "FinJornada", "1200")
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error al guardar las opciones: " & ex.Message & "", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Cursor = Cursors.Default
        End Try
        ' Runs after a caught save error as well, so the dialog closes even when some settings
        ' were not written.
        Me.Close()

    End Sub

    Private Sub btnAudio_Click(sender As Object, e As EventArgs) Handles btnAudio.Click

        Try
            ' Only .wav files can be picked. The full path goes into the box and is copied on
            ' Accept.
            OpenFileDialog1.Filter = "Sonidos (*.wav)|*.wav"
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtAudio.Text = OpenFileDialog1.FileName
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

    Private Sub btnColor_Click(sender As Object, e As EventArgs) Handles btnColor.Click

        Dim color As ColorDialog

        Try
            color = ColorDialog1
            ' The dialog is seeded with the current colour, so cancelling leaves Color unchanged
            ' and the test below makes no change.
            color.Color = lblColor.BackColor
            color.ShowDialog()
            If color.Color <> lblColor.BackColor Then
                lblColor.BackColor = color.Color
            End If
            color = Nothing
        Catch ex As Exception
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

    Private Sub cboSuena_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSuena.SelectedIndexChanged

        ' Index 1 silences the alarm and disables every sound control. Otherwise the file controls
        ' follow the sound choice, enabled only for the custom entry.
        If cboSuena.SelectedIndex = 1 Then
            lblSonAlarma.Enabled = False
            lblArchivoSon.Enabled = False
            cboSonido.Enabled = False
            btnAudio.Enabled = False
            txtAudio.Enabled = False
        Else
            lblSonAlarma.Enabled = True
            lblArchivoSon.Enabled = (cboSonido.SelectedIndex = 1)
            cboSonido.Enabled = True
            btnAudio.Enabled = (cboSonido.SelectedIndex = 1)
            txtAudio.Enabled = (cboSonido.SelectedIndex = 1)
        End If

    End Sub

    Private Sub btnAyuda_Click(sender As Object, e As EventArgs) Handles btnAyuda.Click

        ' Opens the help file at a fixed topic id for this dialog.
        Help.ShowHelp(Me, "Agenda.chm", HelpNavigator.TopicId, "9001000")

    End Sub

End Class
