' Validates Sunday work-schedule time boxes when focus leaves them, tracks which fixed and flex
' schedule fields differ from stored values, and drives the controls for the data-processing tab.
' Times are four-digit HHMM strings compared as integers, with "0000" meaning unset. The
' validation handlers either restore a rejected entry and refocus the box, or pass it to
' CheckScheduleChanges with a day index (1 = Monday … 7 = Sunday) and a slot index. Flex fields
' are compared against tmpFlexSchedule, and the FlexScheduleChanges flags and the shared
' ChangesCount counter are updated together.
Imports System.Data.SqlClient

Partial Public Class frmTimeAttd
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks the Sunday slots in the order WorkIn ≤ LunchOut ≤ LunchIn ≤ WorkOut ≤ OTStart ≤
    ''' OTEnd, and compares only against boxes that are not "0000". Slots 1–6 follow that order in
    ''' the calls to tmpFixSchedule and CheckScheduleChanges. VB's And/Or evaluate both sides, so
    ''' every CInt runs even when its partner box is "0000", and text that CInt cannot convert
    ''' raises an exception that the Catch at the end logs.
    ''' </summary>
    Private Sub SunTimeConditionChecking(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                         Handles txtTA_WS_Sun_WorkIn.Leave, txtTA_WS_Sun_WorkOut.Leave, _
                                                 txtTA_WS_Sun_LunchIn.Leave, txtTA_WS_Sun_LunchOut.Leave, _
                                                 txtTA_WS_Sun_OTStart.Leave, txtTA_WS_Sun_OTEnd.Leave
        Try
            ' A box left at "0000" counts as unset, so no order check and no change tracking run
            ' for it, except an OT box, which also clears its partner.
            If sender.Text <> "0000" Or sender.Name = txtTA_WS_Sun_OTStart.Name Or sender.Name = txtTA_WS_Sun_OTEnd.Name Then
                ' The order checks below run only when MonToSun_Value_Checking returns True for
                ' this box; otherwise nothing else happens.
                Dim TimeCheckingFlag = MonToSun_Value_Checking(sender)
                If TimeCheckingFlag Then
                    Select Case sender.Name
                        Case txtTA_WS_Sun_WorkIn.Name
                        ' Example: WorkIn 0900 with LunchOut 0800 gives 900 > 800, so the entry is
                        ' rejected. WorkIn 0700 with LunchOut 0800 passes that test and goes on to
                        ' the remaining boxes.
                        If (txtTA_WS_Sun_LunchOut.Text <> "0000" And _
                            CInt(txtTA_WS_Sun_WorkIn.Text) > CInt(txtTA_WS_Sun_LunchOut.Text)) Or _
                           (txtTA_WS_Sun_LunchIn.Text <> "0000" And _
                            CInt(txtTA_WS_Sun_WorkIn.Text) > CInt(txtTA_WS_Sun_LunchIn.Text)) Or _
                           (txtTA_WS_Sun_WorkOut.Text <> "0000" And _
                            CInt(txtTA_WS_Sun_WorkIn.Text) > CInt(txtTA_WS_Sun_WorkOut.Text)) Or _
                           (txtTA_WS_Sun_OTStart.Text <> "0000" And _
                            CInt(txtTA_WS_Sun_WorkIn.Text) > CInt(txtTA_WS_Sun_OTStart.Text)) Or _
                           (txtTA_WS_Sun_OTEnd.Text <> "0000" And _
                            CInt(txtTA_WS_Sun_WorkIn.Text) > CInt(txtTA_WS_Sun_OTEnd.Text)) Then
                            ' On a violation the box gets back its tmpFixSchedule value and keeps
                            ' focus with the text selected, so the user must retype it before
                            ' moving on.
                            Call Warning()
                            sender.Text = tmpFixSchedule(7, 1)
                            sender.Focus()
                            sender.SelectAll()
                            Else
                                ' Only an entry that keeps the order reaches change tracking, so
                                ' rejected values never count as changes.
                                Call CheckScheduleChanges(sender, 7, 1)
                            End If
                    Case txtTA_WS_Sun_LunchOut.Name
                        If (txtTA_WS_Sun_WorkIn.Text <> "0000" And _
                            CInt(txtTA_WS_Sun_LunchOut.Text) < CInt(txtTA_WS_Sun_WorkIn.Text)) Or _
                           (txtTA_WS_Sun_LunchIn.Text <> "0000" And _
                            CInt(txtTA_WS_Sun_LunchOut.Text) > CInt(txtTA_WS_Sun_LunchIn.Text)) Or _
                           (txtTA_WS_Sun_WorkOut.Text <> "0000" And _
                            CInt(txtTA_WS_Sun_LunchOut.Text) > CInt(txtTA_WS_Sun_WorkOut.Text)) Or _
                           (txtTA_WS_Sun_OTStart.Text <> "0000" And _
                            CInt(txtTA_WS_Sun_LunchOut.Text) > CInt(txtTA_WS_Sun_OTStart.Text)) Or _
                           (txtTA_WS_Sun_OTEnd.Text <> "0000" And _
                            CInt(txtTA_WS_Sun_LunchOut.Text) > CInt(txtTA_WS_Sun_OTEnd.Text)) Then
                            Call Warning()
                            sender.Text = tmpFixSchedule(7, 2)
                            sender.Focus()
                            sender.SelectAll()
                            Else
                                Call CheckScheduleChanges(sender, 7, 2)
                            End If
                    Case txtTA_WS_Sun_LunchIn.Name
                        If (txtTA_WS_Sun_WorkIn.Text <> "0000" And _
                            CInt(txtTA_WS_Sun_LunchIn.Text) < CInt(txtTA_WS_Sun_WorkIn.Text)) Or _
                           (txtTA_WS_Sun_LunchOut.Text <> "0000" And _
                            CInt(txtTA_WS_Sun_LunchIn.Text) < CInt(txtTA_WS_Sun_LunchOut.Text)) Or _
                           (txtTA_WS_Sun_WorkOut.Text <> "0000" And _
                            CInt(txtTA_WS_Sun_LunchIn.Text) > CInt(txtTA_WS_Sun_WorkOut.Text)) Or _
                           (txtTA_WS_Sun_OTStart.Text <> "0000" And _
                            CInt(txtTA_WS_Sun_LunchIn.Text) > CInt(txtTA_WS_Sun_OTStart.Text)) Or _
                           (txtTA_WS_Sun_OTEnd.Text <> "0000" And _
                            CInt(txtTA_WS_Sun_LunchIn.Text) > CInt(txtTA_WS_Sun_OTEnd.Text)) Then
                            Call Warning()
                            sender.Text = tmpFixSchedule(7, 3)
                            sender.Focus()
                            sender.SelectAll()
                            Else
                                Call CheckScheduleChanges(sender, 7, 3)
                            End If
                    Case txtTA_WS_Sun_WorkOut.Name
                        If (txtTA_WS_Sun_WorkIn.Text <> "0000" And _
                            CInt(txtTA_WS_Sun_WorkOut.Text) < CInt(txtTA_WS_Sun_WorkIn.Text)) Or _
                           (txtTA_WS_Sun_LunchOut.Text <> "0000" And _
                            CInt(txtTA_WS_Sun_WorkOut.Text) < CInt(txtTA_WS_Sun_LunchOut.Text)) Or _
                           (txtTA_WS_Sun_LunchIn.Text <> "0000" And _
                            CInt(txtTA_WS_Sun_WorkOut.Text) < CInt(txtTA_WS_Sun_LunchIn.Text)) Or _
                           (txtTA_WS_Sun_OTStart.Text <> "0000" And _
                            CInt(txtTA_WS_Sun_WorkOut.Text) > CInt(txtTA_WS_Sun_OTStart.Text)) Or _
                           (txtTA_WS_Sun_OTEnd.Text <> "0000" And _
                            CInt(txtTA_WS_Sun_WorkOut.Text) > CInt(txtTA_WS_Sun_OTEnd.Text)) Then
                            Call Warning()
                            sender.Text = tmpFixSchedule(7, 4)
                            sender.Focus()
                            sender.SelectAll()
                            Else
                                Call CheckScheduleChanges(sender, 7, 4)
                            End If
                    Case txtTA_WS_Sun_OTStart.Name
                        ' True when OT start holds a real time. False means it was set to "0000",
                        ' which also unsets OT end below.
                        Dim OTEndTimeFlag = txtTA_WS_Sun_OTStart.Text <> "0000"
                        If OTEndTimeFlag Then
                            ' TimeCheckingFlag is reused here and now means the opposite: True
                            ' marks an order violation.
                            TimeCheckingFlag = (txtTA_WS_Sun_WorkIn.Text <> "0000" And _
                                                CInt(txtTA_WS_Sun_OTStart.Text) < CInt(txtTA_WS_Sun_WorkIn.Text)) _
                                               Or _
                                               (txtTA_WS_Sun_LunchOut.Text <> "0000" And _
                                                CInt(txtTA_WS_Sun_OTStart.Text) < CInt(txtTA_WS_Sun_LunchOut.Text)) _
                                               Or _
                                               (txtTA_WS_Sun_LunchIn.Text <> "0000" And _
                                                CInt(txtTA_WS_Sun_OTStart.Text) < CInt(txtTA_WS_Sun_LunchIn.Text)) _
                                               Or _
                                               (txtTA_WS_Sun_WorkOut.Text <> "0000" And _
                                                CInt(txtTA_WS_Sun_OTStart.Text) < CInt(txtTA_WS_Sun_WorkOut.Text)) _
                                               Or _
                                               (txtTA_WS_Sun_OTEnd.Text <> "0000" And _
                                                CInt(txtTA_WS_Sun_OTStart.Text) > CInt(txtTA_WS_Sun_OTEnd.Text))
                            If TimeCheckingFlag Then
                                Call Warning()
                                ' A rejected OT start is replaced with OT end's current text, not
                                ' the saved schedule value. Exit Sub then skips change tracking
                                ' for this leave.
                                sender.Text = txtTA_WS_Sun_OTEnd.Text
                                sender.Focus()
                                sender.SelectAll()
                                Exit Sub
                            Else
                                ' Pairs OT times: entering OT start 1800 while OT end is "0000"
                                ' sets OT end to 1800 as well.
                                If txtTA_WS_Sun_OTEnd.Text = "0000" Then
                                    txtTA_WS_Sun_OTEnd.Text = txtTA_WS_Sun_OTStart.Text
                                End If
                            End If
                        Else
                            ' Reached only when OT start is "0000", so OT end is cleared with it
                            ' and the OT pair is never left half set.
                            If txtTA_WS_Sun_OTStart.Text = "0000" Then
                                txtTA_WS_Sun_OTEnd.Text = "0000"
                            End If
                        End If
                        ' Change tracking runs for OT start whether it was accepted or cleared.
                        ' The partner box changed above is not passed here.
                        Call CheckScheduleChanges(sender, 7, 5)
                    Case txtTA_WS_Sun_OTEnd.Name
                        If txtTA_WS_Sun_OTEnd.Text <> "0000" Then
                            ' Mirrors the OT start check: True means OT end falls before some
                            ' earlier, non-zero slot.
                            TimeCheckingFlag = (txtTA_WS_Sun_WorkIn.Text <> "0000" And _
                                                CInt(txtTA_WS_Sun_OTEnd.Text) < CInt(txtTA_WS_Sun_WorkIn.Text)) _
                                               Or _
                                               (txtTA_WS_Sun_LunchOut.Text <> "0000" And _
                                                CInt(txtTA_WS_Sun_OTEnd.Text) < CInt(txtTA_WS_Sun_LunchOut.Text)) _
                                               Or _
                                               (txtTA_WS_Sun_LunchIn.Text <> "0000" And _
                                                CInt(txtTA_WS_Sun_OTEnd.Text) < CInt(txtTA_WS_Sun_LunchIn.Text)) _
                                               Or _
                                               (txtTA_WS_Sun_WorkOut.Text <> "0000" And _
                                                CInt(txtTA_WS_Sun_OTEnd.Text) < CInt(txtTA_WS_Sun_WorkOut.Text)) _
                                               Or _
                                               (txtTA_WS_Sun_OTStart.Text <> "0000" And _
                                                CInt(txtTA_WS_Sun_OTEnd.Text) < CInt(txtTA_WS_Sun_OTStart.Text))
                            If TimeCheckingFlag Then
                                Call Warning()
                                ' A rejected OT end takes OT start's current value, and Exit Sub
                                ' skips change tracking.
                                sender.Text = txtTA_WS_Sun_OTStart.Text
                                sender.Focus()
                                sender.SelectAll()
                                Exit Sub
                            Else
                                If txtTA_WS_Sun_OTStart.Text = "0000" Then
                                    ' Entering OT end first fills an empty OT start with the same
                                    ' time.
                                    txtTA_WS_Sun_OTStart.Text = txtTA_WS_Sun_OTEnd.Text
                                End If
                            End If
                        Else
                            If txtTA_WS_Sun_OTEnd.Text = "0000" Then
                                ' Clearing OT end to "0000" clears OT start too.
                                txtTA_WS_Sun_OTStart.Text = "0000"
                            End If
                        End If
                        Call CheckScheduleChanges(sender, 7, 6)
                End Select
                End If
            End If
        Catch ex As Exception
            ' Errors are only logged with the method name. No message is shown, and the box keeps
            ' whatever text it had when the error occurred.
            LOG.WriteErrLog(0, "frmTimeAttd - SunTimeConditionChecking : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves all seven day-type combos. The first index picks the day (Monday 1 …
    ''' Sunday 7), and slot 7 is the day type, after the six time slots.
    ''' </summary>
    Private Sub cboTA_WS_Mon_DayType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                         Handles cboTA_WS_Mon_DayType.SelectedIndexChanged, _
                                                                 cboTA_WS_Tue_DayType.SelectedIndexChanged, _
                                                                 cboTA_WS_Wed_DayType.SelectedIndexChanged, _
                                                                 cboTA_WS_Thu_DayType.SelectedIndexChanged, _
                                                                 cboTA_WS_Fri_DayType.SelectedIndexChanged, _
                                                                 cboTA_WS_Sat_DayType.SelectedIndexChanged, _
                                                                 cboTA_WS_Sun_DayType.SelectedIndexChanged

        Select Case sender.Name
            Case cboTA_WS_Mon_DayType.Name : Call CheckScheduleChanges(sender, 1, 7)
            Case cboTA_WS_Tue_DayType.Name : Call CheckScheduleChanges(sender, 2, 7)
            Case cboTA_WS_Wed_DayType.Name : Call CheckScheduleChanges(sender, 3, 7)
            Case cboTA_WS_Thu_DayType.Name : Call CheckScheduleChanges(sender, 4, 7)
            Case cboTA_WS_Fri_DayType.Name : Call CheckScheduleChanges(sender, 5, 7)
            Case cboTA_WS_Sat_DayType.Name : Call CheckScheduleChanges(sender, 6, 7)
            Case cboTA_WS_Sun_DayType.Name : Call CheckScheduleChanges(sender, 7, 7)
        End Select


    End Sub

    ''' <summary>
    ''' Marks flex field Idx as changed or unchanged against tmpFlexSchedule(Idx). ChangesCount
    ''' moves only when the flag flips, so it counts changed fields, not edits. Example: stored "3",
    ''' value 5 sets the flag and adds 1; then 7 changes nothing; then back to 3 clears the flag and
    ''' subtracts 1.
    ''' </summary>
    Private Sub CheckFlexScheduleChanges(ByVal obj As Object, ByVal Idx As Integer, ByVal Type As String)
        Dim FormatIdx As String = ""

        ' A Type other than "nud" or "txt" leaves FormatIdx as "", which is then compared as an
        ' empty value.
        If Type = "nud" Then
            ' The numeric control's Value is late-bound and converted to its string form, so the
            ' stored value must be in the same text form to compare equal.
            FormatIdx = obj.Value
        ElseIf Type = "txt" Then
            FormatIdx = obj.Text
        End If

        ' In VB a String compared with Nothing is treated as "", so an empty or unset stored value
        ' never counts as a change and clears any existing flag instead.
        If FormatIdx <> tmpFlexSchedule(Idx) And tmpFlexSchedule(Idx) <> Nothing Then
            If FlexScheduleChanges(Idx) = False Then
                FlexScheduleChanges(Idx) = True
                ChangesCount += 1
            End If
        Else
            If FlexScheduleChanges(Idx) = True Then
                FlexScheduleChanges(Idx) = False
                ChangesCount -= 1
            End If
        End If
    End Sub
    ''' <summary>
    ''' Routes each flex numeric control to its fixed index in tmpFlexSchedule and
    ''' FlexScheduleChanges. Index 3 is not assigned by this handler.
    ''' </summary>
    Private Sub nudAttd_WS_Flex_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                            Handles nudAttd_WS_Flex_GraceAfter.ValueChanged, _
                                                    nudAttd_WS_Flex_GraceBefore.ValueChanged, _
                                                    nudAttd_WS_Flex_BreakDuration.ValueChanged, _
                                                    nudAttd_WS_Flex_MaxOTDuration.ValueChanged, _
                                                    nudAttd_WS_Flex_MinDurationStart.ValueChanged, _
                                                    nudAttd_WS_Flex_TWork_Hour.ValueChanged, _
                                                    nudAttd_WS_Flex_TWork_Min.ValueChanged
        Select Case sender.Name
            Case nudAttd_WS_Flex_TWork_Hour.Name : Call CheckFlexScheduleChanges(sender, 1, "nud")
            Case nudAttd_WS_Flex_TWork_Min.Name : Call CheckFlexScheduleChanges(sender, 2, "nud")
            Case nudAttd_WS_Flex_GraceBefore.Name : Call CheckFlexScheduleChanges(sender, 4, "nud")
            Case nudAttd_WS_Flex_GraceAfter.Name : Call CheckFlexScheduleChanges(sender, 5, "nud")
            Case nudAttd_WS_Flex_BreakDuration.Name : Call CheckFlexScheduleChanges(sender, 6, "nud")
            Case nudAttd_WS_Flex_MaxOTDuration.Name : Call CheckFlexScheduleChanges(sender, 7, "nud")
            Case nudAttd_WS_Flex_MinDurationStart.Name : Call CheckFlexScheduleChanges(sender, 8, "nud")
        End Select
    End Sub

    'Process Data Downloading
    Private Sub btnTA_PAD_Process_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTA_PAD_Process.Click
        StartProcessing()
    End Sub
    ''' <summary>
    ''' Each radio button enables only its own panel, and the Range button drives the weekly panel.
    ''' Grouped radio buttons raise CheckedChanged both when checked and when unchecked, so the
    ''' panel of the button being left is disabled.
    ''' </summary>
    Private Sub rdoTA_PAD_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoTA_PAD_Monthly.CheckedChanged, rdoTA_PAD_Daily.CheckedChanged, rdoTA_PAD_Range.CheckedChanged
        If sender.Name = rdoTA_PAD_Daily.Name Then
            pnlTA_PAD_Daily.Enabled = rdoTA_PAD_Daily.Checked
        ElseIf sender.Name = rdoTA_PAD_Range.Name Then
            pnlTA_PAD_Weekly.Enabled = rdoTA_PAD_Range.Checked
        ElseIf sender.name = rdoTA_PAD_Monthly.Name Then
            pnlTA_PAD_Monthly.Enabled = rdoTA_PAD_Monthly.Checked
        End If
    End Sub
    Private Sub mtcTA_PAD_Date_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles mtcTA_PAD_Date.DateChanged
        ' Copies the first selected day into the text box as a two-digit day, a two-digit month
        ' and a four-digit year. In a custom .NET format "/" is the culture's date separator, so
        ' the separator can vary with the machine's culture.
        txtTA_PAD_Date.Text = mtcTA_PAD_Date.SelectionRange.Start.Date.ToString("dd/MM/yyyy")
    End Sub
    ''' <summary>
    ''' "P" locks the whole tab control and shows the progress panel, and "D" reverses both. Any
    ''' other character changes nothing, so each "P" call needs a matching "D" call to unlock the
    ''' form.
    ''' </summary>
    Private Sub SetPADControl(ByVal Mode As Char)
        If Mode = "P" Then
            tabTimeAttd.Enabled = False
            pnlTA_PAD_PBar.Visible = True
        ElseIf Mode = "D" Then
            tabTimeAttd.Enabled = True
            pnlTA_PAD_PBar.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Turns HHMM text into HH:MM: "0930" gives "09:30", and "" (and, by VB string comparison,
    ''' Nothing) gives "00:00". Mid returns what is available for short input, so "9" gives "9:".
    ''' </summary>
    Private Function FormatTimeStr(ByVal sTime As String) As String
        Try
            If sTime = "" Then
                Return "00:00"
            Else
                Return Mid(sTime, 1, 2) & ":" & Mid(sTime, 3, 2)
            End If
        Catch ex As Exception
            Return "00:00"
        End Try
    End Function

End Class
