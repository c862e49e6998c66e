''' <summary>
''' Debug window of the booking editor (MyForms.GetForms.dbg).
''' </summary>
Public Class DebugForm

End Class
