' Stand-in for the DBI controls library: Dbi.WinControl.DayView (dbiDayView, a day planner with one
' column per day and one row per time slot, and its event arguments).
Namespace Dbi.WinControl.DayView
    Public Enum enumAmPmPosition
        AfterHour
    End Enum

    Public Enum enumArrowPosition
        Right
    End Enum

    Public Enum enumEnterKey
        NewLine
    End Enum

    Public Enum enumMinuteFormat
        Line
    End Enum

    ''' <summary>What Print prints: the whole day, or only PrintTimeStart to PrintTimeEnd. The program
    ''' uses both pairs of names for the same two choices.</summary>
    Public Enum enumPrintReportType
        enuTP_Daily = 0
        enuTP_Partial = 1
        Completo = 0
        Parte = 1
    End Enum

    Public Enum enumTodayDisplayStyle
        ColorOnHead
    End Enum

    ''' <summary>A time range picked with the mouse: minutes from midnight and the day column.</summary>
    Public Class AfterTimeSelectEventArgs
        Inherits EventArgs
        Public ReadOnly Property Start As Integer
        Public ReadOnly Property [End] As Integer
        Public ReadOnly Property Column As Integer

        Friend Sub New(ByVal start As Integer, ByVal [end] As Integer, ByVal column As Integer)
            Me.Start = start
            Me.End = [end]
            Me.Column = column
        End Sub
    End Class

    Public Class AppointmentLeftClickEventArgs
        Inherits EventArgs
        Public ReadOnly Property Index As Integer

        Friend Sub New(ByVal index As Integer)
            Me.Index = index
        End Sub
    End Class

    Public Class AppointmentTextChangeEventArgs
        Inherits EventArgs
        Public ReadOnly Property Appointment As dbiAppointmentItem
        Public ReadOnly Property Index As Integer

        Friend Sub New(ByVal appointment As dbiAppointmentItem, ByVal index As Integer)
            Me.Appointment = appointment
            Me.Index = index
        End Sub
    End Class

    Public Class BeforeAppointmentAddEventArgs
        Inherits EventArgs
        Public Property AllowAdd As Boolean = True
    End Class

    ''' <summary>Raised when a drag ends; the appointment already holds its new times, and
    ''' AllowChange = False puts the old ones back.</summary>
    Public Class BeforeAppointmentChangeEventArgs
        Inherits EventArgs
        Public ReadOnly Property Appointment As dbiAppointmentItem
        Public ReadOnly Property Index As Integer
        Public Property AllowChange As Boolean = True

        Friend Sub New(ByVal appointment As dbiAppointmentItem, ByVal index As Integer)
            Me.Appointment = appointment
            Me.Index = index
        End Sub
    End Class

    Public Class AppointmentDoubleClickEventArgs
        Inherits EventArgs
    End Class

    Public Class AfterAppointmentSelectEventArgs
        Inherits EventArgs
    End Class

    Public Class AfterAppointmentUnSelectEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>Raised at each step of a drag that moves or stretches an appointment.</summary>
    Public Class AfterAppointmentChangeEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>
    ''' Shows Days days from Date, DisplayColumns of them at a time, as columns of TimeIncrement-minute
    ''' slots with the appointments drawn as boxes. Click selects, drag moves (or stretches from the
    ''' bottom edge), a drag over empty slots selects a time range, double-click or typing on a
    ''' selected range adds an appointment, typing on a selected appointment edits its text.
    ''' </summary>
    Public Class dbiDayView
        Inherits Control

        Public Event AfterTimeSelect As EventHandler(Of AfterTimeSelectEventArgs)
        Public Event AppointmentLeftClick As EventHandler(Of AppointmentLeftClickEventArgs)
        Public Event AppointmentTextChange As EventHandler(Of AppointmentTextChangeEventArgs)
        Public Event BeforeAppointmentAdd As EventHandler(Of BeforeAppointmentAddEventArgs)
        Public Event BeforeAppointmentChange As EventHandler(Of BeforeAppointmentChangeEventArgs)
        Public Event AppointmentDoubleClick As EventHandler(Of AppointmentDoubleClickEventArgs)
        Public Event AfterAppointmentSelect As EventHandler(Of AfterAppointmentSelectEventArgs)
        Public Event AfterAppointmentUnSelect As EventHandler(Of AfterAppointmentUnSelectEventArgs)
        Public Event AfterAppointmentChange As EventHandler(Of AfterAppointmentChangeEventArgs)

        Private ReadOnly _appointments As dbiAppointmentCollection
        Private ReadOnly _customAreas As dbiCollection(Of dbiCustomArea)
        Private ReadOnly _vScroll As New VScrollBar()
        Private ReadOnly _hScroll As New HScrollBar()
        Private _date As Date = Today
        Private _days As Integer = 1
        Private _displayColumns As Integer
        Private _timeIncrement As Integer = 30
        Private _selected As Integer = -1
        ' The time range picked with the mouse: day index from Date and minutes from midnight.
        Private _selDay As Integer = -1
        Private _selAnchor, _selStart, _selEnd As Integer
        Private _selecting As Boolean
        ' The appointment being dragged and its times before the drag.
        Private _drag As dbiAppointmentItem
        Private _dragIndex, _dragDay, _dragMinute As Integer
        Private _dragResize, _dragMoved As Boolean
        Private _dragStart, _dragEnd As Date
        ' The text box over an appointment whose text is being typed.
        Private _editor As TextBox
        Private _editItem As dbiAppointmentItem
        Private _editNew As Boolean
        Private _printPage As Integer

        Public Sub New()
            _appointments = New dbiAppointmentCollection(Me)
            _customAreas = New dbiCollection(Of dbiCustomArea)(Me)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
            BackColor = SystemColors.Window
            _vScroll.Dock = DockStyle.Right
            _hScroll.Dock = DockStyle.Bottom
            AddHandler _vScroll.ValueChanged, AddressOf OnScrolled
            AddHandler _hScroll.ValueChanged, AddressOf OnScrolled
            Controls.Add(_vScroll)
            Controls.Add(_hScroll)
            UpdateScrollBars()
        End Sub

