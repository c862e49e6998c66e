' Part of the stand-in for System.Data.OleDb (Access/Jet SQL on SQLite): the few pieces of Access SQL that the
' program's own plain statements use and SQLite lacks, and the value types Access gives back.
'  - DELETE * FROM            -> DELETE FROM
'  - #date# / #number#        -> 'yyyy-MM-dd HH:mm:ss' / the number
'  - LIKE '*text*'            -> LIKE '%text%'
'  - SELECT @@IDENTITY        -> SELECT last_insert_rowid() AS [@@IDENTITY]
'  - Val(), Format(), Date(), Now(), InStr()  -> SQLite functions doing what the Access ones do
Imports System.Globalization
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Friend Module AccessSql

        Private _registered As Boolean

        Friend Sub RegisterFunctions()
            If _registered Then Return
            SqliteFunction.RegisterFunction(GetType(AccessVal))
            SqliteFunction.RegisterFunction(GetType(AccessFormat))
            SqliteFunction.RegisterFunction(GetType(AccessDate))
            SqliteFunction.RegisterFunction(GetType(AccessNow))
            SqliteFunction.RegisterFunction(GetType(AccessInStr))
            _registered = True
        End Sub

        Friend Function Translate(ByVal sql As String) As String
            sql = Regex.Replace(sql, "\bDELETE\s+\*\s+FROM\b", "DELETE FROM", RegexOptions.IgnoreCase)
            sql = Regex.Replace(sql, "\bSELECT\s+@@IDENTITY\b", "SELECT last_insert_rowid() AS [@@IDENTITY]", RegexOptions.IgnoreCase)
            sql = Regex.Replace(sql, "\bLIKE\s+'[^']*'", Function(m) m.Value.Replace("*"c, "%"c), RegexOptions.IgnoreCase)
            ' #...# outside quoted strings and [names] is a date (or a date serial) literal.
            Dim result As New StringBuilder()
            Dim i As Integer = 0
            While i < sql.Length
                Dim ch As Char = sql(i)
                Dim closing As Integer = -1
                If ch = "'"c Then
                    closing = sql.IndexOf("'"c, i + 1)
                ElseIf ch = "["c Then
                    closing = sql.IndexOf("]"c, i + 1)
                ElseIf ch = "#"c Then
                    closing = sql.IndexOf("#"c, i + 1)
                    If closing > 0 Then
                        result.Append(DateLiteral(sql.Substring(i + 1, closing - i - 1)))
                        i = closing + 1
                        Continue While
                    End If
                End If
                If closing < 0 Then closing = i
                result.Append(sql, i, closing - i + 1)
                i = closing + 1
            End While
            Return result.ToString()
        End Function

        Private ReadOnly DateFormats As String() = {"M/d/yyyy", "M/d/yyyy H:mm", "M/d/yyyy H:mm:ss", "M/d/yy", "yyyy-M-d", "yyyy-M-d H:mm:ss", "yyyy/M/d"}

        Private Function DateLiteral(ByVal text As String) As String
            Dim number As Double
            If Double.TryParse(text.Trim(), NumberStyles.Float, CultureInfo.InvariantCulture, number) Then
                Return number.ToString(CultureInfo.InvariantCulture)
            End If
            Dim value As Date
            If Date.TryParseExact(text.Trim(), DateFormats, CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces, value) OrElse Date.TryParse(text, value) Then
                Return "'" & DateText(value) & "'"
            End If
            Return "#" & text & "#"
        End Function

        ' Dates are kept as this text, which Mono.Data.Sqlite reads back as a Date from a DATETIME column.
        Private Function DateText(ByVal value As Date) As String
            Return value.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
        End Function

        Friend Function ToSqliteValue(ByVal value As Object) As Object
            If TypeOf value Is Date Then Return DateText(CDate(value))
            Return value
        End Function

        ' Access gives a Long Integer as Integer.
        Friend Function FromSqliteValue(ByVal value As Object) As Object
            If TypeOf value Is Long AndAlso CLng(value) >= Integer.MinValue AndAlso CLng(value) <= Integer.MaxValue Then
                Return CInt(value)
            End If
            Return value
        End Function

    End Module

    <SqliteFunction(Name:="Val", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend NotInheritable Class AccessVal
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If IsDBNull(args(0)) Then Return DBNull.Value
            Return Conversion.Val(CStr(args(0)))
        End Function
    End Class

    <SqliteFunction(Name:="Format", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend NotInheritable Class AccessFormat
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If IsDBNull(args(0)) Then Return DBNull.Value
            Return Strings.Format(args(0), CStr(args(1)))
        End Function
    End Class

    ' Access's InStr compares text without regard to case.
    <SqliteFunction(Name:="InStr", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend NotInheritable Class AccessInStr
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If IsDBNull(args(0)) OrElse IsDBNull(args(1)) Then Return DBNull.Value
            Return Strings.InStr(CStr(args(0)), CStr(args(1)), CompareMethod.Text)
        End Function
    End Class

    ' Date() and Now() give date serials, as Access stores dates.
    <SqliteFunction(Name:="Date", Arguments:=0, FuncType:=FunctionType.Scalar)>
    Friend NotInheritable Class AccessDate
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Return DateTime.Today.ToOADate()
        End Function
    End Class

    <SqliteFunction(Name:="Now", Arguments:=0, FuncType:=FunctionType.Scalar)>
    Friend NotInheritable Class AccessNow
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Return DateTime.Now.ToOADate()
        End Function
    End Class

End Namespace
