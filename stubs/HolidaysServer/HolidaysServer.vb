' Stand-in for the holidays server www.holidays-download.example, which can't be had here.
' It listens on 127.0.0.1 at the port given as its argument and answers HolidaysForm's download
' (GET http://www.holidays-download.example/descargas/festividades.zip, reached through
' http_proxy=http://127.0.0.1:PORT) with a zip built on each request: its one entry,
' festividades.mdb, is an SQLite file as the OleDb stand-in reads it, with the table lb_festivos
' (A_ID, A_FECHA, A_FESTCOM1 local, A_FESTCOM2 regional, A_FESTCOM3 national) holding Spain's
' national holidays for the years around the current one, computed: the fixed dates, and Good
' Friday from the date of Easter.
'   mono HolidaysServer.exe PORT
Imports System.Globalization
Imports System.IO
Imports System.IO.Compression
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports Mono.Data.Sqlite

Module HolidaysServer

    Private Const ZipPath As String = "/descargas/festividades.zip"
    Private Const EntryName As String = "festividades.mdb"
    ' Years served on each side of the current one.
    Private Const YearsAround As Integer = 2

    ' Spain's national holidays of fixed date: month, day, name.
    Private ReadOnly FixedHolidays As Object()() = {
        New Object() {1, 1, "Año Nuevo"},
        New Object() {1, 6, "Epifanía del Señor"},
        New Object() {5, 1, "Fiesta del Trabajo"},
        New Object() {8, 15, "Asunción de la Virgen"},
        New Object() {10, 12, "Fiesta Nacional de España"},
        New Object() {11, 1, "Todos los Santos"},
        New Object() {12, 6, "Día de la Constitución Española"},
        New Object() {12, 8, "Inmaculada Concepción"},
        New Object() {12, 25, "Natividad del Señor"}}

    Function Main(ByVal args As String()) As Integer
        Dim port As Integer
        If args.Length <> 1 OrElse Not Integer.TryParse(args(0), port) Then
            Console.Error.WriteLine("Usage: mono HolidaysServer.exe PORT")
            Return 2
        End If
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("Listening on 127.0.0.1:" & port)
        Do
            Using client As TcpClient = listener.AcceptTcpClient()
                Try
                    Answer(client.GetStream())
                Catch ex As IOException
                    Console.Error.WriteLine(ex.Message)
                End Try
            End Using
        Loop
    End Function

    ' Reads the request (through a proxy its target is a full URL) and answers the zip's path only.
    Private Sub Answer(ByVal stream As NetworkStream)
        Dim reader As New StreamReader(stream, Encoding.ASCII)
        Dim requestLine As String = reader.ReadLine()
        Dim header As String = requestLine
        While Not String.IsNullOrEmpty(header)
            header = reader.ReadLine()
        End While
        If requestLine Is Nothing Then Exit Sub
        Console.WriteLine(requestLine)
        Dim parts As String() = requestLine.Split(" "c)
        Dim target As String = If(parts.Length > 1, parts(1), String.Empty)
        If target.StartsWith("http://", StringComparison.OrdinalIgnoreCase) Then target = New Uri(target).AbsolutePath
        If parts(0) = "GET" AndAlso target = ZipPath Then
            Send(stream, "200 OK", "application/zip", HolidaysZip())
        Else
            Send(stream, "404 Not Found", "text/plain", Encoding.ASCII.GetBytes("Not found"))
        End If
    End Sub

    Private Sub Send(ByVal stream As NetworkStream, ByVal status As String, ByVal contentType As String, ByVal body As Byte())
        Dim head As String = "HTTP/1.1 " & status & vbCrLf &
                             "Content-Type: " & contentType & vbCrLf &
                             "Content-Length: " & body.Length & vbCrLf &
                             "Connection: close" & vbCrLf & vbCrLf
        Dim headBytes As Byte() = Encoding.ASCII.GetBytes(head)
        stream.Write(headBytes, 0, headBytes.Length)
        stream.Write(body, 0, body.Length)
        stream.Flush()
    End Sub

    ' The zip with festividades.mdb as its first (and only) entry.
    Private Function HolidaysZip() As Byte()
        Dim database As Byte() = HolidaysDatabase()
        Using buffer As New MemoryStream()
            Using archive As New ZipArchive(buffer, ZipArchiveMode.Create, True)
                Using entry As Stream = archive.CreateEntry(EntryName).Open()
                    entry.Write(database, 0, database.Length)
                End Using
            End Using
            Return buffer.ToArray()
        End Using
    End Function

    ' The SQLite file: lb_festivos as in garagen.mdb, dates as the OleDb stand-in keeps them.
    Private Function HolidaysDatabase() As Byte()
        Dim file As String = Path.GetTempFileName()
        Try
            Using connection As New SqliteConnection("Data Source=" & file)
                connection.Open()
                Using command As SqliteCommand = connection.CreateCommand()
                    command.CommandText = "CREATE TABLE lb_festivos (A_ID INTEGER PRIMARY KEY AUTOINCREMENT, A_FECHA DATETIME, A_FESTCOM1 TEXT, A_FESTCOM2 TEXT, A_FESTCOM3 TEXT)"
                    command.ExecuteNonQuery()
                End Using
                For year As Integer = Today.Year - YearsAround To Today.Year + YearsAround
                    Dim holidays As New SortedList(Of Date, String)
                    For Each holiday As Object() In FixedHolidays
                        holidays.Add(New Date(year, CInt(holiday(0)), CInt(holiday(1))), CStr(holiday(2)))
                    Next
                    holidays.Add(EasterSunday(year).AddDays(-2), "Viernes Santo")
                    For Each holiday As KeyValuePair(Of Date, String) In holidays
                        AddHoliday(connection, holiday.Key, holiday.Value)
                    Next
                Next
            End Using
            Return System.IO.File.ReadAllBytes(file)
        Finally
            System.IO.File.Delete(file)
        End Try
    End Function

    Private Sub AddHoliday(ByVal connection As SqliteConnection, ByVal day As Date, ByVal name As String)
        Using command As SqliteCommand = connection.CreateCommand()
            command.CommandText = "INSERT INTO lb_festivos (A_FECHA, A_FESTCOM3) VALUES (?, ?)"
            command.Parameters.Add(New SqliteParameter() With {.Value = day.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)})
            command.Parameters.Add(New SqliteParameter() With {.Value = name})
            command.ExecuteNonQuery()
        End Using
    End Sub

    ' Easter Sunday in the Gregorian calendar (the anonymous algorithm of Meeus, Jones and Butcher).
    Friend Function EasterSunday(ByVal year As Integer) As Date
        Dim a As Integer = year Mod 19
        Dim b As Integer = year \ 100
        Dim c As Integer = year Mod 100
        Dim d As Integer = b \ 4
        Dim e As Integer = b Mod 4
        Dim f As Integer = (b + 8) \ 25
        Dim g As Integer = (b - f + 1) \ 3
        Dim h As Integer = (19 * a + b - d - g + 15) Mod 30
        Dim i As Integer = c \ 4
        Dim k As Integer = c Mod 4
        Dim l As Integer = (32 + 2 * e + 2 * i - h - k) Mod 7
        Dim m As Integer = (a + 11 * h + 22 * l) \ 451
        Dim month As Integer = (h + l - 7 * m + 114) \ 31
        Dim day As Integer = (h + l - 7 * m + 114) Mod 31 + 1
        Return New Date(year, month, day)
    End Function

End Module
