' Runs the agenda's main form from the notification icon. It fires due alarms and appointments,
' runs scheduled backups of the data folder, and embeds the chosen view into VentanaPrincipal.
' Four timers do the background work: Timer1 walks ScheduleDatabase's pending lists and then calls
' ScheduleReminders, Timer2 watches the backup time that LoadReminderSchedule reads from the
' schedule file, Timer3 checks once for a deployment update, and Timer4 reschedules reminders when
' the reloj stamp grows. LoadReminderSchedule fills fechaProximaCopia, carpetaProximaCopia and the
' two day counters that Timer2_Tick reads. A successful BackupDataFiles calls LoadReminderSchedule
' again, so the next copy is armed. Each menu view handler first closes the other embedded views,
' using the AppSettings open flags, and then parents its own form into SplitContainer1.Panel2.
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input
Imports Dbi.Pim
Imports System.Threading
Imports System.IO
Imports System.Data.OleDb

Partial Public Class MainForm2

    ''' <summary>
    ''' NotifyIcon1_MouseDown compares this text with "El archivo no existe", and any key release on
    ''' the form resets it to String.Empty.
    ''' </summary>
    Dim textoTecleado As String
    ''' <summary>
    ''' Time of the next backup due today. LoadReminderSchedule sets it and Timer2_Tick compares it
    ''' with Now. It only counts while one of the two day counters is above zero; otherwise it may
    ''' still hold an old time, which is ignored.
    ''' </summary>
    Dim fechaProximaCopia As DateTime
    ''' <summary>
    ''' Set from the first record of the schedule file. It is 1 when that record is enabled for
    ''' today's weekday and its time is still ahead, and 0 in every other case.
    ''' </summary>
    Dim diasPrimeraCopia As Integer
    ''' <summary>
    ''' Set from the records after the first. Once any of them arms a copy still ahead today, the
    ''' count stays above zero for the rest of the pass.
    ''' </summary>
    Dim diasOtrasCopias As Integer
    ''' <summary>
    ''' Folder of the copy due at fechaProximaCopia, handed to BackupDataFiles. It is joined
    ''' directly to file names, so it has to end with a path separator.
    ''' </summary>
    Dim carpetaProximaCopia As String
    ''' <summary>
    ''' Last MAX(COMIENZO) that Timer4 read through QueryMode.Alarmas. It starts at 0, so the first
    ''' positive stamp read triggers a reschedule.
    ''' </summary>
    Public StoredValueB As Double
    ''' <summary>
    ''' Last MAX(COMIENZO) that Timer4 read through QueryMode.Citas. It starts at 0 the same way.
    ''' </summary>
    Public StoredValueA As Double

    ' Registry sections and keys (under "AgendaObreren"); the alarm values are the ones the
    ' appointment options (AlarmSettingsForm) write under "Opciones".
    Private Const AjustesGenerales As String = "AjustesGenerales"
    ''' <summary>
    ''' Registry value holding the welcome counter. Load shows the balloon while the counter is
    ''' below 3, and each BalloonTipClosed adds one.
    ''' </summary>
    Private Const Inicio As String = "Inicio"
    ''' <summary>
    ''' Default used when the counter is absent, so a first run starts at 1.
    ''' </summary>
    Private Const Uno As String = "1"
    Private Const Alarmas As String = "Opciones"
    ''' <summary>
    ''' The same key name is read under Opciones for alarms and under Citas for appointments.
    ''' </summary>
    Private Const TipoAlarma As String = "SuenaAlarma"
    Private Const AlarmaHabilitada As String = "Si"
    Private Const AlarmEnabledValue As String = "Si"
    Private Const TipoSonido As String = "FicheroSonido"
    ''' <summary>
    ''' Marks the default sound. When the stored sound setting equals this text, or is absent and
    ''' falls back to it, AlarmSoundFile plays instead of a file from the sounds folder.
    ''' </summary>
    Private Const VentanaCitasAlarmasSonido As String = "Nuevo que toque uno"
    Private Const VentanaCitasAlarmasArchivoSonido As String = ""
    Private Const Citas As String = "Citas"
    Private Const CitaHabilitada As String = "1"
    Private Const TipoSonidoCita As String = "TipoSonido"
    Private Const MenuInicio As String = "MenuInicio"
    ''' <summary>
    ''' NotifyIcon1_MouseDown reads this value under MenuInicio. Each Start constant below is one
    ''' recognised value, and StartNewTask is used when nothing is stored.
    ''' </summary>
    Private Const StartWindowKey As String = "VentanaInicio"
    Private Const StartNewTask As String = "NuevaTarea"
    Private Const StartNewReminder As String = "NuevoAviso"
    Private Const StartNewContact As String = "NuevoContacto"
    Private Const StartNewNote As String = "NuevaNota"
    ''' <summary>
    ''' Shares its text with the Citas section constant. Here it is compared as a stored value,
    ''' while Citas names a registry section.
    ''' </summary>
    Private Const StartAppointments As String = "Citas"
    Private Const StartReminders As String = "Avisos"
    Private Const StartContacts As String = "Contactos"
    Private Const StartAnnotations As String = "Anotaciones"
    Private Const StartNotes As String = "Notas"
    Private Const StartCalendar As String = "Calendario"

    ' Files and folders under SixthDatabase and the backup folder; the places of work are the
    ' databases the gate (AuthorizationForm) opens.
    Private Const SoundsFolder As String = "Sonidos\"
    ''' <summary>
    ''' Folder name and folder-with-separator pairs exist because existence checks and
    ''' CreateDirectory take the bare name, while file paths need the trailing separator.
    ''' </summary>
    Private Const CopiedSoundsFolderName As String = "Sonidos"
    Private Const CopiedSoundsFolder As String = "Sonidos\"
    ''' <summary>
    ''' Binary file read by LoadReminderSchedule. It holds repeated records, each made of a folder
    ''' string, seven Int32 weekday flags from Sunday to Saturday (1 means on), and an OLE
    ''' Automation date Double whose clock part is the copy time.
    ''' </summary>
    Private Const ScheduleFile As String = "CopiasProgramadas.dat"
    Private Const AlarmSoundFile As String = "Sonidos\Alarma.wav"
    ''' <summary>
    ''' Each place constant serves as both source and destination name, so the copy keeps the
    ''' workplace file's name.
    ''' </summary>
    Private Const Place2File As String = AuthorizationForm.gs_BD_Lugar2
    Private Const Place2Copy As String = AuthorizationForm.gs_BD_Lugar2
    Private Const Place3File As String = AuthorizationForm.gs_BD_Lugar3
    Private Const Place3Copy As String = AuthorizationForm.gs_BD_Lugar3
    Private Const Place1File As String = AuthorizationForm.gs_BD_Lugar1
    Private Const Place1Copy As String = AuthorizationForm.gs_BD_Lugar1
    Private Const CopiedTemplatesFolderName As String = "Plantillas"
    Private Const CopiedTemplatesFolder As String = "Plantillas\"
    Private Const TemplatesFolderName As String = "Plantillas"
    Private Const TemplatesFolder As String = "Plantillas\"
    Private Const Place4File As String = AuthorizationForm.gs_BD_Lugar4
    Private Const Place4Copy As String = AuthorizationForm.gs_BD_Lugar4
    Private Const Place5File As String = AuthorizationForm.gs_BD_Co_Loc_BD
    Private Const Place5Copy As String = AuthorizationForm.gs_BD_Co_Loc_BD
    Private Const Fichero_Ayuda As String = "Ayuda.chm"
    Private Const HelpTopicId As String = "8002"

    ' Texts of the backup summary.
    Private Const SummaryMainData As String = "Copia de seguridad realizada: datos principales"
    ''' <summary>
    ''' Suffixes are appended after SummaryMainData in the fixed order place 2, 3, 1 with templates,
    ''' 4, 5, and each one only when that place was copied.
    ''' </summary>
    Private Const SummaryPlace2 As String = ", lugar de trabajo 2"
    Private Const SummaryPlace3 As String = ", lugar de trabajo 3"
    Private Const SummaryPlace1AndTemplates As String = ", lugar de trabajo 1 y plantillas"
    Private Const SummaryPlace4 As String = ", lugar de trabajo 4"
    Private Const SummaryPlace5 As String = ", lugar de trabajo 5"

    ' Date and time formats; the copy time is parsed back, so the date part is culture neutral.
    Private Const CopyDateFormat As String = "yyyy-MM-dd"
    ''' <summary>
    ''' Used both for building the copy time and for the midnight check in Timer2_Tick.
    ''' </summary>
    Private Const TimeFormat As String = "HH:mm:ss"
    Private Const Espacio As String = " "
    ''' <summary>
    ''' Timer2_Tick treats this formatted time as midnight; a tick that lands on it reloads the
    ''' backup schedule for the new day.
    ''' </summary>
    Private Const HoraRecarga As String = "00:00:00"
    Private Const SeparadorHora As String = ":"
    Private Const NextEventNoticeTime As String = "9:0:0"
    ''' <summary>
    ''' CStr on a Double follows the current culture, so any decimal comma is swapped for this point
    ''' before the number goes into SQL.
    ''' </summary>
    Private Const RemplazoComa As String = ","
    Private Const PuntoRem As String = "."

    ' SQL on the reminders (Agenda) and appointments (Registro) tables and the change stamp (reloj).
    Private Const CampoNotificarProximoEvento As String = "UPDATE Registro SET AVISADO = -1 WHERE ID = "
    Private Const CierreConsulta As String = ""
    ''' <summary>
    ''' The appointment id is appended to this query, and the reader then takes exactly these three
    ''' columns by name.
    ''' </summary>
    Private Const SelectReminderSchedule As String = "SELECT Recurrencia, Agendado, Hora FROM Agenda WHERE Agenda.ID = "
    Private Const RecurrenceField As String = "Recurrencia"
    Private Const ScheduledField As String = "Agendado"
    Private Const HourField As String = "Hora"
    ''' <summary>
    ''' The id is appended; this statement is used for appointments whose Recurrencia is 0.
    ''' </summary>
    Private Const DeactivateReminder As String = "UPDATE Agenda SET Activo = -1 WHERE Agenda.ID = "
    ''' <summary>
    ''' UpdateReminderScheduled, SetHour and WhereReminderId are joined around the two new OA date
    ''' numbers and the id to build one UPDATE on the reminders table.
    ''' </summary>
    Private Const UpdateReminderScheduled As String = "UPDATE Agenda SET Agendado = "
    Private Const SetHour As String = ", Hora = "
    Private Const WhereReminderId As String = " WHERE Agenda.ID = "
    ''' <summary>
    ''' Timer4 reads this change stamp from both databases. A value larger than the stored one means
    ''' data changed since the last schedule was built.
    ''' </summary>
    Private Const ConsultaUltimaFecha As String = "SELECT MAX(COMIENZO) FROM reloj"

    ' ----------------------------------------------------------------------
    ' Copia de seguridad de los ficheros de datos en la carpeta indicada
    ' ----------------------------------------------------------------------

    Public Sub BackupDataFiles(ByVal carpetaDestino As String)

        ' Copies the main data files, the sounds folder and every workplace database that lives in
        ' SixthDatabase into carpetaDestino, with Temporizador showing progress. On success it
        ' then reloads the backup schedule. Both carpetaDestino and SixthDatabase are concatenated
        ' straight onto file names, so "D:\Copias\" plus "Sonidos" gives "D:\Copias\Sonidos", but
        ' a folder without the trailing separator yields a sibling path. Every Sleep blocks the
        ' calling thread, and each Refresh before a Sleep paints the label text. On success the
        ' waits add up to 2 + 3 + 1 + 5 = 11 seconds.
        Try

            Temporizador.Show()
            Temporizador.Refresh()
            Threading.Thread.Sleep(2000) 'dormir
            Temporizador.BodyLabel2.Text = AgUtils.BorrandoFichero
            Temporizador.Refresh()
            Threading.Thread.Sleep(3000) 'dormir

            ' A missing destination ends the method after a further 5-second message.
            ' LoadReminderSchedule is then not reached, so a Timer2 that Timer2_Tick switched off
            ' before calling here stays off.
            If (System.IO.Directory.Exists(String.Concat(String.Empty, carpetaDestino, String.Empty)) = False) Then
                Temporizador.BodyLabel1.Text = AgUtils.Error_Menor
                Temporizador.BodyLabel3.Text = AgUtils.CierreProgramaTiempoProgramado
                Temporizador.Refresh()
                Threading.Thread.Sleep(5000) 'dormir
                Temporizador.Close()
                Exit Sub
            End If

            Dim rutaArchivo As String = ""
            Dim fichero As String = ""

            ' The first backup creates the copied sounds folder. On later backups only the .adb
            ' files inside it are deleted before the new copy, and other files stay.
            If Not (System.IO.Directory.Exists(String.Concat(String.Empty, carpetaDestino, CopiedSoundsFolderName))) Then
                System.IO.Directory.CreateDirectory(String.Concat(String.Empty, carpetaDestino, CopiedSoundsFolderName))
            Else

                For Each fichero In Directory.GetFiles(String.Concat(String.Empty, carpetaDestino, CopiedSoundsFolderName), "*.adb")
                    rutaArchivo = String.Concat(String.Empty, carpetaDestino, CopiedSoundsFolder, System.IO.Path.GetFileName(fichero), String.Empty)
                    System.IO.File.Delete(rutaArchivo)
                Next

            End If

            ' Each main data file is copied only when it exists in SixthDatabase, so a missing one
            ' is skipped without an error.
            If System.IO.File.Exists(String.Concat(String.Empty, AppSettings.SixthDatabase, "ObrerenAgenda2010.adb")) Then
                FileCopy(String.Concat(String.Empty, AppSettings.SixthDatabase, "ObrerenAgenda2010.adb"), String.Concat(String.Empty, carpetaDestino, "ObrerenAgenda2010.adb"))
            End If

            If System.IO.File.Exists(String.Concat(String.Empty, AppSettings.SixthDatabase, "dbiddaten.mdb")) Then
                FileCopy(String.Concat(String.Empty, AppSettings.SixthDatabase, "dbiddaten.mdb"), String.Concat(String.Empty, carpetaDestino, "dbiddaten.mdb"))
            End If

            If System.IO.File.Exists(String.Concat(String.Empty, AppSettings.SixthDatabase, "AgendaObreren.accdb")) Then
                FileCopy(String.Concat(String.Empty, AppSettings.SixthDatabase, "AgendaObreren.accdb"), String.Concat(String.Empty, carpetaDestino, "AgendaObreren.accdb"))
            End If

            If System.IO.File.Exists(String.Concat(String.Empty, AppSettings.SixthDatabase, "backup.adb")) Then
                FileCopy(String.Concat(String.Empty, AppSettings.SixthDatabase, "backup.adb"), String.Concat(String.Empty, carpetaDestino, "backup.adb"))
            End If
            If System.IO.File.Exists(String.Concat(String.Empty, AppSettings.SixthDatabase, "onomasticas.adb")) Then
                FileCopy(String.Concat(String.Empty, AppSettings.SixthDatabase, "onomasticas.adb"), String.Concat(String.Empty, carpetaDestino, "onomasticas.adb"))
            End If
            If System.IO.File.Exists(String.Concat(String.Empty, AppSettings.SixthDatabase, "backup.accdb")) Then
                FileCopy(String.Concat(String.Empty, AppSettings.SixthDatabase, "backup.accdb"), String.Concat(String.Empty, carpetaDestino, "backup.accdb"))
            End If
            If System.IO.File.Exists(String.Concat(String.Empty, AppSettings.SixthDatabase, "onomasticas.accdb")) Then
                FileCopy(String.Concat(String.Empty, AppSettings.SixthDatabase, "onomasticas.accdb"), String.Concat(String.Empty, carpetaDestino, "onomasticas.accdb"))
            End If

            ' Directory.GetFiles throws if the SoundsFolder folder is missing. The catch then reports
            ' Error_Otra, and files already copied stay in the destination.
            For Each fichero In Directory.GetFiles(String.Concat(String.Empty, AppSettings.SixthDatabase, SoundsFolder), "*.*")
                ' The source path is rebuilt from the bare file name, which gives back the path
                ' GetFiles returned. The copy keeps that name under CopiedSoundsFolder.
                rutaArchivo = String.Concat(String.Empty, AppSettings.SixthDatabase, SoundsFolder, System.IO.Path.GetFileName(fichero), String.Empty)
                FileCopy(rutaArchivo, String.Concat(String.Empty, carpetaDestino, CopiedSoundsFolder, System.IO.Path.GetFileName(fichero), String.Empty))
            Next

            ' resumen grows by one suffix per copied workplace. For example, if only
            ' SecondDatabase and FourthDatabase equal SixthDatabase, it ends with the place 2 text
            ' followed by the place 4 text.
            Dim resumen As String = SummaryMainData

            ' A workplace is copied only when its database folder string is exactly equal to
            ' SixthDatabase. These copies have no existence check, so a missing file throws, jumps
            ' to the catch, and leaves the earlier copies in the destination.
            If AppSettings.SecondDatabase = AppSettings.SixthDatabase Then
                FileCopy(String.Concat(String.Empty, AppSettings.SixthDatabase, Place2File), String.Concat(String.Empty, carpetaDestino, Place2Copy))
                resumen = String.Concat(resumen, SummaryPlace2)
            End If

            If AppSettings.ThirdDatabase = AppSettings.SixthDatabase Then
                FileCopy(String.Concat(String.Empty, AppSettings.SixthDatabase, Place3File), String.Concat(String.Empty, carpetaDestino, Place3Copy))
                resumen = String.Concat(resumen, SummaryPlace3)
            End If

            ' Templates travel only with place 1. The destination Plantillas folder is created or
            ' emptied of .adb files, and then every .adb file in SixthDatabase's Plantillas folder
            ' is copied. If the source Plantillas folder is absent, GetFiles throws.
            If AppSettings.FirstDatabase = AppSettings.SixthDatabase Then
                FileCopy(String.Concat(String.Empty, AppSettings.SixthDatabase, Place1File), String.Concat(String.Empty, carpetaDestino, Place1Copy))
                resumen = String.Concat(resumen, SummaryPlace1AndTemplates)
                If Not (System.IO.Directory.Exists(String.Concat(String.Empty, carpetaDestino, CopiedTemplatesFolderName))) Then
                    System.IO.Directory.CreateDirectory(String.Concat(String.Empty, carpetaDestino, CopiedTemplatesFolderName))
                Else
                    For Each fichero In Directory.GetFiles(String.Concat(String.Empty, carpetaDestino, CopiedTemplatesFolderName), "*.adb")
                        rutaArchivo = String.Concat(String.Empty, carpetaDestino, CopiedTemplatesFolder, System.IO.Path.GetFileName(fichero), String.Empty)
                        System.IO.File.Delete(rutaArchivo)
                    Next
                End If

                For Each fichero In Directory.GetFiles(String.Concat(String.Empty, AppSettings.SixthDatabase, TemplatesFolderName), "*.adb")
                    rutaArchivo = String.Concat(String.Empty, AppSettings.SixthDatabase, TemplatesFolder, System.IO.Path.GetFileName(fichero), String.Empty)
                    FileCopy(rutaArchivo, String.Concat(String.Empty, carpetaDestino, CopiedTemplatesFolder, System.IO.Path.GetFileName(fichero), String.Empty))
                Next
            End If

            If AppSettings.FourthDatabase = AppSettings.SixthDatabase Then
                FileCopy(String.Concat(String.Empty, AppSettings.SixthDatabase, Place4File), String.Concat(String.Empty, carpetaDestino, Place4Copy))
                resumen = String.Concat(resumen, SummaryPlace4)
            End If

            If AppSettings.FifthDatabase = AppSettings.SixthDatabase Then
                FileCopy(String.Concat(String.Empty, AppSettings.SixthDatabase, Place5File), String.Concat(String.Empty, carpetaDestino, Place5Copy))
                resumen = String.Concat(resumen, SummaryPlace5)
            End If

            ' The end text and the summary go on different labels and are painted one after the
            ' other, with 1 second and then 5 seconds to read them.
            Temporizador.BodyLabel1.Text = AgUtils.FinBorradoFichero
            Temporizador.Refresh()
            Threading.Thread.Sleep(1000) 'dormir

            Temporizador.BodyLabel3.Text = resumen
            Temporizador.Refresh()
            Threading.Thread.Sleep(5000) 'dormir

            ' Temporizador is closed before LoadReminderSchedule runs, so any error box from that
            ' method appears without the progress window.
            Temporizador.Close()

            ' **********************************************************************
            LoadReminderSchedule()
            ' **********************************************************************

        Catch ex As Exception

            ' Every failure in the copying lands here. LoadReminderSchedule is not called on this
            ' path, so Timer2 keeps the state it had when the backup started.
            Temporizador.BodyLabel1.Text = AgUtils.Error_Otra
            Temporizador.Refresh()
            Threading.Thread.Sleep(5000) 'dormir

            Temporizador.Close()

        End Try

    End Sub

    ' ******************************************************************************
    Public Sub LoadReminderSchedule()

        ' Reads every record of the schedule file and finds the earliest copy time still ahead
        ' today, then sets Timer2 to tick each second when one exists and each hour when none
        ' does. Worked example at 07:00 on a Monday: record 1 is enabled on Monday at 10:00 and
        ' record 2 on Monday at 08:00. Record 1 arms 10:00. Record 2 is earlier, so it replaces
        ' 10:00 with 08:00 and its own folder. Timer2 then ticks every second.
        Dim contador As Integer

        ' Without the file the method changes nothing, and Timer2 and the fields keep whatever
        ' they held.
        If System.IO.File.Exists(String.Concat(String.Empty, AppSettings.SixthDatabase, ScheduleFile)) Then

            Dim lector As BinaryReader
            Dim flujo As IO.FileStream
            Dim ahora, fechaCopia As DateTime ' Para operar con fechas
            Dim carpeta As String
            Dim hora As Double

            ' The file is opened read-only. The reader and the stream are disposed in Finally,
            ' including after a failed read.
            flujo = New System.IO.FileStream(String.Concat(String.Empty, AppSettings.SixthDatabase, ScheduleFile), FileMode.Open, FileAccess.Read)
            lector = New BinaryReader(flujo)

            Try
                ' Timer2 stays off while the file is read. An empty file or a read error leaves it
                ' off, because only the end of a full pass turns it back on.
                Timer2.Enabled = False ' Apagamos el temporizador 2

                ' Each loop pass consumes one whole record. The loop stops when the position
                ' reaches the length, so a trailing partial record throws EndOfStreamException and
                ' goes to the catch.
                If flujo.Length > 0 Then ' Si el fichero tiene datos
                    Do
                        contador += 1 ' Incrementamos contador
                        If contador = 1 Then
                            ' *************************************************************************************
                            ' Leo el fichero para averiguar la opcion seleccionada
                            diasPrimeraCopia = 0
                            diasOtrasCopias = 0
                            carpeta = lector.ReadString
                            Dim domingo As Boolean = (lector.ReadInt32 = 1)
                            ahora = Now
                            If (domingo = True And ahora.DayOfWeek = DayOfWeek.Sunday) Then diasPrimeraCopia += 1
                            Dim lunes As Boolean = (lector.ReadInt32 = 1)
                            ahora = Now
                            If (lunes = True And ahora.DayOfWeek = DayOfWeek.Monday) Then diasPrimeraCopia += 1
                            Dim martes As Boolean = (lector.ReadInt32 = 1)
                            ahora = Now
                            If (martes = True And ahora.DayOfWeek = DayOfWeek.Tuesday) Then diasPrimeraCopia += 1
                            Dim miercoles As Boolean = (lector.ReadInt32 = 1)
                            ahora = Now
                            If (miercoles = True And ahora.DayOfWeek = DayOfWeek.Wednesday) Then diasPrimeraCopia += 1
                            Dim jueves As Boolean = (lector.ReadInt32 = 1)
                            ahora = Now
                            If (jueves = True And ahora.DayOfWeek = DayOfWeek.Thursday) Then diasPrimeraCopia += 1
                            Dim viernes As Boolean = (lector.ReadInt32 = 1)
                            ahora = Now
                            If (viernes = True And ahora.DayOfWeek = DayOfWeek.Friday) Then diasPrimeraCopia += 1
                            Dim sabado As Boolean = (lector.ReadInt32 = 1)
                            ahora = Now
                            If (sabado = True And ahora.DayOfWeek = DayOfWeek.Saturday) Then diasPrimeraCopia += 1
                            ' hora is an OLE Automation date number. The formatting below keeps
                            ' only its clock part and places it on today's date.
                            hora = lector.ReadDouble

                            If (diasPrimeraCopia > 0) Then

                                ahora = Now
                                ' Today's date is joined to the formatted stored value, and the
                                ' string is converted back to DateTime implicitly. The result
                                ' therefore depends on CopyDateFormat and TimeFormat parsing under the
                                ' current culture.
                                fechaCopia = Format(ahora.Date, CopyDateFormat) & Espacio & Format(DateTime.FromOADate(hora), TimeFormat)

                                ' A time already past today drops the record. With hora at 09:00
                                ' and Now at 10:30, diasPrimeraCopia goes back to 0 and
                                ' fechaProximaCopia keeps its old value.
                                If (fechaCopia > Now) Then
                                    fechaProximaCopia = fechaCopia
                                    carpetaProximaCopia = carpeta
                                Else
                                    diasPrimeraCopia = 0
                                End If

                            End If
                            ' *************************************************************************************
                        Else
                            ' *************************************************************************************
                            ' Leo el fichero para averiguar la opcion seleccionada
                            Dim copiaPendiente As Boolean = (diasOtrasCopias > 0)
                            ' copiaPendiente, taken just above from the previous value, tells
                            ' whether an earlier record after the first already armed a future
                            ' copy. The counter is reset here and given back one at the end of the
                            ' record, so that knowledge carries forward.
                            diasOtrasCopias = 0
                            carpeta = lector.ReadString
                            Dim domingo As Boolean = (lector.ReadInt32 = 1)
                            ahora = Now
                            If (domingo = True And ahora.DayOfWeek = DayOfWeek.Sunday) Then diasOtrasCopias += 1
                            Dim lunes As Boolean = (lector.ReadInt32 = 1)
                            ahora = Now
                            If (lunes = True And ahora.DayOfWeek = DayOfWeek.Monday) Then diasOtrasCopias += 1
                            Dim martes As Boolean = (lector.ReadInt32 = 1)
                            ahora = Now
                            If (martes = True And ahora.DayOfWeek = DayOfWeek.Tuesday) Then diasOtrasCopias += 1
                            Dim miercoles As Boolean = (lector.ReadInt32 = 1)
                            ahora = Now
                            If (miercoles = True And ahora.DayOfWeek = DayOfWeek.Wednesday) Then diasOtrasCopias += 1
                            Dim jueves As Boolean = (lector.ReadInt32 = 1)
                            ahora = Now
                            If (jueves = True And ahora.DayOfWeek = DayOfWeek.Thursday) Then diasOtrasCopias += 1
                            Dim viernes As Boolean = (lector.ReadInt32 = 1)
                            ahora = Now
                            If (viernes = True And ahora.DayOfWeek = DayOfWeek.Friday) Then diasOtrasCopias += 1
                            Dim sabado As Boolean = (lector.ReadInt32 = 1)
                            ahora = Now
                            If (sabado = True And ahora.DayOfWeek = DayOfWeek.Saturday) Then diasOtrasCopias += 1
                            hora = lector.ReadDouble

                            If (diasOtrasCopias > 0) Then

                                ahora = Now
                                fechaCopia = Format(ahora.Date, CopyDateFormat) & Espacio & Format(DateTime.FromOADate(hora), TimeFormat)

                                If (fechaCopia > Now) Then
                                    ' Once a copy is armed, by the first record or an earlier
                                    ' later one, only an earlier time replaces it. Otherwise this
                                    ' record's time is taken as it is, even if it is later than a
                                    ' stale fechaProximaCopia.
                                    If (diasPrimeraCopia > 0 Or copiaPendiente) Then
                                        If (fechaCopia < fechaProximaCopia) Then
                                            fechaProximaCopia = fechaCopia
                                            carpetaProximaCopia = carpeta
                                        End If
                                    Else
                                        fechaProximaCopia = fechaCopia
                                        carpetaProximaCopia = carpeta
                                    End If
                                Else
                                    diasOtrasCopias = 0
                                End If

                            End If
                            ' Keeps the counter above zero once any later record armed a copy, so
                            ' that the following records compare against fechaProximaCopia instead
                            ' of overwriting it.
                            If copiaPendiente Then diasOtrasCopias += 1
                            ' *************************************************************************************
                        End If

                    Loop Until flujo.Position = flujo.Length

                    ' With a copy armed, 1-second ticks let Timer2_Tick reach fechaProximaCopia to
                    ' the second. Otherwise Timer2 ticks hourly, and Timer2_Tick shortens the
                    ' interval to one second during hour 23 so that a tick can land on midnight.
                    If (diasPrimeraCopia > 0 Or diasOtrasCopias > 0) Then
                        Timer2.Interval = 1000 ' Cambiamos el tiempo del temporizador (1 Segundo)
                    Else
                        Timer2.Interval = 3600000 ' Cambiamos el tiempo del temporizador (60 Minutos)
                    End If

                    Timer2.Enabled = True ' Encendemos el temporizador
                End If

            Catch ex As Exception
                ' A read failure is shown here, and Timer2 stays disabled.
                MessageBox.Show(AgUtils.Error_Otra & ex.Message & vbNullString, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                lector.Dispose()
                flujo.Dispose()
            End Try

        End If

    End Sub
    ' ******************************************************************************

    Public Sub ShowPanel(ByVal indice As Integer)
        ' Embeds DivisionNotas in the main window's right panel and selects entry indice in its
        ' ComboBox1. The Notas1 to Notas15 menu items pass 1 to 15. An index outside the combo's
        ' item range throws, and the catch shows the message.
        Try

            ' Nos aseguramos de que el cursor esta en modo espera 
            Me.Cursor = Cursors.WaitCursor

            VentanaPrincipal.Show()

            ' Each flag tells whether its panel's form is open. Every panel handler closes all
            ' others but its own target.
            If AppSettings.IsAppointmentsViewOpen = True Then
                ' DivisionNotas is not in this list because it is the target, and it is reparented
                ' while it may already be open.
                VentanaCitas.Close()
            End If
            If AppSettings.IsRemindersViewOpen = True Then
                FormularioAvisos.Close()
            End If
            If AppSettings.IsContactsListOpen = True Then
                VentanaContactos.Close()
            End If
            If AppSettings.IsAnnotationsViewOpen = True Then
                VentanaAnotaciones.Close()
            End If
            If AppSettings.IsDiaryViewOpen = True Then
                CalendarioDos.Close()
            End If

            ' TopLevel must be False before Parent is set, because WinForms refuses to add a
            ' top-level form as a child control.
            DivisionNotas.TopLevel = False
            DivisionNotas.Parent = VentanaPrincipal.SplitContainer1.Panel2
            DivisionNotas.Show()
            VentanaPrincipal.WindowState = FormWindowState.Maximized

            ' The selection is made last, after the form is embedded and VentanaPrincipal
            ' maximized.
            DivisionNotas.ComboBox1.SelectedIndex = indice

        Catch ex As Exception
            MessageBox.Show(AgUtils.Error_Otra & ex.Message & vbNullString, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            ' Nos aseguramos de que el puntero del ratón regresa a la normalidad
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Stops all four timers, so no tick runs database or file work while the form is closing.
    ''' </summary>
    Private Sub MainForm2_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Timer1.Enabled = False
        Timer2.Enabled = False
        Timer3.Enabled = False
        Timer4.Enabled = False
    End Sub

    ''' <summary>
    ''' Any key release on the form clears the text that NotifyIcon1_MouseDown checks first.
    ''' </summary>
    Private Sub MainForm2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        textoTecleado = String.Empty
    End Sub

    ''' <summary>
    ''' At startup, shows the welcome balloon while the counter allows it, opens MarquesinaPrincipal
    ''' and arms the backup timer through LoadReminderSchedule.
    ''' </summary>
    Private Sub MainForm2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim contador As Integer = 0
        Try
            ' CInt throws on a non-numeric stored counter. The catch then shows the error, and
            ' MarquesinaPrincipal and LoadReminderSchedule are both skipped for this run.
            Me.Cursor = Cursors.WaitCursor
            ' Para ver si deseamos mostrar el mensaje de bienvenida
            contador = CInt(GetSetting("AgendaObreren", AjustesGenerales, Inicio, Uno))
            ' Starting from the default 1, the balloon appears on runs where the counter is 1 or
            ' 2. After two closings it stops appearing.
            If (contador < 3) Then
                ' Timeout given in milliseconds, here 8000.
                Me.NotifyIcon1.ShowBalloonTip(8000)
            End If

            ' *******************************************
            MarquesinaPrincipal.Show()

            ' Opcion de Temporizar Copia de seguridad.
            LoadReminderSchedule()
            ' ******************************************
        Catch ev As Exception
            MessageBox.Show(AgUtils.Error_Otra & ev.Message & vbNullString, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            ' Nos aseguramos de que el puntero del ratón regresa a la normalidad
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Closing raises FormClosing, which stops the four timers.
    ''' </summary>
    Private Sub NotifyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NotifyToolStripMenuItem.Click
        Close()
    End Sub

    Private Sub ActualizaciónDeFiestasOficialesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActualizaciónDeFiestasOficialesToolStripMenuItem.Click
        MarquesinaFinal.Show()
    End Sub

    ''' <summary>
    ''' Shows the appointments view. As in the other view handlers of this form apart from
    ''' ShowPanel, an exception is dropped by the empty catch, and only the cursor reset in Finally
    ''' runs.
    ''' </summary>
    Private Sub CitasOTareasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CitasOTareasToolStripMenuItem.Click
        Try
            ' Nos aseguramos de que el cursor esta en modo espera 
            Me.Cursor = Cursors.WaitCursor

            VentanaPrincipal.Show()
            If AppSettings.IsRemindersViewOpen = True Then
                FormularioAvisos.Close()
            End If
            If AppSettings.IsContactsListOpen = True Then
                VentanaContactos.Close()
            End If
            If AppSettings.IsAnnotationsViewOpen = True Then
                VentanaAnotaciones.Close()
            End If
            If AppSettings.IsNotesViewOpen = True Then
                DivisionNotas.Close()
            End If
            If AppSettings.IsDiaryViewOpen = True Then
                CalendarioDos.Close()
            End If

            ' TopLevel is switched off before Parent is assigned, as in ShowPanel.
            VentanaCitas.TopLevel = False
            VentanaCitas.Parent = VentanaPrincipal.SplitContainer1.Panel2
            VentanaCitas.Show()

            VentanaPrincipal.WindowState = FormWindowState.Maximized

        Catch ev As Exception


        Finally
            ' Nos aseguramos de que el puntero del ratón regresa a la normalidad
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' IsDirty is cleared after Show and Focus, so any change those calls cause does not count as
    ''' an edit.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        Dim formulario As New BookingForm
        formulario.Show()
        formulario.SubjectBox.Focus()
        formulario.IsDirty = False
    End Sub

    Private Sub AgendaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AgendaToolStripMenuItem.Click
        VentanaPrincipal.Show()
    End Sub

    ' ************************************************
    ' CODIGO QUE VIGILA LAS TAREAS QUE SE ACTIVAN
    ' EN EL PROGRAMA
    ' ************************************************
    Public Sub OnReminderTick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick

        ' Handles Timer1 ticks. It walks the parallel pending lists of ScheduleDatabase
        ' (PendingTimes, PendingKinds, PendingIds) and processes each item whose time has come:
        ' kind 1 plays the alarm sound, opens the record and marks it notified, and kind 2 plays
        ' the appointment sound, opens the entry and moves or deactivates its schedule. If any
        ' item was handled, ScheduleReminders runs once after the loop.
        Dim indice As Integer
        Dim lector As OleDbDataReader
        Dim hayCambios As Boolean = False
        Dim tipoFecha As Integer
        Dim fechaInicio, fechaFin, inicio, fin As Double

        Try

            ' The loop's upper bound is evaluated once, when the For starts, so PendingCount is
            ' fixed for this pass.
            For indice = 0 To ScheduleDatabase.PendingCount - 1

                ' VERFICACION DE LA FECHA DE LA TAREA

                If ScheduleDatabase.PendingTimes(indice) <= Now Then

                    ' TIPO DE TAREA Alarma o Cita
                    If ScheduleDatabase.PendingKinds(indice) = 1 Then

                        ' Timer1 stays off from here to the end of this method, and nothing in
                        ' this method turns it back on.
                        Timer1.Enabled = False

                        ' REPRODUCIR SONIDO, SI ESTA AUTORIZADO PARA ALARMAS
                        If GetSetting("AgendaObreren", Alarmas, TipoAlarma, AlarmaHabilitada) = AlarmEnabledValue Then

                            ' Sonido por defecto o archivo de sonido elegido
                            If GetSetting("AgendaObreren", Alarmas, TipoSonido, VentanaCitasAlarmasSonido) = VentanaCitasAlarmasSonido Then
                                ' A missing sound setting reads back as the default marker and
                                ' plays AlarmSoundFile. Any other stored value is taken as a file
                                ' name inside SoundsFolder.
                                My.Computer.Audio.Play(String.Concat(String.Empty, AppSettings.SixthDatabase, AlarmSoundFile), AudioPlayMode.Background)
                            Else
                                My.Computer.Audio.Play(AppSettings.SixthDatabase & SoundsFolder & GetSetting("AgendaObreren", Alarmas, TipoSonido, VentanaCitasAlarmasArchivoSonido), AudioPlayMode.Background)
                            End If
                        End If

                        ' The alarm's record form is loaded first, and then its Registro row gets
                        ' AVISADO = -1 through QueryMode.Alarmas.
                        ScheduleDatabase.LoadRecordForm(ScheduleDatabase.PendingIds(indice), 1)
                        DataAccess.EjecutarConsulta(CampoNotificarProximoEvento & CStr(ScheduleDatabase.PendingIds(indice)) & CierreConsulta, QueryMode.Alarmas, String.Empty)
                        hayCambios = True
                    ElseIf ScheduleDatabase.PendingKinds(indice) = 2 Then

                        ' Alarms compare their enable setting with AlarmEnabledValue, while appointments
                        ' convert it with CInt and expect 1. A non-numeric stored value throws
                        ' here and ends the whole tick.
                        Timer1.Enabled = False

                        ' REPRODUCIR SONIDO, SI ESTA AUTORIZADO PARA CITAS
                        If CInt(GetSetting("AgendaObreren", Citas, TipoAlarma, CitaHabilitada)) = 1 Then

                            ' Sonido por defecto o archivo de sonido elegido
                            If GetSetting("AgendaObreren", Citas, TipoSonidoCita, VentanaCitasAlarmasSonido) = VentanaCitasAlarmasSonido Then
                                ' Same choice of sound as for alarms, but read from the Citas
                                ' section.
                                My.Computer.Audio.Play(String.Concat(String.Empty, AppSettings.SixthDatabase, AlarmSoundFile), AudioPlayMode.Background)
                            Else
                                My.Computer.Audio.Play(AppSettings.SixthDatabase & SoundsFolder & GetSetting("AgendaObreren", Citas, TipoSonido, VentanaCitasAlarmasArchivoSonido), AudioPlayMode.Background)
                            End If
                        End If

                        ' The entry is loaded into its form before its schedule row is read and
                        ' updated.
                        EntryOperations.LoadEntryIntoForm(ScheduleDatabase.PendingIds(indice), 1)

                        ' The reader is opened through QueryMode.Citas. Every path below closes it
                        ' and then the Citas connection.
                        lector = DataAccess.AbrirLector(SelectReminderSchedule & CStr(ScheduleDatabase.PendingIds(indice)) & "", QueryMode.Citas)

                        If lector.HasRows Then

                            ' Only the first row is read, because the id selects a single
                            ' reminder.
                            lector.Read()
                            ' CInt and CDbl throw on a DBNull field. The reader is then still
                            ' open, and the check after the catch closes it.
                            tipoFecha = CInt(lector(RecurrenceField))
                            inicio = CDbl(lector(ScheduledField))
                            fin = CDbl(lector(HourField))

                            If Not (lector.IsClosed) Then lector.Close()
                            DataAccess.CerrarConexion(QueryMode.Citas)

                            ' VERFICACION CON TIPO DE FECHA ASIGNADO = 0
                            If tipoFecha = 0 Then

                                ' Type 0 takes the DeactivateReminder query. Any other type moves both start and
                                ' end forward with GetNextDueDate.
                                DataAccess.EjecutarConsulta(DeactivateReminder & CStr(ScheduleDatabase.PendingIds(indice)) & "", QueryMode.Citas, String.Empty)

                            Else ' COJO LAS FECHAS CORRECTAS

                                ' Both Agendado and Hora go through GetNextDueDate with the same
                                ' recurrence type, and the results are written back as OA date
                                ' numbers.
                                fechaInicio = ScheduleHelpers.GetNextDueDate(DateTime.FromOADate(inicio), tipoFecha)
                                fechaFin = ScheduleHelpers.GetNextDueDate(DateTime.FromOADate(fin), tipoFecha)

                                ' Replace, from position 1 with count -1, swaps every comma in
                                ' each number's text. On a culture with a decimal comma, 45123,375
                                ' becomes 45123.375 and is read by the SQL as one number.
                                DataAccess.EjecutarConsulta(String.Concat(UpdateReminderScheduled, Replace(CStr(fechaInicio), RemplazoComa, PuntoRem, 1, -1, CompareMethod.Binary), SetHour, Replace(CStr(fechaFin), RemplazoComa, PuntoRem, 1, -1, CompareMethod.Binary), WhereReminderId, CStr(ScheduleDatabase.PendingIds(indice)), String.Empty), QueryMode.Citas, String.Empty)

                                ' The reminders view is reloaded only for repeating appointments and
                                ' only when it is open (IsRemindersViewOpen). ViewMode values other than 0 to
                                ' 3 reload nothing.
                                If (AppSettings.IsRemindersViewOpen = True) Then

                                    ' -------------------------------------------------------------------------------------
                                    ' *** ALARMA COLOR INVERTIDO
                                    ' *** ALARMA COLOR ROJO PARPADEANTE
                                    ' *** ALARMA PROGRAMADA PARA VOLVER A AVISAR
                                    ' -------------------------------------------------------------------------------------
                                    If (FormularioAvisos.ViewMode = 0) Then
                                        ' ViewMode selects the reload: 0 the grid, 1 the day view,
                                        ' 2 and 3 the calendar range with 60 and 25 as arguments.
                                        FormularioAvisos.ReloadGrid()
                                    ElseIf (FormularioAvisos.ViewMode = 1) Then
                                        FormularioAvisos.LoadDayView()
                                    ElseIf (FormularioAvisos.ViewMode = 2) Then
                                        FormularioAvisos.LoadCalendarRange(60)
                                    ElseIf (FormularioAvisos.ViewMode = 3) Then
                                        FormularioAvisos.LoadCalendarRange(25)
                                    End If

                                End If
                            End If

                        Else
                            ' With no row, nothing is updated, but hayCambios is still set below,
                            ' so the pending lists are rebuilt.
                            lector.Close()
                            DataAccess.CerrarConexion(QueryMode.Citas)
                        End If

                        hayCambios = True
                    End If
                End If
            Next

            ' *************************************************************
            ' AVISO DEL PROXIMO EVENTO A LA HORA INDICADA
            ' *************************************************************
            If (Now.Hour & SeparadorHora & Now.Minute & SeparadorHora & Now.Second = NextEventNoticeTime) Then
                ' The time is built without zero padding: 9:05:00 becomes 9, 5 and 0 joined by
                ' SeparadorHora. NextEventNoticeTime must be stored the same way, and it only
                ' matches if a tick lands in that second while Timer1 is on.
                AppSettings.VerificarAvisoProximoEvento()
                ' Runs only in the tick whose unpadded clock text matches NextEventNoticeTime,
                ' after all due items of the tick are handled.
                Threading.Thread.Sleep(200)
            End If

        Catch ex As Exception
            MessageBox.Show(AgUtils.Error_Otra & ex.Message & vbNullString, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

        ' Covers an exception thrown while the reader was open, such as a failed conversion.
        ' lector is still Nothing when no appointment came due, and the IsNot check skips it then.
        If lector IsNot Nothing AndAlso Not lector.IsClosed Then
            lector.Close()
            DataAccess.CerrarConexion(QueryMode.Citas)
        End If

        ' The pending lists are rebuilt only when something fired, and only once per tick however
        ' many items were handled.
        If hayCambios = True Then
            ScheduleDatabase.ScheduleReminders()
        End If

    End Sub

    ' ***************************************************************
    ' AL CERRARSE EL GLOBO DE AVISO SE INCREMENTA EL CONTADOR
    ' ***************************************************************
    Private Sub NotifyIcon1_BalloonTipClosed(ByVal sender As Object, ByVal e As EventArgs) Handles NotifyIcon1.BalloonTipClosed
        ' Reads the same counter as Load. A non-numeric stored value makes CInt throw here as
        ' well.
        Dim contador As Integer = 0
        contador = CInt(GetSetting("AgendaObreren", AjustesGenerales, Inicio, Uno))
        ' Stored back as text, so a stored 2 becomes "3".
        SaveSetting("AgendaObreren", AjustesGenerales, Inicio, CStr(contador + 1))
    End Sub

    Private Sub NotifyIcon1_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles NotifyIcon1.DoubleClick
        MessageBox.Show(AgUtils.Error_Menor_11, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Opens a new entry form with its record label hidden and the caret in the body text.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        Dim formulario As New EntryForm
        formulario.Show()
        formulario.RecordLabel.Visible = False
        formulario.BodyText.Focus()
    End Sub

    Private Sub AvisosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AvisosToolStripMenuItem.Click
        Try
            ' Nos aseguramos de que el cursor esta en modo espera 
            Me.Cursor = Cursors.WaitCursor

            VentanaPrincipal.Show()
            If AppSettings.IsAppointmentsViewOpen = True Then
                VentanaCitas.Close()
            End If
            If AppSettings.IsContactsListOpen = True Then
                VentanaContactos.Close()
            End If
            If AppSettings.IsAnnotationsViewOpen = True Then
                VentanaAnotaciones.Close()
            End If
            If AppSettings.IsNotesViewOpen = True Then
                DivisionNotas.Close()
            End If
            If AppSettings.IsDiaryViewOpen = True Then
                CalendarioDos.Close()
            End If

            FormularioAvisos.TopLevel = False
            FormularioAvisos.Parent = VentanaPrincipal.SplitContainer1.Panel2
            FormularioAvisos.Show()
            VentanaPrincipal.WindowState = FormWindowState.Maximized

        Catch ev As Exception


        Finally
            ' Nos aseguramos de que el puntero del ratón regresa a la normalidad
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub ContactosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContactosToolStripMenuItem.Click
        Try
            ' Nos aseguramos de que el cursor esta en modo espera 
            Me.Cursor = Cursors.WaitCursor

            VentanaPrincipal.Show()
            If AppSettings.IsAppointmentsViewOpen = True Then
                VentanaCitas.Close()
            End If
            If AppSettings.IsRemindersViewOpen = True Then
                FormularioAvisos.Close()
            End If
            If AppSettings.IsAnnotationsViewOpen = True Then
                VentanaAnotaciones.Close()
            End If
            If AppSettings.IsNotesViewOpen = True Then
                DivisionNotas.Close()
            End If
            If AppSettings.IsDiaryViewOpen = True Then
                CalendarioDos.Close()
            End If
            VentanaContactos.TopLevel = False
            VentanaContactos.Parent = VentanaPrincipal.SplitContainer1.Panel2
            VentanaContactos.Show()
            VentanaPrincipal.WindowState = FormWindowState.Maximized

        Catch ev As Exception


        Finally
            ' Nos aseguramos de que el puntero del ratón regresa a la normalidad
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        Dim formulario As New MainForm3
        formulario.Show()
    End Sub

    Private Sub AnotacionesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnotacionesToolStripMenuItem.Click
        Try
            ' Nos aseguramos de que el cursor esta en modo espera 
            Me.Cursor = Cursors.WaitCursor
            VentanaPrincipal.Show()

            If AppSettings.IsAppointmentsViewOpen = True Then
                VentanaCitas.Close()
            End If
            If AppSettings.IsRemindersViewOpen = True Then
                FormularioAvisos.Close()
            End If
            If AppSettings.IsContactsListOpen = True Then
                VentanaContactos.Close()
            End If
            If AppSettings.IsNotesViewOpen = True Then
                DivisionNotas.Close()
            End If
            If AppSettings.IsDiaryViewOpen = True Then
                CalendarioDos.Close()
            End If

            ' LoadDatabaseValue gives the stored key. A non-empty key puts FormularioPassword in
            ' front of the annotations view.
            Dim clave As String = ScheduleHelpers.LoadDatabaseValue()
            If clave <> String.Empty Then

                ' Cancelling or entering a wrong key exits. Exit Sub inside Try still runs
                ' Finally, so the cursor is reset, but the other views have already been closed
                ' above.
                If (FormularioPassword.ShowDialog = DialogResult.OK) Then
                    If (FormularioPassword.PasswordBox.Text <> clave) Then
                        MessageBox.Show(AgUtils.Error_Menor_2, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If

            End If
            VentanaAnotaciones.TopLevel = False
            VentanaAnotaciones.Parent = VentanaPrincipal.SplitContainer1.Panel2
            VentanaAnotaciones.Show()

            VentanaPrincipal.WindowState = FormWindowState.Maximized
            ' Called after the view is shown, with the date of LastRunTime as a whole-day OA date
            ' number.
            AppSettings.CrearBUSinPassword(AppSettings.LastRunTime.Date.ToOADate)

            ' LockButton shows whether a key is stored.
            If clave <> String.Empty Then
                VentanaAnotaciones.LockButton.Checked = True
            Else
                VentanaAnotaciones.LockButton.Checked = False
            End If

        Catch ev As Exception


        Finally
            ' Nos aseguramos de que el puntero del ratón regresa a la normalidad
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub NotasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NotasToolStripMenuItem.Click
        Try
            ' Nos aseguramos de que el cursor esta en modo espera 
            Me.Cursor = Cursors.WaitCursor

            VentanaPrincipal.Show()
            If AppSettings.IsAppointmentsViewOpen = True Then
                VentanaCitas.Close()
            End If
            If AppSettings.IsRemindersViewOpen = True Then
                FormularioAvisos.Close()
            End If
            If AppSettings.IsContactsListOpen = True Then
                VentanaContactos.Close()
            End If
            If AppSettings.IsAnnotationsViewOpen = True Then
                VentanaAnotaciones.Close()
            End If
            If AppSettings.IsDiaryViewOpen = True Then
                CalendarioDos.Close()
            End If

            DivisionNotas.TopLevel = False
            DivisionNotas.Parent = VentanaPrincipal.SplitContainer1.Panel2
            ' Unlike ShowPanel, this handler maximizes DivisionNotas itself instead of
            ' VentanaPrincipal and leaves the combo selection as it was.
            DivisionNotas.WindowState = FormWindowState.Maximized
            DivisionNotas.Show()

        Catch ev As Exception


        Finally
            ' Nos aseguramos de que el puntero del ratón regresa a la normalidad
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Dim formulario As New DocumentEditorForm
        ' CStr(Now) follows the current culture's date and time format.
        formulario.GetStatusLabel.Text = CStr(Now)
        formulario.Show()
    End Sub

    ' *************************
    Private Sub NotasToolStripMenuItem_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles NotasToolStripMenuItem.MouseEnter
        ' Each time the pointer enters the Notas menu, its fifteen item captions are refreshed
        ' from NotasCab, so renamed notes show without a restart.
        Try
            ' Only rows with Numero below 16 and Sin_Mas below 2 are returned, in Numero order.
            ' Numero 1 to 15 map to the fixed items; any other value matches no Case and is
            ' skipped.
            Dim lector As OleDbDataReader = DataAccess.AbrirLector("Select Titulo, Numero from NotasCab where Numero < 16 and Sin_Mas < 2 order by Numero", QueryMode.Notas)
            If lector.HasRows Then
                While lector.Read
                    Select Case CInt(lector("Numero"))
                        Case 1
                            ' Items with no matching row keep their previous caption.
                            Notas1ToolStripMenuItem.Text = CStr(lector("Titulo"))
                        Case 2
                            Notas2ToolStripMenuItem.Text = CStr(lector("Titulo"))
                        Case 3
                            Notas3ToolStripMenuItem.Text = CStr(lector("Titulo"))
                        Case 4
                            Notas4ToolStripMenuItem.Text = CStr(lector("Titulo"))
                        Case 5
                            Notas5ToolStripMenuItem.Text = CStr(lector("Titulo"))
                        Case 6
                            Notas6ToolStripMenuItem.Text = CStr(lector("Titulo"))
                        Case 7
                            Notas7ToolStripMenuItem.Text = CStr(lector("Titulo"))
                        Case 8
                            Notas8ToolStripMenuItem.Text = CStr(lector("Titulo"))
                        Case 9
                            Notas9ToolStripMenuItem.Text = CStr(lector("Titulo"))
                        Case 10
                            Notas10ToolStripMenuItem.Text = CStr(lector("Titulo"))
                        Case 11
                            Notas11ToolStripMenuItem.Text = CStr(lector("Titulo"))
                        Case 12
                            Notas12ToolStripMenuItem.Text = CStr(lector("Titulo"))
                        Case 13
                            Notas13ToolStripMenuItem.Text = CStr(lector("Titulo"))
                        Case 14
                            Notas14ToolStripMenuItem.Text = CStr(lector("Titulo"))
                        Case 15
                            Notas15ToolStripMenuItem.Text = CStr(lector("Titulo"))
                    End Select

                End While
            End If
            ' CerrarConexion is reached only when no exception occurred. Errors are dropped, and
            ' the captions stay as they were.
            DataAccess.CerrarConexion(QueryMode.Notas)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Notas1ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Notas1ToolStripMenuItem.Click
        ' Each numbered item passes its own number, which ShowPanel uses as the combo index.
        ShowPanel(1)
    End Sub

    Private Sub Notas2ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Notas2ToolStripMenuItem.Click
        ShowPanel(2)
    End Sub

    Private Sub Notas3ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Notas3ToolStripMenuItem.Click
        ShowPanel(3)
    End Sub

    Private Sub Notas4ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Notas4ToolStripMenuItem.Click
        ShowPanel(4)
    End Sub

    Private Sub Notas5ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Notas5ToolStripMenuItem.Click
        ShowPanel(5)
    End Sub

    Private Sub Notas6ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Notas6ToolStripMenuItem.Click
        ShowPanel(6)
    End Sub

    Private Sub Notas7ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Notas7ToolStripMenuItem.Click
        ShowPanel(7)
    End Sub

    Private Sub Notas8ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Notas8ToolStripMenuItem.Click
        ShowPanel(8)
    End Sub

    Private Sub Notas9ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Notas9ToolStripMenuItem.Click
        ShowPanel(9)
    End Sub

    Private Sub Notas10ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Notas10ToolStripMenuItem.Click
        ShowPanel(10)
    End Sub

    Private Sub Notas11ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Notas11ToolStripMenuItem.Click
        ShowPanel(11)
    End Sub

    Private Sub Notas12ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Notas12ToolStripMenuItem.Click
        ShowPanel(12)
    End Sub

    Private Sub Notas13ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Notas13ToolStripMenuItem.Click
        ShowPanel(13)
    End Sub

    Private Sub Notas14ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Notas14ToolStripMenuItem.Click
        ShowPanel(14)
    End Sub

    Private Sub Notas15ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Notas15ToolStripMenuItem.Click
        ShowPanel(15)
    End Sub

    Private Sub CalendarioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalendarioToolStripMenuItem.Click

        Try

            ' Nos aseguramos de que el cursor esta en modo espera 
            Me.Cursor = Cursors.WaitCursor

            VentanaPrincipal.Show()
            If AppSettings.IsAppointmentsViewOpen = True Then
                VentanaCitas.Close()
            End If
            If AppSettings.IsRemindersViewOpen = True Then
                FormularioAvisos.Close()
            End If
            If AppSettings.IsContactsListOpen = True Then
                VentanaContactos.Close()
            End If
            If AppSettings.IsAnnotationsViewOpen = True Then
                VentanaAnotaciones.Close()
            End If
            If AppSettings.IsNotesViewOpen = True Then
                DivisionNotas.Close()
            End If

            ' ********************************************************
            CalendarioDos.TopLevel = False
            CalendarioDos.Parent = VentanaPrincipal.SplitContainer1.Panel2
            ' Date and ShowDate are both set to today before Show, so the calendar opens on today
            ' whatever it showed before.
            CalendarioDos.DbiMonth1.Date = Now.Date
            CalendarioDos.DbiMonth1.ShowDate = Now.Date
            CalendarioDos.Show()
            VentanaPrincipal.WindowState = FormWindowState.Maximized
            ' **********************************************************
        Catch ev As Exception


        Finally
            ' Nos aseguramos de que el puntero del ratón regresa a la normalidad
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        MarquesinaFinalHistorial.Show()
    End Sub

    ' ***************************************************************
    ' MOSTRAR LA VENTANA ELEGIDA CON EL BOTON IZQUIERDO DEL RATON
    ' ***************************************************************
    Private Sub NotifyIcon1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseDown
        ' The typed-text check comes first; while the text matches, clicks of any button only show
        ' the message and nothing is dispatched.
        If (textoTecleado = "El archivo no existe") Then
            MsgBox("El archivo no existe")
        ElseIf (e.Button = MouseButtons.Left) Then
            ' Only the left button dispatches; the right button opens ContextMenuStrip1 through
            ' the NotifyIcon. The option comes from the registry, with StartNewTask by default.
            Try
                ' Only the left button dispatches. The stored StartWindowKey value picks which
                ' menu handler runs, and StartNewTask is used by default.
                Dim opcion As String
                ' MOSTRAR LA VENTANA ELEGIDA EN LOS AJUSTES
                opcion = GetSetting("AgendaObreren", MenuInicio, StartWindowKey, StartNewTask)
                ' A stored value that matches none of the Start constants opens nothing.
                If (opcion = StartNewTask) Then
                    ' The handlers are called directly with the mouse event's sender and
                    ' arguments, and none of them reads either.
                    ToolStripMenuItem3_Click(sender, e)
                ElseIf (opcion = StartNewReminder) Then
                    ToolStripMenuItem2_Click(sender, e)
                ElseIf (opcion = StartNewContact) Then
                    ToolStripMenuItem5_Click(sender, e)
                ElseIf (opcion = StartNewNote) Then
                    ToolStripMenuItem1_Click(sender, e)
                ElseIf (opcion = StartAppointments) Then
                    CitasOTareasToolStripMenuItem_Click(sender, e)
                ElseIf (opcion = StartReminders) Then
                    AvisosToolStripMenuItem_Click(sender, e)
                ElseIf (opcion = StartContacts) Then
                    ContactosToolStripMenuItem_Click(sender, e)
                ElseIf (opcion = StartAnnotations) Then
                    AnotacionesToolStripMenuItem_Click(sender, e)
                ElseIf (opcion = StartNotes) Then
                    NotasToolStripMenuItem_Click(sender, e)
                ElseIf (opcion = StartCalendar) Then
                    CalendarioToolStripMenuItem_Click(sender, e)
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub RealizarOProgramarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RealizarOProgramarToolStripMenuItem.Click
        AjustesCopiasSeguridad.Show()
    End Sub

    ' ***************************************************************
    ' VIGILA LA HORA DE LA PROXIMA COPIA DE SEGURIDAD PROGRAMADA
    ' ***************************************************************
    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer2.Tick
        ' Handles Timer2 ticks. It starts the armed backup once its time is reached and reloads
        ' the schedule at midnight, so each new day gets its own weekday flags. Worked example: in
        ' hourly mode a tick at 23:20 switches Timer2 to 1 second, the tick at 00:00:00 sets
        ' recargar, and LoadReminderSchedule then recomputes the counters for the new weekday.
        Dim recargar As Boolean = False
        Try
            ' The midnight test is made before any backup runs, so a backup that takes several
            ' seconds cannot make it miss this tick's reload.
            If Format(Now, TimeFormat) = HoraRecarga Then
                recargar = True
            End If
            ' Only the hourly mode is shortened, and only once a tick lands in hour 23. The reload
            ' at midnight may set the interval back to an hour.
            If Timer2.Interval = 3600000 Then
                If Now.Hour = 23 Then
                    Timer2.Interval = 1000
                End If
            End If
            ' With both counters at zero no copy is armed, and fechaProximaCopia is ignored even
            ' when it holds a past time.
            If (diasPrimeraCopia > 0 Or diasOtrasCopias > 0) AndAlso fechaProximaCopia <= Now Then
                ' Timer2 is disabled before the backup, and only a successful BackupDataFiles
                ' turns it back on, through LoadReminderSchedule.
                Timer2.Enabled = False
                BackupDataFiles(carpetaProximaCopia)
            End If
            ' A reload after a midnight backup replaces the state that the backup's own reload
            ' left behind.
            If recargar = True Then
                LoadReminderSchedule()
            End If
        Catch ex As Exception
            ' Any exception in the tick leaves Timer2 off until LoadReminderSchedule runs again.
            Timer2.Enabled = False
            MessageBox.Show(AgUtils.Error_Otra & ex.Message & vbNullString, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub RestaurarDatosDesdeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RestaurarDatosDesdeToolStripMenuItem.Click
        RestaurarDatos.Show()
    End Sub

    Private Sub ModificarOnomásticasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModificarOnomásticasToolStripMenuItem.Click
        ModificarOnomasticas.Show()
    End Sub

    Private Sub ImportarDatosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportarDatosToolStripMenuItem.Click
        CopiarDatosExter.Show()
    End Sub

    Private Sub ActualizaciónDelProgramaPorInternetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActualizaciónDelProgramaPorInternetToolStripMenuItem.Click
        ActualizarPrograma.Show()
    End Sub

    ' ***************************************************************
    ' COMPROBAR SI HAY UNA NUEVA VERSION DEL PROGRAMA
    ' ***************************************************************
    Private Sub Timer3_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer3.Tick
        ' The timer disables itself first, so the update check runs once each time Timer3 is
        ' enabled.
        Timer3.Enabled = False
        ' CurrentDeployment is only available to a ClickOnce network-deployed application; outside
        ' one it throws InvalidDeploymentException, so the check is skipped there.
        If System.Deployment.Application.ApplicationDeployment.IsNetworkDeployed Then
            Dim despliegue As System.Deployment.Application.ApplicationDeployment
            Dim hayVersion As Boolean = False
            despliegue = System.Deployment.Application.ApplicationDeployment.CurrentDeployment
            Try
                ' CheckForUpdate contacts the deployment location. Only download failures are
                ' caught; other exceptions leave the tick.
                hayVersion = despliegue.CheckForUpdate()
                If hayVersion AndAlso MessageBox.Show(AgUtils.HayActualizacion, AppSettings.ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    ActualizarPrograma.Show()
                End If
            Catch ex As System.Deployment.Application.DeploymentDownloadException
            End Try
        End If
    End Sub

    Private Sub RegistroToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegistroToolStripMenuItem.Click
        VentanaRegistro.Show()
    End Sub

    Private Sub AyudaDelProgramaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AyudaDelProgramaToolStripMenuItem.Click
        Help.ShowHelp(Me, Fichero_Ayuda, HelpNavigator.TopicId, HelpTopicId)
    End Sub

    Private Sub AcercaDeToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AcercaDeToolStripMenuItem1.Click
        VentanaMicrosoft.Show()
    End Sub

    ' ***************************************************************
    ' SI HAY DATOS MAS RECIENTES, VOLVER A PROGRAMAR LOS AVISOS.
    ' ***************************************************************
    Private Sub Timer4_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer4.Tick

        ' Handles Timer4 ticks. It polls the reloj change stamp in both databases and rebuilds the
        ' pending reminders whenever either stamp rose since the last tick. Any error is dropped
        ' by the empty catch, and the stored stamps keep their old values.
        Try

            ' The same MAX(COMIENZO) query is run once through QueryMode.Citas here and once
            ' through QueryMode.Alarmas below.
            Dim i As Double = DataAccess.ObtenerValor(ConsultaUltimaFecha, QueryMode.Citas) ' Fecha 
            ' Only an increase counts; an equal or lower stamp leaves StoredValueA unchanged.
            If i > StoredValueA Then
                StoredValueA = i
                ScheduleDatabase.ScheduleReminders()
            End If

            Dim j As Double = DataAccess.ObtenerValor(ConsultaUltimaFecha, QueryMode.Alarmas) ' Fecha 
            If j > StoredValueB Then
                StoredValueB = j
                ' When both stamps rose in the same tick, ScheduleReminders runs twice.
                ScheduleDatabase.ScheduleReminders()
            End If

        Catch ex As Exception

        End Try

    End Sub
    ' ***************************************************************
End Class
