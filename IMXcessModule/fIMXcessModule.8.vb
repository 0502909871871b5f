' Builds report queries from the report controls and opens them in a modal fRptViewer, keeps the
' card-number range combos in order, and records audit rows. btnReport_Display_Click picks a SQL
' text by report type and passes it to the viewer with DBPath and a 1-based report number. The two
' card-number handlers only touch the combos. AuditTrail writes one row through clsDB.clsDatabase
' and reports failures through mLog.
Partial Public Class fIMXcessModule
    Inherits System.Windows.Forms.Form

    ' report form 


#Region "IMX REPORT"

    ''' <summary>
    ''' The query is chosen by cboReport_Type.SelectedIndex, from 0 to 5. Any other index leaves
    ''' sSQL as an empty string, and the viewer still opens with it.
    ''' </summary>
    Private Sub btnReport_Display_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReport_Display.Click
        Dim sSQL As String
        Dim sCardType As String

        sSQL = ""
        sCardType = ""
        Select Case cboReport_Type.SelectedIndex
            Case 0 ' New
                ' Dates are formatted year first as eight digits, so comparing them as text
                ' matches calendar order. Both ends of the range are inclusive.
                sSQL = "SELECT Issued_Date, Issued_Time, Card_Type, CardNo, Staff_ID, Managed_CardNo, Issued_By " & _
                       "FROM IMX_Cards " & _
                       "WHERE (Issued_Date >= '" & dtpReport_IssuedDateFrom.Value.ToString("yyyyMMdd") & "' AND " & _
                       "Issued_Date <= '" & dtpReport_IssuedDateTo.Value.ToString("yyyyMMdd") & "')"

                ' Index 0 of the card-type combo adds no filter. Any higher index is turned into a
                ' code by GetCardTypeCode and added as an extra AND condition.
                If cboReport_CardType.SelectedIndex > 0 Then
                    sCardType = GetCardTypeCode(cboReport_CardType.SelectedIndex)
                    sSQL = sSQL & " AND (Card_Type = '" & sCardType & "')"
                End If

                sSQL = sSQL & " ORDER BY Issued_Date, CardNo"

            Case 1 '"Block"
                ' This report filters on Blocked_Date, but it sorts by Issued_Date like the other
                ' dated reports.
                sSQL = "SELECT Blocked_Date, Blocked_Time, Issued_Date, Issued_Time, Card_Type, CardNo, Staff_ID, Issued_By, Blocked_By " & _
                       "FROM IMX_BlockCards " & _
                       "WHERE (Blocked_Date >= '" & dtpReport_IssuedDateFrom.Value.ToString("yyyyMMdd") & "' AND " & _
                       "Blocked_Date <= '" & dtpReport_IssuedDateTo.Value.ToString("yyyyMMdd") & "')"

                If cboReport_CardType.SelectedIndex > 0 Then
                    sCardType = GetCardTypeCode(cboReport_CardType.SelectedIndex)
                    sSQL = sSQL & " AND (Card_Type = '" & sCardType & "')"
                End If

                sSQL = sSQL & " ORDER BY Issued_Date, CardNo"
            Case 2 ' "Recycle"
                ' History rows are filtered by issue date, not by the recycle, block or unblock
                ' dates.
                sSQL = "SELECT Issued_Date, Issued_Time, Card_Type, CardNo, Staff_ID, Issued_By, Recycled_Date, Recycled_Time, Recycled_By, Blocked_Date, Blocked_Time, Blocked_By, Unblocked_Date, Unblocked_Time, Unblocked_By, Remarks " & _
                       "FROM IMX_CardsHistory " & _
                       "WHERE (Issued_Date >= '" & dtpReport_IssuedDateFrom.Value.ToString("yyyyMMdd") & "' AND " & _
                       "Issued_Date <= '" & dtpReport_IssuedDateTo.Value.ToString("yyyyMMdd") & "')"

                If cboReport_CardType.SelectedIndex > 0 Then
                    sCardType = GetCardTypeCode(cboReport_CardType.SelectedIndex)
                    sSQL = sSQL & " AND (Card_Type = '" & sCardType & "')"
                End If

                sSQL = sSQL & " ORDER BY Issued_Date, CardNo"
            Case 3 ' "Not Issued Cards"
                ' The date pickers and card type are ignored here. The query keeps cards that have
                ' a non-empty serial and IMX_Mgmt '0', and it has no ORDER BY.
                sSQL = "SELECT Cards.CardNo, Personnel.Name AS [Staff Name] , Position.PostDesc, Department.DeptDesc " & _
                        "FROM Cards INNER JOIN Personnel " & _
                         "ON Cards.StaffNo = Personnel.StaffNo INNER JOIN Position " & _
                         "ON Personnel.PostTag = Position.PostTag INNER JOIN Department " & _
                         "ON Personnel.DeptTag = Department.DeptTag INNER JOIN IMX_CardSerial " & _
                         "ON Cards.CardNo = IMX_CardSerial.CardNo " & _
                        "WHERE (IMX_CardSerial.CardSerialNo <> '') AND (Cards.IMX_Mgmt = '0')"

            Case 4 '"MAIS Cards"
                ' This is the same join as the previous case but with IMX_Mgmt '1', and it returns
                ' only card numbers, sorted.
                sSQL = "SELECT Cards.CardNo " & _
                        "FROM Cards INNER JOIN IMX_CardSerial " & _
                         "ON Cards.CardNo = IMX_CardSerial.CardNo " & _
                        "WHERE (Cards.IMX_Mgmt = N'1') AND (IMX_CardSerial.CardSerialNo <> N'') " & _
                        "ORDER BY Cards.CardNo"


            Case 5 '"Floor Allowance"
                ' The card-number range comes from the two combos and is compared as text. Both
                ' combos need a selected item, or SelectedItem.ToString throws.
                sSQL = "SELECT IMX_FlrSelection.CardNo, Personnel.Name AS [StaffName], " & _
                       "FlrSelection.Flr01 AS [Flr_Selection]   " & _
                       "FROM IMX_FlrSelection INNER JOIN FlrSelection " & _
                       "ON IMX_FlrSelection.FlrSelTag = FlrSelection.FlrSelTag INNER JOIN Cards " & _
                       "ON IMX_FlrSelection.CardNo = Cards.CardNo INNER JOIN Personnel " & _
                       "ON Cards.StaffNo = Personnel.StaffNo " & _
                       "WHERE (IMX_FlrSelection.CardNo >= '" & cboReport_CardNoFrom.SelectedItem.ToString & "' AND " & _
                       "IMX_FlrSelection.CardNo <= '" & cboReport_CardNoTo.SelectedItem.ToString & "') " & _
                       "ORDER BY IMX_FlrSelection.CardNo"

        End Select

        fReportViewer = New fRptViewer

        ' load parameters
        fReportViewer.DBPath = DBPath
        ' The viewer numbers reports from 1, so "New" (index 0) is sent as 1 and "Floor Allowance"
        ' (index 5) as 6.
        fReportViewer.ReportType = cboReport_Type.SelectedIndex + 1
        fReportViewer.ReportQuery = sSQL

        ' load report obj
        fReportViewer.ShowDialog(Me)
        ' ShowDialog blocks until the viewer closes. A form shown modally is not disposed on
        ' close, so it is disposed here.
        fReportViewer.Dispose()
    End Sub

    Private Sub cboReport_CardNoFrom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboReport_CardNoFrom.SelectedIndexChanged
        ' If From moves past To, To is raised to match. For example, From index 5 and To index 3
        ' makes To 5, so the range never runs backwards.
        If cboReport_CardNoFrom.SelectedIndex > cboReport_CardNoTo.SelectedIndex Then
            cboReport_CardNoTo.SelectedIndex = cboReport_CardNoFrom.SelectedIndex
        End If
    End Sub

    Private Sub cboReport_CardNoTo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboReport_CardNoTo.SelectedIndexChanged
        ' To cannot go below From. Setting it here raises this handler again, but the indexes are
        ' then equal, so the handler stops.
        If cboReport_CardNoTo.SelectedIndex < cboReport_CardNoFrom.SelectedIndex Then
            cboReport_CardNoTo.SelectedIndex = cboReport_CardNoFrom.SelectedIndex
        End If
    End Sub