#Region "Contents"
        Public ReadOnly Property Appointments As dbiAppointmentCollection
            Get
                Return _appointments
            End Get
        End Property

        Public ReadOnly Property CustomAreas As dbiCollection(Of dbiCustomArea)
            Get
                Return _customAreas
            End Get
        End Property

        ''' <summary>The first day shown.</summary>
        Public Property [Date] As Date
            Get
                Return _date
            End Get
            Set(ByVal value As Date)
                _date = value
                UpdateScrollBars()
            End Set
        End Property

        ''' <summary>The last day shown; setting it sets Days.</summary>
        Public Property DateEnd As Date
            Get
                Return _date.Date.AddDays(_days - 1)
            End Get
            Set(ByVal value As Date)
                If value.Date >= _date.Date Then Days = (value.Date - _date.Date).Days + 1
            End Set
        End Property

        Public Property Days As Integer
            Get
                Return _days
            End Get
            Set(ByVal value As Integer)
                _days = Math.Max(1, value)
                UpdateScrollBars()
            End Set
        End Property

        ''' <summary>How many of the days are on screen at once; 0 shows them all.</summary>
        Public Property DisplayColumns As Integer
            Get
                Return _displayColumns
            End Get
            Set(ByVal value As Integer)
                _displayColumns = value
                UpdateScrollBars()
            End Set
        End Property

        ''' <summary>Minutes per slot.</summary>
        Public Property TimeIncrement As Integer
            Get
                Return _timeIncrement
            End Get
            Set(ByVal value As Integer)
                _timeIncrement = value
                UpdateScrollBars()
            End Set
        End Property

        ''' <summary>Index of the selected appointment, -1 for none.</summary>
        Public Property SelectedAppointment As Integer
            Get
                Return _selected
            End Get
            Set(ByVal value As Integer)
                _selected = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Working hours, in minutes from midnight.</summary>
        Public Property PrimeTimeStart As Integer = 480
        Public Property PrimeTimeEnd As Integer = 1080
        Public Property MaxAllDayApps As Integer = 3
        Public Property DisplayCurrentTime As Boolean
        Public Property ImageList As ImageList
        Public Property DateFormat As String
        Public Property MilitaryTime As Boolean
        Public Property EnterKey As enumEnterKey
#End Region

#Region "Look"
        Public Property HeaderHeight As Integer = 20
        Public Property HeaderFont As Font
        Public Property HeaderBackColor As Color = SystemColors.Control
        Public Property HeaderBackColorTo As Color
        Public Property HeaderFillType As enumFillType
        Public Property HeaderBorderColor As Color
        Public Property HeaderBorderType As enumBorderType = enumBorderType.Single
        Public Property TodayBackColor As Color = Color.LightSteelBlue
        Public Property TodayBackColorTo As Color
        Public Property TodayFillType As enumFillType
        Public Property TodayDisplayStyle As enumTodayDisplayStyle
        Public Property AllDayHeight As Integer = 20
        Public Property AllDayBackColor As Color = SystemColors.ControlLight
        Public Property TimeWidth As Integer = 50
        Public Property TimeFont As Font
        Public Property HourFont As Font
        Public Property TimeBackColor As Color = SystemColors.Control
        Public Property TimeForeColor As Color = SystemColors.ControlText
        Public Property HourLineColor As Color = SystemColors.ControlDark
        Public Property MinuteLineColor As Color = SystemColors.ControlLight
        Public Property PrimeTimeColor As Color = SystemColors.Window
        Public Property NonPrimeColor As Color = Color.WhiteSmoke
        Public Property SelectedTimeColor As Color = SystemColors.Highlight
        Public Property SelectedBackColor As Color = SystemColors.Highlight
        Public Property SelectedForeColor As Color
        Public Property AppointmentBackColorTo As Color
        Public Property AppointmentBorderColor As Color = SystemColors.ControlDarkDark
        Public Property AppointmentFillType As enumFillType
        Public Property ColumnSepColor As Color = SystemColors.ControlDark
        Public Property ColumnSepColorTo As Color
        Public Property ColumnSepWidth As Integer = 1
        Public Property CurrentShadowColor As Color = Color.Red
        Public Property BorderColor As Color
        ' Kept as set; the plain drawing here does not use them.
        Public Property AmPmPosition As enumAmPmPosition
        Public Property AppointmentDialog As Boolean
        Public Property AppointmentShadow As Boolean
        Public Property ArrowBackColor As Color
        Public Property ArrowForeColor As Color
        Public Property ArrowPosition As enumArrowPosition
        Public Property BarBottomColor As Color
        Public Property BarTopColor As Color
        Public Property ColumnBuffer As Integer
        Public Property ColumnLineWide As Boolean
        Public Property HotTrack As Boolean
        Public Property InfoLinePriority As Boolean
        Public Property MergeInfoLine As Boolean
        Public Property MinuteFormat As enumMinuteFormat
        Public Property SelectLineInTime As Boolean
        Public Property TaskBarBorder As Boolean
        Public Property TaskBarColor As Color
        Public Property TimeBorder As enumBorderType
        Public Property TimeBreakLine As Boolean
        Public Property TitleBackColor As Color
        Public Property TitleBorder As enumBorderType
        Public Property TitleFont As Font
        Public Property ViewBackColor As Color
        Public Property ZoneOffset As Integer
#End Region

#Region "Printing"
        Public Property PrintReportType As enumPrintReportType
        ''' <summary>Days per printed page; 0 prints as many as are on screen.</summary>
        Public Property PrintDisplayColumns As Integer
        ''' <summary>The hours printed when PrintReportType is Parte, in minutes from midnight.</summary>
        Public Property PrintTimeStart As Integer
        Public Property PrintTimeEnd As Integer = 1440
        Public Property PrintTitle As String
        Public Property PrintSubTitle As String
        Public Property PrintTitleAlign As ContentAlignment = ContentAlignment.MiddleCenter
        Public Property PrintFont As Font
        ''' <summary>Written before the page number at the foot of each page.</summary>
        Public Property PrintPageText As String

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
            doc.DocumentName = If(PrintTitle, Name)
            AddHandler doc.BeginPrint, Sub(s, e) _printPage = 0
            AddHandler doc.PrintPage, AddressOf PrintPage
            Return doc
        End Function

        ''' <summary>One page: the titles, then PrintDisplayColumns days drawn as on screen, scaled to
        ''' the page, then the page text and number.</summary>
        Private Sub PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
            Dim g As Graphics = e.Graphics
            Dim area As Rectangle = e.MarginBounds
            Dim titleFont As Font = If(PrintFont, Font)
            Dim top As Integer = area.Top
            For Each line As String In New String() {PrintTitle, PrintSubTitle}
                If Not String.IsNullOrEmpty(line) Then
                    Dim h As Integer = CInt(Math.Ceiling(g.MeasureString(line, titleFont, area.Width).Height))
                    g.DrawString(line, titleFont, Brushes.Black, New RectangleF(area.Left, top, area.Width, h), AlignFormat(PrintTitleAlign))
                    top += h
                End If
            Next
            Dim footer As String = (PrintPageText & " " & (_printPage + 1)).Trim()
            Dim footerHeight As Integer = titleFont.Height + 4
            g.DrawString(footer, titleFont, Brushes.Black, New RectangleF(area.Left, area.Bottom - footerHeight, area.Width, footerHeight), AlignFormat(ContentAlignment.MiddleRight))

            Dim perPage As Integer = If(PrintDisplayColumns > 0, PrintDisplayColumns, ColumnCount())
            Dim first As Integer = _printPage * perPage
            Dim L As New DayLayout()
            L.Bounds = Rectangle.FromLTRB(area.Left, top + 4, area.Right, area.Bottom - footerHeight)
            L.FirstColumn = first
            L.FirstDay = _date.Date.AddDays(first)
            L.Columns = Math.Max(1, Math.Min(perPage, _days - first))
            L.Increment = Increment()
            L.FirstMinute = 0
            L.LastMinute = 1440
            If PrintReportType = enumPrintReportType.Parte Then
                L.FirstMinute = Math.Max(0, Math.Min(PrintTimeStart, 1440 - L.Increment))
                L.LastMinute = Math.Min(1440, Math.Max(PrintTimeEnd, L.FirstMinute + L.Increment))
            End If
            L.HeaderHeight = HeaderHeight
            L.AllDayHeight = AllDayHeight
            L.TimeWidth = TimeWidth
            L.RowHeight = Math.Max(1, (L.Bounds.Height - HeaderHeight - AllDayHeight) * L.Increment \ (L.LastMinute - L.FirstMinute))
            Draw(g, L, False)
            _printPage += 1
            e.HasMorePages = first + perPage < _days
        End Sub
