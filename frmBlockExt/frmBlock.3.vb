' Handles the block and extend-expiry screen: card block flags and expiry dates are edited in two
' grids and written to the door and lift table (Cards) and the car park table (CP_Card). Every
' method builds its own clsDatabase pointed at DBPath and sends SQL strings whose quoted values
' pass through SqlText first. Grid dates are reordered from day/month/year text to yyyyMMdd before
' saving, and UpdateSendBit1 and UpdateSendBit2 then set SendBit from that date. btnApply_Click is
' the entry point: on the extend tab it runs SaveExtendInfo and then UploadCards; on the block tab
' it runs SaveBlockInfo, then BlockCards, then UploadCards.
Imports clsDB.clsDatabase
Imports clsLogs.clsLogs

Partial Public Class frmBlock
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Doubles each single quote so that a card number or date can sit inside a '...' SQL literal;
    ''' for example O'B becomes O''B.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

#Region "Load previous saved cards status"
    ''' <summary>
    ''' Sets the block checkboxes of each dgvBlock row from SendBit in Cards and, where car park
    ''' access applies, in CP_Card. A SendBit of "0" shows as blocked and any other value as not
    ''' blocked.
    ''' </summary>
    Private Sub RefreshGrid2()
        Dim objDB As New clsDB.clsDatabase
        Dim Sql As String = Nothing
        Dim arr As New ArrayList
        Dim arrSplit() As String

        objDB.DBServer = DBPath

        Try
            ' Each row is looked up by its "Card No" cell. A failed query logs and leaves the sub,
            ' and the Finally block still closes the connection.
            For i As Integer = 0 To dgvBlock.RowCount - 1  'Gets each row in the DGV
                Sql = "SELECT SendBit FROM Cards WHERE CardNO = '" & SqlText(dgvBlock.Rows(i).Cells("Card No").Value.ToString) & "' "
                If objDB.ExecuteSQLQuery(Sql, arr) = False Then
                    LOG.WriteErrLog(ErrorLog, "frmBlockExt - RefreshGrid : Failed to find info <" & Sql & ">")
                    Exit Sub
                Else
                    ' Each result string is split on "|" and only its first part, SendBit, is
                    ' read. If several rows come back, the last one decides the checkbox.
                    For j As Integer = 0 To arr.Count - 1 'Gets each row in array
                        If arr.Count > 0 Then
                            arrSplit = Split(arr(j), "|")   'If it is blocked, update the DGV.
                            If arrSplit(0) = "0" Then
                                dgvBlock.Rows(i).Cells("(Door & Lift) Block").Value = True
                            Else
                                dgvBlock.Rows(i).Cells("(Door & Lift) Block").Value = False
                            End If
                        End If
                    Next
                    ' The car park lookup is skipped for cards whose car park access column shows
                    ' "No", leaving their (Car Park) Block cell as it was.
                    If dgvBlock.Rows(i).Cells("Car Park Access").Value <> "No" Then
                        ' This is the same lookup against the car park table, and it drives the
                        ' "(Car Park) Block" cell instead.
                        Sql = "SELECT SendBit FROM CP_Card WHERE CardNO = '" & SqlText(dgvBlock.Rows(i).Cells("Card No").Value.ToString) & "' "
                        If objDB.ExecuteSQLQuery(Sql, arr) = False Then
                            LOG.WriteErrLog(ErrorLog, "frmBlockExt - RefreshGrid : Failed to find info <" & Sql & ">")
                            Exit Sub
                        Else
                            For k As Integer = 0 To arr.Count - 1  'Gets each row in array
                                If arr.Count > 0 Then
                                    arrSplit = Split(arr(k), "|")  'If it is blocked, update the DGV.
                                    If arrSplit(0) = "0" Then
                                        dgvBlock.Rows(i).Cells("(Car Park) Block").Value = True
                                    Else
                                        dgvBlock.Rows(i).Cells("(Car Park) Block").Value = False
                                    End If
                                End If
                            Next
                        End If
                    End If
                End If

            Next
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "Block & Extend - Refresh grid : " & ex.Message)
        Finally
            ' Runs on every exit path, including the early Exit Sub calls inside the Try, so the
            ' connection is closed once per refresh.
            objDB.Close()

        End Try
    End Sub
