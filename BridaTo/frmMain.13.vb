' Runs the main client window of an access-control console: the constructor builds shared lists
' and queues, runs first-time setup when needed, checks the database connection and schema
' version, and shows the login dialog, recording the outcome in LoginOK. frmMain_Load then closes
' the window when LoginOK is False, and frmMain_Shown starts the session. While running, the
' window looks up card holders, writes audit-trail and login rows, counts down and retries server
' reconnects, and opens settings, card and report dialogs from the toolbar. Each dialog is
' disposed right after ShowDialog returns. FormClosing decides whether a close goes straight
' through or asks first, using MyFirstLogin, Shutdown and ByPassDlgBox.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Transaction DataGridView Resizing
    Private Sub ControlGridRows(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgvMain_Trans_System.RowsAdded, dgvMain_Trans_Door.RowsAdded, dgvMain_Trans_Alert.RowsAdded, dgvMain_Trans_All.RowsAdded
        ' Runs after every add to any of the four transaction grids, but acts only when the count
        ' reaches exactly 500. A burst that adds several rows at once could pass 500 without this
        ' handler ever seeing that value.
        If sender.Rows.Count = 500 Then
            RemoveTransaction(sender)
            ' Lets the UI process pending messages after RemoveTransaction, before further rows
            ' arrive.
            System.Windows.Forms.Application.DoEvents()
        End If

    End Sub
#Region "Load Card Information"
    ''' <summary>
    ''' Finds the staff number and name for a card, checking the card type first. If the query fails
    ''' or no card row exists, neither ByRef output is assigned, so callers keep whatever values
    ''' they passed in.
    ''' </summary>
    Private Sub GetCardInformation(ByVal CardNo As String, ByRef User_StaffNo As String, ByRef User_StaffName As String)
        Dim strSQL As String = ""
        Dim alResults As New ArrayList
        Dim strArrData() As String = Nothing

        ' With CardDigit "1" the number is zero-padded to ten digits before lookup, e.g. "123"
        ' becomes "0000000123". CLng throws on non-numeric text or values above Int64 range.
        If CardDigit = "1" Then CardNo = String.Format("{0:0000000000}", CLng(CardNo))

        ' Doubling single quotes keeps the card number inside the quoted SQL literal. Only
        ' CardType is selected, so field 0 of the first row is the type.
        strSQL = "SELECT CardType FROM Cards WHERE CardNo = '" & Replace(CardNo, "'", "''") & "'"
        If SQL.ExecuteSQLQuery(strSQL, alResults) Then
            If alResults.Count > 0 Then
                ' Result rows come back as "|"-separated strings, and only the first row is read.
                strArrData = alResults(0).ToString.Split("|")
                ' Only the exact type "TMP", after trimming, goes to the temporary-card lookup.
                ' Any other type, including an empty one, is treated as a staff card.
                If strArrData(0).Trim = "TMP" Then
                    Call GetTempCardInformation(CardNo, User_StaffNo, User_StaffName)
                Else
                    Call GetUserCardInformation(CardNo, User_StaffNo, User_StaffName)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Resolves a temporary card to the staff member it is lent to. Either kind of failure, a
    ''' failed query or no matching row, gives an empty staff number and the marker name "&lt;Unused
    ''' Temporary Card&gt;".
    ''' </summary>
    Private Sub GetTempCardInformation(ByVal TempCardNo As String, ByRef User_StaffNo As String, ByRef User_StaffName As String)

        Dim strSQL As String = ""
        ' The join needs a Cards row whose TmpCardNo is this card and whose StaffNo matches the
        ' TempCard row. DISTINCT removes repeats, but if several staff still match, only the first
        ' row is used.
        strSQL = "SELECT DISTINCT Cards.StaffNo, Personnel.Name FROM Cards" & _
                    " INNER JOIN TempCard ON Cards.TmpCardNo = TempCard.CardNo AND Cards.StaffNo = TempCard.StaffNo" & _
                    " INNER JOIN Personnel ON Cards.StaffNo = Personnel.StaffNo" & _
                    " WHERE TempCard.CardNo = '" & Replace(TempCardNo, "'", "''") & "'"
        Dim alResults As New ArrayList
        If SQL.ExecuteSQLQuery(strSQL, alResults) Then
            If alResults.Count > 0 Then
                ' Field 0 is StaffNo and field 1 is Name, in the order of the SELECT list.
                Dim strArrData() As String = alResults(0).ToString.Split("|")
                User_StaffNo = strArrData(0).Trim
                User_StaffName = strArrData(1).Trim
            Else
                User_StaffNo = ""
                User_StaffName = "<Unused Temporary Card>"
            End If
        Else
            User_StaffNo = ""
            User_StaffName = "<Unused Temporary Card>"
        End If

    End Sub
    ''' <summary>
    ''' Resolves a staff card through the Personnel table. Unlike the temporary-card lookup, both
    ''' outputs are blank when the query fails or finds no row.
    ''' </summary>
    Private Sub GetUserCardInformation(ByVal CardNo As String, ByRef User_StaffNo As String, ByRef User_StaffName As String)
        Dim strSQL As String = "SELECT Cards.StaffNo, Personnel.Name" & _
                " FROM Cards INNER JOIN Personnel ON Cards.StaffNo = Personnel.StaffNo" & _
                " WHERE Cards.CardNo = '" & Replace(CardNo, "'", "''") & "'"
        Dim alResults As New ArrayList
        If SQL.ExecuteSQLQuery(strSQL, alResults) Then
            If alResults.Count > 0 Then
                Dim strArrData() As String = alResults(0).ToString.Split("|")
                User_StaffNo = strArrData(0).Trim
                User_StaffName = strArrData(1).Trim
            Else
                User_StaffNo = ""
                User_StaffName = ""
            End If
        Else
            User_StaffNo = ""
            User_StaffName = ""
        End If

    End Sub
#End Region
    'Constructor
    Public Sub New()
        ' Every collection and helper is created before InitializeComponent and the dialogs below,
        ' so code they trigger never finds these members set to Nothing.
        SQL = New clsDB.clsDatabase
        LOG = New clsLogs.clsLogs
        CmdArgs = New ArrayList
        DevStat = New ArrayList
        ColorList = New ArrayList
        CardTypeColor = New ArrayList
        MsgFromServer = New Queue
        CmdToServer = New Queue
        SysRunning = True
        mycc = New LORVARENSecureClientConfig
        LoginOK = False
        ReconnectCounter = 0
        Key = "ITGSW01100000000000000000"
        TransCode = New String() {"Default", "Valid In", "Valid Out", "Invalid In", "Invalid Out", _
                                  "Valid Pin", "Invalid Pin", "Door Force Open Alarm", "Door Left Open Alarm", "Push Button", _
                                  "Buffer Overwrite", "Add Card", "Delete Card", "Reset", "Cold Start", _
                                  "Wrong Time Zone", "Antipassback Error", "Wrong Customer Code", "Error Read", "Zone Alarm", _
                                  "Duress Alarm", "Security On", "Security Off", "Interlock", "Zone 2 Alarm", _
                                  "AC Fail", "AC Back", "Card Expired", "Card DB Checking Off - Valid In", "Card DB Checking Off - Valid Out"}
        Attd = New ArrayList
        Card = New ArrayList
        Device = New ArrayList
        Map = New ArrayList
        Report = New ArrayList
        Sys = New ArrayList
        Timer = New ArrayList
        Timezone = New ArrayList
        Me.CarPark = New ArrayList
        Me.Lift = New ArrayList
        GAPB = New ArrayList
        Shutdown = False
        PerformingRelogin = False
        ByPassDlgBox = False
        CardNo = New ArrayList
        CardType = New ArrayList
        StaffNo = New ArrayList
        StaffName = New ArrayList
        PINCode = New ArrayList
        ReaderTag = New ArrayList
        UnitNo = New ArrayList
        ControllerType = New ArrayList
        TerminalServer = New ArrayList
        CommunicationType = New ArrayList
        FloorPlanTag = New ArrayList
        IPAddress = New ArrayList
        Car1 = New ArrayList
        Car2 = New ArrayList
        Car3 = New ArrayList
        PhotoTag = New ArrayList
        CPCards = New ArrayList
        bBackFwdButton = False
        FrmTitle = "MAIS 2 Client"
        DeptDesc = New ArrayList
        FlrAcc = New ArrayList
        fCPark = New CarPark.fCPark
        Visitor = New ArrayList
        CountReaderDown = 1
        fFireDec = New frmDevEventConfig.frmFireEvac
        fEventSetup = New frmDevEventConfig.frmEventSetup
        MsgRunning = True
        LicenseMode = "0000000"
        arrModule = New ArrayList
        fAlmTrigg = New frmAlarm_Triggered.frmAlarm_Triggered
        fUnregCards = New frmUnregCards

        ' Any exception from here on is only logged, and LoginOK keeps the False set above, so
        ' frmMain_Load then closes the window.
        Try
            InitializeComponent()

            ' DoEvents lets the splash screen paint before the thread sleeps for 600 ms.
            frmSplash.Show(Me)
            Application.DoEvents()
            System.Threading.Thread.Sleep(600)
            Dim SecureCliCfg As New LORVARENSecureClientConfig.LORVARENCliParam
            Dim frmLogin As New frmLogin

            Dim VersionCheckDone As Boolean = False
            ' CheckArguments reads CmdArgs, so the arguments must be copied in first.
            For Each str As String In My.Application.CommandLineArgs
                CmdArgs.Add(str)
            Next

            Call CheckArguments()
            ' When the config file is missing, setup runs first so LoadConfigParam has a file to
            ' read. A failed connection after that stops construction with LoginOK False.
            If Not My.Computer.FileSystem.FileExists(Application.StartupPath & "\ClientConfig.xml") Then
                ' !--------------------------------------------------------------------------------! '
                'Load Initial System Setup
                ' !--------------------------------------------------------------------------------! '
                Dim fSysSetup As New frmSystemSetup.frmSysSetup
                fSysSetup.CrtUser = User
                fSysSetup.InitialLogin = True
                fSysSetup.CurrentAppPath = Application.StartupPath
                fSysSetup.ShowDialog(Me)
                fSysSetup.BringToFront()
                fSysSetup.Dispose()

                ' The config is reloaded after the dialog so any server path saved during setup is
                ' used.
                SecureCliCfg = mycc.LoadConfigParam(Application.StartupPath)
                SQL.DBServer = SecureCliCfg.VelraVikSQLPath
                ' !--------------------------------------------------------------------------------! '

                If SQL.CheckDBConnection() = False Then
                    MsgBox("Database connection failed!", MsgBoxStyle.Exclamation, "")
                    LoginOK = False
                    Exit Sub
                End If
            Else
                ' An existing config is used directly. The setup dialog appears only if the
                ' connection test then fails.
                SecureCliCfg = mycc.LoadConfigParam(Application.StartupPath)
                SQL.DBServer = SecureCliCfg.VelraVikSQLPath

                ' Check connection to Database
                If SQL.CheckDBConnection() = False Then
                    ' Connection to Database failed
                    MsgBox("Database connection failed!", MsgBoxStyle.Exclamation, "")

                    ' !--------------------------------------------------------------------------------! '
                    'Load Initial System Setup
                    ' !--------------------------------------------------------------------------------! '
                    Dim fSysSetup As New frmSystemSetup.frmSysSetup
                    fSysSetup.CrtUser = User
                    fSysSetup.InitialLogin = True
                    fSysSetup.CurrentAppPath = Application.StartupPath
                    fSysSetup.ShowDialog(Me)
                    fSysSetup.Dispose()

                    ' The connection is not tested again here. The version check below is the next
                    ' use of the new server path.
                    SecureCliCfg = mycc.LoadConfigParam(Application.StartupPath)
                    SQL.DBServer = SecureCliCfg.VelraVikSQLPath
                    ' !--------------------------------------------------------------------------------! '
                Else
                    ' Connection to Database passed
                End If
            End If

            ' MyFirstLogin stays True until frmMain_Load finishes, so a close before then passes
            ' through FormClosing with no logout prompt.
            frmLogin.Initial = True
            MyFirstLogin = True
            ' The version check repeats after a successful update, so the login dialog only opens
            ' once the schema matches. VersionCheckDone is set before the dialog, so the login is
            ' shown once, whatever its result.
            While Not (VersionCheckDone)
                ' Declining the update, or an update after which the version still doesn't match,
                ' exits with LoginOK False. That also skips the dispose and the loads further
                ' down.
                If Not CheckDBVersion() Then
                    If MsgBox("Database Version or Revision not compatible for this application. " & vbNewLine & "Do you want to update the database now?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, FrmTitle) = MsgBoxResult.Yes Then
                        ' Perform DB update
                        Call PerformDBUpdate()
                        If Not CheckDBVersion() Then
                            ' DB update failed
                            LoginOK = False
                            VersionCheckDone = True
                            Exit Sub
                        Else
                            ' DB update successfull
                            ' continue to next step
                        End If

                    Else
                        LoginOK = False
                        VersionCheckDone = True
                        Exit Sub
                    End If
                Else
                    VersionCheckDone = True
                    ' Only an OK result from the login dialog sets LoginOK. Any other result
                    ' leaves the window to be closed in frmMain_Load.
                    If frmLogin.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        LoginOK = True
                    Else
                        LoginOK = False
                    End If
                End If
            End While
            ' Disposed here, on this thread, like the report list (see ButtonReport).
            frmLogin.Dispose()

            ' Floor-plan readers and card/personnel data load only when construction reaches this
            ' point without exiting early.
            Call LoadFloorPlanReader()
            Call LoadCardsPersonnel()

        Catch ex As Exception
            LOG.WriteErrLog(ELogType.PROGRAM, "frmMain - New : " & ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Keeps the transaction grids sized to the form on every resize, including maximize and
    ''' restore.
    ''' </summary>
    Private Sub frmMain_MaxMin(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        TransDataGridViewResize()
    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The window stays hidden while Load decides whether a session exists at all.
        Me.Visible = False
        System.Windows.Forms.Application.DoEvents()

        ' A failed setup, version check or login closes the splash screen and this form. Because
        ' MyFirstLogin is still True, FormClosing allows the close without asking.
        If LoginOK = False Then
            frmSplash.Close()
            Me.Close()
            Me.Dispose()
            Exit Sub
        End If
        ' From here on, closing the window goes through the Shutdown and ByPassDlgBox checks in
        ' FormClosing.
        MyFirstLogin = False
    End Sub

    Private Sub frmMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' The grid height grows with its rows, 22 px each plus 40: 10 rows give 260 px. The width
        ' is 16 px less than the panel.
        dgvMain_Trans_All.Size = New Size(pnlTransAll.Size.Width - 16, dgvMain_Trans_All.RowCount * 22 + 40)
        ' Picking index 0 raises SelectedIndexChanged when the index changes, which clicks
        ' tsmMain_Trans before StartUp runs.
        tscboTrans.SelectedIndex = 0
        Call StartUp()
        Call LoadCPTagResource()
    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Three close paths: before login ends, the close always proceeds; with Shutdown set, the
        ' lists are cleared and the close proceeds; otherwise the logout dialog decides, unless
        ' ByPassDlgBox skips it.
        Try
            If MyFirstLogin Then
                e.Cancel = False
                ' Continue with closing form
            Else
                If Shutdown = True Then
                    SysRunning = False
                    e.Cancel = False
                    ' ClearArrayList runs only on this path, not after a shutdown chosen in the
                    ' dialog below or a bypassed close.
                    Call ClearArrayList()
                Else
                    If ByPassDlgBox = False Then
                        ' Index 1 is the same option tsbtnShutdown preselects. Cancel in the
                        ' dialog keeps the window open.
                        frmLogout.CmbBoxOption.SelectedIndex = 1
                        If frmLogout.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
                            e.Cancel = True
                            frmLogin.Focus()
                        Else
                            ' The dialog may have set Shutdown. If it did not, e.Cancel is left as
                            ' it came in.
                            If Shutdown = True Then
                                SysRunning = False
                                e.Cancel = False
                            End If
                        End If
                    Else
                        ' A bypassed close stops the running flag without showing the dialog.
                        SysRunning = False
                        e.Cancel = False
                    End If
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ELogType.PROGRAM, "frmMain - frmMain_FormClosing : " & ex.Message)
        End Try
    End Sub

#Region "Map"
    Private Sub btnMain_Map_Refresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMain_Map_Refresh.Click
        ' Refreshing works only when a level-1 node, a direct child of the root, is selected. The
        ' order is map info, then map image, then device icons, then readers, all for
        ' CurrentFlrPlan.
        If tvMain_Map.SelectedNode.Level = 1 Then
            Call RetrieveFloorMapInfo(CurrentFlrPlan)
            Call RetrieveFloorPlanMap(CurrentFlrPlan)
            Call LoadDeviceIcon()
            Call LoadFloorPlanReader()
        End If
    End Sub

    Private Sub btnMain_Map_DesignMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMain_Map_DesignMap.Click
        Try
            tsmMain_MapDesign.PerformClick()
            tsbtnHistory.Visible = False
            ' In mode 1, map back/forward navigation is turned off while designing.
            If CurrentMode = 1 Then
                picMain_Map_Back.Enabled = False
                picMain_Map_Forward.Enabled = False
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ELogType.PROGRAM, "frmMain - btnMain_Map_DesignMap_Click : " & ex.Message)
        End Try
    End Sub
#End Region

#Region "Status Strip"
    Private Sub tsslMain_NetworkStatus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsslMain_NetworkStatus.Click
        Try
            ' A manual reconnect starts only when CtlState is not 7. It resets the retry counter
            ' and stops the timer countdown, but unlike the timer path it does not call
            ' RequestKey.
            If wsckClient.CtlState <> 7 And Not wsckClient.CtlState = 7 Then
                Call ReconnectToServer()
                bReconnectSvr = False
                ReconnectCounter = 0
                tsslMain_StatusMsg.Text = "Reconnecting..."
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ELogType.PROGRAM, "frmMain  - tsslMain_NetworkStatus_Click: " & ex.Message)
        End Try
    End Sub

    Private Sub tmrMain_Reconnect_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrMain_Reconnect.Tick
        Try
            ' A countdown driven by ticks: with ReconnectDelay 3, the ticks show 3, 2, 1 and 0,
            ' and the fourth tick also reconnects. Clearing bReconnectSvr stops further attempts
            ' until it is set again.
            If bReconnectSvr Then
                tsslMain_StatusMsg.Visible = True
                tsslMain_StatusMsg.Text = "Trying to reconnect " & ReconnectCounter & " of " & MaxReconnect & " in " & ReconnectDelay & " seconds"
                If Not ReconnectDelay = 0 Then
                    ReconnectDelay -= 1
                Else
                    tsslMain_StatusMsg.Text = "Reconnecting..."
                    bReconnectSvr = False
                    ' The counter goes up before the attempt, so the status text on later
                    ' countdowns shows how many attempts have already been made.
                    ReconnectCounter += 1
                    Call ReconnectToServer()
                    Call RequestKey()
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ELogType.PROGRAM, "frmMain - tmrMain_Reconnect_Tick : " & ex.Message)
        End Try
    End Sub
