' Edits the work-schedule part of the time-attendance form for the schedule set chosen in
' cboTA_WS_WSSet, whose SelectedIndex + 1 is the set number used as the database key and as the
' FlexWorkSchd index. Save routines write the on-screen values to TimeAttd_Schedule or
' TimeAttd_FlexWorkSchd, then reload from the database so the controls show what was stored.
' HoldCurrentScheduleData snapshots the controls into tmpFixSchedule or tmpFlexSchedule, and the
' change checkers compare later edits against that snapshot to keep ChangesCount current. The
' remaining handlers restrict time boxes to digits, check the HHMM format, and switch the
' flexible-schedule option groups on or off with defaults.
Imports clsDB
Imports clsLogs

Partial Public Class frmTimeAttd
    Inherits System.Windows.Forms.Form

#Region "Fix Work Schedule Feature"

#Region "Schedule"


#End Region 'Schedule

#Region "Fix Work Schedule"

    ''' <summary>
    ''' Writes the schedule type and the two grace values for the current set in one UPDATE. Single
    ''' quotes in Type are doubled so the literal stays intact, while the numeric-up-down values go
    ''' in as their text form. A False result from ExecuteSQLCommand shows a message and logs the
    ''' full SQL. A thrown exception is only logged, with no message to the user. Only a successful
    ''' update shows the confirmation box.
    ''' </summary>
    Private Sub UpdateScheduleType(ByVal Type As String)
        Dim DB As clsDB.clsDatabase
        Dim SQL As String

        SQL = "UPDATE TimeAttd_Schedule SET Type = '" & Replace(Type, "'", "''") & "', " & _
              "GracePWorkLunchIn = '" & nudGraceWLIn.Value & "', " & _
              "GracePOTValid = '" & nudGraceOTValid.Value & "' " & _
              "WHERE WorkSchd_Set = '" & cboTA_WS_WSSet.SelectedIndex + 1 & "'"
        ' The database object is created before the Try, so the Finally always has an instance to
        ' close; a failure in the constructor propagates to the caller instead.
        DB = New clsDB.clsDatabase
        DB.DBServer = DBPath
        Try
            If DB.ExecuteSQLCommand(SQL) = False Then
                MsgBox("Unable to update schedule type", MsgBoxStyle.OkOnly, "MAIS Client")
                Call LOG.WriteErrLog(0, "frmTimeAttd - UpdateScheduleType : Failed to update info to TimeAttd_Schedule table <" & SQL & ">")
            Else
                MsgBox("Work Schedule updated successfully.", vbInformation)
            End If
        Catch ex As Exception
            Call LOG.WriteErrLog(0, "frmTimeAttd - UpdateScheduleType : " & ex.Message)
        Finally
            DB.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Saves the flexible-schedule settings for the current set. Every value is first read from its
    ''' control, and the three checkbox tests then override their group. For example, with overtime
    ''' unchecked, MaxOTDur and MinOTStartDur are stored as '0' whatever the boxes show. No message
    ''' is shown on success, only on failure.
    ''' </summary>
    Private Sub SaveFlexWorkScheduleSettings()
        Dim SQL As String
        ' Declared as String, so the Decimal values of the numeric-up-down controls and the later
        ' 0 overrides are held as text such as "90" or "0".
        Dim StartWorkTime, GraceAfterStart, GraceBeforeStart, BreakDuration, MaxOTDuration, MinOTDurationStart As String
        Dim DB As clsDB.clsDatabase

        StartWorkTime = txtAttd_WS_Flex_StartWorkTime.Text
        GraceBeforeStart = nudAttd_WS_Flex_GraceBefore.Value
        GraceAfterStart = nudAttd_WS_Flex_GraceAfter.Value
        BreakDuration = nudAttd_WS_Flex_BreakDuration.Value
        MaxOTDuration = nudAttd_WS_Flex_MaxOTDuration.Value
        MinOTDurationStart = nudAttd_WS_Flex_MinDurationStart.Value

        DB = New clsDB.clsDatabase
        DB.DBServer = DBPath
        Try

            ' When start-work is off, the time is stored as "9999" with zero grace.
            ' EnableStartWorkTime looks for this same value to decide whether to offer the default
            ' 0900.
            If chkAttd_WS_Flex_EnableStartWork.Checked = False Then
                StartWorkTime = "9999"
                GraceBeforeStart = 0
                GraceAfterStart = 0
            End If

            ' A stored break of 0 is what EnableBreakDuration treats as "not set" and replaces
            ' with 60.
            If chkAttd_WS_Flex_EnableBreakCalc.Checked = False Then
                BreakDuration = 0
            End If

            ' Stores "0" for both overtime values. EnableOT compares MaxOTDuration to the string
            ' "0" when choosing its 180/30 defaults.
            If chkAttd_WS_Flex_EnableOT.Checked = False Then
                MaxOTDuration = 0
                MinOTDurationStart = 0
            End If

            ' Total work hours and minutes are written whatever the checkboxes say; only
            ' StartWorkTime is quote-escaped, because the other values come from numeric controls.
            SQL = "UPDATE TimeAttd_FlexWorkSchd SET TotalWork_Hour = '" & nudAttd_WS_Flex_TWork_Hour.Value & "', TotalWork_Min = '" & _
                    nudAttd_WS_Flex_TWork_Min.Value & "', StartWorkTime = '" & Replace(StartWorkTime, "'", "''") & "', GraceBeforeStart = '" & GraceBeforeStart & "', " & _
                    "GraceAfterStart = '" & GraceAfterStart & "', BreakDur = '" & BreakDuration & "', MaxOTDur = '" & MaxOTDuration & "', " & _
                    "MinOTStartDur = '" & MinOTDurationStart & "' " & _
                    "WHERE WorkSchd_Set = '" & cboTA_WS_WSSet.SelectedIndex + 1 & "'"
            If DB.ExecuteSQLCommand(SQL) = False Then
                MsgBox("Unable to save flexible schedule", MsgBoxStyle.OkOnly, "MAIS Client")
                Call LOG.WriteErrLog(0, "frmTimeAttd - SaveFlexWorkScheduleSettings : Failed to update info to TimeAttd_FlexWorkSchd table <" & SQL & ">")
            End If
        Catch ex As Exception
            Call LOG.WriteErrLog(0, "frmTimeAttd - SaveFlexWorkScheduleSettings : " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Saves all seven days, Sunday first, before any reload, so LoadSchedule and LoadWorkSchedule
    ''' read the rows just written rather than the old ones.
    ''' </summary>
    Private Sub SaveFixSchdType()
        Call SaveWorkScheduleSunday()
        Call SaveWorkScheduleMonday()
        Call SaveWorkScheduleTuesday()
        Call SaveWorkScheduleWednesday()
        Call SaveWorkScheduleThursday()
        Call SaveWorkScheduleFriday()
        Call SaveWorkScheduleSaturday()

        Call LoadSchedule()

        Call LoadWorkSchedule()
        ' Reassigns the combo's current index to itself after both reloads.
        cboTA_WS_WSSet.SelectedIndex = cboTA_WS_WSSet.SelectedIndex
    End Sub


    ''' <summary>
    ''' Flexible counterpart of SaveFixSchdType: save first, then reload the schedule and the
    ''' flexible settings.
    ''' </summary>
    Private Sub SaveFlexSchdType()
        Call SaveFlexWorkScheduleSettings()
        Call LoadSchedule()
        Call LoadFlexWorkSchedule()
        cboTA_WS_WSSet.SelectedIndex = cboTA_WS_WSSet.SelectedIndex
    End Sub

    ''' <summary>
    ''' Copies the on-screen values into the snapshot arrays that CheckScheduleChanges and
    ''' CheckFlexScheduleChanges compare against. Any mode other than "FIX" or "FLEX" leaves both
    ''' snapshots untouched.
    ''' </summary>
    Private Sub HoldCurrentScheduleData(ByVal mode As String)
        If mode = "FIX" Then
            ' tmpFixSchedule(row, col): rows 1 to 7 run Monday to Sunday, and columns 1 to 7 are
            ' WorkIn, LunchOut, LunchIn, WorkOut, OTStart, OTEnd and day type. Sunday is row 7
            ' here even though SaveFixSchdType saves it first.
            tmpFixSchedule(1, 1) = txtTA_WS_Mon_WorkIn.Text
            tmpFixSchedule(1, 2) = txtTA_WS_Mon_LunchOut.Text
            tmpFixSchedule(1, 3) = txtTA_WS_Mon_LunchIn.Text
            tmpFixSchedule(1, 4) = txtTA_WS_Mon_WorkOut.Text
            tmpFixSchedule(1, 5) = txtTA_WS_Mon_OTStart.Text
            tmpFixSchedule(1, 6) = txtTA_WS_Mon_OTEnd.Text
            tmpFixSchedule(1, 7) = cboTA_WS_Mon_DayType.Text

            tmpFixSchedule(2, 1) = txtTA_WS_Tue_WorkIn.Text
            tmpFixSchedule(2, 2) = txtTA_WS_Tue_LunchOut.Text
            tmpFixSchedule(2, 3) = txtTA_WS_Tue_LunchIn.Text
            tmpFixSchedule(2, 4) = txtTA_WS_Tue_WorkOut.Text
            tmpFixSchedule(2, 5) = txtTA_WS_Tue_OTStart.Text
            tmpFixSchedule(2, 6) = txtTA_WS_Tue_OTEnd.Text
            tmpFixSchedule(2, 7) = cboTA_WS_Tue_DayType.Text

            tmpFixSchedule(3, 1) = txtTA_WS_Wed_WorkIn.Text
            tmpFixSchedule(3, 2) = txtTA_WS_Wed_LunchOut.Text
            tmpFixSchedule(3, 3) = txtTA_WS_Wed_LunchIn.Text
            tmpFixSchedule(3, 4) = txtTA_WS_Wed_WorkOut.Text
            tmpFixSchedule(3, 5) = txtTA_WS_Wed_OTStart.Text
            tmpFixSchedule(3, 6) = txtTA_WS_Wed_OTEnd.Text
            tmpFixSchedule(3, 7) = cboTA_WS_Wed_DayType.Text

            tmpFixSchedule(4, 1) = txtTA_WS_Thu_WorkIn.Text
            tmpFixSchedule(4, 2) = txtTA_WS_Thu_LunchOut.Text
            tmpFixSchedule(4, 3) = txtTA_WS_Thu_LunchIn.Text
            tmpFixSchedule(4, 4) = txtTA_WS_Thu_WorkOut.Text
            tmpFixSchedule(4, 5) = txtTA_WS_Thu_OTStart.Text
            tmpFixSchedule(4, 6) = txtTA_WS_Thu_OTEnd.Text
            tmpFixSchedule(4, 7) = cboTA_WS_Thu_DayType.Text

            tmpFixSchedule(5, 1) = txtTA_WS_Fri_WorkIn.Text
            tmpFixSchedule(5, 2) = txtTA_WS_Fri_LunchOut.Text
            tmpFixSchedule(5, 3) = txtTA_WS_Fri_LunchIn.Text
            tmpFixSchedule(5, 4) = txtTA_WS_Fri_WorkOut.Text
            tmpFixSchedule(5, 5) = txtTA_WS_Fri_OTStart.Text
            tmpFixSchedule(5, 6) = txtTA_WS_Fri_OTEnd.Text
            tmpFixSchedule(5, 7) = cboTA_WS_Fri_DayType.Text

            tmpFixSchedule(6, 1) = txtTA_WS_Sat_WorkIn.Text
            tmpFixSchedule(6, 2) = txtTA_WS_Sat_LunchOut.Text
            tmpFixSchedule(6, 3) = txtTA_WS_Sat_LunchIn.Text
            tmpFixSchedule(6, 4) = txtTA_WS_Sat_WorkOut.Text
            tmpFixSchedule(6, 5) = txtTA_WS_Sat_OTStart.Text
            tmpFixSchedule(6, 6) = txtTA_WS_Sat_OTEnd.Text
            tmpFixSchedule(6, 7) = cboTA_WS_Sat_DayType.Text

            tmpFixSchedule(7, 1) = txtTA_WS_Sun_WorkIn.Text
            tmpFixSchedule(7, 2) = txtTA_WS_Sun_LunchOut.Text
            tmpFixSchedule(7, 3) = txtTA_WS_Sun_LunchIn.Text
            tmpFixSchedule(7, 4) = txtTA_WS_Sun_WorkOut.Text
            tmpFixSchedule(7, 5) = txtTA_WS_Sun_OTStart.Text
            tmpFixSchedule(7, 6) = txtTA_WS_Sun_OTEnd.Text
            tmpFixSchedule(7, 7) = cboTA_WS_Sun_DayType.Text

        ElseIf mode = "FLEX" Then
            ' tmpFlexSchedule slots 1 to 8 hold total hours, total minutes, start time, grace
            ' before, grace after, break, max OT and min OT start. Slot 3 matches the index passed
            ' by the start-time TextChanged handler.
            tmpFlexSchedule(1) = nudAttd_WS_Flex_TWork_Hour.Value
            tmpFlexSchedule(2) = nudAttd_WS_Flex_TWork_Min.Value
            tmpFlexSchedule(3) = txtAttd_WS_Flex_StartWorkTime.Text
            tmpFlexSchedule(4) = nudAttd_WS_Flex_GraceBefore.Value
            tmpFlexSchedule(5) = nudAttd_WS_Flex_GraceAfter.Value
            tmpFlexSchedule(6) = nudAttd_WS_Flex_BreakDuration.Value
            tmpFlexSchedule(7) = nudAttd_WS_Flex_MaxOTDuration.Value
            tmpFlexSchedule(8) = nudAttd_WS_Flex_MinDurationStart.Value
        End If
    End Sub

    ''' <summary>
    ''' Keeps ChangesCount equal to the number of fixed-schedule cells that currently differ from
    ''' the snapshot. FixScheduleChanges(x, y) marks each cell, so a cell adds at most 1 however
    ''' many times it is edited. For example, changing Monday WorkIn from "0800" to "0830" flags
    ''' cell (1,1) and moves the count from 0 to 1. Typing "0800" back clears the flag and moves it
    ''' back to 0.
    ''' </summary>
    Private Sub CheckScheduleChanges(ByVal obj As Object, ByVal x As Integer, ByVal y As Integer)
        ' A cell whose snapshot equals Nothing is never counted as changed, whatever the control
        ' now shows. Both sides of the And are always evaluated.
        If obj.text <> tmpFixSchedule(x, y) And tmpFixSchedule(x, y) <> Nothing Then
            If FixScheduleChanges(x, y) = False Then
                FixScheduleChanges(x, y) = True
                ChangesCount += 1
            End If
        Else
            ' Cleared only if it was set, so the count cannot go below the number of flagged
            ' cells.
            If FixScheduleChanges(x, y) = True Then
                FixScheduleChanges(x, y) = False
                ChangesCount -= 1
            End If
        End If
    End Sub

#Region "Validation"

    Private Sub Warning()
        MsgBox("Time value cannot be greater than the next time or lesser then the previous time", MsgBoxStyle.OkOnly, "MAIS")
    End Sub

    ''' <summary>
    ''' Checks one fixed-schedule time box in order: not blank, exactly four characters, not above
    ''' "2359", and minutes not above 59. Each failure shows a message and returns focus to the box,
    ''' selecting its text except in the blank case.
    ''' </summary>
    Private Function MonToSun_Value_Checking(ByVal obj As Object) As Boolean
        If obj.Text = "" Then
            MsgBox("Please do no leave blank.")
            obj.Focus()
            Return False
        ElseIf obj.Text.Length <> 4 Then
            MsgBox("Time must be in 4-digit long.")
            obj.Focus()
            obj.SelectAll()
            Return False
        ElseIf obj.text > "2359" Then
            MsgBox("Time value is in between 0000 - 2359", MsgBoxStyle.OkOnly, "MAIS")
            obj.Focus()
            obj.SelectAll()
            Return False
        ElseIf Mid(obj.Text, 3, 2) > 59 Then
            MsgBox("Minute cannot be over 59", MsgBoxStyle.OkOnly, "MAIS")
            obj.Focus()
            obj.SelectAll()
            Return False
        End If

        Return True
    End Function

    Private Sub txtTA_WS_MonToSun_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTA_WS_Mon_OTEnd.KeyPress, _
                                                                                                                            txtTA_WS_Mon_LunchIn.KeyPress, _
                                                                                                                            txtTA_WS_Mon_LunchOut.KeyPress, _
                                                                                                                            txtTA_WS_Mon_OTStart.KeyPress, _
                                                                                                                            txtTA_WS_Mon_WorkOut.KeyPress, _
                                                                                                                            txtTA_WS_Tue_WorkIn.KeyPress, _
                                                                                                                            txtTA_WS_Tue_OTEnd.KeyPress, _
                                                                                                                            txtTA_WS_Tue_LunchIn.KeyPress, _
                                                                                                                            txtTA_WS_Tue_LunchOut.KeyPress, _
                                                                                                                            txtTA_WS_Tue_OTStart.KeyPress, _
                                                                                                                            txtTA_WS_Tue_WorkOut.KeyPress, _
                                                                                                                            txtTA_WS_Wed_WorkIn.KeyPress, _
                                                                                                                            txtTA_WS_Wed_OTEnd.KeyPress, _
                                                                                                                            txtTA_WS_Wed_LunchIn.KeyPress, _
                                                                                                                            txtTA_WS_Wed_LunchOut.KeyPress, _
                                                                                                                            txtTA_WS_Wed_OTStart.KeyPress, _
                                                                                                                            txtTA_WS_Wed_WorkOut.KeyPress, _
                                                                                                                            txtTA_WS_Thu_WorkIn.KeyPress, _
                                                                                                                            txtTA_WS_Thu_OTEnd.KeyPress, _
                                                                                                                            txtTA_WS_Thu_LunchIn.KeyPress, _
                                                                                                                            txtTA_WS_Thu_LunchOut.KeyPress, _
                                                                                                                            txtTA_WS_Thu_OTStart.KeyPress, _
                                                                                                                            txtTA_WS_Thu_WorkOut.KeyPress, _
                                                                                                                            txtTA_WS_Fri_WorkIn.KeyPress, _
                                                                                                                            txtTA_WS_Fri_OTEnd.KeyPress, _
                                                                                                                            txtTA_WS_Fri_LunchIn.KeyPress, _
                                                                                                                            txtTA_WS_Fri_LunchOut.KeyPress, _
                                                                                                                            txtTA_WS_Fri_OTStart.KeyPress, _
                                                                                                                            txtTA_WS_Fri_WorkOut.KeyPress, _
                                                                                                                            txtTA_WS_Sat_WorkIn.KeyPress, _
                                                                                                                            txtTA_WS_Sat_OTEnd.KeyPress, _
                                                                                                                            txtTA_WS_Sat_LunchIn.KeyPress, _
                                                                                                                            txtTA_WS_Sat_LunchOut.KeyPress, _
                                                                                                                            txtTA_WS_Sat_OTStart.KeyPress, _
                                                                                                                            txtTA_WS_Sat_WorkOut.KeyPress, _
                                                                                                                            txtTA_WS_Sun_WorkIn.KeyPress, _
                                                                                                                            txtTA_WS_Sun_OTEnd.KeyPress, _
                                                                                                                            txtTA_WS_Sun_LunchIn.KeyPress, _
                                                                                                                            txtTA_WS_Sun_LunchOut.KeyPress, _
                                                                                                                            txtTA_WS_Sun_OTStart.KeyPress, _
                                                                                                                            txtTA_WS_Sun_WorkOut.KeyPress

        'Allow only numbers or control keys
        If IsNumeric(e.KeyChar) Then
            ' Digits are let through; the Char overload of IsNumeric accepts a single digit
            ' character.
            e.Handled = False
        ElseIf Char.IsControl(e.KeyChar) = False Then
            ' Non-digit printable keys are dropped. Control keys such as Backspace fall through
            ' with Handled left False, so they still work.
            e.Handled = True
        End If


    End Sub

    ''' <summary>
    ''' Runs on every change of Checked, including when the button is cleared, because
    ''' sender.Checked is not tested. The fixed panel is raised and the fixed schedule loaded either
    ''' way.
    ''' </summary>
    Private Sub rdoAttd_WS_Fix_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoAttd_WS_Fix.CheckedChanged
        pnlAttd_FixedSchd.BringToFront()
        If CurrentTAMode = "E" Then
            ' In edit mode the controls are put in edit state and the change count is reset before
            ' GetSchedule fills them.
            Call SetWSControl("E")
            ChangesCount = 0
        End If
        Call GetSchedule(cboTA_WS_WSSet.SelectedIndex + 1, "FIX")

    End Sub

    ''' <summary>
    ''' Same pattern as the fixed handler, but for the flexible panel and mode "FLEX".
    ''' </summary>
    Private Sub rdoAttd_WS_Flexible_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoAttd_WS_Flexible.CheckedChanged
        pnlAttd_FlexibleSchd.BringToFront()
        If CurrentTAMode = "E" Then
            Call SetWSControl_FlexibleSchd("E")
            ChangesCount = 0
        End If
        Call GetSchedule(cboTA_WS_WSSet.SelectedIndex + 1, "FLEX")

    End Sub

