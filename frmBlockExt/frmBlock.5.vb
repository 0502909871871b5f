' Handles the card blocking and expiry extension part of the staff card form. The month spinner
' and date-picker handlers only change the grid, and saving to the database is left to the Apply
' Changes button. The search and reset buttons switch the form between its empty state and the
' state that shows a staff member's cards. BlockCards sends "CCD" commands for blocked cards, and
' UploadCard builds "CCA" and "CAE" commands per door; both then record the card's SendBit. Query
' rows come back from clsDatabase as pipe-separated strings, and the code splits each row on "|"
' and reads its columns by position.
Imports clsDB
Imports clsDB.clsIpcomm
Imports clsDB.clsFunction
Imports clsPublic.clsPublicVariables
Imports clsPublic.clsPublicFunction
Imports clsLogs.clsLogs
Imports System.Data.SqlClient
Imports System.IO.Ports

Partial Public Class frmBlock
    Inherits System.Windows.Forms.Form

#Region "Set Extend Expiry Date Event"

    Private Sub nudMonth_ExtDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles nudMonth_ExtDate.KeyPress
        ' IsNumeric on a single character accepts only digits. Control keys such as Backspace fall
        ' through with Handled left unchanged, so editing still works, and every other key is
        ' swallowed.
        If IsNumeric(e.KeyChar) Then
            e.Handled = False
        ElseIf Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub nudMonth_ExtDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudMonth_ExtDate.ValueChanged
        'to control the extended expiry date
        If nudMonth_ExtDate.Value > 120 Then
            ' Any value above 120 months (ten years) is reset to 120.
            MsgBox("The extended month cannot over than 120", MsgBoxStyle.Critical, frmTitle)
            ' Setting the value here raises ValueChanged again, but 120 is not above 120, so the
            ' handler does not loop.
            nudMonth_ExtDate.Value = 120
        End If
    End Sub

    ''' <summary>
    ''' Writes the picked date into the grid row at RowIndex, which is shared form state set outside
    ''' this handler. Column 3 takes the door/lift expiry and column 7 takes the C/P expiry, one or
    ''' both depending on the checkboxes.
    ''' </summary>
    Private Sub btnExtend_Save_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExtend_Save.Click
        Dim NewDate As String
        ' The "/" in a custom format is replaced by the current culture's date separator, so 5
        ' March 2025 gives "05/03/2025" on a culture that uses "/".
        NewDate = dtpExtend_Date.Value.ToString("dd/MM/yyyy")

        ' With an empty grid nothing is written, but the panel below is still closed and the
        ' reminder is still shown.
        If dgvExtend.RowCount > 0 Then
            If chkExtend_DoorLift.Checked = True Then
                dgvExtend.Rows(RowIndex).Cells(3).Value = NewDate.Trim
            End If
            If chkExtend_CP.Checked = True Then
                dgvExtend.Rows(RowIndex).Cells(7).Value = NewDate.Trim
            End If
        End If
        ' Closing the date panel and re-enabling the grid lets the user pick another row to
        ' extend.
        pnlExtend_DateInfo.Visible = False
        dgvExtend.Enabled = True
        MsgBox("Please remember to save changes by clicking on Apply Changes button.", MsgBoxStyle.Information, frmTitle)
    End Sub

    ''' <summary>
    ''' The date picker stays enabled while at least one of the two checkboxes is ticked, and is
    ''' disabled only when both are cleared; the C/P handler below applies the same rule.
    ''' </summary>
    Private Sub chkExtend_DoorLift_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkExtend_DoorLift.CheckedChanged
        If chkExtend_DoorLift.Checked = True Or chkExtend_CP.Checked = True Then
            dtpExtend_Date.Enabled = True
        End If
        If chkExtend_DoorLift.Checked = False Then
            If chkExtend_CP.Checked = False Then
                dtpExtend_Date.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the door/lift handler, so the picker state is the same whichever checkbox changed
    ''' last.
    ''' </summary>
    Private Sub chkExtend_CP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkExtend_CP.CheckedChanged
        If chkExtend_DoorLift.Checked = True Or chkExtend_CP.Checked = True Then
            dtpExtend_Date.Enabled = True
        End If
        If chkExtend_CP.Checked = False Then
            If chkExtend_DoorLift.Checked = False Then
                dtpExtend_Date.Enabled = False
            End If
        End If
    End Sub

#End Region

#Region "Help Label Events"

    Private Sub llHelp_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles llHelp.MouseHover
        ' Tab 0 shows Label5 as its help text, and every other tab shows lblStep.
        If tabBlockExt.SelectedIndex = 0 Then
            Label5.Visible = True
        Else
            lblStep.Visible = True
        End If
    End Sub

    Private Sub llHelp_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles llHelp.MouseLeave
        ' Both labels are hidden whichever one the hover showed, so neither can stay visible after
        ' a tab switch.
        Label5.Visible = False
        lblStep.Visible = False
    End Sub

#End Region

#Region "Button Events"

    ''' <summary>
    ''' Puts the form back to its pre-search state: it hides the result grid, the option groups and
    ''' the help labels, disables Apply and empties the staff selection.
    ''' </summary>
    Private Sub btnBlock_Reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBlock_Reset.Click
        dummyCheckBox.Visible = False ' for focus purpose
        Label1.Visible = False
        Label4.Visible = False
        btnApply.Enabled = False
        lblStep.Visible = False
        cboBlock_StaffNo.Focus()
        gboExtendOption.Visible = False

        dgvExtend.Hide()

        btnBlock_Reset.Visible = False
        cboBlock_StaffNo.Text = ""
        gboBlockOption.Visible = False
    End Sub

    ''' <summary>
    ''' The staff must be non-blank and pass CheckStaff before any grid or option state is touched.
    ''' </summary>
    Private Sub btnBlock_Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBlock_Search.Click
        If Trim(cboBlock_StaffNo.Text) = "" Or CheckStaff(Trim(cboBlock_StaffNo.Text)) = False Then
            MsgBox("Please select a Staff!", MsgBoxStyle.Exclamation, "")
            cboBlock_StaffNo.Focus()
            Exit Sub
        End If

        Dim StaffNo As String = Nothing
        Dim StaffInfo() As String

        ' A bound DataGridView does not allow Rows.Clear, so the data source is detached first and
        ' the old rows and columns are then cleared.
        dgvBlock.DataSource = Nothing 'freshen the dgv - unbind the dgv's datasource 
        dgvBlock.Rows.Clear() 'then clear any rows and columns for new entry 
        dgvBlock.Columns.Clear()
        rbnBlk_Ind.Checked = True

        ' The combo text holds the staff number before the first "|", so "S001|Some Name" gives
        ' "S001". Text without a "|" is used whole.
        StaffInfo = Split(Trim(cboBlock_StaffNo.Text.Trim), "|")
        StaffNo = Trim(StaffInfo(0))
        'Check whether the staff had assigned cards or not
        If RetrieveCardsCount(StaffNo) <= 0 Then
            MsgBox("No Cards assigned to this Staff!", MsgBoxStyle.Information, "")
            dgvBlock.Visible = False
            gboBlockOption.Visible = False
            btnApply.Enabled = False
            cboBlock_StaffNo.Focus()
            Exit Sub
        Else
            PopulateCards(StaffNo)
            rbnBlk_Ind.Checked = True
            dgvBlock.Visible = True
            gboBlockOption.Visible = True
            btnApply.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' For every card of the selected staff, this looks up the controller units behind the card's
    ''' access doors and queues one "CCD" command per unit. It covers two cases: normal cards
    ''' flagged Blocked = 1 in Cards, and C/P cards flagged Blocked = 1 in CP_Card. It then writes
    ''' SendBit 0 to the matching table.
    ''' </summary>
    Private Sub BlockCards()
        Dim StaffNo As String
        Dim StaffInfo() As String
        Dim Array(), Array1() As String
        Dim CardData As New ArrayList
        Dim CardAccData As New ArrayList
        Dim Sql As String
        Dim MainSendCmds As String
        Dim CardNo As String
        Dim BlockStatus As Byte
        Dim UnitNo As String

        Dim LConn As New clsDatabase
        LConn.DBServer = DBPath
        Try
            'Get selected info 
            StaffInfo = Split(cboBlock_StaffNo.Text.Trim, "|")
            StaffNo = Trim(StaffInfo(0))

            'Get the cards with the staff no 
            Sql = "SELECT CardNo, Blocked " & _
                    "FROM Cards " & _
                    "WHERE StaffNo = '" & SqlText(StaffNo) & "'"

            CardData.Clear()
            ' A failed query ends the whole pass. Commands already queued for earlier cards stay
            ' queued, and Finally still closes the connection.
            If (LConn.ExecuteSQLQuery(Sql, CardData) = False) Then
                LOG.WriteErrLog(clsLogs.clsLogs.LogType.ErrorLog, "frmBlock - BlockCard : Failed to retrieve information from Cards table <" & Sql & ">")
                Exit Sub
            End If

            If (CardData.Count > 0) Then
                For i As Integer = 0 To CardData.Count - 1
                    ' Each row splits into column 0 CardNo and column 1 Blocked.
                    Array = Split(CardData(i), "|")
                    ' The normal-card path runs only when Cards.Blocked reads exactly "1". The
                    ' query limits readers to controller types 01, 02, 05, 08, 04, 07 and 0A, the
                    ' same set UploadCard uses for normal cards.
                    If (Trim(Array(1)) = "1") Then
                        ' Get Lifts into this card
                        Sql = "SELECT DISTINCT Reader.UnitNo " & _
                              "FROM Reader " & _
                              "INNER JOIN Accessibility ON Reader.ReaderTag = Accessibility.DoorTag " & _
                              "INNER JOIN Cards ON Accessibility.AccTag = Cards.AccTag " & _
                              "WHERE Cards.CardNo = '" & SqlText(Trim(Array(0))) & "' " & _
                              "AND Reader.ControllerType < 'A%' AND (Reader.ControllerType = '01' OR Reader.ControllerType = '02' OR Reader.ControllerType = '05' OR Reader.ControllerType = '08' OR Reader.ControllerType = '04' OR Reader.ControllerType = '07' OR Reader.ControllerType = '0A')"

                        ' CardAccData is reused for every card, so it is cleared before each
                        ' query; without this, rows from the previous card's units would be added
                        ' again.
                        CardAccData.Clear()
                        If (LConn.ExecuteSQLQuery(Sql, CardAccData) = False) Then
                            LOG.WriteErrLog(clsLogs.clsLogs.LogType.ErrorLog, "frmBlock - BlockCard : Failed to retrieve information from Cards table <" & Sql & ">")
                            Exit Sub
                        End If
                        If (CardAccData.Count > 0) Then
                            For j As Integer = 0 To CardAccData.Count - 1
                                Array1 = Split(CardAccData(j), "|")
                                UnitNo = Trim(Array1(0))

                                CardNo = Trim(Array(0))
                                ' When CardDigit is "1", the decimal card number is sent as
                                ' upper-case hex padded to six digits, so 255 becomes "0000FF" and
                                ' 1193046 becomes "123456". A non-numeric card number throws here,
                                ' and the outer Catch ends the pass.
                                If (CardDigit = "1") Then
                                    Dim num As Int64 = Convert.ToInt64(CardNo)
                                    Dim hex As String = num.ToString("X")
                                    CardNo = hex.PadLeft(6, "0")
                                End If

                                ' Unit numbers are sent as three digits, so unit "7" becomes
                                ' "007".
                                If (UnitNo.Length < 3) Then
                                    UnitNo = UnitNo.PadLeft(3, "0")
                                End If
                                ' The queued string is the priority, a comma, then unit, "CCD" and
                                ' card number, giving, for example, QueuePrioMed followed by
                                ' ",007CCD0000FF".
                                MainSendCmds = QueuePrioMed & "," & UnitNo & "CCD" & CardNo
                                SendCmd(MainSendCmds)
                            Next
                        End If
                        ' SendBit 0 is written for every blocked normal card, even when no unit
                        ' matched and no command was sent.
                        Call UpdateCardSendBit(Trim(Array(0)), 0, 0) ' Call function to set command                           
                    End If

                    'Mode 0 => Normal Cards
                    'Mode 1 => C/P Cards
                    If (GetCPCardBlockBit(Trim(Array(0)), BlockStatus) = True) Then
                        ' GetCPCardBlockBit returns False for a card missing from CP_Card, so only
                        ' C/P cards get here, and BlockStatus carries CP_Card.Blocked. This block
                        ' uses C/P controller types 03, 06 and 09.
                        If (BlockStatus = 1) Then
                            ' Get Lifts into this card
                            Sql = "SELECT DISTINCT Reader.UnitNo " & _
                                  "FROM Reader " & _
                                  "INNER JOIN Accessibility ON Reader.ReaderTag = Accessibility.DoorTag " & _
                                  "INNER JOIN Cards ON Accessibility.AccTag = Cards.AccTag " & _
                                  "WHERE Cards.CardNo = '" & SqlText(Trim(Array(0))) & "' " & _
                                  "AND Reader.ControllerType < 'A%' AND (Reader.ControllerType = '03' OR Reader.ControllerType = '06' OR Reader.ControllerType = '09')"

                            CardAccData.Clear()
                            If (LConn.ExecuteSQLQuery(Sql, CardAccData) = False) Then
                                LOG.WriteErrLog(clsLogs.clsLogs.LogType.ErrorLog, "frmBlock - BlockCard : Failed to retrieve information from Cards table <" & Sql & ">")
                                Exit Sub
                            End If
                            If (CardAccData.Count > 0) Then
                                For j As Integer = 0 To CardAccData.Count - 1
                                    Array1 = Split(CardAccData(j), "|")
                                    UnitNo = Trim(Array1(0))
                                    CardNo = Trim(Array(0))

                                    ' Padding comes before the hex conversion here, but the two
                                    ' steps touch different values, so the command matches the
                                    ' normal-card format.
                                    If (UnitNo.Length < 3) Then
                                        UnitNo = UnitNo.PadLeft(3, "0")
                                    End If

                                    If (CardDigit = "1") Then
                                        Dim num As Int64 = Convert.ToInt64(CardNo)
                                        Dim hex As String = num.ToString("X")
                                        CardNo = hex.PadLeft(6, "0")
                                    End If
                                    MainSendCmds = QueuePrioMed & "," & UnitNo & "CCD" & CardNo
                                    SendCmd(MainSendCmds)
                                Next
                            End If
                        End If
                        ' This runs for every card found in CP_Card, whether or not it is blocked,
                        ' so unblocked C/P cards also get SendBit 0.
                        Call UpdateCardSendBit(Trim(Array(0)), 0, 1) ' Call function to set command 
                    End If
                Next i
            End If

        Catch ex As Exception
            ' Any exception, such as a bad card number in Convert.ToInt64, is logged and stops the
            ' remaining cards.
            LOG.WriteErrLog(clsLogs.clsLogs.LogType.ErrorLog, "frmBlock - BlockCard() : " & ex.Message)
        Finally
            LConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Mode 0 uploads a normal card and Mode 1 uploads a C/P card. For each distinct door in the
    ''' AccTag access group whose reader has a matching controller type, it reads the card's details
    ''' for that door and queues a "CCA" command. It then writes SendBit 1 to Cards or CP_Card.
    ''' </summary>
    Private Sub UploadCard(ByVal CardNo As String, ByVal AccTag As String, ByVal Mode As Byte)
        Dim UploadSendCmd As String
        Dim CardAccData As New ArrayList
        Dim CardInfoData As New ArrayList
        Dim Sql As String
        Dim UnitNo As String
        Dim TempCardNo As String
        Dim TempSetNo As String
        Dim TempExpDate As String
        Dim TempLiftZone As String

        Dim LConn As New clsDatabase
        LConn.DBServer = DBPath
        Try
            Select Case Mode
                'Normal Card 
                Case 0
                    ' The normal-card door list uses the same controller types as the normal-card
                    ' block path in BlockCards.
                    Sql = "SELECT DISTINCT Accessibility.DoorTag, Reader.ControllerType " & _
                            "FROM Accessibility INNER JOIN Reader " & _
                            "ON Accessibility.DoorTag = Reader.ReaderTag " & _
                            "WHERE AccTag = '" & SqlText(AccTag) & "' " & _
                            "AND Reader.ControllerType < 'A%' AND (Reader.ControllerType = '01' OR Reader.ControllerType = '02' OR Reader.ControllerType = '05' OR Reader.ControllerType = '08' OR Reader.ControllerType = '04' OR Reader.ControllerType = '07' OR Reader.ControllerType = '0A')"
                    'Get Accessibility of the card 
                    If (LConn.ExecuteSQLQuery(Sql, CardAccData) = False) Then
                        LOG.WriteErrLog(clsLogs.clsLogs.LogType.ErrorLog, "frmBlock - UploadCard : Failed to retrieve info from Accessibility Table <" & Sql & ">")
                        Exit Sub
                    End If
                    If (CardAccData.Count > 0) Then
                        For i As Integer = 0 To CardAccData.Count - 1
                            Dim Array() As String
                            Dim Array1() As String
                            ' Column 0 of each row is the DoorTag. That value ties the per-door
                            ' detail query to this one door.
                            Array = Split(CardAccData(i), "|")

                            'Get Card Info
                            Sql = "SELECT Reader.UnitNo, Cards.PIN, Accessibility.SetNo, Reader.ControllerType, Cards.Expiry_Date " & _
                                    "FROM Cards INNER JOIN Accessibility " & _
                                    "ON Cards.AccTag = Accessibility.AccTag " & _
                                    "INNER JOIN ReaderTimezone " & _
                                    "ON Accessibility.DoorTag = ReaderTimezone.ReaderTag " & _
                                    "INNER JOIN Reader " & _
                                    "ON Reader.ReaderTag = ReaderTimezone.ReaderTag " & _
                                    "AND Accessibility.SetNo = ReaderTimezone.SetNo " & _
                                    "AND Accessibility.DoorTag = '" & SqlText(Trim(Array(0))) & "' " & _
                                   "AND Cards.CardNo = '" & SqlText(CardNo) & "' " & _
                                   "AND Accessibility.AccTag = '" & SqlText(AccTag) & "' " & _
                                   "WHERE ReaderTimezone.SetNo <> '02'"

                            ' Only the first detail row is used for each door. Its columns are 0
                            ' UnitNo, 1 PIN, 2 SetNo, 3 ControllerType and 4 Expiry_Date.
                            CardInfoData.Clear()
                            If (LConn.ExecuteSQLQuery(Sql, CardInfoData) = False) Then
                                LOG.WriteErrLog(clsLogs.clsLogs.LogType.ErrorLog, "frmBlock - UploadCard(CardNo, AccTag) : Failed to retrieve info from database <" & Sql & ">")
                            Else
                                If (CardInfoData.Count > 0) Then
                                    Array1 = Split(CardInfoData(0), "|")

                                    TempCardNo = Nothing

                                    ' Pads the unit to three digits, as in BlockCards, since it
                                    ' leads the command after the priority.
                                    If (Array1(0).Length < 3) Then
                                        Array1(0) = Array1(0).PadLeft(3, "0")
                                    End If

                                    TempCardNo = CardNo
                                    If (CardDigit = "1") Then
                                        Dim num As Int64 = Convert.ToInt64(CardNo)
                                        Dim hex As String = num.ToString("X")
                                        TempCardNo = hex.PadLeft(6, "0")
                                    End If

                                    ' Controller types 04, 07 and 0A take the lift form of the
                                    ' command, which carries expiry and lift zone; other types
                                    ' take the PIN form.
                                    If (Array1(3) = "04" Or Array1(3) = "07" Or Array1(3) = "0A") Then
                                        TempLiftZone = GetLiftzoneNo(CardNo, Trim(Array(0)))
                                        ' Mid$ is 1-based, so characters 3 to 8 of "20250301" give
                                        ' "250301".
                                        TempExpDate = Mid$(Array1(4), 3, 6)

                                        ' A lift zone of "00" means no command is sent for this
                                        ' door.
                                        If (TempLiftZone <> "00") Then
                                            ' This is a string comparison, so it orders dates
                                            ' correctly only while Expiry_Date and ExpDate share
                                            ' one fixed-width year-first format. Expired cards get
                                            ' set "99" in place of their own set number.
                                            If (Array1(4) >= ExpDate) Then
                                                UploadSendCmd = QueuePrioMed & "," & Array1(0) & "CCA" & TempCardNo & TempExpDate & Array1(2) & TempLiftZone

                                            Else
                                                UploadSendCmd = QueuePrioMed & "," & Array1(0) & "CCA" & TempCardNo & TempExpDate & "99" & TempLiftZone
                                            End If

                                            SendCmd(UploadSendCmd)
                                        End If

                                    Else
                                        ' The non-lift form sends PIN and set number. An expired
                                        ' card is sent set "00".
                                        If (Array1(4) >= ExpDate) Then
                                            UploadSendCmd = QueuePrioMed & "," & Array1(0) & "CCA" & TempCardNo & Array1(1) & Array1(2)
                                        Else
                                            UploadSendCmd = QueuePrioMed & "," & Array1(0) & "CCA" & TempCardNo & Array1(1) & "00"
                                        End If
                                        SendCmd(UploadSendCmd)

                                        ' Each non-lift upload is followed by a "CAE"
                                        ' anti-passback command: "03" when the card skips
                                        ' anti-passback, otherwise "00".
                                        If (CardUserSkipAPB(CardNo) = True) Then
                                            UploadSendCmd = QueuePrioMed & "," & Array1(0) & "CAE" & TempCardNo & "03"
                                        Else
                                            UploadSendCmd = QueuePrioMed & "," & Array1(0) & "CAE" & TempCardNo & "00"
                                        End If
                                        SendCmd(UploadSendCmd)

                                    End If

                                End If
                            End If

                            ' DoEvents keeps the form painting between doors, since every door
                            ' costs a database round trip.
                            Application.DoEvents()
                        Next i

                    End If
                    ' SendBit 1 is written once per call, after all doors, even when no door
                    ' matched.
                    Call UpdateCardSendBit(CardNo, 1, 0) ' Call function to set command 

                    'CP Card 
                Case 1
                    ' The C/P door list uses controller types 03, 06 and 09, the same set as the
                    ' C/P block path.
                    Sql = "SELECT DISTINCT Accessibility.DoorTag, Reader.ControllerType " & _
                            "FROM Accessibility INNER JOIN Reader " & _
                            "ON Accessibility.DoorTag = Reader.ReaderTag " & _
                            "WHERE AccTag = '" & SqlText(AccTag) & "' " & _
                            "AND Reader.ControllerType < 'A%' AND (Reader.ControllerType = '03' OR Reader.ControllerType = '06' OR Reader.ControllerType = '09')"
                    'Get Accessibility of the card 
                    If (LConn.ExecuteSQLQuery(Sql, CardAccData) = False) Then
                        LOG.WriteErrLog(clsLogs.clsLogs.LogType.ErrorLog, "frmBlock - UploadCard : Failed to retrieve info from Accessibility Table <" & Sql & ">")
                        Exit Sub
                    End If

                    If (CardAccData.Count > 0) Then
                        For i As Integer = 0 To CardAccData.Count - 1
                            Dim Array() As String
                            Dim Array1() As String
                            Array = Split(CardAccData(i), "|")
                            'Get Card Info
                            Sql = "SELECT Reader.UnitNo, Cards.PIN, Accessibility.SetNo, ReaderTimezone.TZTag, Reader.ControllerType, CP_Card.ExpiryDate " & _
                                    "FROM Cards INNER JOIN Accessibility " & _
                                    "ON Cards.AccTag = Accessibility.AccTag " & _
                                    "INNER JOIN ReaderTimezone " & _
                                    "ON Accessibility.DoorTag = ReaderTimezone.ReaderTag " & _
                                    "INNER JOIN Reader " & _
                                    "ON Reader.ReaderTag = ReaderTimezone.ReaderTag " & _
                                    "AND Accessibility.SetNo = ReaderTimezone.SetNo " & _
                                    "AND Accessibility.DoorTag = '" & SqlText(Trim(Array(0))) & "' " & _
                                   "AND Cards.CardNo = '" & SqlText(CardNo) & "' " & _
                                   "AND Accessibility.AccTag = '" & SqlText(AccTag) & "' " & _
                                   "INNER JOIN CP_Card " & _
                                   "ON Cards.CardNo = CP_Card.CardNo"

                            CardInfoData.Clear()
                            If (LConn.ExecuteSQLQuery(Sql, CardInfoData) = False) Then
                                LOG.WriteErrLog(clsLogs.clsLogs.LogType.ErrorLog, "frmBlock - UploadCard(CardNo, AccTag) : Failed to retrieve info from database <" & Sql & ">")
                            Else
                                If (CardInfoData.Count > 0) Then
                                    Array1 = Split(CardInfoData(0), "|")
                                    TempCardNo = Nothing
                                    If (Array1(0).Length < 3) Then
                                        Array1(0) = Array1(0).PadLeft(3, "0")
                                    End If

                                    TempCardNo = CardNo
                                    If (CardDigit = "1") Then
                                        Dim num As Int64 = Convert.ToInt64(CardNo)
                                        Dim hex As String = num.ToString("X")
                                        TempCardNo = hex.PadLeft(6, "0")
                                    End If

                                    ' C/P uploads always send set number "00", whatever the access
                                    ' group's SetNo is.
                                    TempSetNo = "00"
                                    ' The controller gets the day before the expiry date (yyyyMMdd)
                                    ' as yyMMdd, so "20250301" gives "250228".
                                    TempExpDate = DateTime.ParseExact(Trim(Array1(5)), "yyyyMMdd", Nothing).AddDays(-1).ToString("yyMMdd")

                                    ' A command is queued only when the reader time zone tag is
                                    ' "FreeAccTZ". SendAPB then gets the unit, the undecoded card
                                    ' number and the DoorTag.
                                    If (Array1(3) = "FreeAccTZ") Then
                                        UploadSendCmd = QueuePrioMed & "," & Trim(Array1(0)) & "CCA" & TempCardNo & TempExpDate & TempSetNo
                                        SendCmd(UploadSendCmd)
                                        SendAPB(Trim(Array1(0)), CardNo, Trim(Array(0)))
                                    End If
                                End If
                            End If

                            Application.DoEvents()
                        Next i

                    End If
                    ' An expiry that is not eight digits in yyyyMMdd form throws in ParseExact
                    ' above, so the catch skips this update and the remaining doors.
                    Call UpdateCardSendBit(CardNo, 1, 1) ' Call function to set command 

            End Select

        Catch ex As Exception
            LOG.WriteErrLog(clsLogs.clsLogs.LogType.ErrorLog, "frmBlock - UploadCard(CardNo, AccTag) : " & ex.Message)
        Finally
            LConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when the card's first row has SkipAPB exactly "1". A missing row gives
    ''' False. A failed query shows a message and also gives False, and Finally closes the
    ''' connection after each Return.
    ''' </summary>
    Private Function CardUserSkipAPB(ByVal CardNo As String) As Boolean
        Dim CardUser() As String
        Dim Result As Boolean = False
        Dim Query As String

        Query = "SELECT SkipAPB " & _
                "FROM Cards " & _
                "WHERE CardNo = '" & SqlText(CardNo) & "'"

        Dim Data As New ArrayList
        Dim LConn As New clsDatabase
        LConn.DBServer = DBPath
        Try
            If (LConn.ExecuteSQLQuery(Query, Data) = False) Then
                MsgBox("Unable to retrieve skip anti-passback status from the database", MsgBoxStyle.Exclamation, frmTitle)
                Return Result
            End If

            If (Data.Count > 0) Then
                CardUser = Split(Data(0), "|")
                If (CardUser(0) = "1") Then
                    Result = True
                End If
            End If
            Return Result
        Catch ex As Exception
            LOG.WriteErrLog(clsLogs.clsLogs.LogType.ErrorLog, "frmBlock - CardUserSkipAPB : " & ex.Message)
            Return Result
        Finally
            LConn.Close()
        End Try

    End Function

    ''' <summary>
    ''' Sets SendBit to Value, written as text such as '0' or '1', in Cards for Mode 0 or in CP_Card
    ''' for Mode 1. BlockCards passes 0 and UploadCard passes 1.
    ''' </summary>
    Private Sub UpdateCardSendBit(ByVal CardNo As String, ByVal Value As Byte, ByVal Mode As Byte)
        Dim Sql As String = Nothing
        Dim LConn As New clsDatabase

        LConn.DBServer = DBPath
        Try
            Select Case Mode
                Case 0 ' Normal Card 
                    Sql = "UPDATE Cards SET SendBit = '" & Value.ToString & "' WHERE CardNo = '" & SqlText(CardNo) & "'"
                Case 1 ' C/P Card 
                    Sql = "UPDATE CP_Card SET SendBit = '" & Value.ToString & "' WHERE CardNo = '" & SqlText(CardNo) & "'"
            End Select
            ' A failed update is reported to the user and not logged, and the caller carries on
            ' either way.
            If LConn.ExecuteSQLCommand(Sql) = False Then
                MsgBox("Unable to set sendbit.", MsgBoxStyle.OkOnly)
            End If
        Catch ex As Exception
            LOG.WriteErrLog(LogType.ErrorLog, "frmDownloadCard - UpdateCardSendBit : " & ex.Message)
        Finally
            LConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns True and sets Bit from CP_Card.Blocked only when the card has a CP_Card row. Because
    ''' of the IF EXISTS guard, a card with no row returns no result set and Data stays empty, which
    ''' gives False with Bit left unchanged.
    ''' </summary>
    Private Function GetCPCardBlockBit(ByRef CardNo As String, ByRef Bit As Byte) As Boolean
        Dim Sql As String = "IF EXISTS (SELECT CardNo FROM CP_Card WHERE CardNo = '" & SqlText(CardNo) & "') " & _
                            "SELECT DISTINCT Blocked FROM CP_Card " & _
                            "WHERE CardNo = '" & SqlText(CardNo) & "'"
        Dim Data As New ArrayList
        Dim LConn As New clsDatabase

        LConn.DBServer = DBPath
        Try
            If LConn.ExecuteSQLQuery(Sql, Data) = False Then
                LOG.WriteErrLog(LogType.ErrorLog, "frmBlock - GetCPCardBlockBit : Failed to retrieve info from CP_Card Table <" & Sql & ">")
                Return False
            End If
            If Data.Count > 0 Then
                Dim Array() As String
                Array = Split(Data(0), "|")
                ' CInt followed by the implicit Byte conversion throws for a value outside 0 to
                ' 255. The Catch turns that into a False result.
                Bit = CInt(Trim(Array(0)))
            Else
                Return False
            End If
        Catch ex As Exception
            LOG.WriteErrLog(LogType.ErrorLog, "frmDownloadCard - GetCPCardBlockBit : " & ex.Message)
            Return False
        End Try
        Return True
    End Function

#End Region

End Class
