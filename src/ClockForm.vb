''' <summary>
''' Asks for the start time that the contact card records (dt.Text, as shown) when its clock
''' button is pressed.
''' </summary>
Public Class ClockForm

End Class
