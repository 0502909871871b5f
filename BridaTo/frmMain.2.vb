' Keeps the form's six parallel card lists (CardNo, StaffNo, CardType, StaffName, FlrAcc,
' DeptDesc) in step with add, remove and staff-refresh notices, and handles the main menu. Most
' menu handlers build a dialog, hand it the database server, the logged-in user, shared lookup
' objects, control-type queries and callbacks such as QueueCommand, show it modally and dispose
' it. Some handlers then reload main-form state, for example LoadCardsPersonnel after card dialogs
' close, or the settings checks after system setup is cancelled. Other handlers only switch which
' split-container panels are visible, or put the map into design mode.
Imports System.Data.SqlClient
Imports ITGSW01CliConfig
Imports CarPark

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The six lists are one table stored by column: row i of every list describes the same card,
    ''' so every branch here must change all lists at the same index or none. Type 1 adds or
    ''' overwrites a card, 2 removes one by card number, 3 rewrites name and department for a staff
    ''' number, and any other Type does nothing. Any exception, such as a record with too few
    ''' fields, is logged rather than rethrown, so the caller never learns the update failed.
    ''' </summary>
    Private Sub RefreshCardsInfo(ByVal Type As Integer, ByVal Value As String)
        Try

            Dim sArray() As String
            Dim CardNoRow As Integer
            Dim sData() As String
            Select Case Type 'Add = 1; Removed = 2; Refresh Staff = 3
                Case 1
                    ' A record like "C1|S9|2|Lee|F3|HR" yields six fields, index 0 to 5; a record
                    ' with fewer fields throws IndexOutOfRangeException when a missing index is
                    ' read.
                    sArray = Value.Split("|"c) 'Value = cardno | StaffNo | CardType | StaffName | FlrAcc | DeptDesc
                    ' IndexOf finds the first match only, but this branch adds a card number only
                    ' when it is absent, so rows added here never share a card number. The lists
                    ' do not change between these lookups, so every IndexOf returns the same row.
                    If CardNo.IndexOf(sArray(0)) >= 0 Then 'CardNo Exist
                        StaffNo(CardNo.IndexOf(sArray(0))) = sArray(1)
                        CardType(CardNo.IndexOf(sArray(0))) = sArray(2)
                        StaffName(CardNo.IndexOf(sArray(0))) = sArray(3)
                        FlrAcc(CardNo.IndexOf(sArray(0))) = sArray(4)
                        DeptDesc(CardNo.IndexOf(sArray(0))) = sArray(5)
                    Else
                        ' Reading sArray(5) before any Add means a short record throws while all
                        ' six lists are still untouched, so a failed add never leaves the lists
                        ' with different lengths.
                        Dim sDeptDesc As String = sArray(5)
                        CardNo.Add(sArray(0))
                        StaffNo.Add(sArray(1))
                        CardType.Add(sArray(2))
                        StaffName.Add(sArray(3))
                        FlrAcc.Add(sArray(4))
                        DeptDesc.Add(sDeptDesc)
                    End If
                ' Here Value is a bare card number, not a pipe-separated record; an unknown card
                ' number is ignored.
                Case 2
                    If CardNo.IndexOf(Value) >= 0 Then
                        CardNoRow = CardNo.IndexOf(Value)
                        ' RemoveAt runs at the same index on all six lists, so later rows shift up
                        ' together and stay aligned.
                        CardNo.RemoveAt(CardNoRow)
                        StaffNo.RemoveAt(CardNoRow)
                        CardType.RemoveAt(CardNoRow)
                        StaffName.RemoveAt(CardNoRow)
                        FlrAcc.RemoveAt(CardNoRow)
                        DeptDesc.RemoveAt(CardNoRow)
                    End If
                Case 3
                    ' Staff refresh records carry three fields. Only the first row whose StaffNo
                    ' matches is rewritten, so if one staff number holds several cards, the other
                    ' rows keep their old name and department. An unknown staff number changes
                    ' nothing.
                    sData = Value.Split("|"c) 'Value = Staffno | StaffName | Dept
                    If StaffNo.IndexOf(sData(0)) >= 0 Then 'StaffNo Exist
                        ' With only two fields, the name is written before the read of sData(2)
                        ' throws and the error is logged.
                        StaffName(StaffNo.IndexOf(sData(0))) = sData(1)
                        DeptDesc(StaffNo.IndexOf(sData(0))) = sData(2)
                    End If
            End Select
        Catch ex As Exception
            ' Errors go to the form's error log with the method name in front; nothing is shown to
            ' the user.
            LOG.WriteErrLog(ErrorLog.ErrorType.Form, "frmMain - " & _
                    "RefreshCardsInfo : " & ex.Message)
        End Try

    End Sub

#Region "Menu"
    ''' <summary>
    ''' Logout and shutdown share the frmLogout dialog; only the preselected option differs, 0 here
    ''' and 1 for shutdown.
    ''' </summary>
    Private Sub tsmMain_Logout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMain_Logout.Click

        frmLogout.CmbBoxOption.SelectedIndex = 0
        frmLogout.ShowDialog(Me)
        ' Runs after the modal logout dialog closes, moving focus to the login form.
        frmLogin.Focus()

    End Sub

    ''' <summary>
    ''' Same dialog as logout, with option 1 preselected.
    ''' </summary>
    Private Sub tsmMain_ShutDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMain_ShutDown.Click

        frmLogout.CmbBoxOption.SelectedIndex = 1
        frmLogout.ShowDialog(Me)
    End Sub
#End Region

#Region "Transaction"
    ''' <summary>
    ''' Clearing both collapse flags shows both transaction panels; collapsing Panel2 of scMain_TV
    ''' hides the map design area.
    ''' </summary>
    Private Sub tsmMain_Trans_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMain_Trans.Click

        scMain_TransList.Panel1Collapsed = False
        scMain_TransList.Panel2Collapsed = False
        scMain_TV.Panel2Collapsed = True
    End Sub

    ''' <summary>
    ''' A SplitContainer lets only one panel be collapsed, so collapsing Panel2 also expands Panel1
    ''' if it was collapsed.
    ''' </summary>
    Private Sub tsmMain_TransMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMain_TransMap.Click

        scMain_TransList.Panel2Collapsed = True
    End Sub

    Private Sub tsmMain_TransList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMain_TransList.Click
        ' Collapsing Panel1 also uncollapses Panel2, so only Panel2 stays visible.
        scMain_TransList.Panel1Collapsed = True
    End Sub

#End Region

#Region "System"
    ''' <summary>
    ''' The dialog gets the current user, the database server and the Sys object. It is disposed
    ''' right after the modal call returns.
    ''' </summary>
    Private Sub tsmMain_SysUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMain_SysUser.Click

        Dim frmSysUsr As New frmSysUser.frmSysUser 'With SQL
        frmSysUsr.CrtUser = User
        frmSysUsr.DBPath = SQL.DBServer
        frmSysUsr.Sys = Sys
        With frmSysUsr
            .ShowDialog(Me)
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Every branch disposes the setup dialog. The OK branch restarts the application, and the
    ''' other branch reloads settings-driven state in the main form.
    ''' </summary>
    Private Sub tsmMain_SysConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMain_SysConfig.Click

        Dim frmSysConfig As New frmSystemSetup.frmSysSetup
        frmSysConfig.CrtUser = User
        frmSysConfig.InitialLogin = False
        ' The SendCmd delegate lets the setup dialog put commands on this form's command queue.
        frmSysConfig.SendCmd = AddressOf QueueCommand
        frmSysConfig.CurrentAppPath = Application.StartupPath
        frmSysConfig.arrModule = Me.arrModule

        ' On OK the flag is set before Application.Restart, so anything reading ByPassDlgBox while
        ' Restart closes the forms sees True. Exit Sub keeps the reload calls below from running
        ' during the restart.
        If frmSysConfig.ShowDialog(Me) = DialogResult.OK Then
            ByPassDlgBox = True
            Application.Restart()
            frmSysConfig.Dispose()
            Exit Sub
        End If
        frmSysConfig.Dispose()

        ' Reached only when the dialog closes without OK. These calls reload alarm alert, alarm
        ' trigger, auto-logout, car park tag and card-digit state from the current configuration.
        GetAlarmMsgAlertOnOff()
        CheckAlarmTrigList()
        CheckAutoLogout()
        LoadCPTagResource()
        CheckCardNumDigit()
    End Sub

    Private Sub tsmMain_SysGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMain_SysGroup.Click

        ' The shared CPersonnel, CStaff, CDepartment and CPosition objects are passed in, along
        ' with the user and the module list.
        Dim frmSysGroup As New frmSysGroupSettings.frmSysGroupSettings 'With SQL

        frmSysGroup.DBPath = SQL.DBServer
        frmSysGroup.CrtUser = User
        frmSysGroup.CPersonnel = CPersonnel
        frmSysGroup.CStaff = CStaff
        frmSysGroup.CDepartment = CDepartment
        frmSysGroup.CPosition = CPosition
        frmSysGroup.arrModule = arrModule
        With frmSysGroup
            .ShowDialog(Me)
            .Dispose()
        End With
    End Sub

    Private Sub tsmMain_TransColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMain_TransColor.Click

        Dim frmColor As New frmTransColor.frmTransColor  'With SQL
        With frmColor
            .DBPath = SQL.DBServer
            .crtUser = User
            ' RefreshColor is handed over as a callback, so the colour dialog can make the main
            ' form pick up changed transaction colours.
            .TransColor = AddressOf RefreshColor
            .ShowDialog(Me)
            .Dispose()
        End With
    End Sub
#End Region

#Region "Cards"
    Private Sub tsmMain_Card_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMain_Card.Click

        ButtonCard()

    End Sub
    ''' <summary>
    ''' Shared by the Card menu item. PrepareLoadCardSet fills the card dialog in mode 0; the
    ''' department and position items use modes 2 and 3. LoadCardsPersonnel reloads card data after
    ''' the dialog closes. Any exception is shown in a message box, and an exception before Dispose
    ''' leaves the dialog undisposed.
    ''' </summary>
    Private Sub ButtonCard()
        Try
            Dim frmCard As New frmCards.frmCards
            frmCard.MaxReader = MaxReader
            frmCard.CardDigit = CardDigit
            'Prepare Load Card list
            PrepareLoadCardSet(frmCard, 0)
            frmCard.ShowDialog(Me)
            frmCard.Dispose()
            LoadCardsPersonnel()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub tsmMain_UploadRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMain_UploadRemove.Click

        ButtonUploadRemove()
    End Sub
    ''' <summary>
    ''' Passes the three queue priorities, the car park and MF control-type queries, the module list
    ''' and QueueCommand, so the dialog can queue its card upload and remove commands at the
    ''' priorities it picks.
    ''' </summary>
    Private Sub ButtonUploadRemove()
        Dim frmDwnCard As New frmDownloadCard.frmDownloadCard  'With SQL
        With frmDwnCard
            .DBPath = SQL.DBServer
            .User = User
            .QueuePrioLow = QueuePrio.LowPrio
            .QueuePrioMed = QueuePrio.MedPrio
            .QueuePrioHigh = QueuePrio.HghPrio
            .QueryCtrlType_CP = CtrlType_CP
            .QueryCtrlType_MF = CtrlType_MF
            .arrModule = arrModule
            .SendCmd = AddressOf QueueCommand
            .CardDigit = CardDigit
            .ShowDialog(Me)
            .Dispose()
        End With
    End Sub
    Private Sub tsmMain_CardType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMain_CardType.Click

        Dim frmCT As New frmCardType.frmCardType  'With SQL
        With frmCT
            ' LoadCardTypeColorList is handed over as a callback, so card type colour changes can
            ' be reloaded in the main form.
            .RefreshCardTypeColor = AddressOf LoadCardTypeColorList
            .DBPath = SQL.DBServer
            .Card = Card
            .ShowDialog(Me)
            .Dispose()
        End With
    End Sub

#End Region

#Region "Personnel"
    Private Sub tsmMain_LocateCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMain_LocateCard.Click

        ' ShowLocation is passed as the Area callback. This ShowDialog call passes no owner,
        ' unlike the other dialogs here.
        Dim frmCardLoc As New frmCardLocation.frmCardLocation  'With SQL
        With frmCardLoc
            .DBPath = SQL.DBServer
            .CardDigit = CardDigit
            .Area = AddressOf ShowLocation
            .ShowDialog()
            .Dispose()
        End With

    End Sub
    Private Sub tsmMain_Personnel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMain_Personnel.Click

        'Prepare Load Personnel Info
        ButtonPersonnel()

    End Sub
    Private Sub tsmMain_TempCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMain_TempCard.Click

        ButtonTempCard()
    End Sub
    Private Sub ButtonTempCard()
        Dim frmTemp As New frmTempCard.frmTempCard  'With SQL
        With frmTemp
            .DBPath = SQL.DBServer
            .User = User
            .CardDigit = CardDigit
            .QueryCtrlType_MFR = CtrlType_MFR
            .QueryCtrlType_MF = CtrlType_MF
            .QueuePrioMed = QueuePrio.MedPrio
            .SendCmd = AddressOf QueueCommand
            .CPersonnel = CPersonnel
            .CStaff = CStaff
            .CPosition = CPosition
            .CDepartment = CDepartment
            .ShowDialog(Me)
            .Dispose()
        End With
    End Sub
    Private Sub tsmMain_Department_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMain_Department.Click

        ' Opens the same card dialog as ButtonCard but in mode 2, then reloads card data after it
        ' closes.
        Dim frmCard As New frmCards.frmCards
        frmCard.MaxReader = MaxReader
        frmCard.CardDigit = CardDigit
        PrepareLoadCardSet(frmCard, 2)
        frmCard.ShowDialog(Me)
        frmCard.Dispose()
        LoadCardsPersonnel()

    End Sub
    Private Sub tsmMain_Position_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMain_Position.Click


        Dim frmCard As New frmCards.frmCards
        frmCard.MaxReader = MaxReader
        frmCard.CardDigit = CardDigit
        ' Mode 3 of the card dialog; the rest matches the department handler.
        PrepareLoadCardSet(frmCard, 3)
        frmCard.ShowDialog(Me)
        frmCard.Dispose()
        LoadCardsPersonnel()

    End Sub
    Private Sub tsmBlock_Ext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMain_BlockExt.Click

        'Prepare Load Personnel Info
        Dim frmBlock As New frmBlockExt.frmBlock  'With SQL
        ' Gets the same user, card-digit, MFR and MF query, medium-priority and QueueCommand setup
        ' as the temp card dialog, but none of the shared personnel objects.
        With frmBlock
            .DBPath = SQL.DBServer
            .User = User
            .CardDigit = CardDigit
            .QueryCtrlType_MFR = CtrlType_MFR
            .QueryCtrlType_MF = CtrlType_MF
            .QueuePrioMed = QueuePrio.MedPrio
            .SendCmd = AddressOf QueueCommand
            .ShowDialog(Me)
            .Dispose()
        End With

    End Sub
#End Region

#Region "Device"
    Private Sub tsmMain_DoorParam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMain_DoorParam.Click

        ButtonDevParameter()

    End Sub
    Private Sub tsmMain_DevSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMain_DevSettings.Click
        'Prepare Load Device SetUp
        ButtonDevSet()

    End Sub
    ''' <summary>
    ''' PIN code always loads device settings mode 2. The door items pick modes that depend on the
    ''' LiftLimit module: door access 2 or 3, time zone 3 or 4, holiday 4 or 5. So with LiftLimit,
    ''' PIN code and door access open the same mode.
    ''' </summary>
    Private Sub tsmMain_PINCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMain_PINCode.Click

        Dim frmDevSet As New frmDeviceSettings.frmDeviceSettings
        PrepareLoadDevSet(frmDevSet, 2)

        ' The module list is set after PrepareLoadDevSet has run; each device-settings handler
        ' uses this order.
        frmDevSet.arrModule = arrModule
        frmDevSet.ShowDialog(Me)
        frmDevSet.Dispose()
    End Sub
    Private Sub tsmMain_DoorAcc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMain_DoorAcc.Click
        Dim frmDevSet As New frmDeviceSettings.frmDeviceSettings
        ' With LiftLimit present door access uses mode 2, and without it mode 3.
        If Me.arrModule.IndexOf("LiftLimit") >= 0 Then
            PrepareLoadDevSet(frmDevSet, 2)
        Else
            PrepareLoadDevSet(frmDevSet, 3)
        End If

        frmDevSet.arrModule = arrModule
        frmDevSet.ShowDialog(Me)
        frmDevSet.Dispose()
    End Sub
    Private Sub tsmMain_DoorTZ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMain_DoorTZ.Click

        'Prepare Device SetUp Form
        Dim frmDevSet As New frmDeviceSettings.frmDeviceSettings
        ' Time zone uses mode 3 with LiftLimit and 4 without it.
        If Me.arrModule.IndexOf("LiftLimit") >= 0 Then
            PrepareLoadDevSet(frmDevSet, 3)
        Else
            PrepareLoadDevSet(frmDevSet, 4)
        End If
        frmDevSet.arrModule = arrModule
        frmDevSet.ShowDialog(Me)
        frmDevSet.Dispose()
    End Sub
    Private Sub tsmMain_Holiday_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMain_Holiday.Click

        Dim frmDevSet As New frmDeviceSettings.frmDeviceSettings
        ' Holiday uses mode 4 with LiftLimit and 5 without it.
        If Me.arrModule.IndexOf("LiftLimit") >= 0 Then
            PrepareLoadDevSet(frmDevSet, 4)
        Else
            PrepareLoadDevSet(frmDevSet, 5)
        End If
        frmDevSet.arrModule = arrModule
        frmDevSet.ShowDialog(Me)
        frmDevSet.Dispose()
    End Sub
#End Region

#Region "Setting"
    Private Sub tsmMain_Timer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMain_Timer.Click

        ' Gets only the user and the database server; the time zone dialog below gets only the
        ' server.
        Dim frmTmr As New frmTimer.frmTimer 'With SQL
        frmTmr.User = User
        frmTmr.DBPath = SQL.DBServer
        frmTmr.ShowDialog(Me)
        frmTmr.Dispose()

    End Sub
    Private Sub tsmMain_Timezone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMain_Timezone.Click

        Dim frmTmz As New frmTimezone.frmTZ  'With SQL
        frmTmz.DBPath = SQL.DBServer
        frmTmz.ShowDialog(Me)
        frmTmz.Dispose()

    End Sub
    Private Sub tsmMain_GAPB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMain_GAPB.Click
        ' Gets the GAPB object, three control-type queries, the user, CStaff and the module list.
        Dim frmGapb As New frmGAPB.frmGAPB

        With frmGapb
            .DBPath = SQL.DBServer
            .GAPB = GAPB
            .QueryCtrlType_CP = CtrlType_CP
            .QueryCtrlType_D = CtrlType_D
            .QueryCtrlType_MF = CtrlType_MF
            .User = User
            .CStaff = CStaff
            .arrModule = arrModule
            .ShowDialog(Me)
            .Dispose()
        End With
        ' Queued after the dialog closes, whether or not anything was changed in it.
        QueueCommand("XCCRGP")

    End Sub
#End Region

#Region "Lift"
    Private Sub tsmMain_LiftFlrZone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMain_LiftFlrZone.Click

        ' All three frmLift handlers pass the same server, queries, Lift object and modules and
        ' differ in SelTab: 1 here, 3 for individual floor release, 2 for floor access.
        Dim frmLift As New Lift.frmLift  'With SQL
        With frmLift
            .DBPath = SQL.DBServer
            .QueryCtrlType_L = CtrlType_L
            .QueryCtrlType_MF = CtrlType_MF
            .Lift = Me.Lift
            .SelTab = 1
            .arrModule = arrModule
            .ShowDialog(Me)
            .Dispose()

        End With
    End Sub

    Private Sub tsmMain_IndFlrRelease_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMain_IndFlrRelease.Click

        Dim frmLift As New Lift.frmLift  'With SQL
        With frmLift
            .DBPath = SQL.DBServer
            .QueryCtrlType_L = CtrlType_L
            .QueryCtrlType_MF = CtrlType_MF
            .Lift = Me.Lift
            .SelTab = 3
            .arrModule = arrModule
            ' Only the floor release tab gets QueueCommand, so only it can queue commands from
            ' this dialog.
            .SendCmd = AddressOf QueueCommand
            .ShowDialog(Me)
            .Dispose()

        End With

    End Sub
    Private Sub tsmMain_Flrsel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMain_FlrSel.Click

        ' The floor selection and floor zone dialogs are separate forms that get only the server,
        ' the Lift object and the module list.
        Dim frmFlrSel As New Lift.frmFlrSelection 'With SQL
        With frmFlrSel
            .DBPath = SQL.DBServer
            .Lift = Me.Lift
            .arrModule = arrModule
            .ShowDialog(Me)
            .Dispose()
        End With

    End Sub
    Private Sub tsmMain_FlrZone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMain_Flrzone.Click

        Dim frmFlrZone As New Lift.frmFloorZone 'With SQL
        With frmFlrZone
            .DBPath = SQL.DBServer
            .arrModule = arrModule
            .Lift = Me.Lift
            .ShowDialog(Me)
            .Dispose()
        End With

    End Sub

    Private Sub tsmMain_FlrAcc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMain_FlrAcc.Click

        Dim frmLift As New Lift.frmLift  'With SQL
        With frmLift
            .DBPath = SQL.DBServer
            .QueryCtrlType_L = CtrlType_L
            .QueryCtrlType_MF = CtrlType_MF
            .Lift = Me.Lift
            .arrModule = arrModule
            .SelTab = 2
            .ShowDialog(Me)
            .Dispose()

        End With

    End Sub
#End Region

#Region "Time Attendance"
    Private Sub tsmMain_WorkSchd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMain_WorkSchd.Click

        ' The five time attendance items build the same dialog with the same shared objects and
        ' queries, and differ only in SelTab: 0 work schedule, 1 process data, 2 report, 3 editor,
        ' 4 reader.
        Dim frmTimeAttd As New frmTimeAttd.frmTimeAttd 'With SQL
        With frmTimeAttd
            .User = User
            .DBPath = SQL.DBServer
            .Attd = Attd
            .SelTab = 0
            .CPersonnel = CPersonnel
            .CPosition = CPosition
            .CDepartment = CDepartment
            .CStaff = CStaff
            .QueryDevType_D = DevType_D
            .QueryCtrlType_MF = CtrlType_MF
            .QueryCtrlType_MFR = CtrlType_MFR
            .ShowDialog(Me)
            .Dispose()
        End With
    End Sub
    Private Sub tsmMain_ProcData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMain_ProcData.Click

        Dim frmTimeAttd As New frmTimeAttd.frmTimeAttd  'With SQL
        With frmTimeAttd
            .User = User
            .DBPath = SQL.DBServer
            .Attd = Attd
            .SelTab = 1
            .CPersonnel = CPersonnel
            .CPosition = CPosition
            .CDepartment = CDepartment
            .CStaff = CStaff
            .QueryDevType_D = DevType_D
            .QueryCtrlType_MF = CtrlType_MF
            .QueryCtrlType_MFR = CtrlType_MFR
            .ShowDialog(Me)
            .Dispose()
        End With

    End Sub
    Private Sub tsmMain_AttdReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMain_AttdReport.Click


        Dim frmTimeAttd As New frmTimeAttd.frmTimeAttd  'With SQL
        With frmTimeAttd
            .User = User
            .DBPath = SQL.DBServer
            .Attd = Attd
            .SelTab = 2
            .CPersonnel = CPersonnel
            .CPosition = CPosition
            .CDepartment = CDepartment
            .CStaff = CStaff
            .QueryDevType_D = DevType_D
            .QueryCtrlType_MF = CtrlType_MF
            .QueryCtrlType_MFR = CtrlType_MFR
            .ShowDialog(Me)
            .Dispose()
        End With

    End Sub
    Private Sub tsmMain_AttdEditor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMain_AttdEditor.Click

        Dim frmTimeAttd As New frmTimeAttd.frmTimeAttd  'With SQL
        With frmTimeAttd
            .User = User
            .DBPath = SQL.DBServer
            .Attd = Attd
            .SelTab = 3
            .CPersonnel = CPersonnel
            .CPosition = CPosition
            .CDepartment = CDepartment
            .CStaff = CStaff
            .QueryDevType_D = DevType_D
            .QueryCtrlType_MF = CtrlType_MF
            .QueryCtrlType_MFR = CtrlType_MFR
            .ShowDialog(Me)
            .Dispose()
        End With

    End Sub
    Private Sub tsmMain_AttdReader_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMain_AttdReader.Click

        Dim frmTimeAttd As New frmTimeAttd.frmTimeAttd  'With SQL
        With frmTimeAttd
            .User = User
            .DBPath = SQL.DBServer
            .Attd = Attd
            .SelTab = 4
            .CPersonnel = CPersonnel
            .CPosition = CPosition
            .CDepartment = CDepartment
            .CStaff = CStaff
            .QueryDevType_D = DevType_D
            .QueryCtrlType_MF = CtrlType_MF
            .QueryCtrlType_MFR = CtrlType_MFR
            .ShowDialog(Me)
            .Dispose()
        End With

    End Sub
#End Region

#Region "Map and Door"
    Private Sub tsmMain_Area_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMain_Area.Click

        ButtonArea()

    End Sub

    Private Sub ButtonArea()
        ' The Map object is passed as the dialog's user access rights.
        Dim frmAr As New frmArea.frmArea  'With SQL
        With frmAr
            .DBPath = SQL.DBServer
            .User = User
            .QueryCtrltype_MF = CtrlType_MF
            .UsrAccRght = Map

            .ShowDialog(Me)
            .Dispose()
        End With
    End Sub
    ''' <summary>
    ''' Design mode hides the transaction list, shows the design panel, shows the new-door and exit
    ''' buttons, and disables refresh, design, the toolbar and the menu strip, so no other view can
    ''' be opened until design mode is left. CurrentMode 1 marks this state for the rest of the
    ''' form.
    ''' </summary>
    Private Sub tsmMain_MapDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMain_MapDesign.Click
        scMain_TransList.Panel2Collapsed = True
        scMain_TV.Panel2Collapsed = False
        btnMain_Map_NewDoor.Visible = True
        btnMain_TV_Exit.Visible = True
        btnMain_Map_Refresh.Enabled = False
        btnMain_Map_DesignMap.Enabled = False
        tsMain.Enabled = False
        msMain.Enabled = False
        CurrentMode = 1

        ' The door list for the floor plan is loaded before ChangeCMS runs.
        LoadFlrPlanDoorList()
        ChangeCMS()
        ' The Map Information panel shows the plan already on screen.
        If Not CurrentFlrPlan Is Nothing Then RetrieveFloorMapInfo(CurrentFlrPlan)

    End Sub
#End Region

#Region "Reports"
    Private Sub tsmMain_ReportGen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMain_ReportGen.Click

        ButtonReport()

    End Sub

#End Region

#Region "Car Park"
    Private Sub tsmMain_ModuleCarPark_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMain_ModuleCarPark.Click

        ' fCPark is a form field that is reused rather than created here, and it is not disposed
        ' after ShowDialog. Every property is set again on each open, so the dialog uses current
        ' values for the user, card digits and queues.
        fCPark.DBPath = SQL.DBServer
        fCPark.CardDigit = CardDigit
        fCPark.CarPark = Me.CarPark
        fCPark.SndCmd = AddressOf QueueCommand
        fCPark.CPersonnel = CPersonnel
        fCPark.CPosition = CPosition
        fCPark.CStaff = CStaff
        fCPark.CDepartment = CDepartment

        fCPark.QueuePrioLow = QueuePrio.LowPrio
        fCPark.QueuePrioMed = QueuePrio.MedPrio
        fCPark.QueuePrioHigh = QueuePrio.HghPrio

        fCPark.User = User
        fCPark.QueryCtrlType_CP = CtrlType_CP
        fCPark.QueryDevType_CP = DevType_CP
        fCPark.QueryCtrlType_MF = CtrlType_MF
        fCPark.arrModule = arrModule

        fCPark.ShowDialog(Me)

        ' Car park changes can touch card data, so the card and personnel lists are reloaded after
        ' the dialog closes.
        LoadCardsPersonnel()


    End Sub
#End Region

#Region "Alarm"
    ''' <summary>
    ''' Handles both the menu item and the status-strip alarm label.
    ''' </summary>
    Private Sub tsmMain_AlmTriggList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMain_AlmTriggList.Click, tsslMain_Alarm.Click

        ' The alarm trigger list is shown modelessly and only when hidden, so repeated clicks do
        ' not call FormControl and Show again on an open window.
        If fAlmTrigg.Visible = False Then
            fAlmTrigg.FormControl("D")
            fAlmTrigg.Show()
        End If

    End Sub
    Private Sub tsmMain_AlmAck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMain_AlmAck.Click
        With Me
            ' The acknowledge and archive dialogs both get the server, user and TransCode; only
            ' acknowledge also gets the MF control-type query.
            Dim frmAlarmAck As New frmAlarm_Ack.frmAlarm_Ack
            With frmAlarmAck
                .DBPath = SQL.DBServer
                .SysUsr = User
                .TransCode = TransCode
                .QueryCtrlType_MF = CtrlType_MF
                .ShowDialog(Me)
                .Dispose()
            End With
        End With
    End Sub

    Private Sub AlarmArchiveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlarmArchiveToolStripMenuItem.Click
        Dim frmAlarmArchive As New frmAlarm_Archive.frmAlarm_Archive
        With frmAlarmArchive
            .DBPath = SQL.DBServer
            .SysUsr = User
            .TransCode = TransCode
            .ShowDialog(Me)
            .Dispose()
        End With
    End Sub
#End Region

#Region "Devices"
    Private Sub TerminalServerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TerminalServerToolStripMenuItem.Click

        With Me
            ' Gets only the database server and the current user.
            Dim frmTermSvr As New frmTerminalSvr.frmTermSvr
            With frmTermSvr
                .DBPath = SQL.DBServer
                .CrtUser = User
                .ShowDialog(Me)
                .Dispose()
            End With
        End With

    End Sub
#End Region

#Region "Tools"
    Private Sub ImportExportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportExportToolStripMenuItem.Click

        ' Gets the server, card digits, user and module list.
        Dim frmImpExp As New ImpExpTool.frmImpExp
        frmImpExp.DBPath = SQL.DBServer
        frmImpExp.CardDigit = CardDigit
        frmImpExp.User = User
        frmImpExp.arrModule = arrModule
        frmImpExp.ShowDialog(Me)
        frmImpExp.Dispose()

    End Sub
#End Region

#Region "Help"
    Private Sub tsmMain_Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMain_Help.Click

    End Sub
    Private Sub tsmMain_About_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMain_About.Click
        ' The About dialog gets the module list and SWLicense as its license type.
        Dim frmAbt = New frmAbout 'With SQL
        frmAbt.arrModule = arrModule
        frmAbt.LicenseType = SWLicense
        frmAbt.ShowDialog(Me)
        frmAbt.Dispose()
    End Sub
#End Region

End Class
