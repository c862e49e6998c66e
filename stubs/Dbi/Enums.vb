' Stand-in for the DBI controls library (Dbi.*): the shared Dbi enums, Dbi.WinControl.enumVisualStyle,
' the button settings the controls expose and the drawing helpers they share.
Namespace Dbi
    Public Enum enumBorderType
        NoBorder
        Flat
        Flat3D
        [Single]
        Solid1px
        Square
        SquareFlat
        Sunken
    End Enum

    Public Enum enumFillType
        Solid
        GradientVertical
        LinearTopLeft_WhiteSmoke
        RightDiagonal
        dbiShading
    End Enum

    Public Enum enumArrowType
        Up
        Down
    End Enum

    Public Enum enumTodayFormat
        Number
        Peeking
        BottomTransparent
    End Enum

    ''' <summary>A list that repaints its owner when items are added or cleared.</summary>
    Public Class dbiCollection(Of T)
        Inherits System.Collections.ObjectModel.Collection(Of T)

        Private ReadOnly _owner As Control

        Friend Sub New(ByVal owner As Control)
            _owner = owner
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
            MyBase.InsertItem(index, item)
            _owner.Invalidate()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            _owner.Invalidate()
        End Sub
    End Class

    Friend Module DbiDraw
        ''' <summary>Fills a box with one colour, or a gradient when a second colour is given.</summary>
        Friend Sub FillBox(ByVal g As Graphics, ByVal r As Rectangle, ByVal color1 As Color, ByVal color2 As Color, ByVal fill As enumFillType)
            If r.Width <= 0 OrElse r.Height <= 0 OrElse color1.IsEmpty Then Return
            If fill = enumFillType.dbiShading Then
                Using b As New Drawing2D.HatchBrush(Drawing2D.HatchStyle.BackwardDiagonal, ControlPaint.Dark(color1), color1)
                    g.FillRectangle(b, r)
                End Using
            ElseIf fill = enumFillType.Solid OrElse color2.IsEmpty OrElse color2 = Color.Transparent Then
                Using b As New SolidBrush(color1)
                    g.FillRectangle(b, r)
                End Using
            Else
                Dim mode As Drawing2D.LinearGradientMode = Drawing2D.LinearGradientMode.Vertical
                If fill <> enumFillType.GradientVertical Then mode = Drawing2D.LinearGradientMode.ForwardDiagonal
                Using b As New Drawing2D.LinearGradientBrush(r, color1, color2, mode)
                    g.FillRectangle(b, r)
                End Using
            End If
        End Sub

        Friend Sub DrawBorder(ByVal g As Graphics, ByVal r As Rectangle, ByVal c As Color, ByVal border As enumBorderType)
            If border = enumBorderType.NoBorder OrElse r.Width <= 0 OrElse r.Height <= 0 Then Return
            If border = enumBorderType.Sunken OrElse border = enumBorderType.Flat3D Then
                ControlPaint.DrawBorder3D(g, r, If(border = enumBorderType.Sunken, Border3DStyle.Sunken, Border3DStyle.Etched))
            Else
                If c.IsEmpty Then c = SystemColors.ControlDark
                Using p As New Pen(c)
                    g.DrawRectangle(p, r.X, r.Y, r.Width - 1, r.Height - 1)
                End Using
            End If
        End Sub

        ''' <summary>First day shown in a month grid: the week start on or before the 1st.</summary>
        Friend Function GridStart(ByVal month As Date, ByVal firstDay As DayOfWeek) As Date
            Dim first As New Date(month.Year, month.Month, 1)
            Return first.AddDays(-((7 + first.DayOfWeek - firstDay) Mod 7))
        End Function

        ''' <summary>Cell i of a grid of cols x rows laid over the area.</summary>
        Friend Function GridCell(ByVal area As Rectangle, ByVal cols As Integer, ByVal rows As Integer, ByVal i As Integer) As Rectangle
            Dim c As Integer = i Mod cols, r As Integer = i \ cols
            Dim x0 As Integer = area.Left + area.Width * c \ cols, x1 As Integer = area.Left + area.Width * (c + 1) \ cols
            Dim y0 As Integer = area.Top + area.Height * r \ rows, y1 As Integer = area.Top + area.Height * (r + 1) \ rows
            Return New Rectangle(x0, y0, x1 - x0, y1 - y0)
        End Function

        ''' <summary>Index of the grid cell under the point, or -1.</summary>
        Friend Function GridCellAt(ByVal area As Rectangle, ByVal cols As Integer, ByVal rows As Integer, ByVal p As Point) As Integer
            If Not area.Contains(p) Then Return -1
            Dim c As Integer = Math.Min(cols - 1, (p.X - area.Left) * cols \ area.Width)
            Dim r As Integer = Math.Min(rows - 1, (p.Y - area.Top) * rows \ area.Height)
            Return r * cols + c
        End Function

        ''' <summary>Day names in week order from the given first day, shortened to len letters.</summary>
        Friend Function DayName(ByVal d As DayOfWeek, ByVal len As Integer) As String
            Dim s As String = Globalization.CultureInfo.CurrentCulture.DateTimeFormat.GetDayName(d)
            If s.Length > len Then s = s.Substring(0, len)
            Return s
        End Function

        Friend Function AlignFormat(ByVal a As ContentAlignment) As StringFormat
            Dim f As New StringFormat()
            Select Case a
                Case ContentAlignment.TopLeft, ContentAlignment.MiddleLeft, ContentAlignment.BottomLeft : f.Alignment = StringAlignment.Near
                Case ContentAlignment.TopCenter, ContentAlignment.MiddleCenter, ContentAlignment.BottomCenter : f.Alignment = StringAlignment.Center
                Case Else : f.Alignment = StringAlignment.Far
            End Select
            Select Case a
                Case ContentAlignment.TopLeft, ContentAlignment.TopCenter, ContentAlignment.TopRight : f.LineAlignment = StringAlignment.Near
                Case ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter, ContentAlignment.MiddleRight : f.LineAlignment = StringAlignment.Center
                Case Else : f.LineAlignment = StringAlignment.Far
            End Select
            Return f
        End Function

        ''' <summary>Shows a print document in a preview window.</summary>
        Friend Sub Preview(ByVal doc As Printing.PrintDocument)
            Using dlg As New PrintPreviewDialog()
                dlg.Document = doc
                dlg.ShowDialog()
            End Using
        End Sub
    End Module
End Namespace

Namespace Dbi.WinControl
    Public Enum enumVisualStyle
        XP
    End Enum

    ''' <summary>Look of a button drawn inside a DBI control (drop, spin, calendar and today buttons).</summary>
    Public Class dbiButton
        Public Property ArrowType As enumArrowType
        Public Property BackColor As Color
        Public Property BackColorTo As Color
        Public Property BorderDown As enumBorderType
        Public Property BorderOver As enumBorderType
        Public Property BorderType As enumBorderType
        Public Property Bounds As Rectangle
        Public Property DialogResult As DialogResult
        Public Property Enabled As Boolean = True
        Public Property FillType As enumFillType
        Public Property Focused As Boolean
        Public Property Font As Font
        Public Property ForeColor As Color
        Public Property OverColor As Color
        Public Property OverColorTo As Color
        Public Property Text As String
        Public Property VisualStyle As enumVisualStyle
    End Class
End Namespace
