Imports ServerConfig

Partial Public Class fMSvrSettings
    Inherits System.Windows.Forms.Form

#Region "Button Handler"
    ''' <summary>
    ''' The message box appears only after TestDBConn returns. Because the result is compared with
    ''' True, only a True result counts as success, and any other result takes the warning branch.
    ''' </summary>
    Private Sub btnTestDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestDB.Click
        ' The result is only shown to the user; nothing on the form is changed by it.
        If TestDBConn() = True Then
            ' Success is shown with the information icon and the same title as the other boxes on
            ' this form.
            MsgBox("Database connection is successful", MsgBoxStyle.Information, "MAIS Server")
        Else
            ' The text names the two things the user should check: that SQL Server is running and
            ' that the MAIS database is installed on it.
            MsgBox("Database connection cannot be established. Check and make sure that the SQL Server is running" & _
                   " and has already installed MAIS database", MsgBoxStyle.Exclamation, "MAIS Server")
        End If
    End Sub

    ''' <summary>
    ''' Restore only calls RestoreDefaultSettings. It asks for no confirmation and does not close
    ''' the form.
    ''' </summary>
    Private Sub btnRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestore.Click
        RestoreDefaultSettings()
    End Sub

    ''' <summary>
    ''' Exit does not save anything itself. It goes through the normal close path, so FormClosing
    ''' still checks for unsaved edits and may ask the user or cancel the close.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Close raises FormClosing. That handler sets DialogResult to Ignore or to RsltFormClose,
        ' or it cancels the close when the user answers No to discarding changes.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Answering No keeps the form open with all edits still in the boxes.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        'Simpel confirmation untuk memastikan behwa selesai sudah mengganti parameter
        If MsgBox("Save changes to the configuration file?", MsgBoxStyle.YesNo, "MAIS Server") = MsgBoxResult.Yes Then
            'Call fungsi save config
            Call SaveConfigSettings()
            ' Closing comes after the save call, so the form stays up until the save routine
            ' returns.
            Me.Close()
        End If
    End Sub
#End Region

#Region "SelectFolder"
    ''' <summary>
    ''' The trimmed box text seeds the dialog, so spaces before or after the typed path are dropped
    ''' before the dialog opens.
    ''' </summary>
    Private Sub btnSelect_AttdTransFileFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect_AttdTransFileFolder.Click
        ' Start the dialog at the folder already in the box; Cancel leaves the box as it was.
        fbdExportAttdTrans.SelectedPath = txtPathExportAttdTrans.Text.Trim
        ' ShowDialog blocks until the folder dialog is closed. Only an OK result copies the choice
        ' back.
        If fbdExportAttdTrans.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The chosen path replaces the box text. This handler sets no ParamChanged entry and
            ' leaves Updated as it is.
            txtPathExportAttdTrans.Text = fbdExportAttdTrans.SelectedPath
        End If
    End Sub
#End Region

#Region "Textbox"

    ''' <summary>
    ''' Digits, "." and "-" are let through, and control keys such as Backspace pass untouched, so pasted
    ''' text is not filtered here.
    ''' </summary>
    Private Sub TextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBus1_SndTime.KeyPress, txtBus1_ReadTO.KeyPress, _
           txtBus8_SndTime.KeyPress, txtBus8_ReadTO.KeyPress, txtBus7_SndTime.KeyPress, txtBus7_ReadTO.KeyPress, _
           txtBus6_SndTime.KeyPress, txtBus6_ReadTO.KeyPress, txtBus5_SndTime.KeyPress, _
           txtBus5_ReadTO.KeyPress, txtBus4_SndTime.KeyPress, txtBus4_ReadTO.KeyPress, _
           txtBus3_SndTime.KeyPress, txtBus3_ReadTO.KeyPress, txtBus2_SndTime.KeyPress, txtBus2_ReadTO.KeyPress
        ' Event raise dari object text1 ~ text8
        '-----------------------------------------------------
        ' Check if the Key press is number, point or minus, other key press is rejected
        If IsNumeric(e.KeyChar) Then
            ' Characters that IsNumeric accepts, such as 0 to 9, keep Handled False and reach the
            ' box.
            e.Handled = False
        Else
            ' A point or minus is allowed at any position and any number of times, so text such as
            ' "1.2" or "5-" can be typed. The Leave handlers decide whether the text converts.
            If e.KeyChar = "." OrElse e.KeyChar = "-" Then
                ' Leaving Handled False lets the point or minus reach the box unchanged.
                e.Handled = False
            Else
                ' Control characters such as Backspace, Enter and the character sent by Ctrl+V
                ' skip this test and keep Handled False.
                If Not Char.IsControl(e.KeyChar) Then
                    ' Any other printable character, such as a letter or a space, is swallowed
                    ' here, and the box text does not change.
                    e.Handled = True
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Each bus has its own send-time slot in ParamChanged: bus n uses index 5n, so bus 1 uses 5
    ''' and bus 8 uses 40. That last slot is why the array is created with upper bound 40 when the
    ''' form is shown.
    ''' </summary>
    Private Sub SndTime_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtBus1_SndTime.Leave, _
            txtBus8_SndTime.Leave, txtBus7_SndTime.Leave, txtBus6_SndTime.Leave, _
            txtBus5_SndTime.Leave, txtBus4_SndTime.Leave, txtBus3_SndTime.Leave, _
            txtBus2_SndTime.Leave
        ' Every handled box has a Tag naming its bus and field; a box whose Tag matches no branch
        ' changes no flag.
        Dim MySender As TextBox = CType(sender, TextBox)
        ' Leave Event untuk Send Time / interval (5~500) pada object text1~8
        '---------------------------------------------------------------------
        Try
            ' Send time must be a whole number from 5 to 500. CInt rounds the text first, so
            ' "500.4" becomes 500 and passes.
            If MySender.Tag = "Bus1SendTime" Then
                ' An empty box is rejected before any CInt call, so a blank gets its own message
                ' instead of going through the catch path.
                If MySender.Text = "" Then
                    ' The message box is given an empty title here, unlike the "MAIS Server" title
                    ' used by the button handlers.
                    MsgBox("This parameter cannot be left blank and must be inserted with a value within the range 5 to 500", MsgBoxStyle.Exclamation, "")
                    ' Focus goes back to the box so the user corrects the value before moving on.
                    MySender.Focus()
                    ' Exit Sub skips both the ParamChanged update and Updated = False, so a
                    ' rejected value leaves the flags as they were.
                    Exit Sub
                ElseIf CInt(MySender.Text) < 5 Or CInt(MySender.Text) > 500 Then
                    ' With Or, both CInt calls run. For "4" the first test is True; for "501" the
                    ' second is True; for "5" and "500" neither is, so both ends of the range
                    ' pass.
                    MsgBox("The value must be entered in the range of 5 to 500", MsgBoxStyle.Exclamation, "")
                    MySender.Focus()
                    Exit Sub
                ElseIf MySender.Text <> MOldParam.Bus1SendTime.ToString Then
                    ' The compare is on text against the loaded value as a string, so a value
                    ' typed differently, such as with a leading zero, counts as changed unless it
                    ' matches that string exactly.
                    ParamChanged(5) = True
                Else
                    ' Typing the loaded value back clears bus 1's send-time flag, so an edit that
                    ' was undone no longer counts.
                    ParamChanged(5) = False
                End If
                ' Updated is cleared even when the value matches. FormClosing asks the user only
                ' when IsParamChanged also reports a change, because both conditions are joined
                ' with And.
                Updated = False
            ElseIf MySender.Tag = "Bus2SendTime" Then
                If MySender.Text = "" Then
                    MsgBox("This parameter cannot be left blank and must be inserted with a value within the range 5 to 500", MsgBoxStyle.Exclamation, "")
                    MySender.Focus()
                    Exit Sub
                ElseIf CInt(MySender.Text) < 5 Or CInt(MySender.Text) > 500 Then
                    MsgBox("The value must be entered in the range of 5 to 500", MsgBoxStyle.Exclamation, "")
                    MySender.Focus()
                    Exit Sub
                ElseIf MySender.Text <> MOldParam.Bus2SendTime.ToString Then
                    ' Bus 2 uses index 10, following the 5n pattern.
                    ParamChanged(10) = True
                Else
                    ParamChanged(10) = False
                End If
                Updated = False
            ElseIf MySender.Tag = "Bus3SendTime" Then
                If MySender.Text = "" Then
                    MsgBox("This parameter cannot be left blank and must be inserted with a value within the range 5 to 500", MsgBoxStyle.Exclamation, "")
                    MySender.Focus()
                    Exit Sub
                ElseIf CInt(MySender.Text) < 5 Or CInt(MySender.Text) > 500 Then
                    MsgBox("The value must be entered in the range of 5 to 500", MsgBoxStyle.Exclamation, "")
                    MySender.Focus()
                    Exit Sub
                ElseIf MySender.Text <> MOldParam.Bus3SendTime.ToString Then
                    ' Bus 3 uses index 15.
                    ParamChanged(15) = True
                Else
                    ParamChanged(15) = False
                End If
                Updated = False
            ElseIf MySender.Tag = "Bus4SendTime" Then
                If MySender.Text = "" Then
                    MsgBox("This parameter cannot be left blank and must be inserted with a value within the range 5 to 500", MsgBoxStyle.Exclamation, "")
                    MySender.Focus()
                    Exit Sub
                ElseIf CInt(MySender.Text) < 5 Or CInt(MySender.Text) > 500 Then
                    MsgBox("The value must be entered in the range of 5 to 500", MsgBoxStyle.Exclamation, "")
                    MySender.Focus()
                    Exit Sub
                ElseIf MySender.Text <> MOldParam.Bus4SendTime.ToString Then
                    ' Bus 4 uses index 20.
                    ParamChanged(20) = True
                Else
                    ParamChanged(20) = False
                End If
                Updated = False
            ElseIf MySender.Tag = "Bus5SendTime" Then
                If MySender.Text = "" Then
                    MsgBox("This parameter cannot be left blank and must be inserted with a value within the range 5 to 500", MsgBoxStyle.Exclamation, "")
                    MySender.Focus()
                    Exit Sub
                ElseIf CInt(MySender.Text) < 5 Or CInt(MySender.Text) > 500 Then
                    MsgBox("The value must be entered in the range of 5 to 500", MsgBoxStyle.Exclamation, "")
                    MySender.Focus()
                    Exit Sub
                ElseIf MySender.Text <> MOldParam.Bus5SendTime.ToString Then
                    ' Bus 5 uses index 25.
                    ParamChanged(25) = True
                Else
                    ParamChanged(25) = False
                End If
                Updated = False
            ElseIf MySender.Tag = "Bus6SendTime" Then
                If MySender.Text = "" Then
                    MsgBox("This parameter cannot be left blank and must be inserted with a value within the range 5 to 500", MsgBoxStyle.Exclamation, "")
                    MySender.Focus()
                    Exit Sub
                ElseIf CInt(MySender.Text) < 5 Or CInt(MySender.Text) > 500 Then
                    MsgBox("The value must be entered in the range of 5 to 500", MsgBoxStyle.Exclamation, "")
                    MySender.Focus()
                    Exit Sub
                ElseIf MySender.Text <> MOldParam.Bus6SendTime.ToString Then
                    ' Bus 6 uses index 30.
                    ParamChanged(30) = True
                Else
                    ParamChanged(30) = False
                End If
                Updated = False
            ElseIf MySender.Tag = "Bus7SendTime" Then
                If MySender.Text = "" Then
                    MsgBox("This parameter cannot be left blank and must be inserted with a value within the range 5 to 500", MsgBoxStyle.Exclamation, "")
                    MySender.Focus()
                    Exit Sub
                ElseIf CInt(MySender.Text) < 5 Or CInt(MySender.Text) > 500 Then
                    MsgBox("The value must be entered in the range of 5 to 500", MsgBoxStyle.Exclamation, "")
                    MySender.Focus()
                    Exit Sub
                ElseIf MySender.Text <> MOldParam.Bus7SendTime.ToString Then
                    ' Bus 7 uses index 35.
                    ParamChanged(35) = True
                Else
                    ParamChanged(35) = False
                End If
                Updated = False
            ElseIf MySender.Tag = "Bus8SendTime" Then
                If MySender.Text = "" Then
                    MsgBox("This parameter cannot be left blank and must be inserted with a value within the range 5 to 500", MsgBoxStyle.Exclamation, "")
                    MySender.Focus()
                    Exit Sub
                ElseIf CInt(MySender.Text) < 5 Or CInt(MySender.Text) > 500 Then
                    MsgBox("The value must be entered in the range of 5 to 500", MsgBoxStyle.Exclamation, "")
                    MySender.Focus()
                    Exit Sub
                ElseIf MySender.Text <> MOldParam.Bus8SendTime.ToString Then
                    ' Bus 8 uses index 40, the highest index in ParamChanged.
                    ParamChanged(40) = True
                Else
                    ParamChanged(40) = False
                End If
                Updated = False
            End If
            ' Reached on every path that did not exit early, including a Tag that matched no bus.
            Updated = False
        Catch ex As Exception
            ' Text that CInt cannot convert, such as a lone ".", throws here; it is logged at
            ' level 2, a message is shown and focus goes back to the box.
            MLog.WriteLog(2, "<fMSvrSettings : SendTime Leave> Error : " + ex.Message)
            ' The catch shows the range message instead of the exception text, so the user sees
            ' the same wording as for an out-of-range number.
            MsgBox("The value must be entered in the range of 5 to 500", MsgBoxStyle.Exclamation, "")
            ' Focus is sent back to the box, as in the validation branches, so the user can
            ' correct the text.
            MySender.Focus()
            ' Leaving here changes neither ParamChanged nor Updated for this box.
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' This check runs when the box is left, so the value is validated once it has been typed.
    ''' </summary>
    Private Sub ReadTO_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtBus1_ReadTO.Leave, txtBus8_ReadTO.Leave, _
           txtBus7_ReadTO.Leave, txtBus6_ReadTO.Leave, txtBus5_ReadTO.Leave, _
           txtBus4_ReadTO.Leave, txtBus3_ReadTO.Leave, txtBus2_ReadTO.Leave
        ' Event Leave object txt1 ~ txt8, Range
        '-------------------------------------------
        Dim MySender As TextBox = CType(sender, TextBox)
        ' Read timeouts use the slot one below each bus's send time: bus n uses index 5n - 1, so
        ' bus 1 uses 4 and bus 8 uses 39.
        Try
            ' -1 means no read timeout; any other accepted value must be above 0.
            If MySender.Tag = "Bus1ReadTO" Then
                ' A blank box is rejected before conversion, as in the send-time handler.
                If MySender.Text = "" Then
                    MsgBox("This parameter cannot be left blank and must be inserted with a value!", MsgBoxStyle.Exclamation, "")
                    MySender.Focus()
                    ' Exit Sub keeps the earlier flag for this box and leaves Updated untouched.
                    Exit Sub
                ElseIf CInt(MySender.Text) < -1 Or CDbl(MySender.Text) = 0 Then
                    ' CInt rounds but CDbl does not. "-2" gives CInt -2, which is below -1, and is
                    ' rejected. "0" gives CDbl 0 and is rejected. "-1" passes both tests, and so
                    ' does "0.3", because CInt gives 0, which is not below -1, and CDbl gives 0.3,
                    ' which is not 0.
                    MsgBox("Invalid value for the parameter. Set value = -1 for ignoring and any value above 0 for effective time out for reading", MsgBoxStyle.Exclamation, "")
                    MySender.Focus()
                    Exit Sub
                ElseIf MySender.Text <> MOldParam.Bus1ReadTimeout.ToString Then
                    ' A value that differs from the loaded timeout text marks bus 1's read-timeout
                    ' slot as changed.
                    ParamChanged(4) = True
                Else
                    ' Typing the loaded timeout back clears the slot again.
                    ParamChanged(4) = False
                End If
                ' Updated is cleared for every accepted value, whether or not it changed.
                Updated = False
            ElseIf MySender.Tag = "Bus2ReadTO" Then
                If MySender.Text = "" Then
                    MsgBox("This parameter cannot be left blank and must be inserted with a value!", MsgBoxStyle.Exclamation, "")
                    MySender.Focus()
                    Exit Sub
                ElseIf CInt(MySender.Text) < -1 Or CDbl(MySender.Text) = 0 Then
                    MsgBox("Invalid value for the parameter. Set value = -1 for ignoring and any value above 0 for effective time out for reading", MsgBoxStyle.Exclamation, "")
                    MySender.Focus()
                    Exit Sub
                ElseIf MySender.Text <> MOldParam.Bus2ReadTimeout.ToString Then
                    ' Bus 2 uses index 9.
                    ParamChanged(9) = True
                Else
                    ParamChanged(9) = False
                End If
                Updated = False
            ElseIf MySender.Tag = "Bus3ReadTO" Then
                If MySender.Text = "" Then
                    MsgBox("This parameter cannot be left blank and must be inserted with a value!", MsgBoxStyle.Exclamation, "")
                    MySender.Focus()
                    Exit Sub
                ElseIf CInt(MySender.Text) < -1 Or CDbl(MySender.Text) = 0 Then
                    MsgBox("Invalid value for the parameter. Set value = -1 for ignoring and any value above 0 for effective time out for reading", MsgBoxStyle.Exclamation, "")
                    MySender.Focus()
                    Exit Sub
                ElseIf MySender.Text <> MOldParam.Bus3ReadTimeout.ToString Then
                    ' Bus 3 uses index 14.
                    ParamChanged(14) = True
                Else
                    ParamChanged(14) = False
                End If
                Updated = False
            ElseIf MySender.Tag = "Bus4ReadTO" Then
                If MySender.Text = "" Then
                    MsgBox("This parameter cannot be left blank and must be inserted with a value!", MsgBoxStyle.Exclamation, "")
                    MySender.Focus()
                    Exit Sub
                ElseIf CInt(MySender.Text) < -1 Or CDbl(MySender.Text) = 0 Then
                    MsgBox("Invalid value for the parameter. Set value = -1 for ignoring and any value above 0 for effective time out for reading", MsgBoxStyle.Exclamation, "")
                    MySender.Focus()
                    Exit Sub
                ElseIf MySender.Text <> MOldParam.Bus4ReadTimeout.ToString Then
                    ' Bus 4 uses index 19.
                    ParamChanged(19) = True
                Else
                    ParamChanged(19) = False
                End If
                Updated = False
            ElseIf MySender.Tag = "Bus5ReadTO" Then
                If MySender.Text = "" Then
                    MsgBox("This parameter cannot be left blank and must be inserted with a value!", MsgBoxStyle.Exclamation, "")
                    MySender.Focus()
                    Exit Sub
                ElseIf CInt(MySender.Text) < -1 Or CDbl(MySender.Text) = 0 Then
                    MsgBox("Invalid value for the parameter. Set value = -1 for ignoring and any value above 0 for effective time out for reading", MsgBoxStyle.Exclamation, "")
                    MySender.Focus()
                    Exit Sub
                ElseIf MySender.Text <> MOldParam.Bus5ReadTimeout.ToString Then
                    ' Bus 5 uses index 24.
                    ParamChanged(24) = True
                Else
                    ParamChanged(24) = False
                End If
                Updated = False
            ElseIf MySender.Tag = "Bus6ReadTO" Then
                If MySender.Text = "" Then
                    MsgBox("This parameter cannot be left blank and must be inserted with a value!", MsgBoxStyle.Exclamation, "")
                    MySender.Focus()
                    Exit Sub
                ElseIf CInt(MySender.Text) < -1 Or CDbl(MySender.Text) = 0 Then
                    MsgBox("Invalid value for the parameter. Set value = -1 for ignoring and any value above 0 for effective time out for reading", MsgBoxStyle.Exclamation, "")
                    MySender.Focus()
                    Exit Sub
                ElseIf MySender.Text <> MOldParam.Bus6ReadTimeout.ToString Then
                    ' Bus 6 uses index 29.
                    ParamChanged(29) = True
                Else
                    ParamChanged(29) = False
                End If
                Updated = False
            ElseIf MySender.Tag = "Bus7ReadTO" Then
                If MySender.Text = "" Then
                    MsgBox("This parameter cannot be left blank and must be inserted with a value!", MsgBoxStyle.Exclamation, "")
                    MySender.Focus()
                    Exit Sub
                ElseIf CInt(MySender.Text) < -1 Or CDbl(MySender.Text) = 0 Then
                    MsgBox("Invalid value for the parameter. Set value = -1 for ignoring and any value above 0 for effective time out for reading", MsgBoxStyle.Exclamation, "")
                    MySender.Focus()
                    Exit Sub
                ElseIf MySender.Text <> MOldParam.Bus7ReadTimeout.ToString Then
                    ' Bus 7 uses index 34.
                    ParamChanged(34) = True
                Else
                    ParamChanged(34) = False
                End If
                Updated = False
            ElseIf MySender.Tag = "Bus8ReadTO" Then
                If MySender.Text = "" Then
                    MsgBox("This parameter cannot be left blank and must be inserted with a value!", MsgBoxStyle.Exclamation, "")
                    MySender.Focus()
                    Exit Sub
                ElseIf CInt(MySender.Text) < -1 Or CDbl(MySender.Text) = 0 Then
                    MsgBox("Invalid value for the parameter. Set value = -1 for ignoring and any value above 0 for effective time out for reading", MsgBoxStyle.Exclamation, "")
                    MySender.Focus()
                    Exit Sub
                ElseIf MySender.Text <> MOldParam.Bus8ReadTimeout.ToString Then
                    ' Bus 8 uses index 39.
                    ParamChanged(39) = True
                Else
                    ParamChanged(39) = False
                End If
                Updated = False
            End If
        Catch ex As Exception
            ' Text that CInt cannot convert, such as a lone "-", throws here; it is logged at
            ' level 2, a message is shown and focus goes back to the box.
            MLog.WriteLog(2, "<fMSvrSettings : ReadTO Leave> Error : " + ex.Message)
            ' The catch repeats the validation message instead of the exception text, so the user
            ' sees the same guidance for text that cannot convert and for values out of range.
            MsgBox("Invalid value for the parameter. Set value = -1 for ignoring and any value above 0 for effective time out for reading", MsgBoxStyle.Exclamation, "")
            ' Focus returns to the box so the value can be corrected.
            MySender.Focus()
            ' This exit leaves ParamChanged and Updated as they were before the box was left.
            Exit Sub
        End Try
    End Sub
#End Region

#Region "ComboBox"

    ''' <summary>
    ''' Port and baud boxes take no typing, so their values come only from the list entries.
    ''' </summary>
    Private Sub Port_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboBus1_Port.KeyDown, cboBus2_Port.KeyDown, cboBus3_Port.KeyDown, cboBus4_Port.KeyDown, cboBus1_Baud.KeyDown, cboBus2_Baud.KeyDown, cboBus3_Baud.KeyDown, _
                            cboBus4_Baud.KeyDown, cboBus5_Port.KeyDown, cboBus6_Port.KeyDown, _
                            cboBus7_Port.KeyDown, cboBus8_Port.KeyDown, cboBus5_Baud.KeyDown, _
                            cboBus6_Baud.KeyDown, cboBus7_Baud.KeyDown, cboBus8_Baud.KeyDown
        ' This also marks the key as handled, so every key is stopped, not only printable ones.
        e.SuppressKeyPress = True
    End Sub

#End Region

    ''' <summary>
    ''' Also runs on Leave, so text typed into the box is compared even when no list item was
    ''' picked.
    ''' </summary>
    Private Sub cboDBLoc_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDBLoc.SelectedIndexChanged, cboDBLoc.Leave
        ' Exact text comparison, so a path differing only in letter case counts as changed.
        If cboDBLoc.Text <> MOldParam.DatabasePath Then
            ' Index 0 holds the database location flag, apart from the bus slots 4 to 40 set by
            ' the Leave handlers.
            ParamChanged(0) = True
        Else
            ' Picking or typing the loaded path again clears the flag.
            ParamChanged(0) = False
        End If
        ' Updated is cleared on every selection change or leave, even when the path matches the
        ' loaded one. The close prompt still also depends on IsParamChanged.
        Updated = False
    End Sub

End Class
