' Builds part of the main form: the floor-plan icons on the main picture box, the device locator,
' the blinking alarm label, a wait for the database to come back, the staff and unit-number
' lookups, visitor check-in and check-out records, and the launchers for the summary, property,
' fire-evacuation, event-setup and visitor dialogs. Each database helper creates its own
' clsDatabase and points it at SQL.DBServer. It runs one check or statement and closes the
' connection in Finally. Query rows come back as strings with "|" between fields, so callers split
' on "|". Staff lookups treat CardNo, StaffNo, DeptDesc, FlrAcc and the other card lists as
' parallel lists that share one index. The event dialogs get QueueCommand as a delegate, so the
' commands they send join the same queue as the timer's commands.
Imports Microsoft.VisualBasic
Imports BridaTo.frmDevEventConfig
Imports BridaTo.CarPark
Imports cLogs.clsLogs
Imports clsDB.clsDatabase
Imports BridaTo.frmVisitor.Visitor
Imports BridaTo.CP2018
Imports System.Threading
Imports BridaTo.itgsw01cliconfig
Imports BridaTo.frmReport
Imports BridaTo.frmTransColor

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Subs & Functions "

#Region " Display Floor Plan "

    Private Sub DisplayFloor()
        ' The row tagged 'FloorPlan' is left out, and the rest are read in tag order, so icons
        ' fill the grid alphabetically by tag as the database sorts them.
        Const SQLGetFlrPlanTag As String = _
            "SELECT FlrPlanTag FROM FloorPlan " & _
            "WHERE FlrPlanTag <> 'FloorPlan' " & _
            "ORDER BY FlrPlanTag"
        Dim arrResultSet As New ArrayList
        Dim db As New clsDB.clsDatabase
        Dim FlrPosition As Point
        Dim ResultSplit() As String
        ' Each icon moves 100 px right before it is placed, so the first lands at (150, 50), the
        ' second at (250, 50) and so on. One past x 400 starts a new row 100 px lower at x 150.
        Dim CoX = 50
        Dim CoY = 50

        db.DBServer = SQL.DBServer
        Try
            ' Exit Sub still runs the Finally block, so the connection is closed on this path too.
            If Not db.ExecuteSQLQuery(SQLGetFlrPlanTag, arrResultSet) Then
                MsgBox("Unable to retrieve floor plan tag from database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(0, "frmMain - DisplayFloor : Failed to retrieve info to FloorPlan table <" & _
                            SQLGetFlrPlanTag & ">")
                Exit Sub
            End If

            If arrResultSet.Count > 0 Then
                For i As Integer = 0 To arrResultSet.Count - 1
                    ' Only the first field of each row, the tag, is used.
                    ResultSplit = Split(arrResultSet(i), "|")
                    CoX = CoX + 100
                    ' Only three icons fit in a row: the fourth would reach x 450, so it goes to
                    ' (150, 150), and the seventh goes to (150, 250).
                    If CoX > 400 Then
                        CoY = CoY + 100
                        CoX = 150
                    End If
                    FlrPosition = New Point(CoX, CoY)
                    DisplayFlrIcon(picboxMain, ResultSplit(0), FlrPosition)
                    ' Lets the form repaint and handle input between icons while a long list is
                    ' laid out.
                    Application.DoEvents()
                Next i
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmMain - ShowFloor" & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    Private Sub DisplayFlrIcon(ByVal picMap As PictureBox, ByVal FlrPlanTag As String, ByVal FlrPosition As Point)
        Dim FlrLabelPosition As Point

        ' FlrIcon and FlrLabel are form-level fields and are replaced on every call, so afterwards
        ' they refer only to the last floor added. Earlier icons and labels stay in
        ' picMap.Controls under their "Flr_" and "LblFlr_" names.
        FlrIcon = New PictureBox
        picMap.Controls.Add(FlrIcon)
        FlrIcon.SizeMode = PictureBoxSizeMode.StretchImage
        FlrIcon.Size = New System.Drawing.Size(50, 50)
        FlrIcon.Location = FlrPosition
        FlrIcon.BackColor = Color.Transparent

        FlrLabel = New Label
        picMap.Controls.Add(FlrLabel)
        FlrLabel.AutoSize = True
        FlrLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        FlrLabel.Text = FlrPlanTag
        FlrLabel.Font = New Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        FlrLabel.ForeColor = System.Drawing.Color.LightGray
        FlrLabel.BackColor = System.Drawing.Color.MidnightBlue
        ' Only the Y value here serves as a base; every branch below sets both X and Y again.
        FlrLabelPosition = New Point(FlrPosition.X - 5, FlrPosition.Y)

        ' The name and Tag carry the floor tag, so a handler receiving one of these controls can
        ' tell which floor was clicked.
        FlrIcon.Name = "Flr_" & FlrPlanTag
        FlrLabel.Name = "LblFlr_" & FlrPlanTag
        FlrLabel.Tag = FlrPlanTag
        FlrIcon.Tag = FlrPlanTag

        ' Every floor icon uses the first image in FlrPlanImage.
        FlrIcon.Image = FlrPlanImage.Images(0)

        ' The label always sits its own height plus 40 px below the icon top, and its X depends on
        ' tag length. With 5 to 9 characters it lines up with the icon, with more than 13 it moves
        ' 35 px left, and otherwise it moves 8 px right. For example, "L1" goes to icon X + 8 and
        ' a 16-character tag goes to icon X − 35.
        If FlrPlanTag.Length > 4 And FlrPlanTag.Length < 10 Then
            FlrLabelPosition.Y = FlrLabelPosition.Y + FlrLabel.Size.Height + 40
            FlrLabelPosition.X = FlrIcon.Location.X
        Else
            If FlrPlanTag.Length > 13 Then
                FlrLabelPosition.Y = FlrLabelPosition.Y + FlrLabel.Size.Height + 40
                FlrLabelPosition.X = FlrIcon.Location.X - 35
            Else
                FlrLabelPosition.Y = FlrLabelPosition.Y + FlrLabel.Size.Height + 40
                FlrLabelPosition.X = FlrIcon.Location.X + 8

            End If

        End If

        FlrLabel.Location = FlrLabelPosition

        ' Only the icon gets the MouseUp handler, not its label.
        AddHandler FlrIcon.MouseUp, AddressOf DevIconMouseUp

    End Sub
