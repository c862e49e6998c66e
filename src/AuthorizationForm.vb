Imports System.IO
Imports System.Data.OleDb
Imports Microsoft.Win32

''' <summary>
''' Startup gate form. Its load handler prepares the data folder and copies in any missing
''' databases. It loads or creates the sequence number, asks for the main password when one is set,
''' and settles the folder and flag of each of the five places of work. It then checks the licence
''' and starts tmrTimer1. The tick handler opens the main window on its saved start view, then
''' closes this form.
''' </summary>
Public NotInheritable Class AuthorizationForm
    ' Variables de la Forma.
    Private bltVisibleMensage As MessageBoxButtons = MessageBoxButtons.OK
    Private bltResultMensaje As DialogResult
    ''' <summary>
    ''' Set once at load to the data folder path. The same text goes into AppSettings.SixthDatabase,
    ''' and every later path in this form is built from that setting instead.
    ''' </summary>
    Private dbDataDir As String
    Private dbDataDirSecond As String
    ''' <summary>
    ''' Working text for a new sequence number. It is only filled when Secuencial.dat does not exist
    ''' yet.
    ''' </summary>
    Private strSecuencial As String
    Private curr_id As Object

    ' Data folder (under the user's application data) and what the gate keeps there. Each file name
    ' starts with a separator, so it joins the program folder as well as the data folder, which ends
    ' with one (MainForm2 and UpdateForm join names to it directly).
    Friend Const gs_Carpeta_Raiz As String = "/AgendaObreren/"
    ''' <summary>
    ''' Subfolders of the data folder: BD, Respaldo, Sonidos and Plantillas. Load creates each one
    ''' when absent, and a failed creation ends the program.
    ''' </summary>
    Friend Const gs_Carpeta_BD As String = "/BD"
    Friend Const gs_Carpeta_BD_Respaldo As String = "/Respaldo"
    Friend Const gs_Carpeta_Sonidos As String = "/Sonidos"
    Friend Const gs_Carpeta_Plantillas As String = "/Plantillas"
    ''' <summary>
    ''' The log is only written when missing. Its single line is the data folder path.
    ''' </summary>
    Friend Const log_BD_Archivo As String = "/AgendaObreren.log"
    ''' <summary>
    ''' Holds one Long written with BinaryWriter.Write, which is 8 bytes, and read back with
    ''' ReadInt64. No other data is stored in the file.
    ''' </summary>
    Friend Const gs_BD_Sec As String = "/Secuencial.dat"

    ' Databases shipped beside the program and copied to the data folder (names as MainForm2's backup and HolidaysForm give them).
    Friend Const gs_BD As String = "/ObrerenAgenda2010.adb"
    Friend Const gs_BD_Contactos As String = "/AgendaObreren.accdb"
    Friend Const gs_BD_Maestro As String = "/garagen.mdb"
    Friend Const gs_BD_Bakup As String = "/backup.adb"
    Friend Const gs_BD_Control As String = "/dbiddaten.mdb"
    Friend Const gs_BD_Co_Loc_BD As String = "/AgendaLugar5.adb"
    Friend Const gs_BD_Auxiliar1 As String = "/AgendaLugar3.adb"
    Friend Const gs_BD_Auxiliar2 As String = "/AgendaLugar4.adb"

    ' The database of each place of work (in its own folder, or in the data folder).
    Friend Const gs_BD_Lugar1 As String = gs_BD_Contactos
    ''' <summary>
    ''' Each place reuses the file name of a database copied at load. When a place has no .id file,
    ''' its check opens that local copy: place 1 the contacts database, place 2 the control one,
    ''' places 3 and 4 the two auxiliaries. Place 5 uses gs_BD_Co_Loc_BD directly.
    ''' </summary>
    Friend Const gs_BD_Lugar2 As String = gs_BD_Control
    Friend Const gs_BD_Lugar3 As String = gs_BD_Auxiliar1
    Friend Const gs_BD_Lugar4 As String = gs_BD_Auxiliar2
    ' Files that hold the folder of a place of work.
    Friend Const gs_BD_ID_Lugar1 As String = "/Lugar1.id"
    ''' <summary>
    ''' Each .id file is read with BinaryReader.ReadString, so it must hold one length-prefixed
    ''' string. That string is the folder path of the place, which is joined straight to the place's
    ''' file name.
    ''' </summary>
    Friend Const gs_BD_ID_Lugar2 As String = "/Lugar2.id"
    Friend Const gs_BD_ID_Lugar3 As String = "/Lugar3.id"
    Friend Const gs_BD_ID_Lugar4 As String = "/Lugar4.id"
    Friend Const gs_BD_ID_Lugar5 As String = "/Lugar5.id"

    ' Connection strings: gs_OleDb_Jet & folder & one of these.
    Friend Const gs_OleDb_Jet As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source="
    ''' <summary>
    ''' Each of these appends a database file name and the Jet database password property. A full
    ''' connection string is this prefix, then a folder, then one of these values.
    ''' </summary>
    Friend Const gs_BD_Psw As String = gs_BD & ";Jet OLEDB:Database Password=<PASSWORD_6>"
    Friend Const gs_BD_Psw_Lugar1 As String = gs_BD_Lugar1 & ";Jet OLEDB:Database Password=<PASSWORD_1>"
    Friend Const gs_BD_Psw_Lugar2 As String = gs_BD_Lugar2 & ";Jet OLEDB:Database Password=<PASSWORD_2>"
    Friend Const gs_BD_Psw_Lugar3 As String = gs_BD_Lugar3 & ";Jet OLEDB:Database Password=<PASSWORD_3>"
    Friend Const gs_BD_Psw_Lugar4 As String = gs_BD_Lugar4 & ";Jet OLEDB:Database Password=<PASSWORD_4>"
    Friend Const gs_BD_Psw_Lugar5 As String = gs_BD_Co_Loc_BD & ";Jet OLEDB:Database Password=<PASSWORD_5>"
    ''' <summary>
    ''' Same text as gs_BD_Psw_Lugar5. Only the check against the data folder for place 5 uses this
    ''' name.
    ''' </summary>
    Friend Const gs_BD_Psw_Lugar5_Local As String = gs_BD_Co_Loc_BD & ";Jet OLEDB:Database Password=<PASSWORD_5>"

    ' Values of beneficiario's place columns and of the registry: a place is open with its key
    ' when its column holds gs_OleDb_CTRLSYSTL.
    Friend Const gs_OleDb_Empty As String = ""
    ''' <summary>
    ''' A place stored in the data folder is opened only when its column equals this exact text. A
    ''' place in its own folder is opened when its column holds any non-empty text. It is also the
    ''' default of the CONTROL\CTRLSYSTEM registry value, so a missing value counts as enabled.
    ''' </summary>
    Friend Const gs_OleDb_CTRLSYSTL As String = "CTRLSYSTL"
    ' Start module (registry BD_C\STE_DB\MODULO_S): the view the main window opens with.
    Friend Const gs_OleDb_MODULO_A As String = "A"
    ''' <summary>
    ''' When MODULO_S holds this value, the tick handler never shows the main window.
    ''' </summary>
    Friend Const gs_OleDb_INACTIVO As String = "INACTIVO"
    Friend Const gs_OleDb_ALARM As String = "ALARM"
    Friend Const gs_OleDb_DATE As String = "DATE"
    Friend Const gs_OleDb_DBI As String = "DBI"
    Friend Const gs_OleDb_METERS As String = "METERS"

    ' Licence files in the data folder (names as UpdateForm and ActivationForm give them).
    Friend Const gs_BD_CTL_SYSTEM As String = "/Licencia.dat"
    Friend Const gs_FileFAC As String = "/Licencia.Loadp"
    Friend Const gs_FileKey As String = "/licd.dat"
    ' The program's autostart entry.
    Friend Const gs_RegisterKey As String = "Software\Microsoft\Windows\CurrentVersion\Run"
    Friend Const gs_RegisterNameKey As String = "AgendaObreren"

    ''' <summary>
    ''' Runs in this order: folders and log, database copies, sequence number, main password, places
    ''' 1 to 5, data access object, licence, timer. Each place depends on SixthDatabase being set
    ''' first. Any End inside stops the whole program at once, not just this form.
    ''' </summary>
    Private Sub AuthorizationForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim connection As OleDbConnection
        Dim cmd As New OleDbCommand
        Dim reader As OleDbDataReader
        Dim BInfo As BinaryReader
        Dim fileStreamArch As FileStream
        Dim strConnection As String
        Dim stAppPath As String = Application.StartupPath
        Dim strInfoApp As String = String.Empty
        Dim binWriter As BinaryWriter
        Dim strSubstring_Loc As String
        Dim BInfoFAC As BinaryWriter
        Dim requestHtmlInformacion As String
        Dim iController As Integer
        Dim iOID As Long
        Dim strClave As String
        Dim strClaveIngresada As String
        Dim streamInfoHD As String = String.Empty
        Dim strInfoApp_Banco As String = String.Empty
        Dim lngInfoEvaluacion As Long = 0

        ' Today carries no time part, so LastRunTime holds only the date of this run.
        AppSettings.LastRunTime = Today

        ' Verificar Existencia de Carpetas y Archivos
        dbDataDir = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & gs_Carpeta_Raiz
        ' SixthDatabase serves two purposes. It is the base of every data file path, and it is the
        ' fallback folder given to any place whose own folder fails a check.
        AppSettings.SixthDatabase = dbDataDir

        ' Verificar si la carpeta de la Agenda existe
        If Not Directory.Exists(dbDataDir) Then
            Try
                Directory.CreateDirectory(dbDataDir)
            Catch ex As IOException
                MessageBox.Show(ex.Message)
                MessageBox.Show("No Existe o No se puede Crear la Carpeta de Agenda. Consulte con el Administrador de Red", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End
            End Try
        End If

        ' Verificar si el archivo de Log existe
        If Not File.Exists(AppSettings.SixthDatabase & log_BD_Archivo) Then
            Try
                Dim logBD As New StreamWriter(AppSettings.SixthDatabase & log_BD_Archivo)
                logBD.WriteLine(AppSettings.SixthDatabase)
                logBD.Close()
            Catch ex As IOException
                MessageBox.Show("No Existe o No se puede Crear la Carpeta de Agenda. Consulte con el Administrador de Red" & vbCrLf & ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End
            End Try
        End If

        ' Verificar si las carpetas de la BD, de Respaldo, de Sonidos y de Plantillas existen
        Try
            ' The four subfolders share one handler. The first one that fails to be created stops
            ' the rest, and the program ends.
            If Not Directory.Exists(AppSettings.SixthDatabase & gs_Carpeta_BD) Then
                Directory.CreateDirectory(AppSettings.SixthDatabase & gs_Carpeta_BD)
            End If

            If Not Directory.Exists(AppSettings.SixthDatabase & gs_Carpeta_BD_Respaldo) Then
                Directory.CreateDirectory(AppSettings.SixthDatabase & gs_Carpeta_BD_Respaldo)
            End If

            If Not Directory.Exists(AppSettings.SixthDatabase & gs_Carpeta_Sonidos) Then
                Directory.CreateDirectory(AppSettings.SixthDatabase & gs_Carpeta_Sonidos)
            End If

            If Not Directory.Exists(AppSettings.SixthDatabase & gs_Carpeta_Plantillas) Then
                Directory.CreateDirectory(AppSettings.SixthDatabase & gs_Carpeta_Plantillas)
            End If
        Catch ex As IOException
            MessageBox.Show("No Existe o No se puede Crear la Carpeta de Agenda. Consulte con el Administrador de Red" & vbCrLf & ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End
        End Try

        ' This outer block covers everything from the database copies on. An unexpected error here
        ' shows "Error al Iniciar" and ends the program.
        Try
            Me.Cursor = Cursors.WaitCursor

            ' Verificar si las Bases de Datos existen, si no se copian de la carpeta del programa
            If Not File.Exists(AppSettings.SixthDatabase & gs_BD) Then
                If Not File.Exists(stAppPath & gs_BD) Then
                    MessageBox.Show("No existe la Base de Datos Principal", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End
                Else
                    ' File.Copy without overwrite. It cannot replace an existing file, but the
                    ' existence check above already rules that case out.
                    File.Copy(stAppPath & gs_BD, AppSettings.SixthDatabase & gs_BD)
                End If
            End If

            If Not File.Exists(AppSettings.SixthDatabase & gs_BD_Contactos) Then
                If Not File.Exists(stAppPath & gs_BD_Contactos) Then
                    MessageBox.Show("No existe la Base de Datos de Agenda C", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End
                Else
                    File.Copy(stAppPath & gs_BD_Contactos, AppSettings.SixthDatabase & gs_BD_Contactos)
                End If
            End If

            If Not File.Exists(AppSettings.SixthDatabase & gs_BD_Maestro) Then
                If Not File.Exists(stAppPath & gs_BD_Maestro) Then
                    MessageBox.Show("No existe la Base de Datos de Maestros", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End
                Else
                    File.Copy(stAppPath & gs_BD_Maestro, AppSettings.SixthDatabase & gs_BD_Maestro)
                End If
            End If

            If Not File.Exists(AppSettings.SixthDatabase & gs_BD_Bakup) Then
                If Not File.Exists(stAppPath & gs_BD_Bakup) Then
                    MessageBox.Show("No existe la Base de Datos de Bakups", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End
                Else
                    File.Copy(stAppPath & gs_BD_Bakup, AppSettings.SixthDatabase & gs_BD_Bakup)
                End If
            End If

            If Not File.Exists(AppSettings.SixthDatabase & gs_BD_Control) Then
                If Not File.Exists(stAppPath & gs_BD_Control) Then
                    MessageBox.Show("No existe la Base de Datos de Control", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End
                Else
                    File.Copy(stAppPath & gs_BD_Control, AppSettings.SixthDatabase & gs_BD_Control)
                End If
            End If

            If Not File.Exists(AppSettings.SixthDatabase & gs_BD_Co_Loc_BD) Then
                If Not File.Exists(stAppPath & gs_BD_Co_Loc_BD) Then
                    MessageBox.Show("No existe la Base de Datos de Control 1", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End
                Else
                    File.Copy(stAppPath & gs_BD_Co_Loc_BD, AppSettings.SixthDatabase & gs_BD_Co_Loc_BD)
                End If
            End If

            If Not File.Exists(AppSettings.SixthDatabase & gs_BD_Auxiliar1) Then
                If Not File.Exists(stAppPath & gs_BD_Auxiliar1) Then
                    MessageBox.Show("No existe la Base de Datos Auxiliar 1", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End
                Else
                    File.Copy(stAppPath & gs_BD_Auxiliar1, AppSettings.SixthDatabase & gs_BD_Auxiliar1)
                End If
            End If

            If Not File.Exists(AppSettings.SixthDatabase & gs_BD_Auxiliar2) Then
                If Not File.Exists(stAppPath & gs_BD_Auxiliar2) Then
                    MessageBox.Show("No existe la Base de Datos Auxiliar 2", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End
                Else
                    File.Copy(stAppPath & gs_BD_Auxiliar2, AppSettings.SixthDatabase & gs_BD_Auxiliar2)
                End If
            End If

            ' Verificar si el archivo de Secuencial existe
            If Not File.Exists(AppSettings.SixthDatabase & gs_BD_Sec) Then
                ' Crear el archivo para secuencial de Usuarios Beneficiarios
                Randomize()
                ' Generar un secuencial aleatorio junto con la fecha actual
                strSecuencial = Str(Int((1000000 - 1 + 1) * Rnd() + 1)) & Str(Now.ToOADate)
                ' Tomar solo los ultimos 10 digitos (Str deja espacios y el punto decimal)
                strSecuencial = strSecuencial.Replace(" ", "").Replace(".", "")
                ' Str puts a leading space before positive numbers and keeps the decimal point,
                ' and both are removed above. For example, random 523417 and date 45000.5 give
                ' "523417450005", whose last 10 characters are "3417450005". If the stripped text
                ' has fewer than 10 characters, Substring throws and the outer handler ends the
                ' program.
                strSecuencial = strSecuencial.Substring(strSecuencial.Length - 10)
                ' Leading zeros in the 10 digits are lost here. The value always fits a Long,
                ' since 10 digits stay below its maximum.
                iOID = CType(strSecuencial, Long)
                ' SeventhDatabase receives the number as text, both when it is created and when it
                ' is read back, so the rest of the program sees the same value on every run.
                AppSettings.SeventhDatabase = CStr(iOID)

                FreeFile()
                ' FileMode.Create would replace a file, but this branch only runs when
                ' Secuencial.dat is absent. The number is therefore generated once per data
                ' folder.
                fileStreamArch = New FileStream(AppSettings.SixthDatabase & gs_BD_Sec, FileMode.Create, FileAccess.Write)
                Dim brWri As New BinaryWriter(fileStreamArch)

                ' Writes the 8-byte Long that the else branch reads back with ReadInt64 on later
                ' runs.
                brWri.Write(iOID)
                brWri.Close()
                fileStreamArch.Close()
            Else
                fileStreamArch = New FileStream(AppSettings.SixthDatabase & gs_BD_Sec, FileMode.Open, FileAccess.Read)
                BInfo = New BinaryReader(fileStreamArch)
                ' Leer el secuencial
                iOID = BInfo.ReadInt64()
                ' A file shorter than 8 bytes makes ReadInt64 throw. The outer handler then ends
                ' the program.
                AppSettings.SeventhDatabase = CStr(iOID)
                BInfo.Close()
                fileStreamArch.Close()
            End If

            Me.Cursor = Cursors.WaitCursor
            Try

                ' Accedo a la BD para verificar la clave
                strConnection = gs_OleDb_Jet & AppSettings.SixthDatabase & gs_BD_Psw
                connection = New OleDbConnection(strConnection)
                connection.Open()
                cmd.Connection = connection
                ' Only the first row returned is read, so the password comes from whichever row
                ' the table yields first.
                cmd.CommandText = "SELECT * FROM beneficiario"
                reader = cmd.ExecuteReader()

                ' Obtiene la fila si hay
                If reader.HasRows Then
                    reader.Read()
                    ' A DBNull cid makes CStr throw. That error is caught by the handler around
                    ' the place checks, which shows "Error al Cargar" and skips the timer.
                    If CStr(reader("cid")) = String.Empty Then

                    Else
                        strClave = CStr(reader("cid"))
                        ' Solicito la Clave de Acceso
                        For iController = 1 To 3
                            ' frmClave is the form's default instance, shown modally. PasswordBox
                            ' is read after the dialog closes, whatever button closed it.
                            frmClave.ShowDialog()
                            strClaveIngresada = frmClave.PasswordBox.Text

                            ' The comparison is exact and case-sensitive. A match leaves the loop
                            ' at once, so a correct entry on any of the three tries continues the
                            ' load.
                            If strClave = strClaveIngresada Then
                                ' Pasa el Control de Clave
                                Exit For
                            Else
                                MessageBox.Show("Clave Incorrecta", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                            ' After the third wrong entry, the "Clave Incorrecta" message has
                            ' already been shown. The reader and connection are closed, then the
                            ' program ends.
                            If iController = 3 Then
                                ' Se agotaron los intentos de Login
                                reader.Close()
                                connection.Close()
                                Me.Cursor = Cursors.Default
                                End
                            End If
                        Next
                    End If
                End If
                ' Reached when the password matched, when cid was empty, or when the table had no
                ' rows. In the last two cases no prompt is shown.
                reader.Close()
                connection.Close()

                ' Verificar Archivo para Identificar Lugar de Trabajo 1
                If File.Exists(AppSettings.SixthDatabase & gs_BD_ID_Lugar1) Then
                    ' Any error in reading the .id file, opening the place database or reading its
                    ' column lands in the catch. The error is shown, the place falls back to the
                    ' data folder, and IsFormOpen is cleared.
                    Try
                        ' Abre el archivo para ver la ruta de la BD
                        fileStreamArch = New FileStream(AppSettings.SixthDatabase & gs_BD_ID_Lugar1, FileMode.Open, FileAccess.Read)
                        BInfo = New BinaryReader(fileStreamArch)
                        ' If the stored folder equals SixthDatabase, the checks below are skipped.
                        ' IsFormOpen then keeps whatever value it already had.
                        AppSettings.FirstDatabase = BInfo.ReadString()
                        BInfo.Close()
                        fileStreamArch.Close()
                        ' Verifica que la ruta contenida de la base de datos exista
                        If Not AppSettings.FirstDatabase = AppSettings.SixthDatabase Then
                            ' A folder that lacks the place 1 database falls back to the data
                            ' folder with IsFormOpen cleared. The database is not opened in that
                            ' case.
                            If Not File.Exists(AppSettings.FirstDatabase & gs_BD_Lugar1) Then
                                MessageBox.Show("No Existe la Base de Datos de Lugar 1 en la Ruta Especificada, carga Por Defecto", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                AppSettings.FirstDatabase = AppSettings.SixthDatabase
                                AppSettings.IsFormOpen = False
                            Else
                                ' Abre la base de datos
                                strConnection = gs_OleDb_Jet & AppSettings.FirstDatabase & gs_BD_Psw_Lugar1
                                ' Opens the external place 1 database with the place 1 password
                                ' property. From here on, cAsistente of its first row decides the
                                ' place.
                                connection = New OleDbConnection(strConnection)
                                connection.Open()
                                cmd.Connection = connection
                                cmd.CommandText = "SELECT * FROM beneficiario"
                                reader = cmd.ExecuteReader()
                                ' Obtiene la fila si hay
                                If reader.HasRows Then
                                    reader.Read()
                                    ' In the external branch, any non-empty cAsistente opens the
                                    ' place with its own folder. An empty value shows a message
                                    ' and falls back to the data folder.
                                    If CStr(reader("cAsistente")) = gs_OleDb_Empty Then
                                        MessageBox.Show("Base de Datos de Lugar 1 No Abierta con Clave. Se cargará los Datos Principales", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                        AppSettings.FirstDatabase = AppSettings.SixthDatabase
                                        AppSettings.IsFormOpen = False
                                    Else
                                        ' FirstDatabase keeps the external folder read from
                                        ' Lugar1.id. Later code therefore works on that place's
                                        ' own copy.
                                        AppSettings.IsFormOpen = True
                                    End If
                                Else
                                    ' A table with no rows counts as a missing place 1 database,
                                    ' and the place falls back to the main data.
                                    MessageBox.Show("No existe la Base de Datos de Lugar 1. Se Cargará los Datos Principales", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    AppSettings.FirstDatabase = AppSettings.SixthDatabase
                                    AppSettings.IsFormOpen = False
                                End If
                                reader.Close()
                                connection.Close()
                            End If
                        End If
                    Catch iexc As Exception
                        ' reader and connection may still hold objects from an earlier query.
                        ' Closing them again here is harmless, since both Close methods allow
                        ' repeated calls.
                        If reader IsNot Nothing Then reader.Close()
                        If connection IsNot Nothing Then connection.Close()
                        MessageBox.Show(iexc.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ' Colocar el Directorio la BD Principal
                        AppSettings.FirstDatabase = AppSettings.SixthDatabase
                        AppSettings.IsFormOpen = False
                    End Try
                Else
                    ' With no Lugar1.id, the contacts database copied into the data folder is
                    ' checked instead. FirstDatabase always ends up as the data folder.
                    Try
                        ' Verifica la Base de Datos Principal
                        strConnection = gs_OleDb_Jet & AppSettings.SixthDatabase & gs_BD_Psw_Lugar1
                        connection = New OleDbConnection(strConnection)
                        connection.Open()
                        cmd.Connection = connection
                        cmd.CommandText = "SELECT * FROM beneficiario"
                        reader = cmd.ExecuteReader()
                        ' Obtiene la fila si hay
                        If reader.HasRows Then
                            reader.Read()
                            ' In the data folder, cAsistente must equal CTRLSYSTL exactly for
                            ' IsFormOpen to be set. An empty table leaves the flag unchanged.
                            If CStr(reader("cAsistente")) = gs_OleDb_CTRLSYSTL Then
                                AppSettings.FirstDatabase = AppSettings.SixthDatabase
                                AppSettings.IsFormOpen = True
                            Else
                                AppSettings.FirstDatabase = AppSettings.SixthDatabase
                                AppSettings.IsFormOpen = False
                            End If
                        End If
                        reader.Close()
                        connection.Close()
                    Catch ex As Exception
                        If reader IsNot Nothing Then reader.Close()
                        If connection IsNot Nothing Then connection.Close()
                        MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        AppSettings.FirstDatabase = AppSettings.SixthDatabase
                        AppSettings.IsFormOpen = False
                    End Try
                End If

                ' Verificar Archivo para Identificar Lugar de Trabajo 2
                If File.Exists(AppSettings.SixthDatabase & gs_BD_ID_Lugar2) Then
                    Try
                        ' Abre el archivo para ver la ruta de la BD
                        fileStreamArch = New FileStream(AppSettings.SixthDatabase & gs_BD_ID_Lugar2, FileMode.Open, FileAccess.Read)
                        BInfo = New BinaryReader(fileStreamArch)
                        ' Place 2 follows the same steps as place 1. It uses Lugar2.id, the
                        ' control database name, column cAmiento and the IsSearchActive flag.
                        AppSettings.SecondDatabase = BInfo.ReadString()
                        BInfo.Close()
                        fileStreamArch.Close()
                        ' Verifica que la ruta contenida de la base de datos exista
                        If Not AppSettings.SecondDatabase = AppSettings.SixthDatabase Then
                            If Not File.Exists(AppSettings.SecondDatabase & gs_BD_Lugar2) Then
                                MessageBox.Show("No Existe la Base de Datos de Lugar 2 en la Ruta Especificada, carga Por Defecto", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                AppSettings.SecondDatabase = AppSettings.SixthDatabase
                                AppSettings.IsSearchActive = False
                            Else
                                ' Abre la base de datos
                                strConnection = gs_OleDb_Jet & AppSettings.SecondDatabase & gs_BD_Psw_Lugar2
                                connection = New OleDbConnection(strConnection)
                                connection.Open()
                                cmd.Connection = connection
                                cmd.CommandText = "SELECT * FROM beneficiario"
                                reader = cmd.ExecuteReader()
                                ' Obtiene la fila si hay
                                If reader.HasRows Then
                                    reader.Read()
                                    ' Empty cAmiento in the external database falls back to the
                                    ' data folder. Any other value sets IsSearchActive and enables
                                    ' the place-change menu.
                                    If CStr(reader("cAmiento")) = gs_OleDb_Empty Then
                                        MessageBox.Show("Base de Datos de Lugar 2 No Abierta con Clave. Se cargará los Datos Principales", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                        AppSettings.SecondDatabase = AppSettings.SixthDatabase
                                        AppSettings.IsSearchActive = False
                                    Else
                                        ' Only places 2 and 3 enable menuCambioLugar here. The
                                        ' tick handler enables it again for the same two flags.
                                        AppSettings.IsSearchActive = True
                                        ' Habilitar el Menu Archivo - Cambio de Lugar de Trabajo
                                        MDI_Secreto_Accesos_MDI.menuCambioLugar.Enabled = True
                                    End If
                                Else
                                    MessageBox.Show("No existe la Base de Datos de Lugar 2. Se Cargará los Datos Principales", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    AppSettings.SecondDatabase = AppSettings.SixthDatabase
                                    AppSettings.IsSearchActive = False
                                End If
                                reader.Close()
                                connection.Close()
                            End If
                        End If
                    Catch iexc As Exception
                        If reader IsNot Nothing Then reader.Close()
                        If connection IsNot Nothing Then connection.Close()
                        MessageBox.Show(iexc.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ' Colocar el Directorio la BD Principal
                        AppSettings.SecondDatabase = AppSettings.SixthDatabase
                        AppSettings.IsSearchActive = False
                    End Try
                Else
                    Try
                        ' Verifica la Base de Datos de Lugar 2
                        strConnection = gs_OleDb_Jet & AppSettings.SixthDatabase & gs_BD_Psw_Lugar2
                        connection = New OleDbConnection(strConnection)
                        connection.Open()
                        cmd.Connection = connection
                        cmd.CommandText = "SELECT * FROM beneficiario"
                        reader = cmd.ExecuteReader()
                        ' Obtiene la fila si hay
                        If reader.HasRows Then
                            reader.Read()
                            ' The local check for place 2 needs the exact CTRLSYSTL value before
                            ' it sets IsSearchActive and enables the menu.
                            If CStr(reader("cAmiento")) = gs_OleDb_CTRLSYSTL Then
                                AppSettings.SecondDatabase = AppSettings.SixthDatabase
                                AppSettings.IsSearchActive = True
                                ' Habilitar el Menu Archivo - Cambio de Lugar de Trabajo
                                MDI_Secreto_Accesos_MDI.menuCambioLugar.Enabled = True
                            Else
                                AppSettings.SecondDatabase = AppSettings.SixthDatabase
                                AppSettings.IsSearchActive = False
                            End If
                        End If
                        reader.Close()
                        connection.Close()
                    Catch ex As Exception
                        If reader IsNot Nothing Then reader.Close()
                        If connection IsNot Nothing Then connection.Close()
                        MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ' Colocar el Directorio la BD Principal
                        AppSettings.SecondDatabase = AppSettings.SixthDatabase
                        AppSettings.IsSearchActive = False
                    End Try
                End If

                ' Verificar Archivo para Identificar Lugar de Trabajo 3
                If File.Exists(AppSettings.SixthDatabase & gs_BD_ID_Lugar3) Then
                    Try
                        ' Abre el archivo para ver la ruta de la BD
                        fileStreamArch = New FileStream(AppSettings.SixthDatabase & gs_BD_ID_Lugar3, FileMode.Open, FileAccess.Read)
                        BInfo = New BinaryReader(fileStreamArch)
                        ' Place 3 uses Lugar3.id, the first auxiliary database name, column
                        ' cLugar3 and the IsExporting flag. Otherwise it follows the same rules as
                        ' places 1 and 2.
                        AppSettings.ThirdDatabase = BInfo.ReadString()
                        BInfo.Close()
                        fileStreamArch.Close()
                        ' Verifica que la ruta contenida de la base de datos exista
                        If Not AppSettings.ThirdDatabase = AppSettings.SixthDatabase Then
                            If Not File.Exists(AppSettings.ThirdDatabase & gs_BD_Lugar3) Then
                                MessageBox.Show("No Existe la Base de Datos de Lugar 3 en la Ruta Especificada, carga Por Defecto", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                AppSettings.ThirdDatabase = AppSettings.SixthDatabase
                                AppSettings.IsExporting = False
                            Else
                                ' Abre la base de datos
                                strConnection = gs_OleDb_Jet & AppSettings.ThirdDatabase & gs_BD_Psw_Lugar3
                                connection = New OleDbConnection(strConnection)
                                connection.Open()
                                cmd.Connection = connection
                                cmd.CommandText = "SELECT * FROM beneficiario"
                                reader = cmd.ExecuteReader()
                                ' Obtiene la fila si hay
                                If reader.HasRows Then
                                    reader.Read()
                                    ' Empty cLugar3 falls back to the data folder. A non-empty
                                    ' value sets IsExporting and enables menuCambioLugar.
                                    If CStr(reader("cLugar3")) = gs_OleDb_Empty Then
                                        MessageBox.Show("Base de Datos de Lugar 3 No Abierta con Clave. Se cargará los Datos Principales", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                        AppSettings.ThirdDatabase = AppSettings.SixthDatabase
                                        AppSettings.IsExporting = False
                                    Else
                                        AppSettings.IsExporting = True
                                        ' Habilitar el Menu Archivo - Cambio de Lugar de Trabajo
                                        MDI_Secreto_Accesos_MDI.menuCambioLugar.Enabled = True
                                    End If
                                Else
                                    MessageBox.Show("No existe la Base de Datos de Lugar 3. Se Cargará los Datos Principales", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    AppSettings.ThirdDatabase = AppSettings.SixthDatabase
                                    AppSettings.IsExporting = False
                                End If
                                reader.Close()
                                connection.Close()
                            End If
                        End If
                    Catch iexc As Exception
                        If reader IsNot Nothing Then reader.Close()
                        If connection IsNot Nothing Then connection.Close()
                        MessageBox.Show(iexc.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ' Colocar el Directorio la BD Principal
                        AppSettings.ThirdDatabase = AppSettings.SixthDatabase
                        AppSettings.IsExporting = False
                    End Try
                Else
                    Try
                        ' Verifica la Base de Datos de Lugar 3
                        strConnection = gs_OleDb_Jet & AppSettings.SixthDatabase & gs_BD_Psw_Lugar3
                        connection = New OleDbConnection(strConnection)
                        connection.Open()
                        cmd.Connection = connection
                        cmd.CommandText = "SELECT * FROM beneficiario"
                        reader = cmd.ExecuteReader()
                        ' Obtiene la fila si hay
                        If reader.HasRows Then
                            reader.Read()
                            ' Exact CTRLSYSTL in cLugar3 of the local copy sets IsExporting and
                            ' enables the place-change menu.
                            If CStr(reader("cLugar3")) = gs_OleDb_CTRLSYSTL Then
                                AppSettings.ThirdDatabase = AppSettings.SixthDatabase
                                AppSettings.IsExporting = True
                                ' Habilitar el Menu Archivo - Cambio de Lugar de Trabajo
                                MDI_Secreto_Accesos_MDI.menuCambioLugar.Enabled = True
                            Else
                                AppSettings.ThirdDatabase = AppSettings.SixthDatabase
                                AppSettings.IsExporting = False
                            End If
                        End If
                        reader.Close()
                        connection.Close()
                    Catch ex As Exception
                        If reader IsNot Nothing Then reader.Close()
                        If connection IsNot Nothing Then connection.Close()
                        MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ' Colocar el Directorio la BD Principal
                        AppSettings.ThirdDatabase = AppSettings.SixthDatabase
                        AppSettings.IsExporting = False
                    End Try
                End If

                ' Verificar Archivo para Identificar Lugar de Trabajo 4
                If File.Exists(AppSettings.SixthDatabase & gs_BD_ID_Lugar4) Then
                    Try
                        ' Abre el archivo para ver la ruta de la BD
                        fileStreamArch = New FileStream(AppSettings.SixthDatabase & gs_BD_ID_Lugar4, FileMode.Open, FileAccess.Read)
                        BInfo = New BinaryReader(fileStreamArch)
                        ' Place 4 uses Lugar4.id, the second auxiliary database name, column
                        ' cLugar4 and the IsSaving flag. It enables no menu in either branch.
                        AppSettings.FourthDatabase = BInfo.ReadString()
                        BInfo.Close()
                        fileStreamArch.Close()
                        ' Verifica que la ruta contenida de la base de datos exista
                        If Not AppSettings.FourthDatabase = AppSettings.SixthDatabase Then
                            If Not File.Exists(AppSettings.FourthDatabase & gs_BD_Lugar4) Then
                                MessageBox.Show("No Existe la Base de Datos de Lugar 4 en la Ruta Especificada, carga Por Defecto", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                AppSettings.FourthDatabase = AppSettings.SixthDatabase
                                AppSettings.IsSaving = False
                            Else
                                ' Abre la base de datos
                                strConnection = gs_OleDb_Jet & AppSettings.FourthDatabase & gs_BD_Psw_Lugar4
                                connection = New OleDbConnection(strConnection)
                                connection.Open()
                                cmd.Connection = connection
                                cmd.CommandText = "SELECT * FROM beneficiario"
                                reader = cmd.ExecuteReader()
                                ' Obtiene la fila si hay
                                If reader.HasRows Then
                                    reader.Read()
                                    ' Empty cLugar4 falls back to the data folder. Any other value
                                    ' sets IsSaving and keeps the external folder.
                                    If CStr(reader("cLugar4")) = gs_OleDb_Empty Then
                                        MessageBox.Show("Base de Datos de Lugar 4 No Abierta con Clave. Se cargará los Datos Principales", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                        AppSettings.FourthDatabase = AppSettings.SixthDatabase
                                        AppSettings.IsSaving = False
                                    Else
                                        AppSettings.IsSaving = True
                                    End If
                                Else
                                    MessageBox.Show("No existe la Base de Datos de Lugar 4. Se Cargará los Datos Principales", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    AppSettings.FourthDatabase = AppSettings.SixthDatabase
                                    AppSettings.IsSaving = False
                                End If
                                reader.Close()
                                connection.Close()
                            End If
                        End If
                    Catch iexc As Exception
                        If reader IsNot Nothing Then reader.Close()
                        If connection IsNot Nothing Then connection.Close()
                        MessageBox.Show(iexc.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ' Colocar el Directorio la BD Principal
                        AppSettings.FourthDatabase = AppSettings.SixthDatabase
                        AppSettings.IsSaving = False
                    End Try
                Else
                    Try
                        ' Verifica la Base de Datos de Lugar 4
                        strConnection = gs_OleDb_Jet & AppSettings.SixthDatabase & gs_BD_Psw_Lugar4
                        connection = New OleDbConnection(strConnection)
                        connection.Open()
                        cmd.Connection = connection
                        cmd.CommandText = "SELECT * FROM beneficiario"
                        reader = cmd.ExecuteReader()
                        ' Obtiene la fila si hay
                        If reader.HasRows Then
                            reader.Read()
                            ' The local copy for place 4 needs exact CTRLSYSTL in cLugar4 before
                            ' it sets IsSaving.
                            If CStr(reader("cLugar4")) = gs_OleDb_CTRLSYSTL Then
                                AppSettings.FourthDatabase = AppSettings.SixthDatabase
                                AppSettings.IsSaving = True
                            Else
                                AppSettings.FourthDatabase = AppSettings.SixthDatabase
                                AppSettings.IsSaving = False
                            End If
                        End If
                        reader.Close()
                        connection.Close()
                    Catch ex As Exception
                        If reader IsNot Nothing Then reader.Close()
                        If connection IsNot Nothing Then connection.Close()
                        MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ' Colocar el Directorio la BD Principal
                        AppSettings.FourthDatabase = AppSettings.SixthDatabase
                        AppSettings.IsSaving = False
                    End Try
                End If

                ' Verificar Archivo para Identificar Lugar de Trabajo 5
                If File.Exists(AppSettings.SixthDatabase & gs_BD_ID_Lugar5) Then
                    Try
                        ' Abre el archivo para ver la ruta de la BD
                        fileStreamArch = New FileStream(AppSettings.SixthDatabase & gs_BD_ID_Lugar5, FileMode.Open, FileAccess.Read)
                        BInfo = New BinaryReader(fileStreamArch)
                        ' Place 5 uses Lugar5.id, column cLugar5 and the IsBusy flag. Its file
                        ' name is gs_BD_Co_Loc_BD rather than a gs_BD_Lugar constant.
                        AppSettings.FifthDatabase = BInfo.ReadString()
                        BInfo.Close()
                        fileStreamArch.Close()
                        ' Verifica que la ruta contenida de la base de datos exista
                        If Not AppSettings.FifthDatabase = AppSettings.SixthDatabase Then
                            ' The external folder must contain the place 5 database under the same
                            ' name that load copies into the data folder.
                            If Not File.Exists(AppSettings.FifthDatabase & gs_BD_Co_Loc_BD) Then
                                MessageBox.Show("No Existe la Base de Datos de Lugar 5 en la Ruta Especificada, carga Por Defecto", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                AppSettings.FifthDatabase = AppSettings.SixthDatabase
                                AppSettings.IsBusy = False
                            Else
                                ' Abre la base de datos
                                strConnection = gs_OleDb_Jet & AppSettings.FifthDatabase & gs_BD_Psw_Lugar5
                                ' Opens the external place 5 database with the place 5 password
                                ' property.
                                connection = New OleDbConnection(strConnection)
                                connection.Open()
                                cmd.Connection = connection
                                cmd.CommandText = "SELECT * FROM beneficiario"
                                reader = cmd.ExecuteReader()
                                ' Obtiene la fila si hay
                                If reader.HasRows Then
                                    reader.Read()
                                    ' Empty cLugar5 falls back to the data folder. Any other value
                                    ' sets IsBusy.
                                    If CStr(reader("cLugar5")) = gs_OleDb_Empty Then
                                        MessageBox.Show("Base de Datos de Lugar 5 No Abierta con Clave. Se cargará los Datos Principales", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                        AppSettings.FifthDatabase = AppSettings.SixthDatabase
                                        AppSettings.IsBusy = False
                                    Else
                                        AppSettings.IsBusy = True
                                    End If
                                Else
                                    MessageBox.Show("No existe la Base de Datos de Lugar 5. Se Cargará los Datos Principales", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    AppSettings.FifthDatabase = AppSettings.SixthDatabase
                                    AppSettings.IsBusy = False
                                End If
                                reader.Close()
                                connection.Close()
                            End If
                        End If
                    Catch iexc As Exception
                        If reader IsNot Nothing Then reader.Close()
                        If connection IsNot Nothing Then connection.Close()
                        MessageBox.Show(iexc.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ' Colocar el Directorio la BD Principal
                        AppSettings.FifthDatabase = AppSettings.SixthDatabase
                        AppSettings.IsBusy = False
                    End Try
                Else
                    Try
                        ' Verifica la Base de Datos de Lugar 5
                        strConnection = gs_OleDb_Jet & AppSettings.SixthDatabase & gs_BD_Psw_Lugar5_Local
                        ' Uses gs_BD_Psw_Lugar5_Local, whose text equals the external one, against
                        ' the copy in the data folder.
                        connection = New OleDbConnection(strConnection)
                        connection.Open()
                        cmd.Connection = connection
                        cmd.CommandText = "SELECT * FROM beneficiario"
                        reader = cmd.ExecuteReader()
                        ' Obtiene la fila si hay
                        If reader.HasRows Then
                            reader.Read()
                            ' Exact CTRLSYSTL in cLugar5 of the local copy sets IsBusy. Any other
                            ' value clears it.
                            If CStr(reader("cLugar5")) = gs_OleDb_CTRLSYSTL Then
                                AppSettings.FifthDatabase = AppSettings.SixthDatabase
                                AppSettings.IsBusy = True
                            Else
                                AppSettings.FifthDatabase = AppSettings.SixthDatabase
                                AppSettings.IsBusy = False
                            End If
                        End If
                        reader.Close()
                        connection.Close()
                    Catch ex As Exception
                        If reader IsNot Nothing Then reader.Close()
                        If connection IsNot Nothing Then connection.Close()
                        MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ' Colocar el Directorio la BD Principal
                        AppSettings.FifthDatabase = AppSettings.SixthDatabase
                        AppSettings.IsBusy = False
                    End Try
                End If

                ' Created only after all five place folders and flags are settled. Any error
                ' before this point skips it and also skips the timer.
                DataAccess.DataAccess = New DatabaseConnections()
                ' The licence check compares the fourth stored value against this number. A
                ' renewal writes this same number back, so the two agree on the next run.
                AppSettings.StartupTicks = 72000
                ' The licence stays "EVALUACION" unless a valid licence file is found below.
                AppSettings.LicenseKind = "EVALUACION"

                ' Control de Evaluacion
                Try
                    ' String.Concat with String.Empty in front gives the same path as plain
                    ' concatenation of the data folder and the file name.
                    If File.Exists(String.Concat(String.Empty, AppSettings.SixthDatabase, gs_BD_CTL_SYSTEM)) Then
                        ' Verifica si el archivo contiene datos
                        If FileLen(String.Concat(String.Empty, AppSettings.SixthDatabase, gs_BD_CTL_SYSTEM)) > 0 Then
                            ' Decrypts Licencia.dat into the plain Licencia.Loadp, using the value
                            ' from ScheduleHelpers.ReadDatabaseVersion as key.
                            FileCrypto.DecryptFile(String.Concat(String.Empty, AppSettings.SixthDatabase, gs_BD_CTL_SYSTEM), String.Concat(String.Empty, AppSettings.SixthDatabase, gs_FileFAC), ScheduleHelpers.ReadDatabaseVersion())

                            ' The plain file holds three length-prefixed strings followed by one
                            ' Int64. In order, these are the holder name, a disk value, a machine
                            ' value and the stored number.
                            Dim fsInfoCTL As New FileStream(String.Concat(String.Empty, AppSettings.SixthDatabase, gs_FileFAC), FileMode.Open, FileAccess.Read)
                            BInfo = New BinaryReader(fsInfoCTL)
                            ' Set when the plain file cannot be read in the expected layout. In
                            ' that case the licence file is deleted and the program ends.
                            Dim bltPaso As Boolean = False

                            Try

                                ' Each ReadString needs a length prefix followed by that many
                                ' bytes. A short or badly decrypted file throws here and goes to
                                ' the catch.
                                strInfoApp = BInfo.ReadString()
                                streamInfoHD = BInfo.ReadString()
                                strInfoApp_Banco = BInfo.ReadString()
                                lngInfoEvaluacion = BInfo.ReadInt64()
                                BInfo.Dispose()
                                fsInfoCTL.Dispose()

                            Catch

                                BInfo.Dispose()
                                fsInfoCTL.Dispose()
                                bltPaso = True

                            End Try
                            ' The plain copy is deleted as soon as reading ends, whether or not
                            ' the read succeeded.
                            File.Delete(String.Concat(String.Empty, AppSettings.SixthDatabase, gs_FileFAC))

                            If bltPaso Then
                                File.Delete(String.Concat(String.Empty, AppSettings.SixthDatabase, gs_BD_CTL_SYSTEM))
                                End
                            End If

                            ' Verificar la informacion
                            If strInfoApp_Banco = MachineIdentity.ReadMachineId() And lngInfoEvaluacion = AppSettings.StartupTicks Then
                                ' A matching machine value and stored number register the licence.
                                ' The label then shows the holder name and the product version.
                                lblAutorizado.Text = "Autorizado a : " & strInfoApp
                                Me.lblEvaluacion.Text = "Esta licencia de uso es para" & vbCrLf & Application.ProductVersion
                                AppSettings.LicenseKind = "REGISTRADA"
                                AppSettings.LicenseHolder = strInfoApp

                                ' Verifica Entrada al Sistema
                                If GetSetting("BD_C", "CONTROL", "CTRLSYSTEM", gs_OleDb_CTRLSYSTL) = gs_OleDb_CTRLSYSTL Then
                                    ' GetSetting reads the CONTROL\CTRLSYSTEM value under the
                                    ' program's VB settings key. A missing value returns the
                                    ' CTRLSYSTL default, so this menu is enabled unless another
                                    ' value is stored.
                                    MDI_Secreto_Accesos_MDI.menuControlAccesos.Enabled = True
                                End If
                            ElseIf strInfoApp_Banco <> MachineIdentity.ReadMachineId() Then
                                ' A machine value that differs from MachineIdentity.ReadMachineId
                                ' deletes the licence file and restarts the program. The restarted
                                ' program then finds no licence and stays in evaluation.
                                Me.lblEvaluacion.Text = "Esta licencia de uso es para"
                                File.Delete(String.Concat(String.Empty, AppSettings.SixthDatabase, gs_BD_CTL_SYSTEM))
                                Application.Restart()
                            ElseIf lngInfoEvaluacion <> AppSettings.StartupTicks Then
                                ' Descargar la informacion de la autorizacion
                                Dim myWebClient As System.Net.WebClient = New System.Net.WebClient()
                                ' Only reached when the machine value matches but the stored
                                ' number differs from StartupTicks. Any exception in this block
                                ' deletes the licence file and restarts.
                                Try
                                    ' Sent as ID_TEMP_HD, so the service receives the current
                                    ' StartupTicks value.
                                    Dim serialRequest As String = AppSettings.StartupTicks.ToString
                                    ' The query carries the holder name, disk value, machine value
                                    ' and current number, with an empty VLR. The reply is read as
                                    ' one string.
                                    requestHtmlInformacion = myWebClient.DownloadString("http://autorizacion.example/Autorizacion/AutorizacionEvaluacion.php?ID=" & strInfoApp & "&ID_HD=" & streamInfoHD & "&ID_BANCO=" & strInfoApp_Banco & "&ID_TEMP_HD=" & serialRequest & "&Accion=Cargar" & "&VLR=" & String.Empty)

                                    ' The start is 9 characters after "<div" and the end is 2
                                    ' characters before the first ">". For example, "<div" at 0
                                    ' and ">" at 20 give start 9 and length 9, which is characters
                                    ' 9 to 17. A ">" before "<div", or no "<div" at all, makes
                                    ' Substring throw.
                                    strSubstring_Loc = requestHtmlInformacion.Substring(requestHtmlInformacion.IndexOf("<div") + 9, requestHtmlInformacion.IndexOf(">") - requestHtmlInformacion.IndexOf("<div") - 11)

                                    ' A first character "O" accepts the reply. Any other value
                                    ' deletes the licence file and restarts.
                                    If strSubstring_Loc.Substring(0, 1) = "O" Then
                                        ' Takes everything after the first "|". For example,
                                        ' "O|123456" gives "123456". With no "|", IndexOf returns
                                        ' -1 and the whole text is taken.
                                        Dim strSubstring As String = strSubstring_Loc.Substring(strSubstring_Loc.IndexOf("|") + 1, strSubstring_Loc.Length - strSubstring_Loc.IndexOf("|") - 1)
                                        ' Graba el archivo temporal de la clave
                                        Randomize()
                                        ' CByte rounds 10 times Rnd, so rBlt ranges from 0 to 10.
                                        ' It is written into licd.dat and also passed to
                                        ' fie_FileCriptTemp.
                                        Dim rBlt As Byte = CByte(10 * Rnd())
                                        ' Any earlier licd.dat is removed, so the file only holds
                                        ' the values written now.
                                        If File.Exists(String.Concat(String.Empty, AppSettings.SixthDatabase, gs_FileKey)) Then
                                            File.Delete(String.Concat(String.Empty, AppSettings.SixthDatabase, gs_FileKey))
                                        End If

                                        fileStreamArch = New FileStream(String.Concat(String.Empty, AppSettings.SixthDatabase, gs_FileKey), FileMode.Create, FileAccess.Write)
                                        binWriter = New BinaryWriter(fileStreamArch)

                                        ' rBlt is written fourth, between values from the
                                        ' ScheduleHelpers random methods.
                                        binWriter.Write(ScheduleHelpers.RandomByte())
                                        binWriter.Write(ScheduleHelpers.RandomLong())
                                        binWriter.Write(ScheduleHelpers.RandomShort())
                                        binWriter.Write(rBlt)
                                        binWriter.Write(ScheduleHelpers.RandomShort())

                                        binWriter.Dispose()
                                        fileStreamArch.Dispose()

                                        ' Encriptar
                                        AppSettings.fie_FileCriptTemp(rBlt, CLng(strSubstring))

                                        ' Borrar el archivo anterior y grabar la nueva informacion
                                        File.Delete(String.Concat(String.Empty, AppSettings.SixthDatabase, gs_BD_CTL_SYSTEM))

                                        ' The earlier plain copy was deleted after reading, so
                                        ' OpenOrCreate starts a new file here. The same three
                                        ' strings are written back, with StartupTicks replacing
                                        ' the old stored number.
                                        Dim fsInfoFac As New FileStream(String.Concat(String.Empty, AppSettings.SixthDatabase, gs_FileFAC), FileMode.OpenOrCreate, FileAccess.Write)
                                        BInfoFAC = New BinaryWriter(fsInfoFac)
                                        BInfoFAC.Write(strInfoApp)
                                        BInfoFAC.Write(streamInfoHD)
                                        BInfoFAC.Write(strInfoApp_Banco)
                                        ' Writing the current StartupTicks makes the next run's
                                        ' comparison succeed without another download.
                                        BInfoFAC.Write(AppSettings.StartupTicks)
                                        BInfoFAC.Dispose()
                                        fileStreamArch.Dispose()
                                        ' Encrypts the new plain file into Licencia.dat, using the
                                        ' reply text after "|" as key. The plain copy is then
                                        ' deleted.
                                        FileCrypto.EncryptFile(String.Concat(String.Empty, AppSettings.SixthDatabase, gs_FileFAC), String.Concat(String.Empty, AppSettings.SixthDatabase, gs_BD_CTL_SYSTEM), strSubstring)
                                        File.Delete(String.Concat(String.Empty, AppSettings.SixthDatabase, gs_FileFAC))

                                        ' The renewal registers the licence for this run. Unlike
                                        ' the direct match, it leaves LicenseHolder unchanged.
                                        lblAutorizado.Text = "Autorizado a : " & strInfoApp
                                        Me.lblEvaluacion.Text = "Esta licencia de uso es para" & vbCrLf & Application.ProductVersion
                                        AppSettings.LicenseKind = "REGISTRADA"

                                    Else

                                        ' A reply not starting with "O" deletes the licence file
                                        ' and restarts the program in evaluation.
                                        Me.lblEvaluacion.Text = "Esta licencia de uso es para"
                                        File.Delete(String.Concat(String.Empty, AppSettings.SixthDatabase, gs_BD_CTL_SYSTEM))
                                        Application.Restart()

                                    End If

                                Catch

                                    ' Any failure in the renewal ends up here: no network, an
                                    ' unexpected reply layout, or a non-numeric value in CLng. The
                                    ' licence file is deleted and the program restarts.
                                    File.Delete(String.Concat(String.Empty, AppSettings.SixthDatabase, gs_BD_CTL_SYSTEM))
                                    Application.Restart()

                                End Try
                            End If
                        Else

                            ' A zero-length licence file leaves the licence in evaluation, showing
                            ' only the label text.
                            Me.lblEvaluacion.Text = "Esta licencia de uso es para"

                        End If
                    Else

                        ' No licence file at all also leaves the program in evaluation.
                        Me.lblEvaluacion.Text = "Esta licencia de uso es para"

                    End If
                Catch
                    End
                End Try

                ' The timer starts only when everything above finished. Its single tick opens the
                ' main window and closes this form.
                tmrTimer1.Enabled = True
            Catch ex As Exception
                ' Errors from the password check or the place checks land here. The cursor is
                ' restored and the timer is not started.
                MessageBox.Show("Error al Cargar la Agenda: " & ex.Message & " Consulte con el Administrador de Red", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Cursor = Cursors.Default
            End Try
            ' Restores the normal cursor once the inner block ends, whether it finished normally
            ' or through its handler.
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show("Error al Iniciar la Agenda: " & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End
        Finally
            ' Finally restores the normal cursor on every path through the load handler that
            ' leaves by return or by exception.
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Runs once after load. It opens the main window on the saved start view, queues reminders,
    ''' sets the place dates, checks the autostart entry and closes the gate.
    ''' </summary>
    Public Sub OnRefreshTick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrTimer1.Tick
        ' Disabling first keeps this handler from running again while it is still working.
        tmrTimer1.Enabled = False
        ' MODULO_S is read from the STE_DB section of the BD_C settings with "A" as default. Any
        ' value but INACTIVO shows MainMDIP.
        If GetSetting("BD_C", STE_MODULE.STE_DB, "MODULO_S", gs_OleDb_MODULO_A) <> gs_OleDb_INACTIVO Then
            MainMDIP.Show()
        End If
        ' Each comparison reads the setting again. "O" selects ToolStripButton3, ALARM button 2,
        ' DATE button 4, DBI button 5 and METERS button 6; "A" and INACTIVO press none.
        If GetSetting("BD_C", STE_MODULE.STE_DB, "MODULO_S", gs_OleDb_MODULO_A) = "O" Then
            MainMDIP.ToolStripButton3_Click(sender, e)
        ElseIf GetSetting("BD_C", STE_MODULE.STE_DB, "MODULO_S", gs_OleDb_MODULO_A) = gs_OleDb_ALARM Then
            MainMDIP.ToolStripButton2_Click(sender, e)
        ElseIf GetSetting("BD_C", STE_MODULE.STE_DB, "MODULO_S", gs_OleDb_MODULO_A) = gs_OleDb_DATE Then
            MainMDIP.ToolStripButton4_Click(sender, e)
        ElseIf GetSetting("BD_C", STE_MODULE.STE_DB, "MODULO_S", gs_OleDb_MODULO_A) = gs_OleDb_DBI Then
            MainMDIP.ToolStripButton5_Click(sender, e)
        ElseIf GetSetting("BD_C", STE_MODULE.STE_DB, "MODULO_S", gs_OleDb_MODULO_A) = gs_OleDb_METERS Then
            MainMDIP.ToolStripButton6_Click(sender, e)
        End If
        ' The reminder queue's query is among the program's hidden strings and can't run here; its
        ' failure must not keep the gate from closing.
        Try
            ' Exceptions from ScheduleReminders are dropped, so the rest of this handler always
            ' runs.
            ScheduleDatabase.ScheduleReminders()
        Catch
        End Try
        AppSettings.sub_Fecha_Software()
        ' With IsExporting set, place 3's date is stamped with the current OLE Automation date and
        ' the place-change menu is enabled.
        If AppSettings.IsExporting Then
            MDI_Secreto_Accesos_MDI.dblFechaLugar3 = Now.ToOADate
            MDI_Secreto_Accesos_MDI.menuCambioLugar.Enabled = True
        End If
        ' With IsSearchActive set, place 2 gets the same date stamp and menu enabling.
        If AppSettings.IsSearchActive Then
            MDI_Secreto_Accesos_MDI.dblFechaLugar2 = Now.ToOADate
            MDI_Secreto_Accesos_MDI.menuCambioLugar.Enabled = True
        End If
        Dim regKey As RegistryKey
        ' CreateSubKey opens the Run key writable, creating it if absent, under the current user.
        regKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(gs_RegisterKey)
        ' An absent AgendaObreren value is left alone. Only an existing value is compared.
        If Not regKey.GetValue(gs_RegisterNameKey) Is Nothing Then
            ' The comparison is exact and case-sensitive, so any difference in the stored
            ' executable path counts as a change.
            If Not regKey.GetValue(gs_RegisterNameKey).ToString = Application.ExecutablePath.ToString Then
                ' Passing False means no exception is thrown if the value is already gone. The
                ' user is then told to install the program again.
                regKey.DeleteValue(gs_RegisterNameKey, False)
                MessageBox.Show("Tu Versión x32 se actualizo. Instala de nuevo el AGENDA Obreren", AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
        ' Closing the gate is the last step. It comes after the main window was shown and all
        ' settings were applied.
        Me.Close()
    End Sub
End Class
