''' <summary>
''' Form names used bare (Name.Member) that no class declares: each returns the default instance
''' (My.Forms) of the class it stands for.
''' </summary>
Module FormNames

    ' Views of the tray host (MainForm2) and their host window.
    Public ReadOnly Property VentanaPrincipal() As MainForm
        Get
            ' MainMDIP, MDI_Secreto_Accesos_MDI, Visualizados_Eventos, FormPrincipal and Inicio
            ' return this same MainForm instance, so a field or control set through any of these
            ' six names is seen through all of them.
            Return My.Forms.MainForm
        End Get
    End Property

    Public ReadOnly Property VentanaCitas() As CalendarForm
        Get
            ' My.Forms builds the instance on first read and returns that same one afterwards;
            ' wWelvaren reaches it too.
            Return My.Forms.CalendarForm
        End Get
    End Property

    Public ReadOnly Property FormularioAvisos() As CalendarForm2
        Get
            ' FormularioAvisos, MarquesinaFinalHistorial and frmMain all return this one
            ' CalendarForm2 instance.
            Return My.Forms.CalendarForm2
        End Get
    End Property

    Public ReadOnly Property VentanaContactos() As MainForm4
        Get
            Return My.Forms.MainForm4
        End Get
    End Property

    Public ReadOnly Property VentanaAnotaciones() As AnnotationsForm
        Get
            Return My.Forms.AnnotationsForm
        End Get
    End Property

    Public ReadOnly Property CalendarioDos() As CalendarForm3
        Get
            Return My.Forms.CalendarForm3
        End Get
    End Property

    Public ReadOnly Property DivisionNotas() As NotesForm
        Get
            Return My.Forms.NotesForm
        End Get
    End Property

    ' Windows the tray menu opens.
    Public ReadOnly Property MarquesinaPrincipal() As AuthorizationForm
        Get
            Return My.Forms.AuthorizationForm
        End Get
    End Property

    Public ReadOnly Property MarquesinaFinal() As HolidaysForm
        Get
            ' If a form opened with Show is closed, it is disposed, and the next read through its
            ' property builds a fresh instance, so values set before are lost.
            Return My.Forms.HolidaysForm
        End Get
    End Property

    Public ReadOnly Property MarquesinaFinalHistorial() As CalendarForm2
        Get
            Return My.Forms.CalendarForm2
        End Get
    End Property

    Public ReadOnly Property AjustesCopiasSeguridad() As BackupScheduleForm
        Get
            Return My.Forms.BackupScheduleForm
        End Get
    End Property

    Public ReadOnly Property RestaurarDatos() As BackupForm
        Get
            Return My.Forms.BackupForm
        End Get
    End Property

    Public ReadOnly Property ModificarOnomasticas() As ItemForm
        Get
            ' A form shown with ShowDialog is not disposed on close, so values a caller sets
            ' before showing it stay on the same instance for the next read.
            Return My.Forms.ItemForm
        End Get
    End Property

    Public ReadOnly Property CopiarDatosExter() As ExportForm
        Get
            Return My.Forms.ExportForm
        End Get
    End Property

    Public ReadOnly Property ActualizarPrograma() As UpdateForm
        Get
            Return My.Forms.UpdateForm
        End Get
    End Property

    Public ReadOnly Property VentanaRegistro() As ActivationForm
        Get
            Return My.Forms.ActivationForm
        End Get
    End Property

    Public ReadOnly Property VentanaMicrosoft() As AboutForm
        Get
            Return My.Forms.AboutForm
        End Get
    End Property

    Public ReadOnly Property Temporizador() As MessageForm
        Get
            Return My.Forms.MessageForm
        End Get
    End Property

    Public ReadOnly Property FormularioPassword() As PasswordForm
        Get
            ' frmClave and W_PASSWD return this same PasswordForm, which MainForm3's
            ' TogglePasswordPanel also shows, so its PasswordBox text and DialogResult are shared
            ' by every caller that uses these names.
            Return My.Forms.PasswordForm
        End Get
    End Property

    ' The start gate (AuthorizationForm) and the main window.
    Public ReadOnly Property MainMDIP() As MainForm
        Get
            Return My.Forms.MainForm
        End Get
    End Property

    Public ReadOnly Property MDI_Secreto_Accesos_MDI() As MainForm
        Get
            Return My.Forms.MainForm
        End Get
    End Property

    Public ReadOnly Property frmClave() As PasswordForm
        Get
            Return My.Forms.PasswordForm
        End Get
    End Property

    ' Names used by single forms.
    Public ReadOnly Property Visualizados_Eventos() As MainForm
        Get
            Return My.Forms.MainForm
        End Get
    End Property

    Public ReadOnly Property FormPrincipal() As MainForm
        Get
            Return My.Forms.MainForm
        End Get
    End Property

    Public ReadOnly Property Inicio() As MainForm
        Get
            Return My.Forms.MainForm
        End Get
    End Property

    Public ReadOnly Property W_PASSWD() As PasswordForm
        Get
            Return My.Forms.PasswordForm
        End Get
    End Property

    Public ReadOnly Property frmMain() As CalendarForm2
        Get
            ' frmMain returns CalendarForm2, not MainForm.
            Return My.Forms.CalendarForm2
        End Get
    End Property

    Public ReadOnly Property wWelvaren() As CalendarForm
        Get
            Return My.Forms.CalendarForm
        End Get
    End Property

    Public ReadOnly Property bg_NotasList() As NotesOptionsForm
        Get
            ' bg_NotasList returns NotesOptionsForm, not NotesForm.
            Return My.Forms.NotesOptionsForm
        End Get
    End Property

    Public ReadOnly Property Calendar() As MoonPhaseForm
        Get
            ' The property named Calendar returns the MoonPhaseForm instance.
            Return My.Forms.MoonPhaseForm
        End Get
    End Property

End Module
