''' <summary>
''' The query results (My.Forms.ContenedorConsulta) that FilterForm fills: cboConsulta picks the
''' kind of entry, FlexData holds the rows found.
''' </summary>
Public Class QueryResultsForm

End Class
