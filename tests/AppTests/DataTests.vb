' The data layer: DatabaseConnections over the shipped databases, through the OleDb stand-in.
Public Class DataTests

    ''' <summary>
    ''' Copies each of the six shipped database files from the test's base directory into a new
    ''' temporary folder named with a fresh GUID. Every call therefore works on its own copies, and
    ''' the shipped files are never written.
    ''' </summary>
    Private Shared Function PreparedConnections() As DatabaseConnections
        Dim folder As String = Path.Combine(Path.GetTempPath(), "agenda-data-" & Guid.NewGuid().ToString("N")) & "/"
        Directory.CreateDirectory(folder)
        For Each name As String In {AuthorizationForm.gs_BD, AuthorizationForm.gs_BD_Contactos, AuthorizationForm.gs_BD_Control, AuthorizationForm.gs_BD_Auxiliar1, AuthorizationForm.gs_BD_Auxiliar2, AuthorizationForm.gs_BD_Co_Loc_BD}
            File.Copy(AppDomain.CurrentDomain.BaseDirectory & name, folder & name)
        Next
        ' All six database folder settings point at the same temporary folder. The folder ends in
        ' "/" because file names are joined to it by plain concatenation, as in the copy loop.
        AppSettings.SixthDatabase = folder
        AppSettings.FirstDatabase = folder : AppSettings.SecondDatabase = folder : AppSettings.ThirdDatabase = folder
        AppSettings.FourthDatabase = folder : AppSettings.FifthDatabase = folder
        ' The connections object is created only after the folder settings are set, and it is
        ' stored in the shared DataAccess.DataAccess. Calls made through that shared accessor,
        ' such as ObtenerValor, then reach the same copies.
        DataAccess.DataAccess = New DatabaseConnections()
        Return DataAccess.DataAccess
    End Function

    <Fact>
    Public Sub RowsInsertedWithParametersAreReadBack()
        Dim c As DatabaseConnections = PreparedConnections()
        ' The value after the mode is bound to the ? placeholder, and ExecuteCommand returns 1 for
        ' the single row inserted.
        Assert.Equal(1, c.ExecuteCommand("INSERT INTO Grupos (Grupo) VALUES (?)", QueryMode.Lectura, "Familia"))
        c.ExecuteCommand("INSERT INTO Grupos (Grupo) VALUES (?)", QueryMode.Lectura, "Trabajo")
        Dim reader = c.ExecuteReader("SELECT * FROM Grupos ORDER BY Grupo", QueryMode.Lectura)
        Dim got As New List(Of String)
        While reader.Read()
            got.Add(CStr(reader("Grupo")))
        End While
        ' The reader is closed by its mode, not through the reader object.
        c.CloseReader(QueryMode.Lectura)
        Assert.Equal({"Familia", "Trabajo"}, got.ToArray())
        Assert.Equal(2, CInt(DataAccess.ObtenerValor("SELECT COUNT(*) FROM Grupos", QueryMode.Lectura)))
    End Sub

    <Fact>
    Public Sub AccessSqlRunsOnSqlite()
        Dim c As DatabaseConnections = PreparedConnections()
        Dim day As Double = Today.ToOADate
        ' The day is written as its OLE Automation double, and the two times 0 and 1439 span a
        ' day's first to last minute.
        c.ExecuteCommand("INSERT INTO Date ([Date.From], [Date.To], [Az.FromTime], [Az.ToTime]) VALUES (" & day & ", " & day & ", 0, 1439)", QueryMode.SecondDatabase, "")
        ' Val, Format, bracketed dotted column names and, further down, DELETE * are Access SQL
        ' forms that the connection must accept over the copied database.
        Dim reader = c.OpenReader("SELECT * FROM Date WHERE Val(Format([Date.From],'#'))=" & day, QueryMode.SecondDatabase)
        Assert.True(reader.Read())
        c.CloseReader(QueryMode.SecondDatabase)
        Assert.Equal(1, c.ExecuteCommand("DELETE * FROM Date", QueryMode.SecondDatabase, ""))
    End Sub

End Class
