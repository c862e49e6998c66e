' Gives project code a short way to reach the shared default MySettings instance, which is
' returned directly on each call.
Option Strict On
Option Explicit On

<Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
Friend Module SettingsAccess

    Friend Function GetSettings() As Global.My.MySettings
        Return Global.My.MySettings.Default
    End Function
End Module
