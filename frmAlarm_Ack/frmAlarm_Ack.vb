''' <summary>
''' The alarm acknowledge list of the client: the alarms acknowledged from the triggered-alarm
''' popup (AlarmAcknowledgeList). The user records the action taken and the feedback (which marks
''' the alarm replied), and archives alarms through frmAlarmArchive, which hands its SELECT and
''' DELETE back to PassbackAlarmQuery.
''' </summary>
Public Class frmAlarm_Ack
    ''' <summary>
    ''' Server name used both by clsDatabase and in the SERVER= part of RunCommand's connection
    ''' string; it must be set before the form loads.
    ''' </summary>
    Public DBPath As String
    Public SysUsr As String
    ''' <summary>
    ''' Display names looked up by the numeric AlmType (see AlarmName).
    ''' </summary>
    Public TransCode() As String
    Public QueryCtrlType_MF As String
    Dim LOG As New clsLogs.clsLogs
    Dim FrmTitle As String = "MAIS 2 Client"
    ''' <summary>
    ''' One trimmed field array per loaded row, in the same order as the grid rows, so a grid row
    ''' index also selects its record here; PopulateList rebuilds it each time.
    ''' </summary>
    Dim Rows As New List(Of String())

    Private Sub frmAlarm_Ack_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        PopulateList()
    End Sub

    Private Sub PopulateList()
        Dim ds As New DataSet
        Dim cDB As New clsDB.clsDatabase
        cDB.DBServer = DBPath
        ' The code below reads fields by position, so this column order matters: 0 SDate, 1 STime,
        ' 2 DevTag, 3 AlmType, 4 AlmAckUser, 5 action, 6 feedback, 7 FeedbackDone.
        Dim SQLStr As String = "SELECT SDate, STime, DevTag, AlmType, AlmAckUser, AlmActionDesc, AlmFdbackDesc, FeedbackDone FROM AlarmAcknowledgeList ORDER BY SDate, STime"
        Try
            If Not cDB.ExecuteSQLTable(SQLStr, ds) Then
                MsgBox("Unable to load the acknowledged alarms", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(0, "frmAlarm_Ack - PopulateList : Failed to retrieve info from AlarmAcknowledgeList table <" & SQLStr & ">")
                Exit Sub
            End If
            Rows.Clear()
            ' Both lists are cleared together, so Rows and the grid stay aligned by index.
            dgvAlarm.Rows.Clear()
            For Each r As DataRow In ds.Tables(0).Rows
                Dim f(7) As String
                For i As Integer = 0 To 7
                    f(i) = Trim(r(i).ToString)
                Next
                Rows.Add(f)
                ' SDate (yyyyMMdd) is shown as dd/MM/yyyy and STime (HHmmss) as HH:mm:ss, so
                ' "093015" displays "09:30:15"; FeedbackDone gets no column.
                Dim n As Integer = dgvAlarm.Rows.Add(Mid(f(0), 7, 2) & "/" & Mid(f(0), 5, 2) & "/" & Mid(f(0), 1, 4), _
                                                     Mid(f(1), 1, 2) & ":" & Mid(f(1), 3, 2) & ":" & Mid(f(1), 5, 2), _
                                                     f(2), AlarmName(f(3)), f(4), f(5), f(6))
                ' Alarms still waiting for feedback are shown in red.
                If f(7) <> "1" Then dgvAlarm.Rows(n).DefaultCellStyle.ForeColor = Color.Red
            Next
            ' A row counts as pending when FeedbackDone is not "1": with 3 pending out of 10 rows
            ' this reads "3 alarm(s) without feedback, 10 in total".
            lblCount.Text = Rows.FindAll(Function(x) x(7) <> "1").Count & " alarm(s) without feedback, " & Rows.Count & " in total"
            ' Fills the action and feedback boxes for the current row, or clears them when the
            ' list is empty.
            ShowSelected()
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmAlarm_Ack - PopulateList : " & ex.Message)
        Finally
            cDB.Close()
        End Try
    End Sub

    Private Function AlarmName(ByVal Code As String) As String
        ' The raw code is kept when there is no table, when the code is not numeric or when it is
        ' out of range: with five names, "2" gives TransCode(2), while "7" stays "7".
        If TransCode IsNot Nothing AndAlso IsNumeric(Code) AndAlso CInt(Code) >= 0 AndAlso CInt(Code) <= UBound(TransCode) Then
            Return TransCode(CInt(Code))
        End If
        Return Code
    End Function

    Private Sub ShowSelected()
        If dgvAlarm.CurrentRow IsNot Nothing Then
            txtAction.Text = Rows(dgvAlarm.CurrentRow.Index)(5)
            txtFeedback.Text = Rows(dgvAlarm.CurrentRow.Index)(6)
        Else
            txtAction.Clear()
            txtFeedback.Clear()
        End If
    End Sub

    Private Sub dgvAlarm_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvAlarm.SelectionChanged
        ' Rows is cleared before the grid, so while the grid is being cleared it can still report
        ' a current row past the end of Rows; the index test skips that case.
        If dgvAlarm.CurrentRow IsNot Nothing AndAlso dgvAlarm.CurrentRow.Index < Rows.Count Then ShowSelected()
    End Sub

    ''' <summary>Saves the action and feedback of the selected alarm and marks it replied.</summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If dgvAlarm.CurrentRow Is Nothing Then Exit Sub
        ' Only the feedback is required; the action may be left empty.
        If Trim(txtFeedback.Text) = "" Then
            MsgBox("Enter the feedback for this alarm", MsgBoxStyle.OkOnly, FrmTitle)
            Exit Sub
        End If
        Dim f() As String = Rows(dgvAlarm.CurrentRow.Index)
        ' The row is matched on SDate, STime, DevTag and AlmType as they were loaded, so every row
        ' sharing those four values is updated.
        If Not RunCommand("UPDATE AlarmAcknowledgeList SET AlmActionDesc = @p0, AlmFdbackDesc = @p1, FeedbackDone = '1' WHERE SDate = @p2 AND STime = @p3 AND DevTag = @p4 AND AlmType = @p5", _
                          txtAction.Text, txtFeedback.Text, f(0), f(1), f(2), f(3)) Then
            MsgBox("Unable to save the feedback", MsgBoxStyle.OkOnly, FrmTitle)
            Exit Sub
        End If
        AuditTrail("Feedback on alarm " & f(3) & " of " & f(2) & " at " & f(0) & " " & f(1), "Alarm feedback")
        ' Reloading updates the pending count and removes the red colour from the row just
        ' answered.
        PopulateList()
    End Sub

    Private Sub btnArchive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArchive.Click
        Dim frm As New frmAlarmArchive
        frm.SysUser = SysUsr
        frm.QueryCtrlType_MF = QueryCtrlType_MF
        ' Modal with this form as owner; the dialog is disposed once ShowDialog returns.
        frm.ShowDialog(Me)
        frm.Dispose()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Called by frmAlarmArchive when it closes: copies the rows its SELECT returns into
    ''' AlarmArchive with this user as SystemUser, then runs its DELETE on AlarmAcknowledgeList.
    ''' The DELETE runs only when every row was archived.
    ''' </summary>
    Public Sub PassbackAlarmQuery(ByVal QueryArchive As String, ByVal QueryDelAlarm As String)
        Dim Result As New ArrayList
        Dim cDB As New clsDB.clsDatabase
        cDB.DBServer = DBPath
        ' Only successful inserts are counted; comparing this count with Result.Count decides
        ' whether the DELETE runs.
        Dim Archived As Integer = 0
        Try
            If Not cDB.ExecuteSQLQuery(QueryArchive, Result) Then
                MsgBox("Unable to load the alarms to archive", MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(0, "frmAlarm_Ack - PassbackAlarmQuery : Failed to retrieve info from AlarmAcknowledgeList table <" & QueryArchive & ">")
                Exit Sub
            End If
            For Each Row As String In Result
                ' Each result row is fields joined by "|", in the same order as the INSERT's first
                ' eight columns.
                Dim f() As String = Split(Row, "|")
                ' Each INSERT opens its own connection through RunCommand, apart from cDB and
                ' outside any transaction, so an insert that succeeds stays even when another
                ' fails.
                If RunCommand("INSERT INTO AlarmArchive (SDate, STime, DevTag, AlmType, AlmAckUser, AlmActionDesc, AlmFdbackDesc, FeedbackDone, SystemUser) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8)", _
                              f(0), f(1), f(2), f(3), f(4), f(5), f(6), f(7), SysUsr) Then
                    Archived += 1
                End If
            Next
            ' On a partial failure the rows already copied remain in AlarmArchive and also stay in
            ' the acknowledge list; an empty result (0 of 0) still goes on to run the DELETE.
            If Archived < Result.Count Then
                MsgBox("Unable to archive " & (Result.Count - Archived) & " alarm(s); the acknowledge list is left as it is", MsgBoxStyle.OkOnly, FrmTitle)
            ElseIf Not cDB.ExecuteSQLCommand(QueryDelAlarm) Then
                MsgBox("Unable to remove the archived alarms from the acknowledge list", MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(0, "frmAlarm_Ack - PassbackAlarmQuery : Failed to delete from AlarmAcknowledgeList table <" & QueryDelAlarm & ">")
            End If
            ' Written whatever the outcome, with the number of rows actually inserted.
            AuditTrail("Archived " & Archived & " alarm(s)", "Archive alarm")
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmAlarm_Ack - PassbackAlarmQuery : " & ex.Message)
        Finally
            cDB.Close()
        End Try
        ' Runs after the Finally, so the list also reloads after an exception, but not after the
        ' early Exit Sub when the SELECT fails.
        PopulateList()
    End Sub

    Private Sub AuditTrail(ByVal Desc As String, ByVal Action As String)
        ' Values follow AuditTrail's column order: date yyyyMMdd, time HHmmss, user, description,
        ' form name, computer name, action.
        RunCommand("INSERT INTO AuditTrail VALUES (@p0, @p1, @p2, @p3, @p4, 'frmAlarm_Ack', @p5)", _
                   Date.Now.ToString("yyyyMMdd"), Date.Now.ToString("HHmmss"), SysUsr, Desc, My.Computer.Name, Action)
    End Sub

    ''' <summary>Runs one statement with its values as parameters @p0, @p1, ...</summary>
    Private Function RunCommand(ByVal SQLStr As String, ByVal ParamArray Values() As Object) As Boolean
        ' The same connection settings as clsDB.clsDatabase.
        Dim Conn As New SqlConnection("SERVER=" & DBPath & ";DATABASE=VelraVik;User ID=LORVARENSol08;Password=<SERVICE_LOGIN_PASSWORD>;Trusted_Connection=FALSE;Persist Security Info=False")
        Try
            Conn.Open()
            Dim Cmd As New SqlCommand(SQLStr, Conn)
            For i As Integer = 0 To Values.Length - 1
                ' Parameters are numbered by position, so the n-th value fills @pn; a Nothing
                ' value is sent as an empty string.
                Cmd.Parameters.AddWithValue("@p" & i, If(Values(i), ""))
            Next
            Cmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            ' The level here is 2, while this form's other error lines use 0.
            LOG.WriteErrLog(2, "frmAlarm_Ack - RunCommand : " & ex.Message & " <" & SQLStr & ">")
            Return False
        Finally
            ' The connection closes whether the statement succeeded or threw.
            Conn.Close()
        End Try
    End Function
End Class
