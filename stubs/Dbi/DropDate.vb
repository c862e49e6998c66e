' Stand-in for the DBI controls library: Dbi.WinControl.DropDate (dbiDropDate, a date or time box).
Namespace Dbi.WinControl.DropDate
    Public Enum enumFormatType
        ShortDate
        ShortTime
    End Enum

    ''' <summary>Look of the calendar that drops down.</summary>
    Public Class dbiDropCalendar
        Public ReadOnly Property Button As New dbiButton()
        Public Property BorderColor As Color
        Public Property FirstDay As DayOfWeek
        Public Property HeaderLineColor As Color
        Public Property SelectedBackColor As Color
        Public Property TitleBackColor As Color
        Public Property TitleHeight As Integer
        Public Property TodayColor As Color
        Public Property TodayFormat As enumTodayFormat
        Public Property TodayText As String
        Public Property WeekendColor As Color
    End Class

    ''' <summary>
    ''' A DateTimePicker that holds any Date (the picker itself starts at 1753), shows it as a short
    ''' date (with the drop-down calendar when DropVisible) or as a time with a spin button, and
    ''' raises DateChanged when the user changes it.
    ''' </summary>
    Public Class dbiDropDate
        Inherits DateTimePicker

        Public Event DateChanged As EventHandler
        ''' <summary>Raised once the box is created, as the real control's Load.</summary>
        Public Event Load As EventHandler

        Private _date As Date
        Private _formatType As enumFormatType
        Private _militaryTime As Boolean
        Private _dropVisible As Boolean
        Private _setting As Boolean

        Public Sub New()
            _date = Value
            ApplyFormat()
        End Sub

        Public Property [Date] As Date
            Get
                Return _date
            End Get
            Set(ByVal value As Date)
                _date = value
                _setting = True
                Try
                    Me.Value = If(value < MinDate, MinDate.Date.Add(value.TimeOfDay), If(value > MaxDate, MaxDate, value))
                Finally
                    _setting = False
                End Try
            End Set
        End Property

        ''' <summary>Setting the text takes any date or time that Date.Parse reads, such as "9:5".</summary>
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(ByVal value As String)
                Dim parsed As Date
                If Date.TryParse(value, parsed) Then
                    Me.Date = If(_formatType = enumFormatType.ShortTime, _date.Date.Add(parsed.TimeOfDay), parsed.Date.Add(_date.TimeOfDay))
                Else
                    MyBase.Text = value
                End If
            End Set
        End Property

        Public Property FormatType As enumFormatType
            Get
                Return _formatType
            End Get
            Set(ByVal value As enumFormatType)
                _formatType = value
                ApplyFormat()
            End Set
        End Property

        ''' <summary>24-hour times.</summary>
        Public Property MilitaryTime As Boolean
            Get
                Return _militaryTime
            End Get
            Set(ByVal value As Boolean)
                _militaryTime = value
                ApplyFormat()
            End Set
        End Property

        ''' <summary>Shows the drop-down calendar button instead of the spin button.</summary>
        Public Property DropVisible As Boolean
            Get
                Return _dropVisible
            End Get
            Set(ByVal value As Boolean)
                _dropVisible = value
                ApplyFormat()
            End Set
        End Property

        Public ReadOnly Property Calendar As New dbiDropCalendar()
        Public ReadOnly Property DropButton As New dbiButton()
        Public ReadOnly Property SpinButton As New dbiButton()
        ' Kept as set; the picker draws its own frame.
        Public Property BorderColor As Color
        Public Property BorderType As enumBorderType
        Public Property ExtendedView As Boolean

        Private Sub ApplyFormat()
            If _formatType = enumFormatType.ShortTime Then
                Format = DateTimePickerFormat.Custom
                CustomFormat = If(_militaryTime, "HH:mm", "hh:mm tt")
            Else
                Format = DateTimePickerFormat.Short
            End If
            ShowUpDown = Not _dropVisible
        End Sub

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            RaiseEvent Load(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnValueChanged(ByVal e As EventArgs)
            MyBase.OnValueChanged(e)
            If _setting Then Return
            _date = If(_formatType = enumFormatType.ShortTime, _date.Date.Add(Value.TimeOfDay), Value.Date.Add(_date.TimeOfDay))
            RaiseEvent DateChanged(Me, EventArgs.Empty)
            OnTextChanged(EventArgs.Empty)
        End Sub
    End Class
End Namespace
