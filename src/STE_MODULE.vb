''' <summary>
''' Registry section under "BD_C" that holds the start module (value MODULO_S), read by the start
''' gate (AuthorizationForm).
''' </summary>
Module STE_MODULE

    Public Const STE_DB As String = "STE_DB"

End Module
