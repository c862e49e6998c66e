' Saves the external-database options. It first removes the five local files that hold previously
' chosen paths. When the main option is on, it checks each enabled path by opening its Jet
' database and comparing MAX(NumSerie) from Empresa with gs_CtrPos. A matching path is written to
' its local file and copied into its AppSettings database property, its flag is set, and the
' related form, if open, is reloaded and its timer started. A path that fails the check or throws
' falls back to AppSettings.SixthDatabase, with its flag cleared and its timer stopped; with the
' main option off, all five fall back this way without any database access.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1List
Imports C1.Win.C1Input
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Partial Public NotInheritable Class OptionsForm2
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' The five blocks are independent. A failure in one shows its own message and reverts only
	''' that setting, and the next block still runs. A sub-option that is not checked keeps whatever
	''' path and flag AppSettings already held, yet its local file is still deleted at the top.
	''' </summary>
	Public Sub SaveSettings()
		
		' The reader and connection are shared by all the blocks, so in a later block they may
		' still refer to closed objects from an earlier one. The Catch handlers therefore test
		' IsClosed and State before closing anything.
		Dim oDR As OleDbDataReader
		
		Dim oConn As OleDbConnection
		
		' One command object serves all five checks; each block resets only its Connection and
		' CommandText.
		Dim cmd As OleDbCommand = New OleDbCommand


        ' Despite its name, this ends up holding the serial number read from the database, and
        ' that value is what gets compared with gs_CtrPos.
        Dim SQLQuery As String
		Dim writer As System.IO.BinaryWriter
		Dim myFile As System.IO.FileStream
		
		Dim ConnectionString As String
		
		' Keeps EventsForm's combo selection while the selection is briefly reset to 0.
		Dim iIndex As Integer
		
        'delete local files if they exist
        
        Try
            ' All five path files are removed before any check runs. A path file therefore exists
            ' after this call only for a path that passed its check during this call.
            If System.IO.File.Exists(AppSettings.SixthDatabase & DOCPATH) Then
                System.IO.File.Delete(AppSettings.SixthDatabase & DOCPATH)
            End If
            If System.IO.File.Exists(AppSettings.SixthDatabase & GSREPPATH) Then
                System.IO.File.Delete(AppSettings.SixthDatabase & GSREPPATH)
            End If
            If System.IO.File.Exists(AppSettings.SixthDatabase & TEMPLATEPATH) Then
                System.IO.File.Delete(AppSettings.SixthDatabase & TEMPLATEPATH)
            End If
            If System.IO.File.Exists(AppSettings.SixthDatabase & BACKUPPATH) Then
                System.IO.File.Delete(AppSettings.SixthDatabase & BACKUPPATH)
            End If
            If System.IO.File.Exists(AppSettings.SixthDatabase & NOMBREDATOS) Then
                System.IO.File.Delete(AppSettings.SixthDatabase & NOMBREDATOS)
            End If
        Catch ex As Exception
            ' A failed delete only shows its message; the checks below still run, and the file
            ' that could not be deleted stays where it is.
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

        ' RadioButton56 is the master switch. When it is off, the final Else branch reverts all
        ' five settings without opening any database.
        If RadioButton56.Checked = True Then
            ' Each block reassigns this before it is compared.
            SQLQuery = String.Empty
            If RadioButton54.Checked Then
                Try
                    ' The variable briefly holds the query text. It is replaced by the NumSerie
                    ' value once a row is read.
                    SQLQuery = "SELECT MAX(NumSerie) AS NumSerie FROM Empresa"
                    ' The folder is typed without the file name. For example, X:\Datos opens
                    ' X:\Datos\DBGeneral\obreren.mdb.
                    ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & TextBox53.Text & "\DBGeneral\obreren.mdb;Persist Security Info=False"
                    oConn = New OleDbConnection(ConnectionString)
                    ' Opening throws when the folder has no DBGeneral\obreren.mdb, which sends
                    ' control to the Catch and reverts SecondDatabase to SixthDatabase.
                    oConn.Open()
                    cmd.Connection = oConn
                    cmd.CommandText = "SELECT MAX(NumSerie) AS NumSerie FROM Empresa"
                    oDR = cmd.ExecuteReader()
                    ' MAX without GROUP BY returns exactly one row, so HasRows is true whenever
                    ' the query ran.
                    If oDR.HasRows = True Then
                        'get the serial number form the company's table
                        oDR.Read()
                        ' With Option Strict Off, the field value is converted to String
                        ' late-bound so that it can be compared as text below.
                        SQLQuery = oDR.Item("NumSerie")
                    End If
                    ' The reader and connection are released before the path file is written and
                    ' before any form reloads.
                    If oDR.IsClosed = False Then
                        oDR.Close()
                    End If
                    cmd.Dispose()
                    If oConn.State = ConnectionState.Open Then
                        oConn.Close()
                    End If
                    ' The path is accepted only when the database's highest serial equals
                    ' gs_CtrPos as a string.
                    If SQLQuery = gs_CtrPos Then
                        ' OpenOrCreate does not truncate, so this file starts empty only because
                        ' it was deleted at the top of the method; the other four blocks use
                        ' Create.
                        myFile = New IO.FileStream(AppSettings.SixthDatabase & DOCPATH, IO.FileMode.OpenOrCreate, IO.FileAccess.Write)
                        writer = New IO.BinaryWriter(myFile)
                        ' BinaryWriter.Write(String) stores a length prefix followed by UTF-8
                        ' bytes, so the file has to be read back with BinaryReader.ReadString.
                        ' This is the only block that trims the text, and SecondDatabase below
                        ' still receives the untrimmed text.
                        writer.Write(TextBox53.Text.Trim)
                        writer.Close()
                        myFile.Close()
                        AppSettings.SecondDatabase = TextBox53.Text
                        AppSettings.IsSearchActive = True
                        ' The refresh timer is touched only when IsAppointmentsViewOpen is set.
                        If AppSettings.IsAppointmentsViewOpen Then
                            ' ViewMode decides how the schedule reloads: 0 rebuilds the grid, 1
                            ' calls LoadAppointments with no argument, and 2 and 3 pass 60 and 25.
                            ' For any other value nothing reloads, but GetTimer2 is still enabled.
                            Select Case My.Forms.DocumentsForm.ViewMode
                                Case 0 '--- Cada arranque
                                    My.Forms.DocumentsForm.LoadScheduleGrid()
                                Case 1 '--- Diariamente
                                    My.Forms.DocumentsForm.LoadAppointments()
                                Case 2 '--- Cada 60 min.
                                    My.Forms.DocumentsForm.LoadAppointments(60)
                                Case 3 '--- Cada 25 min.
                                    My.Forms.DocumentsForm.LoadAppointments(25)
                            End Select
                            My.Forms.DocumentsForm.GetTimer2.Enabled = True
                        End If
                    Else
                        ' With a mismatched serial, no path file is written, so the file deleted
                        ' earlier stays absent, and the setting falls back to SixthDatabase.
                        MessageBox.Show("La ruta indicada no contiene la Base de Datos General correcta", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        AppSettings.SecondDatabase = AppSettings.SixthDatabase
                        AppSettings.IsSearchActive = False
                        If AppSettings.IsAppointmentsViewOpen Then
                            My.Forms.DocumentsForm.GetTimer2.Enabled = False
                        End If
                    End If
                Catch ex As Exception
                    ' oDR is still Nothing here when Open failed in this first block, which is why
                    ' both objects are checked for Nothing first.
                    If oDR IsNot Nothing AndAlso oDR.IsClosed = False Then
                        oDR.Close()
                    End If
                    If oConn IsNot Nothing AndAlso oConn.State = ConnectionState.Open Then
                        oConn.Close()
                    End If
                    MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    AppSettings.SecondDatabase = AppSettings.SixthDatabase
                    AppSettings.IsSearchActive = False
                    If AppSettings.IsAppointmentsViewOpen Then
                        My.Forms.DocumentsForm.GetTimer2.Enabled = False
                    End If
                End Try
            End If
            ' Same check against the DBGSReparaciones subfolder of TextBox48's folder. On success,
            ' ThirdDatabase and IsExporting are set, and GSRepForm is refreshed if
            ' IsRemindersViewOpen is set.
            If RadioButton49.Checked Then
                Try
                    SQLQuery = "SELECT MAX(NumSerie) AS NumSerie FROM Empresa"
                    ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & TextBox48.Text & "\DBGSReparaciones\obreren.mdb;Persist Security Info=False"
                    oConn = New OleDbConnection(ConnectionString)
                    oConn.Open()
                    cmd.Connection = oConn
                    cmd.CommandText = "SELECT MAX(NumSerie) AS NumSerie FROM Empresa"
                    oDR = cmd.ExecuteReader()
                    If oDR.HasRows = True Then
                        'get the serial number form the company's table
                        oDR.Read()
                        SQLQuery = oDR.Item("NumSerie")
                    End If
                    If oDR.IsClosed = False Then
                        oDR.Close()
                    End If
                    cmd.Dispose()
                    If oConn.State = ConnectionState.Open Then
                        oConn.Close()
                    End If
                    If SQLQuery = gs_CtrPos Then
                        ' Create truncates any existing file. Here the text is written without
                        ' Trim, so leading and trailing spaces are saved as typed.
                        myFile = New IO.FileStream(AppSettings.SixthDatabase & GSREPPATH, IO.FileMode.Create, IO.FileAccess.Write)
                        writer = New IO.BinaryWriter(myFile)
                        writer.Write(TextBox48.Text)
                        writer.Close()
                        myFile.Close()
                        AppSettings.ThirdDatabase = TextBox48.Text
                        AppSettings.IsExporting = True
                        If AppSettings.IsRemindersViewOpen Then
                            ' Only 0, 2 and 3 are handled here. With ViewMode 1, for example, the
                            ' grid is not reloaded and only Timer2 is enabled.
                            Select Case My.Forms.GSRepForm.ViewMode
                                Case 0 '--- Cada arranque
                                    My.Forms.GSRepForm.ReloadGrid()
                                Case 2 '--- Cada 60 min.
                                    My.Forms.GSRepForm.LoadCalendarRange(60)
                                Case 3 '--- Cada 25 min.
                                    My.Forms.GSRepForm.LoadCalendarRange(25)
                            End Select
                            My.Forms.GSRepForm.Timer2.Enabled = True
                        End If
                    Else
                        ' This message and the fallback below are the same outcome that the Catch
                        ' produces when the database cannot be opened at all.
                        MessageBox.Show("La ruta indicada no contiene la Base de Datos del programa de GS Reparaciones correcta", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        AppSettings.ThirdDatabase = AppSettings.SixthDatabase
                        AppSettings.IsExporting = False
                        If AppSettings.IsRemindersViewOpen Then
                            My.Forms.GSRepForm.Timer2.Enabled = False
                        End If
                    End If
                Catch ex As Exception
                    If oDR IsNot Nothing AndAlso oDR.IsClosed = False Then
                        oDR.Close()
                    End If
                    If oConn IsNot Nothing AndAlso oConn.State = ConnectionState.Open Then
                        oConn.Close()
                    End If
                    MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    AppSettings.ThirdDatabase = AppSettings.SixthDatabase
                    AppSettings.IsExporting = False
                    If AppSettings.IsRemindersViewOpen Then
                        My.Forms.GSRepForm.Timer2.Enabled = False
                    End If
                End Try
            End If
            If RadioButton44.Checked Then
                Try
                    SQLQuery = "SELECT MAX(NumSerie) AS NumSerie FROM Empresa"
                    ' Same check against the DBPlantillas subfolder. The template form is touched
                    ' only when IsContactsListOpen is set.
                    ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & TextBox43.Text & "\DBPlantillas\obreren.mdb;Persist Security Info=False"
                    oConn = New OleDbConnection(ConnectionString)
                    oConn.Open()
                    cmd.Connection = oConn
                    cmd.CommandText = "SELECT MAX(NumSerie) AS NumSerie FROM Empresa"
                    oDR = cmd.ExecuteReader()
                    If oDR.HasRows = True Then
                        'get the serial number form the company's table
                        oDR.Read()
                        SQLQuery = oDR.Item("NumSerie")
                    End If
                    If oDR.IsClosed = False Then
                        oDR.Close()
                    End If
                    cmd.Dispose()
                    If oConn.State = ConnectionState.Open Then
                        oConn.Close()
                    End If
                    ' On success, FirstDatabase and IsFormOpen take the new path and flag, and the
                    ' path is saved under TEMPLATEPATH.
                    If SQLQuery = gs_CtrPos Then
                        myFile = New IO.FileStream(AppSettings.SixthDatabase & TEMPLATEPATH, IO.FileMode.Create, IO.FileAccess.Write)
                        writer = New IO.BinaryWriter(myFile)
                        writer.Write(TextBox43.Text)
                        writer.Close()
                        myFile.Close()
                        AppSettings.FirstDatabase = TextBox43.Text
                        AppSettings.IsFormOpen = True
                        If AppSettings.IsContactsListOpen Then
                            ' The template grid always reloads here; this form has no ViewMode
                            ' choice.
                            My.Forms.TemplatesForm.LoadGrid()
                            My.Forms.TemplatesForm.TimerMinuto.Enabled = True
                        End If
                    Else
                        MessageBox.Show("La ruta indicada no contiene la Base de Datos de Plantillas del programa de Obreren correcta", AppSettings.ErrorCaption, _
                                MessageBoxButtons.OK, MessageBoxIcon.Information)
                        AppSettings.FirstDatabase = AppSettings.SixthDatabase
                        AppSettings.IsFormOpen = False
                        If AppSettings.IsContactsListOpen Then
                            My.Forms.TemplatesForm.TimerMinuto.Enabled = False
                        End If
                    End If
                Catch ex As Exception
                    If oDR IsNot Nothing AndAlso oDR.IsClosed = False Then
                        oDR.Close()
                    End If
                    If oConn IsNot Nothing AndAlso oConn.State = ConnectionState.Open Then
                        oConn.Close()
                    End If
                    MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    AppSettings.FirstDatabase = AppSettings.SixthDatabase
                    AppSettings.IsFormOpen = False
                    If AppSettings.IsContactsListOpen Then
                        My.Forms.TemplatesForm.TimerMinuto.Enabled = False
                    End If
                End Try
            End If
            If RadioButton39.Checked Then
                Try
                    SQLQuery = "SELECT MAX(NumSerie) AS NumSerie FROM Empresa"
                    ' Unlike the other four blocks, no subfolder or file name is appended.
                    ' TextBox38 must hold the full path of the .mdb file itself, and that full
                    ' path is what gets saved under BACKUPPATH.
                    ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & TextBox38.Text & ";Persist Security Info=False"
                    oConn = New OleDbConnection(ConnectionString)
                    oConn.Open()
                    cmd.Connection = oConn
                    cmd.CommandText = "SELECT MAX(NumSerie) AS NumSerie FROM Empresa"
                    oDR = cmd.ExecuteReader()
                    If oDR.HasRows = True Then
                        'get the serial number form the company's table
                        oDR.Read()
                        SQLQuery = oDR.Item("NumSerie")
                    End If
                    If oDR.IsClosed = False Then
                        oDR.Close()
                    End If
                    cmd.Dispose()
                    If oConn.State = ConnectionState.Open Then
                        oConn.Close()
                    End If
                    If SQLQuery = gs_CtrPos Then
                        ' On success, FourthDatabase and IsSaving take the new path and flag.
                        myFile = New IO.FileStream(AppSettings.SixthDatabase & BACKUPPATH, IO.FileMode.Create, IO.FileAccess.Write)
                        writer = New IO.BinaryWriter(myFile)
                        writer.Write(TextBox38.Text)
                        writer.Close()
                        myFile.Close()
                        AppSettings.FourthDatabase = TextBox38.Text
                        AppSettings.IsSaving = True
                        If AppSettings.IsAnnotationsViewOpen Then
                            ' Passes only the date part of LastRunTime as an OLE Automation
                            ' number, so the time of day is dropped: a run at noon yields the
                            ' whole number for that day, with no .5 fraction.
                            AppSettings.SetBackUpDate(AppSettings.LastRunTime.Date.ToOADate())
                            My.Forms.AnnotationsForm.tiBackUpTimer.Enabled = True
                        End If
                    Else
                        MessageBox.Show("La ruta indicada no contiene la Base de Datos del Foro del programa de Obreren correcta", AppSettings.ErrorCaption, _
                                MessageBoxButtons.OK, MessageBoxIcon.Information)
                        AppSettings.FourthDatabase = AppSettings.SixthDatabase
                        AppSettings.IsSaving = False
                        If AppSettings.IsAnnotationsViewOpen Then
                            My.Forms.AnnotationsForm.tiBackUpTimer.Enabled = False
                        End If
                    End If
                Catch ex As Exception
                    If oDR IsNot Nothing AndAlso oDR.IsClosed = False Then
                        oDR.Close()
                    End If
                    If oConn IsNot Nothing AndAlso oConn.State = ConnectionState.Open Then
                        oConn.Close()
                    End If
                    MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    AppSettings.FourthDatabase = AppSettings.SixthDatabase
                    AppSettings.IsSaving = False
                    If AppSettings.IsAnnotationsViewOpen Then
                        My.Forms.AnnotationsForm.tiBackUpTimer.Enabled = False
                    End If
                End Try
            End If
            If RadioButton34.Checked Then
                Try
                    ' The accepted path is saved under NOMBREDATOS and copied into FifthDatabase,
                    ' with IsBusy set.
                    SQLQuery = "SELECT MAX(NumSerie) AS NumSerie FROM Empresa"
                    ' Same check against the DBMTO subfolder. The events form is touched only when
                    ' IsNotesViewOpen is set.
                    ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & TextBox33.Text & "\DBMTO\obreren.mdb;Persist Security Info=False"
                    oConn = New OleDbConnection(ConnectionString)
                    oConn.Open()
                    cmd.Connection = oConn
                    cmd.CommandText = "SELECT MAX(NumSerie) AS NumSerie FROM Empresa"
                    oDR = cmd.ExecuteReader()
                    If oDR.HasRows = True Then
                        'get the serial number form the company's table
                        oDR.Read()
                        SQLQuery = oDR.Item("NumSerie")
                    End If
                    If oDR.IsClosed = False Then
                        oDR.Close()
                    End If
                    cmd.Dispose()
                    If oConn.State = ConnectionState.Open Then
                        oConn.Close()
                    End If
                    If SQLQuery = gs_CtrPos Then
                        myFile = New IO.FileStream(AppSettings.SixthDatabase & NOMBREDATOS, IO.FileMode.Create, IO.FileAccess.Write)
                        writer = New IO.BinaryWriter(myFile)
                        writer.Write(TextBox33.Text)
                        writer.Close()
                        myFile.Close()
                        AppSettings.FifthDatabase = TextBox33.Text
                        AppSettings.IsBusy = True
                        If AppSettings.IsNotesViewOpen Then
                            ' Setting the index to 0 and then back changes the selection twice, so
                            ' handlers tied to the selection run again against the new path;
                            ' assigning the same index directly would raise no change. When the
                            ' index is 0 or -1, nothing is re-selected.
                            If My.Forms.EventsForm.ComboBox1.SelectedIndex > 0 Then
                                iIndex = My.Forms.EventsForm.ComboBox1.SelectedIndex
                                My.Forms.EventsForm.ComboBox1.SelectedIndex = 0
                                My.Forms.EventsForm.ComboBox1.SelectedIndex = iIndex
                            End If
                            ' The events timer starts whether or not the combo was re-selected.
                            My.Forms.EventsForm.teEventsTimer.Enabled = True
                        End If
                    Else
                        MessageBox.Show("La ruta indicada no contiene la Base de Datos de Plantillas del programa de Obreren correcta", AppSettings.ErrorCaption, _
                                MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ' FifthDatabase falls back to SixthDatabase and the events timer stops, as
                        ' in the Catch below.
                        AppSettings.FifthDatabase = AppSettings.SixthDatabase
                        AppSettings.IsBusy = False
                        If AppSettings.IsNotesViewOpen Then
                            My.Forms.EventsForm.teEventsTimer.Enabled = False
                        End If
                    End If
                Catch ex As Exception
                    ' As in the other handlers, only a reader or connection that is still open is
                    ' closed. Either one may be left over from an earlier block.
                    If oDR IsNot Nothing AndAlso oDR.IsClosed = False Then
                        oDR.Close()
                    End If
                    If oConn IsNot Nothing AndAlso oConn.State = ConnectionState.Open Then
                        oConn.Close()
                    End If
                    MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    AppSettings.FifthDatabase = AppSettings.SixthDatabase
                    AppSettings.IsBusy = False
                    If AppSettings.IsNotesViewOpen Then
                        My.Forms.EventsForm.teEventsTimer.Enabled = False
                    End If
                End Try
            End If
        Else
            ' With the master switch off, every path falls back to SixthDatabase, every flag is
            ' cleared and each open form's timer is stopped. The local path files stay deleted
            ' from the start of the method.
            AppSettings.SecondDatabase = AppSettings.SixthDatabase
            AppSettings.IsSearchActive = False
            If AppSettings.IsAppointmentsViewOpen Then
                My.Forms.DocumentsForm.GetTimer2.Enabled = False
            End If
            AppSettings.ThirdDatabase = AppSettings.SixthDatabase
            AppSettings.IsExporting = False
            If AppSettings.IsRemindersViewOpen Then
                My.Forms.GSRepForm.Timer2.Enabled = False
            End If
            AppSettings.FirstDatabase = AppSettings.SixthDatabase
            AppSettings.IsFormOpen = False
            If AppSettings.IsContactsListOpen Then
                My.Forms.TemplatesForm.TimerMinuto.Enabled = False
            End If
            AppSettings.FourthDatabase = AppSettings.SixthDatabase
            AppSettings.IsSaving = False
            If AppSettings.IsAnnotationsViewOpen Then
                My.Forms.AnnotationsForm.tiBackUpTimer.Enabled = False
            End If
            AppSettings.FifthDatabase = AppSettings.SixthDatabase
            AppSettings.IsBusy = False
            If AppSettings.IsNotesViewOpen Then
                My.Forms.EventsForm.teEventsTimer.Enabled = False
            End If
        End If
    End Sub
End Class