#End Region

#Region "Transaction"
    ''' <summary>
    ''' Writes one audit row through a separate database object pointed at the same server. Failures
    ''' are shown and logged, never thrown, and the connection is closed in Finally.
    ''' </summary>
    Private Sub AuditTrail(ByVal Data As String, ByVal Form As String, ByVal Action As String)
        ' Collect Workstation (PC's Name)
        Dim strSQLWorkstation As String = My.Computer.Name

        ' VALUES is positional, so the table's columns must follow this order: date (yyyyMMdd),
        ' time (HHmmss, e.g. 2:05:09 PM gives "140509"), user, data, workstation, form, action.
        Dim SQLCmd As String = "INSERT INTO AuditTrail VALUES ('" & DateTime.Now.ToString("yyyyMMdd") & "', '" & DateTime.Now.ToString("HHmmss") & "', '" & Replace(User, "'", "''") & "', '" & Replace(Data, "'", "''") & "','" & Replace(strSQLWorkstation, "'", "''") & "','" & Replace(Form, "'", "''") & "','" & Replace(Action, "'", "''") & "')"

        Dim SQLtrail As New clsDB.clsDatabase
        SQLtrail.DBServer = SQL.DBServer
        Try
            If SQLtrail.ExecuteSQLCommand(SQLCmd) = False Then
                MsgBox("Unable to insert data into Audit Trail", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(ELogType.PROGRAM, "frmMain - AuditTrail : " & _
                                "Failed to insert info to AuditTrail table <" & SQLCmd & ">")
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ELogType.PROGRAM, "frmMain - AuditTrail : " & ex.Message)
        Finally
            SQLtrail.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Deletes every SystemUserLogin row for the current user on this computer name. A failed
    ''' delete is shown and logged, and the connection is closed in Finally.
    ''' </summary>
    Private Sub RemoveUserLogin()
        Dim SQLCmd As String = "DELETE FROM SystemUserLogin " & _
                                    "WHERE SystemUser = '" & Replace(User, "'", "''") & "' AND Workstation = '" & Replace(My.Computer.Name, "'", "''") & "'"
        Dim SQLWorkstation As New clsDB.clsDatabase
        SQLWorkstation.DBServer = SQL.DBServer
        Try
            If SQLWorkstation.ExecuteSQLCommand(SQLCmd) = False Then
                MsgBox("Unable to remove user login from database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(ELogType.PROGRAM, "frmMain - RemoveUserLogin : " & _
                                "Failed to delete info from SystemUserLogin table <" & SQLCmd & ">")
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ELogType.PROGRAM, "frmMain - RemoveUserLogin : " & ex.Message)
        Finally
            SQLWorkstation.Close()
        End Try
    End Sub

    Private Sub tscboTrans_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tscboTrans.SelectedIndexChanged
        ' Maps combo positions 0, 1 and 2 to the matching view menu items. Any other index does
        ' nothing.
        Select Case tscboTrans.SelectedIndex
            Case 0
                tsmMain_Trans.PerformClick()

            Case 1
                tsmMain_TransMap.PerformClick()

            Case 2
                tsmMain_TransList.PerformClick()

        End Select
    End Sub

