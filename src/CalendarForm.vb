<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class CalendarForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These fields are Public and unvalidated, so any code holding the form can change them.
    ''' Integer fields start at 0 until something assigns them.
    ''' </summary>
    Public ColumnIndex As Integer
    Public ViewMode As Integer
    Public FirstVisibleRow As Integer
    Public LastVisibleRow As Integer
    Public EndMinute As Integer
    Public CompletedCount As Integer
    Public RangeStartMinute As Integer
    Public FontSizeStep As Integer
    Public RangeStartDate As Double
    Public RangeEndDate As Double
    ''' <summary>
    ''' Date fields start at Date.MinValue until assigned, so treat that value as "not set yet".
    ''' </summary>
    Public ClickedDateTime As Date
    Public EditDate As Date
    Public SelectedRow As Integer
    ''' <summary>
    ''' SearchText starts as Nothing, not an empty string, so readers must allow for Nothing.
    ''' </summary>
    Public SearchText As String
    ''' <summary>
    ''' GridStyle is Nothing until something assigns a style, so reading its members before then
    ''' throws.
    ''' </summary>
    Public GridStyle As C1.Win.C1FlexGrid.CellStyle
    Public LastReadValue As Double

    Private AppointmentChanged As Boolean = False
    Private _isDayViewVisible As Boolean = False
    Private TextChanging As Boolean = False
    ''' <summary>
    ''' A Boolean field defaults to False, so this flag starts out the same as the explicitly
    ''' initialised flags around it.
    ''' </summary>
    Private SuppressChange As Boolean
    Private _isAppointmentClickBusy As Boolean = False

    ''' <summary>
    ''' The names other forms give this view's controls, state and loaders when they reach it
    ''' through MyForms (AppointmentsView, oPrincipal, Principal, Agenda, DocumentsForm) or as
    ''' wWelvaren (DateRangeDialog).
    ''' </summary>
    Public ReadOnly Property Calendar As Dbi.WinControl.DayView.dbiDayView
        Get
            Return DayViewPanel
        End Get
    End Property

    Public ReadOnly Property CalendarDayView As Dbi.WinControl.DayView.dbiDayView
        Get
            Return DayViewPanel
        End Get
    End Property

    Public ReadOnly Property lv As Dbi.WinControl.DayView.dbiDayView
        Get
            Return DayViewPanel
        End Get
    End Property

    Public ReadOnly Property cal_impegni As Dbi.WinControl.DayView.dbiDayView
        Get
            Return DayViewPanel
        End Get
    End Property

    Public ReadOnly Property CalendarList As Dbi.WinControl.Calendar.dbiCalendar
        Get
            Return CalendarView
        End Get
    End Property

    Public ReadOnly Property MonthView As Dbi.WinControl.Calendar.dbiCalendar
        Get
            Return CalendarView
        End Get
    End Property

    Public ReadOnly Property teDocTimer As System.Windows.Forms.Timer
        Get
            Return GetTimer2
        End Get
    End Property

    Public ReadOnly Property ViewType As Integer
        Get
            Return ViewMode
        End Get
    End Property

    Public ReadOnly Property coni As Integer
        Get
            Return ViewMode
        End Get
    End Property

    Public ReadOnly Property iDocFreq As Integer
        Get
            Return ViewMode
        End Get
    End Property

    Public Property LastClockCheck As Double
        Get
            Return LastReadValue
        End Get
        Set(ByVal value As Double)
            LastReadValue = value
        End Set
    End Property

    Public Property FechaIni As Double
        Get
            Return RangeStartDate
        End Get
        Set(ByVal value As Double)
            RangeStartDate = value
        End Set
    End Property

    Public Property FechaFin As Double
        Get
            Return RangeEndDate
        End Get
        Set(ByVal value As Double)
            RangeEndDate = value
        End Set
    End Property

    Public Property HoraIni As Integer
        Get
            Return RangeStartMinute
        End Get
        Set(ByVal value As Integer)
            RangeStartMinute = value
        End Set
    End Property

    ''' <summary>
    ''' The end minute of the range is kept in FontSizeStep (CalendarForm.9.vb).
    ''' </summary>
    Public Property HoraFIn As Integer
        Get
            Return FontSizeStep
        End Get
        Set(ByVal value As Integer)
            FontSizeStep = value
        End Set
    End Property

    ''' <summary>
    ''' Reloads the view of the current mode, as OnRefreshTick does.
    ''' </summary>
    Public Sub aggiorna()
        Select Case ViewMode
            Case 0
                LoadScheduleGrid()
            Case 1
                LoadAppointments()
            Case 2
                LoadAppointments(60)
            Case 3
                LoadAppointments(25)
        End Select
    End Sub

    ''' <summary>
    ''' The loaders of view modes 0 to 3 under the names OptionsForm2 uses (DocumentsForm).
    ''' </summary>
    Public Sub fDocUpdate()
        LoadScheduleGrid()
    End Sub

    Public Sub fDocDay()
        LoadAppointments()
    End Sub

    Public Sub fDocHours(ByVal nbcaraLoad As Integer)
        LoadAppointments(nbcaraLoad)
    End Sub

    ''' <summary>
    ''' InitializeComponent creates and wires every control field declared below. Any setup code
    ''' that reads those fields must come after this call, or it will meet Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base form is always disposed, even if disposing the
        ' component container throws.
        Try
            ' When disposing is False the call comes from the finalizer, so managed objects must
            ' not be touched; _components is Nothing when the designer registered no components.
            If disposing AndAlso _components IsNot Nothing Then
                ' Disposing the container disposes every component that was added to it, so those
                ' components must not be used after this point.
                _components.Dispose()
            End If
        Finally
            ' The base call releases the form's own window handle and child controls, so it must
            ' run last.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' Stops the view's timed reload (Timer2, started on Load) while a booking is written; the
    ''' booking form reloads the view itself afterwards.
    ''' </summary>
    Public Sub SuspendRefresh()
        GetTimer2.Enabled = False
    End Sub

End Class
