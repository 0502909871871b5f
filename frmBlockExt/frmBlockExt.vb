' Builds card-load commands for the block and extend screen and passes them to the SendCmd
' delegate. SendCardToController and sendcontrol each read the access row for one card, access tag
' and door. They pick lift, car park or door formatting from the reader's controller type. They
' then send the live set, a zeroed set or a back-dated car park expiry, based on the selected tab,
' the block/unblock radio buttons, and either grid check boxes or bit flags. blck passes each door
' set of a card other than set 02 to sendcontrol, blck2 routes the same rows to BlockAllCard or
' UnblockAll, and SendCard writes audit trail entries for grid cards. Each method opens its own
' clsDatabase on DBPath and closes it in Finally.
Option Explicit On

Imports clsLogs.clsLogs

Partial Public Class frmBlock
    Inherits System.Windows.Forms.Form

    ' Declare an instance of the delegate

    Private Sub SendCardToController(ByVal CardNo As String, ByVal AccTag As String, ByVal DoorTag As String)

        ' Sends one card's state for one door, checked against the grid row at HighlightedIndex
        ' when an individual block or unblock is selected. The check box in column 1 (lift), 2
        ' (car park) or 0 (door) must already show the target state: blocking sends only when the
        ' box is True, unblocking only when it is False, and otherwise nothing is sent.
        Dim returnArray As New ArrayList
        Dim sCardFormat As String = Nothing
        Dim DBConn As clsDB.clsDatabase
        Dim strSQL As String = Nothing
        Dim sCardLoad As String = Nothing
        Dim Line() As String
        Dim LocalNow As DateTime = DateTime.Now
        Dim LocalSystemDateTime As String = LocalNow.ToString("yyyyMMdd")
        Dim UnitNo As String

        DBConn = New clsDB.clsDatabase
        DBConn.DBServer = DBPath

        ' With CardDigit "1" the decimal card number goes out as upper-case hex padded to six
        ' digits, e.g. 4660 becomes 1234 and then 001234; longer values keep their full length.
        ' Convert.ToInt64 runs before the Try, so a non-numeric or oversized card number throws to
        ' the caller instead of being logged here.
        If CardDigit = "1" Then
            ' Convert Card Number to Hex value
            Dim cardnum As Int64
            cardnum = Convert.ToInt64(CardNo)
            sCardFormat = cardnum.ToString("X")
            If sCardFormat.Length < 6 Then
                sCardFormat = sCardFormat.PadLeft(6, "0")
            End If
        Else
            ' Convert Card Number to String format.
            sCardFormat = CardNo
        End If

        Try
            ' All filters sit in the last join's ON clause, with single quotes doubled. Each row
            ' comes back as a pipe-joined string whose fields follow the select list: 1 door
            ' expiry, 2 car park expiry, 7 unit number, 8 PIN, 9 set number, 10 controller type,
            ' 12 time zone tag.
            strSQL = "SELECT Cards.CardNo AS [Card No], Cards.Expiry_Date AS [Door & Lift Expiry Date], " _
            & "CP_Card.ExpiryDate AS [Car Park Expiry Date], Cards.AccTag AS [Door Access Rights], " _
            & "Cards.LiftAccTag AS [Lift Access Rights], Personnel.StaffNo, CP_Card.SendBit, Reader.UnitNo, " _
            & "Cards.Pin, Accessibility.SetNo, Reader.ControllerType, Reader.ReaderTag, ReaderTimezone.TZTag " _
            & "FROM Cards LEFT OUTER JOIN " _
            & "Personnel ON Cards.StaffNo = Personnel.StaffNo LEFT OUTER JOIN " _
            & "CP_Card ON Cards.CardNo = CP_Card.CardNo INNER JOIN " _
            & "Accessibility ON Cards.AccTag = Accessibility.AccTag INNER JOIN " _
            & "ReaderTimezone ON Accessibility.DoorTag = ReaderTimezone.ReaderTag INNER JOIN " _
            & "Reader ON Reader.ReaderTag = ReaderTimezone.ReaderTag AND Accessibility.SetNo = ReaderTimezone.SetNo AND Accessibility.DoorTag = '" & Replace(DoorTag, "'", "''") & "' AND Cards.CardNo = '" & Replace(CardNo, "'", "''") & "' AND Accessibility.AccTag = '" & Replace(AccTag, "'", "''") & "' " _
            & "ORDER BY Cards.CardNo"

            returnArray.Clear()
            ' On a failed query the method leaves after the message; Finally still closes the
            ' connection, but RefreshGrid3 is skipped.
            If DBConn.ExecuteSQLQuery(strSQL, returnArray) = False Then
                MsgBox("Unable to load send card information from database.")
                Exit Sub
            End If

            If returnArray.Count > 0 Then

                ' Only the first returned row is used; any further rows are ignored.
                Line = Split(returnArray.Item(0), "|")


                ' Controller types 04, 07 and 0A take the lift format, which ends with the
                ' two-character lift zone from GetLiftzoneNo after the set number.
                If Line(10) = "04" Or Line(10) = "07" Or Line(10) = "0A" Then

                    ' check for lift zone
                    Dim lift As String
                    lift = GetLiftzoneNo(CardNo, DoorTag.Trim())

                    Dim sExpDate As String

                    ' Characters 3 to 8 give yyMMdd when the column holds yyyyMMdd, e.g. 20251231
                    ' becomes 251231.
                    sExpDate = Mid(Line(1), 3, 6)
                    ' When lift is "00", no command is built and sCardLoad stays Nothing, so the
                    ' padding and send steps below are skipped.
                    If Not lift = "00" Then
                        If tabBlockExt.SelectedIndex = 0 Then
                            ' Dates are compared as strings, which orders them correctly only when
                            ' both are yyyyMMdd text; on this tab an expired lift card gets no
                            ' command at all.
                            If Line(1) >= LocalSystemDateTime Then
                                sCardLoad = QueuePrioMed & "," & Line(7) & "CCA" & sCardFormat & sExpDate & Line(9) & lift
                            End If
                        ElseIf rbnBlk_Ind.Checked Then
                            ' Blocking keeps the PIN and set number but replaces the lift zone
                            ' with 00.
                            If dgvBlock.Rows(HighlightedIndex).Cells(1).Value = True Then
                                sCardLoad = QueuePrioMed & "," & Line(7) & "CCA" & sCardFormat & Line(8) & Line(9) & "00"
                            End If
                        ElseIf rbnUnblk_Ind.Checked Then
                            ' Unblocking resends the lift zone returned by GetLiftzoneNo.
                            If dgvBlock.Rows(HighlightedIndex).Cells(1).Value = False Then
                                sCardLoad = QueuePrioMed & "," & Line(7) & "CCA" & sCardFormat & Line(8) & Line(9) & lift
                            End If
                        End If
                    End If
                ElseIf Line(10) = "03" Or Line(10) = "06" Or Line(10) = "09" Then

                    ' check for CP time zone
                    Dim sExpDate As String
                    Dim sYesterday As String

                    ' Car park commands carry an expiry date where other formats carry the PIN,
                    ' and use unit code 00 in place of a set number.
                    UnitNo = "00"
                    sExpDate = Mid(Line(2), 3, 6)
                    ' sYesterday is the calendar day before today in yyMMdd form: 250315 gives
                    ' 250314 and 250301 gives 250228.
                    sYesterday = LocalNow.AddDays(-1).ToString("yyMMdd")

                    'Time zone "FREEACCTZ"
                    '   check the expiry date
                    If Line(12) = "FreeAccTZ" Then
                        ' Only a time zone tag equal to FreeAccTZ produces a car park command; any
                        ' other tag leaves sCardLoad as Nothing. On this tab a car park expiry
                        ' before today also sends nothing.
                        If tabBlockExt.SelectedIndex = 0 Then
                            If Line(2) >= LocalSystemDateTime Then
                                'sendcp
                                sCardLoad = QueuePrioMed & "," & Line(7) & "CCA" & sCardFormat & sExpDate & UnitNo
                            End If

                        ElseIf rbnBlk_Ind.Checked Then
                            If dgvBlock.Rows(HighlightedIndex).Cells(2).Value = True Then
                                ' Blocking sends yesterday as the expiry rather than a zeroed set,
                                ' so the date sent is already past.
                                sCardLoad = QueuePrioMed & "," & Line(7) & "CCA" & sCardFormat & sYesterday & UnitNo
                            End If
                        ElseIf rbnUnblk_Ind.Checked Then
                            If dgvBlock.Rows(HighlightedIndex).Cells(2).Value = False Then
                                ' Unblocking resends the stored car park expiry.
                                sCardLoad = QueuePrioMed & "," & Line(7) & "CCA" & sCardFormat & sExpDate & UnitNo
                            End If
                        End If
                    End If

                Else

                    ' check the expiry date

                    If tabBlockExt.SelectedIndex = 0 Then
                        ' Only a card whose expiry is before today's date gets SetNo 00 here.
                        If Line(1) < LocalSystemDateTime Then
                            sCardLoad = QueuePrioMed & "," & Line(7) & "CCA" & sCardFormat & Line(8) & "00"
                        Else
                            sCardLoad = QueuePrioMed & "," & Line(7) & "CCA" & sCardFormat & Line(8) & Line(9)
                        End If
                    ElseIf rbnBlk_Ind.Checked Then
                        ' Door blocking sends set 00 with the PIN kept, and unblocking resends the
                        ' stored set number.
                        If dgvBlock.Rows(HighlightedIndex).Cells(0).Value = True Then
                            sCardLoad = QueuePrioMed & "," & Line(7) & "CCA" & sCardFormat & Line(8) & "00"
                        End If
                    ElseIf rbnUnblk_Ind.Checked Then
                        If dgvBlock.Rows(HighlightedIndex).Cells(0).Value = False Then
                            sCardLoad = QueuePrioMed & "," & Line(7) & "CCA" & sCardFormat & Line(8) & Line(9)
                        End If
                    End If

                End If

                If sCardLoad IsNot Nothing Then
                ' Ensure that the command is a 13 bytes
                Dim sUnitCode As String = Mid(sCardLoad, 3, 2)
                ' Mid returns at most two characters, so this pad always runs. The splice takes
                ' QueuePrioMed as one character: with prefix "2", "2,05CCA..." has unit 05 at
                ' positions 3 to 4 and becomes "2,005CCA...".
                If sUnitCode.Length < 3 Then
                    sUnitCode = sUnitCode.PadLeft(3, "0")
                End If
                sCardLoad = Mid(sCardLoad, 1, 2) & sUnitCode & Mid(sCardLoad, 5)


                ' Send to controller
                SendCmd.Invoke(sCardLoad)
                End If
            End If
            ' The grid is refreshed whenever the query succeeds and nothing throws, even when no
            ' row matched or no command was built.
            RefreshGrid3()

        Catch ex As Exception
            ' Any exception, such as a short row missing field 12 or a cell value that cannot be
            ' compared with True, is only logged and no message is shown.
            LOG.WriteErrLog(ErrorLog, "Block & Extend - Send Card to controller : " & ex.Message)
        Finally
            'clean up connection if it was not closed in routine
            DBConn.Close()
        End Try

    End Sub

    Private Sub SendCard()

        ' Writes an audit trail entry for each grid card when block all (action 1) or unblock all
        ' (action 2) is selected, once that card's blocked-flag query has run. No controller
        ' command is sent from this method.
        Dim arrl As New ArrayList
        Dim sCardNo As String
        Dim DBConn As clsDB.clsDatabase
        Dim strSQL As String = Nothing
        Dim Line() As String

        DBConn = New clsDB.clsDatabase
        DBConn.DBServer = DBPath

        Try
            For iCount As Integer = 0 To dgvBlock.RowCount - 1 Step 1
                ' A Card No cell holding Nothing throws here, and the Catch ends the whole loop,
                ' so later cards get no audit entry.
                sCardNo = dgvBlock.Rows(iCount).Cells("Card No").Value.ToString

                strSQL = "SELECT Cards.CardNo, Cards.Blocked, CP_Card.Blocked " _
                            & "FROM Cards LEFT OUTER JOIN " _
                            & "CP_Card ON Cards.CardNo = CP_Card.CardNo " _
                            & "WHERE Cards.CardNo = '" & Replace(sCardNo, "'", "''") & "'"

                ' One failed query aborts the remaining rows; audit entries already written for
                ' earlier rows stay.
                If DBConn.ExecuteSQLQuery(strSQL, arrl) = False Then
                    MsgBox("Unable to retrieve card information from database, send cards aborted!", _
                            MsgBoxStyle.Exclamation, frmTitle)
                    LOG.WriteErrLog(ErrorLog, "frmBlockExt - SelectCard : Failed to retrieve info from Cards table <" & strSQL & ">")
                    Exit Sub
                End If

                If rbnBlk_All.Checked Then
                    'Code added for Audit Trail
                    AuditTrail(1, 1, sCardNo, cboExtend_StaffNo.Text)
                ElseIf rbnUnblk_All.Checked Then
                    'Code added for Audit Trail
                    AuditTrail(1, 2, sCardNo, cboExtend_StaffNo.Text)
                End If

            Next

            If arrl.Count > 0 Then
                For Rcount As Integer = 0 To arrl.Count - 1

                    Line = Split(arrl.Item(Rcount), "|")
                    ' DoEvents lets the form process pending messages while the collected rows are
                    ' walked.
                    Application.DoEvents()

                Next
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "Block & Extend - Send Card : " & ex.Message)
        Finally
            DBConn.Close()
        End Try

    End Sub

    Private Sub blck(CNo As String, bit As String, bit2 As String)

        ' Sends a card to every door its access tag covers, skipping set 02, by calling
        ' sendcontrol with the caller's flags. bit drives door and lift rows and bit2 drives car
        ' park rows. sendcontrol catches its own errors, so a failure on one door does not stop
        ' the loop.
        Dim arrl As New ArrayList
        Dim DBConn As clsDB.clsDatabase
        Dim strSQL As String = Nothing
        Dim Line() As String

        DBConn = New clsDB.clsDatabase
        DBConn.DBServer = DBPath

        Try
            strSQL = "SELECT Cards.CardNo, Cards.AccTag, Accessibility.DoorTag " _
                        & "FROM Cards INNER JOIN " _
                        & "Accessibility ON Cards.AccTag = Accessibility.AccTag " _
                        & "WHERE Cards.CardNo = '" & Replace(CNo, "'", "''") & "' AND Accessibility.SetNo <> '02'"

            If DBConn.ExecuteSQLQuery(strSQL, arrl) = False Then
                MsgBox("Unable to retrieve card information from database, send cards aborted!", _
                        MsgBoxStyle.Exclamation, frmTitle)
                LOG.WriteErrLog(ErrorLog, "frmBlockExt - SelectCard : Failed to retrieve info from Cards table <" & strSQL & ">")
                Exit Sub
            End If

            If arrl.Count > 0 Then
                For Rcount As Integer = 0 To arrl.Count - 1

                    Line = Split(arrl.Item(Rcount), "|")
                    sendcontrol(Line(0), Line(1), Line(2), bit, bit2)

                Next
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "Block & Extend - block : " & ex.Message)
        Finally
            DBConn.Close()
        End Try

    End Sub

    Private Sub blck2(CNo As String, bit As String, bit2 As String)

        ' Runs the same per-door query as blck but hands each door to BlockAllCard or UnblockAll,
        ' depending on the bulk radio buttons; with neither checked the rows are read and nothing
        ' is done.
        Dim arrl As New ArrayList
        Dim DBConn As clsDB.clsDatabase
        Dim strSQL As String = Nothing
        Dim Line() As String

        DBConn = New clsDB.clsDatabase
        DBConn.DBServer = DBPath

        Try
            strSQL = "SELECT Cards.CardNo, Cards.AccTag, Accessibility.DoorTag " _
                        & "FROM Cards INNER JOIN " _
                        & "Accessibility ON Cards.AccTag = Accessibility.AccTag " _
                        & "WHERE Cards.CardNo = '" & Replace(CNo, "'", "''") & "' AND Accessibility.SetNo <> '02'"

            If DBConn.ExecuteSQLQuery(strSQL, arrl) = False Then
                MsgBox("Unable to retrieve card information from database, send cards aborted!", _
                        MsgBoxStyle.Exclamation, frmTitle)
                LOG.WriteErrLog(ErrorLog, "frmBlockExt - SelectCard : Failed to retrieve info from Cards table <" & strSQL & ">")
                Exit Sub
            End If

            If arrl.Count > 0 Then
                For Rcount As Integer = 0 To arrl.Count - 1

                    Line = Split(arrl.Item(Rcount), "|")
                    If rbnBlk_All.Checked Then
                        BlockAllCard(Line(0), Line(1), Line(2))
                    ElseIf rbnUnblk_All.Checked Then
                        UnblockAll(Line(0), Line(1), Line(2))
                    End If

                Next
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "Block & Extend - block : " & ex.Message)
        Finally
            DBConn.Close()
        End Try
    End Sub

    Private Sub sendcontrol(CardNo As String, AccTag As String, DoorTag As String, bit As String, bit2 As String)

        ' Builds and sends one card's command for one door like SendCardToController, but takes
        ' the block state from flags instead of grid cells: blocking sends only when the flag is
        ' "0", unblocking only when it is "1". It never refreshes the grid.
        Dim returnArray As New ArrayList
        Dim sCardFormat As String = Nothing
        Dim DBConn As clsDB.clsDatabase
        Dim strSQL As String = Nothing
        Dim sCardLoad As String = Nothing
        Dim Line() As String
        Dim LocalNow As DateTime = DateTime.Now
        Dim LocalSystemDateTime As String = LocalNow.ToString("yyyyMMdd")
        Dim UnitNo As String

        DBConn = New clsDB.clsDatabase
        DBConn.DBServer = DBPath

        If CardDigit = "1" Then
            ' Convert Card Number to Hex value
            Dim cardnum As Int64
            cardnum = Convert.ToInt64(CardNo)
            sCardFormat = cardnum.ToString("X")
            If sCardFormat.Length < 6 Then
                ' Prepends one zero per missing digit: a length of 4 runs i = 4 and 5 and yields
                ' six characters, the same result as PadLeft(6).
                For i = sCardFormat.Length To 5
                    sCardFormat = "0" + sCardFormat
                Next
            End If
        Else
            ' Convert Card Number to String format.
            sCardFormat = CardNo
        End If

        Try
            strSQL = "SELECT Cards.CardNo AS [Card No], Cards.Expiry_Date AS [Door & Lift Expiry Date], " _
            & "CP_Card.ExpiryDate AS [Car Park Expiry Date], Cards.AccTag AS [Door Access Rights], " _
            & "Cards.LiftAccTag AS [Lift Access Rights], Personnel.StaffNo, CP_Card.SendBit, Reader.UnitNo, " _
            & "Cards.Pin, Accessibility.SetNo, Reader.ControllerType, Reader.ReaderTag, ReaderTimezone.TZTag " _
            & "FROM Cards LEFT OUTER JOIN " _
            & "Personnel ON Cards.StaffNo = Personnel.StaffNo LEFT OUTER JOIN " _
            & "CP_Card ON Cards.CardNo = CP_Card.CardNo INNER JOIN " _
            & "Accessibility ON Cards.AccTag = Accessibility.AccTag INNER JOIN " _
            & "ReaderTimezone ON Accessibility.DoorTag = ReaderTimezone.ReaderTag INNER JOIN " _
            & "Reader ON Reader.ReaderTag = ReaderTimezone.ReaderTag AND Accessibility.SetNo = ReaderTimezone.SetNo AND Accessibility.DoorTag = '" & Replace(DoorTag, "'", "''") & "' AND Cards.CardNo = '" & Replace(CardNo, "'", "''") & "' AND Accessibility.AccTag = '" & Replace(AccTag, "'", "''") & "' " _
            & "ORDER BY Cards.CardNo"

            returnArray.Clear()
            If DBConn.ExecuteSQLQuery(strSQL, returnArray) = False Then
                MsgBox("Unable to load send card information from database.")
                Exit Sub
            End If

            If returnArray.Count > 0 Then

                Line = Split(returnArray.Item(0), "|")


                If Line(10) = "04" Or Line(10) = "07" Or Line(10) = "0A" Then

                    ' check for lift zone
                    Dim lift As String
                    lift = GetLiftzoneNo(CardNo, DoorTag.Trim())

                    If Not lift = "00" Then
                        If tabBlockExt.SelectedIndex = 0 Then
                            ' Unlike SendCardToController, the lift command on this tab carries
                            ' the PIN rather than the expiry, and an expired card is sent with
                            ' lift zone 00 instead of being skipped.
                            If Line(1) >= LocalSystemDateTime Then
                                sCardLoad = QueuePrioMed & "," & Line(7) & "CCA" & sCardFormat & Line(8) & Line(9) & lift
                            Else
                                sCardLoad = QueuePrioMed & "," & Line(7) & "CCA" & sCardFormat & Line(8) & Line(9) & "00"
                            End If
                        Else
                            ' Outside the first tab, a flag that fails its test, e.g. bit "1"
                            ' while blocking, leaves sCardLoad as Nothing and nothing is sent.
                            If rbnBlk_Ind.Checked Then
                                If bit = "0" Then
                                    sCardLoad = QueuePrioMed & "," & Line(7) & "CCA" & sCardFormat & Line(8) & Line(9) & "00"
                                End If
                            End If

                            If rbnUnblk_Ind.Checked Then
                                If bit = "1" Then
                                    sCardLoad = QueuePrioMed & "," & Line(7) & "CCA" & sCardFormat & Line(8) & Line(9) & lift
                                End If
                            End If
                        End If
                    End If
                ElseIf Line(10) = "03" Or Line(10) = "06" Or Line(10) = "09" Then

                    ' check for CP time zone
                    Dim sExpDate As String
                    Dim sYesterday As String

                    UnitNo = "00"
                    sExpDate = Mid(Line(2), 3, 6)
                    sYesterday = LocalNow.AddDays(-1).ToString("yyMMdd")

                    'Time zone "FREEACCTZ"
                    '   check the expiry date
                    If Line(12) = "FreeAccTZ" Then
                        If tabBlockExt.SelectedIndex = 0 Then
                            ' An expired car park card on this tab is sent with yesterday's date
                            ' instead of being skipped; AddDays(-1) handles month and year
                            ' rollover before formatting.
                            If Line(2) >= LocalSystemDateTime Then
                                'sendcp
                                sCardLoad = QueuePrioMed & "," & Line(7) & "CCA" & sCardFormat & sExpDate & UnitNo
                            Else
                                'sendcp year before
                                sCardLoad = QueuePrioMed & "," & Line(7) & "CCA" & sCardFormat & sYesterday & UnitNo
                            End If
                        Else
                            If rbnBlk_Ind.Checked Then
                                ' Car park rows are governed by bit2 alone; bit is not consulted
                                ' here.
                                If bit2 = "0" Then
                                    sCardLoad = QueuePrioMed & "," & Line(7) & "CCA" & sCardFormat & sYesterday & UnitNo
                                End If
                            End If

                            If rbnUnblk_Ind.Checked Then
                                If bit2 = "1" Then
                                    sCardLoad = QueuePrioMed & "," & Line(7) & "CCA" & sCardFormat & sExpDate & UnitNo
                                End If
                            End If
                        End If
                    End If

                Else

                    ' check the expiry date

                    If tabBlockExt.SelectedIndex = 0 Then
                        If Line(1) >= LocalSystemDateTime Then
                            sCardLoad = QueuePrioMed & "," & Line(7) & "CCA" & sCardFormat & Line(8) & Line(9)
                        Else
                            sCardLoad = QueuePrioMed & "," & Line(7) & "CCA" & sCardFormat & Line(8) & "00"
                        End If

                    Else
                        If rbnBlk_Ind.Checked Then
                            If bit = "0" Then
                                sCardLoad = QueuePrioMed & "," & Line(7) & "CCA" & sCardFormat & Line(8) & "00"
                            End If
                        End If

                        If rbnUnblk_Ind.Checked Then
                            If bit = "1" Then
                                sCardLoad = QueuePrioMed & "," & Line(7) & "CCA" & sCardFormat & Line(8) & Line(9)
                            End If
                        End If

                    End If

                End If

                ' The two unit characters after the queue prefix are widened to three, as in
                ' SendCardToController.
                If sCardLoad IsNot Nothing Then
                ' Ensure that the command is a 13 bytes
                Dim sUnitCode As String = Mid(sCardLoad, 3, 2)
                If sUnitCode.Length < 3 Then
                    sUnitCode = sUnitCode.PadLeft(3, "0")
                End If
                sCardLoad = Mid(sCardLoad, 1, 2) & sUnitCode & Mid(sCardLoad, 5)


                SendCmd.Invoke(sCardLoad)
                End If
            End If
        Catch ex As Exception
            ' Errors are only logged, so blck goes on to the next door.
            LOG.WriteErrLog(ErrorLog, "Block & Extend - Send Coontroller : " & ex.Message)
        Finally
            DBConn.Close()
        End Try
    End Sub

End Class
