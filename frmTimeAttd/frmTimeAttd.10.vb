' Validates the six Saturday schedule boxes as each loses focus, keeping them in the order work
' in, lunch out, lunch in, work out, OT start, OT end. A box holding "0000" counts as unset and is
' left out of every comparison. On a conflict the box warns, reverts, and takes focus back. The
' four regular slots revert from tmpFixSchedule, and the two OT boxes revert from their partner. A
' valid value goes to CheckScheduleChanges with day index 6 and slot 1 to 6. Exceptions are logged
' rather than raised.
Partial Public Class frmTimeAttd
    Inherits System.Windows.Forms.Form


#Region "Saturday"

    ''' <summary>
    ''' One handler serves all six boxes. sender is typed Object, so its Text, Name, Focus and
    ''' SelectAll are resolved late-bound at run time.
    ''' </summary>
    Private Sub SatTimeConditionChecking(sender As Object, e As EventArgs) Handles txtTA_WS_Sat_OTEnd.Leave, txtTA_WS_Sat_OTStart.Leave, txtTA_WS_Sat_WorkOut.Leave, txtTA_WS_Sat_LunchIn.Leave, txtTA_WS_Sat_LunchOut.Leave, txtTA_WS_Sat_WorkIn.Leave
        ' CInt throws on a non-numeric neighbouring box, because only sender itself passes through
        ' MonToSun_Value_Checking; such a failure ends up in the Catch below.
        Try
            ' An unset box is never checked or recorded, except an OT box, which also clears its
            ' partner through the "0000" branches in the OT cases below.
            If sender.Text <> "0000" Or sender.Name = txtTA_WS_Sat_OTStart.Name Or sender.Name = txtTA_WS_Sat_OTEnd.Name Then
                ' Only a box that passes this check reaches the ordering rules; otherwise the
                ' handler does nothing.
                If MonToSun_Value_Checking(sender) Then
                    Select Case sender.Name
                        Case txtTA_WS_Sat_WorkIn.Name
                            ' Times compare as integers of their HHMM text. For example, work in
                            ' "1300" against lunch out "1200" gives 1300 > 1200, which warns. Only
                            ' strict inequalities fail, so equal times pass.
                            If (txtTA_WS_Sat_LunchOut.Text <> "0000" And CInt(txtTA_WS_Sat_WorkIn.Text) > CInt(txtTA_WS_Sat_LunchOut.Text)) Or (txtTA_WS_Sat_LunchIn.Text <> "0000" And CInt(txtTA_WS_Sat_WorkIn.Text) > CInt(txtTA_WS_Sat_LunchIn.Text)) Or (txtTA_WS_Sat_WorkOut.Text <> "0000" And CInt(txtTA_WS_Sat_WorkIn.Text) > CInt(txtTA_WS_Sat_WorkOut.Text)) Or (txtTA_WS_Sat_OTStart.Text <> "0000" And CInt(txtTA_WS_Sat_WorkIn.Text) > CInt(txtTA_WS_Sat_OTStart.Text)) Or (txtTA_WS_Sat_OTEnd.Text <> "0000" And CInt(txtTA_WS_Sat_WorkIn.Text) > CInt(txtTA_WS_Sat_OTEnd.Text)) Then
                                Warning()
                                ' The second index matches the slot number passed to
                                ' CheckScheduleChanges, so a rejected value reverts from the same
                                ' column it would be recorded under.
                                sender.Text = tmpFixSchedule(6, 1)
                                sender.Focus()
                                sender.SelectAll()
                            Else
                                CheckScheduleChanges(sender, 6, 1)
                            End If
                        Case txtTA_WS_Sat_LunchOut.Name
                            ' Lunch out must be no earlier than work in and no later than every
                            ' later slot that is set.
                            If (txtTA_WS_Sat_WorkIn.Text <> "0000" And CInt(txtTA_WS_Sat_LunchOut.Text) < CInt(txtTA_WS_Sat_WorkIn.Text)) Or (txtTA_WS_Sat_LunchIn.Text <> "0000" And CInt(txtTA_WS_Sat_LunchOut.Text) > CInt(txtTA_WS_Sat_LunchIn.Text)) Or (txtTA_WS_Sat_WorkOut.Text <> "0000" And CInt(txtTA_WS_Sat_LunchOut.Text) > CInt(txtTA_WS_Sat_WorkOut.Text)) Or (txtTA_WS_Sat_OTStart.Text <> "0000" And CInt(txtTA_WS_Sat_LunchOut.Text) > CInt(txtTA_WS_Sat_OTStart.Text)) Or (txtTA_WS_Sat_OTEnd.Text <> "0000" And CInt(txtTA_WS_Sat_LunchOut.Text) > CInt(txtTA_WS_Sat_OTEnd.Text)) Then
                                Warning()
                                sender.Text = tmpFixSchedule(6, 2)
                                sender.Focus()
                                sender.SelectAll()
                            Else
                                CheckScheduleChanges(sender, 6, 2)
                            End If
                        Case txtTA_WS_Sat_LunchIn.Name
                            ' Same rule for lunch in: no earlier than work in and lunch out, and
                            ' no later than work out and both OT boxes.
                            If (txtTA_WS_Sat_WorkIn.Text <> "0000" And CInt(txtTA_WS_Sat_LunchIn.Text) < CInt(txtTA_WS_Sat_WorkIn.Text)) Or (txtTA_WS_Sat_LunchOut.Text <> "0000" And CInt(txtTA_WS_Sat_LunchIn.Text) < CInt(txtTA_WS_Sat_LunchOut.Text)) Or (txtTA_WS_Sat_WorkOut.Text <> "0000" And CInt(txtTA_WS_Sat_LunchIn.Text) > CInt(txtTA_WS_Sat_WorkOut.Text)) Or (txtTA_WS_Sat_OTStart.Text <> "0000" And CInt(txtTA_WS_Sat_LunchIn.Text) > CInt(txtTA_WS_Sat_OTStart.Text)) Or (txtTA_WS_Sat_OTEnd.Text <> "0000" And CInt(txtTA_WS_Sat_LunchIn.Text) > CInt(txtTA_WS_Sat_OTEnd.Text)) Then
                                Warning()
                                sender.Text = tmpFixSchedule(6, 3)
                                sender.Focus()
                                sender.SelectAll()
                            Else
                                CheckScheduleChanges(sender, 6, 3)
                            End If
                        Case txtTA_WS_Sat_WorkOut.Name
                            ' Work out must follow all three earlier slots and precede both OT
                            ' boxes when they are set.
                            If (txtTA_WS_Sat_WorkIn.Text <> "0000" And CInt(txtTA_WS_Sat_WorkOut.Text) < CInt(txtTA_WS_Sat_WorkIn.Text)) Or (txtTA_WS_Sat_LunchOut.Text <> "0000" And CInt(txtTA_WS_Sat_WorkOut.Text) < CInt(txtTA_WS_Sat_LunchOut.Text)) Or (txtTA_WS_Sat_LunchIn.Text <> "0000" And CInt(txtTA_WS_Sat_WorkOut.Text) < CInt(txtTA_WS_Sat_LunchIn.Text)) Or (txtTA_WS_Sat_OTStart.Text <> "0000" And CInt(txtTA_WS_Sat_WorkOut.Text) > CInt(txtTA_WS_Sat_OTStart.Text)) Or (txtTA_WS_Sat_OTEnd.Text <> "0000" And CInt(txtTA_WS_Sat_WorkOut.Text) > CInt(txtTA_WS_Sat_OTEnd.Text)) Then
                                Warning()
                                sender.Text = tmpFixSchedule(6, 4)
                                sender.Focus()
                                sender.SelectAll()
                            Else
                                CheckScheduleChanges(sender, 6, 4)
                            End If
                        Case txtTA_WS_Sat_OTStart.Name
                            ' A set OT start must be no earlier than all four regular slots and no
                            ' later than OT end.
                            If Not (txtTA_WS_Sat_OTStart.Text = "0000") Then
                                If (txtTA_WS_Sat_WorkIn.Text <> "0000" And CInt(txtTA_WS_Sat_OTStart.Text) < CInt(txtTA_WS_Sat_WorkIn.Text)) Or (txtTA_WS_Sat_LunchOut.Text <> "0000" And CInt(txtTA_WS_Sat_OTStart.Text) < CInt(txtTA_WS_Sat_LunchOut.Text)) Or (txtTA_WS_Sat_LunchIn.Text <> "0000" And CInt(txtTA_WS_Sat_OTStart.Text) < CInt(txtTA_WS_Sat_LunchIn.Text)) Or (txtTA_WS_Sat_WorkOut.Text <> "0000" And CInt(txtTA_WS_Sat_OTStart.Text) < CInt(txtTA_WS_Sat_WorkOut.Text)) Or (txtTA_WS_Sat_OTEnd.Text <> "0000" And CInt(txtTA_WS_Sat_OTStart.Text) > CInt(txtTA_WS_Sat_OTEnd.Text)) Then
                                    Warning()
                                    ' The rejected value takes OT end's current text, not a
                                    ' tmpFixSchedule value. Exit Sub then skips
                                    ' CheckScheduleChanges, so nothing is recorded. For example,
                                    ' with work out 1700, an OT start of 1600 warns.
                                    sender.Text = txtTA_WS_Sat_OTEnd.Text
                                    sender.Focus()
                                    sender.SelectAll()
                                    Exit Sub
                                Else
                                    ' When OT end is unset it is seeded with the start, giving a
                                    ' zero-length range. For example, start 1800 makes end 1800.
                                    If txtTA_WS_Sat_OTEnd.Text = "0000" Then
                                        txtTA_WS_Sat_OTEnd.Text = txtTA_WS_Sat_OTStart.Text
                                    End If
                                End If
                            Else
                                ' Clearing OT start to "0000" clears OT end as well, so the pair
                                ' is never half set.
                                If txtTA_WS_Sat_OTStart.Text = "0000" Then
                                    txtTA_WS_Sat_OTEnd.Text = "0000"
                                End If
                            End If
                            ' Reached on both the valid and the cleared paths. Setting the
                            ' partner's Text raises no Leave event, so only slot 5 is passed here.
                            CheckScheduleChanges(sender, 6, 5)
                        Case txtTA_WS_Sat_OTEnd.Name
                            If Not (txtTA_WS_Sat_OTEnd.Text = "0000") Then
                                ' Mirror of OT start: a set OT end must be no earlier than every
                                ' other set box, including OT start.
                                If (txtTA_WS_Sat_WorkIn.Text <> "0000" And CInt(txtTA_WS_Sat_OTEnd.Text) < CInt(txtTA_WS_Sat_WorkIn.Text)) Or (txtTA_WS_Sat_LunchOut.Text <> "0000" And CInt(txtTA_WS_Sat_OTEnd.Text) < CInt(txtTA_WS_Sat_LunchOut.Text)) Or (txtTA_WS_Sat_LunchIn.Text <> "0000" And CInt(txtTA_WS_Sat_OTEnd.Text) < CInt(txtTA_WS_Sat_LunchIn.Text)) Or (txtTA_WS_Sat_WorkOut.Text <> "0000" And CInt(txtTA_WS_Sat_OTEnd.Text) < CInt(txtTA_WS_Sat_WorkOut.Text)) Or (txtTA_WS_Sat_OTStart.Text <> "0000" And CInt(txtTA_WS_Sat_OTEnd.Text) < CInt(txtTA_WS_Sat_OTStart.Text)) Then
                                    Warning()
                                    ' On conflict the end takes OT start's text, and Exit Sub
                                    ' skips recording.
                                    sender.Text = txtTA_WS_Sat_OTStart.Text
                                    sender.Focus()
                                    sender.SelectAll()
                                    Exit Sub
                                Else
                                    If txtTA_WS_Sat_OTStart.Text = "0000" Then
                                        ' An unset OT start is filled from the new end, so both
                                        ' boxes hold the same time.
                                        txtTA_WS_Sat_OTStart.Text = txtTA_WS_Sat_OTEnd.Text
                                    End If
                                End If
                            Else
                                If txtTA_WS_Sat_OTEnd.Text = "0000" Then
                                    txtTA_WS_Sat_OTStart.Text = "0000"
                                End If
                            End If
                            ' Records slot 6 for both the valid and the cleared paths; any change
                            ' made to OT start here is not recorded by this call.
                            CheckScheduleChanges(sender, 6, 6)
                    End Select
                End If
            End If

        Catch ex As Exception
            ' The message carries the form and method name. The user sees no warning, and the box
            ' keeps whatever text it had when the exception occurred.
            LOG.WriteErrLog(ErrorLogging.ErrorType.Basic, "frmTimeAttd - SatTimeConditionChecking : " & ex.Message)
        End Try
    End Sub

#End Region

End Class
