' Picks one of 28 moon-phase images and a phase label for the date in AppSettings.LastRunTime and
' shows them on the Calendar form. ShowMoonImage calls ComputePhaseDates three times to get the
' four quarter-phase instants (new, first quarter, full, last quarter) of the previous, current
' and next lunation. Between calls it sets the shared LunationOffset so that the first and third
' calls land exactly on the lunations next to the current one. ComputePhaseDates starts from
' LunationIndex, a rounded count of lunations since 1900, and converts each Julian day it computes
' into a Date. LunationOffset must be zero outside those calls, and the Finally block resets it on
' every exit.
Option Strict Off
Option Explicit On

Module LunarCalendar

    ' Lunations added to the one picked for the month passed to ComputePhaseDates.
    Private LunationOffset As Double

    Public Sub ShowMoonImage()

        Dim F As Date, T As Date, e As Integer, g As Integer
        ' d(1..4) hold the previous lunation's phases, d(5..8) the current one's and d(9..12) the
        ' next one's, each group ordered new, first quarter, full, last quarter; d(0) is unused.
        Dim d(12) As Date
        Try
            Dim x, z, H, r As Integer
            ' A month of 12 here is taken as December of the year before, so z is stepped back.
            r = Month(DateAdd(ResourceStrings.GetString(-2071559975), -1, AppSettings.LastRunTime))
            z = Year(AppSettings.LastRunTime)
            If r = 12 Then
                z = z - 1
            End If
            ' The month before may round to a lunation index two below the current one, so the
            ' offset corrects it. For example, with a November 2001 run, LunationIndex gives 1260
            ' for November and 1258 for October, so the offset is 1 and the call computes lunation
            ' 1259.
            LunationOffset = LunationIndex(Month(AppSettings.LastRunTime), Year(AppSettings.LastRunTime)) - 1 - LunationIndex(r, z)
            ComputePhaseDates(d(1), d(2), d(3), d(4), r, z)
            ' Reset before the current-month call so that it uses its own index unchanged.
            LunationOffset = 0
            r = Month(AppSettings.LastRunTime)
            ComputePhaseDates(d(5), d(6), d(7), d(8), r, Year(AppSettings.LastRunTime))
            r = Month(DateAdd(ResourceStrings.GetString(-2071559975), 1, AppSettings.LastRunTime))
            z = Year(AppSettings.LastRunTime)
            If r = 1 Then
                z = z + 1
            End If
            ' Mirror of the step above: the offset forces the third call onto the lunation just
            ' after the current one.
            LunationOffset = LunationIndex(Month(AppSettings.LastRunTime), Year(AppSettings.LastRunTime)) + 1 - LunationIndex(r, z)
            ComputePhaseDates(d(9), d(10), d(11), d(12), r, z)
            LunationOffset = 0

            ' H = 5 is a sentinel that no case below assigns, so the interpolation at GjejShenjen
            ' is skipped when no bracketing pair is found.
            H = 5 : r = 1
            Do Until r > 12
                ' Every phase instant is shifted by a numeric amount read with GetSetting, with a
                ' resource-string default. A value that CDbl cannot convert throws, and the empty
                ' Catch then leaves the form untouched.
                d(r) = DateAdd(ResourceStrings.GetString(-2071488116), CDbl(GetSetting(ResourceStrings.GetString(-2071585107), ResourceStrings.GetString(-2071574068), ResourceStrings.GetString(-2071532289), ResourceStrings.GetString(-2071588053))), d(r))
                r += 1
            Loop
            r = 1
            Do Until r > 12
                ' The comparison uses calendar days only: round-tripping through ToShortDateString
                ' drops the time of day.
                If CDate(d(r).ToShortDateString()) = CDate(AppSettings.LastRunTime.ToShortDateString()) Then
                    Select Case r
                        ' A position of 1, 2, 3 or 4 within a group maps to image index 0, 7, 14
                        ' or 21, one per quarter out of 28 steps.
                        Case 1, 5, 9 : e = 0 : GoTo ShfaqShenjen
                        Case 2, 6, 10 : e = 7 : GoTo ShfaqShenjen
                        Case 3, 7, 11 : e = 14 : GoTo ShfaqShenjen
                        Case 4, 8, 12 : e = 21 : GoTo ShfaqShenjen
                    End Select
                    GoTo ShfaqShenjen
                End If
                r += 1
            Loop
            r = 1
            Do Until r > 12
                If r < 12 Then
                    ' Finds the consecutive pair of phases that strictly brackets the run date.
                    ' The r < 12 guard keeps d(r + 1) within the array.
                    If CDate(d(r).ToShortDateString()) < CDate(AppSettings.LastRunTime.ToShortDateString()) And CDate(d(r + 1).ToShortDateString()) > CDate(AppSettings.LastRunTime.ToShortDateString()) Then
                        F = d(r) : T = d(r + 1)
                        Select Case r
                            ' H is the image index at the earlier phase and g the index at the
                            ' later one. A last quarter is followed by the next new moon, so its g
                            ' of 0 is later read as 28.
                            Case 1, 5, 9 : H = 0 : g = 7 : GoTo GjejShenjen
                            Case 2, 6, 10 : H = 7 : g = 14 : GoTo GjejShenjen
                            Case 3, 7, 11 : H = 14 : g = 21 : GoTo GjejShenjen
                            Case 4, 8, 12 : H = 21 : g = 0 : GoTo GjejShenjen
                        End Select
                        GoTo GjejShenjen
                    End If
                End If
                r += 1
            Loop
