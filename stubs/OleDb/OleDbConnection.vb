' Stand-in for System.Data.OleDb.OleDbConnection (Access/Jet through OLE DB), which Mono does not implement.
' It opens the file named by "Data Source=" of the connection string as an SQLite database through
' Mono.Data.Sqlite; Provider and "Jet OLEDB:Database Password" are read and not needed.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Private ReadOnly _connectionString As String
        Friend Sqlite As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            _connectionString = connectionString
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                If Sqlite Is Nothing Then Return ConnectionState.Closed
                Return Sqlite.State
            End Get
        End Property

        ' The file of "Data Source=<file>"; a value in quotes loses them.
        Friend ReadOnly Property DataSource As String
            Get
                For Each part As String In _connectionString.Split(";"c)
                    Dim pos As Integer = part.IndexOf("="c)
                    If pos > 0 AndAlso part.Substring(0, pos).Trim().Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then
                        Return part.Substring(pos + 1).Trim().Trim(""""c, "'"c).Trim()
                    End If
                Next
                Throw New OleDbException("No Data Source in the connection string")
            End Get
        End Property

        Public Sub Open()
            If State = ConnectionState.Open Then Throw New InvalidOperationException("The connection is already open.")
            Dim file As String = DataSource
            ' The program writes Windows paths; SQLite opens the file natively, where only / separates.
            If IO.Path.DirectorySeparatorChar = "/"c Then file = file.Replace("\"c, "/"c)
            ' Access opens only a database that exists; SQLite would make a new empty one.
            If Not IO.File.Exists(file) Then Throw New OleDbException("Could not find file '" & file & "'.")
            AccessSql.RegisterFunctions()
            Sqlite = New SqliteConnection("Data Source=" & file)
            Sqlite.Open()
        End Sub

        Public Sub Close()
            If Sqlite IsNot Nothing Then
                Sqlite.Close()
                Sqlite = Nothing
            End If
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

    End Class

End Namespace
