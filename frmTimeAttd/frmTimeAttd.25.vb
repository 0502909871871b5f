' Lets a user correct one staff member's in and out punches and remarks for a single date in a
' grid, then recalculates and saves that day's attendance. Picking a staff number or date reloads
' the grid through GetStaffname and GetStaffAttd2. CellEndEdit checks each edited cell against its
' loaded value in AttdEditValue and records the result in AttdEditValueChange. UpdateAttdChanges
' reads the grid and clears the day's stored rows, then recomputes with the flexible or fixed
' schedule routine, bulk-copies the result and marks the edited rows. StoreCurrentRemark adds a
' typed remark to the shared remarks list, and EditingControlShowing makes grid combo cells
' typeable with suggestions.
Partial Public Class frmTimeAttd
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Steps run in a fixed order: read punches, delete the stored day and month rows, recalculate,
    ''' bulk-insert, then stamp remarks and UsrModified. The UPDATE statements come last because
    ''' they target rows the bulk copy has just inserted; run earlier, they would match nothing. A
    ''' False result from any delete, insert or update is logged and processing continues.
    ''' </summary>
    Private Sub UpdateAttdChanges()
        Dim SQLStr As String = ""
        Dim DBFn As New clsDB.clsDatabase
        DBFn.DBServer = DBPath
        Dim WorkSchdType As Integer = 0
        ' Year, month and day digits in a row, so Mid(SDate, 1, 4) is the year, Mid(SDate, 5, 2)
        ' the month and Mid(SDate, 7, 2) the day throughout this method and its SQL.
        Dim SDate As String = dtpTimeAttdEditor.Value.ToString("yyyyMMdd")

        Try
            Dim WorkIn As String = ""
            Dim WorkOut As String = ""
            Dim LunchIn As String = ""
            Dim LunchOut As String = ""
            Dim OTStart As String = ""
            Dim OTEnd As String = ""
            Dim WorkType As String = ""
            Dim GPWorkLunchIn As Integer = 0
            Dim GPOTValid As Integer = 0
            Dim WorkSchdTypeStr As String = ""
            ' The three substrings are converted to integers to rebuild the picked date in
            ' MyCalendar for the weekday lookup below.
            Dim WorkDate As New DateTime(Mid(SDate, 1, 4), Mid(SDate, 5, 2), Mid(SDate, 7, 2), MyCalendar)

            ' With Monday as the first day, Monday gives 1 and Sunday gives 7, and
            ' RetrieveWorkSchedule uses this number to choose that weekday's times.
            Dim nWeekDay As Integer = Weekday(WorkDate, FirstDayOfWeek.Monday)

            ' The schedule type and type string read after this call choose the path below; if
            ' they stay at 0 and "", the fixed-schedule routine runs.
            GetStaffWorkSchd(cboTA_AttdEditor_StaffNo.Text.Trim, WorkSchdType, WorkSchdTypeStr)

            RetrieveWorkSchedule(nWeekDay, WorkIn, WorkOut, LunchIn,
                                 LunchOut, OTStart, OTEnd, WorkType,
                                 WorkSchdType, GPWorkLunchIn, GPOTValid)

            ' Schedule times go through FormatTimeStr, as the grid punches do below, so the
            ' calculation gets both in the same form.
            WorkIn = FormatTimeStr(WorkIn)
            WorkOut = FormatTimeStr(WorkOut)

            LunchIn = FormatTimeStr(LunchIn)
            LunchOut = FormatTimeStr(LunchOut)

            OTStart = FormatTimeStr(OTStart)
            OTEnd = FormatTimeStr(OTEnd)

            ' The local variable shadows the form field of the same name, so Me. is needed to
            ' store the schedule type on the form.
            Me.WorkSchdType = WorkSchdType

            Dim nWorkHours As Integer = 0
            Dim nWorkOT As Integer = 0
            Dim nWorkShort As Integer = 0


            Dim HoliDate As New ArrayList
            Dim HoliDescp As New ArrayList

            GetHoliday(HoliDate, HoliDescp)

            ' Declared with upper bound 31, so it has 32 slots (0 to 31) and a day of month from 1
            ' to 31 can be used as the index directly.
            Dim StaffWork(31) As StaffTransWork

            ' Day of month taken from SDate; for a date on the 15th, "15" converts to 15 and picks
            ' slot 15.
            Dim StaffWorkDay As Integer = Microsoft.VisualBasic.Mid(SDate, 7, 2)
            Dim Remark As String = ""
            Dim CurTimeAttd As New ArrayList

            Dim TimeAttd As New DataTable
            Dim TimeAttdWork As New DataTable

            Dim i As Integer = 0
            Dim j As Integer = 0

            '--------------------- Init StaffWork array and datatable -> Start ---------------------------------
            For i = 0 To 31
                ' Each slot gets its own empty list, so the calculation can read any day without
                ' meeting a missing list, though only the edited day is filled.
                StaffWork(i).InOutTime = New ArrayList
            Next i

            ' Eight unnamed columns; SaveProcessedDataIntoDataTable fills this table and it is
            ' later bulk-copied into New_TimeAttd_DailyWork.
            For j = 0 To 7
                TimeAttd.Columns.Add(New DataColumn)
            Next

            ' Fourteen unnamed columns; this table is later bulk-copied into New_TimeAttd_Daily.
            For j = 0 To 13
                TimeAttdWork.Columns.Add(New DataColumn)
            Next

            '--------------------- Init StaffWork array and datatable -> End ---------------------------------
            With dgvTA_AttdEditor_Data
                '------------------------------- Reading Table data -> Start --------------------------------
                For i = 0 To .Rows.Count - 1
                    ' Column 1 holds the in time and column 2 the out time. Each filled cell adds
                    ' "<formatted time>|01" for in or "|02" for out to the one day's list, in grid
                    ' row order, so a row with both times adds two entries.
                    For j = 1 To 2
                        ' Empty cells are skipped, and an unset cell compares equal to "" in this
                        ' late-bound test, so it is skipped too; a row with only an in time adds
                        ' one entry.
                        If .Rows(i).Cells(j).Value <> "" Then
                            If j = 1 Then
                                StaffWork(StaffWorkDay).InOutTime.Add(FormatTimeStr(CStr(.Rows(i).Cells(j).Value)) & "|01")
                            ElseIf j = 2 Then
                                StaffWork(StaffWorkDay).InOutTime.Add(FormatTimeStr(CStr(.Rows(i).Cells(j).Value)) & "|02")
                            End If
                        End If
                    Next

                Next
            End With
            '------------------------------- Reading Table data -> End --------------------------------

            SQLStr = "DELETE FROM New_TimeAttd_Daily " &
                     "WHERE SDate = '" & SDate & "' " &
                     "AND StaffNo = '" & Replace(cboTA_AttdEditor_StaffNo.Text.Trim, "'", "''") & "'"

            If Not (DBFn.ExecuteSQLCommand(SQLStr)) Then
                LOG.WriteErrLog(0, "frmTimeAttd - UpdateAttdChanges : Failed to delete info from Time Attendance Daily table <" & SQLStr & ">")
            End If

            ' Clears the per-punch rows for the same staff and date, the table that TimeAttd is
            ' later copied into.
            SQLStr = "DELETE FROM New_TimeAttd_DailyWork " &
                     "WHERE SDate = '" & SDate & "' " &
                     "AND StaffNo = '" & Replace(cboTA_AttdEditor_StaffNo.Text.Trim, "'", "''") & "'"

            If Not (DBFn.ExecuteSQLCommand(SQLStr)) Then
                LOG.WriteErrLog(0, "frmTimeAttd - UpdateAttdChanges : Failed to delete info from Time Attendance Daily Work table <" & SQLStr & ">")
            End If

            ' The whole month's summary for this staff is removed; ProcessAttendanceSummary2 at
            ' the end runs for the same month and year.
            SQLStr = "DELETE FROM TimeAttd_Month " &
                     "WHERE AttdMonth = '" & Mid(SDate, 5, 2) & "'" &
                     "AND AttdYear = '" & Mid(SDate, 1, 4) & "' " &
                     "AND StaffNo = '" & Replace(cboTA_AttdEditor_StaffNo.Text.Trim, "'", "''") & "'"

            If Not (DBFn.ExecuteSQLCommand(SQLStr)) Then
                LOG.WriteErrLog(0, "frmTimeAttd - UpdateAttdChanges : Failed to delete info from Time Attendance Monthly table <" & SQLStr & ">")
            End If

            ' Runs only after the three deletes above, so the rebuilt day is not removed again. It
            ' fills nWorkHours, nWorkOT, nWorkShort, Remark and CurTimeAttd for the save
            ' below. The argument order differs from the RetrieveWorkSchedule call, so keep it
            ' matched to CalcNormalWorkSchd2's own parameter list. A flexible set is counted by
            ' its own rule, as CalculateWorkingHours2 does.
            If WorkSchdTypeStr = "FLEX" Then
                ' FlexWorkSchd is indexed by the schedule type number, and its start time goes
                ' through FormatTimeStr like the fixed-schedule times.
                With FlexWorkSchd(WorkSchdType)
                    CalcFlexibleWorkSchd2(SDate, .TotalWorkHours_Hours, .TotalWorkHours_Min, FormatTimeStr(.StartWorkTime), .GraceBeforeStart, .GraceAfterStart,
                                          .BreakDuration, .MaxOTDuration, .MinOTDurationStart, WorkType,
                                          StaffWork, StaffWorkDay, HoliDate, HoliDescp, nWorkHours, nWorkOT, nWorkShort, Remark, CurTimeAttd)
                End With
            Else
            ' GPWorkLunchIn from RetrieveWorkSchedule is passed only on this path; the flexible
            ' routine does not take it.
            CalcNormalWorkSchd2(
            SDate,
            WorkIn,
            LunchOut,
            LunchIn,
            WorkOut,
            OTStart,
            OTEnd,
            WorkType,
            StaffWork,
            StaffWorkDay,
            HoliDate,
            HoliDescp,
            nWorkHours,
            nWorkOT,
            nWorkShort,
            Remark,
            CurTimeAttd,
            GPWorkLunchIn)
            End If

            ' Turns the computed hours, overtime, shortfall, punch list and remark into rows of
            ' TimeAttd and TimeAttdWork, with GPOTValid from the schedule lookup also passed in.
            SaveProcessedDataIntoDataTable(cboTA_AttdEditor_StaffNo.Text.Trim, SDate, nWorkHours, nWorkOT, nWorkShort, CurTimeAttd, Remark, TimeAttd, TimeAttdWork, GPOTValid)

            ' database bulk copy for New_TimeAttd_DailyWork data
            If Not (DBFn.ExecuteSQLBulkCopy(TimeAttd, "New_TimeAttd_DailyWork")) Then
                LOG.WriteErrLog(0, "frmTimeAttd - UpdateAttdChanges : Unable to save daily work attendance records")
                MsgBox("Unable to save daily work attendance records", MsgBoxStyle.Exclamation, "MAIS Client")
            End If

            ' A failed copy shows a message but does not stop the method, so the remark updates
            ' and month summary below still run.
            If Not (DBFn.ExecuteSQLBulkCopy(TimeAttdWork, "New_TimeAttd_Daily")) Then
                LOG.WriteErrLog(0, "frmTimeAttd - UpdateAttdChanges : Unable to save daily attendance records")
                MsgBox("Unable to save daily attendance records", MsgBoxStyle.Exclamation, "MAIS Client")
            End If

            ' Second pass over the grid, after the insert, to mark rows the user touched: a row
            ' flagged in IsModified, or one with any changed cell, gets its remark and UsrModified
            ' set to "1".
            For Row As Integer = 0 To dgvTA_AttdEditor_Data.Rows.Count - 1

                If IsModified.Item(Row) = "1" Then
                    ' An unset remark cell is turned into "" so the ToString calls below have a
                    ' value to read.
                    If dgvTA_AttdEditor_Data.Rows(Row).Cells(3).Value = Nothing Then dgvTA_AttdEditor_Data.Rows(Row).Cells(3).Value = ""

                    ' The per-punch row is matched on staff, date and this grid row's trimmed in
                    ' and out text, so only the punch pair shown in this row is marked.
                    SQLStr = "UPDATE New_TimeAttd_DailyWork SET Remarks = '" & Replace(dgvTA_AttdEditor_Data.Rows(Row).Cells(3).Value.ToString.Trim, "'", "''") & "', " &
                            "UsrModified = '" & "1" & "' " &
                            "WHERE StaffNo = '" & Replace(cboTA_AttdEditor_StaffNo.Text.Trim, "'", "''") & "' " &
                            "AND SDate = '" & SDate & "' " &
                            "AND WorkIn = '" & Replace(dgvTA_AttdEditor_Data.Rows(Row).Cells(1).Value.ToString.Trim, "'", "''") & "' " &
                            "AND WorkOut = '" & Replace(dgvTA_AttdEditor_Data.Rows(Row).Cells(2).Value.ToString.Trim, "'", "''") & "'"

                    If Not (DBFn.ExecuteSQLCommand(SQLStr)) Then

                        LOG.WriteErrLog(0, "frmTimeAttd - UpdateAttdChanges : Unable to save modified daily work attendance records")
                    End If


                    SQLStr = "UPDATE New_TimeAttd_Daily SET UsrModified = '" & "1" & "' " &
                                "WHERE StaffNo = '" & Replace(cboTA_AttdEditor_StaffNo.Text.Trim, "'", "''") & "' " &
                                "AND SDate = '" & SDate & "'"

                    If Not (DBFn.ExecuteSQLCommand(SQLStr)) Then
                        LOG.WriteErrLog(0, "frmTimeAttd - UpdateAttdChanges : Unable to save modified daily attendance records")
                    End If

                    ' TimeAttd_Daily is not among the tables cleared above, so only its remark and
                    ' modified flag change here.
                    SQLStr = "UPDATE TimeAttd_Daily SET Remarks = '" & Replace(dgvTA_AttdEditor_Data.Rows(Row).Cells(3).Value.ToString.Trim, "'", "''") & "', " &
                                "UsrModified = '" & "1" & "' " &
                                "WHERE StaffNo = '" & Replace(cboTA_AttdEditor_StaffNo.Text.Trim, "'", "''") & "' " &
                                "AND SDate = '" & SDate & "'"

                    If Not (DBFn.ExecuteSQLCommand(SQLStr)) Then
                        LOG.WriteErrLog(0, "frmTimeAttd - UpdateAttdChanges : Unable to save modified daily attendance records")
                    End If
                Else
                    ' For a row not flagged as a whole, scans columns 1 onward for any cell whose
                    ' change flag is set. The first hit runs the same three updates and Exit For
                    ' stops the scan, so a row is marked at most once.
                    For j = 1 To dgvTA_AttdEditor_Data.ColumnCount - 1
                        If AttdEditValueChange(Row, j) Then
                            If dgvTA_AttdEditor_Data.Rows(Row).Cells(3).Value = Nothing Then dgvTA_AttdEditor_Data.Rows(Row).Cells(3).Value = ""

                            SQLStr = "UPDATE New_TimeAttd_DailyWork SET Remarks = '" & Replace(dgvTA_AttdEditor_Data.Rows(Row).Cells(3).Value.ToString.Trim, "'", "''") & "', " &
                                     "UsrModified = '" & "1" & "' " &
                                     "WHERE StaffNo = '" & Replace(cboTA_AttdEditor_StaffNo.Text.Trim, "'", "''") & "' " &
                                     "AND SDate = '" & SDate & "' " &
                                     "AND WorkIn = '" & Replace(dgvTA_AttdEditor_Data.Rows(Row).Cells(1).Value.ToString.Trim, "'", "''") & "' " &
                                     "AND WorkOut = '" & Replace(dgvTA_AttdEditor_Data.Rows(Row).Cells(2).Value.ToString.Trim, "'", "''") & "'"

                            If Not (DBFn.ExecuteSQLCommand(SQLStr)) Then

                                LOG.WriteErrLog(0, "frmTimeAttd - UpdateAttdChanges : Unable to save modified daily work attendance records")
                            End If


                            SQLStr = "UPDATE New_TimeAttd_Daily SET UsrModified = '" & "1" & "' " &
                                     "WHERE StaffNo = '" & Replace(cboTA_AttdEditor_StaffNo.Text.Trim, "'", "''") & "' " &
                                     "AND SDate = '" & SDate & "'"

                            If Not (DBFn.ExecuteSQLCommand(SQLStr)) Then
                                LOG.WriteErrLog(0, "frmTimeAttd - UpdateAttdChanges : Unable to save modified daily attendance records")
                            End If

                            SQLStr = "UPDATE TimeAttd_Daily SET Remarks = '" & Replace(dgvTA_AttdEditor_Data.Rows(Row).Cells(3).Value.ToString.Trim, "'", "''") & "', " &
                                     "UsrModified = '" & "1" & "' " &
                                     "WHERE StaffNo = '" & Replace(cboTA_AttdEditor_StaffNo.Text.Trim, "'", "''") & "' " &
                                     "AND SDate = '" & SDate & "'"

                            If Not (DBFn.ExecuteSQLCommand(SQLStr)) Then
                                LOG.WriteErrLog(0, "frmTimeAttd - UpdateAttdChanges : Unable to save modified daily attendance records")
                            End If

                            Exit For
                        End If
                    Next
                End If
                ' Lets the window repaint and handle pending messages between rows while the
                ' updates run.
                Application.DoEvents()
            Next Row

            ' Rebuilds the month summary for the picker's two-digit month and four-digit year, the
            ' same values the TimeAttd_Month delete used from SDate.
            ProcessAttendanceSummary2(cboTA_AttdEditor_StaffNo.Text.Trim, dtpTimeAttdEditor.Value.ToString("MM"), dtpTimeAttdEditor.Value.ToString("yyyy"))

        Catch ex As Exception
            ' Any exception skips the remaining steps. Deletes already run stay in effect, and the
            ' user only sees a general failure message.
            LOG.WriteErrLog(0, "frmTimeAttd - UpdateAttdChanges : " & ex.Message)
            MsgBox("Unable to update staff's attendance", MsgBoxStyle.Exclamation, "MAIS Client")
        Finally
            ' Runs on both success and failure, so the connection object is always closed.
            DBFn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Shared by the date picker and the staff combo; sender.Name is read late-bound to tell which
    ''' one fired.
    ''' </summary>
    Private Sub StaffNo_Month_Year_SelectedIndexChanged(sender As Object, e As EventArgs) Handles dtpTimeAttdEditor.ValueChanged, cboTA_AttdEditor_StaffNo.SelectedIndexChanged

        Try
            If sender.Name = dtpTimeAttdEditor.Name Then
                ' The en-US format makes the "M/1/yyyy" and "MM/d/yyyy" strings parse as month,
                ' day, year on any machine culture. For example, with the current month 3, a pick
                ' in month 10 of the same year gives 7 and is reset, while a pick in month 9 gives
                ' 6 and stays.
                Dim cultId As New System.Globalization.CultureInfo("en-US", False)
                Dim dateTimeFormates As Globalization.DateTimeFormatInfo = cultId.DateTimeFormat
                Dim range As DateInterval = DateInterval.Month 'interval value is stated as "m" in DateDiff fn.

                ' The month interval counts calendar-month boundaries from the first of the current month
                ' to the picked date. A pick more than six months ahead is moved to today's day,
                ' six months on.
                If DateDiff(range, Convert.ToDateTime(Date.Now.Month & "/1/" & Date.Now.Year, dateTimeFormates), Convert.ToDateTime(dtpTimeAttdEditor.Value.ToString("MM/d/yyyy"), dateTimeFormates)) > 6 Then

                    ' Setting Value raises ValueChanged again and re-enters this handler. On that
                    ' pass the gap is exactly 6 months, not more than 6, so it does not reset
                    ' again.
                    dtpTimeAttdEditor.Value = Date.Today.AddMonths(6)

                End If

            End If

            ' The grid is reloaded only when a staff number is shown. Both controls are disabled
            ' while GetStaffname and GetStaffAttd2 run, so the user cannot change staff or date
            ' mid-load. Focus then returns to whichever control raised the event.
            If cboTA_AttdEditor_StaffNo.Text <> "" Then
                cboTA_AttdEditor_StaffNo.Enabled = False
                dtpTimeAttdEditor.Enabled = False
                GetStaffname(cboTA_AttdEditor_StaffNo.Text)
                GetStaffAttd2(cboTA_AttdEditor_StaffNo.Text)
                cboTA_AttdEditor_StaffNo.Enabled = True
                dtpTimeAttdEditor.Enabled = True
                sender.Focus()
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmTimeAttd - StaffNo_Month_Year_SelectedIndexChanged : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Validates the cell just edited and restores its loaded value from AttdEditValue on any
    ''' rejection. Columns 1 and 2 must be four digits as HHMM with no ".", "-", "|" or space;
    ''' "2460" fails on hour 24 and "0875" on minute 75. Column 3 is the remark.
    ''' </summary>
    Private Sub dgvTA_AttdEditor_Data_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvTA_AttdEditor_Data.CellEndEdit
        Try
            If e.ColumnIndex = 1 Or e.ColumnIndex = 2 Then
                ' An emptied time cell skips all checks and leaves its change flag as it was.
                If dgvTA_AttdEditor_Data.CurrentRow.Cells(e.ColumnIndex).Value <> "" Then
                    If IsNumeric(dgvTA_AttdEditor_Data.CurrentRow.Cells(e.ColumnIndex).Value) And
                    InStr(dgvTA_AttdEditor_Data.CurrentRow.Cells(e.ColumnIndex).Value, ".") = 0 And
                    InStr(dgvTA_AttdEditor_Data.CurrentRow.Cells(e.ColumnIndex).Value, "-") = 0 And
                    InStr(dgvTA_AttdEditor_Data.CurrentRow.Cells(e.ColumnIndex).Value, "|") = 0 And
                    InStr(dgvTA_AttdEditor_Data.CurrentRow.Cells(e.ColumnIndex).Value, " ") = 0 Then
                        If dgvTA_AttdEditor_Data.CurrentRow.Cells(e.ColumnIndex).Value.ToString.Length = 4 Then
                            ' Compared as numbers, so hours up to 23 and minutes up to 59 pass.
                            If Mid(CStr(dgvTA_AttdEditor_Data.CurrentRow.Cells(e.ColumnIndex).Value), 1, 2) > 23 Then
                                MsgBox("Invalid time value, hour must be within 24 hours", MsgBoxStyle.OkOnly, "MAIS Client")
                                dgvTA_AttdEditor_Data.CurrentRow.Cells(e.ColumnIndex).Value = AttdEditValue(dgvTA_AttdEditor_Data.CurrentRow.Index, e.ColumnIndex)
                                Exit Sub
                            ElseIf Mid(CStr(dgvTA_AttdEditor_Data.CurrentRow.Cells(e.ColumnIndex).Value), 3, 2) > 59 Then
                                MsgBox("Invalid time value, minute must be within 60 minutes", MsgBoxStyle.OkOnly, "MAIS Client")
                                dgvTA_AttdEditor_Data.CurrentRow.Cells(e.ColumnIndex).Value = AttdEditValue(dgvTA_AttdEditor_Data.CurrentRow.Index, e.ColumnIndex)
                                Exit Sub
                            Else
                                ' work in time cannot be later than work out time
                                If e.ColumnIndex = 1 Then
                                    ' The times are compared as 4-digit strings, which sort in
                                    ' time order: "0900" > "0830" rejects an in time of 0900
                                    ' against an out time of 0830. An empty out cell, or "0000" in
                                    ' either cell, counts as unset and skips the check.
                                    If dgvTA_AttdEditor_Data.CurrentRow.Cells(2).Value <> "" And dgvTA_AttdEditor_Data.CurrentRow.Cells(2).Value <> "0000" And dgvTA_AttdEditor_Data.CurrentRow.Cells(1).Value <> "0000" And (dgvTA_AttdEditor_Data.CurrentRow.Cells(1).Value > dgvTA_AttdEditor_Data.CurrentRow.Cells(2).Value) Then
                                        MsgBox("Work IN time cannot greater than Work OUT time", MsgBoxStyle.OkOnly, "MAIS Client")
                                        dgvTA_AttdEditor_Data.CurrentRow.Cells(1).Value = AttdEditValue(dgvTA_AttdEditor_Data.CurrentRow.Index, 1)
                                        Exit Sub
                                    End If
                                ElseIf e.ColumnIndex = 2 Then
                                    ' An empty in cell never fails this test, because no 4-digit
                                    ' text sorts below an empty string.
                                    If dgvTA_AttdEditor_Data.CurrentRow.Cells(1).Value <> "0000" And dgvTA_AttdEditor_Data.CurrentRow.Cells(2).Value <> "0000" And (dgvTA_AttdEditor_Data.CurrentRow.Cells(2).Value < dgvTA_AttdEditor_Data.CurrentRow.Cells(1).Value) Then
                                        MsgBox("Work IN time cannot greater than Work OUT time", MsgBoxStyle.OkOnly, "MAIS Client")
                                        dgvTA_AttdEditor_Data.CurrentRow.Cells(2).Value = AttdEditValue(dgvTA_AttdEditor_Data.CurrentRow.Index, 2)
                                        Exit Sub
                                    End If
                                End If
                                ' The flag is set only when the value differs from the loaded one,
                                ' so typing the original value back clears it. UpdateAttdChanges
                                ' reads this flag to decide which rows to mark.
                                If dgvTA_AttdEditor_Data.CurrentRow.Cells(e.ColumnIndex).Value <> AttdEditValue(dgvTA_AttdEditor_Data.CurrentRow.Index, e.ColumnIndex) Then
                                    AttdEditValueChange(dgvTA_AttdEditor_Data.CurrentRow.Index, e.ColumnIndex) = True
                                Else
                                    AttdEditValueChange(dgvTA_AttdEditor_Data.CurrentRow.Index, e.ColumnIndex) = False
                                End If
                            End If
                        Else
                            ' Reached for a numeric entry of the wrong length, such as "830" or
                            ' "08300".
                            MsgBox("Must be 4-digit long", MsgBoxStyle.OkOnly, "MAIS Client")
                            dgvTA_AttdEditor_Data.CurrentRow.Cells(e.ColumnIndex).Value = AttdEditValue(dgvTA_AttdEditor_Data.CurrentRow.Index, e.ColumnIndex)
                        End If
                    Else
                        MsgBox("Invalid input, please input numeric value", MsgBoxStyle.OkOnly, "MAIS Client")
                        dgvTA_AttdEditor_Data.CurrentRow.Cells(e.ColumnIndex).Value = AttdEditValue(dgvTA_AttdEditor_Data.CurrentRow.Index, e.ColumnIndex)
                    End If
                End If
            ElseIf e.ColumnIndex = 3 Then
                ' Remarks may not contain ".", "*" or "|". On rejection the cell returns to
                ' CurRemark, which is then cleared.
                If InStr(dgvTA_AttdEditor_Data.CurrentRow.Cells(e.ColumnIndex).Value, ".") <> 0 Or
                InStr(dgvTA_AttdEditor_Data.CurrentRow.Cells(e.ColumnIndex).Value, "*") <> 0 Or
                InStr(dgvTA_AttdEditor_Data.CurrentRow.Cells(e.ColumnIndex).Value, "|") <> 0 Then

                    MsgBox("The symbols of Comma(,), Asterisk(*), and Colon(') cannot be inserted.", MsgBoxStyle.Exclamation, "MAIS CLIENT")
                    dgvTA_AttdEditor_Data.CurrentRow.Cells(3).Value = CurRemark
                    CurRemark = ""
                    Exit Sub

                Else

                    ' Same change-flag rule as the time columns, applied to the remark.
                    If dgvTA_AttdEditor_Data.CurrentRow.Cells(e.ColumnIndex).Value <> AttdEditValue(dgvTA_AttdEditor_Data.CurrentRow.Index, e.ColumnIndex) Then
                        AttdEditValueChange(dgvTA_AttdEditor_Data.CurrentRow.Index, e.ColumnIndex) = True
                    Else
                        AttdEditValueChange(dgvTA_AttdEditor_Data.CurrentRow.Index, e.ColumnIndex) = False
                    End If
                End If
            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmTimeAttd - dgvTA_AttdEditor_Data_CellEndEdit : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a non-blank remark to TimeAttd_Remarks with single quotes doubled, and records an audit
    ''' entry on success. It first reads the whole table only to count its rows.
    ''' </summary>
    Private Sub StoreCurrentRemark(ByVal Remark As String)
        Dim DBFn As New clsDB.clsDatabase
        DBFn.DBServer = DBPath
        Dim SQLStr As String = "SELECT * FROM TimeAttd_Remarks"
        Dim dtarray As New ArrayList

        If Not (DBFn.ExecuteSQLQuery(SQLStr, dtarray)) Then
            MsgBox("Unable to get Remarks count", MsgBoxStyle.Exclamation)
        Else
            ' The insert still runs at exactly 50 rows, so the table can reach 51 remarks; from 51
            ' rows on, nothing more is added.
            If dtarray.Count > 50 Then
                Exit Sub
            End If
            If Trim(Remark) <> "" Then
                SQLStr = "INSERT INTO TimeAttd_Remarks VALUES('" & Replace(Remark, "'", "''") & "')"
                Try
                    If Not (DBFn.ExecuteSQLCommand(SQLStr)) Then
                        MsgBox("Unable to save remark", MsgBoxStyle.OkOnly, "MAIS Client")
                        LOG.WriteErrLog(0, "frmTimeAttd - StoreCurrentRemark : Failed to insert info to TimeAttd_Remarks table <" & SQLStr & ">")
                    Else
                        AuditTrail("New remark <" & Remark & "> successfully saved", "Time Attendance", "Add New Remark")
                    End If
                Catch ex As Exception
                    LOG.WriteErrLog(0, "frmTimeAttd - StoreCurrentRemark : " & ex.Message)
                Finally
                    DBFn.Close()
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' When a combo-box cell enters edit mode, its editor is switched so the user can type a value
    ''' and get suggestions from the list, not only pick from it.
    ''' </summary>
    Private Sub MyDataGridView_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) _
    Handles dgvTA_AttdEditor_Data.EditingControlShowing
        Try
            ' Input type "String-In-List" Such as drop down list (combo-box)
            If TypeOf e.Control Is DataGridViewComboBoxEditingControl Then
                Dim cb As DataGridViewComboBoxEditingControl = _
                    CType(e.Control, DataGridViewComboBoxEditingControl)
                If Not cb Is Nothing Then
                    '  DropDownStyle is Flat, but it should be DropDown
                    cb.DropDownStyle = ComboBoxStyle.DropDown
                    ' Suggest mode drops down the list items that match what has been typed so
                    ' far.
                    cb.AutoCompleteMode = AutoCompleteMode.Suggest
                    cb.AutoCompleteSource = AutoCompleteSource.ListItems
                End If
            End If
            '  === End of Column with combo-box ===
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmTimeAttd - MyDataGridView_EditingControlShowing : " & ex.Message)
        End Try
        '  === End of Column Event ===
    End Sub

End Class
