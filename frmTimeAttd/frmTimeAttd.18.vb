' Works out one day of attendance for a flexible schedule on a Windows form: it pairs that day's
' card swipes into in/out rows and counts worked minutes inside the scheduled span, overtime
' minutes inside a window after it, and the minutes short of the schedule. Swipes come from
' TransWork(iDay).InOutTime as "time|code" strings and go through a single loop that carries the
' open stamp-in from one swipe to the next. Each finished pair, stray swipe, holiday or off day
' adds a "date|in|out|work|OT|remarks" row to ProcessedData. Day totals and status return through
' the ByRef arguments, and any exception is written to the warning log instead of being raised.
Partial Public Class frmTimeAttd
    Inherits System.Windows.Forms.Form

#Region "Function and Sub"

    ''' <summary>
    ''' All durations are minutes, and WorkHours, WorkOT and WorkShort are minute totals despite
    ''' their names; swipes are read in list order, code "01" for in and "02" for out.
    ''' </summary>
    Private Sub CalcFlexibleWorkSchd2(ByVal TransStartDate As String, ByVal WorkHour_Hour As Integer, ByVal WorkHour_Min As Integer, ByVal SchdWorkIn As String, ByVal GraceBeforeStart As Integer, ByVal GraceAfterStart As Integer, ByVal BreakDur As Integer, ByVal MaxOTDur As Integer, ByVal MinOTStartDur As Integer, ByVal SchdWorkType As String, ByVal TransWork() As StaffTransWork, ByVal iDay As Integer, ByVal Holiday As ArrayList, ByVal HolTitle As ArrayList, ByRef WorkHours As Decimal, ByRef WorkOT As Decimal, ByRef WorkShort As Decimal, ByRef AttendanceRemarks As String, ByRef ProcessedData As ArrayList)
        Try
            Dim InTime As String = ""
            Dim OutTime As String = ""
            Dim InDuration As Integer = 0
            Dim EndWorkIn As String = ""
            Dim EndWorkOT As String = ""
            Dim StartWorkOT As String = ""
            Dim isValidRecord As Boolean = True
            Dim Remarks As String = ""
            Dim RemarksOut As String = ""
            Dim StampInSWP As String = ""
            Dim StampOutSWP As String = ""
            Dim DayRemarks As String = ""
            Dim CalWorkHours As Decimal = 0
            Dim CalWorkOTHours As Decimal = 0
            Dim HadInTime As Boolean = False
            ' Keeps the first six characters of TransStartDate and appends iDay padded to two
            ' digits, so day 7 ends in "07".
            Dim TransDate As String = (Mid$(TransStartDate,1,6)) & String.Format("{0:00}", iDay)
            Dim ValidDay As Boolean = True
            Dim isWorkingDay As Boolean = True
            Dim HadIDOutGrasePeriod As Boolean = False

            ' Cleared first, so after an exception the caller sees only the totals reached before
            ' the failure.
            WorkHours = 0
            WorkOT = 0
            WorkShort = 0

            ' Span from start to end of the day, break included: 8 h 0 min with a 60-minute break
            ' gives 540, so a 08:00 start ends at 17:00.
            InDuration = (WorkHour_Hour * 60) + WorkHour_Min + BreakDur
            ' A set with no fixed start time ("99:99") starts the day at its first swipe, as in
            ' CalcFlexibleWorkSchd, so lateness does not apply.
            If SchdWorkIn = "99:99" Then SchdWorkIn = If(TransWork(iDay).InOutTime.Count > 0, Split(TransWork(iDay).InOutTime(0), "|")(0), "00:00")
            ' The DateTime is kept as its string form and parsed back by each later
            ' Convert.ToDateTime.
            EndWorkIn = Convert.ToDateTime(SchdWorkIn).AddMinutes(InDuration)
            StartWorkOT = EndWorkIn
            ' Overtime runs from the end of the day for MaxOTDur minutes; a MaxOTDur of 0 leaves
            ' StartWorkOT equal to EndWorkOT, which later turns overtime off.
            EndWorkOT = Convert.ToDateTime(StartWorkOT).AddMinutes(MaxOTDur)

            If SchdWorkType = "Work Day" Then
                ' Holiday is matched on TransDate from its fifth character on, and HolTitle holds
                ' the title at the same index.
                If Holiday.IndexOf(Mid$(TransDate, 5)) >= 0 Then      'Holiday
                    AttendanceRemarks = "Off Day"
                    DayRemarks = HolTitle(Holiday.IndexOf(Mid$(TransDate, 5)))
                    ProcessedData.Add(TransDate & "|"c & InTime & "|"c & OutTime & "|"c & CalWorkHours & "|"c & CalWorkOTHours & "|"c & DayRemarks)
                    ' Holidays and off days skip the shortfall step at the end.
                    ValidDay = False

                ElseIf TransWork(iDay).InOutTime.Count = 0 Then       'Absent
                    ' No row is added, but ValidDay stays True, so the shortfall becomes the full
                    ' day less the break, e.g. 540 - 60 = 480.
                    AttendanceRemarks = "Absent"

                Else

                    For iCount As Integer = 0 To TransWork(iDay).InOutTime.Count - 1
                        ' Part 0 is the time and part 1 the in/out code.
                        Dim TransInOutTime() As String = TransWork(iDay).InOutTime(iCount).ToString.Split("|")
                        CalWorkHours = 0
                        CalWorkOTHours = 0

                        If TransInOutTime(1) = "01" Then        'Stamp In
                            ' A second stamp in while one is still open closes the earlier one as
                            ' an Incomplete row with no out time.
                            If HadInTime = True Then
                                If DayRemarks = "" Then DayRemarks = "Incomplete" Else DayRemarks = DayRemarks & ", Incomplete"
                                ProcessedData.Add(TransDate & "|"c & InTime & "|"c & OutTime & "|"c & CalWorkHours & "|"c & CalWorkOTHours & "|"c & DayRemarks)
                                DayRemarks = ""
                            End If

                            InTime = TransInOutTime(0)
                            ' Working copy of the in time that the overtime checks may move or
                            ' clear; InTime keeps the real swipe.
                            StampInSWP = TransInOutTime(0)
                            HadInTime = True

                            If iCount = 0 Then
                                ' Only the first swipe is checked for lateness: with a start of
                                ' 08:00 and a grace of 10, 08:10 is Valid and 08:11 is Late In. A
                                ' "99:99" start equals this swipe, so it is on time whenever the
                                ' grace is not negative.
                                If DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdWorkIn).AddMinutes(GraceAfterStart), Convert.ToDateTime(InTime)) <= 0 Then                  'Stamp In is within grace period
                                    AttendanceRemarks = "Valid"
                                Else
                                    DayRemarks = "Late for Work"
                                    AttendanceRemarks = "Late In"
                                End If
                            Else
                                ' A later stamp in at or after the end of the day counts only as
                                ' overtime: after the window it is cleared and adds nothing, and
                                ' with no window it is always cleared.
                                If DateDiff(DateInterval.Minute, Convert.ToDateTime(EndWorkIn), Convert.ToDateTime(InTime)) >= 0 Then
                                    If Not StartWorkOT = EndWorkOT Then
                                        If DateDiff(DateInterval.Minute, Convert.ToDateTime(EndWorkOT), Convert.ToDateTime(InTime)) > 0 Then
                                            StampInSWP = ""
                                        ElseIf DateDiff(DateInterval.Minute, Convert.ToDateTime(StartWorkOT), Convert.ToDateTime(InTime)) <= 0 Then
                                            StampInSWP = StartWorkOT
                                        End If
                                    Else
                                        StampInSWP = ""
                                    End If

                                End If

                            End If

                            ' A stamp in as the last swipe has no out to pair with, so it is
                            ' recorded as Incomplete.
                            If iCount = TransWork(iDay).InOutTime.Count - 1 Then
                                OutTime = ""

                                CalWorkHours = 0
                                CalWorkOTHours = 0
                                DayRemarks = "Incomplete"
                                ProcessedData.Add(TransDate & "|"c & InTime & "|"c & OutTime & "|"c & CalWorkHours & "|"c & CalWorkOTHours & "|"c & DayRemarks)
                                DayRemarks = ""
                            End If

                        ElseIf TransInOutTime(1) = "02" Then        'Stamp Out
                            HadInTime = False
                            OutTime = TransInOutTime(0)
                            StampOutSWP = TransInOutTime(0)

                            ' A stamp out as the first swipe has no in, so it gives an Incomplete
                            ' row with zero minutes.
                            If iCount = 0 Then
                                InTime = ""
                                CalWorkHours = 0
                                CalWorkOTHours = 0
                                DayRemarks = "Incomplete"
                                ProcessedData.Add(TransDate & "|"c & InTime & "|"c & OutTime & "|"c & CalWorkHours & "|"c & CalWorkOTHours & "|"c & DayRemarks)
                            Else
                                ' An out at the same time as its in adds no row; the pair is
                                ' simply dropped by the reset below.
                                If InTime <> OutTime Then
                                    If Not InTime = "" Then
                                        ' Worked minutes, by the rule of CalcNormalWorkSchd2 for a day without a
                                        ' lunch window: the pair counts from SchdWorkIn at the earliest up to
                                        ' EndWorkIn at the latest, and a stamp out before EndWorkIn is checked for
                                        ' early out below. As in CalcFlexibleWorkSchd, the break comes off a span
                                        ' over 4 hours. A pair cleared from the overtime window counts nothing.
                                        Dim WorkFrom As String = StampInSWP
                                        ' Time before the scheduled start does not count: an in at
                                        ' 07:40 with an 08:00 start counts from 08:00.
                                        If WorkFrom <> "" AndAlso DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdWorkIn), Convert.ToDateTime(WorkFrom)) < 0 Then WorkFrom = SchdWorkIn
                                        ' The empty branch leaves the work minutes at 0, either
                                        ' for a cleared in time or for an out at or before the
                                        ' start.
                                        If WorkFrom = "" OrElse DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdWorkIn), Convert.ToDateTime(OutTime)) <= 0 Then
                                        ElseIf DateDiff(DateInterval.Minute, Convert.ToDateTime(EndWorkIn), Convert.ToDateTime(OutTime)) < 0 Then
                                            ' Leaving before the end of the day counts up to the
                                            ' out and marks the pair for the early-out check
                                            ' below.
                                            CalWorkHours = DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkFrom), Convert.ToDateTime(StampOutSWP))
                                            HadIDOutGrasePeriod = True
                                        ElseIf DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkFrom), Convert.ToDateTime(EndWorkIn)) >= 0 Then
                                            ' Otherwise work is capped at the end of the day, and
                                            ' time past it goes to overtime instead.
                                            CalWorkHours = DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkFrom), Convert.ToDateTime(EndWorkIn))
                                        End If
                                        ' Example: 08:10 to a 17:30 out with EndWorkIn 17:00
                                        ' counts 530, less a 60 break gives 470.
                                        If CalWorkHours > 240 Then CalWorkHours -= BreakDur

                                        If DateDiff(DateInterval.Minute, Convert.ToDateTime(EndWorkIn), Convert.ToDateTime(OutTime)) >= 0 Then
                                            ' No overtime is counted when either end of the window
                                            ' reads "00:00" or when both ends are equal.
                                            If Not (Not StartWorkOT = "00:00" And Not EndWorkOT = "00:00" And Not StartWorkOT = EndWorkOT) Then
                                            ElseIf Convert.ToDateTime(StartWorkOT) < Convert.ToDateTime(EndWorkOT) Then
                                                If DateDiff(DateInterval.Minute, Convert.ToDateTime(StartWorkOT), Convert.ToDateTime(OutTime)) > 0 Then
                                                    If DateDiff(DateInterval.Minute, Convert.ToDateTime(EndWorkOT), Convert.ToDateTime(OutTime)) > 0 Then StampOutSWP = EndWorkOT
                                                    If DateDiff(DateInterval.Minute, Convert.ToDateTime(StartWorkOT), Convert.ToDateTime(InTime)) < 0 Then StampInSWP = StartWorkOT
                                                    If DateDiff(DateInterval.Minute, Convert.ToDateTime(EndWorkOT), Convert.ToDateTime(InTime)) > 0 Then StampInSWP = EndWorkOT
                                                    ' The pair is clipped to the window. With the window
                                                    ' 17:00-19:00, an in at 08:10 and an out at 18:30
                                                    ' give 17:00 to 18:30, which is 90 minutes.
                                                    CalWorkOTHours = DateDiff(DateInterval.Minute, Convert.ToDateTime(StampInSWP), Convert.ToDateTime(StampOutSWP))
                                                End If
                                            Else
                                                ' Branch for a window whose end is not after its
                                                ' start; here only the in is raised to the window
                                                ' start.
                                                If DateDiff(DateInterval.Minute, Convert.ToDateTime(StartWorkOT), Convert.ToDateTime(OutTime)) > 0 Then
                                                    If DateDiff(DateInterval.Minute, Convert.ToDateTime(StartWorkOT), Convert.ToDateTime(InTime)) < 0 Then StampInSWP = StartWorkOT
                                                    ' Compares strings, not times: an out that sorts at
                                                    ' or before "23:59" is counted directly.
                                                    If OutTime <= "23:59" Then
                                                        CalWorkOTHours = DateDiff(DateInterval.Minute, Convert.ToDateTime(StampInSWP), Convert.ToDateTime(StampOutSWP))
                                                    Else
                                                        If DateDiff(DateInterval.Minute, Convert.ToDateTime(EndWorkOT), Convert.ToDateTime(OutTime)) <= 0 Then
                                                            ' Otherwise the time is counted in two parts across
                                                            ' midnight, in to 23:59 plus one minute plus 0:00 to
                                                            ' the out, and the out is capped at EndWorkOT when
                                                            ' it is later.
                                                            CalWorkOTHours = DateDiff(DateInterval.Minute, Convert.ToDateTime(StampInSWP), Convert.ToDateTime("23:59")) + 1 + DateDiff(DateInterval.Minute, Convert.ToDateTime("0:00"), Convert.ToDateTime(StampOutSWP))
                                                        Else
                                                            CalWorkOTHours = DateDiff(DateInterval.Minute, Convert.ToDateTime(StampInSWP), Convert.ToDateTime("23:59")) + 1 + DateDiff(DateInterval.Minute, Convert.ToDateTime("0:00"), Convert.ToDateTime(EndWorkOT))
                                                        End If
                                                    End If
                                                End If
                                            End If

                                        End If

                                        ' An early out is reported only when no work follows: the
                                        ' pair is the last swipe, or the next swipe is an in at or
                                        ' after the end of the day. Going out and coming back in
                                        ' before then, for example for lunch, adds no remark.
                                        If HadIDOutGrasePeriod = True Then
                                            If iCount = TransWork(iDay).InOutTime.Count - 1 Then
                                                If DayRemarks = "" Then DayRemarks = "Out from Work Early" Else DayRemarks = DayRemarks & ", Out from Work Early"
                                                ' A status other than Valid or Late In is left as it
                                                ' is.
                                                If AttendanceRemarks = "Valid" Then
                                                    AttendanceRemarks = "Early Out"
                                                ElseIf AttendanceRemarks = "Late In" Then
                                                    AttendanceRemarks = "Late In & Early Out"
                                                End If
                                            Else
                                                Dim NextIOTime() As String = TransWork(iDay).InOutTime(iCount + 1).ToString.Split("|")
                                                If NextIOTime(1) = "01" Then      'Check whether the next swip card is stamp in or out
                                                    If DateDiff(DateInterval.Minute, Convert.ToDateTime(EndWorkIn), Convert.ToDateTime(NextIOTime(0))) >= 0 Then
                                                        If DayRemarks = "" Then DayRemarks = "Out from Work Early" Else DayRemarks = DayRemarks & ", Out from Work Early"
                                                        If AttendanceRemarks = "Valid" Then
                                                            AttendanceRemarks = "Early Out"
                                                        ElseIf AttendanceRemarks = "Late In" Then
                                                            AttendanceRemarks = "Late In & Early Out"
                                                        End If
                                                    End If
                                                End If

                                            End If
                                            HadIDOutGrasePeriod = False

                                        End If

                                        ' The row carries any remark built up so far, such as Late
                                        ' for Work from the first swipe, which is then cleared so
                                        ' it appears only once.
                                        ProcessedData.Add(TransDate & "|"c & InTime & "|"c & OutTime & "|"c & CalWorkHours & "|"c & CalWorkOTHours & "|"c & DayRemarks)
                                        DayRemarks = ""

                                        ' Only completed pairs add to the day totals.
                                        WorkHours = WorkHours + CalWorkHours
                                        WorkOT = WorkOT + CalWorkOTHours
                                    Else
                                        ' An out with no open in, such as a second out in a row,
                                        ' gives a zero-minute row marked incomplete, and as an
                                        ' early out when it is last or followed by a late return.
                                        If iCount = TransWork(iDay).InOutTime.Count - 1 Then
                                            DayRemarks = DayRemarks & "Incomplete & Out from Work Early"
                                            AttendanceRemarks = "Early Out"
                                        Else
                                            Dim NextIOTime() As String = TransWork(iDay).InOutTime(iCount + 1).ToString.Split("|")
                                            If NextIOTime(1) = "01" Then      'Check whether the next swip card is stamp in or out
                                                If DateDiff(DateInterval.Minute, Convert.ToDateTime(EndWorkIn), Convert.ToDateTime(NextIOTime(0))) >= 0 Then
                                                    DayRemarks = "Incomplete & Out from Work Early"
                                                    AttendanceRemarks = "Early Out"
                                                End If
                                            Else
                                                DayRemarks = "Incomplete"
                                            End If
                                        End If
                                        ProcessedData.Add(TransDate & "|"c & InTime & "|"c & OutTime & "|"c & CalWorkHours & "|"c & CalWorkOTHours & "|"c & DayRemarks)
                                    End If

                                End If

                            End If

                            ' Clears the pair state so the next stamp in starts a fresh pair.
                            InTime = ""
                            OutTime = ""
                            StampInSWP = ""
                            StampOutSWP = ""
                            CalWorkHours = 0
                            CalWorkOTHours = 0

                        End If
                    Next

                    ' A day with a single swipe, or none, is marked Incomplete overall.
                    If TransWork(iDay).InOutTime.Count <= 1 Then
                        AttendanceRemarks = "Incomplete"
                    End If

                End If

            Else
                ' Any schedule type other than "Work Day" is an off day with one empty row.
                ValidDay = False
                AttendanceRemarks = "Off Day"
                DayRemarks = "Off Day"
                ProcessedData.Add(TransDate & "|"c & InTime & "|"c & OutTime & "|"c & CalWorkHours & "|"c & CalWorkOTHours & "|"c & DayRemarks)
            End If

            If ValidDay = True Then
                ' The scheduled span includes the break. With a span of 540 and 470 worked, the
                ' shortfall is 540 - 470 - 60 = 10. A total between 480 and 539 leaves a negative
                ' WorkShort, e.g. 500 gives -20.
                Dim LastDayTotalHour As Decimal = DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdWorkIn), Convert.ToDateTime(EndWorkIn))
                Dim LastDayBreakTime As Decimal = BreakDur
                If WorkHours < LastDayTotalHour Then
                    WorkShort = (LastDayTotalHour - WorkHours) - LastDayBreakTime
                    If WorkShort < 0 Then
                        Dim UnprocessedCount As String = 1
                    End If
                Else
                    WorkShort = 0
                End If
            End If

        Catch ex As Exception
            ' Rows already added to ProcessedData stay in place, and the ByRef totals keep their
            ' partial values.
            LOG.WriteErrLog(LOG_TYPE.WARNING, "frmTimeAttd - CalcFlexibleWorkSchd2 : " & ex.Message)

        End Try

    End Sub

#End Region
End Class
