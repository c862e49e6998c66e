' Stand-in for the DBI controls library: Dbi.WinControl.Calendar (dbiCalendar, a grid of the days from
' DateStart to DateEnd with their appointments, and its event arguments).
Namespace Dbi.WinControl.Calendar
    Public Enum enumViewType
        View_Month
        View_Days
        Month
        Week
    End Enum

    Public Enum enumArrowIndicator
        Arrow
    End Enum

    Public Enum enumSelectedType
        Fill
    End Enum

    Public Class AppointmentItemEventArgs
        Inherits EventArgs
        Public ReadOnly Property AppointmentItem As dbiAppointmentItem

        Friend Sub New(ByVal item As dbiAppointmentItem)
            AppointmentItem = item
        End Sub
    End Class

    ''' <summary>The day whose "more appointments" arrow was clicked.</summary>
    Public Class ArrowIndicatorClickEventArgs
        Inherits EventArgs
        Public ReadOnly Property [Date] As Date

        Friend Sub New(ByVal day As Date)
            Me.Date = day
        End Sub
    End Class

    ''' <summary>
    ''' Shows the days from DateStart to DateEnd seven to a row, each with its date and one line per
    ''' appointment (with the start time in the View_Days and Week views). A day with more
    ''' appointments than fit gets an arrow that raises ArrowIndicatorClick. Pointing at an
    ''' appointment raises AppointmentItemMouseEnter, double-clicking it AppointmentItemDoubleClick;
    ''' clicking a day makes it the selected Date.
    ''' </summary>
    Public Class dbiCalendar
        Inherits Control

        Public Event AppointmentItemMouseEnter As EventHandler(Of AppointmentItemEventArgs)
        Public Event AppointmentItemDoubleClick As EventHandler(Of AppointmentItemEventArgs)
        Public Event ArrowIndicatorClick As EventHandler(Of ArrowIndicatorClickEventArgs)

        Private Const ArrowSize As Integer = 10
        Private ReadOnly _appointments As dbiAppointmentCollection
        Private _dateStart As Date = Date.Today
        Private _dateEnd As Date = Date.Today.AddDays(34)
        Private _date As Date = Date.Today
        Private _hover As Integer = -1

        Public Sub New()
            _appointments = New dbiAppointmentCollection(Me)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
            BackColor = SystemColors.Window
        End Sub

