' Stand-in for Microsoft.VisualBasic.PowerPacks (Visual Basic Power Packs): Shape, LineShape and the
' ShapeContainer control that draws them.
Namespace Microsoft.VisualBasic.PowerPacks
    ''' <summary>A shape drawn by the ShapeContainer that holds it.</summary>
    Public MustInherit Class Shape
        Inherits System.ComponentModel.Component

        Private _borderColor As Color = SystemColors.WindowText
        Private _borderWidth As Integer = 1
        Friend Host As ShapeContainer

        Public Property Name As String
        ''' <summary>The colour a selected shape shows at design time; kept as set.</summary>
        Public Property SelectionColor As Color

        Public Property BorderColor As Color
            Get
                Return _borderColor
            End Get
            Set(ByVal value As Color)
                _borderColor = value
                Changed()
            End Set
        End Property

        Public Property BorderWidth As Integer
            Get
                Return _borderWidth
            End Get
            Set(ByVal value As Integer)
                _borderWidth = value
                Changed()
            End Set
        End Property

        Protected Sub Changed()
            If Host IsNot Nothing Then Host.Invalidate()
        End Sub

        ''' <summary>
        ''' Shapes here only draw themselves when the container paints. Unlike Power Packs shapes,
        ''' they raise no mouse events such as Click and have no Visible switch, so a shape in the
        ''' collection is always painted and a click on it reaches the ShapeContainer itself.
        ''' </summary>
        Friend MustOverride Sub Draw(ByVal g As Graphics)
    End Class

    ''' <summary>A straight line from (X1, Y1) to (X2, Y2) in its container's coordinates.</summary>
    Public Class LineShape
        Inherits Shape

        Private _x1, _y1, _x2, _y2 As Integer

        Public Property X1 As Integer
            Get
                Return _x1
            End Get
            Set(ByVal value As Integer)
                _x1 = value
                Changed()
            End Set
        End Property

        Public Property Y1 As Integer
            Get
                Return _y1
            End Get
            Set(ByVal value As Integer)
                _y1 = value
                Changed()
            End Set
        End Property

        Public Property X2 As Integer
            Get
                Return _x2
            End Get
            Set(ByVal value As Integer)
                _x2 = value
                Changed()
            End Set
        End Property

        Public Property Y2 As Integer
            Get
                Return _y2
            End Get
            Set(ByVal value As Integer)
                _y2 = value
                Changed()
            End Set
        End Property

        Friend Overrides Sub Draw(ByVal g As Graphics)
            Using p As New Pen(BorderColor, Math.Max(1, BorderWidth))
                g.DrawLine(p, _x1, _y1, _x2, _y2)
            End Using
        End Sub
    End Class

    ''' <summary>The shapes of a ShapeContainer.</summary>
    Public Class ShapeCollection
        Inherits System.Collections.ObjectModel.Collection(Of Shape)

        Private ReadOnly _owner As ShapeContainer

        Friend Sub New(ByVal owner As ShapeContainer)
            _owner = owner
        End Sub

        Public Sub AddRange(ByVal shapes As Shape())
            For Each s As Shape In shapes
                Add(s)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Shape)
            MyBase.InsertItem(index, item)
            item.Host = _owner
            _owner.Invalidate()
        End Sub
    End Class

    ''' <summary>
    ''' A see-through control that draws its shapes over its parent's background. It keeps itself
    ''' behind the other controls of its parent, so that it never covers them.
    ''' </summary>
    Public Class ShapeContainer
        Inherits Control

        Private ReadOnly _shapes As ShapeCollection

        Public Sub New()
            _shapes = New ShapeCollection(Me)
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.Transparent
        End Sub

        Public ReadOnly Property Shapes As ShapeCollection
            Get
                Return _shapes
            End Get
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each s As Shape In _shapes
                s.Draw(e.Graphics)
            Next
        End Sub

        Protected Overrides Sub OnParentChanged(ByVal e As EventArgs)
            MyBase.OnParentChanged(e)
            If Parent IsNot Nothing Then
                RemoveHandler Parent.ControlAdded, AddressOf OnSiblingAdded
                AddHandler Parent.ControlAdded, AddressOf OnSiblingAdded
                SendToBack()
            End If
        End Sub

        Private Sub OnSiblingAdded(ByVal sender As Object, ByVal e As ControlEventArgs)
            If e.Control IsNot Me AndAlso Parent Is sender Then SendToBack()
        End Sub
    End Class
End Namespace
