' Works out one staff member's attendance for a single day on a normal work schedule: it walks
' that day's clock punches in stored order and pairs each clock-in with the clock-out after it.
' Each pair is credited with work minutes inside scheduled hours, less the lunch break, and with
' overtime minutes inside the OT window. Every pair, stray punch, holiday or off day becomes a
' pipe-delimited row appended to ProcessedData, and day totals, shortfall and a day status are
' returned through the ByRef arguments. Flags carried across loop iterations (Status, LunchFree,
' LunchOut, LunchCheck) let the classification of a clock-in decide how the following clock-out is
' counted. The GPWorkLunchIn grace minutes widen the on-time limits for work start, return from
' lunch and work end.
Option Strict Off
Option Explicit On

Imports clsDB
Imports VB = Microsoft.VisualBasic


Partial Public Class frmTimeAttd
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' TransWork is indexed directly by iDay, and each InOutTime entry is read as "time|code".
    ''' WorkHours, WorkOT and WorkShort are zeroed on entry and then accumulated, while
    ''' AttendanceRemarks is only overwritten in the branches that set it. Rows are appended to the
    ''' caller's ProcessedData, so rows from earlier calls are kept.
    ''' </summary>
    Private Sub CalcNormalWorkSchd2(ByVal TransStartDate As String, ByVal SchdWorkIn As String, ByVal SchdLunchOut As String, ByVal SchdlunchIn As String, ByVal SchdWorkOut As String, _
                                     ByVal SchdOTStart As String, ByVal SchdOTEnd As String, ByVal SchdWorkType As String, ByVal TransWork() As StaffTransWork, ByVal iDay As Integer, _
                                     ByVal Holiday As ArrayList, ByVal HolTitle As ArrayList, ByRef WorkHours As Decimal, ByRef WorkOT As Decimal, ByRef WorkShort As Decimal, _
                                     ByRef AttendanceRemarks As String, ByRef ProcessedData As ArrayList, ByVal GPWorkLunchIn As Integer)

        Try
            Dim ChildArray As ArrayList

            Dim Status As Boolean
            Dim tmpIn, tmpOut, tmpInOT, tmpOutOT As String
            Dim tmpWork, tmpOT As Decimal
            Dim IsWorkDay As Boolean
            Dim ThisDay As String
            Dim LunchCheck, LunchFree, LunchOut As Boolean
            Dim remarks As String

            tmpIn = ""
            tmpOut = ""
            tmpInOT = ""
            tmpOutOT = ""
            remarks = ""
            tmpWork = 0
            tmpOT = 0
            Status = False
            ' The day key is the first six characters of TransStartDate followed by iDay padded to
            ' two digits, so iDay 7 appends "07".
            ThisDay = Mid(TransStartDate, 1, 6) & String.Format("{0:00}", iDay)

            IsWorkDay = True
            LunchFree = True
            LunchCheck = False
            LunchOut = False
            WorkHours = 0
            WorkOT = 0
            WorkShort = 0

            ' A separate database object is used here only to read the grace settings for the
            ' current schedule set.
            Dim SchdTime_Handle As New clsDB.clsDatabase
            SchdTime_Handle.DBServer = DBPath

            Dim GracePwi, GracePOTValid As Integer

            GracePwi = 0
            GracePOTValid = 0

            Dim GP As String
            ' The filter uses the form-level WorkSchdType rather than the SchdWorkType argument,
            ' with single quotes doubled so the value stays inside the SQL literal.
            GP = "SELECT GracePWorkLunchIn,GracePOTValid FROM TimeAttd_Schedule WHERE WorkSchd_Set='" & Replace(WorkSchdType, "'", "''") & "'"
            ChildArray = New ArrayList
            ' A failed query only warns and logs. ChildArray then stays empty, so both grace
            ' values keep their zero defaults and processing continues.
            If SchdTime_Handle.ExecuteSQLQuery(GP, ChildArray) = False Then
                MsgBox("Unable to retrieve grace data from database", MsgBoxStyle.Exclamation)
                LOG.WriteErrLog(0, "frmTimeAttd - CalcNormalWorkSchd2 : Failed to retrieve info from TimeAttd_Schedule <" & GP & ">")
            End If
            If ChildArray.Count > 0 Then
                Dim GPData() As String

                ' Only the first returned row is used. Its first two pipe-separated fields are
                ' converted implicitly under Option Strict Off, and a non-numeric field would
                ' raise an exception that the outer Catch logs.
                GPData = Split(ChildArray(0), "|")
                GracePwi = GPData(0)
                GracePOTValid = GPData(1)
            End If

            'check whether the TimeAttd_TimeAttd_Transaction has workday
            If SchdWorkType = "Work Day" Then
                Dim HolStaff As Integer
                ' Holidays are matched on ThisDay from its fifth character onward, which is its
                ' last four characters. HolTitle is indexed in parallel, so its entry at the same
                ' position becomes the row's remark.
                HolStaff = Holiday.IndexOf(Mid(ThisDay, 5))
                If HolStaff >= 0 Then
                    AttendanceRemarks = "Off Day"
                    remarks = HolTitle(HolStaff)
                    'ready, row 1=day; row 2= login,row3=logoff, row4=worktime, row5=ottime
                    ProcessedData.Add(ThisDay & "|" & tmpIn & "|" & tmpOut & "|" & CStr(tmpWork) & "|" & CStr(tmpOT) & "|" & remarks)
                    IsWorkDay = False
                Else
                    'check whether there're InOutTime data in the TimeAttd_Transaction file
                    If TransWork(iDay).InOutTime.Count = 0 Then
                        AttendanceRemarks = "Absent"
                    Else


                        For i As Integer = 0 To TransWork(iDay).InOutTime.Count - 1
                            Dim timedata() As String
                            ' Each punch splits into the time at index 0 and the code at index 1.
                            ' "01" is handled as a clock-in and "02" as a clock-out; any other
                            ' code is ignored.
                            timedata = TransWork(iDay).InOutTime.Item(i).ToString.Split("|")
                            tmpWork = 0
                            tmpOT = 0

                            ' If Status is still True, the previous clock-in never got a
                            ' clock-out. That earlier punch is written out as an Incomplete row
                            ' with zero minutes before the new one replaces it.
                            If timedata(1) = "01" Then
                                If Status = True Then
                                    If remarks = "" Then
                                        remarks = "Incomplete"
                                    Else
                                        remarks = remarks & ", Incomplete"
                                    End If
                                    ProcessedData.Add(ThisDay & "|" & tmpIn & "|" & tmpOut & "|" & CStr(tmpWork) & "|" & CStr(tmpOT) & "|" & remarks)
                                    remarks = ""
                                End If
                                tmpIn = timedata(0)
                                tmpInOT = timedata(0)
                                Status = True

                                If i = 0 Then
                                    ' Only the very first punch decides Valid or Late In. With
                                    ' SchdWorkIn 09:00 and 5 grace minutes, a punch at 09:04 gives
                                    ' -1 (Valid, and counting starts at 09:00), while 09:06 gives
                                    ' 1 (Late In, and counting starts at 09:06).
                                    If DateDiff(DateInterval.Minute, CDate(SchdWorkIn).AddMinutes(GPWorkLunchIn), CDate(tmpIn)) <= 0 Then
                                        AttendanceRemarks = "Valid"
                                        tmpInOT = SchdWorkIn
                                    Else
                                        remarks = "Late for Work"
                                        AttendanceRemarks = "Late In"
                                    End If
                                Else
                                    ' Times are compared as strings here, which orders correctly
                                    ' only while both values share the same zero-padded "HH:mm"
                                    ' form.
                                    If tmpInOT < SchdWorkIn Then tmpInOT = SchdWorkIn
                                    ' A lunch of "00:00" to "00:00" means the schedule has no
                                    ' lunch break, and later clock-ins are then not classified
                                    ' against lunch or work-out times.
                                    If Not (SchdlunchIn = "00:00" And SchdLunchOut = "00:00") Then

                                        If DateDiff(DateInterval.Minute, CDate(SchdLunchOut), CDate(tmpIn)) < 0 Then
                                            'work hours before/within lunch
                                        ElseIf DateDiff(DateInterval.Minute, CDate(SchdlunchIn).AddMinutes(GPWorkLunchIn), CDate(tmpIn)) <= 0 Then
                                            ' A return on time from lunch (up to lunch end plus
                                            ' grace) starts counting at the scheduled lunch end,
                                            ' and clearing LunchFree stops a later punch from
                                            ' being flagged as late from lunch.
                                            tmpInOT = SchdlunchIn
                                            LunchFree = False
                                        ElseIf DateDiff(DateInterval.Minute, CDate(SchdWorkOut).AddMinutes(GPWorkLunchIn), CDate(tmpIn)) < 0 Then
                                            'work hours after lunch
                                            If LunchFree Then
                                                ' This branch is reached only when the clock-in
                                                ' falls after lunch end plus grace but before
                                                ' work-out plus grace. It is reported once per day,
                                                ' because LunchFree is cleared straight after.
                                                If DateDiff(DateInterval.Minute, CDate(SchdlunchIn).AddMinutes(GPWorkLunchIn), CDate(tmpIn)) > 0 Then
                                                    remarks = "Late In from Lunch"
                                                End If
                                                LunchFree = False
                                            End If
                                        ElseIf DateDiff(DateInterval.Minute, CDate(SchdWorkOut), CDate(tmpIn)) >= 0 Then
                                            'Over Work Hours
                                            If Not SchdOTStart = SchdOTEnd Then
                                                'clock in after OT end
                                                If tmpIn > SchdOTEnd Then
                                                    ' A clock-in after the OT window, or after work-out
                                                    ' when the schedule has no OT window, sets LunchOut.
                                                    ' The matching clock-out then takes the branch that
                                                    ' writes no row and only clears the flag.
                                                    tmpInOT = ""
                                                    LunchOut = True
                                                Else
                                                    'clock in early for OT, take OT start as OT in
                                                    If tmpIn <= SchdOTStart Then
                                                        ' An early arrival for overtime is counted from OT
                                                        ' start. A clock-in between OT start and OT end
                                                        ' keeps its own time.
                                                        tmpInOT = SchdOTStart
                                                    End If
                                                End If
                                            Else
                                                tmpInOT = ""
                                                LunchOut = True
                                            End If
                                        End If
                                    End If
                                End If

                                ' A clock-in as the final punch of the day has no partner, so it
                                ' is written at once as Incomplete. This is skipped when LunchOut
                                ' is set.
                                If Not LunchOut Then
                                    If i = TransWork(iDay).InOutTime.Count - 1 Then
                                        tmpOut = ""
                                        tmpWork = 0
                                        tmpOT = 0
                                        remarks = "Incomplete"
                                        ProcessedData.Add(ThisDay & "|" & tmpIn & "|" & tmpOut & "|" & CStr(tmpWork) & "|" & CStr(tmpOT) & "|" & remarks)
                                        remarks = ""
                                    End If
                                End If
                            ElseIf timedata(1) = "02" Then
                                Status = False
                                tmpOut = timedata(0)
                                tmpOutOT = timedata(0)
                                ' A clock-out as the first punch has no clock-in before it, so it
                                ' is recorded alone as Incomplete with zero minutes.
                                If i = 0 Then 'if 0, only got clock out
                                    tmpIn = ""
                                    tmpWork = 0
                                    tmpOT = 0
                                    remarks = "Incomplete"
                                    ProcessedData.Add(ThisDay & "|" & tmpIn & "|" & tmpOut & "|" & CStr(tmpWork) & "|" & CStr(tmpOT) & "|" & remarks)
                                    remarks = ""
                                Else
                                    ' Identical in and out times skip all calculation, and the row
                                    ' is written with zero minutes.
                                    If Not (tmpIn = tmpOut) Then
                                        If Not LunchOut Then 'if not only not clock in meaning not clock in early,  next. 
                                            If Not (tmpIn = "") Then 'if both are not clockin and clock out                        
                                                If Not (SchdlunchIn = "00:00" And SchdLunchOut = "00:00") Then

                                                    ' Which branch is taken depends on where the
                                                    ' clock-out falls in the schedule: before work
                                                    ' start, which credits no work minutes for the pair;
                                                    ' before lunch out; inside lunch; before work out;
                                                    ' or at or after work out. Every branch except the
                                                    ' last sets LunchCheck so the early-out test below
                                                    ' runs.
                                                    If DateDiff(DateInterval.Minute, CDate(SchdWorkIn), CDate(tmpOut)) <= 0 Then
                                                        LunchOut = True
                                                    ElseIf DateDiff(DateInterval.Minute, CDate(SchdLunchOut), CDate(tmpOut)) <= 0 Then
                                                        'tmp> SchdWorkIN and tmpOT < LunchOut (within working hours)
                                                        tmpWork = DateDiff(DateInterval.Minute, CDate(tmpInOT), CDate(tmpOutOT))
                                                        LunchCheck = True
                                                        'tmp> SchdlunchIN and tmpOut < LunchInt (clock out time within lunch time)
                                                    ElseIf DateDiff(DateInterval.Minute, CDate(SchdlunchIn), CDate(tmpOut)) <= 0 Then
                                                        ' A clock-out during lunch counts only up to lunch
                                                        ' start. A pair that began at lunch end credits
                                                        ' nothing.
                                                        tmpOutOT = SchdLunchOut
                                                        If tmpInOT < SchdLunchOut Then
                                                            tmpWork = DateDiff(DateInterval.Minute, CDate(tmpInOT), CDate(tmpOutOT))
                                                        ElseIf tmpInOT = SchdlunchIn Then
                                                            LunchOut = True
                                                        End If
                                                        LunchCheck = True
                                                    Else    'tmpout is out of the lunch times
                                                        If DateDiff(DateInterval.Minute, CDate(SchdWorkOut), CDate(tmpOut)) < 0 Then
                                                            'tmpOut > SchdlunchOut But <= WorkOut
                                                            If tmpInOT < SchdLunchOut Then
                                                                ' Worked time spans the lunch break, so the lunch
                                                                ' length is subtracted. With lunch 12:00-13:00, in
                                                                ' 09:00 and out 17:00, the result is 480 - 60 = 420
                                                                ' minutes.
                                                                tmpWork = DateDiff(DateInterval.Minute, CDate(tmpInOT), CDate(tmpOutOT)) - DateDiff(DateInterval.Minute, CDate(SchdLunchOut), CDate(SchdlunchIn))
                                                            ElseIf tmpInOT >= SchdlunchIn Then
                                                                tmpWork = DateDiff(DateInterval.Minute, CDate(tmpInOT), CDate(tmpOutOT))
                                                            End If
                                                            LunchCheck = True
                                                        ElseIf DateDiff(DateInterval.Minute, CDate(SchdWorkOut), CDate(tmpOut)) >= 0 Then  'tmpOut > WorkOut
                                                            If tmpInOT < SchdLunchOut Then
                                                                ' A clock-out after work-out is capped at
                                                                ' SchdWorkOut. In 09:00 and out 18:30 on a
                                                                ' 09:00-18:00 day give 540 - 60 = 480 minutes, and
                                                                ' any time past work-out can only count as overtime.
                                                                tmpWork = DateDiff(DateInterval.Minute, CDate(tmpInOT), CDate(SchdWorkOut)) - DateDiff(DateInterval.Minute, CDate(SchdLunchOut), CDate(SchdlunchIn))
                                                            ElseIf ((tmpInOT >= SchdlunchIn) And (tmpInOT <= SchdWorkOut)) Then
                                                                tmpWork = DateDiff(DateInterval.Minute, CDate(tmpInOT), CDate(SchdWorkOut))
                                                            End If
                                                        End If
                                                    End If
                                                Else 'if no lunch time for the day
                                                    ' Without lunch the same ranges apply without any
                                                    ' subtraction. A pair that starts after work-out
                                                    ' credits no work minutes.
                                                    If DateDiff(DateInterval.Minute, CDate(SchdWorkIn), CDate(tmpOut)) <= 0 Then
                                                        LunchOut = True
                                                    ElseIf DateDiff(DateInterval.Minute, CDate(SchdWorkOut), CDate(tmpOut)) < 0 Then
                                                        tmpWork = DateDiff(DateInterval.Minute, CDate(tmpInOT), CDate(tmpOutOT))
                                                        LunchCheck = True
                                                    ElseIf DateDiff(DateInterval.Minute, CDate(SchdWorkOut), CDate(tmpOut)) >= 0 Then
                                                        If tmpInOT <= SchdWorkOut Then
                                                            tmpWork = DateDiff(DateInterval.Minute, CDate(tmpInOT), CDate(SchdWorkOut))
                                                        End If
                                                    End If
                                                End If

                                                ' Overtime is computed only when the OT start and
                                                ' end are both set and differ. An OT start later
                                                ' than the OT end is treated as a window that
                                                ' crosses midnight.
                                                If Not (SchdOTStart = "00:00") And Not (SchdOTEnd = "00:00") And Not (SchdOTStart = SchdOTEnd) Then
                                                    If CDate(SchdOTStart) < CDate(SchdOTEnd) Then ' normal hours
                                                        If tmpOut > SchdOTStart Then
                                                            If tmpOut > SchdOTEnd Then
                                                                tmpOutOT = SchdOTEnd

                                                            End If

                                                            'check when in: if in before otstart, take otstart as ot start
                                                            'check when in: if in after otend, take otend as ot start

                                                            If tmpIn < SchdOTStart Then
                                                                tmpInOT = SchdOTStart
                                                            ElseIf tmpIn > SchdOTEnd Then
                                                                tmpInOT = SchdOTEnd
                                                            End If

                                                            ' Both ends are clamped into the OT window. For OT
                                                            ' 18:30-21:00 with in 09:00 and out 20:00, counting
                                                            ' starts at 18:30 and gives 90 minutes; an out at
                                                            ' 22:00 is capped at 21:00, giving 150.
                                                            tmpOT = DateDiff(DateInterval.Minute, CDate(tmpInOT), CDate(tmpOutOT))

                                                        End If
                                                    Else 'assuming that OT > midnight
                                                        ' The clock-out is taken as past midnight when it is
                                                        ' earlier than the clock-in.
                                                        If tmpOut > SchdOTStart Or tmpOut < tmpIn Then
                                                            If tmpIn < SchdOTStart Then tmpInOT = SchdOTStart
                                                            If tmpOut >= tmpIn Then
                                                                tmpOT = DateDiff(DateInterval.Minute, CDate(tmpInOT), CDate(tmpOutOT))
                                                            ElseIf tmpOut <= SchdOTEnd Then
                                                                ' The minutes to midnight are counted as up to 23:59
                                                                ' plus one. For OT 22:00-02:00 with in 21:00 and out
                                                                ' 01:30, the result is 120 + 90 = 210; an out at
                                                                ' 03:00 is capped at 02:00, giving 240.
                                                                tmpOT = (DateDiff(DateInterval.Minute, CDate(tmpInOT), CDate("23:59")) + 1) + (DateDiff(DateInterval.Minute, CDate("0:00"), CDate(tmpOutOT)))
                                                            Else
                                                                tmpOT = (DateDiff(DateInterval.Minute, CDate(tmpInOT), CDate("23:59")) + 1) + (DateDiff(DateInterval.Minute, CDate("0:00"), CDate(SchdOTEnd)))
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                                ' Early out is flagged only when this clock-out ends
                                                ' the day, or when the next punch is a clock-in at
                                                ' or after work-out. A break that resumes inside
                                                ' working hours is not flagged.
                                                If LunchCheck = True Then
                                                    If i = TransWork(iDay).InOutTime.Count - 1 Then
                                                        If remarks = "" Then
                                                            remarks = "Out from Work Early"
                                                        Else
                                                            remarks = remarks & ", Out from Work Early"
                                                        End If
                                                        If AttendanceRemarks = "Valid" Then
                                                            AttendanceRemarks = "Early Out"
                                                        ElseIf AttendanceRemarks = "Late In" Then
                                                            AttendanceRemarks = "Late In & Early Out"
                                                        End If
                                                    Else
                                                        Dim tmpstring2() As String
                                                        ' The next punch is read ahead without being
                                                        ' consumed; the loop still handles it on its own
                                                        ' turn.
                                                        tmpstring2 = TransWork(iDay).InOutTime.Item(i + 1).ToString.Split("|")
                                                        If tmpstring2(1) = "01" Then
                                                            If DateDiff(DateInterval.Minute, CDate(SchdWorkOut), CDate(tmpstring2(0))) >= 0 Then
                                                                If remarks = "" Then
                                                                    remarks = "Out from Work Early"
                                                                Else
                                                                    remarks = remarks & ", Out from Work Early"
                                                                End If
                                                                If AttendanceRemarks = "Valid" Then
                                                                    AttendanceRemarks = "Early Out"
                                                                ElseIf AttendanceRemarks = "Late In" Then
                                                                    AttendanceRemarks = "Late In & Early Out"
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                    LunchCheck = False
                                                End If

                                                ' Only complete pairs reach this point, and only
                                                ' these add to the day totals in WorkHours and
                                                ' WorkOT. LunchOut is cleared so the next pair
                                                ' starts fresh.
                                                ProcessedData.Add(ThisDay & "|" & tmpIn & "|" & tmpOut & "|" & CStr(tmpWork) & "|" & CStr(tmpOT) & "|" & remarks)
                                                remarks = ""
                                                WorkHours = WorkHours + tmpWork
                                                WorkOT = WorkOT + tmpOT
                                                LunchOut = False
                                            Else
                                                ' A clock-out with no open clock-in, such as a
                                                ' second clock-out in a row, counts no minutes.
                                                ' Whether it is also Early Out follows the same
                                                ' look-ahead as above, but here it sets the day
                                                ' status outright.
                                                If i = TransWork(iDay).InOutTime.Count - 1 Then
                                                    If remarks = "" Then
                                                        remarks = "Incomplete & Out from Work Early"
                                                    Else
                                                        remarks = remarks & ", Incomplete & Out from Work Early"
                                                    End If
                                                    AttendanceRemarks = "Early Out"
                                                Else
                                                    Dim tmpstring2() As String

                                                    tmpstring2 = TransWork(iDay).InOutTime.Item(i + 1).ToString.Split("|")
                                                    If tmpstring2(1) = "01" Then
                                                        If DateDiff(DateInterval.Minute, CDate(SchdWorkOut), CDate(tmpstring2(0))) >= 0 Then
                                                            remarks = "Incomplete & Out from Work Early"
                                                            AttendanceRemarks = "Early Out"
                                                        Else
                                                            remarks = "Incomplete"
                                                        End If
                                                    Else
                                                        remarks = "Incomplete"
                                                    End If
                                                End If
                                                ProcessedData.Add(ThisDay & "|" & tmpIn & "|" & tmpOut & "|" & CStr(tmpWork) & "|" & CStr(tmpOT) & "|" & remarks)
                                                remarks = ""
                                            End If
                                        Else
                                            ' This clock-out closes a pair whose clock-in fell
                                            ' outside any counted window, so no row is written and
                                            ' only the flag is cleared.
                                            LunchOut = False
                                        End If
                                    Else
                                        ProcessedData.Add(ThisDay & "|" & tmpIn & "|" & tmpOut & "|" & CStr(tmpWork) & "|" & CStr(tmpOT) & "|" & remarks)
                                    End If
                                End If
                                ' Resetting after every clock-out keeps one pair's times from
                                ' leaking into the next pair.
                                tmpIn = ""
                                tmpOut = ""
                                tmpInOT = ""
                                tmpOutOT = ""
                                tmpWork = 0
                                tmpOT = 0
                            End If
                        Next i
                        ' One punch or none cannot form a pair, so the day is Incomplete,
                        ' overriding Valid or Late In. A day with no punches never reaches this
                        ' point and stays Absent.
                        If TransWork(iDay).InOutTime.Count <= 1 Then
                            AttendanceRemarks = "Incomplete"
                        End If

                    End If
                End If
            Else
                IsWorkDay = False
                AttendanceRemarks = "Off Day"
                remarks = "Off Day"
                ProcessedData.Add(ThisDay & "|" & tmpIn & "|" & tmpOut & "|" & CStr(tmpWork) & "|" & CStr(tmpOT) & "|" & remarks)
            End If
            If IsWorkDay Then
                Dim WorkHoursDefined, LunchHours As Decimal

                ' The shortfall equals the scheduled span minus worked minutes minus lunch,
                ' floored at zero. For 09:00-18:00 with lunch 12:00-13:00 and 420 worked minutes,
                ' the shortfall is 540 - 420 - 60 = 60.
                WorkHoursDefined = DateDiff(DateInterval.Minute, CDate(SchdWorkIn), CDate(SchdWorkOut))
                LunchHours = DateDiff(DateInterval.Minute, CDate(SchdLunchOut), CDate(SchdlunchIn))

                If WorkHours < WorkHoursDefined Then
                    WorkShort = WorkHoursDefined - WorkHours - LunchHours
                Else
                    WorkShort = 0
                End If
                If WorkShort < 0 Then
                    WorkShort = 0
                End If
                If WorkHours = 0 And AttendanceRemarks <> "Absent" Then
                    ' A work day with punches but no worked minutes ends as Incomplete; a day
                    ' with no punches stays Absent.
                    AttendanceRemarks = "Incomplete"
                End If
            End If

        Catch ex As Exception
            ' Errors are only logged. The ByRef outputs and ProcessedData keep whatever was
            ' produced before the failure.
            LOG.WriteErrLog(0, "frmTimeAttd - CalcNormalWorkSchd2 : " & ex.Message)
        End Try

    End Sub


End Class
