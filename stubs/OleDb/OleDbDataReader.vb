' Stand-in for System.Data.OleDb.OleDbDataReader, which Mono does not implement.
' It reads the rows of a Mono.Data.Sqlite reader; values come back typed as Access would give them (AccessSql.FromSqliteValue).
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    ''' <summary>
    ''' Any whole number that fits in 32 bits comes back as Integer here, so a column Access would
    ''' give as Short or Byte gives Integer in this stub.
    ''' </summary>
    Public Class OleDbDataReader
        Implements IDisposable

        Private ReadOnly _reader As SqliteDataReader

        Friend Sub New(ByVal reader As SqliteDataReader)
            _reader = reader
        End Sub

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return Item(_reader.GetOrdinal(name))
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return AccessSql.FromSqliteValue(_reader.GetValue(ordinal))
            End Get
        End Property

        Public ReadOnly Property HasRows As Boolean
            Get
                Return _reader.HasRows
            End Get
        End Property

        Public ReadOnly Property IsClosed As Boolean
            Get
                Return _reader.IsClosed
            End Get
        End Property

        Public ReadOnly Property FieldCount As Integer
            Get
                Return _reader.FieldCount
            End Get
        End Property

        Public Function GetName(ByVal ordinal As Integer) As String
            Return _reader.GetName(ordinal)
        End Function

        Public Function GetValues(ByVal values As Object()) As Integer
            Dim count As Integer = Math.Min(values.Length, _reader.FieldCount)
            For i As Integer = 0 To count - 1
                values(i) = Item(i)
            Next
            Return count
        End Function

        Public Function Read() As Boolean
            Return _reader.Read()
        End Function

        Public Sub Close()
            _reader.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            _reader.Close()
        End Sub

    End Class

End Namespace
