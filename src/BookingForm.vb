<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class BookingForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent creates every control field declared below, and until it returns they
    ''' are all Nothing. No code may touch them before this call. Because the fields are WithEvents,
    ''' their Handles methods are wired up as each one is assigned inside it.
    ''' </summary>
    Public Sub New()
        ' Llamada necesaria para el Diseñador
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal e As Boolean)
        ' The Finally makes sure the base form still releases its handle and child controls even
        ' if disposing the component container throws.
        Try
            ' e is True only on an explicit Dispose call. On the finalizer path other managed
            ' objects may already be finalized, so the container is left alone. _components stays
            ' Nothing when the form holds no non-control components, hence the check.
            If e AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' Runs whether e is True or False and whether or not the container disposal failed, so
            ' the base cleanup is never skipped.
            MyBase.Dispose(e)
        End Try
    End Sub

    'Required by the Windows Form Designer

    ''' <summary>
    ''' Starts False for every new form. It is a plain public field, so changing it raises no event,
    ''' and callers have to read it at the moment they need it.
    ''' </summary>
    Public IsDirty As Boolean = False

    ''' <summary>
    ''' Starts at 0 for each form instance, and being private only this class can change it.
    ''' </summary>
    Private _counter As Integer

    ''' <summary>
    ''' A new Process object is created with every form but is never started here. Its StartInfo
    ''' must be filled in before Start is called, since Start throws InvalidOperationException when
    ''' no file name is set.
    ''' </summary>
    Public LinkProcess As Process = New Process()

    ''' <summary>
    ''' All three start at 0 until assigned, so a value of 0 cannot tell "no row yet" apart from a
    ''' real row 0 of the grid.
    ''' </summary>
    Public ClickedRow As Integer, MatchedRow As Integer, ClickedRow2 As Integer

    ''' <summary>
    ''' Set by the calendar's booking handlers (CalendarForm.DayViewBookings.vb): the chosen day, whether the
    ''' user confirmed it, and whether the booking was stopped.
    ''' </summary>
    Public BookingDate As Date
    Public DateConfirmed As Boolean, BookingStopped As Boolean

    ''' <summary>
    ''' Status (0 to 9) given to grid entries through the status menu, by entry id (column 10).
    ''' </summary>
    Private ReadOnly EntryCategories As New Dictionary(Of Long, Long)

    ''' <summary>
    ''' The start date and time boxes, as CalendarForm.ResultGrid.vb asks for them.
    ''' </summary>
    Friend Function GetDateBox() As C1.Win.C1Input.C1DateEdit
        Return StartDateEdit
    End Function

    Friend Function GetTimeBox() As C1.Win.C1Input.C1DateEdit
        Return StartTimeEdit
    End Function

End Class
