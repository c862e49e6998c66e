' Stand-in for the ComponentOne C1Zip library (C1.C1Zip): opens a zip file and extracts its entries
' through System.IO.Compression.
Imports System.IO
Imports System.IO.Compression

Namespace C1.C1Zip

    Public Class C1ZipFile
        Private _path As String
        Private _entries As C1ZipEntryCollection

        Public Sub Open(ByVal fileName As String)
            _path = fileName
            _entries = New C1ZipEntryCollection(fileName)
        End Sub

        Public ReadOnly Property Entries As C1ZipEntryCollection
            Get
                Return _entries
            End Get
        End Property
    End Class

    Public Class C1ZipEntryCollection
        Private ReadOnly _path As String

        Friend Sub New(ByVal path As String)
            _path = path
        End Sub

        ' Extracts the entry into the folder that holds the zip file.
        Public Sub Extract(ByVal index As Integer)
            Using archive As ZipArchive = ZipFile.OpenRead(_path)
                Dim entry As ZipArchiveEntry = archive.Entries(index)
                entry.ExtractToFile(Path.Combine(Path.GetDirectoryName(_path), entry.FullName), True)
            End Using
        End Sub
    End Class

End Namespace