#End Region

#Region "Toolbar"

    Private Sub tsbtnCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnCard.Click
        ButtonCard()
    End Sub

    Private Sub tsbtnPersonnel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnPersonnel.Click
        ButtonPersonnel()
    End Sub

    Private Sub ButtonPersonnel()
        ' Opens the card dialog prepared with set mode 1. Cards and personnel are reloaded after
        ' it closes, so edits made there show in the main window.
        Dim NewCard As New frmCards.frmCards
        NewCard.MaxReader = MaxReader
        NewCard.CardDigit = CardDigit
        Call PrepareLoadCardSet(NewCard, 1)
        NewCard.ShowDialog(Me)
        NewCard.Dispose()
        Call LoadCardsPersonnel()
    End Sub

    Private Sub tsbtnUpDownLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnUpDownLoad.Click
        ButtonUploadRemove()
    End Sub

    Private Sub tsbtnTempCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnTempCard.Click
        ButtonTempCard()
    End Sub

    Private Sub tsbtnDevSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnDevSet.Click
        ButtonDevSet()
    End Sub
    Private Sub ButtonDevSet()
        Dim NewDeviceSet As New frmDeviceSettings.frmDeviceSettings
        NewDeviceSet.User = User
        NewDeviceSet.QueryCtrlType_CP = CtrlType_CP
        NewDeviceSet.QueryCtrlType_D = CtrlType_D
        NewDeviceSet.QueryCtrlType_MF = CtrlType_MF
        NewDeviceSet.QueryCtrlType_MFR = CtrlType_MFR
        NewDeviceSet.QueryCtrlType_L = CtrlType_L
        ' Mode 1 is the full settings view, given controller types and modules. ButtonDevParameter
        ' opens the same form with mode 0 and passes only the user.
        Call PrepareLoadDevSet(NewDeviceSet, 1)
        NewDeviceSet.arrModule = arrModule
        NewDeviceSet.ShowDialog(Me)
        NewDeviceSet.Dispose()
    End Sub

    Private Sub tsbtnDoorParam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnDoorParam.Click
        ButtonDevParameter()
    End Sub
    Private Sub ButtonDevParameter()
        Dim NewDeviceSet As New frmDeviceSettings.frmDeviceSettings
        NewDeviceSet.User = User
        Call PrepareLoadDevSet(NewDeviceSet, 0)
        NewDeviceSet.ShowDialog(Me)
        NewDeviceSet.Dispose()
    End Sub

    Private Sub tsbtnArea_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnArea.Click
        ButtonArea()
    End Sub

    Private Sub tsbtnRpt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnRpt.Click
        ButtonReport()
    End Sub
    Private Sub ButtonReport()
        Dim ReportViewer As New frmRptViewer
        ' The report dialog gets the same database server and lookup lists as the main window, not
        ' copies it loads on its own.
        ReportViewer.DBPath = SQL.DBServer
        ReportViewer.Attd = Attd
        ReportViewer.QueryCtrlType_L = CtrlType_L
        ReportViewer.QueryDevType_CP = DevType_CP
        ReportViewer.QueryDevType_D = DevType_D
        ReportViewer.QueryCtrlType_CP = CtrlType_CP
        ReportViewer.QueryCtrlType_MF = CtrlType_MF
        ReportViewer.QueryCtrlType_MFR = CtrlType_MFR
        ReportViewer.arrModule = arrModule
        ReportViewer.CPersonnel = CPersonnel
        ReportViewer.CPosition = CPosition
        ReportViewer.CDepartment = CDepartment
        ReportViewer.CStaff = CStaff
        ReportViewer.ShowDialog(Me)
        ' Disposed here, on this thread: under Mono a dialog left to the finalizer lays out its owner
        ' from the finalizer thread, which ends the client.
        ReportViewer.Dispose()
    End Sub

    Private Sub tsbtnLogout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnLogout.Click
        ' The shared logout dialog is reused. Index 0 preselects logout, while the shutdown button
        ' preselects index 1.
        frmLogout.CmbBoxOption.SelectedIndex = 0
        frmLogout.ShowDialog(Me)
    End Sub

    Private Sub tsbtnShutdown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnShutdown.Click
        frmLogout.CmbBoxOption.SelectedIndex = 1
        frmLogout.ShowDialog(Me)
    End Sub
