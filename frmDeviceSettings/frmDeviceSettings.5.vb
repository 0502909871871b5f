' Builds text commands for one reader and passes each one to SendCmd. Every command is
' QueuePrioMed, a comma, the reader unit number left-padded with zeros to three digits, a
' three-letter code and its parameters. SendDevSettings is the entry point: it picks a branch by
' which CheckCmdCorrect test the reader tag passes, then sends date/time, timers and time zones,
' plus each parameter whose checkbox is ticked. CheckChanges records in bDevSetChanges(Idx) which
' controls differ from CurrentDevSet, and ApplyChanges copies those flags into the checkboxes, so
' that order decides which parameters get sent. Each database read opens its own clsDB.clsDatabase
' on DBPath and closes it in Finally.
Imports clsLogs.clsLogs

Imports frmDeviceSettings.CommonFunc
Imports frmDeviceSettings.TextFileFunc


Partial Public Class frmDeviceSettings
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
#End Region

#Region "Send"

    ''' <summary>
    ''' Sends a TTX command for the reader, then one TTM command per ReaderTimer row linked to it.
    ''' For example, unit "7" and row "3|0800|1200|1300|1700" give QueuePrioMed &amp;
    ''' ",007TTM30800120013001700".
    ''' </summary>
    Private Sub SendTimer(ByVal ReaderTag As String, ByVal ReaderUnitNo As String)
        ' Single quotes in the tag are doubled so the tag stays inside the SQL string literal.
        Dim SQL As String = "SELECT ReaderTimer.RdrTmrSetNo, Timer.StartTime01, Timer.EndTime01, Timer.StartTime02, Timer.EndTime02 FROM ReaderTimer INNER JOIN Timer ON ReaderTimer.TimerTag = Timer.TimerTag WHERE ReaderTimer.ReaderTag = '" & Replace(ReaderTag, "'", "''") & "'"
        Dim Data As String
        Dim DataCol As New ArrayList
        Dim DB As clsDB.clsDatabase
        Dim RdrUnitNo As String
        RdrUnitNo = ReaderUnitNo
        ' Unit numbers shorter than three characters are zero-padded ("12" becomes "012"); longer
        ' ones pass through unchanged.
        If ReaderUnitNo.Length < 3 Then RdrUnitNo = ReaderUnitNo.PadLeft(3, "0")

        Data = QueuePrioMed & "," & RdrUnitNo & "TTX"
        DB = New clsDB.clsDatabase
        DB.DBServer = DBPath
        Try
            ' On a failed query the user is warned and nothing is sent, not even the TTX command.
            If DB.ExecuteSQLQuery(SQL, DataCol) = False Then
                MsgBox("Unable to retrieve timers from database.", MsgBoxStyle.Exclamation, "MAIS Client")
                LOG.WriteErrLog(ErrorLog, "frmDeviceSettings - SendTimer(ReaderTag, ReaderUnitNo) : Failed to retrieve info from ReaderTimer table <" & SQL & ">")
                Exit Sub
            End If
            ' A reader with no linked timers gets no TTX or TTM command at all.
            If DataCol.Count > 0 Then
                SendCmd.Invoke(Data)
                Dim i As Integer
                For i = 0 To DataCol.Count - 1
                    Dim Seg() As String
                    Seg = Split(DataCol(i), "|")
                    ' The fields follow the SELECT order: set number, then the two start/end
                    ' pairs. They are joined without separators, so the field widths come from the
                    ' stored values. A row with fewer than five fields throws, the exception is
                    ' caught below, and commands already sent stay sent.
                    Data = QueuePrioMed & "," & RdrUnitNo & "TTM" & Seg(0) & Seg(1) & Seg(2) & Seg(3) & Seg(4)
                    SendCmd.Invoke(Data)
                    ' Lets the form process pending window messages between commands while the
                    ' wait panel is shown.
                    Application.DoEvents()
                Next
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "frmDeviceSettings - SendTimer(ReaderTag, ReaderUnitNo) : " & ex.Message)
        Finally
            ' Runs on every path, including the Exit Sub after a failed query, so the connection
            ' is always closed.
            DB.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Sends one TTN command per time zone row whose eight day timers are all on the reader. Each
    ''' command holds the zone's SetNo followed by the reader's timer set number for each of the
    ''' eight day columns.
    ''' </summary>
    Private Sub SendTimezone(ByVal ReaderTag As String, ByVal ReaderUnitNo As String)
        ' The column order fixes the Seg indexes below: Seg(0) is SetNo, and Seg(1) to Seg(8) are
        ' the Mon–Sun timers followed by the holiday timer.
        Dim SQL As String = "SELECT ReaderTimezone.SetNo, Timezone.MonTmr, Timezone.TueTmr, Timezone.WedTmr, Timezone.ThuTmr, Timezone.FriTmr, Timezone.SatTmr, Timezone.SunTmr, Timezone.HolTmr FROM ReaderTimezone INNER JOIN Timezone ON ReaderTimezone.TZTag = Timezone.TZTag WHERE ReaderTimezone.ReaderTag = '" & Replace(ReaderTag, "'", "''") & "'"
        Dim Data As String
        Dim DataCol As New ArrayList
        Dim SeqNo As String
        ' The VB upper bound 7 gives eight elements, one per day column including the holiday.
        Dim SeqNoTimer(7) As String
        Dim DB As clsDB.clsDatabase
        Dim RdrUnitNo As String
        RdrUnitNo = ReaderUnitNo
        Data = ""
        DB = New clsDB.clsDatabase
        DB.DBServer = DBPath
        Try
            If DB.ExecuteSQLQuery(SQL, DataCol) = False Then
                MsgBox("Unable to retrieve time zone from database.", MsgBoxStyle.Exclamation, "MAIS Client")
                LOG.WriteErrLog(ErrorLog, "frmDeviceSettings - SendTimezone : Failed to retrieve info from SendTimezone table <" & SQL & ">")
                Exit Sub
            End If
            If DataCol.Count > 0 Then
                Dim i As Integer
                For i = 0 To DataCol.Count - 1
                    ' Pads the unit number the same way as the other senders; the result is
                    ' identical on every pass.
                    If ReaderUnitNo.Length < 3 Then RdrUnitNo = ReaderUnitNo.PadLeft(3, "0")
                    Data = QueuePrioMed & "," & RdrUnitNo & "TTN"
                    Dim Seg() As String
                    Seg = Split(DataCol(i), "|")
                    SeqNo = Seg(0)
                    SeqNoTimer(0) = Seg(1)
                    SeqNoTimer(1) = Seg(2)
                    SeqNoTimer(2) = Seg(3)
                    SeqNoTimer(3) = Seg(4)
                    SeqNoTimer(4) = Seg(5)
                    SeqNoTimer(5) = Seg(6)
                    SeqNoTimer(6) = Seg(7)
                    SeqNoTimer(7) = Seg(8)
                    Data = Data & SeqNo
                    Dim j As Integer
                    For j = 0 To 7
                        ' Runs one lookup per day column on the same open connection. SQL is
                        ' overwritten here, so the error logs below show this lookup query rather
                        ' than the outer one.
                        SQL = "SELECT RdrTmrSetNo FROM ReaderTimer WHERE TimerTag = '" & Replace(SeqNoTimer(j), "'", "''") & "' AND ReaderTag = '" & Replace(ReaderTag, "'", "''") & "'"
                        Dim TimerCol As New ArrayList
                        ' A failed lookup ends the whole method: later rows get no TTN, and rows
                        ' already sent stay sent.
                        If DB.ExecuteSQLQuery(SQL, TimerCol) = False Then
                            MsgBox("Unable to retrieve timer from database.", MsgBoxStyle.Exclamation, "MAIS Client")
                            LOG.WriteErrLog(ErrorLog, "frmDeviceSettings - SendTimezone : Failed to retrieve info from ReaderTimer table <" & SQL & ">")
                            Exit Sub
                        End If
                        If TimerCol.Count > 0 Then
                            Seg = Split(TimerCol(0), "|")
                            ' The set number is parsed as an integer and written with at least two
                            ' digits ("3" becomes "03"). SetNo "1" with set numbers 1 to 8 appends
                            ' "10102030405060708" after TTN. A non-numeric value throws, and the
                            ' catch below stops all remaining rows.
                            Data = Data & String.Format("{0:00}", CInt(Seg(0).Trim))
                        Else
                            ' A day whose timer is not on this reader has no set number, so this
                            ' row's TTN is logged and not sent.
                            LOG.WriteErrLog(ErrorLog, "frmDeviceSettings - SendTimezone : No ReaderTimer row found <" & SQL & ">")
                            Data = ""
                            Exit For
                        End If
                        Application.DoEvents()
                    Next
                    ' An empty Data marks a row skipped because one of its days had no set number.
                    If Data <> "" Then SendCmd.Invoke(Data)
                Next
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "frmDeviceSettings - SendTimezone : " & ex.Message)
        Finally
            DB.Close()
        End Try

    End Sub

