' Lists issued and blocked management cards in two grids, lets the operator pick the person a card
' goes to, and writes authorization, programming or security cards to a card held in the encoder.
' The issue button sends control through SelectedIssueAction to one Issue routine. Each routine
' runs the same chain: check the recipient, confirm, read the card's serial from the encoder,
' convert it to the 20-bit card number, validate registration and emptiness, write the card, then
' save, beep and audit. The routines share form state: SelectedUser and SelectedUserID come from
' the selection dialog, and RefreshCardData is raised around every grid rebinding.
Option Strict Off
Option Explicit On

Imports clsDB.clsDatabase
Imports clsLogs.clsLogs
Imports ITGHotelAccessV2.DataAccess
Imports EncryptionLib.Decryption
Imports clsCSE.clsHMS

Partial Public Class fIMXcessModule
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads every issued card with its holder's name and turns each cell into display text in the
    ''' DataTable before binding it to dgvBlock. The column indexes used below follow the order of
    ''' the SELECT list, so adding or reordering selected columns changes both the formatting and
    ''' the SelectedCells reads at the end.
    ''' </summary>
    Private Sub PopulateCardsToBlock()
        Dim SSQL As String
        ' A new DataSet and database object are created on every call, so each refresh starts from
        ' a fresh query result.
        Dim oDS As New DataSet
        Dim myDB As New clsDB.clsDatabase

        '-- GET THE LIST OF CARDS THAT HAVE BEEN ISSUED
        SSQL = "SELECT IMX_Cards.Issued_Date, IMX_Cards.Issued_Time, " & _
               "IMX_Cards.Card_Type, IMX_Cards.CardNo, Personnel.Name, " & _
               "IMX_Cards.Managed_CardNo, IMX_Cards.Issued_By FROM " & _
               "IMX_Cards INNER JOIN Personnel ON IMX_Cards.Staff_ID = Personnel.StaffNo " & _
               "ORDER BY IMX_Cards.Issued_Date, IMX_Cards.Issued_Time"

        ' DBServer must be set before ExecuteSQLTable runs the query.
        myDB.DBServer = DBPath

        Try
            ' ExecuteSQLTable reports success as a Boolean and fills oDS. On failure the SQL text
            ' is logged, and the Exit Sub still passes through Finally, so the connection is
            ' closed.
            If myDB.ExecuteSQLTable(SSQL, oDS) = False Then
                MsgBox("Failed to retrieve issued cards from database", _
                        MsgBoxStyle.Exclamation)
                mLog.WriteErrLog(0, "fIMXcessModule - PopulateCardsToBlock : Failed to retrieve issued cards <" & SSQL & ">")
                Exit Sub
            End If
            ' Only the first table of the result set is used.
            With oDS.Tables(0)
                If .Rows.Count > 0 Then
                    ' Every row and column is visited. DBNull in any column becomes an empty
                    ' string, so the grid never shows null markers.
                    For i As Integer = 0 To .Rows.Count - 1
                        For c As Integer = 0 To .Columns.Count - 1
                            ' Column 0 is Issued_Date, 1 is Issued_Time and 2 is Card_Type,
                            ' matching the SELECT order.
                            If c = 0 Then '-- Format Issue Date
                                If IsDBNull(.Rows(i).Item(c)) = False Then
                                    .Rows(i).Item(c) = RetrieveDateWithFormat(.Rows(i).Item(c))
                                Else
                                    .Rows(i).Item(c) = ""
                                End If
                            ElseIf c = 1 Then '-- Format Issue Time
                                If IsDBNull(.Rows(i).Item(c)) = False Then
                                    .Rows(i).Item(c) = RetrieveTimeWithFormat(.Rows(i).Item(c))
                                Else
                                    .Rows(i).Item(c) = ""
                                End If
                            ElseIf c = 2 Then '-- Format Card Type
                                If IsDBNull(.Rows(i).Item(c)) = False Then
                                    .Rows(i).Item(c) = RetrieveCardTypeDesc(.Rows(i).Item(c))
                                Else
                                    .Rows(i).Item(c) = ""
                                End If
                            Else 'Trim the text fields
                                ' Columns 3 to 6 (CardNo, Name, Managed_CardNo, Issued_By) are
                                ' trimmed. Trim on an Object cell relies on the late binding that
                                ' Option Strict Off allows.
                                If IsDBNull(.Rows(i).Item(c)) = False Then
                                    .Rows(i).Item(c) = Trim(.Rows(i).Item(c))
                                Else
                                    .Rows(i).Item(c) = ""
                                End If
                            End If
                        Next
                    Next
                Else
                    ' With no rows the grid is unbound rather than left showing older data.
                    ' RefreshCardData is set True only for the length of the DataSource change.
                    MsgBox("No records for issued cards is found", MsgBoxStyle.Exclamation, "")
                    RefreshCardData = True
                    dgvBlock.DataSource = Nothing
                    RefreshCardData = False

                    Exit Sub
                End If
            End With
            '-- Populate the grid with list of cards issued
            RefreshCardData = True
            dgvBlock.DataSource = oDS.Tables(0)
            RefreshCardData = False
            If dgvBlock.Rows.Count > 0 Then
                ' Making the first displayed cell current selects the first row. SelectedCells
                ' indexes 3 and 4 are read as CardNo and Name, matching the SELECT positions.
                dgvBlock.CurrentCell = dgvBlock.FirstDisplayedCell
                SelectedBlockCard = dgvBlock.SelectedCells(3).Value.ToString
                BlockCardUser = dgvBlock.SelectedCells(4).Value.ToString
            End If
        Catch ex As Exception
            ' Any exception during formatting or binding is shown to the operator and logged with
            ' its message only.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            mLog.WriteErrLog(0, "fIMXcessModule - PopulateCardsToBlock : " _
                                     & ex.Message)
        Finally
            ' Runs on every exit path, including the early Exit Sub calls inside the Try.
            myDB.Close()

        End Try
    End Sub

    ''' <summary>
    ''' Follows the same pattern as PopulateCardsToBlock, but for IMX_BlockCards with nine columns,
    ''' bound to dgvUnblock. The query has no ORDER BY, so rows appear in whatever order the
    ''' database returns them.
    ''' </summary>
    Private Sub PopulateCardsToUnblock()
        Dim SSQL As String
        Dim oDS As New DataSet
        Dim myDB As New clsDB.clsDatabase

        '-- GET THE LIST OF CARDS THAT HAVE BEEN BLOCKED
        SSQL = "SELECT IMX_BlockCards.Blocked_Date, IMX_BlockCards.Blocked_Time, " & _
               "IMX_BlockCards.Issued_Date, IMX_BlockCards.Issued_Time, " & _
               "IMX_BlockCards.Card_Type, IMX_BlockCards.CardNo, " & _
               "Personnel.Name, IMX_BlockCards.Issued_By, IMX_BlockCards.Blocked_By FROM " & _
               "IMX_BlockCards INNER JOIN Personnel ON IMX_BlockCards.Staff_ID = Personnel.StaffNo"

        ' DBServer must be assigned before the query executes.
        myDB.DBServer = DBPath

        Try
            ' On a false return the SQL is logged and the routine exits through Finally, which
            ' closes the connection.
            If myDB.ExecuteSQLTable(SSQL, oDS) = False Then
                MsgBox("Failed to retrieve blocked cards from database", MsgBoxStyle.Exclamation)
                mLog.WriteErrLog(0, "fIMXcessModule - PopulateCardsToUnblock : Failed to retrieve blocked cards <" & SSQL & ">")
                Exit Sub
            End If
            With oDS.Tables(0)
                '-- Check to see if the object returned any data
                If .Rows.Count > 0 Then
                    For i As Integer = 0 To .Rows.Count - 1
                        For c As Integer = 0 To .Columns.Count - 1
                            ' Column 0 is Blocked_Date and 2 is Issued_Date, and both use the same
                            ' date formatter.
                            If c = 0 Or c = 2 Then '-- Format Block Date or Issued Date
                                If IsDBNull(.Rows(i).Item(c)) = False Then
                                    .Rows(i).Item(c) = RetrieveDateWithFormat(.Rows(i).Item(c))
                                Else
                                    .Rows(i).Item(c) = ""
                                End If
                            ElseIf c = 1 Or c = 3 Then '-- Format Issue Time
                                If IsDBNull(.Rows(i).Item(c)) = False Then
                                    .Rows(i).Item(c) = RetrieveTimeWithFormat(.Rows(i).Item(c))
                                Else
                                    .Rows(i).Item(c) = ""
                                End If
                            ElseIf c = 4 Then '-- Format Card Type
                                If IsDBNull(.Rows(i).Item(c)) = False Then
                                    .Rows(i).Item(c) = RetrieveCardTypeDesc(.Rows(i).Item(c))
                                Else
                                    .Rows(i).Item(c) = ""
                                End If
                            Else 'Trim the Text fields
                                If IsDBNull(.Rows(i).Item(c)) = False Then
                                    .Rows(i).Item(c) = Trim(.Rows(i).Item(c))
                                Else
                                    .Rows(i).Item(c) = ""
                                End If
                            End If
                        Next
                    Next
                Else
                    ' An empty result clears the grid, with RefreshCardData raised only during the
                    ' DataSource change.
                    MsgBox("No records for blocked cards is found", MsgBoxStyle.Exclamation, "")
                    RefreshCardData = True
                    dgvUnblock.DataSource = Nothing
                    RefreshCardData = False
                    Exit Sub
                End If
            End With
            '-- Populate the grid with list of blocked cards
            RefreshCardData = True
            dgvUnblock.DataSource = oDS.Tables(0)
            RefreshCardData = False
            If dgvUnblock.Rows.Count > 0 Then
                ' After the first row is selected, indexes 5 and 6 give CardNo and Name. These
                ' indexes must track the SELECT list.
                dgvUnblock.CurrentCell = dgvUnblock.FirstDisplayedCell
                SelectedUnblockCard = dgvUnblock.SelectedCells(5).Value.ToString
                UnblockCardUser = dgvUnblock.SelectedCells(6).Value.ToString
            End If
        Catch ex As Exception
            ' The exception is shown and logged, and Finally still closes the connection.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            mLog.WriteErrLog(0, "fIMXcessModule - PopulateCardsToUnblock : " _
                                     & ex.Message)
        Finally
            myDB.Close()

        End Try
    End Sub

    ''' <summary>
    ''' Chooses the issue routine from the code held in SelectedIssueAction. Any value other than
    ''' the four listed does nothing.
    ''' </summary>
    Private Sub btnMgmt_IssueTo_Click(ByVal sender As System.Object, _
                                      ByVal e As System.EventArgs) _
                                      Handles btnMgmt_IssueTo.Click
        Select Case SelectedIssueAction
            Case "CAU"
                IssueAuthorization()
            Case "CPG"
                IssueProgramming()
            Case "CSE"
                IssueSecurity()
            Case "CUA"
                IssueUnblockAll()
        End Select

    End Sub

    Private Sub btnMgmt_Select_Click(ByVal sender As System.Object, _
                                     ByVal e As System.EventArgs) _
                                     Handles btnMgmt_Select.Click
        ' Starting at None means any result other than OK or Cancel leaves the text box untouched.
        Dim oResult As DialogResult = DialogResult.None

        ' SelectedUser is cleared before the dialog opens, so a name left over from an earlier
        ' selection cannot be applied. After OK, the value it holds is copied to the text box.
        SelectedUser = ""
        fSelectUsr = New fSelectUser
        fSelectUsr.DBPath = DBPath
        ' The dialog is shown modally, then disposed straight away. Only its DialogResult and the
        ' form's SelectedUser are used afterwards.
        oResult = fSelectUsr.ShowDialog(Me)
        fSelectUsr.Dispose()
        ' OK with an empty SelectedUser keeps the previous text. Cancel clears the recipient, so
        ' the Issue routines will then refuse to run.
        If oResult = Windows.Forms.DialogResult.OK Then
            If SelectedUser <> "" Then
                txtMgmt_IssueTo.Text = SelectedUser
            End If
        ElseIf oResult = Windows.Forms.DialogResult.Cancel Then
            txtMgmt_IssueTo.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Same flow as btnMgmt_Select_Click, but the chosen name goes into txtBlock_IssueTo.
    ''' </summary>
    Private Sub btnBlock_SelectUser_Click(ByVal sender As System.Object, _
                                          ByVal e As System.EventArgs) _
                                          Handles btnBlock_SelectUser.Click
        Dim oResult As DialogResult = DialogResult.None

        ' Clearing first stops a stale selection from reaching txtBlock_IssueTo.
        SelectedUser = ""
        fSelectUsr = New fSelectUser
        fSelectUsr.DBPath = DBPath
        oResult = fSelectUsr.ShowDialog(Me)
        fSelectUsr.Dispose()
        If oResult = Windows.Forms.DialogResult.OK Then
            If SelectedUser <> "" Then
                txtBlock_IssueTo.Text = SelectedUser
            End If
        ElseIf oResult = Windows.Forms.DialogResult.Cancel Then
            txtBlock_IssueTo.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Same flow again, filling txtUnblock_IssueTo.
    ''' </summary>
    Private Sub btnUnblock_SelectUser_Click(ByVal sender As System.Object, _
                                            ByVal e As System.EventArgs) _
                                            Handles btnUnblock_SelectUser.Click
        Dim oResult As DialogResult = DialogResult.None

        ' Clearing first stops a stale selection from reaching txtUnblock_IssueTo.
        SelectedUser = ""
        fSelectUsr = New fSelectUser
        fSelectUsr.DBPath = DBPath
        oResult = fSelectUsr.ShowDialog(Me)
        fSelectUsr.Dispose()
        If oResult = Windows.Forms.DialogResult.OK Then
            If SelectedUser <> "" Then
                txtUnblock_IssueTo.Text = SelectedUser
            End If
        ElseIf oResult = Windows.Forms.DialogResult.Cancel Then
            txtUnblock_IssueTo.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Writes an authorization card to the card in the encoder. The card must pass every check in
    ''' order: recipient chosen, operator confirmation, card present, known card, registered as a
    ''' management card, empty, and serial found. Only then is it written and recorded. Each failed
    ''' step shows a message and leaves, so nothing is written or saved.
    ''' </summary>
    Private Sub IssueAuthorization()
        Dim IMXcardSno As String
        Dim MifareSno As String = ""
        Dim WiegandHex As String
        Dim RetVal As Integer
        Dim RetVal1 As Integer = 0
        Dim bIsEmpty As Boolean
        Dim CardSerial As String
        ' The recipient's ID is captured once at entry. It is the value stored with the card
        ' record later on.
        Dim Issue_Staff As String = SelectedUserID
        Dim ValidateCardType As Integer
        Dim bIMXValid As Boolean

        ' An empty recipient box blocks issuing, and focus moves to the select button.
        If txtMgmt_IssueTo.Text = "" Then
            MsgBox("Please select the person that this card is issue to", _
                   MsgBoxStyle.Exclamation)
            btnMgmt_Select.Focus()
            Exit Sub
        End If

        If MsgBox("Issue the authorization card to " & txtMgmt_IssueTo.Text & "?", _
               MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If

        '-- Check to see if the card is inserted into encoder
        RetVal1 = IsCardInEncoder(MifareSno)
        If RetVal1 <> 0 Then
            MsgBox(ErrorVal(RetVal1), MsgBoxStyle.Exclamation)
            mLog.WriteErrLog(0, "fIMXcessModule - IssueAuthorization : " & _
                                "Error <" & ErrorVal(RetVal1) & ">")
            Exit Sub
        End If
        ' The serial is left-padded to eight characters, parsed as a decimal number and rendered
        ' in hex. For example, "12345" becomes "00012345", then 12345, then "3039".
        MifareSno = MifareSno.PadLeft(8, "0")
        MifareSno = Hex(CLng(MifareSno))
        ' The hex serial goes to Wiegand 26 and then to a 20-bit number. That number is the key
        ' for every lookup below and for the saved record.
        WiegandHex = ConvertMifareToWiegand26(MifareSno)
        IMXcardSno = ConvertWiegand26To20Bit(WiegandHex)
        '-- Check whether the card is current IMXcess card
        ValidateCardType = 0
        bIMXValid = False
        ' A False result always ends the routine. This routine shows its own message only when
        ' bIMXValid is still False.
        If IsIMXcessCard(IMXcardSno, bIMXValid) = False Then
            If bIMXValid = False Then
                MsgBox("This card is not registered for use with IMXcess on MAIS system. " & _
                       "Please use a card that is register for use with IMXcess", _
                       MsgBoxStyle.Exclamation)
            End If
            Exit Sub
        End If
        '-- Validate if the card is of the correct card type usage for issue Authorization
        If IsCardRegister(IMXcardSno, ValidateCardType) = False Then
            Dim ErrMsg As String = ""
            Select Case ValidateCardType
                Case 0                   '-- The card is not register card
                    ErrMsg = "The card inserted into the encoder is not " & _
                             "registered for use with IMXcess management cards. " & _
                             "Please insert a registered IMXcess management card to issue the Authorization card"
                Case 1                   '-- There was error in retrieving
                    ErrMsg = "Failed to retrieved card information from database"
            End Select
            MsgBox(ErrMsg, MsgBoxStyle.Exclamation)
            Exit Sub
        Else
            ' IsCardRegister can succeed but still report 0, which marks a card that is not a
            ' management card. That card is rejected too.
            If ValidateCardType = 0 Then
                '-- The card is not Management Card so it cannot be used here
                MsgBox("The card in the encoder is registered for use with the MAIS " & _
                       "system only. Please insert a card that is registered for " & _
                       "IMXcess Management cards usage", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If

        ' The flag starts True before IsCardEmpty fills it. A nonzero return code is treated as a
        ' read error, separate from the empty test.
        bIsEmpty = True
        '-- Check if the card is empty
        RetVal1 = IsCardEmpty(bIsEmpty)
        If RetVal1 <> 0 Then
            MsgBox(ErrorVal(RetVal1), MsgBoxStyle.Exclamation)
            mLog.WriteErrLog(0, "fIMXcessModule - IssueAuthorization : " & ErrorVal(RetVal1))
            Exit Sub
        End If
        ' Only a blank card may be written. A card that still holds data must be recycled first.
        If bIsEmpty = False Then
            MsgBox("The card still has information in it. Please recycle this card or " & _
                   "insert another card that is empty", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        CardSerial = ""
        ' The serial lookup must succeed before writing. A message appears only when
        ' ValidateCardType comes back 0, and every failure exits.
        If RetrieveCardSerial(IMXcardSno, CardSerial, ValidateCardType) = False Then
            If ValidateCardType = 0 Then
                MsgBox("This card is not register with the MAIS-IMXcess " & _
                       "system therefore it cannot be block until it is register", _
                       MsgBoxStyle.Exclamation)
            End If

            Exit Sub
        End If
        ' The card is written with the fixed "999999" argument and the form's IMXCustCode. A
        ' nonzero result aborts before anything is saved.
        RetVal1 = Issue_AuthorizationCard("999999", IMXCustCode)
        If RetVal1 <> 0 Then
            MsgBox("Issue Authorization card failed <" & ErrorVal(RetVal1) & ">", _
                   MsgBoxStyle.Exclamation)
            mLog.WriteErrLog(0, "fIMXcessModule - IssueAuthorization : " & ErrorVal(RetVal1))
            Exit Sub
        End If
        ' The record is saved only after a successful write, with type code "CA", the 20-bit
        ' number, the recipient ID, an empty fourth value and the logged-in operator. The buzzer
        ' and audit trail follow.
        SaveIMXCardInfo("CA", IMXcardSno, Issue_Staff, "", CurrentLoginUser)
        SoundBuzzer(2)
        AuditTrail("IMXcess Authorization issued to <" & txtMgmt_IssueTo.Text & ">", _
                   "Authorization Issued")

        MsgBox("Issue Authorization card successful", MsgBoxStyle.Information)

    End Sub

    ''' <summary>
    ''' Writes a programming card for the device chosen in cboMgmt_PrgDev. It uses the same
    ''' validation chain as IssueAuthorization, and it also needs the device's lock release time,
    ''' timer and timezone, plus a date and expiry time taken from the clock.
    ''' </summary>
    Private Sub IssueProgramming()
        Dim IMXcardSno As String
        ' This local copies the form's IMXCustCode and hides the member of that name for the rest
        ' of the routine.
        Dim IMXCustCode As String = Me.IMXCustCode
        ' Runs at entry, before the recipient check, so a device must already be selected in the
        ' combo box.
        Dim LockReleaseTime As String = RetrieveLockReleaseTime(cboMgmt_PrgDev.SelectedItem.ToString)
        Dim WeekNo As String = "0"
        ' Weekday counting from Monday gives 1 to 7. IMXDate is "0", then that digit, then yyMMdd,
        ' so a Wednesday gives "03" followed by the six date digits.
        Dim DayOfWeekNo As String = Weekday(Now, FirstDayOfWeek.Monday).ToString
        Dim IMXDate As String = WeekNo & DayOfWeekNo & Now.ToString("yyMMdd")
        ' The expiry is now plus the minutes in nudMgmt_Clock, formatted as 24-hour HHmm. For
        ' example, 23:50 plus 30 minutes gives "0020", while IMXDate keeps today's date.
        Dim IMXCodeExpiryTime As String = Now.AddMinutes(CDbl(nudMgmt_Clock.Value)).ToString("HHmm")
        Dim TimerRecall As String = ""
        Dim Timezone As String = ""
        Dim MifareSno As String = ""
        Dim WiegandHex As String
        Dim RetVal As Integer
        Dim RetVal1 As Integer = 0
        Dim bIsEmpty As Boolean
        Dim CardSerial As String
        Dim Issue_Staff As String = SelectedUserID
        Dim ValidateCardType As Integer
        Dim bIMXValid As Boolean

        If txtMgmt_IssueTo.Text = "" Then
            MsgBox("Please select the person that this card is issue to", _
                   MsgBoxStyle.Exclamation)
            btnMgmt_Select.Focus()
            Exit Sub
        End If

        If MsgBox("Issue the programming card to " & txtMgmt_IssueTo.Text & "?", _
               MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If
        ' A second confirmation names the target device, because the card is built for that
        ' device's settings.
        If MsgBox("Issue the programming card for device " & _
                  cboMgmt_PrgDev.SelectedItem.ToString & "?", MsgBoxStyle.YesNo) = _
                        MsgBoxResult.No Then
            Exit Sub
        End If
        ' The timer and timezone for the device are looked up before the encoder is touched. A
        ' False from either lookup ends the routine with no message here.
        If RetrieveTimer(cboMgmt_PrgDev.SelectedItem.ToString, TimerRecall) = _
                False Then Exit Sub
        If RetrieveTimezone(cboMgmt_PrgDev.SelectedItem.ToString, Timezone) = False _
            Then Exit Sub

        '-- Check to see if the card is inserted into encoder
        RetVal1 = IsCardInEncoder(MifareSno)
        If RetVal1 <> 0 Then
            MsgBox(ErrorVal(RetVal1), MsgBoxStyle.Exclamation)
            mLog.WriteErrLog(0, "fIMXcessModule - IssueProgramming : " & _
                                "Error <" & ErrorVal(RetVal1) & ">")
            Exit Sub
        End If
        ' Example: "12345" is padded to "00012345", parsed as 12345 and becomes hex "3039" before
        ' the Wiegand conversions.
        MifareSno = MifareSno.PadLeft(8, "0")
        MifareSno = Hex(CLng(MifareSno))
        WiegandHex = ConvertMifareToWiegand26(MifareSno)
        IMXcardSno = ConvertWiegand26To20Bit(WiegandHex)
        '-- Check whether the card is current IMXcess card
        ValidateCardType = 0
        bIMXValid = False
        ' A rejected card always exits. The message shows only when bIMXValid is left False.
        If IsIMXcessCard(IMXcardSno, bIMXValid) = False Then
            If bIMXValid = False Then
                MsgBox("This card is not registered for use with " & _
                       "IMXcess on MAIS system. Please use a card " & _
                       "that is register for use with IMXcess", _
                       MsgBoxStyle.Exclamation)
            End If
            Exit Sub
        End If
        '-- Validate if the card is of the correct card type usage for issue Programming
        If IsCardRegister(IMXcardSno, ValidateCardType) = False Then
            Dim ErrMsg As String = ""
            Select Case ValidateCardType
                Case 0                   '-- The card is not register card
                    ErrMsg = "The card inserted into the encoder is not " & _
                             "registered for IMXcess management card. " & _
                             "Please insert a registered card to issue the Programming card"
                Case 1                   '-- There was error in retrieving
                    ErrMsg = "Failed to retrieved card information from database"
            End Select
            MsgBox(ErrMsg, MsgBoxStyle.Exclamation)
            Exit Sub
        Else
            If ValidateCardType = 0 Then
                '-- The card is not Management Card so it cannot be used here
                MsgBox("The card in the encoder is registered for use with the " & _
                       "MAIS system only. Please insert a card that is registered " & _
                       "for standalone Management cards usage", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If

        ' The card must report empty and the read must return 0, or nothing is written.
        bIsEmpty = True
        '-- Check if the card is empty
        RetVal1 = IsCardEmpty(bIsEmpty)
        If RetVal1 <> 0 Then
            MsgBox(ErrorVal(RetVal1), MsgBoxStyle.Exclamation)
            mLog.WriteErrLog(0, "fIMXcessModule - IssueProgramming : " & ErrorVal(RetVal1))
            Exit Sub
        End If
        If bIsEmpty = False Then
            MsgBox("The card still has information in it. Please recycle this card or " & _
                   "insert another card that is empty", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        CardSerial = ""
        ' The serial lookup must pass. It explains the failure only when ValidateCardType is 0.
        If RetrieveCardSerial(IMXcardSno, CardSerial, ValidateCardType) = False Then
            If ValidateCardType = 0 Then
                MsgBox("This card is not register with the MAIS-IMXcess " & _
                       "system therefore it cannot be block until it is register", _
                       MsgBoxStyle.Exclamation)
            End If

            Exit Sub
        End If
        ' All six values prepared at entry are written in one call. A nonzero code is shown with
        ' its ErrorVal text and logged.
        RetVal1 = Issue_ProgrammingCard(IMXCustCode, IMXDate, IMXCodeExpiryTime, LockReleaseTime, _
                                        TimerRecall, Timezone)
        If RetVal1 <> 0 Then
            MsgBox("Issue Programming card failed <" & ErrorVal(RetVal1) & ">", _
                   MsgBoxStyle.Exclamation)
            mLog.WriteErrLog(0, "fIMXcessModule - IssueProgramming : " & ErrorVal(RetVal1))
            Exit Sub
        End If
        ' Saved with type code "CP" only after the write succeeds. The buzzer and audit entry
        ' follow.
        SaveIMXCardInfo("CP", IMXcardSno, Issue_Staff, "", CurrentLoginUser)
        SoundBuzzer(2)
        AuditTrail("IMXcess Programming Card issued to <" & txtMgmt_IssueTo.Text & ">", _
                   "Programming Card issued")

        MsgBox("Issue Programming card successful", MsgBoxStyle.Information)

    End Sub

    ''' <summary>
    ''' Writes a security card using the same chain of checks as IssueAuthorization. Only the final
    ''' write call, the messages and the saved type code "CS" differ.
    ''' </summary>
    Private Sub IssueSecurity()
        Dim IMXcardSno As String
        Dim MifareSno As String = ""
        Dim WiegandHex As String
        Dim RetVal As Integer
        Dim RetVal1 As Integer = 0
        Dim bIsEmpty As Boolean
        Dim CardSerial As String
        Dim Issue_Staff As String = SelectedUserID
        Dim ValidateCardType As Integer
        Dim bIMXValid As Boolean

        ' Issuing needs a recipient in txtMgmt_IssueTo, and focus goes to the select button when
        ' it is missing.
        If txtMgmt_IssueTo.Text = "" Then
            MsgBox("Please select the person that this card is issue to", _
                   MsgBoxStyle.Exclamation)
            btnMgmt_Select.Focus()
            Exit Sub
        End If

        If MsgBox("Issue the security card to " & txtMgmt_IssueTo.Text & "?", _
               MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If

        '-- Check to see if the card is inserted into encoder
        RetVal1 = IsCardInEncoder(MifareSno)
        If RetVal1 <> 0 Then
            MsgBox(ErrorVal(RetVal1), MsgBoxStyle.Exclamation)
            mLog.WriteErrLog(0, "fIMXcessModule - IssueSecurity : " & _
                                "Error <" & ErrorVal(RetVal1) & ">")
            Exit Sub
        End If
        ' The serial is padded, parsed as decimal, hex-encoded and taken through Wiegand 26 to the
        ' 20-bit number used for lookups and saving.
        MifareSno = MifareSno.PadLeft(8, "0")
        MifareSno = Hex(CLng(MifareSno))
        WiegandHex = ConvertMifareToWiegand26(MifareSno)
        IMXcardSno = ConvertWiegand26To20Bit(WiegandHex)
        '-- Check whether the card is current IMXcess card
        ValidateCardType = 0
        bIMXValid = False
        ' A False result ends the routine, and the message appears only when bIMXValid is False.
        If IsIMXcessCard(IMXcardSno, bIMXValid) = False Then
            If bIMXValid = False Then
                MsgBox("This card is not registered for use with IMXcess on MAIS " & _
                       "system. Please use a card that is register for use with IMXcess", _
                       MsgBoxStyle.Exclamation)
            End If
            Exit Sub
        End If
        '-- Validate if the card is of the correct card type usage for issue Security
        If IsCardRegister(IMXcardSno, ValidateCardType) = False Then
            Dim ErrMsg As String = ""
            Select Case ValidateCardType
                Case 0                   '-- The card is not register card
                    ErrMsg = "The card inserted into the encoder is not registered " & _
                             "for IMXcess management card. Please insert a registered " & _
                             "management card to issue the Security card"
                Case 1                   '-- There was error in retrieving
                    ErrMsg = "Failed to retrieved card information from database"
            End Select
            MsgBox(ErrMsg, MsgBoxStyle.Exclamation)
            Exit Sub
        Else
            If ValidateCardType = 0 Then
                '-- The card is not registered as Management Card so it cannot be used here
                MsgBox("The card in the encoder is registered for use with the MAIS " & _
                       "system only. Please insert a card that is registered for " & _
                       "standalone Management cards usage", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If

        ' The card must be readable and empty, since a card holding data is refused.
        bIsEmpty = True
        '-- Check if the card is empty
        RetVal1 = IsCardEmpty(bIsEmpty)
        If RetVal1 <> 0 Then
            MsgBox(ErrorVal(RetVal1), MsgBoxStyle.Exclamation)
            mLog.WriteErrLog(0, "fIMXcessModule - IssueSecurity : " & ErrorVal(RetVal1))
            Exit Sub
        End If
        If bIsEmpty = False Then
            MsgBox("The card still has information in it. Please recycle this card " & _
                   "or insert another card that is empty", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        CardSerial = ""
        ' The serial lookup gates the write, and its message shows only when ValidateCardType is
        ' 0.
        If RetrieveCardSerial(IMXcardSno, CardSerial, ValidateCardType) = False Then
            If ValidateCardType = 0 Then
                MsgBox("This card is not register with the MAIS-IMXcess system " & _
                       "therefore it cannot be block until it is register", _
                       MsgBoxStyle.Exclamation)
            End If

            Exit Sub
        End If
        ' Only the customer code is passed for a security card. A nonzero result is shown and
        ' logged, and nothing is saved.
        RetVal1 = Issue_SecurityCard(IMXCustCode)
        If RetVal1 <> 0 Then
            MsgBox("Issue Security card failed <" & ErrorVal(RetVal1) & ">", _
                   MsgBoxStyle.Exclamation)
            mLog.WriteErrLog(0, "fIMXcessModule - IssueSecurity : " & ErrorVal(RetVal1))
            Exit Sub
        End If
        ' Recorded as "CS" after a successful write, then the buzzer sounds and the audit entry
        ' names the recipient.
        SaveIMXCardInfo("CS", IMXcardSno, Issue_Staff, "", CurrentLoginUser)
        SoundBuzzer(2)
        AuditTrail("IMXcess Security Card issued to <" & txtMgmt_IssueTo.Text & ">", _
                   "Security Card Issued")

        MsgBox("Issue Security card successful", MsgBoxStyle.Information)

    End Sub

End Class
