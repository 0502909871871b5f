' Loads reader rows from the database into a binding source that drives the reader navigator, and
' rewrites some columns for display on the way in. It also sends the parameter commands ticked by
' the user to the readers checked in a checked list box. That list always starts with an "All"
' entry, so the send loops skip index 0 when every item is checked. Each command string is a queue
' priority, a comma, a unit number padded to three digits, a three-letter code and data, and it is
' handed to SendCmd. Car park and lift actions depend on which module names are present in
' arrModule.
Partial Public Class frmDeviceSettings
    Inherits Form

    ''' <summary>
    ''' Returns False when the query fails or throws, and True otherwise, including when no rows
    ''' come back.
    ''' </summary>
    Private Function LoadNavigatorDatasetReader() As Boolean

        ' The loop below picks columns by position, not by name: 0 ReaderTag, 2 ControllerType, 7
        ' LockReleaseTime, 9/11/13/14/15 the flag columns, 16 EventType, 17 EventDuration, 20
        ' DoorOpenTime. Reordering or inserting a column here changes which handling each field
        ' gets.
        Dim sCmd As String =
            "SELECT ReaderTag, UnitNo, ControllerType, Description, AreaIN, AreaOUT, PINOffset, LockReleaseTime, " &
            "ATZ_LockRelease, Enable_ATZLR, ATZ_PIN, AntiPassback, InhibitAccess, CardDatabase, CardPIN, DoorSensor, EventType, EventDuration, " &
            "KeypadType, FloorPlan, DoorOpenTime, CommType, TermSvrTag, EnPBTZ, UnPBTZ FROM Reader " & QueryCtrlType_MF & " ORDER BY UnitNo"

        Dim oDB As New clsDB.clsDatabase
        oDB.DBServer = DBPath

        ' Clears old tables so that Tables(0) below is the result of this query and not a leftover
        ' one.
        If (RdrInfoDataSet.Tables.Count > 0) Then RdrInfoDataSet.Tables.Clear()

        Try
            If Not oDB.ExecuteSQLTable(sCmd, RdrInfoDataSet) Then
                MsgBox("Unable to load Reader data from database", MsgBoxStyle.Exclamation, "MAIS Client")
                LOG.WriteErrLog(0, "frmDeviceSettings - LoadNavigatorDatasetReader : Failed to retrieve info from Reader table <" & sCmd & ">")
                Return False
            End If

            ' aReaderTag is rebuilt in UnitNo order, so its indexes line up with the table rows
            ' and the navigator positions.
            aReaderTag.Clear()

            With RdrInfoDataSet.Tables(0)
                If .Rows.Count > 0 Then
                    For RowCnt As Integer = 0 To .Rows.Count - 1
                        For ColCnt As Integer = 0 To .Columns.Count - 1
                            If ColCnt = 0 Then ' ReaderTag
                                aReaderTag.Add(Trim(.Rows(RowCnt).Item(ColCnt)))

                            ElseIf ColCnt = 2 Then
                                ' The controller type cell is overwritten in place with the tag
                                ' returned by GetControllerTypeTag for its trimmed value, so the
                                ' bound text box shows the tag rather than the stored value.
                                .Rows(RowCnt).Item(ColCnt) = GetControllerTypeTag(.Rows(RowCnt).Item(ColCnt).ToString.Trim)

                            ElseIf ColCnt = 9 Or ColCnt = 11 Or ColCnt = 13 Or ColCnt = 14 Or ColCnt = 15 Then
                                ' The flag columns are converted to Boolean by VB, then stored
                                ' back as 1 or 0.
                                If .Rows(RowCnt).Item(ColCnt) Then
                                    .Rows(RowCnt).Item(ColCnt) = 1
                                Else
                                    .Rows(RowCnt).Item(ColCnt) = 0
                                End If
                            ElseIf ColCnt = 16 Then
                                ' For EventType, "00" or "0" calls UpdateDevDefaultValue with the
                                ' column index and reader tag, and a stored "99" is shown as 0.
                                If .Rows(RowCnt).Item(ColCnt) = "00" Or .Rows(RowCnt).Item(ColCnt) = "0" Then UpdateDevDefaultValue(ColCnt, .Rows(RowCnt).Item(0).ToString.Trim)
                                If .Rows(RowCnt).Item(ColCnt) = "99" Then .Rows(RowCnt).Item(ColCnt) = 0
                            ElseIf ColCnt = 17 Then
                                If .Rows(RowCnt).Item(ColCnt) = "00" Or .Rows(RowCnt).Item(ColCnt) = "0" Then UpdateDevDefaultValue(ColCnt, .Rows(RowCnt).Item(0).ToString.Trim)
                                ' For EventDuration, a zero value is reported to
                                ' UpdateDevDefaultValue and then shown as "99". For example, a
                                ' cell holding "0" first triggers the update and then becomes "99"
                                ' in the table.
                                If .Rows(RowCnt).Item(ColCnt) = "00" Or .Rows(RowCnt).Item(ColCnt) = "0" Then .Rows(RowCnt).Item(ColCnt) = "99"
                            ElseIf ColCnt = 7 Or ColCnt = 20 Then
                                ' LockReleaseTime and DoorOpenTime get the same treatment: "00" or
                                ' "0" is reported as a default and then displayed as "99".
                                If .Rows(RowCnt).Item(ColCnt) = "00" Or .Rows(RowCnt).Item(ColCnt) = "0" Then UpdateDevDefaultValue(ColCnt, .Rows(RowCnt).Item(0).ToString.Trim)
                                If .Rows(RowCnt).Item(ColCnt) = "00" Or .Rows(RowCnt).Item(ColCnt) = "0" Then .Rows(RowCnt).Item(ColCnt) = "99"
                            Else
                                ' Every other column is trimmed, which also turns it into its
                                ' string form.
                                .Rows(RowCnt).Item(ColCnt) = .Rows(RowCnt).Item(ColCnt).ToString.Trim
                            End If
                        Next
                    Next

                    ' Binding only happens when there are rows. With an empty result,
                    ' ReaderBindSrc keeps whatever data source it had before.
                    ReaderBindSrc.DataSource = RdrInfoDataSet.Tables(0)
                    ReaderBindSrc.MoveFirst()

                End If
            End With

            Return True

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmDeviceSettings - LoadNavigatorDatasetReader : " & ex.Message)
            Return False
        Finally
            ' Runs on every path, including the early Return False, so the database object is
            ' always closed.
            oDB.Close()
        End Try
    End Function

    ''' <summary>
    ''' Idx is form-level state shared with BindParametersInfo. Next and previous move it by one,
    ''' last jumps to the final row, and first takes the binding source's current position, or 0
    ''' when that position is already 0. Out-of-range values are clamped. For example, with 5 rows
    ''' and Idx 4, Next gives 5, which is clamped back to 4, row 4 is rebound and the handler exits
    ''' without ApplyChanges or IsSelectAll.
    ''' </summary>
    Private Sub DevInfo_RdrNavigator_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnmfirstDevInfo_Rdr.Click, bnmprevDevInfo_Rdr.Click, bnmnextDevInfo_Rdr.Click, bnmlastDevInfo_Rdr.Click

        Try
            ' With no rows there is nothing to navigate, and the index checks below would clamp
            ' against an empty table.
            If ReaderBindSrc.Count < 1 Then Exit Sub
            navDevSet_Param.BindingSource = ReaderBindSrc

            ' sender is typed as Object, so reading Name here depends on late binding.
            Select Case sender.Name
                Case bnmnextDevInfo_Rdr.Name
                    Idx = Idx + 1

                Case bnmprevDevInfo_Rdr.Name
                    Idx = Idx - 1
                    ' The position box shows a 1-based number, so Idx 2 displays as 3.
                    bnpiDevInfo_Rdr.Text = Idx + 1

                Case bnmlastDevInfo_Rdr.Name
                    Idx = RdrInfoDataSet.Tables(0).Rows.Count - 1

                Case bnmfirstDevInfo_Rdr.Name
                    If Not ReaderBindSrc.Position = 0 Then Idx = ReaderBindSrc.Position Else Idx = 0

            End Select

            ' When Idx is below 0 it is reset to 0 without rebinding. Only the upper clamp rebinds
            ' the last row.
            If Idx < 0 Or Idx > RdrInfoDataSet.Tables(0).Rows.Count - 1 Then
                If Idx < 0 Then
                    Idx = 0
                ElseIf Idx > RdrInfoDataSet.Tables(0).Rows.Count - 1 Then
                    Idx = RdrInfoDataSet.Tables(0).Rows.Count - 1
                    BindParametersInfo(Idx)
                End If
                Exit Sub
            End If

            BindParametersInfo(Idx)
            ApplyChanges()
            IsSelectAll(True)

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmDeviceSettings - DevInfo_RdrNavigator_Click : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The reader type comes from sReaderType applied to the trimmed controller-type text. Car park
    ''' and lift readers enable Send and Edit only when a matching module name or "Demo" is in
    ''' arrModule, while all other types always enable them. The check box caption changes between
    ''' lock and lift wording.
    ''' </summary>
    Private Sub CheckCurrentDevice()

        If (sReaderType(Trim(txtDevSet_Param_CType.Text)) = "CarPark") Then
            chkDevSet_Param_LRT.Text = "Lock Release Time"

            If (arrModule.IndexOf("CarPark") >= 0 Or arrModule.IndexOf("Demo") >= 0 Or arrModule.IndexOf("CarParkLimit") >= 0) Then
                tsbtn_RdrSend.Enabled = True
                tsbtn_RdrEdit.Enabled = True
            Else
                tsbtn_RdrSend.Enabled = False
                tsbtn_RdrEdit.Enabled = False
            End If
        ElseIf (sReaderType(Trim(txtDevSet_Param_CType.Text)) = "Lift") Then
            chkDevSet_Param_LRT.Text = "Lift Release Time"

            If (arrModule.IndexOf("Lift") >= 0 Or arrModule.IndexOf("Demo") >= 0 Or arrModule.IndexOf("LiftLimit") >= 0) Then
                tsbtn_RdrSend.Enabled = True
                tsbtn_RdrEdit.Enabled = True
            Else
                tsbtn_RdrSend.Enabled = False
                tsbtn_RdrEdit.Enabled = False
            End If
        Else
            chkDevSet_Param_LRT.Text = "Lock Release Time"
            tsbtn_RdrSend.Enabled = True
            tsbtn_RdrEdit.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Fires whenever binding or the user changes the controller type, so button state and check
    ''' box availability follow the current reader.
    ''' </summary>
    Private Sub txtDevSet_Param_CType_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDevSet_Param_CType.TextChanged
        CheckCurrentDevice()
        EnableCheckBoxControl()
    End Sub

    ''' <summary>
    ''' Replaces the bound numeric code with a readable label. Setting Text raises this event again,
    ''' but the new label matches no case, so it stops there. Only "2" shows the terminal server
    ''' fields, and any other value leaves the text and visibility unchanged.
    ''' </summary>
    Private Sub txtDevSet_Param_CommType_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDevSet_Param_CommType.TextChanged
        Select Case txtDevSet_Param_CommType.Text
            Case "1"
                txtDevSet_Param_CommType.Text = "COM Port"
                lblDevSet_Param_TermSvr.Visible = False
                txtDevSet_Param_TermSvr.Visible = False

            Case "2"
                txtDevSet_Param_CommType.Text = "Terminal Server"
                lblDevSet_Param_TermSvr.Visible = True
                txtDevSet_Param_TermSvr.Visible = True

            Case "3"
                txtDevSet_Param_CommType.Text = "LAN/TCP"
                lblDevSet_Param_TermSvr.Visible = False
                txtDevSet_Param_TermSvr.Visible = False
        End Select

    End Sub

    Private Sub btnDevSet_Dev_Send_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDevSet_Dev_Send.Click

        Dim i As Integer

        ' Stops early unless at least one parameter box is ticked.
        If (Not chkDevSet_Dev_Date.Checked) And (Not chkDevSet_Dev_Holiday.Checked) And (Not chkDevSet_Dev_Custcode.Checked) And
           (Not chkDevSet_Dev_LRT.Checked) And (Not chkDevSet_Dev_ALRTZ.Checked) And (Not chkDevSet_Dev_APDTZ.Checked) And
           (Not chkDevSet_Dev_PIN.Checked) And (Not chkDevSet_Dev_Sec.Checked) And (Not chkDevSet_Dev_CardPIN.Checked) And (Not chkDevSet_Dev_LAP.Checked) And
           (Not chkDevSet_Dev_DBCheck.Checked) And (Not chkDevSet_Dev_Event.Checked) And (Not chkDevSet_Dev_DoorTmr.Checked) And
           (Not chkDevSet_Dev_DoorTZ.Checked) And (Not chkDevSet_Dev_DoorTZ.Checked) And (Not chkDevSet_Dev_ResetAPB.Checked) And (Not chkDevSet_Dev_DoorOT.Checked) And (Not chkDevSet_Dev_ResetAPB.Checked) And
           (Not chkDevSet_Dev_LiftFlrSel.Checked) And (Not chkDevSet_Dev_LiftFlrZone.Checked) And (Not chkDevSet_Dev_PushBtnTZ.Checked) And
           (Not chkDevSet_Dev_CardCount.Checked) Then
            MsgBox("No Parameters are selected to send! Please select one or more", MsgBoxStyle.Exclamation, "MAIS Client")
            Exit Sub
        End If

        ' The "All" entry counts as a checked item, so ticking only "All" passes this check.
        If clbDevSet_Dev_Rdr.CheckedItems.Count = 0 Then
            MsgBox("No Readers are selected to send! Please select one or more", MsgBoxStyle.Exclamation, "MAIS Client")
            Exit Sub
        End If

        ' Each checked parameter is sent in this fixed order, and each sender walks the checked
        ' readers on its own.
        If chkDevSet_Dev_Date.Checked Then SendDateTime()
        If chkDevSet_Dev_Holiday.Checked Then SendHoliday()
        If chkDevSet_Dev_Custcode.Checked Then SendCustcode()
        If chkDevSet_Dev_LRT.Checked Then SendLockReleaseTime()
        If chkDevSet_Dev_ALRTZ.Checked Then SendAutoTZLR()
        If chkDevSet_Dev_APDTZ.Checked Then SendPINDisableTZ()
        If chkDevSet_Dev_PIN.Checked Then SendPINCode()
        If chkDevSet_Dev_Sec.Checked Then SendSecurity()
        If chkDevSet_Dev_DBCheck.Checked Then SendDisableCardDB()
        If chkDevSet_Dev_CardPIN.Checked Then SendCardPIN()
        If chkDevSet_Dev_LAP.Checked Then SendAPBEnable()
        If chkDevSet_Dev_Event.Checked Then SendEvent()
        ' Door timer sends both the timer and the door timezone; the door timezone box alone sends
        ' only the door timezone.
        If chkDevSet_Dev_DoorTmr.Checked Then SendDoorTimer()
        If chkDevSet_Dev_DoorTmr.Checked Or chkDevSet_Dev_DoorTZ.Checked Then SendDoorTimezone()
        If chkDevSet_Dev_DoorOT.Checked Then SendDoorOpenTime()
        If chkDevSet_Dev_ResetAPB.Checked Then

            ' Cards are reset first, then each checked reader gets its own anti-passback handling
            ' depending on its type.
            SendResetCardsAPB()
            For i = 0 To clbDevSet_Dev_Rdr.CheckedItems.Count - 1
                ' The try block is inside the loop, so a failure on one reader is logged and the
                ' remaining readers are still processed.
                Try

                    Dim sReaderTag As String = clbDevSet_Dev_Rdr.CheckedItems.Item(i).ToString.Trim
                    ' The controller type is looked up from the database by tag, then mapped to
                    ' the tag form that sReaderType expects.
                    Dim sControllerTypeTag As String = GetControllerTypeTag(GetControllerType(Trim(sReaderTag)))
                    Dim sUnitNo As String = GetReaderUnitNo(sReaderTag)

                    If sReaderType(sControllerTypeTag) = "Door" Then
                        SelectSkipAPBCard(sReaderTag, sUnitNo)
                    ElseIf sReaderType(sControllerTypeTag) = "CarPark" Then
                        SendCPAPB(GetReaderUnitNo(Trim(sReaderTag)))
                    End If
                Catch ex As Exception
                    LOG.WriteErrLog(0, "frmDeviceSetting - btnDevSet_Dev_Send_Click : " & ex.Message)
                End Try
            Next
        End If
        ' Lift floor selection and floor zone are only sent when a Lift, LiftLimit or Demo module
        ' is present, even if the box is ticked.
        If ((arrModule.IndexOf("Lift") >= 0 Or arrModule.IndexOf("LiftLimit") >= 0) And chkDevSet_Dev_LiftFlrSel.Checked) Or (arrModule.IndexOf("Demo") >= 0 And chkDevSet_Dev_LiftFlrSel.Checked) Then SendLiftFloorSelection()
        If ((arrModule.IndexOf("Lift") >= 0 Or arrModule.IndexOf("LiftLimit") >= 0) And chkDevSet_Dev_LiftFlrZone.Checked) Or (arrModule.IndexOf("Demo") >= 0 And chkDevSet_Dev_LiftFlrZone.Checked) Then SendLiftFloorZone()
        If chkDevSet_Dev_PushBtnTZ.Checked Then SendPushButton()
        If chkDevSet_Dev_CardCount.Checked Then SendDeviceCardCount()

        'Audit Trail
        Call AuditTrail("Send device setting", "Device Parameter", "Send Setting")

    End Sub

    ''' <summary>
    ''' Sends a pulse lock release command to each checked reader that passes both the module check
    ''' and CheckCmdCorrect, and writes one audit entry per reader sent.
    ''' </summary>
    Private Sub btnDevSet_Dev_PLR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDevSet_Dev_PLR.Click

        Dim sDevRdr As String
        Dim i As Integer
        Dim sCmdStr As String
        Dim sUnitNo As String
        Dim iSelectAll As Integer = 0

        Try

            If clbDevSet_Dev_Rdr.CheckedItems.Count = 0 Then
                MsgBox("No Readers are selected! Please select one or more", MsgBoxStyle.Exclamation, "MAIS Client")
                Exit Sub
            End If

            ' When every item is checked, "All" is checked too and sits at index 0, so the loop
            ' starts at 1 to skip it.
            If clbDevSet_Dev_Rdr.CheckedItems.Count = clbDevSet_Dev_Rdr.Items.Count Then
                iSelectAll = 1
            End If

            For i = iSelectAll To clbDevSet_Dev_Rdr.CheckedItems.Count - 1
                sDevRdr = clbDevSet_Dev_Rdr.CheckedItems(i).ToString
                If CheckReaderModule(sDevRdr) Then
                    If CheckCmdCorrect("Dev_PLR", sDevRdr) Then
                        sUnitNo = GetReaderUnitNo(sDevRdr)
                        If String.IsNullOrEmpty(sUnitNo) Then Continue For
                        ' Pads the unit number to three digits, so "7" becomes "007". Longer
                        ' values are left as they are.
                        If sUnitNo.Length < 3 Then sUnitNo = sUnitNo.PadLeft(3, "0")
                        ' High priority. For unit "007" this builds QueuePrioHigh followed by
                        ' ",007CPR" and the user command data.
                        sCmdStr = QueuePrioHigh & "," & sUnitNo & "CPR" & GenerateUserCmdData()
                        SendCmd(sCmdStr)

                        Call AuditTrail("Device " & sDevRdr, "Door Parameter", "Pulse Lock Release")
                    End If
                End If
                ' Keeps the form responsive between readers, but it also lets other UI events run
                ' before the loop finishes.
                Application.DoEvents()
            Next

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmDevSettings - btnDevSet_Dev_PLR_Click : " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Dispose follows Close so the form's resources are released right away.
    ''' </summary>
    Private Sub btnDevSet_Dev_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDevSet_Dev_Close.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The list is ordered by tag, and "All" is inserted first at index 0. The iSelectAll logic in
    ''' the send routines relies on that position.
    ''' </summary>
    Private Sub LoadParamReaderList()
        Dim sCmd As String =
            "SELECT ReaderTag FROM Reader " & QueryCtrlType_MF & " ORDER BY ReaderTag "

        Dim strArr() As String = Nothing
        Dim arrDatalist As New ArrayList
        Dim oDB As New clsDB.clsDatabase
        Dim i As Integer

        oDB.DBServer = DBPath

        Try

            If Not oDB.ExecuteSQLQuery(sCmd, arrDatalist) Then
                MsgBox("Unable to load reader list from database", MsgBoxStyle.Exclamation, "MAIS Client")
                LOG.WriteErrLog(0, "frmDevSettings - LoadParamReaderList : Failed to retrieve info from Reader table <" & sCmd & ">")
                Exit Sub
            End If

            clbDevSet_Dev_Rdr.Items.Clear()

            clbDevSet_Dev_Rdr.Items.Add("All")
            For i = 0 To arrDatalist.Count - 1
                ' Each result row is a pipe-delimited string, and only its first field, the tag,
                ' is used.
                strArr = Split(arrDatalist(i), "|")
                clbDevSet_Dev_Rdr.Items.Add(strArr(0))
            Next

            ' Exit Sub inside Try still runs the Finally block, so the database is closed.
            Exit Sub

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmDevSettings - LoadParamReaderList : " & ex.Message)
            Exit Sub
        Finally
            oDB.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Unchecks every reader and every parameter box, and sizes the panel to fit whether the lift
    ''' rows are available.
    ''' </summary>
    Private Sub DefaultParamControl()

        Dim i As Integer

        Try
            For i = 0 To clbDevSet_Dev_Rdr.Items.Count - 1
                clbDevSet_Dev_Rdr.SetItemChecked(i, False)
            Next

            ' The holiday box is disabled when the Holiday table is empty, and this method does
            ' not enable it again when holidays exist.
            If Not HolidayExists() Then
                chkDevSet_Dev_Holiday.Checked = False
                chkDevSet_Dev_Holiday.Enabled = False
            End If
            chkDevSet_Dev_All.Checked = False
            chkDevSet_Dev_Date.Checked = False
            chkDevSet_Dev_Holiday.Checked = False
            chkDevSet_Dev_Custcode.Checked = False
            chkDevSet_Dev_LRT.Checked = False
            chkDevSet_Dev_ALRTZ.Checked = False
            chkDevSet_Dev_APDTZ.Checked = False
            chkDevSet_Dev_PIN.Checked = False
            chkDevSet_Dev_Sec.Checked = False
            ' Resets the security on/off choice to its first entry.
            cboDevSet_Dev_Sec_OnOff.SelectedIndex = 0
            chkDevSet_Dev_DBCheck.Checked = False
            chkDevSet_Dev_CardPIN.Checked = False
            chkDevSet_Dev_LAP.Checked = False
            chkDevSet_Dev_Event.Checked = False
            chkDevSet_Dev_DoorTmr.Checked = False
            chkDevSet_Dev_DoorTZ.Checked = False
            chkDevSet_Dev_DoorOT.Checked = False
            chkDevSet_Dev_ResetAPB.Checked = False
            chkDevSet_Dev_PushBtnTZ.Checked = False
            chkDevSet_Dev_CardCount.Checked = False

            ' The taller panel (469 instead of 415) leaves room for the two lift floor boxes.
            If arrModule.IndexOf("Lift") >= 0 Or arrModule.IndexOf("Demo") >= 0 Or arrModule.IndexOf("LiftLimit") >= 0 Then
                pnlDevSet.Size = New Size(260, 469)
                chkDevSet_Dev_LiftFlrSel.Checked = False
                chkDevSet_Dev_LiftFlrZone.Checked = False
            Else
                pnlDevSet.Size = New Size(260, 415)
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmDevSettings - DefaultParamControl : " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Returns True only when the Holiday table has at least one row. A failed query also returns
    ''' False, after showing a message.
    ''' </summary>
    Private Function HolidayExists() As Boolean

        Dim sCmd As String = "SELECT * FROM Holiday"
        Dim arrHolidaylist As New ArrayList
        Dim oDB As New clsDB.clsDatabase

        HolidayExists = False
        oDB.DBServer = DBPath

        If Not oDB.ExecuteSQLQuery(sCmd, arrHolidaylist) Then
            MsgBox("Unable to retrieve holiday information from database", MsgBoxStyle.Exclamation, "MAIS Client")
            LOG.WriteErrLog(0, "frmDevSettings - HolidayExists : Failed to retrieve info from holiday table <" & sCmd & ">")
            Exit Function
        End If

        If arrHolidaylist.Count > 0 Then
            HolidayExists = True
        End If
    End Function

    ''' <summary>
    ''' Single quotes in the tag are doubled before it goes into the SQL literal. The result is ""
    ''' when the query fails and Nothing when no row matches or an exception occurs, and callers
    ''' check both with String.IsNullOrEmpty.
    ''' </summary>
    Public Function GetReaderUnitNo(ByVal sReaderTag As String) As String
        Dim sCmd As String =
            "SELECT UnitNo FROM Reader WHERE ReaderTag = '" & Replace(Trim(sReaderTag), "'", "''") & "'"

        Dim arrDatalist As New ArrayList
        Dim strArr() As String = Nothing
        Dim oDB As New clsDB.clsDatabase

        oDB.DBServer = DBPath

        Try

            If Not oDB.ExecuteSQLQuery(sCmd, arrDatalist) Then
                MsgBox("Unable to load reader unit no from database", MsgBoxStyle.Exclamation, "MAIS Client")
                Return ""
            End If

            If arrDatalist.Count > 0 Then
                ' Takes the first field of the first matching row. Any further matches are
                ' ignored.
                strArr = Split(arrDatalist(0), "|")
                Return strArr(0)
            Else
                Return Nothing
            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmDevSettings - GetReaderUnitNo : " & ex.Message)
            Return Nothing
        Finally
            oDB.Close()
        End Try
    End Function

    ''' <summary>
    ''' Controller type codes fall into three groups: 1, 2, 5, 8 and 161 are always allowed, 3, 6, 9
    ''' and 162 need a CarPark, CarParkLimit or Demo module, and 4, 7, 10 and 163 need a Lift,
    ''' LiftLimit or Demo module. Any other code, or an exception, reaches the end of the function
    ''' and returns the default False.
    ''' </summary>
    Private Function CheckReaderModule(ByVal ReaderTag As String) As Boolean
        Dim iDevType As Integer
        Try
            iDevType = GetControllerType(ReaderTag)
            If iDevType = 1 Or iDevType = 2 Or iDevType = 5 Or iDevType = 8 Or iDevType = 161 Then
                Return True
            ElseIf iDevType = 3 Or iDevType = 6 Or iDevType = 9 Or iDevType = 162 Then
                If arrModule.IndexOf("CarPark") >= 0 Or arrModule.IndexOf("Demo") >= 0 Or arrModule.IndexOf("CarParkLimit") >= 0 Then
                    Return True
                Else
                    Return False
                End If
            ElseIf iDevType = 4 Or iDevType = 7 Or iDevType = 10 Or iDevType = 163 Then
                If arrModule.IndexOf("Lift") >= 0 Or arrModule.IndexOf("Demo") >= 0 Or arrModule.IndexOf("LiftLimit") >= 0 Then
                    Return True
                Else
                    Return False
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmDevSettings - CheckReaderModule : " & ex.Message)
        End Try
    End Function

    Private Sub SendDateTime()
        Dim sCmdStr, sCmdData As String
        Dim i As Integer

        Dim iSelectAll As Integer = 0
        Dim sUnitNo As String

        Try
            sCmdStr = Nothing
            sCmdData = Nothing

            ' Checking every item includes "All" at index 0, so the loop starts at 1. When "All"
            ' is checked alone, the loop reaches it, its unit lookup finds no row and it is
            ' skipped.
            If clbDevSet_Dev_Rdr.CheckedItems.Count = clbDevSet_Dev_Rdr.Items.Count Then
                iSelectAll = 1
            End If

            For i = iSelectAll To clbDevSet_Dev_Rdr.CheckedItems.Count - 1
                If CheckReaderModule(clbDevSet_Dev_Rdr.CheckedItems.Item(i).ToString) Then

                    ' The data is the weekday with Monday as 1, followed by a 12-digit
                    ' yyMMddHHmmss stamp. For example, a Wednesday gives "3" followed by the
                    ' twelve digits. The time is read again for each reader, so readers later in
                    ' the loop get a later clock value.
                    sCmdData = Weekday(Now, FirstDayOfWeek.Monday).ToString &
                            Date.Now.ToString("yyMMddHHmmss")

                    sUnitNo = GetReaderUnitNo(clbDevSet_Dev_Rdr.CheckedItems.Item(i).ToString)
                    If String.IsNullOrEmpty(sUnitNo) Then Continue For

                    If (sUnitNo.Length < 3) Then sUnitNo = sUnitNo.PadLeft(3, "0")

                    ' Sent at medium priority with the "TDT" code, for example QueuePrioMed
                    ' followed by ",007TDT" and the 13-digit data.
                    sCmdStr = QueuePrioMed & "," & sUnitNo & "TDT" & sCmdData

                    SendCmd(sCmdStr)
                End If
            Next
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmDevSettings - SendDateTime : " & ex.Message)
        End Try

    End Sub

End Class