#Region "Contents"
        Public ReadOnly Property Appointments As dbiAppointmentCollection
            Get
                Return _appointments
            End Get
        End Property

        Public Property DateStart As Date
            Get
                Return _dateStart
            End Get
            Set(ByVal value As Date)
                _dateStart = value
                Invalidate()
            End Set
        End Property

        Public Property DateEnd As Date
            Get
                Return _dateEnd
            End Get
            Set(ByVal value As Date)
                _dateEnd = value
                Invalidate()
            End Set
        End Property

        ''' <summary>The selected day.</summary>
        Public Property [Date] As Date
            Get
                Return _date
            End Get
            Set(ByVal value As Date)
                _date = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Weeks the caller plans to show; the grid itself takes its rows from DateStart to DateEnd.</summary>
        Public Property DateRows As Integer = 5
        Public Property ViewType As enumViewType
        Public Property FirstDayOfWeek As DayOfWeek = Globalization.CultureInfo.CurrentCulture.DateTimeFormat.FirstDayOfWeek
        Public Property DateFormat As String
#End Region

#Region "Look"
        Public Property HeaderBackColor As Color = SystemColors.Control
        Public Property HeaderBackColorTo As Color
        Public Property HeaderFillType As enumFillType
        Public Property HeaderBorder As enumBorderType = enumBorderType.Single
        Public Property HeaderFont As Font
        Public Property HeaderForeColor As Color = SystemColors.ControlText
        Public Property HeaderVertLineColor As Color = SystemColors.ControlDark
        Public Property DateHeader As Boolean = True
        Public Property DateHeaderAlign As ContentAlignment = ContentAlignment.MiddleLeft
        Public Property DateHeaderBackColor As Color = SystemColors.ControlLight
        Public Property DateHeaderBackColorTo As Color
        Public Property DateHeaderBorder As enumBorderType
        Public Property DateHeaderBorderColor As Color
        Public Property DateHeaderFillType As enumFillType
        Public Property DateHeaderFont As Font
        Public Property DateHeaderHeight As Integer = 18
        Public Property DateBottomLine As Boolean = True
        Public Property DateBottomLineColor As Color = SystemColors.ControlDark
        Public Property DateBottomLineWidth As Integer = 1
        Public Property AppointmentBackColor As Color = Color.White
        Public Property AppointmentBackColorTo As Color
        Public Property AppointmentBorderColor As Color = SystemColors.ControlDark
        Public Property AppointmentBorderType As enumBorderType = enumBorderType.Single
        Public Property AppointmentForeColor As Color = SystemColors.ControlText
        Public Property MonthEvenColor As Color = SystemColors.Window
        Public Property MonthOddColor As Color = SystemColors.Window
        Public Property WeekendColor As Color
        Public Property SelectedBackColor As Color = Color.LemonChiffon
        Public Property SelectedBackColorTo As Color
        Public Property SelectedBorder As enumBorderType = enumBorderType.Single
        Public Property SelectedForeColor As Color
        Public Property SelectedType As enumSelectedType
        Public Property TodayBackColor As Color = Color.Orange
        Public Property TodayBackColorTo As Color
        Public Property TodayFillType As enumFillType
        Public Property TodayBorderColor As Color
        Public Property TodayHeaderBorder As enumBorderType
        Public Property TodayHeaderBorderColor As Color
        Public Property BorderColor As Color
        Public Property BackColorTo As Color
        Public Property FillType As enumFillType
        ' Kept as set; the plain drawing here does not use them.
        Public Property AppointmentDialog As Boolean
        Public Property ArrowIndicatorStyle As enumArrowIndicator
        Public Property GroupWeekends As Boolean
        Public Property TitleBackColor As Color
        Public Property TitleBackColorTo As Color
        Public Property TitleBorder As enumBorderType
        Public Property TitleFillType As enumFillType
        Public Property WeekSummary As Boolean
        Public Property WeekSummaryBackColor As Color
        Public Property WeekSummaryBackColorTo As Color
        Public Property WeekSummaryBorderColor As Color
        Public Property WeekSummaryFillType As enumFillType
        Public Property WeekSummaryFont As Font
#End Region

#Region "Printing"
        ''' <summary>The days Print prints; when not set, DateStart and DateEnd.</summary>
        Public Property PrintDateStart As Date
        Public Property PrintDateEnd As Date
        Public Property PrintPageTitleText As String
        Public Property PrintPageSubTitleText As String
        Public Property PrintPageTitleFont As Font
        Public Property PrintEvenColor As Color = Color.White
        Public Property PrintOddColor As Color = Color.White
        Public Property PrintWeekendColor As Color

        Public Sub Print()
            Using doc As PrintDocument = CreatePrintDocument()
                doc.Print()
            End Using
        End Sub

        Public Sub PrintPreview()
            Using doc As PrintDocument = CreatePrintDocument()
                DbiDraw.Preview(doc)
            End Using
        End Sub

        Private Function CreatePrintDocument() As PrintDocument
            Dim doc As New PrintDocument()
            doc.DocumentName = If(PrintPageTitleText, Name)
            AddHandler doc.PrintPage, AddressOf PrintPage
            Return doc
        End Function

        Private Sub PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
            Dim g As Graphics = e.Graphics
            Dim area As Rectangle = e.MarginBounds
            Dim titleFont As Font = If(PrintPageTitleFont, Font)
            Dim top As Integer = area.Top
            For Each line As String In New String() {PrintPageTitleText, PrintPageSubTitleText}
                If Not String.IsNullOrEmpty(line) Then
                    Dim h As Integer = CInt(Math.Ceiling(g.MeasureString(line, titleFont, area.Width).Height))
                    g.DrawString(line, titleFont, Brushes.Black, New RectangleF(area.Left, top, area.Width, h), AlignFormat(ContentAlignment.MiddleCenter))
                    top += h
                End If
            Next
            Dim first As Date = If(PrintDateStart = Nothing, _dateStart, PrintDateStart)
            Dim last As Date = If(PrintDateEnd = Nothing, _dateEnd, PrintDateEnd)
            Draw(g, Rectangle.FromLTRB(area.Left, top + 4, area.Right, area.Bottom), first, last, False)
            e.HasMorePages = False
        End Sub
