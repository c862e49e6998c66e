' The program's start path: MainForm2 starts the gate, which prepares the data folder and the
' databases, reads the licence and opens the data layer.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartTests

    <Fact>
    Public Sub ProgramStartPreparesDataFolderAndDatabases()
        ' The program itself, as a user starts it, on a fresh home folder.
        Dim home As String = Path.Combine(Path.GetTempPath(), "agenda-home-" & Guid.NewGuid().ToString("N"))
        ' On Mono under Linux, the application-data folder is HOME/.config, so setting HOME points
        ' the program at a fresh data folder.
        Dim folder As String = DataFolderIn(Path.Combine(home, ".config"))
        ' App.exe is run from the test's output folder, quoted in case the path has spaces;
        ' environment variables can only be set when UseShellExecute is False.
        Dim start As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "App.exe") & """") With {.UseShellExecute = False}
        start.EnvironmentVariables("HOME") = home
        Dim program As Process = Process.Start(start)
        Try
            Dim waited As Integer = 0
            ' The test polls every 500 ms, up to 60000 ms (120 polls), until all eight shipped
            ' databases exist.
            While waited < 60000 AndAlso Not ShippedDatabases.All(Function(n) File.Exists(folder & n))
                Threading.Thread.Sleep(500)
                waited += 500
            End While
            ' One more second passes after the databases appear, before the program is stopped and
            ' its folders and files are checked.
            Threading.Thread.Sleep(1000)
        Finally
            ' The program is killed if it is still running, whether or not the wait finished in
            ' time.
            If Not program.HasExited Then program.Kill()
        End Try
        For Each name As String In ShippedDatabases
            Assert.True(File.Exists(folder & name), name)
        Next
        Assert.True(Directory.Exists(folder & AuthorizationForm.gs_Carpeta_BD))
        Assert.True(Directory.Exists(folder & AuthorizationForm.gs_Carpeta_BD_Respaldo))
        Assert.True(Directory.Exists(folder & AuthorizationForm.gs_Carpeta_Sonidos))
        Assert.True(Directory.Exists(folder & AuthorizationForm.gs_Carpeta_Plantillas))
        ' The log file holds the data folder's path; Trim drops any line break around it.
        Assert.Equal(folder, File.ReadAllText(folder & AuthorizationForm.log_BD_Archivo).Trim())
        ' The file starts with an Int64, and the pattern rejects a minus sign, so the number must
        ' not be negative.
        Assert.Matches("^[0-9]+$", CStr(New BinaryReader(File.OpenRead(folder & AuthorizationForm.gs_BD_Sec)).ReadInt64()))
    End Sub

    <Fact>
    Public Sub GateSetsTheProgramStateAndRunsAsEvaluation()
        RunGate()
        Dim folder As String = DataFolderIn(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData))
        Assert.Equal(folder, AppSettings.SixthDatabase)
        Assert.Equal(Today, AppSettings.LastRunTime.Date)
        ' A fresh machine has no licence file: the program runs as the evaluation kind.
        Assert.Equal("EVALUACION", AppSettings.LicenseKind)
        Assert.False(File.Exists(folder & AuthorizationForm.gs_BD_CTL_SYSTEM))
        Assert.NotNull(DataAccess.DataAccess)
        ' SeventhDatabase holds that same number as text.
        Assert.Equal(CStr(New BinaryReader(File.OpenRead(folder & AuthorizationForm.gs_BD_Sec)).ReadInt64()), AppSettings.SeventhDatabase)
    End Sub

    <Fact>
    Public Sub AWorkplaceDatabaseThatFailsItsQueryStillLetsTheGateOpenTheMainWindow()
        RunGate()
        ' Place 1 set to a folder whose database file is empty, so its query fails.
        Dim place As String = Path.Combine(Path.GetTempPath(), "t-place-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(place)
        File.WriteAllBytes(place & AuthorizationForm.gs_BD_Lugar1, New Byte() {})
        ' BinaryWriter.Write(String) stores the path with a length prefix.
        Dim location As String = AppSettings.SixthDatabase & AuthorizationForm.gs_BD_ID_Lugar1
        Using writer As New BinaryWriter(File.Create(location))
            writer.Write(place)
        End Using
        Try
            Dim gate As New AuthorizationForm()
            Dim opens As Boolean
            ' OK answers the box from the failing query. The timer's state is read and then the
            ' timer is stopped, so the tick doesn't open the main window.
            Answering(DialogResult.OK, Sub()
                                           gate.Show()
                                           opens = gate.tmrTimer1.Enabled
                                           gate.tmrTimer1.Enabled = False
                                       End Sub)
            gate.Close()
            Assert.True(opens)
            ' With place 1 failing, FirstDatabase ends up as the data folder.
            Assert.Equal(AppSettings.SixthDatabase, AppSettings.FirstDatabase)
        Finally
            ' The location file is removed so that later gate runs don't see place 1.
            File.Delete(location)
        End Try
    End Sub

End Class
