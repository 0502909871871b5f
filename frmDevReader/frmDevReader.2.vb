' Adds or edits a controller (reader) record and pushes its configuration to the unit. The Save
' handler validates the form, checks that the unit number, reader tag and LAN/TCP address are not
' already taken, then calls SaveReader and, for LAN/TCP, SaveTS. In add mode it then sends a
' series of Send* commands chosen by the reader's category. RdrMode chooses between add ("N") and
' edit ("E"); in edit mode CurrentReaderSetting and PreIPAddr let the reader keep its own unit
' number, tag and address. LoadArea and LoadTimezone fill the combo boxes that SetDefaultValues
' later selects from, so they need to run before it.
#Region "Imports"

Imports VB = Microsoft.VisualBasic

#End Region

Partial Public Class frmDevReader
    Inherits System.Windows.Forms.Form

#Region "Controller"

    Private Sub btnDevRdr_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDevRdr_Close.Click

        Try

            ' The form is closed and then disposed here, unlike the Save path, which only closes
            ' and leaves disposal to the caller.
            Me.Close()
            Me.Dispose()

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "frmDevReader - btnDevRdr_Close_Click : " & ex.Message)
        End Try

    End Sub

    Private Sub btnDevRdr_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDevRdr_Save.Click

        Try

            Dim TmpTCPIP As String = txtIPAddr1st.Text & "." & txtIPAddr2nd.Text & "." & txtIPAddr3rd.Text & "." & txtIPAddr4th.Text

            ' LAN/TCP (index 2) accepts only the IPD-1200, IPC-1300 and IPL-1500 models and
            ' requires all four address parts. A terminal server (index 1) takes the serial models
            ' SetCBOTCPType lists for it.
            If cboDevRdr_CommType.SelectedIndex = 2 Then
                If cboDevRdr_RdrType.SelectedItem <> "IPD-1200" And cboDevRdr_RdrType.SelectedItem <> "IPC-1300" And cboDevRdr_RdrType.SelectedItem <> "IPL-1500" Then
                    MsgBox("Controller model does not match the 'Communication Type'. Please select the correct controller model", MsgBoxStyle.Information, FrmTitle)
                    Exit Sub
                ElseIf txtIPAddr1st.Text = "" Then
                    MsgBox("Please fill in the empty ip address.", MsgBoxStyle.Information)
                    txtIPAddr1st.Focus()
                    Exit Sub
                ElseIf txtIPAddr2nd.Text = "" Then
                    MsgBox("Please fill in the empty ip address.", MsgBoxStyle.Information)
                    txtIPAddr2nd.Focus()
                    Exit Sub
                ElseIf txtIPAddr3rd.Text = "" Then
                    MsgBox("Please fill in the empty ip address.", MsgBoxStyle.Information)
                    txtIPAddr3rd.Focus()
                    Exit Sub
                ElseIf txtIPAddr4th.Text = "" Then
                    MsgBox("Please fill in the empty ip address.", MsgBoxStyle.Information)
                    txtIPAddr4th.Focus()
                    Exit Sub
                End If
            End If

            ' These null checks come after the LAN/TCP model check, so that check can compare
            ' against a SelectedItem that is still Nothing.
            If cboDevRdr_CommType.SelectedItem Is Nothing Then
                MsgBox("Please select the controller's communication type.", MsgBoxStyle.Information, FrmTitle)
                Exit Sub
            ElseIf cboDevRdr_RdrType.SelectedItem Is Nothing Then
                MsgBox("Please select the controller model.", MsgBoxStyle.Information, FrmTitle)
                Exit Sub
            End If


            ' The wait panel is shown and both buttons are locked while the save runs; each Exit
            ' Sub below first hides the panel and re-enables the buttons so the form stays usable.
            pnlDevReader_wait.Visible = True
            btnDevRdr_Save.Enabled = False
            btnDevRdr_Close.Enabled = False

            ' "N" adds a new reader; "E" (below) edits the reader loaded into
            ' CurrentReaderSetting.
            If RdrMode = "N" Then

                ' The MFD200, MFC300 and MFL500 models have their unit number checked by
                ' VerifyMUnitNo; every other model goes through VerifyUnitNo.
                If cboDevRdr_RdrType.SelectedItem = "MFD200" _
                    Or cboDevRdr_RdrType.SelectedItem = "MFC300" _
                    Or cboDevRdr_RdrType.SelectedItem = "MFL500" Then
                    If Not (VerifyMUnitNo(nudDevRdr_UnitNo.Value)) Then
                        MsgBox("Unit number has already been assigned, please use another unit no!", MsgBoxStyle.Exclamation, FrmTitle)
                        pnlDevReader_wait.Visible = False
                        btnDevRdr_Save.Enabled = True
                        btnDevRdr_Close.Enabled = True
                        nudDevRdr_UnitNo.Focus()
                        Exit Sub
                    End If
                Else
                    If Not (VerifyUnitNo(nudDevRdr_UnitNo.Value)) Then
                        MsgBox("Unit number has already been assigned, please use another unit no!", MsgBoxStyle.Exclamation, FrmTitle)
                        nudDevRdr_UnitNo.Focus()
                        pnlDevReader_wait.Visible = False
                        btnDevRdr_Save.Enabled = True
                        btnDevRdr_Close.Enabled = True
                        Exit Sub
                    End If
                End If

                ' A terminal server must be picked only when the communication type is "Terminal
                ' Server"; other types pass with the box empty.
                If cboDevRdr_TS.SelectedItem = "" And cboDevRdr_CommType.SelectedItem = "Terminal Server" Then
                    MsgBox("There terminal server cannot be blank", MsgBoxStyle.Critical, FrmTitle)
                    pnlDevReader_wait.Visible = False
                    btnDevRdr_Save.Enabled = True
                    btnDevRdr_Close.Enabled = True
                    Exit Sub
                End If

                If Not VerifyReaderTag(txtDevRdr_RdrTag.Text.Trim) Then
                    MsgBox("Reader Tag has already been assigned, please use another tag!", MsgBoxStyle.Exclamation, FrmTitle)
                    txtDevRdr_RdrTag.Focus()
                    pnlDevReader_wait.Visible = False
                    btnDevRdr_Save.Enabled = True
                    btnDevRdr_Close.Enabled = True
                    txtDevRdr_RdrTag.Focus()
                    Exit Sub
                End If

                ' Called immediately before aIPValue is searched and before CurTSTag is handed to
                ' SaveTS.
                GetLAN_TCPTag()

                If (aIPValue.IndexOf(TmpTCPIP) >= 0 And cboDevRdr_CommType.SelectedItem = "LAN/TCP") Then
                    MsgBox("The TCP IP has already been assigned, please use IP!", MsgBoxStyle.Exclamation, FrmTitle)
                    txtIPAddr1st.Focus()
                    pnlDevReader_wait.Visible = False
                    btnDevRdr_Save.Enabled = True
                    btnDevRdr_Close.Enabled = True
                    Exit Sub
                End If

                ' If the reader row is not saved, nothing is sent to the unit and no
                ' terminal-server entry is written.
                If Not SaveReader() Then
                    pnlDevReader_wait.Visible = False
                    btnDevRdr_Save.Enabled = True
                    btnDevRdr_Close.Enabled = True
                    Exit Sub
                End If

                ' The terminal-server entry is written only after the reader row exists, and only
                ' for LAN/TCP.
                If cboDevRdr_CommType.SelectedItem = "LAN/TCP" Then SaveTS(CurTSTag, TmpTCPIP)
                ' Sent once the record is saved and before the per-category settings, whatever the
                ' reader category.
                SendCmd("XCCRRL")

                ' The category returned by sReaderType decides which settings are sent. Door gets
                ' the full set, CarPark a four-command subset, and Lift adds floor selection and
                ' floor zone. Any other category gets only the command above.
                If sReaderType(cboDevRdr_RdrType.SelectedItem) = "Door" Then

                    ' The unit number is padded to three digits (7 becomes "007"). Combo indexes
                    ' and numeric text are padded to two digits, so SelectedIndex 1 becomes "01"
                    ' and a lock release time of "5" becomes "05".
                    SendDateTime(String.Format("{0:000}", nudDevRdr_UnitNo.Value))
                    SendTimer(txtDevRdr_RdrTag.Text.Trim, String.Format("{0:000}", nudDevRdr_UnitNo.Value))
                    SendTimezone(txtDevRdr_RdrTag.Text.Trim, String.Format("{0:000}", nudDevRdr_UnitNo.Value))
                    SendLockReleaseTime(String.Format("{0:00}", CInt(txtDevRdr_LRTime.Text.Trim)), String.Format("{0:000}", nudDevRdr_UnitNo.Value))
                    SendAPBEnable(String.Format("{0:000}", nudDevRdr_UnitNo.Value), String.Format("{0:00}", cboDevRdr_LocalAPB.SelectedIndex))
                    SendDisableDoorSensor(String.Format("{0:000}", nudDevRdr_UnitNo.Value), String.Format("{0:00}", cboDevRdr_DoorSensor.SelectedIndex))
                    SendDisableCardDB(String.Format("{0:000}", nudDevRdr_UnitNo.Value), String.Format("{0:00}", cboDevRdr_CardDB.SelectedIndex))
                    SendCardPIN(String.Format("{0:000}", nudDevRdr_UnitNo.Value), String.Format("{0:00}", cboDevRdr_Card_PIN.SelectedIndex))
                    ' Timezones go out by their tag text, not by index. The auto lock release
                    ' below sends both the timezone tag and the enable index.
                    SendPINDisableTZ(txtDevRdr_RdrTag.Text.Trim, String.Format("{0:000}", nudDevRdr_UnitNo.Value), cboDevRdr_TZPin.Text)
                    SendAutoTZLR(txtDevRdr_RdrTag.Text.Trim, String.Format("{0:000}", nudDevRdr_UnitNo.Value), cboDevRdr_LRTZ.Text, String.Format("{0:00}", cboDevRdr_AutoLR.SelectedIndex))
                    SendKeypadType(String.Format("{0:000}", nudDevRdr_UnitNo.Value), String.Format("{0:00}", cboDevRdr_Keypad_Type.SelectedIndex))
                    ' The event duration text goes through CInt like the lock release time, so the
                    ' default "99" is sent as "99".
                    SendEvent(String.Format("{0:000}", nudDevRdr_UnitNo.Value), String.Format("{0:00}", cboDevRdr_EventType.SelectedIndex), String.Format("{0:00}", CInt(txtDevRdr_EventDuration.Text.Trim)))
                    SendDuressAlarmPIN(String.Format("{0:000}", nudDevRdr_UnitNo.Value))
                    SendDoorOpenTime(String.Format("{0:00}", CInt(txtDevRdr_DOT.Text.Trim)), String.Format("{0:000}", nudDevRdr_UnitNo.Value))

                ElseIf sReaderType(cboDevRdr_RdrType.SelectedItem) = "CarPark" Then

                    SendDateTime(String.Format("{0:000}", nudDevRdr_UnitNo.Value))
                    SendLockReleaseTime(String.Format("{0:00}", CInt(txtDevRdr_LRTime.Text.Trim)), String.Format("{0:000}", nudDevRdr_UnitNo.Value))
                    SendAPBEnable(String.Format("{0:000}", nudDevRdr_UnitNo.Value), String.Format("{0:00}", cboDevRdr_LocalAPB.SelectedIndex))
                    SendDisableCardDB(String.Format("{0:000}", nudDevRdr_UnitNo.Value), String.Format("{0:00}", cboDevRdr_CardDB.SelectedIndex))

                ElseIf sReaderType(cboDevRdr_RdrType.SelectedItem) = "Lift" Then

                    SendDateTime(String.Format("{0:000}", nudDevRdr_UnitNo.Value))
                    SendTimer(txtDevRdr_RdrTag.Text.Trim, String.Format("{0:000}", nudDevRdr_UnitNo.Value))
                    SendTimezone(txtDevRdr_RdrTag.Text.Trim, String.Format("{0:000}", nudDevRdr_UnitNo.Value))
                    SendLockReleaseTime(String.Format("{0:00}", CInt(txtDevRdr_LRTime.Text.Trim)), String.Format("{0:000}", nudDevRdr_UnitNo.Value))
                    SendDisableCardDB(String.Format("{0:000}", nudDevRdr_UnitNo.Value), String.Format("{0:00}", cboDevRdr_CardDB.SelectedIndex))
                    SendLiftFloorSelection(txtDevRdr_RdrTag.Text.Trim, String.Format("{0:000}", nudDevRdr_UnitNo.Value))
                    SendLiftFloorZone(txtDevRdr_RdrTag.Text.Trim, String.Format("{0:000}", nudDevRdr_UnitNo.Value))
                    SendAutoTZLR(txtDevRdr_RdrTag.Text.Trim, String.Format("{0:000}", nudDevRdr_UnitNo.Value), cboDevRdr_LRTZ.Text, String.Format("{0:00}", cboDevRdr_AutoLR.SelectedIndex))

                End If

                ' The audit entry is written only after every command for this category has been
                ' sent.
                AuditTrail("Device <" & txtDevRdr_RdrTag.Text & "> successfully added", "Device Reader", "Add Controller")


                MsgBox("Reader has successfully saved.", MsgBoxStyle.Information, FrmTitle)
                ' DialogResult is set before closing so the caller can tell a completed save. The
                ' caller disposes the form once ShowDialog has returned.
                DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()

            ElseIf RdrMode = "E" Then

                ' In edit mode a clash is ignored when the number is the reader's own. A reader
                ' saved as unit 4 and left at 4 passes, while changing it to a number used
                ' elsewhere is refused.
                If Not VerifyUnitNo(nudDevRdr_UnitNo.Value) Then
                    If nudDevRdr_UnitNo.Value <> CurrentReaderSetting.UnitNo Then
                        MsgBox("The unit number has already been assigned to another reader, select another unit no!", MsgBoxStyle.Exclamation, FrmTitle)
                        nudDevRdr_UnitNo.Focus()
                        pnlDevReader_wait.Visible = False
                        btnDevRdr_Save.Enabled = True
                        btnDevRdr_Close.Enabled = True
                        Exit Sub
                    End If
                End If


                ' The same own-value exemption applies to the tag. The comparison with
                ' CurrentReaderSetting.ReaderTag uses the trimmed text.
                If Not VerifyReaderTag(txtDevRdr_RdrTag.Text) Then
                    If txtDevRdr_RdrTag.Text.Trim <> CurrentReaderSetting.ReaderTag Then
                        MsgBox("The reader tag has already been assigned to another, select another tag!", MsgBoxStyle.Exclamation, FrmTitle)
                        txtDevRdr_RdrTag.Focus()
                        pnlDevReader_wait.Visible = False
                        btnDevRdr_Save.Enabled = True
                        btnDevRdr_Close.Enabled = True
                        Exit Sub
                    End If
                End If

                If cboDevRdr_CommType.SelectedItem = "LAN/TCP" Then
                    ' An address already in aIPValue is accepted only when it equals PreIPAddr,
                    ' the reader's address before editing.
                    If (aIPValue.IndexOf(TmpTCPIP) >= 0 And PreIPAddr <> TmpTCPIP) Then
                        MsgBox("The TCP IP has already been assigned, please use IP!", MsgBoxStyle.Exclamation, FrmTitle)
                        txtIPAddr1st.Focus()
                        pnlDevReader_wait.Visible = False
                        btnDevRdr_Save.Enabled = True
                        btnDevRdr_Close.Enabled = True
                        Exit Sub
                    Else
                        ' aTSValue and aIPValue are read as parallel lists: the tag at the old
                        ' address's position is the one that owns it. That entry is removed only
                        ' when its tag starts with "LAN/TCP", and GetTSInfo then reloads the
                        ' lists.
                        If PreIPAddr <> "" Then
                            Dim PreTSTag As String = aTSValue(aIPValue.IndexOf(PreIPAddr))
                            If Mid(PreTSTag, 1, 7) = "LAN/TCP" Then
                                DeleteLAN_TCP_IP(PreTSTag)
                                GetTSInfo()
                            End If
                        End If

                        ' Called again after the possible delete so that CurTSTag reflects the
                        ' reloaded lists before SaveTS writes the new address.
                        GetLAN_TCPTag()

                        SaveTS(CurTSTag, TmpTCPIP)
                    End If
                End If

                ' In edit mode the terminal-server entry is written before the reader row, the
                ' reverse of the add path.
                If SaveReader() Then

                    AuditTrail("Device <" & txtDevRdr_RdrTag.Text & "> successfully edited", "Device Reader", "Edit Controller")

                    MsgBox("Reader has successfully updated.", MsgBoxStyle.Information, FrmTitle)

                    ' The caller disposes the form once ShowDialog has returned.
                    DialogResult = System.Windows.Forms.DialogResult.OK
                    Me.Close()

                End If

                ' Reached whether or not SaveReader succeeded, and after Close on success. Edit
                ' mode sends only this command, not the per-category settings.
                SendCmd("XCCRRL")

            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "frmDevReader - btnDevRdr_Save_Click : " & ex.Message)
        End Try

    End Sub

    Private Sub btnDevRdr_Advance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDevRdr_Advance.Click

        ' A height of exactly 452 counts as expanded and collapses the form to 257, hiding Panel1.
        ' Any other height expands it to 452 and shows the advanced settings.
        If Me.Height = 452 Then
            scReaderSettings.Panel1Collapsed = True
            scReaderSettings.Size = New Size(598, 80)
            btnDevRdr_Advance.Text = "Advance >>"
            Me.Height = 257

        Else
            Me.Height = 452
            scReaderSettings.Size = New Size(598, 274)
            scReaderSettings.Panel1Collapsed = False
            btnDevRdr_Advance.Text = "Advance <<"
        End If

    End Sub

