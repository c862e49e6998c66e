Imports System.Data.OleDb

Public NotInheritable Class SearchForm2

    Friend currentIndex As Integer

    Public Sub New()

        InitializeComponent()
        AddHandler Me.Load, AddressOf SearchForm2_Load

    End Sub

    ' The search starts again from the first hit each time the form is loaded.
    Private Sub SearchForm2_Load(ByVal sender As Object, ByVal e As EventArgs)
        currentIndex = 0
    End Sub

End Class
