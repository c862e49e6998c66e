' Stand-in for Microsoft.VisualBasic.PowerPacks.Printing (Visual Basic Power Packs): PrintForm, which
' prints the image of a form.
Namespace Microsoft.VisualBasic.PowerPacks.Printing
    Public Class PrintForm
        Inherits System.ComponentModel.Component

        Public Enum PrintOption
            ''' <summary>The whole window, frame included.</summary>
            FullWindow
        End Enum

        ''' <summary>Printer, preview or file, as in PrintDocument.</summary>
        Public Property PrintAction As PrintAction = PrintAction.PrintToPrinter
        Public Property PrinterSettings As New PrinterSettings()

        ''' <summary>Takes the window's image as it is on screen and prints it on one page, shrunk to fit
        ''' the margins.</summary>
        Public Sub Print(ByVal printForm As Form, ByVal printFormOption As PrintOption)
            Dim window As Rectangle = printForm.Bounds
            If printForm.Parent IsNot Nothing Then window = printForm.Parent.RectangleToScreen(window)
            Using image As New Bitmap(Math.Max(1, window.Width), Math.Max(1, window.Height))
                Using g As Graphics = Graphics.FromImage(image)
                    g.CopyFromScreen(window.Location, Point.Empty, window.Size)
                End Using
                Using doc As New PrintDocument()
                    doc.DocumentName = printForm.Text
                    doc.PrinterSettings = PrinterSettings
                    doc.PrinterSettings.PrintToFile = PrintAction = PrintAction.PrintToFile
                    AddHandler doc.PrintPage,
                        Sub(sender As Object, e As PrintPageEventArgs)
                            Dim area As Rectangle = e.MarginBounds
                            Dim scale As Double = Math.Min(1.0, Math.Min(area.Width / image.Width, area.Height / image.Height))
                            e.Graphics.DrawImage(image, area.Left, area.Top, CInt(image.Width * scale), CInt(image.Height * scale))
                        End Sub
                    If PrintAction = PrintAction.PrintToPreview Then
                        Using dlg As New PrintPreviewDialog()
                            dlg.Document = doc
                            dlg.ShowDialog()
                        End Using
                    Else
                        doc.Print()
                    End If
                End Using
            End Using
        End Sub
    End Class
End Namespace

Namespace Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
    ''' <summary>The program imports this namespace but uses nothing from it.</summary>
    Public Module CompatibilityNamespace
    End Module
End Namespace
