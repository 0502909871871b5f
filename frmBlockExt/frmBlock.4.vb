' Builds and sends controller commands that block or unblock one card on one door, lift or
' car-park reader. It reads the card's access row from the database and picks the command shape by
' the reader's controller type. Lift commands first find the card's lift zone through GetLiftAcc
' and then GetLiftzoneNo. The same partial form also extends card expiry dates in the dgvExtend
' grid by a month count or a fixed date, caps extensions at ten years, writes expiry dates and
' send flags to the Cards and CP_Card tables, and records audit rows. Each database method opens
' its own clsDatabase on DBPath rather than sharing one connection.
Imports clsDB
Imports clsLogs

Partial Public Class frmBlock
    Inherits System.Windows.Forms.Form

#Region "variables"

#End Region

#Region "Controls"
#End Region

#Region "Block All Card"
    ''' <summary>
    ''' Sends one block command for the card on the reader reached through DoorTag and AccTag. Door
    ''' readers get the card's PIN with "00" in place of its set number. Lift readers keep the
    ''' expiry and set number but send lift zone "00". Car-park readers on the "FreeAccTZ" timezone
    ''' get yesterday as expiry. Lift cards with no zone and car-park rows on other timezones send
    ''' nothing.
    ''' </summary>
    Private Sub BlockAllCard(ByVal CardNo As String, ByVal AccTag As String, ByVal DoorTag As String)
        Dim accCommand, CardExpDate As String
        Dim CardInfoArr As System.Collections.ArrayList
        Dim Db As New clsDB.clsDatabase
        Dim DecimalCard As Long, HexCardNo, QuerySql As String

        Db.DBServer = DBPath
        CardExpDate = Nothing

        Try

            ' "1" means card numbers are kept in decimal and sent as uppercase hex padded to six
            ' digits: "1193046" becomes "123456" and "4660" becomes "001234". A non-numeric number
            ' throws and is logged by the Catch below, so nothing is sent.
            If CardDigit = "1" Then
                DecimalCard = Convert.ToInt64(CardNo)
                HexCardNo = DecimalCard.ToString("X").PadLeft(6, "0")
            Else
                HexCardNo = CardNo
            End If

            CardInfoArr = New System.Collections.ArrayList

            ' The row is split on "|" in select order: 0 card, 1 door/lift expiry, 2 car-park
            ' expiry, 7 unit number, 8 PIN, 9 set number, 10 controller type, 12 timezone tag.
            ' Single quotes in the three inputs are doubled so they stay inside the SQL literals.
            QuerySql = "SELECT Cards.CardNo AS [Card No], Cards.Expiry_Date AS [Door & Lift Expiry Date], CP_Card.ExpiryDate AS [Car Park Expiry Date], Cards.AccTag AS [Door Access Rights], Cards.LiftAccTag AS [Lift Access Rights], Personnel.StaffNo, CP_Card.SendBit, Reader.UnitNo, Cards.Pin, Accessibility.SetNo, Reader.ControllerType, Reader.ReaderTag, ReaderTimezone.TZTag FROM Cards LEFT OUTER JOIN Personnel ON Cards.StaffNo = Personnel.StaffNo LEFT OUTER JOIN CP_Card ON Cards.CardNo = CP_Card.CardNo INNER JOIN Accessibility ON Cards.AccTag = Accessibility.AccTag INNER JOIN ReaderTimezone ON Accessibility.DoorTag = ReaderTimezone.ReaderTag INNER JOIN Reader ON Reader.ReaderTag = ReaderTimezone.ReaderTag AND Accessibility.SetNo = ReaderTimezone.SetNo AND Accessibility.DoorTag = '" & Replace(DoorTag, "'", "''") & "' AND Cards.CardNo = '" & Replace(CardNo, "'", "''") & "' AND Accessibility.AccTag = '" & Replace(AccTag, "'", "''") & "' ORDER BY Cards.CardNo"
            ' On a failed query the user is warned and the method leaves. The Finally block still
            ' closes the connection.
            If Not Db.ExecuteSQLQuery(QuerySql, CardInfoArr) Then
                MsgBox("Unable to retrieve unit no from database.", MsgBoxStyle.OkOnly)
                LOG.WriteErrLog(clsLogs.clsLogs.ErrCode.DATA, "frmDownloadCard - RemoveAllCard : Failed to retrieve info from Reader table <" & QuerySql & ">")
                Exit Sub
            End If

            ' Only the first matching row is used. With no row, nothing is sent.
            If CardInfoArr.Count > 0 Then
                Dim CardInfoArray() As String
                CardInfoArray = Split(CardInfoArr(0), "|")
                ' Characters 3 to 8 of a yyyyMMdd expiry give yyMMdd, so "20251231" becomes
                ' "251231".
                CardExpDate = Mid(CardInfoArray(1), 3, 6)
                ' Controller types 04, 07 and 0A are handled as lift readers, and 03, 06 and 09 as
                ' car-park readers. Any other type is handled as a door reader.
                If CardInfoArray(10) = "04" Or CardInfoArray(10) = "07" Or CardInfoArray(10) = "0A" Then

                    Dim LiftzoneNo As String
                    LiftzoneNo = GetLiftzoneNo(CardNo, DoorTag.Trim)

                    ' A zone of "00" means no lift zone row exists for the card on this lift, so
                    ' no command is built. The block command itself always ends in "00" rather
                    ' than the zone.
                    If Not LiftzoneNo = "00" Then
                        accCommand = QueuePrioMed & "," & CardInfoArray(7) & "CCA" & HexCardNo & CardExpDate & CardInfoArray(9) & "00"
                    End If

                ElseIf CardInfoArray(10) = "03" Or CardInfoArray(10) = "06" Or CardInfoArray(10) = "09" Then
                    Dim LiftzoneNo As String = "00"
                    ' The calendar day before today in yyMMdd form: on 1 March 2025 it is
                    ' "250228", a car-park expiry one day before today.
                    Dim CarparkExpDate As String = Date.Now.AddDays(-1).ToString("yyMMdd")
                    If CardInfoArray(12) = "FreeAccTZ" Then
                        accCommand = QueuePrioMed & "," & CardInfoArray(7) & "CCA" & HexCardNo & CarparkExpDate & LiftzoneNo
                    End If

                Else
                    ' Door block: the PIN is followed by "00" where the unblock command puts the
                    ' set number.
                    accCommand = QueuePrioMed & "," & CardInfoArray(7) & "CCA" & HexCardNo & CardInfoArray(8) & "00"
                End If

                If accCommand IsNot Nothing Then
                Dim sUnitCode As String

                ' Mid returns at most two characters here, so the three-digit padding always runs.
                ' For a command beginning "1,05CCA", characters 3 and 4 are "05" and the result is
                ' "1,005CCA".
                sUnitCode = Mid(accCommand, 3, 2) 'UnitNo
                If sUnitCode.Length < 3 Then
                    sUnitCode = sUnitCode.PadLeft(3, "0")
                End If
                accCommand = Mid(accCommand, 1, 2) & sUnitCode & Mid(accCommand, 5)

                SendCmd(accCommand)
                End If
            End If
            ' Lets the form process pending window messages, keeping it responsive when this runs
            ' for many cards in a row.
            Application.DoEvents()

        Catch ex As Exception
            LOG.WriteErrLog(clsLogs.clsLogs.ErrCode.DATABASE, "frmBlock - Block All Cards : " & ex.Message)
        Finally
            Db.Close()
        End Try

    End Sub
#End Region

#Region "Unblock All Card"
    ''' <summary>
    ''' Restores access using the same query and controller-type branches as BlockAllCard. Lift
    ''' readers send the card's zone from GetLiftzoneNo. Car-park readers on "FreeAccTZ" send the
    ''' stored car-park expiry. Door readers send PIN and set number only while the door expiry is
    ''' still after today.
    ''' </summary>
    Private Sub UnblockAll(ByVal CardNo As String, ByVal AccTag As String, ByVal DoorTag As String)

        Dim CardInfoArr As System.Collections.ArrayList
        Dim HexCardNo As String
        Dim Db As New clsDB.clsDatabase
        Dim DecimalCard As Long, CardExpDate, AccCommand, QuerySql As String

        Db.DBServer = DBPath
        CardInfoArr = New System.Collections.ArrayList
        CardExpDate = Nothing

        ' Kept as yyyyMMdd text so it can be compared as text with the stored expiry below.
        Dim Today As String = (Date.Today.ToString("yyyyMMdd"))

        Try

            If CardDigit = "1" Then
                DecimalCard = Convert.ToInt64(CardNo)
                HexCardNo = DecimalCard.ToString("X")
                HexCardNo = HexCardNo.PadLeft(6, "0")
            Else
                HexCardNo = CardNo
            End If

            QuerySql = "SELECT Cards.CardNo AS [Card No], Cards.Expiry_Date AS [Door & Lift Expiry Date], CP_Card.ExpiryDate AS [Car Park Expiry Date], Cards.AccTag AS [Door Access Rights], Cards.LiftAccTag AS [Lift Access Rights], Personnel.StaffNo, CP_Card.SendBit, Reader.UnitNo, Cards.Pin, Accessibility.SetNo, Reader.ControllerType, Reader.ReaderTag, ReaderTimezone.TZTag FROM Cards LEFT OUTER JOIN Personnel ON Cards.StaffNo = Personnel.StaffNo LEFT OUTER JOIN CP_Card ON Cards.CardNo = CP_Card.CardNo INNER JOIN Accessibility ON Cards.AccTag = Accessibility.AccTag INNER JOIN ReaderTimezone ON Accessibility.DoorTag = ReaderTimezone.ReaderTag INNER JOIN Reader ON Reader.ReaderTag = ReaderTimezone.ReaderTag AND Accessibility.SetNo = ReaderTimezone.SetNo AND Accessibility.DoorTag = '" & Replace(DoorTag, "'", "''") & "' AND Cards.CardNo = '" & Replace(CardNo, "'", "''") & "' AND Accessibility.AccTag = '" & Replace(AccTag, "'", "''") & "' ORDER BY Cards.CardNo"
            If Not Db.ExecuteSQLQuery(QuerySql, CardInfoArr) Then
                MsgBox("Unable to retrieve unit no from database.", MsgBoxStyle.OkOnly)
                LOG.WriteErrLog(clsLogs.clsLogs.ErrCode.DATA, "frmDownloadCard - RemoveAllCard : Failed to retrieve info from Reader table <" & QuerySql & ">")
                Exit Sub
            End If

            If CardInfoArr.Count > 0 Then
                Dim CardInfoArray() As String
                CardInfoArray = Split(CardInfoArr(0), "|")

                CardExpDate = Mid(CardInfoArray(1), 3, 6)
                If CardInfoArray(10) = "04" Or CardInfoArray(10) = "07" Or CardInfoArray(10) = "0A" Then

                    Dim LiftzoneNo As String

                    LiftzoneNo = GetLiftzoneNo(CardNo, DoorTag.Trim)

                    If Not LiftzoneNo = "00" Then
                        ' Unlike the block command, the card's real lift zone replaces the
                        ' trailing "00", restoring its lift access.
                        AccCommand = QueuePrioMed & "," & CardInfoArray(7) & "CCA" & HexCardNo & CardExpDate & CardInfoArray(9) & LiftzoneNo

                    End If
                ElseIf CardInfoArray(10) = "03" Or CardInfoArray(10) = "06" Or CardInfoArray(10) = "09" Then
                    Dim LiftzoneNo As String = "00"
                    Dim CarparkExpDate As String

                    ' The stored car-park expiry is cut to yyMMdd. It replaces the yesterday date
                    ' that BlockAllCard sends.
                    CarparkExpDate = Mid(CardInfoArray(2), 3, 6)

                    ExpDate = Mid(ExpDate, 3, 6)
                    If CardInfoArray(12) = "FreeAccTZ" Then
                        AccCommand = QueuePrioMed & "," & CardInfoArray(7) & "CCA" & HexCardNo & CarparkExpDate & LiftzoneNo
                    End If

                Else
                    ' The full yyyyMMdd text is kept, so a string comparison orders dates
                    ' correctly: "20260105" > "20251231". A door card whose expiry is today or
                    ' earlier is not unblocked.
                    CardExpDate = CardInfoArray(1).Trim
                    If CardExpDate > Today Then
                        AccCommand = QueuePrioMed & "," & CardInfoArray(7) & "CCA" & HexCardNo & CardInfoArray(8) & CardInfoArray(9)
                    End If
                End If

                If AccCommand IsNot Nothing Then
                Dim sUnitCode As String

                ' Same unit-number padding as in BlockAllCard: characters 3 and 4 are widened to
                ' three digits.
                sUnitCode = Mid(AccCommand, 3, 2) 'UnitNo
                If sUnitCode.Length < 3 Then
                    sUnitCode = sUnitCode.PadLeft(3, "0")
                End If
                AccCommand = Mid(AccCommand, 1, 2) & sUnitCode & Mid(AccCommand, 5)

                SendCmd(AccCommand)
                End If
            End If
            Application.DoEvents()

        Catch ex As Exception
            LOG.WriteErrLog(clsLogs.clsLogs.ErrCode.DATABASE, "frmBlock - Unblock all cards: " & ex.Message)
        Finally
            Db.Close()
        End Try

    End Sub
#End Region

#Region "  Get Liftzone No"
    ''' <summary>
    ''' Looks up the lift zone set number for a card on one lift. It takes the card's lift access
    ''' tag from GetLiftAcc, then reads the LiftAccessibility row for that tag and lift. A set
    ''' number of 3 is returned as "03", and no row gives "00", which callers treat as no zone. A
    ''' failed query or an exception returns an empty string, which callers do not treat as "00".
    ''' </summary>
    Private Function GetLiftzoneNo(ByVal CardNo As String, ByVal DoorTag As String) As String
        Dim LiftAcc As String = GetLiftAcc(CardNo)
        Dim SqlStr As String = "SELECT LiftZoneSetNo FROM LiftAccessibility WHERE LiftAccTag = '" & Replace(LiftAcc, "'", "''") & "' AND LiftTag = '" & Replace(DoorTag, "'", "''") & "'"
        Dim LiftZoneSetArr As New System.Collections.ArrayList
        Dim LiftZoneSetNo As String = ""
        Dim Db As New clsDB.clsDatabase
        Db.DBServer = DBPath

        Try

            If Not Db.ExecuteSQLQuery(SqlStr, LiftZoneSetArr) Then
                MsgBox("Unable to retrieve lift zone set no from database", MsgBoxStyle.Exclamation, frmTitle)
                Return LiftZoneSetNo
            End If
            If LiftZoneSetArr.Count > 0 Then
                Dim LiftZoneSetArray() As String
                LiftZoneSetArray = Split(LiftZoneSetArr(0), "|")
                ' CInt throws on a non-numeric value. That lands in the Catch, which returns the
                ' empty string.
                LiftZoneSetNo = String.Format("{0:00}", CInt(LiftZoneSetArray(0)))
            Else
                LiftZoneSetNo = "00"
            End If
            Return LiftZoneSetNo

        Catch ex As Exception
            LOG.WriteErrLog(clsLogs.clsLogs.ErrCode.DATABASE, "frmBlock - GetLiftzoneNo : " & ex.Message)
            Return LiftZoneSetNo

        Finally
            Db.Close()
        End Try
    End Function
    ''' <summary>
    ''' Returns the LiftAccTag column of the card's first Cards row. With no row, or on failure, it
    ''' returns an empty string after a message or a log entry.
    ''' </summary>
    Private Function GetLiftAcc(ByVal CardNo As String)
        Dim SqlStr As String = "SELECT LiftAccTag FROM Cards WHERE CardNo = '" & Replace(CardNo, "'", "''") & "'"
        Dim LiftAccArr As New System.Collections.ArrayList
        Dim LiftAcc As String = ""
        Dim Db As New clsDB.clsDatabase
        Db.DBServer = DBPath

        Try

            If Not Db.ExecuteSQLQuery(SqlStr, LiftAccArr) Then
                MsgBox("Unable to retrieve lift accessibility tag from the database", MsgBoxStyle.Exclamation, frmTitle)
                Return LiftAcc
            End If
            If LiftAccArr.Count > 0 Then
                Dim LiftAccArray() As String
                LiftAccArray = Split(LiftAccArr(0), "|")
                LiftAcc = LiftAccArray(0)
            Else
                MsgBox("No lift accessibility is found in the database", MsgBoxStyle.Exclamation, frmTitle)
            End If
            Return LiftAcc

        Catch ex As Exception
            LOG.WriteErrLog(clsLogs.clsLogs.ErrCode.DATABASE, "frmDownloadCard - GetLiftAcc : " & ex.Message)
            Return LiftAcc
        Finally
            Db.Close()
        End Try
    End Function
#End Region

    ''' <summary>
    ''' The block-all option passes True to SetCheckBoxStatus, and the unblock-all handler below
    ''' passes False.
    ''' </summary>
    Private Sub rbnBlk_All_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbnBlk_All.CheckedChanged
        SetCheckBoxStatus(True)
    End Sub

    Private Sub rbnUnblk_All_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbnUnblk_All.CheckedChanged
        SetCheckBoxStatus(False)
    End Sub

#Region "Auto Update"
    ''' <summary>
    ''' Sets the SendBit flag of one card to "1" or "0". bit is checked first and updates Cards.
    ''' bit2 is looked at only when bit is neither "1" nor "0", and then it updates CP_Card, so one
    ''' call never changes both tables.
    ''' </summary>
    Private Sub AutoUpdate(ByVal CardNo As String, ByVal bit As String, ByVal bit2 As String)
        Dim dbconn As New clsDB.clsDatabase

        dbconn.DBServer = DBPath

        Dim accQuery As String = Nothing

        If bit = "1" Then
            accQuery = "UPDATE Cards SET SendBit = '1' WHERE CardNo = '" & Replace(CardNo, "'", "''") & "' "
        ElseIf bit = "0" Then
            accQuery = "UPDATE Cards SET SendBit = '0' WHERE CardNo = '" & Replace(CardNo, "'", "''") & "' "
        ElseIf bit2 = "1" Then
            accQuery = "UPDATE CP_Card SET SendBit = '1' WHERE CardNo = '" & Replace(CardNo, "'", "''") & "' "
        ElseIf bit2 = "0" Then
            accQuery = "UPDATE CP_Card SET SendBit = '0' WHERE CardNo = '" & Replace(CardNo, "'", "''") & "' "
        End If

        If Not dbconn.ExecuteSQLCommand(accQuery) Then
            MsgBox("Unable to save into the database", MsgBoxStyle.Exclamation, frmTitle)
            LOG.WriteErrLog(clsLogs.clsLogs.ErrCode.DATABASE, "frmBlockExt - SaveNewInfo : Failed to insert info into CP_Card table <" & accQuery & ">")
            Exit Sub
        End If

    End Sub

