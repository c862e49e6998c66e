' Lets the user view and change the options on this form, stored with the Visual Basic GetSetting
' and SaveSetting functions under one application name and section. The Load handler fills the
' font list from the installed font families and restores each control from its stored key. The
' Accept handler writes the same keys back, checks and copies a custom sound file, and refreshes
' the main window's day view. The two SelectedIndexChanged handlers chain the alarm choice to the
' sound choice, and the sound choice to the audio file controls, so the order in which controls
' are set matters. Cancel closes without writing anything.
Imports System.IO


Public NotInheritable Class OptionsForm

    Private Sub OptionsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Obtengo las fuentes existentes
        Dim OPFuentes As New System.Drawing.Text.InstalledFontCollection()
        Dim FUENTES() As FontFamily = OPFuentes.Families
        Dim TFuentes As Integer = FUENTES.Length

        Dim C1Fuentes As Integer
        Dim UFuente As String
        Try
            ' Every installed family name is added in the order the collection returns them,
            ' before any stored font is applied to the box's text.
            For C1Fuentes = 0 To TFuentes - 1
                UFuente = FUENTES(C1Fuentes).Name
                SourcesComboBox.Items.Add(UFuente)
            Next
            ' GetSetting returns a string, which is converted implicitly to Integer here and in
            ' the SelectedIndex assignments below. A non-numeric value or an index outside the
            ' list throws and jumps to the Catch, so the remaining controls keep their designer
            ' values.
            Dim startViewIndex As Integer = GetSetting(ResourceStrings.cxg(-2071585107), ResourceStrings.cxg(-2071587902), ResourceStrings.cxg(-2071583572), ResourceStrings.cxg(-2071588045))
            VistaPredComboBox.SelectedIndex = startViewIndex
            VisibleDaysComboBox.Text = GetSetting(ResourceStrings.cxg(-2071585107), ResourceStrings.cxg(-2071587902), ResourceStrings.cxg(-2071587881), ResourceStrings.cxg(-2071587910))
            PeriodCountComboBox.Text = GetSetting(ResourceStrings.cxg(-2071585107), ResourceStrings.cxg(-2071587902), ResourceStrings.cxg(-2071531433), ResourceStrings.cxg(-2071564827))

            ' The font and text values are applied only when something is stored, so on a first
            ' run these boxes keep their default contents.
            If GetSetting(ResourceStrings.cxg(-2071585107), ResourceStrings.cxg(-2071587902), ResourceStrings.cxg(-2071578751), String.Empty) <> String.Empty Then
                SourcesComboBox.Text = GetSetting(ResourceStrings.cxg(-2071585107), ResourceStrings.cxg(-2071587902), ResourceStrings.cxg(-2071578751), String.Empty)
            End If

            If GetSetting(ResourceStrings.cxg(-2071585107), ResourceStrings.cxg(-2071587902), ResourceStrings.cxg(-2071578734), String.Empty) <> String.Empty Then
                NTextComboBox.Text = GetSetting(ResourceStrings.cxg(-2071585107), ResourceStrings.cxg(-2071587902), ResourceStrings.cxg(-2071578734), ResourceStrings.cxg(-2071578714))
            End If

            'Alarmas y sonidos
            PrivateComboBox.SelectedIndex = GetSetting(ResourceStrings.cxg(-2071585107), ResourceStrings.cxg(-2071587902), ResourceStrings.cxg(-2071579521), ResourceStrings.cxg(-2071588045))
            VisibleComboBox.SelectedIndex = GetSetting(ResourceStrings.cxg(-2071585107), ResourceStrings.cxg(-2071587902), ResourceStrings.cxg(-2071531431), ResourceStrings.cxg(-2071588045))
            ' Setting this index raises AlarmPlayComboBox_SelectedIndexChanged, which resets
            ' SoundComboBox, so the sound choice has to be restored after this line.
            AlarmPlayComboBox.SelectedIndex = GetSetting(ResourceStrings.cxg(-2071585107), ResourceStrings.cxg(-2071587902), ResourceStrings.cxg(-2071579541), ResourceStrings.cxg(-2071588053))

            ' A stored file name means a custom sound. Index 1 is selected first because that
            ' raises SoundComboBox_SelectedIndexChanged, which may clear AudioTextBox; the stored
            ' name is written after it.
            If GetSetting(ResourceStrings.cxg(-2071585107), ResourceStrings.cxg(-2071587902), ResourceStrings.cxg(-2071570681), String.Empty) = String.Empty Then
                SoundComboBox.SelectedIndex = (0)
            Else
                'Si quiere cambiar el sonido
                SoundComboBox.SelectedIndex = (1)
                AudioTextBox.Text = GetSetting(ResourceStrings.cxg(-2071585107), ResourceStrings.cxg(-2071587902), ResourceStrings.cxg(-2071570681), String.Empty)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub AcceptButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AcceptButton.Click

        Try
            ' His is where the file-name part of AudioTextBox.Text starts. It stays 0 when the
            ' text has no separator, so Substring(His) then returns the whole text.
            Dim His As Integer
            Me.Cursor = Cursors.WaitCursor

            SaveSetting(ResourceStrings.cxg(-2071585107), ResourceStrings.cxg(-2071587902), ResourceStrings.cxg(-2071583572), VistaPredComboBox.SelectedIndex)
            SaveSetting(ResourceStrings.cxg(-2071585107), ResourceStrings.cxg(-2071587902), ResourceStrings.cxg(-2071587881), VisibleDaysComboBox.Text)
            SaveSetting(ResourceStrings.cxg(-2071585107), ResourceStrings.cxg(-2071587902), ResourceStrings.cxg(-2071531433), PeriodCountComboBox.Text)

            ' A blank entry is replaced by a fixed resource default, so an empty value is never
            ' stored for these keys.
            If SourcesComboBox.Text = String.Empty Then
                SaveSetting(ResourceStrings.cxg(-2071585107), ResourceStrings.cxg(-2071587902), ResourceStrings.cxg(-2071578751), ResourceStrings.cxg(-2071586585))
            Else
                SaveSetting(ResourceStrings.cxg(-2071585107), ResourceStrings.cxg(-2071587902), ResourceStrings.cxg(-2071578751), SourcesComboBox.Text)
            End If

            If NTextComboBox.Text = String.Empty Then
                SaveSetting(ResourceStrings.cxg(-2071585107), ResourceStrings.cxg(-2071587902), ResourceStrings.cxg(-2071578734), ResourceStrings.cxg(-2071578714))
            Else
                SaveSetting(ResourceStrings.cxg(-2071585107), ResourceStrings.cxg(-2071587902), ResourceStrings.cxg(-2071578734), NTextComboBox.Text)
            End If

            If PrivateComboBox.Text = String.Empty Then
                SaveSetting(ResourceStrings.cxg(-2071585107), ResourceStrings.cxg(-2071587902), ResourceStrings.cxg(-2071579521), ResourceStrings.cxg(-2071588045))
            Else
                SaveSetting(ResourceStrings.cxg(-2071585107), ResourceStrings.cxg(-2071587902), ResourceStrings.cxg(-2071579521), PrivateComboBox.SelectedIndex)
            End If

            If VisibleComboBox.Text = String.Empty Then
                SaveSetting(ResourceStrings.cxg(-2071585107), ResourceStrings.cxg(-2071587902), ResourceStrings.cxg(-2071531431), ResourceStrings.cxg(-2071588045))
            Else
                SaveSetting(ResourceStrings.cxg(-2071585107), ResourceStrings.cxg(-2071587902), ResourceStrings.cxg(-2071531431), VisibleComboBox.SelectedIndex)
            End If

            If AlarmPlayComboBox.Text = String.Empty Then
                SaveSetting(ResourceStrings.cxg(-2071585107), ResourceStrings.cxg(-2071587902), ResourceStrings.cxg(-2071579541), ResourceStrings.cxg(-2071588053))
            Else
                SaveSetting(ResourceStrings.cxg(-2071585107), ResourceStrings.cxg(-2071587902), ResourceStrings.cxg(-2071579541), AlarmPlayComboBox.SelectedIndex)
            End If

            ' By this point the keys above have already been written. Each Exit Sub below skips
            ' both the OK result and the Close call, although Finally still restores the cursor,
            ' so the form stays open for correction.
            If SoundComboBox.SelectedIndex = 1 Then
                If AudioTextBox.Text = String.Empty Then
                    MessageBox.Show(ResourceStrings.cxg(-2071531413), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    AudioTextBox.Focus()
                    Exit Sub
                End If

                ' Text without the separator string is taken as a name inside the folder formed
                ' from AppSettings.SixthDatabase plus a resource string, and it must already exist
                ' there.
                If (AudioTextBox.Text.LastIndexOf(ResourceStrings.cxg(-2071568292))) = -1 Then
                    If File.Exists(AppSettings.SixthDatabase + ResourceStrings.cxg(-2071571849) + AudioTextBox.Text) = False Then
                        MessageBox.Show(ResourceStrings.cxg(-2071530523), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        AudioTextBox.Focus()
                        Exit Sub
                    End If
                Else
                    If File.Exists(AudioTextBox.Text) = False Then
                        MessageBox.Show(ResourceStrings.cxg(-2071530523), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        AudioTextBox.Focus()
                        Exit Sub
                    End If

                    ' One past the start of the last separator. For example, if that separator
                    ' begins at index 9, His is 10 and Substring(10) keeps everything from index
                    ' 10 on.
                    His = AudioTextBox.Text.LastIndexOf(ResourceStrings.cxg(-2071568292)) + 1

                    ' The comparison ignores case on both full paths, so a file picked from the
                    ' target folder itself is not copied onto itself.
                    If String.Compare(Path.GetFullPath(AudioTextBox.Text), Path.GetFullPath(AppSettings.SixthDatabase & ResourceStrings.cxg(-2071571849) & AudioTextBox.Text.Substring(His)), True) <> 0 Then
                        ' File.Copy without the overwrite argument throws when the target exists,
                        ' so any older copy is deleted first.
                        If File.Exists(AppSettings.SixthDatabase & ResourceStrings.cxg(-2071571849) & AudioTextBox.Text.Substring(His)) Then
                            File.Delete(AppSettings.SixthDatabase & ResourceStrings.cxg(-2071571849) & AudioTextBox.Text.Substring(His))
                        End If

                        File.Copy(AudioTextBox.Text, AppSettings.SixthDatabase & ResourceStrings.cxg(-2071571849) & AudioTextBox.Text.Substring(His))
                    End If
                End If
            End If

            SaveSetting(ResourceStrings.cxg(-2071585107), ResourceStrings.cxg(-2071587902), ResourceStrings.cxg(-2071570573), SoundComboBox.Text)

            ' When SoundComboBox is disabled, its index is -1. The Else branch then runs with
            ' AudioTextBox already cleared by its handler and His still 0, so an empty name is
            ' stored.
            If SoundComboBox.SelectedIndex = 0 Then
                SaveSetting(ResourceStrings.cxg(-2071585107), ResourceStrings.cxg(-2071587902), ResourceStrings.cxg(-2071570681), String.Empty)
            Else
                SaveSetting(ResourceStrings.cxg(-2071585107), ResourceStrings.cxg(-2071587902), ResourceStrings.cxg(-2071570681), AudioTextBox.Text.Substring(His))
            End If

            ' The main day view is reset to seven days starting at AppSettings.LastRunTime. When
            ' ViewMode is 1, it also rereads the values just saved.
            If AppSettings.IsRemindersViewOpen Then
                frmMain.DayView.Date = AppSettings.LastRunTime
                frmMain.DayView.DateEnd = DateAdd(DateInterval.Day, 6, AppSettings.LastRunTime)

                If frmMain.ViewMode = 1 Then
                    frmMain.DayView.DisplayColumns = CInt(GetSetting(ResourceStrings.cxg(-2071585107), ResourceStrings.cxg(-2071587902), ResourceStrings.cxg(-2071587881), ResourceStrings.cxg(-2071587910)))
                    frmMain.DayView.Days = 7
                    ' The stored count divides an hour. A value of 4 gives 15, and 7 gives 60/7 ≈
                    ' 8.57, which CInt rounds to 9. A value of 0 makes the Double division
                    ' infinite, so CInt throws and the Catch reports it.
                    frmMain.DayView.TimeIncrement = CInt(60 / CInt(GetSetting(ResourceStrings.cxg(-2071585107), ResourceStrings.cxg(-2071587902), ResourceStrings.cxg(-2071531433), ResourceStrings.cxg(-2071564827))))
                End If
            End If

            ' OK is set only when every step above succeeds. After a caught exception the form
            ' still closes at the line after Finally, but without this result.
            DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = Cursors.Default
        End Try
        Close()

    End Sub

    Private Sub AlarmPlayComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlarmPlayComboBox.SelectedIndexChanged

        ' Any alarm choice other than one specific resource text enables the sound list and resets
        ' it to index 0. That resets the audio file controls in turn through
        ' SoundComboBox_SelectedIndexChanged.
        If AlarmPlayComboBox.Text <> ResourceStrings.cxg(-2071584726) Then
            SoundComboBox.Enabled = True
            SoundComboBox.SelectedIndex = 0
        Else
            SoundComboBox.SelectedIndex = -1
            SoundComboBox.Enabled = False
        End If

    End Sub

    Private Sub SoundComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SoundComboBox.SelectedIndexChanged

        ' The audio controls are enabled only when the selected text equals one specific resource
        ' text. Any other selection, including none, also erases the path so that Accept stores an
        ' empty name.
        If SoundComboBox.Text = ResourceStrings.cxg(-2071531122) Then
            AudioFileLabel.Enabled = True
            AudioTextBox.Enabled = True
            AudioButton.Enabled = True
        Else
            AudioFileLabel.Enabled = False
            AudioTextBox.Text = String.Empty
            AudioTextBox.Enabled = False
            AudioButton.Enabled = False
        End If

    End Sub

    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click

        ' Nothing is saved, so the stored keys keep the values read at Load.
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()

    End Sub

    Private Sub AudioButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AudioButton.Click

        Try
            AudioFileDialog.Filter = ResourceStrings.cxg(-2071530727)
            If AudioFileDialog.ShowDialog() = DialogResult.OK Then
                ' The full path chosen here goes through the separator branch in
                ' AcceptButton_Click, which copies the file into the sound folder and stores only
                ' its name.
                AudioTextBox.Text = AudioFileDialog.FileName
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

    Private Sub HelpButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpButton.Click

        ' Opens a fixed topic ID in a help file, both taken from resource strings.
        Help.ShowHelp(Me, ResourceStrings.cxg(-2071585152), HelpNavigator.TopicId, ResourceStrings.cxg(-2071530696))

    End Sub


End Class
