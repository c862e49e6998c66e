Namespace My

    Partial Module MyProject

        ''' <summary>
        ''' Names that My.Forms gives beside the forms' own class names, each returning the default instance
        ''' of the class it stands for.
        ''' </summary>
        Partial Class MyForms

            ' The embedded views of MainForm, by the AppSettings flag each one sets.
            Public ReadOnly Property AppointmentsView() As CalendarForm
                Get
                    ' Reading Me.CalendarForm goes through the My.Forms default-instance getter,
                    ' which creates the form on first use and again after it has been disposed.
                    ' After the form is closed and disposed, the next read through any alias
                    ' returns a new form in its initial state.
                    Return Me.CalendarForm
                End Get
            End Property

            ''' <summary>
            ''' RemindersView, AlarmClock and GSRepForm are three names for one CalendarForm2
            ''' object. Anything set on the form through one name is seen through the other two.
            ''' </summary>
            Public ReadOnly Property RemindersView() As CalendarForm2
                Get
                    Return Me.CalendarForm2
                End Get
            End Property

            ''' <summary>
            ''' CalendarForm3 has only this one alias in this class.
            ''' </summary>
            Public ReadOnly Property DiaryView() As CalendarForm3
                Get
                    Return Me.CalendarForm3
                End Get
            End Property

            ' The appointments view (CalendarForm) under other names.
            Public ReadOnly Property oPrincipal() As CalendarForm
                Get
                    ' oPrincipal, Principal, Agenda, DocumentsForm and AppointmentsForm, with
                    ' AppointmentsView above, are six names for one CalendarForm object. Showing
                    ' it through two of them gives one window, not two.
                    Return Me.CalendarForm
                End Get
            End Property

            Public ReadOnly Property Principal() As CalendarForm
                Get
                    Return Me.CalendarForm
                End Get
            End Property

            Public ReadOnly Property Agenda() As CalendarForm
                Get
                    Return Me.CalendarForm
                End Get
            End Property

            ''' <summary>
            ''' The alias name does not pick a different form. DocumentsForm and AppointmentsForm
            ''' both return the same appointments view object.
            ''' </summary>
            Public ReadOnly Property DocumentsForm() As CalendarForm
                Get
                    Return Me.CalendarForm
                End Get
            End Property

            Public ReadOnly Property AppointmentsForm() As CalendarForm
                Get
                    Return Me.CalendarForm
                End Get
            End Property

            ' The reminders view (CalendarForm2) under other names.
            Public ReadOnly Property AlarmClock() As CalendarForm2
                Get
                    Return Me.CalendarForm2
                End Get
            End Property

            ''' <summary>
            ''' Once the form reached through GSRepForm is disposed, AlarmClock and RemindersView
            ''' are affected too. Their next read builds a fresh CalendarForm2.
            ''' </summary>
            Public ReadOnly Property GSRepForm() As CalendarForm2
                Get
                    Return Me.CalendarForm2
                End Get
            End Property

            ' The contacts list view (MainForm4) under other names.
            Public ReadOnly Property TemplatesForm() As MainForm4
                Get
                    ' TemplatesForm, frmMain and AgendaDraggerForm all return the one MainForm4
                    ' object. Its NextStartRow and the ticks in its FG grid are therefore shared
                    ' by every name.
                    Return Me.MainForm4
                End Get
            End Property

            Public ReadOnly Property frmMain() As MainForm4
                Get
                    Return Me.MainForm4
                End Get
            End Property

            Public ReadOnly Property AgendaDraggerForm() As MainForm4
                Get
                    Return Me.MainForm4
                End Get
            End Property

            ' The notes view (NotesForm) under other names.
            Public ReadOnly Property EventsForm() As NotesForm
                Get
                    ' EventsForm and frmAgendaObreren share one NotesForm object.
                    Return Me.NotesForm
                End Get
            End Property

            Public ReadOnly Property frmAgendaObreren() As NotesForm
                Get
                    Return Me.NotesForm
                End Get
            End Property

            ' Dialogs and windows opened from the menus and views.
            Public ReadOnly Property WelcomeForm() As NoticeForm
                Get
                    Return Me.NoticeForm
                End Get
            End Property

            ''' <summary>
            ''' Most names in this group map one to one onto a class. Only ScheduleForm with
            ''' frmSearch and GridPrintForm with GridPropertiesForm share an object.
            ''' </summary>
            Public ReadOnly Property NameDaysForm() As ItemForm
                Get
                    Return Me.ItemForm
                End Get
            End Property

            Public ReadOnly Property RestoreForm() As BackupForm
                Get
                    Return Me.BackupForm
                End Get
            End Property

            Public ReadOnly Property RegistrationForm() As ActivationForm
                Get
                    Return Me.ActivationForm
                End Get
            End Property

            Public ReadOnly Property Dialog() As LicenseForm
                Get
                    Return Me.LicenseForm
                End Get
            End Property

            ''' <summary>
            ''' PrintForm and frmPrint return objects of two distinct classes, PrintOptionsForm and
            ''' PrintOptionsForm2. Values set on one are not visible on the other.
            ''' </summary>
            Public ReadOnly Property PrintForm() As PrintOptionsForm
                Get
                    Return Me.PrintOptionsForm
                End Get
            End Property

            Public ReadOnly Property frmPrint() As PrintOptionsForm2
                Get
                    Return Me.PrintOptionsForm2
                End Get
            End Property

            Public ReadOnly Property RangeBookingForm() As DateRangeDialog
                Get
                    Return Me.DateRangeDialog
                End Get
            End Property

            ''' <summary>
            ''' ScheduleForm and frmSearch are one SearchForm2 object. Values left on its controls
            ''' through one name are still there through the other until the form is disposed.
            ''' </summary>
            Public ReadOnly Property ScheduleForm() As SearchForm2
                Get
                    Return Me.SearchForm2
                End Get
            End Property

            Public ReadOnly Property frmSearch() As SearchForm2
                Get
                    Return Me.SearchForm2
                End Get
            End Property

            Public ReadOnly Property ExportDialog() As FileSelectForm
                Get
                    Return Me.FileSelectForm
                End Get
            End Property

            Public ReadOnly Property GridPrintForm() As PageLayoutForm
                Get
                    Return Me.PageLayoutForm
                End Get
            End Property

            ''' <summary>
            ''' GridPropertiesForm and GridPrintForm return the same PageLayoutForm. Values set
            ''' through one remain visible through the other.
            ''' </summary>
            Public ReadOnly Property GridPropertiesForm() As PageLayoutForm
                Get
                    Return Me.PageLayoutForm
                End Get
            End Property

            ' The editors that the appointments and reminders views open.
            Public ReadOnly Property AppointmentList() As BookingForm
                Get
                    Return Me.BookingForm
                End Get
            End Property

            ''' <summary>
            ''' AppointmentList and DetailsForm share one BookingForm. Calling ShowDialog through
            ''' one name while it is already visible through the other throws, because a visible
            ''' form cannot be shown modally.
            ''' </summary>
            Public ReadOnly Property DetailsForm() As BookingForm
                Get
                    Return Me.BookingForm
                End Get
            End Property

            Public ReadOnly Property ReminderForm() As EntryForm
                Get
                    Return Me.EntryForm
                End Get
            End Property

            ''' <summary>
            ''' GetPopupForm is a property, not a factory. Like ReminderForm, it returns the one
            ''' shared EntryForm rather than a new popup each time.
            ''' </summary>
            Public ReadOnly Property GetPopupForm() As EntryForm
                Get
                    Return Me.EntryForm
                End Get
            End Property

            Public ReadOnly Property frmFrameZoomModal() As ZoomForm
                Get
                    Return Me.ZoomForm
                End Get
            End Property

            Public ReadOnly Property ContenedorConsulta() As QueryResultsForm
                Get
                    ' ContenedorConsulta is the only name here for QueryResultsForm, and ZoomForm
                    ' likewise has only frmFrameZoomModal.
                    Return Me.QueryResultsForm
                End Get
            End Property

        End Class

    End Module

End Namespace
