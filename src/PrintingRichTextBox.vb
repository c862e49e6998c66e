Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Imports System.Windows.Forms

''' <summary>
''' A RichTextBox that renders its formatted text onto a printed page.
''' </summary>
Public NotInheritable Class PrintingRichTextBox
	Inherits RichTextBox

	<StructLayout(LayoutKind.Sequential)> _
	Private Structure CHARRANGE
		Public cpMin As Int32
		Public cpMax As Int32
	End Structure

	<StructLayout(LayoutKind.Sequential)> _
	Private Structure FORMATRANGE
		Public hdc As IntPtr
		Public hdcTarget As IntPtr
		Public rc As RECT
		Public rcPage As RECT
		Public chrg As CHARRANGE
	End Structure

	<StructLayout(LayoutKind.Sequential)> _
	Private Structure RECT
		Public Left As Int32
		Public Top As Int32
		Public Right As Int32
		Public Bottom As Int32
	End Structure

	Private Const WM_USER As Int32 = &H400
	''' <summary>
	''' EM_FORMATRANGE makes the control measure or render a character range onto a device context.
	''' </summary>
	Private Const EM_FORMATRANGE As Int32 = WM_USER + 57

	Private Declare Function SendMessage Lib "USER32" Alias "SendMessageA" (ByVal hWnd As IntPtr, ByVal msg As Int32, ByVal wp As IntPtr, ByVal lp As IntPtr) As IntPtr

	'Convert the unit used by the .NET framework (1/100 inch) 
	'and the unit used by Win32 API calls (twips 1/1440 inch) 
	Private Const anInch As Double = 14.4

	' Print the content of the RichTextBox. Store the last character printed.
	Public Function PrintRichText(ByVal charFrom As Int32, ByVal charTo As Int32, ByVal e As System.Drawing.Printing.PrintPageEventArgs) As Int32

		'Indicate character from to character to 
		Dim charRange As CHARRANGE = New CHARRANGE()
		charRange.cpMin = charFrom
		charRange.cpMax = charTo

		'Calculate the area to render and print 
		Dim rectToPrint As RECT = New RECT()
		' Hundredths of an inch times 14.4 give twips, e.g. a 100 margin becomes 1440.
		rectToPrint.Top = CInt(e.MarginBounds.Top * anInch)
		rectToPrint.Bottom = CInt(e.MarginBounds.Bottom * anInch)
		rectToPrint.Left = CInt(e.MarginBounds.Left * anInch)
		rectToPrint.Right = CInt(e.MarginBounds.Right * anInch)

		'Calculate the size of the page 
		Dim rectPage As RECT = New RECT()
		rectPage.Top = CInt(e.PageBounds.Top * anInch)
		rectPage.Bottom = CInt(e.PageBounds.Bottom * anInch)
		rectPage.Left = CInt(e.PageBounds.Left * anInch)
		rectPage.Right = CInt(e.PageBounds.Right * anInch)

		' This handle must be released before the Graphics object is used again.
		Dim hdc As IntPtr = e.Graphics.GetHdc()

		Dim fmtRange As FORMATRANGE = New FORMATRANGE()
		fmtRange.chrg = charRange
		fmtRange.hdc = hdc                   'Use the same DC for measuring and rendering
		fmtRange.hdcTarget = hdc               'Point at printer hDC
		fmtRange.rc = rectToPrint  'Indicate the area on page to print
		fmtRange.rcPage = rectPage       'Indicate size of page

		Dim res As IntPtr = IntPtr.Zero
		Dim wpar As IntPtr = IntPtr.Zero
		' A wParam of 1 renders the text; 0 would only measure it.
		wpar = New IntPtr(1)
		Dim lpar As IntPtr = IntPtr.Zero

		'Allocate the FORMATRANGE structure on the heap 
		lpar = Marshal.AllocCoTaskMem(Marshal.SizeOf(fmtRange))
		' Field order must match the Win32 FORMATRANGE layout the control reads.
		Marshal.StructureToPtr(fmtRange, lpar, False)

		'Send the message for the control to render itself 
		res = SendMessage(Handle, EM_FORMATRANGE, wpar, lpar)

		'Free the heap allocation 
		Marshal.FreeCoTaskMem(lpar)

		e.Graphics.ReleaseHdc(hdc)

		' Where no Win32 rich edit renders the range (under Mono SendMessage answers 0 and draws
		' nothing), the page would never advance: the text is drawn here as plain text instead.
		If res.ToInt32() <= charFrom AndAlso charFrom < charTo Then
			Dim fitted As Integer
			Dim lines As Integer
			Dim rest As String = Text.Substring(charFrom, charTo - charFrom)
			e.Graphics.MeasureString(rest, Font, e.MarginBounds.Size, StringFormat.GenericDefault, fitted, lines)
			e.Graphics.DrawString(rest.Substring(0, Math.Max(fitted, 1)), Font, Brushes.Black, e.MarginBounds, StringFormat.GenericDefault)
			Return charFrom + Math.Max(fitted, 1)
		End If

		' Index of the first character that did not fit; pass it as charFrom for the next page.
		Return res.ToInt32()
	End Function
End Class
