''' <summary>
''' A form that rebuilds, or purges, the stored results for car park visits whose entry and exit
''' records may not pair up, over one day, one month or a chosen date range. StartProcessing turns
''' the chosen mode into inclusive yyyyMMdd bounds, writes an audit entry, then either only calls
''' DeleteOldRecords or runs ProcessIncompleteRecords. ProcessIncompleteRecords clears the old
''' results, reads the in ("01") and out ("02") transactions sorted by staff, card, date and time,
''' and pairs each in with the following out. It saves every outcome through SaveProcessedRecords
''' and asks RetrieveNextDayTrans for the neighbouring day when a pair may cross the list's edge.
''' The fCP field, taken from the owner form on Load, supplies the database path, the log and the
''' audit trail, so Load must run before any processing.
''' </summary>
Public Class frmProcessIncompleteRecords
    Dim fCP As fCPark
    ''' <summary>
    ''' Built from en-US, so the DateTime values made with it follow the Gregorian calendar whatever
    ''' the machine's culture is.
    ''' </summary>
    Dim MyCalendar As Globalization.Calendar = Globalization.CultureInfo.CreateSpecificCulture("en-US").Calendar

    Private Sub btnProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcess.Click
        StartProcessing()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each radio change fires twice, once for the button being unchecked and once for the one
    ''' being checked, so the panel of the old mode is disabled and the panel of the new mode is
    ''' enabled.
    ''' </summary>
    Private Sub rdoButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoDaily.CheckedChanged, rdoRange.CheckedChanged, rdoMonthly.CheckedChanged
        If sender.Name = rdoDaily.Name Then
            pnlDaily.Enabled = rdoDaily.Checked
        ElseIf sender.Name = rdoRange.Name Then
            pnlRange.Enabled = rdoRange.Checked
        ElseIf sender.name = rdoMonthly.Name Then
            pnlMonthly.Enabled = rdoMonthly.Checked
        End If
    End Sub

