' Declares a designer-generated form whose constructor builds its controls through
' InitializeComponent and whose Dispose releases its component container before disposing the base
' form.
Imports System.ComponentModel

Imports dbSRV.DB
Imports dbSRV.MyLib
Imports Dbi.MyInterfaces
Imports System.IO.Path
Imports Dbi.MyLib
Imports Dbi.MyLib.ModGeneral
Imports Dbi.MyLib.ModMsgBox
Imports dbSRV.modCNX

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class MainForm3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds components owned by the form; it stays Nothing until something assigns it, so Dispose
    ''' checks it first.
    ''' </summary>
    Private _components As System.ComponentModel.IContainer

    Public CurrentCode As String
    Dim _pageIndex As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base form is disposed even if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
