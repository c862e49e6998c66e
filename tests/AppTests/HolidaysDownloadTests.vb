' The two jobs that reach a web server: HolidaysForm's download of a year's holidays, from the holidays
' server stand-in (stubs/HolidaysServer) started here as its own process and reached through a proxy as
' the program reaches it with http_proxy, and UpdateForm's search for a new version, which on a copy
' not installed by ClickOnce (stubs/Deployment) ends in the form's own message.
Imports System.Net
Imports System.Net.Sockets
Imports Mono.Data.Sqlite

Public Class HolidaysDownloadTests
    Implements IDisposable

    Private ReadOnly _proxy As IWebProxy = WebRequest.DefaultWebProxy
    Private _server As Process

    Public Sub New()
        RunGate()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        WebRequest.DefaultWebProxy = _proxy
        If _server IsNot Nothing Then
            _server.Kill()
            _server.WaitForExit()
            _server.Dispose()
        End If
    End Sub

    ' A port nothing listens on.
    Private Shared Function FreePort() As Integer
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Return port
    End Function

    ' Starts the stand-in on a free port and sends the program's web requests through it, as
    ' http_proxy=http://127.0.0.1:PORT does; gives the port.
    Private Function StartServer() As Integer
        Dim port As Integer = FreePort()
        _server = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "HolidaysServer.exe") & """ " & port) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Assert.StartsWith("Listening", _server.StandardOutput.ReadLine())
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & port)
        Return port
    End Function

    ' The year's rows of garagen.mdb's lb_festivos: date and national holiday, in date order.
    Private Shared Function HolidaysOf(ByVal year As Integer) As List(Of KeyValuePair(Of Date, String))
        Dim rows As New List(Of KeyValuePair(Of Date, String))
        Using connection As New SqliteConnection("Data Source=" & AppSettings.SixthDatabase & AuthorizationForm.gs_BD_Maestro)
            connection.Open()
            Using command As SqliteCommand = connection.CreateCommand()
                command.CommandText = "SELECT A_FECHA, A_FESTCOM3 FROM lb_festivos WHERE A_FECHA LIKE ? ORDER BY A_FECHA"
                command.Parameters.Add(New SqliteParameter() With {.Value = year & "-%"})
                Using reader As SqliteDataReader = command.ExecuteReader()
                    While reader.Read()
                        rows.Add(New KeyValuePair(Of Date, String)(reader.GetDateTime(0), If(reader.IsDBNull(1), "", reader.GetString(1))))
                    End While
                End Using
            End Using
        End Using
        Return rows
    End Function

    ' Chooses the year in the form's automatic update and presses "Actualizar"; the boxes are answered.
    Private Shared Function Download(ByVal year As Integer, ByVal answer As DialogResult) As List(Of String)
        Dim f As HolidaysForm = My.Forms.HolidaysForm
        f.Show()
        Try
            f.AutoUpdateOption.Checked = True
            f.AutoYearCombo.SelectedIndex = f.AutoYearCombo.Items.IndexOf(year)
            Using boxes As New BoxAnswerer(answer)
                f.AutoUpdateButton.PerformClick()
                Return boxes.Texts
            End Using
        Finally
            f.Close()
        End Try
    End Function

    ' A local holiday of the year, kept in garagen.mdb before a download.
    Private Shared Sub AddLocalHoliday(ByVal day As Date)
        Using connection As New SqliteConnection("Data Source=" & AppSettings.SixthDatabase & AuthorizationForm.gs_BD_Maestro)
            connection.Open()
            Using command As SqliteCommand = connection.CreateCommand()
                command.CommandText = "INSERT INTO lb_festivos (A_FECHA, A_FESTCOM1, A_FESTCOM2, A_FESTCOM3) VALUES (?, 'Fiesta local', '', 'Fiesta local')"
                command.Parameters.Add(New SqliteParameter() With {.Value = day.ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture)})
                command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub HolidaysOfTheYearDownloadIntoGaragen()
        StartServer()
        Dim year As Integer = Today.Year
        AddLocalHoliday(New Date(year, 9, 8))
        Assert.Equal({"¿Desea actualizar sus festivos de " & year & "?", "Proceso finalizado"}, Download(year, DialogResult.Yes))
        Dim holidays As List(Of KeyValuePair(Of Date, String)) = HolidaysOf(year)
        Assert.Equal(10, holidays.Count)
        Assert.Equal(New KeyValuePair(Of Date, String)(New Date(year, 1, 1), "Año Nuevo"), holidays(0))
        Assert.Equal(New KeyValuePair(Of Date, String)(New Date(year, 12, 25), "Natividad del Señor"), holidays(9))
        Dim goodFriday As Date = holidays.Single(Function(h) h.Value = "Viernes Santo").Key
        Assert.Equal(DayOfWeek.Friday, goodFriday.DayOfWeek)
    End Sub

    ' Answering No leaves the year's holidays as they were.
    <Fact>
    Public Sub DeclinedDownloadKeepsTheYear()
        StartServer()
        Dim year As Integer = Today.Year - 1
        AddLocalHoliday(New Date(year, 9, 8))
        Dim before As List(Of KeyValuePair(Of Date, String)) = HolidaysOf(year)
        Assert.Equal({"¿Desea actualizar sus festivos de " & year & "?"}, Download(year, DialogResult.No))
        Assert.Equal(before, HolidaysOf(year))
    End Sub

    ' With no server to answer, the download ends in the form's messages and changes nothing.
    <Fact>
    Public Sub UnreachableServerEndsInTheFormsMessages()
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & FreePort())
        Dim year As Integer = Today.Year
        AddLocalHoliday(New Date(year, 9, 8))
        Dim before As List(Of KeyValuePair(Of Date, String)) = HolidaysOf(year)
        Dim texts As List(Of String) = Download(year, DialogResult.OK)
        Assert.Equal(2, texts.Count)
        Assert.StartsWith("Error al borrar los ficheros temporales", texts(0))
        Assert.Equal("Existe un problema al descargar los festivos.", texts(1))
        Assert.Equal(before, HolidaysOf(year))
    End Sub

    <Fact>
    Public Sub UpdateSearchEndsInItsOwnMessage()
        My.Forms.UpdateForm.Show()
        Dim update As UpdateForm = My.Forms.UpdateForm
        Try
            Using boxes As New BoxAnswerer(DialogResult.OK)
                update.StartButton.PerformClick()
                Assert.Equal({"No es posible establecer conexión con el Servidor Web. Verifique su acceso a Internet y la actividad del sitio www.updates.example"}, boxes.Texts)
            End Using
        Finally
            update.Close()
        End Try
    End Sub

End Class
