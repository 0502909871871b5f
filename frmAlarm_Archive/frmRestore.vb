' Lets the user pick date, time, device and alarm-type filters over the AlarmArchive table and
' turns them into a matching SELECT and DELETE pair for the owner form. On load it takes the owner
' and its database path, limits the date pickers to the earliest and latest archived SDate, and
' fills both device combos from the Reader table. The Start button builds the two queries in
' AlarmQueryStr and closes the form. FormClosed then hands the queries to the owner to purge or
' restore, chosen by the form's caption, and writes a text summary of the filters onto the owner.
' The picker and combo handlers keep each start value no later than its end value.
Imports System.Globalization

Public Class frmRestore

    ''' <summary>
    ''' Owner form, set in frmRestore_Load and used again in FormClosed, so this form must be shown
    ''' with an owner of type frmAlarm_Archive.
    ''' </summary>
    Dim fAlmArch As frmAlarm_Archive
    Public DBPath As String
    ''' <summary>
    ''' Both stay Nothing until AlarmQueryStr builds them. FormClosed acts only when both are
    ''' non-empty, and VB string comparison treats Nothing as "", so closing without Start runs no
    ''' query.
    ''' </summary>
    Public QueryRestore As String = Nothing
    Public QueryDelAlarm As String = Nothing
    Public LOG As New clsLogs.clsLogs
    Dim FrmTitle As String = "MAIS 2 Client"

    Private Sub LoadDate()
        ' DISTINCT with ORDER BY puts the earliest SDate in the first row and the latest in the
        ' last row, and these become the picker bounds.
        Dim strSQL As String = "SELECT DISTINCT SDate FROM AlarmArchive ORDER BY SDate"
        Dim Result As New ArrayList
        Dim cDB As New clsDB.clsDatabase

        cDB.DBServer = DBPath

        Dim SDate, EDate As DateTime
        Dim EDTemp As String
        Dim FirstRow, LastRow As String()
        Dim SDTemp As String

        Try
            If cDB.ExecuteSQLQuery(strSQL, Result) = False Then
                MsgBox("Unable to retrieve date from database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(0, "frmRestore - LoadDate : Failed to retrieve info from AlarmArchive table <" & strSQL & ">")
                Return
            End If

            If Result.Count > 0 Then
                ' Rows come back as pipe-delimited text, and field 0 is SDate.
                FirstRow = Split(Result(0), "|")
                LastRow = Split(Result(Result.Count - 1), "|")
                ' SDate is stored as yyyyMMdd text, so characters 7–8, 5–6 and 1–4 give day, month
                ' and year, rebuilt as dd/MM/yyyy to suit the day-first en-AU parse below.
                SDTemp = Mid(FirstRow(0), 7, 2) & "/" & Mid(FirstRow(0), 5, 2) & "/" & Mid(FirstRow(0), 1, 4)
                EDTemp = Mid(LastRow(0), 7, 2) & "/" & Mid(LastRow(0), 5, 2) & "/" & Mid(LastRow(0), 1, 4)

                SDate = DateTime.Parse(SDTemp, CultureInfo.CreateSpecificCulture("en-AU").DateTimeFormat)
                EDate = DateTime.Parse(EDTemp, CultureInfo.CreateSpecificCulture("en-AU").DateTimeFormat)

                ' Bounds and default values span the whole archive, so a date filter left
                ' unchanged covers every row. With an empty table the pickers keep their existing
                ' settings.
                dtpSDate.MinDate = SDate : dtpSDate.MaxDate = EDate
                dtpEDate.MinDate = SDate : dtpEDate.MaxDate = EDate
                dtpSDate.Value = SDate : dtpEDate.Value = EDate
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmRestore - LoadDate : " & ex.Message)
        End Try

    End Sub

    Private Sub LoadDevice()
        Dim strSQL As String = "SELECT ReaderTag FROM Reader ORDER BY ReaderTag"
        Dim Result As New ArrayList
        Dim Temp As String()
        Dim cDB As New clsDB.clsDatabase
        cDB.DBServer = DBPath
        Try
            If cDB.ExecuteSQLQuery(strSQL, Result) = False Then
                MsgBox("Unable to load devices", MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(0, "frmRestore - LoadDevice : Failed to retrieve info from Reader table <" & strSQL & ">")
                Return
            End If

            If Result.Count > 0 Then
                ' Both combos get the same ordered list, so a given SelectedIndex means the same
                ' tag in either combo.
                For index As Integer = 0 To Result.Count - 1
                    Temp = Split(Result(index), "|")
                    Me.cboSDevice.Items.Add(Temp(0))
                    Me.cboEDevice.Items.Add(Temp(0))
                Next
                ' Setting the start combo to 0 while the end combo is still -1 makes
                ' cboDevice_SelectedIndexChanged set the end combo to 0 as well. The next line
                ' then moves it to the last tag, so the default range covers every device.
                Me.cboSDevice.SelectedIndex = 0
                Me.cboEDevice.SelectedIndex = Result.Count - 1
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmAlarmArchive - LoadDevice : " & ex.Message)
        Finally
            cDB.Close()
        End Try
    End Sub

    Private Sub AlarmQueryStr(ByVal Msg As String)

        Dim selcStr As String = "SELECT SDate, STime, DevTag, AlmType, AlmAckUser, AlmActionDesc, AlmFdbackDesc, FeedbackDone FROM AlarmArchive"
        Dim deleStr As String = "DELETE FROM AlarmArchive"
        Dim index As Integer
        ' Position i of chklstAlarmType maps to arrAlarm(i) as the stored AlmType code, so the
        ' list must hold exactly six entries in this order.
        Dim arrAlarm() As String = {"7", "8", "19", "20", "24", "25"}
        Dim flag As Boolean = True

        Try
            ' An unfiltered query results when no filter is checked, or when only the alarm-type
            ' filter is checked with no type ticked. It is built only after the user confirms; on
            ' No the form stays open with the queries unset.
            If (chkDate.Checked = False And chkTime.Checked = False And chkDevice.Checked = False And chkAlarmType.Checked = False) Or _
               (chklstAlarmType.CheckedIndices.Count <= 0 And chkDate.Checked = False And chkTime.Checked = False And chkDevice.Checked = False And chkAlarmType.Checked = True) Then
                If MsgBox(Msg, MsgBoxStyle.YesNo, FrmTitle) = MsgBoxResult.Yes Then
                    QueryRestore = selcStr
                    QueryDelAlarm = deleStr
                    Me.Close()
                End If
            Else

                ' Each clause is added to both strings in the same way, so the restore SELECT and
                ' the DELETE cover the same rows. An " AND " is put in front of a clause only when
                ' an earlier clause was written.
                selcStr = selcStr & " WHERE "
                deleStr = deleStr & " WHERE "

                If chkDate.Checked = True Then
                    ' yyyyMMdd strings sort in the same order as the dates they encode, so a text
                    ' range test works here, with both ends inclusive.
                    selcStr = selcStr & "(SDate >= '" & dtpSDate.Value.ToString("yyyyMMdd") & "' AND SDate <= '" & dtpEDate.Value.ToString("yyyyMMdd") & "')"
                    deleStr = deleStr & "(SDate >= '" & dtpSDate.Value.ToString("yyyyMMdd") & "' AND SDate <= '" & dtpEDate.Value.ToString("yyyyMMdd") & "')"
                End If

                If chkTime.Checked = True Then
                    If chkDate.Checked = True Then
                        selcStr = selcStr & " AND "
                        deleStr = deleStr & " AND "
                    End If

                    ' STime is compared as zero-padded 24-hour HHmm text: 09:30 to 17:45 becomes
                    ' STime >= '0930' AND STime <= '1745'. The date part of these pickers is
                    ' ignored.
                    selcStr = selcStr & "(STime >= '" & dtpSTime.Value.ToString("HHmm") & "' AND STime <= '" & dtpETime.Value.ToString("HHmm") & "')"
                    deleStr = deleStr & "(STime >= '" & dtpSTime.Value.ToString("HHmm") & "' AND STime <= '" & dtpETime.Value.ToString("HHmm") & "')"
                End If

                If chkDevice.Checked = True Then
                    If chkDate.Checked = True Or chkTime.Checked = True Then
                        selcStr = selcStr & " AND "
                        deleStr = deleStr & " AND "
                    End If

                    ' DevTag uses an inclusive string range. Doubling single quotes keeps a tag
                    ' that contains ' inside the SQL literal.
                    selcStr = selcStr & "(DevTag >= '" & cboSDevice.Text.Replace("'", "''") & "' AND DevTag <= '" & cboEDevice.Text.Replace("'", "''") & "')"
                    deleStr = deleStr & "(DevTag >= '" & cboSDevice.Text.Replace("'", "''") & "' AND DevTag <= '" & cboEDevice.Text.Replace("'", "''") & "')"
                End If

                If chkAlarmType.Checked = True Then
                    If chklstAlarmType.CheckedIndices.Count > 0 Then
                        If chkDate.Checked = True Or chkTime.Checked = True Or chkDevice.Checked = True Then
                            selcStr = selcStr & " AND "
                            deleStr = deleStr & " AND "
                        End If
                        selcStr = selcStr & "("
                        deleStr = deleStr & "("
                        ' flag marks the first ticked type, so later ones are joined with OR
                        ' inside one bracketed group: two ticked types give (AlmType = 'a' OR
                        ' AlmType = 'b'). IndexOf on the item text returns the first item with
                        ' that text, which is the same position as long as the item texts are
                        ' distinct.
                        For Each index In chklstAlarmType.CheckedIndices
                            If flag = True Then
                                selcStr = selcStr & "AlmType = '" & arrAlarm(chklstAlarmType.Items.IndexOf(chklstAlarmType.Items(index).ToString)) & "'"
                                deleStr = deleStr & "AlmType = '" & arrAlarm(chklstAlarmType.Items.IndexOf(chklstAlarmType.Items(index).ToString)) & "'"
                                flag = False
                            Else
                                selcStr = selcStr & " OR AlmType = '" & arrAlarm(chklstAlarmType.Items.IndexOf(chklstAlarmType.Items(index).ToString)) & "'"
                                deleStr = deleStr & " OR AlmType = '" & arrAlarm(chklstAlarmType.Items.IndexOf(chklstAlarmType.Items(index).ToString)) & "'"
                            End If
                        Next
                        selcStr = selcStr & ")"
                        deleStr = deleStr & ")"
                    End If
                End If

                QueryRestore = selcStr
                QueryDelAlarm = deleStr
                ' Closing raises frmRestore_FormClosed, which consumes the two queries.
                Me.Close()

            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmRestore - RestoreAlarm : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the summary from the current state of the controls rather than from the queries, and
    ''' reads the record count for the header from the owner's ResRecords. FormClosed calls it
    ''' whether or not a query ran.
    ''' </summary>
    Public Sub AlmInfoSummary()
        Dim frmAlmArch As frmAlarm_Archive
        Dim strAlmType, strDevTag, strDate, strTime, strHeader As String
        Dim intLoop, intSelectIndex As Integer

        Try
            frmAlmArch = Me.Owner
            frmAlmArch.pnlSummary_AlmArch.Width = 270
            frmAlmArch.txtSummary_AlmArch.Width = 260
            frmAlmArch.btnDone.Location = New Point(100, 201)

            strDate = "Date start from " & vbCrLf & dtpSDate.Value.ToString("dd/MM/yyyy") & " to " & dtpEDate.Value.ToString("dd/MM/yyyy")
            strTime = "Time start from " & vbCrLf & dtpSTime.Value.ToString("hh:mm") & " to " & dtpETime.Value.ToString("hh:mm")
            strDevTag = "Device Tag Included " & vbCrLf
            strAlmType = "Alarm Type Included " & vbCrLf
            strHeader = "Summary of restore alarm info" & " (Total Records : " & frmAlmArch.ResRecords & ")"

            'compile device information summary
            For intLoop = cboSDevice.SelectedIndex To cboEDevice.SelectedIndex
                ' Walks the selected index range inclusively. Items are read from cboSDevice only,
                ' which works because both combos hold the same list.
                strDevTag = strDevTag & "<" & cboSDevice.Items(intLoop) & ">"
            Next

            'compile alarm type information summary
            If chkAlarmType.Checked = False Then

                ' With the type filter off, all six types are listed, which matches a query with
                ' no AlmType clause.
                For intLoop = 0 To 5
                    strAlmType = strAlmType & "<" & chklstAlarmType.Items(intLoop) & ">"
                Next

            Else

                For Each intSelectIndex In chklstAlarmType.CheckedIndices
                    strAlmType = strAlmType & "<" & chklstAlarmType.Items(intSelectIndex) & ">"
                Next

            End If
            ' When any filter is checked, only the checked sections appear. Otherwise every
            ' section is shown with its default full-range values.
            If chkDate.Checked = True Or chkTime.Checked = True Or chkDevice.Checked = True Or chkAlarmType.Checked = True Then
                frmAlmArch.txtSummary_AlmArch.Text = strHeader & vbCrLf

                If chkDate.Checked = True Then
                    frmAlmArch.txtSummary_AlmArch.Text = frmAlmArch.txtSummary_AlmArch.Text & strDate & vbCrLf & vbCrLf
                End If

                If chkTime.Checked = True Then
                    frmAlmArch.txtSummary_AlmArch.Text = frmAlmArch.txtSummary_AlmArch.Text & strTime & vbCrLf & vbCrLf
                End If

                If chkDevice.Checked = True Then
                    frmAlmArch.txtSummary_AlmArch.Text = frmAlmArch.txtSummary_AlmArch.Text & strDevTag & vbCrLf & vbCrLf
                End If

                ' A checked alarm-type box with no ticked types added no clause to the query, so
                ' that section is left out here too.
                If chkAlarmType.Checked = True And chklstAlarmType.CheckedIndices.Count > 0 Then
                    frmAlmArch.txtSummary_AlmArch.Text = frmAlmArch.txtSummary_AlmArch.Text & strAlmType
                End If

            Else
                frmAlmArch.txtSummary_AlmArch.Text = strHeader & vbCrLf & strDate & vbCrLf & vbCrLf & strTime & vbCrLf & vbCrLf & strDevTag & vbCrLf & vbCrLf & strAlmType
            End If

        Catch ex As Exception
            Dim LOG As New clsLogs.clsLogs
            LOG.WriteErrLog(0, "frmRestore - AlmInfoSummary : " & ex.Message)
        End Try
    End Sub

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        ' The action is chosen by the exact caption text, and FormClosed uses the same two
        ' captions. With any other caption, Start does nothing.
        If Me.Text = "Purge Archived Alarm" Then
            AlarmQueryStr("Warning : The alarm info will be deleted permanently. Continue?")
        ElseIf Me.Text = "Restore Archived Alarm" Then
            AlarmQueryStr("Warning : None is checked, all alarms archive will be Restored. Continue?")
        End If
    End Sub

    Private Sub chkDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDate.CheckedChanged
        dtpSDate.Enabled = chkDate.Checked
        dtpEDate.Enabled = chkDate.Checked
    End Sub

    Private Sub chkTime_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTime.CheckedChanged
        dtpSTime.Enabled = chkTime.Checked
        dtpETime.Enabled = chkTime.Checked
    End Sub

    Private Sub chkDevice_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDevice.CheckedChanged
        cboSDevice.Enabled = chkDevice.Checked
        cboEDevice.Enabled = chkDevice.Checked
    End Sub

    Private Sub chkAlarmType_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAlarmType.CheckedChanged
        chklstAlarmType.Enabled = chkAlarmType.Checked
    End Sub

    Private Sub dtpDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpEDate.ValueChanged, dtpSDate.ValueChanged

        Dim tPick As DateTimePicker

        Try
            tPick = sender
            ' Moving the other picker raises this handler again for that picker, but the two
            ' values are then equal, so neither branch runs and there is no loop.
            If tPick.Name = dtpSDate.Name And tPick.Value > dtpEDate.Value Then
                dtpEDate.Value = tPick.Value
            ElseIf tPick.Name = dtpEDate.Name And tPick.Value < dtpSDate.Value Then
                dtpSDate.Value = tPick.Value
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmRestore - dtpDate_ValueChanged : " & ex.Message)
        End Try
    End Sub

    Private Sub dtpTime_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpSTime.ValueChanged, dtpETime.ValueChanged

        Dim UsDateFormat As IFormatProvider = New CultureInfo("en-US", False).DateTimeFormat
        Dim tPick As DateTimePicker = sender

        Try
            ' With start 10:20 and end 09:40, the hour 10 is >= 9 and the minute 20 is not > 40,
            ' so end becomes 10:40. With start 10:50, end takes start's value 10:50. When the
            ' hours are equal and the start minute is not greater, end is rebuilt with the same
            ' time.
            If tPick.Name = dtpSTime.Name And dtpSTime.Value.Hour >= dtpETime.Value.Hour Then
                If dtpSTime.Value.Minute > dtpETime.Value.Minute Then
                    dtpETime.Value = tPick.Value
                Else
                    ' Convert.ToDateTime on a time-only string gives the current date with that
                    ' time, parsed as en-US. Only the time part is used later.
                    dtpETime.Value = Convert.ToDateTime(dtpSTime.Value.Hour & ":" & dtpETime.Value.Minute, UsDateFormat)
                End If
            ElseIf tPick.Name = dtpETime.Name And dtpETime.Value.Hour <= dtpSTime.Value.Hour Then
                ' Mirror of the start case: end 08:30 with start 09:10 has minute 30, which is not
                ' < 10, so start becomes 08:10.
                If dtpETime.Value.Minute < dtpSTime.Value.Minute Then
                    dtpSTime.Value = tPick.Value
                Else
                    dtpSTime.Value = Convert.ToDateTime(dtpETime.Value.Hour & ":" & dtpSTime.Value.Minute, UsDateFormat)
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmAlarmArchive - dtpTime_ValueChanged : " & ex.Message)
        End Try
    End Sub

    Private Sub cboDevice_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSDevice.SelectedIndexChanged, cboEDevice.SelectedIndexChanged
        Dim tCombo As ComboBox = sender

        ' Keeps the start index no greater than the end index by moving whichever combo the user
        ' did not change.
        If tCombo.Name = cboSDevice.Name And cboSDevice.SelectedIndex > cboEDevice.SelectedIndex Then
            cboEDevice.SelectedIndex = tCombo.SelectedIndex
        ElseIf tCombo.Name = cboEDevice.Name And cboEDevice.SelectedIndex < cboSDevice.SelectedIndex Then
            cboSDevice.SelectedIndex = tCombo.SelectedIndex
        End If
    End Sub

    Private Sub frmRestore_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Purge runs only the DELETE. Restore passes the owner the SELECT first and then the
        ' DELETE for the same rows.
        If QueryRestore <> "" And QueryDelAlarm <> "" Then
            If Me.Text = "Purge Archived Alarm" Then
                fAlmArch.DelArchive(QueryDelAlarm)
            ElseIf Me.Text = "Restore Archived Alarm" Then
                fAlmArch.StartArchiveAlarm(QueryRestore)
                fAlmArch.RestoreAlarm(QueryDelAlarm)
            End If

        End If

        ' Runs on every close, including a cancel through btnClose, so the owner's summary always
        ' reflects the controls as left.
        AlmInfoSummary()

    End Sub

    Private Sub frmRestore_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The owner must be set before the form loads. DBPath is copied here because LoadDate and
        ' LoadDevice both need it.
        fAlmArch = Me.Owner
        DBPath = fAlmArch.DBPath
        LoadDate()
        LoadDevice()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Close raises FormClosed first, so any query and the summary are handled before the form
        ' is disposed.
        Me.Close()
        Me.Dispose()
    End Sub

End Class
