' Stand-in for the DBI controls library: Dbi.WinControl.Date (dbiDate, a small month calendar).
Namespace Dbi.WinControl.Date
    Public Enum enumWeekNumbersPosition
        Inside
    End Enum

    ''' <summary>
    ''' Shows CalendarDimension months from ShowDate (columns x rows), each with a title, day names
    ''' and its days. Pressing a day makes it the Date (DateChanged, then DateClick); dragging over
    ''' days extends the range that DateSelected reports when the button is let go. The arrows in the
    ''' titles turn the months.
    ''' </summary>
    Public Class dbiDate
        Inherits Control

        Public Event DateChanged As DateRangeEventHandler
        Public Event DateClick As DateRangeEventHandler
        Public Event DateSelected As DateRangeEventHandler

        Private ReadOnly _button As New dbiButton()
        Private _date As Date = Date.Today
        Private _showDate As Date = New Date(Date.Today.Year, Date.Today.Month, 1)
        Private _calendarDimension As New Size(1, 1)
        Private _anchor, _selStart, _selEnd As Date
        Private _selecting As Boolean

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
            BackColor = SystemColors.Window
            _selStart = _date.Date
            _selEnd = _date.Date
        End Sub

        ''' <summary>The chosen day; setting it shows its month when that is not on view.</summary>
        Public Property [Date] As Date
            Get
                Return _date
            End Get
            Set(ByVal value As Date)
                _date = value
                _selStart = value.Date
                _selEnd = value.Date
                Dim months As Integer = (value.Year - _showDate.Year) * 12 + value.Month - _showDate.Month
                If months < 0 OrElse months >= MonthCount() Then _showDate = New Date(value.Year, value.Month, 1)
                Invalidate()
            End Set
        End Property

        ''' <summary>A day of the first month shown.</summary>
        Public Property ShowDate As Date
            Get
                Return _showDate
            End Get
            Set(ByVal value As Date)
                _showDate = New Date(value.Year, value.Month, 1)
                Invalidate()
            End Set
        End Property

        ''' <summary>Months across and down.</summary>
        Public Property CalendarDimension As Size
            Get
                Return _calendarDimension
            End Get
            Set(ByVal value As Size)
                _calendarDimension = New Size(Math.Max(1, value.Width), Math.Max(1, value.Height))
                Invalidate()
            End Set
        End Property

        ''' <summary>The today button's look.</summary>
        Public ReadOnly Property Button As dbiButton
            Get
                Return _button
            End Get
        End Property

        Public Property FirstDayOfWeek As DayOfWeek = Globalization.CultureInfo.CurrentCulture.DateTimeFormat.FirstDayOfWeek
        Public Property TitleBackColor As Color = SystemColors.ActiveCaption
        Public Property TitleForeColor As Color = SystemColors.ActiveCaptionText
        Public Property TitleFont As Font
        Public Property HeaderBackColor As Color
        Public Property HeaderBackColorTo As Color
        Public Property WeekForeColor As Color = SystemColors.ControlText
        Public Property WeekLineColor As Color = SystemColors.ControlDark
        Public Property SelectedBackColorTo As Color = SystemColors.Highlight
        Public Property SelectedBorderColor As Color
        Public Property SelectedBorderType As enumBorderType
        Public Property TodayFont As Font
        Public Property TodayCircle As Boolean = True
        Public Property DateBorder As enumBorderType
        ' Kept as set; the plain drawing here does not use them.
        Public Property DateMargin As Size
        Public Property DateOffset As Size
        Public Property ExtendedView As Boolean
        Public Property TodayFormat As enumTodayFormat
        Public Property WeekNumbers As enumWeekNumbersPosition

        Private Function MonthCount() As Integer
            Return _calendarDimension.Width * _calendarDimension.Height
        End Function

        Private Function TitleHeight() As Integer
            Return If(TitleFont, Font).Height + 6
        End Function

        Private Function Block(ByVal k As Integer) As Rectangle
            Return GridCell(ClientRectangle, _calendarDimension.Width, _calendarDimension.Height, k)
        End Function

        Private Function DaysArea(ByVal k As Integer) As Rectangle
            Dim b As Rectangle = Block(k)
            Return Rectangle.FromLTRB(b.Left + 2, b.Top + TitleHeight() + Font.Height + 4, b.Right - 2, b.Bottom - 2)
        End Function

        ''' <summary>The day of a shown month under the point, or Nothing.</summary>
        Private Function DayAt(ByVal p As Point) As Date
            For k As Integer = 0 To MonthCount() - 1
                Dim i As Integer = GridCellAt(DaysArea(k), 7, 6, p)
                If i >= 0 Then
                    Dim month As Date = _showDate.AddMonths(k)
                    Dim day As Date = GridStart(month, FirstDayOfWeek).AddDays(i)
                    If day.Month = month.Month Then Return day
                End If
            Next
            Return Nothing
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            g.Clear(BackColor)
            Dim center As StringFormat = AlignFormat(ContentAlignment.MiddleCenter)
            For k As Integer = 0 To MonthCount() - 1
                Dim month As Date = _showDate.AddMonths(k)
                Dim b As Rectangle = Block(k)
                ' The title, with the arrows on the outer months of the top row.
                Dim title As New Rectangle(b.Left, b.Top, b.Width, TitleHeight())
                FillBox(g, title, TitleBackColor, Color.Empty, enumFillType.Solid)
                Using fore As New SolidBrush(TitleForeColor)
                    g.DrawString(month.ToString("MMMM yyyy"), If(TitleFont, Font), fore, title, center)
                    Dim mid As Integer = title.Top + title.Height \ 2
                    If k = 0 Then g.FillPolygon(fore, New Point() {New Point(title.Left + 4, mid), New Point(title.Left + 10, mid - 5), New Point(title.Left + 10, mid + 5)})
                    If k = _calendarDimension.Width - 1 Then g.FillPolygon(fore, New Point() {New Point(title.Right - 4, mid), New Point(title.Right - 10, mid - 5), New Point(title.Right - 10, mid + 5)})
                End Using
                ' The day names.
                Dim names As New Rectangle(b.Left + 2, title.Bottom, b.Width - 4, Font.Height + 4)
                FillBox(g, names, HeaderBackColor, HeaderBackColorTo, enumFillType.GradientVertical)
                Dim first As Date = GridStart(month, FirstDayOfWeek)
                Using fore As New SolidBrush(WeekForeColor), line As New Pen(WeekLineColor)
                    For c As Integer = 0 To 6
                        g.DrawString(DayName(first.AddDays(c).DayOfWeek, 2), Font, fore, GridCell(names, 7, 1, c), center)
                    Next
                    g.DrawLine(line, names.Left, names.Bottom - 1, names.Right, names.Bottom - 1)
                End Using
                ' The days of the month.
                Dim area As Rectangle = DaysArea(k)
                If area.Width <= 0 OrElse area.Height <= 0 Then Continue For
                For i As Integer = 0 To 41
                    Dim day As Date = first.AddDays(i)
                    If day.Month <> month.Month Then Continue For
                    Dim cell As Rectangle = GridCell(area, 7, 6, i)
                    If day >= _selStart AndAlso day <= _selEnd Then
                        FillBox(g, cell, SelectedBackColorTo, Color.Empty, enumFillType.Solid)
                        DrawBorder(g, cell, SelectedBorderColor, SelectedBorderType)
                    Else
                        DrawBorder(g, cell, WeekLineColor, DateBorder)
                    End If
                    Dim isToday As Boolean = day = Date.Today
                    Using fore As New SolidBrush(ForeColor)
                        g.DrawString(day.Day.ToString(), If(isToday AndAlso TodayFont IsNot Nothing, TodayFont, Font), fore, cell, center)
                    End Using
                    If isToday AndAlso TodayCircle Then g.DrawEllipse(Pens.Red, Rectangle.Inflate(cell, -1, -1))
                Next
            Next
            MyBase.OnPaint(e)
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            If e.Button = MouseButtons.Left Then
                Dim day As Date = DayAt(e.Location)
                If Block(0).Contains(e.Location) AndAlso e.Y < TitleHeight() AndAlso e.X < Block(0).Left + 14 Then
                    ShowDate = _showDate.AddMonths(-1)
                ElseIf Block(_calendarDimension.Width - 1).Contains(e.Location) AndAlso e.Y < TitleHeight() AndAlso e.X > Block(_calendarDimension.Width - 1).Right - 14 Then
                    ShowDate = _showDate.AddMonths(1)
                ElseIf day <> Nothing Then
                    _anchor = day
                    _selStart = day
                    _selEnd = day
                    _selecting = True
                    Invalidate()
                    If day <> _date.Date Then
                        _date = day
                        RaiseEvent DateChanged(Me, New DateRangeEventArgs(day, day))
                    End If
                    RaiseEvent DateClick(Me, New DateRangeEventArgs(day, day))
                End If
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            If _selecting AndAlso e.Button = MouseButtons.Left Then
                Dim day As Date = DayAt(e.Location)
                If day <> Nothing Then
                    _selStart = If(day < _anchor, day, _anchor)
                    _selEnd = If(day > _anchor, day, _anchor)
                    Invalidate()
                End If
            End If
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            If _selecting Then
                _selecting = False
                RaiseEvent DateSelected(Me, New DateRangeEventArgs(_selStart, _selEnd))
            End If
            MyBase.OnMouseUp(e)
        End Sub
    End Class
End Namespace
