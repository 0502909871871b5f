' Validates the Thursday row of the fixed weekly schedule each time the user leaves one of its six
' time boxes. Each box is read as an integer and must keep the order work in, lunch out, lunch in,
' work out, OT start, OT end against every other box in the row that is not "0000". A value out of
' order triggers Warning and keeps focus on the box. An accepted value goes to
' CheckScheduleChanges with day index 4 and a slot index from 1 to 6 in that same order. The two
' OT boxes are kept paired, so setting or clearing one can fill or clear the other.
Imports cLogs = clsLogs.clsLogs

Partial Public Class frmTimeAttd
    Inherits System.Windows.Forms.Form

#Region "FIXED SCHEDULE"

    ' FIXED SCHEDULE CONDITION CHECKING - THURSDAY
    Private Sub ThuTimeConditionChecking(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTA_WS_Thu_WorkIn.Leave, txtTA_WS_Thu_LunchIn.Leave, txtTA_WS_Thu_LunchOut.Leave, txtTA_WS_Thu_WorkOut.Leave, txtTA_WS_Thu_OTStart.Leave, txtTA_WS_Thu_OTEnd.Leave
        ' Any exception raised below, including CInt on text that is not a whole number, ends the
        ' handler and is only logged by the Catch at the end.
        Try
            ' "0000" marks an unset time. Leaving a field that holds it does nothing, except an OT
            ' field, which also clears its partner through the "0000" branches in the OT cases
            ' below, and in the checks below any field holding "0000" is skipped.
            If Not sender.Text = "0000" Or sender.Name = txtTA_WS_Thu_OTStart.Name Or sender.Name = txtTA_WS_Thu_OTEnd.Name Then
                ' The checks below run only when MonToSun_Value_Checking returns True for the box
                ' being left; otherwise leaving the box changes nothing here.
                If MonToSun_Value_Checking(sender) = True Then
                    ' Boxes are told apart by Name, and the slot number used with tmpFixSchedule
                    ' and CheckScheduleChanges follows the column order: 1 work in, 2 lunch out, 3
                    ' lunch in, 4 work out, 5 OT start, 6 OT end.
                    Select Case sender.Name
                        Case txtTA_WS_Thu_WorkIn.Name
                            ' And binds tighter than Or, so each pair reads "that box is set and
                            ' this value is out of order with it"; And does not short-circuit, so
                            ' CInt still runs on every box. For example, WorkIn 1300 with LunchOut
                            ' 1200 is rejected, while WorkIn 1300 with all other boxes "0000"
                            ' passes. Equal values pass because only strict comparisons are
                            ' tested.
                            If (Not txtTA_WS_Thu_LunchOut.Text = "0000") And (CInt(txtTA_WS_Thu_WorkIn.Text) > CInt(txtTA_WS_Thu_LunchOut.Text)) Or (Not txtTA_WS_Thu_LunchIn.Text = "0000") And (CInt(txtTA_WS_Thu_WorkIn.Text) > CInt(txtTA_WS_Thu_LunchIn.Text)) Or (Not txtTA_WS_Thu_WorkOut.Text = "0000") And (CInt(txtTA_WS_Thu_WorkIn.Text) > CInt(txtTA_WS_Thu_WorkOut.Text)) Or (Not txtTA_WS_Thu_OTStart.Text = "0000") And (CInt(txtTA_WS_Thu_WorkIn.Text) > CInt(txtTA_WS_Thu_OTStart.Text)) Or (Not txtTA_WS_Thu_OTEnd.Text = "0000") And (CInt(txtTA_WS_Thu_WorkIn.Text) > CInt(txtTA_WS_Thu_OTEnd.Text)) Then
                                Warning()
                                ' A rejected value is replaced by the stored Thursday slot 1 value
                                ' from tmpFixSchedule, and the box keeps focus with its text
                                ' selected for retyping.
                                sender.Text = tmpFixSchedule(4, 1)
                                sender.Focus()
                                sender.SelectAll()
                            Else
                                ' CheckScheduleChanges is reached only when the value is in order
                                ' with every set box.
                                CheckScheduleChanges(sender, 4, 1)
                            End If
                        Case txtTA_WS_Thu_LunchOut.Name
                            ' LunchOut must be no earlier than WorkIn and no later than any later
                            ' box; on failure it reverts to slot 2.
                            If (Not txtTA_WS_Thu_WorkIn.Text = "0000") And (CInt(txtTA_WS_Thu_LunchOut.Text) < CInt(txtTA_WS_Thu_WorkIn.Text)) Or (Not txtTA_WS_Thu_LunchIn.Text = "0000") And (CInt(txtTA_WS_Thu_LunchOut.Text) > CInt(txtTA_WS_Thu_LunchIn.Text)) Or (Not txtTA_WS_Thu_WorkOut.Text = "0000") And (CInt(txtTA_WS_Thu_LunchOut.Text) > CInt(txtTA_WS_Thu_WorkOut.Text)) Or (Not txtTA_WS_Thu_OTStart.Text = "0000") And (CInt(txtTA_WS_Thu_LunchOut.Text) > CInt(txtTA_WS_Thu_OTStart.Text)) Or (Not txtTA_WS_Thu_OTEnd.Text = "0000") And (CInt(txtTA_WS_Thu_LunchOut.Text) > CInt(txtTA_WS_Thu_OTEnd.Text)) Then
                                Warning()
                                sender.Text = tmpFixSchedule(4, 2)
                                sender.Focus()
                                sender.SelectAll()
                            Else
                                CheckScheduleChanges(sender, 4, 2)
                            End If
                        Case txtTA_WS_Thu_LunchIn.Name
                            ' LunchIn must sit between LunchOut and WorkOut; for example, LunchOut
                            ' 1200 with LunchIn 1130 is rejected and reverts to slot 3.
                            If (Not txtTA_WS_Thu_WorkIn.Text = "0000") And (CInt(txtTA_WS_Thu_LunchIn.Text) < CInt(txtTA_WS_Thu_WorkIn.Text)) Or (Not txtTA_WS_Thu_LunchOut.Text = "0000") And (CInt(txtTA_WS_Thu_LunchIn.Text) < CInt(txtTA_WS_Thu_LunchOut.Text)) Or (Not txtTA_WS_Thu_WorkOut.Text = "0000") And (CInt(txtTA_WS_Thu_LunchIn.Text) > CInt(txtTA_WS_Thu_WorkOut.Text)) Or (Not txtTA_WS_Thu_OTStart.Text = "0000") And (CInt(txtTA_WS_Thu_LunchIn.Text) > CInt(txtTA_WS_Thu_OTStart.Text)) Or (Not txtTA_WS_Thu_OTEnd.Text = "0000") And (CInt(txtTA_WS_Thu_LunchIn.Text) > CInt(txtTA_WS_Thu_OTEnd.Text)) Then
                                Warning()
                                sender.Text = tmpFixSchedule(4, 3)
                                sender.Focus()
                                sender.SelectAll()
                            Else
                                CheckScheduleChanges(sender, 4, 3)
                            End If
                        Case txtTA_WS_Thu_WorkOut.Name
                            ' WorkOut must be at or after the three earlier boxes and at or before
                            ' both OT boxes; on failure it reverts to slot 4.
                            If (Not txtTA_WS_Thu_WorkIn.Text = "0000") And (CInt(txtTA_WS_Thu_WorkOut.Text) < CInt(txtTA_WS_Thu_WorkIn.Text)) Or (Not txtTA_WS_Thu_LunchOut.Text = "0000") And (CInt(txtTA_WS_Thu_WorkOut.Text) < CInt(txtTA_WS_Thu_LunchOut.Text)) Or (Not txtTA_WS_Thu_LunchIn.Text = "0000") And (CInt(txtTA_WS_Thu_WorkOut.Text) < CInt(txtTA_WS_Thu_LunchIn.Text)) Or (Not txtTA_WS_Thu_OTStart.Text = "0000") And (CInt(txtTA_WS_Thu_WorkOut.Text) > CInt(txtTA_WS_Thu_OTStart.Text)) Or (Not txtTA_WS_Thu_OTEnd.Text = "0000") And (CInt(txtTA_WS_Thu_WorkOut.Text) > CInt(txtTA_WS_Thu_OTEnd.Text)) Then
                                Warning()
                                sender.Text = tmpFixSchedule(4, 4)
                                sender.Focus()
                                sender.SelectAll()
                            Else
                                CheckScheduleChanges(sender, 4, 4)
                            End If
                        Case txtTA_WS_Thu_OTStart.Name
                            If Not txtTA_WS_Thu_OTStart.Text = "0000" Then
                                ' OTStart must be at or after every set work box and at or before
                                ' OTEnd; for example, WorkOut 1800 with OTStart 1700 is rejected.
                                If (Not txtTA_WS_Thu_WorkIn.Text = "0000") And (CInt(txtTA_WS_Thu_OTStart.Text) < CInt(txtTA_WS_Thu_WorkIn.Text)) Or (Not txtTA_WS_Thu_LunchOut.Text = "0000") And (CInt(txtTA_WS_Thu_OTStart.Text) < CInt(txtTA_WS_Thu_LunchOut.Text)) Or (Not txtTA_WS_Thu_LunchIn.Text = "0000") And (CInt(txtTA_WS_Thu_OTStart.Text) < CInt(txtTA_WS_Thu_LunchIn.Text)) Or (Not txtTA_WS_Thu_WorkOut.Text = "0000") And (CInt(txtTA_WS_Thu_OTStart.Text) < CInt(txtTA_WS_Thu_WorkOut.Text)) Or (Not txtTA_WS_Thu_OTEnd.Text = "0000") And (CInt(txtTA_WS_Thu_OTStart.Text) > CInt(txtTA_WS_Thu_OTEnd.Text)) Then
                                    Warning()
                                    ' Unlike the work boxes, a rejected OT start is not restored
                                    ' from tmpFixSchedule but copied from OTEnd.
                                    sender.Text = txtTA_WS_Thu_OTEnd.Text
                                    sender.Focus()
                                    sender.SelectAll()
                                    ' Exit Sub skips CheckScheduleChanges, so a rejected OT value
                                    ' is never reported.
                                    Exit Sub
                                Else
                                    ' An accepted start with no end yet fills the end with the
                                    ' same value; for example, OTStart 1900 with OTEnd "0000"
                                    ' leaves both at 1900.
                                    If txtTA_WS_Thu_OTEnd.Text = "0000" Then
                                        txtTA_WS_Thu_OTEnd.Text = txtTA_WS_Thu_OTStart.Text
                                    End If
                                End If
                            Else
                                ' Both OT boxes end up "0000", and CheckScheduleChanges still runs
                                ' for slot 5 below.
                                If txtTA_WS_Thu_OTStart.Text = "0000" Then txtTA_WS_Thu_OTEnd.Text = "0000"
                            End If
                            ' Only slot 5 is reported here, even when this case has just written
                            ' the OT end box.
                            CheckScheduleChanges(sender, 4, 5)
                        Case txtTA_WS_Thu_OTEnd.Name
                            If Not txtTA_WS_Thu_OTEnd.Text = "0000" Then
                                ' This mirrors the OT start check: OTEnd must be at or after every
                                ' other set box, including OTStart.
                                If (Not txtTA_WS_Thu_WorkIn.Text = "0000") And (CInt(txtTA_WS_Thu_OTEnd.Text) < CInt(txtTA_WS_Thu_WorkIn.Text)) Or (Not txtTA_WS_Thu_LunchOut.Text = "0000") And (CInt(txtTA_WS_Thu_OTEnd.Text) < CInt(txtTA_WS_Thu_LunchOut.Text)) Or (Not txtTA_WS_Thu_LunchIn.Text = "0000") And (CInt(txtTA_WS_Thu_OTEnd.Text) < CInt(txtTA_WS_Thu_LunchIn.Text)) Or (Not txtTA_WS_Thu_WorkOut.Text = "0000") And (CInt(txtTA_WS_Thu_OTEnd.Text) < CInt(txtTA_WS_Thu_WorkOut.Text)) Or (Not txtTA_WS_Thu_OTStart.Text = "0000") And (CInt(txtTA_WS_Thu_OTEnd.Text) < CInt(txtTA_WS_Thu_OTStart.Text)) Then
                                    Warning()
                                    ' A rejected end is overwritten with OTStart's text, and the
                                    ' handler exits before CheckScheduleChanges.
                                    sender.Text = txtTA_WS_Thu_OTStart.Text
                                    sender.Focus()
                                    sender.SelectAll()
                                    Exit Sub
                                Else
                                    ' An accepted end with no start copies itself into the start
                                    ' box.
                                    If txtTA_WS_Thu_OTStart.Text = "0000" Then
                                        txtTA_WS_Thu_OTStart.Text = txtTA_WS_Thu_OTEnd.Text
                                    End If
                                End If
                            Else
                                If txtTA_WS_Thu_OTEnd.Text = "0000" Then txtTA_WS_Thu_OTStart.Text = "0000"
                            End If
                            ' Only slot 6 is reported, whether or not the OT start box was filled
                            ' or cleared above.
                            CheckScheduleChanges(sender, 4, 6)
                    End Select
                End If
            End If
        Catch ex As Exception
            ' Errors are logged with code 0 and with the form and handler name put before the
            ' message; nothing is shown to the user.
            LOG.WriteErrLog(0, "frmTimeAttd - ThuTimeConditionChecking : " & ex.Message)
        End Try
    End Sub

#End Region

End Class
