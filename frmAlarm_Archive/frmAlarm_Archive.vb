' Shows the current user's archived alarms in a grid and fills read-only detail boxes from the
' selected row. It also exports the whole AlarmArchive table to a "|"-delimited .mcsv file and
' imports such files back line by line, with progress, a summary and audit trail rows. Restore and
' purge run a command passed in by the caller and report how much the table's row count dropped.
' Button enablement goes through SetControl's three mode letters, and the panels' VisibleChanged
' handlers lock or restore those buttons as the panels appear and disappear. The cancel button
' only sets bCancelArchive; the archive loop checks it, and RestoreAlarm and DelArchive skip their
' work and clear it. Each database call opens its own clsDatabase on DBPath and closes it in a
' Finally block.
Imports System.IO

Public Class frmAlarm_Archive
    ''' <summary>
    ''' Error logger shared by most handlers here; ExportData and GetTotalAlarmInfo declare a local
    ''' LOG of their own inside their Catch blocks instead.
    ''' </summary>
    Public LOG As New clsLogs.clsLogs
    'Flag indicating form control status
    Dim fCurrentMode As Char
    Dim AlarmColapsed As Boolean = False
    'Flag for the adding to ack list process
    Dim bCancelArchive As Boolean = False
    ''' <summary>
    ''' One-letter mode codes that SetControl and fCurrentMode compare after conversion to Char.
    ''' </summary>
    Public Const fModeLock As String = "L"
    Public Const fModeUnlock As String = "U"
    Public Const fModeDefault As String = "D"
    ''' <summary>
    ''' Copied into DBServer of every clsDatabase this form creates, so it must be set before Load
    ''' runs its first query.
    ''' </summary>
    Public DBPath As String
    ''' <summary>
    ''' Filters the grid to rows whose AlmAckUser equals it, and is written as the user column of
    ''' each audit trail row.
    ''' </summary>
    Public SysUsr As String
    ''' <summary>
    ''' Indexed by the raw AlmType value of each grid row. A code outside its bounds throws inside
    ''' PopulateGV's loop, which logs the error and leaves the grid unbound.
    ''' </summary>
    Public TransCode() As String
    ''' <summary>
    ''' Set by RestoreAlarm to the number of rows it removed from AlarmArchive.
    ''' </summary>
    Public ResRecords As Integer
    ''' <summary>
    ''' Caption used for every message box on this form.
    ''' </summary>
    Dim FrmTitle As String = "MAIS 2 Client"

    Dim SmyDate As String
    Dim SmyTime As String
    Dim SmyDevTag As String
    Dim SmyAlmType As String

    'Export records variables
    Dim ExpFileName As String
    ''' <summary>
    ''' 1-based number of the last line written by ExportData, reported as the exported count in the
    ''' audit trail.
    ''' </summary>
    Dim ExpCurrentRecord As Integer
    Dim ExpTotalRecord As Integer
    'End export records varaiables

#Region "Archive Import"
    ''' <summary>
    ''' Reset by ReadAlarmInfo, incremented by ProcessAlarmInfo (and TotalRecords set by
    ''' GetTotalAlarmInfo), then shown by ImportSummary when the progress close button is pressed.
    ''' </summary>
    Dim TotalRecords As Integer
    Dim TotalSkip As Integer
    Dim TotalFail As Integer
    Dim TotalSuccess As Integer

#End Region

    ''' <summary>
    ''' Default mode is set first, then PopulateGV(1) switches to Unlock if the user has no
    ''' unreviewed archived alarms.
    ''' </summary>
    Private Sub frmAlarm_Archive_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            SetControl(fModeDefault)
            'Populate datagridview horizontally
            PopulateGV(1)
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmAlarm_Ack - frmAlarm_Ack_Load : " & ex.Message)
        End Try
    End Sub

    Private Sub tsbtnClose_AlmArch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnClose_AlmArch.Click
        ' Close runs the form's closing sequence before Dispose releases the controls.
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' While the import panel is still open, closing the progress panel shows the import counters;
    ''' after an archive run it shows the summary panel as it stands.
    ''' </summary>
    Private Sub btnPgrClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPgrClose.Click
        pnlProgress.Visible = False
        If pnlImp_AlmArch.Visible Then
            ImportSummary(TotalRecords, TotalSkip, TotalFail, TotalSuccess, 1)
        Else
            pnlSummary_AlmArch.Visible = True
            pnlSummary_AlmArch.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Only raises the flag; StartArchiveAlarm sees it after its Application.DoEvents call lets
    ''' this click run.
    ''' </summary>
    Private Sub btnPgrCanel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPgrCanel.Click
        bCancelArchive = True
    End Sub

#Region "GridView current Ack list alarm information"

    ''' <summary>
    ''' Unlock is for an empty grid: only View and the import controls stay usable, and those are
    ''' disabled while the progress panel is up. Lock is for long operations and leaves
    ''' btnImp/btnExit and the detail boxes as they were. Default enables the whole toolbar and
    ''' keeps the detail boxes read-only. Any other letter only updates fCurrentMode.
    ''' </summary>
    Private Sub SetControl(ByVal formMode As Char)
        Try
            'Store current form mode
            fCurrentMode = formMode

            Select Case formMode
                Case fModeUnlock

                    tsbtnExport_AlmArch.Enabled = False
                    tsbtnView_AlmArch.Enabled = True
                    tsbtnPurge_AlmArch.Enabled = False
                    tsbtnRes_AlmArch.Enabled = False
                    dgvInfo_AlmArch.Enabled = False
                    ' Checked so that unlocking during a visible progress run does not re-enable
                    ' Close or Import.
                    If pnlProgress.Visible Then
                        tsbtnClose_AlmArch.Enabled = False
                        tsbtnImport_AlmArch.Enabled = False
                        btnImp_AlmArch.Enabled = False
                        btnExit_AlmArch.Enabled = False
                    Else
                        tsbtnClose_AlmArch.Enabled = True
                        tsbtnImport_AlmArch.Enabled = True
                        btnImp_AlmArch.Enabled = True
                        btnExit_AlmArch.Enabled = True
                    End If

                Case fModeLock

                    tsbtnExport_AlmArch.Enabled = False
                    tsbtnImport_AlmArch.Enabled = False
                    tsbtnView_AlmArch.Enabled = True
                    tsbtnClose_AlmArch.Enabled = False
                    tsbtnPurge_AlmArch.Enabled = False
                    tsbtnRes_AlmArch.Enabled = False
                    dgvInfo_AlmArch.Enabled = False

                Case fModeDefault

                    tsbtnExport_AlmArch.Enabled = True
                    tsbtnImport_AlmArch.Enabled = True
                    tsbtnView_AlmArch.Enabled = True
                    tsbtnClose_AlmArch.Enabled = True
                    tsbtnPurge_AlmArch.Enabled = True
                    tsbtnRes_AlmArch.Enabled = True
                    txtDate_AlmArch.Enabled = False
                    txtTime_AlmArch.Enabled = False
                    txtRdr_AlmArch.Enabled = False
                    txtAlmType_AlmArch.Enabled = False
                    txtAct_AlmArch.Enabled = False
                    txtFdBack_AlmArch.Enabled = False
                    dgvInfo_AlmArch.Enabled = True
                    btnImp_AlmArch.Enabled = True
                    btnExit_AlmArch.Enabled = True
            End Select

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmAlarm_Ack - SetControl : " & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Copies cells 0 to 5 of the current row into the detail boxes. The layout matches in every
    ''' view because mode 0's extra FeedBackDone column is removed before binding. With no current
    ''' cell, as after an empty load, the boxes are cleared.
    ''' </summary>
    Private Sub LoadAlarmInformation()
        Try
            If dgvInfo_AlmArch.CurrentCell IsNot Nothing Then
                txtDate_AlmArch.Text = dgvInfo_AlmArch.CurrentRow.Cells(0).Value
                txtTime_AlmArch.Text = dgvInfo_AlmArch.CurrentRow.Cells(1).Value
                txtRdr_AlmArch.Text = dgvInfo_AlmArch.CurrentRow.Cells(2).Value
                txtAlmType_AlmArch.Text = dgvInfo_AlmArch.CurrentRow.Cells(3).Value
                txtAct_AlmArch.Text = dgvInfo_AlmArch.CurrentRow.Cells(4).Value
                txtFdBack_AlmArch.Text = dgvInfo_AlmArch.CurrentRow.Cells(5).Value
            Else
                txtDate_AlmArch.Clear()
                txtTime_AlmArch.Clear()
                txtRdr_AlmArch.Clear()
                txtAlmType_AlmArch.Clear()
                txtAct_AlmArch.Clear()
                txtFdBack_AlmArch.Clear()
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmAlarm_Ack - LoadAlarmInformation : " & ex.Message)
        End Try
    End Sub

    Private Sub dgvInfo_AlmArch_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvInfo_AlmArch.CellClick
        Try
            ' Ignored in Lock and Unlock modes, so the details change only while normal browsing
            ' is allowed.
            If fCurrentMode = fModeDefault Then
                LoadAlarmInformation()
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmAlarm_Ack - dgvAlarm_Info_CellClick : " & ex.Message)
            Return
        End Try
    End Sub

    ''' <summary>
    ''' Counts rows by fetching one column and taking the result list's length. Unlike the grid, it
    ''' counts the whole table, not just SysUsr's rows. Rows with FeedbackDone 1 go to the
    ''' acknowledged box and rows with 0 go to the unacknowledged box. One connection serves both
    ''' queries and is closed in Finally.
    ''' </summary>
    Private Sub CountAlarmStatus()
        Dim sQuery As String = ""
        Dim sResult As New ArrayList
        Dim ClsDb As New clsDB.clsDatabase
        ClsDb.DBServer = DBPath
        sQuery = "SELECT SDate FROM AlarmArchive WHERE FeedbackDone = '1'"
        Try
            If Not ClsDb.ExecuteSQLQuery(sQuery, sResult) Then
                MsgBox("Unable to calculate total number of archived alarms", MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(0, "frmAlarmArchive - CountAlarmStatus :  " & _
                                "Failed to retrieve info from AlarmArchive table <" & sQuery & ">")
            Else
                txtAlarmAck_TAck.Text = sResult.Count
            End If

            sQuery = "SELECT SDate FROM AlarmArchive WHERE FeedbackDone = '0'"
            ' Emptied before reuse so the second Count cannot include rows from the first query.
            sResult.Clear()
            If Not ClsDb.ExecuteSQLQuery(sQuery, sResult) Then
                MsgBox("Unable to calculate total number of archived alarms", MsgBoxStyle.OkOnly, FrmTitle)
            Else
                txtAlarmAck_TUnack.Text = sResult.Count
            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmAlarm_Ack - CountAlarmStatus : " & ex.Message)
            Return
        Finally
            ClsDb.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Mode 1 loads SysUsr's rows with FeedbackDone 0, mode 2 those with 1, and mode 0 all of them
    ''' ordered by FeedBackDone. Any other mode leaves sQuery Nothing. Rows are reformatted in
    ''' place, bound to the grid, the first cell is selected and the button mode is chosen from the
    ''' row count.
    ''' </summary>
    Private Sub PopulateGV(ByVal mode As Integer)
        Dim sQuery As String = Nothing
        Dim DataSet As New DataSet
        Dim sResult As New ArrayList
        Dim ClsDb As New clsDB.clsDatabase
        ClsDb.DBServer = DBPath
        Dim RowArrayList As New ArrayList
        Try
            If mode = 1 Then
                sQuery = "SELECT SDate, STime, DevTag as Door, AlmType as [Alarm Type], " & _
                         "AlmActionDesc as [Action], AlmFdbackDesc as [Feedback], AlmAckUser as [Archived By] " & _
                         "FROM AlarmArchive WHERE AlmAckUser ='" & EscapeSql(SysUsr) & "' AND FeedbackDone = '0'"

            ElseIf mode = 2 Then
                sQuery = "SELECT SDate, STime, DevTag as Door, AlmType as [Alarm Type], " & _
                        "AlmActionDesc as [Action], AlmFdbackDesc as [Feedback], AlmAckUser as [Archived By] " & _
                        "FROM AlarmArchive WHERE AlmAckUser ='" & EscapeSql(SysUsr) & "' AND FeedbackDone = '1'"
            ElseIf mode = 0 Then
                ' Only this view has FeedBackDone at column 6, pushing Archived By to column 7. In
                ' modes 1 and 2, column 6 is Archived By and falls to the Trim branch.
                sQuery = "SELECT SDate, STime, DevTag as Door, AlmType as [Alarm Type], " & _
                        "AlmActionDesc as [Action], AlmFdbackDesc as [Feedback], FeedBackDone, AlmAckUser as [Archived By]" & _
                        "FROM AlarmArchive WHERE AlmAckUser ='" & EscapeSql(SysUsr) & "' ORDER BY FeedBackDone"
            End If

            If Not ClsDb.ExecuteSQLTable(sQuery, DataSet) Then
                MsgBox("Unable to load data from the database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(0, "frmAlarm_Archive - PopulateGV : " & _
                                "Failed to retrieve info from AlarmArchive table <" & sQuery & ">")
                Return
            Else
                Dim DT As DataTable = DataSet.Tables(0)
                'change data for gridview
                If DT.Rows.Count > 0 Then
                    ' Stored text is rearranged per column. The date's characters 1-4, 5-6 and 7-8
                    ' become 7-8/5-6/1-4, and time 093015 becomes 09:30:15. Every column not
                    ' handled by another branch is trimmed.
                    For x As Integer = 0 To DT.Rows.Count - 1
                        For y As Integer = 0 To DT.Columns.Count - 1
                            If y = 0 Then
                                'Date
                                DT.Rows(x)(y) = Mid(DT.Rows(x)(y), 7, 2) & "/" & _
                                                Mid(DT.Rows(x)(y), 5, 2) & "/" & _
                                                Mid(DT.Rows(x)(y), 1, 4)
                            ElseIf y = 1 Then
                                'Time
                                DT.Rows(x)(y) = Mid(DT.Rows(x)(y), 1, 2) & ":" & _
                                                Mid(DT.Rows(x)(y), 3, 2) & ":" & _
                                                Mid(DT.Rows(x)(y), 5, 2)
                                'Action Type
                            ElseIf y = 3 Then
                                ' The cell's code is converted to an Integer index, and the
                                ' matching TransCode text replaces it.
                                DT.Rows(x)(y) = TransCode(DT.Rows(x)(y))
                            ElseIf y = 6 And mode = 0 Then
                                'Determine unack alarm to show blue
                                If DT.Rows(x)(y) = 1 Then
                                    RowArrayList.Add(x)
                                End If
                            Else
                                DT.Rows(x)(y) = Trim(DT.Rows(x)(y))
                            End If
                        Next
                    Next
                End If

                ' Clears only the local reference; the table itself stays in DataSet and is bound
                ' below.
                DT = Nothing
                If mode = 0 Then
                    ' Removed after the loop has read it, and before binding, so the grid columns
                    ' match the layout LoadAlarmInformation reads.
                    DataSet.Tables(0).Columns.Remove(DataSet.Tables(0).Columns(6))
                End If

                dgvInfo_AlmArch.DataSource = DataSet.Tables(0)
                'do for unack alarm ,make it blue
                If mode = 0 Then
                    ' Done after binding because grid rows exist only once DataSource is set. No
                    ' sort has happened yet, so table indexes still equal grid row indexes.
                    For i As Integer = 0 To RowArrayList.Count - 1
                        dgvInfo_AlmArch.Rows(RowArrayList(i)).DefaultCellStyle.ForeColor = Color.Blue
                    Next
                End If

                ' With rows, the first visible cell is selected, the details are filled and
                ' Default mode applies. With none, the selection and details are cleared and
                ' Unlock mode applies.
                If dgvInfo_AlmArch.RowCount > 0 Then
                    dgvInfo_AlmArch.CurrentCell = dgvInfo_AlmArch.FirstDisplayedCell
                    LoadAlarmInformation()
                    SetControl(fModeDefault)
                Else
                    dgvInfo_AlmArch.CurrentCell = Nothing
                    SetControl(fModeUnlock)
                    LoadAlarmInformation()
                End If
            End If
            ' Skipped when the query fails, because that branch returns early; the Finally block
            ' still closes the connection.
            CountAlarmStatus()
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmAlarm_Ack - PopulateGV : " & ex.Message)
        Finally
            ClsDb.Close()
        End Try
    End Sub

#End Region

#Region "Common Function"

    ''' <summary>
    ''' Doubles each single quote so a value can sit inside a quoted SQL literal; for example, it's
    ''' becomes it''s.
    ''' </summary>
    Private Function EscapeSql(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    ''' <summary>
    ''' Runs the caller's query. Each result row is expected as a "|"-joined string of at least
    ''' eight fields and is copied into AlarmAcknowledgeList with its own insert. A row with fewer
    ''' fields throws outside the inner Try, so the outer handler logs it and ends the run there.
    ''' </summary>
    Public Sub StartArchiveAlarm(ByVal sQuery As String)
        Dim sResult As New ArrayList
        Dim ClsDb As New clsDB.clsDatabase
        ClsDb.DBServer = DBPath
        Try
            If Not ClsDb.ExecuteSQLQuery(sQuery, sResult) Then
                MsgBox("Unable to load alarm", MsgBoxStyle.OkOnly, FrmTitle)
            Else
                If sResult.Count > 0 Then
                    ' Showing the progress panel fires its VisibleChanged handler, which locks the
                    ' toolbar and the import buttons.
                    pnlProgress.Visible = True
                    pnlProgress.BringToFront()
                    btnPgrCanel.BringToFront()
                    btnPgrCanel.Focus()
                    pgbAlarm.Value = 0
                    pgbAlarm.Maximum = sResult.Count

                    'Process the information
                    For i As Integer = 0 To sResult.Count - 1
                        Dim sValues() As String = Split(sResult(i), "|")
                        Dim sSQL As String = "INSERT INTO AlarmAcknowledgeList VALUES ('" & EscapeSql(sValues(0)) & "', '" & _
                                                                                            EscapeSql(sValues(1)) & "', '" & _
                                                                                            EscapeSql(sValues(2)) & "', '" & _
                                                                                            EscapeSql(sValues(3)) & "', '" & _
                                                                                            EscapeSql(sValues(4)) & "', '" & _
                                                                                            EscapeSql(sValues(5)) & "', '" & _
                                                                                            EscapeSql(sValues(6)) & "', '" & _
                                                                                            EscapeSql(sValues(7)) & "')"
                        ' Each row gets a fresh connection, closed in Finally. An exception is
                        ' logged and the loop continues, but the progress bar does not advance for
                        ' that row.
                        Dim LogClsDB As New clsDB.clsDatabase
                        LogClsDB.DBServer = DBPath
                        Try
                            LogClsDB.ExecuteSQLCommand(sSQL)
                            pgbAlarm.Value += 1
                            lblProgressCounter.Text = pgbAlarm.Value & " of " & pgbAlarm.Maximum
                        Catch ex As Exception
                            LOG.WriteErrLog(0, "frmAlarm_Archive - StartArchiveAlarm : " & ex.Message)
                        Finally
                            LogClsDB.Close()
                        End Try

                        ' Lets the cancel click and the progress repaint run during this UI-thread
                        ' loop.
                        Application.DoEvents()

                        ' Rows inserted so far stay in place. The flag stays True, so the next
                        ' RestoreAlarm or DelArchive call consumes it. Exit Sub still runs the
                        ' outer Finally that closes ClsDb.
                        If bCancelArchive Then
                            pnlProgress.Visible = False
                            Exit Sub
                        End If

                    Next
                    ' Putting the close button in front lets the user dismiss the panel;
                    ' btnPgrClose then shows the summary.
                    lblProgressCounter.Text = "Complete"
                    btnPgrClose.BringToFront()
                Else
                    ' When the query returns no rows, the summary panel appears at once without a
                    ' progress run.
                    pnlSummary_AlmArch.Visible = True
                End If

            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmAlarm_Archive - StartArchiveAlarm() : " & ex.Message)
        Finally
            ClsDb.Close()
        End Try
    End Sub

    ''' <summary>
    ''' When no cancel is pending, runs sCmd, reloads the unreviewed view and records ResRecords and
    ''' an audit row. When a cancel is pending, it only clears the flag. A failed command still
    ''' reloads and audits, usually with a count of 0.
    ''' </summary>
    Public Sub RestoreAlarm(ByVal sCmd As String)
        Dim iCurrentCount As Integer
        If Not bCancelArchive Then
            Dim ClsDb As New clsDB.clsDatabase
            ClsDb.DBServer = DBPath
            Try
                ' Taken before the command, so the difference below reflects the change. Both
                ' counts cover the whole table, so any other change made between them is included.
                iCurrentCount = GetTotalAlmArchInfo()
                If Not ClsDb.ExecuteSQLCommand(sCmd) Then
                    MsgBox("Unable to restore alarm", MsgBoxStyle.OkOnly, FrmTitle)
                End If

                PopulateGV(1)
                ' The count is the drop in the AlarmArchive table count. For example, 12 rows
                ' before and 9 after gives 3.
                ResRecords = iCurrentCount - GetTotalAlmArchInfo()

                AuditTrail("Restored " & ResRecords & " archived alarm transaction to active alarm list", "Restored archived alarm transaction")
            Catch ex As Exception
                LOG.WriteErrLog(0, "frmAlarm_Archive- RestoreAlarm : " & ex.Message)
            End Try
        Else
            ' Consumes the pending cancel so the next call runs normally.
            bCancelArchive = False
        End If
    End Sub
    ''' <summary>
    ''' Same before-and-after count scheme as RestoreAlarm, with a confirmation box showing the
    ''' purged count. Button mode is restored from the grid's row count on both paths.
    ''' </summary>
    Public Sub DelArchive(ByVal sQuery As String)
        ' Lock mode holds until the grid is reloaded or the cancel flag is cleared below.
        SetControl(fModeLock)

        Dim iCurrentCount As Integer
        Dim iDeleteCount As Integer

        If Not bCancelArchive Then
            Dim ClsDb As New clsDB.clsDatabase
            ClsDb.DBServer = DBPath
            Try
                iCurrentCount = GetTotalAlmArchInfo()
                If Not ClsDb.ExecuteSQLCommand(sQuery) Then
                    MsgBox("Unable to delete archive alarm", MsgBoxStyle.OkOnly, FrmTitle)
                End If

                ' PopulateGV already sets a mode, but SetControlByRowCount below sets it again
                ' once the message box has closed.
                PopulateGV(1)
                ' Derived from the AlarmArchive table count before and after the delete. For
                ' example, 20 rows before and 15 after reports 5 purged.
                iDeleteCount = iCurrentCount - GetTotalAlmArchInfo()

                'Insert into Audit trail
                AuditTrail("Purge " & iDeleteCount & " archived alarm transaction from database", "Purged archived alarm transaction")
                MsgBox(iDeleteCount & " archive alarm info was deleted. ", MsgBoxStyle.Information, FrmTitle)

                SetControlByRowCount()

            Catch ex As Exception
                LOG.WriteErrLog(0, "frmAlarm_Archive - DelArchive : " & ex.Message)
            End Try
        Else
            ' The pending cancel is consumed and the lock taken above is released without touching
            ' the database.
            bCancelArchive = False
            SetControlByRowCount()
        End If
    End Sub

    ''' <summary>
    ''' Leaves lock mode: Unlock when the grid is empty, otherwise Default.
    ''' </summary>
    Private Sub SetControlByRowCount()
        If dgvInfo_AlmArch.RowCount <= 0 Then
            SetControl(fModeUnlock)
        Else
            SetControl(fModeDefault)
        End If
    End Sub

#End Region

#Region "Export Tool"

    ''' <summary>
    ''' Locks the toolbar while the user picks a file. A cancelled dialog restores Default mode.
    ''' Both export outcomes hide the progress panel and re-show the two buttons ExportData hid. The
    ''' form always ends in Default mode, even with an empty grid.
    ''' </summary>
    Private Sub tsbtnExport_AlmArch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnExport_AlmArch.Click
        SetControl(fModeLock)
        'Export selected data to file
        If Not ExportToLocation() Then
            SetControl(fModeDefault)
            Return
        End If

        ' Lets the closed save dialog repaint away before the export loop starts.
        Application.DoEvents()
        If ProcessExport() Then
            MsgBox("Export archived alarm successful!", MsgBoxStyle.Information, FrmTitle)
            pnlProgress.Visible = False
            btnPgrClose.Visible = True
            btnPgrCanel.Visible = True
        Else
            MsgBox("Export archived alarm failed!", MsgBoxStyle.Information, FrmTitle)
            pnlProgress.Visible = False
            btnPgrClose.Visible = True
            btnPgrCanel.Visible = True
        End If
        SetControl(fModeDefault)
    End Sub

    ''' <summary>
    ''' Returns COUNT(*) over the whole table, read from the first field of the first "|"-split
    ''' result row. It returns 0 on a failed query, an empty result or an exception, so callers
    ''' cannot tell those apart from an empty table.
    ''' </summary>
    Private Function GetTotalAlmArchInfo() As Integer
        Dim ClsDb As New clsDB.clsDatabase
        ClsDb.DBServer = DBPath
        Dim Counts As Integer
        Dim sSQL As String = "SELECT COUNT(*) FROM AlarmArchive"
        Counts = 0
        Dim Alarm As New ArrayList
        Try
            If Not ClsDb.ExecuteSQLQuery(sSQL, Alarm) Then
                Return 0
            End If

            If Alarm.Count > 0 Then
                Dim saValuesIn() As String = Split(Alarm(0), "|")
                Counts = saValuesIn(0)
            End If

            Return Counts
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmAlarm_Archive - GetTotalAlmArchInfo() : " & ex.Message)
            Return 0
        Finally
            ClsDb.Close()
        End Try
    End Function

    ''' <summary>
    ''' Returns True only after OK, storing the path in ExpFileName. Cancel, any other dialog result
    ''' and exceptions give False.
    ''' </summary>
    Private Function ExportToLocation() As Boolean
        Dim dlgResult As DialogResult
        Try
            sfdExpAlarm.DefaultExt = "mcsv"
            sfdExpAlarm.Filter = "mcsv|*.mcsv"
            sfdExpAlarm.AddExtension = True
            sfdExpAlarm.FileName = ""
            sfdExpAlarm.InitialDirectory = Application.StartupPath
            dlgResult = sfdExpAlarm.ShowDialog()

            If dlgResult = Windows.Forms.DialogResult.Cancel Then
                Return False
            ElseIf dlgResult = Windows.Forms.DialogResult.OK Then
                ExpFileName = sfdExpAlarm.FileName
                ' An existing file is deleted first because ExportData opens it in append mode;
                ' without this, the new rows would follow the old ones.
                If My.Computer.FileSystem.FileExists(sfdExpAlarm.FileName) Then
                    My.Computer.FileSystem.DeleteFile(sfdExpAlarm.FileName)
                End If
                Return True
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmAlarm_Archive - ExportToLocation : " & ex.Message)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Exports every row of the table, not only SysUsr's. The nine columns are in the order
    ''' ImportAlmInfoToDB inserts them positionally with VALUES, so this order must match the
    ''' table's column order for a round trip.
    ''' </summary>
    Private Function ProcessExport() As Boolean
        Dim sSQL As String = ""
        Dim ClsDb As New clsDB.clsDatabase
        ClsDb.DBServer = DBPath
        sSQL = "SELECT SDate, STime, DevTag, AlmType, AlmAckUser, AlmActionDesc, AlmFdbackDesc, FeedbackDone, SystemUser FROM AlarmArchive"
        Dim sReader As New ArrayList
        Try
            If Not ClsDb.ExecuteSQLQuery(sSQL, sReader) Then
                LOG.WriteErrLog(0, "frmAlarm_Archive - ProcessExport : " & _
                                "Failed to retrieve info from AlarmArchive table <" & sSQL & ">")
                Return False
            Else
                If Not ExportData(sReader) Then
                    Return False
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmAlarm_Archive - ProcessExport : " & ex.Message)
            Return False
        Finally
            ClsDb.Close()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Appends each "|"-joined row to the chosen file while driving the progress bar from a fresh
    ''' table count per row. For example, row 3 of 40 gives 3/40*100 = 7.5, which becomes 8 when
    ''' assigned to the Integer. Returns False if writing fails; the writer is closed either way.
    ''' </summary>
    Private Function ExportData(ByVal DataList As ArrayList) As Boolean
        Dim FPath As String = ""
        Dim ProgPercent As Integer

        Try
            ' ExpFileName keeps the last chosen path, since ExportToLocation sets it before this
            ' runs.
            If ExpFileName = "" Then
                FPath = Application.ExecutablePath & "\ExpCardData_" & Date.Now.ToString("yyyyMMdd") & ".csv"
            Else
                FPath = ExpFileName
            End If

            ' The second argument True opens the file for appending, which is why ExportToLocation
            ' removes any earlier file.
            Dim sWriter As New StreamWriter(FPath, True)
            Try
                ' Hides close and cancel so the export cannot be dismissed mid-run; the export
                ' click handler re-shows them.
                btnPgrClose.Visible = False
                btnPgrCanel.Visible = False
                pnlProgress.Visible = True
                pgbAlarm.Maximum = GetTotalAlmArchInfo()

                For i As Integer = 0 To DataList.Count - 1
                    ' Rows arrive "|"-delimited and are written as they are, so that the import,
                    ' which splits on "|", reads them back.
                    sWriter.WriteLine(DataList(i).ToString)

                    ExpCurrentRecord = i + 1
                    pgbAlarm.Value = ExpCurrentRecord
                    lbl100Percent.Text = "100%"
                    ProgPercent = (ExpCurrentRecord / GetTotalAlmArchInfo()) * 100
                    lblProcess.Text = ProgPercent & "%"
                    Application.DoEvents()
                Next

                'Insert into Audit trail
                AuditTrail("Exported " & ExpCurrentRecord & " alarm transaction to file", "Export alarm transaction to file")

                lblProgressCounter.Text = "Completed"
                ' Keeps "Completed" on screen for one second, blocking the UI thread, before the
                ' caller's message box appears.
                Threading.Thread.Sleep(1000)

            Catch ex As Exception
                ' Errors while writing are logged through this local logger with a different
                ' prefix, and Finally still closes the writer.
                Dim LOG As New clsLogs.clsLogs
                LOG.WriteErrLog(0, "<Import Export Tool : ExportData>" & ex.Message)
                Return False
            Finally
                sWriter.Close()
                sWriter.Dispose()
            End Try

            Return True
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmAlarm_Archive - ExportData() : " & ex.Message)
            Return False
        End Try
    End Function

#End Region
#Region "Import Tool"

    ''' <summary>
    ''' Opening the import panel does not fire the lock by itself, so Lock mode is set here. btnImp
    ''' and btnExit keep their state so the user can import or leave.
    ''' </summary>
    Private Sub tsbtnImport_AlmArch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnImport_AlmArch.Click
        pnlImp_AlmArch.Visible = True
        pnlProgress.Visible = False
        pnlImp_AlmArch.BringToFront()
        SetControl(fModeLock)
    End Sub

    ''' <summary>
    ''' The chosen path goes into the text box; cancelling the dialog keeps any earlier path.
    ''' </summary>
    Private Sub btnBrows_AlmArch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrows_AlmArch.Click
        Try
            ofdImpAlarm.AddExtension = True
            ofdImpAlarm.Filter = "mcsv|*.mcsv"
            ofdImpAlarm.InitialDirectory = Application.StartupPath
            If Not ofdImpAlarm.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                txtBrows_AlmArch.Text = ofdImpAlarm.FileName
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmAlarm_Archive - btnBrows_AlmArch_Click : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only emptiness is checked. A missing or unreadable file fails inside ReadAlarmInfo, where
    ''' the error is logged.
    ''' </summary>
    Private Sub btnImp_AlmArch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImp_AlmArch.Click
        If txtBrows_AlmArch.Text = "" Then
            MsgBox("No import file selected. Select a file to import the alarm info before contiuning.", MsgBoxStyle.Critical, FrmTitle)
            Exit Sub
        End If


        ReadAlarmInfo()
    End Sub

    ''' <summary>
    ''' Counts the lines of the selected file with a separate reader and stores the count in
    ''' TotalRecords as well as returning it. The first read always counts as 1, so an empty file
    ''' gives 1 and a three-line file gives 3. A missing file throws from the constructor, before
    ''' the Try, back to the caller.
    ''' </summary>
    Private Function GetTotalAlarmInfo() As Integer
        Dim RowLine As System.IO.StreamReader
        RowLine = New StreamReader(txtBrows_AlmArch.Text)
        Try
            Dim Line As String
            'Read the first line
            Line = RowLine.ReadLine()
            TotalRecords = 1

            Do Until RowLine.Peek < 0
                Line = RowLine.ReadLine()
                TotalRecords += 1
            Loop

        Catch ex As Exception
            Dim LOG As New clsLogs.clsLogs
            LOG.WriteErrLog(0, "frmAlarm_Archive - GetTotalAlarmInfo : " & ex.Message)
        Finally
            RowLine.Close()
            RowLine.Dispose()
        End Try

        Return TotalRecords
    End Function
    ''' <summary>
    ''' Resets the counters, then feeds every line to ProcessAlarmInfo. The first line is processed
    ''' before the progress panel appears, and the rest inside the loop. The bar's maximum and every
    ''' percentage step re-count the whole file through GetTotalAlarmInfo, which also leaves
    ''' TotalRecords equal to the line count.
    ''' </summary>
    Private Sub ReadAlarmInfo()
        Dim RowLine As System.IO.StreamReader = Nothing
        TotalRecords = 0
        TotalSkip = 0
        TotalFail = 0
        TotalSuccess = 0

        Try
            RowLine = New StreamReader(txtBrows_AlmArch.Text)
            Dim Line As String
            Dim ProgPercent As Integer
            Dim iCounter As Integer


            'Read the first line
            Line = RowLine.ReadLine()
            iCounter = 1
            ProcessAlarmInfo(Line)


            pnlProgress.Visible = True
            pnlProgress.BringToFront()
            pgbAlarm.Maximum = GetTotalAlarmInfo()

            Do While RowLine.Peek > 0
                Line = RowLine.ReadLine()
                ProcessAlarmInfo(Line)
                iCounter += 1
                pgbAlarm.Value = iCounter
                lbl100Percent.Text = "100%"
                ProgPercent = (iCounter / GetTotalAlarmInfo()) * 100
                lblProcess.Text = ProgPercent & "%"
                Application.DoEvents()
            Loop

            'Insert into Audit trail
            AuditTrail("Imported " & TotalRecords & " alarm transaction from file", "Import alarm transaction from file")

            ' The summary is not shown here; it appears when the progress close button is pressed
            ' while the import panel is still open.
            lblProgressCounter.Text = "Completed"
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmAlarm_Archive - ReadAlarmInfo : " & ex.Message)
        Finally
            If RowLine IsNot Nothing Then
                RowLine.Close()
                RowLine.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Splits one line on "|" into nine fields. Fewer fields throw and count as a failure, and
    ''' extra fields are ignored. Blank required fields count as a skip, while the action and
    ''' feedback descriptions may be blank. Each call increments exactly one of TotalSkip, TotalFail
    ''' or TotalSuccess.
    ''' </summary>
    Private Sub ProcessAlarmInfo(ByVal AlarmInfo As String)
        Try
            Dim DBValArry(9) As String
            Dim sDate, sTime, sDevTag, sAlmType, sAlmAck, sActDesc, sFdbackDesc, FdbackDone, sSystemUser As String

            ' The Split result replaces the 10-element array declared above; its length comes from
            ' the line, not from the declaration.
            DBValArry = Split(AlarmInfo, "|")       ' Split values with "|" delimit

            sDate = Trim(DBValArry(0))
            sTime = Trim(DBValArry(1))
            sDevTag = Trim(DBValArry(2))
            sAlmType = Trim(DBValArry(3))
            sAlmAck = Trim(DBValArry(4))
            sActDesc = Trim(DBValArry(5))
            sFdbackDesc = Trim(DBValArry(6))
            FdbackDone = Trim(DBValArry(7))
            sSystemUser = Trim(DBValArry(8))

            'Checking empty field
            If sDate = "" Or sTime = "" Or sDevTag = "" Or sAlmType = "" Or sAlmAck = "" Or FdbackDone = "" Or sSystemUser = "" Then
                TotalSkip += 1
                Exit Sub
            End If

            'Importing to archive database
            If Not ImportAlmInfoToDB(sDate, sTime, sDevTag, sAlmType, sAlmAck, sActDesc, sFdbackDesc, FdbackDone, sSystemUser) Then
                TotalFail += 1
                Exit Sub
            Else
                TotalSuccess += 1
            End If
        Catch ex As Exception
            TotalFail += 1
        End Try
    End Sub


    ''' <summary>
    ''' Declared without As, so it returns an Object holding the Boolean; ProcessAlarmInfo's Not
    ''' converts it back. A False command result or a logged exception both give False, and the
    ''' connection is closed in Finally.
    ''' </summary>
    Private Function ImportAlmInfoToDB(ByVal sDate As String, ByVal sTime As String, ByVal sDevTag As String, ByVal sAlmType As String, _
                                    ByVal sAlmAck As String, ByVal sActDesc As String, ByVal sFdbackDesc As String, ByVal FdbackDone As String, ByVal sSystemUser As String)

        Dim ClsDb As New clsDB.clsDatabase
        ClsDb.DBServer = DBPath
        Dim sSQL As String = "INSERT INTO AlarmArchive VALUES ('" & EscapeSql(sDate) & "', '" & _
                                                                                    EscapeSql(sTime) & "', '" & _
                                                                                    EscapeSql(sDevTag) & "', '" & _
                                                                                    EscapeSql(sAlmType) & "', '" & _
                                                                                    EscapeSql(sAlmAck) & "', '" & _
                                                                                    EscapeSql(sActDesc) & "', '" & _
                                                                                    EscapeSql(sFdbackDesc) & "', '" & _
                                                                                    EscapeSql(FdbackDone) & "', '" & _
                                                                                    EscapeSql(sSystemUser) & "')"

        Dim success As Boolean
        success = False
        Try
            If Not ClsDb.ExecuteSQLCommand(sSQL) Then
                success = False
            Else
                success = True
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmAlarm_Archive : ImportAlmInfoToDB : " & ex.Message)
            success = False
        Finally
            ClsDb.Close()
        End Try

        Return success

    End Function

    ''' <summary>
    ''' Reloads the unreviewed view, which sets a mode from the row count. If the import panel was
    ''' open, Lock is set and then hiding the panel fires its handler, leaving Default mode.
    ''' Otherwise, an empty grid keeps PopulateGV's Unlock.
    ''' </summary>
    Private Sub btnDone_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDone.Click
        pnlSummary_AlmArch.Visible = False
        txtSummary_AlmArch.Text = ""

        PopulateGV(1)

        If dgvInfo_AlmArch.Rows.Count > 0 And Not pnlImp_AlmArch.Visible Then
            SetControl(fModeDefault)
        ElseIf pnlImp_AlmArch.Visible Then
            SetControl(fModeLock)
        End If

        pnlImp_AlmArch.Visible = False
        txtBrows_AlmArch.Text = ""
    End Sub


    ''' <summary>
    ''' The parameters shadow the fields of the same names. The percentages use floating-point
    ''' division and are shown unrounded: 8 of 10 gives 80%, and a zero total gives NaN rather than
    ''' an error. Any DisplayType other than 1 leaves the heading empty.
    ''' </summary>
    Public Sub ImportSummary(ByVal TotalRecords As Integer, ByVal TotalSkip As Integer, ByVal TotalFail As Integer, ByVal TotalSuccessful As Integer, ByVal DisplayType As Integer)
        Try
            Dim PercentSuccess As String
            Dim PercentFail As String
            Dim sum1 As String = "Total records in file : " & TotalRecords.ToString
            Dim sum2 As String = "Total records skip    : " & TotalSkip.ToString
            Dim sum3 As String = "Total records fail    : " & TotalFail.ToString
            Dim sum4 As String = "Total records sucessful : " & TotalSuccessful.ToString
            PercentSuccess = "Total % Successful : " & (TotalSuccessful / TotalRecords * 100) & "%"
            PercentFail = "Total % Failed     : " & (TotalFail / TotalRecords * 100) & "%"
            Dim Msg As String = ""
            ' Making the summary visible fires its handler, which locks only if the progress panel
            ' is still showing.
            pnlSummary_AlmArch.Visible = True
            If DisplayType = 1 Then
                Msg = "Import alarm record summary"
            End If
            txtSummary_AlmArch.Text = Msg & vbCrLf & vbCrLf & sum1 & vbCrLf & sum2 & vbCrLf & sum3 & vbCrLf & sum4 & vbCrLf & vbCrLf & vbCrLf & _
                                                             PercentSuccess & vbCrLf & PercentFail
            btnDone.Focus()
            pnlSummary_AlmArch.BringToFront()
            Application.DoEvents()

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmAlarm_Archive : ImportSummary : " & ex.Message)
        End Try
    End Sub

#End Region

#Region "Alarm Ack Toolbar"

    ''' <summary>
    ''' Opens frmRestore modally; only the caption set here differs from the purge button's. The
    ''' form is disposed once it closes.
    ''' </summary>
    Private Sub tsbtnRes_AlmArch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnRes_AlmArch.Click
        Dim frm As New frmRestore
        frm.Text = "Restore Archived Alarm"
        frm.ShowDialog(Me)
        frm.Dispose()
    End Sub

#Region "tsbtnView Event handle"
    ''' <summary>
    ''' The three view menu items map to PopulateGV modes 0 (all), 1 (FeedbackDone 0) and 2
    ''' (FeedbackDone 1).
    ''' </summary>
    Private Sub tsmiAll_AlmArch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiAll_AlmArch.Click
        Try
            PopulateGV(0)
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmAlarm_Archive - tsmiAll_AlmArch_Click : " & ex.Message)
        End Try
    End Sub

    Private Sub tsmiHideRAlarm_AlmArch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiHideRAlarm_AlmArch.Click
        Try
            PopulateGV(1)
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmAlarm_Archive - tsmiHideRAlarm_AlmArch_Click : " & ex.Message)
        End Try
    End Sub

    Private Sub tsmiViewRAlarm_AlmArch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiViewRAlarm_AlmArch.Click
        Try
            PopulateGV(2)
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmAlarm_Archive - tsmiViewRAlarm_AlmArch_Click : " & ex.Message)
        End Try
    End Sub
#End Region

    Private Sub tsbtnPurge_AlmArch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnPurge_AlmArch.Click
        Dim frm As New frmRestore
        frm.Text = "Purge Archived Alarm"
        frm.ShowDialog(Me)
        frm.Dispose()
    End Sub

#End Region

    ''' <summary>
    ''' Hiding the panel fires its handler, which sets Default. Because the panel is now hidden, the
    ''' test below depends only on the row count, and an empty grid goes to Unlock.
    ''' </summary>
    Private Sub btnExit_AlmArch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit_AlmArch.Click
        pnlImp_AlmArch.Visible = False

        txtBrows_AlmArch.Text = ""

        If dgvInfo_AlmArch.Rows.Count <= 0 And Not pnlImp_AlmArch.Visible Then
            SetControl(fModeUnlock)
        Else
            SetControl(fModeDefault)
        End If
    End Sub

    ''' <summary>
    ''' Restores Default on every hide, even with an empty grid; btnExit_AlmArch_Click then corrects
    ''' that to Unlock.
    ''' </summary>
    Private Sub pnlImp_AlmArch_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlImp_AlmArch.VisibleChanged
        If Not pnlImp_AlmArch.Visible Then
            SetControl(fModeDefault)
        End If
    End Sub

    ''' <summary>
    ''' Lock mode leaves the import and exit buttons alone, so they are disabled here for the whole
    ''' time progress is visible.
    ''' </summary>
    Private Sub pnlProgress_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlProgress.VisibleChanged
        If pnlProgress.Visible Then
            SetControl(fModeLock)
            btnImp_AlmArch.Enabled = False
            btnExit_AlmArch.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Tests the progress panel, not the summary panel, so this locks only when the summary appears
    ''' while progress is still visible.
    ''' </summary>
    Private Sub pnlSummary_AlmArch_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlSummary_AlmArch.VisibleChanged
        If pnlProgress.Visible Then
            SetControl(fModeLock)
            btnImp_AlmArch.Enabled = False
            btnExit_AlmArch.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Inserts one positional row holding the date as yyyyMMdd, the time as HHmmss, SysUsr, the
    ''' description, the machine name, the fixed label frmTermSvr and the action. A failed insert
    ''' shows a message and is logged, and the connection is closed in Finally.
    ''' </summary>
    Private Sub AuditTrail(ByVal Description As String, ByVal Action As String)
        Dim sSQL As String
        sSQL = "INSERT INTO AuditTrail VALUES ('" & Date.Now.ToString("yyyyMMdd") & "', '" & _
                                                    Date.Now.ToString("HHmmss") & "', '" & _
                                                    EscapeSql(SysUsr) & "', '" & _
                                                    EscapeSql(Description) & "','" & _
                                                    EscapeSql(My.Computer.Name) & "','" & _
                                                      "frmTermSvr" & "','" & _
                                                      EscapeSql(Action) & "')"

        Dim ClsDb As New clsDB.clsDatabase
        ClsDb.DBServer = DBPath
        Try
            If Not ClsDb.ExecuteSQLCommand(sSQL) Then
                MsgBox("Unable to insert data into Audit Trail", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(0, "frmTermSvr - AuditTrail : " & _
                                "Failed to insert info to AuditTrail table <" & sSQL & ">")
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmTermSvr - AuditTrail : " & ex.Message)
        Finally
            ClsDb.Close()
        End Try


    End Sub

End Class
