' Stand-in for the DBI controls library: Dbi.PIM (dbiPIM, dbiAppointmentItem, dbiCustomArea and the
' appointment list the calendar and day views hold).
Namespace Dbi.PIM
    ''' <summary>The PIM component placed on a form; the program only creates it.</summary>
    Public Class dbiPIM
        Inherits System.ComponentModel.Component
    End Class

    ''' <summary>One appointment shown by dbiDayView or dbiCalendar.</summary>
    Public Class dbiAppointmentItem
        Public Property Start As Date
        Public Property [End] As Date
        Public Property Text As String = String.Empty
        Public Property EntryID As String
        Public Property ContactID As String
        ''' <summary>Free value for the caller; the program keeps its record id here.</summary>
        Public Property Data As Integer
        Public Property AllDayEvent As Boolean
        Public Property BackColor As Color = Color.White
        Public Property BackColorTo As Color
        Public Property Font As Font
        ''' <summary>ImageList indexes drawn in the appointment box; -1 draws none.</summary>
        Public Property Image1 As Integer = -1
        Public Property Image2 As Integer = -1
        Public Property Image3 As Integer = -1
        ''' <summary>When True the user cannot edit the text in the view.</summary>
        Public Property [ReadOnly] As Boolean
    End Class

    ''' <summary>A shaded time range of the day view; a dead zone takes no new appointments.</summary>
    Public Class dbiCustomArea
        Public Property Start As Date
        Public Property [End] As Date
        Public Property BackColor As Color
        Public Property FillType As enumFillType
        Public Property DeadZone As Boolean
    End Class

    ''' <summary>The appointments of a view; adding or clearing repaints the view.</summary>
    Public Class dbiAppointmentCollection
        Inherits System.Collections.CollectionBase

        Private ReadOnly _owner As Control

        Friend Sub New(ByVal owner As Control)
            _owner = owner
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As dbiAppointmentItem
            Get
                Return CType(List(index), dbiAppointmentItem)
            End Get
        End Property

        Public Function Add(ByVal item As dbiAppointmentItem) As Integer
            Return List.Add(item)
        End Function

        Protected Overrides Sub OnInsertComplete(ByVal index As Integer, ByVal value As Object)
            _owner.Invalidate()
        End Sub

        Protected Overrides Sub OnRemoveComplete(ByVal index As Integer, ByVal value As Object)
            _owner.Invalidate()
        End Sub

        Protected Overrides Sub OnClearComplete()
            _owner.Invalidate()
        End Sub
    End Class
End Namespace
