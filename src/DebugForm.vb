''' <summary>
''' Debug window of the booking editor (My.Forms.dbg).
''' </summary>
Public Class DebugForm

End Class
