' Provides a Windows Forms window that creates or edits one note in the NOTAS table of a Visual
' FoxPro database over OLE DB. A note holds a date, a start and end time, a repeat period, an
' alert value and body text. RunButton_Click checks the fields and compares a machine identifier
' read from a license file before calling SaveRecord. SaveRecord inserts a new row when
' RecordLabel is empty, or updates the row whose AutoInc equals it, then refreshes the other
' windows and closes the form. Every edit handler sets IsDirty, which FormClosing checks before
' closing, and registry values under OBREREN/NOTAS supply the window size, mode flags and font.
Imports System.IO

Public Class EntryForm
    ''' <summary>
    ''' Set to False by SaveRecord just before it closes the form; nothing in this class sets it to
    ''' True.
    ''' </summary>
    Public IsOpen As Boolean
    ''' <summary>
    ''' Set by every SizeChanged and reset in Shown, so it only stays True for resizes made after
    ''' the window is displayed.
    ''' </summary>
    Public Resizing As Boolean
    Dim nextPrintChar As Integer
    ''' <summary>
    ''' When False, SaveRecord stores AppSettings.SeventhDatabase in the soloalertas column; when
    ''' True it stores an empty string.
    ''' </summary>
    Public FilterEnabled As Boolean
    ''' <summary>
    ''' The initial True is overwritten in Load from the MODOTEXTO setting; in this class it only
    ''' decides which image SpareButton shows.
    ''' </summary>
    Public AutoSave As Boolean = True
    ''' <summary>
    ''' Set by every edit and resize handler and cleared by Shown, SaveRecord and the delete path;
    ''' FormClosing asks for confirmation only while it is True.
    ''' </summary>
    Public IsDirty As Boolean

    ''' <summary>
    ''' Opens its own connection and builds one INSERT or UPDATE whose numeric values are
    ''' concatenated into the SQL text, while the alert value and body text are bound as parameters.
    ''' On exactly one affected row it refreshes the open views and reminders, closes the form and
    ''' updates the counter labels. Otherwise it shows a message and returns with the form still
    ''' open and IsDirty unchanged.
    ''' </summary>
    Public Sub SaveRecord()
        Dim strExtensio As String
        Dim command As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim ObjConnection As OleDb.OleDbConnection
        Dim intRecords As Integer
        Dim paramBinary As OleDb.OleDbParameter
        Dim paramAlerta As OleDb.OleDbParameter
        Dim ImportFecha As Date
        Dim altura As Integer
        Dim anchura As Integer
        Dim pdiffNotas As Integer

        ' OLE DB binds parameters by position, not by name, so paramAlerta must be added before
        ' paramBinary to match the order of the soloalertas and TEXTO question marks in both
        ' statements.
        paramBinary = New OleDb.OleDbParameter("anypbuser", OleDb.OleDbType.LongVarWChar)
        paramAlerta = New OleDb.OleDbParameter("soloalertas", OleDb.OleDbType.VarWChar)

        Try
            Me.Cursor = Cursors.WaitCursor
            ' The folder and the file name are joined with no separator added here, so the folder
            ' value has to carry its own trailing separator.
            strExtensio = "Provider=VFPOLEDB;Data Source=" & AppSettings.ThirdDatabase & AuthorizationForm.gs_BD_Lugar3 & ";Collating Sequence=MACHINE"
            ObjConnection = New OleDb.OleDbConnection(strExtensio)
            ObjConnection.Open()
            command.Connection = ObjConnection
            CalendarForm2.PrepareRefresh()
            ' The date text and each picker's time text are joined and parsed by CDate in the
            ' current culture. ToOADate then gives days since 30 December 1899, with the time as a
            ' fraction of a day, so 12:00 adds 0.5.
            ImportFecha = CDate(DateField.Text & " " & StartTimePicker.Text)
            Dim horaIni As Double = ImportFecha.ToOADate
            ImportFecha = CDate(DateField.Text & " " & EndTimePicker.Text)
            Dim horafin As Double = ImportFecha.ToOADate
            anchura = Me.Width
            altura = Me.Height
            ' Maps the period list index to a day count, for example index 4 to 60. An index
            ' outside 0 to 7, such as -1 with nothing selected, leaves pdiffNotas at its default
            ' of 0.
            Select Case PeriodCombo.SelectedIndex
                Case 0
                    pdiffNotas = 0
                Case 1
                    pdiffNotas = 1
                Case 2
                    pdiffNotas = 7
                Case 3
                    pdiffNotas = 30
                Case 4
                    pdiffNotas = 60
                Case 5
                    pdiffNotas = 90
                Case 6
                    pdiffNotas = 180
                Case 7
                    pdiffNotas = 360
            End Select
            Dim vsoloAlerta As String
            ' The If operator on the next line turns Nothing into an empty string, so the
            ' parameter is always given a string and never a null.
            If Not FilterEnabled Then
                vsoloAlerta = AppSettings.SeventhDatabase
            Else
                vsoloAlerta = Nothing
            End If
            paramAlerta.Value = If(vsoloAlerta, String.Empty)
            If RecordLabel.Text = String.Empty Then
                ' CStr formats the doubles in the current culture, so a decimal comma would break
                ' the SQL literal; Replace turns "45000,5" into "45000.5". Width, height and the
                ' day count are integers and need no replacement.
                command.CommandText = "INSERT INTO NOTAS (inicio, fin, lapdiff, soloalertas, anchura, altura, TEXTO) VALUES (" & _
                                       Replace(CStr(horaIni), ",", ".") & ", " & _
                                       Replace(CStr(horafin), ",", ".") & "," & CStr(pdiffNotas) & ", ?, " & _
                                       CStr(anchura) & ", " & CStr(altura) & ", ?)"
                command.Parameters.Add(paramAlerta)
                paramBinary.Value = BodyText.Text
                command.Parameters.Add(paramBinary)
                intRecords = command.ExecuteNonQuery
                ' Exactly one affected row counts as success; the command is disposed again after
                ' the branch, which is harmless.
                If intRecords = 1 Then
                    command.Dispose()
                Else
                    ' The failure path restores the cursor itself and exits, and the Finally block
                    ' restores it again.
                    MessageBox.Show("No se ha podido grabar las notas en su base de datos?" & vbNewLine &
                                    "Lo sentimos, pero no se actualizo ningun registro", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    If ObjConnection.State <> ConnectionState.Closed Then
                        ObjConnection.Close()
                    End If
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            Else
                ' CLng throws for a non-numeric RecordLabel, and the Catch block below reports
                ' that as an internal error before anything is written.
                command.CommandText = "UPDATE NOTAS SET inicio = " &
                                       Replace(CStr(horaIni), ",", ".") &
                                       ", fin = " &
                                       Replace(CStr(horafin), ",", ".") &
                                       ", lapdiff = " & CStr(pdiffNotas) &
                                       ", soloalertas = ?, anchura = " & CStr(anchura) &
                                       ", altura = " & CStr(altura) &
                                       ", TEXTO = ? Where AutoInc = " & CStr(CLng(RecordLabel.Text))
                command.Parameters.Add(paramAlerta)
                paramBinary.Value = BodyText.Text
                command.Parameters.Add(paramBinary)
                intRecords = command.ExecuteNonQuery
                ' On success the connection is closed here and again after the branch; closing an
                ' already closed OleDbConnection does nothing.
                If intRecords = 1 Then
                    If ObjConnection.State <> ConnectionState.Closed Then
                        ObjConnection.Close()
                    End If
                Else
                    Me.Cursor = Cursors.Default
                    MessageBox.Show("No se ha podido grabar las notas en su base de datos?" & vbNewLine &
                                    "Lo sentimos, pero no se actualizo ningun registro", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    If ObjConnection.State <> ConnectionState.Closed Then
                        ObjConnection.Close()
                    End If
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            End If
            command.Dispose()
            ObjConnection.Close()
            ' Cleared before Me.Close below so that FormClosing does not ask the user to confirm
            ' after a successful save.
            IsDirty = False
            If AppSettings.IsRemindersViewOpen Then
                ' Only ViewMode values 0 to 3 refresh a view; any other value refreshes nothing.
                If CalendarForm2.ViewMode = 0 Then
                    CalendarForm2.ReloadGrid()
                ElseIf CalendarForm2.ViewMode = enumVista.enuVDia Then
                    CalendarForm2.LoadDayView()
                ElseIf CalendarForm2.ViewMode = enumVista.enuVMes Then
                    CalendarForm2.LoadCalendarRange(60)
                ElseIf CalendarForm2.ViewMode = enumVista.enuVSemana Then
                    CalendarForm2.LoadCalendarRange(25)
                End If
            End If
            ' The reminder schedule is rebuilt only after the row is written and the connection
            ' closed, so it reads the saved values.
            EntryOperations.CheckAccessDate()
            ScheduleDatabase.ScheduleReminders()
            IsOpen = False
            ' Close does not end this method, so the counter update below still runs after the
            ' form is closed.
            Me.Close()
            ' When logged in with the reminders view closed, the count of entries on the date of
            ' LastRunTime is shown. A count of 0 brings the red label to the front and any other
            ' count brings the green one.
            If AppSettings.IsLoggedIn And Not AppSettings.IsRemindersViewOpen Then
                Dim itemCol As Integer
                itemCol = EntryOperations.CountEntriesOnDate(AppSettings.LastRunTime.Date)
                Visualizados_Eventos.lblContAvisos.Text = itemCol.ToString
                If itemCol = 0 Then
                    Visualizados_Eventos.lblAvisosRojo.BringToFront()
                Else
                    Visualizados_Eventos.lblAvisosVerde.BringToFront()
                End If
            End If
            Exit Sub
        Catch excepcion As Exception
            MessageBox.Show("Lo sentimos, pero se produjo el error interno: " _
            & excepcion.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            If ObjConnection IsNot Nothing Then ObjConnection.Dispose()
        Finally
            ' Runs on every exit path, including the early Exit Sub returns and the exception
            ' path.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Each picker starts at the current date and time when the control loads.
    ''' </summary>
    Private Sub DateField_Load(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles DateField.Load
        DateField.Date = Now()
    End Sub
    Private Sub StartTimePicker_Load(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles StartTimePicker.Load
        StartTimePicker.Date = Now()
    End Sub

    ''' <summary>
    ''' Answering No cancels the close; answering Yes, or closing while IsDirty is False, lets the
    ''' form close.
    ''' </summary>
    Private Sub EntryForm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If IsDirty Then
            If MessageBox.Show("Esta segur que desea cerrar la ventana?", AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Setting the period index and the size here raises change events that set IsDirty; Shown
    ''' clears it afterwards, so a freshly opened note does not count as edited.
    ''' </summary>
    Private Sub EntryForm_Load(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            PeriodCombo.SelectedIndex = 0
            ' A missing CX or CY returns the designed size, a missing MODOTEXTO or MODSEGUIMENT the
            ' "0" that the notes options window shows for it. A stored 465 or 297 leaves the
            ' designed size.
            If CInt(GetSetting("OBREREN", "NOTAS", "CX", "465")) <> 465 Then
                Me.Width = CInt(GetSetting("OBREREN", "NOTAS", "CX", "Nada"))
            End If
            If CInt(GetSetting("OBREREN", "NOTAS", "CY", "297")) <> 297 Then
                Me.Height = CInt(GetSetting("OBREREN", "NOTAS", "CY", "Nada"))
            End If
            ' Only a stored 1 turns AutoSave on and selects image 1; any other number turns it off
            ' and selects image 0.
            If CInt(GetSetting("OBREREN", "NOTAS", "MODOTEXTO", "0")) = 1 Then
                AutoSave = True
                SpareButton.Image = IconImages.Images(1)
            Else
                AutoSave = False
                SpareButton.Image = IconImages.Images(0)
            End If
            ' Any nonzero value turns FilterEnabled off with image 2, and zero turns it on with
            ' image 3, the same pairs ToggleButton_Click uses.
            If CInt(GetSetting("OBREREN", "NOTAS", "MODSEGUIMENT", "0")) <> 0 Then
                FilterEnabled = False
                ToggleButton.Image = IconImages.Images(2)
            Else
                FilterEnabled = True
                ToggleButton.Image = IconImages.Images(3)
            End If
            ' The size is parsed by CSng in the current culture. An exception anywhere in this
            ' block stops the remaining settings from being applied, with no message, while those
            ' already applied stay.
            BodyText.Font = New Font(GetSetting("OBREREN", "NOTAS", "NAMELLETRA", "Microsoft Sans Serif"), _
                                     CSng(GetSetting("OBREREN", "NOTAS", "MIDALETRA", "9.75")))

        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Shown runs after Load and the first layout, so it discards the dirty and resizing flags
    ''' raised while the window was being built.
    ''' </summary>
    Private Sub EntryForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles MyBase.Shown
        Resizing = False
        IsDirty = False
    End Sub

    Private Sub EntryForm_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles MyBase.SizeChanged
        Resizing = True
        IsDirty = True
    End Sub

    ''' <summary>
    ''' Flips FilterEnabled and keeps the image in step with it: True shows image 3 and False shows
    ''' image 2.
    ''' </summary>
    Private Sub ToggleButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ToggleButton.Click
        If Not FilterEnabled Then
            FilterEnabled = True
            ToggleButton.Image = IconImages.Images(3)
        Else
            FilterEnabled = False
            ToggleButton.Image = IconImages.Images(2)
        End If
        IsDirty = True
    End Sub

    ''' <summary>
    ''' Also reached from the Ctrl+Enter handlers, so the Enabled check stops a keyboard save while
    ''' the button is disabled. The checks run in a fixed order: date, start time, end time, then
    ''' text, and the first failure focuses that field and returns.
    ''' </summary>
    Private Sub RunButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles RunButton.Click
        Try
            If Not RunButton.Enabled Then
                Exit Sub
            End If
            If DateField.Date = Date.MinValue Then
                MessageBox.Show("Debe indicar la fecha de la nota", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                DateField.Focus()
                Exit Sub
            End If
            If StartTimePicker.Date = Date.MinValue Then
                MessageBox.Show("Debe indicar la hora de inicio", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                StartTimePicker.Focus()
                Exit Sub
            End If
            ' An empty end time, or one earlier than the start, is set to the start time. For
            ' example, a start of 10:00 and an end of 09:00 become 10:00 to 10:00.
            If EndTimePicker.Date = Date.MinValue Then
                EndTimePicker.Date = StartTimePicker.Date
            ElseIf EndTimePicker.Date < StartTimePicker.Date Then
                EndTimePicker.Date = StartTimePicker.Date
            End If
            If BodyText.Text = String.Empty Then
                MessageBox.Show("Debe escribir el texto de la nota", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                BodyText.Focus()
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            ' A missing or zero-length license file shows the same message and does not save.
            If File.Exists(AppSettings.SixthDatabase & "\Licencia.dat") Then
                If FileLen(AppSettings.SixthDatabase & "\Licencia.dat") > 0 Then
                    ' The license file is decrypted to a temporary file using the value from
                    ' ScheduleHelpers.ReadDatabaseVersion as the key.
                    FileCrypto.DecryptFile(AppSettings.SixthDatabase & "\Licencia.dat", AppSettings.SixthDatabase & "\Licencia.tmp", ScheduleHelpers.ReadDatabaseVersion())
                    Dim machineId As String
                    Dim licenseReader As BinaryReader
                    Dim licenseStream As FileStream = New FileStream(AppSettings.SixthDatabase & "\Licencia.tmp", FileMode.Open, FileAccess.Read)
                    licenseReader = New BinaryReader(licenseStream)
                    ' The first two strings are read only to move past them; only the third is
                    ' compared with the machine identifier.
                    licenseReader.ReadString()
                    licenseReader.ReadString()
                    machineId = licenseReader.ReadString()
                    licenseReader.Dispose()
                    licenseStream.Dispose()
                    ' The temporary decrypted copy is deleted as soon as the identifier has been
                    ' read.
                    File.Delete(AppSettings.SixthDatabase & "\Licencia.tmp")
                    If machineId = MachineIdentity.ReadMachineId() Then
                        SaveRecord()
                    Else
                        ' On a mismatch, the license file is deleted and the End statement
                        ' terminates the whole application at once.
                        File.Delete(AppSettings.SixthDatabase & "\Licencia.dat")
                        End
                    End If
                Else
                    MessageBox.Show("No se ha encontrado una licencia valida", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Else
                MessageBox.Show("No se ha encontrado una licencia valida", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch excepcion As Exception
            MessageBox.Show("Lo sentimos, pero se produjo el error interno: " _
            & excepcion.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The stored width and height are read back on the next load, where values equal to the
    ''' designed 465 by 297 are treated as not stored.
    ''' </summary>
    Private Sub SaveSizeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles SaveSizeButton.Click
        If MessageBox.Show("Desea guardar el tamaño actual de la ventana?", AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            SaveSetting("OBREREN", "NOTAS", "CX", CStr(Me.Width))
            SaveSetting("OBREREN", "NOTAS", "CY", CStr(Me.Height))
        End If
    End Sub

    Private Sub DateField_DateChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles DateField.DateChanged
        IsDirty = True
    End Sub

    ''' <summary>
    ''' Ctrl+Enter asks for confirmation and then saves through RunButton_Click, while a plain Enter
    ''' sends Tab to move focus to the next control.
    ''' </summary>
    Private Sub DateField_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles DateField.KeyDown
        If e.KeyCode = Keys.Enter AndAlso e.Control Then
            If MessageBox.Show("Desea guardar los cambios?", AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
            = Windows.Forms.DialogResult.Yes Then
                RunButton_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub DateField_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles DateField.TextChanged
        IsDirty = True
    End Sub

    ''' <summary>
    ''' Despite its name, this handles PeriodCombo.KeyDown; it reacts only to Ctrl+Enter and passes
    ''' a plain Enter through.
    ''' </summary>
    Private Sub BodyText_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PeriodCombo.KeyDown
        If e.KeyCode = Keys.Enter AndAlso e.Control Then
            If MessageBox.Show("Desea guardar los cambios?", AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                RunButton_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub Entry_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles StartTimePicker.TextChanged, EndTimePicker.TextChanged
        IsDirty = True
    End Sub

    Private Sub PeriodCombo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles PeriodCombo.SelectedIndexChanged
        IsDirty = True
    End Sub

    ''' <summary>
    ''' A note with no record number just closes, and FormClosing may still prompt if it was edited.
    ''' Otherwise IsDirty is cleared before the delete, and the form closes only when
    ''' EntryOperations.ProcessLogin returns 1. On any other result IsDirty stays False after the
    ''' message.
    ''' </summary>
    Private Sub DeleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles DeleteButton.Click
        If RecordLabel.Text = String.Empty Then
            Me.Close()
        Else
            If MessageBox.Show("Vas a borrar esta nota conforme ya la trataste?", AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                IsDirty = False
                If EntryOperations.ProcessLogin(CLng(RecordLabel.Text)) = 1 Then
                    Me.Close()
                Else
                    MessageBox.Show("No se pudo borrar este registro", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        End If
    End Sub

    Private Sub PrintSetupButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles PrintSetupButton.Click
        ' Reset clears the printer choices from the previous job, so each print starts from the
        ' default settings.
        PrintSetupDialog.Reset()
        If PrintSetupDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            DocumentToPrint.PrinterSettings = PrintSetupDialog.PrinterSettings
            DocumentToPrint.Print()
        End If
    End Sub

    ''' <summary>
    ''' nextPrintChar is the character position where the next page starts, so it must be zero before each
    ''' print job.
    ''' </summary>
    Private Sub DocumentToPrint_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) _
    Handles DocumentToPrint.BeginPrint
        nextPrintChar = 0
    End Sub

    ''' <summary>
    ''' Each page rebuilds the text and prints from nextPrintChar; the position returned by PrintRichText
    ''' carries over to the next page until it reaches TextLength.
    ''' </summary>
    Private Sub DocumentToPrint_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) _
    Handles DocumentToPrint.PrintPage
        ' Only the plain Text of BodyText is copied into a new box on each page, so the page is
        ' printed without the editor's character formatting.
        Dim rtb As New PrintingRichTextBox
        rtb.Text = BodyText.Text
        nextPrintChar = rtb.PrintRichText(nextPrintChar, rtb.TextLength, e)
        ' For example, with 5000 characters, if the first page returns 2300, then HasMorePages is
        ' True and the next page starts at 2300; printing stops once the returned position reaches
        ' 5000.
        If nextPrintChar < rtb.TextLength Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If
        rtb.Dispose()
    End Sub

    Private Sub BodyText_KeyDown1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles BodyText.KeyDown
        ' Only Ctrl+Enter is intercepted; a plain Enter is left to the text box.
        If e.KeyCode = Keys.Enter AndAlso e.Control Then
            If MessageBox.Show("Desea guardar los cambios?", AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                RunButton_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub BodyText_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles BodyText.TextChanged
        IsDirty = True
    End Sub

    ''' <summary>
    ''' Clicking either the panel or its label hides the overlay; nothing in this class makes it
    ''' visible again.
    ''' </summary>
    Private Sub OverlayPanel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles OverlayPanel.Click
        OverlayPanel.Visible = False
    End Sub

    Private Sub OverlayLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles OverlayLabel.Click
        OverlayPanel.Visible = False
    End Sub

    Private Sub SettingsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles SettingsButton.Click
        ' After the settings dialog returns OK, the mode flags and font are reapplied from the
        ' values it saved. CBool treats any nonzero numeric text as True, with the same
        ' flag-to-image pairs as Load.
        If bg_NotasList.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If CBool(GetSetting("OBREREN", "NOTAS", "MODOTEXTO", "Nada")) Then
                AutoSave = True
                SpareButton.Image = IconImages.Images(1)
            Else
                AutoSave = False
                SpareButton.Image = IconImages.Images(0)
            End If
            If CBool(GetSetting("OBREREN", "NOTAS", "MODSEGUIMENT", "Nada")) Then
                FilterEnabled = False
                ToggleButton.Image = IconImages.Images(2)
            Else
                FilterEnabled = True
                ToggleButton.Image = IconImages.Images(3)
            End If
            BodyText.Font = New Font(GetSetting("OBREREN", "NOTAS", "NAMELLETRA", "Microsoft Sans Serif"), _
                                     CSng(GetSetting("OBREREN", "NOTAS", "MIDALETRA", "9.75")))
        End If
    End Sub

    Private Sub SpareButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles SpareButton.Click

    End Sub

    Private Sub HelpButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles HelpButton.Click
        ' Opens topic 1 of Home.chm, with this form as the parent window.
        Help.ShowHelp(Me, "Home.chm", HelpNavigator.TopicId, "1")
    End Sub

    ''' <summary>
    ''' Same keyboard handling as the date field: Ctrl+Enter saves after confirmation and a plain
    ''' Enter moves to the next control.
    ''' </summary>
    Private Sub EndTimePicker_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles EndTimePicker.KeyDown
        If e.KeyCode = Keys.Enter AndAlso e.Control Then
            If MessageBox.Show("Desea guardar los cambios?", AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                RunButton_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub EndTimePicker_DateChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles EndTimePicker.DateChanged
        IsDirty = True
    End Sub

    ''' <summary>
    ''' Same keyboard handling as the date field: Ctrl+Enter saves after confirmation and a plain
    ''' Enter moves to the next control.
    ''' </summary>
    Private Sub StartTimePicker_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles StartTimePicker.KeyDown
        If e.KeyCode = Keys.Enter AndAlso e.Control Then
            If MessageBox.Show("Desea guardar los cambios?", AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                RunButton_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub StartTimePicker_DateChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles StartTimePicker.DateChanged
        IsDirty = True
    End Sub

End Class
