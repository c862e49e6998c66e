Imports System.Data.OleDb

Public NotInheritable Class SearchForm2

    Private currentIndex As Integer

    Public Sub New()

        InitializeComponent()
        AddHandler Me.Load, AddressOf SearchForm2_Load

    End Sub

End Class
