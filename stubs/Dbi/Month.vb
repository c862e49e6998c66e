' Stand-in for the DBI controls library: Dbi.WinControl.Month (dbiMonth, a one-month planner page with
' formatted days, and its event arguments).
Namespace Dbi.WinControl.Month
    Public Enum enumTitleType
        TitleDayOfWeek
    End Enum

    Public Enum enumWeekNumberAlignment
        MiddleCenter
    End Enum

    Public Class DateEventArgs
        Inherits EventArgs
        Public ReadOnly Property [Date] As Date

        Friend Sub New(ByVal day As Date)
            Me.Date = day
        End Sub
    End Class

    Public Class PageChangeEventArgs
        Inherits EventArgs
        Public ReadOnly Property Month As Integer
        Public ReadOnly Property Year As Integer

        Friend Sub New(ByVal month As Integer, ByVal year As Integer)
            Me.Month = month
            Me.Year = year
        End Sub
    End Class

    ''' <summary>A colour, text and image given to the days from start to end.</summary>
    Public Class dbiDayFormat
        Friend ReadOnly Start As Date
        Friend ReadOnly [End] As Date

        Public Sub New(ByVal start As Date, ByVal [end] As Date)
            Me.Start = start.Date
            Me.End = [end].Date
        End Sub

        Public Property BackColor As Color
        Public Property Text As String
        Public Property Font As Font
        ''' <summary>Index into the month's ImageList; -1 draws none.</summary>
        Public Property Image As Integer = -1
    End Class

    ''' <summary>
    ''' Shows the month of ShowDate as a title with page buttons, a row of day names and six weeks of
    ''' days; each day shows the DayFormats that cover it. Clicking a day selects it (DateChange);
    ''' the buttons, or a click on a day of another month, turn the page (PageChange).
    ''' </summary>
    Public Class dbiMonth
        Inherits Control

        Public Event DateChange As EventHandler(Of DateEventArgs)
        Public Event PageChange As EventHandler(Of PageChangeEventArgs)

        Private ReadOnly _dayFormats As dbiCollection(Of dbiDayFormat)
        Private _date As Date = Date.Today
        Private _showDate As Date = New Date(Date.Today.Year, Date.Today.Month, 1)

        Public Sub New()
            _dayFormats = New dbiCollection(Of dbiDayFormat)(Me)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
            BackColor = SystemColors.Window
        End Sub

        Public ReadOnly Property DayFormats As dbiCollection(Of dbiDayFormat)
            Get
                Return _dayFormats
            End Get
        End Property

        ''' <summary>The selected day; setting it also shows its month.</summary>
        Public Property [Date] As Date
            Get
                Return _date
            End Get
            Set(ByVal value As Date)
                _date = value
                ShowDate = value
            End Set
        End Property

        ''' <summary>A day of the month shown.</summary>
        Public Property ShowDate As Date
            Get
                Return _showDate
            End Get
            Set(ByVal value As Date)
                _showDate = New Date(value.Year, value.Month, 1)
                Invalidate()
            End Set
        End Property

        Public Property FirstDayOfWeek As DayOfWeek = Globalization.CultureInfo.CurrentCulture.DateTimeFormat.FirstDayOfWeek
        Public Property ImageList As ImageList
        Public Property TrailingDates As Boolean = True
        Public Property TitleType As enumTitleType
        Public Property TitleHeight As Integer = 24
        Public Property TitleFont As Font
        Public Property TitleBackColor As Color = SystemColors.Control
        Public Property TitleBorder As enumBorderType
        Public Property HeaderHeight As Integer = 18
        Public Property HeaderBackColor As Color = SystemColors.Control
        Public Property HeaderBackColorTo As Color
        Public Property ButtonBackColor As Color = SystemColors.Control
        Public Property ButtonBackColorTo As Color
        Public Property ButtonBorderType As enumBorderType = enumBorderType.Single
        Public Property ButtonBorderDown As enumBorderType
        Public Property DateFont As Font
        Public Property DateAlign As ContentAlignment = ContentAlignment.TopRight
        Public Property TextAlign As ContentAlignment = ContentAlignment.MiddleLeft
        Public Property ImageAlign As ContentAlignment = ContentAlignment.TopLeft
        ''' <summary>Room kept free around a day's text and image.</summary>
        Public Property AppointmentMargin As Padding = New Padding(2, 16, 2, 1)
        Public Property AppointmentBorderColor As Color = SystemColors.ControlDark
        Public Property AppointmentFillType As enumFillType
        Public Property MonthEvenColor As Color = SystemColors.Window
        Public Property MonthOddColor As Color = SystemColors.Window
        Public Property SelectedBackColor As Color = SystemColors.Highlight
        Public Property SelectedBackColorTo As Color
        Public Property SelectedFillType As enumFillType
        Public Property SelectedForeColor As Color = SystemColors.HighlightText
        Public Property SelectedBorder As enumBorderType
        Public Property TodayBackColor As Color = Color.PeachPuff
        Public Property TodayBackColorTo As Color
        Public Property TodayFillType As enumFillType
        Public Property TodayForeColor As Color = SystemColors.ControlText
        Public Property BorderType As enumBorderType
        ' Kept as set; the plain drawing here shows no week numbers.
        Public Property WeekNumbersAlign As enumWeekNumberAlignment
        Public Property WeekNumbersBackColor As Color
        Public Property WeekNumbersBackColorTo As Color
        Public Property WeekNumbersFont As Font

        Private Function PrevButton() As Rectangle
            Return New Rectangle(0, 0, TitleHeight, TitleHeight)
        End Function

        Private Function NextButton() As Rectangle
            Return New Rectangle(ClientSize.Width - TitleHeight, 0, TitleHeight, TitleHeight)
        End Function

        Private Function GridArea() As Rectangle
            Return Rectangle.FromLTRB(0, TitleHeight + HeaderHeight, ClientSize.Width - 1, ClientSize.Height - 1)
        End Function

        Private Function DayAt(ByVal p As Point) As Date
            Dim i As Integer = GridCellAt(GridArea(), 7, 6, p)
            If i < 0 Then Return Nothing
            Dim day As Date = GridStart(_showDate, FirstDayOfWeek).AddDays(i)
            If day.Month <> _showDate.Month AndAlso Not TrailingDates Then Return Nothing
            Return day
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            g.Clear(BackColor)
            ' The title with the page buttons.
            Dim title As New Rectangle(0, 0, ClientSize.Width, TitleHeight)
            FillBox(g, title, TitleBackColor, Color.Empty, enumFillType.Solid)
            DrawBorder(g, title, AppointmentBorderColor, TitleBorder)
            g.DrawString(_showDate.ToString("MMMM yyyy"), If(TitleFont, Font), Brushes.Black, title, AlignFormat(ContentAlignment.MiddleCenter))
            For Each button As Rectangle In New Rectangle() {PrevButton(), NextButton()}
                Dim r As Rectangle = Rectangle.Inflate(button, -3, -3)
                FillBox(g, r, ButtonBackColor, ButtonBackColorTo, enumFillType.GradientVertical)
                DrawBorder(g, r, AppointmentBorderColor, ButtonBorderType)
                Dim mid As Integer = r.Top + r.Height \ 2
                If button.Left = 0 Then
                    g.FillPolygon(Brushes.Black, New Point() {New Point(r.Left + 4, mid), New Point(r.Right - 4, r.Top + 4), New Point(r.Right - 4, r.Bottom - 4)})
                Else
                    g.FillPolygon(Brushes.Black, New Point() {New Point(r.Right - 4, mid), New Point(r.Left + 4, r.Top + 4), New Point(r.Left + 4, r.Bottom - 4)})
                End If
            Next
            ' The day names.
            Dim names As New Rectangle(0, TitleHeight, ClientSize.Width, HeaderHeight)
            FillBox(g, names, HeaderBackColor, HeaderBackColorTo, enumFillType.GradientVertical)
            Dim first As Date = GridStart(_showDate, FirstDayOfWeek)
            For c As Integer = 0 To 6
                g.DrawString(DayName(first.AddDays(c).DayOfWeek, 20), Font, Brushes.Black, GridCell(names, 7, 1, c), AlignFormat(ContentAlignment.MiddleCenter))
            Next
            ' The days.
            Dim grid As Rectangle = GridArea()
            If grid.Width <= 0 OrElse grid.Height <= 0 Then Return
            For i As Integer = 0 To 41
                Dim day As Date = first.AddDays(i)
                Dim cell As Rectangle = GridCell(grid, 7, 6, i)
                Dim inMonth As Boolean = day.Month = _showDate.Month
                If Not inMonth AndAlso Not TrailingDates Then Continue For
                FillBox(g, cell, If(day.Month Mod 2 = 0, MonthEvenColor, MonthOddColor), Color.Empty, enumFillType.Solid)
                Dim fore As Color = If(inMonth, ForeColor, SystemColors.GrayText)
                For Each f As dbiDayFormat In _dayFormats
                    If f.Start <= day AndAlso f.End >= day Then FillBox(g, cell, f.BackColor, Color.Empty, AppointmentFillType)
                Next
                If day = Date.Today Then
                    FillBox(g, cell, TodayBackColor, TodayBackColorTo, TodayFillType)
                    fore = TodayForeColor
                End If
                If day = _date.Date Then
                    FillBox(g, cell, SelectedBackColor, SelectedBackColorTo, SelectedFillType)
                    DrawBorder(g, cell, AppointmentBorderColor, SelectedBorder)
                    fore = SelectedForeColor
                End If
                Using p As New Pen(AppointmentBorderColor)
                    g.DrawRectangle(p, cell)
                End Using
                Using b As New SolidBrush(fore)
                    g.DrawString(day.Day.ToString(), If(DateFont, Font), b, cell, AlignFormat(DateAlign))
                    Dim inner As Rectangle = Rectangle.FromLTRB(cell.Left + AppointmentMargin.Left, cell.Top + AppointmentMargin.Top, cell.Right - AppointmentMargin.Right, cell.Bottom - AppointmentMargin.Bottom)
                    For Each f As dbiDayFormat In _dayFormats
                        If f.Start > day OrElse f.End < day Then Continue For
                        If ImageList IsNot Nothing AndAlso f.Image >= 0 AndAlso f.Image < ImageList.Images.Count Then
                            Dim img As Image = ImageList.Images(f.Image)
                            Dim x As Integer = If(ImageAlign = ContentAlignment.TopLeft OrElse ImageAlign = ContentAlignment.MiddleLeft OrElse ImageAlign = ContentAlignment.BottomLeft, cell.Left + 2, cell.Right - img.Width - 2)
                            g.DrawImage(img, x, cell.Top + 2)
                        End If
                        If inner.Width > 0 AndAlso inner.Height > 0 AndAlso Not String.IsNullOrEmpty(f.Text) Then
                            g.DrawString(f.Text.Trim(), If(f.Font, Font), b, inner, AlignFormat(TextAlign))
                        End If
                    Next
                End Using
            Next
            DrawBorder(g, ClientRectangle, AppointmentBorderColor, BorderType)
            MyBase.OnPaint(e)
        End Sub

        Private Sub TurnPage(ByVal months As Integer)
            ShowDate = _showDate.AddMonths(months)
            RaiseEvent PageChange(Me, New PageChangeEventArgs(_showDate.Month, _showDate.Year))
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            If e.Button = MouseButtons.Left Then
                If PrevButton().Contains(e.Location) Then
                    TurnPage(-1)
                ElseIf NextButton().Contains(e.Location) Then
                    TurnPage(1)
                Else
                    Dim day As Date = DayAt(e.Location)
                    If day <> Nothing Then
                        _date = day
                        If day.Month <> _showDate.Month OrElse day.Year <> _showDate.Year Then
                            TurnPage((day.Year - _showDate.Year) * 12 + day.Month - _showDate.Month)
                        End If
                        Invalidate()
                        RaiseEvent DateChange(Me, New DateEventArgs(day))
                    End If
                End If
            End If
            MyBase.OnMouseDown(e)
        End Sub
    End Class
End Namespace