#Region "Date Controls"
    Private Sub mtcDaily_Date_DateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles mtcDaily_Date.DateChanged
        ' StartProcessing slices this text by position (day at 1, month at 4, year at 7), so it
        ' depends on this dd/MM/yyyy layout.
        txtDaily_Date.Text = mtcDaily_Date.SelectionRange.Start.Date.ToString("dd/MM/yyyy")
    End Sub

    ''' <summary>
    ''' Keeps the range inside one month with start day not after end day; each assignment below
    ''' raises this handler again for the other picker, which then finds the pair consistent and
    ''' changes nothing more.
    ''' </summary>
    Private Sub dtpRange_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpRange_SDate.ValueChanged, dtpRange_EDate.ValueChanged
        Dim myFormatInfo As Globalization.DateTimeFormatInfo = _
                New Globalization.CultureInfo("en-US", False).DateTimeFormat
        Dim MaxDate As String
        If sender.Name = dtpRange_SDate.Name Then
            If dtpRange_SDate.Value.Day > dtpRange_EDate.Value.Day Or _
                dtpRange_SDate.Value.Month <> dtpRange_EDate.Value.Month Or _
                dtpRange_SDate.Value.Year <> dtpRange_EDate.Value.Year Then
                ' Start moved past the end day, e.g. start 18 Mar with end 10 Mar gives end 18
                ' Mar.
                If dtpRange_SDate.Value.Day > dtpRange_EDate.Value.Day Then
                    dtpRange_EDate.Value = dtpRange_SDate.Value
                Else
                    ' Moves the end into the start's month while keeping its day, clipped to that
                    ' month's length: start 10 Feb 2024 with end 31 Mar 2024 gives 29 days, so the
                    ' end becomes 29 Feb 2024; with end 20 Mar it becomes 20 Feb.
                    MaxDate = Date.DaysInMonth(dtpRange_SDate.Value.Year, dtpRange_SDate.Value.Month)
                    If dtpRange_EDate.Value.Day > CDbl(MaxDate) Then
                        ' Built as month/day/year text and parsed with en-US formatting so the
                        ' parts are read in that order.
                        dtpRange_EDate.Value = Convert.ToDateTime(CStr(dtpRange_SDate.Value.Month) & _
                                                  "/" & MaxDate & "/" & dtpRange_SDate.Value.Year, myFormatInfo)
                    Else
                        dtpRange_EDate.Value = Convert.ToDateTime(CStr(dtpRange_SDate.Value.Month) & _
                                                  "/" & dtpRange_EDate.Value.Day & "/" & dtpRange_SDate.Value.Year, myFormatInfo)
                    End If
                End If
            End If
        ElseIf sender.Name = dtpRange_EDate.Name Then
            If dtpRange_EDate.Value.Day < dtpRange_SDate.Value.Day Or _
                    dtpRange_EDate.Value.Month <> dtpRange_SDate.Value.Month Or _
                    dtpRange_EDate.Value.Year <> dtpRange_SDate.Value.Year Then
                ' End moved before the start day, so the start is pulled back to the end date
                ' itself.
                If dtpRange_EDate.Value.Day < dtpRange_SDate.Value.Day Then
                    dtpRange_SDate.Value = dtpRange_EDate.Value
                Else
                    MaxDate = Date.DaysInMonth(dtpRange_EDate.Value.Year, dtpRange_EDate.Value.Month)
                    If dtpRange_SDate.Value.Day > CDbl(MaxDate) Then
                        dtpRange_EDate.Value = Convert.ToDateTime(CStr(dtpRange_EDate.Value.Month) & _
                                                  "/" & MaxDate & "/" & dtpRange_EDate.Value.Year, myFormatInfo)
                    Else
                        ' Moves the start into the end's month, keeping the start's day, which is
                        ' at most the end's day here.
                        dtpRange_SDate.Value = Convert.ToDateTime(CStr(dtpRange_EDate.Value.Month) & _
                                                  "/" & dtpRange_SDate.Value.Day & "/" & dtpRange_EDate.Value.Year, myFormatInfo)
                    End If
                End If
            End If
        End If
    End Sub
#End Region

#Region "Processing Module"

#Region "Supporting Module"
    ''' <summary>
    ''' "P" shows progress and blocks Close and Process during processing, and "D" restores them.
    ''' Any other value changes nothing.
    ''' </summary>
    Private Sub SetPADControl(ByVal Mode As Char)
        If Mode = "P" Then
            Me.pnlPBar.Visible = True
            Me.btnClose.Enabled = False
            Me.btnProcess.Enabled = False
        ElseIf Mode = "D" Then
            Me.pnlPBar.Visible = False
            Me.btnClose.Enabled = True
            Me.btnProcess.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Looks one day forward or back from TDate (WhichDay 1 or -1) for the same staff and card and
    ''' returns the first row of the next day or the last row of the previous day in Record; returns
    ''' True only when the query succeeded and found at least one row, and leaves Record untouched
    ''' otherwise.
    ''' </summary>
    Private Function RetrieveNextDayTrans(ByVal TDate As String, ByVal StaffNo As String, ByVal CardNo As String, ByVal WhichDay As String, ByRef Record As String) As Boolean
        ' TDate must be yyyyMMdd, e.g. "20240131" gives 31 Jan 2024.
        Dim Rdate As DateTime = New DateTime(CInt(Mid(TDate, 1, 4)), CInt(Mid(TDate, 5, 2)), CInt(Mid(TDate, 7, 2)), MyCalendar)
        Dim TData As ArrayList = New ArrayList
        Dim DB As clsDB.clsDatabase = New clsDB.clsDatabase
        Dim SQLquery As String
        Dim TranSuccess As Boolean = False

        Try
            DB.DBServer = fCP.DBPath
            ' Adding days handles month and year ends, so 20240131 with WhichDay 1 queries
            ' 20240201.
            Rdate = Rdate.AddDays(CDbl(WhichDay))
            ' Same code and device filters and ordering as the main query, so the earliest or
            ' latest row here is judged the same way; single quotes are doubled to keep the values
            ' inside the SQL literals.
            SQLquery = "SELECT TransDate, TransUser, TransData, TransTime, TransCode, TransTSecond FROM TransRecord " & _
                               "WHERE TransDate = '" & Rdate.ToString("yyyyMMdd") & _
                                                "' AND (TransCode = '01' OR TransCode = '02') " & _
                                                "AND (DevType = '03' OR DevType = '06' OR DevType = '09') AND TransUser = '" & Replace(StaffNo, "'", "''") & "' AND TransData = '" & Replace(CardNo, "'", "''") & "' ORDER BY TransUser, TransData, TransDate, TransTime, TransTSecond"
            If Not DB.ExecuteSQLQuery(SQLquery, TData) Then
                fCP.LOG.WriteErrLog(cLogs.LogLevel.Err, "frmProcessIncompleteRecords - RetrieveNextDayTrans : Failed to retrieve transactions")
            Else
                If TData.Count > 0 Then
                    ' The sort is ascending by time, so the next day's first movement is row 0 and
                    ' the previous day's last movement is the final row.
                    If WhichDay = 1 Then
                        Record = TData(0)
                    ElseIf WhichDay = -1 Then
                        Record = TData(TData.Count - 1)
                    End If
                    TranSuccess = True
                End If
            End If
            TData.Clear()
        Catch ex As Exception
            fCP.LOG.WriteErrLog(cLogs.LogLevel.Err, "frmProcessIncompleteRecords - RetrieveNextDayTrans : " & ex.Message)
        End Try

        RetrieveNextDayTrans = TranSuccess
    End Function

    ''' <summary>
    ''' Writes one result row: date, staff, card, in time, out time, status (callers pass 0 for a
    ''' matched pair and 1 for an unmatched one) and an empty last column; a failure is only logged,
    ''' so callers go on and the overall result still counts as complete.
    ''' </summary>
    Private Sub SaveProcessedRecords(ByVal TDate As String, ByVal StaffNo As String, ByVal CardNo As String, ByVal VInTime As String, ByVal VOutTime As String, ByVal Status As String)
        Dim SQLquery As String
        SQLquery = "INSERT INTO CP_IncompProcData VALUES ('" & Replace(TDate, "'", "''") & "', '" & Replace(StaffNo, "'", "''") & "', '" & Replace(CardNo, "'", "''") & "', '" &
                            Replace(VInTime, "'", "''") & "', '" & Replace(VOutTime, "'", "''") & "', '" & Replace(Status, "'", "''") & "', '');"
        Dim DB As clsDB.clsDatabase = New clsDB.clsDatabase
        DB.DBServer = fCP.DBPath
        Try
            If Not DB.ExecuteSQLCommand(SQLquery) Then
                fCP.LOG.WriteErrLog(cLogs.LogLevel.Err, "frmProcessIncompleteRecords - SaveProcessedRecords : Failed to save processed records")
            End If
        Catch ex As Exception
            fCP.LOG.WriteErrLog(cLogs.LogLevel.Err, "frmProcessIncompleteRecords - SaveProcessedRecords : " & ex.Message)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' True when the old results were removed and the transactions were read and processed;
    ''' False when either step failed or threw.
    ''' </summary>
    Private Function ProcessIncompleteRecords(ByVal SDate As String, ByVal EDate As String) As Boolean
        ' Rows come back as "|"-separated text in this column order; sorting by staff and card
        ' first puts each card's movements next to each other, which the pairing below relies on.
        Dim SQLquery As String = "SELECT DISTINCT TransDate, TransUser, TransData, TransTime, TransCode, TransTSecond FROM TransRecord WHERE " & _
                                 "(TransDate >= '" & Replace(SDate, "'", "''") & "' AND TransDate <= '" & Replace(EDate, "'", "''") & "') AND (TransCode = '01' OR " & _
                                 "TransCode = '02') AND (DevType = '03' OR DevType = '06' OR DevType = '09') ORDER BY " & _
                                 "TransUser, TransData, TransDate, TransTime, TransTSecond"
        Dim TData As ArrayList = New ArrayList
        Dim DB As clsDB.clsDatabase = New clsDB.clsDatabase
        DB.DBServer = fCP.DBPath
        Dim I As Integer
        Dim LastStaff As String = "!@#$%^&*()_+"
        Dim LastCardNo As String = "!@#$%^&*()_+"
        Dim Completed As Boolean = False

        Try
            ' Old results for the range are removed first so a rerun does not store the same
            ' visits twice; if that fails nothing is read or saved.
            If DeleteOldRecords(SDate, EDate) Then
                If Not DB.ExecuteSQLQuery(SQLquery, TData) Then
                    fCP.LOG.WriteErrLog(cLogs.LogLevel.Err, "frmProcessIncompleteRecords - ProcessIncompleteRecords : Failed to retrieve transactions")
                Else
                    If TData.Count > 0 Then
                        Dim myData() As String
                        Dim StaffNo, CardNo, Transdate, TIME, Transcode, TSecond As String
                        txtBarMsg2.Text = "Processing data..."
                        ' Every row advances the bar once, either in its own pass or when it is
                        ' consumed as the out of a pair, so the value ends at this count.
                        pgbProcess.Maximum = TData.Count

                        For I = 0 To TData.Count - 1 'Make sure all transaction data is complete and get OTime
                            myData = TData(I).ToString.Split("|")
                            Transdate = myData(0)
                            StaffNo = myData(1)
                            CardNo = myData(2)
                            TIME = myData(3)
                            Transcode = myData(4)
                            TSecond = myData(5)

                            If LastStaff = "!@#$%^&*()_+" And LastCardNo = "!@#$%^&*()_+" Then
                                LastStaff = StaffNo
                                LastCardNo = CardNo
                            Else
                                If LastStaff <> StaffNo Or LastCardNo <> CardNo Then
                                    LastStaff = StaffNo
                                    LastCardNo = CardNo
                                End If
                            End If

                            ' yyyyMMdd text sorts like the dates it holds, so plain string
                            ' comparison gives the inclusive range check.
                            If Transdate >= SDate And Transdate <= EDate Then
                                If Transcode = "01" Then 'In Transaction
                                    ' Times are stored as a two-digit day offset followed by TIME
                                    ' and TSecond; "00" means the visit's own date and "01" the
                                    ' day after.
                                    Dim VInTime As String = "00" & TIME & TSecond
                                    If I < TData.Count - 1 Then
                                        Dim NMyData() As String = TData(I + 1).ToString.Split("|")
                                        Dim NTransdate As String = NMyData(0)
                                        Dim NStaffNo As String = NMyData(1)
                                        Dim NCardNo As String = NMyData(2)
                                        Dim NTIME As String = NMyData(3)
                                        Dim NTranscode As String = NMyData(4)
                                        Dim NTSecond As String = NMyData(5)

                                        ' An in is complete only when the very next row is an out
                                        ' for the same staff and card; an out on a later date,
                                        ' e.g. in on 5 Jan and out on 6 Jan, gets the "01" prefix.
                                        If StaffNo = NStaffNo And CardNo = NCardNo Then
                                            If NTranscode = "02" Then 'Complete Transaction
                                                If Transdate = NTransdate Then
                                                    NTIME = "00" & NTIME & NTSecond
                                                Else
                                                    NTIME = "01" & NTIME & NTSecond
                                                End If
                                                SaveProcessedRecords(Transdate, StaffNo, CardNo, VInTime, NTIME, 0)
                                                ' Steps past the out just used so it is not handled
                                                ' again as an unmatched out.
                                                I += 1
                                                pgbProcess.Value += 1
                                            Else
                                                ' The next row for this card is another in, so this
                                                ' in is saved without an out time and the next in is
                                                ' handled on its own pass.
                                                SaveProcessedRecords(Transdate, StaffNo, CardNo, VInTime, "", 1)
                                            End If
                                        Else
                                            SaveProcessedRecords(Transdate, StaffNo, CardNo, VInTime, "", 1)
                                        End If
                                    Else
                                        ' Only the last row of the whole list has no following row
                                        ' here, so only it looks at the next day's first movement
                                        ' for the same card.
                                        Dim Record As String = ""
                                        If RetrieveNextDayTrans(Transdate, StaffNo, CardNo, 1, Record) Then
                                            Dim Data() As String = Record.Split("|")
                                            Dim RTime As String = Data(3)
                                            Dim TranCode As String = Data(4)
                                            RTime = RTime & Data(5)
                                            If TranCode = "02" Then
                                                SaveProcessedRecords(Transdate, StaffNo, CardNo, VInTime, "01" & RTime, 0)
                                            Else
                                                SaveProcessedRecords(Transdate, StaffNo, CardNo, VInTime, "", 1)
                                            End If
                                        Else
                                            SaveProcessedRecords(Transdate, StaffNo, CardNo, VInTime, "", 1)
                                        End If
                                    End If
                                ElseIf Transcode = "02" Then 'Out Transaction
                                    Dim VOutTime As String = "00" & TIME & TSecond
                                    ' Only the first row of the whole list looks back to the
                                    ' previous day's last movement; any other out not consumed by
                                    ' a preceding in reaches the Else branch and is saved with no
                                    ' in time.
                                    If I = 0 Then
                                        Dim Record As String = ""
                                        If RetrieveNextDayTrans(Transdate, StaffNo, CardNo, -1, Record) Then
                                            Dim Data() As String = Record.Split("|")
                                            Dim RTime As String = Data(3)
                                            Dim TranCode As String = Data(4)
                                            RTime = RTime & Data(5)
                                            If TranCode = "01" Then
                                                ' A matching in from the day before is saved with
                                                ' the "01" prefix on the in time.
                                                SaveProcessedRecords(Transdate, StaffNo, CardNo, "01" & RTime, VOutTime, 0)
                                            Else
                                                SaveProcessedRecords(Transdate, StaffNo, CardNo, "", VOutTime, 1)
                                            End If
                                        Else
                                            SaveProcessedRecords(Transdate, StaffNo, CardNo, "", VOutTime, 1)
                                        End If
                                    Else
                                        SaveProcessedRecords(Transdate, StaffNo, CardNo, "", VOutTime, 1)
                                    End If
                                End If
                            End If
                            pgbProcess.Value += 1
                            ' Lets the form repaint the progress bar and message during the loop,
                            ' which runs on the UI thread.
                            Application.DoEvents()
                            System.Threading.Thread.Sleep(1)
                        Next I
                    End If
                    ' Set after a successful read even when no rows were found, so an empty range
                    ' still reports success.
                    Completed = True
                End If
            End If
            TData.Clear()
        Catch ex As Exception
            fCP.LOG.WriteErrLog(cLogs.LogLevel.Err, "frmProcessIncompleteRecords - ProcessIncompleteRecords : " & ex.Message)
        End Try
        Return Completed
    End Function

    ''' <summary>
    ''' Builds inclusive yyyyMMdd bounds from the chosen mode, records an audit entry, then runs the
    ''' chosen action; exceptions here are logged and no message is shown.
    ''' </summary>
    Private Sub StartProcessing()
        Try
            Dim SDate As String = ""
            Dim EDate As String = ""
            If rdoDaily.Checked Then
                ' Rearranges "dd/MM/yyyy" into yyyyMMdd, e.g. "05/03/2024" gives "20240305", and
                ' uses it as both bounds.
                SDate = Mid(txtDaily_Date.Text, 7, 4) & Mid(txtDaily_Date.Text, 4, 2) & Mid(txtDaily_Date.Text, 1, 2)
                EDate = SDate
                fCP.AuditTrail("Process daily data for date : " & SDate, "Car Park", "Process Data")
            ElseIf rdoMonthly.Checked Then
                Dim Year As Object = nudMonthly_Year.Value
                ' The month list is assumed to start at January, so index 1 gives "02".
                Dim Month As Object = String.Format("{0:00}", cboMonthly_Month.SelectedIndex + 1)
                SDate = Year & Month & "01"
                ' The end bound is the month's last day, e.g. 2024 and "02" give "20240201" to
                ' "20240229".
                EDate = Year & Month & Date.DaysInMonth(Year, Month)
                fCP.AuditTrail("Process monthly data for date : " & Month, "Car Park", "Process Data")
            Else
                Dim DateDiffval As String = DateDiff(DateInterval.Day, dtpRange_SDate.Value, dtpRange_EDate.Value, _
                                                                                FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                ' The range pickers are kept inside one month by dtpRange_ValueChanged, so these
                ' bounds never span months.
                SDate = dtpRange_SDate.Value.ToString("yyyyMMdd")
                EDate = dtpRange_EDate.Value.ToString("yyyyMMdd")
                fCP.AuditTrail("Process range data from <" & SDate & "> to <" & EDate & ">", "Car Park", "Process Data")
            End If

            If rdoProcessTransactions.Checked Then
                ' Controls are locked for the whole run and unlocked again after the result
                ' message is shown.
                SetPADControl("P")
                txtBarMsg2.Text = "Preparing to process..."
                Application.DoEvents()
                pgbProcess.Value = 0
                If ProcessIncompleteRecords(SDate, EDate) Then
                    MsgBox("Process incomplete transactions completed successfully!", MsgBoxStyle.Information, "")
                Else
                    MsgBox("Process incomplete transactions did not complete. Please check the error log.", MsgBoxStyle.Exclamation, "")
                End If
                SetPADControl("D")
            ElseIf rdoPurgeRecords.Checked Then
                ' Purging only removes stored results for the range; the transactions themselves
                ' are left as they are.
                If DeleteOldRecords(SDate, EDate) Then
                    MsgBox("Purge old incomplete records completed successfully!", MsgBoxStyle.Information, "")
                Else
                    MsgBox("Purge old incomplete records did not complete. Please check the error log.", MsgBoxStyle.Exclamation, "")
                End If
            End If
        Catch ex As Exception
            fCP.LOG.WriteErrLog(cLogs.LogLevel.Err, "frmProcessIncompleteRecords - StartProcessing : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Removes stored results whose SDate column falls in the inclusive range; returns True only
    ''' when the command reported success.
    ''' </summary>
    Private Function DeleteOldRecords(ByVal SDate As String, ByVal EDate As String) As Boolean
        Dim SQLquery As String = "DELETE FROM CP_IncompProcData WHERE SDate >= '" & Replace(SDate, "'", "''") & "' AND SDate <= '" & Replace(EDate, "'", "''") & "'"
        Dim TranSuccess As Boolean = False
        Dim DB As clsDB.clsDatabase = New clsDB.clsDatabase
        DB.DBServer = fCP.DBPath
        Try
            If Not DB.ExecuteSQLCommand(SQLquery) Then
                fCP.LOG.WriteErrLog(cLogs.LogLevel.Err, "frmProcessIncompleteRecords - DeleteOldRecords : Failed to delete existing processed records")
            Else
                TranSuccess = True
            End If
        Catch ex As Exception
            fCP.LOG.WriteErrLog(cLogs.LogLevel.Err, "frmProcessIncompleteRecords - DeleteOldRecords : " & ex.Message)
        End Try
        DeleteOldRecords = TranSuccess
    End Function
#End Region

    Private Sub frmProcessIncompleteRecords_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form must be shown with its owner set to the main fCPark form, because every
        ' database call and log write goes through fCP.
        fCP = Me.Owner
        ' Checking this raises the radio handler, which enables the daily panel.
        rdoDaily.Checked = True
        ' Setting the date raises DateChanged, which fills txtDaily_Date with today's date for the
        ' daily mode.
        mtcDaily_Date.SetDate(Date.Now)
        dtpRange_SDate.Value = New DateTime(Now.Date.Year, Now.Date.Month, Now.Date.Day, MyCalendar)
        dtpRange_EDate.Value = New DateTime(Now.Date.Year, Now.Date.Month, Now.Date.Day, MyCalendar)
        cboMonthly_Month.SelectedIndex = Date.Now.Month - 1
        nudMonthly_Year.Value = Date.Now.Year
        rdoProcessTransactions.Checked = True
    End Sub
End Class
