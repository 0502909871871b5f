' Builds device command strings from database rows and sends each through SendCmd, and handles the
' buttons of the PIN code page. Each Send routine opens its own clsDatabase on DBPath and queries
' once per checked entry of clbDevSet_Dev_Rdr. It pads the reader unit number to three digits and
' prefixes QueuePrioMed plus a comma, then closes the database in Finally. The PIN buttons
' validate the text boxes and hand off to SavePINCode, DeletePINCode, PINSendPINCode,
' PINRemovePINCode and SetPINControl. They share the form fields PINMode, CurrentPINCode,
' PINCodeChecked, StaffNo and StaffName, and treat item 1 of clbPinCode as the duress alarm PIN,
' whose first four characters are the code.
Imports System.Data
Imports System.IO.Ports
Imports clsDB.clsDatabase
Imports clsLastAction
Imports clsParticipants
Imports clsTimer
Imports clsTimeZone
Imports Ctrl
Imports cLogs.clsLogs
Imports frmReport.frmRepAlarmDevSChecker
Imports cReports = frmReport.clsCommonRoutine


Partial Public Class frmDeviceSettings
    Inherits System.Windows.Forms.Form

    'PIN CODE


    'Floor Zone
    'Control Types

#Region "PIN Code Setting"
    Private Sub SendLiftFloorZone()
        Dim sSQL As String = ""
        Dim arrLFZ As New ArrayList
        Dim arrFZInfo(7) As String
        Dim arrSelInfo As ArrayList
        Dim LFZ_Setno As String
        Dim n As Integer = 0
        Dim dbFZ As New clsDB.clsDatabase
        dbFZ.DBServer = DBPath
        Try
            ' When every entry is checked, the loop starts at 1, so the first checked entry (item
            ' 0 of the list) is not sent; otherwise all checked entries are sent.
            If clbDevSet_Dev_Rdr.CheckedItems.Count = clbDevSet_Dev_Rdr.Items.Count Then n = 1
            For R = n To clbDevSet_Dev_Rdr.CheckedItems.Count - 1
                ' One row per floor zone set assigned to this lift: the set number followed by
                ' eight zone tags in Mon..Sun, Holiday order.
                sSQL = "SELECT LiftFlrZone.LiftZoneSetNo, FlrZone.MonFlrZone, FlrZone.TueFlrZone, FlrZone.WedFlrZone, " _
                       & "FlrZone.ThuFlrZone, FlrZone.FriFlrZone, FlrZone.SatFlrZone, FlrZone.SunFlrZone, FlrZone.HolFlrZone FROM LiftFlrZone INNER JOIN " _
                       & "FlrZone ON LiftFlrZone.FlrZoneTag = FlrZone.FlrZoneTag WHERE LiftTag =  '" & Replace(clbDevSet_Dev_Rdr.CheckedItems(R).ToString, "'", "''") & "'"
                arrLFZ.Clear()
                If dbFZ.ExecuteSQLQuery(sSQL, arrLFZ) = False Then
                    MsgBox("Unable to retrieve lift floor zone from database.", vbOKOnly, "MAIS Client")
                    LOG.WriteErrLog(0, "frmDeviceSettings - SendLiftFloorZone : Failed to retrieve info from LiftFlrZone table <" & sSQL & ">")
                ElseIf arrLFZ.Count > 0 Then
                    ' Reuses n as the row index; the outer For already fixed its range, so the
                    ' outer loop is not affected.
                    For n = 0 To arrLFZ.Count - 1
                        Dim ReaderUnitNo As String = GetReaderUnitNo(clbDevSet_Dev_Rdr.CheckedItems(R).ToString)
                        Dim sPrefix = ReaderUnitNo
                        If ReaderUnitNo.Length < 3 Then
                            ' Unit numbers shorter than three characters are left-padded, e.g. "7"
                            ' becomes "007"; longer ones are used unchanged.
                            sPrefix = ReaderUnitNo.PadLeft(3, "0")
                        End If
                        Dim sCmd = QueuePrioMed & "," & sPrefix & "LFZ"
                        ' Split gives nine fields. The shifts below drop the set number so indexes
                        ' 0..7 hold the eight day zone tags; e.g. "3|Z1|...|ZH" gives LFZ_Setno
                        ' "3", arrFZInfo(0) "Z1" and arrFZInfo(7) "ZH".
                        arrFZInfo = Split(arrLFZ.Item(n), "|")
                        LFZ_Setno = arrFZInfo(0)
                        arrFZInfo(0) = arrFZInfo(1)
                        arrFZInfo(1) = arrFZInfo(2)
                        arrFZInfo(2) = arrFZInfo(3)
                        arrFZInfo(3) = arrFZInfo(4)
                        arrFZInfo(4) = arrFZInfo(5)
                        arrFZInfo(5) = arrFZInfo(6)
                        arrFZInfo(6) = arrFZInfo(7)
                        arrFZInfo(7) = arrFZInfo(8)

                        ' Sets above MaxLFZSetno produce no command at all; the next row is tried.
                        If LFZ_Setno > MaxLFZSetno Then Continue For
                        sCmd = sCmd & LFZ_Setno
                        ' For each day's zone tag, looks up this lift's selection set number and
                        ' appends it as two digits. A day with no matching row appends nothing, so
                        ' the command becomes shorter.
                        For tmpCount = 0 To 7
                            sSQL = "SELECT LiftSelSetNo FROM LiftFlrSelection WHERE FlrSelTag = '" & Replace(arrFZInfo(tmpCount), "'", "''") & "' AND LiftTag = '" & Replace(clbDevSet_Dev_Rdr.CheckedItems(R).ToString, "'", "''") & "'"
                            arrSelInfo = New ArrayList
                            If dbFZ.ExecuteSQLQuery(sSQL, arrSelInfo) = False Then
                                MsgBox("Unable to retrieve lift floor selection set from database.", vbOKOnly, "MAIS Client")
                                LOG.WriteErrLog(0, "frmDeviceSettings - SendLiftFloorZone : Failed to retrieve info from LiftFlrSelection table <" & sSQL & ">")
                                ' This leaves only the day loop. The command built so far is
                                ' discarded and not sent below.
                                sCmd = Nothing
                                Exit For
                            End If
                            If arrSelInfo.Count > 0 Then
                                Dim arrStr() As String = Split(arrSelInfo(0), "|")
                                ' Set 5 is appended as "05", so with prefix "007" and set 3 the
                                ' command grows from "...,007LFZ3" to "...,007LFZ305".
                                sCmd = sCmd & String.Format("{0:00}", CInt(arrStr(0).Trim))
                            End If
                        Next
                        ' One LFZ command is sent per zone row, after all eight days have been
                        ' appended.
                        If sCmd IsNot Nothing Then SendCmd(sCmd)
                        ' Lets the form repaint between commands while many readers or rows are
                        ' processed.
                        Application.DoEvents()
                    Next n
                End If
            Next R
        Catch ex As Exception
            ' An exception is only logged, with no message box, and the remaining readers are not
            ' processed.
            LOG.WriteErrLog(0, "frmDeviceSettings - SendLiftFloorZone : " & ex.Message)
            Exit Sub
        Finally
            dbFZ.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Sends two kinds of command for each checked reader. The first is one PET command carrying
    ''' the push button timezone number. The second is up to eight PTZ commands, one per day, each
    ''' with that day's start and end time.
    ''' </summary>
    Private Sub SendPushButton()
        Dim Sql, CmdStr, ReaderTag, ReaderUnitNo As String
        Dim n As Integer = 0
        Dim arrTables As New ArrayList
        Dim arrButton As New ArrayList
        Dim arrTimer(7) As String
        Dim dbSendPB As New clsDB.clsDatabase
        dbSendPB.DBServer = DBPath
        Dim arrRdr As ArrayList
        arrRdr = New ArrayList

        Dim ButtonTimezone As String = ""
        Try
            If clbDevSet_Dev_Rdr.CheckedItems.Count = clbDevSet_Dev_Rdr.Items.Count Then n = 1
            For r = n To clbDevSet_Dev_Rdr.CheckedItems.Count - 1
                '' Timezone of the push button
                ReaderTag = clbDevSet_Dev_Rdr.CheckedItems(r).ToString.Trim
                ' EnPBTZ gives the two-digit timezone number for the PET command; UnPBTZ gives the
                ' timezone tag used to find the day timers.
                Sql = "SELECT EnPBTZ, UnPBTZ FROM Reader WHERE ReaderTag = '" & Replace(ReaderTag, "'", "''") & "'"
                arrRdr.Clear()
                ' A failure here only skips this reader. The later query failures leave the whole
                ' routine, although the Finally still closes the database.
                If dbSendPB.ExecuteSQLQuery(Sql, arrRdr) = False Then
                    MsgBox("Unable to load Push Button Timezone", MsgBoxStyle.Exclamation, "MAIS Client")
                    LOG.WriteErrLog(0, "frmDeviceSettings - SendPushButton : Failed to retrieve info from database <" & Sql & ">")
                Else
                    If arrRdr.Count > 0 Then
                        Dim arrRdrTZ() As String = Split(arrRdr.Item(0), "|")
                        ReaderUnitNo = GetReaderUnitNo(ReaderTag)
                        Dim sPrefix = ReaderUnitNo
                        ' timer cmd for push button
                        ButtonTimezone = Trim(arrRdrTZ(0)).PadLeft(2, "0") ' pad it with 0(zero)
                        Sql = "SELECT Timezone.MonTmr, Timezone.TueTmr, Timezone.WedTmr, Timezone.ThuTmr, Timezone.FriTmr, Timezone.SatTmr, Timezone.SunTmr, Timezone.HolTmr" _
                            & " FROM ReaderTimezone INNER JOIN Timezone ON ReaderTimezone.TZTag = Timezone.TZTag" _
                            & " WHERE ReaderTimezone.TZTag = '" & Replace(Trim(arrRdrTZ(1)), "'", "''") & "' AND ReaderTimezone.ReaderTag = '" & Replace(ReaderTag, "'", "''") & "'"

                        arrTables.Clear()
                        If dbSendPB.ExecuteSQLQuery(Sql, arrTables) = False Then
                            MsgBox("Unable to load timezone", MsgBoxStyle.Exclamation, "MAIS Client")
                            LOG.WriteErrLog(0, "frmDeviceSettings - SendPushButton : Failed to retrieve info from database <" & Sql & ">")
                            Exit Sub
                        End If
                        If ReaderUnitNo.Length < 3 Then
                            sPrefix = ReaderUnitNo.PadLeft(3, "0")
                        End If
                        ' The PET command is sent even when the timezone lookup returned no row,
                        ' in which case no PTZ commands follow.
                        CmdStr = QueuePrioMed & "," & sPrefix & "PET" & ButtonTimezone
                        SendCmd(CmdStr)
                        If arrTables.Count > 0 Then
                            ' The timezone row holds eight timer tags in Mon..Sun, Holiday order,
                            ' copied so each day can be looked up by DayIndex.
                            Dim arrStr() As String = Split(arrTables.Item(0), "|")
                            arrTimer(0) = arrStr(0)
                            arrTimer(1) = arrStr(1)
                            arrTimer(2) = arrStr(2)
                            arrTimer(3) = arrStr(3)
                            arrTimer(4) = arrStr(4)
                            arrTimer(5) = arrStr(5)
                            arrTimer(6) = arrStr(6)
                            arrTimer(7) = arrStr(7)
                            For DayIndex = 0 To 7
                                Sql = "SELECT Timer.StartTime01, Timer.EndTime01" _
                                      & " FROM Timer INNER JOIN ReaderTimer ON Timer.TimerTag = ReaderTimer.TimerTag" _
                                      & " WHERE ReaderTimer.TimerTag ='" & Replace(arrTimer(DayIndex), "'", "''") & "' AND ReaderTimer.ReaderTag = '" & Replace(ReaderTag, "'", "''") & "'"
                                arrButton.Clear()
                                ' Reset on every day so each day's PTZ command stands alone
                                ' instead of accumulating earlier days.
                                CmdStr = QueuePrioMed & "," & sPrefix & "PTZ" 'initial
                                If dbSendPB.ExecuteSQLQuery(Sql, arrButton) = False Then
                                    MsgBox("Unable to retrieve set timer from database", MsgBoxStyle.Exclamation)
                                    LOG.WriteErrLog(0, "frmDeviceSettings - SendPushButton : Failed to retrieve info from Timer table <" & Sql & ">")
                                    Exit Sub
                                End If
                                If arrButton.Count > 0 Then
                                    Dim arrBtnStr() As String = Split(arrButton(0), "|")
                                    'arrStr(0) = Start timing
                                    'arrStr(1) = End timing
                                    CmdStr = CmdStr & (DayIndex + 1).ToString & arrBtnStr(0) & arrBtnStr(1)
                                    SendCmd(CmdStr)
                                End If
                                Application.DoEvents()
                            Next DayIndex
                        End If
                    End If ' If arrRdr.Count > 0 Then
                End If ' If dbSendPB.ExecuteSQLQuery(Sql, arrRdr) = False Then
            Next r
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmDeviceSettings - SendPushButton() : " & ex.Message)
            Exit Sub
        Finally
            dbSendPB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Sends one CCT command per checked reader. The unit number is read straight from the Reader
    ''' table's UnitNo column rather than through GetReaderUnitNo.
    ''' </summary>
    Private Sub SendDeviceCardCount()
        Dim n As Integer = 0
        Dim dbCardNo As New clsDB.clsDatabase
        Dim ReaderTag As String = Nothing
        Dim CardNoDoor As String = Nothing
        Dim ReaderUnitNo As String = Nothing
        Dim sql As String = Nothing
        Dim CmdStr As String = Nothing
        Dim arrRdr As New ArrayList
        dbCardNo.DBServer = DBPath
        Try
            If clbDevSet_Dev_Rdr.CheckedItems.Count = clbDevSet_Dev_Rdr.Items.Count Then n = 1
            For r = n To clbDevSet_Dev_Rdr.CheckedItems.Count - 1
                ReaderTag = clbDevSet_Dev_Rdr.CheckedItems(r).ToString.Trim
                sql = "SELECT UnitNo FROM Reader WHERE ReaderTag = '" & Replace(ReaderTag, "'", "''") & "'"
                arrRdr.Clear()
                If dbCardNo.ExecuteSQLQuery(sql, arrRdr) = False Then
                    MsgBox("Unable to load device's unit number", MsgBoxStyle.Exclamation, "MAIS Client")
                    LOG.WriteErrLog(0, "frmDeviceSettings - SendDeviceCardCount : Failed to retrieve info from database <" & sql & ">")
                    ' A query failure stops the loop for all remaining readers; the Finally still
                    ' closes the database.
                    Exit Sub
                End If
                If arrRdr.Count > 0 Then
                    Dim arrRdrUnt() As String = Split(arrRdr.Item(0), "|")
                    ReaderUnitNo = Trim(arrRdrUnt(0))
                    CardNoDoor = ReaderUnitNo
                    If ReaderUnitNo.Length < 3 Then
                        CardNoDoor = ReaderUnitNo.PadLeft(3, "0")
                    End If
                    CmdStr = QueuePrioMed & "," & CardNoDoor & "CCT"
                    SendCmd(CmdStr)
                End If
            Next r
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmDeviceSettings - SendDeviceCardCount() : " & ex.Message)
            Exit Sub
        Finally
            dbCardNo.Close()
        End Try
    End Sub
    'Init control
    Private Sub btnDevSet_PIN_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDevSet_PIN_Cancel.Click
        ' SetPINControl is called with 'D', 'N' and 'E' by the Cancel/Save, Add and Edit buttons
        ' respectively.
        SetPINControl("D"c)
    End Sub

    Private Sub btnDevSet_PIN_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDevSet_PIN_Close.Click
        ' Dispose follows Close so the form's resources are released at once.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnDevSet_PIN_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDevSet_PIN_Add.Click
        ' Adding is refused once the first root node of the PIN tree holds 50 child nodes.
        If tvDevSet_PIN.Nodes(0).Nodes.Count = 50 Then
            MsgBox("The number of PIN codes have reach the maximum of 50.", MsgBoxStyle.Exclamation, "MAIS Client")
        Else
            SetPINControl("N"c)
        End If
    End Sub

    Private Sub btnDevSet_PIN_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDevSet_PIN_Edit.Click
        ' In VB, comparing a String with Nothing treats Nothing as an empty string, so an empty
        ' text box also takes the Else branch.
        If txtDevSet_PIN_Code.Text <> Nothing Then
            ' Remembered so that Save's duplicate check lets an edited PIN keep its own code.
            CurrentPINCode = txtDevSet_PIN_Code.Text
            If txtDevSet_PIN_Code.Text = Mid(clbPinCode.Items(1).ToString, 1, 4) Then
                If MsgBox("This PIN belongs to duress alarm, continue edit?", MsgBoxStyle.YesNo) = vbNo Then Exit Sub
            Else
                ' Personnel details are loaded only for ordinary PINs; the duress entry goes to
                ' edit mode without them.
                GetPINUserInfo(CurrentPINCode)
            End If
            SetPINControl("E"c)
        Else
            MsgBox("There is no PIN Code selected to be edit.", MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub btnDevSet_PIN_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDevSet_PIN_Save.Click
        If txtDevSet_PIN_Code.Text = "" Then
            MsgBox("Please key in a PIN Code.", MsgBoxStyle.Exclamation, "MAIS Client")
            txtDevSet_PIN_Code.Focus()
            Exit Sub
        End If
        If txtDevSet_PIN_Code.Text.Length <> 4 Then
            MsgBox("PIN code must be 4-digit long.", MsgBoxStyle.Exclamation, "MAIS Client")
            txtDevSet_PIN_Code.Clear()
            txtDevSet_PIN_Code.Focus()
            Exit Sub
        End If
        ' CDbl needs numeric text. Codes 0000 to 0099 are rejected, so "0099" fails and "0100" is
        ' the lowest accepted code.
        If CDbl(txtDevSet_PIN_Code.Text) <= 99 Then
            MsgBox("Hardware could not support this PIN Code. Please enter a higher level PIN Code.", MsgBoxStyle.Information)
            txtDevSet_PIN_Code.Focus()
            Exit Sub
        End If

        If txtDevSet_PIN_StaffName.Text = "" Then
            ' A PIN with an empty staff name can only be saved once a staff number has been
            ' selected.
            If StaffNo = "" And txtDevSet_PIN_StaffName.Text.Trim <> "Duress Alarm" Then
                MsgBox("Staff is not selected for this PIN!", MsgBoxStyle.Exclamation, "MAIS Client")
                btnDevSett_PIN_StfNoSel.Select()
                Exit Sub
            End If
        End If

        ' Starts at item 1, so the duress entry is included in the check and item 0 is not.
        For r = 1 To clbPinCode.Items.Count - 1

            ' Compares the first four characters of each entry. In edit mode, saving the code
            ' unchanged (e.g. 1234 kept as 1234) passes, while changing it to a code another entry
            ' starts with is refused.
            If Mid(clbPinCode.Items(r).ToString, 1, 4) = txtDevSet_PIN_Code.Text AndAlso Not (PINMode = "E" AndAlso txtDevSet_PIN_Code.Text = CurrentPINCode) Then
                MsgBox("The specified PIN code number has been used.", MsgBoxStyle.Exclamation, "MAIS Client")
                txtDevSet_PIN_Code.Focus()
                Exit Sub
            End If
        Next r

        SavePINCode()

        If PINMode = "E" Then
            ' When the staff name equals the fourteen characters starting at position 7 of the
            ' duress entry, PINSendPINCode is called with an empty mode argument instead of "S".
            If txtDevSet_PIN_StaffName.Text = Mid(clbPinCode.Items(1).ToString, 7, 14) Then
                PINSendPINCode("")
            End If
        End If
        SetPINControl("D"c)
    End Sub

    Private Sub btnDevSet_PIN_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDevSet_PIN_Delete.Click
        If txtDevSet_PIN_Code.Text = "" Then
            MsgBox("Please select a PIN to be deleted.", MsgBoxStyle.Exclamation, "MAIS Client")
            Exit Sub
        End If
        ' The duress PIN at item 1 can be edited but never deleted.
        If txtDevSet_PIN_Code.Text = Mid(clbPinCode.Items(1).ToString, 1, 4) Then
            MsgBox("Cannot delete default PIN for Duress Alarm", MsgBoxStyle.Information)
            Exit Sub
        End If
        DeletePINCode()
        ' The PIN list is reloaded so it reflects the deletion.
        LoadPINCodes()
    End Sub

    Private Sub btnDevSet_PIN_Send_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDevSet_PIN_Send.Click
        ' PINCodeChecked is a form-level count of checked PIN entries; zero means none is checked.
        If PINCodeChecked = 0 Then
            MsgBox("Please select at least 1 PIN code.", MsgBoxStyle.Exclamation, "MAIS Client")
            Exit Sub
        End If
        If clbDevSet_PIN_Rdr.CheckedItems.Count = 0 Then
            MsgBox("Please select at least 1 door.", MsgBoxStyle.Exclamation, "MAIS Client")
            Exit Sub
        End If
        PINSendPINCode("S")
    End Sub

    Private Sub btnDevSet_PIN_Remove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDevSet_PIN_Remove.Click
        Dim x As Object
        Dim r As Integer
        If PINCodeChecked = 0 Then
            MsgBox("Please select at least 1 PIN code.", MsgBoxStyle.Exclamation, "MAIS Client")
            Exit Sub
        End If
        If clbDevSet_PIN_Rdr.CheckedItems.Count = 0 Then
            MsgBox("Please select at least 1 door.", MsgBoxStyle.Exclamation, "MAIS Client")
            Exit Sub
        End If

        ' If any checked entry is the duress PIN, nothing is removed at all. Items 0 and 1 are
        ' unchecked and the checked count is reset before leaving.
        For Each x In clbPinCode.CheckedItems
            If x.ToString = clbPinCode.Items(1).ToString Then
                MsgBox("Duress alarm cannot be removed from door device.", MsgBoxStyle.Exclamation, "MAIS Client")
                For r = 0 To 1
                    clbPinCode.SetItemChecked(r, False)
                    PINCodeChecked = 0
                Next r
                Exit Sub
            End If
        Next
        PINRemovePINCode("S")
    End Sub

    Private Sub btnDevSet_PIN_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDevSet_PIN_Clear.Click
        Dim R As Integer
        If clbDevSet_PIN_Rdr.CheckedItems.Count = 0 Then
            MsgBox("Please select at least 1 reader.", MsgBoxStyle.Exclamation, "MAIS Client")
            Exit Sub
        End If
        ' Each checked door goes through CheckCmdCorrect separately for the clear command and for
        ' the duress re-send, so a door may receive either, both or neither.
        For R = 0 To clbDevSet_PIN_Rdr.CheckedItems.Count - 1
            Dim ReaderTag As String = clbDevSet_PIN_Rdr.CheckedItems(R).ToString
            If CheckCmdCorrect("PIN_Clear", ReaderTag) Then
                Dim ReaderUnitNo As String = GetReaderUnitNo(ReaderTag)
                If ReaderUnitNo.Length < 3 Then
                    ReaderUnitNo = ReaderUnitNo.PadLeft(3, "0")
                End If
                ' Unit "5" gives "005CPX".
                SendCmd(QueuePrioMed & "," & ReaderUnitNo & "CPX")
            End If
            If CheckCmdCorrect("PINSendPINCode", ReaderTag) Then
                Dim ReaderUnitNo As String = GetReaderUnitNo(ReaderTag)
                If ReaderUnitNo.Length < 3 Then
                    ReaderUnitNo = ReaderUnitNo.PadLeft(3, "0")
                End If

                ' Sent after CPX so the door again holds the duress PIN, in slot 01, after its PIN
                ' codes are cleared; e.g. "005CPA01" followed by the four-digit duress code.
                Dim sCmd = QueuePrioMed & "," & ReaderUnitNo & "CPA01" & Mid(clbPinCode.Items(1).ToString, 1, 4)
                SendCmd(sCmd)
            End If
        Next R
        ' One audit entry is written after all doors, whether or not any command was sent.
        AuditTrail("PIN code has been cleared from doors", "PIN Codes", "Clear PIN Code")
    End Sub

    Private Sub btnDevSett_PIN_StfNoSel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDevSett_PIN_StfNoSel.Click
        Dim sel As New frmDeviceSettings_SelInfo()
        sel.mode = "S_Staff"

        ' The dialog receives the form's personnel, staff, department and position objects for its
        ' "S_Staff" mode.
        sel.CPersonnel = CPersonnel
        sel.CStaff = CStaff
        sel.CDepartment = CDepartment
        sel.CPosition = CPosition
        sel.ShowDialog(Me)
        sel.Dispose()
        ' The current StaffName value is shown only after the modal dialog has closed.
        txtDevSet_PIN_StaffName.Text = StaffName
    End Sub

    Private Sub LoadPINReaderList()
        ' Two reader-type filter fragments are joined with AND after FROM Reader, and the tags are
        ' sorted.
        Dim tmpStr As String = "SELECT ReaderTag FROM Reader  " & QueryCtrlType_MF & " AND " & QueryCtrlType_D & " ORDER BY ReaderTag"
        Dim Temp() As String = Nothing
        Dim arrTables As New ArrayList
        Dim dbReader As New clsDB.clsDatabase
        dbReader.DBServer = DBPath
        Try
            If dbReader.ExecuteSQLQuery(tmpStr, arrTables) = False Then
                MsgBox("Unable to load door list from database", MsgBoxStyle.Exclamation, "MAIS Client")
                LOG.WriteErrLog(0, "frmDeviceSettings - LoadPINReaderList : Failed to retrieve info from Reader table <" & tmpStr & ">")
                Exit Sub
            End If
            ' The list is cleared only after the query succeeds, so a failed load keeps the
            ' previous entries. "All" is always item 0, ahead of the tags.
            clbDevSet_PIN_Rdr.Items.Clear()
            clbDevSet_PIN_Rdr.Items.Add("All")
            For r = 0 To arrTables.Count - 1
                Temp = Split(arrTables.Item(r), "|")
                clbDevSet_PIN_Rdr.Items.Add(Temp(0))
            Next
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmDeviceSettings - LoadPINReaderList : " & ex.Message)
            Exit Sub
        Finally
            dbReader.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns "Duress Alarm" when the PIN's set number is 1, otherwise the first personnel name
    ''' joined through StaffNo. It returns "Unknown" on a query failure, when no row is found, or on
    ''' an exception such as a non-numeric set number in CInt.
    ''' </summary>
    Private Function LoadPINCodePersonnel(ByVal PINCode As String) As String
        Dim tmpStr As String = "SELECT Personnel.Name FROM PIN_Codes INNER JOIN Personnel ON " _
                               & "PIN_Codes.StaffNo = Personnel.StaffNo WHERE PIN_Codes.PINCode = '" & Replace(PINCode, "'", "''") & "' ORDER BY PIN_Codes.PIN_SetNo"
        Dim StrSQLSetNo As String = "SELECT PIN_SetNo FROM PIN_Codes WHERE PINCode = '" & Replace(PINCode, "'", "''") & "'"
        Dim Temp() As String
        Dim arrTables As New ArrayList
        Dim dbPINCode As New clsDB.clsDatabase
        dbPINCode.DBServer = DBPath
        Try
            '' Get PIN set no -> if = 1, is Duress alarm
            If dbPINCode.ExecuteSQLQuery(StrSQLSetNo, arrTables) = False Then
                MsgBox("Unable to retrieve PIN information from database!", MsgBoxStyle.Exclamation, "MAIS Client")
                Return ("Unknown")
            End If
            If arrTables.Count > 0 Then
                Temp = Split(arrTables.Item(0), "|")
                If CInt(Temp(0)) = 1 Then
                    Return ("Duress Alarm")
                End If
            End If

            arrTables.Clear()
            If dbPINCode.ExecuteSQLQuery(tmpStr, arrTables) = False Then
                MsgBox("Unable to load PIN code personnel.", MsgBoxStyle.Exclamation, "MAIS Client")
                Return "Unknown"
            End If
            If arrTables.Count > 0 Then
                Temp = Split(arrTables.Item(0), "|")
                ' With several matching rows, the name from the lowest PIN_SetNo wins because of
                ' the ORDER BY.
                Return Temp(0)
            Else
                Return "Unknown"
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmDeviceSettings - LoadPINCodePersonnel : " & ex.Message)
            Return "Unknown"
        Finally
            dbPINCode.Close()
        End Try
    End Function

#End Region


End Class