#End Region

#Region "Layout and hit testing"
        ''' <summary>Where things go: the columns, the slot rows and the header bands.</summary>
        Private Class DayLayout
            Public Bounds As Rectangle
            Public FirstDay As Date
            Public FirstColumn As Integer
            Public Columns As Integer
            Public FirstMinute As Integer
            Public LastMinute As Integer
            Public Increment As Integer
            Public RowHeight As Integer
            Public HeaderHeight As Integer
            Public AllDayHeight As Integer
            Public TimeWidth As Integer

            Public Function ColumnRect(ByVal col As Integer) As Rectangle
                Dim w As Integer = Math.Max(1, Bounds.Width - TimeWidth)
                Dim x0 As Integer = Bounds.Left + TimeWidth + w * col \ Columns
                Dim x1 As Integer = Bounds.Left + TimeWidth + w * (col + 1) \ Columns
                Return New Rectangle(x0, Bounds.Top, x1 - x0, Bounds.Height)
            End Function

            Public ReadOnly Property SlotsTop As Integer
                Get
                    Return Bounds.Top + HeaderHeight + AllDayHeight
                End Get
            End Property

            Public Function MinuteY(ByVal minute As Integer) As Integer
                Return SlotsTop + (minute - FirstMinute) * RowHeight \ Increment
            End Function

            ''' <summary>Screen column under x, or -1.</summary>
            Public Function ColumnAt(ByVal x As Integer) As Integer
                For c As Integer = 0 To Columns - 1
                    Dim r As Rectangle = ColumnRect(c)
                    If x >= r.Left AndAlso x < r.Right Then Return c
                Next
                Return -1
            End Function

            ''' <summary>Start minute of the slot under y, or -1 above the slots.</summary>
            Public Function MinuteAt(ByVal y As Integer) As Integer
                If y < SlotsTop Then Return -1
                Return Math.Max(FirstMinute, Math.Min(FirstMinute + ((y - SlotsTop) \ RowHeight) * Increment, LastMinute - Increment))
            End Function
        End Class

        Private Function Increment() As Integer
            Return Math.Max(1, Math.Min(_timeIncrement, 720))
        End Function

        Private Function RowHeight() As Integer
            Return Font.Height + 6
        End Function

        Private Function ColumnCount() As Integer
            If _displayColumns > 0 AndAlso _displayColumns < _days Then Return _displayColumns
            Return _days
        End Function

        Private Function ScreenLayout() As DayLayout
            Dim L As New DayLayout()
            L.Bounds = New Rectangle(0, 0, ClientSize.Width - _vScroll.Width, ClientSize.Height - If(_days > ColumnCount(), _hScroll.Height, 0))
            L.FirstColumn = _hScroll.Value
            L.FirstDay = _date.Date.AddDays(_hScroll.Value)
            L.Columns = Math.Max(1, Math.Min(ColumnCount(), _days - _hScroll.Value))
            L.Increment = Increment()
            L.RowHeight = RowHeight()
            L.FirstMinute = _vScroll.Value * L.Increment
            L.LastMinute = 1440
            L.HeaderHeight = HeaderHeight
            L.AllDayHeight = AllDayHeight
            L.TimeWidth = TimeWidth
            Return L
        End Function

        Private Shared Function MinuteOfDay(ByVal t As Date, ByVal day As Date) As Integer
            If t < day Then Return 0
            If t >= day.AddDays(1) Then Return 1440
            Return CInt(t.TimeOfDay.TotalMinutes)
        End Function

        ''' <summary>The box of every appointment the layout shows: all-day ones in the band under the
        ''' header, timed ones side by side where they overlap.</summary>
        Private Function Boxes(ByVal L As DayLayout) As List(Of KeyValuePair(Of Integer, Rectangle))
            Dim result As New List(Of KeyValuePair(Of Integer, Rectangle))
            Dim lineHeight As Integer = Font.Height + 2
            For col As Integer = 0 To L.Columns - 1
                Dim day As Date = L.FirstDay.AddDays(col)
                Dim cr As Rectangle = L.ColumnRect(col)
                Dim allDay As Integer = 0
                Dim timed As New List(Of Integer)
                For i As Integer = 0 To _appointments.Count - 1
                    Dim a As dbiAppointmentItem = _appointments(i)
                    If a.AllDayEvent Then
                        If a.Start.Date <= day AndAlso a.End.Date >= day AndAlso allDay < Math.Max(1, MaxAllDayApps) AndAlso (allDay + 1) * lineHeight <= L.AllDayHeight Then
                            result.Add(New KeyValuePair(Of Integer, Rectangle)(i, New Rectangle(cr.Left + 2, L.Bounds.Top + L.HeaderHeight + allDay * lineHeight + 1, cr.Width - 4, lineHeight - 2)))
                            allDay += 1
                        End If
                    ElseIf a.Start < day.AddDays(1) AndAlso (a.End > day OrElse a.Start.Date = day) Then
                        timed.Add(i)
                    End If
                Next
                timed.Sort(Function(x, y) _appointments(x).Start.CompareTo(_appointments(y).Start))
                Dim laneEnds As New List(Of Date)
                Dim lanes(timed.Count - 1) As Integer
                For k As Integer = 0 To timed.Count - 1
                    Dim a As dbiAppointmentItem = _appointments(timed(k))
                    Dim st As Date = a.Start
                    Dim en As Date = If(a.End > st.AddMinutes(L.Increment), a.End, st.AddMinutes(L.Increment))
                    Dim lane As Integer = laneEnds.FindIndex(Function(t) t <= st)
                    If lane < 0 Then
                        lane = laneEnds.Count
                        laneEnds.Add(en)
                    Else
                        laneEnds(lane) = en
                    End If
                    lanes(k) = lane
                Next
                Dim width As Integer = (cr.Width - 6) \ Math.Max(1, laneEnds.Count)
                For k As Integer = 0 To timed.Count - 1
                    Dim a As dbiAppointmentItem = _appointments(timed(k))
                    Dim startMinute As Integer = MinuteOfDay(a.Start, day)
                    Dim endMinute As Integer = Math.Max(MinuteOfDay(a.End, day), startMinute + L.Increment)
                    If endMinute <= L.FirstMinute OrElse startMinute >= L.LastMinute Then Continue For
                    Dim y0 As Integer = L.MinuteY(Math.Max(startMinute, L.FirstMinute))
                    Dim y1 As Integer = L.MinuteY(Math.Min(endMinute, L.LastMinute))
                    result.Add(New KeyValuePair(Of Integer, Rectangle)(timed(k), New Rectangle(cr.Left + 2 + lanes(k) * width, y0 + 1, width - 1, Math.Max(2, y1 - y0 - 1))))
                Next
            Next
            Return result
        End Function

        ''' <summary>Index of the appointment whose box holds the point, or -1; box is set to it.</summary>
        Private Function HitBox(ByVal p As Point, ByRef box As Rectangle) As Integer
            Dim found As List(Of KeyValuePair(Of Integer, Rectangle)) = Boxes(ScreenLayout())
            For k As Integer = found.Count - 1 To 0 Step -1
                If found(k).Value.Contains(p) Then
                    box = found(k).Value
                    Return found(k).Key
                End If
            Next
            Return -1
        End Function

        ''' <summary>Index in Appointments of the appointment at the point, or -1.</summary>
        Public Function AppointmentAt(ByVal x As Integer, ByVal y As Integer) As Integer
            Return HitBox(New Point(x, y), Nothing)
        End Function

        ''' <summary>Day column (counted from Date) at the point, or -1.</summary>
        Public Function ColumnAt(ByVal x As Integer, ByVal y As Integer) As Integer
            Dim L As DayLayout = ScreenLayout()
            Dim c As Integer = L.ColumnAt(x)
            If c < 0 OrElse y < L.Bounds.Top OrElse y >= L.Bounds.Bottom Then Return -1
            Return L.FirstColumn + c
        End Function

        ''' <summary>Day and slot time at the point (the day alone above the slots); Nothing outside the days.</summary>
        Public Function DateTimeAt(ByVal x As Integer, ByVal y As Integer) As Date
            Dim L As DayLayout = ScreenLayout()
            Dim c As Integer = L.ColumnAt(x)
            If c < 0 OrElse y < L.Bounds.Top OrElse y >= L.Bounds.Bottom Then Return Nothing
            Dim m As Integer = L.MinuteAt(y)
            Return L.FirstDay.AddDays(c).AddMinutes(Math.Max(0, m))
        End Function

        ''' <summary>Scrolls so that the current time, and today if shown, are in view.</summary>
        Public Sub ShowCurrentTime()
            Dim rows As Integer = _vScroll.LargeChange
            Dim target As Integer = CInt(Now.TimeOfDay.TotalMinutes) \ Increment() - rows \ 2
            _vScroll.Value = Math.Max(0, Math.Min(target, _vScroll.Maximum - rows + 1))
            Dim today As Integer = (Date.Today - _date.Date).Days
            If today >= 0 AndAlso today < _days AndAlso (today < _hScroll.Value OrElse today >= _hScroll.Value + ColumnCount()) Then
                _hScroll.Value = Math.Min(today, Math.Max(0, _days - ColumnCount()))
            End If
        End Sub

        Private Sub UpdateScrollBars()
            Dim rows As Integer = 1440 \ Increment()
            Dim visibleRows As Integer = Math.Max(1, (ClientSize.Height - _hScroll.Height - HeaderHeight - AllDayHeight) \ RowHeight())
            _vScroll.Minimum = 0
            _vScroll.Maximum = Math.Max(0, rows - 1)
            _vScroll.LargeChange = Math.Min(visibleRows, rows)
            _vScroll.Value = Math.Min(_vScroll.Value, Math.Max(0, rows - visibleRows))
            Dim cols As Integer = ColumnCount()
            _hScroll.Visible = _days > cols
            _hScroll.Minimum = 0
            _hScroll.Maximum = Math.Max(0, _days - 1)
            _hScroll.LargeChange = Math.Max(1, cols)
            _hScroll.Value = Math.Min(_hScroll.Value, Math.Max(0, _days - cols))
            Invalidate()
        End Sub

        Private Sub OnScrolled(ByVal sender As Object, ByVal e As EventArgs)
            EndEdit(True)
            Invalidate()
        End Sub

        Protected Overrides Sub OnSizeChanged(ByVal e As EventArgs)
            MyBase.OnSizeChanged(e)
            UpdateScrollBars()
        End Sub

        Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
            MyBase.OnFontChanged(e)
            UpdateScrollBars()
        End Sub
