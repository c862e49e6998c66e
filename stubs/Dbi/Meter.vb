' Stand-in for the DBI controls library: Dbi.WinControl.Meter (dbiMeter, a bar of blocks).
Namespace Dbi.WinControl.Meter
    Public Enum enumDisplayStyle
        Blocks
    End Enum

    ''' <summary>Draws a bar of BlockColor blocks (square ones when SquareBlocks) over a
    ''' BackColorFrom-to-BackColor ground, framed by BorderType, with Text when DisplayText.</summary>
    Public Class dbiMeter
        Inherits Control

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
        End Sub

        Public Property BackColorFrom As Color
        Public Property BlockColor As Color = SystemColors.Highlight
        Public Property BorderType As enumBorderType = enumBorderType.Single
        Public Property DisplayStyle As enumDisplayStyle
        Public Property DisplayText As Boolean
        Public Property MaskColor As Color
        Public Property SquareBlocks As Boolean

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            Dim r As Rectangle = ClientRectangle
            If BackColorFrom.IsEmpty Then
                g.Clear(BackColor)
            Else
                FillBox(g, r, BackColorFrom, BackColor, enumFillType.GradientVertical)
            End If
            Dim inner As Rectangle = Rectangle.Inflate(r, -2, -2)
            If inner.Width > 0 AndAlso inner.Height > 0 Then
                Dim size As Integer = If(SquareBlocks, inner.Height, Math.Max(2, inner.Height \ 2))
                Using b As New SolidBrush(BlockColor)
                    Dim x As Integer = inner.Left
                    While x + size <= inner.Right
                        g.FillRectangle(b, x, inner.Top, size, inner.Height)
                        x += size + 1
                    End While
                End Using
                If Not MaskColor.IsEmpty Then
                    Using b As New SolidBrush(Color.FromArgb(80, MaskColor))
                        g.FillRectangle(b, inner)
                    End Using
                End If
            End If
            If DisplayText Then
                Using b As New SolidBrush(ForeColor)
                    g.DrawString(Text, Font, b, r, AlignFormat(ContentAlignment.MiddleCenter))
                End Using
            End If
            DrawBorder(g, r, SystemColors.ControlDark, BorderType)
            MyBase.OnPaint(e)
        End Sub
    End Class
End Namespace
