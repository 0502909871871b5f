' Works out one day's attendance against a normal work schedule. It takes the day's clock-in and
' clock-out from the transaction array, reads two grace periods from the TimeAttd_Schedule table,
' and returns worked hours, shortfall hours, overtime hours and a remark through ByRef parameters.
' The day is classed first by holiday, missing punches and schedule type. Only a scheduled work
' day gets hours, measured against the scheduled in, lunch and out times, and the grace period
' decides whether an arrival is late. Overtime comes from the scheduled overtime window, including
' one that runs past midnight, and is dropped if it is under the overtime grace period.
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.FileIO

Partial Public Class frmTimeAttd
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' All figures are hours as Decimals, rounded to two places through Format. All times are text
    ''' that Convert.ToDateTime can read, such as "08:00", and a schedule with no lunch uses "00:00"
    ''' for both lunch times. The caller passes the day's punches in TransWork(iDay, 0) and
    ''' TransWork(iDay, 1).
    ''' </summary>
    Private Sub CalcNormalWorkSchd(ByVal TransStartDate As String, ByVal SchdWorkIn As String, ByVal SchdLunchOut As String, ByVal SchdlunchIn As String, ByVal SchdWorkOut As String, ByVal SchdOTStart As String, ByVal SchdOTEnd As String, _
                               ByVal SchdWorkType As String, ByVal TransWork(,) As String, ByVal iDay As Integer, ByVal Holiday As ArrayList, ByVal HolTitle As ArrayList, ByRef TransWorkIn As String, ByRef TransWorkOut As String, ByRef WorkHours As Decimal, _
                               ByRef WorkOT As Decimal, ByRef WorkShort As Decimal, ByRef AttendanceRemarks As String, ByVal WorkSchdSet As String)
        Dim blnValidTransTime As Boolean
        Dim AccessDB As clsDB.clsDatabase
        Dim sSql As String
        Dim alAccessDB As ArrayList
        Dim iGracePeriodWorkIn As Decimal
        Dim iGracePeriodOTStart As Decimal
        Dim sTempA() As String
        Try
            ' Set to False below if either punch fails validation; the day is then Incomplete.
            blnValidTransTime = True

            ' The punches are copied out and then cleared in the array. Arrays pass by reference
            ' even when ByVal, so the caller's TransWork entries for this day are emptied by the
            ' call.
            TransWorkIn = TransWork(iDay, 0)
            TransWorkOut = TransWork(iDay, 1)
            TransWork(iDay, 0) = Nothing
            TransWork(iDay, 1) = Nothing
            ' Nothing on a Decimal is zero, so each output starts at 0. Any branch that sets no
            ' figure leaves it at 0.
            WorkHours = Nothing
            WorkOT = Nothing
            WorkShort = Nothing

            AccessDB = New clsDB.clsDatabase
            AccessDB.DBServer = DBPath

            ' Only the first row returned is used, and its columns come back joined by "|".
            sSql = "SELECT GracePWorkLunchIn,GracePOTValid FROM TimeAttd_Schedule"
            alAccessDB = New ArrayList
            ' On a failed query the sub exits with the outputs already zeroed and
            ' AttendanceRemarks left as the caller passed it.
            If AccessDB.ExecuteSQLQuery(sSql, alAccessDB) = False Then
                MsgBox("Failed to retrive grace period information from database", MsgBoxStyle.Critical)
                LOG.WriteErrLog(LogLevel.[Nothing], "frmTimeAttd - CalcNormalWorkSchd() : " & "Failed to retrieve info from TimeAttd_Schedule table <" & sSql & ">")
                Exit Sub
            Else
                ' With no rows both grace periods stay 0. Any arrival after the scheduled start
                ' then counts as late, and no overtime is dropped for being short.
                If alAccessDB.Count > 0 Then

                    sTempA = Split(alAccessDB(0), "|")
                    ' The work-in grace stays in minutes because it is compared with DateDiff
                    ' minute counts. The overtime grace is turned into hours to match WorkOT, so
                    ' 30 becomes 0.5.
                    iGracePeriodWorkIn = CDec(sTempA(0))
                    iGracePeriodOTStart = CDec(sTempA(1) / 60)
                End If
            End If
            ' A punch that fails IsValidTransTime is replaced with "00:00". The day is then marked
            ' Incomplete, skipping the holiday and schedule checks.
            If IsValidTransTime(TransWorkIn) = False Then
                TransWorkIn = "00:00"
                blnValidTransTime = False
            End If

            If IsValidTransTime(TransWorkOut) = False Then
                TransWorkOut = "00:00"
                blnValidTransTime = False
            End If

            If blnValidTransTime = True Then
                'check whether is holidays
                If (Holiday.IndexOf(Mid(TransStartDate, 5, 2) & String.Format("{0:00}", iDay)) >= 0) Then
                    ' The holiday key is characters 5 and 6 of TransStartDate followed by the day
                    ' as two digits; if those characters are "03" and iDay is 7, the key is
                    ' "0307". A holiday wins over every other case, even with punches present, and
                    ' leaves hours and overtime at zero.
                    AttendanceRemarks = HolTitle(Holiday.IndexOf(Mid(TransStartDate, 5, 2) & String.Format("{0:00}", iDay)))
                ElseIf (TransWorkIn = "" And TransWorkOut = "") Then

                    'check whether is company working day
                    If SchdWorkType = "Work Day" Then
                        ' With neither punch present, a scheduled work day is Absent and any other
                        ' day takes the schedule type as its remark.
                        AttendanceRemarks = "Absent"
                    Else
                        AttendanceRemarks = SchdWorkType
                    End If
                ElseIf TransWorkIn = TransWorkOut Or TransWorkIn = "" Or TransWorkOut = "" Then
                    ' One punch missing, or both punches equal, gives Incomplete with no hours.
                    AttendanceRemarks = "Incomplete"
                ElseIf SchdWorkType = "Work Day" Then

                    ' The late test takes arrival minus scheduled start in minutes and allows up
                    ' to the grace period. With a start of 08:00 and grace 5, a punch at 08:04
                    ' gives 4 and is on time, while 08:06 gives 6 and takes the late branch. In
                    ' the on-time branch, hours are counted from the scheduled start, so arriving
                    ' early adds nothing.
                    If DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdWorkIn), Convert.ToDateTime(TransWorkIn)) <= iGracePeriodWorkIn Then
                        ' An out punch at or before the scheduled start earns no hours and is
                        ' marked Early Out by the Else below.
                        If DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdWorkIn), Convert.ToDateTime(TransWorkOut)) > 0 Then

                            ' Both lunch times at "00:00" mean the schedule has no lunch break.
                            ' For example, with a 08:00 to 17:00 day and an out punch at 16:30,
                            ' hours are 510/60 = 8.50 and shortfall is (540 - 510)/60 = 0.50.
                            If SchdlunchIn = "00:00" And SchdLunchOut = "00:00" Then
                                If DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdWorkOut), Convert.ToDateTime(TransWorkOut)) < 0 Then
                                    WorkHours = Format((DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdWorkIn), Convert.ToDateTime(TransWorkOut))) / 60, "0.00")
                                    WorkShort = Format(((DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdWorkIn), Convert.ToDateTime(SchdWorkOut))) - (DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdWorkIn), Convert.ToDateTime(TransWorkOut)))) / 60, "0.00")
                                    AttendanceRemarks = "Early Out"
                                ElseIf DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkOut), Convert.ToDateTime(SchdWorkOut)) <= 0 Then
                                    ' Leaving at or after the scheduled end credits the full
                                    ' scheduled span and no more. Time past the end counts only
                                    ' through the overtime step below.
                                    WorkHours = Format((DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdWorkIn), Convert.ToDateTime(SchdWorkOut))) / 60, "0.00")
                                    AttendanceRemarks = "Valid"
                                    WorkShort = Nothing

                                End If
                            Else
                                ' With a lunch break, the out punch falls in one of four bands: by
                                ' lunch start, during lunch, before the scheduled end, or at or
                                ' after it. The shortfall removes the lunch length so that lunch
                                ' is not counted as missed time.
                                If DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdLunchOut), Convert.ToDateTime(TransWorkOut)) <= 0 Then
                                    WorkHours = Format((DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdWorkIn), Convert.ToDateTime(TransWorkOut))) / 60, "0.00")
                                    WorkShort = Format(((DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdWorkIn), Convert.ToDateTime(SchdWorkOut))) - (DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdWorkIn), Convert.ToDateTime(TransWorkOut))) - (DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdLunchOut), Convert.ToDateTime(SchdlunchIn)))) / 60, "0.00")
                                    AttendanceRemarks = "Early Out"
                                ElseIf DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdlunchIn), Convert.ToDateTime(TransWorkOut)) <= 0 Then
                                    ' Leaving during lunch credits only the morning, up to lunch
                                    ' start.
                                    WorkHours = Format(((DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdWorkIn), Convert.ToDateTime(SchdLunchOut))) / 60), "0.00")
                                    WorkShort = Format(((DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdWorkIn), Convert.ToDateTime(SchdWorkOut))) - (DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdWorkIn), Convert.ToDateTime(SchdLunchOut))) - (DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdLunchOut), Convert.ToDateTime(SchdlunchIn)))) / 60, "0.00")
                                    AttendanceRemarks = "Early Out"
                                ElseIf DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdWorkOut), Convert.ToDateTime(TransWorkOut)) < 0 Then
                                    ' Example: a 08:00 to 17:00 day with lunch from 12:00 to 13:00
                                    ' and an out punch at 16:00. Hours are (480 - 60)/60 = 7.00
                                    ' and shortfall is (540 - 480)/60 = 1.00, with the lunch hour
                                    ' inside both spans.
                                    WorkHours = Format((DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdWorkIn), Convert.ToDateTime(TransWorkOut)) - DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdLunchOut), Convert.ToDateTime(SchdlunchIn))) / 60, "0.00")
                                    WorkShort = Format(((DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdWorkIn), Convert.ToDateTime(SchdWorkOut))) - (DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdWorkIn), Convert.ToDateTime(TransWorkOut)))) / 60, "0.00")
                                    AttendanceRemarks = "Early Out"
                                ElseIf DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkOut), Convert.ToDateTime(SchdWorkOut)) <= 0 Then
                                    ' A full day is the scheduled span less lunch, so (540 -
                                    ' 60)/60 = 8.00 for the example schedule.
                                    WorkHours = Format((DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdWorkIn), Convert.ToDateTime(SchdWorkOut)) - DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdLunchOut), Convert.ToDateTime(SchdlunchIn))) / 60, "0.00")
                                    AttendanceRemarks = "Valid"
                                    WorkShort = Nothing
                                End If
                            End If
                        Else
                            WorkHours = Nothing
                            WorkShort = Nothing
                            AttendanceRemarks = "Early Out"
                        End If
                    Else

                        ' A late arrival earns time only if the punch is before the scheduled end.
                        ' Here hours start from the actual arrival instead of the scheduled start.
                        If DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(SchdWorkOut)) > 0 Then
                            If SchdlunchIn = "00:00" And SchdLunchOut = "00:00" Then
                                If DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdWorkOut), Convert.ToDateTime(TransWorkOut)) < 0 Then
                                    ' Example without lunch: a 08:00 to 17:00 day, in at 09:00 and
                                    ' out at 16:00. Hours are 7.00, shortfall is (540 - 420)/60 =
                                    ' 2.00, and the remark is Late In & Early Out.
                                    WorkHours = Format(((DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(TransWorkOut))) / 60), "0.00")
                                    WorkShort = Format(((DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdWorkIn), Convert.ToDateTime(SchdWorkOut))) - (DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(TransWorkOut)))) / 60, "0.00")
                                    AttendanceRemarks = "Late In & Early Out"
                                ElseIf DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkOut), Convert.ToDateTime(SchdWorkOut)) <= 0 Then
                                    WorkHours = Format(((DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(SchdWorkOut))) / 60), "0.00")
                                    WorkShort = Format(((DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdWorkIn), Convert.ToDateTime(SchdWorkOut))) - (DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(SchdWorkOut)))) / 60, "0.00")
                                    AttendanceRemarks = "Late In"

                                End If
                            Else
                                ' An arrival before lunch start uses the same four out-punch bands
                                ' as the on-time case, measured from the actual arrival.
                                If DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdLunchOut), Convert.ToDateTime(TransWorkIn)) < 0 Then
                                    If DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdLunchOut), Convert.ToDateTime(TransWorkOut)) <= 0 Then
                                        WorkHours = Format(((DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(TransWorkOut))) / 60), "0.00")
                                        WorkShort = Format(((DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdWorkIn), Convert.ToDateTime(SchdWorkOut))) - (DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(TransWorkOut))) - (DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdLunchOut), Convert.ToDateTime(SchdlunchIn)))) / 60, "0.00")
                                        AttendanceRemarks = "Late In & Early Out"
                                    ElseIf DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdlunchIn), Convert.ToDateTime(TransWorkOut)) <= 0 Then
                                        WorkHours = Format(((DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(SchdLunchOut))) / 60), "0.00")
                                        WorkShort = Format(((DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdWorkIn), Convert.ToDateTime(SchdWorkOut))) - (DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(SchdLunchOut))) - (DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdLunchOut), Convert.ToDateTime(SchdlunchIn)))) / 60, "0.00")
                                        AttendanceRemarks = "Late In & Early Out"
                                    ElseIf DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdWorkOut), Convert.ToDateTime(TransWorkOut)) < 0 Then
                                        WorkHours = Format(((DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(TransWorkOut)) - DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdLunchOut), Convert.ToDateTime(SchdlunchIn))) / 60), "0.00")
                                        WorkShort = Format(((DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdWorkIn), Convert.ToDateTime(SchdWorkOut))) - (DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(TransWorkOut)))) / 60, "0.00")
                                        AttendanceRemarks = "Late In & Early Out"
                                    ElseIf DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkOut), Convert.ToDateTime(SchdWorkOut)) <= 0 Then
                                        WorkHours = Format(((DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(SchdWorkOut)) - (DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdLunchOut), Convert.ToDateTime(SchdlunchIn)))) / 60), "0.00")
                                        WorkShort = Format(((DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdWorkIn), Convert.ToDateTime(SchdWorkOut))) - (DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(SchdWorkOut)))) / 60, "0.00")
                                        AttendanceRemarks = "Late In"
                                    End If
                                Else
                                    ' For an arrival during lunch, work is counted from lunch end,
                                    ' so the lunch period is not credited. An out punch still
                                    ' within lunch earns nothing, and the shortfall is the whole
                                    ' scheduled day less lunch.
                                    If DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdlunchIn), Convert.ToDateTime(TransWorkIn)) <= 0 Then
                                        If DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdlunchIn), Convert.ToDateTime(TransWorkOut)) <= 0 Then
                                            WorkHours = Nothing
                                            WorkShort = Format(((DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdWorkIn), Convert.ToDateTime(SchdWorkOut))) - (DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdLunchOut), Convert.ToDateTime(SchdlunchIn)))) / 60, "0.00")
                                            AttendanceRemarks = "Late In & Early Out"
                                        Else
                                            If DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdWorkOut), Convert.ToDateTime(TransWorkOut)) < 0 Then
                                                WorkHours = Format(((DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdlunchIn), Convert.ToDateTime(TransWorkOut))) / 60), "0.00")
                                                WorkShort = Format(((DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdWorkIn), Convert.ToDateTime(SchdWorkOut))) - (DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdlunchIn), Convert.ToDateTime(TransWorkOut))) - (DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdLunchOut), Convert.ToDateTime(SchdlunchIn)))) / 60, "0.00")
                                                AttendanceRemarks = "Late In & Early Out"
                                            ElseIf DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkOut), Convert.ToDateTime(SchdWorkOut)) <= 0 Then
                                                WorkHours = Format(((DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdlunchIn), Convert.ToDateTime(SchdWorkOut))) / 60), "0.00")
                                                WorkShort = Format(((DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdWorkIn), Convert.ToDateTime(SchdWorkOut))) - (DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdlunchIn), Convert.ToDateTime(SchdWorkOut))) - (DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdLunchOut), Convert.ToDateTime(SchdlunchIn)))) / 60, "0.00")
                                                AttendanceRemarks = "Late In"
                                            End If
                                        End If
                                    Else
                                        ' For an arrival after lunch, only the afternoon from the
                                        ' actual arrival counts, and the lunch length is still
                                        ' taken off the shortfall.
                                        If DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdWorkOut), Convert.ToDateTime(TransWorkIn)) < 0 Then
                                            If DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdWorkOut), Convert.ToDateTime(TransWorkOut)) < 0 Then
                                                WorkHours = Format(((DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(TransWorkOut))) / 60), "0.00")
                                                WorkShort = Format(((DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdWorkIn), Convert.ToDateTime(SchdWorkOut))) - (DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(TransWorkOut))) - (DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdLunchOut), Convert.ToDateTime(SchdlunchIn)))) / 60, "0.00")
                                                AttendanceRemarks = "Late In & Early Out"
                                            ElseIf DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkOut), Convert.ToDateTime(SchdWorkOut)) <= 0 Then
                                                WorkHours = Format(((DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(SchdWorkOut))) / 60), "0.00")
                                                WorkShort = Format(((DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdWorkIn), Convert.ToDateTime(SchdWorkOut))) - (DateDiff(DateInterval.Minute, Convert.ToDateTime(TransWorkIn), Convert.ToDateTime(SchdWorkOut))) - (DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdLunchOut), Convert.ToDateTime(SchdlunchIn)))) / 60, "0.00")
                                                AttendanceRemarks = "Late In"
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        Else
                            ' Arriving at or after the scheduled end leaves hours and shortfall at
                            ' zero.
                            WorkHours = Nothing
                            WorkShort = Nothing
                            AttendanceRemarks = "Late In"
                        End If
                    End If

                    ' Overtime is worked out only when the schedule has a window, meaning start
                    ' and end differ. It uses the out punch alone.
                    If SchdOTStart <> SchdOTEnd Then
                        If Convert.ToDateTime(SchdOTStart) < Convert.ToDateTime(SchdOTEnd) Then
                            ' These tests compare the times as text, so they order correctly only
                            ' when both values share the zero-padded HH:mm form. For a window of
                            ' 18:00 to 20:00, an out punch at 19:30 gives 1.50 and one at 21:00 is
                            ' capped at 2.00. Leaving before 18:00 gives none.
                            If TransWorkOut >= SchdOTStart And TransWorkOut <= SchdOTEnd Then
                                WorkOT = Format(((DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdOTStart), Convert.ToDateTime(TransWorkOut))) / 60), "0.00")
                            ElseIf TransWorkOut >= SchdOTStart And TransWorkOut > SchdOTEnd Then
                                WorkOT = Format(((DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdOTStart), Convert.ToDateTime(SchdOTEnd))) / 60), "0.00")
                            Else
                                WorkOT = Nothing
                            End If
                        Else
                            ' A start later than the end means the window runs past midnight. The
                            ' out punch qualifies if it is at or after the start, or earlier than
                            ' the in punch, which is read as leaving after midnight.
                            If TransWorkOut >= SchdOTStart Or TransWorkOut < TransWorkIn Then
                                If TransWorkOut >= SchdOTStart Then
                                    ' For an out punch on the same evening, overtime runs from the
                                    ' window start, so 22:00 to 23:30 gives 1.5.
                                    WorkOT = (DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdOTStart), Convert.ToDateTime(TransWorkOut))) / 60
                                ElseIf TransWorkOut <= SchdOTEnd Then
                                    ' Minutes to 23:59 plus one reach midnight, then the minutes
                                    ' after midnight are added. For a 22:00 to 02:00 window and an
                                    ' out punch at 01:00, that is 119 + 1 + 60 = 180, or 3.00. An
                                    ' out punch past 02:00 is capped at 240 minutes, or 4.00.
                                    WorkOT = Format(((DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdOTStart), Convert.ToDateTime("23:59")) + 1 + DateDiff(DateInterval.Minute, Convert.ToDateTime("0:00"), Convert.ToDateTime(TransWorkOut)))) / 60, "0.00")
                                Else
                                    WorkOT = Format(((DateDiff(DateInterval.Minute, Convert.ToDateTime(SchdOTStart), Convert.ToDateTime("23:59")) + 1 + DateDiff(DateInterval.Minute, Convert.ToDateTime("0:00"), Convert.ToDateTime(SchdOTEnd)))) / 60, "0.00")
                                End If
                            Else
                                WorkOT = Nothing
                            End If
                        End If
                    Else
                        WorkOT = Nothing
                    End If

                    If TransWorkOut = TransWorkIn Then
                        WorkHours = Nothing
                        WorkShort = Nothing
                        AttendanceRemarks = "Incomplete"
                    End If

                    ' Negative hours or shortfall are reset to zero rather than returned.
                    If WorkHours < 0 Then WorkHours = Nothing
                    If WorkShort < 0 Then WorkShort = Nothing
                Else
                    ' Punches on a day that is not a work day earn no hours or overtime, and the
                    ' remark is the schedule type.
                    AttendanceRemarks = SchdWorkType
                End If
            Else
                ' Reached when either punch failed IsValidTransTime.
                AttendanceRemarks = "Incomplete"
            End If

            ' Applies on every path: overtime under the grace threshold is dropped. With an
            ' overtime grace of 30 minutes (0.5 hours), 0.25 hours is cleared and 0.50 is kept.
            If WorkOT < iGracePeriodOTStart Then
                WorkOT = Nothing
            End If

        Catch ex As Exception
            ' Any exception, such as a time Convert.ToDateTime cannot read, is only logged. The
            ' outputs keep the values set before the failure, and the caller is not told.
            LOG.WriteErrLog(LogLevel.[Nothing], "frmTimeAttd - CalcNormalWorkSchd : " & ex.Message)
        End Try
    End Sub
End Class