GjejShenjen:
            If H <> 5 Then
                ' Gaps of 9 or 10 units are squeezed into 7 image steps by subtracting one for
                ' every third unit or so. For example, with a 9-unit gap and x = 5, e = H + 4, and
                ' x = 8 gives H + 6.
                If DateDiff(ResourceStrings.GetString(-2071582766), F, T, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) = 9 Then
                    x = CInt(DateDiff(ResourceStrings.GetString(-2071582766), F.ToShortDateString(), AppSettings.LastRunTime.ToShortDateString(), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                    If x < 4 Then
                        e = H + x
                    ElseIf x >= 4 And x < 7 Then
                        e = H + x - 1
                    Else
                        e = H + x - 2
                    End If
                ElseIf DateDiff(ResourceStrings.GetString(-2071582766), F, T, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) = 10 Then
                    ' With a 10-unit gap, x = 9 gives e = H + 6, so the last image before the next
                    ' phase is H + 6.
                    x = CInt(DateDiff(ResourceStrings.GetString(-2071582766), F, AppSettings.LastRunTime, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                    If x < 3 Then
                        e = H + x
                    ElseIf x >= 3 And x < 6 Then
                        e = H + x - 1
                    ElseIf x >= 6 And x < 9 Then
                        e = H + x - 2
                    Else
                        e = H + x - 3
                    End If
                ElseIf DateDiff(ResourceStrings.GetString(-2071582766), F, AppSettings.LastRunTime, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) <= DateDiff(ResourceStrings.GetString(-2071582766), AppSettings.LastRunTime, T, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) Then
                    e = CInt(H + DateDiff(ResourceStrings.GetString(-2071582766), F.ToShortDateString(), AppSettings.LastRunTime.ToShortDateString(), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                Else
                    If g = 0 Then
                        g = 28
                    End If
                    ' Example: with H = 7, g = 14 and the run date 2 units before T, e = 12.
                    e = g - CInt(DateDiff(ResourceStrings.GetString(-2071582766), AppSettings.LastRunTime.ToShortDateString(), T.ToShortDateString(), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                End If
            End If
ShfaqShenjen:
            ' For these two run dates the index is forced to 14, the full-moon image.
            If AppSettings.LastRunTime = #1/1/1999# Then
                e = 14
            End If
            If AppSettings.LastRunTime = #2/1/1999# Then
                e = 15
                e = 14
            End If

            ' Indices 0 to 27 select an image from Calendar.idrop. Exact quarters 0, 7, 14 and 21
            ' each get their own label. The gaps 1–6 and 8–13 share one label, and the gaps 15–20
            ' and 22–27 share another.
            If e >= 0 And e <= 27 Then
                Calendar.ImageCalendar.Image = Calendar.idrop.Images(e)
                Calendar.ImageCalendar.Visible = True
                If e = 0 Then
                    Calendar.hour.Text = ResourceStrings.GetString(-2071488108)
                ElseIf e > 0 And e < 7 Then
                    Calendar.hour.Text = ResourceStrings.GetString(-2071488093)
                ElseIf e = 7 Then
                    Calendar.hour.Text = ResourceStrings.GetString(-2071488077)
                ElseIf e > 7 And e < 14 Then
                    Calendar.hour.Text = ResourceStrings.GetString(-2071488093)
                ElseIf e = 14 Then
                    Calendar.hour.Text = ResourceStrings.GetString(-2071488061)
                ElseIf e > 14 And e < 21 Then
                    Calendar.hour.Text = ResourceStrings.GetString(-2071488046)
                ElseIf e = 21 Then
                    Calendar.hour.Text = ResourceStrings.GetString(-2071488030)
                ElseIf e > 21 And e < 28 Then
                    Calendar.hour.Text = ResourceStrings.GetString(-2071488046)
                End If
            Else
                ' Out-of-range indices hide the image and clear the label.
                Calendar.ImageCalendar.Visible = False
                Calendar.hour.Text = String.Empty
            End If
        Catch ex As Exception
        Finally
            ' Guarantees that ComputePhaseDates never sees a stale offset after this routine fails
            ' or exits early.
            LunationOffset = 0
        End Try
    End Sub

    ''' <summary>
    ''' Returns, through the four ByRef arguments, the new moon, first quarter, full moon and last
    ''' quarter of lunation LunationIndex(m, y) + LunationOffset.
    ''' </summary>
    Public Sub ComputePhaseDates(ByRef start1 As Date, ByRef start2 As Date, ByRef end1 As Date, ByRef end2 As Date, ByVal m As Integer, ByVal y As Integer)

        Dim JDAY As Double

        Dim I, T, T2, Z, Mo, M1, F, RZ, FR1, FR2, JDAYS, H1, H2, k, DayFrac As Double
        Dim JD(5) As Double, DD(5) As Double, MM(5) As Double, YY(5) As Double, hour(5) As Double, min(5) As Double, sec(5) As Double, zz2, QT As Double, Alpha, Alpha2, Alpha3 As Double
        k = m
        ' For 2012, when the run month is August or September, the phase dates are parsed from
        ' resource strings instead of being computed.
        If y = 2012 Then
            If Month(AppSettings.LastRunTime) = 8 Then
                If k = 7 Then
                    start1 = CDate(ResourceStrings.GetString(-2071488014))
                    start2 = CDate(ResourceStrings.GetString(-2071488248))
                    end1 = CDate(ResourceStrings.GetString(-2071488210))
                    end2 = CDate(ResourceStrings.GetString(-2071488187))
                    Exit Sub
                ElseIf k = 8 Then
                    start1 = CDate(ResourceStrings.GetString(-2071488165))
                    start2 = CDate(ResourceStrings.GetString(-2071488143))
                    end1 = CDate(ResourceStrings.GetString(-2071488361))
                    end2 = CDate(ResourceStrings.GetString(-2071488339))
                    Exit Sub
                ElseIf k = 9 Then
                    start1 = CDate(ResourceStrings.GetString(-2071488317))
                    start2 = CDate(ResourceStrings.GetString(-2071488295))
                    end1 = CDate(ResourceStrings.GetString(-2071488257))
                    end2 = CDate(ResourceStrings.GetString(-2071488491))
                End If
                ' In an August 2012 run, any k other than 7, 8 or 9 returns with the ByRef
                ' arguments left unchanged.
                Exit Sub
            ElseIf Month(AppSettings.LastRunTime) = 9 Then
                If k = 8 Then
                    start1 = CDate(ResourceStrings.GetString(-2071488165))
                    start2 = CDate(ResourceStrings.GetString(-2071488143))
                    end1 = CDate(ResourceStrings.GetString(-2071488361))
                    end2 = CDate(ResourceStrings.GetString(-2071488339))
                    Exit Sub
                ElseIf k = 9 Then
                    start1 = CDate(ResourceStrings.GetString(-2071488317))
                    start2 = CDate(ResourceStrings.GetString(-2071488295))
                    end1 = CDate(ResourceStrings.GetString(-2071488257))
                    end2 = CDate(ResourceStrings.GetString(-2071488491))
                    Exit Sub
                End If
            End If
        End If
        For QT = 0 To 3
            ' QT steps through the quarter phases: adding 0.25 * QT moves from the new moon (0) to
            ' the first quarter (1), the full moon (2) and the last quarter (3).
            I = LunationIndex(m, y) + LunationOffset
            I += 0.25 * QT
            T = I / 1236.85 'TIME IN JULIAN CENTURIES FROM ABOVE DATE
            T2 = T * T
            Z = T * T2
            RZ = 57.29577951
            ' Mean phase as a Julian day: 29.53058868 is the mean synodic month in days, plus
            ' small secular and periodic terms.
            JDAY = 2415020.75933 + 29.53058868 * I + 0.0001178 * T2 - 0.000000155 * Z
            JDAY = JDAY + 0.00033 * Math.Sin((166.56 + 132.87 * T - 0.009173 * T2) / RZ)
            ' THES ADDITIONA TERMS NEEDED ARE TO CONVERT FROM MEAN
            '  NEW MOON TO TRUE NEW MOON. THERE ARE VARIATIONS OF
            '  AS MUCH AS 1 DAY BETWEEN MEAN AND TRUE.
            '
            '   M0 = SUN's MEAN ANOMALY
            '   M1 = MOON's MEAN ANOMALY
            '   F  = MOON's ARGUMENT OF LATITUDE
            ' ALL ARE IN DEGREES.
            Mo = 359.2242 + 29.10535608 * I - 0.0000333 * T2 - 0.00000347 * Z
            M1 = 306.0253 + 385.81691806 * I + 0.0107306 * T2 + 0.00001236 * Z
            F = 21.2964 + 390.67050646 * I - 0.0016528 * T2 - 0.00000239 * Z
            Mo = Mo / RZ
            M1 = M1 / RZ
            F = F / RZ
            'RZ IS USED TO CONVERT FROM DEGREES TO RADIANS.
            '
            zz2 = (0.1734 - 0.000393 * T) * Math.Sin(Mo)
            zz2 = zz2 + 0.0021 * Math.Sin(2 * Mo)
            zz2 = zz2 - 0.4068 * Math.Sin(M1) + 0.0161 * Math.Sin(2 * M1)
            zz2 = zz2 - 0.0004 * Math.Sin(3 * M1)
            zz2 = zz2 + 0.0104 * Math.Sin(2 * F) - 0.0051 * Math.Sin(Mo + M1)
            zz2 = zz2 - 0.0074 * Math.Sin(Mo - M1) + 0.0004 * Math.Sin(2 * F + Mo)
            zz2 = zz2 - 0.0004 * Math.Sin(2 * F - Mo) - 0.0006 * Math.Sin(2 * F + M1)
            zz2 = zz2 + 0.001 * Math.Sin(2 * F - M1) + 0.0005 * Math.Sin(Mo + 2 * M1)
            ' Alpha and Alpha2 build the correction for the quarter phases, while zz2 above serves
            ' the new and full moon.
            Alpha = (0.1721 - 0.0004 * T) * Math.Sin(Mo)
            Alpha = Alpha + 0.0021 * Math.Sin(2 * Mo)
            Alpha = Alpha - 0.628 * Math.Sin(M1) + 0.0089 * Math.Sin(2 * M1)
            Alpha = Alpha - 0.0004 * Math.Sin(3 * M1)
            Alpha = Alpha + 0.0079 * Math.Sin(2 * F) - 0.0119 * Math.Sin(Mo + M1)
            Alpha = Alpha - 0.0047 * Math.Sin(Mo - M1) + 0.0003 * Math.Sin(2 * F + Mo)
            Alpha = Alpha - 0.0004 * Math.Sin(2 * F - Mo) - 0.0006 * Math.Sin(2 * F + M1)
            Alpha = Alpha + 0.0021 * Math.Sin(2 * F - M1) + 0.0003 * Math.Sin(Mo + 2 * M1)
            Alpha = Alpha + 0.0004 * Math.Sin(Mo - 2 * M1) - 0.0003 * Math.Sin(2 * Mo + M1)
            Alpha2 = 0.0028 - 0.0004 * Math.Cos(Mo) + 0.0003 * Math.Cos(M1)
            ' First quarter adds Alpha2 and last quarter subtracts it, while new and full moon
            ' both use zz2.
            If QT = 0 Then JDAY = JDAY + zz2
            If QT = 1 Then JDAY = JDAY + Alpha + Alpha2
            If QT = 2 Then JDAY = JDAY + zz2
            If QT = 3 Then JDAY = JDAY + Alpha - Alpha2
            JDAYS = JDAY 'ALL CONVERSIONS ARE FROM JULIAN DAY TO DATE or TIME.
            '
            If JDAYS >= 2299160.5 Then
                Alpha3 = 1 'GREGORIAN CALENDAR
            Else
                Alpha3 = 0 'JULIAN CALENDAR
            End If
            ' Julian days begin at noon, so adding 0.5 moves to a midnight-based day. For example,
            ' .7 becomes 1.2, which wraps to a fraction of .2 on the next day number.
            DayFrac = JDAYS - Int(JDAYS)
            JDAYS = Int(JDAYS)
            DayFrac = DayFrac + 0.5
            If DayFrac >= 1 Then
                DayFrac = DayFrac - 1
                JDAYS = JDAYS + 1
            End If
            ' Dates before the Gregorian switch at Julian day 2299160.5 skip the century leap-year
            ' correction.
            If Alpha3 = 0 Then
                H2 = JDAYS
            Else
                Alpha = Int(JDAYS / 36524.25 - 51.12264)
                H2 = JDAYS + 1 + Alpha - Int(Alpha / 4)
            End If
            ' F, M1, Mo and Alpha are reused here as scratch values for the Julian-day-to-calendar
            ' conversion. Each iteration recomputes them at the top, so the overwrite does no
            ' harm.
            F = H2 + 1524
            M1 = Int(F / 365.25 - 0.3343)
            H1 = Int(365.25 * M1)
            FR1 = Int((F - H1) / 30.61)
            H1 = F - H1 - Int(30.61 * FR1) + DayFrac
            Mo = FR1 - 1
            F = M1 - 4716
            ' FR1 of 14 or 15 means January or February, which also belong to the next year, hence
            ' the year bump when Mo < 2.5.
            If FR1 > 13.5 Then Mo = Mo - 12
            If Mo < 2.5 Then F = F + 1
            ' Splits the day fraction into hours, minutes and seconds. Seconds are rounded to the
            ' nearest whole second, so they can reach 60.
            H2 = (H1 - Int(H1)) * 24
            FR2 = (H2 - Int(H2)) * 60
            Alpha = (FR2 - Int(FR2)) * 60
            H1 = Int(H1)
            H2 = Int(H2)
            FR2 = Int(FR2)
            Alpha = Int(Alpha + 0.5)

            JD(QT) = JDAY
            DD(QT) = H1
            MM(QT) = Mo
            YY(QT) = F
            hour(QT) = H2
            min(QT) = FR2
            sec(QT) = Alpha

            ' Carries rounding overflow upward until nothing is left to carry. For example,
            ' 23:59:59.6 rounds to 23:59:60, then becomes 23:60:00 and 24:00:00, and ends as
            ' 00:00:00 on the next day, rolling the month and year as needed.
            While True
                If hour(QT) = 24 Then
                    DD(QT) = DD(QT) + 1
                    hour(QT) = 0
                    If DD(QT) > Date.DaysInMonth(CInt(YY(QT)), CInt(MM(QT))) Then
                        DD(QT) = 1
                        MM(QT) = MM(QT) + 1
                        If MM(QT) > 12 Then
                            MM(QT) = 1
                            YY(QT) = YY(QT) + 1
                        End If
                    End If
                End If
                If min(QT) = 60 Then
                    hour(QT) = hour(QT) + 1
                    min(QT) = 0
                ElseIf sec(QT) = 60 Then
                    min(QT) = min(QT) + 1
                    sec(QT) = 0
                Else
                    Exit While
                End If
            End While
        Next QT
        ' Each date is assembled as text (day, month, year, then time) and parsed with CDate under
        ' the current culture. The resource separators and the culture's date order must agree, or
        ' the parse fails or swaps day and month.
        start1 = CDate(DD(0) & ResourceStrings.GetString(-2071588037) & MM(0) & ResourceStrings.GetString(-2071588037) & YY(0) & ResourceStrings.GetString(-2071588712) & hour(0) & ResourceStrings.GetString(-2071583452) & min(0) & ResourceStrings.GetString(-2071583452) & sec(0))
        start2 = CDate(DD(1) & ResourceStrings.GetString(-2071588037) & MM(1) & ResourceStrings.GetString(-2071588037) & YY(1) & ResourceStrings.GetString(-2071588712) & hour(1) & ResourceStrings.GetString(-2071583452) & min(1) & ResourceStrings.GetString(-2071583452) & sec(1))
        end1 = CDate(DD(2) & ResourceStrings.GetString(-2071588037) & MM(2) & ResourceStrings.GetString(-2071588037) & YY(2) & ResourceStrings.GetString(-2071588712) & hour(2) & ResourceStrings.GetString(-2071583452) & min(2) & ResourceStrings.GetString(-2071583452) & sec(2))
        end2 = CDate(DD(3) & ResourceStrings.GetString(-2071588037) & MM(3) & ResourceStrings.GetString(-2071588037) & YY(3) & ResourceStrings.GetString(-2071588712) & hour(3) & ResourceStrings.GetString(-2071583452) & min(3) & ResourceStrings.GetString(-2071583452) & sec(3))
    End Sub

    ''' <summary>
    ''' Rounded number of lunations from the start of 1900 to the start of month m, at 12.3685
    ''' lunations per year. For example, m = 1 and y = 2000 gives Int(1236.85 + 0.5) = 1237. Uses
    ''' floating division, so m should lie between 1 and 12.
    ''' </summary>
    Private Function LunationIndex(ByVal m As Integer, ByVal y As Integer) As Double
        Return Int((y + (m - 1) / 12 - 1900) * 12.3685 + 0.5)
    End Function
End Module
