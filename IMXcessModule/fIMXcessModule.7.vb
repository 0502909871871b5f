' Handles recycling, deleting and archiving IMXcess cards, and switches the report filter controls
' on the same form. The recycle button reads the card in the encoder, converts its number to the
' displayed form and refreshes the view if needed. Based on whether the card and the database hold
' data, it clears the card, moves the database record into IMX_CardsHistory, or both.
' MoveCardToHistory and MoveDeletedCardToHistory each read the live row from IMX_Cards or
' IMX_BlockCards, then use IsRecordInHistory to choose between updating and inserting the history
' row. After that they delete the live row. Every database method opens its own clsDatabase on
' DBPath, builds SQL by concatenating values passed through SqlEscape, and closes the connection
' in Finally. The report part hides every filter control, then shows only the ones the chosen
' report needs.
Imports clsLogs.clsLogs
Imports clsDB
Imports System.Text
Imports System.Security.Cryptography
Imports Microsoft.Win32

Partial Public Class fIMXcessModule
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Recycles the card currently in the encoder. What it does depends on the CurrentCardEmpty and
    ''' CurrentCardInDBEmpty flags. If both are empty, it only tells the user. If the card is empty
    ''' but a database record exists, it only moves that record to history. If the card has data but
    ''' there is no record, it only clears the card. If both have data, it clears the card and then
    ''' moves the record to history.
    ''' </summary>
    Private Sub btnView_ClearInfo_Click(sender As Object, e As EventArgs) Handles btnView_ClearInfo.Click
        Dim CurrReadCardNo As String = ""
        Dim DisplayCardNo As String
        ' Zero from the encoder calls means success; any other value is an error code that
        ' ErrorVal turns into a message.
        Dim RetVal As Integer = 0

        ' Read card in IMXcess Card Encoder
        RetVal = IsCardInEncoder(CurrReadCardNo)

        ' On a read failure nothing is changed on the card or in the database.
        If RetVal <> 0 Then
            MsgBox(ErrorVal(RetVal), MsgBoxStyle.Exclamation, "")
            mLog.WriteErrLog(0, "fIMXcessModule - IssueSecurity : Error <" & ErrorVal(RetVal) & ">")
        Else
            ' The card number comes back as a decimal string. CLng parses it and Hex turns it into
            ' hex text for the Wiegand conversion. For example, "1234" is padded to "00001234",
            ' parses to 1234 and becomes "4D2".
            CurrReadCardNo = CurrReadCardNo.PadLeft(8, "0"c)
            CurrReadCardNo = ConvertMifareToWiegand26(Hex(CLng(CurrReadCardNo)))
            DisplayCardNo = ConvertWiegand26To20Bit(CurrReadCardNo)
            ' CurrentReadCardNo holds the number last shown by the read handler; btnClear sets it
            ' to "". A mismatch runs the read handler for this card first, so the emptiness flags
            ' checked below describe the card now in the encoder.
            If CurrentReadCardNo <> DisplayCardNo Then
                btnView_Read.PerformClick()
            End If

            ' Lets the form process pending messages from the read handler before the flags are
            ' tested.
            System.Windows.Forms.Application.DoEvents()
            If (CurrentCardEmpty = True) And (CurrentCardInDBEmpty = True) Then
                MsgBox("There is no information on the card and in the database as well. Card is ready for use.", MsgBoxStyle.Exclamation, "")
            Else
                If MsgBox("Recycle card <" & DisplayCardNo & ">, are you sure?", MsgBoxStyle.YesNo, "") = MsgBoxResult.No Then
                    Exit Sub
                End If

                ' Each branch asks its own confirmation on top of the general one, so the user can
                ' still back out before anything is written.
                If CurrentCardEmpty = True Then
                    If CurrentCardInDBEmpty = False Then
                        If MsgBox("The card is empty but a record belonging to the card exists in the database. Move the record to history?", MsgBoxStyle.YesNo, "") = MsgBoxResult.No Then
                            Exit Sub
                        End If

                        ' Only the database record is moved here because the card has nothing to
                        ' clear. The view is then reset, and the method exits before the shared
                        ' btnClear call below.
                        Call MoveCardToHistory(DisplayCardNo)
                        btnClear.PerformClick()

                        Exit Sub
                    End If
                Else
                    If CurrentCardInDBEmpty = True Then
                        If MsgBox("The card has information but there is no record of the card in the database. Recycle the card?", MsgBoxStyle.YesNo, "") = MsgBoxResult.No Then
                            Exit Sub
                        End If

                        ' The card is cleared without touching the database, since there is no
                        ' record to archive.
                        RetVal = ClearCardInformation()

                        If RetVal <> 0 Then
                            MsgBox(ErrorVal(RetVal), MsgBoxStyle.Exclamation, "")
                        Else
                            SoundBuzzer(2)
                            MsgBox("Recycle card successful", MsgBoxStyle.Information, "")
                        End If
                    Else
                        ' The card is cleared before the record is moved. If clearing fails, the
                        ' database record stays live and is not archived.
                        RetVal = ClearCardInformation()

                        If RetVal <> 0 Then
                            MsgBox(ErrorVal(RetVal), MsgBoxStyle.Exclamation, "")
                        Else
                            If MoveCardToHistory(DisplayCardNo) = False Then
                                MsgBox("Failed to update the card history for this card", MsgBoxStyle.Exclamation, "")
                            Else
                                SoundBuzzer(2)
                                MsgBox("Recycle card successful", MsgBoxStyle.Information, "")
                            End If
                        End If
                    End If
                End If

                ' Resets the displayed card and database info after either recycle path, whether
                ' it succeeded or not.
                btnClear.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value stays inside a quoted SQL literal; for example,
    ''' O'Neil becomes O''Neil. Nothing becomes an empty string, so callers can pass unset fields.
    ''' </summary>
    Private Shared Function SqlEscape(ByVal Value As String) As String
        If Value Is Nothing Then
            Return ""
        End If

        Return Value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Archives a card's live record into IMX_CardsHistory with a recycle stamp, then deletes the
    ''' live row. The source table is chosen by the WhichCardTable field: "I" for IMX_Cards, "B" for
    ''' IMX_BlockCards. Returns False on any failed query, when no row exists, or on an exception,
    ''' after showing a message.
    ''' </summary>
    Private Function MoveCardToHistory(ByVal WhichCard As String) As Boolean
        Dim ReturnValue As Boolean = True
        Dim ArrLst As New ArrayList
        Dim MainDB As New clsDatabase

        Dim SelectSQL As String = ""
        Dim InsertSQL As String = ""
        Dim DeleteSQL As String = ""
        Dim StringArray() As String = Nothing

        Dim CurrCardNo As String = WhichCard
        Dim IssuedDate As String = ""
        Dim IssuedTime As String = ""
        Dim CardType As String = ""
        Dim Staff_ID As String = ""
        Dim ManagedCardNo As String = ""
        Dim IssuedBy As String = ""
        Dim BlockedDate As String = ""
        Dim BlockTime As String = ""
        Dim BlockedBy As String = ""
        Dim ErrorOccur = False

        MainDB.DBServer = DBPath

        ' The DELETE is built next to the SELECT, so the same table is read and then cleaned.
        Select Case WhichCardTable
            Case "I"
                SelectSQL = "SELECT Issued_Date, Issued_Time, Card_Type, CardNo, Staff_ID, Managed_CardNo, Issued_By " & _
                                "FROM IMX_Cards WHERE CardNo = '" & SqlEscape(WhichCard) & "'"
                DeleteSQL = "DELETE FROM IMX_Cards WHERE CardNo = '" & SqlEscape(WhichCard) & "'"

            Case "B"
                SelectSQL = "SELECT Blocked_Date, Blocked_Time, Issued_Date, Issued_Time, Card_Type, CardNo, Staff_ID, Issued_By, Blocked_By " & _
                                "FROM IMX_BlockCards WHERE CardNo = '" & SqlEscape(WhichCard) & "'"
                DeleteSQL = "DELETE FROM IMX_BlockCards WHERE CardNo = '" & SqlEscape(WhichCard) & "'"
        End Select

        Try
            If MainDB.ExecuteSQLQuery(SelectSQL, ArrLst) = False Then
                MsgBox("Failed to retrieve card information from database", MsgBoxStyle.Exclamation, "")
                mLog.WriteErrLog(0, "fIMXcessModule - MoveCardToHistory : Failed to retrieve card information <" & SelectSQL & ">")

                Return False
            End If

            ' Only the first matching row is used. Each row arrives as one string with its columns
            ' joined by "|".
            If ArrLst.Count > 0 Then

                StringArray = ArrLst(0).ToString.Split("|")

                ' Indexes follow the column order of the SELECT above. For "I" rows, index 3
                ' (CardNo) is skipped because the card number comes from the parameter. For "B"
                ' rows, index 5 is skipped for the same reason, and the blocked fields come first.
                If WhichCardTable = "I" Then
                    IssuedDate = StringArray(0).Trim
                    IssuedTime = StringArray(1).Trim
                    CardType = StringArray(2).Trim
                    Staff_ID = StringArray(4).Trim
                    ManagedCardNo = StringArray(5).Trim
                    IssuedBy = StringArray(6).Trim
                Else
                    BlockedDate = StringArray(0).Trim
                    BlockTime = StringArray(1).Trim
                    IssuedDate = StringArray(2).Trim
                    IssuedTime = StringArray(3).Trim
                    CardType = StringArray(4).Trim
                    Staff_ID = StringArray(6).Trim
                    IssuedBy = StringArray(7).Trim
                    BlockedBy = StringArray(8).Trim
                End If

                'Insert this record to history
                If IsRecordInHistory(CurrCardNo, IssuedDate, IssuedTime, ErrorOccur) = True Then
                    ' A history row is identified by issue date, issue time and card number. If
                    ' one already exists, it is updated in place, so recycling the same issue
                    ' twice does not create a duplicate. The recycle date is written as yyyyMMdd,
                    ' and the time as HHmm, with no seconds.
                    InsertSQL = "UPDATE IMX_CardsHistory SET Card_Type = '" & SqlEscape(CardType) & "', Staff_ID = '" & SqlEscape(Staff_ID) & "', Issued_By = '" & _
                                    SqlEscape(IssuedBy) & "', Blocked_Date = '" & SqlEscape(BlockedDate) & "', Blocked_Time = '" & SqlEscape(BlockTime) & "', Blocked_By = '" & _
                                    SqlEscape(BlockedBy) & "', Recycled_Date = '" & Now.ToString("yyyyMMdd") & "', Recycled_Time = '" & Now.ToString("HHmm") & _
                                    "', Recycled_By = '" & SqlEscape(CurrentLoginUser) & _
                                    "' WHERE Issued_Date = '" & SqlEscape(IssuedDate) & "' AND Issued_Time = '" & SqlEscape(IssuedTime) & "' AND CardNo = '" & SqlEscape(CurrCardNo) & "'"
                Else
                    ' IsRecordInHistory returns False both for "not found" and for a failed
                    ' lookup; ErrorOccur tells them apart, so no INSERT is tried after a lookup
                    ' error.
                    If ErrorOccur = True Then
                        Return False
                    End If

                    ' Positional insert of 16 values. In order they are: issue date, issue time,
                    ' type, card, staff, issuer, recycle date, recycle time, recycle user, blocked
                    ' date, blocked time, blocked by, and four empty trailing columns. Card rows
                    ' from "I" carry empty blocked fields.
                    InsertSQL = "INSERT INTO IMX_CardsHistory VALUES ('" & SqlEscape(IssuedDate) & "', '" & SqlEscape(IssuedTime) & "', '" & SqlEscape(CardType) & "', '" & _
                                    SqlEscape(WhichCard) & "', '" & SqlEscape(Staff_ID) & "', '" & SqlEscape(IssuedBy) & "', '" & Now.ToString("yyyyMMdd") & "', '" & _
                                    Now.ToString("HHmm") & "', '" & SqlEscape(CurrentLoginUser) & "', '" & SqlEscape(BlockedDate) & "', '" & SqlEscape(BlockTime) & "', '" & _
                                    SqlEscape(BlockedBy) & "', '', '', '', '')"
                End If

                ' The history write comes before the delete, so a failed write leaves the live row
                ' in place. If the delete fails after a successful write, the history row stays,
                ' the live row remains, and False is returned.
                If MainDB.ExecuteSQLCommand(InsertSQL) = False Then
                    MsgBox("Failed to move records to history", MsgBoxStyle.Exclamation, "")
                    mLog.WriteErrLog(0, "fIMXcessModule - MoveCardToHistory : Failed to save record to history <" & InsertSQL & ">")
                    ReturnValue = False
                Else
                    If MainDB.ExecuteSQLCommand(DeleteSQL) = False Then
                        MsgBox("Failed to remove current records", MsgBoxStyle.Exclamation, "")
                        mLog.WriteErrLog(0, "fIMXcessModule - MoveCardToHistory : Failed to remove record <" & DeleteSQL & ">")
                        ReturnValue = False
                    Else
                        ' The audit entry is written only when both the history write and the
                        ' delete succeeded.
                        Call AuditTrail("Card <" & CurrCardNo & "> moved to history", "Card moved to history")
                    End If
                End If

            Else
                MsgBox("No records is found for the card", MsgBoxStyle.Exclamation, "")
                ReturnValue = False

            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "")
            mLog.WriteErrLog(0, "fIMXcessModule - MoveCardToHistory : " & ex.Message)
            ReturnValue = False

        Finally
            ' Runs on every path, including the early Return False inside the Try.
            MainDB.Close()

        End Try

        Return ReturnValue
    End Function

    ''' <summary>
    ''' Reports whether IMX_CardsHistory already has a row for this card, issue date and issue time.
    ''' IsError is set True when the query fails or throws, and False when the lookup ran. This lets
    ''' callers tell "no row" from "could not check", since both return False.
    ''' </summary>
    Private Function IsRecordInHistory(ByVal WhichCard As String, ByVal IssuedDate As String, ByVal IssuedTime As String, ByRef IsError As Boolean) As Boolean
        Dim ReturnValue As Boolean = True
        Dim Sqlstr As String = "SELECT CardNo FROM IMX_CardsHistory WHERE Issued_Date = '" & SqlEscape(IssuedDate) & "' AND Issued_Time = '" & SqlEscape(IssuedTime) & "' AND CardNo = '" & SqlEscape(WhichCard) & "'"
        Dim ArrLst As New ArrayList
        Dim DB As New clsDatabase

        DB.DBServer = DBPath

        Try
            If DB.ExecuteSQLQuery(Sqlstr, ArrLst) = False Then
                MsgBox("Failed to retrieve card history information from database", MsgBoxStyle.Exclamation, "")
                mLog.WriteErrLog(0, "Retrieval of card history information failed <" & Sqlstr & ">")
                IsError = True

                Return False
            End If

            IsError = False

            ' Any matching row counts; the number of rows is not otherwise used.
            If ArrLst.Count > 0 Then
                ReturnValue = True
            Else
                ReturnValue = False
            End If

        Catch ex As Exception
            IsError = True
            ReturnValue = False

            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "")
            mLog.WriteErrLog(0, "fIMXcessModule - IsRecordInHistory : " & ex.Message)

        Finally
            DB.Close()

        End Try

        Return ReturnValue
    End Function

    ''' <summary>
    ''' Emptying CurrentReadCardNo makes the next recycle run the read handler again, because no
    ''' card number can match an empty string.
    ''' </summary>
    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        CurrentReadCardNo = ""
        lstView_CardInfo.Items.Clear()
        lstView_DBInfo.Items.Clear()
    End Sub

    ''' <summary>
    ''' Moves a card's live record into history with a deletion note. When the existence check
    ''' returns False, a lookup failed and False is returned.
    ''' </summary>
    Public Function DeleteCard(ByVal CardNoForDelete As String) As Boolean
        ' The empty string converts to the null character, which stays as the "not found" marker
        ' if IsIMXCardExist does not set a table code.
        Dim WhichTable As Char = ""

        If IsIMXCardExist(CardNoForDelete, WhichTable) = False Then
            Return False
        End If

        ' The lookup succeeded, but the card is in neither live table, so there is nothing to
        ' archive.
        If WhichTable = ChrW(0) Then
            Return False
        End If

        Return MoveDeletedCardToHistory(CardNoForDelete, WhichTable)
    End Function

    ''' <summary>
    ''' Looks in IMX_Cards first, then IMX_BlockCards. It sets CardExistWhere to "C" or "B" for the
    ''' first table that holds the card, or to an empty value if neither does. It returns False only
    ''' when a query fails or throws; "not found" still returns True.
    ''' </summary>
    Private Function IsIMXCardExist(ByVal CardNo As String, ByRef CardExistWhere As Char) As Boolean
        Dim ReturnValue As Boolean = True

        Dim SelectSQL As String = "SELECT CardNo FROM IMX_Cards WHERE CardNo = '" & SqlEscape(CardNo) & "'"
        Dim SelectBlockSQL As String = "SELECT CardNo FROM IMX_BlockCards WHERE CardNo = '" & SqlEscape(CardNo) & "'"
        Dim MainDB As New clsDB.clsDatabase
        Dim ArrLst As New ArrayList

        MainDB.DBServer = DBPath

        Try
            If MainDB.ExecuteSQLQuery(SelectSQL, ArrLst) = False Then
                MsgBox("Failed to get card information", MsgBoxStyle.Exclamation, "")
                mLog.WriteErrLog(0, "fIMXcessModule - IsIMXCardExist : Failed to retrieve card information <" & SelectSQL & ">")
                CardExistWhere = ""

                Return False
            End If

            ' Exit Try skips the blocked-table query. Finally still closes the connection, and the
            ' method returns True.
            If ArrLst.Count > 0 Then
                CardExistWhere = "C"
                Exit Try
            End If

            If MainDB.ExecuteSQLQuery(SelectBlockSQL, ArrLst) = False Then
                MsgBox("Failed to get block card information", MsgBoxStyle.Exclamation, "")
                mLog.WriteErrLog(0, "fIMXcessModule - IsIMXCardExist : Failed to retrieve block card information <" & SelectBlockSQL & ">")
                CardExistWhere = ""

                Return False
            End If

            If ArrLst.Count > 0 Then
                CardExistWhere = "B"
                Exit Try
            End If

            ' The card was in neither table; the empty code is what DeleteCard checks for.
            CardExistWhere = ""

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "")
            mLog.WriteErrLog(0, "fIMXcessModule - IsIMXCardExist : " & ex.Message)
            ReturnValue = False

        Finally
            MainDB.Close()

        End Try

        Return ReturnValue
    End Function

    ''' <summary>
    ''' Like MoveCardToHistory, but the table comes from the "C" or "B" code given by
    ''' IsIMXCardExist. The history row is marked as deleted rather than stamped with a recycle user
    ''' and time.
    ''' </summary>
    Private Function MoveDeletedCardToHistory(ByVal WhichCard As String, ByVal WhichTable As Char) As Boolean
        Dim MainDB As New clsDB.clsDatabase
        Dim ReturnValue As Boolean = True
        Dim ArrLst As New ArrayList()

        Dim SelectSQL As String = ""
        Dim InsertSQL As String = ""
        Dim DeleteSQL As String = ""
        Dim StringArray() As String

        Dim RecIssuedDate As String = ""
        Dim RecIssuedTime As String = ""
        Dim RecCardType As String = ""
        Dim RecStaff_ID As String = ""
        Dim RecIssuedBy As String = ""
        Dim RecBlockedDate As String = ""
        Dim RecBlockedTime As String = ""
        Dim RecBlockedBy As String = ""

        ' Defaults to False and is set by IsRecordInHistory before it is read.
        Dim ErrorOccur As Boolean

        MainDB.DBServer = DBPath

        If WhichTable = "C" Then
            ' These SELECTs do not return CardNo, so the column indexes below differ from those in
            ' MoveCardToHistory.
            SelectSQL = "SELECT Issued_Date, Issued_Time, Card_Type, Staff_ID, Issued_By FROM IMX_Cards WHERE CardNo = '" & SqlEscape(WhichCard) & "'"
            DeleteSQL = "DELETE FROM IMX_Cards WHERE CardNo = '" & SqlEscape(WhichCard) & "'"
        ElseIf WhichTable = "B" Then
            SelectSQL = "SELECT Blocked_Date, Blocked_Time, Issued_Date, Issued_Time, Card_Type, Staff_ID, Issued_By, Blocked_By FROM IMX_BlockCards WHERE CardNo = '" & SqlEscape(WhichCard) & "'"
            DeleteSQL = "DELETE FROM IMX_BlockCards WHERE CardNo = '" & SqlEscape(WhichCard) & "'"
        End If

        'Get card information from database
        Try
            If MainDB.ExecuteSQLQuery(SelectSQL, ArrLst) = False Then
                MsgBox("Failed to retrieve card information from database", MsgBoxStyle.Exclamation, "")
                mLog.WriteErrLog(0, "fIMXcessModule - MoveDeletedCardToHistory : Failed to retrieve card information<" & SelectSQL & ">")
                Return False
            End If

            If ArrLst.Count > 0 Then

                StringArray = ArrLst(0).ToString.Split("|")

                ' For "C" rows the fields are issue date, issue time, type, staff and issuer at
                ' indexes 0 to 4. For "B" rows, blocked date and time come first, shifting the
                ' issue fields to indexes 2 to 6, with blocked by at 7.
                If WhichTable = "C" Then
                    RecIssuedDate = StringArray(0).Trim
                    RecIssuedTime = StringArray(1).Trim
                    RecCardType = StringArray(2).Trim
                    RecStaff_ID = StringArray(3).Trim
                    RecIssuedBy = StringArray(4).Trim
                Else
                    RecBlockedDate = StringArray(0).Trim
                    RecBlockedTime = StringArray(1).Trim
                    RecIssuedDate = StringArray(2).Trim
                    RecIssuedTime = StringArray(3).Trim
                    RecCardType = StringArray(4).Trim
                    RecStaff_ID = StringArray(5).Trim
                    RecIssuedBy = StringArray(6).Trim
                    RecBlockedBy = StringArray(7).Trim
                End If

                'Insert this record to history
                If IsRecordInHistory(WhichCard, RecIssuedDate, RecIssuedTime, ErrorOccur) = True Then
                    ' Updating an existing history row leaves its recycle columns as they were and
                    ' only sets the remark.
                    InsertSQL = "UPDATE IMX_CardsHistory SET Card_Type = '" & SqlEscape(RecCardType) & "', Staff_ID = '" & SqlEscape(RecStaff_ID) & "', Issued_By = '" & _
                                    SqlEscape(RecIssuedBy) & "', Blocked_Date = '" & SqlEscape(RecBlockedDate) & "', Blocked_Time = '" & SqlEscape(RecBlockedTime) & "', Blocked_By = '" & _
                                    SqlEscape(RecBlockedBy) & "', Remarks = 'Card deleted from system' WHERE Issued_Date = '" & SqlEscape(RecIssuedDate) & "' AND Issued_Time = '" & _
                                    SqlEscape(RecIssuedTime) & "' AND CardNo = '" & SqlEscape(WhichCard) & "'"
                Else
                    If ErrorOccur = True Then
                        Return False
                    End If

                    ' Same 16-column order as the recycle insert. The recycle date, time and user
                    ' are left empty, and the remark goes in the last column.
                    InsertSQL = "INSERT INTO IMX_CardsHistory VALUES ('" & SqlEscape(RecIssuedDate) & "', '" & SqlEscape(RecIssuedTime) & "', '" & SqlEscape(RecCardType) & "', '" & _
                                    SqlEscape(WhichCard) & "', '" & SqlEscape(RecStaff_ID) & "', '" & SqlEscape(RecIssuedBy) & "', '', '', '', '" & SqlEscape(RecBlockedDate) & _
                                    "', '" & SqlEscape(RecBlockedTime) & "', '" & SqlEscape(RecBlockedBy) & "', '','', '', 'Card deleted from the system')"
                End If

                ' Insert before delete, as in MoveCardToHistory. The early Returns still pass
                ' through Finally, so the connection is closed.
                If MainDB.ExecuteSQLCommand(InsertSQL) = False Then
                    MsgBox("Failed to update IMXcess history", MsgBoxStyle.Exclamation, "")
                    mLog.WriteErrLog(0, "fIMXcessModule - MoveDeletedCardToHistory : <" & InsertSQL & ">")
                    Return False
                Else
                    If MainDB.ExecuteSQLCommand(DeleteSQL) = False Then
                        MsgBox("Failed to remove existing card information", MsgBoxStyle.Exclamation, "")
                        mLog.WriteErrLog(0, "fIMXcessModule - MoveDeletedCardToHistory : <" & DeleteSQL & ">")
                        Return False
                    End If

                    ' Logged only after both the history write and the delete succeed.
                    Call AuditTrail("IMXcess Deleted Card <" & WhichCard & "> moved to history", "Deleted Card moved to history")

                    ReturnValue = True
                End If

            Else
                ' The row seen by IsIMXCardExist was not found at this point, so nothing is
                ' written.
                MsgBox("No records is found for this card", MsgBoxStyle.Exclamation, "")
                mLog.WriteErrLog(0, "fIMXcessModule - MoveDeletedCardToHistory : <" & SelectSQL & ">")
                ReturnValue = False
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "")
            mLog.WriteErrLog(0, "fIMXcessModule - MoveDeletedCardToHistory : " & ex.Message)
            ReturnValue = False

        Finally
            MainDB.Close()
        End Try

        Return ReturnValue
    End Function

    Private Sub cboReport_Type_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboReport_Type.SelectedIndexChanged
        Call ChangeReportFilterView(cboReport_Type.SelectedIndex)
    End Sub

    ''' <summary>
    ''' WhichView is the report combo index. Everything is hidden first so controls from the
    ''' previous report never stay visible; each case then shows only its own filters.
    ''' </summary>
    Private Sub ChangeReportFilterView(ByVal WhichView As Integer)

        Call HideAllFilter()

        Select Case WhichView
            Case 0          ' Report 1 - Card List
                lblReport_IssuedDate.Text = "Issued Date"
                cboReport_CardType.SelectedIndex = 0

                ' BringToFront raises the date controls in the z-order so they draw above any
                ' other controls sharing their place in the filter group.
                lblReport_IssuedDate.BringToFront()
                lblReport_IssuedDateFrom.BringToFront()
                lblReport_IssuedDateTo.BringToFront()
                dtpReport_IssuedDateFrom.BringToFront()
                dtpReport_IssuedDateTo.BringToFront()

                lblReport_IssuedDate.Visible = True
                lblReport_IssuedDateFrom.Visible = True
                lblReport_IssuedDateTo.Visible = True
                dtpReport_IssuedDateFrom.Visible = True
                dtpReport_IssuedDateTo.Visible = True

                lblReport_CardNo.Visible = False
                lblReport_CardNoFrom.Visible = False
                lblReport_CardNoTo.Visible = False
                cboReport_CardNoFrom.Visible = False
                cboReport_CardNoTo.Visible = False

            ' Same controls as the card list; only the label changes, so the date range is read as
            ' a blocked-date range.
            Case 1          ' Report 2 - Block List
                lblReport_IssuedDate.Text = "Blocked Date"
                cboReport_CardType.SelectedIndex = 0

                lblReport_IssuedDate.BringToFront()
                lblReport_IssuedDateFrom.BringToFront()
                lblReport_IssuedDateTo.BringToFront()
                dtpReport_IssuedDateFrom.BringToFront()
                dtpReport_IssuedDateTo.BringToFront()

                lblReport_IssuedDate.Visible = True
                lblReport_IssuedDateFrom.Visible = True
                lblReport_IssuedDateTo.Visible = True
                dtpReport_IssuedDateFrom.Visible = True
                dtpReport_IssuedDateTo.Visible = True

                lblReport_CardNo.Visible = False
                lblReport_CardNoFrom.Visible = False
                lblReport_CardNoTo.Visible = False
                cboReport_CardNoFrom.Visible = False
                cboReport_CardNoTo.Visible = False

            Case 2          ' Report 3 - Cards not clock-in/out
                lblReport_IssuedDate.Text = "Issued Date"
                cboReport_CardType.SelectedIndex = 0

                lblReport_IssuedDate.BringToFront()
                lblReport_IssuedDateFrom.BringToFront()
                lblReport_IssuedDateTo.BringToFront()
                dtpReport_IssuedDateFrom.BringToFront()
                dtpReport_IssuedDateTo.BringToFront()

                lblReport_IssuedDate.Visible = True
                lblReport_IssuedDateFrom.Visible = True
                lblReport_IssuedDateTo.Visible = True
                dtpReport_IssuedDateFrom.Visible = True
                dtpReport_IssuedDateTo.Visible = True

                lblReport_CardNo.Visible = False
                lblReport_CardNoFrom.Visible = False
                lblReport_CardNoTo.Visible = False
                cboReport_CardNoFrom.Visible = False
                cboReport_CardNoTo.Visible = False

            Case 3          ' Report 4 - Access List
                ' These reports take no filters, so every control stays hidden.
                Call HideAllFilter()

            Case 4          ' Report 5 - Cards unknown status
                Call HideAllFilter()

            ' Shows the card-number range pickers and refills them from the database each time
            ' this report is chosen.
            Case 5          ' Report 6 - IMX Cards Report
                lblReport_CardNo.Visible = True
                lblReport_CardNoFrom.Visible = True
                lblReport_CardNoTo.Visible = True
                cboReport_CardNoFrom.Visible = True
                cboReport_CardNoTo.Visible = True

                Call PopulateIMXCardReport()

            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Hides labels, combo boxes and date pickers that sit directly in gboReport_Filter. Controls
    ''' of other types, and controls nested inside child containers, are left as they are.
    ''' </summary>
    Private Sub HideAllFilter()

        For Each CurrCtrl In gboReport_Filter.Controls
            If TypeOf (CurrCtrl) Is Label Then
                CType(CurrCtrl, Label).Visible = False
            End If

            If TypeOf (CurrCtrl) Is ComboBox Then
                CType(CurrCtrl, ComboBox).Visible = False
            End If

            If TypeOf (CurrCtrl) Is DateTimePicker Then
                CType(CurrCtrl, DateTimePicker).Visible = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Shows text boxes, combo boxes and date pickers directly in gboReport_Filter; labels are not
    ''' changed.
    ''' </summary>
    Private Sub ShowAllFilter()
        For Each CurrCtrl In gboReport_Filter.Controls
            If TypeOf (CurrCtrl) Is TextBox Then
                CType(CurrCtrl, TextBox).Visible = True
            End If

            If TypeOf (CurrCtrl) Is ComboBox Then
                CType(CurrCtrl, ComboBox).Visible = True
            End If

            If TypeOf (CurrCtrl) Is DateTimePicker Then
                CType(CurrCtrl, DateTimePicker).Visible = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' Fills both card-number range combos with the same list: card numbers from IMX_CardSerial
    ''' that have a non-empty serial, sorted by card number. Both combos start on the first card.
    ''' </summary>
    Private Sub PopulateIMXCardReport()
        Dim SqlStr As String = "SELECT CardNo FROM IMX_CardSerial WHERE CardSerialNo <> '' ORDER BY CardNo"
        Dim ArrLst As New ArrayList
        Dim mDB As New clsDB.clsDatabase
        Dim CardInfoSplit() As String

        mDB.DBServer = DBPath
        ' Clearing first keeps entries from piling up when this report is selected more than once.
        cboReport_CardNoFrom.Items.Clear()
        cboReport_CardNoTo.Items.Clear()

        Try
            If mDB.ExecuteSQLQuery(SqlStr, ArrLst) = False Then
                MsgBox("Failed to retrieve card information from database", MsgBoxStyle.Exclamation, "")
                mLog.WriteErrLog(0, "fIMXcessModule - PopulateIMXCardReport : Retrieve IMX card no failed <" & SqlStr & ">")
            End If

            ' The count check runs even after a failed query, so the user can get both the failure
            ' message and the no-cards message.
            If ArrLst.Count > 0 Then
                For AL = 0 To ArrLst.Count - 1
                    CardInfoSplit = ArrLst(AL).ToString.Split("|")

                    cboReport_CardNoFrom.Items.Add(CardInfoSplit(0).Trim)
                    cboReport_CardNoTo.Items.Add(CardInfoSplit(0).Trim)
                Next

                ' Both ends default to the first card, giving a one-card range until the user
                ' changes it.
                cboReport_CardNoFrom.SelectedIndex = 0
                cboReport_CardNoTo.SelectedIndex = 0
            Else
                MsgBox("No standalone device cards are found", MsgBoxStyle.Exclamation, "")
            End If

        Catch ex As Exception
            mLog.WriteErrLog(0, "fIMXcessModule - PopulateIMXCardReport : " & ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "")

        Finally
            mDB.Close()

        End Try
    End Sub

End Class
