' Manages PIN codes for the door controllers and the door-timezone edit action. PIN codes live in
' the PIN_Codes table, one row per code, holding a two-digit set number, the code and a staff
' number. LoadPINCodes lists each code with its staff name, and SetPINControl switches the screen
' between new ("N"), edit ("E") and display ("D") modes. SavePINCode inserts or updates according
' to the PINMode that SetPINControl stored, using the StaffNo field and, when editing,
' CurrentPINCode to find the row. PINSendPINCode, PINRemovePINCode and DeletePINCode write or
' blank a set number on each reader's controller through SendCmd, with "CPA" commands built from
' the reader's unit number.
Partial Public Class frmDeviceSettings
    Inherits System.Windows.Forms.Form

#Region "PIN Code"

    ''' <summary>
    ''' Rebuilds clbPinCode from the database. Index 0 is a fixed "Select All" entry, and every real
    ''' code follows it, so code that reads Items(1) gets the first real code.
    ''' </summary>
    Private Sub LoadPINCodes()
        Dim SQLQuery As String = "SELECT PINCode FROM PIN_Codes"
        Dim strRecord() As String
        Dim strRet As String = ""
        Dim MyArrLst As New ArrayList
        Dim DB As New clsDB.clsDatabase
        DB.DBServer = DBPath
        Try
            If Not DB.ExecuteSQLQuery(SQLQuery, MyArrLst) Then
                MsgBox("Unable to retrieve PIN codes from database.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MAIS Client")
                LOG.WriteErrLog(0, "frmDeviceSettings - LoadPINCodes : Failed to retrieve info from PIN_Codes table <" & SQLQuery & ">")
                Exit Sub
            Else
                clbPinCode.Items.Clear()
                clbPinCode.Items.Add("Select All")

                If MyArrLst.Count > 0 Then
                    For i As Integer = 0 To MyArrLst.Count - 1
                        ' Each result row is one pipe-delimited string, and the first field is
                        ' PINCode.
                        strRecord = Split(MyArrLst.Item(i), "|")
                        strRet = strRecord(0)
                        ' The name is kept in the shared StaffName field as well as being shown in
                        ' the list.
                        StaffName = LoadPINCodePersonnel(strRet)
                        ' The list box's Text serves as a scratch buffer for the "code  name"
                        ' entry, which has two spaces between its parts.
                        clbPinCode.Text = strRet & "  " & StaffName
                        clbPinCode.Items.Add(clbPinCode.Text)
                        ' Lets the UI repaint between rows, because each row makes a separate
                        ' personnel lookup.
                        Application.DoEvents()
                    Next
                End If

                ' Runs only when at least one real code was loaded. It selects the first real
                ' code, and Mid takes its first four characters: "1234  Name" gives "1234". That
                ' code's staff label is then shown as "Duress Alarm".
                If clbPinCode.Items.Count > 1 Then
                    clbPinCode.SelectedItem = clbPinCode.Items(1).ToString
                    txtDevSet_PIN_Code.Text = Mid(clbPinCode.SelectedItem.ToString, 1, 4)
                    txtDevSet_PIN_StaffName.Text = "Duress Alarm"
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmDeviceSettings - LoadPINCodePersonnel : " & ex.Message)
        Finally
            DB.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Mode "N" starts a new code, "E" edits the current one and "D" returns to display. PINMode is
    ''' read later by SavePINCode to choose between INSERT and UPDATE, so this must run before a
    ''' save.
    ''' </summary>
    Private Sub SetPINControl(ByVal Mode As Char)
        PINMode = Mode
        ' The tree and the reader list are disabled by default and are enabled again only in "D".
        tvDevSet_PIN.Enabled = False
        clbDevSet_PIN_Rdr.Enabled = False
        lblDevSet_PINCode_StaffName.Text = CStaff & " Name"
        Select Case Mode
            Case "N"
                txtDevSet_PIN_Code.Enabled = True
                txtDevSet_PIN_Code.Clear()
                txtDevSet_PIN_StaffName.Clear()
                btnDevSett_PIN_StfNoSel.Enabled = True
                btnDevSet_PIN_Add.Enabled = False
                btnDevSet_PIN_Edit.Enabled = False
                btnDevSet_PIN_Save.Enabled = True
                btnDevSet_PIN_Delete.Enabled = False
                btnDevSet_PIN_Send.Enabled = False
                btnDevSet_PIN_Remove.Enabled = False
                btnDevSet_PIN_Clear.Enabled = False
                ' Puts Cancel on top of the z-order while entry is open. Mode "D" raises Close
                ' instead.
                btnDevSet_PIN_Cancel.BringToFront()
                txtDevSet_PIN_Code.Focus()
            Case "E"
                txtDevSet_PIN_Code.Enabled = True
                txtDevSet_PIN_Code.SelectAll()
                ' This setting is replaced below when the edited code is the first listed one.
                btnDevSett_PIN_StfNoSel.Enabled = True
                btnDevSet_PIN_Add.Enabled = False
                btnDevSet_PIN_Edit.Enabled = False
                btnDevSet_PIN_Save.Enabled = True
                btnDevSet_PIN_Delete.Enabled = False
                btnDevSet_PIN_Send.Enabled = False
                btnDevSet_PIN_Remove.Enabled = False
                btnDevSet_PIN_Clear.Enabled = False

                ' The first real list entry (Items(1)) is the one shown as "Duress Alarm" on load,
                ' and editing it disables staff selection. Items(1) must exist, meaning at least
                ' one code was loaded; otherwise indexing throws here.
                If txtDevSet_PIN_Code.Text = Mid(clbPinCode.Items(1).ToString, 1, 4) Then
                    btnDevSett_PIN_StfNoSel.Enabled = False
                Else
                    btnDevSett_PIN_StfNoSel.Enabled = True
                End If

                btnDevSet_PIN_Cancel.BringToFront()
                txtDevSet_PIN_Code.Focus()
            Case "D"
                txtDevSet_PIN_Code.Enabled = False
                tvDevSet_PIN.Enabled = True
                clbDevSet_PIN_Rdr.Enabled = True
                btnDevSett_PIN_StfNoSel.Enabled = False
                btnDevSet_PIN_Save.Enabled = False
                btnDevSet_PIN_Close.BringToFront()

                ' Device holds permission tokens, and each of DEV31 to DEV36 enables one of the
                ' Add, Edit, Delete, Send, Remove and Clear buttons. Enabling is decided by a
                ' substring search.
                If Device.IndexOf("DEV31") >= 0 Then
                    btnDevSet_PIN_Add.Enabled = True
                Else
                    btnDevSet_PIN_Add.Enabled = False
                End If

                If Device.IndexOf("DEV32") >= 0 Then
                    btnDevSet_PIN_Edit.Enabled = True
                Else
                    btnDevSet_PIN_Edit.Enabled = False
                End If

                If Device.IndexOf("DEV33") >= 0 Then
                    btnDevSet_PIN_Delete.Enabled = True
                Else
                    btnDevSet_PIN_Delete.Enabled = False
                End If

                If Device.IndexOf("DEV34") >= 0 Then
                    btnDevSet_PIN_Send.Enabled = True
                Else
                    btnDevSet_PIN_Send.Enabled = False
                End If

                If Device.IndexOf("DEV35") >= 0 Then
                    btnDevSet_PIN_Remove.Enabled = True
                Else
                    btnDevSet_PIN_Remove.Enabled = False
                End If

                If Device.IndexOf("DEV36") >= 0 Then
                    btnDevSet_PIN_Clear.Enabled = True
                Else
                    btnDevSet_PIN_Clear.Enabled = False
                End If

                ' Only display mode reloads the list, so saves and deletes become visible when the
                ' screen returns to "D".
                Call LoadPINCodes()
        End Select
    End Sub

    ''' <summary>
    ''' Returns the lowest free set number as two digits, or "01" when the table is empty, the query
    ''' fails or an exception occurs.
    ''' </summary>
    Private Function GetUnusedPinSetNo() As String
        Dim SQLQuery As String = "SELECT PIN_SetNo FROM PIN_Codes ORDER BY PIN_SetNo"
        Dim strRecord() As String
        Dim MyArrLst As New ArrayList
        Dim SetNo As Integer = 1
        Dim SelectedSetNo As New ArrayList
        Dim DB As New clsDB.clsDatabase
        DB.DBServer = DBPath
        Try
            If Not DB.ExecuteSQLQuery(SQLQuery, MyArrLst) Then
                MsgBox("Unable to load pin set no. from database.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MAIS Client")
                Return "01"
            Else
                If MyArrLst.Count > 0 Then
                    For i As Integer = 0 To MyArrLst.Count - 1
                        strRecord = Split(MyArrLst.Item(i), "|")

                        ' The values are compared as strings, so a stored "3" would not match the
                        ' candidate "03".
                        SelectedSetNo.Add(strRecord(0))
                    Next

                    ' With n stored values, the loop tests candidates 1 to n, and n+1 is returned
                    ' after it. Example: stored "01","02","04" gives 1 present, 2 present, 3
                    ' missing, so "03". Stored "01","02" leaves SetNo at 3 after the loop, so
                    ' "03". The ORDER BY does not affect the result, because IndexOf scans the
                    ' whole list.
                    For j As Integer = 0 To SelectedSetNo.Count - 1
                        If SelectedSetNo.IndexOf(String.Format("{0:00}", SetNo)) < 0 Then
                            Return String.Format("{0:00}", SetNo)
                        Else
                            SetNo += 1
                        End If
                    Next

                    Return String.Format("{0:00}", SetNo)
                Else
                    Return "01"
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmDeviceSettings - GetUnusedPinSetNo : " & ex.Message)
            Return "01"
        Finally
            DB.Close()
        End Try

    End Function

    ''' <summary>
    ''' Returns the set number stored for a code, or "00" when no row matches, the query fails or
    ''' the value is not numeric. CInt followed by formatting normalises the value, so "3" becomes
    ''' "03".
    ''' </summary>
    Private Function GetPinSetNo(ByVal PINCode As String) As String
        ' Single quotes in the code are doubled so they stay inside the SQL string literal.
        Dim SQLQuery As String = "SELECT PIN_SetNo FROM PIN_Codes WHERE PINCode = '" & Replace(PINCode, "'", "''") & "'"
        Dim strRecord() As String
        Dim MyArrLst As New ArrayList
        Dim DB As New clsDB.clsDatabase
        DB.DBServer = DBPath
        Try
            If Not DB.ExecuteSQLQuery(SQLQuery, MyArrLst) Then
                MsgBox("Unable to get current pin set no.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MAIS Client")
                Return "00"
            Else
                If MyArrLst.Count > 0 Then
                    strRecord = Split(MyArrLst.Item(0), "|")
                    Return String.Format("{0:00}", CInt(strRecord(0)))
                Else
                    Return "00"
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmDeviceSettings - GetUnusedPinSetNo : " & ex.Message)
            Return "00"
        Finally
            DB.Close()
        End Try
    End Function

    ''' <summary>
    ''' Deletes the code shown in txtDevSet_PIN_Code from the database. It then sends a blanking
    ''' command for that code's set number to every reader of controller types 01, 02, 05 and 08.
    ''' </summary>
    Private Sub DeletePINCode()
        Dim SQLQuery As String = "DELETE FROM PIN_Codes WHERE PINCode = '" & Replace(txtDevSet_PIN_Code.Text, "'", "''") & "'"
        Dim SQLQuery2 As String = "SELECT UnitNo FROM Reader WHERE ControllerType ='01' or ControllerType ='02' or ControllerType ='05' or ControllerType = '08'"
        Dim strRecord() As String
        Dim MyArrLst As New ArrayList
        ' The confirmation is asked before anything else, and answering No leaves through Finally,
        ' which still closes the connection.
        Dim Msgr As MsgBoxResult = MsgBox("PIN code will be removed from controller, do you wan to continue?", MsgBoxStyle.YesNo)
        Dim DB As New clsDB.clsDatabase
        DB.DBServer = DBPath
        Try
            If Msgr = MsgBoxResult.No Then Exit Sub
            ' The set number must be read before the row is deleted, because afterwards
            ' GetPinSetNo would return "00".
            Dim strSetNo As String = GetPinSetNo(txtDevSet_PIN_Code.Text)

            ' The unit list is loaded before the delete runs, so a failed load leaves the database
            ' row untouched.
            If Not DB.ExecuteSQLQuery(SQLQuery2, MyArrLst) Then
                MsgBox("Unable to load unit no.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MAIS Client")
                LOG.WriteErrLog(0, "frmDeviceSettings - DeletePINCode : Failed to delete info from PIN_Codes table <" & SQLQuery2 & ">")
                Exit Sub
            ElseIf Not DB.ExecuteSQLCommand(SQLQuery) Then
                MsgBox("Unable to delete the selected PIN code.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MAIS Client")
            Else
                If MyArrLst.Count > 0 Then
                    For i As Integer = 0 To MyArrLst.Count - 1
                        Dim strUnitNo As String
                        strRecord = Split(MyArrLst.Item(i), "|")

                        ' Unit numbers are left-padded to three digits, so "7" becomes "007";
                        ' longer values are used as they are.
                        If strRecord(0).Length < 3 Then
                            strUnitNo = strRecord(0).PadLeft(3, "0")
                        Else
                            strUnitNo = strRecord(0)
                        End If

                        ' Example with QueuePrioMed = 5, unit "007" and set 03:
                        ' "5,007CPA030000".
                        Dim strCmd As String = QueuePrioMed & "," & strUnitNo & "CPA" & strSetNo & "0000"
                        SendCmd(strCmd)
                        Application.DoEvents()
                    Next
                End If
                ' Only reached when the delete succeeded, so a failed delete writes no audit
                ' entry.
                Call AuditTrail("PIN Code deleted", "PIN Codes", "Delete PIN Code")
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmDeviceSettings - DeletePINCode : " & ex.Message)
        Finally
            DB.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Sets the shared StaffNo and the staff-name box from the staff linked to the code. Both are
    ''' cleared when the query fails or no row is found, and an exception leaves them as they were.
    ''' </summary>
    Private Sub GetPINUserInfo(ByVal PINCode As String)
        Dim SQLQuery As String = "SELECT Personnel.StaffNo, Personnel.Name FROM PIN_Codes INNER JOIN " _
                & "Personnel ON PIN_Codes.StaffNo = Personnel.StaffNo WHERE (PIN_Codes.PINCode = N'" & Replace(PINCode, "'", "''") & "')"
        Dim strRecord() As String
        Dim MyArrLst As New ArrayList
        Dim DB As New clsDB.clsDatabase
        DB.DBServer = DBPath
        Try
            If Not DB.ExecuteSQLQuery(SQLQuery, MyArrLst) Then
                MsgBox("Unable to retrieve staff information from the database!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MAIS Client")
                LOG.WriteErrLog(0, "frmDeviceSettings - GetPINUserInfo : Failed to retrieve info from PIN_Codes table <" & SQLQuery & ">")
                StaffNo = ""
                txtDevSet_PIN_StaffName.Text = ""
                Exit Sub
            ElseIf MyArrLst.Count > 0 Then
                strRecord = Split(MyArrLst.Item(0), "|")
                StaffNo = strRecord(0)
                txtDevSet_PIN_StaffName.Text = strRecord(1)
            Else
                StaffNo = ""
                txtDevSet_PIN_StaffName.Text = ""
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmDeviceSettings - GetPINUserInfo : " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Writes the entry fields to PIN_Codes according to PINMode. The INSERT lists no columns, so
    ''' its values follow the table's column order: set number, code, staff number.
    ''' </summary>
    Private Sub SavePINCode()

        Dim strSQL As String = ""
        Dim DB As New clsDB.clsDatabase
        DB.DBServer = DBPath
        Try
            If PINMode = "N" Then
                strSQL = "INSERT INTO PIN_Codes VALUES ('" & GetUnusedPinSetNo() & "', '" & Replace(txtDevSet_PIN_Code.Text, "'", "''") & "', '" & Replace(StaffNo, "'", "''") & "')"
            ElseIf PINMode = "E" Then
                ' The row is found through the set number of CurrentPINCode, the code as it was
                ' before editing, so the row is located even when the code text has changed. The
                ' set number itself is unchanged.
                strSQL = "UPDATE PIN_Codes SET PINCode = '" & Replace(txtDevSet_PIN_Code.Text, "'", "''") & "', StaffNo = '" & Replace(StaffNo, "'", "''") & "' " & _
                    "WHERE PIN_SetNo = '" & GetPinSetNo(CurrentPINCode) & "'"
            End If

            If Not DB.ExecuteSQLCommand(strSQL) Then
                MsgBox("Unable to update.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MAIS Client")
                LOG.WriteErrLog(0, "frmDeviceSettings - SavePINCode : Failed to save info to PIN_Codes table <" & strSQL & ">")
                Exit Sub
            End If

            If PINMode = "N" Then
                Call AuditTrail("Add new PIN code for <" & StaffNo & ">", "PIN Codes", "Add PIN Code")
            ElseIf PINMode = "E" Then
                Call AuditTrail("Edit PIN code for <" & StaffNo & ">", "PIN Codes", "Edit PIN Code")
            End If
            ' Only the database has changed at this point; controllers get the new code through
            ' PINSendPINCode.
            MsgBox("PIN Saved. Please upload the PIN codes to the door devices", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "MAIS Client")
            Exit Sub
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmDeviceSettings - SavePINCode : " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' In mode "S" every checked code is sent to every checked reader. In any other mode, the code
    ''' in the text box goes to every reader of controller types 01, 02, 05 and 08. Each command is
    ''' the priority, a comma, the three-digit unit, "CPA", the set number and the four-character
    ''' code. Example: priority 5, unit "12", set "03", code "1234" gives "5,012CPA031234".
    ''' </summary>
    Private Sub PINSendPINCode(ByVal mode As String)
        Dim bCmdCorrect As Boolean
        Dim DB As New clsDB.clsDatabase
        DB.DBServer = DBPath
        Try
            If mode = "S" Then
                For a As Integer = 0 To clbDevSet_PIN_Rdr.CheckedItems.Count - 1
                    Dim strReader As String = clbDevSet_PIN_Rdr.CheckedItems.Item(a).ToString
                    ' A reader whose CheckCmdCorrect check fails is skipped, along with all its
                    ' codes.
                    bCmdCorrect = CheckCmdCorrect("PINSendPINCode", strReader)
                    If bCmdCorrect Then
                        For b As Integer = 0 To clbPinCode.CheckedItems.Count - 1
                            If Not clbPinCode.CheckedItems.Item(b).ToString = "" Then
                                Dim strCmd As String
                                Dim UnitNo As String = GetReaderUnitNo(strReader)
                                If UnitNo.Length < 3 Then UnitNo = UnitNo.PadLeft(3, "0")
                                ' The first four characters of the list entry are the code, and
                                ' they serve both to look up the set number and as the payload.
                                strCmd = QueuePrioMed & "," & UnitNo & "CPA" & GetPinSetNo(Mid(clbPinCode.CheckedItems.Item(b).ToString.Trim, 1, 4)) & Mid(clbPinCode.CheckedItems.Item(b).ToString.Trim, 1, 4)
                                SendCmd(strCmd)
                            End If
                        Next
                    End If
                Next
            Else

                Dim SQLQuery As String = "SELECT ReaderTag From Reader WHERE ControllerType ='01' or ControllerType ='02' " & _
                    "or ControllerType ='05' or ControllerType = '08'"
                Dim MyArrLst As New ArrayList
                If Not DB.ExecuteSQLQuery(SQLQuery, MyArrLst) Then
                    MsgBox("Unable to load reader list from database", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, FrmTitle)
                    LOG.WriteErrLog(0, "frmLift - LoadParamReaderList : Failed to retrieve info from Reader table <" & SQLQuery & ">")
                    Exit Sub
                Else
                    For k As Integer = 0 To MyArrLst.Count - 1

                        Dim Param() As String = Split(MyArrLst.Item(k), "|")
                        Dim ReaderTag As String = Param(0)
                        Dim UnitNo As String = GetReaderUnitNo(ReaderTag)
                        If UnitNo.Length < 3 Then UnitNo = UnitNo.PadLeft(3, "0")

                        bCmdCorrect = CheckCmdCorrect("PINSendPINCode", ReaderTag)
                        If bCmdCorrect Then
                            ' This branch writes to the set the code is stored under.
                            Dim strCmd As String = QueuePrioMed & "," & UnitNo & "CPA" & GetPinSetNo(txtDevSet_PIN_Code.Text.Trim) & txtDevSet_PIN_Code.Text.Trim
                            SendCmd(strCmd)
                        End If
                    Next
                End If
            End If
            ' Written whenever no exception or early exit occurred, even when nothing was checked
            ' and no command went out.
            Call AuditTrail("Send PIN Codes to doors", "PIN Code", "Upload PIN Code")
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmDeviceSettings - PINSendPINCode : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Targets readers the same way as PINSendPINCode, but puts "0000" in the code slot, blanking
    ''' that set on each controller. The PIN_Codes row is kept. Example: priority 5, unit "12", set
    ''' "03" gives "5,012CPA030000".
    ''' </summary>
    Private Sub PINRemovePINCode(ByVal mode As String)
        Dim bCmdCorrect As Boolean
        Dim DB As New clsDB.clsDatabase
        DB.DBServer = DBPath
        Try

            If mode = "S" Then
                For a As Integer = 0 To clbDevSet_PIN_Rdr.CheckedItems.Count - 1
                    Dim strReader As String = clbDevSet_PIN_Rdr.CheckedItems.Item(a).ToString
                    bCmdCorrect = CheckCmdCorrect("PINRemovePINCode", strReader)
                    If bCmdCorrect Then
                        Dim ReaderTag As String = clbDevSet_PIN_Rdr.CheckedItems.Item(a).ToString
                        Dim UnitNo As String = GetReaderUnitNo(ReaderTag)
                        ' Padded once per reader, before the inner loop over the checked codes.
                        If UnitNo.Length < 3 Then UnitNo = UnitNo.PadLeft(3, "0")
                        For b As Integer = 0 To clbPinCode.CheckedItems.Count - 1
                            If Not clbPinCode.CheckedItems.Item(b).ToString.Trim = "" Then
                                Dim strCmd As String = QueuePrioMed & "," & UnitNo & "CPA" & GetPinSetNo(Mid(clbPinCode.CheckedItems.Item(b).ToString.Trim, 1, 4)) & "0000"
                                SendCmd(strCmd)
                            End If
                        Next
                    End If
                Next
            Else

                Dim SQLQuery As String = "SELECT ReaderTag From Reader WHERE ControllerType ='01' or ControllerType ='02' " & _
                    "or ControllerType ='05' or ControllerType = '08'"
                Dim MyArrLst As New ArrayList
                If Not DB.ExecuteSQLQuery(SQLQuery, MyArrLst) Then
                    MsgBox("Unable to load reader list from database", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, FrmTitle)
                    LOG.WriteErrLog(0, "frmLift - LoadParamReaderList : Failed to retrieve info from Reader table <" & SQLQuery & ">")
                    Exit Sub
                Else
                    For k As Integer = 0 To MyArrLst.Count - 1

                        Dim Param() As String = Split(MyArrLst.Item(k), "|")
                        Dim ReaderTag As String = Param(0)
                        Dim UnitNo As String = GetReaderUnitNo(ReaderTag)
                        If UnitNo.Length < 3 Then UnitNo = UnitNo.PadLeft(3, "0")
                        bCmdCorrect = CheckCmdCorrect("PINRemovePINCode", ReaderTag)
                        If bCmdCorrect Then
                            ' The set number comes from the code now shown in the text box, so the
                            ' row must still exist; otherwise "00" is sent.
                            Dim strCmd As String = QueuePrioMed & "," & UnitNo & "CPA" & GetPinSetNo(txtDevSet_PIN_Code.Text.Trim) & "0000"
                            SendCmd(strCmd)
                        End If
                    Next
                End If
            End If

            ' Recorded after every reader has been processed, whether or not any command was sent.
            Call AuditTrail("PIN codes removed from doors", "PIN Codes", "Remove PIN Codes")
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmDeviceSettings - PINRemovePINCode : " & ex.Message)
        End Try
    End Sub

#End Region

#Region "Door Timezone"

    ''' <summary>
    ''' Opens the timezone selection dialog for the selected grid row, whose cell 0 holds the door
    ''' tag and cell 1 the current timezones. Car-park controllers are refused before the dialog
    ''' opens.
    ''' </summary>
    Private Sub btnDevSet_DoorTZ_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDevSet_DoorTZ_Edit.Click

        Try
            If dgvDevSet_DoorTZ.RowCount > 0 Then
                ' The controller type of the door decides the refusal; "CarPark" is looked up in
                ' sReaderType by the result of DoorTZ_GetControllerType.
                If sReaderType(DoorTZ_GetControllerType(dgvDevSet_DoorTZ.CurrentRow.Cells(0).Value)) = "CarPark" Then
                    MsgBox("Car Park controllers cannot have other timezone except for the default timezones only", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
                    Exit Sub
                End If

                Dim frmTZ As New frmDoorTZSelection
                frmTZ.QueryCtrlType_MF = QueryCtrlType_MF
                frmTZ.DoorTag = dgvDevSet_DoorTZ.CurrentRow.Cells(0).Value
                ' The timezones are stored as one ", "-separated string, so "A, B" becomes two
                ' entries in the dialog's DoorTZ list.
                Dim arrData() As String = Split(dgvDevSet_DoorTZ.CurrentRow.Cells(1).Value, ", ")
                For i As Integer = 0 To arrData.Length - 1
                    frmTZ.DoorTZ.Add(arrData(i))
                Next

                frmTZ.arrModule = arrModule
                frmTZ.DBPath = DBPath
                frmTZ.User = User
                ' The dialog is modal, so the grid reload below runs only after it closes,
                ' whatever the user did in it.
                frmTZ.ShowDialog(Me)
                frmTZ.Dispose()
                MsgBox("Make sure to resend the new setting to all cards for changes to take effect!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                LoadDoorTZ()
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmDeviceSettings - btnDevSet_DoorTZ_Edit_Click : " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the controller type of a reader tag, after passing it through RetrieveControllerTag.
    ''' The result is "" when the query fails or no row matches.
    ''' </summary>
    Public Function DoorTZ_GetControllerType(ByVal ControllerTag As String) As String
        Dim ret As String = ""
        Dim SQL As String = "SELECT ControllerType FROM Reader WHERE ReaderTag = '" & Replace(ControllerTag, "'", "''") & "'"
        Dim Param() As String
        Dim MyArrLst As New ArrayList
        Dim DB As New clsDB.clsDatabase
        DB.DBServer = DBPath
        If DB.ExecuteSQLQuery(SQL, MyArrLst) Then
            If MyArrLst.Count > 0 Then
                ' Only the first matching row is used, and its first pipe-delimited field is
                ' trimmed before conversion.
                Param = MyArrLst(0).ToString().Split(New Char() {"|"c})
                ret = RetrieveControllerTag(Param(0).Trim())
            End If
        End If

        Return ret
    End Function

#End Region

End Class
