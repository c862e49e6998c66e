' Provides the date arithmetic, random values, database lookups and calendar sizing used by a
' scheduling program. Recurrence periods arrive as day counts: 1, 7, 30, 60, 90, 180 and 360.
' Every date routine maps them to day, week, one-, two-, three-, six-month or yearly steps, and
' any other count yields 0. The matching routines first reduce a stored OLE date to midnight
' through BuildDateTimeFromParts, then test days in a seven-day window against its weekday or day
' of month. Database work goes through the DataAccess query modes or through OleDb connections
' opened and closed inside one call. Most routines catch their own errors, show the message with
' AppSettings.ErrorCaption and return a default value instead of throwing.
Imports System.IO

Friend Module ScheduleHelpers

    ''' <summary>
    ''' Returns, as an OLE Automation number, the first whole multiple of the period after startDate
    ''' that falls later than Now. Each candidate is computed from startDate itself rather than from
    ''' the previous step. With a start on day 31 and a 30-day period, the steps therefore come back
    ''' to day 31 in every long month. DateAdd clamps the result to the 30th or to the end of
    ''' February in the shorter months.
    ''' </summary>
    Public Function GetNextDueDate(ByVal startDate As Date, ByVal period As Integer) As Double
        Dim index As Integer
        Dim nextDate As Date
        ' Stays 0 for any period outside the seven handled values, so callers get 0 rather than an
        ' error for an unknown period.
        Dim result As Double = 0
        Try
            Select Case period
                Case 30
                    ' Monthly scan of at most 100 steps, which covers starts up to about eight
                    ' years back.
                    For index = 1 To 100
                        nextDate = DateAdd(DateInterval.Month, index, startDate)
                        ' The comparison includes the time of day, so a step falling later today
                        ' already counts as after Now.
                        If nextDate > Now Then
                            result = nextDate.ToOADate
                            Exit For
                        End If
                        ' Until a future step is found, every pass overwrites result with one day
                        ' after Now. If all 100 steps stay in the past, the function returns that
                        ' fallback instead of a real schedule date.
                        nextDate = DateAdd(DateInterval.Day, 1, Now)
                        result = nextDate.ToOADate
                    Next
                Case 60
                    For index = 1 To 100
                        ' Two months per step. The 100 steps reach about sixteen years past
                        ' startDate before the tomorrow fallback applies.
                        nextDate = DateAdd(DateInterval.Month, 2 * index, startDate)
                        If nextDate > Now Then
                            result = nextDate.ToOADate
                            Exit For
                        End If
                        nextDate = DateAdd(DateInterval.Day, 1, Now)
                        result = nextDate.ToOADate
                    Next
                Case 90
                    For index = 1 To 100
                        ' Three months per step, so the scan covers 300 months, or 25 years.
                        nextDate = DateAdd(DateInterval.Month, 3 * index, startDate)
                        If nextDate > Now Then
                            result = nextDate.ToOADate
                            Exit For
                        End If
                        nextDate = DateAdd(DateInterval.Day, 1, Now)
                        result = nextDate.ToOADate
                    Next
                Case 180
                    ' Only 50 half-year steps are tried, which also covers 300 months, or 25
                    ' years.
                    For index = 1 To 50
                        nextDate = DateAdd(DateInterval.Month, 6 * index, startDate)
                        If nextDate > Now Then
                            result = nextDate.ToOADate
                            Exit For
                        End If
                        nextDate = DateAdd(DateInterval.Day, 1, Now)
                        result = nextDate.ToOADate
                    Next
                Case 360
                    ' Yearly steps stop after ten years. A start more than ten years back always
                    ' yields the fallback of one day after Now.
                    For index = 1 To 10
                        nextDate = DateAdd(DateInterval.Year, index, startDate)
                        If nextDate > Now Then
                            result = nextDate.ToOADate
                            Exit For
                        End If
                        nextDate = DateAdd(DateInterval.Day, 1, Now)
                        result = nextDate.ToOADate
                    Next
                Case 7
                    For index = 1 To 1000
                        ' Weekly steps are counted in days, 7 per step. The 1000 steps cover about
                        ' nineteen years.
                        nextDate = DateAdd(DateInterval.Day, 7 * index, startDate)
                        If nextDate > Now Then
                            result = nextDate.ToOADate
                            Exit For
                        End If
                        ' The weekly fallback lies seven days after Now, unlike the one-day
                        ' fallback of the other periods.
                        nextDate = DateAdd(DateInterval.Day, 7, Now)
                        result = nextDate.ToOADate
                    Next
                Case 1
                    For index = 1 To 10000
                        ' Daily scan of up to 10000 days, roughly 27 years. With a start in the
                        ' past, the first candidate after Now is usually today's or tomorrow's
                        ' occurrence of startDate's time.
                        nextDate = DateAdd(DateInterval.Day, index, startDate)
                        If nextDate > Now Then
                            result = nextDate.ToOADate
                            Exit For
                        End If
                        nextDate = DateAdd(DateInterval.Day, 1, Now)
                        result = nextDate.ToOADate
                    Next
            End Select
        Catch ex As Exception
            ' An error, such as a DateAdd result outside the Date range, is shown as an
            ' information box. Whatever result held at that moment is still returned.
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Picks one of ten fixed Integer color codes at random. The first eight are exactly the codes
    ''' that ConvertColorValue produces, and the last two appear only here.
    ''' </summary>
    Public Function RandomColorCode() As Integer
        Dim randomIndex As Byte
        Dim colorCode As Integer
        ' This default survives only when randomIndex comes out as 10, which no case handles.
        colorCode = -128
        ' Randomize reseeds the generator from the system timer on every call.
        Randomize()
        ' CByte rounds to the nearest value, with ties going to the even value, so 10 * Rnd in [0,
        ' 10) yields 0 to 10. Indexes 0 and 10 get half-width intervals of about 5% each. Example:
        ' Rnd = 0.97 gives 9.7, which rounds to 10 and keeps -128. Together with case 2, that
        ' makes -128 come out about 15% of the time.
        randomIndex = CByte(10 * Rnd())
        Select Case randomIndex
            Case 0
                colorCode = -8388652
            Case 1
                colorCode = -5383962
            Case 2
                colorCode = -128
            Case 3
                colorCode = -4144897
            Case 4
                colorCode = -4128832
            Case 5
                colorCode = -1
            Case 6
                colorCode = -16256
            Case 7
                colorCode = -16192
            Case 8
                colorCode = -2302756
            Case 9
                colorCode = -5374161
        End Select
        Return colorCode
    End Function

    ''' <summary>
    ''' Maps exactly eight Long color values to the matching codes in RandomColorCode's table. Any
    ''' other input, including 0, returns -1. Because the input 16777215 also maps to -1, callers
    ''' cannot tell that match apart from an unknown value.
    ''' </summary>
    Public Function ConvertColorValue(ByVal colorValue As Long) As Long
        Dim result As Long
        result = -1
        Try
            Select Case colorValue
                Case 16777088
                    result = -8388652
                Case 16761024
                    result = -5383962
                Case 8454143
                    result = -128
                Case 16761087
                    result = -4144897
                Case 12648384
                    result = -4128832
                Case 16777215
                    result = -1
                Case 8438015
                    result = -16256
                Case 8421631
                    result = -16192
            End Select
        Catch

        End Try
        Return result
    End Function

    ''' <summary>
    ''' Reads a 64-bit number from the second of two binary files next to AppSettings.SixthDatabase.
    ''' A layout byte stored in the first file decides where the number sits. The number is returned
    ''' as decimal text, or the default resource string when the files are missing or the layout is
    ''' unknown.
    ''' </summary>
    Public Function ReadDatabaseVersion() As String
        Dim number As Long
        Dim reader As BinaryReader
        Dim stream As FileStream
        Dim layout As Byte
        ' Returned unchanged when either file is missing, when the layout byte is above 9, or when
        ' an exception strikes before the number is read.
        Dim result As String = ResourceStrings.GetString(-2071500886)
        Try
            ' Both file paths are the database setting with a resource suffix appended. The inner
            ' check requires both files to exist before either one is opened.
            If System.IO.File.Exists(String.Empty & AppSettings.SixthDatabase & ResourceStrings.GetString(-2071540389)) = True Then
                If System.IO.File.Exists(String.Empty & AppSettings.SixthDatabase & ResourceStrings.GetString(-2071585096)) = True Then
                    stream = New FileStream(String.Empty & AppSettings.SixthDatabase & ResourceStrings.GetString(-2071540389), FileMode.Open, FileAccess.Read)
                    reader = New BinaryReader(stream)
                    ' Skips 1 + 8 + 2 = 11 bytes, so the layout byte is the twelfth byte of the
                    ' first file, at offset 11.
                    reader.ReadByte()
                    reader.ReadInt64()
                    reader.ReadInt16()
                    layout = reader.ReadByte()
                    ' The first reader and stream are released before the second file is opened on
                    ' the same variables.
                    reader.Dispose()
                    stream.Dispose()
                    stream = New FileStream(String.Empty & AppSettings.SixthDatabase & ResourceStrings.GetString(-2071585096), FileMode.Open, FileAccess.Read)
                    reader = New BinaryReader(stream)
                    ' The layout byte gives the byte offset of the Int64 in the second file: 0→14,
                    ' 1→6, 2→20, 3→25, 4→12, 5→21, 6→20, 7→32, 8→14, 9→15. BinaryReader reads the
                    ' value little-endian.
                    Select Case layout
                        ' Trace for layout 0: 1 + 1 + 2 + 8 + 2 = 14 bytes are skipped, so the
                        ' number occupies bytes 14 through 21.
                        Case 0
                            reader.ReadByte()
                            reader.ReadByte()
                            reader.ReadInt16()
                            reader.ReadInt64()
                            reader.ReadInt16()
                            number = reader.ReadInt64()
                            result = number.ToString
                            ' Reads after the number discard their bytes, but they still need the
                            ' file to extend that far. A shorter file raises EndOfStreamException
                            ' into the Catch, yet result already holds the number and is returned.
                            reader.ReadInt32()
                        Case 1
                            reader.ReadInt16()
                            reader.ReadInt32()
                            number = reader.ReadInt64()
                            result = number.ToString
                            reader.ReadInt16()
                            reader.ReadInt64()
                            reader.ReadByte()
                            reader.ReadInt16()
                        Case 2
                            reader.ReadInt32()
                            reader.ReadInt16()
                            reader.ReadInt64()
                            reader.ReadInt32()
                            reader.ReadInt16()
                            number = reader.ReadInt64()
                            result = number.ToString
                            reader.ReadByte()
                        Case 3
                            reader.ReadInt64()
                            reader.ReadInt64()
                            reader.ReadInt16()
                            reader.ReadInt16()
                            reader.ReadInt32()
                            reader.ReadByte()
                            number = reader.ReadInt64()
                            result = number.ToString
                        ' Layout 4 skips 1 + 1 + 2 + 8 = 12 bytes and reads the number at offset
                        ' 12.
                        Case 4
                            reader.ReadByte()
                            reader.ReadByte()
                            reader.ReadInt16()
                            reader.ReadInt64()
                            number = reader.ReadInt64()
                            result = number.ToString
                            reader.ReadByte()
                            reader.ReadInt16()
                            reader.ReadInt32()
                        Case 5
                            reader.ReadInt16()
                            reader.ReadInt16()
                            reader.ReadInt64()
                            reader.ReadByte()
                            reader.ReadInt16()
                            reader.ReadInt32()
                            reader.ReadInt16()
                            number = reader.ReadInt64()
                            result = number.ToString
                        Case 6
                            reader.ReadInt32()
                            reader.ReadInt32()
                            reader.ReadInt16()
                            reader.ReadInt16()
                            reader.ReadInt64()
                            number = reader.ReadInt64()
                            result = number.ToString
                            reader.ReadByte()
                            reader.ReadInt32()
                        ' Layout 7 has the deepest offset, 8 + 8 + 2 + 8 + 4 + 2 = 32, so the
                        ' second file needs at least 41 bytes with the trailing byte included.
                        Case 7
                            reader.ReadInt64()
                            reader.ReadInt64()
                            reader.ReadInt16()
                            reader.ReadInt64()
                            reader.ReadInt32()
                            reader.ReadInt16()
                            number = reader.ReadInt64()
                            result = number.ToString
                            reader.ReadByte()
                        Case 8
                            reader.ReadInt16()
                            reader.ReadByte()
                            reader.ReadInt64()
                            reader.ReadInt16()
                            reader.ReadByte()
                            number = reader.ReadInt64()
                            result = number.ToString
                            reader.ReadInt16()
                            reader.ReadInt32()
                        Case 9
                            reader.ReadInt16()
                            reader.ReadInt32()
                            reader.ReadInt64()
                            reader.ReadByte()
                            number = reader.ReadInt64()
                            result = number.ToString
                            reader.ReadInt16()
                            reader.ReadInt32()
                            reader.ReadInt16()
                    End Select
                    ' Normal path: the second reader and stream are released before returning.
                    reader.Dispose()
                    stream.Dispose()
                End If
            End If
        Catch ex As Exception
            ' The message is shown, and the default or the number already read is returned.
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
        Return result
    End Function

    ''' <summary>
    ''' 255 * Rnd + 1 spans [1, 256), and CByte rounds that to the nearest whole value.
    ''' </summary>
    Public Function RandomByte() As Byte
        Randomize()
        Dim value As Byte = CByte(255 * Rnd() + 1)
        Return value
    End Function

    Public Function RandomShort() As Int16
        Randomize()
        ' Scales Rnd to [1, 32768) and rounds with CShort.
        Dim value As Int16 = CShort(32767 * Rnd() + 1)
        Return value
    End Function

    Public Function RandomInt() As Int32
        Randomize()
        ' Scales Rnd to [1, 2147483648) and rounds with CInt.
        Dim value As Int32 = CInt(2147483647 * Rnd() + 1)
        Return value
    End Function

    Public Function RandomLong() As Int64
        Randomize()
        ' The Long constant times the Single from Rnd is evaluated as a Double, and CLng then
        ' rounds it to the nearest Int64.
        Dim value As Int64 = CLng(9223372036854775807 * Rnd() + 1)
        Return value
    End Function

    ''' <summary>
    ''' Returns the resource string assigned to monthNumber from 1 to 12. Any other number returns
    ''' an empty string.
    ''' </summary>
    Public Function GetMonthName(ByVal monthNumber As Integer) As String
        Dim result As String = String.Empty
        Try
            Select Case monthNumber
                Case 1
                    result = ResourceStrings.GetString(-2071500865)
                Case 2
                    result = ResourceStrings.GetString(-2071500859)
                Case 3
                    result = ResourceStrings.GetString(-2071500853)
                Case 4
                    result = ResourceStrings.GetString(-2071500847)
                Case 5
                    result = ResourceStrings.GetString(-2071500825)
                Case 6
                    result = ResourceStrings.GetString(-2071500819)
                Case 7
                    result = ResourceStrings.GetString(-2071500813)
                Case 8
                    result = ResourceStrings.GetString(-2071500807)
                Case 9
                    result = ResourceStrings.GetString(-2071501041)
                Case 10
                    result = ResourceStrings.GetString(-2071501035)
                Case 11
                    result = ResourceStrings.GetString(-2071501029)
                Case 12
                    result = ResourceStrings.GetString(-2071501023)
            End Select
        Catch

        End Try
        Return result
    End Function

    ''' <summary>
    ''' Builds one of fifteen lookup queries around searchText, runs it through DataAccess in
    ''' QueryMode.Fifth and returns a named field, as a Double, from the first row after skipCount
    ''' rows.
    ''' </summary>
    Public Function LookupRecordValue(ByVal searchText As String, ByVal queryType As Integer, ByVal skipCount As Integer) As Double
        Dim query As String = String.Empty
        Dim reader As OleDb.OleDbDataReader
        Dim rowCount As Integer
        Dim result As Double = 0
        Try
            Select Case queryType
                Case 1
                    ' Each queryType has its own resource prefix and shares the same suffix. The
                    ' search text is upper-cased, and every occurrence of one resource string in
                    ' it is replaced by another before it goes into the query.
                    query = ResourceStrings.GetString(-2071545186) & Replace(searchText.ToUpper, ResourceStrings.GetString(-2071572824), ResourceStrings.GetString(-2071572816)) & ResourceStrings.GetString(-2071501001)
                Case 2
                    query = ResourceStrings.GetString(-2071545316) & Replace(searchText.ToUpper, ResourceStrings.GetString(-2071572824), ResourceStrings.GetString(-2071572816)) & ResourceStrings.GetString(-2071501001)
                Case 3
                    query = ResourceStrings.GetString(-2071545267) & Replace(searchText.ToUpper, ResourceStrings.GetString(-2071572824), ResourceStrings.GetString(-2071572816)) & ResourceStrings.GetString(-2071501001)
                Case 4
                    query = ResourceStrings.GetString(-2071545218) & Replace(searchText.ToUpper, ResourceStrings.GetString(-2071572824), ResourceStrings.GetString(-2071572816)) & ResourceStrings.GetString(-2071501001)
                Case 5
                    query = ResourceStrings.GetString(-2071544401) & Replace(searchText.ToUpper, ResourceStrings.GetString(-2071572824), ResourceStrings.GetString(-2071572816)) & ResourceStrings.GetString(-2071501001)
                Case 6
                    query = ResourceStrings.GetString(-2071544368) & Replace(searchText.ToUpper, ResourceStrings.GetString(-2071572824), ResourceStrings.GetString(-2071572816)) & ResourceStrings.GetString(-2071501001)
                Case 7
                    query = ResourceStrings.GetString(-2071544575) & Replace(searchText.ToUpper, ResourceStrings.GetString(-2071572824), ResourceStrings.GetString(-2071572816)) & ResourceStrings.GetString(-2071501001)
                Case 8
                    query = ResourceStrings.GetString(-2071544526) & Replace(searchText.ToUpper, ResourceStrings.GetString(-2071572824), ResourceStrings.GetString(-2071572816)) & ResourceStrings.GetString(-2071501001)
                Case 9
                    query = ResourceStrings.GetString(-2071544477) & Replace(searchText.ToUpper, ResourceStrings.GetString(-2071572824), ResourceStrings.GetString(-2071572816)) & ResourceStrings.GetString(-2071501001)
                Case 10
                    query = ResourceStrings.GetString(-2071544684) & Replace(searchText.ToUpper, ResourceStrings.GetString(-2071572824), ResourceStrings.GetString(-2071572816)) & ResourceStrings.GetString(-2071501001)
                Case 11
                    query = ResourceStrings.GetString(-2071544636) & Replace(searchText.ToUpper, ResourceStrings.GetString(-2071572824), ResourceStrings.GetString(-2071572816)) & ResourceStrings.GetString(-2071501001)
                Case 12
                    query = ResourceStrings.GetString(-2071544588) & Replace(searchText.ToUpper, ResourceStrings.GetString(-2071572824), ResourceStrings.GetString(-2071572816)) & ResourceStrings.GetString(-2071501001)
                Case 13
                    query = ResourceStrings.GetString(-2071544796) & Replace(searchText.ToUpper, ResourceStrings.GetString(-2071572824), ResourceStrings.GetString(-2071572816)) & ResourceStrings.GetString(-2071501001)
                Case 14
                    query = ResourceStrings.GetString(-2071544748) & Replace(searchText.ToUpper, ResourceStrings.GetString(-2071572824), ResourceStrings.GetString(-2071572816)) & ResourceStrings.GetString(-2071501001)
                Case 15
                    query = ResourceStrings.GetString(-2071543932) & Replace(searchText.ToUpper, ResourceStrings.GetString(-2071572824), ResourceStrings.GetString(-2071572816)) & ResourceStrings.GetString(-2071501001)
            End Select
            ' A queryType outside 1 to 15 leaves query empty, and it is still passed to
            ' OpenReader. Any resulting error ends in the Catch, and 0 is returned.
            reader = DataAccess.DataAccess.OpenReader(query, QueryMode.Fifth)
            If reader.HasRows Then
                ' Rows are counted from 1, and the first skipCount rows are passed over. Example:
                ' skipCount = 2 takes the value from the third row. If fewer than three rows come
                ' back, result stays 0.
                While reader.Read
                    rowCount += 1
                    If rowCount > skipCount Then
                        ' The field is converted implicitly to Double. A null or non-numeric value
                        ' throws, the Catch runs, and result stays 0.
                        result = reader(ResourceStrings.GetString(-2071584051))
                        ' The 1-based position of the returned row goes to
                        ' ScheduleForm.currentIndex. It is left unchanged when no row is returned.
                        My.Forms.ScheduleForm.currentIndex = rowCount
                        Exit While
                    End If
                End While
            End If
            ' The QueryMode.Fifth connection is closed on success and again in the Catch, so both
            ' paths release it.
            DataAccess.DataAccess.CloseConnection(QueryMode.Fifth)
        Catch ex As Exception
            DataAccess.DataAccess.CloseConnection(QueryMode.Fifth)
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Appends queryId to a resource prefix and returns the single value that DataAccess.GetValue
    ''' finds in QueryMode.Fifth. On an error it shows the message and returns an empty string.
    ''' </summary>
    Public Function ExecuteNamedQuery(ByVal queryId As Integer) As String
        Dim result As String = String.Empty
        Try
            result = DataAccess.DataAccess.GetValue(ResourceStrings.GetString(-2071500982) & queryId & String.Empty, QueryMode.Fifth)
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-2071586603) & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Runs one fixed resource query in QueryMode.Fourth and returns its value as text, or an empty
    ''' string after showing any error.
    ''' </summary>
    Public Function LoadDatabaseValue() As String
        Dim result As String = String.Empty
        Try
            result = DataAccess.DataAccess.GetValue(ResourceStrings.GetString(-2071500942), QueryMode.Fourth)
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-2071586603) & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Opens its own OleDb connection to AppSettings.FirstDatabase, runs a counting query for
    ''' targetDate's day and returns the named count column from the first row.
    ''' </summary>
    Public Function CountRecordsBetween(ByVal targetDate As Date) As Integer
        Dim connectionString As String
        Dim command As New OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader = Nothing
        Dim connection As OleDb.OleDbConnection = Nothing
        Dim count As Integer = 0
        Try
            ' The connection string wraps the database path between two resource fragments. It
            ' does not go through the DataAccess query modes.
            connectionString = ResourceStrings.GetString(-2071586429) & AppSettings.FirstDatabase & ResourceStrings.GetString(-2071586329)
            connection = New OleDb.OleDbConnection(connectionString)
            connection.Open()
            command.Connection = connection
            ' The date part of targetDate is embedded three times as an OLE day number. Because
            ' .Date removes the time, the number is whole, and its text carries no decimal
            ' separator in any culture.
            command.CommandText = ResourceStrings.GetString(-2071501137) & targetDate.Date.ToOADate & ResourceStrings.GetString(-2071522177) & targetDate.Date.ToOADate & ResourceStrings.GetString(-2071521396) & targetDate.Date.ToOADate & String.Empty
            reader = command.ExecuteReader()
            ' Only the first row is read. An empty result makes the field access throw, and the
            ' function returns 0 after the message.
            reader.Read()
            count = reader(ResourceStrings.GetString(-2071501085))
            reader.Close()
            If connection.State = ConnectionState.Open Then
                connection.Close()
            End If
        Catch ex As Exception
            ' On failure, the reader and any open connection are closed before the message is
            ' shown, and count is returned as it stands, normally 0.
            If reader IsNot Nothing Then reader.Close()
            If connection IsNot Nothing AndAlso connection.State = ConnectionState.Open Then
                connection.Close()
            End If
            MessageBox.Show(ResourceStrings.GetString(-2071501079) & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
        Return count
    End Function

    ''' <summary>
    ''' Trims the text, then removes every occurrence of one resource string. There is no Try, so a
    ''' Nothing argument throws back to the caller.
    ''' </summary>
    Public Function NormalizeText(ByVal text As String) As String
        Dim result As String = Replace(text.Trim, ResourceStrings.GetString(-2071570153), String.Empty)
        Return result
    End Function

    ''' <summary>
    ''' Reports whether count is above the limit for periodType: 6 for type 1, 9 for type 2, 11 for
    ''' type 3 and 12 for type 4. Example: type 2 with count 10 returns True, and with count 9
    ''' returns False. Any other type always returns False.
    ''' </summary>
    Public Function IsPeriodExceeded(ByVal periodType As Integer, ByVal count As Integer) As Boolean
        Dim result As Boolean = False
        Select Case periodType
            Case 1
                If count > 6 Then
                    result = True
                End If
            Case 2
                If count > 9 Then
                    result = True
                End If
            Case 3
                If count > 11 Then
                    result = True
                End If
            Case 4
                If count > 12 Then
                    result = True
                End If
        End Select
        Return result
    End Function

    ''' <summary>
    ''' Queries AppSettings.SecondDatabase on a connection opened for this call and returns True
    ''' only when no record matches the given day and start and end values.
    ''' </summary>
    Public Function IsSlotAvailable(ByVal dateValue As Double, ByVal startValue As Integer, ByVal endValue As Integer) As Boolean
        Dim command As New OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        Dim connection As OleDb.OleDbConnection
        Dim available As Boolean = False
        Try
            Dim connectionString As String = ResourceStrings.GetString(-2071586429) & AppSettings.SecondDatabase & ResourceStrings.GetString(-2071586557)
            connection = New OleDb.OleDbConnection(connectionString)
            connection.Open()
            command.Connection = connection
            ' The query embeds dateValue as a Double, converted with the current culture, and
            ' inserts startValue and endValue twice each between resource fragments.
            command.CommandText = ResourceStrings.GetString(-2071501310) & dateValue & ResourceStrings.GetString(-2071501272) & startValue & ResourceStrings.GetString(-2071509766) & startValue & ResourceStrings.GetString(-2071501246) & endValue & ResourceStrings.GetString(-2071509766) & endValue & ResourceStrings.GetString(-2071505632)
            reader = command.ExecuteReader()
            ' Any returned row makes the slot unavailable. Only an empty result gives True.
            If reader.HasRows = False Then
                available = True
            Else
                available = False
            End If
            reader.Close()
            connection.Close()
        Catch ex As Exception
            ' On an error the connection is closed, the message is shown, and False is returned,
            ' so a failed check reads as unavailable.
            If connection IsNot Nothing Then connection.Close()
            MessageBox.Show(ResourceStrings.GetString(-2071501219) & ex.Message & String.Empty, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
        Return available
    End Function

    ''' <summary>
    ''' Draws random whole numbers until DataAccess reports that none is stored yet, and returns
    ''' that number.
    ''' </summary>
    Public Function GenerateUniqueNumber() As Long
        Dim result, candidate As Long
        ' Each pass reseeds and draws again. The loop ends only when GetValue in QueryMode.Second
        ' returns 0 for the candidate.
        Do
            Randomize()
            ' 10000000 * Rnd + 1 lies in [1, 10000001), and Int floors it, so candidates run from
            ' 1 to 10000000.
            candidate = Int(Int(10000000 * Rnd() + 1))
        Loop Until DataAccess.DataAccess.GetValue(ResourceStrings.GetString(-2071513658) & candidate & String.Empty, QueryMode.Second, String.Empty) = 0
        result = candidate
        Return result
    End Function

    ''' <summary>
    ''' Works like GenerateUniqueNumber, but with a different resource prefix and QueryMode.Third,
    ''' so uniqueness is checked against another query.
    ''' </summary>
    Public Function GenerateUniqueCode() As Long
        Dim result, candidate As Long
        Do
            Randomize()
            ' Same 1 to 10000000 range. The loop repeats until the QueryMode.Third lookup for the
            ' candidate returns 0.
            candidate = Int(Int(10000000 * Rnd() + 1))
        Loop Until DataAccess.DataAccess.GetValue(ResourceStrings.GetString(-2071570810) & candidate & String.Empty, QueryMode.Third, String.Empty) = 0
        result = candidate
        Return result
    End Function

    ''' <summary>
    ''' Splits a count of minutes into hours and minutes and parses them, with the date part of
    ''' dateValue, into one Date. Example: 135 minutes becomes 2 hours and 15 minutes on that day.
    ''' </summary>
    Public Function BuildDateTimeFromParts(ByVal dateValue As Double, ByVal minutes As Integer) As Date

        Dim hours, remainingMinutes As Integer
        Dim result As Date
        ' Assigning Nothing to the function name makes a failed parse return Date's default value.
        ' FindMatchingDateFrom and FindMatchingDateFromNow test for that value.
        BuildDateTimeFromParts = Nothing
        Try
            ' IIf evaluates both branches. For minutes = 0 the division also gives 0 hours and 0
            ' minutes, so the result is the same.
            hours = IIf(minutes = 0, 0, CInt(Int(minutes / 60)))
            remainingMinutes = IIf(minutes = 0, 0, minutes - (CInt(Int(minutes / 60)) * 60))
            ' The date and time are joined as text and parsed by CDate, so both the date text and
            ' the parse follow the current culture. Any parse failure goes to the empty Catch and
            ' returns Nothing.
            result = CDate(Date.FromOADate(dateValue).Date & ResourceStrings.GetString(-2071588712) & hours & ResourceStrings.GetString(-2071583452) & remainingMinutes & ResourceStrings.GetString(-2071501199))
            Return result
        Catch

        End Try
    End Function

    ''' <summary>
    ''' Looks in the seven days from startValue to startValue + 6 for the one that fits dateValue's
    ''' schedule for the period. It returns startValue plus that offset, or 0 when no day fits or
    ''' the period is unknown.
    ''' </summary>
    Public Function FindMatchingDate(ByVal dateValue As Double, ByVal period As Integer, ByVal startValue As Double) As Double
        Dim offset As Integer
        Dim candidate, baseDate As Date
        Dim result As Double = 0
        Try
            ' Passing 0 minutes gives dateValue's date at midnight. A failed parse is not checked
            ' here, so the comparison then runs against Date's default value.
            baseDate = BuildDateTimeFromParts(dateValue, 0)
            Select Case period
                Case 7
                    ' Weekly: the first day with the same weekday wins. Seven consecutive days
                    ' always contain one, and the result keeps any fraction of startValue.
                    For offset = 0 To 6
                        candidate = Date.FromOADate(startValue + offset)
                        If baseDate.DayOfWeek = candidate.DayOfWeek Then
                            result = startValue + offset
                            Exit For
                        End If
                    Next
                Case 30
                    ' Monthly: the day of the month must match. A base day of 31 matches the 30th
                    ' in April, June, September and November. In February no day matches a base
                    ' day of 30 or 31. A number appears only once in seven consecutive days, so at
                    ' most one day matches.
                    For offset = 0 To 6
                        candidate = Date.FromOADate(startValue + offset)
                        If baseDate.Day = 31 And (Month(candidate) = 4 Or Month(candidate) = 6 Or Month(candidate) = 9 Or Month(candidate) = 11) Then
                            If DateAdd(DateInterval.Day, -1, baseDate).Day = candidate.Day Then
                                result = startValue + offset
                            End If
                        ElseIf baseDate.Day = candidate.Day Then
                            result = startValue + offset
                        End If
                    Next
                Case 60
                    For offset = 0 To 6
                        candidate = Date.FromOADate(startValue + offset)
                        ' The month filter accepts a candidate whose month differs from the base
                        ' month by a multiple of 2. Example: base month 1 and candidate month 5
                        ' give -4, and -4 / 2 = -2 = Int(-2), so it passes. Candidate month 4
                        ' gives -3 and fails.
                        Dim monthDiff As Integer = Month(baseDate) - Month(candidate)
                        If Month(baseDate) = Month(candidate) Or monthDiff / 2 = Int(monthDiff / 2) Then
                            If baseDate.Day = 31 And (Month(candidate) = 4 Or Month(candidate) = 6 Or Month(candidate) = 9 Or Month(candidate) = 11) Then
                                If DateAdd(DateInterval.Day, -1, baseDate).Day = candidate.Day Then
                                    result = startValue + offset
                                End If
                            ElseIf baseDate.Day = candidate.Day Then
                                result = startValue + offset
                            End If
                        End If
                    Next
                Case 90
                    For offset = 0 To 6
                        candidate = Date.FromOADate(startValue + offset)
                        ' Month differences that are multiples of 3 pass. Example: base month 2
                        ' with candidate month 11 gives -9, which is accepted.
                        Dim monthDiff As Integer = Month(baseDate) - Month(candidate)
                        If Month(baseDate) = Month(candidate) Or monthDiff / 3 = Int(monthDiff / 3) Then
                            If baseDate.Day = 31 And (Month(candidate) = 4 Or Month(candidate) = 6 Or Month(candidate) = 9 Or Month(candidate) = 11) Then
                                If DateAdd(DateInterval.Day, -1, baseDate).Day = candidate.Day Then
                                    result = startValue + offset
                                End If
                            ElseIf baseDate.Day = candidate.Day Then
                                result = startValue + offset
                            End If
                        End If
                    Next
                Case 180
                    For offset = 0 To 6
                        candidate = Date.FromOADate(startValue + offset)
                        ' Only the same month or one six months away passes. Example: base month 1
                        ' with candidate month 7 gives -6.
                        Dim monthDiff As Integer = Month(baseDate) - Month(candidate)
                        If Month(baseDate) = Month(candidate) Or monthDiff / 6 = Int(monthDiff / 6) Then
                            If baseDate.Day = 31 And (Month(candidate) = 4 Or Month(candidate) = 6 Or Month(candidate) = 9 Or Month(candidate) = 11) Then
                                If DateAdd(DateInterval.Day, -1, baseDate).Day = candidate.Day Then
                                    result = startValue + offset
                                End If
                            ElseIf baseDate.Day = candidate.Day Then
                                result = startValue + offset
                            End If
                        End If
                    Next
                Case 360
                    ' Yearly: both the month and the day must match, with the same day-31 fallback
                    ' to the 30th in the 30-day months.
                    For offset = 0 To 6
                        candidate = Date.FromOADate(startValue + offset)
                        If baseDate.Day = 31 And (Month(candidate) = 4 Or Month(candidate) = 6 Or Month(candidate) = 9 Or Month(candidate) = 11) Then
                            If DateAdd(DateInterval.Day, -1, baseDate).Day = candidate.Day And Month(baseDate) = Month(candidate) Then
                                result = startValue + offset
                            End If
                        ElseIf baseDate.Day = candidate.Day And Month(baseDate) = Month(candidate) Then
                            result = startValue + offset
                        End If
                    Next
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Same seven-day search as FindMatchingDate, but the window starts at midnight of fromDate. A
    ''' successful match is therefore always a whole OLE day number.
    ''' </summary>
    Public Function FindMatchingDateFrom(ByVal dateValue As Double, ByVal period As Integer, ByVal fromDate As Date) As Double
        Dim offset As Integer
        Dim candidate, baseDate, tempDate As Date
        Dim result As Double = 0
        Try
            baseDate = BuildDateTimeFromParts(dateValue, 0)
            ' A failed BuildDateTimeFromParts gives Date's default value. Exit Function then
            ' returns the function's own default, 0, because result is never returned on this
            ' path.
            If baseDate = Nothing Then
                Exit Function
            End If
            Select Case period
                Case 7
                    For offset = 0 To 6
                        ' tempDate is reset at each pass because the 31st-day branches overwrite
                        ' it with the day before baseDate.
                        tempDate = fromDate.Date
                        candidate = Date.FromOADate(tempDate.ToOADate + offset)
                        If baseDate.DayOfWeek = candidate.DayOfWeek Then
                            tempDate = fromDate.Date
                            result = tempDate.ToOADate + offset
                            Exit For
                        End If
                    Next
                Case 30
                    For offset = 0 To 6
                        tempDate = fromDate.Date
                        candidate = Date.FromOADate(tempDate.ToOADate + offset)
                        If baseDate.Day = 31 And (Month(candidate) = 4 Or Month(candidate) = 6 Or Month(candidate) = 9 Or Month(candidate) = 11) Then
                            ' This reuses tempDate for baseDate minus one day, which is the 30th
                            ' when the base day is 31. It is set back to fromDate.Date before
                            ' result is computed.
                            tempDate = DateAdd(DateInterval.Day, -1, baseDate)
                            If tempDate.Day = candidate.Day Then
                                tempDate = fromDate.Date
                                result = tempDate.ToOADate + offset
                            End If
                        ElseIf baseDate.Day = candidate.Day Then
                            tempDate = fromDate.Date
                            result = tempDate.ToOADate + offset
                        End If
                    Next
                Case 60
                    For offset = 0 To 6
                        tempDate = fromDate.Date
                        ' Window days are fromDate.Date + 0 to + 6, and the month filter below
                        ' then works as in FindMatchingDate.
                        candidate = Date.FromOADate(tempDate.ToOADate + offset)
                        Dim monthDiff As Integer = Month(baseDate) - Month(candidate)
                        If Month(baseDate) = Month(candidate) Or monthDiff / 2 = Int(monthDiff / 2) Then
                            If baseDate.Day = 31 And (Month(candidate) = 4 Or Month(candidate) = 6 Or Month(candidate) = 9 Or Month(candidate) = 11) Then
                                tempDate = DateAdd(DateInterval.Day, -1, baseDate)
                                If tempDate.Day = candidate.Day Then
                                    tempDate = fromDate.Date
                                    result = tempDate.ToOADate + offset
                                End If
                            ElseIf baseDate.Day = candidate.Day Then
                                tempDate = fromDate.Date
                                result = tempDate.ToOADate + offset
                            End If
                        End If
                    Next
                Case 90
                    For offset = 0 To 6
                        tempDate = fromDate.Date
                        candidate = Date.FromOADate(tempDate.ToOADate + offset)
                        Dim monthDiff As Integer = Month(baseDate) - Month(candidate)
                        If Month(baseDate) = Month(candidate) Or monthDiff / 3 = Int(monthDiff / 3) Then
                            If baseDate.Day = 31 And (Month(candidate) = 4 Or Month(candidate) = 6 Or Month(candidate) = 9 Or Month(candidate) = 11) Then
                                tempDate = DateAdd(DateInterval.Day, -1, baseDate)
                                If tempDate.Day = candidate.Day Then
                                    tempDate = fromDate.Date
                                    result = tempDate.ToOADate + offset
                                End If
                            ElseIf baseDate.Day = candidate.Day Then
                                tempDate = fromDate.Date
                                result = tempDate.ToOADate + offset
                            End If
                        End If
                    Next
                Case 180
                    For offset = 0 To 6
                        tempDate = fromDate.Date
                        candidate = Date.FromOADate(tempDate.ToOADate + offset)
                        Dim monthDiff As Integer = Month(baseDate) - Month(candidate)
                        If Month(baseDate) = Month(candidate) Or monthDiff / 6 = Int(monthDiff / 6) Then
                            If baseDate.Day = 31 And (Month(candidate) = 4 Or Month(candidate) = 6 Or Month(candidate) = 9 Or Month(candidate) = 11) Then
                                tempDate = DateAdd(DateInterval.Day, -1, baseDate)
                                If tempDate.Day = candidate.Day Then
                                    tempDate = fromDate.Date
                                    result = tempDate.ToOADate + offset
                                End If
                            ElseIf baseDate.Day = candidate.Day Then
                                tempDate = fromDate.Date
                                result = tempDate.ToOADate + offset
                            End If
                        End If
                    Next
                Case 360
                    For offset = 0 To 6
                        tempDate = fromDate.Date
                        ' Yearly: the same month and day are required. The window only yields a
                        ' match in the week that contains the anniversary.
                        candidate = Date.FromOADate(tempDate.ToOADate + offset)
                        If baseDate.Day = 31 And (Month(candidate) = 4 Or Month(candidate) = 6 Or Month(candidate) = 9 Or Month(candidate) = 11) Then
                            tempDate = DateAdd(DateInterval.Day, -1, baseDate)
                            If tempDate.Day = candidate.Day And Month(baseDate) = Month(candidate) Then
                                tempDate = fromDate.Date
                                result = tempDate.ToOADate + offset
                            End If
                        ElseIf baseDate.Day = candidate.Day And Month(baseDate) = Month(candidate) Then
                            tempDate = fromDate.Date
                            result = tempDate.ToOADate + offset
                        End If
                    Next
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Same search as FindMatchingDateFrom, with the window starting at midnight of today according
    ''' to Now.
    ''' </summary>
    Public Function FindMatchingDateFromNow(ByVal dateValue As Double, ByVal period As Integer) As Double
        Dim offset As Integer
        Dim candidate, baseDate, tempDate As Date
        Dim result As Double = 0
        Try
            baseDate = BuildDateTimeFromParts(dateValue, 0)
            ' An unparseable dateValue returns 0 before any scanning.
            If baseDate = Nothing Then
                Exit Function
            End If
            Select Case period
                Case 7
                    For offset = 0 To 6
                        ' Now.Date is read again at each pass, both for the candidate and for the
                        ' returned value.
                        tempDate = Now.Date
                        candidate = Date.FromOADate(tempDate.ToOADate + offset)
                        If baseDate.DayOfWeek = candidate.DayOfWeek Then
                            tempDate = Now.Date
                            result = tempDate.ToOADate + offset
                            Exit For
                        End If
                    Next
                Case 30
                    For offset = 0 To 6
                        tempDate = Now.Date
                        candidate = Date.FromOADate(tempDate.ToOADate + offset)
                        If baseDate.Day = 31 And (Month(candidate) = 4 Or Month(candidate) = 6 Or Month(candidate) = 9 Or Month(candidate) = 11) Then
                            ' For a base day of 31, the day before it, the 30th, is compared with
                            ' window days in 30-day months.
                            tempDate = DateAdd(DateInterval.Day, -1, baseDate)
                            If tempDate.Day = candidate.Day Then
                                tempDate = Now.Date
                                result = tempDate.ToOADate + offset
                            End If
                        ElseIf baseDate.Day = candidate.Day Then
                            tempDate = Now.Date
                            result = tempDate.ToOADate + offset
                        End If
                    Next
                Case 60
                    For offset = 0 To 6
                        tempDate = Now.Date
                        ' The candidate is today's date plus offset, and the month filter uses the
                        ' same multiple test as the other search routines.
                        candidate = Date.FromOADate(tempDate.ToOADate + offset)
                        Dim monthDiff As Integer = Month(baseDate) - Month(candidate)
                        If Month(baseDate) = Month(candidate) Or monthDiff / 2 = Int(monthDiff / 2) Then
                            If baseDate.Day = 31 And (Month(candidate) = 4 Or Month(candidate) = 6 Or Month(candidate) = 9 Or Month(candidate) = 11) Then
                                tempDate = DateAdd(DateInterval.Day, -1, baseDate)
                                If tempDate.Day = candidate.Day Then
                                    tempDate = Now.Date
                                    result = tempDate.ToOADate + offset
                                End If
                            ElseIf baseDate.Day = candidate.Day Then
                                tempDate = Now.Date
                                result = tempDate.ToOADate + offset
                            End If
                        End If
                    Next
                Case 90
                    For offset = 0 To 6
                        tempDate = Now.Date
                        candidate = Date.FromOADate(tempDate.ToOADate + offset)
                        Dim monthDiff As Integer = Month(baseDate) - Month(candidate)
                        If Month(baseDate) = Month(candidate) Or monthDiff / 3 = Int(monthDiff / 3) Then
                            If baseDate.Day = 31 And (Month(candidate) = 4 Or Month(candidate) = 6 Or Month(candidate) = 9 Or Month(candidate) = 11) Then
                                tempDate = DateAdd(DateInterval.Day, -1, baseDate)
                                If tempDate.Day = candidate.Day Then
                                    tempDate = Now.Date
                                    result = tempDate.ToOADate + offset
                                End If
                            ElseIf baseDate.Day = candidate.Day Then
                                tempDate = Now.Date
                                result = tempDate.ToOADate + offset
                            End If
                        End If
                    Next
                Case 180
                    For offset = 0 To 6
                        tempDate = Now.Date
                        candidate = Date.FromOADate(tempDate.ToOADate + offset)
                        Dim monthDiff As Integer = Month(baseDate) - Month(candidate)
                        If Month(baseDate) = Month(candidate) Or monthDiff / 6 = Int(monthDiff / 6) Then
                            If baseDate.Day = 31 And (Month(candidate) = 4 Or Month(candidate) = 6 Or Month(candidate) = 9 Or Month(candidate) = 11) Then
                                tempDate = DateAdd(DateInterval.Day, -1, baseDate)
                                If tempDate.Day = candidate.Day Then
                                    tempDate = Now.Date
                                    result = tempDate.ToOADate + offset
                                End If
                            ElseIf baseDate.Day = candidate.Day Then
                                tempDate = Now.Date
                                result = tempDate.ToOADate + offset
                            End If
                        End If
                    Next
                Case 360
                    For offset = 0 To 6
                        tempDate = Now.Date
                        candidate = Date.FromOADate(tempDate.ToOADate + offset)
                        If baseDate.Day = 31 And (Month(candidate) = 4 Or Month(candidate) = 6 Or Month(candidate) = 9 Or Month(candidate) = 11) Then
                            tempDate = DateAdd(DateInterval.Day, -1, baseDate)
                            If tempDate.Day = candidate.Day And Month(baseDate) = Month(candidate) Then
                                tempDate = Now.Date
                                result = tempDate.ToOADate + offset
                            End If
                        ElseIf baseDate.Day = candidate.Day And Month(baseDate) = Month(candidate) Then
                            tempDate = Now.Date
                            result = tempDate.ToOADate + offset
                        End If
                    Next
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Tests a single candidate rather than scanning a window. It returns candidateValue when that
    ''' day fits baseValue's schedule for the period, otherwise 0.
    ''' </summary>
    Public Function AdvanceToMatchingDate(ByVal baseValue As Double, ByVal candidateValue As Double, ByVal period As Integer) As Double
        Dim baseDate, candidate As Date
        Dim result As Double = 0
        Try
            baseDate = Date.FromOADate(baseValue)
            Select Case period
                Case 7
                    ' Weekly: the day difference must be a whole multiple of 7 and may be
                    ' negative. Example: base 100 and candidate 121 give 21 / 7 = 3, so 121 is
                    ' returned. A candidate of 120 returns 0. Differing fractional times break the
                    ' match.
                    If ((candidateValue - baseValue) / 7) = Int((candidateValue - baseValue) / 7) Then
                        result = candidateValue
                    End If
                Case 30
                    candidate = Date.FromOADate(candidateValue)
                    ' The first branch gives a base day of 31 the 30th in April, June, September
                    ' or November. A base day of 31 with a February candidate goes to the next
                    ' branch.
                    If baseDate.Day = 31 And (Month(candidate) = 4 Or Month(candidate) = 6 Or Month(candidate) = 9 Or Month(candidate) = 11) Then
                        Dim tempDate As Date = DateAdd(DateInterval.Day, -1, baseDate)
                        If tempDate.Day = candidate.Day Then
                            result = candidateValue
                        End If
                    ElseIf (baseDate.Day = 29 Or baseDate.Day = 30 Or baseDate.Day = 31) And Month(candidate) = 2 Then
                        Dim tempDate As Date = DateAdd(DateInterval.Day, -1, CDate(ResourceStrings.GetString(-2071488121) & Year(candidate) & String.Empty))
                        If tempDate.Day = candidate.Day Then
                            result = candidateValue
                        End If
                    ElseIf baseDate.Day = candidate.Day Then
                        result = candidateValue
                    End If
                Case 60
                    candidate = Date.FromOADate(candidateValue)
                    Dim monthDiff As Integer = Month(baseDate) - Month(candidate)
                    ' The multiple-of-2 month filter matches the one in FindMatchingDate. The day
                    ' checks below add the February rule.
                    If Month(baseDate) = Month(candidate) Or monthDiff / 2 = Int(monthDiff / 2) Then
                        If baseDate.Day = 31 And (Month(candidate) = 4 Or Month(candidate) = 6 Or Month(candidate) = 9 Or Month(candidate) = 11) Then
                            Dim tempDate As Date = DateAdd(DateInterval.Day, -1, baseDate)
                            If tempDate.Day = candidate.Day Then
                                result = candidateValue
                            End If
                        ElseIf (baseDate.Day = 29 Or baseDate.Day = 30 Or baseDate.Day = 31) And Month(candidate) = 2 Then
                            Dim tempDate As Date = DateAdd(DateInterval.Day, -1, CDate(ResourceStrings.GetString(-2071488121) & Year(candidate) & String.Empty))
                            If tempDate.Day = candidate.Day Then
                                result = candidateValue
                            End If
                        ElseIf baseDate.Day = candidate.Day Then
                            result = candidateValue
                        End If
                    End If
                Case 90
                    candidate = Date.FromOADate(candidateValue)
                    Dim monthDiff As Integer = Month(baseDate) - Month(candidate)
                    ' The month difference must be a multiple of 3 before the day checks,
                    ' including the February rule, apply.
                    If Month(baseDate) = Month(candidate) Or monthDiff / 3 = Int(monthDiff / 3) Then
                        If baseDate.Day = 31 And (Month(candidate) = 4 Or Month(candidate) = 6 Or Month(candidate) = 9 Or Month(candidate) = 11) Then
                            Dim tempDate As Date = DateAdd(DateInterval.Day, -1, baseDate)
                            If tempDate.Day = candidate.Day Then
                                result = candidateValue
                            End If
                        ElseIf (baseDate.Day = 29 Or baseDate.Day = 30 Or baseDate.Day = 31) And Month(candidate) = 2 Then
                            Dim tempDate As Date = DateAdd(DateInterval.Day, -1, CDate(ResourceStrings.GetString(-2071488121) & Year(candidate) & String.Empty))
                            If tempDate.Day = candidate.Day Then
                                result = candidateValue
                            End If
                        ElseIf baseDate.Day = candidate.Day Then
                            result = candidateValue
                        End If
                    End If
                Case 180
                    candidate = Date.FromOADate(candidateValue)
                    Dim monthDiff As Integer = Month(baseDate) - Month(candidate)
                    ' Only the same month or one six months away passes before the day checks.
                    If Month(baseDate) = Month(candidate) Or monthDiff / 6 = Int(monthDiff / 6) Then
                        If baseDate.Day = 31 And (Month(candidate) = 4 Or Month(candidate) = 6 Or Month(candidate) = 9 Or Month(candidate) = 11) Then
                            Dim tempDate As Date = DateAdd(DateInterval.Day, -1, baseDate)
                            If tempDate.Day = candidate.Day Then
                                result = candidateValue
                            End If
                        ElseIf (baseDate.Day = 29 Or baseDate.Day = 30 Or baseDate.Day = 31) And Month(candidate) = 2 Then
                            Dim tempDate As Date = DateAdd(DateInterval.Day, -1, CDate(ResourceStrings.GetString(-2071488121) & Year(candidate) & String.Empty))
                            If tempDate.Day = candidate.Day Then
                                result = candidateValue
                            End If
                        ElseIf baseDate.Day = candidate.Day Then
                            result = candidateValue
                        End If
                    End If
                Case 360
                    candidate = Date.FromOADate(candidateValue)
                    ' Yearly: every branch also requires the candidate's month to equal the base
                    ' month. Under the February rule only a February base therefore matches.
                    If baseDate.Day = 31 And (Month(candidate) = 4 Or Month(candidate) = 6 Or Month(candidate) = 9 Or Month(candidate) = 11) Then
                        Dim tempDate As Date = DateAdd(DateInterval.Day, -1, baseDate)
                        If tempDate.Day = candidate.Day And Month(baseDate) = Month(candidate) Then
                            result = candidateValue
                        End If
                    ElseIf (baseDate.Day = 29 Or baseDate.Day = 30 Or baseDate.Day = 31) And Month(candidate) = 2 Then
                        Dim tempDate As Date = DateAdd(DateInterval.Day, -1, CDate(ResourceStrings.GetString(-2071488121) & Year(candidate) & String.Empty))
                        If tempDate.Day = candidate.Day And Month(baseDate) = Month(candidate) Then
                            result = candidateValue
                        End If
                    ElseIf baseDate.Day = candidate.Day And Month(baseDate) = Month(candidate) Then
                        result = candidateValue
                    End If
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message, AppSettings.ErrorCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Returns how many week rows the month view needs for the month starting at monthStart. It
    ''' returns 5 unless CalendarForm's view starts weeks on Monday, in which case some months get 4
    ''' or 6.
    ''' </summary>
    Public Function GetDisplayWeekRows(ByVal monthStart As Date) As Integer
        Dim dayCount, dayOfWeekValue As Integer
        Dim rows As Integer = 5
        ' The number of days until the same date next month is the month's length when monthStart
        ' is the first day. The week arguments do not affect a day count.
        dayCount = DateDiff(DateInterval.Day, monthStart, DateAdd(DateInterval.Month, 1, monthStart), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
        ' DayOfWeek numbers run from 0 for Sunday to 6 for Saturday.
        dayOfWeekValue = monthStart.DayOfWeek
        ' Only a Monday-first view is adjusted. Any other first day keeps the default of 5 rows.
        If My.Forms.CalendarForm.CalendarView.FirstDayOfWeek = DayOfWeek.Monday Then
            Select Case dayCount
                Case 27
                    If dayOfWeekValue = 1 Or dayOfWeekValue = 2 Then
                        rows = 4
                    Else
                        rows = 5
                    End If
                Case 28
                    ' A 28-day month starting on Monday fills exactly 28 cells, so 4 rows suffice.
                    ' Any other start needs 5.
                    If dayOfWeekValue = 1 Then
                        rows = 4
                    Else
                        rows = 5
                    End If
                Case 29
                    rows = 5
                Case 30
                    ' A 30-day month starting on Sunday has 6 leading cells: 6 + 30 = 36 > 35, so
                    ' it needs 6 rows.
                    If dayOfWeekValue = 0 Then
                        rows = 6
                    Else
                        rows = 5
                    End If
                Case 31
                    ' A 31-day month starting on Saturday (5 + 31 = 36) or on Sunday (6 + 31 = 37)
                    ' needs 6 rows. Other starts fit in 5.
                    If dayOfWeekValue = 6 Or dayOfWeekValue = 0 Then
                        rows = 6
                    Else
                        rows = 5
                    End If
            End Select
        End If
        Return rows
    End Function
End Module