#End Region

#Region "Layout and hit testing"
        Private Function DayCount(ByVal first As Date, ByVal last As Date) As Integer
            Return Math.Max(1, (last.Date - first.Date).Days + 1)
        End Function

        Private Function DayNamesHeight() As Integer
            Return If(HeaderFont, Font).Height + 6
        End Function

        ''' <summary>The area of the day cells under the row of day names.</summary>
        Private Function GridArea(ByVal bounds As Rectangle) As Rectangle
            Return Rectangle.FromLTRB(bounds.Left, bounds.Top + DayNamesHeight(), bounds.Right - 1, bounds.Bottom - 1)
        End Function

        Private Function LineHeight() As Integer
            Return Font.Height + 2
        End Function

        ''' <summary>The appointments of one day, in order of start.</summary>
        Private Function DayItems(ByVal day As Date) As List(Of Integer)
            Dim items As New List(Of Integer)
            For i As Integer = 0 To _appointments.Count - 1
                If _appointments(i).Start.Date <= day AndAlso (_appointments(i).End.Date >= day OrElse _appointments(i).Start.Date = day) Then items.Add(i)
            Next
            items.Sort(Function(x, y) _appointments(x).Start.CompareTo(_appointments(y).Start))
            Return items
        End Function

        ''' <summary>Lays the days over the bounds: for each day its cell, the appointment lines that
        ''' fit (index, rectangle), and the arrow when some do not fit.</summary>
        Private Sub PlaceDays(ByVal bounds As Rectangle, ByVal first As Date, ByVal last As Date,
                           ByVal cells As List(Of Rectangle), ByVal lines As List(Of KeyValuePair(Of Integer, Rectangle)),
                           ByVal arrows As List(Of KeyValuePair(Of Date, Rectangle)))
            Dim days As Integer = DayCount(first, last)
            Dim rows As Integer = (days + 6) \ 7
            Dim grid As Rectangle = GridArea(bounds)
            If grid.Width <= 0 OrElse grid.Height <= 0 Then Return
            For d As Integer = 0 To days - 1
                Dim day As Date = first.Date.AddDays(d)
                Dim cell As Rectangle = GridCell(grid, 7, rows, d)
                cells.Add(cell)
                Dim y As Integer = cell.Top + If(DateHeader, DateHeaderHeight, 0) + 1
                Dim items As List(Of Integer) = DayItems(day)
                For k As Integer = 0 To items.Count - 1
                    If y + LineHeight() > cell.Bottom Then
                        arrows.Add(New KeyValuePair(Of Date, Rectangle)(day, New Rectangle(cell.Right - ArrowSize - 2, cell.Bottom - ArrowSize - 2, ArrowSize, ArrowSize)))
                        Exit For
                    End If
                    lines.Add(New KeyValuePair(Of Integer, Rectangle)(items(k), New Rectangle(cell.Left + 2, y, cell.Width - 4, LineHeight() - 1)))
                    y += LineHeight()
                Next
            Next
        End Sub

        ''' <summary>Index in Appointments of the appointment line at the point, or -1.</summary>
        Public Function AppointmentAt(ByVal x As Integer, ByVal y As Integer) As Integer
            Dim cells As New List(Of Rectangle), lines As New List(Of KeyValuePair(Of Integer, Rectangle)), arrows As New List(Of KeyValuePair(Of Date, Rectangle))
            PlaceDays(ClientRectangle, _dateStart, _dateEnd, cells, lines, arrows)
            For Each kv As KeyValuePair(Of Integer, Rectangle) In lines
                If kv.Value.Contains(x, y) Then Return kv.Key
            Next
            Return -1
        End Function

        ''' <summary>The day under the point, or Nothing outside the days.</summary>
        Public Function DateAt(ByVal x As Integer, ByVal y As Integer) As Date
            Dim cells As New List(Of Rectangle), lines As New List(Of KeyValuePair(Of Integer, Rectangle)), arrows As New List(Of KeyValuePair(Of Date, Rectangle))
            PlaceDays(ClientRectangle, _dateStart, _dateEnd, cells, lines, arrows)
            For d As Integer = 0 To cells.Count - 1
                If cells(d).Contains(x, y) Then Return _dateStart.Date.AddDays(d)
            Next
            Return Nothing
        End Function
