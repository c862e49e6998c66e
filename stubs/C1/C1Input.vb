' Stand-in for the ComponentOne C1Input library (C1.Win.C1Input): text box, date edit, number box,
' label and button built on the WinForms controls, with the settings objects the forms assign.
Imports System.ComponentModel
Imports System.Globalization

Namespace C1.Win.C1Input

    Public Enum VisualStyle
        Custom = 0
        System = 1
        Office2007Blue = 2
    End Enum

    Public Enum FormatTypeEnum
        DefaultFormat = 0
        ShortDate = 5
        ShortTime = 8
    End Enum

    <Flags()> Public Enum FormatInfoInheritFlags
        None = 0
        CustomFormat = 1
        NullText = 2
        EmptyAsNull = 4
        TrimStart = 8
        TrimEnd = 16
    End Enum

    <Flags()> Public Enum MaskInfoInheritFlags
        None = 0
        CaseSensitive = 1
        EmptyAsNull = 32
    End Enum

    <Flags()> Public Enum DropDownControlButtonFlags
        None = 0
        DropDown = 1
        UpDown = 2
    End Enum

    <Flags()> Public Enum NumericInputKeyFlags
        None = 0
    End Enum

    Public Enum PreValidationTypeEnum
        None = 0
    End Enum

    Public Enum PostValidationTypeEnum
        ValuesAndIntervals = 0
    End Enum

    <Flags()> Public Enum PostValidationInheritFlags
        None = 0
        CaseSensitive = 1
    End Enum

    Public Class FormatInfo
        Public Property FormatType As FormatTypeEnum
        Public Property Inherit As FormatInfoInheritFlags
        Public Property CustomFormat As String
        Public Property EmptyAsNull As Boolean
    End Class

    Public Class MaskInfo
        Public Property Inherit As MaskInfoInheritFlags
        Public Property PromptChar As Char
        Public Property EmptyAsNull As Boolean
        Public Property ErrorMessage As String
    End Class

    Public Class ErrorInfo
        Public Property BeepOnError As Boolean
        Public Property ErrorMessage As String
    End Class

    Public Class DropDownCalendar
        Public Property ClearText As String
        Public Property TodayText As String
        Public Property DayNameLength As Integer
        Public Property DayNamesFont As Font
        Public Property TitleFont As Font
    End Class

    Public Class ValueInterval
        Public Property LowerValue As Object
        Public Property UpperValue As Object
        Public Property IncludeLower As Boolean
        Public Property IncludeUpper As Boolean

        Public Sub New(ByVal lowerValue As Object, ByVal upperValue As Object, ByVal includeLower As Boolean, ByVal includeUpper As Boolean)
            Me.LowerValue = lowerValue
            Me.UpperValue = upperValue
            Me.IncludeLower = includeLower
            Me.IncludeUpper = includeUpper
        End Sub

        Friend Function Contains(ByVal value As IComparable) As Boolean
            Dim lo As Integer = value.CompareTo(LowerValue)
            Dim hi As Integer = value.CompareTo(UpperValue)
            Return (lo > 0 OrElse (IncludeLower AndAlso lo = 0)) AndAlso (hi < 0 OrElse (IncludeUpper AndAlso hi = 0))
        End Function
    End Class

    Public Class ValueIntervalCollection
        Inherits List(Of ValueInterval)
    End Class

    Public Class PostValidation
        Public Property AllowDbNull As Boolean = True
        Public Property ErrorMessage As String
        Public Property Inherit As PostValidationInheritFlags
        Public Property Validation As PostValidationTypeEnum
        Public ReadOnly Property Intervals As New ValueIntervalCollection
    End Class

    Public Class PreValidation
        Public Property Validation As PreValidationTypeEnum
    End Class

    ' Text box.
    Public Class C1TextBox
        Inherits TextBox
        Implements ISupportInitialize

        ''' <summary>
        ''' VisualStyle and VisualStyleBaseStyle are only stored and nothing reads them, so the box
        ''' keeps the plain WinForms look, whereas the real C1Input controls draw themselves in the
        ''' chosen style.
        ''' </summary>
        Public Property VisualStyle As VisualStyle
        Public Property VisualStyleBaseStyle As VisualStyle

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ' Date/time box: the text is the date in the chosen format; the drop-down button opens a month calendar.
    Public Class C1DateEdit
        Inherits C1TextBox

        Private _formatType As FormatTypeEnum
        Private _visibleButtons As DropDownControlButtonFlags
        Private _value As Object = DBNull.Value
        Private _settingText As Boolean
        Private ReadOnly _button As New Button
        Private ReadOnly _dropDown As New ToolStripDropDown
        Private ReadOnly _month As New MonthCalendar

        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property EditFormat As New FormatInfo
        Public ReadOnly Property MaskInfo As New MaskInfo
        Public ReadOnly Property ErrorInfo As New ErrorInfo
        ''' <summary>
        ''' Calendar is only stored: the drop-down is a plain WinForms MonthCalendar that never
        ''' reads ClearText, TodayText, DayNameLength or the fonts, which the real drop-down
        ''' calendar applies.
        ''' </summary>
        Public ReadOnly Property Calendar As New DropDownCalendar
        Public ReadOnly Property PostValidation As New PostValidation
        Public ReadOnly Property PreValidation As New PreValidation
        Public Property EmptyAsNull As Boolean
        Public Property ShowContextMenu As Boolean = True

        ' Raised when the date in the box changes (typed, picked or set), as the real control's ValueChanged.
        Public Event ValueChanged As EventHandler
        Private _raisedValue As Object = DBNull.Value

        Public Sub New()
            _button.Text = "v"
            _button.Dock = DockStyle.Right
            _button.Width = 16
            _button.Cursor = Cursors.Default
            _button.Visible = False
            Controls.Add(_button)
            _month.MaxSelectionCount = 1
            _dropDown.Items.Add(New ToolStripControlHost(_month))
            AddHandler _button.Click, AddressOf ShowCalendar
            AddHandler _month.DateSelected, AddressOf CalendarDateSelected
        End Sub

        Public Property FormatType As FormatTypeEnum
            Get
                Return _formatType
            End Get
            Set(ByVal value As FormatTypeEnum)
                _formatType = value
            End Set
        End Property

        Public Property VisibleButtons As DropDownControlButtonFlags
            Get
                Return _visibleButtons
            End Get
            Set(ByVal value As DropDownControlButtonFlags)
                _visibleButtons = value
                _button.Visible = (value And DropDownControlButtonFlags.DropDown) <> 0
            End Set
        End Property

        ' The date in the box, or DBNull when the box is empty. Typing a time keeps the date part and typing a date the time part.
        Public Property Value As Object
            Get
                Return _value
            End Get
            Set(ByVal v As Object)
                ' A time of day (TimeSpan), as the program sets the time boxes, is kept as that time.
                If TypeOf v Is TimeSpan Then v = Date.MinValue.Add(CType(v, TimeSpan))
                _value = If(v Is Nothing OrElse IsDBNull(v), DBNull.Value, CDate(v))
                _settingText = True
                Text = If(IsDBNull(_value), String.Empty, FormatDate(CDate(_value)))
                _settingText = False
                RaiseValueChanged()
            End Set
        End Property

        ' True when the box holds no date; setting it True empties the box.
        Public Property ValueIsDbNull As Boolean
            Get
                Return IsDBNull(_value)
            End Get
            Set(ByVal isNull As Boolean)
                If isNull Then Value = DBNull.Value
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            If Not _settingText Then
                Dim d As Date
                If Text.Trim = String.Empty Then
                    _value = DBNull.Value
                ElseIf Date.TryParse(Text, d) Then
                    If TypeOf _value Is Date Then
                        Dim edited As FormatTypeEnum = TypeGivenBy(EditFormat)
                        d = If(edited = FormatTypeEnum.ShortTime, CDate(_value).Date + d.TimeOfDay, If(edited = FormatTypeEnum.ShortDate, d.Date + CDate(_value).TimeOfDay, d))
                    End If
                    _value = d
                End If
            End If
            MyBase.OnTextChanged(e)
            RaiseValueChanged()
        End Sub

        Private Sub RaiseValueChanged()
            If Object.Equals(_raisedValue, _value) Then Return
            _raisedValue = _value
            RaiseEvent ValueChanged(Me, EventArgs.Empty)
        End Sub

        ' The type a format gives (the box is shown by DisplayFormat and read by EditFormat), or the box's FormatType where it gives none.
        Private Function TypeGivenBy(ByVal format As FormatInfo) As FormatTypeEnum
            Return If(format.FormatType = FormatTypeEnum.DefaultFormat, _formatType, format.FormatType)
        End Function

        Private Function FormatDate(ByVal d As Date) As String
            Select Case TypeGivenBy(DisplayFormat)
                Case FormatTypeEnum.ShortDate
                    Return d.ToString("d")
                Case FormatTypeEnum.ShortTime
                    Return d.ToString("HH:mm")
                Case Else
                    Return d.ToString()
            End Select
        End Function

        Private Sub ShowCalendar(ByVal sender As Object, ByVal e As EventArgs)
            If TypeOf Value Is Date Then _month.SetDate(CDate(Value))
            _dropDown.Show(Me, 0, Height)
        End Sub

        Private Sub CalendarDateSelected(ByVal sender As Object, ByVal e As DateRangeEventArgs)
            _dropDown.Close()
            Value = e.Start
            Focus()
        End Sub

        ' Up/Down keys step the date by a day (or the time by a minute) when the spin buttons are on.
        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            If (_visibleButtons And DropDownControlButtonFlags.UpDown) <> 0 AndAlso (e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Down) AndAlso TypeOf Value Is Date Then
                Dim stepBy As Integer = If(e.KeyCode = Keys.Up, 1, -1)
                Value = If(_formatType = FormatTypeEnum.ShortTime, CDate(Value).AddMinutes(stepBy), CDate(Value).AddDays(stepBy))
                e.Handled = True
            ElseIf e.Alt AndAlso e.KeyCode = Keys.Down AndAlso _button.Visible Then
                ShowCalendar(Me, EventArgs.Empty)
                e.Handled = True
            End If
            MyBase.OnKeyDown(e)
        End Sub

        ' On leaving, text that is no date is refused, a date outside the intervals too; a date is written back in the box's format.
        Protected Overrides Sub OnValidating(ByVal e As CancelEventArgs)
            MyBase.OnValidating(e)
            Dim d As Date
            If Text.Trim <> String.Empty AndAlso Not Date.TryParse(Text, d) Then
                RefuseInput(ErrorInfo.ErrorMessage, e)
            ElseIf TypeOf _value Is Date Then
                Dim inRange As Boolean = PostValidation.Intervals.Count = 0
                For Each interval As ValueInterval In PostValidation.Intervals
                    If interval.Contains(CDate(_value)) Then inRange = True
                Next
                If inRange Then Value = _value Else RefuseInput(PostValidation.ErrorMessage, e)
            End If
        End Sub

        Private Sub RefuseInput(ByVal message As String, ByVal e As CancelEventArgs)
            If ErrorInfo.BeepOnError Then Beep()
            If Not String.IsNullOrEmpty(message) Then MessageBox.Show(message)
            e.Cancel = True
        End Sub
    End Class

    ' Number box: Value is the number shown.
    Public Class C1NumericEdit
        Inherits C1TextBox

        ''' <summary>
        ''' DisplayFormat and EditFormat are stored but never used here; the Value setter writes
        ''' CStr(v), so a number appears in the culture's default form rather than in the chosen
        ''' format, as the real number box would show it.
        ''' </summary>
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property EditFormat As New FormatInfo
        Public Property DataType As Type = GetType(Decimal)
        Public Property NumericInputKeys As NumericInputKeyFlags
        Public Property NullText As String
        Public Property DisableOnNoData As Boolean
        ''' <summary>
        ''' The flags are only stored, so no drop-down or spin buttons appear, unlike the real
        ''' number box, which shows the buttons these flags select.
        ''' </summary>
        Public Property VisibleButtons As DropDownControlButtonFlags

        ''' <summary>
        ''' Value is read back by parsing Text each time rather than kept as a typed value. Text
        ''' that is not a number, such as NullText when the box is empty, therefore reads as DBNull.
        ''' </summary>
        Public Property Value As Object
            Get
                Dim d As Decimal
                If Not Decimal.TryParse(Text, d) Then Return DBNull.Value
                Return Convert.ChangeType(d, DataType)
            End Get
            Set(ByVal v As Object)
                If v Is Nothing OrElse IsDBNull(v) Then
                    Text = NullText
                Else
                    Text = CStr(v)
                End If
            End Set
        End Property

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            If Not (Char.IsDigit(e.KeyChar) OrElse Char.IsControl(e.KeyChar) OrElse e.KeyChar = "-"c _
                    OrElse CStr(e.KeyChar) = CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator) Then e.Handled = True
            MyBase.OnKeyPress(e)
        End Sub
    End Class

    ' Label: Value is the text shown.
    Public Class C1Label
        Inherits Label
        Implements ISupportInitialize

        Public Property VisualStyleBaseStyle As VisualStyle

        Public Property Value As Object
            Get
                Return Text
            End Get
            Set(ByVal v As Object)
                Text = If(v Is Nothing OrElse IsDBNull(v), String.Empty, CStr(v))
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class C1Button
        Inherits Button
        Implements ISupportInitialize

        Public Property VisualStyleBaseStyle As VisualStyle

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