#End Region

#Region "Show here"
    ''' <summary>
    ''' Reads the map coordinates of one device and passes them to ShowHere. With no row nothing is
    ''' shown, and a non-numeric coordinate makes CInt throw, which is logged.
    ''' </summary>
    Private Sub ShowDevice(ByVal DevTag As String)
        Dim SQLGetFlrCo As String = _
    "SELECT FlrCoX, FlrCoY FROM FloorDeviceMap " & _
    "WHERE DeviceTag = '" & Replace(DevTag, "'", "''") & "'"
        Dim arrResultSet As New ArrayList
        Dim db As New clsDB.clsDatabase
        Dim ResultSplit() As String
        Dim FlrPosition As Point

        db.DBServer = SQL.DBServer
        Try
            If Not db.ExecuteSQLQuery(SQLGetFlrCo, arrResultSet) Then
                MsgBox("Unable to retrieve device coordinate from the database", _
                       MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(0, "frmMain - ShowDevice : Failed to retrieve info to " & _
                            "FloorDeviceMap table <" & SQLGetFlrCo & ">")
                Exit Sub
            End If

            If arrResultSet.Count > 0 Then
                ' Only the first matching row is used if the device is mapped more than once.
                ResultSplit = Split(arrResultSet(0), "|")
                FlrPosition = New Point(CInt(ResultSplit(0)), CInt(ResultSplit(1)))
                ShowHere(FlrPosition)
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmMain - ShowDevice : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Hides the location marker and stops the timer, so each start of the timer gives one tick.
    ''' </summary>
    Private Sub tmrShowHere_Tick(sender As System.Object, e As System.EventArgs) Handles tmrShowHere.Tick
        picboxMain_Here.Visible = False
        tmrShowHere.Enabled = False
    End Sub

#End Region

#Region "Alarm Alert"
    ''' <summary>
    ''' Toggles the status label between black and red on each tick; any other starting colour is
    ''' set to black first.
    ''' </summary>
    Private Sub tmrAlarmAlert_Tick(sender As System.Object, e As System.EventArgs) Handles tmrAlarmAlert.Tick
        If tsslMain_Alarm.ForeColor = Color.Black Then
            tsslMain_Alarm.ForeColor = Color.Red
        Else
            tsslMain_Alarm.ForeColor = Color.Black
        End If
    End Sub

#End Region

#Region "Reconnect SQL"
    ''' <summary>
    ''' Runs on the UI thread, so while the database is down the form is disabled and this call
    ''' blocks for up to about 20 seconds. Trace: the first check fails, the loop's check fails, it
    ''' sleeps and the count becomes 1; it fails again, sleeps, the count becomes 2 and the loop
    ''' exits.
    ''' </summary>
    Private Sub CheckSQLExpressState()
        Dim numRetries As Integer = 0
        Dim db As New clsDB.clsDatabase

        db.DBServer = SQL.DBServer
        Try
            If db.CheckDBConnection = False Then
                Me.Enabled = False
                Do Until db.CheckDBConnection()
                    Application.DoEvents()
                    Thread.Sleep(10000)
                    numRetries += 1
                    If numRetries = 2 Then Exit Do
                Loop

                ' A final check decides re-enabling; if the server is still unreachable, the form
                ' stays disabled after this returns.
                If db.CheckDBConnection Then Me.Enabled = True
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmMain - CheckSQLExpressState : " & ex.Message)
            Exit Sub
        Finally
            db.Close()
        End Try
    End Sub
#End Region

#Region "Transactions"

    ''' <summary>
    ''' Column 2 of the clicked row holds the card number, and its index in CardNo picks the entries
    ''' from every parallel card list. sender is late-bound, so both grids share this handler.
    ''' </summary>
    Private Sub dgvMain_Trans_CellMouseDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvMain_Trans_All.CellMouseDoubleClick, dgvMain_Trans_Door.CellMouseDoubleClick
        Try
            If sender.CurrentRow.Cells(2).Value = "" Then
                Exit Sub
            Else
                Dim CardIndexNo As Integer = CardNo.IndexOf(sender.CurrentRow.Cells(2).Value)
                ' An open summary is closed first, so it is shown again with the newly chosen
                ' card.
                If frmTranSummary.Visible = True Then frmTranSummary.Close()
                If CardIndexNo >= 0 Then
                    frmTranSummary.CardNo = CardNo(CardIndexNo)
                    frmTranSummary.CardType = CardType(CardIndexNo)
                    frmTranSummary.StaffName = StaffName(CardIndexNo)
                    frmTranSummary.StaffNo = StaffNo(CardIndexNo)
                    frmTranSummary.PINCode = PINCode(CardIndexNo)
                    frmTranSummary.Car1 = Car1(CardIndexNo)
                    frmTranSummary.Car2 = Car2(CardIndexNo)
                    frmTranSummary.Car3 = Car3(CardIndexNo)
                    frmTranSummary.PhotoTag = PhotoTag(CardIndexNo)
                    frmTranSummary.TopMost = True
                    frmTranSummary.DBPath = SQL.DBServer
                    frmTranSummary.Show()
                    Application.DoEvents()
                Else
                    MsgBox("The record which is selected cannot be found in database.", MsgBoxStyle.Exclamation, FrmTitle)
                End If
            End If


        Catch ex As Exception
            Dim TransLog As New clsLogs.clsLogs
            TransLog.WriteErrLog(0, "frmMain - dgvMain_Trans_All_CellContentDoubleClick : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Minimising hides the transaction summary. Restoring or maximising shows it again only if it
    ''' still holds a card number, so a summary that was never filled stays hidden.
    ''' </summary>
    Private Sub frmMain_SizeChanged(sender As Object, e As System.EventArgs) Handles Me.SizeChanged
        If WindowState = FormWindowState.Maximized Or WindowState = FormWindowState.Normal Then
            If frmTranSummary.txtSumary_CardNo.Text <> "" Then
                    frmTranSummary.TopMost = True
                    frmTranSummary.Visible = True
            Else
                Exit Sub
            End If
        Else
            frmTranSummary.Visible = False
        End If
    End Sub

#Region "Device Properties"
    ''' <summary>
    ''' The three property menu items share this handler. It copies the current device's form-level
    ''' state into the properties window, closing an open one first.
    ''' </summary>
    Private Sub tsmiMain_Properties_Click(sender As Object, e As System.EventArgs) Handles tsmiMain_Properties.Click, tsmiMain_LiftProperties.Click, tsmiMain_CPProperties.Click
        If frmDeviceProperties.Visible Then frmDeviceProperties.Close()
        frmDeviceProperties.DoorTag = CurrentDevTag
        frmDeviceProperties.DBPath = SQL.DBServer
        frmDeviceProperties.ReaderTag = ReaderTag
        frmDeviceProperties.UnitNo = UnitNo
        frmDeviceProperties.ControllerType = ControllerType
        frmDeviceProperties.CommunicationType = CommunicationType
        frmDeviceProperties.TerminalServer = TerminalServer
        frmDeviceProperties.IPAddress = IPAddress
        frmDeviceProperties.Show()
    End Sub
#End Region

#End Region

#Region "Resize Transaction DataGridView"
    Private Sub tabMain_Trans_SelectedIndex(sender As Object, e As System.EventArgs) Handles tabMain_Trans.SelectedIndexChanged
        TransDataGridViewResize()
    End Sub

    ''' <summary>
    ''' Only the grid on the selected tab is resized. Height is 22 px per row plus 40, so 10 rows
    ''' give 260 px, and width is 16 px less than the panel. An index above 3 changes nothing.
    ''' </summary>
    Private Sub TransDataGridViewResize()
        Select Case tabMain_Trans.SelectedIndex
            Case 0
                dgvMain_Trans_All.Size = New Size(pnlTransAll.Size.Width - 16, dgvMain_Trans_All.RowCount * 22 + 40)
            Case 1
                dgvMain_Trans_Door.Size = New Size(pnlTransDoor.Size.Width - 16, dgvMain_Trans_Door.RowCount * 22 + 40)
            Case 2
                dgvMain_Trans_System.Size = New Size(pnlTransSystem.Size.Width - 16, dgvMain_Trans_System.RowCount * 22 + 40)
            Case 3
                dgvMain_Trans_Alert.Size = New Size(pnlTransAlert.Size.Width - 16, dgvMain_Trans_Alert.RowCount * 22 + 40)
        End Select
    End Sub
#End Region

#Region "Set Textbox logic"
    Private Sub txtBox_KeyPress(ByVal sender As Object, _
                                ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMain_TV_MapDesc.KeyPress, _
                                  txtMain_TV_MapID.KeyPress
        ' Setting Handled drops the key, so these characters never reach the box. "|" is the field
        ' separator in result rows and "'" is the SQL string quote.
        If e.KeyChar = "|" Or e.KeyChar = "'" Or e.KeyChar = "*" Then
            e.Handled = True
        End If
    End Sub

#End Region

#Region "Fire Evacuation"
    Private Sub FireEvacuationToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles tsmiFireEvacuation.Click
        ButtonFireEvacuation()
    End Sub

    ''' <summary>
    ''' Fills the form-level fire-evacuation dialog with the database path, the QueueCommand
    ''' delegate, the three priorities as strings, the controller types and the user, then shows it
    ''' modally.
    ''' </summary>
    Private Sub ButtonFireEvacuation()
        fFireDec.DBPath = SQL.DBServer
        fFireDec.SendCmd = New frmDevEventConfig.frmFireEvac.SendCmdDelegate(AddressOf QueueCommand)
        fFireDec.PrioLow = CStr(QueuePrio.LowPrio)
        fFireDec.PrioMed = CStr(QueuePrio.MedPrio)
        fFireDec.PrioHgh = CStr(QueuePrio.HghPrio)
        fFireDec.QueryCtrlType_MFR = CtrlType_MFR
        fFireDec.QueryCtrlType_CP = CtrlType_CP
        fFireDec.QueryCtrlType_L = CtrlType_L
        fFireDec.QueryCtrlType_MF = CtrlType_MF
        fFireDec.User = User
        fFireDec.ShowDialog(Me)

    End Sub

    Private Sub tsmMain_EventSetup_Click(sender As System.Object, e As System.EventArgs) Handles tsmMain_EventSetup.Click
        ButtonEventSetup()
    End Sub

    ''' <summary>
    ''' Same preparation as ButtonFireEvacuation, for the event-setup dialog.
    ''' </summary>
    Private Sub ButtonEventSetup()
        fEventSetup.DBPath = SQL.DBServer
        fEventSetup.SendCmd = New frmDevEventConfig.frmEventSetup.SendCmdDelegate(AddressOf QueueCommand)
        fEventSetup.PrioLow = CStr(QueuePrio.LowPrio)
        fEventSetup.PrioMed = CStr(QueuePrio.MedPrio)
        fEventSetup.PrioHgh = CStr(QueuePrio.HghPrio)
        fEventSetup.QueryCtrlType_MFR = CtrlType_MFR
        fEventSetup.QueryCtrlType_CP = CtrlType_CP
        fEventSetup.QueryCtrlType_L = CtrlType_L
        fEventSetup.QueryCtrlType_MF = CtrlType_MF
        fEventSetup.User = User
        fEventSetup.ShowDialog(Me)
    End Sub

#Region "Staff Info"
    ''' <summary>
    ''' With CardDigit "1" the card number is zero-padded to 10 digits ("12345" becomes
    ''' "0000012345") to match the CardNo list. A non-numeric or over-Int64 value throws, is logged,
    ''' and gives "".
    ''' </summary>
    Private Function GetStaffNo(ByVal StaffCardNo As String) As String
        Dim strStaffNo As String = ""
        Try
            If CardDigit = "1" Then
                StaffCardNo = String.Format("{0:0000000000}", CLng(StaffCardNo))
            End If

            ' For TMP cards the number comes from TempStaffNo through TempCardStaffNo instead of the
            ' CardNo list.
            If CdType = "TMP" Then
                TempStaffNo(StaffCardNo)
                strStaffNo = TempCardStaffNo
            Else
                If CardNo.IndexOf(StaffCardNo) >= 0 Then
                    strStaffNo = StaffNo(CardNo.IndexOf(StaffCardNo))
                End If
            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmMain - StaffNo : " & ex.Message)
        End Try
        ' Returns "" when the card is not found or the lookup throws.
        Application.DoEvents()
        Return strStaffNo
    End Function

    ''' <summary>
    ''' Applies the same 10-digit padding as GetStaffNo. There is no TMP branch here, so a card
    ''' resolves only if it is in CardNo. Not found, non-numeric or too large gives "".
    ''' </summary>
    Private Function GetDeptDesc(ByVal StaffCardNo As String) As String
        Dim strDeptDesc As String = ""
        Try
            If CardDigit = "1" Then
                StaffCardNo = String.Format("{0:0000000000}", CLng(StaffCardNo))
            End If

            If CardNo.IndexOf(StaffCardNo) >= 0 Then
                ' DeptDesc is read at the same index as the card in CardNo.
                strDeptDesc = DeptDesc(CardNo.IndexOf(StaffCardNo))
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmMain - GetDeptDesc : " & ex.Message)
        End Try
        Application.DoEvents()
        Return strDeptDesc
    End Function

    ''' <summary>
    ''' Same padding and lookup as GetDeptDesc, reading FlrAcc at the card's index; any failure
    ''' gives "".
    ''' </summary>
    Private Function GetFloorAcc(ByVal StaffCardNo As String) As String
        Dim strFlrAcc As String = ""
        Try
            If CardDigit = "1" Then
                StaffCardNo = String.Format("{0:0000000000}", CLng(StaffCardNo))
            End If

            If CardNo.IndexOf(StaffCardNo) >= 0 Then
                strFlrAcc = FlrAcc(CardNo.IndexOf(StaffCardNo))
            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmMain - GetFloorAcc : " & ex.Message)
        End Try
        Application.DoEvents()
        Return strFlrAcc
    End Function
