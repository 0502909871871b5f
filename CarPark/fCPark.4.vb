' Handles the car park card form: keeps checkbox and range-combo groups consistent, runs the
' expiry-extension panel, and opens the dialogs for extending dates, uploading cards, batch
' deleting cards and configuring bay groups. It also keeps the parking bay counter display in
' step, and reads and writes the audit trail, bay group, system flag, personnel and car park info
' tables through clsDB.clsDatabase. Each database helper opens its own clsDatabase, points it at
' the server path, runs one statement and closes it in Finally. Query rows come back as
' pipe-delimited strings in an ArrayList, and callers split them on "|". Card edits go through
' SetCardsControls with the fModeNew, fModeEdit and fModeDef modes, and the grid is reloaded with
' PopulateDataGrid after dialogs that report changes.
Imports System.Globalization
Imports Microsoft.VisualBasic.FileIO.FileSystem

Partial Public Class fCPark
    Inherits System.Windows.Forms.Form

#Region " Var "
#End Region

    ''' <summary>
    ''' Makes the three position checkboxes act like radio buttons, except that all three may be
    ''' left unchecked. Clearing the other two raises this same handler for them, but their branches
    ''' do nothing when they are unchecked, so the events do not loop.
    ''' </summary>
    Private Sub ChkFirst_CP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkFirst_CP.CheckedChanged, ChkMiddle_CP.CheckedChanged, ChkLast_CP.CheckedChanged
        ' sender is typed Object, so .Name is resolved late-bound at run time and each branch is
        ' matched by the control's Name.
        Select Case sender.Name
            Case ChkFirst_CP.Name
                If ChkFirst_CP.Checked Then
                    ChkMiddle_CP.Checked = False
                    ChkLast_CP.Checked = False
                End If
            Case ChkMiddle_CP.Name
                If ChkMiddle_CP.Checked Then
                    ChkFirst_CP.Checked = False
                    ChkLast_CP.Checked = False
                End If
            Case ChkLast_CP.Name
                If ChkLast_CP.Checked Then
                    ChkFirst_CP.Checked = False
                    ChkMiddle_CP.Checked = False
                End If
        End Select
    End Sub

    Private Sub btnExtDate_CP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Applies the month count from the extension panel to the expiry date picker, then saves the
    ''' card and closes the panel. Any exception is only logged, so on failure the panel stays open
    ''' and nothing further happens.
    ''' </summary>
    Private Sub btnOK_CP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK_CP.Click
        Dim ICINo As String
        Try

            With New System.Globalization.CultureInfo("en-US", False).DateTimeFormat
                ICINo = dgvCP_Info.CurrentRow.Cells(4).Value
                ICINo = Mid(ICINo, 4, 3) + Mid(ICINo, 1, 3) + Mid(ICINo, 7, 4)
                ' The spinner's trimmed text is converted implicitly to the Integer that AddMonths
                ' takes. AddMonths clamps to the last day of the target month, so a 31st plus one
                ' month can land on the 30th or earlier.
                dtpCP_EDate.Value = dtpCP_EDate.Value.AddMonths(nudMonth_CP.Text.Trim)
            End With
            nudMonth_CP.Value = 0

            PnlExt_CP.Visible = False
            ' The form is put in edit mode before the save and returned to default mode after it,
            ' so the save runs against the existing card.
            fCurrentMode = fModeEdit
            SaveCPData()
            SetCardsControls(fModeDef)
            PnlExt_CP.Visible = False
            nudMonth_CP.Value = 0
            MsgBox("Remember to send the extended expiry card to controller.", MsgBoxStyle.Information, FrmTitle)

        Catch ex As Exception
            LOG.WriteErrLog(0, "fCPark - btnOK_CP_Click : " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Hides the extension panel and clears the month count without touching the expiry date.
    ''' </summary>
    Private Sub btnCanc_CP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCanc_CP.Click
        PnlExt_CP.Visible = False
        nudMonth_CP.Value = 0
    End Sub

    ''' <summary>
    ''' Opens the extension panel from a zero month count and raises it above the other controls.
    ''' </summary>
    Private Sub BtnExt_CP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExt_CP.Click
        nudMonth_CP.Value = 0
        PnlExt_CP.Visible = True
        PnlExt_CP.BringToFront()
    End Sub

    ''' <summary>
    ''' Digits are accepted. Control keys such as Backspace fall through with Handled left False, so
    ''' they still work. Any other printable key is swallowed.
    ''' </summary>
    Private Sub nudMonth_CP_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles nudMonth_CP.KeyPress
        If IsNumeric(e.KeyChar) Then
            e.Handled = False
            Exit Sub
        End If
        If Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub nudMonth_CP_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudMonth_CP.ValueChanged
        ' Values above 120 are pulled back to 120, so one extension adds at most 120
        ' months.
        If nudMonth_CP.Value > 120 Then
            MsgBox("The extended month cannot over than 120", MsgBoxStyle.Critical, FrmTitle)
            ' Setting 120 raises ValueChanged again, but 120 is not above the limit, so the
            ' message appears only once.
            nudMonth_CP.Value = 120
        End If
    End Sub

#Region "Toolbar"

    ''' <summary>
    ''' The extension dialog is given the database path and user. The grid is reloaded only when the
    ''' dialog closes with Abort, which this form treats as the signal that data changed.
    ''' </summary>
    Private Sub tsmiCP_ExtExpDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiCP_ExtExpDate.Click
        Dim xfrmExtension As New frmExtension.frmExtDate
        xfrmExtension.DBPath = SQL.DBServer
        xfrmExtension.Text = "Car Park Expiry Date"
        xfrmExtension.User = User
        If xfrmExtension.ShowDialog(Me) = DialogResult.Abort Then
            PopulateDataGrid(Nothing)
        End If
        xfrmExtension.Dispose()
    End Sub

    ''' <summary>
    ''' The name radio button's caption takes the configured personnel label, such as "Staff Name",
    ''' and name search is preselected. The refresh button is hidden while the search panel is
    ''' shown.
    ''' </summary>
    Private Sub tsmiCP_SearchCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiCP_SearchCard.Click
        rbtnName_CP.Text = CPersonnel.Trim & " Name"
        rbtnName_CP.Checked = True
        PnlSearch_CarPark.Visible = True
        btn_Refresh.Visible = False
        PnlSearch_CarPark.BringToFront()
        txtSearch.Text = ""
    End Sub

    Private Sub tsmiCP_AddCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiCP_AddCard.Click
        'Demo Version 10 Card Limitation
        If dgvCP_Info.RowCount >= 10 And (arrModule.IndexOf("Demo") >= 0) Then
            ' Both conditions are always evaluated because And does not short-circuit. The limit
            ' applies only when "Demo" is in arrModule.
            MsgBox("Demo version only can create 10 cards.", MsgBoxStyle.Critical, FrmTitle)
            Exit Sub
        End If
        SetCardsControls(fModeNew)
    End Sub
    Private Sub tsmiCP_EditCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiCP_EditCard.Click
        ' Edit, delete and double-click all act on the grid's current row. Column 0 of that row is
        ' the card key passed to DeleteCPCard.
        If dgvCP_Info.SelectedRows.Count <= 0 Then
            MsgBox("There are no card(s) selected.", MsgBoxStyle.Critical, FrmTitle)
            Exit Sub
        End If
        SetCardsControls(fModeEdit)
    End Sub
    Private Sub tsmiCP_DelCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiCP_DelCard.Click
        If dgvCP_Info.SelectedRows.Count <= 0 Then
            MsgBox("There are no card(s) selected.", MsgBoxStyle.Critical, FrmTitle)
            Exit Sub
        End If
        DeleteCPCard(dgvCP_Info.CurrentRow.Cells(0).Value.ToString.Trim)
    End Sub
    ''' <summary>
    ''' Passes the download dialog its queue priorities, controller and device type filters, and a
    ''' callback to SndRemCardCmd, so commands are sent through this form. After the dialog closes,
    ''' the search filter is cleared and the full grid is reloaded, whatever the dialog's result.
    ''' </summary>
    Private Sub tsbtnCP_Upload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnCP_Upload.Click
        Dim xfrmDwnCPCard As New frmDownload_CPCard
        xfrmDwnCPCard.DBPath = SQL.DBServer
        xfrmDwnCPCard.CardDigit = CardDigit
        xfrmDwnCPCard.QueuePrioHigh = QueuePrio.HghPrio
        xfrmDwnCPCard.QueuePrioMed = QueuePrio.MedPrio
        xfrmDwnCPCard.QueuePrioLow = QueuePrio.LowPrio
        xfrmDwnCPCard.User = User
        xfrmDwnCPCard.QueryCtrlType_CP = QueryCtrlType_CP
        xfrmDwnCPCard.QueryDevType_CP = QueryDevType_CP
        xfrmDwnCPCard.QueryCtrlType_MF = QueryCtrlType_MF
        xfrmDwnCPCard.SendCmd = New frmDownload_CPCard.SendCmdDelegate(AddressOf SndRemCardCmd)
        xfrmDwnCPCard.ShowDialog(Me)
        xfrmDwnCPCard.Dispose()
        SearchCar = Nothing
        PopulateDataGrid(SearchCar)
    End Sub

    Private Sub tsbtnCP_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnCP_Save.Click
        SaveCPData()
    End Sub
    Private Sub tsbtnCP_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnCP_Close.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' ValueChanged fills ChangedIndex with the first edited field. Indexes 4 to 6 all refer to the
    ''' car registration list. An unmatched index leaves msg empty and still asks. Answering No
    ''' keeps the edits. Answering Yes, or having no changes, clears the fields and returns to
    ''' default mode.
    ''' </summary>
    Private Sub tsbtnCP_Canc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnCP_Canc.Click
        Dim msg As String
        Dim ChangedIndex As Integer
        msg = ""
        If ValueChanged(ChangedIndex) Then
            Select Case ChangedIndex
                Case 1
                    msg = "Card number has been changed, cancel changes?"
                Case 2
                    msg = "Description has been changed, cancel changes?"
                Case 3
                    msg = "Parking lot number has been changed, cancel changes?"
                Case 4
                    msg = "Car registration list has been changed, cancel changes?"
                Case 5
                    msg = "Car registration list has changed, cancel changes?"
                Case 6
                    msg = "Car registration list has been changed, cancel changes?"
                Case 7
                    msg = "Card start date has been changed, cancel changes?"
                Case 8
                    msg = "Card expiry date has been changed, cancel changes?"
            End Select
            If MsgBox(msg, MsgBoxStyle.YesNo, FrmTitle) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        ClearInfo()
        SetCardsControls(fModeDef)
    End Sub

    ''' <summary>
    ''' Callback handed to the batch delete dialog, which forwards each command string to the SndCmd
    ''' delegate.
    ''' </summary>
    Private Sub DelCardFromController(ByVal sCmd As String)
        SndCmd.Invoke(sCmd)
    End Sub

    ''' <summary>
    ''' The batch delete dialog opens on its first tab with the form's labels, priorities and
    ''' filters. It returns Abort when cards were removed, which triggers a full reload.
    ''' </summary>
    Private Sub tsbtnCP_BatchDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnCP_BatchDel.Click
        Dim xDeleteCPCard = New frmDelCPCard
        xDeleteCPCard.DBPath = DBPath
        xDeleteCPCard.SelTab.SelectedIndex = 0
        xDeleteCPCard.CPersonnel = CPersonnel
        xDeleteCPCard.CStaff = CStaff
        xDeleteCPCard.CDepartment = CDepartment
        xDeleteCPCard.QueuePrioHigh = QueuePrio.HghPrio
        xDeleteCPCard.QueuePrioMed = QueuePrio.MedPrio
        xDeleteCPCard.CardDigit = CardDigit
        xDeleteCPCard.QueuePrioLow = QueuePrio.LowPrio
        xDeleteCPCard.User = User
        xDeleteCPCard.QueryCtrlType_CP = QueryCtrlType_CP
        xDeleteCPCard.QueryCtrlType_MF = QueryCtrlType_MF
        xDeleteCPCard.SendCmd = New frmDelCPCard.SendCmdDelegate(AddressOf DelCardFromController)
        If xDeleteCPCard.ShowDialog(Me) = DialogResult.Abort Then
            PopulateDataGrid(Nothing)
        End If
        xDeleteCPCard.Dispose()
    End Sub

    ''' <summary>
    ''' Writes one audit row positionally, so the AuditTrail columns must be in this order: date as
    ''' yyyyMMdd, time as HHmmss, user, data, computer name, form and action. Single quotes in user,
    ''' data, form and action are doubled, so a value like it's becomes it''s. The local SQL shadows
    ''' the form's field, so Me.SQL is used to copy the server path. A failed insert is reported and
    ''' logged with the full statement, and the connection is closed in every case.
    ''' </summary>
    Friend Sub AuditTrail(ByVal Data As String, ByVal Form As String, ByVal Action As String)
        Dim sSQL As String
        Dim SQL As clsDB.clsDatabase

        Dim ComputerName As String = My.Computer.Name
        sSQL = "INSERT INTO AuditTrail VALUES ('" & Date.Now.ToString("yyyyMMdd") & "', '" & Date.Now.ToString("HHmmss") & "', '" & Replace(User, "'", "''") & "', '" & Replace(Data, "'", "''") & "','" & ComputerName & "','" & Replace(Form, "'", "''") & "','" & Replace(Action, "'", "''") & "')"
        SQL = New clsDB.clsDatabase
        SQL.DBServer = Me.SQL.DBServer
        Try
            If Not SQL.ExecuteSQLCommand(sSQL) Then
                MsgBox("Unable to insert data into Audit Trail", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(0, "frmMain - AuditTrail : Failed to insert info to AuditTrail table <" & sSQL & ">")
                Exit Sub
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmMain - AuditTrail : " + ex.Message)
        Finally
            SQL.Close()
        End Try
    End Sub
#End Region

    Private Sub dgvCP_Info_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCP_Info.CellDoubleClick
        SetCardsControls(fModeEdit)
    End Sub

    ''' <summary>
    ''' Keeps the start tag index at or below the end tag index. If start moves to 5 while end is 3,
    ''' end is pulled to 5. The resulting event for end sees 5 &lt; 5 as false and stops.
    ''' </summary>
    Private Sub cboCPRpt_ActSelect_STag_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCPRpt_ActSelect_STag.SelectedIndexChanged, cboCPRpt_ActSelect_ETag.SelectedIndexChanged
        Select Case sender.name
            Case "cboCPRpt_ActSelect_STag"
                If cboCPRpt_ActSelect_STag.SelectedIndex > cboCPRpt_ActSelect_ETag.SelectedIndex Then
                    cboCPRpt_ActSelect_ETag.SelectedIndex = cboCPRpt_ActSelect_STag.SelectedIndex
                End If
            Case "cboCPRpt_ActSelect_ETag"
                If cboCPRpt_ActSelect_ETag.SelectedIndex < cboCPRpt_ActSelect_STag.SelectedIndex Then
                    cboCPRpt_ActSelect_STag.SelectedIndex = cboCPRpt_ActSelect_ETag.SelectedIndex
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Opens the parking bay group dialog modally with the same controller type filters and
    ''' disposes it afterwards.
    ''' </summary>
    Private Sub btnCPInfo_CfgPB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCPInfo_CfgPB.Click
        Dim xfrmPB As frmPBGrpInfo
        xfrmPB = New frmPBGrpInfo
        xfrmPB.DBPath = DBPath
        xfrmPB.QueryCtrlType_CP = QueryCtrlType_CP
        xfrmPB.QueryCtrltype_MF = QueryCtrlType_MF
        xfrmPB.ShowDialog()
        xfrmPB.Dispose()
    End Sub
    ''' <summary>
    ''' Can be called from any thread. Off the UI thread, it queues itself with the same two values
    ''' through BeginInvoke and returns without waiting. On the UI thread, it stores the values in
    ''' UsedPB and ExceededPBValue and redraws the counters. Both paths pump messages and pause for
    ''' 50 ms.
    ''' </summary>
    Public Sub UpdatePB(ByVal PBUsedValue As Integer, ByVal PBExceededValue As Integer)
        Dim SetPBValue As UpdatePBDelegate
        Dim Params(1) As Object

        Try
            If Me.InvokeRequired Then
                SetPBValue = New UpdatePBDelegate(AddressOf UpdatePB)
                Params(0) = PBUsedValue
                Params(1) = PBExceededValue
                Me.BeginInvoke(SetPBValue, Params)
                System.Windows.Forms.Application.DoEvents()
                System.Threading.Thread.Sleep(50)
            Else
                ExceededPBValue = PBExceededValue
                UsedPB = PBUsedValue
                nudCPInfo_ExceedPBay.Value = ExceededPBValue
                ' Any overflow marks both counters red, shows zero bays left, and shows the used
                ' count capped at AvailableCP.
                If ExceededPBValue > 0 Then
                    txtCPInfo_PBaysLeft.BackColor = Color.Red
                    nudCPInfo_PBayUsed.BackColor = Color.Red
                    txtCPInfo_PBaysLeft.Text = "0"
                    nudCPInfo_PBayUsed.Value = AvailableCP
                Else
                    If UsedPB >= 0 Then
                        ' Within capacity, bays left is capacity minus used. With
                        ' CurrentAvaiCPValue 50 and 12 used, the text shows 38.
                        If UsedPB <= CurrentAvaiCPValue Then
                            nudCPInfo_PBayUsed.BackColor = System.Drawing.SystemColors.Window
                            txtCPInfo_PBaysLeft.BackColor = System.Drawing.SystemColors.Window
                            nudCPInfo_PBayUsed.Value = UsedPB
                            txtCPInfo_PBaysLeft.Text = CurrentAvaiCPValue - nudCPInfo_PBayUsed.Value
                        Else
                            ' A used count above the current capacity is shown as full: red, used
                            ' set to AvailableCP, and 0 left.
                            nudCPInfo_PBayUsed.BackColor = Color.Red
                            txtCPInfo_PBaysLeft.BackColor = Color.Red
                            nudCPInfo_PBayUsed.Value = AvailableCP
                            txtCPInfo_PBaysLeft.Text = "0"
                        End If
                    Else
                        If UsedPB < 0 Then
                            ' A negative used count is shown as 0 and flagged red. The bays-left
                            ' text keeps its previous value.
                            nudCPInfo_PBayUsed.BackColor = Color.Red
                            nudCPInfo_PBayUsed.Value = "0"
                        End If
                    End If
                End If
                System.Windows.Forms.Application.DoEvents()
                System.Threading.Thread.Sleep(50)
            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "fCPark - UpdatePB() : " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Registers every reader matching both controller type filters in the "Default" bay group. The
    ''' query text puts QueryCtrlType_MF directly after the table name, so that string has to begin
    ''' the WHERE clause. Only the first pipe field of each row, the unit number, is used.
    ''' </summary>
    Private Sub SavePBayInfo()
        Dim SQLQuery As String
        Dim SQL As clsDB.clsDatabase
        Dim ArrList As ArrayList
        Dim Data() As String
        SQLQuery = "SELECT UnitNo FROM Reader " & QueryCtrlType_MF & " AND " & QueryCtrlType_CP
        SQL = New clsDB.clsDatabase
        SQL.DBServer = DBPath
        ArrList = New ArrayList
        Try
            If Not SQL.ExecuteSQLQuery(SQLQuery, ArrList) Then
                MsgBox("Unable to retrieve unit number from database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(0, "fCPark - SavePBayInfo : Failed to retrieve info from Reader <" & SQLQuery & ">")
                Exit Sub
            End If
            If ArrList.Count > 0 Then
                For i As Integer = 0 To ArrList.Count - 1
                    Data = Split(ArrList(i), "|")
                    SavePBInfo("Default", Data(0).Trim)
                Next
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "fCPark - SavePBayInfo : " + ex.Message)
        Finally
            SQL.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Inserts the group and unit pair only when no CP_Bay_Group row exists for that unit. Repeated
    ''' calls for the same unit therefore add nothing, and an existing unit keeps its current group.
    ''' </summary>
    Private Sub SavePBInfo(ByVal GrpTag As String, ByVal UnitNo As String)
        Dim SQL As New clsDB.clsDatabase
        Dim sSQL As String
        sSQL = "IF (SELECT COUNT(*) FROM CP_Bay_Group WHERE DevUnitNo = '" & Replace(UnitNo.Trim, "'", "''") & "')=0 BEGIN INSERT INTO CP_Bay_Group VALUES ('" & Replace(GrpTag.Trim, "'", "''") & "', '" & Replace(UnitNo.Trim, "'", "''") & "') END"
        SQL.DBServer = DBPath
        Try

            If Not SQL.ExecuteSQLCommand(sSQL) Then
                MsgBox("Unable to save data to database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(0, "fCPark - SavePBInfo : Failed to insert info to CP_Bay_Group <" & sSQL & ">")
                Exit Sub
            End If
        Catch ex As Exception
            Dim LOG As New clsLogs.clsLogs
            LOG.WriteErrLog(0, "fCPark - SaveEventInfo : " + ex.Message)
        Finally
            SQL.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same key filter as the month spinner for the total and reserved bay spinners.
    ''' </summary>
    Private Sub txtCPInfo_BaysTotal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles nudCPInfo_TotalPBay.KeyPress, nudCPInfo_ResPBay.KeyPress
        If IsNumeric(e.KeyChar) Then
            e.Handled = False
            Exit Sub
        End If
        If Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Reads the bay counter switch from the first SystemInformation row. Only "1" returns True. A
    ''' "0", any other value, no rows, or an exception all leave the function without a Return, so
    ''' it yields the Boolean default of False.
    ''' </summary>
    Private Function IsEnableCP() As Boolean
        Dim SQLQuery As String
        Dim SQL As clsDB.clsDatabase
        Dim ArrList As ArrayList
        Dim Data() As String

        SQLQuery = "SELECT EnableCPBayCounter FROM SystemInformation"
        SQL = New clsDB.clsDatabase
        SQL.DBServer = DBPath
        ArrList = New ArrayList
        Try
            If Not SQL.ExecuteSQLQuery(SQLQuery, ArrList) Then
                MsgBox("Unable to retrieve car park board info from the database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(0, "fCPark - IsEnableCP : Failed to retrieve info from EnableCPBayCounter table <" & SQLQuery & ">")
                Return False
            End If
            If ArrList.Count > 0 Then
                Data = Split(ArrList.Item(0), "|")
                If Data(0) = 1 Then
                    Return True
                ElseIf Data(0) = 0 Then
                    Return False
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "fCPark - IsEnableCP : " + ex.Message)
        Finally
            SQL.Close()
        End Try
    End Function

    ''' <summary>
    ''' The parking bay group box is shown only when the system flag is enabled.
    ''' </summary>
    Private Sub EnablePBBoard()
        If IsEnableCP() Then
            gboCPInfo_ParkBay.Visible = True
        Else
            gboCPInfo_ParkBay.Visible = False
        End If
    End Sub

    Private Sub nudCPInfo_PBayUsed_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudCPInfo_PBayUsed.ValueChanged
        ' A used count above the available bays shown is rejected, and the spinner goes back to
        ' the last value stored by UpdatePB.
        If nudCPInfo_PBayUsed.Value > CDbl(txtAvaiPBay.Text) Then
            MsgBox("The used parking bay value cannot more than available parking bay.", MsgBoxStyle.Critical, FrmTitle)
            nudCPInfo_PBayUsed.Value = UsedPB
        End If
    End Sub

    ''' <summary>
    ''' The card number range combos are usable only while their checkbox is ticked. The name range
    ''' combos below follow the same rule.
    ''' </summary>
    Private Sub chkCPRpt_CardNo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCPRpt_CardNo.CheckedChanged
        cboCPRpt_SCardNo.Enabled = chkCPRpt_CardNo.Checked
        cboCPRpt_ECardNo.Enabled = chkCPRpt_CardNo.Checked
    End Sub

    Private Sub chkCPRpt_Name_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCPRpt_Name.CheckedChanged
        cboCPRpt_SName.Enabled = chkCPRpt_Name.Checked
        cboCPRpt_EName.Enabled = chkCPRpt_Name.Checked
    End Sub


    ''' <summary>
    ''' Same ordering rule as the tag combos: the start card index never exceeds the end card index,
    ''' and whichever side changes pulls the other along.
    ''' </summary>
    Private Sub cboCPRpt_SCardNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCPRpt_SCardNo.SelectedIndexChanged, cboCPRpt_ECardNo.SelectedIndexChanged
        Select Case sender.name
            Case "cboCPRpt_SCardNo"
                If cboCPRpt_SCardNo.SelectedIndex > cboCPRpt_ECardNo.SelectedIndex Then
                    cboCPRpt_ECardNo.SelectedIndex = cboCPRpt_SCardNo.SelectedIndex
                End If
            Case "cboCPRpt_ECardNo"
                If cboCPRpt_ECardNo.SelectedIndex < cboCPRpt_SCardNo.SelectedIndex Then
                    cboCPRpt_SCardNo.SelectedIndex = cboCPRpt_ECardNo.SelectedIndex
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Keeps the start name at or before the end name in list order, in the same way.
    ''' </summary>
    Private Sub cboCPRpt_SName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCPRpt_SName.SelectedIndexChanged, cboCPRpt_EName.SelectedIndexChanged
        Select Case sender.name
            Case "cboCPRpt_SName"
                If cboCPRpt_SName.SelectedIndex > cboCPRpt_EName.SelectedIndex Then
                    cboCPRpt_EName.SelectedIndex = cboCPRpt_SName.SelectedIndex
                End If
            Case "cboCPRpt_EName"
                If cboCPRpt_EName.SelectedIndex < cboCPRpt_SName.SelectedIndex Then
                    cboCPRpt_SName.SelectedIndex = cboCPRpt_EName.SelectedIndex
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Returns the StaffNo of the first Personnel row whose name matches the trimmed input exactly.
    ''' With duplicate names, that is whichever row comes back first. It returns Nothing when no row
    ''' matches or the query fails.
    ''' </summary>
    Private Function GetStfNo(ByVal strName As String) As String
        Dim SQLQuery As String
        Dim SQL As clsDB.clsDatabase
        Dim ArrList As ArrayList
        Dim Data() As String
        SQLQuery = "SELECT StaffNo FROM Personnel WHERE Name = '" & Replace(strName.Trim, "'", "''") & "'"
        SQL = New clsDB.clsDatabase
        SQL.DBServer = DBPath
        ArrList = New ArrayList
        GetStfNo = Nothing
        Try
            If Not SQL.ExecuteSQLQuery(SQLQuery, ArrList) Then
                MsgBox("Unable to retrieve staff number from the database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(0, "fCPark - GetStfNo : Failed to retrieve info from Personnel table <" & SQLQuery & ">")
                Exit Function
            End If
            If ArrList.Count > 0 Then
                Data = Split(ArrList(0), "|")
                GetStfNo = Data(0).Trim
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "fCPark - GetStfNo : " + ex.Message)
        Finally
            SQL.Close()
        End Try
    End Function
    ''' <summary>
    ''' Keeps CP_Info as a single-row table. When it is empty, one row is inserted with the group
    ''' tag, total and reserved bays, and zeros for current and exceeded. Otherwise the UPDATE has
    ''' no WHERE clause, so every row gets the new total, reserved, used and exceeded values.
    ''' DevGrpTag is used only by the insert. For example, a total of 100 and reserved of 10 are
    ''' written as '100' and '10'.
    ''' </summary>
    Private Function UpDatePBInfo(ByVal DevGrpTag As String, ByVal UsedPBay As Integer, ByVal ExceedPBay As Integer) As Boolean
        Dim sSQL As String
        Dim cSQL As clsDB.clsDatabase

        cSQL = New clsDB.clsDatabase
        cSQL.DBServer = DBPath
        Try
            sSQL = "IF (SELECT COUNT(*) FROM CP_Info) =0 BEGIN INSERT INTO CP_Info VALUES ('" & Replace(Trim(DevGrpTag), "'", "''") & "', '" & nudCPInfo_TotalPBay.Value & "', '" & nudCPInfo_ResPBay.Value & "', '0', '0') END ELSE BEGIN UPDATE CP_Info Set Total_CarPark = '" & nudCPInfo_TotalPBay.Value & "', Reserved = '" & nudCPInfo_ResPBay.Value & "', CurrentIn = '" & Trim(UsedPBay) & "', Exceeded = '" & Trim(ExceedPBay) & "' END"
            If Not cSQL.ExecuteSQLCommand(sSQL) Then
                MsgBox("Unable to update parking bay information", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(0, "fCPark - UpdatePBInfo : Failed to update info from CP_info table <" & sSQL & ">")
                ' False is returned when the command reports failure. An exception also leaves the
                ' result at its default of False, after logging.
                UpDatePBInfo = False
                Exit Function
            End If
            UpDatePBInfo = True
        Catch ex As Exception
            LOG.WriteErrLog(0, "fCPark - btnCPInfo_Update_Click : " + ex.Message)
        Finally
            cSQL.Close()
        End Try
    End Function

    ''' <summary>
    ''' Clears the anti-passback skip state for the card number currently shown, with surrounding
    ''' spaces removed.
    ''' </summary>
    Private Sub btnCards_ResetSkipAPB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCards_ResetSkipAPB.Click
        ResetAPB(Trim(txtCP_CardNo.Text))
    End Sub
End Class
