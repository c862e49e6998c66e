Imports System.Windows.Forms
Imports System
Imports System.IO.File
Imports System.Security.Cryptography

Module AppSettings
    Public SixthDatabase As String
    Public SeventhDatabase As String
    Public FirstDatabase As String
    Public SecondDatabase As String
    Public ThirdDatabase As String
    Public FourthDatabase As String
    Public FifthDatabase As String
    Public IsFormOpen As Boolean = False
    Public IsSearchActive As Boolean = False
    Public IsExporting As Boolean = False
    Public IsSaving As Boolean = False
    Public IsBusy As Boolean = False
    Public LicenseKind As String
    Public LicenseHolder As String
    Public StartupTicks As Long
    Public LastRunTime As Date
    Public NextCheckTime As Date
    Public RetryCount As Integer
    Public NumberFormat As System.Globalization.NumberFormatInfo = System.Globalization.CultureInfo.CurrentCulture.NumberFormat
    Private Culture As System.Globalization.CultureInfo
    Public DateTimeFormat As System.Globalization.DateTimeFormatInfo = System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat
    Public ErrorCaption As String = "Agenda de Vencimientos "
    Public IsLoggedIn As Boolean
    Public IsAdmin As Boolean
    Public IsReadOnly As Boolean
    Public IsLocked As Boolean
    Public IsDirty As Boolean
    Public IsVisible As Boolean
    Public IsReady As Boolean
    Public SelectedIndex As Integer
    Public InvalidIndex As Integer = -1

    Public CurrentUser As String
    Public IsDebugMode As Boolean

End Module