#End Region

#Region "Queue Command & Timer"
    Private Sub tmrGetPBInfo_Tick(ByVal sender As Object, _
                                 ByVal e As System.EventArgs) Handles tmrGetPBInfo.Tick
        ' Each tick queues these two commands in this order.
        QueueCommand("XCCRCB")
        QueueCommand("XCCRCI")
    End Sub


#End Region

#Region "UnitNo"
    ''' <summary>
    ''' Returns the trimmed first field of the first Reader row for the trimmed tag. On a failed
    ''' query it shows a message and returns Nothing. With no matching row, Item(0) throws, and the
    ''' error is logged with Nothing returned.
    ''' </summary>
    Private Function GetUnitNo(ByVal DevTag As String) As String
        Const SQLGetUnitNo As String = "SELECT UnitNo FROM Reader WHERE ReaderTag = '"
        Dim strSQL As String
        Dim arrResultSet As New ArrayList
        Dim db As New clsDB.clsDatabase
        Dim ResultSplit As String()

        strSQL = SQLGetUnitNo & Replace(DevTag.Trim, "'", "''") & "'"
        db.DBServer = SQL.DBServer
        ' Sets the return value before the Try, so every early exit or caught error returns
        ' Nothing.
        GetUnitNo = Nothing
        Try
            If Not db.ExecuteSQLQuery(strSQL, arrResultSet) Then
                MsgBox("Unable to retrieve unit number from database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(0, "frmMain - GetUnitNo : " & _
                            "Failed to retrieve info to Reader table <" & strSQL & ">")
                Exit Function
            End If

            ResultSplit = Split(arrResultSet.Item(0), "|")
            GetUnitNo = ResultSplit(0).Trim

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmMain - GetUnitNo : " & ex.Message)
        Finally
            db.Close()
        End Try

    End Function


#End Region

#End Region

#End Region

#Region "Visitor Management"
#Region "Insert Visitor Record"
    ''' <summary>
    ''' Inserts one positional row with registration date (yyyyMMdd), time (HHmm), card, name, floor
    ''' access tag, time zone and an expiry of the next calendar date, plus two empty strings. A
    ''' card registered late in the evening therefore still expires on the following date.
    ''' </summary>
    Private Sub InsertVSRecord(ByVal CheckInCardNo As String, ByVal strVisitorName As String, _
                               ByVal strFlrAccTag As String, ByVal strTZ As String)
        Dim db As New clsDB.clsDatabase
        Dim strSQLInsert As String = ""
        Dim strRegDate As String = Nothing
        Dim strRegTime As String = Nothing
        Dim strExpDate As String = Nothing

        db.DBServer = SQL.DBServer
        Try
            strRegDate = Date.Now.ToString("yyyyMMdd")
            strRegTime = Date.Now.ToString("HHmm")
            strExpDate = Date.Now.AddDays(1).ToString("yyyyMMdd")

            ' Doubling each single quote keeps the user-entered values inside their SQL string
            ' literals.
            strSQLInsert = "INSERT INTO Visitor_Record VALUES ('" & strRegDate & _
                           "', '" & strRegTime & "', '" & Replace(CheckInCardNo, "'", "''") & _
                           "', '" & Replace(strVisitorName, "'", "''") & "', '" & Replace(strFlrAccTag, "'", "''") & _
                           "', '" & Replace(strTZ, "'", "''") & "', '" & strExpDate & "', '', '')"

            If Not db.ExecuteSQLCommand(strSQLInsert) Then
                MsgBox("Unable to insert visitor record into the database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(0, "frmMain - InsertVSRecord : Failed to insert info to Visitor_Record table <" & strSQLInsert & ">")
                Exit Sub
            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmMain - InsertVSRecord : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Stamps the current date and time as the return of one visit. The row is matched on card,
    ''' name, registration date and registration time, so RegDate and RegTime must be in the stored
    ''' yyyyMMdd and HHmm forms. Two visits with the same card, name and minute would both be
    ''' updated.
    ''' </summary>
    Private Sub InsertReturnValue(ByVal CheckOutCardNo As String, ByVal strVistorName As String, _
                                  ByVal RegDate As String, ByVal RegTime As String)
        Dim db As New clsDB.clsDatabase
        Dim strSQLUpdate As String = ""
        Dim strRetDate As String
        Dim strRetTime As String

        db.DBServer = SQL.DBServer
        Try
            strRetDate = Date.Now.ToString("yyyyMMdd")
            strRetTime = Date.Now.ToString("HHmm")

            strSQLUpdate = "UPDATE Visitor_Record SET ReturnDate = '" & strRetDate & _
                            "', ReturnTime = '" & strRetTime & "' WHERE CardNo = '" & Replace(CheckOutCardNo, "'", "''") & _
                            "' AND Name = '" & Replace(strVistorName, "'", "''") & "' AND RegisterDate = '" & Replace(RegDate, "'", "''") & _
                            "' AND RegisterTime = '" & Replace(RegTime, "'", "''") & "'"
            If Not db.ExecuteSQLCommand(strSQLUpdate) Then
                MsgBox("Unable to update check out card info<" & CheckOutCardNo & "> into the database.", _
                       MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(0, "frmMain - InsertReturnValue : Failed to insert info to Visitor_Record table <" & strSQLUpdate & ">")
                Exit Sub
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmMain - InsertReturnValue: " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

#End Region

#Region "Time zone Enquiry - Lift"

    ''' <summary>
    ''' Each visitor menu item builds a fresh Visitor dialog, selects its view with a number, shows
    ''' it modally and disposes it on return. This item passes 0; the door time zone, lift access
    ''' and report items pass 1, 2 and 3.
    ''' </summary>
    Private Sub tsmiLiftTZ_VS_Click(sender As System.Object, e As System.EventArgs) Handles tsmiLiftTZ_VS.Click
        Dim VS As New frmVisitor.Visitor

        VS.DBPath = SQL.DBServer
        PrepareLoadVisitorSet(VS, 0)
        VS.ShowDialog(Me)
        VS.Dispose()
    End Sub

#End Region

#Region "Time Zone Enquiry - Door"

    Private Sub tsmiFlrTZ_VS_Click(sender As System.Object, e As System.EventArgs) Handles tsmTimeAcc_VS.Click
        Dim VS As New frmVisitor.Visitor

        VS.DBPath = SQL.DBServer
        ' View 1, door time zone enquiry.
        PrepareLoadVisitorSet(VS, 1)
        VS.ShowDialog(Me)
        VS.Dispose()
    End Sub

#End Region

#Region "Access Level Enquiry - Lift"
    Private Sub tsmiFlrAcc_VS_Click(sender As System.Object, e As System.EventArgs) Handles tsmiLiftAcc_VS.Click
        Dim VS As New frmVisitor.Visitor

        VS.DBPath = SQL.DBServer
        ' View 2, lift access level enquiry.
        PrepareLoadVisitorSet(VS, 2)
        VS.ShowDialog(Me)
        VS.Dispose()
    End Sub

#End Region

#Region "Visitor Report"

    Private Sub tsmiVisitorRpt_VS_Click(sender As System.Object, e As System.EventArgs) Handles tsmiVisitorRpt_VS.Click
        Dim VS As New frmVisitor.Visitor

        VS.DBPath = SQL.DBServer
        ' View 3, visitor report.
        PrepareLoadVisitorSet(VS, 3)
        VS.ShowDialog(Me)
        VS.Dispose()
    End Sub

#End Region
#End Region

#Region "System setup"

#Region "Check Visitor Group"
    ''' <summary>
    ''' When any of VST10 to VST40 is present, VST00 is added once; the IndexOf check prevents a
    ''' duplicate. An empty list or one without those groups is left unchanged.
    ''' </summary>
    Private Sub CheckVisitorGrp()
        If Visitor.Count > 0 Then
            If Visitor.IndexOf("VST10") >= 0 Or Visitor.IndexOf("VST20") >= 0 Or _
                                Visitor.IndexOf("VST30") >= 0 Or Visitor.IndexOf("VST40") >= 0 Then
                If Visitor.IndexOf("VST00") < 0 Then
                    Visitor.Add("VST00")
                End If
            End If
        End If
    End Sub

#End Region

#Region "Check IsEnableCP"
    ''' <summary>
    ''' Reads the first field of the first SystemInformation row: 1 gives True and 0 gives False.
    ''' The comparison is late-bound, so the string "1" matches the number 1. Any other value, no
    ''' rows, a failed query or an exception all end with False.
    ''' </summary>
    Private Function IsEnableCP() As Boolean
        Const SQLGetCPBayCnt As String = "SELECT EnableCPBayCounter FROM SystemInformation"
        Dim db As New clsDB.clsDatabase
        Dim arrResultSet As New ArrayList
        Dim ResultSplit As String()
        db.DBServer = SQL.DBServer
        Try
            If Not db.ExecuteSQLQuery(SQLGetCPBayCnt, arrResultSet) Then
                MsgBox("Unable to retrieve car park board info from the database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(0, "frmMain - IsEnableCP " & _
                            ": Failed to retrieve info from SystemInformation table <" & SQLGetCPBayCnt & ">")
                Return False
            End If

            If arrResultSet.Count > 0 Then
                ResultSplit = Split(arrResultSet(0), "|")
                If ResultSplit(0) = 1 Then
                    Return True
                ElseIf ResultSplit(0) = 0 Then
                    Return False
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmSystemSetup - IsEnableCP : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Function
#End Region

#End Region

End Class