#End Region

#Region "For Controller Setup"

    Private Sub LoadArea()

        Try

            ' Single quotes in FlrPlanTag are doubled, so "Lvl'1" goes into the query as 'Lvl''1'.
            ' Only areas of that floor plan are listed, sorted by tag.
            Dim SQLQuery As String = "SELECT" &
            " AreaTag FROM Area WHERE FlrPlanTag = '" & Replace(FlrPlanTag, "'", "''") & "'" &
            " ORDER BY AreaTag"
            Dim colResult As New ArrayList

            ' Both lists are cleared first, so a failed query leaves them empty rather than
            ' holding stale areas.
            cboDevRdr_AreaIn.Items.Clear()
            cboDevRdr_AreaOut.Items.Clear()

            'Sends the query to the database
            If Not SQL.ExecuteSQLQuery(SQLQuery, colResult) Then
                MsgBox("Unable to load area from database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(ErrorLog, "frmDevReader - LoadArea : Failed to retriee info from Area table <" & SQLQuery & ">")
                Exit Sub
            End If

            If colResult.Count > 0 Then

                Dim row As String()
                Dim items As String()

                ' One slot per returned row. Each row comes back as "|"-separated fields, and only
                ' the first field, the area tag, is kept.
                ReDim items(colResult.Count - 1)
                Dim ctr As Integer

                'extract first the array
                For ctr = 0 To colResult.Count - 1
                    'initialize the individual array
                    row = Nothing
                    'split the record into string array
                    row = Split(colResult.Item(ctr), "|")
                    'get only the area tag
                    items(ctr) = row(0).Trim
                Next

                ' The same array fills both combos, so entry and exit areas always offer the same
                ' choices in the same order.
                cboDevRdr_AreaIn.Items.AddRange(items)
                cboDevRdr_AreaOut.Items.AddRange(items)

            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "frmDevReader - LoadArea : " & ex.Message)
        End Try

    End Sub

    Private Sub LoadTimezone()

        Try

            ' DISTINCT gives one entry per timezone tag even when ReaderTimezone has several rows
            ' per tag.
            Dim SQLQuery As String = "SELECT DISTINCT TZTag FROM ReaderTimezone ORDER BY TZTag"
            Dim colResult As New ArrayList
            Dim row As String() = Nothing
            Dim items As String()

            cboDevRdr_TZPin.Items.Clear()
            cboDevRdr_LRTZ.Items.Clear()

            'Sends the query to the database
            If Not SQL.ExecuteSQLQuery(SQLQuery, colResult) Then
                MsgBox("Unable to load timer from the database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(ErrorLog, "frMDevReader - LoadTimezone : Failed to retrieve info from ReaderTimezone table <" & SQLQuery & ">")
                Exit Sub
            End If

            If colResult.Count > 0 Then

                ReDim items(colResult.Count - 1)
                Dim ctr As Integer

                'extract first the array
                For ctr = 0 To colResult.Count - 1
                    'split the record into string array
                    row = Split(colResult.Item(ctr), "|")
                    'get only the timezone tag
                    items(ctr) = row(0).Trim
                Next

                ' Both timezone combos get the same list. When none is loaded, SetDefaultValues
                ' adds its own two fallback entries.
                cboDevRdr_TZPin.Items.AddRange(items)
                cboDevRdr_LRTZ.Items.AddRange(items)

            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "frmDevReader - LoadTimezone : " & ex.Message)
        End Try

    End Sub

    Private Sub SetDefaultValues()

        Try

            Dim newUnitNo As Integer

            newUnitNo = GetNewestUnitNo()

            ' The default tag is "Door" plus the unit number padded to two digits: 3 gives
            ' "Door03" and 120 gives "Door120". When GetNewestUnitNo reports failure with 0, this
            ' becomes "Door00".
            txtDevRdr_RdrTag.Text = "Door" & String.Format("{0:00}", newUnitNo)
            nudDevRdr_UnitNo.Value = newUnitNo
            txtDevRdr_Desc.Text = Nothing

            ' Lock release and door open times default to "05"; the Save path pads them again with
            ' CInt.
            txtDevRdr_LRTime.Text = "05"
            txtDevRdr_DOT.Text = "05"

            ' The first area is preselected when the list has any; otherwise the selection is
            ' cleared.
            If cboDevRdr_AreaIn.Items.Count > 0 Then
                cboDevRdr_AreaIn.SelectedIndex = 0
            Else
                cboDevRdr_AreaIn.SelectedIndex = -1
            End If

            If cboDevRdr_AreaOut.Items.Count > 0 Then
                cboDevRdr_AreaOut.SelectedIndex = 0
            Else
                cboDevRdr_AreaOut.SelectedIndex = -1
            End If

            ' Selection is by item text, so if an item reads differently from "Disable" or
            ' "Enable", IndexOf returns -1 and the combo is left with no selection.
            cboDevRdr_LocalAPB.SelectedIndex = cboDevRdr_LocalAPB.Items.IndexOf("Disable")
            cboDevRdr_DoorSensor.SelectedIndex = cboDevRdr_DoorSensor.Items.IndexOf("Enable")
            cboDevRdr_CardDB.SelectedIndex = cboDevRdr_CardDB.Items.IndexOf("Enable")
            cboDevRdr_Card_PIN.SelectedIndex = cboDevRdr_Card_PIN.Items.IndexOf("Disable")
            cboDevRdr_EventType.SelectedIndex = 0
            txtDevRdr_EventDuration.Text = "99"
            cboDevRdr_Keypad_Type.SelectedIndex = 0
            cboDevRdr_AutoLR.SelectedIndex = cboDevRdr_AutoLR.Items.IndexOf("Disable")

            ' Fallback timezones are added only when LoadTimezone found none, and "NoAccTZ" (index
            ' 1) is preselected. This relies on LoadTimezone having run already.
            If cboDevRdr_LRTZ.Items.Count = 0 Then
                cboDevRdr_LRTZ.Items.Add("FreeAccTZ")
                cboDevRdr_LRTZ.Items.Add("NoAccTZ")
                cboDevRdr_LRTZ.SelectedIndex = 1
            End If

            If cboDevRdr_TZPin.Items.Count = 0 Then
                cboDevRdr_TZPin.Items.Add("FreeAccTZ")
                cboDevRdr_TZPin.Items.Add("NoAccTZ")
                cboDevRdr_TZPin.SelectedIndex = 1
            End If

            ' Index 0 is the first communication type. The terminal-server label and combo start
            ' hidden.
            cboDevRdr_CommType.SelectedIndex = 0

            lblDevRdr_TS.Visible = False
            cboDevRdr_TS.Visible = False

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "frmDevReader - SetDefaultValues : " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the first free unit number found by walking the list and expecting 1, 2, 3 in turn.
    ''' With {1,2,4}, 1 and 2 match, then 3 differs from 4 and 3 is returned. With {1,2,3} the loop
    ''' ends and 4 is returned. This assumes GetCtrlUnitNoInArray returns the numbers in ascending
    ''' order. It returns 1 when there are no readers and 0 on failure or when the list holds 66 or
    ''' more entries.
    ''' </summary>
    Private Function GetNewestUnitNo() As Integer

        Try

            Dim listOfUnitNo() As String = Nothing
            Dim expUnitNo As Integer = 1

            ' ReaderCount returns -1 on failure, and that value is not 0, so the list is still
            ' read.
            If ReaderCount() = 0 Then
                Return 1
            End If

            If Not GetCtrlUnitNoInArray(listOfUnitNo) Then
                Return 0
            End If

            If UBound(listOfUnitNo) < 65 Then
                Dim ctr As Integer
                For ctr = 0 To UBound(listOfUnitNo)
                    If expUnitNo = CInt(listOfUnitNo(ctr)) Then
                        expUnitNo += 1
                        Continue For
                    Else
                        Return expUnitNo
                    End If
                Next

                Return expUnitNo

            Else
                Return 0
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "frmDevReader - GetNewestUnitNo : " & ex.Message)
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Returns the count from the first field of the first row, 0 when no row comes back, and -1
    ''' when the query fails or throws.
    ''' </summary>
    Private Function ReaderCount() As Integer
        Try
            Dim aResult As New ArrayList
            Dim Row As String()

            Dim SQLQuery As String = "SELECT COUNT(ReaderTag) FROM Reader"

            If Not SQL.ExecuteSQLQuery(SQLQuery, aResult) Then
                MsgBox("Unable to count the number of reader.")
                Return -1
            End If

            If aResult.Count > 0 Then
                'Split the selected record
                Row = Split(CStr(aResult(0)), "|")
                Return CInt(Row(0))
            Else
                Return 0
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "frmDevReader - ReaderCount : " & ex.Message)
            Return -1
        End Try

    End Function

#End Region

End Class
