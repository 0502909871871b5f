Imports System.Windows.Forms
Imports System.Data.SqlClient
'----------------------------------------------------------------------------------------------------------
'Purpose    : Time Attendance Form
'Date       : 25-05-2012 - 15-02-2013
'----------------------------------------------------------------------------------------------------------

Partial Public Class frmTimeAttd

#Region "TIME ATTENDANCE SETTINGS ON CHANGE CONDITION CHECKING"

    ''' <summary>
    ''' Runs when any of the six Wednesday time boxes loses focus. Times are four-digit HHMM text
    ''' compared as integers, so "0830" becomes 830 and sorts before "1230" (1230). The required
    ''' order is work in, lunch out, lunch in, work out, OT start, OT end. Equal times pass because
    ''' every test is a strict less-than or greater-than.
    ''' </summary>
    Private Sub WedTimeConditionChecking(sender As Object, e As EventArgs) Handles txtTA_WS_Wed_OTEnd.Leave, _
                                                                                   txtTA_WS_Wed_OTStart.Leave, _
                                                                                   txtTA_WS_Wed_WorkOut.Leave, _
                                                                                   txtTA_WS_Wed_LunchIn.Leave, _
                                                                                   txtTA_WS_Wed_LunchOut.Leave, _
                                                                                   txtTA_WS_Wed_WorkIn.Leave

        Dim chk As Boolean

        Try

            ' "0000" means the time is not set. A box left at "0000" is never checked, except that
            ' an OT box left at "0000" also clears its partner through the "0000" branches in the
            ' OT cases below, and a neighbour at "0000" is skipped in every comparison below.
            If sender.Text <> "0000" Or sender.Name = txtTA_WS_Wed_OTStart.Name Or sender.Name = txtTA_WS_Wed_OTEnd.Name Then

                ' Only continues when this returns True.
                chk = MonToSun_Value_Checking(sender)       'CALLS THE VALUE CHECKING

                If chk = True Then  'CHECKS IF THERE IS AN ERROR

                    ' sender is typed as Object, so Text, Name, Focus and SelectAll are late bound
                    ' and need Option Strict Off.
                    Select Case sender.Name

                        Case txtTA_WS_Wed_WorkIn.Name

                            ' And binds tighter than Or, so each line reads "neighbour is set and
                            ' out of order". VB And and Or do not short-circuit, so CInt runs on
                            ' every box even when it holds "0000". Text that is not a number in
                            ' any of the six boxes throws and goes to the Catch, and no warning is
                            ' shown.
                            If (txtTA_WS_Wed_LunchOut.Text <> "0000" And CInt(txtTA_WS_Wed_WorkIn.Text) > CInt(txtTA_WS_Wed_LunchOut.Text) Or _
                                txtTA_WS_Wed_LunchIn.Text <> "0000" And CInt(txtTA_WS_Wed_WorkIn.Text) > CInt(txtTA_WS_Wed_LunchIn.Text) Or _
                                txtTA_WS_Wed_WorkOut.Text <> "0000" And CInt(txtTA_WS_Wed_WorkIn.Text) > CInt(txtTA_WS_Wed_WorkOut.Text) Or _
                                txtTA_WS_Wed_OTStart.Text <> "0000" And CInt(txtTA_WS_Wed_WorkIn.Text) > CInt(txtTA_WS_Wed_OTStart.Text) Or _
                                txtTA_WS_Wed_OTEnd.Text <> "0000" And CInt(txtTA_WS_Wed_WorkIn.Text) > CInt(txtTA_WS_Wed_OTEnd.Text)) Then

                                Warning()                           'WARNING MESSAGE BOX
                                ' Row 3 of tmpFixSchedule holds the earlier values for these
                                ' boxes. Columns 1 to 6 follow the box order, and the same pair is
                                ' passed to CheckScheduleChanges, so the two must stay in step.
                                sender.Text = tmpFixSchedule(3, 1)  'REPLACES THE INPUT WITH THE PREVIOUS INPUT
                                sender.Focus()                      'FOCUSES ON THE TEXTBOX THAT CAUSED THE ERROR
                                sender.SelectAll()                  'SELECTS THE TEXT ON TEXTBOX THAT CAUSED THE ERROR

                            Else

                                ' Only a value that passed the order checks is compared with the
                                ' saved schedule.
                                CheckScheduleChanges(sender, 3, 1)  'SCHEDULE CHANGES COMPARISON FUNCTION

                            End If

                        Case txtTA_WS_Wed_LunchOut.Name

                            If (txtTA_WS_Wed_WorkIn.Text <> "0000" And CInt(txtTA_WS_Wed_LunchOut.Text) < CInt(txtTA_WS_Wed_WorkIn.Text) Or _
                                txtTA_WS_Wed_LunchIn.Text <> "0000" And CInt(txtTA_WS_Wed_LunchOut.Text) > CInt(txtTA_WS_Wed_LunchIn.Text) Or _
                                txtTA_WS_Wed_WorkOut.Text <> "0000" And CInt(txtTA_WS_Wed_LunchOut.Text) > CInt(txtTA_WS_Wed_WorkOut.Text) Or _
                                txtTA_WS_Wed_OTStart.Text <> "0000" And CInt(txtTA_WS_Wed_LunchOut.Text) > CInt(txtTA_WS_Wed_OTStart.Text) Or _
                                txtTA_WS_Wed_OTEnd.Text <> "0000" And CInt(txtTA_WS_Wed_LunchOut.Text) > CInt(txtTA_WS_Wed_OTEnd.Text)) Then

                                Warning()                           'WARNING MESSAGE BOX
                                sender.Text = tmpFixSchedule(3, 2)  'REPLACES THE INPUT WITH THE PREVIOUS INPUT
                                sender.Focus()                      'FOCUSES ON THE TEXTBOX THAT CAUSED THE ERROR
                                sender.SelectAll()                  'SELECTS THE TEXT ON TEXTBOX THAT CAUSED THE ERROR

                            Else

                                CheckScheduleChanges(sender, 3, 2)  'SCHEDULE CHANGES COMPARISON FUNCTION

                            End If

                        Case txtTA_WS_Wed_LunchIn.Name

                            If (txtTA_WS_Wed_WorkIn.Text <> "0000" And CInt(txtTA_WS_Wed_LunchIn.Text) < CInt(txtTA_WS_Wed_WorkIn.Text) Or _
                                txtTA_WS_Wed_LunchOut.Text <> "0000" And CInt(txtTA_WS_Wed_LunchIn.Text) < CInt(txtTA_WS_Wed_LunchOut.Text) Or _
                                txtTA_WS_Wed_WorkOut.Text <> "0000" And CInt(txtTA_WS_Wed_LunchIn.Text) > CInt(txtTA_WS_Wed_WorkOut.Text) Or _
                                txtTA_WS_Wed_OTStart.Text <> "0000" And CInt(txtTA_WS_Wed_LunchIn.Text) > CInt(txtTA_WS_Wed_OTStart.Text) Or _
                                txtTA_WS_Wed_OTEnd.Text <> "0000" And CInt(txtTA_WS_Wed_LunchIn.Text) > CInt(txtTA_WS_Wed_OTEnd.Text)) Then

                                Warning()                           'WARNING MESSAGE BOX
                                sender.Text = tmpFixSchedule(3, 3)  'REPLACES THE INPUT WITH THE PREVIOUS INPUT
                                sender.Focus()                      'FOCUSES ON THE TEXTBOX THAT CAUSED THE ERROR
                                sender.SelectAll()                  'SELECTS THE TEXT ON TEXTBOX THAT CAUSED THE ERROR

                            Else

                                CheckScheduleChanges(sender, 3, 3)  'SCHEDULE CHANGES COMPARISON FUNCTION

                            End If


                        Case txtTA_WS_Wed_WorkOut.Name

                            If (txtTA_WS_Wed_WorkIn.Text <> "0000" And CInt(txtTA_WS_Wed_WorkOut.Text) < CInt(txtTA_WS_Wed_WorkIn.Text) Or _
                                txtTA_WS_Wed_LunchOut.Text <> "0000" And CInt(txtTA_WS_Wed_WorkOut.Text) < CInt(txtTA_WS_Wed_LunchOut.Text) Or _
                                txtTA_WS_Wed_LunchIn.Text <> "0000" And CInt(txtTA_WS_Wed_WorkOut.Text) < CInt(txtTA_WS_Wed_LunchIn.Text) Or _
                                txtTA_WS_Wed_OTStart.Text <> "0000" And CInt(txtTA_WS_Wed_WorkOut.Text) > CInt(txtTA_WS_Wed_OTStart.Text) Or _
                                txtTA_WS_Wed_OTEnd.Text <> "0000" And CInt(txtTA_WS_Wed_WorkOut.Text) > CInt(txtTA_WS_Wed_OTEnd.Text)) Then

                                Warning()                           'WARNING MESSAGE BOX
                                sender.Text = tmpFixSchedule(3, 4)  'REPLACES THE INPUT WITH THE PREVIOUS INPUT
                                sender.Focus()                      'FOCUSES ON THE TEXTBOX THAT CAUSED THE ERROR
                                sender.SelectAll()                  'SELECTS THE TEXT ON TEXTBOX THAT CAUSED THE ERROR

                            Else

                                CheckScheduleChanges(sender, 3, 4)  'SCHEDULE CHANGES COMPARISON FUNCTION

                            End If

                        Case txtTA_WS_Wed_OTStart.Name

                            If txtTA_WS_Wed_OTStart.Text <> "0000" Then

                                chk = (txtTA_WS_Wed_WorkIn.Text <> "0000" And CInt(txtTA_WS_Wed_OTStart.Text) < CInt(txtTA_WS_Wed_WorkIn.Text) Or _
                                       txtTA_WS_Wed_LunchOut.Text <> "0000" And CInt(txtTA_WS_Wed_OTStart.Text) < CInt(txtTA_WS_Wed_LunchOut.Text) Or _
                                       txtTA_WS_Wed_LunchIn.Text <> "0000" And CInt(txtTA_WS_Wed_OTStart.Text) < CInt(txtTA_WS_Wed_LunchIn.Text) Or _
                                       txtTA_WS_Wed_WorkOut.Text <> "0000" And CInt(txtTA_WS_Wed_OTStart.Text) < CInt(txtTA_WS_Wed_WorkOut.Text) Or _
                                       txtTA_WS_Wed_OTEnd.Text <> "0000" And CInt(txtTA_WS_Wed_OTStart.Text) > CInt(txtTA_WS_Wed_OTEnd.Text))

                                'IF OT START ERRORS CHECKING
                                If chk = True Then

                                    Warning()                               'WARNING MESSAGE BOX
                                    ' Unlike the first four boxes, a rejected OT start takes the
                                    ' current OT end text instead of the value from
                                    ' tmpFixSchedule.
                                    sender.Text = txtTA_WS_Wed_OTEnd.Text   'REPLACES THE INPUT WITH THE PREVIOUS INPUT
                                    sender.Focus()                          'FOCUSES ON THE TEXTBOX THAT CAUSED THE ERROR
                                    sender.SelectAll()                      'SELECTS THE TEXT ON TEXTBOX THAT CAUSED THE ERROR
                                    ' Leaves before CheckScheduleChanges, so a rejected value is
                                    ' never compared.
                                    Exit Sub

                                Else

                                    ' Copying OT start into OT end gives a zero-length overtime,
                                    ' for example 1800 to 1800. It still passes the order test
                                    ' because equal times are allowed. The filled box is not
                                    ' passed to CheckScheduleChanges here, and setting Text in
                                    ' code does not raise its Leave event.
                                    If txtTA_WS_Wed_OTEnd.Text = "0000" Then 'IF OT END IS 0000 THEN SET OT END TO OT START

                                        txtTA_WS_Wed_OTEnd.Text = txtTA_WS_Wed_OTStart.Text 'OT END INPUT

                                    End If

                                End If

                            Else

                                If txtTA_WS_Wed_OTStart.Text = "0000" Then

                                    txtTA_WS_Wed_OTEnd.Text = "0000"  'OT END INPUT

                                End If

                            End If

                            CheckScheduleChanges(sender, 3, 5)  'SCHEDULE CHANGES COMPARISON FUNCTION

                        Case txtTA_WS_Wed_OTEnd.Name

                            If txtTA_WS_Wed_OTEnd.Text <> "0000" Then

                                chk = (txtTA_WS_Wed_WorkIn.Text <> "0000" And CInt(txtTA_WS_Wed_OTEnd.Text) < CInt(txtTA_WS_Wed_WorkIn.Text) Or _
                                       txtTA_WS_Wed_LunchOut.Text <> "0000" And CInt(txtTA_WS_Wed_OTEnd.Text) < CInt(txtTA_WS_Wed_LunchOut.Text) Or _
                                       txtTA_WS_Wed_LunchIn.Text <> "0000" And CInt(txtTA_WS_Wed_OTEnd.Text) < CInt(txtTA_WS_Wed_LunchIn.Text) Or _
                                       txtTA_WS_Wed_WorkOut.Text <> "0000" And CInt(txtTA_WS_Wed_OTEnd.Text) < CInt(txtTA_WS_Wed_WorkOut.Text) Or _
                                       txtTA_WS_Wed_OTStart.Text <> "0000" And CInt(txtTA_WS_Wed_OTEnd.Text) < CInt(txtTA_WS_Wed_OTStart.Text))
                                'IF OT END ERRORS CHECKING
                                If chk = True Then

                                    Warning()                               'WARNING MESSAGE BOX
                                    ' A rejected OT end takes the current OT start text, which
                                    ' mirrors the OT start case.
                                    sender.Text = txtTA_WS_Wed_OTStart.Text 'REPLACES THE INPUT WITH THE PREVIOUS INPUT
                                    sender.Focus()                          'FOCUSES ON THE TEXTBOX THAT CAUSED THE ERROR
                                    sender.SelectAll()                      'SELECTS THE TEXT ON TEXTBOX THAT CAUSED THE ERROR
                                    Exit Sub

                                Else

                                    If txtTA_WS_Wed_OTStart.Text = "0000" Then

                                        ' This is the same zero-length pairing, filled from the OT
                                        ' end side.
                                        txtTA_WS_Wed_OTStart.Text = txtTA_WS_Wed_OTEnd.Text

                                    End If

                                End If

                            Else

                                If txtTA_WS_Wed_OTEnd.Text = "0000" Then

                                    txtTA_WS_Wed_OTStart.Text = "0000"

                                End If

                            End If

                            CheckScheduleChanges(sender, 3, 6)  'SCHEDULE CHANGES COMPARISON FUNCTION

                    End Select

                End If

            End If

        Catch ex As Exception
            ' Any failure is only logged under code 0 with its message. The user sees no message,
            ' and steps after the failing one do not run.
            LOG.WriteErrLog(0, "frmTimeAttd - WedTimeConditionChecking : " & ex.Message)
        End Try

    End Sub

#End Region

End Class
