' Works out one day's attendance for a flexible schedule: hours worked, overtime, shortfall and a
' remark, taken from that day's in and out punches. The required day is counted from the actual or
' adjusted punch-in, so the expected punch-out moves with arrival. Holidays, absences and single
' punches are sorted out before any hours are computed. Only "Work Day" schedules go on to the
' grace, short, overtime and break rules. Times are "HH:MM" strings, turned into minutes by hand
' or compared through Convert.ToDateTime on the same date.
Imports System.Data.SqlClient
Imports System.Math

Partial Public Class frmTimeAttd
    Inherits System.Windows.Forms.Form

#Region " Declare Variable And Object To Use "

#End Region

    ''' <summary>
    ''' Reads the punches for day iDay from TransWork and returns the results through the ByRef
    ''' parameters. The grace periods, BreakDur, MaxOTDur and MinOTStartDur are all in minutes, and
    ''' WorkHours, WorkOT and WorkShort are returned in hours.
    ''' </summary>
    Private Sub CalcFlexibleWorkSchd(ByVal TransStartDate As String, ByVal WorkHour_Hour As Integer, ByVal WorkHour_Min As Integer, ByVal SchdWorkIn As String, _
                               ByVal GraceBeforeStart As Integer, ByVal GraceAfterStart As Integer, ByVal BreakDur As Integer, ByVal MaxOTDur As Integer, _
                               ByVal MinOTStartDur As Integer, ByVal SchdWorkType As String, ByVal TransWork(,) As String, ByVal iDay As Integer, _
                               ByVal Holiday As ArrayList, ByVal HolTitle As ArrayList, ByRef TransWorkIn As String, ByRef TransWorkOut As String, _
                               ByRef WorkHours As Decimal, ByRef WorkOT As Decimal, ByRef WorkShort As Decimal, ByRef AttendanceRemarks As String)
        Try
            Dim StartTime As String = "", EndTime As String = ""
            Dim iWorkHourMin As Integer = 0, SchdTransTime As String = "", ValidTime As Boolean = True
            Dim SchdOTEndTime As String

            '----- set transaction IN & OUT
            TransWorkIn = TransWork(iDay, 0)
            ' The array is a reference type, so clearing these cells empties the caller's
            ' TransWork for this day even though it is passed ByVal.
            TransWorkOut = TransWork(iDay, 1)
            TransWork(iDay, 0) = Nothing
            TransWork(iDay, 1) = Nothing
            ' AttendanceRemarks is not reset, so any path that sets no remark leaves the value the
            ' caller passed in.
            WorkHours = 0
            WorkOT = 0
            WorkShort = 0

            ' The break is added so the expected punch-out covers it, for example 8 h 0 min plus a
            ' 60-minute break gives 540 minutes.
            iWorkHourMin = (WorkHour_Hour * 60) + WorkHour_Min + BreakDur

            '----- validate transaction IN/OUT
            If IsValidTransTime(TransWorkIn) = False Then
                ' Malformed punches are replaced with "00:00" so that later parsing cannot fail,
                ' and ValidTime then routes the day to "Incomplete".
                TransWorkIn = "00:00"
                ValidTime = False
            End If
            If IsValidTransTime(TransWorkOut) = False Then
                TransWorkOut = "00:00"
                ValidTime = False
            End If

            If ValidTime = True Then
                ' The holiday key is characters 5 and 6 of TransStartDate followed by the
                ' two-digit day, for example "03" and "07" give "0307". A holiday match returns
                ' only the title and computes no hours.
                If Holiday.IndexOf(Mid(TransStartDate, 5, 2) & String.Format("{0:00}", iDay)) >= 0 Then
                    ' HolTitle is read at the index found in Holiday, so the two lists must be
                    ' kept in parallel order.
                    AttendanceRemarks = HolTitle.Item(Holiday.IndexOf(Mid(TransStartDate, 5, 2) & _
                                                String.Format("{0:00}", iDay)))
                ElseIf TransWorkIn = "" And TransWorkOut = "" Then
                    ' With no punches at all, only a work day counts as "Absent", and any other
                    ' day type is reported by its own name.
                    If SchdWorkType = "Work Day" Then
                        AttendanceRemarks = "Absent"
                    Else
                        AttendanceRemarks = SchdWorkType
                    End If
                ElseIf TransWorkIn = TransWorkOut Or TransWorkIn = "" Or TransWorkOut = "" Then
                    ' A single punch, recorded as both in and out or with the other side empty, earns no hours.
                    AttendanceRemarks = "Incomplete"
                Else
                    '- Shift worked out time by the minimum working hours
                    SchdTransTime = String.Format("{0:00}", CInt(((CDbl(Mid(TransWorkIn, 1, 2)) * 60) + CInt(Mid(TransWorkIn, 4, 2)) + iWorkHourMin) \ 60)) & ":" & _
                                String.Format("{0:00}", CInt(((CDbl(Mid(TransWorkIn, 1, 2)) * 60) + CInt(Mid(TransWorkIn, 4, 2)) + iWorkHourMin) Mod 60))
                    ' This compares strings, so any hour of "24" or more is capped to the last
                    ' minute of the same day.
                    If Mid(SchdTransTime, 1, 2) > "23" Then
                        SchdTransTime = "23:59"
                    End If
                    ' Schedule types other than "Work Day" that have two punches return zero hours
                    ' and keep the incoming remark.
                    If SchdWorkType = "Work Day" Then
                        '----------------------------------------------------------
                        '- Work Day
                        If SchdWorkIn <> "99:99" Then
                            If GraceBeforeStart <> 0 Then
                                ' StartTime is the earliest credited arrival, the scheduled start
                                ' minus GraceBeforeStart, for example 09:00 minus 30 gives 08:30.
                                ' It stays "" when the grace is zero, which is why each later use
                                ' is guarded by the same test.
                                StartTime = String.Format("{0:00}", CInt(((CDbl(Mid(SchdWorkIn, 1, 2)) * 60) + CInt(Mid(SchdWorkIn, 4, 2)) - GraceBeforeStart) \ 60)) & ":" & _
                                            String.Format("{0:00}", CInt(((CDbl(Mid(SchdWorkIn, 1, 2)) * 60) + CInt(Mid(SchdWorkIn, 4, 2)) - GraceBeforeStart) Mod 60))
                            End If
                            If GraceAfterStart <> 0 Then
                                ' EndTime is the latest arrival still treated as on time, for
                                ' example 09:00 plus 15 gives 09:15.
                                EndTime = String.Format("{0:00}", CInt(((CDbl(Mid(SchdWorkIn, 1, 2)) * 60) + CInt(Mid(SchdWorkIn, 4, 2)) + GraceAfterStart) \ 60)) & ":" & _
                                          String.Format("{0:00}", CInt(((CDbl(Mid(SchdWorkIn, 1, 2)) * 60) + CInt(Mid(SchdWorkIn, 4, 2)) + GraceAfterStart) Mod 60))
                            End If
                            ' An arrival at or before the scheduled start is never credited before
                            ' the allowed window, so the expected punch-out is then measured from
                            ' the adjusted arrival.
                            If DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdWorkIn), Convert.ToDateTime(TransWorkIn)) <= 0 Then
                                Dim SchdTransInTime As String = ""
                                If GraceBeforeStart <> 0 Then
                                    If DateDiff(DateInterval.Minute, Convert.ToDateTime(StartTime), Convert.ToDateTime(TransWorkIn)) <= 0 Then
                                        ' For example, with a 09:00 start and 30 minutes of grace,
                                        ' a punch at 08:10 becomes 08:30. A punch between 08:30
                                        ' and 09:00 is kept as it is.
                                        TransWorkIn = StartTime
                                    End If
                                    '----------------------------------
                                    '- transaction work in - start grace before
                                    SchdTransInTime = StartTime
                                Else
                                    '----------------------------------
                                    '- transaction work in - schd work in
                                    TransWorkIn = SchdWorkIn
                                    ' With no early grace, any early arrival is moved up to the
                                    ' scheduled start.
                                    SchdTransInTime = SchdWorkIn
                                End If
                                '----- Calc. Transaction out
                                '- Re-calc Workhour - shift the min working hours FROM schd work in.
                                SchdTransTime = String.Format("{0:00}", CInt(((CDbl(Mid(TransWorkIn, 1, 2)) * 60) + CDbl(Mid(TransWorkIn, 4, 2)) + iWorkHourMin) \ 60)) & ":" & _
                                                String.Format("{0:00}", CInt(((CDbl(Mid(TransWorkIn, 1, 2)) * 60) + CDbl(Mid(TransWorkIn, 4, 2)) + iWorkHourMin) Mod 60))
                                ' The target is rebuilt from the adjusted punch-in, for example
                                ' 08:30 plus 540 gives 17:30, and then capped again at the end of
                                ' the day.
                                If Mid(SchdTransTime, 1, 2) > "23" Then
                                    SchdTransTime = "23:59"
                                End If
                                ' Hours are computed only when the target punch-out comes after
                                ' the credited start. Otherwise the day gets zero hours and "Early
                                ' Out".
                                If DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdTransTime), Convert.ToDateTime(SchdTransInTime)) < 0 Then
                                    '----- transaction out
                                    If DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdTransTime), Convert.ToDateTime(TransWorkOut)) < 0 Then
                                        ' Leaving before the target credits only the time actually
                                        ' present and records the gap as the shortfall, for
                                        ' example 08:30 to 16:30 gives 8.00 hours and 1.00 short.
                                        WorkHours = Format(DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(TransWorkOut)) / 60, "0.00")
                                        '---- Early out (working hours < transaction out)
                                        WorkShort = Format(DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkOut), Convert.ToDateTime(SchdTransTime)) / 60, "0.00")
                                        ' Staying past the target credits hours only up to the
                                        ' target, and any later time can count only through the
                                        ' overtime rules below.
                                        AttendanceRemarks = "Early Out"
                                    Else
                                        '- working hours > schd working hours
                                        WorkHours = Format(DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(SchdTransTime)) / 60, "0.00")
                                        WorkShort = 0
                                        AttendanceRemarks = "Valid"
                                    End If
                                Else
                                    ' Zero hours are recorded here so that the break deduction and
                                    ' overtime logic cannot credit this day.
                                    WorkHours = 0
                                    WorkShort = 0
                                    AttendanceRemarks = "Early Out"
                                End If
                            Else
                                '-----  transaction work in  > schd in
                                If DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdWorkIn), Convert.ToDateTime(TransWorkIn)) > 0 Then
                                    '----- transaction in
                                    If GraceAfterStart <> 0 Then
                                        ' A late arrival that is still within GraceAfterStart is
                                        ' treated as on time. Its hours and target still run from
                                        ' the actual punch-in, because SchdTransTime was computed
                                        ' from it before this branch.
                                        If DateDiff(DateInterval.Minute, Convert.ToDateTime(EndTime), Convert.ToDateTime(TransWorkIn)) <= 0 Then
                                            If DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdTransTime), Convert.ToDateTime(TransWorkOut)) < 0 Then
                                                WorkHours = Format(DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(TransWorkOut)) / 60, "0.00")
                                                WorkShort = Format(DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkOut), Convert.ToDateTime(SchdTransTime)) / 60, "0.00")
                                                AttendanceRemarks = "Early Out"
                                            Else
                                                WorkHours = Format(DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(SchdTransTime)) / 60, "0.00")
                                                WorkShort = 0
                                                AttendanceRemarks = "Valid"
                                            End If
                                        Else
                                            ' An arrival after the grace window is marked late,
                                            ' and the early-out test still uses the target shifted
                                            ' by that late arrival.
                                            If DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdTransTime), Convert.ToDateTime(TransWorkOut)) < 0 Then
                                                WorkHours = Format(DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(TransWorkOut)) / 60, "0.00")
                                                WorkShort = Format(DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkOut), Convert.ToDateTime(SchdTransTime)) / 60, "0.00")
                                                AttendanceRemarks = "Late In & Early Out"
                                            Else
                                                WorkHours = Format(DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(SchdTransTime)) / 60, "0.00")
                                                WorkShort = 0
                                                AttendanceRemarks = "Late In"
                                            End If
                                        End If
                                    Else
                                        '- no late in time allowed (grace after start)
                                        If DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdTransTime), Convert.ToDateTime(TransWorkOut)) < 0 Then
                                            ' With no late grace, any arrival after the scheduled
                                            ' start is marked "Late In".
                                            WorkHours = Format(DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(TransWorkOut)) / 60, "0.00")
                                            WorkShort = Format(DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkOut), Convert.ToDateTime(SchdTransTime)) / 60, "0.00")
                                            AttendanceRemarks = "Late In & Early Out"
                                        Else
                                            WorkHours = Format(DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(SchdTransTime)) / 60, "0.00")
                                            WorkShort = 0
                                            AttendanceRemarks = "Late In"
                                        End If
                                    End If
                                End If
                            End If
                        Else
                            '----- not a shift worker
                            If DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdTransTime), Convert.ToDateTime(TransWorkOut)) < 0 Then
                                ' With a SchdWorkIn of "99:99" there is no scheduled start to
                                ' compare against, so the only test is the punch-out against the
                                ' punch-in plus the required minutes.
                                WorkHours = Format(DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(TransWorkOut)) / 60, "0.00")
                                WorkShort = Format(DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkOut), Convert.ToDateTime(SchdTransTime)) / 60, "0.00")
                                AttendanceRemarks = "Early Out"
                            Else
                                WorkHours = Format(DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(SchdTransTime)) / 60, "0.00")
                                WorkShort = 0
                                AttendanceRemarks = "Valid"
                            End If
                        End If

                        '--------------------------------------------------------
                        '- check for OT Hours ; Max OT Duration
                        If MaxOTDur <> 0 Then
                            ' Overtime is considered only when MaxOTDur is non-zero and the
                            ' punch-out falls after the target.
                            If Convert.ToDateTime(SchdTransTime) < Convert.ToDateTime(TransWorkOut) Then
                                Dim SchdOTStartTime As String
                                ' Minutes past midnight are held in strings and converted back
                                ' with CInt. Here the target plus MinOTStartDur marks when
                                ' overtime becomes payable.
                                SchdOTStartTime = (CInt(Mid(SchdTransTime, 1, 2)) * 60) + _
                                                  CInt(Mid(SchdTransTime, 4, 2)) + MinOTStartDur
                                ' The overtime ceiling is the target plus MaxOTDur, capped at
                                ' 1439, which is 23:59.
                                SchdOTEndTime = (CInt(Mid(SchdTransTime, 1, 2)) * 60) + _
                                                    CInt(Mid(SchdTransTime, 4, 2)) + MaxOTDur
                                If CInt(SchdOTEndTime) > 1439 Then
                                    SchdOTEndTime = "1439"
                                End If

                                ' The minimum only decides whether any overtime is paid, and the
                                ' amount paid is counted from the target. For example, with a
                                ' target of 17:30, MinOTStartDur of 30 and MaxOTDur of 120, a
                                ' punch-out at 18:10 gives 0.67 hours, 17:50 gives 0 and 20:00
                                ' gives 2.00.
                                If (CInt(Mid(TransWorkOut, 1, 2)) * 60) + CInt(Mid(TransWorkOut, 4, 2)) >= CInt(SchdOTStartTime) Then
                                    If ((CInt(Mid(TransWorkOut, 1, 2)) * 60) + CInt(Mid(TransWorkOut, 4, 2))) >= CInt(SchdOTEndTime) Then
                                        ' The capped minute count is turned back into "HH:MM", for
                                        ' example 1170 gives "19:30", so the overtime stops at the
                                        ' ceiling.
                                        WorkOT = Format(DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdTransTime), Convert.ToDateTime(String.Format("{0:00}", CLng(SchdOTEndTime) \ 60) & ":" & String.Format("{0:00}", CDbl(SchdOTEndTime) Mod 60))) / 60, "0.00")
                                    Else
                                        WorkOT = Format(DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdTransTime), Convert.ToDateTime(TransWorkOut)) / 60, "0.00")
                                    End If
                                Else
                                    '- no overtime hours
                                    WorkOT = 0
                                End If
                            End If
                        End If
                        '----------------------------------------------------------
                        If TransWorkOut = TransWorkIn Then
                            WorkHours = 0
                            WorkShort = 0
                            AttendanceRemarks = "Incomplete"
                        End If
                        '--- more than 4 hours 
                        If WorkHours > 4 Then
                            ' The break is taken out only from days over 4 hours, for example 9.00
                            ' minus 60/60 gives 8.00. Shorter days keep their full time.
                            WorkHours = CType(CType(WorkHours, Double) - (BreakDur / 60), Decimal)
                        End If

                        ' The shortfall is floored at zero so that it is never reported as a
                        ' negative amount.
                        If WorkShort < 0 Then
                            WorkShort = 0
                        End If
                    End If
                End If
            Else
                ' A malformed punch on either side makes the whole day "Incomplete", even before
                ' the holiday check is made.
                AttendanceRemarks = "Incomplete"
            End If

        Catch ex As Exception
            ' Errors, such as a time string that cannot be parsed, are only logged. The outputs
            ' keep whatever values were set before the failure, and the punches have already been
            ' cleared from TransWork.
            LOG.WriteErrLog(0, "frmTimeAttd - CalcFlexibleWorkSchd : " & ex.Message)
        End Try
    End Sub

End Class