#End Region

#Region "AuditTrail"
    ''' <summary>
    ''' Turns a category code into audit text and passes it to the three-argument overload under the
    ''' form name "Block/Extend Card". Category 0 records an expiry extension. Category 1 records a
    ''' block when blockSelect is 1 and an unblock when it is 2. Any other pair writes a row with
    ''' empty details and action.
    ''' </summary>
    Private Sub AuditTrail(ByVal WhichCategory As Integer, ByVal blockSelect As Integer, ByVal cardNum As String, ByVal Data As String)
        Dim Action, Details As String
        Dim Today, Now As String
        Today = (DateTime.Now).ToString("yyyyMMdd")
        Now = (DateTime.Now).ToString("HHmm")
        Dim Db As clsDB.clsDatabase
        Dim strQuery As String = "INSERT INTO AuditTrail VALUES ('" & Today & "', '" & Now & "', '" & User & "', '"

        Db = New clsDB.clsDatabase
        Db.DBServer = DBPath
        Details = ""
        Action = ""

        Try
            Select Case WhichCategory
                Case 0
                    Details = "Card <" & cardNum & ">"
                    Action = "Extend Expire Date"
                Case 1
                    Select Case blockSelect
                        Case 1
                            Details = "Card <" & cardNum & ">"
                            Action = "Block Card"
                        Case 2
                            strQuery &= "Card <" & cardNum & "> unblocked by " & User & "')"
                            Details = "Card <" & cardNum & ">"
                            Action = "Unblock Card"
                    End Select
            End Select

            AuditTrail(Details, "Block/Extend Card", Action)

        Catch ex As Exception
            LOG.WriteErrLog(clsLogs.clsLogs.ErrCode.DATABASE, "frmCards - AuditTrail(,,,) : " & ex.Message)
        Finally
            Db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Inserts one audit row by position: date yyyyMMdd, time HHmmss, user, details, machine name,
    ''' form and action. The value order must therefore match the AuditTrail table's column order.
    ''' Quotes are doubled only in the user and details; Form and Action go in as given, and the
    ''' callers here pass fixed text.
    ''' </summary>
    Private Sub AuditTrail(ByVal Data As String, ByVal Form As String, ByVal Action As String)
        Dim Query As String
        Dim Db As clsDB.clsDatabase, pcName As String

        pcName = My.Computer.Name
        Query = "INSERT INTO AuditTrail VALUES ('" & Date.Now.ToString("yyyyMMdd") & "', '" & Date.Now.ToString("HHmmss") & "', '" & Replace(User, "'", "''") & "', '" & Replace(Data, "'", "''") & "','" & pcName & "','" & Form & "','" & Action & "')"

        Db = New clsDB.clsDatabase
        Db.DBServer = DBPath

        Try
            If Not Db.ExecuteSQLCommand(Query) Then
                MsgBox("Unable to insert data into Audit Trail", MsgBoxStyle.Critical, frmTitle)
                LOG.WriteErrLog(clsLogs.clsLogs.ErrCode.DATABASE, "frmMain - AuditTrail : Failed to insert info to AuditTrail table <" & Query & ">")
                Exit Sub
            End If

        Catch ex As Exception
            LOG.WriteErrLog(clsLogs.clsLogs.ErrCode.DATABASE, "frmMain - AuditTrail : " & ex.Message)
        Finally
            Db.Close()
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Either individual option enables the block grid, and neither of these two handlers disables
    ''' it.
    ''' </summary>
    Private Sub rbnBlk_Ind_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbnBlk_Ind.CheckedChanged

        dgvBlock.Enabled = True

    End Sub

    Private Sub rbnUnblk_Ind_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbnUnblk_Ind.CheckedChanged
        dgvBlock.Enabled = True

    End Sub

