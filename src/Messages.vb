' The message table read by number is not in the repository. Text_Message returns a token
' that names the id ("#" & id), the same every time for the same id; no text is held here.
Module Messages

    Public Function Text_Message(ByVal id As Integer) As String
        Return "#" & id
    End Function

End Module
