Imports System
Imports System.Data.Common
Imports System.Data.OleDb
Imports System.Windows.Forms

Public NotInheritable Class DatabaseConnections

    Dim FirstConnection As OleDbConnection
    Dim SecondConnection As OleDbConnection
    Dim ThirdConnection As OleDbConnection
    Dim FourthConnection As OleDbConnection
    Dim FifthConnection As OleDbConnection
    Dim SixthConnection As OleDbConnection

    Public Sub New()
        Try

            Dim connectionString As String
            connectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" + FirstDatabase + ";Jet OLEDB:Database Password=<PASSWORD_1>"
            FirstConnection = New OleDbConnection(connectionString)

            connectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" + SecondDatabase + ";Jet OLEDB:Database Password=<PASSWORD_2>"
            SecondConnection = New OleDbConnection(connectionString)

            connectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" + ThirdDatabase + ";Jet OLEDB:Database Password=<PASSWORD_3>"
            ThirdConnection = New OleDbConnection(connectionString)

            connectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" + FourthDatabase + ";Jet OLEDB:Database Password=<PASSWORD_4>"
            FourthConnection = New OleDbConnection(connectionString)

            connectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" + FifthDatabase + ";Jet OLEDB:Database Password=<PASSWORD_5>"
            FifthConnection = New OleDbConnection(connectionString)

            connectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" + SixthDatabase + ";Jet OLEDB:Database Password=<PASSWORD_6>"
            SixthConnection = New OleDbConnection(connectionString)

        Catch ex As System.Exception
            MessageBox.Show(ex.Message, ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

End Class