#End Region

#Region "Startup Parameter"
    Private Sub CheckArguments()
        Dim intIndex As Integer = CmdArgs.IndexOf("-debug")
        ' Only the first "-debug" counts, and it needs a value after it: "-debug admin" sets
        ' LoginArg to "admin". A trailing "-debug" with no value is ignored.
        If intIndex > -1 AndAlso intIndex + 1 < CmdArgs.Count Then
            Me.LoginArg = CmdArgs(intIndex + 1)
        End If
    End Sub

#End Region

#Region "Status Strip"
    Private Sub tsslMain_Key_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsslMain_Key.MouseHover
        ttMain.Hide(stMain)
        ' Any open tooltip is hidden first. The tip then appears 5 px left of and 20 px above the
        ' cursor, converted from screen to status-strip coordinates.
        Dim pt As New Point(MousePosition.X - 5, MousePosition.Y - 20)
        pt = stMain.PointToClient(pt)
        ttMain.Show(tsslMain_Key.ToolTipText, stMain, pt)
    End Sub
    Private Sub tsslMain_Key_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsslMain_Key.MouseLeave
        ttMain.Hide(stMain)
    End Sub
    Private Sub tsslMain_Alarm_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsslMain_Alarm.MouseHover
        ttMain.Hide(stMain)
        Dim pt As New Point(MousePosition.X - 5, MousePosition.Y - 20)
        pt = stMain.PointToClient(pt)
        ' Shows AlarmCount rather than the label's own tooltip text.
        ttMain.Show(AlarmCount, stMain, pt)
    End Sub

    Private Sub tsslMain_Alarm_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsslMain_Alarm.MouseLeave
        ttMain.Hide(stMain)
    End Sub

    Private Sub tsslMain_NetworkStatus_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsslMain_NetworkStatus.MouseHover

        ttMain.Hide(stMain)
        Dim pt As New Point(MousePosition.X - 5, MousePosition.Y - 20)
        pt = stMain.PointToClient(pt)
        ttMain.Show(tsslMain_NetworkStatus.ToolTipText, stMain, pt)
    End Sub

    Private Sub tsslMain_NetworkStatus_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsslMain_NetworkStatus.MouseLeave
        ttMain.Hide(stMain)
    End Sub
