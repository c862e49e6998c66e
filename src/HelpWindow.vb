''' <summary>
''' Help window of the reminders view; HelpTopic names the topic to show.
''' </summary>
Public Class HelpWindow

    Public HelpTopic As String

End Class
