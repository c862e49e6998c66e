Imports System.Windows.Forms
Imports System
Imports System.IO.File
Imports System.Security.Cryptography

Module AppSettings
    Public SixthDatabase As String
    Public SeventhDatabase As String
    Public FirstDatabase As String
    Public SecondDatabase As String
    Public ThirdDatabase As String
    Public FourthDatabase As String
    Public FifthDatabase As String
    Public IsFormOpen As Boolean = False
    Public IsSearchActive As Boolean = False
    Public IsExporting As Boolean = False
    Public IsSaving As Boolean = False
    Public IsBusy As Boolean = False
    Public LicenseKind As String
    Public LicenseHolder As String
    Public StartupTicks As Long
    Public LastRunTime As Date
    Public NextCheckTime As Date
    Public RetryCount As Integer
    Public NumberFormat As System.Globalization.NumberFormatInfo = System.Globalization.CultureInfo.CurrentCulture.NumberFormat
    Private Culture As System.Globalization.CultureInfo
    Public DateTimeFormat As System.Globalization.DateTimeFormatInfo = System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat
    Public ErrorCaption As String = "Agenda de Vencimientos "
    Public IsLoggedIn As Boolean
    Public IsAppointmentsViewOpen As Boolean
    Public IsRemindersViewOpen As Boolean
    Public IsContactsListOpen As Boolean
    Public IsAnnotationsViewOpen As Boolean
    Public IsNotesViewOpen As Boolean
    Public IsDiaryViewOpen As Boolean
    Public SelectedIndex As Integer
    Public InvalidIndex As Integer = -1

    Public CurrentUser As String
    Public IsContactCardChanged As Boolean

    ''' <summary>
    ''' Loads into the annotations view (AnnotationsForm / VentanaAnotaciones, flag IsAnnotationsViewOpen) the entries of
    ''' the day fecha (a whole OLE Automation day number) or of the days desde to hasta. Nothing is
    ''' loaded while that view is closed.
    ''' </summary>
    Public Sub LoadEntries(ByVal fecha As Double)
        If IsAnnotationsViewOpen Then My.Forms.AnnotationsForm.LoadEntries(fecha, fecha)
    End Sub

    Public Sub LoadEntries(ByVal desde As Date, ByVal hasta As Date)
        If IsAnnotationsViewOpen Then My.Forms.AnnotationsForm.LoadEntries(desde.Date.ToOADate, hasta.Date.ToOADate)
    End Sub

    ' MainForm2 and OptionsForm2 load the annotations view under these names.
    Public Sub CrearBUSinPassword(ByVal fecha As Double)
        LoadEntries(fecha)
    End Sub

    Public Sub SetBackUpDate(ByVal fecha As Double)
        LoadEntries(fecha)
    End Sub

    ''' <summary>
    ''' Day counters of the main window for LastRunTime: the count of appointments and of
    ''' reminders, with the green mark in front when there are some and the red one when none.
    ''' The main window must be open (IsLoggedIn).
    ''' </summary>
    Public Sub UpdateCounters()
        If Not IsLoggedIn Then Exit Sub
        Dim citas As Integer = ScheduleDatabase.CountAppointmentsOn(LastRunTime.Date)
        Dim avisos As Integer = EntryOperations.CountEntriesOnDate(LastRunTime.Date)
        With My.Forms.MainForm
            .lblContTareas.Text = citas.ToString
            If citas = 0 Then .lblTareasRojo.BringToFront() Else .lblTareasVerde.BringToFront()
            .lblContAvisos.Text = avisos.ToString
            If avisos = 0 Then .lblAvisosRojo.BringToFront() Else .lblAvisosVerde.BringToFront()
        End With
    End Sub

    ' Called after a record is deleted or saved elsewhere; the counters follow the data.
    Public Sub ez()
        UpdateCounters()
    End Sub

    Public Sub mySet()
        UpdateCounters()
    End Sub

    Public Sub UpdateStatus()
        UpdateCounters()
    End Sub

    ''' <summary>
    ''' Brings the main window up to date after LastRunTime or the data changed: the day counters
    ''' and the annotations view.
    ''' </summary>
    Public Sub UpdateMainView()
        UpdateCounters()
        LoadEntries(LastRunTime.Date.ToOADate)
    End Sub

    Public Sub RefreshData()
        UpdateMainView()
    End Sub

    ' Reloads the activities (appointments and alarms) into the reminder queue.
    Public Sub RecarregarActivitats()
        ScheduleDatabase.ScheduleReminders()
    End Sub

    ' Looks up the next event and warns when there is none (the tray's "next event" notice).
    Public Sub VerificarAvisoProximoEvento()
        EntryOperations.CheckAccessDate()
    End Sub

    ''' <summary>
    ''' Sets the program date once the start gate has opened the main window. Until then
    ''' NextCheckTime is Nothing and the main window's month and year lists do not act, so the
    ''' day label, month and year lists and calendar are set to the program date first.
    ''' </summary>
    Public Sub sub_Fecha_Software()
        MainMDIP.lblDia.Text = CStr(LastRunTime)
        MainMDIP.cboMes.SelectedIndex = LastRunTime.Month - 1
        MainMDIP.cboYear.Text = CStr(LastRunTime.Year)
        MainMDIP.DbiDate1.Date = LastRunTime
        MainMDIP.DbiDate1.ShowDate = LastRunTime
        NextCheckTime = Now
    End Sub

    ''' <summary>
    ''' Writes the registration number into the key file that ScheduleHelpers.ReadDatabaseVersion
    ''' reads: the layout byte (stored by the caller in the first file) picks where the number
    ''' sits, and the other fields are random filler of the sizes that function skips.
    ''' </summary>
    Public Sub Reg(ByVal layout As Byte, ByVal number As Long)
        Dim stream As New System.IO.FileStream(String.Empty & SixthDatabase & ResourceStrings.GetString(-2071585096), System.IO.FileMode.Create, System.IO.FileAccess.Write)
        Dim writer As New System.IO.BinaryWriter(stream)
        Select Case layout
            Case 0
                writer.Write(ScheduleHelpers.RandomByte())
                writer.Write(ScheduleHelpers.RandomByte())
                writer.Write(ScheduleHelpers.RandomShort())
                writer.Write(ScheduleHelpers.RandomLong())
                writer.Write(ScheduleHelpers.RandomShort())
                writer.Write(number)
                writer.Write(ScheduleHelpers.RandomInt())
            Case 1
                writer.Write(ScheduleHelpers.RandomShort())
                writer.Write(ScheduleHelpers.RandomInt())
                writer.Write(number)
                writer.Write(ScheduleHelpers.RandomShort())
                writer.Write(ScheduleHelpers.RandomLong())
                writer.Write(ScheduleHelpers.RandomByte())
                writer.Write(ScheduleHelpers.RandomShort())
            Case 2
                writer.Write(ScheduleHelpers.RandomInt())
                writer.Write(ScheduleHelpers.RandomShort())
                writer.Write(ScheduleHelpers.RandomLong())
                writer.Write(ScheduleHelpers.RandomInt())
                writer.Write(ScheduleHelpers.RandomShort())
                writer.Write(number)
                writer.Write(ScheduleHelpers.RandomByte())
            Case 3
                writer.Write(ScheduleHelpers.RandomLong())
                writer.Write(ScheduleHelpers.RandomLong())
                writer.Write(ScheduleHelpers.RandomShort())
                writer.Write(ScheduleHelpers.RandomShort())
                writer.Write(ScheduleHelpers.RandomInt())
                writer.Write(ScheduleHelpers.RandomByte())
                writer.Write(number)
            Case 4
                writer.Write(ScheduleHelpers.RandomByte())
                writer.Write(ScheduleHelpers.RandomByte())
                writer.Write(ScheduleHelpers.RandomShort())
                writer.Write(ScheduleHelpers.RandomLong())
                writer.Write(number)
                writer.Write(ScheduleHelpers.RandomByte())
                writer.Write(ScheduleHelpers.RandomShort())
                writer.Write(ScheduleHelpers.RandomInt())
            Case 5
                writer.Write(ScheduleHelpers.RandomShort())
                writer.Write(ScheduleHelpers.RandomShort())
                writer.Write(ScheduleHelpers.RandomLong())
                writer.Write(ScheduleHelpers.RandomByte())
                writer.Write(ScheduleHelpers.RandomShort())
                writer.Write(ScheduleHelpers.RandomInt())
                writer.Write(ScheduleHelpers.RandomShort())
                writer.Write(number)
            Case 6
                writer.Write(ScheduleHelpers.RandomInt())
                writer.Write(ScheduleHelpers.RandomInt())
                writer.Write(ScheduleHelpers.RandomShort())
                writer.Write(ScheduleHelpers.RandomShort())
                writer.Write(ScheduleHelpers.RandomLong())
                writer.Write(number)
                writer.Write(ScheduleHelpers.RandomByte())
                writer.Write(ScheduleHelpers.RandomInt())
            Case 7
                writer.Write(ScheduleHelpers.RandomLong())
                writer.Write(ScheduleHelpers.RandomLong())
                writer.Write(ScheduleHelpers.RandomShort())
                writer.Write(ScheduleHelpers.RandomLong())
                writer.Write(ScheduleHelpers.RandomInt())
                writer.Write(ScheduleHelpers.RandomShort())
                writer.Write(number)
                writer.Write(ScheduleHelpers.RandomByte())
            Case 8
                writer.Write(ScheduleHelpers.RandomShort())
                writer.Write(ScheduleHelpers.RandomByte())
                writer.Write(ScheduleHelpers.RandomLong())
                writer.Write(ScheduleHelpers.RandomShort())
                writer.Write(ScheduleHelpers.RandomByte())
                writer.Write(number)
                writer.Write(ScheduleHelpers.RandomShort())
                writer.Write(ScheduleHelpers.RandomInt())
            Case 9
                writer.Write(ScheduleHelpers.RandomShort())
                writer.Write(ScheduleHelpers.RandomInt())
                writer.Write(ScheduleHelpers.RandomLong())
                writer.Write(ScheduleHelpers.RandomByte())
                writer.Write(number)
                writer.Write(ScheduleHelpers.RandomShort())
                writer.Write(ScheduleHelpers.RandomInt())
                writer.Write(ScheduleHelpers.RandomShort())
        End Select
        writer.Dispose()
        stream.Dispose()
    End Sub

    ' The start gate stores a renewed key the same way.
    Public Sub fie_FileCriptTemp(ByVal layout As Byte, ByVal number As Long)
        Reg(layout, number)
    End Sub

End Module
