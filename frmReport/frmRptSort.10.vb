' Builds the SQL text for two report types: anti-passback transactions and security status events.
' Populate routines load distinct values from the database into paired start and end combo boxes
' and choose default selections. The Create routines then read those combos, the date and time
' pickers and the check boxes to assemble a query, which they store in QueryString. The position
' filter reads aPost, which PopulateAPBPost fills in step with its combos, so that routine must
' run before CreateAPBTrans. Event handlers keep each security start combo at or before its end
' combo, and combo text passes through EscapeSQL before it goes inside quoted literals.
Imports clsLogs
Partial Public Class frmRptSort
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Doubles every single quote so a value can sit inside a '...' SQL literal without closing it
    ''' early. For example, O'Brien becomes O''Brien. No other characters are changed.
    ''' </summary>
    Private Function EscapeSQL(ByVal sValue As String) As String
        Return Replace(sValue, "'", "''")
    End Function

#Region "AdvanceProxyByCard Sort Query"
    ''' <summary>
    ''' Fills both department combos with descriptions, ordered by DeptDesc. CreateAPBTrans
    ''' filters on the descriptions shown, so no tags are kept.
    ''' </summary>
    Private Sub PopulateAPBDept()
        Dim db As New clsDB.clsDatabase
        db.DBServer = DBPath
        ' Each populate routine opens its own clsDatabase. The Finally block closes it on every
        ' path, including the Exit Sub after a failed query.
        Try
            Dim sSQLCmd As String
            Dim oList As System.Collections.ArrayList
            Dim aDeptDesc As String()
            Dim aData As String()
            Dim i As Integer

            sSQLCmd = "SELECT DISTINCT DeptTag, DeptDesc FROM Department ORDER BY DeptDesc"
            oList = New System.Collections.ArrayList
            cbbAPB_sDept.Items.Clear()
            cbbAPB_eDept.Items.Clear()
            If Not db.ExecuteSQLQuery(sSQLCmd, oList) Then
                MsgBox("Unable to retrieve department data from the database", MsgBoxStyle.Exclamation, "MAIS - Report Sort")
                LOG.WriteErrLog(0, "frmRptSort - PopulateAPBDept : Failed to retrieve info from Department table <" & sSQLCmd & ">")
                Exit Sub
            End If
            If oList.Count > 0 Then
                ReDim aDeptDesc(oList.Count - 1)
                For i = 0 To oList.Count - 1
                    ' ExecuteSQLQuery returns each row as one string with its columns joined by
                    ' "|", so index 0 is DeptTag and index 1 is DeptDesc. DISTINCT applies to the
                    ' pair, so two tags sharing one description put the same text in the combos
                    ' twice.
                    aData = Split(oList.Item(i), "|")
                    aDeptDesc(i) = Trim(aData(1))
                Next
                cbbAPB_sDept.Items.AddRange(aDeptDesc)
                cbbAPB_eDept.Items.AddRange(aDeptDesc)

                ' The start combo defaults to the first item and the end combo to the last, so the
                ' default range covers every department. With no rows the combos stay empty and
                ' SelectedIndex is -1. A checked department filter then compares against empty
                ' text inside CreateAPBTrans.
                cbbAPB_sDept.SelectedIndex = 0
                cbbAPB_eDept.SelectedIndex = cbbAPB_eDept.Items.Count - 1
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmRptSort - PopulateAPBDept : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the position combos as PopulateAPBDept fills the department ones, and also keeps
    ''' aPost holding the PostTag for each combo index, since CreateAPBTrans filters on tags.
    ''' </summary>
    Private Sub PopulateAPBPost()
        Dim db As New clsDB.clsDatabase
        db.DBServer = DBPath
        Try
            Dim sSQLCmd As String
            Dim oList As System.Collections.ArrayList
            Dim aPostDesc As String()
            Dim aData As String()
            Dim i As Integer

            sSQLCmd = "SELECT DISTINCT PostTag, PostDesc FROM Position ORDER BY PostDesc"
            oList = New System.Collections.ArrayList
            cbbAPB_sPost.Items.Clear()
            cbbAPB_ePost.Items.Clear()
            ' aPost is cleared together with the combos so its indexes stay aligned with the combo
            ' items. After the loop, aPost(i) holds the tag for the item shown at position i. For
            ' a second row "07|Manager", item 1 shows "Manager" and aPost(1) holds "07".
            aPost.Clear()
            If Not db.ExecuteSQLQuery(sSQLCmd, oList) Then
                MsgBox("Unable to retrieve position data from the database", MsgBoxStyle.Exclamation, "MAIS - Report Sort")
                LOG.WriteErrLog(0, "frmRptSort - PopulateAPBPost : Failed to retrieve info from Position table <" & sSQLCmd & ">")
                Exit Sub
            End If
            If oList.Count > 0 Then
                ReDim aPostDesc(oList.Count - 1)
                For i = 0 To oList.Count - 1
                    aData = Split(oList.Item(i), "|")
                    aPostDesc(i) = Trim(aData(1))
                    ' The tag is stored untrimmed. CreateAPBTrans trims it when it builds the
                    ' filter.
                    aPost.Add(aData(0))
                Next
                cbbAPB_sPost.Items.AddRange(aPostDesc)
                cbbAPB_ePost.Items.AddRange(aPostDesc)

                ' As with departments, start defaults to the first description and end to the
                ' last, so the default range spans every position.
                cbbAPB_sPost.SelectedIndex = 0
                cbbAPB_ePost.SelectedIndex = cbbAPB_ePost.Items.Count - 1
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmRptSort - PopulateAPBPost : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fills both card number combos with the distinct card numbers in APBTransaction and defaults
    ''' them to the full list. It also selects the first sort-by entry, but only when at least one
    ''' card number exists.
    ''' </summary>
    Private Sub PopulateAPBCardNo()
        Dim SQLCmd As String = "SELECT DISTINCT CardNo FROM APBTransaction"
        Dim db As New clsDB.clsDatabase
        Dim aData As String()
        Dim alList As New ArrayList
        Dim salCardNo As String()
        Dim i As Integer

        db.DBServer = DBPath
        Try
            If Not db.ExecuteSQLQuery(SQLCmd, alList) Then
                MsgBox("Unable to retrieve the card number from the database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(0, "frmRptSort - PopulateAPBCardNo : Failed to retrieve info from APBTransaction table <" & SQLCmd & ">")
                Exit Sub
            End If
            If alList.Count > 0 Then
                ReDim salCardNo(alList.Count - 1)
                For i = 0 To alList.Count - 1
                    aData = Split(alList(i), "|")
                    salCardNo(i) = aData(0).Trim
                Next

                cbbAPB_sCardNo.Items.AddRange(salCardNo)
                cbbAPB_eCardNo.Items.AddRange(salCardNo)

                cbbAPB_eCardNo.SelectedIndex = cbbAPB_eCardNo.Items.Count - 1
                cbbAPB_sCardNo.SelectedIndex = 0
                cbbAPB_SortBy.SelectedIndex = 0
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmRptSort - PopulateAPBCardNo : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Lists distinct device tags from APBTransaction that also match a Reader row.
    ''' QueryCtrlType_MFR is appended directly after the join, so its text becomes the rest of the
    ''' statement.
    ''' </summary>
    Private Sub PopulateAPBDevTag()
        Dim SQLCmd As String
        Dim db As New clsDB.clsDatabase
        Dim aData As String()
        Dim alList As New ArrayList
        Dim salDevTag As String()
        Dim i As Integer

        SQLCmd = "SELECT DISTINCT APBTransaction.DevTag FROM APBTransaction INNER JOIN Reader ON Reader.ReaderTag = APBTransaction.DevTag " & QueryCtrlType_MFR
        db.DBServer = DBPath
        Try
            If Not db.ExecuteSQLQuery(SQLCmd, alList) Then
                MsgBox("Unable to retrieve the device tag from the database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(0, "frmRptSort - PopulateAPBDevTag : Failed to retrieve info from APBTransaction table <" & SQLCmd & ">")
                Exit Sub
            End If
            If alList.Count > 0 Then
                ReDim salDevTag(alList.Count - 1)
                For i = 0 To alList.Count - 1
                    aData = Split(alList(i), "|")
                    salDevTag(i) = aData(0).Trim
                Next

                cbbAPB_sDevTag.Items.AddRange(salDevTag)
                cbbAPB_eDevTag.Items.AddRange(salDevTag)

                cbbAPB_sDevTag.SelectedIndex = 0
                cbbAPB_eDevTag.SelectedIndex = cbbAPB_eDevTag.Items.Count - 1
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmRptSort - PopulateAPBDevTag : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Builds the anti-passback report query into QueryString. The date range always applies, and
    ''' each checked box adds one inclusive range condition. cbbAPB_SortBy picks an optional second
    ''' sort column after sDate.
    ''' </summary>
    Private Sub CreateAPBTrans()
        ' Because every join is an inner join, a transaction appears only when its card, the card
        ' holder, and that person's department and position all exist. Dates are written as
        ' fixed-width yyyyMMdd digits, so text comparison on sDate follows calendar order and both
        ' ends are inclusive.
        Dim query As String = "SELECT APBTransaction.sDate, APBTransaction.sTime, APBTransaction.CardNo, APBTransaction.DevTag, APBTransaction.APBTransCode, Personnel.Name AS [Name], Department.DeptDesc AS [Department], Position.PostDesc AS [Position], APBTransaction.CardSkipAPB, APBTransaction.DevDateTime " & _
                    "FROM APBTransaction " & _
                    "INNER JOIN Cards ON APBTransaction.CardNo = Cards.CardNo " & _
                    "INNER JOIN Personnel ON Cards.StaffNo = Personnel.StaffNo " & _
                    "INNER JOIN Department ON Personnel.DeptTag = Department.DeptTag " & _
                    "INNER JOIN Position ON Personnel.PostTag = Position.PostTag " & _
                    "WHERE (APBTransaction.sDate >= '" & dtpAPB_sDate.Value.ToString("yyyyMMdd") & "' AND APBTransaction.sDate <= '" & dtpAPB_eDate.Value.ToString("yyyyMMdd") & "') "
        Dim SQLOrderBy As String

        Try
            If chkAPB_Time.Checked Then
                ' Times compare as 24-hour HHmm strings: 09:05 becomes "0905" and 17:30 becomes
                ' "1730". Both conditions must hold, so a start later than the end matches no
                ' rows.
                query = query & "  AND (APBTransaction.sTime >= '" & dtpAPB_sTime.Value.ToString("HHmm") & "' AND APBTransaction.sTime <= '" & dtpAPB_eTime.Value.ToString("HHmm") & "') "
            End If
            If chkAPB_StfNo.Checked Then
                ' Both ends come from the combo text, trimmed and quote-escaped, so a value the
                ' user typed is used as well as one picked from the list.
                query = query & " AND (Personnel.StaffNo >= '" & EscapeSQL(cbbAPB_sStfNo.Text.Trim) & "' AND Personnel.StaffNo <= '" & EscapeSQL(cbbAPB_eStfNo.Text.Trim) & "') "
            End If

            If chkAPB_Dept.Checked = True Then
                ' The combos show descriptions sorted by DeptDesc, and the filter compares DeptDesc
                ' values, so the range follows the order shown on screen.
                query = query & " AND (Department.DeptDesc >= '" & EscapeSQL(cbbAPB_sDept.Text.Trim) & "' AND  Department.DeptDesc <= '" & EscapeSQL(cbbAPB_eDept.Text.Trim) & "') "
            End If

            If chkAPB_Post.Checked = True Then
                ' This filter compares PostTag values from aPost at the selected indexes, not the
                ' PostDesc text shown. The range therefore follows tag order, which can differ
                ' from the description order in the combos. An index of -1 makes aPost throw; the
                ' Catch logs it and QueryString keeps its previous value.
                query = query & " AND (Position.PostTag >= '" & EscapeSQL(aPost(cbbAPB_sPost.SelectedIndex).ToString.Trim) & "' AND Position.PostTag <= '" & EscapeSQL(aPost(cbbAPB_ePost.SelectedIndex).ToString.Trim) & "') "
            End If

            If chkAPB_CardNo.Checked Then
                query = query & " AND (APBTransaction.CardNo >= '" & EscapeSQL(cbbAPB_sCardNo.Text.Trim) & "' AND APBTransaction.CardNo <= '" & EscapeSQL(cbbAPB_eCardNo.Text.Trim) & "') "
            End If

            If chkAPB_DevTag.Checked Then
                query = query & "AND (APBTransaction.DevTag >= '" & EscapeSQL(cbbAPB_sDevTag.Text.Trim) & "' AND APBTransaction.DevTag <= '" & EscapeSQL(cbbAPB_eDevTag.Text.Trim) & "')"
            End If

            SQLOrderBy = " ORDER BY APBTransaction.sDate"
            ' Index 0, and any index outside 1 to 6 including -1, leaves the order by date alone.
            ' For example, index 2 gives " ORDER BY APBTransaction.sDate, APBTransaction.CardNo".
            Select Case cbbAPB_SortBy.SelectedIndex
                Case 1
                    SQLOrderBy += ", APBTransaction.sTime"
                Case 2
                    SQLOrderBy += ", APBTransaction.CardNo"
                Case 3
                    SQLOrderBy += ", APBTransaction.DevTag"
                Case 4
                    SQLOrderBy += ", Personnel.StaffNo"
                Case 5
                    SQLOrderBy += ", Department.DeptDesc"
                Case 6
                    SQLOrderBy += ", Position.PostDesc"
            End Select

            QueryString = query & SQLOrderBy
        Catch ex As Exception
            ' Any exception while building the query leaves QueryString with whatever it held
            ' before.
            LOG.WriteErrLog(0, "frmRptSort - CreateAPBTrans : " & ex.Message)
        End Try
    End Sub
#End Region

#Region "Security Status General Routine"
    ''' <summary>
    ''' Maps a controller type caption to its two-character code, running "01" through "09" and then
    ''' "0A". Text that does not match a case exactly, including different case or spacing, returns
    ''' Nothing.
    ''' </summary>
    Private Function GetControllerValue(ControllerType As String) As String
        Dim ControllerValue As String = Nothing
        Select Case ControllerType
            Case "Door Device (DAC 100)"
                ControllerValue = "01"
            Case "Door Device (DAC 200)"
                ControllerValue = "02"
            Case "CarPark Device (CPA 300)"
                ControllerValue = "03"
            Case "Lift Device (LAC 500)"
                ControllerValue = "04"
            Case "Door Device (DAC 270)"
                ControllerValue = "05"
            Case "CarPark Device (CPA 370)"
                ControllerValue = "06"
            Case "Lift Device (LAC 570)"
                ControllerValue = "07"
            Case "Door Device (IPD-1200)"
                ControllerValue = "08"
            Case "Door Device (IPC-1300)"
                ControllerValue = "09"
            Case "Door Device (IPC-1500)"
                ControllerValue = "0A"
        End Select
        Return ControllerValue
    End Function

#End Region

#Region "Security Status Query"
    Private Sub chkSecuritySta_Time_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSecuritySta_Time.CheckedChanged
        ' The pickers are enabled only while the box is checked. CreateSecurityStatusQuery tests
        ' the check box itself, not the Enabled state.
        dtpSecuritySta_STime.Enabled = chkSecuritySta_Time.Checked
        dtpSecuritySta_ETime.Enabled = chkSecuritySta_Time.Checked
    End Sub

    Private Sub chkSecuritySta_GrpTag_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSecuritySta_GrpTag.CheckedChanged
        cbbSecurity_SGrpTag.Enabled = chkSecuritySta_GrpTag.Checked
        cbbSecurity_EGrpTag.Enabled = chkSecuritySta_GrpTag.Checked
    End Sub

    Private Sub chkSecuritySta_DevTag_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSecuritySta_DevTag.CheckedChanged
        cbbSecurity_SDoorTag.Enabled = chkSecuritySta_DevTag.Checked
        cbbSecurity_EDoorTag.Enabled = chkSecuritySta_DevTag.Checked
    End Sub

    Private Sub chkSecuritySta_Status_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSecuritySta_Status.CheckedChanged
        cbbSecurity_Status.Enabled = chkSecuritySta_Status.Checked
    End Sub

    ''' <summary>
    ''' Keeps the start index no greater than the end index. If start moves past end, end is pulled
    ''' up to it; if end moves below start, start is pulled down. For example, with start 2 and end
    ''' 5, picking end 1 sets start to 1. Setting the other combo raises this handler again, but the
    ''' indexes are then equal and nothing more changes. sender.name is resolved at run time, so the
    ''' case strings must match the control names exactly.
    ''' </summary>
    Private Sub cbbSecurity_SGrpTag_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbbSecurity_EGrpTag.SelectedIndexChanged, cbbSecurity_SGrpTag.SelectedIndexChanged
        Select Case sender.name
            Case "cbbSecurity_SGrpTag"
                If cbbSecurity_SGrpTag.SelectedIndex > cbbSecurity_EGrpTag.SelectedIndex Then cbbSecurity_EGrpTag.SelectedIndex = cbbSecurity_SGrpTag.SelectedIndex
            Case "cbbSecurity_EGrpTag"
                If cbbSecurity_EGrpTag.SelectedIndex < cbbSecurity_SGrpTag.SelectedIndex Then cbbSecurity_SGrpTag.SelectedIndex = cbbSecurity_EGrpTag.SelectedIndex
        End Select
    End Sub

    ''' <summary>
    ''' Applies the same start-not-after-end rule to the door tag combos.
    ''' </summary>
    Private Sub cbbSecurity_SDoorTag_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbbSecurity_EDoorTag.SelectedIndexChanged, cbbSecurity_SDoorTag.SelectedIndexChanged
        Select Case sender.name
            Case "cbbSecurity_SDoorTag"
                If cbbSecurity_SDoorTag.SelectedIndex > cbbSecurity_EDoorTag.SelectedIndex Then cbbSecurity_EDoorTag.SelectedIndex = cbbSecurity_SDoorTag.SelectedIndex
            Case "cbbSecurity_EDoorTag"
                If cbbSecurity_EDoorTag.SelectedIndex < cbbSecurity_SDoorTag.SelectedIndex Then cbbSecurity_SDoorTag.SelectedIndex = cbbSecurity_EDoorTag.SelectedIndex
        End Select
    End Sub

    ''' <summary>
    ''' Fills both tag combo pairs first, then picks defaults for the status and order combos. Those
    ''' two combos must already hold items, because setting SelectedIndex 0 on an empty combo
    ''' throws.
    ''' </summary>
    Private Sub LoadSecurityStatus()
        GetFireEventGrpTag()
        GetFireEventDevTag()
        cbbSecurity_Status.SelectedIndex = 0
        cbbSecuritySta_OrderBY.SelectedIndex = 0
    End Sub

    Private Sub GetFireEventGrpTag()

        ' There is no ORDER BY, so the combos keep the order the database returns. The range
        ' handlers compare indexes in that order.
        Dim query As String = "SELECT DISTINCT DevGrpTag FROM FireEvacDeviceGroup"
        Dim db As New clsDB.clsDatabase
        db.DBServer = DBPath
        Dim list As New ArrayList
        Try
            cbbSecurity_SGrpTag.Items.Clear()
            cbbSecurity_EGrpTag.Items.Clear()

            ' A failed query here shows a message but writes nothing to the error log.
            If Not db.ExecuteSQLQuery(query, list) Then
                MsgBox("Unable to retrieve device group tag from the database.", MsgBoxStyle.Critical, FrmTitle)
                Exit Sub
            End If

            If list.Count > 0 Then
                Dim result As String()
                ReDim result(list.Count - 1)
                For i As Integer = 0 To list.Count - 1
                    Dim data As String()
                    data = Split(list(i), "|")
                    result(i) = Trim(data(0))
                Next i
                cbbSecurity_SGrpTag.Items.AddRange(result)
                cbbSecurity_EGrpTag.Items.AddRange(result)
                ' After Clear the end index is -1, so setting start to 0 fires the handler. Since
                ' 0 > -1, the handler sets end to 0, and the next line repeats the value. The
                ' default range is therefore the first group tag alone, unlike the APB combos,
                ' which span the whole list.
                cbbSecurity_SGrpTag.SelectedIndex = 0
                cbbSecurity_EGrpTag.SelectedIndex = 0
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmRptSort - GetFireEventGrpTag : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    Private Sub GetFireEventDevTag()
        ' DISTINCT lists each reader tag once, even when its unit is in several group rows.
        Dim query As String = "SELECT DISTINCT Reader.ReaderTag FROM Reader INNER JOIN FireEvacDeviceGroup ON Reader.UnitNo = FireEvacDeviceGroup.UnitNo ORDER BY Reader.ReaderTag "
        Dim db As New clsDB.clsDatabase
        db.DBServer = DBPath
        Dim list As New ArrayList
        Try
            cbbSecurity_SDoorTag.Items.Clear()
            cbbSecurity_EDoorTag.Items.Clear()
            If Not db.ExecuteSQLQuery(query, list) Then
                MsgBox("Unable to retrieve reader tag from the database", MsgBoxStyle.Critical, FrmTitle)
                Exit Sub
            End If

            If list.Count > 0 Then
                Dim result As String()
                ReDim result(list.Count - 1)
                For i As Integer = 0 To list.Count - 1
                    Dim data As String()
                    data = Split(list(i), "|")
                    result(i) = Trim(data(0))
                Next i
                cbbSecurity_SDoorTag.Items.AddRange(result)
                cbbSecurity_EDoorTag.Items.AddRange(result)
                ' As with group tags, both combos settle on index 0, so the default range covers
                ' the first reader tag only.
                cbbSecurity_SDoorTag.SelectedIndex = 0
                cbbSecurity_EDoorTag.SelectedIndex = 0
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmRptSort - GetFireEventDevTag : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Builds the security status query from TransRecord rows with TransCode 'A5' whose reader
    ''' belongs to a fire evacuation device group, matched through UnitNo. Each checked box adds one
    ''' condition. No date condition is applied.
    ''' </summary>
    Private Sub CreateSecurityStatusQuery()

        Dim query As String = "SELECT TransRecord.TransDate, TransRecord.TransTime, FireEvacDeviceGroup.DevGrpTag, TransRecord.DevTag, TransRecord.TransUser, TransRecord.TransData, TransRecord.TransTSecond FROM TransRecord" & _
                             " INNER JOIN Reader ON TransRecord.DevTag = Reader.ReaderTag" & _
                             " INNER JOIN FireEvacDeviceGroup ON Reader.UnitNo = FireEvacDeviceGroup.UnitNO WHERE TransRecord.TransCode = 'A5' "


        ' This single AND joins the first chosen condition to the TransCode test. Each later
        ' condition adds its own AND only when an earlier box is checked. With only group and
        ' status checked, the result is "... 'A5'  AND  (DevGrpTag range)  AND  (TransData =
        ' ...)".
        If chkSecuritySta_Time.Checked Or chkSecuritySta_GrpTag.Checked Or chkSecuritySta_DevTag.Checked Or chkSecuritySta_Status.Checked Then
            query += " AND "
            If chkSecuritySta_Time.Checked Then
                query += " (TransRecord.TransTime >= '" & dtpSecuritySta_STime.Value.ToString("HHmm") & "' AND TransRecord.TransTime <= '" & dtpSecuritySta_ETime.Value.ToString("HHmm") & "') "
            End If
            If chkSecuritySta_GrpTag.Checked Then
                If chkSecuritySta_Time.Checked Then
                    query += " AND "
                End If
                ' Unlike the APB filters, the tag text is escaped but not trimmed, so any
                ' surrounding spaces in the combo text become part of the comparison.
                query += " (FireEvacDeviceGroup.DevGrpTag >= '" & EscapeSQL(cbbSecurity_SGrpTag.Text) & "' AND FireEvacDeviceGroup.DevGrpTag <= '" & EscapeSQL(cbbSecurity_EGrpTag.Text) & "') "
            End If
            If chkSecuritySta_DevTag.Checked Then
                If chkSecuritySta_Time.Checked Or chkSecuritySta_GrpTag.Checked Then
                    query += " AND "
                End If
                query += " (TransRecord.DevTag >= '" & EscapeSQL(cbbSecurity_SDoorTag.Text) & "' AND TransRecord.DevTag <= '" & EscapeSQL(cbbSecurity_EDoorTag.Text) & "') "
            End If
            If chkSecuritySta_Status.Checked Then
                If chkSecuritySta_Time.Checked Or chkSecuritySta_GrpTag.Checked Or chkSecuritySta_DevTag.Checked Then
                    query += " AND "
                End If
                ' The status is written as the combo index in two digits: index 3 gives "03" and
                ' index 0 gives "00". The order of items in cbbSecurity_Status must therefore
                ' match the stored TransData codes.
                query += " (TransRecord.TransData = '" & String.Format("{0:00}", cbbSecurity_Status.SelectedIndex) & "') "
            End If

        End If

        ' Every WHERE variant ends in a space, so ORDER BY needs no leading space. Index 0 sorts
        ' by time of day before date, so events at the same clock time on different days sit
        ' together. An index outside 0 to 2 adds no ORDER BY at all.
        Select Case cbbSecuritySta_OrderBY.SelectedIndex
            Case 0
                query += "ORDER BY TransRecord.TransTime, TransRecord.TransTSecond, TransRecord.TransDate"
            Case 1
                query += "ORDER BY FireEvacDeviceGroup.DevGrpTag, TransRecord.TransDate, TransRecord.TransTime, TransRecord.TransTSecond "
            Case 2
                query += "ORDER BY TransRecord.TransData, TransRecord.TransDate, TransRecord.TransTime, TransRecord.TransTSecond "
        End Select

        QueryString = query
    End Sub

#End Region
End Class
