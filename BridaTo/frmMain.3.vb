' Handles the main form's floor-plan context menus, the reader dialogs and the startup sequence,
' and looks up names and settings from the database. Menu handlers open child dialogs and pass
' them this form's settings plus QueueCommand as a callback. When a dialog returns OK, the handler
' reloads device status and the floor plan. StartUp starts the worker threads and then waits in
' RequestKey until a license key arrives or tmrRKey times out. It then loads rights, colours and
' alarm and logout settings, in an order where later calls read flags set by earlier ones. The
' lookup helpers split the first returned row on "|" and fall back to "" or "USR" when nothing is
' found.
Imports System.Threading
Imports cERRLog.cLogs
Imports cCONST.cConst
Imports clsMAIS.modGlobal
Imports clsMAIS.modGlobalFunction
Imports CPTagResource

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Toolstrip Floor Plan Menu Item Control"

    ''' <summary>
    ''' Opens the reader dialog in edit mode for CurrentDevTag on the current map. SendCmd lets the
    ''' dialog queue controller commands through this form. cursorLocation is the point last stored
    ''' by the right-click handler on the transaction grids.
    ''' </summary>
    Private Sub tsmiMain_EditRdr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiMain_EditRdr.Click
        Dim frmEditRdr As New frmDevReader.frmDevReader
        frmEditRdr.DBPath = SQL.DBServer
        frmEditRdr.QueryCtrlType_L = CtrlType_L
        frmEditRdr.User = User
        frmEditRdr.ReaderTypeForm = "Edit"
        frmEditRdr.CurrentLoc = cursorLocation
        frmEditRdr.QueuePrioLow = QueuePrio.LowPrio
        frmEditRdr.QueuePrioMed = QueuePrio.MedPrio
        frmEditRdr.QueuePrioHigh = QueuePrio.HghPrio
        frmEditRdr.FlrPlanTag = txtMain_TV_MapID.Text
        frmEditRdr.ReaderTag = CurrentDevTag
        frmEditRdr.arrModule = arrModule
        frmEditRdr.MaxReader = CInt(MaxReader)
        frmEditRdr.SendCmd = AddressOf QueueCommand
        ' The result is captured before Dispose, so it can still be checked after the dialog is
        ' released. Only OK reloads status, icons and readers, so Cancel leaves the screen as it
        ' was.
        Dim dlgResult = frmEditRdr.ShowDialog(Me)
        frmEditRdr.Dispose()
        If dlgResult = Windows.Forms.DialogResult.OK Then
            LoadDevStat()
            LoadDeviceIcon()
            LoadFloorPlanReader()
        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected door after one or two confirmations. The second prompt appears only
    ''' when UsedByDoorAccessibility reports that the door is assigned to an access group.
    ''' </summary>
    Private Sub tsmiMain_DelRdr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiMain_DelRdr.Click
        Dim bProceed As Boolean, mRet As MsgBoxResult

        mRet = MsgBox("Do you wish to remove the selected door along with all the settings configured for it?", MsgBoxStyle.YesNo, FrmTitle)
        If mRet = MsgBoxResult.No Then
            Exit Sub
        End If

        bProceed = UsedByDoorAccessibility(CurrentDevTag)
        If bProceed Then
            mRet = MsgBox("This door is currently being assigned to one or more Door Accessibility. Deleting the door will also removed it from the assigned accessibility. Do you wish to continue?", MsgBoxStyle.YesNo, FrmTitle)
            If mRet = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        ' Selects the floor plan that holds the door while its node is still in the tree, before
        ' the device is deleted and LoadFloorPlan rebuilds the view.
        MoveToFlrPlan(CurrentDevTag)

        'Delete reader from database
        Call DeleteDevice("R"c, CurrentDevTag)

        ' Queues the command after the database delete so that the queued request follows the
        ' removal.
        QueueCommand("XCCRRL")
        AuditTrail("Device : " & CurrentDevTag, "Main Form", "Delete Reader")
        LoadFloorPlan()
        LoadDevStat()
    End Sub

    ''' <summary>
    ''' Searches only the second level of tvMain_Map (root, then floor plans, then device nodes) for
    ''' a node whose text equals DevTag. The first match makes its parent the current floor plan. If
    ''' nothing matches, CurrentFlrPlan is left unchanged. Nodes(0) must exist, or the lookup
    ''' throws.
    ''' </summary>
    Private Sub MoveToFlrPlan(ByVal DevTag As String)
        Dim bFound = False
        Dim j As Integer, k As Integer
        Dim colTV As TreeNodeCollection

        colTV = tvMain_Map.Nodes(0).Nodes

        For j = 0 To colTV.Count - 1
            For k = 0 To colTV(j).Nodes.Count - 1
                If colTV(j).Nodes(k).Text = DevTag Then
                    CurrentFlrPlan = colTV(j).Text
                    GetSelectedFlrPlan()
                    bFound = True
                    Exit For
                End If
            Next k
            ' The inner Exit For leaves only the k loop, so this flag is needed to stop the outer
            ' loop at the first match.
            If bFound Then Exit For
        Next j

        colTV = Nothing
    End Sub

    ''' <summary>
    ''' The enable/disable items on the three context menus all run the same DoEnableDisable, so a
    ''' change there affects every menu.
    ''' </summary>
    Private Sub tsmiMain_DisableOrEnable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiMain_DisableOrEnable.Click
        Call DoEnableDisable()
    End Sub

    Private Sub tsmiMain_PLRelease_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiMain_PLRelease.Click
        SendPLR(1)
    End Sub

    Private Sub tsmiMain2_DisableOrEnable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiMain2_DisableOrEnable.Click
        Call DoEnableDisable()
    End Sub

    Private Sub tsmiMain2_PLRelease_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiMain2_PLRelease.Click
        SendPLR(1)
    End Sub

    ''' <summary>
    ''' Same as the other release items, except that it passes 2 to SendPLR instead of 1.
    ''' </summary>
    Private Sub tsmiMain2_PLRelease2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiMain2_PLRelease2.Click
        SendPLR(2)
    End Sub

    Private Sub tsmiMain3_DisableOrEnable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiMain3_DisableOrEnable.Click
        Call DoEnableDisable()
    End Sub

    ''' <summary>
    ''' The door list is reloaded right after CreateReader so that the new door shows up in the
    ''' floor-plan list.
    ''' </summary>
    Private Sub tsmiMain_AddDoor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiMain_AddDoor.Click
        CreateReader()
        LoadFlrPlanDoorList()
    End Sub

