' Issues the Unblock All, Block and Unblock management cards through the card encoder, and moves a
' blocked card's records between tables. The three issue flows run the same checks in order. First
' a holder must be chosen and the action confirmed. The encoder card's Mifare serial is then read
' and turned into a 20-bit Wiegand number, which must pass the IMXcess, registration, emptiness
' and card-serial checks before the card is written. Only after a good write does a flow save the
' card record, sound the buzzer and report success. The two grid selection handlers fill the
' shared fields SelectedBlockCard/BlockCardUser and SelectedUnblockCard/UnblockCardUser, which the
' Block and Unblock buttons require. After a block, MoveCardToBlock moves the blocked card's
' IMX_Cards row into IMX_BlockCards and writes its IMX_CardsHistory entry.
Partial Public Class fIMXcessModule
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes an Unblock All card onto the empty card in the encoder for the person in
    ''' txtMgmt_IssueTo. Each failed check shows its own message and ends the method. A successful
    ''' write is saved under card type "CZ".
    ''' </summary>
    Private Sub IssueUnblockAll()
        Dim MifareSN As String = ""
        Dim iError As Integer = 0
        ' StaffID is taken from SelectedUserID when the method starts. It is saved as the holder
        ' of the new card by SaveIMXCardInfo.
        Dim StaffID As String = SelectedUserID
        Dim CardWiegand26, CardWiegand20 As String
        Dim bCheckError As Boolean
        Dim bIsEmpty As Boolean

        ' With no holder chosen, nothing else runs, and focus moves to btnMgmt_Select so the user
        ' can pick one.
        If txtMgmt_IssueTo.Text = "" Then
            MsgBox("Please select the person that this card is issue to", MsgBoxStyle.Exclamation, "")
            btnMgmt_Select.Focus()
        Else
            If MsgBox("Issue the unblock all card to " & txtMgmt_IssueTo.Text & "?", MsgBoxStyle.YesNo, "") = MsgBoxResult.No Then Return

            ' IsCardInEncoder fills MifareSN by reference and returns 0 on success. Any other code
            ' is turned into text by ErrorVal for both the message box and the error log.
            iError = IsCardInEncoder(MifareSN)
            If iError <> 0 Then
                MsgBox(ErrorVal(iError), MsgBoxStyle.Exclamation, "")
                mLog.WriteErrLog(0, "fIMXcessModule - IssueUnblockAll : Error <" & ErrorVal(iError) & ">")
            Else
                ' The encoder serial must be decimal digits for CLng. Padding to eight digits does
                ' not change its value. For example, "1234" becomes "00001234", CLng gives 1234,
                ' and Hex gives "4D2".
                MifareSN = MifareSN.PadLeft(8, "0")
                MifareSN = Hex(CLng(MifareSN))
                ' The hex serial is converted to Wiegand 26 and then to the 20-bit form. The
                ' 20-bit string is the card key for every database check below and for
                ' SaveIMXCardInfo.
                CardWiegand26 = ConvertMifareToWiegand26(MifareSN)
                CardWiegand20 = ConvertWiegand26To20Bit(CardWiegand26)

                ' iCardCheck receives the result code of IsCardRegister, and later that of
                ' RetrieveCardSerial.
                Dim iCardCheck As Integer = 0
                ' When the check fails with bCheckError set, no message is shown here. The method returns
                ' in either case.
                If Not IsIMXcessCard(CardWiegand20, bCheckError) Then
                    If Not bCheckError Then MsgBox("This card is not registered for use with IMXcess on MAIS system. Please use a card that is register for use with IMXcess", MsgBoxStyle.Exclamation, "")
                    Return
                End If

                ' A False result with iCardCheck 0 means the card is not registered, and iCardCheck 1 means a
                ' database failure. Any other iCardCheck shows an empty message. A True result with iCardCheck 0
                ' marks a MAIS-only card, so only a nonzero iCardCheck lets the issue go on.
                If Not IsCardRegister(CardWiegand20, iCardCheck) Then
                    Dim msg As String = ""
                    Select Case iCardCheck
                        Case 0
                            msg = "The card inserted into the encoder is not registered for IMXcess management card. Please insert a registered card to issue the Unblock All card"
                        Case 1
                            msg = "Failed to retrieved card information from database"
                    End Select
                    MsgBox(msg, MsgBoxStyle.Exclamation, "")
                    Return
                Else
                    If iCardCheck = 0 Then
                        MsgBox("The card in the encoder is registered for use with the MAIS system only. Please insert a card that is registered for standalone Management cards usage", MsgBoxStyle.Exclamation, "")
                        Return
                    End If
                End If

                ' bIsEmpty is preset True because a failed emptiness check is only reported here and
                ' does not stop the issue. Only bIsEmpty = False blocks it.
                bIsEmpty = True
                ' IsCardEmpty returns an error code and reports emptiness through its ByRef
                ' argument.
                iError = IsCardEmpty(bIsEmpty)
                If iError <> 0 Then
                    MsgBox(ErrorVal(iError), MsgBoxStyle.Exclamation, "")
                    mLog.WriteErrLog(0, "fIMXcessModule - IssueUnblockAll : " & ErrorVal(iError))
                End If

                If bIsEmpty = False Then
                    MsgBox("The card still has information in it. Please recycle this card or insert another card that is empty", MsgBoxStyle.Exclamation, "")
                    Return
                End If

                Dim SerialNo As String = ""
                ' For Unblock All, the serial lookup is made on the card in the encoder itself. It
                ' requires that card to have an IMX_CardSerial row. iCardCheck is reused, so 0 means no
                ' row and 1 means a failure that was already reported.
                If Not RetrieveCardSerial(CardWiegand20, SerialNo, iCardCheck) Then
                    If iCardCheck = 0 Then
                        MsgBox("This card is not register with the MAIS-IMXcess system therefore it cannot be block until it is register", MsgBoxStyle.Exclamation, "")
                    End If
                    Return
                End If

                ' The card is written with only the customer code. A nonzero result ends the
                ' method before anything is saved, so a failed write leaves no card record and no
                ' audit entry.
                iError = Issue_UnblockAllCard(IMXCustCode)
                If iError <> 0 Then
                    MsgBox("Issue Unblock All card failed <" & ErrorVal(iError) & ">", MsgBoxStyle.Exclamation, "")
                    mLog.WriteErrLog(0, "fIMXcessModule - IssueUnblockAll : " & ErrorVal(iError))
                    Return
                End If

                ' "CZ" marks the record as an Unblock All card. There is no managed card, so the
                ' fourth argument is empty, and CurrentLoginUser is recorded as the issuer.
                SaveIMXCardInfo("CZ", CardWiegand20, StaffID, "", CurrentLoginUser)
                SoundBuzzer(2)
                ' The buzzer, the audit entry and the success message come only after
                ' Issue_UnblockAllCard returned 0.
                AuditTrail("IMXcess Unblock All Card issued to <" & txtMgmt_IssueTo.Text & ">", "Unblock All Card Issued")
                MsgBox("Issue Unblock All card successful", MsgBoxStyle.Information, "")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Writes a Block card for the card picked in dgvBlock onto the empty card in the encoder. It
    ''' uses the same encoder, registration and emptiness checks as IssueUnblockAll. However, the
    ''' serial looked up is the one of the card being blocked, and a successful issue also moves
    ''' that card into the blocked table.
    ''' </summary>
    Private Sub btnBlock_IssueTo_Click(sender As System.Object, e As System.EventArgs) Handles btnBlock_IssueTo.Click
        Dim MifareSN As String = ""
        Dim iError As Integer = 0
        Dim StaffID As String = SelectedUserID
        Dim CardWiegand26, CardWiegand20 As String
        Dim bCheckError As Boolean
        Dim bIsEmpty As Boolean

        If txtBlock_IssueTo.Text = "" Then
            MsgBox("Please select the person that this card is issue to", MsgBoxStyle.Exclamation, "")
            btnMgmt_Select.Focus()
        Else
            ' SelectedBlockCard is set by dgvBlock_SelectionChanged, so it stays empty until a row
            ' of that grid has been selected.
            If SelectedBlockCard = "" Then
                MsgBox("No card is selected for blocking. Please select a card to block from the list", MsgBoxStyle.Exclamation, "")
                Return
            Else
                ' Two confirmations are asked for: one about the card being blocked and one about
                ' the new card's holder. Answering No to either ends the method before the encoder
                ' is read.
                If MsgBox("Do you wish to block the card <" & SelectedBlockCard & "> issued to <" & BlockCardUser & ">?", MsgBoxStyle.YesNo, "") = MsgBoxResult.No Then Return
                If MsgBox("Issue the block card to the card holder <" & txtBlock_IssueTo.Text & ">?", MsgBoxStyle.YesNo, "") = MsgBoxResult.No Then Return
            End If

            ' Reads the encoder card and converts its serial, in the same steps as
            ' IssueUnblockAll.
            iError = IsCardInEncoder(MifareSN)
            If iError <> 0 Then
                MsgBox(ErrorVal(iError), MsgBoxStyle.Exclamation, "")
                mLog.WriteErrLog(0, "fIMXcessModule - btnBlock_IssueTo_Click : Error <" & ErrorVal(iError) & ">")
            Else
                MifareSN = MifareSN.PadLeft(8, "0")
                MifareSN = Hex(CLng(MifareSN))
                CardWiegand26 = ConvertMifareToWiegand26(MifareSN)
                CardWiegand20 = ConvertWiegand26To20Bit(CardWiegand26)

                Dim iCardCheck As Integer = 0
                ' Checks the encoder card in the same order as IssueUnblockAll, first for IMXcess
                ' use and then for standalone management-card registration.
                If Not IsIMXcessCard(CardWiegand20, bCheckError) Then
                    If Not bCheckError Then MsgBox("This card is not registered for use with IMXcess on MAIS system. Please use a card that is register for use with IMXcess", MsgBoxStyle.Exclamation, "")
                    Return
                End If

                If Not IsCardRegister(CardWiegand20, iCardCheck) Then
                    Dim msg As String = ""
                    Select Case iCardCheck
                        Case 0
                            msg = "The card inserted into the encoder is not registered for IMXcess management card. Please insert a registered card to issue the Block card"
                        Case 1
                            msg = "Failed to retrieved card information from database"
                    End Select
                    MsgBox(msg, MsgBoxStyle.Exclamation, "")
                    Return
                Else
                    If iCardCheck = 0 Then
                        MsgBox("The card in the encoder is registered for use with the MAIS system only. Please insert a card that is registered for standalone Management cards usage", MsgBoxStyle.Exclamation, "")
                        Return
                    End If
                End If

                ' As in IssueUnblockAll, an error from IsCardEmpty is reported but the flow
                ' continues unless bIsEmpty comes back False.
                bIsEmpty = True
                iError = IsCardEmpty(bIsEmpty)
                If iError <> 0 Then
                    MsgBox(ErrorVal(iError), MsgBoxStyle.Exclamation, "")
                    mLog.WriteErrLog(0, "fIMXcessModule - IssueBlock : " & ErrorVal(iError))
                End If

                If bIsEmpty = False Then
                    MsgBox("The card still has information in it. Please recycle this card or insert another card that is empty", MsgBoxStyle.Exclamation, "")
                    Return
                End If

                Dim SerialNo As String = ""
                ' The serial is looked up for SelectedBlockCard, not for the encoder card, and is
                ' passed to Issue_BlockCard. This is how the written block card is tied to the
                ' card it blocks. If no IMX_CardSerial row exists for that card (iCardCheck 0),
                ' the method stops.
                If Not RetrieveCardSerial(SelectedBlockCard, SerialNo, iCardCheck) Then
                    If iCardCheck = 0 Then
                        MsgBox("This card is not register with the MAIS-IMXcess system therefore it cannot be block until it is register", MsgBoxStyle.Exclamation, "")
                    End If
                    Return
                End If

                ' On a failed write, the method shows a message and logs the error, and nothing is
                ' saved.
                iError = Issue_BlockCard(IMXCustCode, SerialNo)
                If iError <> 0 Then
                    MsgBox("Issue Block card failed <" & ErrorVal(iError) & ">", MsgBoxStyle.Exclamation, "")
                    mLog.WriteErrLog(0, "fIMXcessModule - btnBlock_IssueTo_Click : " & ErrorVal(iError))
                Else
                    ' The "CB" record links the new block card (CardWiegand20) to the blocked card
                    ' number. MoveCardToBlock then shows its own messages on failure, and this
                    ' flow goes on to the buzzer and success message in either case.
                    SaveIMXCardInfo("CB", CardWiegand20, StaffID, SelectedBlockCard, CurrentLoginUser)
                    MoveCardToBlock(SelectedBlockCard)

                    SoundBuzzer(2)
                    AuditTrail("IMXcess Block Card issued to <" & txtBlock_IssueTo.Text & "> for blocking card <" & SelectedBlockCard & ">", "Block Card Issued")

                    MsgBox("Issue Block card successful", MsgBoxStyle.Information, "")
                End If

                ' Runs after both a successful and a failed Issue_BlockCard, so the block list is
                ' reloaded either way.
                PopulateCardsToBlock()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Looks up the CardSerialNo row in IMX_CardSerial for WhichCard. It returns True with
    ''' CardSerial set when a row exists. When no row exists, it returns False with iError 0. When
    ''' the query fails or throws, it returns False with iError 1 after showing a message itself. On
    ''' success iError is left as the caller set it, so callers read it only after a False result.
    ''' </summary>
    Private Function RetrieveCardSerial(WhichCard As String, ByRef CardSerial As String, ByRef iError As Integer) As Boolean
        Dim objDB As clsDB.clsDatabase
        Dim strSQL As String
        Dim strResult As ArrayList
        Dim sCardSerial() As String
        Dim blnSuccess As Boolean = True

        ' Single quotes in the card number are doubled so it stays inside the SQL literal; for
        ' example, A'1 becomes 'A''1'.
        strSQL = "SELECT CardSerialNo FROM IMX_CardSerial WHERE CardNo = '" & Replace(WhichCard, "'", "''") & "'"
        strResult = New ArrayList
        objDB = New clsDB.clsDatabase
        objDB.DBServer = DBPath

        Try
            If Not objDB.ExecuteSQLQuery(strSQL, strResult) Then
                mLog.WriteErrLog(0, "fIMXcessModule - RetrieveCardSerial : Failed to retrieve card serial information <" & strSQL & ">")
                MsgBox("Failed to retrieve card serial information from database", MsgBoxStyle.Exclamation, "")
                iError = 1
                Return False
            End If

            ' Each result row is one string with its fields separated by "|", so field 0 is
            ' CardSerialNo. If several rows match, only the first one is used.
            If strResult.Count > 0 Then
                sCardSerial = (strResult.Item(0).ToString()).Split("|")
                CardSerial = sCardSerial(0).Trim
            Else
                blnSuccess = False
                iError = 0
            End If
        Catch ex As Exception
            mLog.WriteErrLog(0, "fIMXcessModule - RetrieveCardSerial : " & ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "")
            CardSerial = ""
            iError = 1
            blnSuccess = False
        Finally
            ' The connection is closed on every path, including the early Return False after a
            ' failed query.
            objDB.Close()
        End Try

        Return blnSuccess
    End Function

    ''' <summary>
    ''' Moves a card's IMX_Cards row into IMX_BlockCards and then writes its IMX_CardsHistory entry.
    ''' The steps run in a fixed order: read, insert into the blocked table, delete from IMX_Cards,
    ''' then write history. A failed read, insert or delete shows a message and returns False at
    ''' once, so none of the later steps run.
    ''' </summary>
    Private Function MoveCardToBlock(WhichCard As String) As Boolean
        Dim objDB As New clsDB.clsDatabase
        Dim blnSuccess As Boolean = True
        Dim strSQL As String
        Dim strInsert As String = ""
        ' The delete statement is built in advance, since it depends only on WhichCard.
        Dim strRemove As String = "DELETE FROM IMX_Cards WHERE CardNo = '" & Replace(WhichCard, "'", "''") & "'"
        Dim ArrResult As ArrayList
        Dim sCardDetail() As String = Nothing
        Dim iDate, iTime, sCardType As String
        Dim sStaffID, sCardNo, sIssuedBy As String

        iDate = ""
        iTime = ""
        sCardType = ""
        sStaffID = ""
        sCardNo = ""
        sIssuedBy = ""

        ' The columns are selected in a fixed order, and the Split below reads them back by index
        ' 0 to 5.
        strSQL = "SELECT Issued_Date, Issued_Time, Card_Type, Staff_ID, Managed_CardNo, Issued_By FROM IMX_Cards WHERE CardNo = '" & Replace(WhichCard, "'", "''") & "'"
        ArrResult = New ArrayList
        objDB.DBServer = DBPath

        Try
            If Not objDB.ExecuteSQLQuery(strSQL, ArrResult) Then
                MsgBox("Failed to retrieve card information from database", MsgBoxStyle.Exclamation, "")
                mLog.WriteErrLog(0, "fIMXcessModule - MoveCardToBlock : Retrieve card information failed <" & strSQL & ">")
                Return False
            End If

            ' With no IMX_Cards row for the card, nothing is moved and the method returns False.
            If ArrResult.Count <= 0 Then
                MsgBox("No card record can be found for this card", MsgBoxStyle.Exclamation, "")
                Return False
            End If

            sCardDetail = (ArrResult.Item(0).ToString()).Split("|")
            iDate = sCardDetail(0).Trim
            iTime = sCardDetail(1).Trim
            sCardType = sCardDetail(2).Trim
            sStaffID = sCardDetail(3).Trim
            sCardNo = sCardDetail(4).Trim
            sIssuedBy = sCardDetail(5).Trim

            ' The INSERT has no column list, so its values must follow the column order of
            ' IMX_BlockCards. That order is: blocking date (yyyyMMdd, eight digits), blocking time
            ' (HHmm on the 24-hour clock, so 2:07 pm gives "1407"), the original issue date, time
            ' and type, the card number, staff, issuer, and finally the current operator.
            strInsert = _
                        "INSERT INTO IMX_BlockCards VALUES ('" & _
                        Now.ToString("yyyyMMdd") & "', '" & _
                        Now.ToString("HHmm") & "', '" & _
                        Replace(iDate, "'", "''") & "', '" & _
                        Replace(iTime, "'", "''") & "', '" & _
                        Replace(sCardType, "'", "''") & "', '" & _
                        Replace(WhichCard, "'", "''") & "', '" & _
                        Replace(sStaffID, "'", "''") & "', '" & _
                        Replace(sIssuedBy, "'", "''") & "', '" & _
                        Replace(CurrentLoginUser, "'", "''") & "')"

            ' The insert runs before the delete. If the insert fails, the card's row is still in
            ' IMX_Cards.
            If Not objDB.ExecuteSQLCommand(strInsert) Then
                MsgBox("Failed to insert record to block card database", MsgBoxStyle.Exclamation, "")
                mLog.WriteErrLog(0, "fIMXcessModule - MoveCardToBlock : Failed to insert block card record <" & strInsert & ">")
                Return False
            End If

            If Not objDB.ExecuteSQLCommand(strRemove) Then
                MsgBox("Failed to remove record from card database", MsgBoxStyle.Exclamation, "")
                mLog.WriteErrLog(0, "fIMXcessModule - MoveCardToBlock : Failed to remove card record <" & strRemove & ">")
                Return False
            End If

            ' IsRecordInHistory looks for the history row by card number, issue date and issue
            ' time. Its result says whether the lookup ran, and ExistingRecord says whether a row
            ' was found.
            Dim ExistingRecord As Boolean = False
            If IsRecordInHistory(WhichCard, iDate, iTime, ExistingRecord) Then
                If ExistingRecord = False Then
                    ' This UPDATE fills the type, staff, issuer and blocking fields of the history
                    ' row whose card number and issue date and time match.
                    strInsert = _
                                "UPDATE IMX_CardsHistory SET " & _
                                "Card_Type = '" & Replace(sCardType, "'", "''") & "', " & _
                                "Staff_ID = '" & Replace(sStaffID, "'", "''") & "', " & _
                                "Issued_By = '" & Replace(sIssuedBy, "'", "''") & "', " & _
                                "Blocked_Date = '" & Now.ToString("yyyyMMdd") & "', " & _
                                "Blocked_Time = '" & Now.ToString("HHmm") & "', " & _
                                "Blocked_By = '" & Replace(CurrentLoginUser, "'", "''") & "' " & _
                                "WHERE Issued_Date = '" & Replace(iDate, "'", "''") & "' AND " & _
                                "Issued_Time = '" & Replace(iTime, "'", "''") & "' AND " & _
                                "CardNo = '" & Replace(WhichCard, "'", "''") & "'"
                End If
            Else
                ' When the lookup itself fails, a new history row of 16 values is inserted. In
                ' order, these are: issue date, issue time, card type, card number, staff and
                ' issuer; three empty fields; blocking date, blocking time and operator; then four
                ' more empty fields.
                strInsert = _
                            "INSERT INTO IMX_CardsHistory VALUES ('" & _
                            Replace(iDate, "'", "''") & "', '" & _
                            Replace(iTime, "'", "''") & "', '" & _
                            Replace(sCardType, "'", "''") & "', '" & _
                            Replace(WhichCard, "'", "''") & "', '" & _
                            Replace(sStaffID, "'", "''") & "', '" & _
                            Replace(sIssuedBy, "'", "''") & "', '" & _
                            "" & "', '" & _
                            "" & "', '" & _
                            "" & "', '" & _
                            Now.ToString("yyyyMMdd") & "', '" & _
                            Now.ToString("HHmm") & "', '" & _
                            Replace(CurrentLoginUser, "'", "''") & "', " & _
                            "'', '', '', '')"
            End If

            ' A failed history write returns False, but it comes after the card has already been
            ' moved to IMX_BlockCards and removed from IMX_Cards. The audit entry is written only
            ' when this last write succeeds.
            If Not objDB.ExecuteSQLCommand(strInsert) Then
                blnSuccess = False
                MsgBox("Failed to insert record to card history database", MsgBoxStyle.Exclamation, "")
                mLog.WriteErrLog(0, "fIMXcessModule - MoveCardToBlock : Failed to insert card history record <" & strInsert & ">")
            Else
                ' This audit entry records the block of the card itself. It is separate from the
                ' "Block Card Issued" entry written by the block issue flow.
                AuditTrail("Card <" & WhichCard & "> is block", "Card Block")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "")
            mLog.WriteErrLog(0, "fIMXcessModule - MoveCardToBlock : " & ex.Message)
        Finally
            objDB.Close()
        End Try

        Return blnSuccess
    End Function

    Private Sub dgvBlock_SelectionChanged(sender As System.Object, e As System.EventArgs) Handles dgvBlock.SelectionChanged
        Dim iRow As Integer

        ' While RefreshCardData is set, selection changes leave the chosen card and holder
        ' unchanged.
        ' Mono also raises it with no cell selected (on a click, before the new row is selected,
        ' and when the grid is disposed): that leaves them unchanged too.
        If RefreshCardData OrElse dgvBlock.SelectedCells.Count = 0 Then Return

        ' Card number and holder are read from fixed column positions 3 and 4 in this grid.
        iRow = dgvBlock.SelectedCells(0).RowIndex
        SelectedBlockCard = dgvBlock.Item(3, iRow).Value.ToString        'Card No
        BlockCardUser = dgvBlock.Item(4, iRow).Value.ToString          'Card holder
    End Sub

    ''' <summary>
    ''' Keeps SelectedUnblockCard and UnblockCardUser in step with the selected row of dgvUnblock.
    ''' The Unblock button uses both of them.
    ''' </summary>
    Private Sub dgvUnblock_SelectionChanged(sender As System.Object, e As System.EventArgs) Handles dgvUnblock.SelectionChanged
        Dim iRow As Integer

        ' The guard works the same way as in dgvBlock_SelectionChanged: a refresh in progress, or
        ' no selected cell, leaves the stored card and holder unchanged.
        If RefreshCardData OrElse dgvUnblock.SelectedCells.Count = 0 Then Return

        iRow = dgvUnblock.SelectedCells(0).RowIndex
        ' In this grid, the card number and the holder are read from columns 5 and 6.
        SelectedUnblockCard = dgvUnblock.Item(5, iRow).Value.ToString        'Card No
        UnblockCardUser = dgvUnblock.Item(6, iRow).Value.ToString          'Card holder
    End Sub

    ''' <summary>
    ''' Writes an Unblock card for the card picked in dgvUnblock onto the empty card in the encoder.
    ''' The checks run in the same order as the Block flow, with the serial taken from the card
    ''' being unblocked. A successful write is saved under card type "CU".
    ''' </summary>
    Private Sub btnUnblock_IssueTo_Click(sender As System.Object, e As System.EventArgs) Handles btnUnblock_IssueTo.Click
        Dim MifareSN As String = ""
        Dim iError As Integer = 0
        Dim StaffID As String = SelectedUserID
        Dim CardWiegand26, CardWiegand20 As String
        Dim bCheckError As Boolean
        Dim bIsEmpty As Boolean

        If txtUnblock_IssueTo.Text = "" Then
            MsgBox("Please select the person that this card is issue to", MsgBoxStyle.Exclamation, "")
            btnMgmt_Select.Focus()
        Else
            If SelectedUnblockCard = "" Then
                MsgBox("No card is selected for unblocking. Please select a card to unblock from the list", MsgBoxStyle.Exclamation, "")
                Return
            Else
                If MsgBox("Do you wish to unblock the card <" & SelectedUnblockCard & "> issued to <" & UnblockCardUser & ">?", MsgBoxStyle.YesNo, "") = MsgBoxResult.No Then Return
                If MsgBox("Issue the unblock card to the card holder <" & txtUnblock_IssueTo.Text & ">?", MsgBoxStyle.YesNo, "") = MsgBoxResult.No Then Return
            End If

            iError = IsCardInEncoder(MifareSN)
            ' The serial is converted before iError is checked, so this step also runs when the
            ' read failed. For an empty MifareSN, padding gives "00000000", which converts to "0".
            MifareSN = MifareSN.PadLeft(8, "0")
            MifareSN = Hex(CLng(MifareSN))
            If iError <> 0 Then
                MsgBox(ErrorVal(iError), MsgBoxStyle.Exclamation, "")
                mLog.WriteErrLog(0, "fIMXcessModule - btnUnblock_IssueTo_Click : Error <" & ErrorVal(iError) & ">")
            Else
                CardWiegand26 = ConvertMifareToWiegand26(MifareSN)
                CardWiegand20 = ConvertWiegand26To20Bit(CardWiegand26)

                Dim iCardCheck As Integer = 0
                If Not IsIMXcessCard(CardWiegand20, bCheckError) Then
                    If Not bCheckError Then MsgBox("This card is not registered for use with IMXcess on MAIS system. Please use a card that is register for use with IMXcess", MsgBoxStyle.Exclamation, "")
                    Return
                End If

                If Not IsCardRegister(CardWiegand20, iCardCheck) Then
                    Dim msg As String = ""
                    Select Case iCardCheck
                        Case 0
                            msg = "The card inserted into the encoder is not registered for IMXcess management card. Please insert a registered card to issue the Unblock card"
                        Case 1
                            msg = "Failed to retrieved card information from database"
                    End Select
                    MsgBox(msg, MsgBoxStyle.Exclamation, "")
                    Return
                Else
                    If iCardCheck = 0 Then
                        MsgBox("The card in the encoder is registered for use with the MAIS system only. Please insert a card that is registered for standalone Management cards usage", MsgBoxStyle.Exclamation, "")
                        Return
                    End If
                End If

                ' Unlike the other two flows, an error from IsCardEmpty ends the method here. A
                ' card whose emptiness could not be checked is never written.
                bIsEmpty = True
                iError = IsCardEmpty(bIsEmpty)
                If iError <> 0 Then
                    MsgBox(ErrorVal(iError), MsgBoxStyle.Exclamation, "")
                    mLog.WriteErrLog(0, "fIMXcessModule - IssueUnblock : " & ErrorVal(iError))
                    Return
                End If

                If bIsEmpty = False Then
                    MsgBox("The card still has information in it. Please recycle this card or insert another card that is empty", MsgBoxStyle.Exclamation, "")
                    Return
                End If

                Dim SerialNo As String = ""
                ' The serial of SelectedUnblockCard is passed to Issue_UnblockCard, which ties the
                ' written unblock card to the card it unblocks.
                If Not RetrieveCardSerial(SelectedUnblockCard, SerialNo, iCardCheck) Then
                    If iCardCheck = 0 Then
                        MsgBox("This card is not register with the MAIS-IMXcess system therefore it cannot be block until it is register", MsgBoxStyle.Exclamation, "")
                    End If
                    Return
                End If

                iError = Issue_UnblockCard(IMXCustCode, SerialNo)
                If iError <> 0 Then
                    MsgBox("Issue Unblock card failed <" & ErrorVal(iError) & ">", MsgBoxStyle.Exclamation, "")
                    mLog.WriteErrLog(0, "fIMXcessModule - btnUnblock_IssueTo_Click : " & ErrorVal(iError))
                Else
                    ' The "CU" record links the new unblock card (CardWiegand20) to the unblocked
                    ' card number. MoveBlockToCard is then called with that card number.
                    SaveIMXCardInfo("CU", CardWiegand20, StaffID, SelectedUnblockCard, CurrentLoginUser)
                    MoveBlockToCard(SelectedUnblockCard)

                    SoundBuzzer(2)

                    MsgBox("Issue Unblock card successful", MsgBoxStyle.Information, "")
                End If

                ' Like the Block flow, this reloads the unblock list after both a successful and a
                ' failed write.
                PopulateCardsToUnblock()
            End If
        End If
    End Sub

End Class
