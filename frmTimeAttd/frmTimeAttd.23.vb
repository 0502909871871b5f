' Computes, for one attendance day, the hours worked, the shortfall against the schedule and the
' overtime, all from a scheduled shift and one actual clock-in/clock-out pair. The weekday of the
' date selects a schedule row through RetrieveWorkSchedule. Every time string is then normalised
' with FormatTimeStr. Nested branches place the punches relative to the main span In1..Out1 and an
' optional inner gap Out2..In2, which is deducted from scheduled time. Results and the day name
' return through ByRef parameters, rounded to two decimals by Format and converted to Decimal on
' assignment.
#Region "Imports"
Imports System.Data.SqlClient
#End Region

Partial Public Class frmTimeAttd
    Inherits System.Windows.Forms.Form

#Region "Calculate Attendance"

#Region "Calculate Attendance"

    ''' <summary>
    ''' Only the date and the two punch strings are inputs; WorkHours, WorkOT, WorkShort and sDay
    ''' are overwritten on every path, including the error path. The in/out comparisons all use
    ''' same-day times, so a shift or punch past midnight is handled only by the overtime window
    ''' logic near the end.
    ''' </summary>
    Private Sub CalculateEditedWorkingHours_Fix(ByVal WorkSchd As Integer, ByVal sDate As String, ByVal TransWorkIn As String, ByVal TransWorkOut As String, ByRef WorkHours As Decimal, ByRef WorkOT As Decimal, ByRef WorkShort As Decimal, ByRef sDay As String)
        Try
            ' sDate is read as fixed positions: characters 1-4 are the year, 5-6 the month and 7-8
            ' the day, built in the form's calendar. A shorter or non-numeric string throws and
            ' lands in the Catch.
            Dim tDate As DateTime = New DateTime(CInt(Mid(sDate, 1, 4)), CInt(Mid(sDate, 5, 2)), CInt(Mid(sDate, 7, 2)), Me.MyCalendar)
            ' With Monday as the first day, Weekday returns 1 for Monday through 7 for Sunday. The
            ' same number feeds RetrieveWorkSchedule and the day-name Select below.
            Dim Weekday As Integer = Microsoft.VisualBasic.Weekday(tDate, FirstDayOfWeek.Monday)
            Dim WorkTimeIn1, WorkTimeIn2, WorkTimeOut1, WorkTimeOut2, WorkOT1, WorkOT2, WorkType As String
            ' The locals are given values before being passed ByRef, so any slot the schedule
            ' lookup leaves untouched is still a defined string.
            WorkTimeIn1 = vbNullString : WorkTimeIn2 = vbNullString : WorkType = vbNullString : WorkTimeOut1 = vbNullString : WorkTimeOut2 = vbNullString : WorkOT1 = vbNullString : WorkOT2 = vbNullString
            RetrieveWorkSchedule(Weekday, WorkTimeIn1, WorkTimeOut1, WorkTimeIn2, WorkTimeOut2, WorkOT1, WorkOT2, WorkType, WorkSchd, 0, 0)
            ' Normalising here matters because later tests compare against the literal "00:00" and
            ' compare OT bounds as text.
            WorkTimeIn1 = FormatTimeStr(WorkTimeIn1) : WorkTimeOut1 = FormatTimeStr(WorkTimeOut1) : WorkTimeIn2 = FormatTimeStr(WorkTimeIn2) : WorkTimeOut2 = FormatTimeStr(WorkTimeOut2) : WorkOT1 = FormatTimeStr(WorkOT1) : WorkOT2 = FormatTimeStr(WorkOT2)
            TransWorkIn = FormatTimeStr(TransWorkIn) : TransWorkOut = FormatTimeStr(TransWorkOut)

            Select Case Weekday
                Case 1 : sDay = "Monday"
                Case 2 : sDay = "Tuesday"
                Case 3 : sDay = "Wednesday"
                Case 4 : sDay = "Thursday"
                Case 5 : sDay = "Friday"
                Case 6 : sDay = "Saturday"
                Case 7 : sDay = "Sunday"
            End Select

            ' DateDiff(Minute, a, b) is b minus a in minutes, so a result of zero or less means
            ' the employee clocked in at or before the scheduled start. In that case, worked time
            ' is counted from In1 and not from the actual punch.
            If DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeIn1), Convert.ToDateTime(TransWorkIn)) <= 0 Then
                If DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeIn1), Convert.ToDateTime(TransWorkOut)) > 0 Then
                    ' Both second-pair times at "00:00" mark a schedule with no inner gap, so only
                    ' In1..Out1 is measured.
                    If WorkTimeIn2 = "00:00" And WorkTimeOut2 = "00:00" Then
                        If DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeOut1), Convert.ToDateTime(TransWorkOut)) < 0 Then
                            ' The employee left before Out1. For example, with In1 08:00, Out1
                            ' 17:00 and an out punch at 15:00, hours are 420/60 = 7.00 and the
                            ' shortfall is (540-420)/60 = 2.00.
                            WorkHours = Format(DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeIn1), Convert.ToDateTime(TransWorkOut)) / 60, "0.00")
                            WorkShort = Format((DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeIn1), Convert.ToDateTime(WorkTimeOut1)) - DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeIn1), Convert.ToDateTime(TransWorkOut))) / 60, "0.00")
                        ElseIf DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkOut), Convert.ToDateTime(WorkTimeOut1)) <= 0 Then
                            ' An out punch at or after Out1 earns only the scheduled span; time
                            ' past Out1 is counted only through the overtime window.
                            WorkHours = Format(DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeIn1), Convert.ToDateTime(WorkTimeOut1)) / 60, "0.00")
                            WorkShort = 0
                        End If
                    Else
                        ' The branch order assumes Out2 <= In2 <= Out1. The out punch is tested
                        ' against the gap start, then the gap end, then Out1. In this branch the
                        ' employee left before the gap began.
                        If DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeOut2), Convert.ToDateTime(TransWorkOut)) <= 0 Then
                            WorkHours = Format(DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeIn1), Convert.ToDateTime(TransWorkOut)) / 60, "0.00")
                            WorkShort = Format((DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeIn1), Convert.ToDateTime(WorkTimeOut1)) - DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeIn1), Convert.ToDateTime(TransWorkOut)) - DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeOut2), Convert.ToDateTime(WorkTimeIn2))) / 60, "0.00")
                        ElseIf DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeIn2), Convert.ToDateTime(TransWorkOut)) <= 0 Then
                            ' Leaving inside the gap credits time up to the gap start only. The
                            ' shortfall is scheduled span minus credited hours minus gap length.
                            WorkHours = Format(DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeIn1), Convert.ToDateTime(WorkTimeOut2)) / 60, "0.00")
                            WorkShort = Format((DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeIn1), Convert.ToDateTime(WorkTimeOut1)) - DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeIn1), Convert.ToDateTime(WorkTimeOut2)) - DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeOut2), Convert.ToDateTime(WorkTimeIn2))) / 60, "0.00")
                        ElseIf DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeOut1), Convert.ToDateTime(TransWorkOut)) < 0 Then
                            ' For example, with In1 08:00, Out1 17:00, a gap of 12:00-13:00 and an
                            ' out punch at 15:00, hours are (420-60)/60 = 6.00. The shortfall is
                            ' (540-420)/60 = 2.00, which totals the 8 net scheduled hours.
                            WorkHours = Format((DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeIn1), Convert.ToDateTime(TransWorkOut)) - DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeOut2), Convert.ToDateTime(WorkTimeIn2))) / 60, "0.00")
                            WorkShort = Format((DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeIn1), Convert.ToDateTime(WorkTimeOut1)) - DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeIn1), Convert.ToDateTime(TransWorkOut))) / 60, "0.00")
                        ElseIf DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkOut), Convert.ToDateTime(WorkTimeOut1)) <= 0 Then
                            ' A full day is the scheduled span minus the gap, so with the figures
                            ' above that is 8.00 hours and no shortfall.
                            WorkHours = Format((DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeIn1), Convert.ToDateTime(WorkTimeOut1)) - DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeOut2), Convert.ToDateTime(WorkTimeIn2))) / 60, "0.00")
                            WorkShort = 0
                        End If
                    End If
                Else
                    ' The out punch is at or before In1, so nothing in the scheduled span was
                    ' worked.
                    WorkHours = 0 : WorkShort = 0
                End If
            Else
                ' Late arrival: the in punch is after In1 and still before Out1. From here, worked
                ' time is counted from the actual punch instead of In1.
                If DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(WorkTimeOut1)) > 0 Then
                    If WorkTimeIn2 = "00:00" And WorkTimeOut2 = "00:00" Then
                        If DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeOut1), Convert.ToDateTime(TransWorkOut)) < 0 Then
                            WorkHours = Format(DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(TransWorkOut)) / 60, "0.00")
                            ' The shortfall is the scheduled span minus the actual punch span. For
                            ' example, working 09:00-16:00 on a 08:00-17:00 shift gives 7.00 hours
                            ' and 2.00 short.
                            WorkShort = Format((DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeIn1), Convert.ToDateTime(WorkTimeOut1)) - DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(TransWorkOut))) / 60, "0.00")
                        ElseIf DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkOut), Convert.ToDateTime(WorkTimeOut1)) <= 0 Then
                            WorkHours = Format(DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(WorkTimeOut1)) / 60, "0.00")
                            WorkShort = Format((DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeIn1), Convert.ToDateTime(WorkTimeOut1)) - DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(WorkTimeOut1))) / 60, "0.00")
                        End If
                    Else
                        ' A negative result means the late arrival came before the gap started, so
                        ' the gap may still fall within the worked time.
                        If DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeOut2), Convert.ToDateTime(TransWorkIn)) < 0 Then
                            If DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeOut2), Convert.ToDateTime(TransWorkOut)) <= 0 Then
                                WorkHours = Format(DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(TransWorkOut)) / 60, "0.00")
                                WorkShort = Format((DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeIn1), Convert.ToDateTime(WorkTimeOut1)) - DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(TransWorkOut)) - DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeOut2), Convert.ToDateTime(WorkTimeIn2))) / 60, "0.00")
                            ElseIf DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeIn2), Convert.ToDateTime(TransWorkOut)) <= 0 Then
                                WorkHours = Format(DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(WorkTimeOut2)) / 60, "0.00")
                                WorkShort = Format((DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeIn1), Convert.ToDateTime(WorkTimeOut1)) - DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(WorkTimeOut2)) - DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeOut2), Convert.ToDateTime(WorkTimeIn2))) / 60, "0.00")
                            ElseIf DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeOut1), Convert.ToDateTime(TransWorkOut)) < 0 Then
                                ' The out punch falls after the gap, so the gap length is taken
                                ' off the punch span. The shortfall here is computed from the
                                ' punch span without deducting the gap.
                                WorkHours = Format((DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(TransWorkOut)) - DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeOut2), Convert.ToDateTime(WorkTimeIn2))) / 60, "0.00")
                                WorkShort = Format((DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeIn1), Convert.ToDateTime(WorkTimeOut1)) - DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(TransWorkOut))) / 60, "0.00")
                            ElseIf DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkOut), Convert.ToDateTime(WorkTimeOut1)) <= 0 Then
                                WorkHours = Format((DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(WorkTimeOut1)) - DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeOut2), Convert.ToDateTime(WorkTimeIn2))) / 60, "0.00")
                                WorkShort = Format((DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeIn1), Convert.ToDateTime(WorkTimeOut1)) - DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(WorkTimeOut1))) / 60, "0.00")
                            End If
                        Else
                            ' The in punch is after the gap start. Zero or less means it is still
                            ' within the gap, so counting starts at In2.
                            If DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeIn2), Convert.ToDateTime(TransWorkIn)) <= 0 Then
                                If DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeIn2), Convert.ToDateTime(TransWorkOut)) <= 0 Then
                                    ' Both punches fall inside the gap, so nothing is credited and
                                    ' the whole net scheduled time is recorded as short.
                                    WorkHours = 0 : WorkShort = Format((DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeIn1), Convert.ToDateTime(WorkTimeOut1)) - DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeOut2), Convert.ToDateTime(WorkTimeIn2))) / 60, "0.00")
                                ElseIf DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeOut1), Convert.ToDateTime(TransWorkOut)) < 0 Then
                                    ' For example, with a gap of 12:00-13:00, an in punch at 12:30
                                    ' and an out punch at 15:00, hours are 120/60 = 2.00. The
                                    ' shortfall is (540-120-60)/60 = 6.00.
                                    WorkHours = Format(DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeIn2), Convert.ToDateTime(TransWorkOut)) / 60, "0.00")
                                    WorkShort = Format((DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeIn1), Convert.ToDateTime(WorkTimeOut1)) - DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeIn2), Convert.ToDateTime(TransWorkOut)) - DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeOut2), Convert.ToDateTime(WorkTimeIn2))) / 60, "0.00")
                                ElseIf DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkOut), Convert.ToDateTime(WorkTimeOut1)) <= 0 Then
                                    WorkHours = Format(DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeIn2), Convert.ToDateTime(WorkTimeOut1)) / 60, "0.00")
                                    WorkShort = Format((DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeIn1), Convert.ToDateTime(WorkTimeOut1)) - DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeIn2), Convert.ToDateTime(WorkTimeOut1)) - DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeOut2), Convert.ToDateTime(WorkTimeIn2))) / 60, "0.00")
                                End If
                            Else
                                ' The arrival is after the gap ended. This test repeats the
                                ' in-before-Out1 condition already enforced above.
                                If DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeOut1), Convert.ToDateTime(TransWorkIn)) < 0 Then
                                    If DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeOut1), Convert.ToDateTime(TransWorkOut)) < 0 Then
                                        WorkHours = Format(DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(TransWorkOut)) / 60, "0.00")
                                        WorkShort = Format((DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeIn1), Convert.ToDateTime(WorkTimeOut1)) - DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(TransWorkOut)) - DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeOut2), Convert.ToDateTime(WorkTimeIn2))) / 60, "0.00")
                                    ElseIf DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkOut), Convert.ToDateTime(WorkTimeOut1)) <= 0 Then
                                        WorkHours = Format(DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(WorkTimeOut1)) / 60, "0.00")
                                        WorkShort = Format((DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeIn1), Convert.ToDateTime(WorkTimeOut1)) - DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(WorkTimeOut1)) - DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkTimeOut2), Convert.ToDateTime(WorkTimeIn2))) / 60, "0.00")
                                    End If
                                End If

                            End If
                        End If
                    End If
                Else
                    ' The in punch is at or after Out1, so no scheduled time was worked.
                    WorkHours = 0 : WorkShort = 0
                End If

            End If

            ' Equal OT bounds mean the schedule has no overtime window, and overtime becomes zero.
            If WorkOT1 <> WorkOT2 Then
                If Convert.ToDateTime(WorkOT1) < Convert.ToDateTime(WorkOT2) Then
                    ' These bounds are compared as text, which orders correctly only for
                    ' equal-width zero-padded times. For example, with a window of 18:00-21:00, an
                    ' out punch at 19:30 gives 1.50.
                    If TransWorkOut >= WorkOT1 And TransWorkOut <= WorkOT2 Then
                        WorkOT = Format(DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkOT1), Convert.ToDateTime(TransWorkOut)) / 60, "0.00")
                    ElseIf TransWorkOut >= WorkOT1 And TransWorkOut > WorkOT2 Then
                        ' Leaving after the window closes caps overtime at the full window:
                        ' 18:00-21:00 gives 3.00.
                        WorkOT = Format(DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkOT1), Convert.ToDateTime(WorkOT2)) / 60, "0.00")
                    Else
                        WorkOT = 0
                    End If
                Else
                    ' OT1 later than OT2 is read as a window crossing midnight. Here the result is
                    ' assigned without Format, so it is not rounded to two decimals.
                    If TransWorkOut >= WorkOT1 Then
                        WorkOT = DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkOT1), Convert.ToDateTime(TransWorkOut)) / 60
                    ElseIf TransWorkOut <= WorkOT2 Then
                        ' The window runs from OT1 to 23:59, plus 1 minute for midnight, plus
                        ' minutes after 0:00. For example, with OT1 at 22:00 and an out punch at
                        ' 01:00, this is (119+1+60)/60 = 3.00.
                        WorkOT = Format((DateDiff(DateInterval.Minute, Convert.ToDateTime(WorkOT1), Convert.ToDateTime("23:59")) + 1 + DateDiff(DateInterval.Minute, Convert.ToDateTime("0:00"), Convert.ToDateTime(TransWorkOut))) / 60, "0.00")
                    Else
                        WorkOT = 0
                    End If
                End If
            Else
                WorkOT = 0
            End If

            ' Identical in and out strings are treated as a single punch, so no hours or shortfall
            ' are credited even if a branch above set them.
            If TransWorkOut = TransWorkIn Then
                WorkHours = 0
                WorkShort = 0

            End If

            ' Clamping covers combinations the branches do not order, such as an out punch earlier
            ' than the in punch, which would otherwise yield negative hours. Overtime is not
            ' clamped.
            If WorkHours < 0 Then WorkHours = 0
            If WorkShort < 0 Then WorkShort = 0

            ' Lets the form process pending window messages, so the UI keeps updating when many
            ' rows are calculated.
            Application.DoEvents()
        Catch ex As Exception
            ' Any failure, such as a time string Convert.ToDateTime cannot parse, is only logged.
            ' The ByRef outputs are reset to zero and an empty day name.
            WorkHours = 0 : WorkOT = 0 : WorkShort = 0 : sDay = vbNullString
            ' The error is written to the log with the form and method name prefixed, and the
            ' exception is not rethrown to the caller.
            LOG.WriteErrLog(0, "frmTimeAttd - CalculateEditedWorkingHours_Fix : " & ex.Message)
        End Try
    End Sub

#End Region

#End Region
End Class
