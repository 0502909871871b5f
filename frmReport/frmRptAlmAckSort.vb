Imports clsDB.clsDatabase
Imports clsLogs.clsLogs

Public Class frmRptAlmAckSort
    Public DBPath As String
    Private SQL As New clsDB.clsDatabase
    Private LOG As New clsLogs.clsLogs
    Private QueryString As String
    Public QueryCtrlType_MF As String
    Public QueryCtrlType_MFR As String

    Private FrmTitle As String = "MAIS 2 Client"

    Private Sub frmRptAlmAckSort_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Initialise class object
        SQL.DBServer = DBPath
        ' DBPath must be set before the form is shown, because the lists are loaded here.
        PopulateControls()
    End Sub

    Private Sub PopulateControls()
        'Populate device tag combo box
        PopulateDevTags()

        'Populate username combo box
        PopulateUser()

        'Get current date and time
        ' Start pickers are set before end pickers, so the ValueChanged handlers leave start <=
        ' end.
        dtpRptSortAlmAck_DateSt.Value = Now()
        dtpRptSortAlmAck_DateEd.Value = Now()
        dtpRptSortAlmAck_TimeSt.Value = Now()
        dtpRptSortAlmAck_TimeEd.Value = Now()
    End Sub

    Private Sub PopulateDevTags()
        'Description: Query device tags from database and populate combobox

        Try
            ' QueryCtrlType_MF is inserted verbatim between the table and ORDER BY. It must be
            ' empty or a valid clause before Load runs.
            Dim sql_query As String = "SELECT ReaderTag" & _
                                     " FROM Reader " & QueryCtrlType_MF & " " & _
                                     "ORDER BY ReaderTag"
            Dim arrDevTag As New ArrayList
            Dim DevTagArr As String()
            Dim strTempArr() As String

            'Clear combobox values
            cboRptSortAlmAck_DevTagSt.Items.Clear()
            cboRptSortAlmAck_DevTagEd.Items.Clear()

            'Retrieve device tags from Reader table in database
            If Not SQL.ExecuteSQLQuery(sql_query, arrDevTag) Then
                ' On query failure the user is told and the boxes are left cleared. The dialog
                ' still opens.
                MsgBox("Unable to retrieve device tag from database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(0, "frmRptAlmAckSort - PopulateDevTags : Failed to retrieve info from Reader table <" & sql_query & ">")
                Exit Sub
            End If

            ' With no rows, both boxes stay empty with no selection. A checked tag filter then
            ' uses empty text for both bounds.
            If arrDevTag.Count > 0 Then
                'Initialise Device Tag Array List
                ReDim DevTagArr(arrDevTag.Count - 1)

                For i As Integer = 0 To arrDevTag.Count - 1
                    ' Only the text before the first "|" of each row is kept, trimmed, as the tag.
                    strTempArr = Split(arrDevTag(i), "|")
                    DevTagArr(i) = Trim(strTempArr(0))
                Next

                'Populate device tag combo box
                cboRptSortAlmAck_DevTagSt.Items.AddRange(DevTagArr) 'Add range of data to combo box
                cboRptSortAlmAck_DevTagEd.Items.AddRange(DevTagArr) 'Add range of data to combo box
                cboRptSortAlmAck_DevTagSt.SelectedIndex = 0         'Set default value
                cboRptSortAlmAck_DevTagEd.SelectedIndex = 0         'Set default value
            End If
        Catch ex As Exception
            ' Exceptions are only logged, so the form still loads with whatever the boxes hold.
            LOG.WriteErrLog(0, "frmRptAlmAckSort - PopulateDevTags : " & ex.Message)
        End Try
    End Sub

    Private Sub PopulateUser()
        'Description: Query user ID from database and populate combobox

        Try
            Dim sql_query As String = "SELECT Username from SystemUser ORDER BY Username"
            Dim arrUsrList As New ArrayList
            Dim UsrArr As String()
            Dim strTempArr() As String

            'Clear combobox values
            cboRptSortAlmAck_UsrSt.Items.Clear()
            cboRptSortAlmAck_UsrEd.Items.Clear()

            'Retrieve user ID from SystemUser table in database
            If Not SQL.ExecuteSQLQuery(sql_query, arrUsrList) Then
                MsgBox("Unable to retrieve username from database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(0, "frmRptAlmAckSort - PopulateUser  : Failed to retrieve info from SystemUser table <" & sql_query & ">")
                Exit Sub
            End If

            If arrUsrList.Count > 0 Then
                'Initialise UserID array
                ReDim UsrArr(arrUsrList.Count - 1)

                For i As Integer = 0 To arrUsrList.Count - 1
                    strTempArr = Split(arrUsrList(i), "|")
                    UsrArr(i) = Trim(strTempArr(0))
                Next

                'Populate username combo box
                cboRptSortAlmAck_UsrSt.Items.AddRange(UsrArr)   'Add range of data to combo box
                cboRptSortAlmAck_UsrEd.Items.AddRange(UsrArr)   'Add range of data to combo box
                cboRptSortAlmAck_UsrSt.SelectedIndex = 0    'Set default value
                cboRptSortAlmAck_UsrEd.SelectedIndex = 0    'Set default value
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmRptAlmAckSort - PopulateUser : " & ex.Message)
        End Try
    End Sub

    Private Sub chkRptSortAlmAck_Date_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkRptSortAlmAck_Date.CheckedChanged
        dtpRptSortAlmAck_DateSt.Enabled = chkRptSortAlmAck_Date.Checked
        dtpRptSortAlmAck_DateEd.Enabled = chkRptSortAlmAck_Date.Checked
    End Sub

    Private Sub chkRptSortAlmAck_Time_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkRptSortAlmAck_Time.CheckedChanged
        dtpRptSortAlmAck_TimeSt.Enabled = chkRptSortAlmAck_Time.Checked
        dtpRptSortAlmAck_TimeEd.Enabled = chkRptSortAlmAck_Time.Checked
    End Sub

    Private Sub chkRptSortAlmAck_DevTag_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkRptSortAlmAck_DevTag.CheckedChanged
        cboRptSortAlmAck_DevTagSt.Enabled = chkRptSortAlmAck_DevTag.Checked
        cboRptSortAlmAck_DevTagEd.Enabled = chkRptSortAlmAck_DevTag.Checked
    End Sub

    Private Sub chkRptSortAlmAck_Usr_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkRptSortAlmAck_Usr.CheckedChanged
        cboRptSortAlmAck_UsrSt.Enabled = chkRptSortAlmAck_Usr.Checked
        cboRptSortAlmAck_UsrEd.Enabled = chkRptSortAlmAck_Usr.Checked
    End Sub

    Private Sub dtpRptSortAlmAck_DateValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dtpRptSortAlmAck_DateSt.ValueChanged, dtpRptSortAlmAck_DateEd.ValueChanged
        Dim dtpTemp As DateTimePicker = CType(sender, DateTimePicker)

        If dtpTemp.Name = dtpRptSortAlmAck_DateSt.Name Then
            'If control is start date and start date is greater than end date, end date value will be set to start date
            If dtpTemp.Value > dtpRptSortAlmAck_DateEd.Value Then dtpRptSortAlmAck_DateEd.Value = dtpTemp.Value
        ElseIf dtpTemp.Name = dtpRptSortAlmAck_DateEd.Name Then
            'If control is end date and end date is smaller than start date, start date value will be set to end date
            If dtpTemp.Value < dtpRptSortAlmAck_DateSt.Value Then dtpRptSortAlmAck_DateSt.Value = dtpTemp.Value
        End If
    End Sub

    Private Sub dtpRptSortAlmAck_TimeValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dtpRptSortAlmAck_TimeSt.ValueChanged, dtpRptSortAlmAck_TimeEd.ValueChanged
        Dim dtpTemp As DateTimePicker = CType(sender, DateTimePicker)

        If dtpTemp.Name = dtpRptSortAlmAck_TimeSt.Name Then
            'If control is start time and start time is greater than end time, end time value will be set to start time
            If dtpTemp.Value > dtpRptSortAlmAck_TimeEd.Value Then dtpRptSortAlmAck_TimeEd.Value = dtpTemp.Value
        ElseIf dtpTemp.Name = dtpRptSortAlmAck_TimeEd.Name Then
            'If control is end time and end time is smaller than start time, start time value will be set to end time
            If dtpTemp.Value < dtpRptSortAlmAck_TimeSt.Value Then dtpRptSortAlmAck_TimeSt.Value = dtpTemp.Value
        End If
    End Sub

    Private Sub cboRptSortAlmAck_DevTagSelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboRptSortAlmAck_DevTagSt.SelectedIndexChanged, cboRptSortAlmAck_DevTagEd.SelectedIndexChanged
        Dim cboTemp As ComboBox = CType(sender, ComboBox)

        If cboTemp.Name = cboRptSortAlmAck_DevTagSt.Name Then
            'If control is start tag and start tag combo box index is greater than end tag combo box index, end tag combo box will be set to start tag combo box
            If cboTemp.SelectedIndex > cboRptSortAlmAck_DevTagEd.SelectedIndex Then cboRptSortAlmAck_DevTagEd.SelectedIndex = cboTemp.SelectedIndex
        ElseIf cboTemp.Name = cboRptSortAlmAck_DevTagEd.Name Then
            'If control is end tag and end tag combo box index is smaller than start tag combo box index, start tag combo box will be set to end tag combo box
            If cboTemp.SelectedIndex < cboRptSortAlmAck_DevTagSt.SelectedIndex Then cboRptSortAlmAck_DevTagSt.SelectedIndex = cboTemp.SelectedIndex
        End If
    End Sub

    Private Sub cboRptSortAlmAck_UsrSelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboRptSortAlmAck_UsrSt.SelectedIndexChanged, cboRptSortAlmAck_UsrEd.SelectedIndexChanged
        Dim cboTemp As ComboBox = CType(sender, ComboBox)

        If cboTemp.Name = cboRptSortAlmAck_UsrSt.Name Then
            'If control is start username and start username combo box index is greater than end username combo box index, end username combo box will be set to start username combo box
            If cboTemp.SelectedIndex > cboRptSortAlmAck_UsrEd.SelectedIndex Then cboRptSortAlmAck_UsrEd.SelectedIndex = cboTemp.SelectedIndex
        ElseIf cboTemp.Name = cboRptSortAlmAck_UsrEd.Name Then
            'If control is end username and end username combo box index is smaller than start username combo box index, start username combo box will be set to end username combo box
            If cboTemp.SelectedIndex < cboRptSortAlmAck_UsrSt.SelectedIndex Then cboRptSortAlmAck_UsrSt.SelectedIndex = cboTemp.SelectedIndex
        End If
    End Sub

    Private Sub CreateAlarmAcknowledgeReportQuery()
        'Set Query string
        QueryString = "SELECT SDate as [SDate], STime as [STime], DevTag, AlmType, " & _
                      "AlmAckUser, AlmActionDesc, AlmFdbackDesc, FeedbackDone " & _
                      "FROM AlarmAcknowledgeList"

        'Add 'WHERE' clause
        If chkRptSortAlmAck_Date.Checked Or chkRptSortAlmAck_Time.Checked Or chkRptSortAlmAck_DevTag.Checked Or _
           chkRptSortAlmAck_Usr.Checked Then
            ' WHERE is added only when at least one box is checked, so the unfiltered query has no
            ' dangling keyword.
            QueryString &= " WHERE "

            'Add device screen date filter
            If chkRptSortAlmAck_Date.Checked Then QueryString &= "(SDate >= '" & dtpRptSortAlmAck_DateSt.Value.ToString("yyyyMMdd") & _
                                                                 "' AND SDate <= '" & dtpRptSortAlmAck_DateEd.Value.ToString("yyyyMMdd") & "')"

            Dim strAND As String = ""
            'Add device screen time filter
            If chkRptSortAlmAck_Time.Checked Then
                ' Each filter adds " AND " only when an earlier filter was written. If filters are
                ' reordered or added, these conditions must list exactly the boxes whose filters
                ' come before.
                If chkRptSortAlmAck_Date.Checked Then strAND = " AND " Else strAND = ""
                ' The time filter is separate from the date filter. With both checked, a row
                ' matches when its date is in range and its time is in range, so 0800 to 1700
                ' selects that window on every day, not one continuous span.
                QueryString &= strAND & "(STime >= '" & dtpRptSortAlmAck_TimeSt.Value.ToString("HHmm") & _
                               "' AND STime <= '" & dtpRptSortAlmAck_TimeEd.Value.ToString("HHmm") & "')"
            End If

            'Add device tag filter
            If chkRptSortAlmAck_DevTag.Checked Then
                If chkRptSortAlmAck_Date.Checked Or chkRptSortAlmAck_Time.Checked Then strAND = " AND " Else strAND = ""
                ' Doubling each single quote keeps a tag that contains an apostrophe inside the
                ' SQL string literal.
                QueryString &= strAND & "(DevTag >= '" & Replace(cboRptSortAlmAck_DevTagSt.Text, "'", "''") & _
                               "' AND DevTag <= '" & Replace(cboRptSortAlmAck_DevTagEd.Text, "'", "''") & "')"
            End If

            'Add username filter
            If chkRptSortAlmAck_Usr.Checked Then
                If chkRptSortAlmAck_Date.Checked Or chkRptSortAlmAck_Time.Checked Or chkRptSortAlmAck_DevTag.Checked Then strAND = " AND " Else strAND = ""
                QueryString &= strAND & "(AlmAckUser >= '" & Replace(cboRptSortAlmAck_UsrSt.Text, "'", "''") & _
                               "' AND AlmAckUser <= '" & Replace(cboRptSortAlmAck_UsrEd.Text, "'", "''") & "')"
            End If
        End If

        'Add 'ORDER BY' clause
        QueryString &= " ORDER BY SDate, STime"
    End Sub

#Region "Button - Cancel, View Report"
    Private Sub btnRptSortAlmAck_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRptSortAlmAck_Cancel.Click
        ' DialogResult Cancel tells the caller that no new query was stored on the owner.
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnRptSortAlmAck_View_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRptSortAlmAck_View.Click
        'Create Alarm Acknowledge Report Query
        CreateAlarmAcknowledgeReportQuery()
        ' The owner must be a frmReportViewer. Any other owner type makes this cast throw, and
        ' with no owner at all the cast gives Nothing and setting RptQuery throws.
        ' The query is stored on the owner before DialogResult is set, so it is already in place
        ' when the dialog returns OK.
        CType(Me.Owner, frmReportViewer).RptQuery = QueryString
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
#End Region

End Class
