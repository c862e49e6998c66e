Option Strict On
Option Explicit On


Namespace My
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "10.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
        If My.Application.SaveMySettingsOnExit Then
            My.Settings.Save()
        End If
    End Sub
#End If
#End Region
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                
#If _MyType = "WindowsForms" Then
               If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property
        
        <Global.System.Configuration.DefaultSettingValueAttribute("http://www.dbi4.com/")>  _
        Public Property dbi_website() As String
            Get
                Return CType(Me("dbi_website"),String)
            End Get
            Set
                Me("dbi_website") = value
            End Set
        End Property
        
        <Global.System.Configuration.DefaultSettingValueAttribute("DBI_KEY_PLACEHOLDER_1")>  _
        Public Property dbi0p() As String
            Get
                Return CType(Me("dbi0p"),String)
            End Get
            Set
                Me("dbi0p") = value
            End Set
        End Property
        
        <Global.System.Configuration.DefaultSettingValueAttribute("DBI_KEY_PLACEHOLDER_2")>  _
        Public Property dbiup() As String
            Get
                Return CType(Me("dbiup"),String)
            End Get
            Set
                Me("dbiup") = value
            End Set
        End Property
        
        <Global.System.Configuration.DefaultSettingValueAttribute("E416E96C-91A2-486C-A594-795656166944")>  _
        Public Property ProductGUID() As String
            Get
                Return CType(Me("ProductGUID"),String)
            End Get
            Set
                Me("ProductGUID") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property English_Serial_Numner() As String
            Get
                Return CType(Me("English_Serial_Numner"),String)
            End Get
            Set
                Me("English_Serial_Numner") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Albanian_Serial_Numner() As String
            Get
                Return CType(Me("Albanian_Serial_Numner"),String)
            End Get
            Set
                Me("Albanian_Serial_Numner") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.My.MySettings
            Get
                Return Global.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
