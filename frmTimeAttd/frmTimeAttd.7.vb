' Validates the Tuesday row of schedule time boxes each time focus leaves one of them. Times are
' four-digit HHMM text compared as integers, and "0000" means unset. The code enforces the order
' work-in, lunch-out, lunch-in, work-out, overtime start, overtime end, and skips any box that is
' "0000". A box that breaks this order raises Warning, is reverted and gets focus back. A box that
' passes goes to CheckScheduleChanges with day 2 and its column, 1 to 6, which are the same
' indexes used to read revert values from tmpFixSchedule.
Imports clsDB
Imports clsLogs
Imports System.Data.SqlClient

Partial Public Class frmTimeAttd
    Inherits System.Windows.Forms.Form

    '2nd Day - Tues
    Private Sub TueTimeConditionChecking(sender As Object, e As EventArgs) Handles txtTA_WS_Tue_WorkIn.Leave, _
        txtTA_WS_Tue_WorkOut.Leave, txtTA_WS_Tue_LunchIn.Leave, txtTA_WS_Tue_LunchOut.Leave, _
        txtTA_WS_Tue_OTStart.Leave, txtTA_WS_Tue_OTEnd.Leave

        ' Non-numeric text makes CInt throw, and the Catch below logs that error instead of
        ' showing it to the user.
        Try
            ' "0000" marks an empty time, so leaving a field set to "0000" is neither checked
            ' nor recorded by this handler, except an overtime box, which also clears its partner.
            If Not sender.Text = "0000" Or sender.Name = txtTA_WS_Tue_OTStart.Name Or sender.Name = txtTA_WS_Tue_OTEnd.Name Then
                ' The order checks below run only when MonToSun_Value_Checking returns True for
                ' the box being left.
                If MonToSun_Value_Checking(sender) Then
                    ' sender is typed Object, so Text, Name, Focus and SelectAll are resolved
                    ' late-bound at run time.
                    Select Case sender.Name
                        '1st column (Start Time)
                        Case txtTA_WS_Tue_WorkIn.Name
                            ' VB's And and Or evaluate both operands, so CInt runs on every box
                            ' even when it is "0000". CInt("0000") is 0, so that case is harmless.
                            ' For example, WorkIn 0900 against LunchOut 0800 gives 900 > 800 and
                            ' fails, while equal times pass.
                            If (Not txtTA_WS_Tue_LunchOut.Text = "0000" And CInt(txtTA_WS_Tue_WorkIn.Text) > CInt(txtTA_WS_Tue_LunchOut.Text)) Or _
                                (Not txtTA_WS_Tue_LunchIn.Text = "0000" And CInt(txtTA_WS_Tue_WorkIn.Text) > CInt(txtTA_WS_Tue_LunchIn.Text)) Or _
                                (Not txtTA_WS_Tue_WorkOut.Text = "0000" And CInt(txtTA_WS_Tue_WorkIn.Text) > CInt(txtTA_WS_Tue_WorkOut.Text)) Or _
                                (Not txtTA_WS_Tue_OTStart.Text = "0000" And CInt(txtTA_WS_Tue_WorkIn.Text) > CInt(txtTA_WS_Tue_OTStart.Text)) Or _
                                (Not txtTA_WS_Tue_OTEnd.Text = "0000" And CInt(txtTA_WS_Tue_WorkIn.Text) > CInt(txtTA_WS_Tue_OTEnd.Text)) Then
                                Warning()
                                ' This restores the stored Tuesday value for column 1. Focus and
                                ' SelectAll then put the cursor back so the user can correct it.
                                sender.Text = tmpFixSchedule(2, 1)
                                sender.Focus()
                                sender.SelectAll()
                            Else
                                ' Only a value that passes every check reaches
                                ' CheckScheduleChanges.
                                CheckScheduleChanges(sender, 2, 1)
                            End If

                        Case txtTA_WS_Tue_LunchOut.Name
                            ' Lunch-out must not be earlier than work-in and must not be later
                            ' than any set box that comes after it.
                            If (Not txtTA_WS_Tue_WorkIn.Text = "0000" And CInt(txtTA_WS_Tue_LunchOut.Text) < CInt(txtTA_WS_Tue_WorkIn.Text)) Or _
                                (Not txtTA_WS_Tue_LunchIn.Text = "0000" And CInt(txtTA_WS_Tue_LunchOut.Text) > CInt(txtTA_WS_Tue_LunchIn.Text)) Or _
                                (Not txtTA_WS_Tue_WorkOut.Text = "0000" And CInt(txtTA_WS_Tue_LunchOut.Text) > CInt(txtTA_WS_Tue_WorkOut.Text)) Or _
                                (Not txtTA_WS_Tue_OTStart.Text = "0000" And CInt(txtTA_WS_Tue_LunchOut.Text) > CInt(txtTA_WS_Tue_OTStart.Text)) Or _
                                (Not txtTA_WS_Tue_OTEnd.Text = "0000" And CInt(txtTA_WS_Tue_LunchOut.Text) > CInt(txtTA_WS_Tue_OTEnd.Text)) Then
                                Warning()
                                sender.Text = tmpFixSchedule(2, 2)
                                sender.Focus()
                                sender.SelectAll()
                            Else
                                CheckScheduleChanges(sender, 2, 2)
                            End If

                        Case txtTA_WS_Tue_LunchIn.Name
                            ' Lunch-in must fall between the earlier boxes (work-in, lunch-out)
                            ' and the later ones (work-out, overtime).
                            If (Not txtTA_WS_Tue_WorkIn.Text = "0000" And CInt(txtTA_WS_Tue_LunchIn.Text) < CInt(txtTA_WS_Tue_WorkIn.Text)) Or _
                                (Not txtTA_WS_Tue_LunchOut.Text = "0000" And CInt(txtTA_WS_Tue_LunchIn.Text) < CInt(txtTA_WS_Tue_LunchOut.Text)) Or _
                                (Not txtTA_WS_Tue_WorkOut.Text = "0000" And CInt(txtTA_WS_Tue_LunchIn.Text) > CInt(txtTA_WS_Tue_WorkOut.Text)) Or _
                                (Not txtTA_WS_Tue_OTStart.Text = "0000" And CInt(txtTA_WS_Tue_LunchIn.Text) > CInt(txtTA_WS_Tue_OTStart.Text)) Or _
                                (Not txtTA_WS_Tue_OTEnd.Text = "0000" And CInt(txtTA_WS_Tue_LunchIn.Text) > CInt(txtTA_WS_Tue_OTEnd.Text)) Then
                                Warning()
                                sender.Text = tmpFixSchedule(2, 3)
                                sender.Focus()
                                sender.SelectAll()
                            Else
                                CheckScheduleChanges(sender, 2, 3)
                            End If

                        Case txtTA_WS_Tue_WorkOut.Name
                            ' Work-out must come after work-in and both lunch times, and must not
                            ' pass either overtime box.
                            If (Not txtTA_WS_Tue_WorkIn.Text = "0000" And CInt(txtTA_WS_Tue_WorkOut.Text) < CInt(txtTA_WS_Tue_WorkIn.Text)) Or _
                                (Not txtTA_WS_Tue_LunchOut.Text = "0000" And CInt(txtTA_WS_Tue_WorkOut.Text) < CInt(txtTA_WS_Tue_LunchOut.Text)) Or _
                                (Not txtTA_WS_Tue_LunchIn.Text = "0000" And CInt(txtTA_WS_Tue_WorkOut.Text) < CInt(txtTA_WS_Tue_LunchIn.Text)) Or _
                                (Not txtTA_WS_Tue_OTStart.Text = "0000" And CInt(txtTA_WS_Tue_WorkOut.Text) > CInt(txtTA_WS_Tue_OTStart.Text)) Or _
                                (Not txtTA_WS_Tue_OTEnd.Text = "0000" And CInt(txtTA_WS_Tue_WorkOut.Text) > CInt(txtTA_WS_Tue_OTEnd.Text)) Then
                                Warning()
                                sender.Text = tmpFixSchedule(2, 4)
                                sender.Focus()
                                sender.SelectAll()
                            Else
                                CheckScheduleChanges(sender, 2, 4)
                            End If

                        Case txtTA_WS_Tue_OTStart.Name
                            ' The outer condition lets overtime boxes through even when they are
                            ' "0000", and the Else branch below handles that case.
                            If Not txtTA_WS_Tue_OTStart.Text = "0000" Then
                                ' Overtime start must not come before any set work or lunch time,
                                ' and must not pass overtime end. For example, 1600 against
                                ' WorkOut 1700 fails.
                                If (Not txtTA_WS_Tue_WorkIn.Text = "0000" And CInt(txtTA_WS_Tue_OTStart.Text) < CInt(txtTA_WS_Tue_WorkIn.Text)) Or _
                                    (Not txtTA_WS_Tue_LunchOut.Text = "0000" And CInt(txtTA_WS_Tue_OTStart.Text) < CInt(txtTA_WS_Tue_LunchOut.Text)) Or _
                                    (Not txtTA_WS_Tue_LunchIn.Text = "0000" And CInt(txtTA_WS_Tue_OTStart.Text) < CInt(txtTA_WS_Tue_LunchIn.Text)) Or _
                                    (Not txtTA_WS_Tue_WorkOut.Text = "0000" And CInt(txtTA_WS_Tue_OTStart.Text) < CInt(txtTA_WS_Tue_WorkOut.Text)) Or _
                                    (Not txtTA_WS_Tue_OTEnd.Text = "0000" And CInt(txtTA_WS_Tue_OTStart.Text) > CInt(txtTA_WS_Tue_OTEnd.Text)) Then
                                    Warning()
                                    ' Unlike columns 1 to 4, a rejected overtime start takes
                                    ' overtime end's current text, not the stored value. If
                                    ' overtime end is "0000", overtime start is cleared.
                                    sender.Text = txtTA_WS_Tue_OTEnd.Text
                                    sender.Focus()
                                    sender.SelectAll()
                                    ' Exit Sub skips CheckScheduleChanges, so a rejected overtime
                                    ' value is not recorded.
                                    Exit Sub
                                Else
                                    ' An accepted start with no end yet copies itself into the end
                                    ' box. For example, 1800 gives an 1800 to 1800 overtime span.
                                    If txtTA_WS_Tue_OTEnd.Text = "0000" Then txtTA_WS_Tue_OTEnd.Text = txtTA_WS_Tue_OTStart.Text
                                End If
                            Else
                                ' Clearing overtime start also clears overtime end, so the pair is
                                ' either both set or both "0000".
                                If txtTA_WS_Tue_OTStart.Text = "0000" Then txtTA_WS_Tue_OTEnd.Text = "0000"
                            End If
                            ' Column 5 is recorded both when overtime start is accepted and when
                            ' it is cleared.
                            CheckScheduleChanges(sender, 2, 5)

                        Case txtTA_WS_Tue_OTEnd.Name
                            If Not txtTA_WS_Tue_OTEnd.Text = "0000" Then
                                ' Overtime end must not be earlier than any other set box,
                                ' overtime start included.
                                If (Not txtTA_WS_Tue_WorkIn.Text = "0000" And CInt(txtTA_WS_Tue_OTEnd.Text) < CInt(txtTA_WS_Tue_WorkIn.Text)) Or _
                                    (Not txtTA_WS_Tue_LunchOut.Text = "0000" And CInt(txtTA_WS_Tue_OTEnd.Text) < CInt(txtTA_WS_Tue_LunchOut.Text)) Or _
                                    (Not txtTA_WS_Tue_LunchIn.Text = "0000" And CInt(txtTA_WS_Tue_OTEnd.Text) < CInt(txtTA_WS_Tue_LunchIn.Text)) Or _
                                    (Not txtTA_WS_Tue_WorkOut.Text = "0000" And CInt(txtTA_WS_Tue_OTEnd.Text) < CInt(txtTA_WS_Tue_WorkOut.Text)) Or _
                                    (Not txtTA_WS_Tue_OTStart.Text = "0000" And CInt(txtTA_WS_Tue_OTEnd.Text) < CInt(txtTA_WS_Tue_OTStart.Text)) Then
                                    Warning()
                                    ' A rejected end takes overtime start's text, which mirrors
                                    ' the start-box handling above.
                                    sender.Text = txtTA_WS_Tue_OTStart.Text
                                    sender.Focus()
                                    sender.SelectAll()
                                    Exit Sub
                                Else
                                    ' An accepted end with an empty start fills the start box with
                                    ' the same time.
                                    If txtTA_WS_Tue_OTStart.Text = "0000" Then txtTA_WS_Tue_OTStart.Text = txtTA_WS_Tue_OTEnd.Text
                                End If
                            Else
                                ' Clearing overtime end clears overtime start as well.
                                If txtTA_WS_Tue_OTEnd.Text = "0000" Then txtTA_WS_Tue_OTStart.Text = "0000"
                            End If
                            ' The overtime end column is 6.
                            CheckScheduleChanges(sender, 2, 6)

                    End Select
                End If
            End If
        Catch ex As Exception
            ' The message is prefixed with the form and handler names so the log shows where the
            ' error happened.
            LOG.WriteErrLog(clsLogs.clsLogs.ErrorLogLevel.ClassLevelError, "frmTimeAttd - TueTimeConditionChecking : " & ex.Message)
        End Try
    End Sub


End Class
