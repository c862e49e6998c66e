' Options dialog that loads and saves the program's general display and autosave settings through
' the VB settings store, under application "Agenda", section "Opciones". On load it fills the font
' list from the installed fonts, then restores the font, size, background mode, calendar index and
' autosave state. Accepting writes these back and closes the form, while cancelling closes without
' saving. The chosen background colour lives in lblColor's BackColor, which the colour picker and
' the fixed-background option set. It is saved as an ARGB integer string only when the random
' option is unchecked. Handler errors are shown in a message box instead of propagating.
Partial Public NotInheritable Class FontColorForm

    ''' <summary>
    ''' Despite its name this handles btnColor.Click; any result other than Cancel copies the chosen
    ''' colour into lblColor, which btnAceptar_Click later saves.
    ''' </summary>
    Private Sub btnFinalizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnColor.Click
        Try
            If ColorDialog1.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                lblColor.BackColor = ColorDialog1.Color
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        '     Opciones generales
        Try
            SaveSetting("Agenda", "Opciones", "Fuente", cboFuentes.Text)
            SaveSetting("Agenda", "Opciones", "TamFuente", cboNTexto.Text)

            If chkAleatorio.Checked = True Then
                SaveSetting("Agenda", "Opciones", "Fondo", "Aleatorio")
            Else
                ' The colour is stored as its signed ARGB integer in text, e.g. opaque pure red is
                ' stored as "-65536"; RadioButton_CheckedChanged parses it back with CInt.
                SaveSetting("Agenda", "Opciones", "Fondo", CType(lblColor.BackColor.ToArgb, String))
            End If
            ' The Integer index is implicitly converted to the setting's string, and loading
            ' converts it back.
            SaveSetting("Agenda", "Opciones", "Calendario", cboPrivado.SelectedIndex)
            If Me.cbxAutoguardar.Checked = True Then
                SaveSetting("Agenda", "Opciones", "Autoguardado", "ON")
                SaveSetting("Agenda", "Opciones", "FrecuenciaGuardar", cboGuardar.SelectedItem)
            Else
                SaveSetting("Agenda", "Opciones", "Autoguardado", "OFF")
                ' With autosave off a frequency is still written, so a later load always finds a
                ' value.
                SaveSetting("Agenda", "Opciones", "FrecuenciaGuardar", "Cada hora")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

        ' Close runs even after a caught error, so a failed save still dismisses the dialog.
        Me.Close()
    End Sub

    Private Sub FontColorForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        ' Opciones generales

        Dim fuentes As New Drawing.Text.InstalledFontCollection()

        Try
            Dim familias() As System.Drawing.FontFamily = fuentes.Families

            ' Font names are added before the saved font is restored, so the stored name can match
            ' a list entry.
            For i = 0 To familias.Length - 1
                Dim nombre As String = familias(i).Name
                cboFuentes.Items.Add(nombre)

            Next i

            ' Ahora leemos lo que contengan y lo muestra
            cboFuentes.Text = GetSetting("Agenda", "Opciones", "Fuente", "Tahoma")
            cboNTexto.Text = GetSetting("Agenda", "Opciones", "TamFuente", "12")
            Dim er As String = GetSetting("Agenda", "Opciones", "Fondo", "Aleatorio")
            ' Any stored value other than "Aleatorio" selects the fixed option; checking chkFijo
            ' raises RadioButton_CheckedChanged, which loads the saved colour into lblColor.
            If er = "Aleatorio" Then
                Me.chkAleatorio.Checked = True
            Else
                Me.chkFijo.Checked = True
            End If
            ' A stored value that cannot convert to a valid index throws here and skips the
            ' remaining restores.
            cboPrivado.SelectedIndex = GetSetting("Agenda", "Opciones", "Calendario", "0")
            Dim ex As String = GetSetting("Agenda", "Opciones", "Autoguardado", "ON")
            If ex = "ON" Then
                cbxAutoguardar.Checked = True
                ' Checking cbxAutoguardar first raises its handler, which selects index 2; the
                ' stored item then replaces that default.
                cboGuardar.SelectedItem = GetSetting("Agenda", "Opciones", "FrecuenciaGuardar", "Cada hora")
            Else
                cbxAutoguardar.Checked = False
                cboGuardar.SelectedIndex = -1
            End If
        Catch ex As Exception
            MessageBox.Show("Ha habido algún error en los antiguos valores personalizados del calendario antiguos." & ex.Message & String.Empty, _
            AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub


    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub cbxAutoguardar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxAutoguardar.CheckedChanged
        ' Checking picks index 2 as the default frequency; unchecking clears the selection.
        If Me.cbxAutoguardar.Checked = True Then cboGuardar.SelectedIndex = 2 Else cboGuardar.SelectedIndex = -1
    End Sub

    Private Sub btnAyuda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAyuda.Click
        Help.ShowHelp(Me, "AgendaC.chm", HelpNavigator.Topic, "turytfhfkgm.html#")
    End Sub

    ''' <summary>
    ''' Only chkFijo is handled; when it becomes unchecked the picker is disabled and lblColor
    ''' reverts to the default back colour.
    ''' </summary>
    Private Sub RadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFijo.CheckedChanged
        Try
            If chkFijo.Checked = True Then
                btnColor.Enabled = True
                ' If no fixed colour has been saved yet, a preset ARGB value is shown as the
                ' starting colour.
                If GetSetting("Agenda", "Opciones", "Fondo", "Aleatorio") = "Aleatorio" Then
                    lblColor.BackColor = Drawing.Color.FromArgb(-128)
                Else
                    lblColor.BackColor = Drawing.Color.FromArgb(CInt(GetSetting("Agenda", "Opciones", "Fondo", "-2147483643")))
                End If
            Else
                btnColor.Enabled = False
                lblColor.BackColor = Control.DefaultBackColor
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub
End Class
