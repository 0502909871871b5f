' Manages the system setup form and its three tab pages: server and database, company, and system
' configuration. On load it reads the client config file, creating a default one if it is missing,
' and shows or hides controls by which module names arrModule contains. Each time a page is
' selected, its values are reloaded from the SystemInformation and UpdateDateTime tables and from
' myConfig. Save helpers write checkbox states back as '1' or '0' through the shared SQL object,
' and some then pass a short command code to SendCmd. Key-press and Leave handlers keep the
' numeric boxes to digits and clamp the retry values before they are saved.
Imports Microsoft.Win32
Imports System.Net.Mail
Imports System.IO
Imports System.Data.SqlClient
Imports LORVARENSecureClientConfig
Imports frmMyKad
Partial Public Class frmSysSetup
    Inherits System.Windows.Forms.Form

#Region "Class Methods"
    ''' <summary>
    ''' Stores the checkExpiry state in CardExpDateCheck as '1' or '0'. The two If tests are
    ''' exclusive, so exactly one UPDATE runs. The UPDATE has no WHERE clause, so it sets every
    ''' SystemInformation row; LoadSystemConfiguration reads back only the first. If the write
    ''' fails, the user is told, the statement is logged and the method returns before SendCmd, so
    ''' XCCRCX is sent only after a successful update.
    ''' </summary>
    Private Sub checkExpiryCheck()
        Try
            Dim sSQLCmd, sSSQLCmd As String

            'CardExpDateCheck
            If checkExpiry.Checked = True Then
                sSQLCmd = "UPDATE SystemInformation set CardExpDateCheck= '1' "
                If SQL.ExecuteSQLCommand(sSQLCmd) = False Then
                    MsgBox("Unable to update to the database.")
                    LOG.WriteErrLog(ERROR_LEVEL.LEVEL7, "frmSystemSetup - checkExpiryCheck : Failed to update info to SystemInformation table <" & sSQLCmd & ">")
                    Exit Sub
                End If
            End If

            If checkExpiry.Checked = False Then
                sSSQLCmd = "UPDATE SystemInformation set CardExpDateCheck= '0' "
                If SQL.ExecuteSQLCommand(sSSQLCmd) = False Then
                    MsgBox("Unable to update to the database.")
                    LOG.WriteErrLog(ERROR_LEVEL.LEVEL7, "frmSystemSetup - checkExpiryCheck : Failed to update info to SystemInfomation table <" & sSSQLCmd & ">")
                    Exit Sub
                End If
            End If

            ' 27 Feb 2010: Send update to eSACHWMgr
            SendCmd.Invoke("XCCRCX")
        Catch ex As Exception
            ' Exceptions, including any raised by SendCmd, are logged only; the user sees no
            ' message here.
            LOG.WriteErrLog(ERROR_LEVEL.LEVEL7, "frmSystemSetup - checkExpiryCheck : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as checkExpiryCheck, for AlmMessageAlrt, but no command code is sent after the
    ''' write.
    ''' </summary>
    Private Sub checkAlarmCheck()
        Try
            Dim sSQLCmd, sSSQLCmd As String

            'chkAlarmMsg
            If chkAlarmMsg.Checked = True Then
                sSQLCmd = "UPDATE SystemInformation set AlmMessageAlrt = '1' "
                If SQL.ExecuteSQLCommand(sSQLCmd) = False Then
                    MsgBox("Unable to update to the database.")
                    LOG.WriteErrLog(ERROR_LEVEL.LEVEL7, "frmSystemSetup - checkAlarmCheck : Failed to update info to SystemInformation table <" & sSQLCmd & ">")
                    Exit Sub
                End If
            End If

            If chkAlarmMsg.Checked = False Then
                sSSQLCmd = "UPDATE SystemInformation set AlmMessageAlrt = '0' "
                If SQL.ExecuteSQLCommand(sSSQLCmd) = False Then
                    MsgBox("Unable to update to the database.")
                    LOG.WriteErrLog(ERROR_LEVEL.LEVEL7, "frmSystemSetup - checkAlarmCheck : Failed to update info to SystemInfomation table <" & sSSQLCmd & ">")
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ERROR_LEVEL.LEVEL7, "frmSystemSetup - checkAlarmCheck : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern for GlobalAPB. The code XCCRGP is sent only when the UPDATE succeeds.
    ''' </summary>
    Private Sub checkAPBCheck()
        Try
            Dim sSQLCmd, sSSQLCmd As String

            'chkCfg_APB
            If chkCfg_APB.Checked = True Then
                sSQLCmd = "UPDATE SystemInformation set GlobalAPB= '1' "
                If SQL.ExecuteSQLCommand(sSQLCmd) = False Then
                    MsgBox("Unable to update to the database.")
                    LOG.WriteErrLog(ERROR_LEVEL.LEVEL7, "frmSystemSetup - checkAPBCheck : Failed to update info to SystemInformation table <" & sSQLCmd & ">")
                    Exit Sub
                End If
            End If

            If chkCfg_APB.Checked = False Then
                sSSQLCmd = "UPDATE SystemInformation set GlobalAPB= '0' "
                If SQL.ExecuteSQLCommand(sSSQLCmd) = False Then
                    MsgBox("Unable to update to the database.")
                    LOG.WriteErrLog(ERROR_LEVEL.LEVEL7, "frmSystemSetup - checkAPBCheck : Failed to update info to SystemInformation table <" & sSSQLCmd & ">")
                    Exit Sub
                End If
            End If

            ' 27 Feb 2010: Send update to eSACHWMgr
            SendCmd.Invoke("XCCRGP")

        Catch ex As Exception
            LOG.WriteErrLog(ERROR_LEVEL.LEVEL7, "frmSystemSetup - checkAPBCheck : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the enable flag and the timeout text together in one UPDATE. Both branches save the
    ''' text, so a value typed while auto logout is off is still kept.
    ''' </summary>
    Private Sub CheckAutoLogoutTime()
        Try
            Dim UpdateCmd As String
            Dim CancelCmd As String
            If chkAutoLogoutTime.Checked = True Then
                ' Single quotes are doubled so the text stays inside the SQL literal; for example,
                ' 1'5 is written as 1''5.
                UpdateCmd = "UPDATE SystemInformation set AutoLogoutEnable= '1', AutoLogoutTime = '" & Replace(txtAutoLogoutTime.Text, "'", "''") & "'"
                If SQL.ExecuteSQLCommand(UpdateCmd) = False Then
                    MsgBox("Unable to update to the database.")
                    LOG.WriteErrLog(ERROR_LEVEL.LEVEL7, "frmSystemSetup - CheckAutoLogoutTime : Failed to update info to SystemInformation table <" & UpdateCmd & ">")
                    Exit Sub
                End If
            End If

            If chkAutoLogoutTime.Checked = False Then
                CancelCmd = "UPDATE SystemInformation set AutoLogoutEnable= '0', AutoLogoutTime = '" & Replace(txtAutoLogoutTime.Text, "'", "''") & "'"
                If SQL.ExecuteSQLCommand(CancelCmd) = False Then
                    MsgBox("Unable to update to the database.")
                    LOG.WriteErrLog(ERROR_LEVEL.LEVEL7, "frmSystemSetup - CheckAutoLogoutTime : Failed to update info to SystemInformation table <" & CancelCmd & ">")
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ERROR_LEVEL.LEVEL7, "frmSystemSetup - CheckAutoLogoutTime : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the first SystemInformation row and fills the system page. Each row arrives as one
    ''' '|'-joined string, so Split index n matches the nth column of the SELECT list: 0 expiry, 1
    ''' alarm, 2 APB, 3 logout flag, 4 logout time, 5 card digit, 6 encoder type. Only the exact
    ''' text '1' counts as checked.
    ''' </summary>
    Private Sub LoadSystemConfiguration()
        Try
            Dim sSQLCmd As String
            Dim EnableExpiryCheck As String
            Dim EnableAlarmCheck As String
            Dim EnableAPBCheck As String
            Dim EnableAutoLogoutTime As String
            Dim CardNumberDigit As String
            Dim EncType As String
            Dim myRet As ArrayList
            Dim sArray() As String = Nothing

            sSQLCmd = "SELECT CardExpDateCheck, AlmMessageAlrt, GlobalAPB, AutoLogoutEnable, AutoLogoutTime, CardNumberDigit, EncoderType FROM SystemInformation"
            myRet = New ArrayList
            If SQL.ExecuteSQLQuery(sSQLCmd, myRet) = False Then
                MsgBox("Unable to load Customer Settings.")
                Exit Sub
            End If

            ' Only row 0 is used; if the query returns several rows, the rest are ignored.
            If myRet.Count > 0 Then sArray = Split(myRet.Item(0), "|", -1, CompareMethod.Binary)

            EnableExpiryCheck = sArray(0)
            If EnableExpiryCheck = "1" Then checkExpiry.Checked = True Else checkExpiry.Checked = False
            EnableAlarmCheck = sArray(1)
            If EnableAlarmCheck = "1" Then chkAlarmMsg.Checked = True Else chkAlarmMsg.Checked = False
            EnableAPBCheck = sArray(2)
            If EnableAPBCheck = "1" Then chkCfg_APB.Checked = True Else chkCfg_APB.Checked = False
            EnableAutoLogoutTime = sArray(3)
            If EnableAutoLogoutTime = "1" Then chkAutoLogoutTime.Checked = True Else chkAutoLogoutTime.Checked = False
            txtAutoLogoutTime.Text = sArray(4)
            CardNumberDigit = sArray(5)
            ' The stored value is used directly as a list position, so a stored 2 selects the
            ' third entry. A value outside the list range throws, and the Catch below logs it.
            cboCardDigit.SelectedIndex = CardNumberDigit
            ' Trimmed first, then used as a list position the same way as the card digit.
            EncType = Trim(sArray(6))
            cboEncType.SelectedIndex = EncType
        Catch ex As Exception
            LOG.WriteErrLog(ERROR_LEVEL.LEVEL7, "frmSystemSetup - LoadSystemConfiguration : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the connection fields to the config file under CurrentAppPath, together with the
    ''' current SMyKadFlag and SCPIOBoard. Those two flags must therefore be up to date before this
    ''' runs. On success myConfig is reloaded from the file, so later reads see the saved values.
    ''' </summary>
    Private Sub SaveConnectionSettings()
        If mycc.SaveConfigParams(CurrentAppPath, txtServerLoc.Text, cboConfig_SQLSvr.Text, False, False, CInt(txtMaxConnRetry.Text), CInt(txtConnRetryDelay.Text), SMyKadFlag, SCPIOBoard, CInt(nudTotalFlr_VS.Text.Trim)) = False Then
            MsgBox("Unable to save settings!")
        Else
            ' Success
            myConfig = mycc.LoadConfigParam(CurrentAppPath)
        End If
    End Sub

    ''' <summary>
    ''' Fills the retry boxes from myConfig and refreshes the two shared flags: any nonzero
    ''' EnableMyCardReader counts as on, and the board flag comes from IsEnableCP. CheckMyKadSetup
    ''' reads SMyKadFlag, so this has to run before it.
    ''' </summary>
    Private Sub LoadConnectionSettings()
        Try
            txtMaxConnRetry.Text = myConfig.MaxReconnect
            txtConnRetryDelay.Text = myConfig.ReconnectDelay
            SMyKadFlag = If((myConfig.EnableMyCardReader <> 0), True, False)
            SCPIOBoard = IsEnableCP()
        Catch ex As Exception
            LOG.WriteErrLog(ERROR_LEVEL.LEVEL7, "frmSystemSetup - LoadConnectionSettings : " & ex.Message)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Clamps on focus loss: the retry count to 1..10 and the retry delay to 5..60. Non-numeric or
    ''' empty text takes the lower bound. For example, 75 in the delay box becomes 60, and 0 in the
    ''' retry box becomes 1.
    ''' </summary>
    Private Sub txtMaxConnRetry_txtConnRetryDelay_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtConnRetryDelay.Leave, txtMaxConnRetry.Leave
        If sender.Name = txtMaxConnRetry.Name Then
            ' OrElse ensures the numeric comparison is reached only after IsNumeric succeeds, so
            ' text such as abc is never compared as a number.
            If Not IsNumeric(sender.Text) OrElse sender.Text < 1 Then
                sender.Text = 1
            ElseIf sender.Text > 10 Then
                sender.Text = 10
            End If
        ElseIf sender.Name = txtConnRetryDelay.Name Then
            If Not IsNumeric(sender.Text) OrElse sender.Text < 5 Then
                sender.Text = 5
            ElseIf sender.Text > 60 Then
                sender.Text = 60
            End If
        End If
    End Sub

#Region "frmSystemSetup Load"
    ''' <summary>
    ''' When ClientConfig.xml is missing, a default file is created and its values are shown. If
    ''' creation fails, the method returns at once and SQL.DBServer is never set. The module-based
    ''' show and hide logic runs only when the file already existed. Both paths then point
    ''' SQL.DBServer at the configured database, which every later SQL call on this form depends on.
    ''' </summary>
    Private Sub frmSystemSetup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not My.Computer.FileSystem.FileExists(CurrentAppPath & "\ClientConfig.xml") Then
            Try
                If mycc.CreateConfigFile(CurrentAppPath) = False Then
                    MsgBox("Unable to create application's configuration file!", MsgBoxStyle.Critical, "")
                    Exit Sub
                End If

                myConfig = mycc.LoadConfigParam(CurrentAppPath)
                txtServerLoc.Text = myConfig.VelraVikServerIP
                cboConfig_SQLSvr.Text = myConfig.VelraVikSQLPath
                CrtDBPath = myConfig.VelraVikSQLPath
                txtMaxConnRetry.Text = myConfig.MaxReconnect
                txtConnRetryDelay.Text = myConfig.ReconnectDelay
                nudTotalFlr_VS.Text = myConfig.BuildingFloor
            Catch ex As Exception
                LOG.WriteErrLog(ERROR_LEVEL.LEVEL7, "frmSystemSetup - frmSystemSetup_Load : " & ex.Message)
            End Try
        Else
            myConfig = mycc.LoadConfigParam(CurrentAppPath)
            txtServerLoc.Text = myConfig.VelraVikServerIP
            cboConfig_SQLSvr.Text = myConfig.VelraVikSQLPath
            CrtDBPath = myConfig.VelraVikSQLPath

            ' IndexOf needs an exact element match, so the floor count controls appear only when
            ' arrModule holds the string Visitor itself.
            If arrModule.IndexOf("Visitor") < 0 Then
                lblConfigMaxFlr.Visible = False
                nudTotalFlr_VS.Visible = False
                lblMaxFlr.Visible = False
            Else
                nudTotalFlr_VS.Text = myConfig.BuildingFloor
            End If

            If arrModule.IndexOf("Door") >= 0 Then
                chkCfg_APB.Visible = True
            End If
            chkAlarmMsg.Visible = True

            ' Enable CP I/O Board when either CarPark or CarParkLimit is enabled
            If (arrModule.IndexOf("CarPark") >= 0) Or (arrModule.IndexOf("CarParkLimit") >= 0) Then
                chkEnableCPBoard.Visible = True
                chkCfg_APB.Visible = True
            End If
        End If
        ' On first login the company and system configuration pages are removed by key.
        If InitialLogin = True Then
            tabSystemSetup.TabPages.RemoveByKey("TabCompConf")
            tabSystemSetup.TabPages.RemoveByKey("TabsysConf")
        End If

        SQL.DBServer = myConfig.VelraVikSQLPath
        tabSystemSetup.SelectedIndex = 0
        SetServerControl("D"c)
        If arrModule.IndexOf("IMXcess") >= 0 Then
            lblEncType.Visible = True
            cboEncType.Visible = True
        End If
    End Sub

#End Region

#Region "tabSystemSetup selected index changed"
    ''' <summary>
    ''' Reloads a page's data every time it is selected, so unsaved edits on that page are replaced
    ''' by stored values. On page 2, LoadConnectionSettings runs before CheckMyKadSetup because the
    ''' latter reads SMyKadFlag.
    ''' </summary>
    Private Sub tabSystemSetup_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabSystemSetup.SelectedIndexChanged
        Try
            If tabSystemSetup.SelectedIndex = 0 Then
                SetServerControl("D"c)
            ElseIf tabSystemSetup.SelectedIndex = 1 Then
                LoadCustomerSettings()
                SetCompanyControl("D"c)
            ElseIf tabSystemSetup.SelectedIndex = 2 Then
                LoadSystemConfiguration()
                CurrentStatus()
                LoadConnectionSettings()
                CheckMyKadSetup()
                CheckPBIOBoard()
                CheckFireEvacEn()
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ERROR_LEVEL.LEVEL7, "frmSystemSetup - tabSystemSetup_SelectedIndexChanged : " & ex.Message)
        End Try
    End Sub
#End Region

#Region "AuditTrail"
    ''' <summary>
    ''' Maps a page index (0 server, 1 company, 2 system) to a fixed description and writes it
    ''' through the three-string overload. Any other value writes nothing.
    ''' </summary>
    Private Sub AuditTrail(ByVal WhichMode As Integer)
        Dim SQLCmd As String = ""
        Try
            ' Server and Database Setting Tab
            Select Case WhichMode
                Case 0
                    AuditTrail("Modified server and database setting", "System Setup", "Modified Setting")

                    ' Company Configuration Tab
                Case 1
                    AuditTrail("Modified company configuration settings", "System Setup", "Modified Setting")

                    ' System Configuration Tab
                Case 2
                    AuditTrail("Modified system configuration settings", "System Setup", "Modified Setting")
            End Select
        Catch ex As Exception
            LOG.WriteErrLog(ERROR_LEVEL.LEVEL7, "frmSystemSetup - AuditTrail : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts one AuditTrail row: the date as yyyyMMdd text, the time as HHmmss text, then the
    ''' current user, description, machine name, form and action. No column list is given, so the
    ''' values must match the table's column order. Quotes in each text value are doubled.
    ''' </summary>
    Private Sub AuditTrail(ByVal Data As String, ByVal Form As String, ByVal Action As String)
        Dim AuditDB As clsDB.clsDatabase
        Dim SQLCmd As String
        Dim CompName As String

        CompName = My.Computer.Name

        SQLCmd = "INSERT INTO AuditTrail VALUES ('" + Date.Now.ToString("yyyyMMdd") + "', '" + Date.Now.ToString("HHmmss") + "', '" + Replace(CrtUser, "'", "''") + "', '" + Replace(Data, "'", "''") + "','" + Replace(CompName, "'", "''") + "','" + Replace(Form, "'", "''") + "','" + Replace(Action, "'", "''") + "')"
        ' A separate clsDatabase pointed at SQL.DBServer is used for the insert and closed in
        ' Finally whether or not the insert succeeds.
        AuditDB = New clsDB.clsDatabase()
        AuditDB.DBServer = SQL.DBServer
        Try
            If AuditDB.ExecuteSQLCommand(SQLCmd) = False Then
                MsgBox("Unable to insert data into Audit Trail", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(ERROR_LEVEL.LEVEL7, "frmMain - AuditTrail : Failed to insert info to AuditTrail table <" & SQLCmd & ">")
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ERROR_LEVEL.LEVEL7, "frmMain - AuditTrail : " & ex.Message)
        Finally
            AuditDB.Close()
        End Try
    End Sub
#End Region

#Region "chkAutoLogoutTime_CheckChanged"
    ''' <summary>
    ''' Keeps the timeout box editable only while auto logout is checked.
    ''' </summary>
    Private Sub chkAutoLogoutTime_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAutoLogoutTime.CheckedChanged
        txtAutoLogoutTime.Enabled = chkAutoLogoutTime.Checked
    End Sub
#End Region

#Region "Button open frmLabelSettings"
    ''' <summary>
    ''' Opens the label settings dialog modally with this form's database path and user. It is
    ''' disposed after closing because a form shown with ShowDialog is not disposed when it closes.
    ''' </summary>
    Private Sub lnkLabelSettings_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkLabelSettings.LinkClicked
        Dim frmLabel As New frmLabelSettings

        frmLabel.DBPath = CrtDBPath
        frmLabel.CrtUser = CrtUser

        frmLabel.ShowDialog(Me)
        frmLabel.Dispose()
    End Sub
#End Region

#Region "Button Default (btnSysConfig_Default)"
    ''' <summary>
    ''' Unchecking fires CheckUpdate_DateTime_CheckedChanged, which resets the duration to
    ''' CurrentDuration. The 30 is assigned afterwards, so it is the value left showing.
    ''' </summary>
    Private Sub btnSysConfig_Default_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSysConfig_Default.Click
        CheckUpdate_DateTime.Checked = False
        nudUpdate_Duration.Text = "30"
    End Sub
#End Region

    ''' <summary>
    ''' Accepts only the digits 0-9 and Backspace; every other key is marked handled and dropped.
    ''' </summary>
    Private Sub txtUpdate_Duration_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If (e.KeyChar >= "0"c And e.KeyChar <= "9"c) Or e.KeyChar = ControlChars.Back Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

#Region "CheckUpdate_DateTime_CheckedChanged"
    ''' <summary>
    ''' Collapsing Panel2 hides the duration controls. On uncheck the duration returns to
    ''' CurrentDuration, the value last loaded by CurrentStatus, so an unsaved edit is dropped.
    ''' </summary>
    Private Sub CheckUpdate_DateTime_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckUpdate_DateTime.CheckedChanged
        If CheckUpdate_DateTime.Checked Then
            SplitContainer1.Panel2Collapsed = False
        Else
            SplitContainer1.Panel2Collapsed = True
            nudUpdate_Duration.Value = CurrentDuration
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Reads UpdateDateTime through its own connection, which is closed in Finally. Column 0 is the
    ''' enable flag, column 1 the duration and column 2 the last update date, following the table's
    ''' column order since the query uses SELECT *. Every row is applied in turn, so the last row's
    ''' values remain. With no rows, auto update is shown as off.
    ''' </summary>
    Private Sub CurrentStatus()
        Dim db As clsDB.clsDatabase
        db = New clsDB.clsDatabase()

        Try
            Dim sSQLCmd As String
            Dim myRet As ArrayList
            Dim CaArr() As String
            Dim i As Integer

            db.DBServer = myConfig.VelraVikSQLPath

            sSQLCmd = "SELECT * FROM UpdateDateTime"
            myRet = New ArrayList

            If db.ExecuteSQLQuery(sSQLCmd, myRet) = False Then
                MsgBox("Unable to retrieve data from database.")
                Exit Sub
            End If
            ' Populate UpdateDataTime Records
            If myRet.Count > 0 Then
                For i = 0 To myRet.Count - 1
                    CaArr = Split(myRet.Item(i), "|", -1, CompareMethod.Binary)
                    ' Compared as a number, so only a stored zero means off; any other value shows
                    ' auto update as on.
                    If CaArr(0) = 0 Then
                        CheckUpdate_DateTime.Checked = False
                        SplitContainer1.Panel2Collapsed = True
                    Else
                        CheckUpdate_DateTime.Checked = True
                        SplitContainer1.Panel2Collapsed = False
                    End If
                    nudUpdate_Duration.Value = CaArr(1)
                    ' CurrentDuration keeps the loaded value so that unchecking the box can
                    ' restore it.
                    CurrentDuration = CaArr(1)

                    ' Takes characters 7-8, 5-6 and 1-4, so text stored in yyyyMMdd order is shown
                    ' as dd/MM/yyyy.
                    txtUpdate_LastUpdate.Text = Mid(CaArr(2), 7, 2) + "/" + Mid(CaArr(2), 5, 2) + "/" + Mid(CaArr(2), 1, 4)
                Next
            Else
                CheckUpdate_DateTime.Checked = False
                SplitContainer1.Panel2Collapsed = True
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ERROR_LEVEL.LEVEL7, "frmSystemSetup - CurrentStatus : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub


    ' save EDIT value
    Private Sub AutoUpdate_DisEnable()
        ' Writes the auto update checkbox to AutoUpdateEnable as '1' or '0' in every
        ' UpdateDateTime row through the shared SQL object. No command code is sent from here.
        Dim db As clsDB.clsDatabase
        db = New clsDB.clsDatabase()
        db.DBServer = myConfig.VelraVikSQLPath

        Try
            Dim UpdateCmd As String
            Dim CancelCmd As String
            If CheckUpdate_DateTime.Checked = True Then
                UpdateCmd = "UPDATE UpdateDateTime SET AutoUpdateEnable= '1' "
                If SQL.ExecuteSQLCommand(UpdateCmd) = False Then
                    MsgBox("Unable to update to the database.")
                    LOG.WriteErrLog(ERROR_LEVEL.LEVEL7, "frmSystemSetup - AutoUpdate_DisEnable : Failed to update info to UpdateDateTime table <" & UpdateCmd & ">")
                    Exit Sub
                End If
            ElseIf CheckUpdate_DateTime.Checked = False Then
                CancelCmd = "UPDATE UpdateDateTime SET AutoUpdateEnable= '0' "
                If SQL.ExecuteSQLCommand(CancelCmd) = False Then
                    MsgBox("Unable to update to the database.")
                    LOG.WriteErrLog(ERROR_LEVEL.LEVEL7, "frmSystemSetup - AutoUpdate_DisEnable : Failed to update info to UpdateDateTime table <" & CancelCmd & ">")
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ERROR_LEVEL.LEVEL7, "frmSystemSetup - AutoUpdate_DisEn : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub
    ' Save Duration value
    Private Sub SaveAutoUpdateDateTimeDuration()
        ' Saves the duration to every UpdateDateTime row. XCCRDT is sent only when that UPDATE
        ' succeeds. The value comes from a NumericUpDown, so only a number is placed inside the
        ' quotes.
        Dim db As clsDB.clsDatabase
        db = New clsDB.clsDatabase()
        Try

            db.DBServer = myConfig.VelraVikSQLPath
            Dim sSQLCmd As String
            sSQLCmd = "UPDATE UpdateDateTime SET Duration = '" & nudUpdate_Duration.Value & "'"

            If SQL.ExecuteSQLCommand(sSQLCmd) = False Then
                MsgBox("Unable to update to the database.")
                LOG.WriteErrLog(ERROR_LEVEL.LEVEL7, "frmSystemSetup - SaveAutoUpdateDateTimeDuration : Failed to update info  to UpdateDateTime table <" & sSQLCmd & ">")
                Exit Sub
            Else
                SendCmd.Invoke("XCCRDT") 'flag check changed
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ERROR_LEVEL.LEVEL7, "frmSystemSetup - SaveAutoUpdateDateTimeDuration : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Blocks '|' in the company name, the character this form's query rows are split on when read
    ''' back.
    ''' </summary>
    Private Sub txtBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCompName.KeyPress
        If e.KeyChar = "|" Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Digits pass, and '.' passes only in the server address box. Control keys such as Backspace
    ''' are left unhandled so they still work; any other printable key is blocked.
    ''' </summary>
    Private Sub txtBoxNumeric_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtServerLoc.KeyPress, txtConnRetryDelay.KeyPress, txtMaxConnRetry.KeyPress, txtAutoLogoutTime.KeyPress
        If IsNumeric(e.KeyChar) Then
            e.Handled = False
        ElseIf e.KeyChar = "." And sender.Name = txtServerLoc.Name Then
            e.Handled = False
        ElseIf Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

#Region "MyKad Setup"
    ''' <summary>
    ''' Turning the reader option on enables the test button and asks the user to test before
    ''' saving; turning it off disables the test. The choice reaches SMyKadFlag only when
    ''' UpdateMyKadSetup runs.
    ''' </summary>
    Private Sub rbtnSysConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnSysConfig_Off.Click, rbtnSysConfig_ON.Click
        If rbtnSysConfig_ON.Checked Then
            MsgBox("Please test to get MyKad info function before update the current setting.", MsgBoxStyle.Information, FrmTitle)
            btnSysConfig_Test.Enabled = True
        ElseIf rbtnSysConfig_Off.Checked Then
            btnSysConfig_Test.Enabled = False
        End If
    End Sub

    Private Sub btnSysConfig_Test_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSysConfig_Test.Click
        If rbtnSysConfig_ON.Checked Then
            Dim myObj As GetMyKadInfo
            Dim retVal As Boolean

            myObj = New GetMyKadInfo

            ' DoEvents lets the testing panel paint before GetInfo blocks the UI thread. The panel
            ' is hidden again after the result message.
            pnlSysConfig_Testing.Visible = True
            pnlSysConfig_Testing.BringToFront()
            Application.DoEvents()
            retVal = myObj.GetInfo("FT SCR2000 0")
            If retVal Then
                MsgBox("Success to retrieved MyKad info .", MsgBoxStyle.Information, FrmTitle)
            Else
                MsgBox("Unable to retrieved MyKad info.", MsgBoxStyle.Critical, FrmTitle)
            End If
            pnlSysConfig_Testing.Visible = False
            pnlSysConfig_Testing.SendToBack()
        End If
    End Sub

    ''' <summary>
    ''' Mirrors SMyKadFlag into the radio buttons. Setting Checked in code does not raise Click, so
    ''' the test prompt in rbtnSysConfig_Click is not shown.
    ''' </summary>
    Private Sub CheckMyKadSetup()
        If SMyKadFlag Then
            rbtnSysConfig_ON.Checked = True
            btnSysConfig_Test.Enabled = True
        Else
            rbtnSysConfig_Off.Checked = True
            btnSysConfig_Test.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Copies the radio choice to SMyKadFlag. SaveConnectionSettings must run afterwards for the
    ''' choice to reach the config file.
    ''' </summary>
    Private Sub UpdateMyKadSetup()
        If rbtnSysConfig_ON.Checked Then
            SMyKadFlag = True
        Else
            SMyKadFlag = False
        End If
    End Sub

    ''' <summary>
    ''' Stores the board checkbox in SCPIOBoard, persists it through InsertEnableCP, then sends
    ''' XCCRCB followed by XCCRCI. SaveConnectionSettings also writes SCPIOBoard, so running this
    ''' first keeps both stores in step.
    ''' </summary>
    Private Sub UpdatePBIOBoard()
        SCPIOBoard = chkEnableCPBoard.Checked
        InsertEnableCP(SCPIOBoard) 'Flag check changed

        SendCmd.Invoke("XCCRCB")
        SendCmd.Invoke("XCCRCI")
    End Sub

#End Region

End Class
