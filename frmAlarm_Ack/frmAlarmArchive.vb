' Lets the user pick which acknowledged alarms to archive, filtering by date range, time range,
' device range and alarm type, and turns the choices into a matching SELECT and DELETE on
' AlarmAcknowledgeList. On load it reads the owner's database path and fills the date and device
' pickers from the data, so the form must be shown with a frmAlarm_Ack as its Owner. The queries
' are not run here: ArchiveAlarm stores them in QueryArchive and QueryDelAlarm and closes the
' form, and the FormClosed handler passes them back to the owner. Change handlers keep each start
' picker at or before its end picker.
Imports System.Globalization

Public Class frmAlarmArchive
    Dim fParent As frmAlarm_Ack
    ''' <summary>
    ''' Copied from the owner in the Load handler and used for every database connection this form
    ''' opens.
    ''' </summary>
    Dim DBPath As String
    Dim LOG As New clsLogs.clsLogs
    ''' <summary>
    ''' Both queries stay empty unless ArchiveAlarm fills them, and FormClosed hands them to the
    ''' owner only when both are non-empty.
    ''' </summary>
    Dim QueryArchive As String = ""           'query archive
    Dim QueryDelAlarm As String = ""          'query delete alarm
    ''' <summary>
    ''' Inserted as written between "FROM Reader" and "ORDER BY" in LoadDevice, so it must be empty
    ''' or a valid clause, and it must be set before the form loads.
    ''' </summary>
    Public QueryCtrlType_MF As String  'query ctrl_type
    Dim FrmTitle As String = "MAIS 2 Client"
    ''' <summary>
    ''' Written into the audit row by AuditTrail, with quotes doubled; set it before the user starts
    ''' archiving.
    ''' </summary>
    Public SysUser As String

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        Call ArchiveAlarm()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Limits both date pickers to the earliest and latest SDate found. If the table is empty the
    ''' pickers keep their defaults, and if the query fails the user is told and the method returns.
    ''' </summary>
    Private Sub LoadDate()
        Dim SQLStr As String = "SELECT DISTINCT SDate FROM AlarmAcknowledgeList ORDER BY SDate"
        Dim dt As New ArrayList
        Dim fa As String
        Dim sa As String
        Dim myDB As New clsDB.clsDatabase
        myDB.DBServer = DBPath
        Try
            If Not (myDB.ExecuteSQLQuery(SQLStr, dt)) Then
                MsgBox("Unable to retrieve date from database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(0, "frmAlarmArchive - LoadDate : Failed to retrieve info from AlarmAcknowledgeList table <" & SQLStr & ">")
                Exit Sub
            Else
                If dt.Count > 0 Then
                    ' Rows come back as "|"-joined fields; field 0 is SDate, stored as yyyyMMdd
                    ' text. Because of the ascending ORDER BY, the first row is the earliest date
                    ' and the last row is the latest.
                    Dim FirstRow() As String = Split(dt.Item(0), "|")
                    Dim LastRow() As String = Split(dt.Item(dt.Count - 1), "|")

                    ' Mid reorders yyyyMMdd into dd/MM/yyyy, which the en-AU format then parses
                    ' day-first.
                    fa = Mid(LastRow(0), 7, 2) & "/" & Mid(LastRow(0), 5, 2) & "/" & Mid(LastRow(0), 1, 4)
                    sa = Mid(FirstRow(0), 7, 2) & "/" & Mid(FirstRow(0), 5, 2) & "/" & Mid(FirstRow(0), 1, 4)
                    Dim sd, fd As Date
                    Dim AuDateFormat As DateTimeFormatInfo = CultureInfo.CreateSpecificCulture("en-AU").DateTimeFormat
                    sd = Date.Parse(sa, AuDateFormat)
                    fd = Date.Parse(fa, AuDateFormat)
                    ' The Min/Max limits are set before the Values so each assigned value falls
                    ' inside the allowed range.
                    dtpSDate.MinDate = sd
                    dtpSDate.MaxDate = fd
                    dtpEDate.MinDate = sd
                    dtpEDate.MaxDate = fd
                    dtpSDate.Value = sd
                    dtpEDate.Value = fd
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmAlarmArchive - LoadDate : " & ex.Message)
        Finally
            myDB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fills both device combos with the same sorted reader tags, then selects the whole range from
    ''' the first to the last tag.
    ''' </summary>
    Private Sub LoadDevice()
        Dim SQLstr As String = "SELECT ReaderTag FROM Reader " & QueryCtrlType_MF & " ORDER BY ReaderTag"
        Dim dt As New ArrayList
        Dim myDB As New clsDB.clsDatabase
        myDB.DBServer = DBPath
        Try
            If Not (myDB.ExecuteSQLQuery(SQLstr, dt)) Then
                MsgBox("Unable to load devices", MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(0, "frmAlarmArchive - LoadDevice : Failed to retrieve info from Reader table <" & SQLstr & ">")
            Else
                If dt.Count > 0 Then
                    For i = 0 To dt.Count - 1
                        Dim f() As String = Split(dt.Item(i), "|")
                        cboSDevice.Items.Add(f(0))
                        cboEDevice.Items.Add(f(0))
                    Next
                    ' Each assignment fires cboDevice_SelectedIndexChanged. Setting the start to 0
                    ' while the end is still -1 moves the end to 0, and the next line then moves
                    ' the end to the last tag.
                    cboSDevice.SelectedIndex = 0
                    cboEDevice.SelectedIndex = dt.Count - 1
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmAlarmArchive - LoadDevice : " & ex.Message)
        Finally
            myDB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Builds the archive SELECT and the DELETE with the same WHERE clause, so they cover the same
    ''' rows. Each checked filter adds one bracketed condition, joined by AND to any earlier one.
    ''' Example: with date and device checked, the result is WHERE (SDate range) AND (DevTag range).
    ''' </summary>
    Private Sub ArchiveAlarm()
        Dim SQLStr As String = "SELECT SDate, STime, DevTag, AlmType, AlmAckUser, AlmActionDesc, AlmFdbackDesc, FeedbackDone FROM AlarmAcknowledgeList"
        Dim SQLStr1 As String = "DELETE FROM AlarmAcknowledgeList"
        Dim ct As Integer
        ' The position of a checked item in chklstAlarmType selects the AlmType code at the same
        ' position here, so the list items and this array must stay in the same order and have the
        ' same length.
        Dim arrAlarm() As String = {"7", "8", "19", "20", "24", "25"}
        Dim loop1 As Boolean = True
        Try
            If (Not chkDate.Checked And Not chkTime.Checked And Not chkDevice.Checked And Not chkAlarmType.Checked) Then
                '=============================================all check is unchecked=============================================
                If (MsgBox("Warning : None is checked, all alarms will be archived. Continue?", MsgBoxStyle.YesNo, FrmTitle) = MsgBoxResult.Yes) Then
                    QueryArchive = SQLStr
                    QueryDelAlarm = SQLStr1
                    Me.Close()
                End If
            ElseIf (chklstAlarmType.CheckedIndices.Count <= 0) And (chkAlarmType.Checked) And (Not chkDate.Checked) And (Not chkTime.Checked) And (Not chkDevice.Checked) Then
                If (MsgBox("Warning : None is checked, all alarms will be archived. Continue?", MsgBoxStyle.YesNo, FrmTitle) = MsgBoxResult.Yes) Then
                    QueryArchive = SQLStr
                    QueryDelAlarm = SQLStr1
                    Me.Close()
                End If
            Else
                SQLStr = SQLStr & " WHERE "
                SQLStr1 = SQLStr1 & " WHERE "
                If (chkDate.Checked) Then
                    ' yyyyMMdd text compares in the same order as the dates, so string >= and <=
                    ' give a correct inclusive range.
                    SQLStr = SQLStr & "(SDate >= '" & dtpSDate.Value.ToString("yyyyMMdd") & "' AND SDate<= '" & dtpEDate.Value.ToString("yyyyMMdd") & "')"
                    SQLStr1 = SQLStr1 & "(SDate >= '" & dtpSDate.Value.ToString("yyyyMMdd") & "' AND SDate<= '" & dtpEDate.Value.ToString("yyyyMMdd") & "')"
                End If
                If (chkTime.Checked) Then
                    If (chkDate.Checked) Then
                        SQLStr = SQLStr & " AND "
                        SQLStr1 = SQLStr1 & " AND "
                    End If
                    ' Times are compared as HHmm text and checked separately from the date, so
                    ' they select the same time window on every matching day.
                    SQLStr = SQLStr & "(STime >= '" & dtpSTime.Value.ToString("HHmm") & "' AND STime <= '" & dtpETime.Value.ToString("HHmm") & "')"
                    SQLStr1 = SQLStr1 & "(STime >= '" & dtpSTime.Value.ToString("HHmm") & "' AND STime <= '" & dtpETime.Value.ToString("HHmm") & "')"
                End If
                If (chkDevice.Checked) Then
                    If (chkDate.Checked Or chkTime.Checked) Then
                        SQLStr = SQLStr & " AND "
                        SQLStr1 = SQLStr1 & " AND "
                    End If
                    ' Devices are filtered as a string range between the two selected tags, which
                    ' matches the combo order that comes from ORDER BY ReaderTag. Single quotes
                    ' are doubled to keep the literal intact.
                    SQLStr = SQLStr & "(DevTag >= '" & Replace(cboSDevice.Text, "'", "''") & "' AND DevTag <= '" & Replace(cboEDevice.Text, "'", "''") & "')"
                    SQLStr1 = SQLStr1 & "(DevTag >= '" & Replace(cboSDevice.Text, "'", "''") & "' AND DevTag <= '" & Replace(cboEDevice.Text, "'", "''") & "')"
                End If
                If (chkAlarmType.Checked) Then
                    If (chklstAlarmType.CheckedIndices.Count > 0) Then
                        If (chkDate.Checked Or chkTime.Checked Or chkDevice.Checked) Then
                            SQLStr = SQLStr & " AND "
                            SQLStr1 = SQLStr1 & " AND "
                        End If
                        SQLStr = SQLStr & "("
                        SQLStr1 = SQLStr1 & "("
                        ' loop1 leaves " OR " off the first term only, so n ticked types give
                        ' (AlmType = 'a' OR ... ). IndexOf finds the first item whose text
                        ' matches, so items with the same text would map to the same code.
                        For Each ct In chklstAlarmType.CheckedIndices()
                            If loop1 Then
                                SQLStr = SQLStr & "AlmType = '" & arrAlarm(chklstAlarmType.Items.IndexOf(chklstAlarmType.Items(ct).ToString)) & "'"
                                SQLStr1 = SQLStr1 & "AlmType = '" & arrAlarm(chklstAlarmType.Items.IndexOf(chklstAlarmType.Items(ct).ToString)) & "'"
                                loop1 = False
                            Else
                                SQLStr = SQLStr & " OR AlmType = '" & arrAlarm(chklstAlarmType.Items.IndexOf(chklstAlarmType.Items(ct).ToString)) & "'"
                                SQLStr1 = SQLStr1 & " OR AlmType = '" & arrAlarm(chklstAlarmType.Items.IndexOf(chklstAlarmType.Items(ct).ToString)) & "'"
                            End If
                        Next
                        SQLStr = SQLStr & ")"
                        SQLStr1 = SQLStr1 & ")"
                    End If
                End If
                QueryArchive = SQLStr
                QueryDelAlarm = SQLStr1
                ' Only this filtered path writes an audit row. The message always uses the date
                ' pickers' values, whether or not the date filter is checked.
                AuditTrail("Archiving alarm list from " & dtpSDate.Value.ToString("yyyyMMdd") & " till " & dtpEDate.Value.ToString("yyyyMMdd"), "Archiving alarm list")
                Me.Close()
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmAlarmArchive - ArchiveAlarm : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Each filter's controls are enabled only while its checkbox is ticked; ArchiveAlarm reads the
    ''' checkboxes, not the Enabled state.
    ''' </summary>
    Private Sub chkDate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDate.CheckedChanged
        dtpSDate.Enabled = chkDate.Checked
        dtpEDate.Enabled = chkDate.Checked
    End Sub

    Private Sub chkTime_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTime.CheckedChanged
        dtpSTime.Enabled = chkTime.Checked
        dtpETime.Enabled = chkTime.Checked
    End Sub

    Private Sub chkDevice_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDevice.CheckedChanged
        cboSDevice.Enabled = chkDevice.Checked
        cboEDevice.Enabled = chkDevice.Checked
    End Sub

    Private Sub chkAlarmType_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAlarmType.CheckedChanged
        chklstAlarmType.Enabled = chkAlarmType.Checked
    End Sub

    ''' <summary>
    ''' Pulls the other picker into line when the range would invert. The assignment fires this
    ''' handler again for the other picker, but the condition is already met then, so it stops.
    ''' </summary>
    Private Sub dtpDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpSDate.ValueChanged, dtpEDate.ValueChanged
        Try
            Select Case (sender.Name)
                Case dtpSDate.Name
                    If (dtpEDate.Value.Date < dtpSDate.Value.Date) Then
                        dtpEDate.Value = dtpSDate.Value
                    End If
                Case dtpEDate.Name
                    If (dtpSDate.Value.Date > dtpEDate.Value.Date) Then
                        dtpSDate.Value = dtpEDate.Value
                    End If
            End Select
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmAlarmArchive - dtpDate_ValueChanged() : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the start time at or before the end time. For example, if the start moves to 10:30
    ''' while the end is 09:45, the end hour 9 &lt;= 10 and 45 &gt;= 30, so the end becomes 10:45.
    ''' If the end were 09:15, the end becomes 10:30. The en-US format parses the built "H:m" text
    ''' as a time.
    ''' </summary>
    Private Sub dtpTime_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpSTime.ValueChanged, dtpETime.ValueChanged
        Dim UsDateFormat As DateTimeFormatInfo = New CultureInfo("en-US", False).DateTimeFormat
        Try
            Select Case (sender.Name)
                Case dtpSTime.Name
                    If (dtpETime.Value.Hour <= dtpSTime.Value.Hour) Then
                        If (dtpETime.Value.Minute < dtpSTime.Value.Minute) Then
                            dtpETime.Value = dtpSTime.Value
                        Else
                            dtpETime.Value = Convert.ToDateTime(dtpSTime.Value.Hour & ":" & dtpETime.Value.Minute, UsDateFormat)
                        End If
                    End If
                Case dtpETime.Name
                    If (dtpSTime.Value.Hour >= dtpETime.Value.Hour) Then
                        If (dtpSTime.Value.Minute > dtpETime.Value.Minute) Then
                            dtpSTime.Value = dtpETime.Value
                        Else
                            dtpSTime.Value = Convert.ToDateTime(dtpETime.Value.Hour & ":" & dtpSTime.Value.Minute, UsDateFormat)
                        End If
                    End If
            End Select
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmAlarmArchive - dtpTime_ValueChanged : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Works on list positions, which follow the sorted tags, so the start device never comes after
    ''' the end device.
    ''' </summary>
    Private Sub cboDevice_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSDevice.SelectedIndexChanged, cboEDevice.SelectedIndexChanged
        Try
            Select Case (sender.Name)
                Case cboSDevice.Name
                    If (cboEDevice.SelectedIndex < cboSDevice.SelectedIndex) Then
                        cboEDevice.SelectedIndex = cboSDevice.SelectedIndex
                    End If
                Case cboEDevice.Name
                    If (cboSDevice.SelectedIndex > cboEDevice.SelectedIndex) Then
                        cboSDevice.SelectedIndex = cboEDevice.SelectedIndex
                    End If
            End Select
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmAlarmArchive - cboDevice_SelectedIndexChanged : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fires on every close. Closing with Close, or answering No to the warning, leaves the queries
    ''' empty, so the owner is not called.
    ''' </summary>
    Private Sub frmAlarmArchive_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        If ((QueryArchive <> "") And (QueryDelAlarm <> "")) Then
            fParent.PassbackAlarmQuery(QueryArchive, QueryDelAlarm)
        End If
    End Sub

    Private Sub frmAlarmArchive_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Owner is converted to frmAlarm_Ack implicitly, and its DBPath is needed before the
        ' loaders below can query the database.
        fParent = Me.Owner
        DBPath = fParent.DBPath
        Call LoadDate()
        Call LoadDevice()
    End Sub

    ''' <summary>
    ''' Inserts one row with seven positional values (date, time, user, description, computer name,
    ''' form name, action), so AuditTrail's column order must match. Quotes in the text fields are
    ''' doubled. A failure shows a message and is logged, but archiving still goes ahead.
    ''' </summary>
    Private Sub AuditTrail(ByVal Desc As String, ByVal Action As String)
        Dim SQLstr As String = "INSERT INTO AuditTrail VALUES ('" & Date.Now.ToString("yyyyMMdd") & "', '" & Date.Now.ToString("HHmmss") & "', '" & Replace(SysUser, "'", "''") & "', '" & Replace(Desc, "'", "''") & "','" & Replace(My.Computer.Name, "'", "''") & "','frmAlarmArchive','" & Replace(Action, "'", "''") & "')"
        Dim myDB As New clsDB.clsDatabase
        myDB.DBServer = DBPath
        Try
            If Not (myDB.ExecuteSQLCommand(SQLstr)) Then
                MsgBox("Unable to insert data into Audit Trail", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(0, "frmAlarmArchive - AuditTrail : Failed to insert info to AuditTrail table <" & SQLstr & ">")
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmAlarmArchive - AuditTrail : " & ex.Message)
        Finally
            myDB.Close()
        End Try
    End Sub
End Class
