''' <summary>
''' The moon phase of the selected day that LunarCalendar.ShowMoonImage sets (as Calendar): the
''' picture from idrop (28 images, one per day of the cycle) and the phase name in hour.
''' </summary>
Public Class MoonPhaseForm

End Class