#End Region

#Region "Drawing"
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Draw(e.Graphics, ClientRectangle, _dateStart, _dateEnd, True)
            MyBase.OnPaint(e)
        End Sub

        Private Sub Draw(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal first As Date, ByVal last As Date, ByVal onScreen As Boolean)
            If onScreen Then FillBox(g, bounds, BackColor, BackColorTo, FillType)
            ' The row of day names.
            Dim names As New Rectangle(bounds.Left, bounds.Top, bounds.Width - 1, DayNamesHeight())
            FillBox(g, names, HeaderBackColor, HeaderBackColorTo, HeaderFillType)
            DrawBorder(g, names, HeaderVertLineColor, HeaderBorder)
            Using fore As New SolidBrush(HeaderForeColor), sep As New Pen(HeaderVertLineColor)
                For c As Integer = 0 To 6
                    Dim r As Rectangle = GridCell(names, 7, 1, c)
                    g.DrawString(DayName(first.AddDays(c).DayOfWeek, 20), If(HeaderFont, Font), fore, r, AlignFormat(ContentAlignment.MiddleCenter))
                    If c > 0 Then g.DrawLine(sep, r.Left, r.Top, r.Left, r.Bottom)
                Next
            End Using
            Dim cells As New List(Of Rectangle), lines As New List(Of KeyValuePair(Of Integer, Rectangle)), arrows As New List(Of KeyValuePair(Of Date, Rectangle))
            PlaceDays(bounds, first, last, cells, lines, arrows)
            ' The day cells with their date headers.
            For d As Integer = 0 To cells.Count - 1
                Dim day As Date = first.Date.AddDays(d)
                Dim cell As Rectangle = cells(d)
                Dim back As Color = If(day.Month Mod 2 = 0, If(onScreen, MonthEvenColor, PrintEvenColor), If(onScreen, MonthOddColor, PrintOddColor))
                Dim weekend As Color = If(onScreen, WeekendColor, PrintWeekendColor)
                If (day.DayOfWeek = DayOfWeek.Saturday OrElse day.DayOfWeek = DayOfWeek.Sunday) AndAlso Not weekend.IsEmpty Then back = weekend
                FillBox(g, cell, back, Color.Empty, enumFillType.Solid)
                If onScreen AndAlso day = _date.Date Then FillBox(g, cell, SelectedBackColor, SelectedBackColorTo, enumFillType.GradientVertical)
                If DateHeader Then
                    Dim header As New Rectangle(cell.Left, cell.Top, cell.Width, DateHeaderHeight)
                    If day = Date.Today Then
                        FillBox(g, header, TodayBackColor, TodayBackColorTo, TodayFillType)
                        DrawBorder(g, header, TodayHeaderBorderColor, TodayHeaderBorder)
                    Else
                        FillBox(g, header, DateHeaderBackColor, DateHeaderBackColorTo, DateHeaderFillType)
                        DrawBorder(g, header, DateHeaderBorderColor, DateHeaderBorder)
                    End If
                    Using fore As New SolidBrush(ForeColor)
                        g.DrawString(day.ToString(If(String.IsNullOrEmpty(DateFormat), "d MMM", DateFormat)), If(DateHeaderFont, Font), fore, header, AlignFormat(DateHeaderAlign))
                    End Using
                    If DateBottomLine Then
                        Using p As New Pen(DateBottomLineColor, Math.Max(1, DateBottomLineWidth))
                            g.DrawLine(p, header.Left, header.Bottom, header.Right, header.Bottom)
                        End Using
                    End If
                End If
                Using p As New Pen(If(day = Date.Today AndAlso Not TodayBorderColor.IsEmpty, TodayBorderColor, HeaderVertLineColor))
                    g.DrawRectangle(p, cell)
                End Using
            Next
            ' The appointment lines.
            Dim showTimes As Boolean = ViewType = enumViewType.View_Days OrElse ViewType = enumViewType.Week
            For Each kv As KeyValuePair(Of Integer, Rectangle) In lines
                Dim a As dbiAppointmentItem = _appointments(kv.Key)
                Dim r As Rectangle = kv.Value
                Dim c1 As Color = If(a.BackColor.IsEmpty, AppointmentBackColor, a.BackColor)
                Dim c2 As Color = If(a.BackColorTo.IsEmpty, AppointmentBackColorTo, a.BackColorTo)
                FillBox(g, r, c1, c2, enumFillType.GradientVertical)
                DrawBorder(g, r, AppointmentBorderColor, AppointmentBorderType)
                Dim text As String = a.Text
                If showTimes AndAlso Not a.AllDayEvent Then text = a.Start.ToString("HH:mm") & " " & text
                Using fore As New SolidBrush(AppointmentForeColor)
                    g.DrawString(text, If(a.Font, Font), fore, New RectangleF(r.Left + 1, r.Top, r.Width - 1, r.Height), New StringFormat(StringFormatFlags.NoWrap))
                End Using
            Next
            ' The arrows of the days with more appointments than fit.
            For Each kv As KeyValuePair(Of Date, Rectangle) In arrows
                Dim r As Rectangle = kv.Value
                g.FillPolygon(Brushes.DimGray, New Point() {New Point(r.Left, r.Top + 2), New Point(r.Right, r.Top + 2), New Point(r.Left + r.Width \ 2, r.Bottom)})
            Next
            If Not BorderColor.IsEmpty Then DrawBorder(g, bounds, BorderColor, enumBorderType.Single)
        End Sub
