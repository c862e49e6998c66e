''' <summary>
''' Reports window of the contacts list view.
''' </summary>
Public Class ReportsForm

End Class
