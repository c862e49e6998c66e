''' <summary>
''' Debug window of the booking editor (My.Forms.DebugForm).
''' </summary>
Public Class DebugForm

End Class
