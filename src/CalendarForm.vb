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
    Public SelectedAppointmentIndex As Integer
    Public SelectionStartMinute As Integer
    Public SelectionEndMinute As Integer
    Public SelectedColumn As Integer
    Public RangeStartMinute As Integer
    Public RangeEndMinute As Integer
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
