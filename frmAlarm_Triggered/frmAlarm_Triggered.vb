Imports System.Data.SqlClient

''' <summary>
''' The triggered-alarm popup of the client. It lists AlarmTriggeredList (filled by the server for
''' alarm transactions) and acknowledges the selected alarm: the row moves to AlarmAcknowledgeList
''' with the user and the action taken, and the client's alarm status is checked again.
''' The client creates one instance and shows and hides it again, so closing only hides it.
''' </summary>
Public Class frmAlarm_Triggered
    Public Delegate Sub CheckAlarmListHandler()

    Public DBPath As String
    Public SysUsr As String
    Public TransCode() As String
    ''' <summary>Called after an acknowledgement so the client refreshes its alarm status.</summary>
    Public checkAlarmList As CheckAlarmListHandler
    ''' <summary>"D": the list opened by the user or at start; "N": a new alarm has come in.</summary>
    Public FormMode As Char = "D"c
    Dim LOG As New clsLogs.clsLogs
    Dim FrmTitle As String = "MAIS 2 Client"

    Public Sub FormControl(ByVal Mode As Char)
        FormMode = Mode
        If Mode = "N"c Then
            Me.Text = "Alarm Triggered - New Alarm"
            Me.TopMost = True
        Else
            Me.Text = "Triggered Alarm List"
            Me.TopMost = False
        End If
    End Sub

    ''' <summary>Reloads the list from AlarmTriggeredList.</summary>
    Public Sub popupRefresh()
        Dim ds As New DataSet
        Dim cDB As New clsDB.clsDatabase
        cDB.DBServer = DBPath
        Dim SQLStr As String = "SELECT AT_Index, SDate, STime, DeviceTag, AlmType FROM AlarmTriggeredList ORDER BY SDate, STime"
        Try
            If Not cDB.ExecuteSQLTable(SQLStr, ds) Then
                LOG.WriteErrLog(0, "frmAlarm_Triggered - popupRefresh : Failed to retrieve info from AlarmTriggeredList table <" & SQLStr & ">")
                Exit Sub
            End If
            lvAlarm.Items.Clear()
            For Each r As DataRow In ds.Tables(0).Rows
                Dim d As String = Trim(r("SDate").ToString), t As String = Trim(r("STime").ToString)
                Dim item As New ListViewItem(Mid(d, 7, 2) & "/" & Mid(d, 5, 2) & "/" & Mid(d, 1, 4))
                item.SubItems.Add(Mid(t, 1, 2) & ":" & Mid(t, 3, 2) & ":" & Mid(t, 5, 2))
                item.SubItems.Add(Trim(r("DeviceTag").ToString))
                item.SubItems.Add(AlarmName(Trim(r("AlmType").ToString)))
                item.Tag = New String() {Trim(r("AT_Index").ToString), d, t, Trim(r("DeviceTag").ToString), Trim(r("AlmType").ToString)}
                lvAlarm.Items.Add(item)
            Next
            If lvAlarm.Items.Count > 0 Then lvAlarm.Items(0).Selected = True
            lblCount.Text = lvAlarm.Items.Count & " alarm(s) waiting for acknowledgement"
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmAlarm_Triggered - popupRefresh : " & ex.Message)
        Finally
            cDB.Close()
        End Try
    End Sub

    Private Function AlarmName(ByVal Code As String) As String
        If TransCode IsNot Nothing AndAlso IsNumeric(Code) AndAlso CInt(Code) >= 0 AndAlso CInt(Code) <= UBound(TransCode) Then
            Return TransCode(CInt(Code))
        End If
        Return Code
    End Function

    ''' <summary>
    ''' Moves the selected alarm from AlarmTriggeredList to AlarmAcknowledgeList, acknowledged by
    ''' SysUsr with the action text; the feedback is given later in the acknowledge list.
    ''' </summary>
    Private Function AcknowledgeAlarm(ByVal Index As Integer, ByVal Action As String) As Boolean
        Dim f() As String = lvAlarm.Items(Index).Tag
        If Not RunCommand("INSERT INTO AlarmAcknowledgeList (SDate, STime, DevTag, AlmType, AlmAckUser, AlmActionDesc, AlmFdbackDesc, FeedbackDone) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7)", _
                          f(1), f(2), f(3), CInt(f(4)).ToString, SysUsr, Action, "", "0") Then
            MsgBox("Unable to acknowledge alarm", MsgBoxStyle.OkOnly, FrmTitle)
            Return False
        End If
        RunCommand("DELETE FROM AlarmTriggeredList WHERE AT_Index = @p0 AND SDate = @p1 AND STime = @p2 AND DeviceTag = @p3", f(0), f(1), f(2), f(3))
        RunCommand("INSERT INTO AuditTrail VALUES (@p0, @p1, @p2, @p3, @p4, 'frmAlarm_Triggered', 'Acknowledge alarm')", _
                   Date.Now.ToString("yyyyMMdd"), Date.Now.ToString("HHmmss"), SysUsr, "Acknowledged alarm " & f(4) & " of " & f(3) & " at " & f(1) & " " & f(2), My.Computer.Name)
        popupRefresh()
        If checkAlarmList IsNot Nothing Then checkAlarmList()
        Return True
    End Function

    ''' <summary>Runs one statement with its values as parameters @p0, @p1, ...</summary>
    Private Function RunCommand(ByVal SQLStr As String, ByVal ParamArray Values() As Object) As Boolean
        ' The same connection settings as clsDB.clsDatabase.
        Dim Conn As New SqlConnection("SERVER=" & DBPath & ";DATABASE=VelraVik;User ID=LORVARENSol08;Password=<SERVICE_LOGIN_PASSWORD>;Trusted_Connection=FALSE;Persist Security Info=False")
        Try
            Conn.Open()
            Dim Cmd As New SqlCommand(SQLStr, Conn)
            For i As Integer = 0 To Values.Length - 1
                Cmd.Parameters.AddWithValue("@p" & i, If(Values(i), ""))
            Next
            Cmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            LOG.WriteErrLog(2, "frmAlarm_Triggered - RunCommand : " & ex.Message & " <" & SQLStr & ">")
            Return False
        Finally
            Conn.Close()
        End Try
    End Function

    Private Sub btnAck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAck.Click
        If lvAlarm.SelectedIndices.Count = 0 Then
            MsgBox("Select an alarm to acknowledge", MsgBoxStyle.OkOnly, FrmTitle)
            Exit Sub
        End If
        If AcknowledgeAlarm(lvAlarm.SelectedIndices(0), txtAction.Text) Then txtAction.Clear()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub

    Private Sub frmAlarm_Triggered_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub

    Private Sub frmAlarm_Triggered_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            FormControl(FormMode)
            popupRefresh()
        End If
    End Sub
End Class
