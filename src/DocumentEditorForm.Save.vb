Imports System.IO

Partial Public Class DocumentEditorForm
    Inherits System.Windows.Forms.Form

#Region " Agregar cantidades y guardarlas "
    ''' <summary>
    ''' Saves the rich-text note in the editor into one of fifteen categories, chosen by e from 1 to
    ''' 15. It first checks a per-machine file, then validates the text and the key, then looks up
    ''' the record and either inserts it or updates it. Any other value of e matches no Case, so i
    ''' keeps its default of 0 and the failure message at the end is shown. For example, e = 16
    ''' passes every check and writes nothing.
    ''' </summary>
    Private Sub ComputeSignature(ByVal e As Int32)
        Try
            ' cmd gathers the insert or update command piece by piece, and resultado holds the
            ' result of the lookup query.
            Dim cmd As String
            Dim resultado As String
            ' i holds the result of the write call. It starts at 0, and 0 is read as failure after
            ' the Select.
            Dim i As Int32
            ' ok receives the answer from CheckConfigValue; True stops the save.
            Dim ok As Boolean
            ' id is the snippet taken from the editor text, with its quotes doubled so it can go
            ' inside a quoted literal.
            Dim id As String
            ' The Finally block sets the cursor back to default, so the wait cursor is cleared on
            ' every Exit Sub and on every exception as well.
            Cursor = Cursors.WaitCursor

            ' The save can only go ahead when this encrypted file exists in the
            ' AppSettings.SixthDatabase folder. If it is missing, the Else at 42 shows a message
            ' and stops.
            If System.IO.File.Exists(AppSettings.SixthDatabase & ResourceStrings.GetString(-2071578845)) Then
                ' A zero-length file is treated the same as a missing one: the Else at 37 shows
                ' the same message and nothing is saved.
                If FileLen(AppSettings.SixthDatabase & ResourceStrings.GetString(-2071578845)) > 0 Then
                    ' Decrypts the file into a second file in the same folder. The key argument
                    ' comes from ScheduleHelpers.ReadDatabaseVersion(), and the decrypted copy is
                    ' only read here.
                    FileCrypto.DecryptFile(AppSettings.SixthDatabase & ResourceStrings.GetString(-2071578845), AppSettings.SixthDatabase & ResourceStrings.GetString(-2071578831), ScheduleHelpers.ReadDatabaseVersion())

                    ' The decrypted copy is opened read-only. Its contents are read as
                    ' length-prefixed strings by the BinaryReader.
                    Dim f As New System.IO.FileStream(AppSettings.SixthDatabase & ResourceStrings.GetString(-2071578831), IO.FileMode.Open, IO.FileAccess.Read)
                    Dim B As New System.IO.BinaryReader(f)

                    Dim machineId As String
                    ' The first two strings are read and thrown away only to move the reader
                    ' forward. If the file holds fewer than three strings, the read throws and
                    ' control goes to the Catch at the bottom.
                    B.ReadString()
                    B.ReadString()
                    ' The third string is the value compared with the identifier of the current
                    ' machine.
                    machineId = B.ReadString()
                    ' The reader and the stream are closed before the delete below, because the
                    ' file cannot be deleted while this process still has it open.
                    B.Dispose()
                    f.Dispose()
                    ' The decrypted copy is deleted as soon as the value has been read, so only
                    ' the encrypted file stays in the folder.
                    System.IO.File.Delete(AppSettings.SixthDatabase & ResourceStrings.GetString(-2071578831))

                    ' When the stored value differs from MachineIdentity.ReadMachineId(), the
                    ' encrypted file is deleted and End stops the whole application at once. The
                    ' user sees no message and the note is not saved.
                    If machineId <> MachineIdentity.ReadMachineId() Then
                        System.IO.File.Delete(AppSettings.SixthDatabase & ResourceStrings.GetString(-2071578845))
                        End
                    End If
                Else
                    ' This message resource is the same one used for the missing-file case.
                    ' Modified is cleared even though nothing was written.
                    MessageBox.Show(ResourceStrings.GetString(-2071497258), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' With Modified cleared, the form no longer reports this document as having
                    ' unsaved changes.
                    Modified = False
                    Exit Sub
                End If
            Else
                ' A missing file is handled exactly like an empty one: the same message, Modified
                ' cleared, and no save.
                MessageBox.Show(ResourceStrings.GetString(-2071497258), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Modified = False
                Exit Sub
            End If
            ' The label shows the category number that was passed in, for example "3" when e = 3.
            infoLabel.Text = e.ToString()
            ' Empty editor text stops the save before any database work. Unlike the file checks
            ' above, Modified is left as it is, so the changes still count as unsaved.
            If Me.editorBox.Text = String.Empty Then
                MessageBox.Show(ResourceStrings.GetString(-2071497454), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' The editor gets focus back so the user can type at once.
                Me.editorBox.Focus()
                Exit Sub
            End If

            ' The identifier stored with the record is the snippet that GetTitleSnippet takes from
            ' the plain text, not from the RTF.
            id = GetTitleSnippet(Me.editorBox.Text)
            ' Single quotes are doubled so the text can sit inside a quoted literal in the
            ' command. For example, it's becomes it''s.
            id = id.Replace("'", "''")

            ' An empty snippet stops the save. This uses the same message resource as a failed
            ' write at the end of the method.
            If id.Length = 0 Then
                MessageBox.Show(ResourceStrings.GetString(-2071497416), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Cursor = Cursors.Default
                Exit Sub
            End If

            ' statusCaption holds the record key as text: the OLE Automation date of the first
            ' save. An empty caption means this document has never been saved.
            If statusCaption.Text = "" Then
                ' A new document has no key yet, so 0 is passed as the key. A True answer means
                ' the save must not go ahead.
                ok = CheckConfigValue(e, id, 0)
                If ok = True Then
                    MessageBox.Show(ResourceStrings.GetString(-2071497383), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Cursor = Cursors.Default
                    Exit Sub
                Else
                    ' The key is stamped only after the check passes. CStr follows the current
                    ' culture, so a value such as 45000.5 may become "45000,5", which is why the
                    ' comma is swapped later.
                    Me.statusCaption.Text = CStr(Now.ToOADate)
                End If
            Else
                ' A saved document passes its existing key, parsed back with CDbl in the current
                ' culture. This expects the caption to still hold a number written by CStr on this
                ' machine.
                ok = CheckConfigValue(e, id, CDbl(Me.statusCaption.Text))
                If ok = True Then
                    MessageBox.Show(ResourceStrings.GetString(-2071497383), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Cursor = Cursors.Default
                    Exit Sub
                End If
            End If

            ' color is only put into the commands of category 1. The other categories build their
            ' commands without it.
            Dim color As String
            If FirstOptionChecked = True Then
                ' When the option is checked, the value of AppSettings.SeventhDatabase is stored
                ' with the record.
                color = AppSettings.SeventhDatabase
            Else
                ' Nothing joined with & gives an empty string, so the command then gets an empty
                ' value in that place.
                color = Nothing
            End If

            ' Every Case follows the same two steps with its own set of resource strings. First it
            ' runs a lookup by key. An empty result leads to a command that writes the key, the
            ' creation date, the current time, the background color, the id, the width and the
            ' height. Any other result leads to a command that updates the current time, the
            ' color, the id and the size, with the key placed last.
            Select Case e
                Case 1
                    ' The lookup puts the key into a quoted literal with every comma turned into a
                    ' period, so "45000,5" becomes "45000.5" whatever the culture. An empty
                    ' resultado chooses the insert branch.
                    resultado = DataAccess.DataAccess.RunSql(ResourceStrings.GetString(-2071497528) & (statusCaption.Text.Replace(","c, "."c)) & "'", QueryMode.Área_de_Mantenimiento_de_servicios)

                    If resultado = "" Then
                        ' Each date number in the command goes through the same pair of resource
                        ' strings in Replace. The key comes first, then the separator resource
                        ' -2071579168.
                        cmd = ResourceStrings.GetString(-2071537587) & (Replace(Me.statusCaption.Text, ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071579168)
                        ' The creation date is read back from the text of statusLabel. CDate
                        ' parses it in the current culture, and text that cannot be parsed throws
                        ' into the Catch.
                        cmd = cmd & (Replace(CStr(CDate(Me.statusLabel.Text).ToOADate), ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071579168)
                        ' The current time is stored as an OLE Automation date with the same
                        ' substitution applied.
                        cmd = cmd & (Replace(CStr(Now.ToOADate), ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071579168)
                        ' ToArgb gives a signed 32-bit value. Opaque white, for example, is
                        ' written as -1.
                        cmd = cmd & Me.editorBox.BackColor.ToArgb & ResourceStrings.GetString(-2071579377)
                        ' id already has its quotes doubled, so it can go between the quoted
                        ' separators of the resources.
                        cmd = cmd & id & ResourceStrings.GetString(-2071583811)
                        ' The form's current width and height in pixels are stored with the note.
                        cmd = cmd & Me.Width & ResourceStrings.GetString(-2071579168)
                        ' Only category 1 adds the color value here before the closing resource.
                        ' The other categories use -2071577312 instead.
                        cmd = cmd & Me.Height & ResourceStrings.GetString(-2071536715) & color & ResourceStrings.GetString(-2071590386)
                        ' The RTF content is passed as its own argument rather than joined into
                        ' cmd. The value returned goes into i and is checked after the Select.
                        i = DataAccess.DataAccess.RunSql(cmd, QueryMode.Área_de_Mantenimiento_de_servicios, Me.editorBox.Rtf)
                    Else
                        ' The update branch puts the fields in a different order from the insert:
                        ' the time, the color, the id, the size, and then the key inside a closing
                        ' "')".
                        cmd = ResourceStrings.GetString(-2071497478)
                        ' Only the modification time is refreshed. The creation date taken from
                        ' statusLabel is not touched when updating.
                        cmd = cmd & (Replace(CStr(Now.ToOADate), ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071497689)
                        cmd = cmd & Me.editorBox.BackColor.ToArgb & ResourceStrings.GetString(-2071513744)
                        ' Category 1's update also writes color. In the other categories the
                        ' resource -2071583774 takes the place of this color part.
                        cmd = cmd & id & ResourceStrings.GetString(-2071497688) & Me.Width & ResourceStrings.GetString(-2071497672) & Me.Height & ResourceStrings.GetString(-2071497655) & color & ResourceStrings.GetString(-2071548218)
                        ' The key goes last, with the same substitution, and is closed by "')",
                        ' which the resource strings before it depend on.
                        cmd = cmd & (Replace(Me.statusCaption.Text, ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & "')"
                        ' The update sends the current RTF as its own argument, in the same way as
                        ' the insert.
                        i = DataAccess.DataAccess.RunSql(cmd, QueryMode.Área_de_Mantenimiento_de_servicios, Me.editorBox.Rtf)
                    End If

                Case 2
                    ' Category 2 uses its own lookup resource but the same comma-to-period key.
                    ' From here on, the commands leave out color.
                    resultado = DataAccess.DataAccess.RunSql(ResourceStrings.GetString(-2071497613) & (statusCaption.Text.Replace(","c, "."c)) & "'", QueryMode.Área_de_Mantenimiento_de_servicios)

                    If resultado = "" Then
                        ' The insert for category 2 starts from its own resource. The order of the
                        ' fields matches category 1.
                        cmd = ResourceStrings.GetString(-2071551567) & (Replace(Me.statusCaption.Text, ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & (Replace(CStr(CDate(Me.statusLabel.Text).ToOADate), ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & (Replace(CStr(Now.ToOADate), ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & Me.editorBox.BackColor.ToArgb & ResourceStrings.GetString(-2071579377)
                        cmd = cmd & id & ResourceStrings.GetString(-2071583811)
                        cmd = cmd & Me.Width & ResourceStrings.GetString(-2071579168)
                        ' -2071577312 closes the insert right after the height, and categories 2
                        ' to 15 all use it.
                        cmd = cmd & Me.Height & ResourceStrings.GetString(-2071577312)
                        i = DataAccess.DataAccess.RunSql(cmd, QueryMode.Área_de_Mantenimiento_de_servicios, Me.editorBox.Rtf)
                    Else
                        ' The update for category 2 starts from its own resource. All the fields
                        ' that follow are the same as in the other categories.
                        cmd = ResourceStrings.GetString(-2071496795)
                        cmd = cmd & (Replace(CStr(Now.ToOADate), ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071497689)
                        cmd = cmd & Me.editorBox.BackColor.ToArgb & ResourceStrings.GetString(-2071513744)
                        ' -2071583774 takes the place of the color part of category 1 and leads
                        ' straight to the key.
                        cmd = cmd & id & ResourceStrings.GetString(-2071497688) & Me.Width & ResourceStrings.GetString(-2071497672) & Me.Height & ResourceStrings.GetString(-2071583774)
                        cmd = cmd & (Replace(Me.statusCaption.Text, ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & "')"
                        i = DataAccess.DataAccess.RunSql(cmd, QueryMode.Área_de_Mantenimiento_de_servicios, Me.editorBox.Rtf)
                    End If

                Case 3
                    ' Category 3 runs the same lookup-then-insert-or-update flow using its own
                    ' three resource strings.
                    resultado = DataAccess.DataAccess.RunSql(ResourceStrings.GetString(-2071496766) & (statusCaption.Text.Replace(","c, "."c)) & "'", QueryMode.Área_de_Mantenimiento_de_servicios)

                    If resultado = "" Then

                        cmd = ResourceStrings.GetString(-2071551690) & (Replace(Me.statusCaption.Text, ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & (Replace(CStr(CDate(Me.statusLabel.Text).ToOADate), ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & (Replace(CStr(Now.ToOADate), ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & Me.editorBox.BackColor.ToArgb & ResourceStrings.GetString(-2071579377)
                        cmd = cmd & id & ResourceStrings.GetString(-2071583811)
                        cmd = cmd & Me.Width & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & Me.Height & ResourceStrings.GetString(-2071577312)
                        i = DataAccess.DataAccess.RunSql(cmd, QueryMode.Área_de_Mantenimiento_de_servicios, Me.editorBox.Rtf)
                    Else
                        ' The update resource for category 3. The rest of the command is shared
                        ' with the other categories.
                        cmd = ResourceStrings.GetString(-2071496716)
                        cmd = cmd & (Replace(CStr(Now.ToOADate), ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071497689)
                        cmd = cmd & Me.editorBox.BackColor.ToArgb & ResourceStrings.GetString(-2071513744)
                        cmd = cmd & id & ResourceStrings.GetString(-2071497688) & Me.Width & ResourceStrings.GetString(-2071497672) & Me.Height & ResourceStrings.GetString(-2071583774)
                        cmd = cmd & (Replace(Me.statusCaption.Text, ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & "')"
                        i = DataAccess.DataAccess.RunSql(cmd, QueryMode.Área_de_Mantenimiento_de_servicios, Me.editorBox.Rtf)
                    End If

                Case 4
                    ' Category 4 follows the same flow. Only the lookup, insert and update
                    ' resources differ.
                    resultado = DataAccess.DataAccess.RunSql(ResourceStrings.GetString(-2071496943) & (statusCaption.Text.Replace(","c, "."c)) & "'", QueryMode.Área_de_Mantenimiento_de_servicios)

                    If resultado = "" Then

                        cmd = ResourceStrings.GetString(-2071551829) & (Replace(Me.statusCaption.Text, ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & (Replace(CStr(CDate(Me.statusLabel.Text).ToOADate), ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & (Replace(CStr(Now.ToOADate), ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & Me.editorBox.BackColor.ToArgb & ResourceStrings.GetString(-2071579377)
                        cmd = cmd & id & ResourceStrings.GetString(-2071583811)
                        cmd = cmd & Me.Width & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & Me.Height & ResourceStrings.GetString(-2071577312)
                        i = DataAccess.DataAccess.RunSql(cmd, QueryMode.Área_de_Mantenimiento_de_servicios, Me.editorBox.Rtf)
                    Else
                        ' The update resource for category 4. The key at the end still gets the
                        ' same substitution.
                        cmd = ResourceStrings.GetString(-2071496893)
                        cmd = cmd & (Replace(CStr(Now.ToOADate), ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071497689)
                        cmd = cmd & Me.editorBox.BackColor.ToArgb & ResourceStrings.GetString(-2071513744)
                        cmd = cmd & id & ResourceStrings.GetString(-2071497688) & Me.Width & ResourceStrings.GetString(-2071497672) & Me.Height & ResourceStrings.GetString(-2071583774)
                        cmd = cmd & (Replace(Me.statusCaption.Text, ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & "')"
                        i = DataAccess.DataAccess.RunSql(cmd, QueryMode.Área_de_Mantenimiento_de_servicios, Me.editorBox.Rtf)
                    End If

                Case 5
                    ' Category 5 uses the same key format, so a record saved earlier is found by
                    ' the same key text.
                    resultado = DataAccess.DataAccess.RunSql(ResourceStrings.GetString(-2071496864) & (statusCaption.Text.Replace(","c, "."c)) & "'", QueryMode.Área_de_Mantenimiento_de_servicios)

                    If resultado = "" Then

                        cmd = ResourceStrings.GetString(-2071551968) & (Replace(Me.statusCaption.Text, ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & (Replace(CStr(CDate(Me.statusLabel.Text).ToOADate), ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & (Replace(CStr(Now.ToOADate), ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & Me.editorBox.BackColor.ToArgb & ResourceStrings.GetString(-2071579377)
                        cmd = cmd & id & ResourceStrings.GetString(-2071583811)
                        cmd = cmd & Me.Width & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & Me.Height & ResourceStrings.GetString(-2071577312)
                        i = DataAccess.DataAccess.RunSql(cmd, QueryMode.Área_de_Mantenimiento_de_servicios, Me.editorBox.Rtf)
                    Else
                        ' The update resource for category 5.
                        cmd = ResourceStrings.GetString(-2071497070)
                        cmd = cmd & (Replace(CStr(Now.ToOADate), ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071497689)
                        cmd = cmd & Me.editorBox.BackColor.ToArgb & ResourceStrings.GetString(-2071513744)
                        cmd = cmd & id & ResourceStrings.GetString(-2071497688) & Me.Width & ResourceStrings.GetString(-2071497672) & Me.Height & ResourceStrings.GetString(-2071583774)
                        cmd = cmd & (Replace(Me.statusCaption.Text, ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & "')"
                        i = DataAccess.DataAccess.RunSql(cmd, QueryMode.Área_de_Mantenimiento_de_servicios, Me.editorBox.Rtf)
                    End If

                Case 6
                    ' Category 6 uses the same lookup and choice of branch as the categories
                    ' before it.
                    resultado = DataAccess.DataAccess.RunSql(ResourceStrings.GetString(-2071497025) & (statusCaption.Text.Replace(","c, "."c)) & "'", QueryMode.Área_de_Mantenimiento_de_servicios)

                    If resultado = "" Then

                        cmd = ResourceStrings.GetString(-2071551067) & (Replace(Me.statusCaption.Text, ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & (Replace(CStr(CDate(Me.statusLabel.Text).ToOADate), ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & (Replace(CStr(Now.ToOADate), ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & Me.editorBox.BackColor.ToArgb & ResourceStrings.GetString(-2071579377)
                        cmd = cmd & id & ResourceStrings.GetString(-2071583811)
                        cmd = cmd & Me.Width & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & Me.Height & ResourceStrings.GetString(-2071577312)
                        i = DataAccess.DataAccess.RunSql(cmd, QueryMode.Área_de_Mantenimiento_de_servicios, Me.editorBox.Rtf)
                    Else
                        ' The update resource for category 6.
                        cmd = ResourceStrings.GetString(-2071496991)
                        cmd = cmd & (Replace(CStr(Now.ToOADate), ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071497689)
                        cmd = cmd & Me.editorBox.BackColor.ToArgb & ResourceStrings.GetString(-2071513744)
                        cmd = cmd & id & ResourceStrings.GetString(-2071497688) & Me.Width & ResourceStrings.GetString(-2071497672) & Me.Height & ResourceStrings.GetString(-2071583774)
                        cmd = cmd & (Replace(Me.statusCaption.Text, ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & "')"
                        i = DataAccess.DataAccess.RunSql(cmd, QueryMode.Área_de_Mantenimiento_de_servicios, Me.editorBox.Rtf)
                    End If

                Case 7
                    ' Category 7 has the same structure. Keeping the order of fields matters,
                    ' because each resource string closes the part before it.
                    resultado = DataAccess.DataAccess.RunSql(ResourceStrings.GetString(-2071497202) & (statusCaption.Text.Replace(","c, "."c)) & "'", QueryMode.Área_de_Mantenimiento_de_servicios)

                    If resultado = "" Then

                        cmd = ResourceStrings.GetString(-2071551206) & (Replace(Me.statusCaption.Text, ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & (Replace(CStr(CDate(Me.statusLabel.Text).ToOADate), ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & (Replace(CStr(Now.ToOADate), ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & Me.editorBox.BackColor.ToArgb & ResourceStrings.GetString(-2071579377)
                        cmd = cmd & id & ResourceStrings.GetString(-2071583811)
                        cmd = cmd & Me.Width & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & Me.Height & ResourceStrings.GetString(-2071577312)
                        i = DataAccess.DataAccess.RunSql(cmd, QueryMode.Área_de_Mantenimiento_de_servicios, Me.editorBox.Rtf)
                    Else
                        ' The update resource for category 7.
                        cmd = ResourceStrings.GetString(-2071497168)
                        cmd = cmd & (Replace(CStr(Now.ToOADate), ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071497689)
                        cmd = cmd & Me.editorBox.BackColor.ToArgb & ResourceStrings.GetString(-2071513744)
                        cmd = cmd & id & ResourceStrings.GetString(-2071497688) & Me.Width & ResourceStrings.GetString(-2071497672) & Me.Height & ResourceStrings.GetString(-2071583774)
                        cmd = cmd & (Replace(Me.statusCaption.Text, ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & "')"
                        i = DataAccess.DataAccess.RunSql(cmd, QueryMode.Área_de_Mantenimiento_de_servicios, Me.editorBox.Rtf)
                    End If

                Case 8
                    ' Category 8 follows the same pattern with its own resources.
                    resultado = DataAccess.DataAccess.RunSql(ResourceStrings.GetString(-2071497123) & (statusCaption.Text.Replace(","c, "."c)) & "'", QueryMode.Área_de_Mantenimiento_de_servicios)

                    If resultado = "" Then

                        cmd = ResourceStrings.GetString(-2071551329) & (Replace(Me.statusCaption.Text, ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & (Replace(CStr(CDate(Me.statusLabel.Text).ToOADate), ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & (Replace(CStr(Now.ToOADate), ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & Me.editorBox.BackColor.ToArgb & ResourceStrings.GetString(-2071579377)
                        cmd = cmd & id & ResourceStrings.GetString(-2071583811)
                        cmd = cmd & Me.Width & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & Me.Height & ResourceStrings.GetString(-2071577312)
                        i = DataAccess.DataAccess.RunSql(cmd, QueryMode.Área_de_Mantenimiento_de_servicios, Me.editorBox.Rtf)
                    Else
                        ' The update resource for category 8.
                        cmd = ResourceStrings.GetString(-2071500401)
                        cmd = cmd & (Replace(CStr(Now.ToOADate), ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071497689)
                        cmd = cmd & Me.editorBox.BackColor.ToArgb & ResourceStrings.GetString(-2071513744)
                        cmd = cmd & id & ResourceStrings.GetString(-2071497688) & Me.Width & ResourceStrings.GetString(-2071497672) & Me.Height & ResourceStrings.GetString(-2071583774)
                        cmd = cmd & (Replace(Me.statusCaption.Text, ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & "')"
                        i = DataAccess.DataAccess.RunSql(cmd, QueryMode.Área_de_Mantenimiento_de_servicios, Me.editorBox.Rtf)
                    End If

                Case 9
                    ' Category 9 follows the same pattern with its own resources.
                    resultado = DataAccess.DataAccess.RunSql(ResourceStrings.GetString(-2071500372) & (statusCaption.Text.Replace(","c, "."c)) & "'", QueryMode.Área_de_Mantenimiento_de_servicios)

                    If resultado = "" Then

                        cmd = ResourceStrings.GetString(-2071551468) & (Replace(Me.statusCaption.Text, ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & (Replace(CStr(CDate(Me.statusLabel.Text).ToOADate), ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & (Replace(CStr(Now.ToOADate), ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & Me.editorBox.BackColor.ToArgb & ResourceStrings.GetString(-2071579377)
                        cmd = cmd & id & ResourceStrings.GetString(-2071583811)
                        cmd = cmd & Me.Width & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & Me.Height & ResourceStrings.GetString(-2071577312)
                        i = DataAccess.DataAccess.RunSql(cmd, QueryMode.Área_de_Mantenimiento_de_servicios, Me.editorBox.Rtf)
                    Else
                        ' The update resource for category 9.
                        cmd = ResourceStrings.GetString(-2071500322)
                        cmd = cmd & (Replace(CStr(Now.ToOADate), ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071497689)
                        cmd = cmd & Me.editorBox.BackColor.ToArgb & ResourceStrings.GetString(-2071513744)
                        cmd = cmd & id & ResourceStrings.GetString(-2071497688) & Me.Width & ResourceStrings.GetString(-2071497672) & Me.Height & ResourceStrings.GetString(-2071583774)
                        cmd = cmd & (Replace(Me.statusCaption.Text, ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & "')"
                        i = DataAccess.DataAccess.RunSql(cmd, QueryMode.Área_de_Mantenimiento_de_servicios, Me.editorBox.Rtf)
                    End If

                Case 10
                    ' Category 10 follows the same pattern. A new category added here needs all
                    ' three of its own resources, plus the shared separators.
                    resultado = DataAccess.DataAccess.RunSql(ResourceStrings.GetString(-2071500293) & (statusCaption.Text.Replace(","c, "."c)) & "'", QueryMode.Área_de_Mantenimiento_de_servicios)

                    If resultado = "" Then

                        cmd = ResourceStrings.GetString(-2071550584) & (Replace(Me.statusCaption.Text, ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & (Replace(CStr(CDate(Me.statusLabel.Text).ToOADate), ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & (Replace(CStr(Now.ToOADate), ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & Me.editorBox.BackColor.ToArgb & ResourceStrings.GetString(-2071579377)
                        cmd = cmd & id & ResourceStrings.GetString(-2071583811)
                        cmd = cmd & Me.Width & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & Me.Height & ResourceStrings.GetString(-2071577312)
                        i = DataAccess.DataAccess.RunSql(cmd, QueryMode.Área_de_Mantenimiento_de_servicios, Me.editorBox.Rtf)
                    Else
                        ' The update resource for category 10.
                        cmd = ResourceStrings.GetString(-2071500500)
                        cmd = cmd & (Replace(CStr(Now.ToOADate), ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071497689)
                        cmd = cmd & Me.editorBox.BackColor.ToArgb & ResourceStrings.GetString(-2071513744)
                        cmd = cmd & id & ResourceStrings.GetString(-2071497688) & Me.Width & ResourceStrings.GetString(-2071497672) & Me.Height & ResourceStrings.GetString(-2071583774)
                        cmd = cmd & (Replace(Me.statusCaption.Text, ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & "')"
                        i = DataAccess.DataAccess.RunSql(cmd, QueryMode.Área_de_Mantenimiento_de_servicios, Me.editorBox.Rtf)
                    End If

                Case 11
                    ' Category 11 follows the same pattern with its own resources.
                    resultado = DataAccess.DataAccess.RunSql(ResourceStrings.GetString(-2071500472) & (statusCaption.Text.Replace(","c, "."c)) & "'", QueryMode.Área_de_Mantenimiento_de_servicios)

                    If resultado = "" Then

                        cmd = ResourceStrings.GetString(-2071550709) & (Replace(Me.statusCaption.Text, ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & (Replace(CStr(CDate(Me.statusLabel.Text).ToOADate), ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & (Replace(CStr(Now.ToOADate), ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & Me.editorBox.BackColor.ToArgb & ResourceStrings.GetString(-2071579377)
                        cmd = cmd & id & ResourceStrings.GetString(-2071583811)
                        cmd = cmd & Me.Width & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & Me.Height & ResourceStrings.GetString(-2071577312)
                        i = DataAccess.DataAccess.RunSql(cmd, QueryMode.Área_de_Mantenimiento_de_servicios, Me.editorBox.Rtf)
                    Else
                        ' The update resource for category 11.
                        cmd = ResourceStrings.GetString(-2071500423)
                        cmd = cmd & (Replace(CStr(Now.ToOADate), ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071497689)
                        cmd = cmd & Me.editorBox.BackColor.ToArgb & ResourceStrings.GetString(-2071513744)
                        cmd = cmd & id & ResourceStrings.GetString(-2071497688) & Me.Width & ResourceStrings.GetString(-2071497672) & Me.Height & ResourceStrings.GetString(-2071583774)
                        cmd = cmd & (Replace(Me.statusCaption.Text, ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & "')"
                        i = DataAccess.DataAccess.RunSql(cmd, QueryMode.Área_de_Mantenimiento_de_servicios, Me.editorBox.Rtf)
                    End If

                Case 12
                    ' Category 12 follows the same pattern with its own resources.
                    resultado = DataAccess.DataAccess.RunSql(ResourceStrings.GetString(-2071500635) & (statusCaption.Text.Replace(","c, "."c)) & "'", QueryMode.Área_de_Mantenimiento_de_servicios)

                    If resultado = "" Then

                        cmd = ResourceStrings.GetString(-2071550834) & (Replace(Me.statusCaption.Text, ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & (Replace(CStr(CDate(Me.statusLabel.Text).ToOADate), ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & (Replace(CStr(Now.ToOADate), ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & Me.editorBox.BackColor.ToArgb & ResourceStrings.GetString(-2071579377)
                        cmd = cmd & id & ResourceStrings.GetString(-2071583811)
                        cmd = cmd & Me.Width & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & Me.Height & ResourceStrings.GetString(-2071577312)
                        i = DataAccess.DataAccess.RunSql(cmd, QueryMode.Área_de_Mantenimiento_de_servicios, Me.editorBox.Rtf)
                    Else
                        ' The update resource for category 12.
                        cmd = ResourceStrings.GetString(-2071500586)
                        cmd = cmd & (Replace(CStr(Now.ToOADate), ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071497689)
                        cmd = cmd & Me.editorBox.BackColor.ToArgb & ResourceStrings.GetString(-2071513744)
                        cmd = cmd & id & ResourceStrings.GetString(-2071497688) & Me.Width & ResourceStrings.GetString(-2071497672) & Me.Height & ResourceStrings.GetString(-2071583774)
                        cmd = cmd & (Replace(Me.statusCaption.Text, ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & "')"
                        i = DataAccess.DataAccess.RunSql(cmd, QueryMode.Área_de_Mantenimiento_de_servicios, Me.editorBox.Rtf)
                    End If

                Case 13
                    ' Category 13 follows the same pattern with its own resources.
                    resultado = DataAccess.DataAccess.RunSql(ResourceStrings.GetString(-2071500558) & (statusCaption.Text.Replace(","c, "."c)) & "'", QueryMode.Área_de_Mantenimiento_de_servicios)

                    If resultado = "" Then

                        cmd = ResourceStrings.GetString(-2071550975) & (Replace(Me.statusCaption.Text, ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & (Replace(CStr(CDate(Me.statusLabel.Text).ToOADate), ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & (Replace(CStr(Now.ToOADate), ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & Me.editorBox.BackColor.ToArgb & ResourceStrings.GetString(-2071579377)
                        cmd = cmd & id & ResourceStrings.GetString(-2071583811)
                        cmd = cmd & Me.Width & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & Me.Height & ResourceStrings.GetString(-2071577312)
                        i = DataAccess.DataAccess.RunSql(cmd, QueryMode.Área_de_Mantenimiento_de_servicios, Me.editorBox.Rtf)
                    Else
                        ' The update resource for category 13.
                        cmd = ResourceStrings.GetString(-2071500765)
                        cmd = cmd & (Replace(CStr(Now.ToOADate), ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071497689)
                        cmd = cmd & Me.editorBox.BackColor.ToArgb & ResourceStrings.GetString(-2071513744)
                        cmd = cmd & id & ResourceStrings.GetString(-2071497688) & Me.Width & ResourceStrings.GetString(-2071497672) & Me.Height & ResourceStrings.GetString(-2071583774)
                        cmd = cmd & (Replace(Me.statusCaption.Text, ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & "')"
                        i = DataAccess.DataAccess.RunSql(cmd, QueryMode.Área_de_Mantenimiento_de_servicios, Me.editorBox.Rtf)
                    End If

                Case 14
                    ' Category 14 follows the same pattern with its own resources.
                    resultado = DataAccess.DataAccess.RunSql(ResourceStrings.GetString(-2071500721) & (statusCaption.Text.Replace(","c, "."c)) & "'", QueryMode.Área_de_Mantenimiento_de_servicios)

                    If resultado = "" Then

                        cmd = ResourceStrings.GetString(-2071550076) & (Replace(Me.statusCaption.Text, ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & (Replace(CStr(CDate(Me.statusLabel.Text).ToOADate), ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & (Replace(CStr(Now.ToOADate), ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & Me.editorBox.BackColor.ToArgb & ResourceStrings.GetString(-2071579377)
                        cmd = cmd & id & ResourceStrings.GetString(-2071583811)
                        cmd = cmd & Me.Width & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & Me.Height & ResourceStrings.GetString(-2071577312)
                        i = DataAccess.DataAccess.RunSql(cmd, QueryMode.Área_de_Mantenimiento_de_servicios, Me.editorBox.Rtf)
                    Else
                        ' The update resource for category 14.
                        cmd = ResourceStrings.GetString(-2071500688)
                        cmd = cmd & (Replace(CStr(Now.ToOADate), ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071497689)
                        cmd = cmd & Me.editorBox.BackColor.ToArgb & ResourceStrings.GetString(-2071513744)
                        cmd = cmd & id & ResourceStrings.GetString(-2071497688) & Me.Width & ResourceStrings.GetString(-2071497672) & Me.Height & ResourceStrings.GetString(-2071583774)
                        cmd = cmd & (Replace(Me.statusCaption.Text, ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & "')"
                        i = DataAccess.DataAccess.RunSql(cmd, QueryMode.Área_de_Mantenimiento_de_servicios, Me.editorBox.Rtf)
                    End If

                Case 15
                    ' Category 15 is the last value handled. Any e above 15 or below 1 reaches the
                    ' check after the Select with i still 0.
                    resultado = DataAccess.DataAccess.RunSql(ResourceStrings.GetString(-2071499876) & (statusCaption.Text.Replace(","c, "."c)) & "'", QueryMode.Área_de_Mantenimiento_de_servicios)

                    If resultado = "" Then

                        cmd = ResourceStrings.GetString(-2071550201) & (Replace(Me.statusCaption.Text, ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & (Replace(CStr(CDate(Me.statusLabel.Text).ToOADate), ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & (Replace(CStr(Now.ToOADate), ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & Me.editorBox.BackColor.ToArgb & ResourceStrings.GetString(-2071579377)
                        cmd = cmd & id & ResourceStrings.GetString(-2071583811)
                        cmd = cmd & Me.Width & ResourceStrings.GetString(-2071579168)
                        cmd = cmd & Me.Height & ResourceStrings.GetString(-2071577312)
                        i = DataAccess.DataAccess.RunSql(cmd, QueryMode.Área_de_Mantenimiento_de_servicios, Me.editorBox.Rtf)
                    Else
                        ' The update resource for category 15, ending in the same key-and-"')"
                        ' tail as every other category.
                        cmd = ResourceStrings.GetString(-2071499827)
                        cmd = cmd & (Replace(CStr(Now.ToOADate), ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & ResourceStrings.GetString(-2071497689)
                        cmd = cmd & Me.editorBox.BackColor.ToArgb & ResourceStrings.GetString(-2071513744)
                        cmd = cmd & id & ResourceStrings.GetString(-2071497688) & Me.Width & ResourceStrings.GetString(-2071497672) & Me.Height & ResourceStrings.GetString(-2071583774)
                        cmd = cmd & (Replace(Me.statusCaption.Text, ResourceStrings.GetString(-2071585036), ResourceStrings.GetString(-2071585028))) & "')"
                        i = DataAccess.DataAccess.RunSql(cmd, QueryMode.Área_de_Mantenimiento_de_servicios, Me.editorBox.Rtf)
                    End If
            End Select

            ' A result of 0 is treated as a failed write. The message is shown and Modified is
            ' left unchanged, so the changes still count as unsaved.
            If i = 0 Then
                MessageBox.Show(ResourceStrings.GetString(-2071497416), AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                ' Only a successful write clears Modified.
                Modified = False

                ' The notes view is refreshed only when it is open and is showing the same
                ' category that was just saved.
                If AppSettings.IsNotesViewOpen = True Then
                    ' The combo box index is compared directly with e, so index n in that list
                    ' stands for category n.
                    If My.Forms.NotesForm.ComboBox1.SelectedIndex = e Then
                        ' TopMost keeps the editor in front while the notes form reloads, and it
                        ' is turned off again once focus comes back.
                        TopMost = True
                        ' ForceReload is set before the index changes so that the reload triggered
                        ' by the change takes effect.
                        My.Forms.NotesForm.ForceReload = True
                        ' Setting the index to the value it already has does not raise
                        ' SelectedIndexChanged. Going through 0 first, for example 3 to 0 to 3,
                        ' makes the second change raise the event.
                        My.Forms.NotesForm.ComboBox1.SelectedIndex = 0
                        My.Forms.NotesForm.ComboBox1.SelectedIndex = e
                        ' Focus goes back to the editor after the reload so typing can go on
                        ' without clicking.
                        Me.editorBox.Focus()
                        TopMost = False
                    End If
                End If

                ' Shared data is refreshed after every successful save, whether or not the notes
                ' view is open.
                Call AppSettings.RefreshData()

            End If
        Catch ex As Exception
            ' Any exception from decryption, the file reads, date parsing or the database calls
            ' ends up here. Its message is shown after the resource text, and nothing is thrown
            ' again.
            MessageBox.Show(ResourceStrings.GetString(-2071586603) & ex.Message & "", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            ' This runs on every way out, including the early Exit Sub statements, so the wait
            ' cursor set at the start is always cleared.
            Cursor = Cursors.Default
        End Try
    End Sub

#End Region

End Class