#End Region

#Region "Drawing"
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Draw(e.Graphics, ScreenLayout(), True)
            MyBase.OnPaint(e)
        End Sub

        Private Sub Draw(ByVal g As Graphics, ByVal L As DayLayout, ByVal onScreen As Boolean)
            Dim textFormat As StringFormat = AlignFormat(ContentAlignment.MiddleCenter)
            Dim b As Rectangle = L.Bounds
            FillBox(g, New Rectangle(b.Left, b.Top, L.TimeWidth, b.Height), TimeBackColor, Color.Empty, enumFillType.Solid)
            For col As Integer = 0 To L.Columns - 1
                Dim day As Date = L.FirstDay.AddDays(col)
                Dim cr As Rectangle = L.ColumnRect(col)
                ' The slots: working and other hours, the picked range, and the lines between them.
                Dim m As Integer = L.FirstMinute
                While m < L.LastMinute AndAlso L.MinuteY(m) < b.Bottom
                    Dim y As Integer = L.MinuteY(m)
                    Dim slot As New Rectangle(cr.Left, y, cr.Width, L.MinuteY(m + L.Increment) - y)
                    Dim c As Color = If(m >= PrimeTimeStart AndAlso m < PrimeTimeEnd, PrimeTimeColor, NonPrimeColor)
                    If onScreen AndAlso _selDay = L.FirstColumn + col AndAlso m >= _selStart AndAlso m < _selEnd Then c = SelectedTimeColor
                    FillBox(g, slot, c, Color.Empty, enumFillType.Solid)
                    Using p As New Pen(If(m Mod 60 = 0, HourLineColor, MinuteLineColor))
                        g.DrawLine(p, cr.Left, y, cr.Right, y)
                    End Using
                    m += L.Increment
                End While
                For Each area As dbiCustomArea In _customAreas
                    Dim s As Integer = Math.Max(MinuteOfDay(area.Start, day), L.FirstMinute)
                    Dim en As Integer = Math.Min(MinuteOfDay(area.End, day), L.LastMinute)
                    If en > s Then FillBox(g, New Rectangle(cr.Left, L.MinuteY(s), cr.Width, L.MinuteY(en) - L.MinuteY(s)), area.BackColor, Color.Empty, area.FillType)
                Next
                ' The day header and the all-day band.
                Dim header As New Rectangle(cr.Left, b.Top, cr.Width, L.HeaderHeight)
                If day = Date.Today Then
                    FillBox(g, header, TodayBackColor, TodayBackColorTo, TodayFillType)
                Else
                    FillBox(g, header, HeaderBackColor, HeaderBackColorTo, HeaderFillType)
                End If
                DrawBorder(g, header, HeaderBorderColor, HeaderBorderType)
                Dim caption As String = day.ToString(If(String.IsNullOrEmpty(DateFormat), "dddd d", DateFormat))
                Using fore As New SolidBrush(ForeColor)
                    g.DrawString(caption, If(HeaderFont, Font), fore, header, textFormat)
                End Using
                FillBox(g, New Rectangle(cr.Left, header.Bottom, cr.Width, L.AllDayHeight), AllDayBackColor, Color.Empty, enumFillType.Solid)
                Using p As New Pen(ColumnSepColor, Math.Max(1, ColumnSepWidth))
                    g.DrawLine(p, cr.Left, b.Top, cr.Left, b.Bottom)
                End Using
            Next
            ' The hours down the time column.
            Using fore As New SolidBrush(TimeForeColor), p As New Pen(HourLineColor)
                For hour As Integer = (L.FirstMinute + 59) \ 60 To (L.LastMinute - 1) \ 60
                    Dim y As Integer = L.MinuteY(hour * 60)
                    If y >= b.Bottom Then Exit For
                    g.DrawLine(p, b.Left, y, b.Left + L.TimeWidth, y)
                    g.DrawString(Date.Today.AddHours(hour).ToString(If(MilitaryTime, "HH:mm", "h tt")), If(HourFont, If(TimeFont, Font)), fore, b.Left + 2, y + 1)
                Next
            End Using
            ' The appointments.
            For Each kv As KeyValuePair(Of Integer, Rectangle) In Boxes(L)
                Dim a As dbiAppointmentItem = _appointments(kv.Key)
                Dim r As Rectangle = kv.Value
                If r.Top >= b.Bottom Then Continue For
                FillBox(g, r, a.BackColor, If(a.BackColorTo.IsEmpty, AppointmentBackColorTo, a.BackColorTo), AppointmentFillType)
                Dim selected As Boolean = onScreen AndAlso kv.Key = _selected
                Using p As New Pen(If(selected, SelectedBackColor, AppointmentBorderColor), If(selected, 2, 1))
                    g.DrawRectangle(p, r.X, r.Y, r.Width - 1, r.Height - 1)
                End Using
                Dim x As Integer = r.Left + 2
                If ImageList IsNot Nothing Then
                    For Each image As Integer In New Integer() {a.Image1, a.Image2, a.Image3}
                        If image >= 0 AndAlso image < ImageList.Images.Count Then
                            g.DrawImage(ImageList.Images(image), x, r.Top + 2)
                            x += ImageList.ImageSize.Width + 1
                        End If
                    Next
                End If
                Using fore As New SolidBrush(ForeColor)
                    g.DrawString(a.Text, If(a.Font, Font), fore, New RectangleF(x, r.Top + 1, Math.Max(1, r.Right - x), Math.Max(1, r.Height - 1)))
                End Using
            Next
            ' A line at the current time in today's column.
            Dim todayColumn As Integer = (Date.Today - L.FirstDay).Days
            Dim nowMinute As Integer = CInt(Now.TimeOfDay.TotalMinutes)
            If onScreen AndAlso DisplayCurrentTime AndAlso todayColumn >= 0 AndAlso todayColumn < L.Columns AndAlso nowMinute >= L.FirstMinute Then
                Dim cr As Rectangle = L.ColumnRect(todayColumn)
                Using p As New Pen(CurrentShadowColor, 2)
                    g.DrawLine(p, cr.Left, L.MinuteY(nowMinute), cr.Right, L.MinuteY(nowMinute))
                End Using
            End If
            DrawBorder(g, b, BorderColor, enumBorderType.Single)
        End Sub