#End Region

#Region "Audit Trail"

    ''' <summary>
    ''' Values are inserted by position, so their order must match the AuditTrail table's columns.
    ''' The date is yyyyMMdd and the time is HHmmss, both local time. Single quotes in the user,
    ''' description, host name and action are doubled so they stay inside the SQL literals.
    ''' </summary>
    Private Sub AuditTrail(ByVal Desc As String, ByVal Action As String)
        Dim db As clsDB.clsDatabase
        Dim ssql As String

        Dim sHostName As String

        sHostName = My.Computer.Name

        ssql = "INSERT INTO AuditTrail VALUES ('" & Date.Now.ToString("yyyyMMdd") & "', '" & _
                                                              Date.Now.ToString("HHmmss") & "', '" & _
                                                              Replace(CurrentLoginUser, "'", "''") & "', '" & _
                                                              Replace(Desc, "'", "''") & "','" & _
                                                              Replace(sHostName, "'", "''") & "','" & _
                                                              "fIMXcessModule','" & _
                                                              Replace(Action, "'", "''") & "')"

        db = New clsDB.clsDatabase

        db.DBServer = DBPath

        Try
            ' A False result shows a message box and logs the full statement. An exception is only
            ' logged, with no message box.
            If db.ExecuteSQLCommand(ssql) = False Then
                MsgBox("Unable to insert data into Audit Trail", MsgBoxStyle.Critical, "fIMXcessModule")
                mLog.WriteErrLog(clsLogs.clsLogs.iErrSeverity.Errors, "frmMain - AuditTrail : Failed to insert info to AuditTrail table <" & ssql & ">")
            End If
        Catch ex As Exception
            mLog.WriteErrLog(clsLogs.clsLogs.iErrSeverity.Errors, "frmMain - AuditTrail : " & ex.Message)
        Finally
            ' The database is closed whether the insert succeeds, fails or throws.
            db.Close()
        End Try
    End Sub

#End Region

End Class
