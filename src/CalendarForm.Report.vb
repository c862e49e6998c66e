' Fills the grid returned by GetResultGrid with calendar entries read from a Jet database for the
' window fromDate to toDate, narrowed by a numeric report mode. LoadReport runs up to two queries,
' one after the other, on a single OleDb connection and command. The first reads New_Activ rows;
' recurring ones are expanded day by day inside the window, and the rest become one row each. The
' second joins New_Activ to Ricorr and adds one row per day for each occurrence it returns. Each
' description passes through the shared NotesBox control, which turns RTF or plain text into the
' label used when no location is stored. Once both passes are done, the rows are sorted by date,
' scrolled to the last-run date and shaded by how far each date lies beyond it.
Imports System.Data.OleDb
Imports C1.Win.C1FlexGrid

Partial Public NotInheritable Class CalendarForm
    Inherits Form

    ' The marker that tells an RTF note from plain text (the one CalendarForm.ScheduleGrid/.DayViewLoad test for).
    Private ctrlString As String = ResourceStrings.GetString(-2071506352)

    ''' <summary>
    ''' Rebuilds the grid on every call: row 0 is kept, every other row is dropped, and rows are
    ''' added for each match of the mode's queries. mode picks the extra condition; for example, 2
    ''' limits rows to New_Activ.Utente = userName, 5 to N_Prior = 2, and 8 and 14 to bookmarked
    ''' entries. userName is used only by mode 2. Modes 12 and 16 build only the Ricorr query, modes
    ''' 10 and 13 only the New_Activ query, and the other modes both. fromDate and toDate bound both
    ''' queries and also clip the per-day expansion.
    ''' </summary>
    Sub LoadReport(ByVal mode As Integer, ByVal fromDate As Date, ByVal toDate As Date, ByVal userName As String)

        '1= visualizza x Singolo periodo
        '2= reppresentante

        Dim appointordine As Date

        ' Cell range reused for the two sorts at the end, first over column 10 and then over
        ' column 8.
        Dim cella As CellRange
        ' Set only for mode 16; it makes the second pass drop rows whose
        ' ScheduleDatabase.GetRecordValue is 0.
        Dim filtro As Boolean = False
        ' Set only for mode 15; in both passes, rows whose ScheduleDatabase.GetRecordNumber is 0
        ' are skipped.
        Dim filtroprov As Boolean = False
        ' One reader variable serves both passes; each reader is closed at the end of its pass,
        ' before the command is given new text and executed again.
        Dim adapterrip As OleDbDataReader
        ' OLE Automation date serial of the first day to list for an entry: the later of its start
        ' date and fromDate.
        Dim AppointStart As Double
        ' Text shown in column 12: the location, or the notes text when no location is stored, cut
        ' to 60 characters.
        Dim str As String
        ' Serial of the last day to list: the earlier of the entry's end date and toDate. If it
        ' ends up below AppointStart, the day loops add nothing.
        Dim AppointEnd As Double
        Dim i As Integer
        Dim k As Integer
        Dim j As Integer
        Dim Gridriep As C1FlexGrid
        Dim str1 As String
        ' "Contact" when Categoria is null or empty, otherwise "Appointment"; written to column 5.
        Dim Tipogg As String
        ' Read from the stored user settings; it sets the size of every font built below.
        Dim FontSize As Integer
        Dim command As New OleDbCommand
        Dim connectionString As String
        Dim connection As OleDbConnection
        ' Text whose length decides whether str must be cut to 60 characters: the trimmed notes,
        ' or the raw location.
        Dim appoint As String

        ' "h:m" label built from a minute count; left empty for untimed entries so columns 10 and
        ' 11 stay blank.
        Dim AppointStartora As String
        Dim AppointEndora As String

        ' Result of ScheduleHelpers.AdvanceToMatchingDate; a day is listed only when this value is
        ' positive.
        Dim dblResult As Double
        ' Loop variable that steps one whole day at a time through the clipped window.
        Dim dblGiorni As Double

        ' Record number from ScheduleDatabase.GetRecordNumber, assigned only in mode 15; in every
        ' other mode it keeps its default 0, and column 6 shows 0.
        Dim VistaCancro As Integer
        ' Value from ScheduleDatabase.GetRecordValue, assigned only in mode 16 and written to
        ' column 7 by the second pass alone; otherwise it stays 0.
        Dim VistaFiltro As Integer


        ' GetSetting reads "Fontsize" from the "Opzioni" section under the product name and falls
        ' back to "8". The string is converted to Integer on assignment, so a stored value that is
        ' not numeric raises an exception here, before any database work starts.
        FontSize = GetSetting(My.Application.Info.ProductName, "Opzioni", "Fontsize", "8")
        ' Uses the Jet 4.0 OLE DB provider on the file named by AppSettings.SecondDatabase; both
        ' queries below run on this one connection.
        connectionString = "Provider=Microsoft.Jet.OLEDB.4.0;" & "Data Source= " & AppSettings.SecondDatabase & " "
        connection = New OleDbConnection(connectionString)
        ' The connection is opened before the Try, so a failed open leaves the method at once and
        ' the Finally block does not run. Any exception raised after this point reaches the
        ' Finally block, which closes the connection.
        connection.Open()
        Try
        ' This command object is reused by both passes. Only its text changes between them, plus
        ' its parameter list for mode 2.
        command.Connection = connection


        ' The grid's current Redraw value is saved so that painting can be restored to the same
        ' setting once loading ends.
        Dim Redrawval As Boolean = GetResultGrid.Redraw

        ' Local alias for the grid returned by GetResultGrid; every row and style below is written
        ' through it.
        Gridriep = GetResultGrid

        ' The three named styles are reset here and built again just below with fonts sized by
        ' FontSize, so a changed Fontsize setting takes effect on the next load.
        Gridriep.Styles("Completato").Clear()
        Gridriep.Styles("cancellato").Clear()
        Gridriep.Styles("dateScadute").Clear()


        ' The scrollable cells and the fixed header both switch to Tahoma at the configured size.
        Gridriep.Font = New Font("tahoma", FontSize)
        Gridriep.Styles.Fixed.Font = New Font("tahoma", FontSize)

        ' Plain style, applied to columns 6 to 12 of rows whose Tutto_Giorno is neither 1 nor 2.
        ' GridStyle is a form-level field used here only as a scratch reference to each new style.
        GridStyle = Gridriep.Styles.Add("Completato")
        GridStyle.Font = New Font("tahoma", FontSize, FontStyle.Regular)

        ' Strikeout style, used for rows whose Tutto_Giorno is 2.
        GridStyle = Gridriep.Styles.Add("cancellato")
        GridStyle.Font = New Font("tahoma", FontSize, FontStyle.Strikeout)


        ' Italic style, used for rows whose Tutto_Giorno is 1.
        GridStyle = Gridriep.Styles.Add("dateScadute")
        GridStyle.Font = New Font("tahoma", FontSize, FontStyle.Italic)


        ' Painting stays suspended while rows are added, styled and sorted. Redrawval restores it
        ' at the end.
        Gridriep.Redraw = False

        ' Only row 0 is kept. Every later loop and sort range starts at row 1, so row 0 acts as
        ' the header.
        Gridriep.Rows.Count = 1

        ' First pass: builds a New_Activ query for the mode. Every variant selects the same
        ' thirteen columns, keeps only rows with Cancro >= 0 whose Data_Appunt lies between the
        ' two dates, and orders by Data_Appunt and then Ora_Appunt. The window bounds go into the
        ' SQL text as OLE Automation serial numbers between # signs. Modes 12 and 16 have no
        ' branch here, and this pass is skipped for them below.
        With command

            ' Mode 1 applies only the date window and the Cancro test; modes 13 and 15 further
            ' down use the same WHERE text.
            If mode = 1 Then

                ' Whatever text AppSettings.SeventhDatabase holds is spliced in directly ahead of
                ' the parenthesised BETWEEN test, so the two must form valid SQL together. Most
                ' variants below splice it in at the same point.
                .CommandText = "SELECT New_Activ.ID_NewActiv, New_Activ.Data_Appunt, New_Activ.Ora_Appunt, New_Activ.Ora_Fine, New_Activ.Descrizione, New_Activ.ID_Parent, " & _
                        "New_Activ.Luogo, New_Activ.Categoria, New_Activ.Completata, New_Activ.N_Prior, New_Activ.Segnala_Winapp, New_Activ.Tutto_Giorno, New_Activ.Cancro From New_Activ WHERE (" & _
                        AppSettings.SeventhDatabase & "(New_Activ.Data_Appunt BETWEEN #" & fromDate.ToOADate & "# And #" & toDate.ToOADate & "#) AND New_Activ.Cancro>=0) ORDER BY New_Activ.Data_Appunt, New_Activ.Ora_Appunt"

            ElseIf mode = 2 Then

                ' Mode 2 returns the same columns, limited to rows whose Utente matches userName.
                ' The name is passed as a positional OleDb parameter, not spliced into the text.
                .CommandText = "SELECT New_Activ.ID_NewActiv,New_Activ.Data_Appunt,New_Activ.Ora_Appunt, New_Activ.Ora_Fine, New_Activ.Descrizione, New_Activ.ID_Parent, " & _
                        "New_Activ.Luogo, New_Activ.Categoria, New_Activ.Completata, New_Activ.N_Prior, New_Activ.Segnala_Winapp, New_Activ.Tutto_Giorno, New_Activ.Cancro From New_Activ WHERE " & _
                        "((New_Activ.Utente = ?) AND " & _
                        AppSettings.SeventhDatabase & "(New_Activ.Data_Appunt BETWEEN #" & fromDate.ToOADate & "# And #" & toDate.ToOADate & "#) AND New_Activ.Cancro>=0) ORDER BY New_Activ.Data_Appunt,  New_Activ.Ora_Appunt"
                ' OleDb binds parameters by position, so this single value fills the only ? in the
                ' text. The second pass clears the list before adding the value again, so its own
                ' single ? also gets exactly one value.
                .Parameters.AddWithValue("?", userName)

            ElseIf mode = 3 Then

                ' Mode 3: only rows whose Completata is not False, that is, not zero.
                .CommandText = "SELECT New_Activ.ID_NewActiv, New_Activ.Data_Appunt, New_Activ.Ora_Appunt, New_Activ.Ora_Fine, New_Activ.Descrizione, New_Activ.ID_Parent, " & _
                        "New_Activ.Luogo, New_Activ.Categoria, New_Activ.Completata, New_Activ.N_Prior, New_Activ.Segnala_Winapp, New_Activ.Tutto_Giorno, New_Activ.Cancro From New_Activ WHERE " & _
                        "((New_Activ.Completata <> False) and " & _
                        AppSettings.SeventhDatabase & "(New_Activ.Data_Appunt BETWEEN #" & fromDate.ToOADate & "# And #" & toDate.ToOADate & "#) AND New_Activ.Cancro>=0) ORDER BY New_Activ.Data_Appunt, New_Activ.Ora_Appunt"

            ElseIf mode = 4 Then

                ' Mode 4: only rows whose Visibilita is not False.
                .CommandText = "SELECT New_Activ.ID_NewActiv,New_Activ.Data_Appunt, New_Activ.Ora_Appunt, New_Activ.Ora_Fine,New_Activ.Descrizione, New_Activ.ID_Parent, " & _
                        "New_Activ.Luogo, New_Activ.Categoria, New_Activ.Completata, New_Activ.N_Prior, New_Activ.Segnala_Winapp, New_Activ.Tutto_Giorno, New_Activ.Cancro From New_Activ WHERE " & _
                        "(New_Activ.Visibilita <> False and " & AppSettings.SeventhDatabase & "(New_Activ.Data_Appunt BETWEEN #" & fromDate.ToOADate & "# And #" & toDate.ToOADate & "#) AND New_Activ.Cancro>=0) ORDER BY New_Activ.Data_Appunt, New_Activ.Ora_Appunt"

            ElseIf mode = 5 Then

                ' Mode 5: only rows whose N_Prior equals 2.
                .CommandText = "SELECT New_Activ.ID_NewActiv,New_Activ.Data_Appunt, New_Activ.Ora_Appunt, New_Activ.Ora_Fine, New_Activ.Descrizione, New_Activ.ID_Parent, " & _
                        "New_Activ.Luogo, New_Activ.Categoria, New_Activ.Completata, New_Activ.N_Prior, New_Activ.Segnala_Winapp, New_Activ.Tutto_Giorno, New_Activ.Cancro From New_Activ WHERE " & _
                        "((New_Activ.N_Prior = 2) and " & AppSettings.SeventhDatabase & "(New_Activ.Data_Appunt BETWEEN #" & fromDate.ToOADate & "# And #" & toDate.ToOADate & "#) AND New_Activ.Cancro>=0) ORDER BY New_Activ.Data_Appunt, New_Activ.Ora_Appunt"

            ElseIf mode = 6 Then

                ' Mode 6: only rows with Segnala_Winapp set. Here the AppSettings.SeventhDatabase
                ' text is spliced in ahead of the Segnala_Winapp test, not ahead of the date test.
                .CommandText = "SELECT New_Activ.ID_NewActiv,New_Activ.Data_Appunt, New_Activ.Ora_Appunt, New_Activ.Ora_Fine, New_Activ.Descrizione, New_Activ.ID_Parent, " & _
                        "New_Activ.Luogo, New_Activ.Categoria, New_Activ.Completata, New_Activ.N_Prior, New_Activ.Segnala_Winapp, New_Activ.Tutto_Giorno, New_Activ.Cancro From New_Activ WHERE (" & _
                        AppSettings.SeventhDatabase & "(New_Activ.Segnala_Winapp <> False) and (New_Activ.Data_Appunt BETWEEN #" & fromDate.ToOADate & "# And #" & toDate.ToOADate & "#) AND New_Activ.Cancro>=0) ORDER BY New_Activ.Data_Appunt, New_Activ.Ora_Appunt"


            ElseIf mode = 7 Then

                ' Mode 7 filters with Not New_Activ.Completata and is the one variant that carries
                ' no AppSettings.SeventhDatabase text.
                .CommandText = "SELECT New_Activ.ID_NewActiv, New_Activ.Data_Appunt, New_Activ.Ora_Appunt, New_Activ.Ora_Fine, New_Activ.Descrizione, New_Activ.ID_Parent, " & _
                        "New_Activ.Luogo, New_Activ.Categoria, New_Activ.Completata, New_Activ.N_Prior, New_Activ.Segnala_Winapp, New_Activ.Tutto_Giorno, New_Activ.Cancro From New_Activ WHERE " & _
                        "((Not New_Activ.Completata) and (New_Activ.Data_Appunt BETWEEN #" & fromDate.ToOADate & "# And #" & toDate.ToOADate & "#) AND New_Activ.Cancro>=0) ORDER BY New_Activ.Data_Appunt, New_Activ.Ora_Appunt"


            ElseIf mode = 8 Then

                ' Mode 8: only rows whose Bookmark is not False.
                .CommandText = "SELECT New_Activ.ID_NewActiv, New_Activ.Data_Appunt, New_Activ.Ora_Appunt, New_Activ.Ora_Fine, New_Activ.Descrizione, New_Activ.ID_Parent, " & _
                        "New_Activ.Luogo, New_Activ.Categoria, New_Activ.Completata, New_Activ.N_Prior, New_Activ.Segnala_Winapp, New_Activ.Tutto_Giorno, New_Activ.Cancro From New_Activ WHERE " & _
                        "((New_Activ.Bookmark <> False) and " & AppSettings.SeventhDatabase & "(New_Activ.Data_Appunt BETWEEN #" & fromDate.ToOADate & "# And #" & toDate.ToOADate & "#) AND New_Activ.Cancro>=0) ORDER BY New_Activ.Data_Appunt, New_Activ.Ora_Appunt"


            ElseIf mode = 9 Then

                ' Mode 9: only rows whose Riservato is not False.
                .CommandText = "SELECT New_Activ.ID_NewActiv, New_Activ.Data_Appunt, New_Activ.Ora_Appunt, New_Activ.Ora_Fine, New_Activ.Descrizione, New_Activ.ID_Parent, " & _
                        "New_Activ.Luogo, New_Activ.Categoria, New_Activ.Completata, New_Activ.N_Prior, New_Activ.Segnala_Winapp, New_Activ.Tutto_Giorno, New_Activ.Cancro From New_Activ WHERE " & _
                        "((New_Activ.Riservato <> False) and " & AppSettings.SeventhDatabase & "(New_Activ.Data_Appunt BETWEEN #" & fromDate.ToOADate & "# And #" & toDate.ToOADate & "#) AND New_Activ.Cancro>=0) ORDER BY New_Activ.Data_Appunt, New_Activ.Ora_Appunt"


            ElseIf mode = 10 Then

                ' Mode 10: rows whose Ricorsive differs from True, which Jet stores as -1. The
                ' second pass is skipped for this mode.
                .CommandText = "SELECT New_Activ.ID_NewActiv,New_Activ.Data_Appunt, New_Activ.Ora_Appunt, New_Activ.Ora_Fine, New_Activ.Descrizione, New_Activ.ID_Parent, " & _
                        "New_Activ.Luogo, New_Activ.Categoria, New_Activ.Completata, New_Activ.N_Prior, New_Activ.Segnala_Winapp, New_Activ.Tutto_Giorno, New_Activ.Cancro From New_Activ WHERE " & _
                        "((New_Activ.Ricorsive <> True) and " & AppSettings.SeventhDatabase & "(New_Activ.Data_Appunt BETWEEN #" & fromDate.ToOADate & "# And #" & toDate.ToOADate & "#) AND New_Activ.Cancro>=0) ORDER BY New_Activ.Data_Appunt, New_Activ.Ora_Appunt"


            ElseIf mode = 11 Then

                ' Mode 11: rows whose Data lies after the moment the query runs, as returned by
                ' the Jet Now() function.
                .CommandText = "SELECT New_Activ.ID_NewActiv,New_Activ.Data_Appunt, New_Activ.Ora_Appunt, New_Activ.Ora_Fine, New_Activ.Descrizione, New_Activ.ID_Parent, " & _
                        "New_Activ.Luogo, New_Activ.Categoria, New_Activ.Completata, New_Activ.N_Prior, New_Activ.Segnala_Winapp, New_Activ.Tutto_Giorno, New_Activ.Cancro From New_Activ WHERE " & _
                        "(New_Activ.Data > Now() and " & AppSettings.SeventhDatabase & "(New_Activ.Data_Appunt BETWEEN #" & fromDate.ToOADate & "# And #" & toDate.ToOADate & "#) AND New_Activ.Cancro>=0) ORDER BY New_Activ.Data_Appunt, New_Activ.Ora_Appunt"


            ElseIf mode = 13 Then

                ' Mode 13 uses the same text as mode 1, and the second pass is skipped for it.
                .CommandText = "SELECT New_Activ.ID_NewActiv, New_Activ.Data_Appunt, New_Activ.Ora_Appunt, New_Activ.Ora_Fine, New_Activ.Descrizione, New_Activ.ID_Parent, " & _
                        "New_Activ.Luogo, New_Activ.Categoria, New_Activ.Completata, New_Activ.N_Prior, New_Activ.Segnala_Winapp, New_Activ.Tutto_Giorno, New_Activ.Cancro From New_Activ WHERE (" & _
                        AppSettings.SeventhDatabase & "(New_Activ.Data_Appunt BETWEEN #" & fromDate.ToOADate & "# And #" & toDate.ToOADate & "#) AND New_Activ.Cancro>=0) ORDER BY New_Activ.Data_Appunt, New_Activ.Ora_Appunt"


            ElseIf mode = 14 Then

                ' Mode 14 uses New_Activ.Bookmark itself as the condition instead of comparing it
                ' with False.
                .CommandText = "SELECT New_Activ.ID_NewActiv, New_Activ.Data_Appunt, New_Activ.Ora_Appunt, New_Activ.Ora_Fine, New_Activ.Descrizione, New_Activ.ID_Parent, " & _
                        "New_Activ.Luogo, New_Activ.Categoria, New_Activ.Completata, New_Activ.N_Prior, New_Activ.Segnala_Winapp, New_Activ.Tutto_Giorno, New_Activ.Cancro From New_Activ WHERE " & _
                        "(New_Activ.Bookmark and " & AppSettings.SeventhDatabase & "(New_Activ.Data_Appunt BETWEEN #" & fromDate.ToOADate & "# And #" & toDate.ToOADate & "#) AND New_Activ.Cancro>=0) ORDER BY New_Activ.Data_Appunt, New_Activ.Ora_Appunt"

            ElseIf mode = 15 Then

                ' Mode 15 has only the date window in SQL. The narrowing happens in code through
                ' ScheduleDatabase.GetRecordNumber, which the flag set just below turns on.
                .CommandText = "SELECT New_Activ.ID_NewActiv, New_Activ.Data_Appunt, New_Activ.Ora_Appunt, New_Activ.Ora_Fine, New_Activ.Descrizione, New_Activ.ID_Parent, " & _
                        "New_Activ.Luogo, New_Activ.Categoria, New_Activ.Completata, New_Activ.N_Prior, New_Activ.Segnala_Winapp, New_Activ.Tutto_Giorno, New_Activ.Cancro From New_Activ WHERE (" & _
                        AppSettings.SeventhDatabase & "(New_Activ.Data_Appunt BETWEEN #" & fromDate.ToOADate & "# And #" & toDate.ToOADate & "#) AND New_Activ.Cancro>=0) ORDER BY New_Activ.Data_Appunt, New_Activ.Ora_Appunt"

                ' This flag is checked for every row in both passes, and it stays set when the
                ' second pass begins.
                filtroprov = True

            End If

        End With


        ' The first pass runs for every mode except 12 and 16, which have no New_Activ query
        ' above.
        If mode <> 12 And mode <> 16 Then

            ' Parameters added above travel with this call; for mode 2 that is userName.
            adapterrip = command.ExecuteReader()

            ' When the query returns no rows, the loop is skipped and the reader is closed below.
            If adapterrip.HasRows Then

                ' Each New_Activ row becomes zero, one or several grid rows, depending on
                ' Ricorsive. Code 1 gives one row per day in the window. Other positive codes give
                ' one row per day that matches the pattern. Zero or a negative value gives a
                ' single row.
                Do While adapterrip.Read()

                    If filtroprov = True Then

                        ' A zero result drops the entry from the report; any other number is kept
                        ' in VistaCancro and shown in column 6.
                        VistaCancro = ScheduleDatabase.GetRecordNumber(CLng(adapterrip("ID_NewActiv")))

                        If VistaCancro = 0 Then

                            ' Continue Do moves on to the next reader row without adding anything
                            ' to the grid.
                            Continue Do

                        End If

                    End If


                    ' NotesBox acts as a converter. A description that contains the ctrlString
                    ' marker is loaded as RTF, so reading .Text back gives only its words; any
                    ' other description is loaded as plain text.
                    str1 = CStr(adapterrip("descrizione"))

                    If str1.Contains(ctrlString) = True Then
                        NotesBox.Rtf = CStr(adapterrip("descrizione"))
                    Else
                        NotesBox.Text = CStr(adapterrip("descrizione"))
                    End If


                    ' Either way, the plain text is passed through ScheduleHelpers.NormalizeText
                    ' and written back. NotesBox keeps this text until the next record overwrites
                    ' it, and the column 12 fallback reads it from there.
                    NotesBox.Text = ScheduleHelpers.NormalizeText(NotesBox.Text)


                    ' Both labels are cleared for each record, so an untimed entry never shows the
                    ' times of the record before it.
                    AppointStartora = String.Empty
                    AppointEndora = String.Empty

                    ' A positive Ricorsive marks a recurring entry that this pass expands. Zero or
                    ' negative values skip to the single-row branch further down.
                    If CInt(adapterrip("Ricorsive")) > 0 Then

                        ' Code 1 lists the entry on every day of its span that falls inside the
                        ' window.
                        If CInt(adapterrip("Ricorsive")) = 1 Then

                            ' Example: with Data on 1 March, Data_Fine on 20 March and a window
                            ' from 10 to 31 March, AppointStart is 10 March and AppointEnd is 20
                            ' March, so eleven rows are added.
                            AppointStart = CDbl(IIf(CDbl(adapterrip("Data")) < fromDate.ToOADate, fromDate.ToOADate, CDbl(adapterrip("Data"))))
                            AppointEnd = CDbl(IIf(CDbl(adapterrip("Data_Fine")) > toDate.ToOADate, toDate.ToOADate, CDbl(adapterrip("Data_Fine"))))

                            ' The loop counts whole days upward from AppointStart; when
                            ' AppointStart is above AppointEnd it runs zero times.
                            For dblGiorni = AppointStart To AppointEnd

                                ' A null or -1 in Ora_Appunt marks an untimed entry; both empty
                                ' branches leave the time labels blank.
                                If IsDBNull(adapterrip("Ora_Appunt")) = True Then

                                ElseIf CInt(adapterrip("Ora_Appunt")) = -1 Then

                                Else

                                    ' Ora_Appunt and Ora_Fine count minutes from midnight. Int(x /
                                    ' 60) gives the hour, and x minus that hour times 60 gives the
                                    ' minutes, without zero padding. Example: 545 gives 9 and 545
                                    ' - 540 = 5, so the label is "9:5"; 600 gives "10:0".
                                    AppointStartora = Int(CInt(adapterrip("Ora_Appunt")) / 60) & ":" & (CInt(adapterrip("Ora_Appunt")) - Int(CInt(adapterrip("Ora_Appunt")) / 60) * 60)

                                    AppointEndora = Int(CInt(adapterrip("Ora_Fine")) / 60) & ":" & (CInt(adapterrip("Ora_Fine")) - Int(CInt(adapterrip("Ora_Fine")) / 60) * 60)

                                End If

                                ' Column 12 prefers the Luogo text; when it is null, the notes
                                ' text held in NotesBox is used instead.
                                If IsDBNull(adapterrip("luogo")) = True Then
                                    appoint = NotesBox.Text.Trim

                                    ' The length test uses the trimmed notes, while the stored
                                    ' value is NotesBox.Text itself; when the test fails,
                                    ' Remove(60) keeps the first 60 characters of that text.
                                    If appoint.Length <= 60 Then
                                        str = NotesBox.Text
                                    Else
                                        str = NotesBox.Text.Remove(60)
                                    End If
                                Else

                                    ' An empty Luogo string is handled like a null one and falls
                                    ' back to the notes.
                                    If CStr(adapterrip("luogo")) <> String.Empty Then
                                        appoint = CStr(adapterrip("luogo"))

                                        ' Example: an 80-character location keeps its characters 0
                                        ' to 59, while one of 60 characters or fewer is used
                                        ' whole.
                                        If appoint.Length <= 60 Then
                                            str = CStr(adapterrip("luogo"))
                                        Else
                                            str = CStr(adapterrip("luogo")).Remove(60)
                                        End If

                                    Else
                                        appoint = NotesBox.Text.Trim

                                        If appoint.Length <= 60 Then
                                            str = NotesBox.Text
                                        Else
                                            str = NotesBox.Text.Remove(60)
                                        End If
                                    End If

                                End If

                                ' A null or empty Categoria gives "Contact"; any other value gives
                                ' "Appointment".
                                If IsDBNull(adapterrip("Categoria")) = True Then

                                    Tipogg = "Contact"
                                Else
                                    If CStr(adapterrip("Categoria")) = String.Empty Then

                                        Tipogg = "Contact"
                                    Else
                                        Tipogg = "Appointment"
                                    End If
                                End If

                                With Gridriep
                                    ' One tab-separated string fills the row from column 0. In
                                    ' order: 0; 1 if Completata is 100, else 0; N_Prior, or blank
                                    ' for 0; 10 when Segnala_Winapp is set; 2 when Ricorsive is
                                    ' nonzero; Tipogg; VistaCancro; an empty column 7; the day in
                                    ' columns 8 and 9; the start and end times; the column 12
                                    ' text; ID_NewActiv; the full description; and Categoria. Each
                                    ' date goes through Format "dd/MM/yy" and then CDate, which
                                    ' drops any time of day.
                                    .AddItem(0 & vbTab & CStr(IIf(CInt(adapterrip("Completata")) = 100, 1, 0)) & vbTab & CStr(IIf(CInt(adapterrip("N_Prior")) = 0, String.Empty, CInt(adapterrip("N_Prior")))) & vbTab & CStr(IIf(CBool(adapterrip("Segnala_Winapp")), 10, String.Empty)) & vbTab & CStr(IIf(CInt(adapterrip("Ricorsive")) <> 0, 2, String.Empty)) & vbTab & Tipogg & vbTab & VistaCancro & vbTab & vbTab & CDate(Format(Date.FromOADate(dblGiorni), "dd/MM/yy")) & vbTab & CDate(Format(Date.FromOADate(dblGiorni), "dd/MM/yy")) & vbTab & AppointStartora & vbTab & AppointEndora & vbTab & str & vbTab & CLng(adapterrip("ID_NewActiv")) & vbTab & CStr(adapterrip("descrizione")) & vbTab & CStr(adapterrip("Categoria")))

                                    ' AddItem appends at the end, so the last row index points to
                                    ' the row just added, which the style loop below uses.
                                    .Row = .Rows.Count - 1

                                    ' Tutto_Giorno sets the look of columns 6 to 12: 2 gives
                                    ' strikeout, 1 gives italic, and any other value gives the
                                    ' plain style. Columns outside 6 to 12 are not touched here.
                                    If CInt(adapterrip("Tutto_Giorno")) = 2 Then

                                        For j = 6 To 12
                                            .SetCellStyle(.Row, j, .Styles("cancellato"))
                                        Next
                                    ElseIf CInt(adapterrip("Tutto_Giorno")) = 1 Then

                                        For j = 6 To 12
                                            .SetCellStyle(.Row, j, .Styles("dateScadute"))
                                        Next

                                    Else

                                        For j = 6 To 12
                                            .SetCellStyle(.Row, j, .Styles("Completato"))
                                        Next
                                    End If

                                End With

                            Next

                        ElseIf CDbl(adapterrip("Data")) < AppSettings.LastRunTime.Date.ToOADate + 300 Then

                            ' Other positive codes are expanded only when the entry starts more
                            ' than 300 days before the date of AppSettings.LastRunTime. Example:
                            ' with a last run on day serial N, Data must be below N - 300. Entries
                            ' that start later add no rows in this pass.
                            AppointStart = CDbl(IIf(CDbl(adapterrip("Data")) < fromDate.ToOADate, fromDate.ToOADate, CDbl(adapterrip("Data"))))
                            AppointEnd = CDbl(IIf(CDbl(adapterrip("Data_Fine")) > toDate.ToOADate, toDate.ToOADate, CDbl(adapterrip("Data_Fine"))))

                            ' Each day of the clipped window is tested against the pattern instead
                            ' of being listed outright.
                            For dblGiorni = AppointStart To AppointEnd

                                ' ScheduleHelpers.AdvanceToMatchingDate receives the entry's start
                                ' Data, the day being tested and the recurrence code. Only a
                                ' positive result adds a row for that day; zero or a negative
                                ' value skips it.
                                dblResult = ScheduleHelpers.AdvanceToMatchingDate(CDbl(adapterrip("Data")), dblGiorni, CInt(adapterrip("Ricorsive")))

                                If dblResult > 0 Then

                                    If IsDBNull(adapterrip("Ora_Appunt")) = True Then

                                    ElseIf CInt(adapterrip("Ora_Appunt")) = -1 Then

                                    Else

                                        ' The same minute-to-"h:m" conversion as in the daily
                                        ' branch.
                                        AppointStartora = Int(CInt(adapterrip("Ora_Appunt")) / 60) & ":" & (CInt(adapterrip("Ora_Appunt")) - Int(CInt(adapterrip("Ora_Appunt")) / 60) * 60)

                                        AppointEndora = Int(CInt(adapterrip("Ora_Fine")) / 60) & ":" & (CInt(adapterrip("Ora_Fine")) - Int(CInt(adapterrip("Ora_Fine")) / 60) * 60)

                                    End If

                                    ' The same location-or-notes choice and 60-character cut as in
                                    ' the daily branch.
                                    If IsDBNull(adapterrip("luogo")) = True Then
                                        appoint = NotesBox.Text.Trim

                                        If appoint.Length <= 60 Then
                                            str = NotesBox.Text
                                        Else
                                            str = NotesBox.Text.Remove(60)
                                        End If
                                    Else

                                        If CStr(adapterrip("luogo")) <> String.Empty Then
                                            appoint = CStr(adapterrip("luogo"))

                                            If appoint.Length <= 60 Then
                                                str = CStr(adapterrip("luogo"))
                                            Else
                                                str = CStr(adapterrip("luogo")).Remove(60)
                                            End If

                                        Else
                                            appoint = NotesBox.Text.Trim

                                            If appoint.Length <= 60 Then
                                                str = NotesBox.Text
                                            Else
                                                str = NotesBox.Text.Remove(60)
                                            End If
                                        End If

                                    End If

                                    ' Categoria decides Tipogg as above.
                                    If IsDBNull(adapterrip("Categoria")) = True Then

                                        Tipogg = "Contact"
                                    Else
                                        If CStr(adapterrip("Categoria")) = String.Empty Then

                                            Tipogg = "Contact"
                                        Else
                                            Tipogg = "Appointment"
                                        End If
                                    End If

                                    With Gridriep
                                        ' The same column layout as the daily branch; columns 8
                                        ' and 9 hold the day that passed the pattern test, not the
                                        ' entry's start date.
                                        .AddItem(0 & vbTab & CStr(IIf(CInt(adapterrip("Completata")) = 100, 1, 0)) & vbTab & CStr(IIf(CInt(adapterrip("N_Prior")) = 0, String.Empty, CInt(adapterrip("N_Prior")))) & vbTab & CStr(IIf(CBool(adapterrip("Segnala_Winapp")), 10, String.Empty)) & vbTab & CStr(IIf(CInt(adapterrip("Ricorsive")) <> 0, 2, String.Empty)) & vbTab & Tipogg & vbTab & VistaCancro & vbTab & vbTab & CDate(Format(Date.FromOADate(dblGiorni), "dd/MM/yy")) & vbTab & CDate(Format(Date.FromOADate(dblGiorni), "dd/MM/yy")) & vbTab & AppointStartora & vbTab & AppointEndora & vbTab & str & vbTab & CLng(adapterrip("ID_NewActiv")) & vbTab & CStr(adapterrip("descrizione")) & vbTab & CStr(adapterrip("Categoria")))

                                        .Row = .Rows.Count - 1

                                        ' The same Tutto_Giorno styling as the daily branch.
                                        If CInt(adapterrip("Tutto_Giorno")) = 2 Then

                                            For j = 6 To 12
                                                .SetCellStyle(.Row, j, .Styles("cancellato"))
                                            Next
                                        ElseIf CInt(adapterrip("Tutto_Giorno")) = 1 Then

                                            For j = 6 To 12
                                                .SetCellStyle(.Row, j, .Styles("dateScadute"))
                                            Next

                                        Else

                                            For j = 6 To 12
                                                .SetCellStyle(.Row, j, .Styles("Completato"))
                                            Next
                                        End If

                                    End With

                                End If

                            Next

                        End If

                    Else

                        ' Non-recurring entry: one row only, showing Data in column 8 and
                        ' Data_Fine in column 9, neither of them clipped to the window.
                        If IsDBNull(adapterrip("Ora_Appunt")) = True Then

                        ElseIf CInt(adapterrip("Ora_Appunt")) = -1 Then

                        Else

                            ' Times become "h:m" labels from minute counts, as above.
                            AppointStartora = Int(CInt(adapterrip("Ora_Appunt")) / 60) & ":" & (CInt(adapterrip("Ora_Appunt")) - Int(CInt(adapterrip("Ora_Appunt")) / 60) * 60)

                            AppointEndora = Int(CInt(adapterrip("Ora_Fine")) / 60) & ":" & (CInt(adapterrip("Ora_Fine")) - Int(CInt(adapterrip("Ora_Fine")) / 60) * 60)

                        End If

                        ' Location first, otherwise the notes, cut to 60 characters.
                        If IsDBNull(adapterrip("luogo")) = True Then
                            appoint = NotesBox.Text.Trim

                            If appoint.Length <= 60 Then
                                str = NotesBox.Text
                            Else
                                str = NotesBox.Text.Remove(60)
                            End If
                        Else

                            If CStr(adapterrip("luogo")) <> String.Empty Then
                                appoint = CStr(adapterrip("luogo"))

                                If appoint.Length <= 60 Then
                                    str = CStr(adapterrip("luogo"))
                                Else
                                    str = CStr(adapterrip("luogo")).Remove(60)
                                End If

                            Else
                                appoint = NotesBox.Text.Trim

                                If appoint.Length <= 60 Then
                                    str = NotesBox.Text
                                Else
                                    str = NotesBox.Text.Remove(60)
                                End If
                            End If

                        End If

                        ' Categoria decides Tipogg as in the other branches.
                        If IsDBNull(adapterrip("Categoria")) = True Then

                            Tipogg = "Contact"
                        Else
                            If CStr(adapterrip("Categoria")) = String.Empty Then

                                Tipogg = "Contact"
                            Else
                                Tipogg = "Appointment"
                            End If
                        End If

                        With Gridriep
                            ' Unlike the expanded rows, columns 8 and 9 carry the entry's own
                            ' start and end dates, each reduced to a whole date.
                            .AddItem(0 & vbTab & CStr(IIf(CInt(adapterrip("Completata")) = 100, 1, 0)) & vbTab & CStr(IIf(CInt(adapterrip("N_Prior")) = 0, String.Empty, CInt(adapterrip("N_Prior")))) & vbTab & CStr(IIf(CBool(adapterrip("Segnala_Winapp")), 10, String.Empty)) & vbTab & CStr(IIf(CInt(adapterrip("Ricorsive")) <> 0, 2, String.Empty)) & vbTab & Tipogg & vbTab & VistaCancro & vbTab & vbTab & CDate(Format(Date.FromOADate(CDbl(adapterrip("Data"))), "dd/MM/yy")) & vbTab & CDate(Format(Date.FromOADate(CDbl(adapterrip("Data_Fine"))), "dd/MM/yy")) & vbTab & AppointStartora & vbTab & AppointEndora & vbTab & str & vbTab & CLng(adapterrip("ID_NewActiv")) & vbTab & CStr(adapterrip("descrizione")) & vbTab & CStr(adapterrip("Categoria")))

                            .Row = .Rows.Count - 1

                            ' Styling by Tutto_Giorno, as in the other branches.
                            If CInt(adapterrip("Tutto_Giorno")) = 2 Then

                                For j = 6 To 12
                                    .SetCellStyle(.Row, j, .Styles("cancellato"))
                                Next
                            ElseIf CInt(adapterrip("Tutto_Giorno")) = 1 Then

                                For j = 6 To 12
                                    .SetCellStyle(.Row, j, .Styles("dateScadute"))
                                Next

                            Else

                                For j = 6 To 12
                                    .SetCellStyle(.Row, j, .Styles("Completato"))
                                Next
                            End If

                        End With

                    End If

                Loop

            End If

            ' The reader is closed before the command gets the text for the second pass.
            If adapterrip.IsClosed = False Then adapterrip.Close()

        End If


        '********* Ciclo Rip *********************


        With command

            ' Second pass: builds a UNION query over New_Activ joined to Ricorr, matching
            ' ID_NewActiv to ID_Appointmento.
            If mode = 1 Then

                ' The first SELECT lists each occurrence date Ricorr.Data of a recurring entry
                ' (Ricorsive <> 0) under the mode's filter. The second lists rows whose
                ' Ricorr.Ora_Inizio is not -1 and whose Data_Modificata or Data lies in the
                ' window, using Data_Modificata as the date, False for Ricorsive, and the
                ' occurrence's own Completata and Priorita. Column names come from the first
                ' SELECT. UNION drops identical rows, and ORDER BY 2, 3 sorts by date and then
                ' start time. Every variant below repeats this second SELECT unchanged, so it
                ' ignores the mode.
                .CommandText = "SELECT New_Activ.ID_NewActiv, " & _
                        "Ricorr.Data, " & _
                        "Ricorr.Ora_Inizio, " & _
                        "Ricorr.Ora_Fine, " & _
                        "New_Activ.Tutto_Giorno, " & _
                        "New_Activ.Descrizione, " & _
                        "New_Activ.ID_Parent, " & _
                        "New_Activ.Luogo, " & _
                        "New_Activ.Categoria, " & _
                        "New_Activ.Ricorsive, " & _
                        "New_Activ.Completata, " & _
                        "New_Activ.N_Prior, " & _
                        "New_Activ.Segnala_Winapp , " & _
                        "New_Activ.Tutto_Giorno, " & _
                        "New_Activ.Cancro " & _
                        "FROM New_Activ INNER JOIN Ricorr ON New_Activ.ID_NewActiv = Ricorr.ID_Appointmento " & _
                        "WHERE New_Activ.Ricorsive <> 0 and " & AppSettings.SeventhDatabase & _
                        "(Ricorr.Data  BETWEEN #" & fromDate.ToOADate & "# And #" & toDate.ToOADate & "#) AND New_Activ.Cancro>=0 " & _
                        "UNION SELECT New_Activ.ID_NewActiv, Ricorr.Data_Modificata, Ricorr.Ora_Inizio, Ricorr.Ora_Fine, New_Activ.Tutto_Giorno, " & _
                        "New_Activ.Descrizione, New_Activ.ID_Parent, New_Activ.Luogo, New_Activ.Categoria, False, " & _
                        "Ricorr.Completata, Ricorr.Priorita, New_Activ.Segnala_Winapp, New_Activ.Tutto_Giorno, New_Activ.Cancro " & _
                        "FROM New_Activ INNER JOIN Ricorr ON New_Activ.ID_NewActiv = Ricorr.ID_Appointmento " & _
                        "WHERE Ricorr.Ora_Inizio <>-1 and ((Ricorr.Data_Modificata  BETWEEN #" & fromDate.ToOADate & "# And #" & toDate.ToOADate & _
                        "#) OR (Ricorr.Data BETWEEN #" & fromDate.ToOADate & "# AND #" & toDate.ToOADate & "#)) AND New_Activ.Cancro>=0 ORDER BY 2, 3"

            ElseIf mode = 2 Then

                ' Mode 2: the first SELECT also requires New_Activ.Utente to match the ?
                ' parameter.
                .CommandText = "SELECT New_Activ.ID_NewActiv, " & _
                        "Ricorr.Data, " & _
                        "Ricorr.Ora_Inizio, " & _
                        "Ricorr.Ora_Fine, " & _
                        "New_Activ.Tutto_Giorno, " & _
                        "New_Activ.Descrizione, " & _
                        "New_Activ.ID_Parent, " & _
                        "New_Activ.Luogo, " & _
                        "New_Activ.Categoria, " & _
                        "New_Activ.Ricorsive, " & _
                        "New_Activ.Completata, " & _
                        "New_Activ.N_Prior, " & _
                        "New_Activ.Segnala_Winapp , " & _
                        "New_Activ.Tutto_Giorno, " & _
                        "New_Activ.Cancro " & _
                        "FROM New_Activ INNER JOIN Ricorr ON New_Activ.ID_NewActiv = Ricorr.ID_Appointmento " & _
                        "WHERE (New_Activ.Ricorsive <> 0 AND New_Activ.Utente = ?) and " & AppSettings.SeventhDatabase & _
                        "(Ricorr.Data  BETWEEN #" & fromDate.ToOADate & "# And #" & toDate.ToOADate & "#) AND New_Activ.Cancro>=0 " & _
                        "UNION SELECT New_Activ.ID_NewActiv, Ricorr.Data_Modificata, Ricorr.Ora_Inizio, Ricorr.Ora_Fine, New_Activ.Tutto_Giorno, " & _
                        "New_Activ.Descrizione, New_Activ.ID_Parent, New_Activ.Luogo, New_Activ.Categoria, False, " & _
                        "Ricorr.Completata, Ricorr.Priorita, New_Activ.Segnala_Winapp, New_Activ.Tutto_Giorno, New_Activ.Cancro " & _
                        "FROM New_Activ INNER JOIN Ricorr ON New_Activ.ID_NewActiv = Ricorr.ID_Appointmento " & _
                        "WHERE Ricorr.Ora_Inizio <>-1 and ((Ricorr.Data_Modificata  BETWEEN #" & fromDate.ToOADate & "# And #" & toDate.ToOADate & _
                        "#) OR (Ricorr.Data BETWEEN #" & fromDate.ToOADate & "# AND #" & toDate.ToOADate & "#)) AND New_Activ.Cancro>=0 ORDER BY 2, 3"
                ' The list is cleared first so that the value added in the first pass is not
                ' repeated; exactly one value is left for the single ?.
                .Parameters.Clear()
                .Parameters.AddWithValue("?", userName)

            ElseIf mode = 3 Then

                ' Mode 3: the first SELECT is limited to entries whose Completata is nonzero.
                .CommandText = "SELECT New_Activ.ID_NewActiv, " & _
                        "Ricorr.Data, " & _
                        "Ricorr.Ora_Inizio, " & _
                        "Ricorr.Ora_Fine, " & _
                        "New_Activ.Tutto_Giorno, " & _
                        "New_Activ.Descrizione, " & _
                        "New_Activ.ID_Parent, " & _
                        "New_Activ.Luogo, " & _
                        "New_Activ.Categoria, " & _
                        "New_Activ.Ricorsive, " & _
                        "New_Activ.Completata, " & _
                        "New_Activ.N_Prior, " & _
                        "New_Activ.Segnala_Winapp , " & _
                        "New_Activ.Tutto_Giorno, " & _
                        "New_Activ.Cancro " & _
                        "FROM New_Activ INNER JOIN Ricorr ON New_Activ.ID_NewActiv = Ricorr.ID_Appointmento " & _
                        "WHERE (New_Activ.Ricorsive <> 0 AND New_Activ.Completata<> 0) and " & AppSettings.SeventhDatabase & _
                        "(Ricorr.Data  BETWEEN #" & fromDate.ToOADate & "# And #" & toDate.ToOADate & "#) AND New_Activ.Cancro>=0 " & _
                        "UNION SELECT New_Activ.ID_NewActiv, Ricorr.Data_Modificata, Ricorr.Ora_Inizio, Ricorr.Ora_Fine, New_Activ.Tutto_Giorno, " & _
                        "New_Activ.Descrizione, New_Activ.ID_Parent, New_Activ.Luogo, New_Activ.Categoria, False, " & _
                        "Ricorr.Completata, Ricorr.Priorita, New_Activ.Segnala_Winapp, New_Activ.Tutto_Giorno, New_Activ.Cancro " & _
                        "FROM New_Activ INNER JOIN Ricorr ON New_Activ.ID_NewActiv = Ricorr.ID_Appointmento " & _
                        "WHERE Ricorr.Ora_Inizio <>-1 and ((Ricorr.Data_Modificata  BETWEEN #" & fromDate.ToOADate & "# And #" & toDate.ToOADate & _
                        "#) OR (Ricorr.Data BETWEEN #" & fromDate.ToOADate & "# AND #" & toDate.ToOADate & "#)) AND New_Activ.Cancro>=0 ORDER BY 2, 3"

            ElseIf mode = 4 Then

                ' Mode 4: the first SELECT is limited to entries whose Visibilita is nonzero, and,
                ' unlike the other variants, it reads Completata and Priorita from Ricorr.
                .CommandText = "SELECT New_Activ.ID_NewActiv,  Ricorr.Data, Ricorr.Ora_Inizio,  Ricorr.Ora_Fine, " & _
                        "New_Activ.Tutto_Giorno, " & _
                        "New_Activ.Descrizione, New_Activ.ID_Parent, New_Activ.Luogo, New_Activ.Categoria, New_Activ.Ricorsive," & _
                        "Ricorr.Completata, Ricorr.Priorita, New_Activ.Segnala_Winapp, " & _
                        "New_Activ.Tutto_Giorno, " & _
                        "New_Activ.Cancro FROM New_Activ INNER JOIN Ricorr ON New_Activ.ID_NewActiv = Ricorr.ID_Appointmento WHERE " & _
                        "New_Activ.Ricorsive <> 0 AND New_Activ.Visibilita<>0 and " & AppSettings.SeventhDatabase & _
                        "(Ricorr.Data  BETWEEN #" & fromDate.ToOADate & "# And #" & toDate.ToOADate & "#) AND New_Activ.Cancro>=0 " & _
                        "UNION SELECT New_Activ.ID_NewActiv, Ricorr.Data_Modificata, Ricorr.Ora_Inizio, Ricorr.Ora_Fine, New_Activ.Tutto_Giorno, " & _
                        "New_Activ.Descrizione, New_Activ.ID_Parent, New_Activ.Luogo, New_Activ.Categoria, False, " & _
                        "Ricorr.Completata, Ricorr.Priorita, New_Activ.Segnala_Winapp, New_Activ.Tutto_Giorno, New_Activ.Cancro " & _
                        "FROM New_Activ INNER JOIN Ricorr ON New_Activ.ID_NewActiv = Ricorr.ID_Appointmento " & _
                        "WHERE Ricorr.Ora_Inizio <>-1 and ((Ricorr.Data_Modificata  BETWEEN #" & fromDate.ToOADate & "# And #" & toDate.ToOADate & _
                        "#) OR (Ricorr.Data BETWEEN #" & fromDate.ToOADate & "# AND #" & toDate.ToOADate & "#)) AND New_Activ.Cancro>=0 ORDER BY 2, 3"

            ElseIf mode = 5 Then

                ' Mode 5: the first SELECT keeps entries whose N_Prior equals 2.
                .CommandText = "SELECT New_Activ.ID_NewActiv, " & _
                        "Ricorr.Data, " & _
                        "Ricorr.Ora_Inizio, " & _
                        "Ricorr.Ora_Fine, " & _
                        "New_Activ.Tutto_Giorno, " & _
                        "New_Activ.Descrizione, " & _
                        "New_Activ.ID_Parent, " & _
                        "New_Activ.Luogo, " & _
                        "New_Activ.Categoria, " & _
                        "New_Activ.Ricorsive, " & _
                        "New_Activ.Completata, " & _
                        "New_Activ.N_Prior, " & _
                        "New_Activ.Segnala_Winapp , " & _
                        "New_Activ.Tutto_Giorno, " & _
                        "New_Activ.Cancro " & _
                        "FROM New_Activ INNER JOIN Ricorr ON New_Activ.ID_NewActiv = Ricorr.ID_Appointmento " & _
                        "WHERE New_Activ.Ricorsive <> 0 AND New_Activ.N_Prior = 2 and " & AppSettings.SeventhDatabase & _
                        "(Ricorr.Data  BETWEEN #" & fromDate.ToOADate & "# And #" & toDate.ToOADate & "#) AND New_Activ.Cancro>=0 " & _
                        "UNION SELECT New_Activ.ID_NewActiv, Ricorr.Data_Modificata, Ricorr.Ora_Inizio, Ricorr.Ora_Fine, New_Activ.Tutto_Giorno, " & _
                        "New_Activ.Descrizione, New_Activ.ID_Parent, New_Activ.Luogo, New_Activ.Categoria, False, " & _
                        "Ricorr.Completata, Ricorr.Priorita, New_Activ.Segnala_Winapp, New_Activ.Tutto_Giorno, New_Activ.Cancro " & _
                        "FROM New_Activ INNER JOIN Ricorr ON New_Activ.ID_NewActiv = Ricorr.ID_Appointmento " & _
                        "WHERE Ricorr.Ora_Inizio <>-1 and ((Ricorr.Data_Modificata  BETWEEN #" & fromDate.ToOADate & "# And #" & toDate.ToOADate & _
                        "#) OR (Ricorr.Data BETWEEN #" & fromDate.ToOADate & "# AND #" & toDate.ToOADate & "#)) AND New_Activ.Cancro>=0 ORDER BY 2, 3"

            ElseIf mode = 6 Then

                ' Mode 6: entries with Segnala_Winapp set, with the AppSettings.SeventhDatabase
                ' text spliced in ahead of that test.
                .CommandText = "SELECT New_Activ.ID_NewActiv, " & _
                        "Ricorr.Data, " & _
                        "Ricorr.Ora_Inizio, " & _
                        "Ricorr.Ora_Fine, " & _
                        "New_Activ.Tutto_Giorno, " & _
                        "New_Activ.Descrizione, " & _
                        "New_Activ.ID_Parent, " & _
                        "New_Activ.Luogo, " & _
                        "New_Activ.Categoria, " & _
                        "New_Activ.Ricorsive, " & _
                        "New_Activ.Completata, " & _
                        "New_Activ.N_Prior, " & _
                        "New_Activ.Segnala_Winapp , " & _
                        "New_Activ.Tutto_Giorno, " & _
                        "New_Activ.Cancro " & _
                        "   FROM New_Activ INNER JOIN Ricorr ON New_Activ.ID_NewActiv = Ricorr.ID_Appointmento " & _
                        "WHERE New_Activ.Ricorsive <> 0 AND " & AppSettings.SeventhDatabase & _
                        "New_Activ.Segnala_Winapp <>False and (Ricorr.Data  BETWEEN #" & fromDate.ToOADate & "# And #" & toDate.ToOADate & "#) AND New_Activ.Cancro>=0 " & _
                        "UNION SELECT New_Activ.ID_NewActiv, Ricorr.Data_Modificata, Ricorr.Ora_Inizio, Ricorr.Ora_Fine, New_Activ.Tutto_Giorno, " & _
                        "New_Activ.Descrizione, New_Activ.ID_Parent, New_Activ.Luogo, New_Activ.Categoria, False, " & _
                        "Ricorr.Completata, Ricorr.Priorita, New_Activ.Segnala_Winapp, New_Activ.Tutto_Giorno, New_Activ.Cancro " & _
                        "FROM New_Activ INNER JOIN Ricorr ON New_Activ.ID_NewActiv = Ricorr.ID_Appointmento " & _
                        "WHERE Ricorr.Ora_Inizio <>-1 and ((Ricorr.Data_Modificata  BETWEEN #" & fromDate.ToOADate & "# And #" & toDate.ToOADate & _
                        "#) OR (Ricorr.Data BETWEEN #" & fromDate.ToOADate & "# AND #" & toDate.ToOADate & "#)) AND New_Activ.Cancro>=0 ORDER BY 2, 3"

            ElseIf mode = 7 Then

                ' Mode 7: only occurrences whose Ricorr.Completata is 0; no
                ' AppSettings.SeventhDatabase text appears here.
                .CommandText = "SELECT New_Activ.ID_NewActiv, " & _
                        "Ricorr.Data, " & _
                        "Ricorr.Ora_Inizio, " & _
                        "Ricorr.Ora_Fine, " & _
                        "New_Activ.Tutto_Giorno, " & _
                        "New_Activ.Descrizione, " & _
                        "New_Activ.ID_Parent, " & _
                        "New_Activ.Luogo, " & _
                        "New_Activ.Categoria, " & _
                        "New_Activ.Ricorsive, " & _
                        "New_Activ.Completata, " & _
                        "New_Activ.N_Prior, " & _
                        "New_Activ.Segnala_Winapp , " & _
                        "New_Activ.Tutto_Giorno, " & _
                        "New_Activ.Cancro " & _
                        "FROM New_Activ INNER JOIN Ricorr ON New_Activ.ID_NewActiv = Ricorr.ID_Appointmento " & _
                        "WHERE New_Activ.Ricorsive <> 0 AND Ricorr.Completata = 0 and (Ricorr.Data  BETWEEN #" & fromDate.ToOADate & "# And #" & toDate.ToOADate & "#) AND New_Activ.Cancro>=0 " & _
                        "UNION SELECT New_Activ.ID_NewActiv, Ricorr.Data_Modificata, Ricorr.Ora_Inizio, Ricorr.Ora_Fine, New_Activ.Tutto_Giorno, " & _
                        "New_Activ.Descrizione, New_Activ.ID_Parent, New_Activ.Luogo, New_Activ.Categoria, False, " & _
                        "Ricorr.Completata, Ricorr.Priorita, New_Activ.Segnala_Winapp, New_Activ.Tutto_Giorno, New_Activ.Cancro " & _
                        "FROM New_Activ INNER JOIN Ricorr ON New_Activ.ID_NewActiv = Ricorr.ID_Appointmento " & _
                        "WHERE Ricorr.Ora_Inizio <>-1 and ((Ricorr.Data_Modificata  BETWEEN #" & fromDate.ToOADate & "# And #" & toDate.ToOADate & _
                        "#) OR (Ricorr.Data BETWEEN #" & fromDate.ToOADate & "# AND #" & toDate.ToOADate & "#)) AND New_Activ.Cancro>=0 ORDER BY 2, 3"

            ElseIf mode = 8 Then

                ' Mode 8: only bookmarked entries in the first SELECT.
                .CommandText = "SELECT New_Activ.ID_NewActiv, " & _
                        "Ricorr.Data, " & _
                        "Ricorr.Ora_Inizio, " & _
                        "Ricorr.Ora_Fine, " & _
                        "New_Activ.Tutto_Giorno, " & _
                        "New_Activ.Descrizione, " & _
                        "New_Activ.ID_Parent, " & _
                        "New_Activ.Luogo, " & _
                        "New_Activ.Categoria, " & _
                        "New_Activ.Ricorsive, " & _
                        "New_Activ.Completata, " & _
                        "New_Activ.N_Prior, " & _
                        "New_Activ.Segnala_Winapp , " & _
                        "New_Activ.Tutto_Giorno, " & _
                        "New_Activ.Cancro " & _
                        "FROM New_Activ INNER JOIN Ricorr ON New_Activ.ID_NewActiv = Ricorr.ID_Appointmento " & _
                        "WHERE New_Activ.Ricorsive <> 0 AND New_Activ.Bookmark <>False and " & AppSettings.SeventhDatabase & _
                        "(Ricorr.Data  BETWEEN #" & fromDate.ToOADate & "# And #" & toDate.ToOADate & "#) AND New_Activ.Cancro>=0 " & _
                        "UNION SELECT New_Activ.ID_NewActiv, Ricorr.Data_Modificata, Ricorr.Ora_Inizio, Ricorr.Ora_Fine, New_Activ.Tutto_Giorno, " & _
                        "New_Activ.Descrizione, New_Activ.ID_Parent, New_Activ.Luogo, New_Activ.Categoria, False, " & _
                        "Ricorr.Completata, Ricorr.Priorita, New_Activ.Segnala_Winapp, New_Activ.Tutto_Giorno, New_Activ.Cancro " & _
                        "FROM New_Activ INNER JOIN Ricorr ON New_Activ.ID_NewActiv = Ricorr.ID_Appointmento " & _
                        "WHERE Ricorr.Ora_Inizio <>-1 and ((Ricorr.Data_Modificata  BETWEEN #" & fromDate.ToOADate & "# And #" & toDate.ToOADate & _
                        "#) OR (Ricorr.Data BETWEEN #" & fromDate.ToOADate & "# AND #" & toDate.ToOADate & "#)) AND New_Activ.Cancro>=0 ORDER BY 2, 3"

            ElseIf mode = 9 Then

                ' reservato

                .CommandText = "SELECT New_Activ.ID_NewActiv, " & _
                        "Ricorr.Data, " & _
                        "Ricorr.Ora_Inizio, " & _
                        "Ricorr.Ora_Fine, " & _
                        "New_Activ.Tutto_Giorno, " & _
                        "New_Activ.Descrizione, " & _
                        "New_Activ.ID_Parent, " & _
                        "New_Activ.Luogo, " & _
                        "New_Activ.Categoria, " & _
                        "New_Activ.Ricorsive, " & _
                        "New_Activ.Completata, " & _
                        "New_Activ.N_Prior, " & _
                        "New_Activ.Segnala_Winapp , " & _
                        "New_Activ.Tutto_Giorno, " & _
                        "New_Activ.Cancro " & _
                        "FROM New_Activ INNER JOIN Ricorr ON New_Activ.ID_NewActiv = Ricorr.ID_Appointmento " & _
                        "WHERE New_Activ.Ricorsive <> 0 AND New_Activ.Riservato <>False and " & AppSettings.SeventhDatabase & _
                        "(Ricorr.Data  BETWEEN #" & fromDate.ToOADate & "# And #" & toDate.ToOADate & "#) AND New_Activ.Cancro>=0 " & _
                        "UNION SELECT New_Activ.ID_NewActiv, Ricorr.Data_Modificata, Ricorr.Ora_Inizio, Ricorr.Ora_Fine, New_Activ.Tutto_Giorno, " & _
                        "New_Activ.Descrizione, New_Activ.ID_Parent, New_Activ.Luogo, New_Activ.Categoria, False, " & _
                        "Ricorr.Completata, Ricorr.Priorita, New_Activ.Segnala_Winapp, New_Activ.Tutto_Giorno, New_Activ.Cancro " & _
                        "FROM New_Activ INNER JOIN Ricorr ON New_Activ.ID_NewActiv = Ricorr.ID_Appointmento " & _
                        "WHERE Ricorr.Ora_Inizio <>-1 and ((Ricorr.Data_Modificata  BETWEEN #" & fromDate.ToOADate & "# And #" & toDate.ToOADate & _
                        "#) OR (Ricorr.Data BETWEEN #" & fromDate.ToOADate & "# AND #" & toDate.ToOADate & "#)) AND New_Activ.Cancro>=0 ORDER BY 2, 3"

            ElseIf mode = 11 Then

                ' Mode 11 adds no condition here beyond Ricorsive <> 0; its Data > Now() test
                ' applies only to the first pass.
                .CommandText = "SELECT New_Activ.ID_NewActiv, " & _
                        "Ricorr.Data, " & _
                        "Ricorr.Ora_Inizio, " & _
                        "Ricorr.Ora_Fine, " & _
                        "New_Activ.Tutto_Giorno, " & _
                        "New_Activ.Descrizione, " & _
                        "New_Activ.ID_Parent, " & _
                        "New_Activ.Luogo, " & _
                        "New_Activ.Categoria, " & _
                        "New_Activ.Ricorsive, " & _
                        "New_Activ.Completata, " & _
                        "New_Activ.N_Prior, " & _
                        "New_Activ.Segnala_Winapp , " & _
                        "New_Activ.Tutto_Giorno, " & _
                        "New_Activ.Cancro " & _
                        "FROM New_Activ INNER JOIN Ricorr ON New_Activ.ID_NewActiv = Ricorr.ID_Appointmento " & _
                        "WHERE New_Activ.Ricorsive <> 0 and " & AppSettings.SeventhDatabase & _
                        "(Ricorr.Data  BETWEEN #" & fromDate.ToOADate & "# And #" & toDate.ToOADate & "#) AND New_Activ.Cancro>=0 " & _
                        "UNION SELECT New_Activ.ID_NewActiv, Ricorr.Data_Modificata, Ricorr.Ora_Inizio, Ricorr.Ora_Fine, New_Activ.Tutto_Giorno, " & _
                        "New_Activ.Descrizione, New_Activ.ID_Parent, New_Activ.Luogo, New_Activ.Categoria, False, " & _
                        "Ricorr.Completata, Ricorr.Priorita, New_Activ.Segnala_Winapp, New_Activ.Tutto_Giorno, New_Activ.Cancro " & _
                        "FROM New_Activ INNER JOIN Ricorr ON New_Activ.ID_NewActiv = Ricorr.ID_Appointmento " & _
                        "WHERE Ricorr.Ora_Inizio <>-1 and ((Ricorr.Data_Modificata  BETWEEN #" & fromDate.ToOADate & "# And #" & toDate.ToOADate & _
                        "#) OR (Ricorr.Data BETWEEN #" & fromDate.ToOADate & "# AND #" & toDate.ToOADate & "#)) AND New_Activ.Cancro>=0 ORDER BY 2, 3"

            ElseIf mode = 12 Then

                ' Mode 12 runs only in this pass: occurrences whose Ricorr.Data lies after Now()
                ' and whose Ricorr.N_Prior equals 2.
                .CommandText = "SELECT New_Activ.ID_NewActiv, " & _
                        "Ricorr.Data, " & _
                        "Ricorr.Ora_Inizio, " & _
                        "Ricorr.Ora_Fine, " & _
                        "New_Activ.Tutto_Giorno, " & _
                        "New_Activ.Descrizione, " & _
                        "New_Activ.ID_Parent, " & _
                        "New_Activ.Luogo, " & _
                        "New_Activ.Categoria, " & _
                        "New_Activ.Ricorsive, " & _
                        "New_Activ.Completata, " & _
                        "New_Activ.N_Prior, " & _
                        "New_Activ.Segnala_Winapp , " & _
                        "New_Activ.Tutto_Giorno, " & _
                        "New_Activ.Cancro  " & _
                        "FROM New_Activ INNER JOIN Ricorr ON New_Activ.ID_NewActiv = Ricorr.ID_Appointmento " & _
                        "WHERE New_Activ.Ricorsive <> 0 and Ricorr.Data > Now() and Ricorr.N_Prior = 2 and " & AppSettings.SeventhDatabase & _
                        "(Ricorr.Data  BETWEEN #" & fromDate.ToOADate & "# And #" & toDate.ToOADate & "#) AND New_Activ.Cancro>=0 " & _
                        "UNION SELECT New_Activ.ID_NewActiv, Ricorr.Data_Modificata, Ricorr.Ora_Inizio, Ricorr.Ora_Fine, New_Activ.Tutto_Giorno, " & _
                        "New_Activ.Descrizione, New_Activ.ID_Parent, New_Activ.Luogo, New_Activ.Categoria, False, " & _
                        "Ricorr.Completata, Ricorr.Priorita, New_Activ.Segnala_Winapp, New_Activ.Tutto_Giorno, New_Activ.Cancro " & _
                        "FROM New_Activ INNER JOIN Ricorr ON New_Activ.ID_NewActiv = Ricorr.ID_Appointmento " & _
                        "WHERE Ricorr.Ora_Inizio <>-1 and ((Ricorr.Data_Modificata  BETWEEN #" & fromDate.ToOADate & "# And #" & toDate.ToOADate & _
                        "#) OR (Ricorr.Data BETWEEN #" & fromDate.ToOADate & "# AND #" & toDate.ToOADate & "#)) AND New_Activ.Cancro>=0 ORDER BY 2, 3"

            ElseIf mode = 14 Then

                ' Mode 14: bookmarked entries, the same filter as mode 8.
                .CommandText = "SELECT New_Activ.ID_NewActiv, " & _
                          "Ricorr.Data, " & _
                          "Ricorr.Ora_Inizio, " & _
                          "Ricorr.Ora_Fine, " & _
                          "New_Activ.Tutto_Giorno, " & _
                          "New_Activ.Descrizione, " & _
                          "New_Activ.ID_Parent, " & _
                          "New_Activ.Luogo, " & _
                          "New_Activ.Categoria, " & _
                          "New_Activ.Ricorsive, " & _
                          "New_Activ.Completata, " & _
                          "New_Activ.N_Prior, " & _
                          "New_Activ.Segnala_Winapp , " & _
                          "New_Activ.Tutto_Giorno, " & _
                          "New_Activ.Cancro " & _
                          "FROM New_Activ INNER JOIN Ricorr ON New_Activ.ID_NewActiv = Ricorr.ID_Appointmento " & _
                          "WHERE New_Activ.Ricorsive <>0 AND New_Activ.Bookmark <> False and " & AppSettings.SeventhDatabase & _
                          "(Ricorr.Data  BETWEEN #" & fromDate.ToOADate & "# And #" & toDate.ToOADate & "#) AND New_Activ.Cancro>=0 " & _
                          "UNION SELECT New_Activ.ID_NewActiv, Ricorr.Data_Modificata, Ricorr.Ora_Inizio, Ricorr.Ora_Fine, New_Activ.Tutto_Giorno, " & _
                          "New_Activ.Descrizione, New_Activ.ID_Parent, New_Activ.Luogo, New_Activ.Categoria, False, " & _
                          "Ricorr.Completata, Ricorr.Priorita, New_Activ.Segnala_Winapp, New_Activ.Tutto_Giorno, New_Activ.Cancro " & _
                          "FROM New_Activ INNER JOIN Ricorr ON New_Activ.ID_NewActiv = Ricorr.ID_Appointmento " & _
                          "WHERE Ricorr.Ora_Inizio <>-1 and ((Ricorr.Data_Modificata  BETWEEN #" & fromDate.ToOADate & "# And #" & toDate.ToOADate & _
                          "#) OR (Ricorr.Data BETWEEN #" & fromDate.ToOADate & "# AND #" & toDate.ToOADate & "#)) AND New_Activ.Cancro>=0 ORDER BY 2, 3"

            ElseIf mode = 15 Then

                ' Mode 15: bookmarked entries, narrowed further in code by
                ' ScheduleDatabase.GetRecordNumber.
                .CommandText = "SELECT New_Activ.ID_NewActiv, " & _
                        "Ricorr.Data, " & _
                        "Ricorr.Ora_Inizio, " & _
                        "Ricorr.Ora_Fine, " & _
                        "New_Activ.Tutto_Giorno, " & _
                        "New_Activ.Descrizione, " & _
                        "New_Activ.ID_Parent, " & _
                        "New_Activ.Luogo, " & _
                        "New_Activ.Categoria, " & _
                        "New_Activ.Ricorsive, " & _
                        "New_Activ.Completata, " & _
                        "New_Activ.N_Prior, " & _
                        "New_Activ.Segnala_Winapp , " & _
                        "New_Activ.Tutto_Giorno, " & _
                        "New_Activ.Cancro  " & _
                        "FROM New_Activ INNER JOIN Ricorr ON New_Activ.ID_NewActiv = Ricorr.ID_Appointmento " & _
                        "WHERE New_Activ.Ricorsive <> 0 and New_Activ.Bookmark <> False and " & AppSettings.SeventhDatabase & _
                        "(Ricorr.Data  BETWEEN #" & fromDate.ToOADate & "# And #" & toDate.ToOADate & "#) AND New_Activ.Cancro>=0 " & _
                        "UNION SELECT New_Activ.ID_NewActiv, Ricorr.Data_Modificata, Ricorr.Ora_Inizio, Ricorr.Ora_Fine, New_Activ.Tutto_Giorno, " & _
                        "New_Activ.Descrizione, New_Activ.ID_Parent, New_Activ.Luogo, New_Activ.Categoria, False, " & _
                        "Ricorr.Completata, Ricorr.Priorita, New_Activ.Segnala_Winapp, New_Activ.Tutto_Giorno, New_Activ.Cancro " & _
                        "FROM New_Activ INNER JOIN Ricorr ON New_Activ.ID_NewActiv = Ricorr.ID_Appointmento " & _
                        "WHERE Ricorr.Ora_Inizio <>-1 and ((Ricorr.Data_Modificata  BETWEEN #" & fromDate.ToOADate & "# And #" & toDate.ToOADate & _
                        "#) OR (Ricorr.Data BETWEEN #" & fromDate.ToOADate & "# AND #" & toDate.ToOADate & "#)) AND New_Activ.Cancro>=0 ORDER BY 2, 3"

                ' Turns on the GetRecordNumber check in the loop below for mode 15.
                filtroprov = True

            ElseIf mode = 16 Then

                ' Mode 16 runs only in this pass: bookmarked entries, narrowed in code by
                ' ScheduleDatabase.GetRecordValue.
                .CommandText = "SELECT New_Activ.ID_NewActiv, " & _
                        "Ricorr.Data, " & _
                        "Ricorr.Ora_Inizio, " & _
                        "Ricorr.Ora_Fine, " & _
                        "New_Activ.Tutto_Giorno, " & _
                        "New_Activ.Descrizione, " & _
                        "New_Activ.ID_Parent, " & _
                        "New_Activ.Luogo, " & _
                        "New_Activ.Categoria, " & _
                        "New_Activ.Ricorsive, " & _
                        "New_Activ.Completata, " & _
                        "New_Activ.N_Prior, " & _
                        "New_Activ.Segnala_Winapp , " & _
                        "New_Activ.Tutto_Giorno, " & _
                        "New_Activ.Cancro  " & _
                        "FROM New_Activ INNER JOIN Ricorr ON New_Activ.ID_NewActiv = Ricorr.ID_Appointmento " & _
                        "WHERE New_Activ.Ricorsive <> 0 and New_Activ.Bookmark <> False and " & AppSettings.SeventhDatabase & _
                        "(Ricorr.Data  BETWEEN #" & fromDate.ToOADate & "# And #" & toDate.ToOADate & "#) AND New_Activ.Cancro>=0 " & _
                        "UNION SELECT New_Activ.ID_NewActiv, Ricorr.Data_Modificata, Ricorr.Ora_Inizio, Ricorr.Ora_Fine, New_Activ.Tutto_Giorno, " & _
                        "New_Activ.Descrizione, New_Activ.ID_Parent, New_Activ.Luogo, New_Activ.Categoria, False, " & _
                        "Ricorr.Completata, Ricorr.Priorita, New_Activ.Segnala_Winapp, New_Activ.Tutto_Giorno, New_Activ.Cancro " & _
                        "FROM New_Activ INNER JOIN Ricorr ON New_Activ.ID_NewActiv = Ricorr.ID_Appointmento " & _
                        "WHERE Ricorr.Ora_Inizio <>-1 and ((Ricorr.Data_Modificata  BETWEEN #" & fromDate.ToOADate & "# And #" & toDate.ToOADate & _
                        "#) OR (Ricorr.Data BETWEEN #" & fromDate.ToOADate & "# AND #" & toDate.ToOADate & "#)) AND New_Activ.Cancro>=0 ORDER BY 2, 3"

                ' Turns on the GetRecordValue check below; no other mode sets this flag.
                filtro = True

            End If

        End With


        ' The second pass runs for every mode except 10 and 13, which have no Ricorr query.
        If mode <> 10 And mode <> 13 Then

            ' For mode 2, the parameter list now holds exactly one userName.
            adapterrip = command.ExecuteReader

            If adapterrip.HasRows Then

                Do While adapterrip.Read()

                    ' Each occurrence is clipped to the window as in the first pass: its start is
                    ' the later of Data and fromDate, and its end is the earlier of Data_Fine and
                    ' toDate.
                    AppointStart = CDbl(IIf(CDbl(adapterrip("Data")) < fromDate.ToOADate, fromDate.ToOADate, CDbl(adapterrip("Data"))))
                    AppointEnd = CDbl(IIf(CDbl(adapterrip("Data_Fine")) > toDate.ToOADate, toDate.ToOADate, CDbl(adapterrip("Data_Fine"))))

                    ' The mode 15 check, as in the first pass: a zero record number drops the row.
                    If filtroprov = True Then

                        VistaCancro = ScheduleDatabase.GetRecordNumber(CLng(adapterrip("ID_NewActiv")))

                        If VistaCancro = 0 Then

                            Continue Do

                        End If

                    End If


                    ' Mode 16 check: a zero GetRecordValue drops the row, and any other value goes
                    ' to column 7.
                    If filtro = True Then

                        VistaFiltro = ScheduleDatabase.GetRecordValue(CLng(adapterrip("ID_NewActiv")))

                        If VistaFiltro = 0 Then

                            Continue Do

                        End If

                    End If


                    ' The same RTF-or-plain load through NotesBox as in the first pass.
                    str1 = CStr(adapterrip("descrizione"))

                    If str1.Contains(ctrlString) = True Then
                        NotesBox.Rtf = CStr(adapterrip("descrizione"))
                    Else
                        NotesBox.Text = CStr(adapterrip("descrizione"))
                    End If


                    ' NormalizeText is applied as in the first pass, and the result stays in
                    ' NotesBox for the column 12 fallback.
                    NotesBox.Text = ScheduleHelpers.NormalizeText(NotesBox.Text)

                    ' Reset for each row, so blank times never take on the previous row's labels.
                    AppointStartora = String.Empty
                    AppointEndora = String.Empty

                    ' A null or -1 start leaves both time columns blank.
                    If IsDBNull(adapterrip("Ora_Appunt")) = True Then


                    ElseIf CInt(adapterrip("Ora_Appunt")) = -1 Then

                    Else


                        ' Minutes from midnight become "h:m"; for example, 615 gives Int(10.25) =
                        ' 10 and 615 - 600 = 15, so "10:15".
                        AppointStartora = Int(CInt(adapterrip("Ora_Appunt")) / 60) & ":" & (CInt(adapterrip("Ora_Appunt")) - Int(CInt(adapterrip("Ora_Appunt")) / 60) * 60)

                        AppointEndora = Int(CInt(adapterrip("Ora_Fine")) / 60) & ":" & (CInt(adapterrip("Ora_Fine")) - Int(CInt(adapterrip("Ora_Fine")) / 60) * 60)


                    End If

                    ' Column 12 text is chosen as in the first pass: location first, otherwise the
                    ' notes, cut to 60 characters.
                    If IsDBNull(adapterrip("luogo")) = True Then
                        appoint = NotesBox.Text.Trim

                        If appoint.Length <= 60 Then
                            str = NotesBox.Text
                        Else
                            str = NotesBox.Text.Remove(60)
                        End If
                    Else

                        If CStr(adapterrip("luogo")) <> String.Empty Then
                            appoint = CStr(adapterrip("luogo"))

                            If appoint.Length <= 60 Then
                                str = CStr(adapterrip("luogo"))
                            Else
                                str = CStr(adapterrip("luogo")).Remove(60)
                            End If

                        Else
                            appoint = NotesBox.Text.Trim

                            If appoint.Length <= 60 Then
                                str = NotesBox.Text
                            Else
                                str = NotesBox.Text.Remove(60)
                            End If
                        End If

                    End If

                    ' Tipogg is chosen as in the first pass.
                    If IsDBNull(adapterrip("Categoria")) = True Then

                        Tipogg = "Contact"
                    Else
                        If CStr(adapterrip("Categoria")) = String.Empty Then

                            Tipogg = "Contact"
                        Else
                            Tipogg = "Appointment"
                        End If
                    End If

                    ' One row per day of the clipped span. Example: Data on 5 May, Data_Fine on 7
                    ' May and a window from 6 May to 30 June give rows for 6 and 7 May; a span of
                    ' a single date gives one row.
                    For dblGiorni = AppointStart To AppointEnd

                        With Gridriep

                            ' The same layout as the first pass, except that column 7 carries
                            ' VistaFiltro.
                            .AddItem(0 & vbTab & CStr(IIf(CInt(adapterrip("Completata")) = 100, 1, 0)) & vbTab & CStr(IIf(CInt(adapterrip("N_Prior")) = 0, String.Empty, CInt(adapterrip("N_Prior")))) & vbTab & CStr(IIf(CBool(adapterrip("Segnala_Winapp")), 10, String.Empty)) & vbTab & CStr(IIf(CInt(adapterrip("Ricorsive")) <> 0, 2, String.Empty)) & vbTab & Tipogg & vbTab & VistaCancro & vbTab & VistaFiltro & vbTab & CDate(Format(Date.FromOADate(dblGiorni), "dd/MM/yy")) & vbTab & CDate(Format(Date.FromOADate(dblGiorni), "dd/MM/yy")) & vbTab & AppointStartora & vbTab & AppointEndora & vbTab & str & vbTab & CLng(adapterrip("ID_NewActiv")) & vbTab & CStr(adapterrip("descrizione")) & vbTab & CStr(adapterrip("Categoria")))

                            ' Points to the appended row for the styling below.
                            .Row = .Rows.Count - 1

                            ' Columns 6 to 12 are styled by Tutto_Giorno as in the first pass.
                            If CInt(adapterrip("Tutto_Giorno")) = 2 Then

                                For j = 6 To 12
                                    .SetCellStyle(.Row, j, .Styles("cancellato"))
                                Next
                            ElseIf CInt(adapterrip("Tutto_Giorno")) = 1 Then

                                For j = 6 To 12
                                    .SetCellStyle(.Row, j, .Styles("dateScadute"))
                                Next

                            Else

                                For j = 6 To 12
                                    .SetCellStyle(.Row, j, .Styles("Completato"))
                                Next
                            End If

                        End With

                    Next

                Loop

            End If

            ' The reader is released before the connection is closed.
            If adapterrip.IsClosed = False Then adapterrip.Close()



            ' Closes the connection once both passes are done. The Finally block closes it in the
            ' remaining cases, including modes 10 and 13 and any exception.
            If connection.State <> ConnectionState.Closed Then connection.Close()

        End If


        ' Column 10 (start time) is sorted first and column 8 (date) last, so the date column sets
        ' the final order; whether times stay in order within one date depends on how Sort treats
        ' equal dates. Both ranges start at row 1, so the header row stays in place.
        cella = Gridriep.GetCellRange(1, 10, Gridriep.Rows.Count - 1, 10)
        Gridriep.Sort(SortFlags.Ascending, cella)

        cella = Gridriep.GetCellRange(1, 8, Gridriep.Rows.Count - 1, 8)
        Gridriep.Sort(SortFlags.Ascending, cella)

        ' Called once the rows are in their final order and before any row is shaded.
        ClearCellImages()

        ' Finds the first row dated on or after the date of AppSettings.LastRunTime and scrolls it
        ' to the top. Example: rows dated 3, 8 and 12 June with a last run on 7 June put the 8
        ' June row at the top.
        For i = 1 To Gridriep.Rows.Count - 1

            ' Column 8 holds a whole date with no time of day, so the comparisons below work by
            ' day.
            appointordine = Gridriep.Item(i, 8)

            ' If no row qualifies, the loop ends with i equal to Rows.Count, so the shading loop
            ' below runs zero times; on an empty grid, i stays 1 and that loop again runs zero
            ' times.
            If appointordine.Date >= AppSettings.LastRunTime.Date Then
                Gridriep.TopRow = i
                Exit For
            End If

        Next

        ' Shading starts at the top row and runs to the end; rows above it keep whatever style
        ' they already had. Because column 8 is sorted ascending, each of these rows is on or
        ' after the last-run date and falls into one of the three branches. In the June example,
        ' row 2 (8 June, the next day) gets TKaySearchCod and row 3 (12 June) gets TkayVerde.
        For k = i To Gridriep.Rows.Count - 1

            appointordine = Gridriep.Item(k, 8)

            ' Rows dated on the last-run day alternate between TKayBackground and TKayOscure.
            If appointordine.ToOADate = AppSettings.LastRunTime.Date.ToOADate Then
                ' Int(k / 2) differs from k / 2 only for odd k: k = 3 gives 1 against 1.5, so it
                ' is odd; k = 4 gives 2 against 2, so it is even.
                If Int(k / 2) <> k / 2 Then
                    Gridriep.Rows(k).Style = Gridriep.Styles("TKayBackground")
                Else
                    Gridriep.Rows(k).Style = Gridriep.Styles("TKayOscure")
                End If

            ElseIf appointordine.ToOADate = AppSettings.LastRunTime.Date.ToOADate + 1 Then

                ' The day after the last run alternates between TKaySearchCod1 on odd rows and
                ' TKaySearchCod on even rows.
                If Int(k / 2) <> k / 2 Then
                    Gridriep.Rows(k).Style = Gridriep.Styles("TKaySearchCod1")
                Else
                    Gridriep.Rows(k).Style = Gridriep.Styles("TKaySearchCod")
                End If


            ElseIf appointordine.ToOADate > AppSettings.LastRunTime.Date.ToOADate + 1 Then

                ' Any later day alternates between TkayVerde on odd rows and TKayGrigio on even
                ' rows.
                If Int(k / 2) <> k / 2 Then
                    Gridriep.Rows(k).Style = Gridriep.Styles("TkayVerde")
                Else

                    Gridriep.Rows(k).Style = Gridriep.Styles("TKayGrigio")

                End If

            End If

        Next


        ' Painting resumes with the setting saved at the start, now that all rows are in place.
        Gridriep.Redraw = Redrawval
        ' Clears only this local reference; the grid returned by GetResultGrid is not disposed.
        Gridriep = Nothing

        Finally
            ' Runs on every exit after the open, so the database file is released even when a
            ' query or a conversion throws.
            If connection.State <> ConnectionState.Closed Then connection.Close()
        End Try

    End Sub
End Class
