' Handles the toolbar of a device settings form and switches it between a display mode ("D") and
' an edit mode ("E") through SetRdrControl, which records the mode in CurrentRdrMode. Edit copies
' the current control values into CurrentDevSet before the parameter controls are unlocked. Cancel
' asks ReaderInfoChanged whether to confirm, then reloads display mode before calling
' CancelChanges. Save calls SaveDeviceSettings, CheckChanges, ApplyChanges and SendDevSettings in
' that order, then returns to display mode. The clear-transaction and cold-start commands need a
' Yes answer and are gated by CheckCmdCorrect together with the module names in arrModule.
Partial Public Class frmDeviceSettings
	Inherits System.Windows.Forms.Form

#Region "Navigator"

	''' <summary>
	''' Dispose follows Close so the form's resources are released even when Close only hides a
	''' dialog opened with ShowDialog.
	''' </summary>
	Private Sub tsbtnDevInfo_RdrClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnDevInfo_RdrClose.Click
		Me.Close()
		Me.Dispose()
	End Sub

	Private Sub tsbtn_RdrCancel_Click(sender As System.Object, e As System.EventArgs) Handles tsbtn_RdrCancel.Click
		' The prompt appears only when ReaderInfoChanged reports edits; answering No leaves the
		' form in edit mode.
		If ReaderInfoChanged() Then
			If MsgBox("Changes has been made, cancel without saving?", MsgBoxStyle.YesNo, "MAIS Client") = MsgBoxResult.No Then
				Exit Sub
			End If
		End If

		' SetRdrControl("D") can close and dispose the form if the navigator dataset fails to
		' load, so the IsDisposed check stops CancelChanges from using disposed controls.
		SetRdrControl("D"c)
		If Me.IsDisposed Then Exit Sub
		CancelChanges()
	End Sub

	Private Sub tsbtn_RdrSave_Click(sender As System.Object, e As System.EventArgs) Handles tsbtn_RdrSave.Click
		' When SaveDeviceSettings returns False, the later steps are skipped and the form stays in
		' edit mode so the values can be corrected.
		If Not SaveDeviceSettings() Then Exit Sub

		CheckChanges()
		ApplyChanges()
		SendDevSettings()

		SetRdrControl("D"c)
	End Sub

	Private Sub tsbtn_RdrEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtn_RdrEdit.Click
		Try
			' Combo boxes are stored by SelectedIndex and numeric up-downs by Value, recorded
			' before SetRdrControl("E") unlocks the controls. If any assignment throws, the error
			' is logged and the form stays in display mode.
			CurrentDevSet.AutoLRTZ = cboDevSet_Param_LRTZ.SelectedIndex
			CurrentDevSet.CardPIN = cboDevSet_Param_CardPIN.SelectedIndex
			CurrentDevSet.CardDBCheck = cboDevSet_Param_CardDB.SelectedIndex
			CurrentDevSet.DoorOpenTime = nudDevSet_Param_DOT.Value
			CurrentDevSet.EnableAutoLRTZ = cboDevSet_Param_AutoLRTZ.SelectedIndex
			CurrentDevSet.EnableDoorSensor = cboDevSet_Param_DoorSensor.SelectedIndex
			CurrentDevSet.EnableLAPB = cboDevSet_Param_LAP.SelectedIndex
			CurrentDevSet.EventDuration = nudDevSet_Param_EventDuration.Value
			CurrentDevSet.EventType = cboDevSet_Param_EventType.SelectedIndex
			CurrentDevSet.KeypadType = cboDevSet_Param_Keypad.SelectedIndex
			CurrentDevSet.LRT = nudDevSet_Param_LRT.Value
			CurrentDevSet.PDTZ = cboDevSet_Param_PDTZ.SelectedIndex
			CurrentDevSet.EnabledPushBtn = cmbPushBtn.SelectedIndex
			CurrentDevSet.PushBtnTZ = cmbPushBtnTZ.SelectedIndex

			SetRdrControl("E"c)

		Catch ex As Exception
			LOG.WriteErrLog(g_ErrorLog_Level.Critical, "frmDeviceSettings - tsbtn_RdrEdit_Click : " & ex.Message)
		End Try
	End Sub

	Private Sub tsbtn_RdrSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtn_RdrSend.Click
		SendDevSettings()
	End Sub
	Private Sub tsbtn_RdrClearTransaction_Click(sender As System.Object, e As System.EventArgs) Handles tsbtn_RdrClearTransaction.Click
		' The method exits early only when a command check passes but arrModule holds none of the
		' matching module names. The car park variant is tried first, and the lift variant only
		' when the car park check fails.
		Dim Result As MsgBoxResult = MsgBox("Warning : This will clear all the current controller's transaction, Continue?", MsgBoxStyle.YesNo, "MAIS Client")
		If Result = MsgBoxResult.Yes Then
			Dim Permission As Boolean

			Permission = CheckCmdCorrect("RdrClearTransaction_CP", Trim(txtDevSet_Param_Tag.Text))
			If Permission Then
				' Or evaluates all three IndexOf calls; any one being 0 or higher grants
				' permission.
				Permission = ((arrModule.IndexOf("CarPark") >= 0) Or (arrModule.IndexOf("Demo") >= 0) Or (arrModule.IndexOf("CarParkLimit") >= 0))
				If Not Permission Then Exit Sub
			Else
				Permission = CheckCmdCorrect("RdrClearTransaction_L", Trim(txtDevSet_Param_Tag.Text))
				If Permission Then
					Permission = ((arrModule.IndexOf("Lift") >= 0) Or (arrModule.IndexOf("Demo") >= 0) Or (arrModule.IndexOf("LiftLimit") >= 0))
					If Not Permission Then Exit Sub
				End If
			End If

			ClearAllTransaction()
		End If

	End Sub
	''' <summary>
	''' Uses the same permission sequence as clearing transactions, with the ColdStart command
	''' names.
	''' </summary>
	Private Sub tsbtn_ColdStart_Click(sender As System.Object, e As System.EventArgs) Handles tsbtn_ColdStart.Click
		Dim Result As MsgBoxResult = MsgBox("Warning : This will reset the controller back to manufacturer settings, Continue?", MsgBoxStyle.YesNo, "MAIS Client")
		If Result = MsgBoxResult.Yes Then
			Dim Permission As Boolean

			Permission = CheckCmdCorrect("ColdStart_CP", Trim(txtDevSet_Param_Tag.Text))
			If Permission Then
				Permission = ((arrModule.IndexOf("CarPark") >= 0) Or (arrModule.IndexOf("Demo") >= 0) Or (arrModule.IndexOf("CarParkLimit") >= 0))
				If Not Permission Then Exit Sub
			Else
				Permission = CheckCmdCorrect("ColdStart_L", Trim(txtDevSet_Param_Tag.Text))
				If Permission Then
					Permission = ((arrModule.IndexOf("Lift") >= 0) Or (arrModule.IndexOf("Demo") >= 0) Or (arrModule.IndexOf("LiftLimit") >= 0))
					If Not Permission Then Exit Sub
				End If
			End If

			ColdStartController()
		End If
	End Sub
	Private Sub tsbtnDevInfo_RdrShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnDevInfo_RdrShow.Click
		' An empty area-in box blocks the call. Otherwise the Area delegate receives the area and
		' the reader tag, and the form closes without an explicit Dispose.
		If txtDevSet_Param_AreaIn.Text = "" Then
			MsgBox("The area in for this door is not defined. This function will no be able to work", vbExclamation, "MAIS Client")
		Else
			Area.Invoke(txtDevSet_Param_AreaIn.Text, txtDevSet_Param_Tag.Text)
			Me.Close()
		End If
	End Sub

	Private Sub tsbtn_RdrResetCardsAPB_Click(sender As System.Object, e As System.EventArgs) Handles tsbtn_RdrResetCardsAPB.Click
		If MsgBox("Do you want to reset all cards Anti-Passback to neutral?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "INFORM") = MsgBoxResult.Yes Then
			Try
				Dim TmpSendStr, UnitNo As String

				If CheckCmdCorrect("RdrResetCardsAPB", Trim(txtDevSet_Param_Tag.Text)) Then
					TmpSendStr = ""
					UnitNo = txtDevSet_Param_UnitNo.Text
					' Short unit numbers are left-padded to three digits, so "7" becomes "007" and
					' the command reads QueuePrioMed & ",007CAP". Longer unit numbers pass through
					' unchanged.
					If UnitNo.Length < 3 Then UnitNo = UnitNo.PadLeft(3, "0"c)

					TmpSendStr = QueuePrioMed & "," & UnitNo & "CAP"
					SendCmd.Invoke(TmpSendStr)

					' The audit entry is written after the command is queued through SendCmd.
					AuditTrail("Anti-Passback for <" & txtDevSet_Param_Tag.Text.Trim & ">", "Device Parameter", "Reset Anti-Passback")

					' The follow-up step depends on the reader type: Door readers call
					' SelectSkipAPBCard with the tag and unit, car park readers call SendCPAPB,
					' and any other type gets only the CAP command.
					If sReaderType(Trim(txtDevSet_Param_CType.Text)) = "Door" Then
						SelectSkipAPBCard(Trim(txtDevSet_Param_Tag.Text), Trim(txtDevSet_Param_UnitNo.Text))
					ElseIf sReaderType(Trim(txtDevSet_Param_CType.Text)) = "CarPark" Then
						SendCPAPB(Trim(txtDevSet_Param_UnitNo.Text))
					End If

				End If
			Catch ex As Exception
				LOG.WriteErrLog(g_ErrorLog_Level.Critical, "frmDeviceSettings - tsbtn_RdrResetCardsAPB_Click : " & ex.Message)
			End Try
		End If
	End Sub

#End Region
#Region "Functions and Subroutines"

	''' <summary>
	''' In "E" mode the reader type decides which parameters unlock: thirteen controls for Door,
	''' four for Lift and three otherwise. Only Cancel and Save stay active, and the navigator
	''' buttons are locked so the record cannot change during an edit.
	''' </summary>
	Private Sub SetRdrControl(ByVal ModeVal As Char)
		' The mode is stored before any branch runs, so it is already "D" even when the dataset
		' reload below aborts the form.
		CurrentRdrMode = ModeVal
		Select Case ModeVal
			Case "E"c
				If sReaderType(Trim(txtDevSet_Param_CType.Text)) = "Door" Then
					nudDevSet_Param_LRT.Enabled = True
					cboDevSet_Param_CardPIN.Enabled = True
					cboDevSet_Param_PDTZ.Enabled = True
					cboDevSet_Param_LAP.Enabled = True
					cboDevSet_Param_DoorSensor.Enabled = True
					cboDevSet_Param_CardDB.Enabled = True
					cboDevSet_Param_LRTZ.Enabled = True
					cboDevSet_Param_EventType.Enabled = True
					cboDevSet_Param_Keypad.Enabled = True
					cboDevSet_Param_AutoLRTZ.Enabled = True
					nudDevSet_Param_EventDuration.Enabled = True
					nudDevSet_Param_DOT.Enabled = True
					cmbPushBtn.Enabled = True
				ElseIf sReaderType(Trim(txtDevSet_Param_CType.Text)) = "Lift" Then
					nudDevSet_Param_LRT.Enabled = True
					cboDevSet_Param_CardDB.Enabled = True
					cboDevSet_Param_AutoLRTZ.Enabled = True
					cboDevSet_Param_LRTZ.Enabled = True
				Else
					nudDevSet_Param_LRT.Enabled = True
					cboDevSet_Param_LAP.Enabled = True
					cboDevSet_Param_CardDB.Enabled = True
				End If

				tsbtnDevInfo_RdrShow.Enabled = False
				tsbtn_RdrEdit.Enabled = False
				tsbtn_RdrCancel.Enabled = True
				tsbtn_RdrSave.Enabled = True
				tsbtn_RdrSend.Enabled = False
				tsbtnDevInfo_RdrClose.Enabled = False
				tsbtn_RdrClearTransaction.Enabled = False
				bnmfirstDevInfo_Rdr.Enabled = False
				bnmprevDevInfo_Rdr.Enabled = False
				bnmnextDevInfo_Rdr.Enabled = False
				bnmlastDevInfo_Rdr.Enabled = False

				' Push-button index 0 keeps the time zone combo disabled. This check runs for
				' every reader type, even though cmbPushBtn itself is enabled only for Door
				' readers.
				If cmbPushBtn.SelectedIndex = 0 Then
					cmbPushBtnTZ.Enabled = False
				Else
					cmbPushBtnTZ.Enabled = True
				End If
			Case "D"c
				' Display mode reloads the navigator dataset first. On failure the form ends with
				' DialogResult.Abort and is disposed, which is why callers test IsDisposed
				' afterwards.
				If Not LoadNavigatorDatasetReader() Then
					MsgBox("Unable to load form properly!", vbExclamation, FrmTitle)
					Me.DialogResult = DialogResult.Abort
					Me.Close()
					Me.Dispose()
					Exit Sub
				End If

				nudDevSet_Param_LRT.Enabled = False
				cboDevSet_Param_CardPIN.Enabled = False
				cboDevSet_Param_PDTZ.Enabled = False
				cboDevSet_Param_LAP.Enabled = False
				cboDevSet_Param_DoorSensor.Enabled = False
				cboDevSet_Param_CardDB.Enabled = False
				cboDevSet_Param_LRTZ.Enabled = False
				cboDevSet_Param_EventType.Enabled = False
				cboDevSet_Param_Keypad.Enabled = False
				cboDevSet_Param_AutoLRTZ.Enabled = False
				nudDevSet_Param_EventDuration.Enabled = False
				nudDevSet_Param_DOT.Enabled = False
				tsbtnDevInfo_RdrShow.Enabled = True
				tsbtn_RdrClearTransaction.Enabled = True

				' Edit and Send are enabled only when the Device string contains "DEV11" and
				' "DEV12" respectively.
				If Device.IndexOf("DEV11") >= 0 Then tsbtn_RdrEdit.Enabled = True Else tsbtn_RdrEdit.Enabled = False
				If Device.IndexOf("DEV12") >= 0 Then tsbtn_RdrSend.Enabled = True Else tsbtn_RdrSend.Enabled = False

				' The clear-transaction button is enabled above, but only an Administrator can see
				' it, its separator and the cold-start button.
				If UserAccessRights = "Administrator" Then
					tsbtn_RdrClearTransaction.Visible = True
					tsDevSet_ClearTrans_Sep.Visible = True
					tsbtn_ColdStart.Visible = True
				Else
					tsbtn_RdrClearTransaction.Visible = False
					tsDevSet_ClearTrans_Sep.Visible = False
					tsbtn_ColdStart.Visible = False
				End If

				tsbtn_RdrCancel.Enabled = False
				tsbtn_RdrSave.Enabled = False
				tsbtnDevInfo_RdrClose.Enabled = True
				bnmfirstDevInfo_Rdr.Enabled = True
				bnmprevDevInfo_Rdr.Enabled = True
				bnmnextDevInfo_Rdr.Enabled = True
				bnmlastDevInfo_Rdr.Enabled = True
				' Idx counts from zero while the position box shows it from one, so Idx 0 appears
				' as "1".
				bnpiDevInfo_Rdr.Text = Idx + 1
				cmbPushBtn.Enabled = False
				cmbPushBtnTZ.Enabled = False
		End Select

	End Sub

	''' <summary>
	''' Only CheckBoxes placed directly in GroupBox2 change state; controls nested inside other
	''' containers are not reached by this loop.
	''' </summary>
	Private Sub PerDevSettings(ByVal Enable As Boolean)
		For Each c In GroupBox2.Controls
			If TypeOf (c) Is CheckBox Then
				DirectCast(c, CheckBox).Enabled = Enable
			End If
		Next
	End Sub
#End Region

End Class