#End Region

#Region "Extend Card Expiry Date"
    ''' <summary>
    ''' Opens the date panel for the double-clicked extend row with both checkboxes cleared and the
    ''' picker set to today. It stores the row in RowIndex and disables the grid until something
    ''' enables it again, so the selected row cannot change while the panel is open.
    ''' </summary>
    Public Sub dgvBlock_Extend_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvExtend.CellDoubleClick

        If dgvExtend.RowCount > 0 Then
            pnlExtend_DateInfo.Visible = True
            chkExtend_DoorLift.Checked = False
            chkExtend_CP.Checked = False
            dtpEDate_ExtDate.Value = DateTime.Today
            RowIndex = dgvExtend.CurrentCell.RowIndex
            txtExtend_CardNo.Text = dgvExtend.Rows(RowIndex).Cells(0).Value.ToString.Trim
            ' Cell 6 holds car park access. A card marked "No" gets no car park checkbox, so only
            ' its door and lift expiry can be chosen.
            Dim CardCP As String = dgvExtend.Rows(RowIndex).Cells(6).Value.ToString.Trim
            If CardCP = "No" Then
                chkExtend_CP.Visible = False
            Else
                chkExtend_CP.Visible = True
            End If
            dgvExtend.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Writes extended expiry dates for every dgvExtend row, stopping at the first database
    ''' failure. A row gets at most one Cards update, because the ElseIf means cell 4 is checked
    ''' first and cell 5 only when cell 4 is "-". A separate CP_Card update follows when cell 6 is
    ''' not "-".
    ''' </summary>
    Private Sub SaveNewInfo()
        Dim objDB As New clsDB.clsDatabase
        Dim sql As String = Nothing
        Dim arr As New ArrayList
        Dim strDate As String
        Dim newDate As String

        objDB.DBServer = DBPath

        Try
            For i As Integer = 0 To dgvExtend.RowCount - 1
                If dgvExtend.Rows(i).Cells(4).Value <> "-" Then
                    strDate = dgvExtend.Rows(i).Cells("Extend Door & Lift Expiry Date").Value
                    ' Mid picks characters 7–10, then 4–5, then 1–2, so text shaped dd/MM/yyyy
                    ' becomes yyyyMMdd. The original text, not newDate, goes to UpdateSendBit1,
                    ' because that method does the same reordering itself.
                    newDate = Mid(strDate, 7, 4) & Mid(strDate, 4, 2) & Mid(strDate, 1, 2)

                    sql = "UPDATE Cards SET Expiry_Date = '" & SqlText(newDate) & "' WHERE CardNo = '" & SqlText(dgvExtend.Rows(i).Cells(0).Value.ToString) _
                        & "' "
                    If objDB.ExecuteSQLQuery(sql, arr) = False Then
                        MsgBox("Unable to save new card record into the database", MsgBoxStyle.Exclamation, frmTitle)
                        LOG.WriteErrLog(ErrorLog, "frmBlockExt - SaveNewInfo : Failed to insert info into Cards table <" & sql & ">")
                        Exit Sub
                    Else
                        UpdateSendBit1(strDate, dgvExtend.Rows(i).Cells(0).Value.ToString)
                    End If
                ElseIf dgvExtend.Rows(i).Cells(5).Value <> "-" Then
                    strDate = dgvExtend.Rows(i).Cells("Extend Door & Lift Expiry Date").Value
                    newDate = Mid(strDate, 7, 4) & Mid(strDate, 4, 2) & Mid(strDate, 1, 2)

                    sql = "UPDATE Cards SET Expiry_Date = '" & SqlText(newDate) & "' WHERE CardNo = '" & SqlText(dgvExtend.Rows(i).Cells(0).Value.ToString) _
                        & "' "
                    If objDB.ExecuteSQLQuery(sql, arr) = False Then
                        MsgBox("Unable to save new card record into the database", MsgBoxStyle.Exclamation, frmTitle)
                        LOG.WriteErrLog(ErrorLog, "frmBlockExt - SaveNewInfo : Failed to insert info into Cards table <" & sql & ">")
                        Exit Sub
                    Else
                        UpdateSendBit1(strDate, dgvExtend.Rows(i).Cells(0).Value.ToString)
                    End If
                End If

                ' The car park update is independent of the door branch above, so one row can
                ' update both tables.
                If Not dgvExtend.Rows(i).Cells(6).Value = "-" Then
                    strDate = dgvExtend.Rows(i).Cells("Extend Car Park Expiry Date").Value
                    newDate = Mid(strDate, 7, 4) & Mid(strDate, 4, 2) & Mid(strDate, 1, 2)

                    sql = "UPDATE CP_Card SET ExpiryDate = '" & SqlText(newDate) & "' WHERE CardNo = '" & SqlText(dgvExtend.Rows(i).Cells(0).Value.ToString) _
                        & "' "
                    If objDB.ExecuteSQLQuery(sql, arr) = False Then
                        MsgBox("Unable to save new card expiry date into the database", MsgBoxStyle.Exclamation, frmTitle)
                        LOG.WriteErrLog(ErrorLog, "frmBlockExt - SaveNewInfo : Failed to insert info into CP_Card table <" & sql & ">")
                        Exit Sub
                    Else
                        UpdateSendBit2(strDate, dgvExtend.Rows(i).Cells(0).Value.ToString)
                    End If
                End If
            Next
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "Block & Extend - Save New Expiry Date : " & ex.Message)
        Finally
            objDB.Close()

        End Try
    End Sub

    ''' <summary>
    ''' Saves one date chosen in the panel for the form-level cardNumber, using row index of
    ''' dgvExtend to check which expiries exist. newDate arrives as day/month/year text; strDate is
    ''' the yyyyMMdd form written to the database.
    ''' </summary>
    Private Sub SaveNewInfo(ByVal newDate As String)
        Dim objDB As New clsDB.clsDatabase
        Dim sql As String = Nothing
        Dim sql3 As String = Nothing
        Dim arr As New ArrayList
        Dim arr2 As New ArrayList
        Dim strDate As String

        objDB.DBServer = DBPath

        Try
            strDate = Mid(newDate, 7, 4) & Mid(newDate, 4, 2) & Mid(newDate, 1, 2)

            ' With both boxes ticked, each table is updated only if the row has a value other than
            ' "-": cell 2 for door and lift, cell 5 for car park.
            If chkExtend_DoorLift.Checked = True And chkExtend_CP.Checked = True Then
                If dgvExtend.Rows(index).Cells(2).Value <> "-" Then
                    sql = "UPDATE Cards SET Expiry_Date = '" & SqlText(strDate) & "' WHERE CardNo = '" & SqlText(cardNumber) _
                        & "' "
                    If objDB.ExecuteSQLQuery(sql, arr) = False Then
                        MsgBox("Unable to save new card record into the database", MsgBoxStyle.Exclamation, frmTitle)
                        LOG.WriteErrLog(ErrorLog, "frmBlockExt - SaveNewInfo : Failed to insert info into Cards table <" & sql & ">")
                        Exit Sub
                    Else
                        UpdateSendBit1(newDate, cardNumber)
                    End If
                End If

                If Not dgvExtend.Rows(index).Cells(5).Value = "-" Then
                    sql = "UPDATE CP_Card SET ExpiryDate = '" & SqlText(strDate) & "' WHERE CardNo = '" & SqlText(cardNumber) _
                        & "' "
                    If objDB.ExecuteSQLQuery(sql, arr) = False Then
                        MsgBox("Unable to save new card expiry date into the database", MsgBoxStyle.Exclamation, frmTitle)
                        LOG.WriteErrLog(ErrorLog, "frmBlockExt - SaveNewInfo : Failed to insert info into CP_Card table <" & sql & ">")
                        Exit Sub
                    Else
                        UpdateSendBit2(newDate, cardNumber)
                    End If
                End If
            Else
                ' When door and lift is not ticked, the Else branch takes the car park path
                ' without reading chkExtend_CP.
                If chkExtend_DoorLift.Checked = True Then  'Check door & lift checkbox is checked
                    If dgvExtend.Rows(index).Cells(2).Value <> "-" Then
                        sql = "UPDATE Cards SET Expiry_Date = '" & SqlText(strDate) & "' WHERE CardNo = '" & SqlText(cardNumber) _
                            & "' "
                        If objDB.ExecuteSQLQuery(sql, arr) = False Then
                            MsgBox("Unable to save new card record into the database", MsgBoxStyle.Exclamation, frmTitle)
                            LOG.WriteErrLog(ErrorLog, "frmBlockExt - SaveNewInfo : Failed to insert info into Cards table <" & sql & ">")
                            Exit Sub
                        Else
                            UpdateSendBit1(newDate, cardNumber)
                        End If
                    End If
                Else
                    If Not dgvExtend.Rows(index).Cells(5).Value = "-" Then
                        sql = "UPDATE CP_Card SET ExpiryDate = '" & SqlText(strDate) & "' WHERE CardNo = '" & SqlText(cardNumber) _
                            & "' "
                        If objDB.ExecuteSQLQuery(sql, arr) = False Then
                            MsgBox("Unable to save new card expiry date into the database", MsgBoxStyle.Exclamation, frmTitle)
                            LOG.WriteErrLog(ErrorLog, "frmBlockExt - SaveNewInfo : Failed to insert info into CP_Card table <" & sql & ">")
                            Exit Sub
                        Else
                            UpdateSendBit2(newDate, cardNumber)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "Block & Extend - Save New Expiry Date : " & ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Sets SendBit in Cards from the expiry date: "0" when the date is strictly before today,
    ''' otherwise "1". sDate must be day/month/year text, because it is reordered here.
    ''' </summary>
    Private Sub UpdateSendBit1(ByVal sDate As String, ByVal cardNo As String)
        Dim objDB As New clsDB.clsDatabase
        Dim Sql As String = Nothing
        Dim arr As New ArrayList

        objDB.DBServer = DBPath

        ' Both sides are fixed-width yyyyMMdd strings, so a plain string comparison orders them
        ' the same way the dates are ordered. A date equal to today compares equal, is not less
        ' than today, and gives "1".
        If Mid(sDate, 7, 4) & Mid(sDate, 4, 2) & Mid(sDate, 1, 2) < Date.Now.ToString("yyyyMMdd") Then
            Sql = "UPDATE Cards SET SendBit = '0' WHERE CardNo = '" & SqlText(cardNo) & "' "
        Else
            Sql = "UPDATE Cards SET SendBit = '1' WHERE CardNo = '" & SqlText(cardNo) & "' "
        End If

        If objDB.ExecuteSQLCommand(Sql) = False Then
            MsgBox("Unable to save into the database", MsgBoxStyle.Exclamation, frmTitle)
            LOG.WriteErrLog(ErrorLog, "frmBlockExt - SaveNewInfo : Failed to insert info into Cards table <" & Sql & ">")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' This mirrors UpdateSendBit1, but for CP_Card and its SendBit.
    ''' </summary>
    Private Sub UpdateSendBit2(ByVal sDate As String, ByVal cardNo As String)
        Dim objDB As New clsDB.clsDatabase
        Dim Sql As String = Nothing
        Dim arr As New ArrayList

        objDB.DBServer = DBPath

        If Mid(sDate, 7, 4) & Mid(sDate, 4, 2) & Mid(sDate, 1, 2) < Date.Now.ToString("yyyyMMdd") Then
            Sql = "UPDATE CP_Card SET SendBit = '0' WHERE CardNo = '" & SqlText(cardNo) & "' "
        Else
            Sql = "UPDATE CP_Card SET SendBit = '1' WHERE CardNo = '" & SqlText(cardNo) & "' "
        End If

        If objDB.ExecuteSQLCommand(Sql) = False Then
            MsgBox("Unable to save into the database", MsgBoxStyle.Exclamation, frmTitle)
            LOG.WriteErrLog(ErrorLog, "frmBlockExt - SaveNewInfo : Failed to insert info into CP_Card table <" & Sql & ">")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' At least one of the two staff combos must have non-blank text before anything is saved. The
    ''' selected tab then decides which save runs, and upload or block follows only when that save
    ''' returns True.
    ''' </summary>
    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        If Trim(cboExtend_StaffNo.Text) = "" And Trim(cboBlock_StaffNo.Text) = "" Then
            MsgBox("Please select a Staff!", MsgBoxStyle.Exclamation, "")
            Exit Sub
        End If
        ' Tab index 0 is the extend tab, and every other index is treated as the block tab.
        If tabBlockExt.SelectedIndex = 0 Then 'The Extend Expiry Date
            If SaveExtendInfo() = True Then
                MsgBox("Save Successful. Cards will be send to devices shortly.", MsgBoxStyle.Information, frmTitle)
                UploadCards()
            End If

        Else   'The block tab
            If SaveBlockInfo() = True Then
                MsgBox("Save Successful. Cards will be send to/remove from devices shortly.", MsgBoxStyle.Information, frmTitle)
                ' BlockCards runs before UploadCards, after the Blocked flags have been written.
                BlockCards()
                UploadCards()
            End If
        End If
    End Sub
