' Stand-in for the ComponentOne C1Sizer library (C1.Win.C1Sizer): a plain container panel and a
' component that lays out nothing by itself.
Imports System.ComponentModel

Namespace C1.Win.C1Sizer

    Public Class C1Sizer
        Inherits Panel
        Implements ISupportInitialize

        Public Property GridDefinition As String
        Public Property SplitterWidth As Integer

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class C1SizerLight
        Inherits Component
        Implements ISupportInitialize

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Property ResizeFonts As Boolean

        ' The controls keep the layout their Anchor and Dock give them.
        Public Sub SetAutoResize(ByVal form As Form, ByVal value As Boolean)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
