''' <summary>
''' New-items window of the contacts list view.
''' </summary>
Public Class NewItemsForm

End Class
