' Saves card records from the form's fields and pushes cards to reader controllers.
' SaveCardInformation writes the Cards row, inserting or updating according to fCurrentCardMode,
' and SaveCPCard adds a CP_Card row only when none exists; neither of them sends anything to a
' reader. SendNewCards looks up the readers tied to an access tag and hands each one to
' SendCardToController, or to SendCardToControllerCP for car park controller types. SendEditCards
' and SendEditCards2 delete the card from each reader of the previous tag (PrevCardAcc) and send
' it to the readers of the tag now in the door or lift box. Each method opens its own
' clsDB.clsDatabase on DBPath, reads query rows as pipe-delimited strings, logs exceptions through
' LOG and closes the connection in Finally.
Partial Public Class frmCards
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Edit state read by SaveCardInformation: "N" makes it insert a new Cards row and "E" makes it
    ''' update the row for the card number in the text box; any other value builds no query.
    ''' </summary>
    Private fCurrentCardMode As Char


    ''' <summary>
    ''' Sends one card to a car park reader when the first matching row for that door, card and tag
    ''' carries the TZTag FreeAccTZ. It issues a CCA command with card number and expiry, then a CAE
    ''' command with the anti-passback flag. It then marks the card sent in Cards and recounts
    ''' uploaded cards. Errors, including a non-numeric card number under hex conversion, are logged
    ''' and end the call.
    ''' </summary>
    Public Sub SendCardToControllerCP(ByVal CardNo As String, ByVal ReaderUnitNo As String, ByVal ReaderTag As String, ByVal CardAccTag As String)
        Dim DB As clsDB.clsDatabase
        Dim DBQuery As String
        Dim ds As ArrayList
        Dim Split() As String
        Dim sCmd As String              'Command to send to controller
        Dim AccMatrix As String
        Dim CardExpDate As String
        Dim ExpiryDate As String
        Dim CardAPB As String
        Dim CardPIN As String


        ' Unit numbers go into the command as three characters, so "7" becomes "007"; longer
        ' values pass through unchanged.
        If ReaderUnitNo.Length < 3 Then
            ReaderUnitNo = ReaderUnitNo.PadLeft(3, "0")
        End If

        ' The command prefix is queue priority, a comma, the unit number and CCA; the card fields
        ' are appended only after the database row is read.
        sCmd = QueuePrioMed & "," & ReaderUnitNo & "CCA"

        ' Rows must match the door tag, card number and access tag, and ReaderTimezone must share
        ' both the door and SetNo; with no match nothing is sent. Single quotes in each value are
        ' doubled before the value goes into the SQL text.
        DBQuery = "SELECT Cards.PIN, " & _
                        "Accessibility.SetNo, " & _
                        "Cards.SkipAPB, " & _
                        "Cards.Expiry_Date, " & _
                        "ReaderTimezone.TZTag " & _
                  "FROM Cards INNER JOIN " & _
                        "Accessibility ON Cards.AccTag = Accessibility.AccTag INNER JOIN ReaderTimezone ON Accessibility.DoorTag = ReaderTimezone.ReaderTag AND Accessibility.SetNo = ReaderTimezone.SetNo " & _
                  "AND Accessibility.DoorTag = '" & Replace(ReaderTag.Trim, "'", "''") & "' AND Cards.CardNo = '" & Replace(CardNo.Trim, "'", "''") & "' " & _
                  "AND Accessibility.AccTag = '" & Replace(CardAccTag.Trim, "'", "''") & "'"

        ds = New ArrayList
        DB = New clsDB.clsDatabase
        DB.DBServer = DBPath
        ' The trimmed decimal number is kept for the later UPDATE, because CardNo may be rewritten
        ' in hex below and would then no longer match the Cards row.
        Dim DBCardNo As String = CardNo.Trim

        Try
            If Not DB.ExecuteSQLQuery(DBQuery, ds) Then
                Exit Sub
            Else
                If ds.Count > 0 Then
                    ' Only the first returned row is used. Its columns arrive joined by "|" in
                    ' SELECT order: PIN, SetNo, SkipAPB, Expiry_Date, TZTag.
                    Split = Strings.Split(ds(0), "|")

                    CardPIN = Split(0)
                    AccMatrix = Split(1)
                    CardAPB = Split(2)
                    CardExpDate = Split(3)
                    ' SaveCardInformation stores Expiry_Date as yyyyMMdd, so taking six characters
                    ' from position 3 drops the century and gives yyMMdd for the command.
                    ExpiryDate = Mid(CardExpDate, 3, 6)
                    ' When CardDigit is "1", the controller gets the card number in hexadecimal
                    ' padded to six digits: 4660 becomes 1234 and then 001234.
                    If CardDigit = "1" Then
                        CardNo = Convert.ToInt64(CardNo).ToString("X")

                        If CardNo.Length < 6 Then
                            CardNo = CardNo.PadLeft(6, "0")
                        End If
                    End If

                    ' Any TZTag other than FreeAccTZ ends the method with no command sent and no
                    ' database change.
                    If Split(4) = "FreeAccTZ" Then
                        sCmd = sCmd & CardNo & ExpiryDate & "00"
                        SendCmd.Invoke(sCmd)

                        ' CAE carries the anti-passback flag: 03 when SkipAPB is 1, otherwise 00.
                        ' CardAPB is a string, so this comparison converts it to a number.
                        If CardAPB = 1 Then
                            sCmd = QueuePrioMed & "," & ReaderUnitNo & "CAE" & CardNo & "03"
                        Else
                            sCmd = QueuePrioMed & "," & ReaderUnitNo & "CAE" & CardNo & "00"
                        End If
                        SendCmd.Invoke(sCmd)

                        ' The card is flagged as sent using its original decimal number. If this
                        ' update fails, the uploaded count is not refreshed.
                        DBQuery = "UPDATE Cards SET SendBit = '1' WHERE CardNo = '" & Replace(DBCardNo, "'", "''") & "'"

                        If Not DB.ExecuteSQLCommand(DBQuery) Then
                            Exit Sub
                        Else
                            ' Recounts uploaded cards, leaving out those whose card type is TMP.
                            CountUploadedCard(" AND CardType <>'TMP'")
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmCards - SendCardToController : " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Sends a newly saved card to each reader whose door belongs to access tag Acc. Reader rows
    ''' with controller type 03, 06 or 09 go to SendCardToControllerCP only when the car park box is
    ''' checked, and are skipped otherwise. All other types go to SendCardToController unless their
    ''' SetNo is 02.
    ''' </summary>
    Private Sub SendNewCards(ByVal CardNo As String, ByVal Acc As String)
        Dim DBQuery As String
        Dim ds As ArrayList
        Dim DB As clsDB.clsDatabase
        Dim Split() As String
        Dim Counter As Integer

        ' QueryCtrlType_MFR is spliced in right after the cross join, so it must supply the clause
        ' that the following AND extends. Columns come back as
        ' UnitNo|DoorTag|SetNo|ControllerType.
        DBQuery = "SELECT Reader.UnitNo, " & _
                        "Accessibility.DoorTag, " & _
                        "Accessibility.SetNo , Reader.ControllerType " & _
                  "FROM Accessibility CROSS JOIN Reader " & QueryCtrlType_MFR & " AND Accessibility.DoorTag = Reader.ReaderTag " & _
                  "AND Accessibility.AccTag = '" & Replace(Acc, "'", "''") & "'"

        ds = New ArrayList
        DB = New clsDB.clsDatabase
        DB.DBServer = DBPath

        Try
            If Not DB.ExecuteSQLQuery(DBQuery, ds) Then
                MsgBox("Unable to load readers from database.")
                LOG.WriteErrLog(0, "frmCards - SendNewCards : Failed to retrieve info from Accessibility table <" & DBQuery & ">")
                Exit Sub
            Else
                If ds.Count > 0 Then
                    For Counter = 0 To ds.Count - 1
                        Split = Strings.Split(ds(Counter), "|")
                        'Check whether the card is car park card (do nothing for car park readers if not checked)
                        If chkCards_CPAccess.Checked = False Then
                            If Split(3) = "03" Or Split(3) = "06" Or Split(3) = "09" Then       'CarPark card and access reader. Don send card.
                                'Nth happen goes here
                            Else
                                ' Rows with SetNo 02 are not sent to ordinary controllers in
                                ' either branch.
                                If Split(2) <> "02" Then
                                    SendCardToController(CardNo, Split(0), Split(1), Acc)
                                End If
                            End If
                        Else
                            ' With the box checked, car park rows go to the car park sender
                            ' whatever their SetNo; the 02 test applies only to the other
                            ' controller types.
                            If Split(3) = "03" Or Split(3) = "06" Or Split(3) = "09" Then
                                SendCardToControllerCP(CardNo, Split(0), Split(1), Acc)
                            Else
                                If Split(2) <> "02" Then
                                    SendCardToController(CardNo, Split(0), Split(1), Acc)
                                End If
                            End If

                        End If
                    Next
                End If

            End If
        Catch Ex As Exception
            LOG.WriteErrLog(0, "frmCards - SendNewCards : " & Ex.Message)
        Finally
            DB.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Same reconciliation as SendEditCards, except that the new tag's readers come from the lift
    ''' access box rather than the door access box. The door tag of each of those readers is what
    ''' SendCardToController receives.
    ''' </summary>
    Private Sub SendEditCards2(ByVal CardNo As String, ByVal CurrCardAcc As String)
        Dim DBQuery As String
        Dim ds As New ArrayList
        Dim Split() As String = Nothing
        Dim PrevArr(MaxReader, 1) As String
        Dim CurrentArr(MaxReader, 1) As String
        Dim PrevCount As Integer = 0                 'Record the count of previous checked
        Dim CurrentCount As Integer = 0
        Dim i, m As Integer
        Dim x As Integer
        Dim Same As Boolean = False
        Dim DB As New clsDB.clsDatabase

        DB.DBServer = DBPath

        Try
            ' Readers of the tag held before the edit. If this query fails, Exit Try skips both
            ' loops, so nothing is deleted or sent.
            DBQuery = "SELECT Reader.UnitNo, " & _
                            "Accessibility.AccTag " & _
                      "FROM Accessibility CROSS JOIN Reader " & QueryCtrlType_MFR & " AND Accessibility.DoorTag = Reader.ReaderTag " & _
                      "AND Accessibility.AccTag = '" & Replace(PrevCardAcc, "'", "''") & "'"


            ds.Clear()
            If Not DB.ExecuteSQLQuery(DBQuery, ds) Then
                MsgBox("Unable to load readers from database.")
                LOG.WriteErrLog(0, "frmCards - SendEditCards : Failed to retrieve info from Accessibility table <" & DBQuery & ">")
                Exit Try
            Else
                If ds.Count > 0 Then
                    ' A VB For counter ends one past the last index, so PrevCount finishes equal
                    ' to the row count; with no rows the loop never runs and the count stays 0.
                    For PrevCount = 0 To ds.Count - 1
                        Split = Strings.Split(ds(PrevCount), "|")
                        PrevArr(PrevCount, 0) = Split(0)
                        PrevArr(PrevCount, 1) = Split(1)
                    Next
                End If


            End If

            ' Readers of the new tag; their row count lands in CurrentCount the same way. A
            ' failure here also skips every delete and send.
            DBQuery = "SELECT Reader.UnitNo, " & _
                            "Accessibility.DoorTag " & _
                      "FROM Accessibility CROSS JOIN Reader " & QueryCtrlType_MFR & " AND Accessibility.DoorTag = Reader.ReaderTag " & _
                      "AND Accessibility.AccTag = '" & Replace(txtCards_LiftAcc.Text, "'", "''") & "'"

            ds.Clear()
            If Not DB.ExecuteSQLQuery(DBQuery, ds) Then
                MsgBox("Unable to load readers from database.")
                Exit Try
            Else
                If ds.Count > 0 Then
                    For CurrentCount = 0 To ds.Count - 1
                        Split = Strings.Split(ds(CurrentCount), "|")
                        CurrentArr(CurrentCount, 0) = Split(0)
                        CurrentArr(CurrentCount, 1) = Split(1)      'For debug if need the value of SN of same RU.
                    Next
                End If
            End If

            ' Each previous reader gets a delete. If its unit number also appears among the
            ' current readers, m is left at that match, the card is resent there with the new tag,
            ' and the entry is blanked. With no match, m ends at CurrentCount and nothing is
            ' resent.
            For i = 0 To PrevCount - 1
                For m = 0 To CurrentCount - 1                                'Use the i before the m Loop to check whether whole array has been checked.
                    If (PrevArr(i, 0) = CurrentArr(m, 0)) Then
                        Same = True                                         'This is to check whether duplicate exists, if not exists then the reader to be delete is (Arr(i,1))
                        Exit For                                            'Only Exit the m loop, if exists then turn the bit from 0 to 1 so that in next loop it wont loop and wont get deleted
                    End If
                Next
                ' The delete runs for every previous reader, matched or not, so a reader kept
                ' across the edit gets a delete followed by a fresh send.
                DeleteCardToController(CardNo, PrevArr(i, 0))
                If Same = True Then                                         'Just set back to false so that next iteration will not affected
                    System.Windows.Forms.Application.DoEvents()
                    ' DoEvents lets the form repaint and handle input between controller sends.
                    SendCardToController(CardNo, CurrentArr(m, 0), CurrentArr(m, 1), CurrCardAcc)     'only send card for the reader haven't been setup to the reader yet
                    CurrentArr(m, 0) = Nothing
                    Same = False
                End If
            Next

            ' Entries not blanked above had no previous counterpart. Blank or Nothing entries
            ' compare equal to Nothing and are skipped.
            For x = 0 To CurrentCount - 1                                    'For the remaining reader to be send
                If CurrentArr(x, 0) <> Nothing Then
                    System.Windows.Forms.Application.DoEvents()
                    SendCardToController(CardNo, CurrentArr(x, 0), CurrentArr(x, 1), CurrCardAcc)
                End If
            Next

        Catch Ex As Exception
            LOG.WriteErrLog(0, "frmCards - SendEditCards : " & Ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Moves a card from the readers of its old access tag (PrevCardAcc) to the readers of the tag
    ''' now in the door access box. Example: old readers 001 and 002 with new readers 002 and 003
    ''' give delete 001, delete 002, send 002, and finally send 003.
    ''' </summary>
    Private Sub SendEditCards(ByVal CardNo As String, ByVal CurrCardAcc As String)

        'Send previous accesscode readers no.
        Dim DBQuery As String
        Dim ds As New ArrayList
        Dim Split() As String = Nothing
        ' PrevArr holds readers of the tag saved before the edit (PrevCardAcc), and CurrentArr
        ' holds readers of the tag now in the text box. Each has MaxReader + 1 rows; more readers
        ' raise an error that is caught and logged.
        Dim PrevArr(MaxReader, 1) As String
        Dim CurrentArr(MaxReader, 1) As String
        Dim PrevCount As Integer = 0                                    'Record the count of previous checked
        Dim CurrentCount As Integer = 0
        Dim i, m As Integer
        Dim x As Integer
        Dim Same As Boolean = False
        Dim DB As New clsDB.clsDatabase

        DB.DBServer = DBPath

        Try

            ' Readers of the old tag. A failed query leaves both arrays empty, and Exit Try skips
            ' all deletes and sends.
            DBQuery = "SELECT Reader.UnitNo, " & _
                            "Accessibility.AccTag " & _
                      "FROM Accessibility CROSS JOIN Reader " & QueryCtrlType_MFR & " AND Accessibility.DoorTag = Reader.ReaderTag " & _
                      "AND Accessibility.AccTag = '" & Replace(PrevCardAcc, "'", "''") & "'"


            ds.Clear()
            If Not DB.ExecuteSQLQuery(DBQuery, ds) Then
                MsgBox("Unable to load readers from database.")
                LOG.WriteErrLog(0, "frmCards - SendEditCards : Failed to retrieve info from Accessibility table <" & DBQuery & ">")
                Exit Try
            Else
                If ds.Count > 0 Then
                    ' PrevCount ends equal to the number of rows, one past the last index, and
                    ' stays 0 when there are none. The comparison loop uses it as the count.
                    For PrevCount = 0 To ds.Count - 1
                        Split = Strings.Split(ds(PrevCount), "|")
                        PrevArr(PrevCount, 0) = Split(0)
                        PrevArr(PrevCount, 1) = Split(1)
                    Next
                End If


            End If

            ' Readers of the new tag, with DoorTag kept beside each unit number so that
            ' SendCardToController gets the reader tag it queries by.
            DBQuery = "SELECT Reader.UnitNo, " & _
                            "Accessibility.DoorTag " & _
                      "FROM Accessibility CROSS JOIN Reader " & QueryCtrlType_MFR & " AND Accessibility.DoorTag = Reader.ReaderTag " & _
                      "AND Accessibility.AccTag = '" & Replace(txtCards_DoorAcc.Text, "'", "''") & "'"

            ds.Clear()
            If Not DB.ExecuteSQLQuery(DBQuery, ds) Then
                MsgBox("Unable to load readers from database.")
                Exit Try
            Else
                If ds.Count > 0 Then
                    For CurrentCount = 0 To ds.Count - 1
                        Split = Strings.Split(ds(CurrentCount), "|")
                        CurrentArr(CurrentCount, 0) = Split(0)
                        CurrentArr(CurrentCount, 1) = Split(1)      'For debug if need the value of SN of same RU.
                    Next
                End If
            End If

            ' For each old reader, m stops at the first current reader with the same unit number,
            ' or runs on to CurrentCount when none matches; Same records which of the two
            ' happened.
            For i = 0 To PrevCount - 1
                For m = 0 To CurrentCount - 1                                'Use the i before the m Loop to check whether whole array has been checked.
                    If (PrevArr(i, 0) = CurrentArr(m, 0)) Then
                        Same = True                                         'This is to check whether duplicate exists, if not exists then the reader to be delete is (Arr(i,1))
                        Exit For                                            'Only Exit the m loop, if exists then turn the bit from 0 to 1 so that in next loop it wont loop and wont get deleted
                    End If
                Next
                ' The delete for an old reader always comes before any resend to the same unit, so
                ' a reader shared by both tags ends with the card sent under the new tag.
                DeleteCardToController(CardNo, PrevArr(i, 0))
                If Same = True Then                                         'Just set back to false so that next iteration will not affected
                    System.Windows.Forms.Application.DoEvents()
                    SendCardToController(CardNo, CurrentArr(m, 0), CurrentArr(m, 1), CurrCardAcc)     'only send card for the reader haven't been setup to the reader yet
                    ' Blanking the matched unit keeps the final loop from sending to it again. It
                    ' also stops a later old reader with the same unit from matching it.
                    CurrentArr(m, 0) = Nothing
                    Same = False
                End If
            Next

            ' The remaining current readers are ones the old tag did not cover, so they need only
            ' a send.
            For x = 0 To CurrentCount - 1                                    'For the remaining reader to be send
                If CurrentArr(x, 0) <> Nothing Then
                    System.Windows.Forms.Application.DoEvents()
                    SendCardToController(CardNo, CurrentArr(x, 0), CurrentArr(x, 1), CurrCardAcc)
                End If
            Next

        Catch Ex As Exception
            LOG.WriteErrLog(0, "frmCards - SendEditCards : " & Ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Writes the form's card fields to Cards: mode N inserts a row, and mode E updates the row
    ''' keyed by the card number box. It then records an audit entry, passes the saved fields to
    ''' RefreshCardsInfo and, for a new card, adds a CardLocation row. Dates are stored as yyyyMMdd
    ''' text, and the card is not sent to any reader here.
    ''' </summary>
    Private Sub SaveCardInformation()
        Dim DB As New clsDB.clsDatabase
        Dim DBQuery As String = Nothing
        ' Despite its prefix this is a string; the numeric default becomes "0". That value is kept
        ' when the selection is neither a door option nor None, for example Car Park Device.
        Dim intSkipAPB As String = 0
        Dim IMXcess As String = Nothing
        Dim CardType As String = Nothing

        DB.DBServer = DBPath

        Try
            ' The card type code is read from CardTypeList at the combo box's selected position,
            ' so the list and the box items must stay in the same order.
            CardType = CardTypeList(cboCards_CardType.SelectedIndex)

            ' Door Device and Car Park + Door Devices set SkipAPB on the Cards row; SaveCPCard
            ' writes the car park flag separately.
            If cbbCard_SkipAPB.SelectedItem = "Door Device" Or cbbCard_SkipAPB.SelectedItem = "Car Park + Door Devices" Then
                intSkipAPB = "1"
            ElseIf cbbCard_SkipAPB.SelectedItem = "None" Then
                intSkipAPB = "0"
            End If

            ' IMXcess is filled only when that module appears in arrModule; otherwise it stays
            ' Nothing and is written as an empty string.
            If arrModule.IndexOf("IMXcess") >= 0 Then
                If ChkCard_IMXcessMgmt.Checked Then
                    IMXcess = "1"
                Else
                    IMXcess = "0"
                End If
            End If


            ' The INSERT depends on the Cards column order: card number, staff number, PIN, start,
            ' expiry, door tag, lift tag, type, a blank field, SkipAPB, two zero fields, IMXcess
            ' and a final zero.
            If fCurrentCardMode = "N" Then
                DBQuery = "INSERT INTO Cards " & _
                      "VALUES ('" & Replace(txtCards_CardNo.Text, "'", "''") & "', " & _
                               "'" & Replace(txtCards_StfNo.Text, "'", "''") & "', " & _
                               "'" & Replace(txtCards_PIN.Text, "'", "''") & "', " & _
                               "'" & dtpCards_StDate.Value.ToString("yyyyMMdd") & "', " & _
                               "'" & dtpCards_ExpDate.Value.ToString("yyyyMMdd") & "', " & _
                               "'" & Replace(txtCards_DoorAcc.Text, "'", "''") & "', " & _
                               "'" & Replace(txtCards_LiftAcc.Text, "'", "''") & "', " & _
                               "'" & CardType & "', " & _
                               "'', " & _
                               "'" & intSkipAPB & "', " & _
                               "'0', " & _
                               "'0', " & _
                               "'" & IMXcess & "', " & _
                               "'0')"

            ElseIf fCurrentCardMode = "E" Then
                currentRowIndex = dgvCards_CardInfo.CurrentRow.Index
                ' When the expiry date is unchanged, ExpiryCheckBit is left alone; a changed
                ' expiry date uses the second statement, which also resets ExpiryCheckBit to 0.
                If CurrentExpDate = dtpCards_ExpDate.Value Then
                    DBQuery = "UPDATE Cards " & _
                      "SET StaffNo = '" & Replace(txtCards_StfNo.Text, "'", "''") & "', " & _
                          "PIN = '" & Replace(txtCards_PIN.Text, "'", "''") & "', " & _
                          "Start_Date = '" & dtpCards_StDate.Value.ToString("yyyyMMdd") & "', " & _
                          "Expiry_Date ='" & dtpCards_ExpDate.Value.ToString("yyyyMMdd") & "', " & _
                          "AccTag = '" & Replace(txtCards_DoorAcc.Text, "'", "''") & "', " & _
                          "LiftAccTag = '" & Replace(txtCards_LiftAcc.Text, "'", "''") & "', " & _
                          "CardType = '" & CardType & "', " & _
                          "SkipAPB = '" & intSkipAPB & "', " & _
                          "IMX_Mgmt = '" & IMXcess & "' " & _
                          "WHERE CardNo = '" & Replace(txtCards_CardNo.Text, "'", "''") & "'"
                Else
                    DBQuery = "UPDATE Cards " & _
                      "SET StaffNo = '" & Replace(txtCards_StfNo.Text, "'", "''") & "', " & _
                          "PIN = '" & Replace(txtCards_PIN.Text, "'", "''") & "', " & _
                          "Start_Date = '" & dtpCards_StDate.Value.ToString("yyyyMMdd") & "', " & _
                          "Expiry_Date ='" & dtpCards_ExpDate.Value.ToString("yyyyMMdd") & "', " & _
                          "AccTag = '" & Replace(txtCards_DoorAcc.Text, "'", "''") & "', " & _
                          "LiftAccTag = '" & Replace(txtCards_LiftAcc.Text, "'", "''") & "', " & _
                          "CardType = '" & CardType & "', " & _
                          "SkipAPB = '" & intSkipAPB & "', " & _
                          "IMX_Mgmt = '" & IMXcess & "', " & _
                          " ExpiryCheckBit  = '0' " & _
                          "WHERE CardNo = '" & Replace(txtCards_CardNo.Text, "'", "''") & "'"
                End If
            End If

            ' On failure the message and log wording follow the mode, and Exit Try skips the
            ' audit, refresh and location steps.
            If Not DB.ExecuteSQLCommand(DBQuery) Then
                If fCurrentCardMode = "N" Then
                    MsgBox("Unable to save new card record into the database", MsgBoxStyle.Exclamation, FrmTitle)
                    LOG.WriteErrLog(0, "frmCards - SaveCardInfomation : Failed to insert info to Card table <" & DBQuery & ">")
                ElseIf fCurrentCardMode = "E" Then
                    MsgBox("Unable to update card record into the database", MsgBoxStyle.Exclamation, FrmTitle)
                    LOG.WriteErrLog(0, "frmCards - SaveCardInfomation : Failed to update info to Card table <" & DBQuery & ">")
                End If
                Exit Try
            Else
                If fCurrentCardMode = "N" Then
                    ' The audit action code is 0 for a new card and 1 for an edit.
                    AuditTrail(0, 0, txtCards_CardNo.Text)
                ElseIf fCurrentCardMode = "E" Then
                    AuditTrail(0, 1, txtCards_CardNo.Text)
                End If

                ' The saved values go out as one pipe-joined string: card number, staff number,
                ' type, name, lift tag and department.
                RefreshCardsInfo.Invoke(1, txtCards_CardNo.Text.Trim & "|" & txtCards_StfNo.Text.Trim & "|" & CardType & "|" & txtCards_Name.Text.Trim & _
                                        "|" & txtCards_LiftAcc.Text.Trim & "|" & txtCards_Dept.Text.Trim)

                ' The location row starts as Unknown, stamped with the current date as yyyyMMdd
                ' and time as HHmm. A failure here only shows a message and does not undo the card
                ' insert.
                If fCurrentCardMode = "N" Then                                 'Save the card location if this is a NEW card
                    Dim Today As String = Date.Now.ToString("yyyyMMdd")
                    Dim TimeNow As String = Date.Now.ToString("HHmm")

                    DBQuery = "INSERT INTO CardLocation " & _
                              "VALUES ('" & Replace(txtCards_CardNo.Text, "'", "''") & "', " & _
                                      "'" & Today & "', " & _
                                      "'" & TimeNow & "', " & _
                                      "'Unknown')"

                    If Not DB.ExecuteSQLCommand(DBQuery) Then
                        MsgBox("Unable to save new card location record into database", MsgBoxStyle.Exclamation, FrmTitle)
                    End If
                End If

                ' This message is shown after a successful card save even if the CardLocation
                ' insert failed.
                MsgBox("Card saved successful! Please remember to send the card to reader", MsgBoxStyle.Information, FrmTitle)
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmCards - SaveCardInformation : " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Adds a CP_Card row for the card number in the box, with the picker dates and a car park
    ''' anti-passback flag. The T-SQL IF leaves an existing row untouched, so saving again neither
    ''' duplicates nor updates it.
    ''' </summary>
    Private Sub SaveCPCard()
        Dim DBQuery As String
        Dim DB As clsDB.clsDatabase
        Dim APB As String = "0"

        ' Car park anti-passback is on for Car Park Device and Car Park + Door Devices; every
        ' other choice, including Door Device, writes 0.
        If cbbCard_SkipAPB.SelectedItem = "Car Park + Door Devices" Or cbbCard_SkipAPB.SelectedItem = "Car Park Device" Then
            APB = "1"
        Else
            APB = "0"
        End If

        ' Values are positional: card number, start and expiry as yyyyMMdd, four blanks, 1, a
        ' blank, the APB flag and 0.
        DBQuery = "IF (SELECT COUNT(*) FROM CP_Card WHERE CardNo = '" & Replace(txtCards_CardNo.Text, "'", "''") & "') = 0 BEGIN INSERT INTO CP_Card " & _
                  "VALUES ('" & Replace(txtCards_CardNo.Text, "'", "''") & "', " & _
                          "'" & dtpCards_StDate.Value.ToString("yyyyMMdd") & "', " & _
                          "'" & dtpCards_ExpDate.Value.ToString("yyyyMMdd") & "', " & _
                          "'', '', '', '', '1', '', '" & APB & "', '0') " & _
                    "END "

        DB = New clsDB.clsDatabase
        DB.DBServer = DBPath

        Try
            If Not DB.ExecuteSQLCommand(DBQuery) Then
                MsgBox("Unable to save car park card", MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(0, "frmCards - SaveCPCard : Failed to insert info to Card table <" & DBQuery & ">")
                ' Exit Sub inside Try still runs the Finally block, so the connection is closed.
                Exit Sub
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmCards - SaveCPCard : " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

End Class