#Region "Extend Status"
    ''' <summary>
    ''' Applies either a month period or a fixed date to every row of the extend grid, then reminds
    ''' the user that nothing is saved yet. The month count is reset to 1 afterwards, whichever
    ''' option ran.
    ''' </summary>
    Private Sub btnExtend_All_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExtend_All.Click
        Try
            If rbtnPeriod_ExtDate.Checked Or rbtnDate_ExtDate.Checked Then
                If rbtnPeriod_ExtDate.Checked Then
                    ProcPeriodDate()
                ElseIf rbtnDate_ExtDate.Checked Then
                    ProcDate()
                End If
                MsgBox("Please remember to save changes by clicking on Apply Changes button.", MsgBoxStyle.Information, frmTitle)

            End If
            nudMonth_ExtDate.Value = 1

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Writes the picked date as dd/MM/yyyy into column 3 of every row, and into column 7 only
    ''' where column 6 reads "Yes". ProcPeriodDate parses this same text format back.
    ''' </summary>
    Private Sub ProcDate()
        Dim NewDate As String
        Dim i As Integer
        Try
            If dgvExtend.RowCount > 0 Then
                NewDate = dtpEDate_ExtDate.Value.ToString("dd/MM/yyyy")
                For i = 0 To dgvExtend.RowCount - 1
                    dgvExtend.Rows(i).Cells(3).Value = NewDate
                    If Trim(dgvExtend.Rows(i).Cells(6).Value.ToString) = "Yes" Then
                        dgvExtend.Rows(i).Cells(7).Value = NewDate
                    End If
                Next
            End If

        Catch ex As Exception
            LOG.WriteErrLog(clsLogs.clsLogs.ErrCode.VB, "frmBlock - ProcDate : " & ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Adds the month count to column 3 of each row and, where column 6 reads "Yes", to column 7.
    ''' AddMonths clamps to the month's last day, so 31/01/2025 plus one month gives 28/02/2025. A
    ''' cell that fails to parse stops the loop at that row, and earlier rows stay changed.
    ''' </summary>
    Private Sub ProcPeriodDate()
        Dim i, Mth As Integer, CDate1, CDate2 As Date
        Dim NewDate2, NewDate1 As String
        Dim CDate3, CDate4 As Date
        Try
            If dgvExtend.RowCount > 0 Then
                For i = 0 To dgvExtend.RowCount - 1
                    Mth = Convert.ToInt32(nudMonth_ExtDate.Value)
                    ' The cell holds a date in the dd/MM/yyyy form written back below.
                    CDate1 = Date.ParseExact(dgvExtend.Rows(i).Cells(3).Value.ToString.Trim, "dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)
                    CDate3 = CDate1.Date
                    CDate4 = CDate3.AddMonths(Mth)
                    NewDate1 = CDate4.ToString("dd/MM/yyyy")
                    dgvExtend.Rows(i).Cells(3).Value = NewDate1.Trim
                    If Trim(dgvExtend.Rows(i).Cells(6).Value.ToString) = "Yes" Then

                        CDate2 = Date.ParseExact(dgvExtend.Rows(i).Cells(7).Value.ToString.Trim, "dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)

                        CDate4 = CDate2.Date
                        CDate3 = CDate4.AddMonths(Mth)
                        NewDate2 = CDate3.ToString("dd/MM/yyyy")
                        dgvExtend.Rows(i).Cells(7).Value = NewDate2.Trim

                    End If

                Next
            End If

        Catch ex As Exception
            Dim LOG As New clsLogs.clsLogs
            LOG.WriteErrLog(clsLogs.clsLogs.ErrCode.VB, "frmBlock - ProcPeriodDate :" & ex.Message)

        End Try
    End Sub

    Private Sub CountExpiryDate(ByVal CardNo As String)
        Dim orgDateInt As Integer
        Dim ExpYear10 As String
        Dim dtfi As System.Globalization.DateTimeFormatInfo
        Try
            ' The picked date is held as a yyyyMMdd number so distance in years can be checked by
            ' arithmetic: ten years is a difference of 100000.
            orgDateInt = dtpEDate_ExtDate.Value.ToString("yyyyMMdd")

            dtfi = New System.Globalization.CultureInfo("en-US", False).DateTimeFormat

            If nudMonth_ExtDate.Text.Trim <> 0 Then
                dtpEDate_ExtDate.Value = dtpEDate_ExtDate.Value.AddMonths(nudMonth_ExtDate.Text.Trim)
            End If

            ' A difference above 100000 means a date past the same day ten years on. Example: a
            ' start of 20250301 plus 121 months gives 20350401, a difference of 100100, so the
            ' date is reset to 20350301. Exactly ten years, a difference of 100000, passes.
            If CInt(dtpEDate_ExtDate.Value.ToString("yyyyMMdd")) - orgDateInt > 100000 Then
                MsgBox("CardNo: " & CardNo & " - This record extended date cannot over than 10 years.", MsgBoxStyle.Critical, frmTitle)
                ExpYear10 = orgDateInt + 100000
                ' Rebuilt as MM/dd/yyyy to match the en-US format used to parse it, so "20350301"
                ' becomes "03/01/2035".
                ExpYear10 = Mid(ExpYear10, 5, 2) & "/" & Mid(ExpYear10, 7, 2) & "/" & Mid(ExpYear10, 1, 4)
                dtpEDate_ExtDate.Value = Convert.ToDateTime(ExpYear10, dtfi)
            End If
        Catch ex As Exception
            Dim LOG As New clsLogs.clsLogs
            LOG.WriteErrLog(clsLogs.clsLogs.ErrCode.VB, "frmBlock - CountExpiryDate :" & ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Writes the picked date as yyyyMMdd to Cards.Expiry_Date when grid column 2 of row icnt is
    ''' not "-", and to CP_Card.ExpiryDate when column 5 is not "-". Each updated table also gets
    ''' SendBit "1". The date comes from the picker, not from the grid cells. A failed first update
    ''' only shows a message, and the second update still runs.
    ''' </summary>
    Private Sub SaveExpiryDate(ByVal CardNo As String, ByVal icnt As Integer)
        Dim Query As String
        Dim Db As New clsDB.clsDatabase

        Db.DBServer = DBPath

        Query = Nothing

        Try
            If dgvExtend.Rows(icnt).Cells(2).Value <> "-" Then
                Query = "UPDATE Cards SET Expiry_Date ='" & dtpEDate_ExtDate.Value.ToString("yyyyMMdd").Trim & "', SendBit='1' WHERE CardNo = '" & Replace(CardNo.Trim, "'", "''") & "'"

                If Not Db.ExecuteSQLCommand(Query) Then
                    MsgBox("Unable to update card record into the database", MsgBoxStyle.Exclamation, frmTitle)
                End If


            End If
            If dgvExtend.Rows(icnt).Cells(5).Value <> "-" Then
                Query = "UPDATE CP_Card SET ExpiryDate ='" & dtpEDate_ExtDate.Value.ToString("yyyyMMdd").Trim & "', SendBit='1' WHERE CardNo = '" & Replace(CardNo.Trim, "'", "''") & "'"

                If Not Db.ExecuteSQLCommand(Query) Then
                    MsgBox("Unable to update card record into the database", MsgBoxStyle.Exclamation, frmTitle)
                End If

            End If

        Catch ex As Exception
            LOG.WriteErrLog(clsLogs.clsLogs.ErrCode.DATABASE, "frmBlock - SaveExpiryDate : " & ex.Message)
        Finally
            Db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Shared by both option buttons. It shows the panel of the checked button and hides the other;
    ''' choosing the fixed date also resets the month count to 1.
    ''' </summary>
    Private Sub rbtnDate_ExtDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnDate_ExtDate.CheckedChanged, rbtnPeriod_ExtDate.CheckedChanged
        If rbtnDate_ExtDate.Checked Then
            PnlPeriod_ExtDate.Visible = False
            nudMonth_ExtDate.Value = 1
            pnlDate_ExtDate.Visible = True
        ElseIf rbtnPeriod_ExtDate.Checked Then
            PnlPeriod_ExtDate.Visible = True
            pnlDate_ExtDate.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Keeps the picker off past days: a date before today is moved to tomorrow, so picking 5 March
    ''' on 10 March gives 11 March. Today itself passes, since its value is not earlier than today's
    ''' midnight. Setting the value fires this handler again, but tomorrow then passes the check.
    ''' </summary>
    Private Sub dtpEDate_ExtDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpEDate_ExtDate.ValueChanged
        Dim dt As Date = Now.Date

        If dt > dtpEDate_ExtDate.Value Then
            dtpEDate_ExtDate.Value = dt.AddDays(1)
        End If
    End Sub
#End Region

End Class
