' Fills the options window from saved state when it loads, then keeps its dependent controls in
' step. RestoreState reads a registry value, several values through GetSetting, scalar query
' results from five databases through DataAccess, and up to five small binary files beside
' AppSettings.SixthDatabase. Each read sits in its own Try, so one failure shows a message and the
' rest still load. Checking CheckBox11, RadioButton56 or a group's first radio during loading
' fires the same CheckedChanged handlers the user triggers later, which enable or disable the
' radios, groups, folder boxes and browse buttons. The buttons save and close, cancel, open help,
' or pick a folder.
Imports System.IO

Partial Public NotInheritable Class OptionsForm2
    Inherits System.Windows.Forms.Form

    Private Sub RestoreState(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' One stream variable serves all five file reads so each Finally can close whatever the
        ' last open produced; starting at Nothing lets the first Finally skip Close when the
        ' FileStream constructor throws.
        Dim stream As System.IO.FileStream = Nothing
        Dim reader As System.IO.BinaryReader

        Try
            ' OpenSubKey returns Nothing when the subkey is missing; key.GetValue then throws, the
            ' Catch below shows the message, and CheckBox5 keeps its designer state. The key is
            ' opened writable, which needs write access to it.
            Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(ResourceStrings.cxg(-2071540588), True)
            ' Only the value's presence counts, not its content.
            If key.GetValue(ResourceStrings.cxg(-2071540544)) Is Nothing Then
                CheckBox5.Checked = False
            Else
                CheckBox5.Checked = True
            End If
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

        Try
            ' GetSetting returns its fourth argument when the key is absent. An unchecked
            ' CheckBox11 fires ToggleDependentOptions, which clears and disables the five radios.
            If GetSetting(ResourceStrings.cxg(-2071585107), ResourceStrings.cxg(-2071574068), ResourceStrings.cxg(-2071540607), ResourceStrings.cxg(-2071588045)) = ResourceStrings.cxg(-2071584004) Then
                CheckBox11.Checked = False
            Else
                ' If CheckBox11 was unchecked, this change re-enables the five radios through
                ' ToggleDependentOptions before one of them is checked below.
                CheckBox11.Checked = True
                ' The same setting is read again for each branch. A value that matches none of the
                ' five strings leaves all five radios as they were.
                If GetSetting(ResourceStrings.cxg(-2071585107), ResourceStrings.cxg(-2071574068), ResourceStrings.cxg(-2071540607), ResourceStrings.cxg(-2071588045)) = ResourceStrings.cxg(-2071588053) Then
                    RadioButton10.Checked = True
                ElseIf GetSetting(ResourceStrings.cxg(-2071585107), ResourceStrings.cxg(-2071574068), ResourceStrings.cxg(-2071540607), ResourceStrings.cxg(-2071588045)) = ResourceStrings.cxg(-2071587910) Then
                    RadioButton15.Checked = True
                ElseIf GetSetting(ResourceStrings.cxg(-2071585107), ResourceStrings.cxg(-2071574068), ResourceStrings.cxg(-2071540607), ResourceStrings.cxg(-2071588045)) = ResourceStrings.cxg(-2071592649) Then
                    RadioButton14.Checked = True
                ElseIf GetSetting(ResourceStrings.cxg(-2071585107), ResourceStrings.cxg(-2071574068), ResourceStrings.cxg(-2071540607), ResourceStrings.cxg(-2071588045)) = ResourceStrings.cxg(-2071564827) Then
                    RadioButton13.Checked = True
                ElseIf GetSetting(ResourceStrings.cxg(-2071585107), ResourceStrings.cxg(-2071574068), ResourceStrings.cxg(-2071540607), ResourceStrings.cxg(-2071588045)) = ResourceStrings.cxg(-2071564819) Then
                    RadioButton12.Checked = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

        Try
            ' Adds the whole numbers -11 to 13 (25 items), plus one string straight after 2, 3, 4
            ' and 8, so the list holds 29 items: ..., 2, string, 3, string, 4, string, 5, ...
            For month As Integer = -11 To 13
                ComboBox17.Items.Add(month)
                If month = 2 Then
                    ComboBox17.Items.Add(ResourceStrings.cxg(-2071532329))
                ElseIf month = 3 Then
                    ComboBox17.Items.Add(ResourceStrings.cxg(-2071532323))
                ElseIf month = 4 Then
                    ComboBox17.Items.Add(ResourceStrings.cxg(-2071532317))
                ElseIf month = 8 Then
                    ComboBox17.Items.Add(ResourceStrings.cxg(-2071532311))
                End If
            Next
            ' Items are added first, so setting Text can select a matching entry.
            ComboBox17.Text = GetSetting(ResourceStrings.cxg(-2071585107), ResourceStrings.cxg(-2071574068), ResourceStrings.cxg(-2071532289), ResourceStrings.cxg(-2071588053))
        Catch ex As Exception
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

        Try
            ' The default equals the compared value, so a missing setting checks CreaAvisoRadio.
            ' This Catch is empty, so a failure here shows no message and leaves both radios as
            ' designed.
            If GetSetting(ResourceStrings.cxg(-2071585107), ResourceStrings.cxg(-2071574068), ResourceStrings.cxg(-2071575636), ResourceStrings.cxg(-2071580047)) = ResourceStrings.cxg(-2071580047) Then
                CreaAvisoRadio.Checked = True
            Else
                RadioButton75.Checked = True
            End If
        Catch ex As Exception

        End Try

        Try
            ' Read once rather than per branch. The default equals the first compared string, so
            ' with nothing stored RadioButton30 is checked. Ten values map to RadioButton30 down
            ' to RadioButton21; any other value checks none.
            Dim imageSetting As String = GetSetting(ResourceStrings.cxg(-2071585107), ResourceStrings.cxg(-2071574068), ResourceStrings.cxg(-2071574049), ResourceStrings.cxg(-2071574044))
            If imageSetting = ResourceStrings.cxg(-2071574044) Then
                RadioButton30.Checked = True
            ElseIf imageSetting = ResourceStrings.cxg(-2071582404) Then
                RadioButton29.Checked = True
            ElseIf imageSetting = ResourceStrings.cxg(-2071568484) Then
                RadioButton28.Checked = True
            ElseIf imageSetting = ResourceStrings.cxg(-2071568457) Then
                RadioButton27.Checked = True
            ElseIf imageSetting = ResourceStrings.cxg(-2071574030) Then
                RadioButton26.Checked = True
            ElseIf imageSetting = ResourceStrings.cxg(-2071574257) Then
                RadioButton25.Checked = True
            ElseIf imageSetting = ResourceStrings.cxg(-2071574244) Then
                RadioButton24.Checked = True
            ElseIf imageSetting = ResourceStrings.cxg(-2071574218) Then
                RadioButton23.Checked = True
            ElseIf imageSetting = ResourceStrings.cxg(-2071574194) Then
                RadioButton22.Checked = True
            ElseIf imageSetting = ResourceStrings.cxg(-2071574180) Then
                RadioButton21.Checked = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

        Try
            ' If GetScalar throws, neither box changes; otherwise TextBox71 starts as a copy of
            ' TextBox73.
            TextBox73.Text = DataAccess.DataAccess.GetScalar(ResourceStrings.cxg(-2071532540), QueryMode.FirstDatabase)
            TextBox71.Text = TextBox73.Text
        Catch ex As Exception
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

        ' Each of five files under AppSettings.SixthDatabase switches on one workplace group.
        ' RadioButton56 enables all five groups through ToggleWorkplaces, and the group's first
        ' radio enables its folder box and button through ToggleWorkplaceFolder. The file's
        ' content then fills that box. The four blocks below repeat these steps for their own
        ' radio and box.
        If File.Exists(AppSettings.SixthDatabase & ResourceStrings.cxg(-2071541470)) Then
            ' The radios are checked before the file is read, so a file that fails to read still
            ' leaves its group switched on.
            RadioButton56.Checked = True
            RadioButton54.Checked = True
            Try
                stream = New System.IO.FileStream(AppSettings.SixthDatabase & ResourceStrings.cxg(-2071541470), FileMode.Open, FileAccess.Read)
                reader = New BinaryReader(stream)
                ' ReadString expects a 7-bit encoded length prefix followed by UTF-8 bytes, as
                ' BinaryWriter.Write(String) produces; other content throws or yields wrong text.
                TextBox53.Text = reader.ReadString
                ' Closing the reader also closes stream, so the next Close and the one in Finally
                ' do nothing further.
                reader.Close()
                stream.Close()
            Catch ex As Exception
                MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                If stream IsNot Nothing Then stream.Close()
            End Try
        End If

        If File.Exists(AppSettings.SixthDatabase & ResourceStrings.cxg(-2071541512)) Then
            RadioButton56.Checked = True
            RadioButton49.Checked = True
            Try
                stream = New System.IO.FileStream(AppSettings.SixthDatabase & ResourceStrings.cxg(-2071541512), FileMode.Open, FileAccess.Read)
                reader = New BinaryReader(stream)
                TextBox48.Text = reader.ReadString
                reader.Close()
                stream.Close()
            Catch ex As Exception
                MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                If stream IsNot Nothing Then stream.Close()
            End Try
        End If

        If File.Exists(AppSettings.SixthDatabase & ResourceStrings.cxg(-2071538107)) Then
            RadioButton56.Checked = True
            RadioButton44.Checked = True
            Try
                stream = New System.IO.FileStream(AppSettings.SixthDatabase & ResourceStrings.cxg(-2071538107), FileMode.Open, FileAccess.Read)
                reader = New BinaryReader(stream)
                TextBox43.Text = reader.ReadString
                reader.Close()
                stream.Close()
            Catch ex As Exception
                MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                If stream IsNot Nothing Then stream.Close()
            End Try
        End If

        If File.Exists(AppSettings.SixthDatabase & ResourceStrings.cxg(-2071540770)) Then
            RadioButton56.Checked = True
            RadioButton39.Checked = True
            Try
                stream = New System.IO.FileStream(AppSettings.SixthDatabase & ResourceStrings.cxg(-2071540770), FileMode.Open, FileAccess.Read)
                reader = New BinaryReader(stream)
                TextBox38.Text = reader.ReadString
                reader.Close()
                stream.Close()
            Catch ex As Exception
                MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                If stream IsNot Nothing Then stream.Close()
            End Try
        End If

        If File.Exists(AppSettings.SixthDatabase & ResourceStrings.cxg(-2071541028)) Then
            RadioButton56.Checked = True
            RadioButton34.Checked = True
            Try
                stream = New System.IO.FileStream(AppSettings.SixthDatabase & ResourceStrings.cxg(-2071541028), FileMode.Open, FileAccess.Read)
                reader = New BinaryReader(stream)
                TextBox33.Text = reader.ReadString
                reader.Close()
                stream.Close()
            Catch ex As Exception
                MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                If stream IsNot Nothing Then stream.Close()
            End Try
        End If

        Try
            ' All five queries share one Try, so an exception stops the rest: a failure at
            ' ComboBox61 leaves ComboBox60 and ComboBox59 unset.
            ComboBox63.Text = DataAccess.DataAccess.GetScalar(ResourceStrings.cxg(-2071532888), QueryMode.SecondDatabase)
            ComboBox62.Text = DataAccess.DataAccess.GetScalar(ResourceStrings.cxg(-2071533032), QueryMode.ThirdDatabase)
            ComboBox61.Text = DataAccess.DataAccess.GetScalar(ResourceStrings.cxg(-2071532152), QueryMode.FirstDatabase)
            ComboBox60.Text = DataAccess.DataAccess.GetScalar(ResourceStrings.cxg(-2071532242), QueryMode.FourthDatabase)
            ComboBox59.Text = DataAccess.DataAccess.GetScalar(ResourceStrings.cxg(-2071532391), QueryMode.FifthDatabase)
        Catch ex As Exception
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub


    ''' <summary>
    ''' Turning CheckBox11 off clears every radio before disabling it, so no hidden choice stays
    ''' selected. Turning it on only re-enables them, and the user picks one again.
    ''' </summary>
    Private Sub ToggleDependentOptions(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox11.CheckedChanged
        If CheckBox11.Checked = False Then
            RadioButton10.Checked = False
            RadioButton15.Checked = False
            RadioButton14.Checked = False
            RadioButton13.Checked = False
            RadioButton12.Checked = False
            RadioButton10.Enabled = False
            RadioButton15.Enabled = False
            RadioButton14.Enabled = False
            RadioButton13.Enabled = False
            RadioButton12.Enabled = False
        Else
            RadioButton10.Enabled = True
            RadioButton15.Enabled = True
            RadioButton14.Enabled = True
            RadioButton13.Enabled = True
            RadioButton12.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Saves the workplaces (SaveSettings checks each chosen folder and writes its location file)
    ''' and closes the window.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        SaveSettings()
        Close()
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' For a form shown with ShowDialog, setting DialogResult to a value other than None ends
        ' the dialog, and the caller gets Cancel back.
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' HelpNavigator.TopicId opens the help file named by the first string at the topic whose
        ' ID is the last argument.
        Help.ShowHelp(Me, ResourceStrings.cxg(-2071585152), HelpNavigator.TopicId, ResourceStrings.cxg(-2071530696))
    End Sub

    ''' <summary>
    ''' The five workplace groups can be set only while the workplaces are on (RadioButton56);
    ''' checking RadioButton57 unchecks it.
    ''' </summary>
    Private Sub ToggleWorkplaces(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton56.CheckedChanged
        ' Enabled follows RadioButton56 directly, so switching the workplaces off disables every
        ' control inside the groups without changing their radios or text.
        GroupBox31.Enabled = RadioButton56.Checked
        GroupBox36.Enabled = RadioButton56.Checked
        GroupBox41.Enabled = RadioButton56.Checked
        GroupBox46.Enabled = RadioButton56.Checked
        GroupBox51.Enabled = RadioButton56.Checked
    End Sub

    ''' <summary>
    ''' In each group the first radio enables its folder box and "..." button; the second one, which
    ''' unchecks it, disables them.
    ''' </summary>
    Private Sub ToggleWorkplaceFolder(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton34.CheckedChanged, RadioButton39.CheckedChanged, RadioButton44.CheckedChanged, RadioButton49.CheckedChanged, RadioButton54.CheckedChanged
        ' All ten assignments run whichever radio raised the event, so the result does not depend
        ' on event order. When RestoreState checks RadioButton54, only TextBox53 and Button52
        ' become enabled, and the other pairs keep their radios' state.
        TextBox33.Enabled = RadioButton34.Checked
        Button32.Enabled = RadioButton34.Checked
        TextBox38.Enabled = RadioButton39.Checked
        Button37.Enabled = RadioButton39.Checked
        TextBox43.Enabled = RadioButton44.Checked
        Button42.Enabled = RadioButton44.Checked
        TextBox48.Enabled = RadioButton49.Checked
        Button47.Enabled = RadioButton49.Checked
        TextBox53.Enabled = RadioButton54.Checked
        Button52.Enabled = RadioButton54.Checked
    End Sub

    ''' <summary>
    ''' Each "..." button puts the folder the user picks into the box of its own group.
    ''' </summary>
    Private Sub BrowseWorkplaceFolder(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button32.Click, Button37.Click, Button42.Click, Button47.Click, Button52.Click
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            ' Relies on each browse button sharing a container with its folder box. First throws
            ' if that container holds no TextBox, and if it holds several, the first in its
            ' Controls collection gets the path.
            CType(sender, Button).Parent.Controls.OfType(Of TextBox)().First().Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub
End Class
