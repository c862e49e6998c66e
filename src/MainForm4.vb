<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class MainForm4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run first, because every WithEvents field stays Nothing until it
    ''' creates the controls and attaches their handlers.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal e As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the component container
        ' throws, so the form's window handle is still released.
        Try
            ' Owned components are disposed only on an explicit Dispose call; on the finalizer
            ' path e is False, and other managed objects must not be touched then.
            If e AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(e)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These public fields can be written by any other class, and both start at 0 until something
    ''' assigns them.
    ''' </summary>
    Public SelectedRowIndex, NextStartRow As Integer
    ''' <summary>
    ''' Starts as False, because Boolean fields default to False until assigned.
    ''' </summary>
    Public _isSearchActive As Boolean
    Public KeyShortcutsDisabled As Boolean
    ''' <summary>
    ''' Starts at 0.0 until assigned, so code that divides by it or scales with it must handle zero.
    ''' </summary>
    Public NumericSetting As Double

End Class
