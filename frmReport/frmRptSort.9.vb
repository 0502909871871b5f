' Fills the report-filter drop-downs of the sort form from the Reader and Personnel tables, and
' keeps each start/end pair of filter controls in order. Each populate method points a new
' clsDatabase at DBPath and runs one SELECT. It splits every returned row string on "|", trims the
' columns, loads the same values into a start and an end combo box, and selects a default item.
' The paired change handlers share one rule: when one side moves past the other, the other side is
' moved to match. CreateTransQuery turns the chosen dates, times, tags and sort order into SQL
' stored in QueryString, and the tick-box handlers enable the controls each filter reads.
Imports clsDB
Imports cLogs
Imports ITGSW01CliConfig.clsCliCfg

Partial Public Class frmRptSort
    Inherits Form

    ''' <summary>
    ''' Loads reader tags and unit numbers into the start and end combos of the device report, then
    ''' picks the first entry of each list. It also sets index 0 on the controller-type and
    ''' reader-sort combos, so those lists must already hold items. An empty list makes that
    ''' assignment throw, and the Catch below only logs it.
    ''' </summary>
    Private Sub PopulateDevInfo()

        Dim objDB As New clsDatabase
        Dim dtAL As New ArrayList
        Dim strSQL As String

        objDB.DBServer = DBPath

        Try

            ' QueryCtrlType_MF is appended as-is after "FROM Reader", so whatever filter it holds
            ' narrows this lookup the same way it narrows the area and tag lookups;
            ' PopulateCtrlType does not use it.
            strSQL = "SELECT DISTINCT ReaderTag, UnitNo FROM Reader " & QueryCtrlType_MF

            ' The lists are cleared only after this check passes, so a failed query shows a
            ' message, logs the SQL and leaves the previous entries in place.
            If Not (objDB.ExecuteSQLQuery(strSQL, dtAL)) Then
                MsgBox("Unable to retrieve device info.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(ErrorLevel.Value, "frmRptSort - PopulateDevInfo : Failed to retrieve info from Reader tabel <" & strSQL & ">")
                Exit Sub
            End If
            cbbRpt_RdrTagS.Items.Clear()
            cbbRpt_RdrTagE.Items.Clear()
            cbbRpt_UnitNoS.Items.Clear()
            cbbRpt_UnitNoE.Items.Clear()
            If dtAL.Count > 0 Then
                ' Both arrays are sized to the row count. Each row must split into at least two
                ' "|" columns; a row with fewer makes arrStr(1) throw, and the Catch logs it
                ' before any item is added.
                Dim strRdrTag(dtAL.Count - 1), strUnitNo(dtAL.Count - 1) As String
                Dim arrStr As String()
                For intK = 0 To dtAL.Count - 1
                    arrStr = Split(dtAL.Item(intK), "|")
                    strRdrTag(intK) = Trim(arrStr(0))
                    strUnitNo(intK) = Trim(arrStr(1))
                Next
                ' The same arrays go into the start and end combos, so a given index means the
                ' same tag or unit in both lists.
                cbbRpt_RdrTagS.Items.AddRange(strRdrTag)
                cbbRpt_RdrTagE.Items.AddRange(strRdrTag)
                cbbRpt_UnitNoS.Items.AddRange(strUnitNo)
                cbbRpt_UnitNoE.Items.AddRange(strUnitNo)
                cbbRpt_RdrTagS.SelectedIndex = 0
                cbbRpt_RdrTagE.SelectedIndex = 0
                cbbRpt_UnitNoS.SelectedIndex = 0
                cbbRpt_UnitNoE.SelectedIndex = 0
                cbbRpt_CtrlTypeS.SelectedIndex = 0
                cbbRpt_CtrlTypeE.SelectedIndex = 0
                cbbRpt_SortRdr.SelectedIndex = 0
            End If
        Catch ex As Exception
            ' Exceptions are only written to the error log; the user sees no message for them.
            LOG.WriteErrLog(ErrorLevel.Value, "frmRptSort - PopulateDevInfo : " & ex.Message)
        End Try


    End Sub

    Private Sub PopulateAreaIn()
        Dim strSQL As String
        Dim objDB As New clsDatabase
        Dim dtAL As New ArrayList


        objDB.DBServer = DBPath
        Try
            ' DISTINCT with ORDER BY gives one sorted entry per area, and the start and end lists
            ' share the same order and indices.
            strSQL = "SELECT DISTINCT AreaIn FROM Reader " & QueryCtrlType_MF & "  ORDER BY AreaIn"

            If Not (objDB.ExecuteSQLQuery(strSQL, dtAL)) Then
                MsgBox("Unable to retrieve areain info.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(ErrorLevel.Value, "frmRptSort - PopulateAreaIn : Failed to retrieve info from Reader table <" & strSQL & ">")
                Exit Sub
            End If
            cbbRpt_AreaInS.Items.Clear()
            cbbRpt_AreaInE.Items.Clear()

            If dtAL.Count > 0 Then
                Dim strAreaIn(dtAL.Count - 1) As String
                Dim arrStr As String()
                For intK = 0 To dtAL.Count - 1
                    arrStr = Split(dtAL.Item(intK), "|")
                    strAreaIn(intK) = Trim(arrStr(0))
                Next
                cbbRpt_AreaInS.Items.AddRange(strAreaIn)
                cbbRpt_AreaInE.Items.AddRange(strAreaIn)
                cbbRpt_AreaInS.SelectedIndex = 0
                cbbRpt_AreaInE.SelectedIndex = 0
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevel.Value, "frmRptSort - PopulateDevInfo : " & ex.Message)
        Finally
            ' Finally also runs when Exit Sub leaves the Try block early, so the database object
            ' is closed on the failure path too.
            objDB.Close()
        End Try

    End Sub

    Private Sub PopulateAreaOut()

        Dim strSQL As String
        Dim objDB As New clsDatabase
        Dim dtAL As New ArrayList

        objDB.DBServer = DBPath
        Try
            strSQL = "SELECT DISTINCT AreaOut FROM Reader  " & QueryCtrlType_MF & " ORDER BY AreaOut"

            If Not (objDB.ExecuteSQLQuery(strSQL, dtAL)) Then
                MsgBox("Unable to retrieve areaout info.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(ErrorLevel.Value, "frmRptSort - PopulateAreaOut : Failed to retrieve info from Reader table <" & strSQL & ">")
                Exit Sub
            End If
            ' The AreaOut combos are not cleared before AddRange, so each call appends to the
            ' entries already there.
            If dtAL.Count > 0 Then
                Dim strAreaOut(dtAL.Count - 1) As String
                Dim arrStr As String()
                For intK = 0 To dtAL.Count - 1
                    arrStr = Split(dtAL.Item(intK), "|")
                    strAreaOut(intK) = Trim(arrStr(0))
                Next
                cbbRpt_AreaOutS.Items.AddRange(strAreaOut)
                cbbRpt_AreaOutE.Items.AddRange(strAreaOut)
                cbbRpt_AreaOutS.SelectedIndex = 0
                cbbRpt_AreaOutE.SelectedIndex = 0
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevel.Value, "frmRptSort - PopulateDevInfo : " & ex.Message)
        Finally
            objDB.Close()
        End Try

    End Sub

    Private Sub PopulateCtrlType()
        ' This query has no QueryCtrlType_MF filter, so every controller type in the Reader table
        ' is considered.
        Dim strSQL As String = "SELECT DISTINCT ControllerType FROM Reader ORDER BY ControllerType"
        Dim objDB As New clsDatabase
        Dim dtAL As New ArrayList
        Dim strStr As String()

        objDB.DBServer = DBPath
        Try
            If Not (objDB.ExecuteSQLQuery(strSQL, dtAL)) Then
                MsgBox("Unable to retrieve controller type from dataabase.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(ErrorLevel.Value, "frmRptSort - PopulateCtrlType : Failed to retrieve info from Reader table <" & strSQL & ">")
                Return
            End If

            cbbRpt_CtrlTypeS.Items.Clear()
            If dtAL.Count > 0 Then
                Dim strTmp As String
                For intK As Integer = 0 To dtAL.Count - 1
                    strStr = Split(dtAL.Item(intK), "|")
                    ' Upper-casing makes a stored "0a" match the "0A" branch, and trimming drops
                    ' padding around the code.
                    strTmp = strStr(0).ToUpper.Trim
                    ' Codes 1 to 4 match with or without a leading zero, so "3" and "03" add the
                    ' same label; codes 05 to 0A match only in two-digit form. An unlisted code
                    ' adds nothing, so the lists can end up shorter than the number of rows.
                    If strTmp = "1" Or strTmp = "01" Then
                        cbbRpt_CtrlTypeS.Items.Add("Door Device (DAC 100)")
                        cbbRpt_CtrlTypeE.Items.Add("Door Device (DAC 100)")
                    ElseIf strTmp = "2" Or strTmp = "02" Then
                        cbbRpt_CtrlTypeS.Items.Add("Door Device (DAC 200)")
                        cbbRpt_CtrlTypeE.Items.Add("Door Device (DAC 200)")
                    ElseIf strTmp = "3" Or strTmp = "03" Then    '  3, 03 - Vehicle
                        cbbRpt_CtrlTypeS.Items.Add("CarPark Device (CPA 300)")
                        cbbRpt_CtrlTypeE.Items.Add("CarPark Device (CPA 300)")
                    ElseIf strTmp = "4" Or strTmp = "04" Then
                        cbbRpt_CtrlTypeS.Items.Add("Lift Device (LAC 500)")
                        cbbRpt_CtrlTypeE.Items.Add("Lift Device (LAC 500)")
                    ElseIf strTmp = "05" Then
                        cbbRpt_CtrlTypeS.Items.Add("Door Device (DAC 270)")
                        cbbRpt_CtrlTypeE.Items.Add("Door Device (DAC 270)")
                    ElseIf strTmp = "06" Then
                        cbbRpt_CtrlTypeS.Items.Add("CarPark Device (CPA 370)")
                        cbbRpt_CtrlTypeE.Items.Add("CarPark Device (CPA 370)")
                    ElseIf strTmp = "07" Then
                        cbbRpt_CtrlTypeS.Items.Add("Lift Device (LAC 570)")
                        cbbRpt_CtrlTypeE.Items.Add("Lift Device (LAC 570)")
                    ElseIf strTmp = "08" Then
                        cbbRpt_CtrlTypeS.Items.Add("Door Device (IPD-1200)")
                        cbbRpt_CtrlTypeE.Items.Add("Door Device (IPD-1200)")
                    ElseIf strTmp = "09" Then
                        cbbRpt_CtrlTypeS.Items.Add("CarPark Device (IPC-1300)")
                        cbbRpt_CtrlTypeE.Items.Add("CarPark Device (IPC-1300)")
                    ElseIf strTmp = "0A" Then
                        cbbRpt_CtrlTypeS.Items.Add("Lift Device (IPL-1500)")
                        cbbRpt_CtrlTypeE.Items.Add("Lift Device (IPL-1500)")
                    End If
                Next
                ' When no row matched any branch the list is empty, and this assignment throws;
                ' the exception is caught and logged.
                cbbRpt_CtrlTypeS.SelectedIndex = 0
                cbbRpt_CtrlTypeE.SelectedIndex = 0
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevel.Value, "frmRptSort - PopulateCtrlType : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the tag range ordered by list index. For example, with the start at index 3 and the
    ''' end at 1, picking the start sets the end to 3. That assignment raises this handler again for
    ''' the end box, where 3 &lt; 3 is false, so the calls stop.
    ''' </summary>
    Private Sub cboRptSort_ETag_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboRptSort_ETag.SelectedIndexChanged, cboRptSort_STag.SelectedIndexChanged
        Select Case sender.name
            Case Is = "cboRptSort_STag"
                If (cboRptSort_STag.SelectedIndex > cboRptSort_ETag.SelectedIndex) Then cboRptSort_ETag.SelectedIndex = cboRptSort_STag.SelectedIndex
            Case Is = "cboRptSort_ETag"
                If (cboRptSort_ETag.SelectedIndex < cboRptSort_STag.SelectedIndex) Then cboRptSort_STag.SelectedIndex = cboRptSort_ETag.SelectedIndex
        End Select
    End Sub

    Private Sub PopulateDevTag()
        ' There is no DISTINCT here, so a tag appears once for each Reader row that carries it,
        ' and items are appended to whatever the combos already hold.
        Dim strSQL As String = "SELECT ReaderTag FROM Reader  " & QueryCtrlType_MF & " ORDER BY ReaderTag"
        Dim objDB As New clsDatabase
        Dim dtAL As New ArrayList
        Dim strStr As String()

        objDB.DBServer = DBPath
        Try
            If Not (objDB.ExecuteSQLQuery(strSQL, dtAL)) Then
                MsgBox("Unable to retrieve reader tag from database.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(ErrorLevel.Value, "frmRptSort - PopulateDevTag : Failed to retrieve info from Reader table <" & strSQL & ">")
                Exit Sub
            End If
            If dtAL.Count > 0 Then
                For intK As Integer = 0 To dtAL.Count - 1
                    strStr = Split(dtAL.Item(intK), "|")
                    cboRptSort_STag.Items.Add(strStr(0).Trim)
                    cboRptSort_ETag.Items.Add(strStr(0).Trim)
                Next
                cboRptSort_STag.SelectedIndex = 0
                cboRptSort_ETag.SelectedIndex = 0
                ' Index 0 of the sort combo makes CreateTransQuery order by TransDate.
                cboRptSort_SortUnreg.SelectedIndex = 0
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevel.Value, "frmRptSoft - PopulateDevTag : " & ex.Message)
        Finally
            objDB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Builds the unregistered-card transaction query from the sort form's controls and stores it
    ''' in QueryString. Nothing is returned, so callers must read QueryString after calling this
    ''' method. If an exception occurs, QueryString keeps its earlier value.
    ''' </summary>
    Private Sub CreateTransQuery()
        Dim strSQL As String
        Dim strSort As String

        Try
            ' Dates are written as fixed-width yyyyMMdd text, so comparing the strings gives
            ' calendar order, and both ends of the range are included.
            strSQL = "SELECT TransDate, TransTime, TransData, DevTag, TransCode, TransTSecond  FROM TransRecord WHERE TransUser = 'Unknown' " & _
                 " AND (TransDate >= '" & dtpRptSort_SDate.Value.ToString("yyyyMMdd").Trim & "' AND TransDate <= '" & dtpRptSort_EDate.Value.ToString("yyyyMMdd").Trim & "') "

            ' HHmm uses the 24-hour clock, so 9:05 PM becomes "2105". The time window is tested on
            ' each record's own time, separately from the date range, so it applies within every
            ' day of that range.
            If chkRptSort_Time.Checked Then strSQL = strSQL & " AND (TransTime >= '" & dtpRptSort_STime.Value.ToString("HHmm") & "' AND TransTime <= '" & dtpRptSort_ETime.Value.ToString("HHmm") & "') "

            ' The combo Text is used rather than the selected item, and each single quote is
            ' doubled so it stays inside the SQL literal. The tag range is a text comparison, so
            ' "10" sorts before "9".
            If chkRptSort_Tag.Checked Then strSQL = strSQL & "AND (DevTag >= '" & Replace(cboRptSort_STag.Text.Trim, "'", "''") & "' AND DevTag <= '" & Replace(cboRptSort_ETag.Text.Trim, "'", "''") & "')"

            strSort = Nothing

            ' Index 1 sorts by time and then TransTSecond, and index 2 sorts by DevTag. Any other
            ' index leaves strSort as Nothing, which concatenates as an empty string, so the query
            ' has no ORDER BY.
            Select Case cboRptSort_SortUnreg.SelectedIndex
                Case 0 : strSort = " ORDER BY TransDate"
                Case 1 : strSort = " ORDER BY TransTime, TransTSecond "
                Case 2 : strSort = " ORDER BY DevTag"
            End Select

            QueryString = strSQL & strSort

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevel.Value, "frmRptSort - CreateTransQuery : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' CreateTransQuery tests the tick box itself, not the Enabled state of these combos, so this
    ''' handler only controls whether the user can edit them.
    ''' </summary>
    Private Sub chkRptSort_Tag_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkRptSort_Tag.CheckedChanged
        cboRptSort_STag.Enabled = chkRptSort_Tag.Checked
        cboRptSort_ETag.Enabled = chkRptSort_Tag.Checked
    End Sub

    ''' <summary>
    ''' The time pickers can be edited only while the time filter is ticked; CreateTransQuery adds
    ''' the time clause from the same tick box.
    ''' </summary>
    Private Sub chkRptSort_Time_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkRptSort_Time.CheckedChanged
        dtpRptSort_STime.Enabled = chkRptSort_Time.Checked
        dtpRptSort_ETime.Enabled = chkRptSort_Time.Checked
    End Sub

    ''' <summary>
    ''' Applies the same start-not-after-end rule as the tag handler to the card-number pair, using
    ''' list indices.
    ''' </summary>
    Private Sub cbbAPB_sCardNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbbAPB_eCardNo.SelectedIndexChanged, cbbAPB_sCardNo.SelectedIndexChanged
        Select Case sender.name
            Case Is = "cbbAPB_sCardNo"
                If (cbbAPB_sCardNo.SelectedIndex > cbbAPB_eCardNo.SelectedIndex) Then cbbAPB_eCardNo.SelectedIndex = cbbAPB_sCardNo.SelectedIndex
            Case Is = "cbbAPB_eCardNo"
                If (cbbAPB_eCardNo.SelectedIndex < cbbAPB_sCardNo.SelectedIndex) Then cbbAPB_sCardNo.SelectedIndex = cbbAPB_eCardNo.SelectedIndex
        End Select
    End Sub

    Private Sub cbbAPB_sDevTag_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbbAPB_eDevTag.SelectedIndexChanged, cbbAPB_sDevTag.SelectedIndexChanged
        Select Case sender.name
            Case Is = "cbbAPB_sDevTag"
                If (cbbAPB_sDevTag.SelectedIndex > cbbAPB_eDevTag.SelectedIndex) Then cbbAPB_eDevTag.SelectedIndex = cbbAPB_sDevTag.SelectedIndex
            Case Is = "cbbAPB_eDevTag"
                If (cbbAPB_eDevTag.SelectedIndex < cbbAPB_sDevTag.SelectedIndex) Then cbbAPB_sDevTag.SelectedIndex = cbbAPB_eDevTag.SelectedIndex
        End Select
    End Sub

    ''' <summary>
    ''' DateTimePicker.Value is a full DateTime, so the comparison includes its time part as well as
    ''' the date.
    ''' </summary>
    Private Sub dtpAPB_sDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpAPB_eDate.ValueChanged, dtpAPB_sDate.ValueChanged
        Select Case sender.name
            Case Is = "dtpAPB_sDate"
                If (dtpAPB_sDate.Value > dtpAPB_eDate.Value) Then dtpAPB_eDate.Value = dtpAPB_sDate.Value
            Case Is = "dtpAPB_eDate"
                If (dtpAPB_eDate.Value < dtpAPB_sDate.Value) Then dtpAPB_sDate.Value = dtpAPB_eDate.Value
        End Select
    End Sub

    ''' <summary>
    ''' Keeps the start time no later than the end time by the same push-the-other-side rule used
    ''' for the dates.
    ''' </summary>
    Private Sub dtpAPB_sTime_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpAPB_eTime.ValueChanged, dtpAPB_sTime.ValueChanged
        Select Case sender.name
            Case Is = "dtpAPB_sTime"
                If (dtpAPB_sTime.Value > dtpAPB_eTime.Value) Then dtpAPB_eTime.Value = dtpAPB_sTime.Value
            Case Is = "dtpAPB_eTime"
                If (dtpAPB_eTime.Value < dtpAPB_sTime.Value) Then dtpAPB_sTime.Value = dtpAPB_eTime.Value
        End Select
    End Sub

    ''' <summary>
    ''' Each of these tick-box handlers enables its start and end pair only while its filter is
    ''' ticked.
    ''' </summary>
    Private Sub chkAPB_Time_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAPB_Time.CheckedChanged
        dtpAPB_sTime.Enabled = chkAPB_Time.Checked
        dtpAPB_eTime.Enabled = chkAPB_Time.Checked
    End Sub

    Private Sub chkAPB_CardNo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAPB_CardNo.CheckedChanged
        cbbAPB_sCardNo.Enabled = chkAPB_CardNo.Checked
        cbbAPB_eCardNo.Enabled = chkAPB_CardNo.Checked
    End Sub

    Private Sub chkAPB_DevTag_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAPB_DevTag.CheckedChanged
        cbbAPB_sDevTag.Enabled = chkAPB_DevTag.Checked
        cbbAPB_eDevTag.Enabled = chkAPB_DevTag.Checked
    End Sub

    Private Sub chkAPB_StfNo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAPB_StfNo.CheckedChanged
        cbbAPB_sStfNo.Enabled = chkAPB_StfNo.Checked
        cbbAPB_eStfNo.Enabled = chkAPB_StfNo.Checked
    End Sub

    Private Sub chkAPB_Dept_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAPB_Dept.CheckedChanged
        cbbAPB_sDept.Enabled = chkAPB_Dept.Checked
        cbbAPB_eDept.Enabled = chkAPB_Dept.Checked
    End Sub

    Private Sub chkAPB_Post_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAPB_Post.CheckedChanged
        cbbAPB_sPost.Enabled = chkAPB_Post.Checked
        cbbAPB_ePost.Enabled = chkAPB_Post.Checked
    End Sub

    Private Sub cbbAPB_sStfNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbbAPB_eStfNo.SelectedIndexChanged, cbbAPB_sStfNo.SelectedIndexChanged
        Select Case sender.name
            Case Is = "cbbAPB_sStfNo"
                If (cbbAPB_sStfNo.SelectedIndex > cbbAPB_eStfNo.SelectedIndex) Then cbbAPB_eStfNo.SelectedIndex = cbbAPB_sStfNo.SelectedIndex
            Case Is = "cbbAPB_eStfNo"
                If (cbbAPB_eStfNo.SelectedIndex < cbbAPB_sStfNo.SelectedIndex) Then cbbAPB_sStfNo.SelectedIndex = cbbAPB_eStfNo.SelectedIndex
        End Select
    End Sub

    Private Sub cbbAPB_sDept_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbbAPB_eDept.SelectedIndexChanged, cbbAPB_sDept.SelectedIndexChanged
        Select Case sender.name
            Case Is = "cbbAPB_sDept"
                If (cbbAPB_sDept.SelectedIndex > cbbAPB_eDept.SelectedIndex) Then cbbAPB_eDept.SelectedIndex = cbbAPB_sDept.SelectedIndex
            Case Is = "cbbAPB_eDept"
                If (cbbAPB_eDept.SelectedIndex < cbbAPB_sDept.SelectedIndex) Then cbbAPB_sDept.SelectedIndex = cbbAPB_eDept.SelectedIndex
        End Select
    End Sub

    Private Sub cbbAPB_sPost_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbbAPB_ePost.SelectedIndexChanged, cbbAPB_sPost.SelectedIndexChanged
        Select Case sender.name
            Case Is = "cbbAPB_sPost"
                If (cbbAPB_sPost.SelectedIndex > cbbAPB_ePost.SelectedIndex) Then cbbAPB_ePost.SelectedIndex = cbbAPB_sPost.SelectedIndex
            Case Is = "cbbAPB_ePost"
                If (cbbAPB_ePost.SelectedIndex < cbbAPB_sPost.SelectedIndex) Then cbbAPB_sPost.SelectedIndex = cbbAPB_ePost.SelectedIndex
        End Select
    End Sub

    ''' <summary>
    ''' Fills the staff number, department, post, card number and device tag pickers, in that order,
    ''' each with its own database query.
    ''' </summary>
    Private Sub LoadAPBStatus()

        PopulateAPBStfNo()
        PopulateAPBDept()
        PopulateAPBPost()
        PopulateAPBCardNo()
        PopulateAPBDevTag()

    End Sub

    ''' <summary>
    ''' Loads every StaffNo from Personnel into both staff combos, so the default range covers the
    ''' whole list. On query failure it shows a message and returns; exceptions are only logged.
    ''' </summary>
    Private Sub PopulateAPBStfNo()
        Dim objDB As New clsDatabase
        Dim dtAL As New ArrayList
        Dim strSQL As String = "SELECT StaffNo FROM Personnel"

        objDB.DBServer = DBPath
        Try
            If Not (objDB.ExecuteSQLQuery(strSQL, dtAL)) Then
                MsgBox("Unable to retrieve the staff number from the database.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, FrmTitle)
                Exit Sub
            End If
            If dtAL.Count > 0 Then
                Dim strStaffNo(dtAL.Count - 1) As String
                Dim arrStrings As String()
                For intK As Integer = 0 To dtAL.Count - 1
                    arrStrings = Split(dtAL.Item(intK), "|")
                    strStaffNo(intK) = Trim(arrStrings(0))
                Next
                cbbAPB_sStfNo.Items.AddRange(strStaffNo)
                cbbAPB_eStfNo.Items.AddRange(strStaffNo)
                ' The end is set to the last item before the start is set to 0. When the range
                ' handler then fires for the start, 0 is not greater than the last index, so
                ' neither selection changes. With three staff numbers the range becomes index 0 to
                ' index 2.
                cbbAPB_eStfNo.SelectedIndex = cbbAPB_eStfNo.Items.Count - 1
                cbbAPB_sStfNo.SelectedIndex = 0
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevel.Value, "frmRptSoft - PopulateAPBStfNo : " & ex.Message)
        Finally
            objDB.Close()
        End Try
    End Sub
End Class
