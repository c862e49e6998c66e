' The program's hidden string table (the strings the code reads by number) is not in the
' repository. Each member returns a token that names the id ("#" & id), the same every
' time for the same id; nothing is decoded and no text of the program is held here.
Module ResourceStrings

    Public Function GetString(ByVal id As Integer) As String
        Return "#" & id
    End Function

    Public Function GetText(ByVal id As Integer) As String
        Return "#" & id
    End Function

    Public Function cxg(ByVal id As Integer) As String
        Return "#" & id
    End Function

End Module