#End Region

#Region "Mouse and keyboard"
        Private Sub SelectAppointment(ByVal index As Integer)
            If index = _selected Then Return
            If _selected >= 0 Then
                _selected = -1
                RaiseEvent AfterAppointmentUnSelect(Me, New AfterAppointmentUnSelectEventArgs())
            End If
            _selected = index
            If index >= 0 Then RaiseEvent AfterAppointmentSelect(Me, New AfterAppointmentSelectEventArgs())
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            If Not Focused Then Focus()
            If e.Button = MouseButtons.Left Then
                Dim L As DayLayout = ScreenLayout()
                Dim box As Rectangle
                Dim index As Integer = HitBox(e.Location, box)
                _selDay = -1
                If index >= 0 Then
                    SelectAppointment(index)
                    RaiseEvent AppointmentLeftClick(Me, New AppointmentLeftClickEventArgs(index))
                    If index < _appointments.Count AndAlso Not _appointments(index).AllDayEvent Then
                        _drag = _appointments(index)
                        _dragIndex = index
                        _dragResize = e.Y >= box.Bottom - 4
                        _dragDay = ColumnAt(e.X, e.Y)
                        _dragMinute = L.MinuteAt(e.Y)
                        _dragStart = _drag.Start
                        _dragEnd = _drag.End
                        _dragMoved = False
                    End If
                Else
                    SelectAppointment(-1)
                    Dim day As Integer = ColumnAt(e.X, e.Y)
                    Dim m As Integer = L.MinuteAt(e.Y)
                    If day >= 0 AndAlso m >= 0 Then
                        _selecting = True
                        _selDay = day
                        _selAnchor = m
                        _selStart = m
                        _selEnd = m + L.Increment
                    End If
                End If
                Invalidate()
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            If e.Button = MouseButtons.Left Then
                Dim L As DayLayout = ScreenLayout()
                Dim m As Integer = L.MinuteAt(e.Y)
                If _drag IsNot Nothing AndAlso m >= 0 Then
                    Dim delta As Integer = m - _dragMinute
                    Dim newStart As Date = _dragStart
                    Dim newEnd As Date = _dragEnd
                    If _dragResize Then
                        newEnd = _dragEnd.AddMinutes(delta)
                        If newEnd <= newStart Then newEnd = newStart.AddMinutes(L.Increment)
                    Else
                        Dim day As Integer = ColumnAt(e.X, e.Y)
                        Dim dayDelta As Integer = If(day >= 0, day - _dragDay, 0)
                        newStart = _dragStart.AddDays(dayDelta).AddMinutes(delta)
                        newEnd = _dragEnd.AddDays(dayDelta).AddMinutes(delta)
                    End If
                    If newStart <> _drag.Start OrElse newEnd <> _drag.End Then
                        _drag.Start = newStart
                        _drag.End = newEnd
                        _dragMoved = True
                        RaiseEvent AfterAppointmentChange(Me, New AfterAppointmentChangeEventArgs())
                        Invalidate()
                    End If
                ElseIf _selecting AndAlso m >= 0 Then
                    _selStart = Math.Min(_selAnchor, m)
                    _selEnd = Math.Max(_selAnchor, m) + L.Increment
                    Invalidate()
                End If
            End If
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            If _drag IsNot Nothing Then
                Dim item As dbiAppointmentItem = _drag
                _drag = Nothing
                If _dragMoved Then
                    Dim args As New BeforeAppointmentChangeEventArgs(item, _dragIndex)
                    RaiseEvent BeforeAppointmentChange(Me, args)
                    If Not args.AllowChange Then
                        item.Start = _dragStart
                        item.End = _dragEnd
                    End If
                    Invalidate()
                End If
            ElseIf _selecting Then
                _selecting = False
                RaiseEvent AfterTimeSelect(Me, New AfterTimeSelectEventArgs(_selStart, _selEnd, _selDay))
            End If
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Sub OnMouseDoubleClick(ByVal e As MouseEventArgs)
            If e.Button = MouseButtons.Left Then
                If AppointmentAt(e.X, e.Y) >= 0 Then
                    RaiseEvent AppointmentDoubleClick(Me, New AppointmentDoubleClickEventArgs())
                ElseIf _selDay >= 0 Then
                    AddAppointment(String.Empty)
                End If
            End If
            MyBase.OnMouseDoubleClick(e)
        End Sub

        Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
            _vScroll.Value = Math.Max(0, Math.Min(_vScroll.Value - Math.Sign(e.Delta) * 3, _vScroll.Maximum - _vScroll.LargeChange + 1))
            MyBase.OnMouseWheel(e)
        End Sub

        ''' <summary>Typing edits the selected appointment, or adds one on the picked time range.</summary>
        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If e.Handled OrElse Char.IsControl(e.KeyChar) Then Return
            If _selected >= 0 AndAlso _selected < _appointments.Count Then
                If Not _appointments(_selected).ReadOnly Then BeginEdit(_selected, False, _appointments(_selected).Text & e.KeyChar)
            ElseIf _selDay >= 0 Then
                AddAppointment(e.KeyChar.ToString())
            End If
            e.Handled = True
        End Sub

        Private Sub AddAppointment(ByVal text As String)
            Dim day As Date = _date.Date.AddDays(_selDay)
            Dim st As Date = day.AddMinutes(_selStart)
            Dim en As Date = day.AddMinutes(_selEnd)
            _selecting = False
            _selDay = -1
            For Each area As dbiCustomArea In _customAreas
                If area.DeadZone AndAlso st < area.End AndAlso en > area.Start Then Return
            Next
            Dim args As New BeforeAppointmentAddEventArgs()
            RaiseEvent BeforeAppointmentAdd(Me, args)
            If Not args.AllowAdd Then Return
            Dim item As New dbiAppointmentItem()
            item.Start = st
            item.End = en
            item.BackColorTo = AppointmentBackColorTo
            Dim index As Integer = _appointments.Add(item)
            SelectAppointment(index)
            BeginEdit(index, True, text)
        End Sub

        Private Sub BeginEdit(ByVal index As Integer, ByVal isNew As Boolean, ByVal text As String)
            EndEdit(True)
            Dim box As Rectangle
            Dim found As List(Of KeyValuePair(Of Integer, Rectangle)) = Boxes(ScreenLayout())
            Dim k As Integer = found.FindIndex(Function(kv) kv.Key = index)
            If k < 0 Then Return
            box = found(k).Value
            _editItem = _appointments(index)
            _editNew = isNew
            _editor = New TextBox()
            _editor.Multiline = True
            _editor.AcceptsReturn = EnterKey = enumEnterKey.NewLine
            _editor.Font = If(_editItem.Font, Font)
            _editor.Bounds = New Rectangle(box.X, box.Y, box.Width, Math.Max(box.Height, _editor.Font.Height + 6))
            _editor.Text = text
            AddHandler _editor.KeyDown, AddressOf OnEditorKeyDown
            AddHandler _editor.Leave, AddressOf OnEditorLeave
            Controls.Add(_editor)
            _editor.BringToFront()
            _editor.Focus()
            _editor.SelectionStart = _editor.TextLength
        End Sub

        ''' <summary>Closes the text box; on commit a changed text goes into the appointment and
        ''' AppointmentTextChange is raised. A new appointment left without text is taken out again.</summary>
        Private Sub EndEdit(ByVal commit As Boolean)
            If _editor Is Nothing Then Return
            Dim editor As TextBox = _editor
            Dim item As dbiAppointmentItem = _editItem
            _editor = Nothing
            _editItem = Nothing
            Dim text As String = editor.Text
            If editor.Focused Then Focus()
            Controls.Remove(editor)
            editor.Dispose()
            Dim index As Integer = CType(_appointments, System.Collections.IList).IndexOf(item)
            If index < 0 Then Return
            If commit AndAlso text <> item.Text Then
                item.Text = text
                RaiseEvent AppointmentTextChange(Me, New AppointmentTextChangeEventArgs(item, index))
            ElseIf _editNew AndAlso item.Text.Length = 0 Then
                _appointments.RemoveAt(index)
                If _selected = index Then _selected = -1
            End If
            Invalidate()
        End Sub

        Private Sub OnEditorKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            If e.KeyCode = Keys.Escape Then
                e.SuppressKeyPress = True
                EndEdit(False)
            End If
        End Sub

        Private Sub OnEditorLeave(ByVal sender As Object, ByVal e As EventArgs)
            Dim editor As Object = sender
            BeginInvoke(New MethodInvoker(Sub() If editor Is _editor Then EndEdit(True)))
        End Sub
#End Region
    End Class
End Namespace
