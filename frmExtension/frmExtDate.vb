' Lets an operator extend the expiry date of access cards or car park cards, with the mode chosen
' by the form's title, either "Cards Expiry Date" or "Car Park Expiry Date". A filter combo and a
' month combo build a WHERE fragment in FilterCond that PopulateDataGrid_DateExt uses to list
' matching cards, showing stored yyyyMMdd dates as dd/MM/yyyy. On Save, each selected row gets a
' new date worked out in the date picker, either a fixed date (ProcDate) or the current expiry
' plus a number of months (ProcPeriodDate with CountExpiryDate), capped at ten years past the old
' expiry. The picker then drives SaveExpiryDate, which updates the card and adds an audit row, and
' SaveExtExpDate records the old and new dates in a history table. DBPath and User must be set
' before the form loads, because Load already runs a query.
Imports clsDB.clsDatabase
Imports System.Data
Imports System.Data.SqlClient
Imports System.Globalization

Public Class frmExtDate

    ''' <summary>
    ''' DBPath is handed to every clsDatabase as its DBServer; User is written into each AuditTrail
    ''' row.
    ''' </summary>
    Public DBPath, User As String

    ''' <summary>
    ''' Written by Filter_Cards or Filter_CPark and read right after by PopulateDataGrid_DateExt; a
    ''' filter index outside 0 to 2 leaves the previous value in place.
    ''' </summary>
    Dim FilterCond As String = Nothing
    Dim LOG As New clsLogs.clsLogs
    Dim FrmTitle As String = "MAIS 2 Client"


    ''' <summary>
    ''' Loads the picker from the current row's fourth cell, which holds dd/MM/yyyy once the grid is
    ''' filled; the three Mid pieces reorder it to MM/dd/yyyy, so "07/03/2031" becomes "03/07/2031"
    ''' for the en-US parse.
    ''' </summary>
    Private Sub ShowExpiryDate()
        Dim dt As System.Globalization.DateTimeFormatInfo = New System.Globalization.CultureInfo("en-US", False).DateTimeFormat
        Dim MyDate As String = CStr(dgvInfo_ExtDate.CurrentRow.Cells(3).Value)
        MyDate = Mid(MyDate, 4, 3) & Mid(MyDate, 1, 3) & Mid(MyDate, 7, 4)
        dtpEDate_ExtDate.Value = Convert.ToDateTime(MyDate, dt)
    End Sub

    Private Sub Filter_Cards()
        Try

            ' Expiry columns hold yyyyMMdd text, so comparing them with these strings as text
            ' orders them the same way as comparing dates.
            Dim FromDate As String = Date.Now.ToString("yyyyMMdd")
            ' Month combo index 0 means one month ahead, index 1 two months, and so on; for
            ' example, index 2 on the 10th of a month gives the 10th three months later as the
            ' upper bound.
            Dim EndDate As String = DateAdd(DateInterval.Month, cbbMonth_ExtDate.SelectedIndex + 1, Date.Now).ToString("yyyyMMdd")

            ' Index 0 lists cards expiring within the window plus those already expired, index 1
            ' only expired ones, and index 2 only the window.
            If cbbFilter_ExtDate.SelectedIndex = 0 Then
                ' There is no WHERE here because the Cards query adds its own and wraps this
                ' fragment in parentheses, which keeps the OR from escaping the TMP exclusion.
                FilterCond = "  (Cards.Expiry_Date >= '" & FromDate & "' AND Cards.Expiry_Date <= '" & EndDate & "') OR Cards.Expiry_Date < '" & FromDate & "' "

            ElseIf cbbFilter_ExtDate.SelectedIndex = 1 Then
                FilterCond = "  Cards.Expiry_Date < '" & FromDate & "' "

            ElseIf cbbFilter_ExtDate.SelectedIndex = 2 Then
                FilterCond = "  (Cards.Expiry_Date >= '" & FromDate & "' AND Cards.Expiry_Date <= '" & EndDate & "') "
            End If

        Catch ex As Exception
            LOG.WriteErrLog(errLogLevel.Err_Level_0, "frmExtension - Filter_Cards : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same three filters as Filter_Cards, applied to CP_Card.ExpiryDate, but each fragment carries
    ''' its own WHERE because the car park query has no other condition.
    ''' </summary>
    Private Sub Filter_CPark()
        Try

            Dim FromDate As String = Date.Now.ToString("yyyyMMdd")
            Dim EndDate As String = DateAdd(DateInterval.Month, cbbMonth_ExtDate.SelectedIndex + 1, Date.Now).ToString("yyyyMMdd")

            If cbbFilter_ExtDate.SelectedIndex = 0 Then
                FilterCond = " WHERE (CP_Card.ExpiryDate >= '" & FromDate & "' AND CP_Card.ExpiryDate <= '" & EndDate & "') OR CP_Card.ExpiryDate < '" & FromDate & "' "

            ElseIf cbbFilter_ExtDate.SelectedIndex = 1 Then
                FilterCond = " WHERE CP_Card.ExpiryDate < '" & FromDate & "' "

            ElseIf cbbFilter_ExtDate.SelectedIndex = 2 Then
                FilterCond = " WHERE (CP_Card.ExpiryDate >= '" & FromDate & "' AND CP_Card.ExpiryDate <= '" & EndDate & "') "
            End If

        Catch ex As Exception
            LOG.WriteErrLog(errLogLevel.Err_Level_0, "frmExtension - Filter_CPark : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the query for the current mode and rewrites the returned table in place before binding
    ''' it, so the grid shows display strings rather than raw column values.
    ''' </summary>
    Private Sub PopulateDataGrid_DateExt()
        Dim MyDB As New clsDB.clsDatabase
        Dim SQLstr As String = Nothing
        Dim ds As New DataSet

        MyDB.DBServer = DBPath

        Try
            ' The title decides the mode; with any other title SQLstr stays Nothing.
            If Me.Text = ("Cards Expiry Date") Then
                Filter_Cards()
                ' Column order matters: the post-processing below addresses columns by index, with
                ' Name at 1 and Expiry Date at 3, and the save code reads the card number from
                ' cell 0 and the expiry from cell 3.
                SQLstr = "SELECT Cards.CardNo AS [Card No], Personnel.Name AS [Name], Cards.CardType AS [Card Type], " & _
                         "Cards.Expiry_Date AS [Expiry Date] " & _
                         "FROM Cards LEFT OUTER JOIN Personnel ON Cards.StaffNo = Personnel.StaffNo " & _
                         "WHERE Cards.CardType <> 'TMP' AND (" & FilterCond & ") " & _
                         "ORDER BY Cards.CardNo "

            ElseIf Me.Text = ("Car Park Expiry Date") Then
                Filter_CPark()
                ' Here index 2 is StartDate and index 3 is ExpiryDate; the inner joins leave out
                ' car park cards with no Cards row or no Personnel row.
                SQLstr = "SELECT CP_Card.CardNo, Personnel.Name as [Name], CP_Card.StartDate, CP_Card.ExpiryDate" & _
                         " FROM CP_Card INNER JOIN Cards ON CP_Card.CardNo = Cards.CardNo " & _
                         " JOIN Personnel ON Cards.StaffNo = Personnel.StaffNo " & _
                         FilterCond & _
                         "ORDER BY CP_Card.CardNo "
            End If
            If MyDB.ExecuteSQLTable(SQLstr, ds) = True Then
                Dim m_dataTable As DataTable
                m_dataTable = ds.Tables(0)
                If m_dataTable.Rows.Count > 0 Then
                    For i As Integer = 0 To m_dataTable.Rows.Count - 1
                        For j As Integer = 0 To m_dataTable.Columns.Count - 1
                            ' For Cards, a null name or a name of "_" is shown blank.
                            If j = 1 And Me.Text = "Cards Expiry Date" Then
                                If m_dataTable.Rows(i)(j) Is Convert.DBNull Then
                                    m_dataTable.Rows(i)(j) = ""
                                ElseIf m_dataTable.Rows(i)(j) = "_" Then
                                    m_dataTable.Rows(i)(j) = ""
                                End If
                            ElseIf j = 3 And Me.Text = "Cards Expiry Date" Then
                                ' yyyyMMdd becomes dd/MM/yyyy, for example "20310705" becomes
                                ' "05/07/2031"; ProcDate and ProcPeriodDate rely on this layout
                                ' when they read cell 3 back.
                                m_dataTable.Rows(i)(j) = Mid(CStr(m_dataTable.Rows(i)(j)), 7, 2) & "/" & Mid(CStr(m_dataTable.Rows(i)(j)), 5, 2) & "/" & Mid(CStr(m_dataTable.Rows(i)(j)), 1, 4)
                            ElseIf (j = 2 Or j = 3) And Me.Text = "Car Park Expiry Date" Then
                                ' Car park start and expiry dates get the same reformat.
                                m_dataTable.Rows(i)(j) = Mid(CStr(m_dataTable.Rows(i)(j)), 7, 2) & "/" & Mid(CStr(m_dataTable.Rows(i)(j)), 5, 2) & "/" & Mid(CStr(m_dataTable.Rows(i)(j)), 1, 4)
                            Else
                                ' Every other column has nulls blanked and text trimmed.
                                If m_dataTable.Rows(i)(j) Is Convert.DBNull Then
                                    m_dataTable.Rows(i)(j) = ""
                                Else
                                    m_dataTable.Rows(i)(j) = Trim(CStr(m_dataTable.Rows(i)(j)))
                                End If
                            End If
                        Next
                    Next
                End If
                m_dataTable = Nothing
                ' Binds the edited table; m_dataTable was only a second reference to it.
                dgvInfo_ExtDate.DataSource = ds.Tables(0)
            Else
                MsgBox("Unable to retrieve data from database.", MsgBoxStyle.Critical, FrmTitle)
                If Me.Text = ("Cards Expiry Date") Then
                    LOG.WriteErrLog(errLogLevel.Err_Level_0, "frmExtDate - PopulateDataGrid_DateExt : Failed to retrieve info from Cards table <" & SQLstr & ">")
                ElseIf Me.Text = ("Car Park Expiry Date") Then
                    LOG.WriteErrLog(errLogLevel.Err_Level_0, "frmExtDate - PopulateDataGrid_DateExt : Failed to retrieve info from CP_Card table <" & SQLstr & ">")
                End If
                ' Exit Sub still runs the Finally block, so the connection is closed on every
                ' path.
                Exit Sub
            End If

        Catch ex As Exception
            LOG.WriteErrLog(errLogLevel.Err_Level_0, "frmExtDate - PopulateDataGrid_DateExt :" & ex.Message)
        Finally
            MyDB.Close()
        End Try

    End Sub

    Public Function PopulateStaffNo(ByVal CardNo As String) As String
        Dim mySQL As String
        Dim mydb As New clsDB.clsDatabase
        Dim myarray As New ArrayList
        Dim fldval() As String
        Dim RtnStaffNo As String = Nothing

        mydb.DBServer = DBPath

        Try
            ' This returns the StaffNo the card is issued to, which is empty for a card with no
            ' staff. It returns Nothing when no card matches or when the query fails.
            mySQL = "SELECT Cards.StaffNo FROM Cards WHERE Cards.CardNo = @CardNo"

            ' Returning inside Try still runs Finally, so the connection is closed here too.
            If mydb.ExecuteSQLQuery(mySQL, myarray, New SqlParameter("@CardNo", CardNo)) = False Then
                MsgBox("Unable to retrieve staff name from personnel table.", MsgBoxStyle.Critical, FrmTitle)
                Return Nothing
            End If

            If myarray.Count > 0 Then
                ' Each array item is treated as a "|"-separated row, and only the first field of
                ' the first item is used.
                fldval = Split(CStr(myarray.Item(0)), "|")
                RtnStaffNo = fldval(0).Trim

            End If

        Catch ex As Exception
            ' After an exception is logged, the method falls through and returns RtnStaffNo, which
            ' is still Nothing.
            LOG.WriteErrLog(errLogLevel.Err_Level_0, "frmExtDate - PopulateStfName : " & ex.Message)
        Finally
            mydb.Close()
        End Try
        Return RtnStaffNo
    End Function

    ''' <summary>
    ''' Fixed-date mode gives every selected card the picker's date, unless that date is more than
    ''' ten years past the card's current expiry, in which case it is cut back to exactly ten years
    ''' past it.
    ''' </summary>
    Private Sub ProcDate()
        Try
            Dim cardNo As String
            Dim CardType As String = Nothing
            Dim NewDate As String
            Dim staffNo As String
            Dim ExtDateStr As String
            Dim dt As System.Globalization.DateTimeFormatInfo = New System.Globalization.CultureInfo("en-US", False).DateTimeFormat
            Dim ChosenDate As String
            Dim Remark As String
            Dim i, OldExtDate As Integer

            ' Captured once because the cap below overwrites the picker; assigning the string back
            ' to Value turns it into a Date again using the same current culture that CStr used.
            ChosenDate = CStr(dtpEDate_ExtDate.Value)
            Remark = txtExtDate_Remark.Text.Trim
            ' The Try wraps the whole loop, so an exception on one row stops the rows after it,
            ' while earlier rows stay saved.
            For i = 0 To dgvInfo_ExtDate.SelectedRows.Count - 1

                cardNo = dgvInfo_ExtDate.SelectedRows.Item(i).Cells(0).Value.ToString.Trim

                ExtDateStr = dgvInfo_ExtDate.SelectedRows.Item(i).Cells(3).Value
                ' dd/MM/yyyy becomes yyyyMMdd so it can be compared as an integer.
                ExtDateStr = Mid(ExtDateStr, 7, 4) & Mid(ExtDateStr, 4, 2) & Mid(ExtDateStr, 1, 2)
                OldExtDate = CInt(ExtDateStr)

                ' Adding 100000 to a yyyyMMdd integer adds ten to the year, so a difference above
                ' 100000 means more than ten years ahead; for example, old 20200315 and chosen
                ' 20300316 differ by 100001.
                If CInt(dtpEDate_ExtDate.Value.ToString("yyyyMMdd")) - OldExtDate > 100000 Then
                    MsgBox("CardNo: " & cardNo & " - This record extended date cannot over than 10 years.", MsgBoxStyle.Critical, FrmTitle)
                    ExtDateStr = CStr(OldExtDate + 100000)
                    ' The capped value is rebuilt as MM/dd/yyyy for the en-US parse, so 20300315
                    ' becomes "03/15/2030".
                    ExtDateStr = Mid(ExtDateStr, 5, 2) & "/" & Mid(ExtDateStr, 7, 2) & "/" & Mid(ExtDateStr, 1, 4)

                    dtpEDate_ExtDate.Value = Convert.ToDateTime(ExtDateStr, dt)
                Else
                    dtpEDate_ExtDate.Value = ChosenDate.Trim
                End If

                ' Must follow the picker update, because SaveExpiryDate writes whatever date the
                ' picker holds; the picker's ValueChanged handler has already moved any past date
                ' to tomorrow.
                SaveExpiryDate(cardNo)

                ' The staff number is the card's own, not looked up by the displayed name.
                staffNo = PopulateStaffNo(cardNo)

                NewDate = dtpEDate_ExtDate.Value.ToString("yyyyMMdd")
                ' DAC or CPA tags the history row with the mode.
                If Me.Text = ("Cards Expiry Date") Then
                    CardType = "DAC"
                ElseIf Me.Text = "Car Park Expiry Date" Then
                    CardType = "CPA"
                End If

                ' The history row stores the old expiry as yyyyMMdd next to the new date; when
                ' staffNo is Nothing, StaffNo.Trim in SaveExtExpDate throws and its Catch logs it,
                ' so no history row is written for that card.
                SaveExtExpDate(cardNo, staffNo, CStr(OldExtDate), NewDate, CardType, Remark)

            Next
        Catch ex As Exception
            LOG.WriteErrLog(errLogLevel.Err_Level_0, "frmExtDate - ProcDate : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Period mode loads each selected card's current expiry into the picker, lets CountExpiryDate
    ''' add the chosen months under the ten-year cap, then saves and records the result with the
    ''' same steps as ProcDate.
    ''' </summary>
    Private Sub ProcPeriodDate()
        Try
            Dim cardNo, UpdDate, NewDate, Remark As String
            Dim staffNo As String
            Dim ExtDateStr As String
            Dim CardType As String = Nothing
            Dim dt As System.Globalization.DateTimeFormatInfo = New System.Globalization.CultureInfo("en-US", False).DateTimeFormat
            Dim i As Integer

            Remark = txtExtDate_Remark.Text.Trim

            For i = 0 To dgvInfo_ExtDate.SelectedRows.Count - 1
                ExtDateStr = dgvInfo_ExtDate.SelectedRows.Item(i).Cells(3).Value
                ' This swaps dd/MM/yyyy to MM/dd/yyyy for the en-US parse, so "25/12/2024" becomes
                ' "12/25/2024". The picker's ValueChanged handler moves any date before today to
                ' tomorrow. An expired card therefore gets its months counted from tomorrow, so
                ' UpdDate keeps the true current expiry, taken before that change.
                ExtDateStr = Mid(ExtDateStr, 4, 3) & Mid(ExtDateStr, 1, 3) & Mid(ExtDateStr, 7, 4)
                UpdDate = Convert.ToDateTime(ExtDateStr, dt).ToString("yyyyMMdd")
                dtpEDate_ExtDate.Value = Convert.ToDateTime(ExtDateStr, dt)

                cardNo = dgvInfo_ExtDate.SelectedRows.Item(i).Cells(0).Value.ToString.Trim

                ' Works on the picker in place, so it must run after the picker is loaded and
                ' before SaveExpiryDate reads it.
                CountExpiryDate(cardNo)

                SaveExpiryDate(cardNo)

                staffNo = PopulateStaffNo(cardNo)

                NewDate = dtpEDate_ExtDate.Value.ToString("yyyyMMdd")

                If Me.Text = ("Cards Expiry Date") Then
                    CardType = "DAC"
                ElseIf Me.Text = "Car Park Expiry Date" Then
                    CardType = "CPA"
                End If

                SaveExtExpDate(cardNo, staffNo, UpdDate, NewDate, CardType, Remark)


            Next
        Catch ex As Exception
            Dim LOG As New clsLogs.clsLogs
            LOG.WriteErrLog(errLogLevel.Err_Level_0, "frmExtDate - ProcPeriodDate :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Adds the month count to the picker's date and caps the result at ten years past its starting
    ''' value, using the same yyyyMMdd integer test as ProcDate.
    ''' </summary>
    Private Sub CountExpiryDate(ByVal CardNo As String)
        Try
            Dim OldExpiryDate As Integer
            Dim dt As System.Globalization.DateTimeFormatInfo = New System.Globalization.CultureInfo("en-US", False).DateTimeFormat
            Dim temp As String

            OldExpiryDate = CInt(dtpEDate_ExtDate.Value.ToString("yyyyMMdd"))

            ' The text is parsed rather than Value, so an empty or non-numeric entry makes CDbl
            ' throw; the Catch logs it and the picker keeps the base date, which the caller then
            ' saves unchanged.
            If CDbl(nudMonth_ExtDate.Text.Trim) <> 0 Then
                ' AddMonths keeps the day where it can and otherwise uses the last day of the
                ' target month, so the 31st plus one month can land on the 30th.
                dtpEDate_ExtDate.Value = dtpEDate_ExtDate.Value.AddMonths(CInt(nudMonth_ExtDate.Text.Trim))
            End If

            ' For counts up to 120, AddMonths moves the date by at most ten years, a difference of
            ' at most 100000, so this test only trips for larger counts.
            If CInt(dtpEDate_ExtDate.Value.ToString("yyyyMMdd")) - OldExpiryDate > 100000 Then
                MsgBox("CardNo: " & CardNo & " - This record extended date cannot over than 10 years.", MsgBoxStyle.Critical, FrmTitle)
                temp = CStr(OldExpiryDate + 100000)
                ' MM/dd/yyyy for the en-US parse, as in ProcDate.
                temp = Mid(temp, 5, 2) & "/" & Mid(temp, 7, 2) & "/" & Mid(temp, 1, 4)

                dtpEDate_ExtDate.Value = Convert.ToDateTime(temp, dt)
            End If

        Catch ex As Exception
            Dim LOG As New clsLogs.clsLogs
            LOG.WriteErrLog(errLogLevel.Err_Level_0, "frmExtDate - CountExpiryDate :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the picker's date as yyyyMMdd to the expiry column for the current mode, sets SendBit
    ''' to '0', and adds an audit row only when the update succeeded.
    ''' </summary>
    Private Sub SaveExpiryDate(ByVal CardNo As String)
        Dim MyDB As New clsDB.clsDatabase
        Dim SQLstr As String = Nothing

        MyDB.DBServer = DBPath
        Try
            If Me.Text = ("Cards Expiry Date") Then
                ' Quotes in the card number are doubled so it stays inside the SQL string literal.
                SQLstr = "UPDATE Cards SET Expiry_Date ='" & dtpEDate_ExtDate.Value.ToString("yyyyMMdd").Trim & "', SendBit='0'" & _
                       " WHERE CardNo = '" & Replace(CardNo.Trim, "'", "''") & "'"

            ElseIf Me.Text = "Car Park Expiry Date" Then
                SQLstr = "UPDATE CP_Card SET ExpiryDate ='" & dtpEDate_ExtDate.Value.ToString("yyyyMMdd").Trim & "', SendBit='0'" & _
                       " WHERE CardNo = '" & Replace(CardNo.Trim, "'", "''") & "'"
            End If

            If MyDB.ExecuteSQLCommand(SQLstr) = False Then
                MsgBox("Unable to update card record into the database", MsgBoxStyle.Exclamation, FrmTitle)
                If Me.Text = ("Cards Expiry Date") Then
                    LOG.WriteErrLog(errLogLevel.Err_Level_0, "frmCards - SaveExpiryDate : Failed to update info to Cards table <" & SQLstr & ">")
                ElseIf Me.Text = ("Car Park Expiry Date") Then
                    LOG.WriteErrLog(errLogLevel.Err_Level_0, "frmCards - SaveExpiryDate : Failed to update info to CaP_Card table <" & SQLstr & ">")
                End If
                ' Returning here skips AuditTrail, and Finally still closes the connection.
                Exit Sub
            End If

            ' The table label passed is "Cards" in both modes.
            AuditTrail("Card <" & CardNo & ">", "Cards", "Expired Date Extension")

        Catch ex As Exception
            LOG.WriteErrLog(errLogLevel.Err_Level_0, "frmCards - SaveExpiryDate : " & ex.Message)
        Finally
            MyDB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Inserts by position with no column list, so the values go in this order: date as yyyyMMdd,
    ''' time as HHmmss, user, data, machine name, form and action, each text value with its quotes
    ''' doubled.
    ''' </summary>
    Private Sub AuditTrail(ByVal Data As String, ByVal Form As String, ByVal Action As String)
        Dim mySQL As String = "INSERT INTO AuditTrail VALUES ('" & Date.Now.ToString("yyyyMMdd") & "', '" & Date.Now.ToString("HHmmss") & "', '" & Replace(User, "'", "''") & "', '" & Replace(Data, "'", "''") & "','" & Replace(My.Computer.Name, "'", "''") & "','" & Replace(Form, "'", "''") & "','" & Replace(Action, "'", "''") & "')"

        ' Uses its own connection, separate from the caller's, and closes it in Finally.
        Dim mydb As New clsDB.clsDatabase
        mydb.DBServer = DBPath

        Try
            If mydb.ExecuteSQLCommand(mySQL) = False Then
                MsgBox("Unable to insert data into Audit Trail", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(errLogLevel.Err_Level_0, "frmMain - AuditTrail : Failed to insert info to AuditTrail table <" & mySQL & ">")
            End If
        Catch ex As Exception
            LOG.WriteErrLog(errLogLevel.Err_Level_0, "frmMain - AuditTrail : " & ex.Message)
        Finally
            mydb.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Appends one history row by position: card, staff number, old expiry, new expiry, card type
    ''' and remark, each with quotes doubled; CardNo, StaffNo, CardType and Remark are trimmed, so a
    ''' Nothing among them throws into the Catch, which only logs.
    ''' </summary>
    Public Sub SaveExtExpDate(ByVal CardNo As String, ByVal StaffNo As String, ByVal CurExpDate As String, ByVal ExtExpDate As String, ByVal CardType As String, ByVal Remark As String)
        Dim MyDB As New clsDB.clsDatabase
        Dim SQLstr As String

        MyDB.DBServer = DBPath
        Try
            SQLstr = "INSERT INTO ExtCardExpDateHist VALUES ('" & Replace(CardNo.Trim, "'", "''") & "', '" & Replace(StaffNo.Trim, "'", "''") & "', '" & Replace(CurExpDate, "'", "''") & "', '" & Replace(ExtExpDate, "'", "''") & "', '" & Replace(CardType.Trim, "'", "''") & "', '" & Replace(Remark.Trim, "'", "''") & "')"
            If MyDB.ExecuteSQLCommand(SQLstr) = False Then
                MsgBox("Unable to update or insert extend expiry  date to database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(errLogLevel.Err_Level_0, "frmExtension - SaveExtExpDate : Failed to insert info to ExtCardExpDateHist table <" & SQLstr & ">")
                Exit Sub
            End If
        Catch ex As Exception
            LOG.WriteErrLog(errLogLevel.Err_Level_0, "frmExtDate - SaveExtExpDate : " & ex.Message)
        Finally
            MyDB.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Lets digits and control keys such as Backspace through, and suppresses every other key by
    ''' setting Handled.
    ''' </summary>
    Private Sub txtDay_ExtDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If IsNumeric(e.KeyChar) = True Then
            e.Handled = False
        ElseIf Char.IsControl(e.KeyChar) = False Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Shared by both radio buttons; shows the panel for the checked mode and hides the other.
    ''' </summary>
    Private Sub rbtnDate_ExtDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnDate_ExtDate.CheckedChanged, rbtnPeriod_ExtDate.CheckedChanged
        If rbtnDate_ExtDate.Checked = True Then
            PnlPeriod_ExtDate.Visible = False
            pnlDate_ExtDate.Visible = True
        ElseIf rbtnPeriod_ExtDate.Checked = True Then
            PnlPeriod_ExtDate.Visible = True
            pnlDate_ExtDate.Visible = False
        End If
    End Sub

    Private Sub btnCanc_ExtDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCanc_ExtDate.Click
        Me.Close()
    End Sub

    Private Sub btnSave_ExtDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave_ExtDate.Click
        Try
            ' RowCount counts all grid rows, not selected ones; with rows but no selection, the
            ' Proc method loops zero times and the remaining steps still run.
            If dgvInfo_ExtDate.RowCount <= 0 Then
                MsgBox("There are no row(s) selected. Please select one or more row(s).", MsgBoxStyle.Critical, FrmTitle)
                Exit Sub
            End If

            ' With neither mode checked, nothing is saved and the form stays open.
            If rbtnPeriod_ExtDate.Checked = True Or rbtnDate_ExtDate.Checked = True Then
                If rbtnPeriod_ExtDate.Checked = True Then
                    ProcPeriodDate()
                ElseIf rbtnDate_ExtDate.Checked = True Then
                    ProcDate()
                End If

                ' Refreshes the grid, reminds the operator to send the card, then closes with
                ' DialogResult Abort for the caller to read.
                PopulateDataGrid_DateExt()
                MsgBox("Please remember to send the card to reader.", MsgBoxStyle.Information, FrmTitle)
                Me.DialogResult = System.Windows.Forms.DialogResult.Abort
                Me.Close()
                Exit Sub
            End If

        Catch ex As Exception
            LOG.WriteErrLog(errLogLevel.Err_Level_0, "frmExtDate - btnSave_ExtDate_Click :" & ex.Message)
        End Try


    End Sub

    Private Sub frmExtDate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Setting the index fires cbbFilter_ExtDate_SelectedIndexChanged, and that is what fills
        ' the grid the first time.
        cbbFilter_ExtDate.SelectedIndex = 0
    End Sub

    Private Sub dgvInfo_ExtDate_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvInfo_ExtDate.CellClick

        ' Shows the number of selected rows in the counter box; a click that clears the selection
        ' shows 0.
        If dgvInfo_ExtDate.SelectedRows.Count = 0 Then
            txtSelCard_ExtDate.Text = "0"
        ElseIf dgvInfo_ExtDate.SelectedRows.Count > 0 Then
            txtSelCard_ExtDate.Text = dgvInfo_ExtDate.SelectedRows.Count.ToString.Trim
        End If

    End Sub

    Private Sub cbbFilter_ExtDate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbbFilter_ExtDate.SelectedIndexChanged
        ' Expired-only filtering has no upper bound, so the month combo is hidden; otherwise it is
        ' reset to one month, which can fire cbbMonth_ExtDate_SelectedIndexChanged and load the
        ' grid once before the call below loads it again.
        If cbbFilter_ExtDate.SelectedIndex = 1 Then
            cbbMonth_ExtDate.Visible = False
        Else
            cbbMonth_ExtDate.SelectedIndex = 0
            cbbMonth_ExtDate.Visible = True
        End If
        PopulateDataGrid_DateExt()
    End Sub

    Private Sub cbbMonth_ExtDate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbbMonth_ExtDate.SelectedIndexChanged
        PopulateDataGrid_DateExt()
    End Sub

    ''' <summary>
    ''' Same digit and control key filter as txtDay_ExtDate_KeyPress.
    ''' </summary>
    Private Sub nudMonth_ExtDate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles nudMonth_ExtDate.KeyPress
        If IsNumeric(e.KeyChar) = True Then
            e.Handled = False
        ElseIf Char.IsControl(e.KeyChar) = False Then
            e.Handled = True
        End If
    End Sub

    Private Sub nudMonth_ExtDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudMonth_ExtDate.ValueChanged
        ' Caps the count at 120 months, ten years, matching the cap in CountExpiryDate; assigning
        ' 120 fires this handler again, which then does nothing.
        If nudMonth_ExtDate.Value > 120 Then
            MsgBox("The extended month cannot over than 120", MsgBoxStyle.Critical, FrmTitle)
            nudMonth_ExtDate.Value = 120
        End If
    End Sub

    Private Sub btnExtDate_Rpt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExtDate_Rpt.Click
        ' Opens the sorting report modally for the current mode and disposes it afterwards, since
        ' a form shown with ShowDialog is not disposed when it closes.
        Dim frm As New RptSorting
        frm.DBPath = DBPath

        If Me.Text = "Cards Expiry Date" Then
            frm.Text = "Sorting : Cards Expiry Date"
        ElseIf Me.Text = "Car Park Expiry Date" Then
            frm.Text = "Sorting : Car Park Expiry Date"
        End If

        frm.ShowDialog(Me)
        frm.Dispose()
    End Sub

    Private Sub dtpEDate_ExtDate_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtpEDate_ExtDate.ValueChanged
        Dim TodayDate As Date = Now.Date
        ' Any value before today, whether picked or set by code, becomes tomorrow, while a value
        ' on today itself is kept because TodayDate is midnight; the assignment fires this handler
        ' again, which then stops.
        If TodayDate > dtpEDate_ExtDate.Value Then
            dtpEDate_ExtDate.Value = TodayDate.AddDays(1)    'Add 1 day
        End If
    End Sub
End Class
