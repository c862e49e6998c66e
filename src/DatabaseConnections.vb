Imports System
Imports System.Data.Common
Imports System.Data.OleDb
Imports System.Windows.Forms

''' <summary>
''' Six ACE OLE DB connections sit behind one object, and ConnectionFor picks one of them by
''' QueryMode for every call. The connections are created closed in New, opened by CreateCommand on
''' first use and kept open until CloseConnection, so modes that share a file share one open
''' connection. Readers holds at most one reader per mode, and the many public names below only
''' forward to OpenReader, GetScalar, ExecuteCommand or CloseReader.
''' </summary>
Public NotInheritable Class DatabaseConnections

    ''' <summary>
    ''' Each field stays Nothing until New sets it; New does not open it, and the first
    ''' CreateCommand on a mode routed to it does.
    ''' </summary>
    Dim FirstConnection As OleDbConnection
    Dim SecondConnection As OleDbConnection
    Dim ThirdConnection As OleDbConnection
    Dim FourthConnection As OleDbConnection
    Dim FifthConnection As OleDbConnection
    Dim SixthConnection As OleDbConnection

    ''' <summary>
    ''' If building any connection throws, the Try ends at that step and the fields after it stay
    ''' Nothing. The message is shown and construction still completes, so a later call whose mode
    ''' routes to one of those fields fails when CreateCommand reads its State.
    ''' </summary>
    Public Sub New()
        Try

            Dim connectionString As String
            ' Data Source is the path value joined directly to the AuthorizationForm value with no
            ' separator added, so any backslash must already be part of one of them; the file
            ' itself is only checked when the connection opens.
            connectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" + FirstDatabase + AuthorizationForm.gs_BD_Lugar1 + ";Jet OLEDB:Database Password=<PASSWORD_1>"
            FirstConnection = New OleDbConnection(connectionString)

            connectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" + SecondDatabase + AuthorizationForm.gs_BD_Lugar2 + ";Jet OLEDB:Database Password=<PASSWORD_2>"
            SecondConnection = New OleDbConnection(connectionString)

            connectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" + ThirdDatabase + AuthorizationForm.gs_BD_Lugar3 + ";Jet OLEDB:Database Password=<PASSWORD_3>"
            ThirdConnection = New OleDbConnection(connectionString)

            connectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" + FourthDatabase + AuthorizationForm.gs_BD_Lugar4 + ";Jet OLEDB:Database Password=<PASSWORD_4>"
            FourthConnection = New OleDbConnection(connectionString)

            ' The fifth and sixth paths take gs_BD_Co_Loc_BD and gs_BD instead of the numbered
            ' gs_BD_Lugar values used by the first four.
            connectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" + FifthDatabase + AuthorizationForm.gs_BD_Co_Loc_BD + ";Jet OLEDB:Database Password=<PASSWORD_5>"
            FifthConnection = New OleDbConnection(connectionString)

            connectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" + SixthDatabase + AuthorizationForm.gs_BD + ";Jet OLEDB:Database Password=<PASSWORD_6>"
            SixthConnection = New OleDbConnection(connectionString)

        Catch ex As System.Exception
            MessageBox.Show(ex.Message, ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ' The reader that each mode has open, for the Close… call with the same mode.
    Private ReadOnly Readers As New Dictionary(Of QueryMode, OleDbDataReader)

    ' The database a mode goes to (see QueryMode).
    Private Function ConnectionFor(ByVal mode As QueryMode) As OleDbConnection
        ' Several modes share each file, and Case Else catches every mode not listed; for example,
        ' QueryMode.Texto, used by Execute, goes to SixthConnection.
        Select Case mode
            Case QueryMode.FirstDatabase, QueryMode.Protocol, QueryMode.Lookup, QueryMode.AddressBook
                Return FirstConnection
            Case QueryMode.SecondDatabase, QueryMode.Second, QueryMode.Segnalazioni, QueryMode.Scadenze, QueryMode.Execute,
                 QueryMode.NonQuery, QueryMode.Numeric, QueryMode.Text, QueryMode.WithParameter, QueryMode.Write, QueryMode.Insert
                Return SecondConnection
            Case QueryMode.ThirdDatabase, QueryMode.Third, QueryMode.INNER, QueryMode.Id, QueryMode.Appointments, QueryMode.Update
                Return ThirdConnection
            Case QueryMode.FourthDatabase, QueryMode.Fourth
                Return FourthConnection
            Case QueryMode.FifthDatabase, QueryMode.Fifth
                Return FifthConnection
            Case Else
                Return SixthConnection
        End Select
    End Function

    ' A command on the mode's database, opened if needed; text, when given, is the value of its ? marker.
    Private Function CreateCommand(ByVal sql As String, ByVal mode As QueryMode, ByVal text As String) As OleDbCommand
        Dim connection As OleDbConnection = ConnectionFor(mode)
        ' The connection is left open after the command, so the next call for any mode routed here
        ' reuses it; only CloseConnection or ReloadData closes it.
        If connection.State <> ConnectionState.Open Then connection.Open()
        Dim command As New OleDbCommand(sql, connection)
        If text IsNot Nothing Then
            ' OLE DB binds markers by position, so the name plays no part in matching and the text
            ' fills the first ? in the statement; an empty string still adds the parameter, and
            ' only Nothing skips it.
            Dim parameter As New OleDbParameter("?", OleDbType.LongVarWChar)
            parameter.Value = text
            command.Parameters.Add(parameter)
        End If
        Return command
    End Function

    ''' <summary>Opens a reader on the statement; it stays open until CloseReader or CloseConnection with the same mode.</summary>
    Public Function OpenReader(ByVal sql As String, ByVal mode As QueryMode) As OleDbDataReader
        ' Because the old reader is closed first, a second OpenReader on the same mode ends a
        ' reader that an earlier caller may still be reading, and the dictionary never loses track
        ' of an open one.
        CloseReader(mode)
        Readers(mode) = CreateCommand(sql, mode, Nothing).ExecuteReader()
        Return Readers(mode)
    End Function

    ''' <summary>Runs the statement, with text as the value of its ? marker, and returns the number of rows it changed.</summary>
    Public Function ExecuteCommand(ByVal sql As String, ByVal mode As QueryMode, ByVal text As String) As Integer
        Return CreateCommand(sql, mode, text).ExecuteNonQuery()
    End Function

    ''' <summary>Runs the statement with values as the values of its ? markers, in order, and returns the number of rows it changed.</summary>
    Public Function ExecuteWithValues(ByVal sql As String, ByVal mode As QueryMode, ByVal ParamArray values() As Object) As Integer
        Dim command As OleDbCommand = CreateCommand(sql, mode, Nothing)
        ' AddWithValue takes each parameter type from the value's runtime type, and the values
        ' must come in the order of the markers: ExecuteWithValues(sql, mode, name, 5) fills the
        ' first ? with name and the second with 5.
        For Each value As Object In values
            command.Parameters.AddWithValue("?", value)
        Next
        Return command.ExecuteNonQuery()
    End Function

    ''' <summary>The first column of the first row (Nothing without a row, DBNull for an empty field).</summary>
    Public Function GetScalar(ByVal sql As String, ByVal mode As QueryMode, Optional ByVal text As String = Nothing) As Object
        ' When text is given it fills the first ? as in ExecuteCommand; a statement such as SELECT
        ' COUNT(*) gives 0 for an empty table rather than Nothing, because a count always returns
        ' one row.
        Return CreateCommand(sql, mode, text).ExecuteScalar()
    End Function

    Public Sub CloseReader(ByVal mode As QueryMode)
        ' A mode with no open reader makes this a no-op, so callers may close unconditionally;
        ' closing the reader leaves the connection open for the next command.
        If Readers.ContainsKey(mode) Then
            Readers(mode).Close()
            Readers.Remove(mode)
        End If
    End Sub

    Public Sub CloseConnection(ByVal mode As QueryMode)
        ' Every mode routed to the same file loses the open connection until CreateCommand reopens
        ' it, but only this mode's entry is removed from Readers.
        CloseReader(mode)
        ConnectionFor(mode).Close()
    End Sub

    ' The other names the forms call, each doing what one of the above does.

    Public Function ExecuteReader(ByVal sql As String, ByVal mode As QueryMode) As OleDbDataReader
        ' Like OpenReader, these five forward unchanged, so each one ends any reader the same mode
        ' already has open; a caller must finish with one reader before asking for another on that
        ' mode.
        Return OpenReader(sql, mode)
    End Function

    Public Function GetReader(ByVal sql As String, ByVal mode As QueryMode) As OleDbDataReader
        Return OpenReader(sql, mode)
    End Function

    Public Function ObtenerLector(ByVal sql As String, ByVal mode As QueryMode) As OleDbDataReader
        Return OpenReader(sql, mode)
    End Function

    Public Function Ejecuta_Universal_Select(ByVal sql As String, ByVal mode As QueryMode) As OleDbDataReader
        Return OpenReader(sql, mode)
    End Function

    Public Function ReadMessageW(ByVal sql As String, ByVal mode As QueryMode) As OleDbDataReader
        Return OpenReader(sql, mode)
    End Function

    Public Sub CerrarReader(ByVal mode As QueryMode)
        CloseReader(mode)
    End Sub

    Public Sub Cerrar_Lector_BD(ByVal mode As QueryMode)
        CloseReader(mode)
    End Sub

    Public Sub CloseReadersW(ByVal mode As QueryMode)
        CloseReader(mode)
    End Sub

    ' The next read opens the database again and sees its data anew.
    Public Sub ReloadData(ByVal mode As QueryMode)
        CloseConnection(mode)
    End Sub

    ' With two arguments these give a value; with a third they run the statement and give the number of rows.

    Public Function RunSql(ByVal sql As String, ByVal mode As QueryMode) As Object
        ' Without text no parameter is bound, so the statement must contain no ? marker.
        Return GetScalar(sql, mode)
    End Function

    Public Function RunSql(ByVal sql As String, ByVal mode As QueryMode, ByVal text As String) As Integer
        Return ExecuteCommand(sql, mode, text)
    End Function

    Public Function ExecuteQuery(ByVal sql As String, ByVal mode As QueryMode) As Object
        Return GetScalar(sql, mode)
    End Function

    Public Function ExecuteQuery(ByVal sql As String, ByVal mode As QueryMode, ByVal text As String) As Integer
        Return ExecuteCommand(sql, mode, text)
    End Function

    ' CalendarForm3 reads rows through Texto; the other callers take a value.
    Public Function Execute(ByVal sql As String, ByVal mode As QueryMode) As Object
        ' With Texto the caller gets a reader from SixthConnection boxed as Object, and it must
        ' cast the reader and later close it with CloseReader(QueryMode.Texto); every other mode
        ' gets GetScalar's value.
        If mode = QueryMode.Texto Then Return OpenReader(sql, mode)
        Return GetScalar(sql, mode)
    End Function

    Public Function Execute(ByVal sql As String, ByVal mode As QueryMode, ByVal text As String) As Integer
        Return ExecuteCommand(sql, mode, text)
    End Function

    Public Function RunQuery(ByVal sql As String, ByVal mode As QueryMode) As Object
        Return GetScalar(sql, mode)
    End Function

    Public Function RunQuery(ByVal sql As String, ByVal mode As QueryMode, ByVal text As String) As Integer
        Return ExecuteCommand(sql, mode, text)
    End Function

    Public Function ExecuteSql(ByVal sql As String, ByVal mode As QueryMode) As Object
        Return GetScalar(sql, mode)
    End Function

    Public Function ExecuteSql(ByVal sql As String, ByVal mode As QueryMode, ByVal text As String) As Integer
        Return ExecuteCommand(sql, mode, text)
    End Function

    Public Function RunCommand(ByVal sql As String, ByVal mode As QueryMode) As Object
        Return GetScalar(sql, mode)
    End Function

    Public Function RunCommand(ByVal sql As String, ByVal mode As QueryMode, ByVal text As String) As Integer
        Return ExecuteCommand(sql, mode, text)
    End Function

    Public Function GetValue(ByVal sql As String, ByVal mode As QueryMode, Optional ByVal text As String = Nothing) As Object
        Return GetScalar(sql, mode, text)
    End Function

    Public Function ImportarValorScalar(ByVal sql As String, ByVal mode As QueryMode, ByVal text As String) As Object
        ' Passing Nothing as text behaves like GetScalar with no parameter.
        Return GetScalar(sql, mode, text)
    End Function

    Public Function GetNumber(ByVal sql As String, ByVal mode As QueryMode) As Object
        Return GetScalar(sql, mode)
    End Function

    Public Function ConsultaUltimaConciliacion(ByVal sql As String, ByVal mode As QueryMode) As Object
        Return GetScalar(sql, mode)
    End Function

    Public Sub EjecutaSQL(ByVal sql As String, ByVal mode As QueryMode, ByVal text As String)
        ' The row count from ExecuteCommand is dropped; callers that need it use one of the
        ' Integer-returning names.
        ExecuteCommand(sql, mode, text)
    End Sub

    Public Function DeleteConciliation(ByVal sql As String, ByVal mode As QueryMode, ByVal text As String) As Integer
        Return ExecuteCommand(sql, mode, text)
    End Function

    Public Function EjecutaUpdateUniversal(ByVal sql As String, ByVal mode As QueryMode, ByVal text As String) As Integer
        Return ExecuteCommand(sql, mode, text)
    End Function

    Public Function MsgSql(ByVal sql As String, ByVal mode As QueryMode, ByVal text As String) As Integer
        Return ExecuteCommand(sql, mode, text)
    End Function

    Public Function UpdateRecord(ByVal sql As String, ByVal mode As QueryMode, ByVal text As String) As Integer
        Return ExecuteCommand(sql, mode, text)
    End Function

    ' The next number of a register table: one more than its highest Progressivo (empty while the table is).
    Public Function LeggiProssimoCampoW(ByVal table As String, ByVal mode As QueryMode) As Object
        ' A table whose highest Progressivo is 41 gives 42; for an empty table MAX gives NULL, so
        ' the result is DBNull and callers must test for it before converting. The table name goes
        ' into the statement exactly as written.
        Return GetScalar("SELECT MAX(Progressivo) + 1 FROM " & table, mode)
    End Function

    ' Notes a protocol message in the trace log.
    Public Sub WriteMessageW(ByVal message As String, ByVal mode As QueryMode, ByVal text As String)
        ' The message goes only to the Trace listeners, and no database is touched.
        Trace.WriteLine(message)
    End Sub

    ' Asks a Yes/No question; 1 for Yes.
    Public Function TipoMsg3(ByVal message As String, ByVal mode As QueryMode, ByVal text As String) As Integer
        ' The box reuses ErrorCaption as its title, and with only Yes and No buttons every answer
        ' other than Yes returns 0.
        If MessageBox.Show(message, ErrorCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then Return 1
        Return 0
    End Function

End Class