#End Region

#Region "Block Card"
    ''' <summary>
    ''' Writes the Blocked flag of every dgvBlock row to Cards and, for rows with car park access,
    ''' to CP_Card. It returns False at the first failed command, so the rows before it have already
    ''' been sent, and True only when all rows succeed.
    ''' </summary>
    Private Function SaveBlockInfo() As Boolean
        Dim objDB As New clsDB.clsDatabase
        Dim sCardNo, Sql, Sql_CP As String

        objDB.DBServer = DBPath

        sCardNo = ""
        Sql = ""
        Sql_CP = ""

        For i As Integer = 0 To dgvBlock.Rows.Count - 1
            sCardNo = dgvBlock.Rows(i).Cells("Card No").Value

            ' Cell 6 is the door and lift block checkbox: True writes '1' and anything else writes
            ' '0'.
            If CBool(dgvBlock.Rows(i).Cells(6).Value) = True Then
                Sql = "UPDATE Cards SET Blocked = '1' WHERE CardNo = '" & SqlText(sCardNo) & "'"
            Else
                Sql = "UPDATE Cards SET Blocked = '0' WHERE CardNo = '" & SqlText(sCardNo) & "'"
            End If

            ' Cell 7 must read exactly "Yes" after trimming for the car park flag in cell 9 to be
            ' written. For that row the CP_Card command is executed before the Cards command.
            If Trim(dgvBlock.Rows(i).Cells(7).Value) = "Yes" Then
                If CBool(dgvBlock.Rows(i).Cells(9).Value) = True Then
                    Sql_CP = "UPDATE CP_Card SET Blocked = '1' WHERE CardNo = '" & SqlText(sCardNo) & "'"
                Else
                    Sql_CP = "Update CP_Card SET Blocked = '0' WHERE CardNo = '" & SqlText(sCardNo) & "'"
                End If

                If objDB.ExecuteSQLCommand(Sql_CP) = False Then
                    MsgBox("Unable to save into the database", MsgBoxStyle.Exclamation, frmTitle)
                    LOG.WriteErrLog(ErrorLog, "frmBlockExt - SaveNewInfo : Failed to insert info into CP_Card table <" & Sql_CP & ">")
                    Return False
                End If
            End If

            If objDB.ExecuteSQLCommand(Sql) = False Then
                MsgBox("Unable to save into the database", MsgBoxStyle.Exclamation, frmTitle)
                LOG.WriteErrLog(ErrorLog, "frmBlockExt - SaveNewInfo : Failed to insert info into CP_Card table <" & Sql & ">")
                Return False
            End If

        Next

        Return True
    End Function
#End Region

#Region "Extend"
    ''' <summary>
    ''' Saves the expiry dates shown in dgvExtend row by row, returning False at the first failed
    ''' command and True when every row is written.
    ''' </summary>
    Private Function SaveExtendInfo() As Boolean
        Dim objDB As New clsDB.clsDatabase
        Dim cardExp, doorExp, cpExp, cardNo As String
        Dim sqlCard, sqlCP As String

        objDB.DBServer = DBPath

        For i As Integer = 0 To dgvExtend.RowCount - 1
            cardNo = dgvExtend.Rows(i).Cells(0).Value.ToString.Trim
            ' Cell 3 holds the door expiry; "-" (no door expiry) leaves Cards as it is.
            doorExp = dgvExtend.Rows(i).Cells(3).Value.ToString.Trim

            ' A "-" cell gives cardExp "-" (Mid with a start past the end returns empty text), but
            ' the AndAlso below makes sure the Cards command runs only when doorExp is not "-".
            cardExp = Mid(doorExp, 7, 4) & Mid(doorExp, 4, 2) & Mid(doorExp, 1, 2)
            sqlCard = "UPDATE Cards SET Expiry_Date = '" & SqlText(cardExp) & "' WHERE CardNo = '" & SqlText(cardNo) & "'"
            If doorExp <> "-" AndAlso objDB.ExecuteSQLCommand(sqlCard) = False Then
                MsgBox("Unable to save info into the database", MsgBoxStyle.Exclamation, frmTitle)
                LOG.WriteErrLog(ErrorLog, "frmBlockExt - SaveExtendInfo : Failed to insert info into Cards table <" & sqlCard & ">")
                Return False
            End If

            ' A car park date is written only when cell 6 reads "Yes" and cell 7 is not DBNull.
            ' Cell 7 is reordered to yyyyMMdd the same way as the door date.
            If Trim(dgvExtend.Rows(i).Cells(6).Value.ToString) = "Yes" And Not dgvExtend.Rows(i).Cells(7).Value Is System.Convert.DBNull Then
                cpExp = dgvExtend.Rows(i).Cells(7).Value.ToString.Trim

                cardExp = Mid(cpExp, 7, 4) & Mid(cpExp, 4, 2) & Mid(cpExp, 1, 2)
                sqlCP = "UPDATE CP_Card SET ExpiryDate = '" & SqlText(cardExp) & "' WHERE CardNo = '" & SqlText(cardNo) & "'"

                If objDB.ExecuteSQLCommand(sqlCP) = False Then
                    MsgBox("Unable to save info into the database", MsgBoxStyle.Exclamation, frmTitle)
                    LOG.WriteErrLog(ErrorLog, "frmBlockExt - SaveExtendInfo : Failed to insert info into CP_Card Table <" & sqlCP & ">")
                    Return False
                End If
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' Looks up the card number, access tag and door tag of every dgvExtend card through the
    ''' Accessibility join, then sends each result to the controller.
    ''' </summary>
    Private Sub SendCardExtend()
        Dim Sql As String = Nothing
        Dim arr As New ArrayList
        Dim objDB As New clsDB.clsDatabase
        Dim arr2() As String
        Dim cardNo As String
        objDB.DBServer = DBPath

        Try
            For i As Integer = 0 To dgvExtend.RowCount - 1
                cardNo = dgvExtend.Rows(i).Cells("Card No").Value.ToString

                'select card
                Sql = "SELECT Cards.CardNo, Cards.AccTag, Accessibility.DoorTag " _
                & "FROM Cards INNER JOIN Accessibility ON Cards.AccTag = Accessibility.AccTag " _
                & "WHERE Cards.CardNo = '" & SqlText(cardNo) & "' "
                ' A failed lookup aborts the whole send before any card reaches
                ' SendCardToController, and the connection is still closed in Finally.
                If objDB.ExecuteSQLQuery(Sql, arr) = False Then
                    MsgBox("Unable to retrieve card information from database, send cards aborted!", _
                           MsgBoxStyle.Exclamation, frmTitle)
                    LOG.WriteErrLog(ErrorLog, "frmBlockExt - SelectCard : Failed to retrieve info from Cards table <" & Sql & ">")
                    Exit Sub
                End If
            Next

            ' Results are processed only after the loop ends, and every string collected in arr is
            ' sent. Each string is split on "|", and parts 0, 1 and 2 line up with CardNo, AccTag
            ' and DoorTag as selected.
            If arr.Count > 0 Then
                For i As Integer = 0 To arr.Count - 1
                    arr2 = Split(arr(i), "|")
                    SendCardToController(arr2(0), arr2(1), arr2(2))
                Next
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog, "Block & Extend - Load Card : " & ex.Message)
        Finally
            objDB.Close()

        End Try

    End Sub
#End Region


End Class
