' Stand-in for System.Data.OleDb.OleDbCommand, which Mono does not implement.
' It runs the command text on the connection's SQLite database (Mono.Data.Sqlite) after AccessSql.Translate;
' its parameters bind to the ? markers by position, as OLE DB binds them.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbCommand
        Implements IDisposable

        Private ReadOnly _parameters As New OleDbParameterCollection()

        Public Property CommandText As String
        Public Property Connection As OleDbConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            Me.CommandText = cmdText
            Me.Connection = connection
        End Sub

        Public ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return _parameters
            End Get
        End Property

        Private Function CreateSqliteCommand() As SqliteCommand
            If Connection Is Nothing OrElse Connection.State <> ConnectionState.Open Then
                Throw New InvalidOperationException("The command needs an open connection.")
            End If
            Dim cmd As SqliteCommand = Connection.Sqlite.CreateCommand()
            cmd.CommandText = AccessSql.Translate(CommandText)
            For Each p As OleDbParameter In _parameters
                ' No name: Mono.Data.Sqlite then binds it to the next ? marker.
                cmd.Parameters.Add(New SqliteParameter() With {.Value = AccessSql.ToSqliteValue(p.Value)})
            Next
            Return cmd
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Run(Function(c) c.ExecuteReader()))
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return Run(Function(c) c.ExecuteNonQuery())
        End Function

        Public Function ExecuteScalar() As Object
            Return AccessSql.FromSqliteValue(Run(Function(c) c.ExecuteScalar()))
        End Function

        ' SQLite's errors come out as OleDbException, the type the program's own code would see.
        Private Function Run(Of T)(ByVal action As Func(Of SqliteCommand, T)) As T
            Try
                Return action(CreateSqliteCommand())
            Catch ex As SqliteException
                Throw New OleDbException(ex.Message & " [" & CommandText & "]", ex)
            End Try
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

    End Class

    Public Class OleDbException
        Inherits Exception

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
    End Class

End Namespace