#End Region

#Region "Retrieve value"
    ''' <summary>
    ''' Returns the reader's ControllerType, read as hexadecimal: a stored "1A" gives 26. A failed
    ''' query, no matching row, or an exception (including text that is not valid hex) all give 0,
    ''' the same as a stored "0".
    ''' </summary>
    Private Function GetControllerType(ByVal ReaderTag As String) As Integer
        ' The text after QueryCtrlType_MF starts with AND, so that value must already end in a
        ' WHERE condition for the SQL to be valid.
        Dim SQLqry As String = "SELECT ControllerType FROM Reader " & QueryCtrlType_MF & " AND  ReaderTag = '" & Replace(ReaderTag, "'", "''") & "'"
        Dim DataCol As New ArrayList
        Dim DB As clsDB.clsDatabase
        DB = New clsDB.clsDatabase
        DB.DBServer = DBPath
        Try
            If DB.ExecuteSQLQuery(SQLqry, DataCol) = False Then
                MsgBox("Unable to get controller type", MsgBoxStyle.OkOnly, "MAIS Client")
                ' False converts to 0 in this Integer function, so a failed query returns 0 like
                ' the other failure paths.
                Return False
            End If


            If DataCol.Count > 0 Then
                Dim ctrlType() As String = Split(DataCol(0), "|")
                ' Convert.ToInt32 with base 16 parses hex digits only; any other text throws
                ' FormatException, which is caught and leads to the 0 at the end.
                Return Convert.ToInt32(ctrlType(0), 16)
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "frmDeviceSettings - GetControllerType : " & ex.Message)
        Finally
            DB.Close()
        End Try

        Return 0
    End Function
#End Region

    ''' <summary>
    ''' The first CheckCmdCorrect test that passes decides the branch. The "_D" branch sends every
    ''' ticked setting. The car park and lift branches send a subset, and only when arrModule lists
    ''' a matching module; otherwise nothing is sent for that reader.
    ''' </summary>
    Private Sub SendDevSettings()
        Try
            ' Shows the wait panel for the whole sequence of sends; it is hidden at the end of the
            ' Try block.
            pnlDevInfo_Wait.Visible = True

            If CheckCmdCorrect("SendDevSettings_D", Trim(txtDevSet_Param_Tag.Text)) = True Then
                ' Date and time go first. Timers are sent before time zones because each TTN
                ' command carries RdrTmrSetNo values that refer to the timer sets.
                SendDateTime(txtDevSet_Param_UnitNo.Text)
                SendTimer(txtDevSet_Param_Tag.Text, txtDevSet_Param_UnitNo.Text)
                SendTimezone(txtDevSet_Param_Tag.Text, txtDevSet_Param_UnitNo.Text)
                If chkDevSet_Param_LRT.Checked = True Then
                    ' The numeric value is padded to two characters, so a lock release time of 5
                    ' is sent as "05".
                    SendLockReleaseTime(nudDevSet_Param_LRT.Value.ToString.Trim.PadLeft(2, "0"), txtDevSet_Param_UnitNo.Text, txtDevSet_Param_Tag.Text)
                End If
                If chkDevSet_Param_LAP.Checked = True Then
                    ' A {0:00} format has no effect on the unit number because it is a string;
                    ' SendAPBEnable pads it. A SelectedIndex of 1 is sent as "01".
                    SendAPBEnable(String.Format("{0:00}", txtDevSet_Param_UnitNo.Text), String.Format("{0:00}", cboDevSet_Param_LAP.SelectedIndex))
                End If
                If chkDevSet_Param_DoorSensor.Checked = True Then
                    SendDisableDoorSensor(txtDevSet_Param_UnitNo.Text, String.Format("{0:00}", cboDevSet_Param_DoorSensor.SelectedIndex))
                End If
                If chkDevSet_Param_DBCheck.Checked = True Then
                    SendDisableCardDB(txtDevSet_Param_UnitNo.Text, String.Format("{0:00}", cboDevSet_Param_CardDB.SelectedIndex))
                End If
                If chkDevSet_Param_CardPIN.Checked = True Then
                    SendCardPIN(txtDevSet_Param_UnitNo.Text, String.Format("{0:00}", cboDevSet_Param_CardPIN.SelectedIndex))
                End If
                If chkDevSet_Param_PDTZ.Checked = True Then
                    SendPINDisableTZ(txtDevSet_Param_UnitNo.Text, cboDevSet_Param_PDTZ.Text, txtDevSet_Param_Tag.Text)
                End If
                ' Either checkbox triggers the same command, because SendAutoTZLR carries both the
                ' time zone text and the enable index.
                If chkDevSet_Param_AutoLRTZ.Checked = True Or chkDevSet_Param_LRTZ.Checked = True Then
                    SendAutoTZLR(txtDevSet_Param_UnitNo.Text, cboDevSet_Param_LRTZ.Text, String.Format("{0:00}", cboDevSet_Param_AutoLRTZ.SelectedIndex), txtDevSet_Param_Tag.Text)
                End If
                If chkDevSet_Param_KeyPType.Checked = True Then
                    SendKeypadType(txtDevSet_Param_UnitNo.Text, String.Format("{0:00}", cboDevSet_Param_Keypad.SelectedIndex))
                End If
                ' Event type and duration are sent together in one command, so a change to either
                ' one resends both.
                If chkDevSet_Param_EventType.Checked = True Or chkDevSet_Param_EventDuration.Checked = True Then
                    SendEvent(txtDevSet_Param_UnitNo.Text, String.Format("{0:00}", cboDevSet_Param_EventType.SelectedIndex), nudDevSet_Param_EventDuration.Value.ToString.Trim.PadLeft(2, "0"))
                End If
                If chkDevSet_Param_DOT.Checked = True Then
                    SendDoorOpenTime(nudDevSet_Param_DOT.Value.ToString.Trim.PadLeft(2, "0"), txtDevSet_Param_UnitNo.Text)
                End If
                If cbPushButton.Checked = True Then
                    SendPushButton(txtDevSet_Param_UnitNo.Text, cmbPushBtnTZ.Text, String.Format("{0:00}", cmbPushBtn.SelectedIndex.ToString), txtDevSet_Param_Tag.Text)
                End If

            ElseIf CheckCmdCorrect("SendDevSettings_CP", Trim(txtDevSet_Param_Tag.Text)) Then
                'support CarPark module
                If arrModule.IndexOf("CarPark") >= 0 Or arrModule.IndexOf("Demo") >= 0 Or arrModule.IndexOf("CarParkLimit") >= 0 Then
                    SendDateTime(txtDevSet_Param_UnitNo.Text)
                    If chkDevSet_Param_LRT.Checked = True Then
                        SendLockReleaseTime(nudDevSet_Param_LRT.Value.ToString.Trim.PadLeft(2, "0"), txtDevSet_Param_UnitNo.Text, txtDevSet_Param_Tag.Text)
                    End If
                    If chkDevSet_Param_LAP.Checked = True Then
                        SendAPBEnable(String.Format("{0:00}", txtDevSet_Param_UnitNo.Text), String.Format("{0:00}", cboDevSet_Param_LAP.SelectedIndex))
                    End If
                    If chkDevSet_Param_DBCheck.Checked = True Then
                        SendDisableCardDB(txtDevSet_Param_UnitNo.Text, String.Format("{0:00}", cboDevSet_Param_CardDB.SelectedIndex))
                    End If
                End If

            ElseIf CheckCmdCorrect("SendDevSettings_L", Trim(txtDevSet_Param_Tag.Text)) Then
                'support Lift module
                If arrModule.IndexOf("Lift") >= 0 Or arrModule.IndexOf("Demo") >= 0 Or arrModule.IndexOf("LiftLimit") >= 0 Then
                    ' Lift readers get timers and time zones like door readers, followed by their
                    ' floor data at the end of the branch.
                    SendDateTime(txtDevSet_Param_UnitNo.Text)
                    SendTimer(txtDevSet_Param_Tag.Text, txtDevSet_Param_UnitNo.Text)
                    SendTimezone(txtDevSet_Param_Tag.Text, txtDevSet_Param_UnitNo.Text)
                    If chkDevSet_Param_LRT.Checked = True Then
                        SendLockReleaseTime(nudDevSet_Param_LRT.Value.ToString.Trim.PadLeft(2, "0"), txtDevSet_Param_UnitNo.Text, txtDevSet_Param_Tag.Text)
                    End If
                    If chkDevSet_Param_AutoLRTZ.Checked = True Or chkDevSet_Param_LRTZ.Checked = True Then
                        SendAutoTZLR(txtDevSet_Param_UnitNo.Text, cboDevSet_Param_LRTZ.Text, String.Format("{0:00}", cboDevSet_Param_AutoLRTZ.SelectedIndex), txtDevSet_Param_Tag.Text)
                    End If
                    If chkDevSet_Param_DBCheck.Checked = True Then
                        SendDisableCardDB(txtDevSet_Param_UnitNo.Text, String.Format("{0:00}", cboDevSet_Param_CardDB.SelectedIndex))
                    End If
                    ' Floor selection and floor zone are sent every time, whatever the checkboxes
                    ' show.
                    SendLiftFloorSelection(txtDevSet_Param_Tag.Text.Trim, txtDevSet_Param_UnitNo.Text)
                    SendLiftFloorZone(txtDevSet_Param_Tag.Text.Trim, txtDevSet_Param_UnitNo.Text)
                End If

            End If
            pnlDevInfo_Wait.Visible = False
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "frmDeviceSettings - SendDevSettings : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sets each change flag of entry Idx to True when its control differs from the stored
    ''' CurrentDevSet value, and otherwise back to False, so flags from an earlier call never
    ''' linger. Combo boxes are compared by SelectedIndex and numeric controls by Value; for
    ''' example, an LRT of 5 against a stored 3 sets bLRT.
    ''' </summary>
    Private Sub CheckChanges()
        Try
            If cboDevSet_Param_Keypad.SelectedIndex <> CurrentDevSet.KeypadType Then
                bDevSetChanges(Idx).bKeypadType = True
            Else
                bDevSetChanges(Idx).bKeypadType = False
            End If

            If nudDevSet_Param_LRT.Value <> CurrentDevSet.LRT Then
                bDevSetChanges(Idx).bLRT = True
            Else
                bDevSetChanges(Idx).bLRT = False
            End If

            ' The comparison uses the combo's index, while SendDevSettings sends
            ' cboDevSet_Param_PDTZ.Text; both depend on the same selection.
            If cboDevSet_Param_PDTZ.SelectedIndex <> CurrentDevSet.PDTZ Then
                bDevSetChanges(Idx).bPDTZ = True
            Else
                bDevSetChanges(Idx).bPDTZ = False
            End If

            If cboDevSet_Param_CardDB.SelectedIndex <> CurrentDevSet.CardDBCheck Then
                bDevSetChanges(Idx).bCardDBCheck = True
            Else
                bDevSetChanges(Idx).bCardDBCheck = False
            End If

            If cboDevSet_Param_LAP.SelectedIndex <> CurrentDevSet.EnableLAPB Then
                bDevSetChanges(Idx).bEnableLAPB = True
            Else
                bDevSetChanges(Idx).bEnableLAPB = False
            End If

            If cboDevSet_Param_EventType.SelectedIndex <> CurrentDevSet.EventType Then
                bDevSetChanges(Idx).bEventType = True
            Else
                bDevSetChanges(Idx).bEventType = False
            End If

            If nudDevSet_Param_DOT.Value <> CurrentDevSet.DoorOpenTime Then
                bDevSetChanges(Idx).bDoorOpenTime = True
            Else
                bDevSetChanges(Idx).bDoorOpenTime = False
            End If

            If cboDevSet_Param_AutoLRTZ.SelectedIndex <> CurrentDevSet.EnableAutoLRTZ Then
                bDevSetChanges(Idx).bEnableAutoLRTZ = True
            Else
                bDevSetChanges(Idx).bEnableAutoLRTZ = False
            End If

            ' As with PDTZ, the index is compared here, but the combo's Text is what SendAutoTZLR
            ' receives.
            If cboDevSet_Param_LRTZ.SelectedIndex <> CurrentDevSet.AutoLRTZ Then
                bDevSetChanges(Idx).bAutoLRTZ = True
            Else
                bDevSetChanges(Idx).bAutoLRTZ = False
            End If

            If cboDevSet_Param_CardPIN.SelectedIndex <> CurrentDevSet.CardPIN Then
                bDevSetChanges(Idx).bCardPIN = True
            Else
                bDevSetChanges(Idx).bCardPIN = False
            End If

            If cboDevSet_Param_DoorSensor.SelectedIndex <> CurrentDevSet.EnableDoorSensor Then
                bDevSetChanges(Idx).bEnableDoorSensor = True
            Else
                bDevSetChanges(Idx).bEnableDoorSensor = False
            End If

            If nudDevSet_Param_EventDuration.Value <> CurrentDevSet.EventDuration Then
                bDevSetChanges(Idx).bEventDuration = True
            Else
                bDevSetChanges(Idx).bEventDuration = False
            End If

            ' The push button enable and its time zone keep separate flags; ApplyChanges merges
            ' them into one checkbox.
            If cmbPushBtn.SelectedIndex <> CurrentDevSet.EnabledPushBtn Then
                bDevSetChanges(Idx).benabledPushBtn = True
            Else
                bDevSetChanges(Idx).benabledPushBtn = False
            End If

            If cmbPushBtnTZ.SelectedIndex <> CurrentDevSet.PushBtnTZ Then
                bDevSetChanges(Idx).bPushBtnTZ = True
            Else
                bDevSetChanges(Idx).bPushBtnTZ = False
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "frmDeviceSettings - CheckChanges : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the change flags of entry Idx into the send checkboxes, so a following
    ''' SendDevSettings sends only the parameters that differ from CurrentDevSet. CheckChanges must
    ''' run first for the flags to match the controls.
    ''' </summary>
    Private Sub ApplyChanges()
        Try
            chkDevSet_Param_LRTZ.Checked = bDevSetChanges(Idx).bAutoLRTZ
            chkDevSet_Param_CardPIN.Checked = bDevSetChanges(Idx).bCardPIN
            chkDevSet_Param_DBCheck.Checked = bDevSetChanges(Idx).bCardDBCheck
            chkDevSet_Param_DOT.Checked = bDevSetChanges(Idx).bDoorOpenTime
            ' The auto lock release enable and the lock release zone keep separate checkboxes;
            ' SendDevSettings combines them with Or.
            chkDevSet_Param_AutoLRTZ.Checked = bDevSetChanges(Idx).bEnableAutoLRTZ
            chkDevSet_Param_DoorSensor.Checked = bDevSetChanges(Idx).bEnableDoorSensor
            chkDevSet_Param_LAP.Checked = bDevSetChanges(Idx).bEnableLAPB
            chkDevSet_Param_EventDuration.Checked = bDevSetChanges(Idx).bEventDuration
            chkDevSet_Param_EventType.Checked = bDevSetChanges(Idx).bEventType
            chkDevSet_Param_KeyPType.Checked = bDevSetChanges(Idx).bKeypadType
            chkDevSet_Param_LRT.Checked = bDevSetChanges(Idx).bLRT
            chkDevSet_Param_PDTZ.Checked = bDevSetChanges(Idx).bPDTZ
            ' The push button flag and its time zone go in one command, so a change to either one
            ' ticks the push button checkbox.
            cbPushButton.Checked = bDevSetChanges(Idx).benabledPushBtn Or bDevSetChanges(Idx).bPushBtnTZ

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "frmDeviceSettings - ApplyChanges : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The three checks run in sequence, and a later match overwrites Data. Lift readers get the
    ''' LRT code, while door and car park readers get TLT. For unit "12" and time "05", a door
    ''' reader produces QueuePrioMed &amp; ",012TLT05". If no check matches, the empty string is
    ''' what gets invoked.
    ''' </summary>
    Private Sub SendLockReleaseTime(ByVal LockRelTime As String, ByVal ReaderUnitNo As String, ByVal ReaderTag As String)
        Dim Data As String = ""
        Dim RdrUnitNo As String = ReaderUnitNo
        If ReaderUnitNo.Length < 3 Then RdrUnitNo = ReaderUnitNo.PadLeft(3, "0")
        Try
            If CheckCmdCorrect("SendLockReleaseTime_L", ReaderTag) = True Then
                Data = QueuePrioMed & "," & RdrUnitNo & "LRT" & LockRelTime
            End If
            If CheckCmdCorrect("SendLockReleaseTime", ReaderTag) = True Then
                Data = QueuePrioMed & "," & RdrUnitNo & "TLT" & LockRelTime
            End If
            If CheckCmdCorrect("SendLockReleaseTime_CP", ReaderTag) = True Then
                Data = QueuePrioMed & "," & RdrUnitNo & "TLT" & LockRelTime
            End If
            SendCmd.Invoke(Data)
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "frmDeviceSettings - SendLockReleaseTime : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' APB arrives already formatted by the caller as a two-digit selection index, sent after the
    ''' CAU code.
    ''' </summary>
    Private Sub SendAPBEnable(ByVal ReaderUnitNo As String, ByVal APB As String)
        Dim Data As String
        Try
            Dim RdrUnitNo As String
            RdrUnitNo = ReaderUnitNo
            If ReaderUnitNo.Length < 3 Then RdrUnitNo = ReaderUnitNo.PadLeft(3, "0")
            Data = QueuePrioMed & "," & RdrUnitNo & "CAU" & APB
            SendCmd.Invoke(Data)
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "frmDeviceSettings - SendAPBEnable(ReaderUnitNo, APB) : " & ex.Message)
        End Try
    End Sub

    Private Sub SendDisableDoorSensor(ByVal ReaderUnitNo As String, ByVal DoorSensor As String)
        Dim Data As String
        Try
            ' Pads the parameter itself rather than a copy; the padded value is used only in this
            ' command.
            If ReaderUnitNo.Length < 3 Then ReaderUnitNo = ReaderUnitNo.PadLeft(3, "0")
            Data = QueuePrioMed & "," & ReaderUnitNo & "CDX" & DoorSensor
            SendCmd.Invoke(Data)
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "frmDeviceSettings - SendDisableDoorSensor(ReaderUnitNo, DoorSensor) : " & ex.Message)
        End Try
    End Sub

    Private Sub SendDisableCardDB(ByVal ReaderUnitNo As String, ByVal CardDB As String)
        Dim Data As String
        Try
            Dim RdrUnitNo As String
            RdrUnitNo = ReaderUnitNo
            If ReaderUnitNo.Length < 3 Then RdrUnitNo = ReaderUnitNo.PadLeft(3, "0")
            ' Unlike the other parameter senders, this command appends the output of
            ' GenerateUserCmdData after the CCX flag.
            Data = QueuePrioMed & "," & RdrUnitNo & "CCX" & CardDB & GenerateUserCmdData()
            SendCmd.Invoke(Data)
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "frmDeviceSettings - SendDisableCardDB(ReaderUnitNo, CardDB) : " & ex.Message)
        End Try
    End Sub

    Private Sub SendCardPIN(ByVal ReaderUnitNo As String, ByVal CardPIN As String)
        Dim Data As String
        Try
            Dim RdrUnitNo As String
            RdrUnitNo = ReaderUnitNo
            If ReaderUnitNo.Length < 3 Then RdrUnitNo = ReaderUnitNo.PadLeft(3, "0")
            ' CardPIN is the caller's two-digit selection index, sent after the CPE code.
            Data = QueuePrioMed & "," & RdrUnitNo & "CPE" & CardPIN
            SendCmd.Invoke(Data)
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "frmDeviceSettings - SendCardPIN(ReaderUnitNo, CardPIN : " & ex.Message)
        End Try
    End Sub

End Class
