''' <summary>
''' List window of the contacts list view.
''' </summary>
Public Class ListForm

End Class
