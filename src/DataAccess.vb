Imports System.Data.OleDb

''' <summary>
''' Holds the program's DatabaseConnections (made by AuthorizationForm at start) and the short calls that
''' forms make on it as DataAccess.X(...). The last argument, a QueryMode, picks the database.
''' </summary>
Module DataAccess

    Public DataAccess As DatabaseConnections

    Public Function ObtenerValor(ByVal sql As String, ByVal mode As QueryMode) As Object
        Return DataAccess.GetScalar(sql, mode)
    End Function

    Public Function ExecuteQuery(ByVal sql As String, ByVal mode As QueryMode, ByVal text As String) As Integer
        Return DataAccess.ExecuteQuery(sql, mode, text)
    End Function

    Public Sub EjecutarConsulta(ByVal sql As String, ByVal mode As QueryMode, ByVal text As String)
        DataAccess.ExecuteCommand(sql, mode, text)
    End Sub

    Public Function AbrirLector(ByVal sql As String, ByVal mode As QueryMode) As OleDbDataReader
        Return DataAccess.OpenReader(sql, mode)
    End Function

    Public Function GetDAdos(ByVal sql As String, ByVal mode As QueryMode) As OleDbDataReader
        Return DataAccess.OpenReader(sql, mode)
    End Function

    Public Function DesconectarDataReader(ByVal sql As String, ByVal mode As QueryMode) As OleDbDataReader
        Return DataAccess.OpenReader(sql, mode)
    End Function

    Public Sub CerrarConexion(ByVal mode As QueryMode)
        DataAccess.CloseConnection(mode)
    End Sub

    Public Sub dbDesconecta(ByVal mode As QueryMode)
        DataAccess.CloseConnection(mode)
    End Sub

End Module