#End Region

#Region "Transaction Color"

    ''' <summary>
    ''' RefreshColor is handed to the colour dialog as a callback, so the grids can be recoloured
    ''' while the dialog is still open.
    ''' </summary>
    Private Sub tsmiMain_TransColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiMain_TransColor.Click
        Dim fTransColor As New frmTransColor.frmTransColor
        fTransColor.DBPath = SQL.DBServer
        fTransColor.crtUser = User
        fTransColor.TransColor = AddressOf RefreshColor
        fTransColor.ShowDialog(Me)
        fTransColor.Dispose()
    End Sub

    ''' <summary>
    ''' One handler serves all four transaction grids. e.X and e.Y are relative to the grid that was
    ''' clicked, which is why the menu is shown against that same control. The point is kept in the
    ''' shared cursorLocation.
    ''' </summary>
    Private Sub dgvMain_Trans_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvMain_Trans_All.MouseDown, dgvMain_Trans_Door.MouseDown, dgvMain_Trans_System.MouseDown, dgvMain_Trans_Alert.MouseDown
        If e.Button <> Windows.Forms.MouseButtons.Right Then
            Exit Sub
        End If
        cursorLocation.X = e.X
        cursorLocation.Y = e.Y
        cmsMain_TransColor.Show(CType(sender, Control), cursorLocation)
    End Sub

#End Region

#Region "No Mod Context Menu"
    ''' <summary>
    ''' Opening either no-module menu sets StopDelete. tsmiMain4_DelRdr checks this flag, then
    ''' clears it.
    ''' </summary>
    Private Sub cmsNoMod_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmsNoMod.Opening
        MsgBox("The module for this device is not loaded. Make sure that the software dongle is plug in and the server is restarted before starting the client.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, FrmTitle)
        StopDelete = True
    End Sub

    Private Sub cmsMain_Trans4_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmsMain_Trans4.Opening
        MsgBox("This device can only be deleted as the module for this device is not loaded. Make sure that the software dongle is plug in and the server is restarted before starting the client.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, FrmTitle)
        StopDelete = True
    End Sub

    ''' <summary>
    ''' Deletes a door from the no-module menu. If StopDelete is set, the method refuses, resets the
    ''' flag and exits before any prompt, so the next attempt goes through the normal confirmations.
    ''' </summary>
    Private Sub tsmiMain4_DelRdr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiMain4_DelRdr.Click
        Dim bProceed As Boolean
        Dim mRet As MsgBoxResult

        If StopDelete Then
            MsgBox("The current device cannot be deleted. Please check your license,", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, FrmTitle)
            StopDelete = False
            Exit Sub
        End If

        mRet = MsgBox("Do you wish to remove the selected door along with all the settings configured for it?", MsgBoxStyle.YesNo, FrmTitle)
        If mRet = MsgBoxResult.No Then
            Exit Sub
        End If

        bProceed = UsedByDoorAccessibility(CurrentDevTag)
        If bProceed Then
            mRet = MsgBox("This door is currently being assigned to one or more Door Accessibility. Deleting the door will also removed it from the assigned accessibility. Do you wish to continue?", MsgBoxStyle.YesNo, FrmTitle)
            If mRet = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        'Delete reader from database
        Call DeleteDevice("R"c, CurrentDevTag)

        QueueCommand("XCCRRL")
        LoadFloorPlan()
        LoadDevStat()

    End Sub
#End Region

#Region "RequestKey"
    ''' <summary>
    ''' Queues a key request, then pumps the message loop until Key is 26 or 28 characters long. The
    ''' wait also ends when tmrRKey_Tick clears RetrieveKey, which acts as the timeout. Module
    ''' features are blocked and LicenseMode is reset before the wait, so until a key is checked the
    ''' client runs with nothing unlocked.
    ''' </summary>
    Private Sub RequestKey()
        Try
            Dim argo%

            QueueCommand("XCCKEY")
            RetrieveKey = True
            tmrRKey.Enabled = True

            BlockModuleFeature()

            stMain.ShowItemToolTips = False
            LicenseMode = "0000000"

            ' DoEvents keeps the UI and the tmrRKey timer responsive during the wait. The 10 ms
            ' sleep keeps the loop from spinning the CPU.
            While Key.Length <> 26 And Key.Length <> 28
                If RetrieveKey = False Then Exit While
                Application.DoEvents()
                Threading.Thread.Sleep(10)
            End While
            tmrRKey.Enabled = False
            ' A 28-character key is cut down to 26: the 7-character prefix plus characters 10
            ' onward (19 characters). Characters 8 and 9 are dropped, so both lengths go through
            ' the same checks below.
            If Key.Length = 28 Then
                Key = "ITGSW01" & Mid$(Key, 10)
            End If

            ' The licensed branch needs the ITGSW01 prefix with characters 8-9 other than "00", or
            ' the ITGSW02 prefix, and the key must have arrived before the timeout. Every other
            ' case, including a timeout with a valid-looking key, falls to the demo branch, so
            ' exactly one branch runs.
            If ((Mid$(Key, 1, 7) = "ITGSW01" And Mid$(Key, 8, 2) <> "00") Or Mid$(Key, 1, 7) = "ITGSW02") And RetrieveKey Then
                '2nd part falg 7-8 represent has key 01
                tsslMain_Key.Image = ImgLstMain_Network.Images(2)
                Call LicenseKeyChecking()
                Call StoreLicenseKey(LicenseMode)
                DisplayLicenseMSG()
            ElseIf Mid$(Key, 1, 7) <> "ITGSW01" Or (Mid$(Key, 1, 7) = "ITGSW01" And Mid$(Key, 8, 2) = "00") Or RetrieveKey = False Then
                'no hash key
                frmSplash.PicLicense.BackgroundImage = My.Resources.NoDetected
                tsslMain_Key.Image = ImgLstMain_Network.Images(3)
                tsslMain_Key.ToolTipText = "License Key Not Detected - Demo Version"
                ' Demo mode allows 4 readers and adds "Demo" to arrModule, which the child forms
                ' receive as their module list.
                MaxReader = 4
                LicenseMode = "0000000"
                arrModule.Add("Demo")
                Unblock_DoorFunction()
            End If
            Application.DoEvents()
            Threading.Thread.Sleep(2000)
            ' Fades the splash screen: argo runs from 0 to 10, so opacity steps from 1.0 down to
            ' 0.0 by 0.1 about every 100 ms.
            For argo = 0 To 10
                Application.DoEvents()
                Threading.Thread.Sleep(100)
                frmSplash.Opacity = 1 - (((argo * 10) / 100))
            Next
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmMain - RequestKey : " & ex.Message)
        Finally
            ' The splash is closed in Finally, so it goes away even if key checking throws.
            frmSplash.Close()
            frmSplash.Dispose()
        End Try
    End Sub
#End Region

#Region "Load Setting For Each Child Form"

    ''' <summary>
    ''' ByRef is not needed to set properties on the passed form. The caller's instance is the one
    ''' filled in. TabPage picks the tab the settings form opens on, and the delegates let the form
    ''' queue commands and show locations through this form.
    ''' </summary>
    Private Sub PrepareLoadDevSet(ByRef fDevSet As frmDeviceSettings.frmDeviceSettings, ByVal TabPage As Integer)
        fDevSet.DBPath = SQL.DBServer
        fDevSet.SendCmd = AddressOf QueueCommand
        fDevSet.Area = AddressOf ShowLocation
        fDevSet.SelTab = TabPage
        fDevSet.QueuePrioLow = QueuePrio.LowPrio
        fDevSet.QueuePrioMed = QueuePrio.MedPrio
        fDevSet.QueuePrioHigh = QueuePrio.HghPrio
        fDevSet.User = User
        fDevSet.QueryCtrlType_CP = CtrlType_CP
        fDevSet.QueryCtrlType_D = CtrlType_D
        fDevSet.QueryCtrlType_MF = CtrlType_MF
        fDevSet.QueryCtrlType_MFR = CtrlType_MFR
        fDevSet.QueryCtrlType_L = CtrlType_L
        fDevSet.arrModule = arrModule
        fDevSet.Device = Device
        fDevSet.CPersonnel = CPersonnel
        fDevSet.CStaff = CStaff
        fDevSet.CDepartment = CDepartment
        fDevSet.CPosition = CPosition
    End Sub

    ''' <summary>
    ''' Fills the card form with the same connection, priorities and type lists. It also passes
    ''' RefreshCardsInfo, so the form can refresh this form's card cache, and the current CardDigit
    ''' and MaxReader limits.
    ''' </summary>
    Private Sub PrepareLoadCardSet(ByRef fCard As frmCards.frmCards, ByVal TabPage As Integer)
        fCard.DBPath = SQL.DBServer
        fCard.SendCmd = AddressOf QueueCommand
        fCard.RefreshCardsInfo = AddressOf RefreshCardsInfo
        fCard.SelTab = TabPage
        fCard.QueuePrioLow = QueuePrio.LowPrio
        fCard.QueuePrioMed = QueuePrio.MedPrio
        fCard.QueuePrioHigh = QueuePrio.HghPrio
        fCard.User = User
        fCard.Card = Card
        fCard.MaxReader = CInt(MaxReader)
        fCard.CardDigit = CardDigit
        fCard.QueryCtrlType_L = CtrlType_L
        fCard.QueryCtrlType_CP = CtrlType_CP
        fCard.QueryCtrlType_MF = CtrlType_MF
        fCard.QueryCtrlType_MFR = CtrlType_MFR
        fCard.arrModule = arrModule
        fCard.CPersonnel = CPersonnel
        fCard.CStaff = CStaff
        fCard.CPosition = CPosition
        fCard.CDepartment = CDepartment
    End Sub

    ''' <summary>
    ''' The visitor form gets no database path or command callback here, only the shared visitor
    ''' data, module list, user and starting tab.
    ''' </summary>
    Private Sub PrepareLoadVisitorSet(ByRef fVisitor As frmVisitor.Visitor, ByVal TabPage As Integer)
        fVisitor.Visitor = Visitor
        fVisitor.arrModule = arrModule
        fVisitor.QueryCtrlType_L = CtrlType_L
        fVisitor.QueryCtrlType_MF = CtrlType_MF
        fVisitor.QueryCtrlType_MFR = CtrlType_MFR
        fVisitor.User = User
        fVisitor.SelTab = TabPage
    End Sub

#End Region

#Region "Get Staff Name"
    Private Function GetStaffName(ByVal StaffCardNo As String) As String
        Dim mStaffName = ""
        Try
            ' With CardDigit "1", the card number is zero-padded to 10 digits, so "1234" becomes
            ' "0000001234". A non-numeric value or one above Long range throws, and the
            ' function then returns "".
            If CardDigit = "1" Then StaffCardNo = String.Format("{0:0000000000}", CLng(StaffCardNo))
            If CdType = "TMP" Then
                Call TempStaffName(StaffCardNo)
                ' TempStaffName returns nothing directly. It leaves its result in TempCardStaffName.
                mStaffName = TempCardStaffName
            Else
                ' CardNo and StaffName are parallel lists: the index found in CardNo picks the
                ' matching name. An unknown card leaves the result "".
                If CardNo.IndexOf(StaffCardNo) >= 0 Then
                    mStaffName = StaffName(CardNo.IndexOf(StaffCardNo))
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmMain - GetStaffName : " & ex.Message)
        Finally

        End Try
        Application.DoEvents()
        Return mStaffName
    End Function
#End Region

#Region "Get Pin staff or visitor name"

#Region "Get Pin code staff no"

    ''' <summary>
    ''' Returns the StaffNo of the first row matching the PIN. A failed query shows a message and
    ''' returns Nothing, while no match or an exception returns "". Callers that compare against ""
    ''' should also treat Nothing as failure.
    ''' </summary>
    Private Function GetPINStaffNo(ByVal PINNo As String) As String
        Dim mStaffNo As String = ""
        Dim DBQuery As String
        ' Single quotes in the PIN are doubled so that the value stays inside the SQL string
        ' literal.
        DBQuery = "SELECT StaffNo FROM PIN_Codes WHERE PINCode = '" & Replace(PINNo, "'", "''") & "'"
        Dim DBRst As ArrayList
        Dim Data() As String
        Dim rDB As New clsDB.clsDatabase
        rDB.DBServer = SQL.DBServer
        Dim RecordCount As Integer
        Try
            DBRst = New ArrayList
            If rDB.ExecuteSQLQuery(DBQuery, DBRst) = False Then
                MsgBox("Unable to retrieve StaffNo from database", MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(0, "frmMain - GetPINStaffNo : Failed to retrieve StaffNo from PIN_Codes table <" & DBQuery & ">")
                Return Nothing
            End If

            RecordCount = DBRst.Count

            If RecordCount > 0 Then
                ' Rows come back as "|"-joined fields. Only one column is selected, so Data(0) is
                ' that column.
                Data = Split(DBRst(0), "|")
                mStaffNo = Data(0)
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmMain - GetPINStaffNo : " & ex.Message)
        Finally
        End Try

        Return mStaffNo
    End Function

#End Region

#Region "Get Staff Name"
    ''' <summary>
    ''' Same pattern as GetPINStaffNo, reading Name from Personnel. It returns Nothing on query
    ''' failure and "" when the staff number is unknown.
    ''' </summary>
    Private Function GetPINStaffName(ByVal StaffNo As String) As String
        Dim mStaffName As String = ""
        Dim DBQuery As String
        DBQuery = "SELECT Name FROM Personnel WHERE StaffNo = '" & Replace(StaffNo, "'", "''") & "'"
        Dim DBRst As ArrayList
        Dim Data() As String
        Dim rDB As New clsDB.clsDatabase
        rDB.DBServer = SQL.DBServer
        Dim RecordCount As Integer
        Try
            DBRst = New ArrayList
            If rDB.ExecuteSQLQuery(DBQuery, DBRst) = False Then
                MsgBox("Unable to retrieve StaffName from database", MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(0, "frmMain - GetPINStaffName : Failed to retrieve StaffName from Personnel table <" & DBQuery & ">")
                Return Nothing
            End If

            RecordCount = DBRst.Count

            If RecordCount > 0 Then
                Data = Split(DBRst(0), "|")
                mStaffName = Data(0)
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmMain - GetPINStaffName : " & ex.Message)
        Finally
        End Try

        Return mStaffName
    End Function
#End Region

#Region "Get Staff Department"

    ''' <summary>
    ''' Same pattern again for DeptTag. The first matching row wins if StaffNo is not unique.
    ''' </summary>
    Private Function GetPINStaffDept(ByVal StaffNo As String) As String
        Dim mDept As String = ""
        Dim DBQuery As String
        DBQuery = "SELECT DeptTag FROM Personnel WHERE StaffNo = '" & Replace(StaffNo, "'", "''") & "'"
        Dim DBRst As ArrayList
        Dim Data() As String
        Dim rDB As New clsDB.clsDatabase
        rDB.DBServer = SQL.DBServer
        Dim RecordCount As Integer
        Try
            DBRst = New ArrayList
            If rDB.ExecuteSQLQuery(DBQuery, DBRst) = False Then
                MsgBox("Unable to retrieve Staff Department from database", MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(0, "frmMain - GetPINStaffDept : Failed to retrieve Staff Department from Personnel table <" & DBQuery & ">")
                Return Nothing
            End If

            RecordCount = DBRst.Count

            If RecordCount > 0 Then
                Data = Split(DBRst(0), "|")
                mDept = Data(0)
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmMain - GetPINStaffDept : " & ex.Message)
        Finally
        End Try

        Return mDept
    End Function

#End Region

#End Region

#Region "Get Device Status"
    ''' <summary>
    ''' Reports a device as offline (False) only when DevStat contains the tag followed by "|0|".
    ''' For example, "R001|0|" gives False for R001. Any other status, or a tag missing from
    ''' DevStat, gives True.
    ''' </summary>
    Private Function CheckDevStat(ByVal DeviceTag As String)
        If DevStat.IndexOf(DeviceTag & "|0|") >= 0 Then
            Return False
        Else
            Return True
        End If
    End Function
#End Region

#Region "Check Triggered Alarm List"
    ''' <summary>
    ''' Public because StartUp hands it to fAlmTrigg as checkAlarmList, so the alarm form can
    ''' refresh the status-bar indicator. Any row in AlarmTriggeredList turns on the alarm icon and
    ''' its blink timer.
    ''' </summary>
    Public Sub CheckAlarmTrigList()
        Dim cDB As New clsDB.clsDatabase
        cDB.DBServer = SQL.DBServer
        Try
            If AlarmMsgAlert = True Then
                Dim DBQuery As String
                DBQuery = "SELECT * FROM AlarmTriggeredList"
                Dim DBRst As ArrayList
                DBRst = New ArrayList
                If cDB.ExecuteSQLQuery(DBQuery, DBRst) = False Then
                    MsgBox("Unable to check triggered alarm list", MsgBoxStyle.OkOnly, FrmTitle)
                    LOG.WriteErrLog(0, "frmMain - CheckAlarmTrigList : Failed to retrieve info from AlarmTriggeredList table <" & DBQuery & ">")
                    Exit Sub
                End If

                If DBRst.Count > 0 Then
                    'show toolstrip
                    tsslMain_Alarm.Visible = True
                    tmrAlarmAlert.Enabled = True
                    AlarmCount = DBRst.Count
                Else
                    tsslMain_Alarm.Visible = False
                    tmrAlarmAlert.Enabled = False
                    AlarmCount = 0

                End If
            Else
                ' With alerts off, the indicator is hidden but AlarmCount keeps its last value.
                tsslMain_Alarm.Visible = False
                tmrAlarmAlert.Enabled = False
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmMain - CheckAlarmTrigList : " & ex.Message)
        Finally
            cDB.Close()
        End Try

    End Sub
#End Region

    ''' <summary>
    ''' Reads the alert switch from the first SystemInformation row. Only the value 1 enables
    ''' alerts. No rows leaves AlarmMsgAlert unchanged, and a non-numeric value throws into the
    ''' Catch and also leaves it unchanged.
    ''' </summary>
    Private Sub GetAlarmMsgAlertOnOff()
        Dim DBQuery As String
        DBQuery = "SELECT AlmMessageAlrt FROM SystemInformation"
        Dim DBRst As ArrayList
        DBRst = New ArrayList
        Dim cDB As New clsDB.clsDatabase
        cDB.DBServer = SQL.DBServer

        Try
            If cDB.ExecuteSQLQuery(DBQuery, DBRst) = False Then
                MsgBox("Unable to retrieve On/Off of alarm message alert", MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(0, "frmMain - GetAlarmMsgAlertOnOff : Failed to retrieve info from SystemInformation table <" & DBQuery & ">")
                Exit Sub
            End If

            If DBRst.Count > 0 Then
                Dim Data() As String
                Data = Split(DBRst(0), "|")
                ' StartUp runs this before CheckAlarmTrigList and checkAlarmOnStartup, because
                ' both of those read AlarmMsgAlert.
                If CInt(Data(0)) = 1 Then
                    AlarmMsgAlert = True
                Else
                    AlarmMsgAlert = False
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmMain - GetAlarmMsgAlertOnOff : " & ex.Message)
        Finally
            cDB.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Loads the auto-logout flag and time from the first SystemInformation row.
    ''' </summary>
    Private Sub CheckAutoLogout()
        Dim DBQuery As String
        DBQuery = "SELECT AutoLogoutEnable, AutoLogoutTime FROM SystemInformation"
        Dim DBRst As ArrayList
        DBRst = New ArrayList
        Dim cDB As New clsDB.clsDatabase
        cDB.DBServer = SQL.DBServer

        Try
            If cDB.ExecuteSQLQuery(DBQuery, DBRst) = False Then
                MsgBox("Unable to auto logout info", MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(0, "frmMain - CheckAutoLogout : Failed to retrieve info from SystemInformation table <" & DBQuery & ">")
                Exit Sub
            End If

            If DBRst.Count > 0 Then
                Dim Data() As String
                Data = Split(DBRst(0), "|")
                If CInt(Data(0)) = 1 Then
                    bAutoLogout = True
                Else
                    bAutoLogout = False
                End If
                ' If the flag parses but the time does not, bAutoLogout is already set while
                ' AutoLogoutTime keeps its old value.
                AutoLogoutTime = CInt(Data(1))
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmMain - CheckAutoLogout : " & ex.Message)
        Finally
            cDB.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Startup order matters here. The threads start before RequestKey, which queues a command and
    ''' then waits for the key. The form is shown only after the settings are loaded. fAlmTrigg is
    ''' configured before checkAlarmOnStartup may show it.
    ''' </summary>
    Private Sub StartUp()
        frmSplash.DisplayWaitMsg()

        ConnectToServer()

        SysRunning = True

        'Start the thread that reads the message queue and process it
        MsgThread = New Thread(AddressOf ProcessMessage)
        ProcessQue = New Thread(AddressOf ProcessMessageQueue)
        MonitorLastInput = New Thread(AddressOf MonitorLastInputActivity)

        MsgThread.Start()
        ProcessQue.Start()
        MonitorLastInput.Start()

        Call RequestKey()
        Call SetAccessRights()
        ' SetAccessRights can dispose the form. In that case the remaining setup is skipped so
        ' that no disposed controls are touched.
        If Me.IsDisposed Then Exit Sub
        Call LoadColorList()
        Call LoadCardTypeColorList()
        Call GetEnIndivualCardType()
        Call SetFlrPlanControl("D"c)

        Call GetAlarmMsgAlertOnOff()
        Call CheckAlarmTrigList()
        Call CheckAutoLogout()
        Call CheckCardNumDigit()
        CheckUnregCardExists()

        'Show the GUI
        Me.Visible = True
        Threading.Thread.Sleep(100)
        Application.DoEvents()

        fAlmTrigg.DBPath = SQL.DBServer
        fAlmTrigg.SysUsr = User
        fAlmTrigg.TransCode = TransCode
        fAlmTrigg.checkAlarmList = AddressOf CheckAlarmTrigList

        checkAlarmOnStartup()

        'Start the user login timer
        UserLoginTimer.Start()

    End Sub

    ''' <summary>
    ''' At startup, shows the alarm form in "D" mode when alerts are on and any triggered alarm
    ''' exists, then plays the alert sound. WaitToComplete blocks the UI thread until the sound
    ''' ends.
    ''' </summary>
    Public Sub checkAlarmOnStartup()
        Dim cDB As New clsDB.clsDatabase
        cDB.DBServer = SQL.DBServer
        Try
            If AlarmMsgAlert = True Then
                Dim DBQuery As String
                DBQuery = "SELECT * FROM AlarmTriggeredList"
                Dim DBRst As ArrayList
                DBRst = New ArrayList
                If cDB.ExecuteSQLQuery(DBQuery, DBRst) = False Then
                    MsgBox("Unable to check triggered alarm list", MsgBoxStyle.OkOnly, FrmTitle)
                    LOG.WriteErrLog(0, "frmMain - checkAlarmOnStartup : Failed to retrieve info from AlarmTriggeredList table <" & DBQuery & ">")
                    Exit Sub
                End If

                If DBRst.Count > 0 Then
                    fAlmTrigg.FormMode = "D"
                    fAlmTrigg.Show()
                    My.Computer.Audio.Play(My.Resources.testingSound1, AudioPlayMode.WaitToComplete)
                End If
            Else
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmMain - CheckAlarmTrigList : " & ex.Message)
        Finally
            cDB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the card's type through the parallel CardNo and CardType lists. An unknown card or
    ''' an exception falls back to "USR".
    ''' </summary>
    Private Function GetCardType(ByVal sCardNo As String) As String
        Try
            If CardNo.IndexOf(sCardNo) >= 0 Then
                Return CardType(CardNo.IndexOf(sCardNo))
            Else
                'possible error
                Return "USR"
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmMain - GetCardType : " & ex.Message)
        Finally
        End Try
        Return "USR"
    End Function

#Region "RequestKey Timer"
    ''' <summary>
    ''' The timeout for RequestKey's wait loop. Clearing RetrieveKey ends that loop and sends the
    ''' key check to the demo branch.
    ''' </summary>
    Private Sub tmrRKey_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrRKey.Tick
        RetrieveKey = False
        tmrRKey.Enabled = False
    End Sub
#End Region

#Region "Get User Access Group"
    ''' <summary>
    ''' Returns the SysGroupTag of the first matching user. A failed query, no match or an exception
    ''' returns "". The parameter User hides the form's User member inside this function.
    ''' </summary>
    Private Function GetUserAccessGroup(ByVal User As String) As String
        Dim AccessType As String = ""
        '**************************
        'Get user's access rights
        '**************************
        Dim DBQuery = "SELECT SysGroupTag FROM SystemUser WHERE Username = '" & Replace(User, "'", "''") & "'"
        Dim DBRst As New ArrayList
        Dim Data() As String
        Dim RecordCount As Integer

        Dim rDB As New clsDB.clsDatabase
        rDB.DBServer = SQL.DBServer

        Try
            If rDB.ExecuteSQLQuery(DBQuery, DBRst) = False Then
                MsgBox("Unable to get user's access rights", MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(0, "frmMain - GetUserAccessGroup : Failed to retrieve info from SystemUser table <" & DBQuery & ">")
                Return ""
            End If

            RecordCount = DBRst.Count
            If RecordCount > 0 Then
                Data = Split(DBRst(0), "|")
                AccessType = Data(0)
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmMain - GetUserAccessGroup : " & ex.Message)
        Finally
            rDB.Close()
        End Try

        Return AccessType

    End Function
#End Region

End Class
