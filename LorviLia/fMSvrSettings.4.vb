' Tracks which bus settings on the form differ from the values loaded into MOldParam, for eight
' buses that each have a port, baud and poll-timeout control. One handler per control kind serves
' all eight controls of that kind and picks the bus by comparing the sender's Name string. Each
' handler sets one flag in the shared ParamChanged array, where bus n uses slots 5n-4, 5n-3 and
' 5n-2 for port, baud and timeout, and then sets Updated to False. The port handler also keeps two
' buses from sharing one port and enables or disables that bus's baud box. Errors are written to
' MLog and not rethrown.
Imports ServerConfig
Imports MAIS.MSSQL

Imports System.Drawing.Color

Partial Public Class fMSvrSettings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every port combo change, including changes made in code. It flags whether the bus's
    ''' port differs from the loaded one and disables the baud box when index 0 is chosen. A port
    ''' index already chosen on another bus is rejected with a message, and this box is reset to
    ''' index 0.
    ''' </summary>
    Private Sub Port_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBus1_Port.SelectedIndexChanged, cboBus2_Port.SelectedIndexChanged, cboBus3_Port.SelectedIndexChanged, cboBus4_Port.SelectedIndexChanged, cboBus5_Port.SelectedIndexChanged, cboBus6_Port.SelectedIndexChanged, cboBus7_Port.SelectedIndexChanged, cboBus8_Port.SelectedIndexChanged
        Dim CB As ComboBox = sender
        ' Captured once, so the duplicate check below uses the index the user picked even though
        ' the box may be reset to 0 further down.
        Dim Idx As Integer = CB.SelectedIndex

        Try
            ' With no selected item nothing is flagged and Updated keeps its value.
            If CB.SelectedItem IsNot Nothing Then
                ' Nothing below runs unless all eight loaded ports are non-empty; if any bus's old
                ' port is empty, port changes on every bus go unflagged and unchecked. And does
                ' not short-circuit, so all eight comparisons are evaluated each time.
                If MOldParam.Bus1Port <> "" And MOldParam.Bus2Port <> "" And MOldParam.Bus3Port <> "" And MOldParam.Bus4Port <> "" And MOldParam.Bus5Port <> "" And MOldParam.Bus6Port <> "" And MOldParam.Bus7Port <> "" And MOldParam.Bus8Port <> "" Then
                    ' Buses are told apart by the control's Name string. A renamed port combo
                    ' falls through every branch, and only Updated = False still happens.
                    If CB.Name = "cboBus1_Port" Then
                        If CB.SelectedItem.ToString <> MOldParam.Bus1Port Then
                            ' The flag goes back to False when the user returns to the loaded
                            ' value, so ParamChanged reflects the current state rather than a
                            ' history of edits.
                            ParamChanged(1) = True
                        Else : ParamChanged(1) = False
                        End If

                        ' Index 0 counts as no port for this bus. Its baud box is disabled, and it
                        ' skips the duplicate check, so any number of buses may sit at index 0 at
                        ' once.
                        If Idx = 0 Then
                            cboBus1_Baud.Enabled = False
                        Else
                            ' Duplicates are found by comparing SelectedIndex, not item text, so a
                            ' shared port is only detected when all eight port lists hold their
                            ' items in the same order. For example, with cboBus2_Port at index 3,
                            ' choosing index 3 here triggers the message.
                            If (cboBus2_Port.SelectedIndex = Idx Or cboBus3_Port.SelectedIndex = Idx Or cboBus4_Port.SelectedIndex = Idx Or cboBus5_Port.SelectedIndex = Idx Or cboBus6_Port.SelectedIndex = Idx Or cboBus7_Port.SelectedIndex = Idx Or cboBus8_Port.SelectedIndex = Idx) Then
                                ' CB.Text still holds the rejected port at this point, so the
                                ' message names the port that was refused.
                                MsgBox(CB.Text.Trim & " has already been used by another Bus.", MsgBoxStyle.Information, "")
                                ' Setting the index re-raises SelectedIndexChanged on this same
                                ' box. The nested call sees index 0, disables cboBus1_Baud and
                                ' recomputes ParamChanged(1) against the loaded port, replacing
                                ' the value set above before the outer call resumes.
                                CB.SelectedIndex = 0
                            Else : cboBus1_Baud.Enabled = True
                            End If
                        End If

                    ElseIf CB.Name = "cboBus2_Port" Then
                        If CB.SelectedItem.ToString <> MOldParam.Bus2Port Then
                            ' Bus 2's port slot is 6, five past bus 1's slot 1; each later bus
                            ' adds another 5 (11, 16, 21, 26, 31, 36).
                            ParamChanged(6) = True
                        Else : ParamChanged(6) = False
                        End If

                        If Idx = 0 Then
                            cboBus2_Baud.Enabled = False
                        Else
                            If (cboBus1_Port.SelectedIndex = Idx Or cboBus3_Port.SelectedIndex = Idx Or cboBus4_Port.SelectedIndex = Idx Or cboBus5_Port.SelectedIndex = Idx Or cboBus6_Port.SelectedIndex = Idx Or cboBus7_Port.SelectedIndex = Idx Or cboBus8_Port.SelectedIndex = Idx) Then
                                MsgBox(CB.Text.Trim & " has already been used by another Bus.", MsgBoxStyle.Information, "")
                                CB.SelectedIndex = 0
                            Else : cboBus2_Baud.Enabled = True
                            End If
                        End If
                    ElseIf CB.Name = "cboBus3_Port" Then
                        If CB.SelectedItem.ToString <> MOldParam.Bus3Port Then
                            ParamChanged(11) = True
                        Else : ParamChanged(11) = False
                        End If

                        If Idx = 0 Then
                            cboBus3_Baud.Enabled = False
                        Else
                            If (cboBus1_Port.SelectedIndex = Idx Or cboBus2_Port.SelectedIndex = Idx Or cboBus4_Port.SelectedIndex = Idx Or cboBus5_Port.SelectedIndex = Idx Or cboBus6_Port.SelectedIndex = Idx Or cboBus7_Port.SelectedIndex = Idx Or cboBus8_Port.SelectedIndex = Idx) Then
                                MsgBox(CB.Text.Trim & " has already been used by another Bus.", MsgBoxStyle.Information, "")
                                CB.SelectedIndex = 0
                            Else : cboBus3_Baud.Enabled = True
                            End If
                        End If
                    ElseIf CB.Name = "cboBus4_Port" Then
                        If CB.SelectedItem.ToString <> MOldParam.Bus4Port Then
                            ParamChanged(16) = True
                        Else : ParamChanged(16) = False
                        End If

                        If Idx = 0 Then
                            cboBus4_Baud.Enabled = False
                        Else
                            If (cboBus1_Port.SelectedIndex = Idx Or cboBus2_Port.SelectedIndex = Idx Or cboBus3_Port.SelectedIndex = Idx Or cboBus5_Port.SelectedIndex = Idx Or cboBus6_Port.SelectedIndex = Idx Or cboBus7_Port.SelectedIndex = Idx Or cboBus8_Port.SelectedIndex = Idx) Then
                                MsgBox(CB.Text.Trim & " has already been used by another Bus.", MsgBoxStyle.Information, "")
                                CB.SelectedIndex = 0
                            Else : cboBus4_Baud.Enabled = True
                            End If
                        End If
                    ElseIf CB.Name = "cboBus5_Port" Then
                        If CB.SelectedItem.ToString <> MOldParam.Bus5Port Then
                            ParamChanged(21) = True
                        Else : ParamChanged(21) = False
                        End If

                        If Idx = 0 Then
                            cboBus5_Baud.Enabled = False
                        Else
                            If (cboBus1_Port.SelectedIndex = Idx Or cboBus2_Port.SelectedIndex = Idx Or cboBus3_Port.SelectedIndex = Idx Or cboBus4_Port.SelectedIndex = Idx Or cboBus6_Port.SelectedIndex = Idx Or cboBus7_Port.SelectedIndex = Idx Or cboBus8_Port.SelectedIndex = Idx) Then
                                MsgBox(CB.Text.Trim & " has already been used by another Bus.", MsgBoxStyle.Information, "")
                                CB.SelectedIndex = 0
                            Else : cboBus5_Baud.Enabled = True
                            End If
                        End If
                    ElseIf CB.Name = "cboBus6_Port" Then
                        If CB.SelectedItem.ToString <> MOldParam.Bus6Port Then
                            ParamChanged(26) = True
                        Else : ParamChanged(26) = False
                        End If

                        If Idx = 0 Then
                            cboBus6_Baud.Enabled = False
                        Else
                            If (cboBus1_Port.SelectedIndex = Idx Or cboBus2_Port.SelectedIndex = Idx Or cboBus3_Port.SelectedIndex = Idx Or cboBus4_Port.SelectedIndex = Idx Or cboBus5_Port.SelectedIndex = Idx Or cboBus7_Port.SelectedIndex = Idx Or cboBus8_Port.SelectedIndex = Idx) Then
                                MsgBox(CB.Text.Trim & " has already been used by another Bus.", MsgBoxStyle.Information, "")
                                CB.SelectedIndex = 0
                            Else : cboBus6_Baud.Enabled = True
                            End If
                        End If
                    ElseIf CB.Name = "cboBus7_Port" Then
                        If CB.SelectedItem.ToString <> MOldParam.Bus7Port Then
                            ParamChanged(31) = True
                        Else : ParamChanged(31) = False
                        End If

                        If Idx = 0 Then
                            cboBus7_Baud.Enabled = False
                        Else
                            If (cboBus1_Port.SelectedIndex = Idx Or cboBus2_Port.SelectedIndex = Idx Or cboBus3_Port.SelectedIndex = Idx Or cboBus4_Port.SelectedIndex = Idx Or cboBus5_Port.SelectedIndex = Idx Or cboBus6_Port.SelectedIndex = Idx Or cboBus8_Port.SelectedIndex = Idx) Then
                                MsgBox(CB.Text.Trim & " has already been used by another Bus.", MsgBoxStyle.Information, "")
                                CB.SelectedIndex = 0
                            Else : cboBus7_Baud.Enabled = True
                            End If
                        End If
                    ElseIf CB.Name = "cboBus8_Port" Then
                        If CB.SelectedItem.ToString <> MOldParam.Bus8Port Then
                            ParamChanged(36) = True
                        Else : ParamChanged(36) = False
                        End If

                        If Idx = 0 Then
                            cboBus8_Baud.Enabled = False
                        Else
                            ' For bus 8 the check covers buses 1 to 7; each branch lists every bus
                            ' except its own, so a box is never compared with itself.
                            If (cboBus1_Port.SelectedIndex = Idx Or cboBus2_Port.SelectedIndex = Idx Or cboBus3_Port.SelectedIndex = Idx Or cboBus4_Port.SelectedIndex = Idx Or cboBus5_Port.SelectedIndex = Idx Or cboBus6_Port.SelectedIndex = Idx Or cboBus7_Port.SelectedIndex = Idx) Then
                                MsgBox(CB.Text.Trim & " has already been used by another Bus.", MsgBoxStyle.Information, "")
                                CB.SelectedIndex = 0
                            Else : cboBus8_Baud.Enabled = True
                            End If
                        End If
                    End If

                    ' Set after any handled change, whether the flag ended True or False.
                    Updated = False
                End If
            End If
        Catch ex As Exception
            ' The exception is swallowed after logging at level 2, so flags keep whatever values
            ' they had when the error occurred.
            MLog.WriteLog(2, "<fMSvrSettings : Port Selected Index Changed> Error : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Flags whether a bus's baud selection differs from the loaded baud. Unlike the port handler,
    ''' it has no guard for empty old ports or for a missing selection.
    ''' </summary>
    Private Sub Baud_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBus1_Baud.SelectedIndexChanged, cboBus2_Baud.SelectedIndexChanged, cboBus3_Baud.SelectedIndexChanged, cboBus4_Baud.SelectedIndexChanged, cboBus5_Baud.SelectedIndexChanged, cboBus6_Baud.SelectedIndexChanged, cboBus7_Baud.SelectedIndexChanged, cboBus8_Baud.SelectedIndexChanged
        Dim Obj As ComboBox = sender
        Try
            If Obj.Name = "cboBus1_Baud" Then
                ' Compared as text, so the loaded baud's ToString form must match the combo item's
                ' text exactly. If SelectedItem is Nothing, the ToString call throws and the Catch
                ' below logs it.
                If Obj.SelectedItem.ToString <> MOldParam.Bus1Baud.ToString Then
                    ' Baud slots sit one past each bus's port slot: 2, 7, 12, 17, 22, 27, 32, 37.
                    ParamChanged(2) = True
                Else : ParamChanged(2) = False
                End If
            ElseIf Obj.Name = "cboBus2_Baud" Then
                If Obj.SelectedItem.ToString <> MOldParam.Bus2Baud.ToString Then
                    ParamChanged(7) = True
                Else : ParamChanged(7) = False
                End If
            ElseIf Obj.Name = "cboBus3_Baud" Then
                If Obj.SelectedItem.ToString <> MOldParam.Bus3Baud.ToString Then
                    ParamChanged(12) = True
                Else : ParamChanged(12) = False
                End If
            ElseIf Obj.Name = "cboBus4_Baud" Then
                If Obj.SelectedItem.ToString <> MOldParam.Bus4Baud.ToString Then
                    ParamChanged(17) = True
                Else : ParamChanged(17) = False
                End If
            ElseIf Obj.Name = "cboBus5_Baud" Then
                If Obj.SelectedItem.ToString <> MOldParam.Bus5Baud.ToString Then
                    ParamChanged(22) = True
                Else : ParamChanged(22) = False
                End If
            ElseIf Obj.Name = "cboBus6_Baud" Then
                If Obj.SelectedItem.ToString <> MOldParam.Bus6Baud.ToString Then
                    ParamChanged(27) = True
                Else : ParamChanged(27) = False
                End If
            ElseIf Obj.Name = "cboBus7_Baud" Then
                If Obj.SelectedItem.ToString <> MOldParam.Bus7Baud.ToString Then
                    ParamChanged(32) = True
                Else : ParamChanged(32) = False
                End If
            ElseIf Obj.Name = "cboBus8_Baud" Then
                If Obj.SelectedItem.ToString <> MOldParam.Bus8Baud.ToString Then
                    ParamChanged(37) = True
                Else : ParamChanged(37) = False
                End If
            End If

            Updated = False
        Catch ex As Exception
            MLog.WriteLog(2, "<fMSvrSettings : Baud Selected Index Changed> Error : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Flags whether a bus's poll-timeout spinner differs from the loaded timeout, on every
    ''' ValueChanged, including values set in code.
    ''' </summary>
    Private Sub PollTO_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBus1_PollTO.ValueChanged, nudBus2_PollTO.ValueChanged, nudBus3_PollTO.ValueChanged, nudBus4_PollTO.ValueChanged, nudBus5_PollTO.ValueChanged, nudBus6_PollTO.ValueChanged, nudBus7_PollTO.ValueChanged, nudBus8_PollTO.ValueChanged

        Dim ud As NumericUpDown = sender

        Try
            If ud.Name = "nudBus1_PollTO" Then
                ' The spinner's Value is a Decimal and is compared numerically with the loaded
                ' timeout, so no string formatting is involved here.
                If ud.Value <> MOldParam.Bus1PollTimeout Then
                    ' Timeout slots sit two past each port slot: 3, 8, 13, 18, 23, 28, 33, 38. The
                    ' last two slots of each group of five are not set by these handlers.
                    ParamChanged(3) = True
                Else : ParamChanged(3) = False
                End If
            ElseIf ud.Name = "nudBus2_PollTO" Then
                If ud.Value <> MOldParam.Bus2PollTimeout Then
                    ParamChanged(8) = True
                Else : ParamChanged(8) = False
                End If
            ElseIf ud.Name = "nudBus3_PollTO" Then
                If ud.Value <> MOldParam.Bus3PollTimeout Then
                    ParamChanged(13) = True
                Else : ParamChanged(13) = False
                End If
            ElseIf ud.Name = "nudBus4_PollTO" Then
                If ud.Value <> MOldParam.Bus4PollTimeout Then
                    ParamChanged(18) = True
                Else : ParamChanged(18) = False
                End If
            ElseIf ud.Name = "nudBus5_PollTO" Then
                If ud.Value <> MOldParam.Bus5PollTimeout Then
                    ParamChanged(23) = True
                Else : ParamChanged(23) = False
                End If
            ElseIf ud.Name = "nudBus6_PollTO" Then
                If ud.Value <> MOldParam.Bus6PollTimeout Then
                    ParamChanged(28) = True
                Else : ParamChanged(28) = False
                End If
            ElseIf ud.Name = "nudBus7_PollTO" Then
                If ud.Value <> MOldParam.Bus7PollTimeout Then
                    ParamChanged(33) = True
                Else : ParamChanged(33) = False
                End If
            ElseIf ud.Name = "nudBus8_PollTO" Then
                If ud.Value <> MOldParam.Bus8PollTimeout Then
                    ParamChanged(38) = True
                Else : ParamChanged(38) = False
                End If
            End If

            ' As in the other handlers, any handled change clears Updated, even when the value is
            ' back to the loaded one.
            Updated = False
        Catch ex As Exception
            MLog.WriteLog(2, "<fMSvrSettings : PollTO Value Changed> Error : " & ex.Message)
        End Try
    End Sub

End Class
