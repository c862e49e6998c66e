''' <summary>
''' Confirms the contact code typed in the booking editor (txtCode, set by the caller together with
''' Origin, the part of the program that asks) before its contacts are read.
''' </summary>
Public Class LookupForm

    Public Origin As String

End Class
