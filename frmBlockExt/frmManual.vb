' Lists cards whose expiry date has passed and have not yet been processed, then on request
' removes each one from its door controllers. populateData fills the grid from the Cards table.
' The apply button walks the grid rows and calls setControl for each card. setControl finds the
' card's door rights and calls sendcontrol once per door, which builds a controller command,
' passes it to the SendCmd delegate, marks the card as processed and writes an audit record. The
' caller must set DBPath, CardDigit, QueuePrioMed, User and SendCmd before loading the form,
' because every database call and command depends on them.
Imports clsDB
Imports clsLogs

Public Class frmManual
    Inherits System.Windows.Forms.Form
    Private SQL As clsDatabase = New clsDatabase
    Friend LOG As clsLogs.clsLogs = New clsLogs.clsLogs
    ''' <summary>
    ''' DBPath is given to every clsDatabase created here. CardDigit "1" makes sendcontrol send the
    ''' card number in hex. QueuePrioMed becomes the prefix of each controller command.
    ''' </summary>
    Public CardDigit, DBPath, QueryCtrlType_MF, QueryCtrlType_MFR As String
    Public QueuePrioLow, QueuePrioMed, QueuePrioHigh As Integer
    Private aStfNo() As String

    ''' <summary>
    ''' The owner supplies the target. sendcontrol hands it each finished command string, and if it
    ''' is left unset the Invoke throws inside sendcontrol's Try, where the error is logged.
    ''' </summary>
    Public Delegate Sub SendCmdDelegate(ByVal str As String)
    Public SendCmd As SendCmdDelegate

    Private SearchList() As String
    Public User As String
    Private frmTitle As String = "MAIS 2 Client"

    Private Sub extBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles extBtn.Click
        Me.Close()
    End Sub

    Private Sub frmManual_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both are hidden before populateData runs, so noExp appears only when the query returns
        ' no rows.
        noExp.Visible = False
        Panel1.Visible = False
        populateData()
    End Sub

    ''' <summary>
    ''' Writes one row to AuditTrail with no column list, so the values must match the table's
    ''' column order: date as yyyyMMdd, time as HHmmss, user, data, computer name, form and action.
    ''' </summary>
    Private Sub AuditTrail(ByVal Data As String, ByVal Form As String, ByVal Action As String)
        Dim strSQL, Computer As String
        Dim SQL As clsDatabase
        Computer = My.Computer.Name

        ' Every text value has its single quotes doubled so it cannot end the SQL literal early.
        strSQL = "INSERT INTO AuditTrail VALUES (" &
            "'" & Date.Now.ToString("yyyyMMdd") & "', " &
            "'" & Date.Now.ToString("HHmmss") & "', " &
            "'" & Replace(User, "'", "''") & "', " &
            "'" & Replace(Data, "'", "''") & "'," &
            "'" & Replace(Computer, "'", "''") & "'," &
            "'" & Replace(Form, "'", "''") & "'," &
            "'" & Replace(Action, "'", "''") & "')"
        SQL = New clsDatabase
        SQL.DBServer = DBPath

        ' A failed insert shows a message and logs the statement. An exception is only logged. In
        ' both cases the connection is closed in Finally.
        Try
            If Not SQL.ExecuteSQLCommand(strSQL) Then
                MsgBox("Unable to insert data into Audit Trail", MsgBoxStyle.Critical, frmTitle)
                LOG.WriteErrLog(ErrorLogs.ActLOG, "frmMain - AuditTrail : Failed to insert info to AuditTrail table <" & strSQL & ">")
            End If
        Catch ex As Exception
            Me.LOG.WriteErrLog(ErrorLogs.ActLOG, "frmMain - AuditTrail : " & ex.Message)
        Finally
            SQL.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the database. It runs on load and again after processing, and cards
    ''' handled in between drop out because their ExpiryCheckBit is now '1'.
    ''' </summary>
    Public Sub populateData()
        Dim [cDate] As String = Date.Now.ToString("dd/MM/yyyy")
        ' Reorders dd/MM/yyyy into yyyyMMdd by character position. Stored dates use the same form,
        ' so the string comparison below sorts in date order.
        Dim cardExp As String = Mid([cDate], 7, 4) & Mid([cDate], 4, 2) & Mid([cDate], 1, 2)
        Dim SQL As New clsDB.clsDatabase
        SQL.DBServer = DBPath

        Try
            Dim ds As New DataSet
            Dim strSQL As String = "SELECT Accessibility.AccTag FROM Accessibility INNER JOIN Reader ON Accessibility.DoorTag = Reader.ReaderTag WHERE (Reader.ControllerType = '01') OR (Reader.ControllerType = '02') OR (Reader.ControllerType = '05') OR (Reader.ControllerType = '08')"
            Dim tmpArray As ArrayList
            tmpArray = New ArrayList

            If Not SQL.ExecuteSQLQuery(strSQL, tmpArray) Then
                MsgBox("Unable to retrieve information from database", MsgBoxStyle.Exclamation, frmTitle)
                LOG.WriteErrLog(ErrorLogs.ActLOG, "frmManual - populateData() : Failed to retrieve information from Accessibility table < " & strSQL & ">")
                Exit Sub
            Else
                Dim tAccTagWhere As String = ""
                If tmpArray.Count > 0 Then
                    tAccTagWhere += " WHERE "
                    Dim iCount As Integer
                    For iCount = 0 To tmpArray.Count - 1
                        Dim arrLine() As String = Split(tmpArray(iCount), "|")
                        tAccTagWhere += "AccTag='" & arrLine(0) & "'"
                        If iCount < tmpArray.Count - 1 Then
                            tAccTagWhere += " AND "
                        End If
                    Next
                End If

                ' A card is listed only if its expiry is strictly before today and ExpiryCheckBit
                ' is null or anything except '1'. The aliases here are the grid column names used
                ' further down.
                strSQL = "SELECT CardNo AS [Card No],Expiry_Date AS [Expiry Date], StaffNo AS [Staff Num]," &
                    "AccTag AS [Door Tag] FROM Cards WHERE Expiry_Date < '" & cardExp & "'" &
                    " AND (ExpiryCheckBit IS NULL OR ExpiryCheckBit <> '1')"

                If Not SQL.ExecuteSQLTable(strSQL, ds) Then
                    MsgBox("Unable to retrieve information from database!", MsgBoxStyle.Exclamation, frmTitle)
                    LOG.WriteErrLog(ErrorLogs.ActLOG, "fManual - PopulateDataGrid : Failed to retrieve info from database <" & strSQL & ">")
                    Exit Sub
                End If

                Dim dt As DataTable
                dt = ds.Tables(0)

                Dim x, y As Integer

                If dt.Rows.Count > 0 Then
                    ReDim SearchList(dt.Rows.Count - 1)
                    ReDim aStfNo(dt.Rows.Count - 1)

                    For x = 0 To dt.Rows.Count - 1
                        For y = 0 To dt.Columns.Count - 1
                            ' Column 1 is Expiry Date, turned from yyyyMMdd into dd/MM/yyyy by
                            ' position, so "12345678" becomes "78/56/1234".
                            If y = 1 Then
                                If dt.Rows(x)(y) Is Convert.DBNull Then
                                    dt.Rows(x)(y) = "-"
                                Else
                                    dt.Rows(x)(y) = Mid(dt.Rows(x)(y), 7, 2) & "/" & Mid(dt.Rows(x)(y), 5, 2) & "/" & Mid(dt.Rows(x)(y), 1, 4)
                                End If
                            Else
                                ' Other columns show null as "-" and have padding trimmed, so the
                                ' Card No read later by the apply button carries no spaces.
                                If dt.Rows(x)(y) Is Convert.DBNull Then
                                    dt.Rows(x)(y) = "-"
                                Else
                                    dt.Rows(x)(y) = Trim(dt.Rows(x)(y))
                                End If
                            End If
                        Next
                    Next

                Else
                    ' With nothing to process, both the apply and exit buttons are disabled.
                    ' Button1 still closes the form.
                    noExp.Visible = True
                    aplyChngeBtn.Enabled = False
                    extBtn.Enabled = False
                End If
                dt = Nothing

                expiredDGV.DataSource = ds.Tables(0)

                ' These lookups rely on the aliases in the query above, so renaming an alias
                ' breaks them.
                expiredDGV.Columns("Staff Num").Width = 160
                expiredDGV.Columns("Door Tag").Width = 150
                expiredDGV.Columns("Expiry Date").Width = 100

                expiredDGV.ReadOnly = True
            End If
        Catch ex As Exception
            Me.LOG.WriteErrLog(ErrorLogs.ActLOG, "frmManual - Populate Datagrid : " & ex.Message)
        Finally
            SQL.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Processes every card in the grid. The progress bar's Maximum equals the row count, so the
    ''' bar reaches the end when the loop finishes.
    ''' </summary>
    Private Sub aplyChngeBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles aplyChngeBtn.Click
        Dim strSQL As String = Nothing
        Dim tmpArray As ArrayList
        Dim SQL As New clsDB.clsDatabase
        Dim cardNum As String = Nothing
        tmpArray = New ArrayList
        SQL.DBServer = DBPath

        pgrBar.Maximum = expiredDGV.Rows.Count
        notifyLbl.Visible = True
        Label1.Visible = False

        Try
            Dim i As Integer
            For i = 0 To expiredDGV.Rows.Count - 1
                ' Cell 0 is the Card No column from populateData's query.
                cardNum = expiredDGV.Rows(i).Cells(0).Value
                setControl(cardNum)
                Panel1.Visible = True
                pgrBar.Value = i + 1
            Next

            ' Reloads the grid so that cards marked in UpdateExpiryCheckBit disappear.
            populateData()

            Label1.Visible = True
            noticeButton.Visible = True
            notifyLbl.Visible = False

        Catch ex As Exception
            Me.LOG.WriteErrLog(ErrorLogs.ActLOG, "frmManual - Send Card : " & ex.Message)
        Finally
            SQL.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Finds every access right of the card outside set '02' and sends one removal per door. A read
    ''' failure aborts the whole card with a message.
    ''' </summary>
    Public Sub setControl(ByVal cardNo As String)
        Dim SQL As New clsDB.clsDatabase
        SQL.DBServer = DBPath
        Dim strSQL As String = Nothing
        Dim tmpArray As ArrayList
        tmpArray = New ArrayList

        Try
            strSQL = "SELECT Cards.CardNo, Cards.AccTag, Accessibility.DoorTag FROM Cards INNER JOIN Accessibility ON Cards.AccTag = Accessibility.AccTag WHERE Cards.CardNo = '" & Replace(cardNo, "'", "''") & "' AND Accessibility.SetNo <> '02'"

            If Not SQL.ExecuteSQLQuery(strSQL, tmpArray) Then
                MsgBox("Unable to retrieve card information from database, send cards aborted!", MsgBoxStyle.Exclamation, frmTitle)
                Me.LOG.WriteErrLog(ErrorLogs.ActLOG, "frmManual - SelectCard : Failed to retrieve info from Cards table <" & strSQL & ">")
                Exit Sub
            End If

            ' Each row is split on "|" into card number, access tag and door tag, and a card with
            ' several doors gets several commands.
            If tmpArray.Count > 0 Then
                Dim x As Integer
                For x = 0 To tmpArray.Count - 1
                    ' CardNum case1 or case2 | CP or Door AccTag | DoorTag
                    Dim arrLine() As String = Split(tmpArray(x), "|")
                    ' arrLine(0) 	= Card Num 
                    ' arrLine(1)	= CP or Door AccTag 
                    ' arrLine(2) 	= DoorTag 

                    sendcontrol(arrLine(0), arrLine(1), arrLine(2))
                Next
            End If
        Catch ex As Exception
            Me.LOG.WriteErrLog(ErrorLogs.ActLOG, "frmManual - Set Controller : " & ex.Message)
        Finally
            SQL.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Sends one removal command for a single card and door pair. A query failure only shows a
    ''' message, and a controller type other than 02, 05 or 08 gets an informational message.
    ''' </summary>
    Public Sub sendcontrol(ByVal cardNum As String, ByVal AccTag As String, ByVal DoorTag As String)
        Dim tmpArray As ArrayList
        tmpArray = New ArrayList
        Dim CardNoHex As String = Nothing
        Dim strSQL As String = Nothing
        Dim strCmd As String = Nothing
        Dim SQL As New clsDB.clsDatabase
        SQL.DBServer = DBPath

        ' With CardDigit "1", the decimal card number is converted to uppercase hex of at least
        ' six digits, so "255" becomes "FF" and then "0000FF". A non-numeric value throws here,
        ' outside this Try, so setControl's Catch logs it and stops that card's remaining doors.
        If CardDigit = "1" Then
            Dim Num As Int64 = Convert.ToInt64(cardNum)
            CardNoHex = Num.ToString("X")
            If CardNoHex.Length < 6 Then
                CardNoHex = CardNoHex.PadLeft(6, "0"c)
            End If
        Else
            CardNoHex = cardNum
        End If

        Try
            strSQL = "SELECT Cards.CardNo AS [Card No], Cards.Expiry_Date AS [Door & Lift Expiry Date], CP_Card.ExpiryDate AS [Car Park Expiry Date], Cards.AccTag AS [Door Access Rights], Cards.LiftAccTag AS [Lift Access Rights], Personnel.StaffNo, CP_Card.SendBit, Reader.UnitNo, Cards.Pin, Accessibility.SetNo, Reader.ControllerType, Reader.ReaderTag, ReaderTimezone.TZTag " &
                        "FROM Cards LEFT OUTER JOIN Personnel ON Cards.StaffNo = Personnel.StaffNo LEFT OUTER JOIN CP_Card ON Cards.CardNo = CP_Card.CardNo INNER JOIN Accessibility ON Cards.AccTag = Accessibility.AccTag INNER JOIN ReaderTimezone ON Accessibility.DoorTag = ReaderTimezone.ReaderTag INNER JOIN Reader ON Reader.ReaderTag = ReaderTimezone.ReaderTag AND Accessibility.SetNo = ReaderTimezone.SetNo AND Accessibility.DoorTag = '" & Replace(DoorTag, "'", "''") & "' AND Cards.CardNo = '" & Replace(cardNum, "'", "''") & "' AND Accessibility.AccTag = '" & Replace(AccTag, "'", "''") & "' ORDER BY Cards.CardNo"

            tmpArray.Clear()

            If Not SQL.ExecuteSQLQuery(strSQL, tmpArray) Then
                MsgBox("Unable to load send card information from database.")
                Exit Sub
            End If

            If tmpArray.Count > 0 Then
                ' Only the first joined row is used. Field 7 is UnitNo, 8 is Pin and 10 is
                ' ControllerType, following the SELECT order.
                Dim arrLine() As String = Split(tmpArray(0), "|")

                If arrLine(10) = "02" Or arrLine(10) = "05" Or arrLine(10) = "08" Then
                    ' Pads the unit number to three digits, so "7" becomes "007".
                    If arrLine(7).Length < 3 Then
                        arrLine(7) = arrLine(7).PadLeft(3, "0"c)
                    End If
                    ' Send Card Data 
                    strCmd = QueuePrioMed & "," & arrLine(7) & "CCA" & CardNoHex & arrLine(8) & "00"

                    SendCmd.Invoke(strCmd)

                    ' Runs after the send, so the card is excluded from the next populateData. It
                    ' runs once for each door row, and so does the audit record below.
                    UpdateExpiryCheckBit(cardNum)

                    AuditTrail("Card <" & cardNum & "> removed from controller", "Process Expired Card", "Remove Card")
                Else
                    MsgBox("This card number : " & cardNum & "dont have door access", MsgBoxStyle.Information)
                End If
            End If
        Catch ex As Exception
            Me.LOG.WriteErrLog(ErrorLogs.ActLOG, "frmManual - Send Controller : " & ex.Message)
        Finally
            SQL.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Clears SendBit on the card's row in Cards. A failure shows a message and is logged, and no
    ''' exception handling wraps the call.
    ''' </summary>
    Public Sub changeSendBit(ByVal CNum As String)
        Dim SQL As New clsDB.clsDatabase
        SQL.DBServer = DBPath

        Dim strSQL As String = Nothing

        strSQL = "UPDATE Cards SET SendBit = '0' WHERE CardNo = '" & Replace(CNum, "'", "''") & "' "

        If Not SQL.ExecuteSQLCommand(strSQL) Then
            MsgBox("Unable to save into the database", MsgBoxStyle.Exclamation, frmTitle)
            LOG.WriteErrLog(ErrorLogs.ActLOG, "frmManual - Update Send Bit : Failed to insert info into Cards table <" & strSQL & ">")
        End If
    End Sub

    ''' <summary>
    ''' Setting ExpiryCheckBit to '1' is what removes the card from populateData's list. A failure
    ''' shows a message and is logged, but sendcontrol still goes on to write its audit record.
    ''' </summary>
    Public Sub UpdateExpiryCheckBit(ByVal cardNum As String)
        Dim SQL As New clsDB.clsDatabase
        SQL.DBServer = DBPath

        Dim strSQL As String = Nothing

        strSQL = "UPDATE Cards SET ExpiryCheckBit = '1', SendBit = '0' WHERE CardNo = '" & Replace(cardNum, "'", "''") & "' "

        If Not SQL.ExecuteSQLCommand(strSQL) Then
            MsgBox("Unable to save into the database", MsgBoxStyle.Exclamation, frmTitle)
            Me.LOG.WriteErrLog(ErrorLogs.ActLOG, "frmManual - Update Expiry Check Bit : Failed to insert info into CP_Card table <" & strSQL & ">")
        End If
    End Sub

    Private Sub noticeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles noticeButton.Click
        ' Hides the panel that the apply button showed during processing.
        Panel1.Visible = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

End Class
