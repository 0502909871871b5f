' Validates the Friday schedule times each time one of its six entry boxes loses focus, and
' records accepted values. Times are four-digit strings compared as whole numbers, so "0830"
' counts as 830. The required order is work in, lunch out, lunch in, work out, overtime start,
' overtime end. A value out of order triggers Warning and is replaced, while an accepted value
' goes to CheckScheduleChanges with day index 5 and a slot index of 1 to 6 in box order. The two
' overtime boxes keep each other filled or cleared together.
Partial Public Class frmTimeAttd
    Inherits System.Windows.Forms.Form

    Private Sub FriTimeConditionChecking(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTA_WS_Fri_WorkIn.Leave, txtTA_WS_Fri_LunchOut.Leave, txtTA_WS_Fri_LunchIn.Leave, txtTA_WS_Fri_WorkOut.Leave, txtTA_WS_Fri_OTStart.Leave, txtTA_WS_Fri_OTEnd.Leave
        Try
            ' "0000" means the entry is empty. Leaving a box at "0000" is neither checked nor
            ' recorded, except for the two overtime boxes, whose clearing is recorded.
            If sender.Text <> "0000" Or sender.Name = txtTA_WS_Fri_OTStart.Name Or sender.Name = txtTA_WS_Fri_OTEnd.Name Then

                ' Nothing below runs unless MonToSun_Value_Checking accepts the box, so the
                ' ordering tests assume a value that passed that check.
                If MonToSun_Value_Checking(sender) = True Then
                    ' The Name of the control that raised Leave decides which box's rules apply.
                    ' The shared handler relies on every box having a distinct name.
                    Select Case sender.Name
                        Case txtTA_WS_Fri_WorkIn.Name
                            ' VB's And binds tighter than Or, so each line pairs a non-empty check
                            ' with its comparison. And does not short-circuit, so CInt also runs
                            ' on "0000" boxes, giving 0. The tests are strict, so equal times
                            ' pass. Example: work in "1300" with lunch out "1200" gives 1300 >
                            ' 1200, and the value is rejected.
                            If (txtTA_WS_Fri_LunchOut.Text <> "0000") And CInt(txtTA_WS_Fri_WorkIn.Text) > CInt(txtTA_WS_Fri_LunchOut.Text) _
                                Or (txtTA_WS_Fri_LunchIn.Text <> "0000") And CInt(txtTA_WS_Fri_WorkIn.Text) > CInt(txtTA_WS_Fri_LunchIn.Text) _
                                Or (txtTA_WS_Fri_WorkOut.Text <> "0000") And CInt(txtTA_WS_Fri_WorkIn.Text) > CInt(txtTA_WS_Fri_WorkOut.Text) _
                                Or (txtTA_WS_Fri_OTStart.Text <> "0000") And CInt(txtTA_WS_Fri_WorkIn.Text) > CInt(txtTA_WS_Fri_OTStart.Text) _
                                Or (txtTA_WS_Fri_OTEnd.Text <> "0000") And CInt(txtTA_WS_Fri_WorkIn.Text) > CInt(txtTA_WS_Fri_OTEnd.Text) Then
                                Warning()
                                ' The rejected entry is overwritten with tmpFixSchedule(5, 1), the
                                ' same slot that CheckScheduleChanges receives on acceptance.
                                ' Focus and selection return to the box for re-entry.
                                sender.Text = tmpFixSchedule(5, 1)
                                sender.Focus()
                                sender.SelectAll()
                            Else
                                ' This only runs once every non-empty box on the Friday row is
                                ' consistent with the new work-in time.
                                CheckScheduleChanges(sender, 5, 1)
                            End If
                        Case txtTA_WS_Fri_LunchOut.Name
                            ' Lunch out must not fall before work in, and must not fall after any
                            ' later box.
                            If (txtTA_WS_Fri_WorkIn.Text <> "0000") And CInt(txtTA_WS_Fri_LunchOut.Text) < CInt(txtTA_WS_Fri_WorkIn.Text) _
                                Or (txtTA_WS_Fri_LunchIn.Text <> "0000") And CInt(txtTA_WS_Fri_LunchOut.Text) > CInt(txtTA_WS_Fri_LunchIn.Text) _
                                Or (txtTA_WS_Fri_WorkOut.Text <> "0000") And CInt(txtTA_WS_Fri_LunchOut.Text) > CInt(txtTA_WS_Fri_WorkOut.Text) _
                                Or (txtTA_WS_Fri_OTStart.Text <> "0000") And CInt(txtTA_WS_Fri_LunchOut.Text) > CInt(txtTA_WS_Fri_OTStart.Text) _
                                Or (txtTA_WS_Fri_OTEnd.Text <> "0000") And CInt(txtTA_WS_Fri_LunchOut.Text) > CInt(txtTA_WS_Fri_OTEnd.Text) Then
                                Warning()
                                sender.Text = tmpFixSchedule(5, 2)
                                sender.Focus()
                                sender.SelectAll()
                            Else
                                CheckScheduleChanges(sender, 5, 2)
                            End If
                        Case txtTA_WS_Fri_LunchIn.Name
                            ' Lunch in is compared against both earlier boxes with "<" and against
                            ' the three later ones with ">".
                            If (txtTA_WS_Fri_WorkIn.Text <> "0000") And CInt(txtTA_WS_Fri_LunchIn.Text) < CInt(txtTA_WS_Fri_WorkIn.Text) _
                                Or (txtTA_WS_Fri_LunchOut.Text <> "0000") And CInt(txtTA_WS_Fri_LunchIn.Text) < CInt(txtTA_WS_Fri_LunchOut.Text) _
                                Or (txtTA_WS_Fri_WorkOut.Text <> "0000") And CInt(txtTA_WS_Fri_LunchIn.Text) > CInt(txtTA_WS_Fri_WorkOut.Text) _
                                Or (txtTA_WS_Fri_OTStart.Text <> "0000") And CInt(txtTA_WS_Fri_LunchIn.Text) > CInt(txtTA_WS_Fri_OTStart.Text) _
                                Or (txtTA_WS_Fri_OTEnd.Text <> "0000") And CInt(txtTA_WS_Fri_LunchIn.Text) > CInt(txtTA_WS_Fri_OTEnd.Text) Then
                                Warning()
                                sender.Text = tmpFixSchedule(5, 3)
                                sender.Focus()
                                sender.SelectAll()
                            Else
                                CheckScheduleChanges(sender, 5, 3)
                            End If
                        Case txtTA_WS_Fri_WorkOut.Name
                            ' Work out must follow work in and both lunch times, and must precede
                            ' both overtime boxes.
                            If (txtTA_WS_Fri_WorkIn.Text <> "0000") And CInt(txtTA_WS_Fri_WorkOut.Text) < CInt(txtTA_WS_Fri_WorkIn.Text) _
                                Or (txtTA_WS_Fri_LunchOut.Text <> "0000") And CInt(txtTA_WS_Fri_WorkOut.Text) < CInt(txtTA_WS_Fri_LunchOut.Text) _
                                Or (txtTA_WS_Fri_LunchIn.Text <> "0000") And CInt(txtTA_WS_Fri_WorkOut.Text) < CInt(txtTA_WS_Fri_LunchIn.Text) _
                                Or (txtTA_WS_Fri_OTStart.Text <> "0000") And CInt(txtTA_WS_Fri_WorkOut.Text) > CInt(txtTA_WS_Fri_OTStart.Text) _
                                Or (txtTA_WS_Fri_OTEnd.Text <> "0000") And CInt(txtTA_WS_Fri_WorkOut.Text) > CInt(txtTA_WS_Fri_OTEnd.Text) Then
                                Warning()
                                sender.Text = tmpFixSchedule(5, 4)
                                sender.Focus()
                                sender.SelectAll()
                            Else
                                CheckScheduleChanges(sender, 5, 4)
                            End If
                        Case txtTA_WS_Fri_OTStart.Name
                            ' For overtime, "0000" gets its own branch rather than being skipped
                            ' by the outer test, so that clearing overtime still reaches
                            ' CheckScheduleChanges below.
                            If (txtTA_WS_Fri_OTStart.Text <> "0000") Then
                                ' Overtime start must not be earlier than any of the four regular
                                ' times. Example: work out "1700" with overtime start "1800"
                                ' passes, since 1800 < 1700 is false.
                                If (txtTA_WS_Fri_WorkIn.Text <> "0000") And CInt(txtTA_WS_Fri_OTStart.Text) < CInt(txtTA_WS_Fri_WorkIn.Text) _
                                    Or (txtTA_WS_Fri_LunchOut.Text <> "0000") And CInt(txtTA_WS_Fri_OTStart.Text) < CInt(txtTA_WS_Fri_LunchOut.Text) _
                                    Or (txtTA_WS_Fri_LunchIn.Text <> "0000") And CInt(txtTA_WS_Fri_OTStart.Text) < CInt(txtTA_WS_Fri_LunchIn.Text) _
                                    Or (txtTA_WS_Fri_WorkOut.Text <> "0000") And CInt(txtTA_WS_Fri_OTStart.Text) < CInt(txtTA_WS_Fri_WorkOut.Text) _
                                    Or (txtTA_WS_Fri_OTEnd.Text <> "0000") And CInt(txtTA_WS_Fri_OTStart.Text) > CInt(txtTA_WS_Fri_OTEnd.Text) Then
                                    Warning()
                                    ' A rejected start takes the overtime-end text instead of a
                                    ' stored slot value. If end is "0000", the box becomes "0000".
                                    sender.Text = txtTA_WS_Fri_OTEnd.Text
                                    sender.Focus()
                                    sender.SelectAll()
                                    ' Exit Sub skips the CheckScheduleChanges call below, so
                                    ' nothing is recorded for a rejected overtime start.
                                    Exit Sub
                                Else
                                    ' An empty overtime end is filled with the start value, giving
                                    ' a zero-length span. For example, start "1800" makes end
                                    ' "1800".
                                    If txtTA_WS_Fri_OTEnd.Text = "0000" Then
                                        txtTA_WS_Fri_OTEnd.Text = txtTA_WS_Fri_OTStart.Text
                                    End If
                                End If
                            Else
                                ' Clearing overtime start also clears overtime end, so one
                                ' overtime box is never left set without the other.
                                If txtTA_WS_Fri_OTStart.Text = "0000" Then
                                    txtTA_WS_Fri_OTEnd.Text = "0000"
                                End If

                            End If

                            ' This is reached for a valid start and for a cleared start, but only
                            ' the start slot (5, 5) is passed, even when the end box was changed
                            ' too.
                            CheckScheduleChanges(sender, 5, 5)
                        Case txtTA_WS_Fri_OTEnd.Name
                            If txtTA_WS_Fri_OTEnd.Text <> "0000" Then
                                ' Overtime end must not come before any other non-empty box,
                                ' including overtime start.
                                If (txtTA_WS_Fri_WorkIn.Text <> "0000") And CInt(txtTA_WS_Fri_OTEnd.Text) < CInt(txtTA_WS_Fri_WorkIn.Text) _
                                    Or (txtTA_WS_Fri_LunchOut.Text <> "0000") And CInt(txtTA_WS_Fri_OTEnd.Text) < CInt(txtTA_WS_Fri_LunchOut.Text) _
                                    Or (txtTA_WS_Fri_LunchIn.Text <> "0000") And CInt(txtTA_WS_Fri_OTEnd.Text) < CInt(txtTA_WS_Fri_LunchIn.Text) _
                                    Or (txtTA_WS_Fri_WorkOut.Text <> "0000") And CInt(txtTA_WS_Fri_OTEnd.Text) < CInt(txtTA_WS_Fri_WorkOut.Text) _
                                    Or (txtTA_WS_Fri_OTStart.Text <> "0000") And CInt(txtTA_WS_Fri_OTEnd.Text) < CInt(txtTA_WS_Fri_OTStart.Text) Then
                                    Warning()
                                    ' A rejected end takes the overtime-start text, mirroring the
                                    ' start case.
                                    sender.Text = txtTA_WS_Fri_OTStart.Text
                                    sender.Focus()
                                    sender.SelectAll()
                                    Exit Sub
                                Else
                                    ' An empty overtime start is filled from the end value, so the
                                    ' pair is never half-set.
                                    If txtTA_WS_Fri_OTStart.Text = "0000" Then
                                        txtTA_WS_Fri_OTStart.Text = txtTA_WS_Fri_OTEnd.Text
                                    End If
                                End If
                            Else
                                ' Clearing overtime end clears overtime start as well.
                                If txtTA_WS_Fri_OTEnd.Text = "0000" Then
                                    txtTA_WS_Fri_OTStart.Text = "0000"
                                End If
                            End If

                            ' Only slot (5, 6) is recorded here, even when this branch also
                            ' changed the start box.
                            CheckScheduleChanges(sender, 5, 6)
                    End Select
                End If
            End If
        Catch ex As Exception
            ' Any exception, such as CInt on text it cannot convert, is only logged with code 0.
            ' The box keeps whatever text it had, and nothing is recorded.
            LOG.WriteErrLog(0, "frmTimeAttd - FriTimeConditionChecking : " & ex.Message)
        End Try

    End Sub

End Class