#Region "Flex Schedule"


    ''' <summary>
    ''' Re-enables the start-time group and fills it from the cached FlexWorkSchd entry for the
    ''' current set. If the cache holds the "9999" value that the save routine writes for a disabled
    ''' start time, the defaults 0900 with zero grace are offered instead.
    ''' </summary>
    Private Sub EnableStartWorkTime()
        txtAttd_WS_Flex_StartWorkTime.Enabled = True
        nudAttd_WS_Flex_GraceBefore.Enabled = True
        nudAttd_WS_Flex_GraceAfter.Enabled = True
        If FlexWorkSchd(cboTA_WS_WSSet.SelectedIndex + 1).StartWorkTime = "9999" Then
            txtAttd_WS_Flex_StartWorkTime.Text = "0900"
            nudAttd_WS_Flex_GraceBefore.Value = 0
            nudAttd_WS_Flex_GraceAfter.Value = 0
        Else
            txtAttd_WS_Flex_StartWorkTime.Text = FlexWorkSchd(cboTA_WS_WSSet.SelectedIndex + 1).StartWorkTime
            nudAttd_WS_Flex_GraceBefore.Value = FlexWorkSchd(cboTA_WS_WSSet.SelectedIndex + 1).GraceBeforeStart
            nudAttd_WS_Flex_GraceAfter.Value = FlexWorkSchd(cboTA_WS_WSSet.SelectedIndex + 1).GraceAfterStart
        End If
    End Sub

    ''' <summary>
    ''' Clears and disables the start-time group. An empty start-time box is what the Leave
    ''' validator skips.
    ''' </summary>
    Private Sub DisableStartWorkTime()
        txtAttd_WS_Flex_StartWorkTime.Enabled = False
        nudAttd_WS_Flex_GraceBefore.Enabled = False
        nudAttd_WS_Flex_GraceAfter.Enabled = False
        txtAttd_WS_Flex_StartWorkTime.Text = ""
        nudAttd_WS_Flex_GraceBefore.Value = 0
        nudAttd_WS_Flex_GraceAfter.Value = 0
    End Sub

    Private Sub chkAttd_WS_Flex_EnableStartWork_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAttd_WS_Flex_EnableStartWork.CheckedChanged
        If sender.Checked = True Then
            Call EnableStartWorkTime()
        Else
            Call DisableStartWorkTime()
        End If
    End Sub

    ''' <summary>
    ''' A cached break of 0, the value saved while break calculation was off, is replaced with a
    ''' default of 60. NumericUpDown throws if 60 is outside the control's Minimum to Maximum range.
    ''' </summary>
    Private Sub EnableBreakDuration()
        nudAttd_WS_Flex_BreakDuration.Enabled = True
        If FlexWorkSchd(cboTA_WS_WSSet.SelectedIndex + 1).BreakDuration = 0 Then
            nudAttd_WS_Flex_BreakDuration.Value = 60
        Else
            nudAttd_WS_Flex_BreakDuration.Value = FlexWorkSchd(cboTA_WS_WSSet.SelectedIndex + 1).BreakDuration
        End If

    End Sub

    Private Sub DisableBreakDuration()
        nudAttd_WS_Flex_BreakDuration.Enabled = False
        nudAttd_WS_Flex_BreakDuration.Value = 0

    End Sub

    Private Sub chkAttd_WS_Flex_EnableBreakCalc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAttd_WS_Flex_EnableBreakCalc.CheckedChanged
        If sender.Checked = True Then
            Call EnableBreakDuration()
        Else
            Call DisableBreakDuration()
        End If
    End Sub

    ''' <summary>
    ''' A cached MaxOTDuration of "0", the value saved while overtime was off, gives defaults of 180
    ''' and 30. Otherwise both stored values are restored.
    ''' </summary>
    Private Sub EnableOT()
        nudAttd_WS_Flex_MaxOTDuration.Enabled = True
        nudAttd_WS_Flex_MinDurationStart.Enabled = True
        If FlexWorkSchd(cboTA_WS_WSSet.SelectedIndex + 1).MaxOTDuration = "0" Then
            nudAttd_WS_Flex_MaxOTDuration.Value = 180
            nudAttd_WS_Flex_MinDurationStart.Value = 30
        Else
            nudAttd_WS_Flex_MaxOTDuration.Value = FlexWorkSchd(cboTA_WS_WSSet.SelectedIndex + 1).MaxOTDuration
            nudAttd_WS_Flex_MinDurationStart.Value = FlexWorkSchd(cboTA_WS_WSSet.SelectedIndex + 1).MinOTDurationStart
        End If

    End Sub

    ''' <summary>
    ''' Zeroing both boxes here matches what SaveFlexWorkScheduleSettings stores when the overtime
    ''' checkbox is clear.
    ''' </summary>
    Private Sub DisableOT()
        nudAttd_WS_Flex_MaxOTDuration.Enabled = False
        nudAttd_WS_Flex_MinDurationStart.Enabled = False
        nudAttd_WS_Flex_MaxOTDuration.Value = 0
        nudAttd_WS_Flex_MinDurationStart.Value = 0
    End Sub

    Private Sub chkAttd_WS_Flex_EnableOT_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAttd_WS_Flex_EnableOT.CheckedChanged
        If sender.Checked = True Then
            Call EnableOT()
        Else
            Call DisableOT()
        End If
    End Sub

    ''' <summary>
    ''' Same digit-and-control-key filter as the fixed time boxes, here wrapped so that any
    ''' exception is only logged.
    ''' </summary>
    Private Sub txtAttd_WS_Flex_StartWorkTime_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAttd_WS_Flex_StartWorkTime.KeyPress
        Try
            'Allow only numbers or control keys
            If IsNumeric(e.KeyChar) Then
                e.Handled = False
            ElseIf Char.IsControl(e.KeyChar) = False Then
                e.Handled = True
            End If
        Catch ex As Exception
            Call LOG.WriteErrLog(0, "frmTimeAttd - txtAttd_WS_Flex_StartWorkTiime_KeyPress :  " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Allows an empty box, which is the disabled state. Any other text must be exactly four
    ''' characters, or focus is sent back. The hour is clamped first and the minutes are then
    ''' checked on the updated text. For example, "2675" becomes "2375" and then "2359".
    ''' </summary>
    Private Sub txtAttd_WS_Flex_StartWorkTime_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAttd_WS_Flex_StartWorkTime.Leave
        If txtAttd_WS_Flex_StartWorkTime.Text <> "" Then
            If txtAttd_WS_Flex_StartWorkTime.Text.Length <> 4 Then
                MsgBox("Must be in 4-digit format", MsgBoxStyle.OkOnly, "MAIS Client")
                txtAttd_WS_Flex_StartWorkTime.Focus()
                Exit Sub
            End If
            ' The first two characters are compared with the integer 23, so they are converted to
            ' a number.
            If Mid(txtAttd_WS_Flex_StartWorkTime.Text, 1, 2) > 23 Then
                txtAttd_WS_Flex_StartWorkTime.Text = "23" & Mid(txtAttd_WS_Flex_StartWorkTime.Text, 3, 2)
            End If
            If Mid(txtAttd_WS_Flex_StartWorkTime.Text, 3, 2) > 59 Then
                ' Each Text assignment here raises TextChanged, so the corrected value goes
                ' through the change check as well.
                txtAttd_WS_Flex_StartWorkTime.Text = Mid(txtAttd_WS_Flex_StartWorkTime.Text, 1, 2) & "59"
            End If
        End If
    End Sub

    Private Sub txtAttd_WS_Flex_StartWorkTime_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAttd_WS_Flex_StartWorkTime.TextChanged
        ' Slot 3 is the start-work time in the tmpFlexSchedule snapshot filled by
        ' HoldCurrentScheduleData.
        Call CheckFlexScheduleChanges(sender, 3, "txt")
    End Sub

#End Region 'Flex Schedule

#End Region 'Validation

#End Region 'Fix Work Schedule

#End Region 'Fix Work Schedule Feature

End Class
