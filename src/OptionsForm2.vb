<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class OptionsForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run before any control field is touched. Until it does, every
    ''' WithEvents field below is Nothing.
    ''' </summary>
    Public Sub New()

        'Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()

    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block ensures the base Dispose runs even when disposing the component
        ' container throws.
        Try
            ' Components are released only on an explicit Dispose call, never during finalization.
            ' The Nothing check covers a form whose container was never created.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' The base Form disposal also disposes the child controls, so the controls declared
            ' below need no separate cleanup here.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private _components As System.ComponentModel.IContainer

    ' Files under SixthDatabase that hold the workplace folders (the gate reads the same files),
    ' and the serial that a workplace database must carry in Empresa.NumSerie.
    Private Const TEMPLATEPATH As String = AuthorizationForm.gs_BD_ID_Lugar1
    Private Const DOCPATH As String = AuthorizationForm.gs_BD_ID_Lugar2
    Private Const GSREPPATH As String = AuthorizationForm.gs_BD_ID_Lugar3
    Private Const BACKUPPATH As String = AuthorizationForm.gs_BD_ID_Lugar4
    Private Const NOMBREDATOS As String = AuthorizationForm.gs_BD_ID_Lugar5
    Private Const gs_CtrPos As String = "1"
End Class
