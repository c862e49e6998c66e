' The program's start path: MainForm2 starts the gate, which prepares the data folder and the
' databases, reads the licence and opens the data layer.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartTests

    Private Shared ReadOnly DataFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & AuthorizationForm.gs_Carpeta_Raiz

    ' Starts the program as a user does, until the gate has left every database in the data folder.
    Private Shared Sub StartProgramOnce()
        Dim names As String() = {AuthorizationForm.gs_BD, AuthorizationForm.gs_BD_Contactos, AuthorizationForm.gs_BD_Maestro, AuthorizationForm.gs_BD_Bakup, AuthorizationForm.gs_BD_Control, AuthorizationForm.gs_BD_Co_Loc_BD, AuthorizationForm.gs_BD_Auxiliar1, AuthorizationForm.gs_BD_Auxiliar2}
        Dim program As Process = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "App.exe") & """") With {.UseShellExecute = False})
        Try
            Dim waited As Integer = 0
            While waited < 60000 AndAlso Not names.All(Function(n) File.Exists(DataFolder & n))
                Threading.Thread.Sleep(500)
                waited += 500
            End While
            Threading.Thread.Sleep(1000)
        Finally
            If Not program.HasExited Then program.Kill()
        End Try
        For Each name As String In names
            Assert.True(File.Exists(DataFolder & name), name)
        Next
    End Sub

    <Fact>
    Public Sub StartPreparesDataFolderDatabasesAndLicence()
        StartProgramOnce()
        Assert.True(Directory.Exists(DataFolder & AuthorizationForm.gs_Carpeta_BD))
        Assert.True(Directory.Exists(DataFolder & AuthorizationForm.gs_Carpeta_BD_Respaldo))
        Assert.Equal(DataFolder, File.ReadAllText(DataFolder & AuthorizationForm.log_BD_Archivo).Trim())
        Assert.True(File.Exists(DataFolder & AuthorizationForm.gs_BD_Sec))

        ' The gate again, in this process: the databases are in place, so it only reads them.
        Dim gate As New AuthorizationForm()
        gate.Show()
        Try
            Assert.Equal(DataFolder, AppSettings.SixthDatabase)
            Assert.Equal(Today, AppSettings.LastRunTime.Date)
            ' A fresh machine has no licence file: the program runs as the evaluation kind.
            Assert.Equal("EVALUACION", AppSettings.LicenseKind)
            Assert.False(File.Exists(DataFolder & AuthorizationForm.gs_BD_CTL_SYSTEM))
            Assert.NotNull(DataAccess.DataAccess)
        Finally
            gate.Close()
        End Try
    End Sub

End Class
