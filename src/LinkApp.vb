''' <summary>
''' Help file opened by the reminders view (CalendarForm2).
''' </summary>
Module LinkApp

    Public Const help_name As String = "Ayuda.chm"

End Module
