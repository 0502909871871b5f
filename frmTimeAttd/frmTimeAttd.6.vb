' Checks the Monday work-schedule boxes when focus leaves any of them, keeping six times in this
' order: work-in, lunch-out, lunch-in, work-out, OT start, OT end. Times are compared as the whole
' number of their four-digit text, and "0000" marks an unset box. A box that breaks the order
' calls Warning() and is reset: the first four boxes from tmpFixSchedule(1, position) and the OT
' boxes from their partner. An accepted value goes to CheckScheduleChanges with the same (1,
' position) pair, and the two OT boxes are kept filled or cleared together.
Partial Public Class frmTimeAttd
    Inherits System.Windows.Forms.Form

#Region " Sub / Function for Data manipulation "

#End Region
#Region " Sub / Function Supporting "

    ''' <summary>
    ''' One handler serves all six Monday boxes. sender is used late-bound, so Text, Name, Focus and
    ''' SelectAll resolve at run time, and the Select Case tells the boxes apart by Name.
    ''' </summary>
    Private Sub MonTimeConditionChecking(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTA_WS_Mon_OTEnd.Leave, txtTA_WS_Mon_OTStart.Leave, txtTA_WS_Mon_WorkOut.Leave, txtTA_WS_Mon_LunchIn.Leave, txtTA_WS_Mon_LunchOut.Leave, txtTA_WS_Mon_WorkIn.Leave
        Try
            ' "0000" means the time is not set. An unset box is never checked, except an OT box,
            ' which also clears its partner through the "0000" branches in the OT cases below. Each
            ' comparison below skips any other box that holds "0000".
            If sender.Text <> "0000" Or sender.Name = txtTA_WS_Mon_OTStart.Name Or sender.Name = txtTA_WS_Mon_OTEnd.Name Then
                ' The ordering checks run only when MonToSun_Value_Checking accepts the box.
                ' Otherwise nothing is reset or reported here.
                If MonToSun_Value_Checking(sender) = True Then
                    Select Case sender.Name
                        Case txtTA_WS_Mon_WorkIn.Name
                            ' And binds tighter than Or, so each line reads as "that box is set,
                            ' and this one is out of order with it". VB's And and Or do not
                            ' short-circuit, so every CInt still runs. "0000" converts to 0, and
                            ' the guard discards that result. Without the guard an unset box would
                            ' count as 0: WorkIn 0900 against an unset LunchOut gives 900 > 0 and
                            ' would reject. Example: WorkIn 0900 with LunchOut 0800 gives 900 >
                            ' 800, so the box is rejected.
                            If txtTA_WS_Mon_LunchOut.Text <> "0000" And CInt(txtTA_WS_Mon_WorkIn.Text) > CInt(txtTA_WS_Mon_LunchOut.Text) _
                                Or txtTA_WS_Mon_LunchIn.Text <> "0000" And CInt(txtTA_WS_Mon_WorkIn.Text) > CInt(txtTA_WS_Mon_LunchIn.Text) _
                                Or txtTA_WS_Mon_WorkOut.Text <> "0000" And CInt(txtTA_WS_Mon_WorkIn.Text) > CInt(txtTA_WS_Mon_WorkOut.Text) _
                                Or txtTA_WS_Mon_OTStart.Text <> "0000" And CInt(txtTA_WS_Mon_WorkIn.Text) > CInt(txtTA_WS_Mon_OTStart.Text) _
                                Or txtTA_WS_Mon_OTEnd.Text <> "0000" And CInt(txtTA_WS_Mon_WorkIn.Text) > CInt(txtTA_WS_Mon_OTEnd.Text) Then
                                Warning()
                                ' The rejected box is restored from tmpFixSchedule at (1, 1), the
                                ' first position in the order. Focus and SelectAll keep the user
                                ' in the box to retype it.
                                sender.Text = tmpFixSchedule(1, 1)
                                sender.Focus()
                                sender.SelectAll()
                            Else
                                ' Only an in-order value reaches CheckScheduleChanges, with the
                                ' same (1, position) pair that is used for the restore.
                                CheckScheduleChanges(sender, 1, 1)
                            End If
                        Case txtTA_WS_Mon_LunchOut.Name
                            ' Lunch-out must be at or after work-in and at or before every later
                            ' box. Equal times pass, because only a strict < or > rejects.
                            If txtTA_WS_Mon_WorkIn.Text <> "0000" And CInt(txtTA_WS_Mon_LunchOut.Text) < CInt(txtTA_WS_Mon_WorkIn.Text) _
                                Or txtTA_WS_Mon_LunchIn.Text <> "0000" And CInt(txtTA_WS_Mon_LunchOut.Text) > CInt(txtTA_WS_Mon_LunchIn.Text) _
                                Or txtTA_WS_Mon_WorkOut.Text <> "0000" And CInt(txtTA_WS_Mon_LunchOut.Text) > CInt(txtTA_WS_Mon_WorkOut.Text) _
                                Or txtTA_WS_Mon_OTStart.Text <> "0000" And CInt(txtTA_WS_Mon_LunchOut.Text) > CInt(txtTA_WS_Mon_OTStart.Text) _
                                Or txtTA_WS_Mon_OTEnd.Text <> "0000" And CInt(txtTA_WS_Mon_LunchOut.Text) > CInt(txtTA_WS_Mon_OTEnd.Text) Then
                                Warning()
                                sender.Text = tmpFixSchedule(1, 2)
                                sender.Focus()
                                sender.SelectAll()
                            Else
                                CheckScheduleChanges(sender, 1, 2)
                            End If
                        Case txtTA_WS_Mon_LunchIn.Name
                            If txtTA_WS_Mon_WorkIn.Text <> "0000" And CInt(txtTA_WS_Mon_LunchIn.Text) < CInt(txtTA_WS_Mon_WorkIn.Text) _
                                Or txtTA_WS_Mon_LunchOut.Text <> "0000" And CInt(txtTA_WS_Mon_LunchIn.Text) < CInt(txtTA_WS_Mon_LunchOut.Text) _
                                Or txtTA_WS_Mon_WorkOut.Text <> "0000" And CInt(txtTA_WS_Mon_LunchIn.Text) > CInt(txtTA_WS_Mon_WorkOut.Text) _
                                Or txtTA_WS_Mon_OTStart.Text <> "0000" And CInt(txtTA_WS_Mon_LunchIn.Text) > CInt(txtTA_WS_Mon_OTStart.Text) _
                                Or txtTA_WS_Mon_OTEnd.Text <> "0000" And CInt(txtTA_WS_Mon_LunchIn.Text) > CInt(txtTA_WS_Mon_OTEnd.Text) Then
                                Warning()
                                sender.Text = tmpFixSchedule(1, 3)
                                sender.Focus()
                                sender.SelectAll()
                            Else
                                CheckScheduleChanges(sender, 1, 3)
                            End If
                        Case txtTA_WS_Mon_WorkOut.Name
                            ' Work-out is compared with < against the three earlier boxes and with
                            ' > against the two OT boxes.
                            If txtTA_WS_Mon_WorkIn.Text <> "0000" And CInt(txtTA_WS_Mon_WorkOut.Text) < CInt(txtTA_WS_Mon_WorkIn.Text) _
                                Or txtTA_WS_Mon_LunchOut.Text <> "0000" And CInt(txtTA_WS_Mon_WorkOut.Text) < CInt(txtTA_WS_Mon_LunchOut.Text) _
                                Or txtTA_WS_Mon_LunchIn.Text <> "0000" And CInt(txtTA_WS_Mon_WorkOut.Text) < CInt(txtTA_WS_Mon_LunchIn.Text) _
                                Or txtTA_WS_Mon_OTStart.Text <> "0000" And CInt(txtTA_WS_Mon_WorkOut.Text) > CInt(txtTA_WS_Mon_OTStart.Text) _
                                Or txtTA_WS_Mon_OTEnd.Text <> "0000" And CInt(txtTA_WS_Mon_WorkOut.Text) > CInt(txtTA_WS_Mon_OTEnd.Text) Then
                                Warning()
                                sender.Text = tmpFixSchedule(1, 4)
                                sender.Focus()
                                sender.SelectAll()
                            Else
                                CheckScheduleChanges(sender, 1, 4)
                            End If
                        Case txtTA_WS_Mon_OTStart.Name
                            ' A blank OT start skips the ordering check and clears OT end instead.
                            If txtTA_WS_Mon_OTStart.Text <> "0000" Then
                                ' OT start must not come before any of the four work and lunch
                                ' times and must not come after OT end.
                                If txtTA_WS_Mon_WorkIn.Text <> "0000" And CInt(txtTA_WS_Mon_OTStart.Text) < CInt(txtTA_WS_Mon_WorkIn.Text) _
                                    Or txtTA_WS_Mon_LunchOut.Text <> "0000" And CInt(txtTA_WS_Mon_OTStart.Text) < CInt(txtTA_WS_Mon_LunchOut.Text) _
                                    Or txtTA_WS_Mon_LunchIn.Text <> "0000" And CInt(txtTA_WS_Mon_OTStart.Text) < CInt(txtTA_WS_Mon_LunchIn.Text) _
                                    Or txtTA_WS_Mon_WorkOut.Text <> "0000" And CInt(txtTA_WS_Mon_OTStart.Text) < CInt(txtTA_WS_Mon_WorkOut.Text) _
                                    Or txtTA_WS_Mon_OTEnd.Text <> "0000" And CInt(txtTA_WS_Mon_OTStart.Text) > CInt(txtTA_WS_Mon_OTEnd.Text) Then
                                    Warning()
                                    ' On rejection, OT start takes OT end's text rather than a
                                    ' stored value, so it becomes "0000" when OT end is unset.
                                    ' Exit Sub then skips CheckScheduleChanges.
                                    sender.Text = txtTA_WS_Mon_OTEnd.Text
                                    sender.Focus()
                                    sender.SelectAll()
                                    Exit Sub
                                Else
                                    If txtTA_WS_Mon_OTEnd.Text = "0000" Then
                                        ' Filling OT start alone also fills OT end with the same
                                        ' time. For example, 1800 gives an OT span of 1800 to
                                        ' 1800.
                                        txtTA_WS_Mon_OTEnd.Text = txtTA_WS_Mon_OTStart.Text
                                    End If
                                End If
                            Else
                                If txtTA_WS_Mon_OTStart.Text = "0000" Then
                                    ' Clearing OT start clears OT end as well, so the pair is
                                    ' never left half set from this side.
                                    txtTA_WS_Mon_OTEnd.Text = "0000"
                                End If
                            End If
                            ' Reached for both an accepted and a cleared OT start, so clearing is
                            ' also reported as a change at position 5.
                            CheckScheduleChanges(sender, 1, 5)
                        Case txtTA_WS_Mon_OTEnd.Name
                            If txtTA_WS_Mon_OTEnd.Text <> "0000" Then
                                If txtTA_WS_Mon_WorkIn.Text <> "0000" And CInt(txtTA_WS_Mon_OTEnd.Text) < CInt(txtTA_WS_Mon_WorkIn.Text) _
                                    Or txtTA_WS_Mon_LunchOut.Text <> "0000" And CInt(txtTA_WS_Mon_OTEnd.Text) < CInt(txtTA_WS_Mon_LunchOut.Text) _
                                    Or txtTA_WS_Mon_LunchIn.Text <> "0000" And CInt(txtTA_WS_Mon_OTEnd.Text) < CInt(txtTA_WS_Mon_LunchIn.Text) _
                                    Or txtTA_WS_Mon_WorkOut.Text <> "0000" And CInt(txtTA_WS_Mon_OTEnd.Text) < CInt(txtTA_WS_Mon_WorkOut.Text) _
                                    Or txtTA_WS_Mon_OTStart.Text <> "0000" And CInt(txtTA_WS_Mon_OTEnd.Text) < CInt(txtTA_WS_Mon_OTStart.Text) Then
                                    Warning()
                                    ' This mirrors the OT start case: a rejected OT end takes OT
                                    ' start's text and leaves the handler without reporting a
                                    ' change.
                                    sender.Text = txtTA_WS_Mon_OTStart.Text
                                    sender.Focus()
                                    sender.SelectAll()
                                    Exit Sub
                                Else
                                    If txtTA_WS_Mon_OTStart.Text = "0000" Then
                                        ' A lone OT end is copied into OT start.
                                        txtTA_WS_Mon_OTStart.Text = txtTA_WS_Mon_OTEnd.Text
                                    End If
                                End If
                            Else
                                If txtTA_WS_Mon_OTEnd.Text = "0000" Then
                                    ' Clearing OT end clears OT start as well.
                                    txtTA_WS_Mon_OTStart.Text = "0000"
                                End If
                            End If
                            ' Reached for both an accepted and a cleared OT end, reported at
                            ' position 6.
                            CheckScheduleChanges(sender, 1, 6)
                    End Select
                End If
            End If
        Catch ex As Exception
            ' A CInt failure on text that is not a whole number, or any other error, lands here.
            ' It is logged with the handler name, and the box keeps whatever text it had.
            LOG.WriteErrLog(0, ("frmTimeAttd - MonTimeConditionChecking : " & ex.Message))
        End Try
    End Sub

#End Region

End Class
