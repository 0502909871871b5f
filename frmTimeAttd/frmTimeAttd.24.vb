' Computes, for one staff member on a flexible schedule, the hours worked, the overtime hours and
' the minutes short of the expected finish, from an edited clock-in and clock-out given as "HH:mm"
' strings. The expected finish is the clock-in plus the scheduled hours and break. An early
' arrival is first moved to the start time, or to its early-grace limit when one is set. Results
' go back through the three ByRef arguments. All times are parsed as times on the same day, and
' any exception is logged instead of raised.
Partial Public Class frmTimeAttd
    Inherits Form

    ''' <summary>
    ''' WorkHours and WorkOT come back in hours rounded to two decimals, while WorkShort comes back
    ''' in whole minutes.
    ''' </summary>
    Private Sub CalculateEditedWorkingHours_Flex(Staff As String, _
                                            WorkSchd As Integer, _
                                            sDate As String, _
                                            TransWorkIn As String, _
                                            TransWorkOut As String, _
                                            ByRef WorkHours As Decimal, _
                                            ByRef WorkOT As Decimal, _
                                            ByRef WorkShort As Decimal)
        Try

            Dim StartWorkIN As String = ""
            Dim StartWorkTime As String
            Dim GraceBeforeStart_Min As Integer
            Dim GraceAfterStart As String = ""
            Dim GraceAfterStart_Min As Integer
            Dim BreakDuration As Integer

            Dim WorkHrsAdjByMin As Integer = 0
            Dim WorkHoursWithBrk As String = ""

            Dim TotalWorkHours_Hours As Integer
            Dim TotalWorkHours_Mins As Integer
            Dim MinOTDurationStart As Integer
            Dim MaxOTDuration As Integer

            Dim WorkHrsWithBrk As String = ""

            ' StaffList and WorkSchdSet are read as parallel lists: the staff member's position in
            ' the first picks the schedule key in the second, so a staff member missing from
            ' StaffList throws before the outputs are zeroed.
            TotalWorkHours_Hours = FlexWorkSchd(WorkSchdSet.Item(StaffList.IndexOf(Staff))).TotalWorkHours_Hours
            TotalWorkHours_Mins = FlexWorkSchd(WorkSchdSet.Item(StaffList.IndexOf(Staff))).TotalWorkHours_Min
            StartWorkTime = FormatTimeStr(FlexWorkSchd(WorkSchdSet.Item(StaffList.IndexOf(Staff))).StartWorkTime)
            GraceBeforeStart_Min = FlexWorkSchd(WorkSchdSet.Item(StaffList.IndexOf(Staff))).GraceBeforeStart
            GraceAfterStart_Min = FlexWorkSchd(WorkSchdSet.Item(StaffList.IndexOf(Staff))).GraceAfterStart
            BreakDuration = FlexWorkSchd(WorkSchdSet.Item(StaffList.IndexOf(Staff))).BreakDuration
            MaxOTDuration = FlexWorkSchd(WorkSchdSet.Item(StaffList.IndexOf(Staff))).MaxOTDuration
            MinOTDurationStart = FlexWorkSchd(WorkSchdSet.Item(StaffList.IndexOf(Staff))).MinOTDurationStart
            WorkHours = 0
            WorkOT = 0
            WorkShort = 0

            ' The required span includes the break, e.g. 8 h 0 min with a 60-minute break gives
            ' 540 minutes.
            WorkHrsAdjByMin = (TotalWorkHours_Hours * 60) + TotalWorkHours_Mins + BreakDuration

            ' Expected finish as "HH:mm": a clock-in of 08:15 plus 540 minutes is 1035 minutes,
            ' which gives 17:15.
            WorkHoursWithBrk = String.Format("{0:00}", ((((CInt(Mid(TransWorkIn, 1, 2)) * 60) + CInt(Mid(TransWorkIn, 4, 2)) + WorkHrsAdjByMin) \ 60))) & ":" & _
                            String.Format("{0:00}", ((((CInt(Mid(TransWorkIn, 1, 2)) * 60) + CInt(Mid(TransWorkIn, 4, 2)) + WorkHrsAdjByMin) Mod 60)))

            ' The same finish, kept as minutes from midnight. It stays based on the unadjusted
            ' clock-in and is used for the shortfall on the late and no-start-time paths.
            WorkHrsWithBrk = (CInt(Mid(TransWorkIn, 1, 2)) * 60) + CInt(Mid(TransWorkIn, 4, 2)) + WorkHrsAdjByMin

            ' A finish past midnight is capped so it still parses as a time of day, e.g. 16:00
            ' plus 540 minutes gives 25:00, which becomes 23:59.
            If Mid(WorkHoursWithBrk, 1, 2) > "23" Then WorkHoursWithBrk = "23:59"

            ' Transaction Work Hrs start after start_work_time + Min Duration --> Records Work Hours
            If StartWorkTime <> "99:99" Then

                ' Start Work Time Range
                If GraceBeforeStart_Min <> 0 Then StartWorkIN = String.Format("{0:00}", CInt(((Mid(StartWorkTime, 1, 2) * 60 + CInt(Mid(StartWorkTime, 4, 2)) - GraceBeforeStart_Min) \ 60))) & ":" & _
                                                                String.Format("{0:00}", CInt(((Mid(StartWorkTime, 1, 2) * 60 + CInt(Mid(StartWorkTime, 4, 2)) - GraceBeforeStart_Min) Mod 60)))

                ' Both grace limits are built only when their grace is nonzero, e.g. a start of
                ' 08:00 gives 07:30 with 30 minutes before and 08:15 with 15 minutes after. Each
                ' limit is parsed only on branches guarded by the same nonzero check.
                If GraceAfterStart_Min <> 0 Then GraceAfterStart = String.Format("{0:00}", CInt(((Mid(StartWorkTime, 1, 2) * 60 + CInt(Mid(StartWorkTime, 4, 2)) + GraceAfterStart_Min) \ 60))) & ":" & _
                                                                String.Format("{0:00}", CInt(((Mid(StartWorkTime, 1, 2) * 60 + CInt(Mid(StartWorkTime, 4, 2)) + GraceAfterStart_Min) Mod 60)))


                ' The clock-in is at or before the scheduled start.
                If DateDiff(DateInterval.Minute, Convert.ToDateTime(StartWorkTime), Convert.ToDateTime(TransWorkIn)) <= 0 Then

                    Dim TempTransWorkIN As String = ""

                    If GraceBeforeStart_Min <> 0 Then
                        ' With 30 minutes of early grace and a start of 08:00, a 07:10 clock-in is
                        ' raised to 07:30, while a 07:45 clock-in is kept as it is.
                        If DateDiff(DateInterval.Minute, Convert.ToDateTime(StartWorkIN), Convert.ToDateTime(TransWorkIn)) <= 0 Then
                            TransWorkIn = StartWorkIN
                        End If
                        TempTransWorkIN = StartWorkIN
                    Else
                        ' Without early grace, any early clock-in counts from the scheduled start
                        ' itself.
                        TransWorkIn = StartWorkTime
                        TempTransWorkIN = StartWorkTime
                    End If

                    ' The finish is recomputed from the adjusted clock-in, e.g. 07:30 plus 540
                    ' minutes gives 16:30.
                    WorkHoursWithBrk = String.Format("{0:00}", CInt(((Mid(TransWorkIn, 1, 2) * 60 + Mid(TransWorkIn, 4, 2) + WorkHrsAdjByMin) \ 60))) & ":" & _
                            String.Format("{0:00}", CInt(((Mid(TransWorkIn, 1, 2) * 60 + Mid(TransWorkIn, 4, 2) + WorkHrsAdjByMin) Mod 60)))

                    If Mid(WorkHoursWithBrk, 1, 2) > "23" Then WorkHoursWithBrk = "23:59"

                    ' This checks that the finish lies after the effective start. When the 23:59
                    ' cap pulls it back to or before that start, nothing is credited.
                    If (DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkHoursWithBrk), Convert.ToDateTime(TempTransWorkIN)) < 0) Then

                        If (DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkHoursWithBrk), Convert.ToDateTime(TransWorkOut)) < 0) Then

                            WorkHours = Format(DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(TransWorkOut)) / 60, "0.00")
                            ' Minutes short are the expected finish minus the clock-out, both
                            ' counted from midnight, e.g. 16:30 minus 16:00 gives 30.
                            WorkShort = ((CInt(Mid(TransWorkIn, 1, 2)) * 60) + CInt(Mid(TransWorkIn, 4, 2)) + WorkHrsAdjByMin) - ((CInt(Mid(TransWorkOut, 1, 2)) * 60) + CInt(Mid(TransWorkOut, 4, 2)))
                        Else

                            WorkHours = Format(DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(WorkHoursWithBrk)) / 60, "0.00")
                            WorkShort = 0
                        End If

                    Else

                        WorkHours = 0
                        WorkShort = 0
                    End If
                Else

                    ' A late clock-in is not moved, so the expected finish shifts later by the
                    ' same amount.
                    If DateDiff(DateInterval.Minute, Convert.ToDateTime(StartWorkTime), Convert.ToDateTime(TransWorkIn)) > 0 Then

                        If GraceAfterStart_Min <> 0 Then

                            ' The clock-in falls inside the late-grace window.
                            If (DateDiff(DateInterval.Minute, Convert.ToDateTime(GraceAfterStart), Convert.ToDateTime(TransWorkIn)) <= 0) Then

                                If (DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkHoursWithBrk), Convert.ToDateTime(TransWorkOut)) < 0) Then

                                    WorkHours = Format(DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(TransWorkOut)) / 60, "0.00")
                                    ' With a clock-in of 08:15 and a finish of 17:15, a 16:45
                                    ' clock-out gives 8.50 hours and 1035 minus 1005, which is 30
                                    ' minutes short.
                                    WorkShort = CInt(WorkHrsWithBrk) - ((CInt(Mid(TransWorkOut, 1, 2)) * 60) + CInt(Mid(TransWorkOut, 4, 2)))
                                Else

                                    WorkHours = Format(DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(WorkHoursWithBrk)) / 60, "0.00")
                                    WorkShort = 0

                                End If

                            Else

                                If (DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkHoursWithBrk), Convert.ToDateTime(TransWorkOut)) < 0) Then

                                    WorkHours = Format(DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(TransWorkOut)) / 60, "0.00")
                                    WorkShort = CInt(WorkHrsWithBrk) - ((CInt(Mid(TransWorkOut, 1, 2)) * 60) + CInt(Mid(TransWorkOut, 4, 2)))
                                Else

                                    WorkHours = Format(DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(WorkHoursWithBrk)) / 60, "0.00")
                                    WorkShort = 0
                                End If

                            End If

                        Else

                            If (DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkHoursWithBrk), Convert.ToDateTime(TransWorkOut)) < 0) Then

                                WorkHours = Format(DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(TransWorkOut)) / 60, "0.00")
                                WorkShort = CInt(WorkHrsWithBrk) - ((CInt(Mid(TransWorkOut, 1, 2)) * 60) + CInt(Mid(TransWorkOut, 4, 2)))
                            Else

                                WorkHours = Format(DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(WorkHoursWithBrk)) / 60, "0.00")
                                WorkShort = 0

                            End If
                        End If
                    End If
                End If

            Else

                ' When the start time is "99:99", no start or grace rules apply, and the finish is
                ' taken straight from the actual clock-in.
                If (DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkHoursWithBrk), Convert.ToDateTime(TransWorkOut)) < 0) Then

                    WorkHours = Format(DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(TransWorkOut)) / 60, "0.00")
                    WorkShort = CInt(WorkHrsWithBrk) - ((CInt(Mid(TransWorkOut, 1, 2)) * 60) + CInt(Mid(TransWorkOut, 4, 2)))
                Else

                    WorkHours = Format(DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(WorkHoursWithBrk)) / 60, "0.00")
                    WorkShort = 0
                End If
            End If

            'WorkOT Calculation

            If MaxOTDuration <> 0 Then

                ' Overtime is counted only when the clock-out is strictly after the expected
                ' finish, and only when a maximum is configured.
                If DateTime.Compare(Convert.ToDateTime(WorkHoursWithBrk), Convert.ToDateTime(TransWorkOut)) < 0 Then

                    ' The threshold and the cap are both offsets from the finish in minutes, e.g.
                    ' a finish of 17:15 (1035) with a minimum of 30 and a maximum of 120 gives
                    ' 1065 (17:45) and 1155 (19:15).
                    Dim MaxWorkHrsWithOT_Min As String = (CInt(Mid(WorkHoursWithBrk, 1, 2)) * 60) + CInt(Mid(WorkHoursWithBrk, 4, 2)) + MinOTDurationStart
                    Dim MaxWorkHrsWithOT As String = (CInt(Mid(WorkHoursWithBrk, 1, 2)) * 60) + CInt(Mid(WorkHoursWithBrk, 4, 2)) + MaxOTDuration

                    ' The cap is held within one day: 1439 minutes is 23:59.
                    If CInt(MaxWorkHrsWithOT) > 1439 Then MaxWorkHrsWithOT = "1439"

                    ' A clock-out before the threshold earns no overtime, e.g. 17:30 (1050)
                    ' against 1065.
                    If (CInt(Mid(TransWorkOut, 1, 2)) * 60) + CInt(Mid(TransWorkOut, 4, 2)) >= CInt(MaxWorkHrsWithOT_Min) Then
                        If (CInt(Mid(TransWorkOut, 1, 2)) * 60) + CInt(Mid(TransWorkOut, 4, 2)) >= CInt(MaxWorkHrsWithOT) Then
                            ' A clock-out at or past the cap is credited only up to the cap, so
                            ' 20:00 against a cap of 19:15 gives 2.00 hours.
                            WorkOT = Format(DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkHoursWithBrk), Convert.ToDateTime(String.Format("{0:00}", ((CLng(MaxWorkHrsWithOT) \ 60))) & ":" & _
                                                                            String.Format("{0:00}", (CDbl(MaxWorkHrsWithOT) Mod 60)))) / 60, "0.00")
                        Else
                            ' Between the threshold and the cap, overtime runs from the finish to
                            ' the clock-out, e.g. 18:00 gives 0.75.
                            WorkOT = Format(DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkHoursWithBrk), Convert.ToDateTime(TransWorkOut)) / 60, "0.00")
                        End If
                    Else

                        WorkOT = 0
                    End If
                End If
            End If

            ' Equal clock-in and clock-out count as no work, whichever branch ran. This check uses
            ' the clock-in after any early adjustment.
            If TransWorkOut = TransWorkIn Then
                WorkHours = 0
                WorkShort = 0
            End If
            ' The break is deducted only from spans over four hours, so 8.50 hours with a
            ' 60-minute break becomes 7.50.
            If WorkHours > 4 Then WorkHours -= BreakDuration / 60
            ' A negative shortfall, which can come from the capped or adjusted finishes, is
            ' reported as zero.
            If WorkShort < 0 Then WorkShort = 0

        Catch ex As Exception
            ' Outputs keep whatever values were set before the failure: the zeros from above, or
            ' the caller's values if the schedule lookup threw.
            LOG.WriteErrLog(LOG.LogType.TA, "frmTimeAttd - CalculateEditedWorkingHours_Flex : " & ex.Message)
        End Try

    End Sub

End Class
