Partial Public NotInheritable Class CalendarForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the form's designer-created components. Dispose releases the container only when it
    ''' exists and the call is a managed dispose.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The constructor does nothing but call InitializeComponent. Appointments are loaded later,
    ''' when OnFormShown runs ShowDayView on the Shown event unless SkipLoad is set.
    ''' </summary>
    Public Sub New()
        ' Llamada necesaria para el Diseñador
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Dispose releases the components container first, then always hands the flag to the base
    ''' form, which disposes its child controls and window handle.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False the call comes from finalization, and other managed objects such
        ' as the container must not be touched then.
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Declaring these fields WithEvents lets the Handles clauses in the other partial files bind
    ''' to them. Reassigning one through its Set accessor moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents Sizer As C1.Win.C1Sizer.C1Sizer
    Friend WithEvents MainToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolbarButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents DropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents MenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Separator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Separator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolbarButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolbarButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolbarButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Separator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SplitButton1 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents MenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Separator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Separator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolbarButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolbarButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolbarButton7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Separator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolbarButton8 As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' OnGridMouseWheel handles this grid's MouseWheel and moves TopRow by one row per event.
    ''' </summary>
    Friend WithEvents Grid As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents PrintDialog As System.Windows.Forms.PrintDialog
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Separator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Separator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' ShowDayView hides this calendar, and HideTooltips hides both tooltips from it.
    ''' </summary>
    Friend WithEvents Calendar As Dbi.WinControl.Calendar.dbiCalendar
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Its Tick runs HideTooltips, which disables the timer first, so it fires once per start.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ContextMenu2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuItem15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Separator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem17 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem18 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolbarButton9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    ''' <summary>
    ''' Eight Handles clauses bind to this control, and the appointment handlers share
    ''' SelectedAppointmentIndex, IsAdding, TextChanged and AppointmentMoved.
    ''' </summary>
    Friend WithEvents DayView As Dbi.WinControl.DayView.dbiDayView
    ''' <summary>
    ''' Clicking this button runs ShowDayView, which then disables it.
    ''' </summary>
    Friend WithEvents ToolbarButton10 As System.Windows.Forms.ToolStripButton
    Friend WithEvents NotesBox As System.Windows.Forms.RichTextBox
End Class
