''' <summary>
''' The list of names from which the contact card checks the chosen person (LstNombre.Text).
''' </summary>
Public Class NameListForm

End Class
