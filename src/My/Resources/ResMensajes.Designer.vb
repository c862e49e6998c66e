Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>
    '''  The message strings of ResMensajes_es_ES.resx, read through ResourceHelper's ResourceManager.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module ResMensajes

        Friend ReadOnly Property Str33_NO_HAY_MAS_ELEMENTOS_PARA_AGENDAR() As String
            Get
                Return Global.ResourceHelper.GetResourceManager().GetString("Str33_NO_HAY_MAS_ELEMENTOS_PARA_AGENDAR", Global.ResourceHelper.GetResourceCulture())
            End Get
        End Property

        Friend ReadOnly Property Str34_I_LOCALIZAR_EL_SIGUIENTE() As String
            Get
                Return Global.ResourceHelper.GetResourceManager().GetString("Str34_I_LOCALIZAR_EL_SIGUIENTE", Global.ResourceHelper.GetResourceCulture())
            End Get
        End Property

        Friend ReadOnly Property Str98B() As String
            Get
                Return Global.ResourceHelper.GetResourceManager().GetString("Str98B", Global.ResourceHelper.GetResourceCulture())
            End Get
        End Property
    End Module
End Namespace

Namespace My.Resources.My

    '''<summary>
    '''  The font names shared by the forms' designers (My.Resources.My.Shared), from Resources.resx.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module [Shared]

        Friend ReadOnly Property FuentePredet() As String
            Get
                Return Global.My.Resources.Resources.ResourceManager.GetString("FuentePredet", Global.My.Resources.Resources.Culture)
            End Get
        End Property

        Friend ReadOnly Property FuentePredetNum() As String
            Get
                Return Global.My.Resources.Resources.ResourceManager.GetString("FuentePredetNum", Global.My.Resources.Resources.Culture)
            End Get
        End Property
    End Module
End Namespace
