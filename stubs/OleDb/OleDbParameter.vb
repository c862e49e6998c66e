' Stand-in for System.Data.OleDb.OleDbParameter, OleDbParameterCollection and OleDbType, which Mono does not implement.
' Parameters keep their order; OleDbCommand binds them to the ? markers by position.

Namespace Global.System.Data.OleDb

    Public Enum OleDbType
        VarWChar = 202
        LongVarWChar = 203
    End Enum

    Public Class OleDbParameter
        Public Property ParameterName As String
        ''' <summary>
        ''' Only stored here, because OleDbCommand passes just Value, while the real OleDbType
        ''' decides how OLE DB converts the value.
        ''' </summary>
        Public Property OleDbType As OleDbType
        Public Property Value As Object

        Public Sub New(ByVal name As String, ByVal dataType As OleDbType)
            ParameterName = name
            OleDbType = dataType
        End Sub

        Public Sub New(ByVal name As String, ByVal value As Object)
            ParameterName = name
            Me.Value = value
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Inherits Collections.ObjectModel.Collection(Of OleDbParameter)

        Public Shadows Function Add(ByVal value As OleDbParameter) As OleDbParameter
            MyBase.Add(value)
            Return value
        End Function

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Return Add(New OleDbParameter(parameterName, value))
        End Function
    End Class

End Namespace
