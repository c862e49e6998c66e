''' <summary>
''' Print titles and help file of the print dialogs (PrintOptionsForm, PrintOptionsForm2).
''' </summary>
Module Constantes

    ' Subtitle of the day print, followed by the hour range or "el día completo".
    Public Const ImprimirDiasOpcion As String = "Impresión diaria"
    ' Format of the first and last date of a week or range print, and the text between them.
    Public Const DateWeekFormat As String = "dd/MM/yyyy"
    Public Const dateFormat As String = " al "
    Public Const ArchivoAyuda As String = "Ayuda.chm"

End Module

''' <summary>
''' View shown by the reminders view (CalendarForm2.ViewMode), read by PrintOptionsForm2.
''' </summary>
Public Enum enumVista
    enuVDia = 1
    enuVMes = 2
    enuVSemana = 3
End Enum