#End Region

#Region "Mouse"
        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            If e.Button = MouseButtons.Left Then
                Dim cells As New List(Of Rectangle), lines As New List(Of KeyValuePair(Of Integer, Rectangle)), arrows As New List(Of KeyValuePair(Of Date, Rectangle))
                PlaceDays(ClientRectangle, _dateStart, _dateEnd, cells, lines, arrows)
                For Each kv As KeyValuePair(Of Date, Rectangle) In arrows
                    If kv.Value.Contains(e.Location) Then RaiseEvent ArrowIndicatorClick(Me, New ArrowIndicatorClickEventArgs(kv.Key))
                Next
                Dim day As Date = DateAt(e.X, e.Y)
                If day <> Nothing Then [Date] = day
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            Dim index As Integer = AppointmentAt(e.X, e.Y)
            If index <> _hover Then
                _hover = index
                If index >= 0 Then RaiseEvent AppointmentItemMouseEnter(Me, New AppointmentItemEventArgs(_appointments(index)))
            End If
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            _hover = -1
            MyBase.OnMouseLeave(e)
        End Sub

        Protected Overrides Sub OnMouseDoubleClick(ByVal e As MouseEventArgs)
            Dim index As Integer = AppointmentAt(e.X, e.Y)
            If index >= 0 Then RaiseEvent AppointmentItemDoubleClick(Me, New AppointmentItemEventArgs(_appointments(index)))
            MyBase.OnMouseDoubleClick(e)
        End Sub
#End Region
    End Class
End Namespace