#End Region

#Region "Show Location"

    ''' <summary>
    ''' With an area tag, the map tree moves to that area's floor plan before the device is shown.
    ''' </summary>
    Public Sub ShowLocation(ByVal AreaTag As String, ByVal DevTag As String)
        ShowMap(AreaTag)
        ShowDevice(DevTag)
    End Sub

    ''' <summary>
    ''' Without an area tag, MoveToFlrPlan finds the floor plan from the device tag.
    ''' </summary>
    Public Sub ShowLocation(ByVal DevTag As String)
        MoveToFlrPlan(DevTag)
        ShowDevice(DevTag)
    End Sub

    Private Sub ShowMap(ByVal AreaTag As String)
        Dim strSQL As String = "SELECT FlrPlanTag From Area " & _
                                     "WHERE AreaTag = '" & Replace(AreaTag, "'", "''") & "'"
        Dim alResults As New ArrayList
        Dim SQLDB As New clsDB.clsDatabase
        SQLDB.DBServer = SQL.DBServer
        Try
            ' A failed query is shown and logged, and the method returns. The Finally block still
            ' closes the connection.
            If SQLDB.ExecuteSQLQuery(strSQL, alResults) = False Then
                MsgBox("Unable to retrieve floor plan information from the database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(ELogType.PROGRAM, "frmMain - ShowMap : " & _
                                "Failed to retrieve info from Area table <" & strSQL & ">")
                Return
            End If
            If alResults.Count > 0 Then
                Dim strArrData() As String = Split(alResults.Item(0), "|")

                Dim childNode As New TreeNode
                ' Only children of the first root node are searched, by exact text match with the
                ' area's FlrPlanTag. The first match is selected.
                For Each Node As TreeNode In tvMain_Map.Nodes(0).Nodes
                    If Node.Text = strArrData(0) Then
                        childNode = Node
                        Exit For
                    End If
                Next
                tvMain_Map.SelectedNode = childNode
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ELogType.PROGRAM, "frmMain - ShowMap : " & ex.Message)
        Finally
            SQLDB.Close()
        End Try
    End Sub

#End Region

End Class
