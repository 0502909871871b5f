Imports VB = Microsoft.VisualBasic

Partial Public Class frmTimeAttd
    Inherits System.Windows.Forms.Form

#Region "Time Attendance - Department On Enter"
    ''' <summary>
    ''' Fills the department From/To combos of the month-summary, daily, monthly and timesheet
    ''' report tabs from one query. It also widens their drop-down lists to fit the longest name,
    ''' then preselects the first and last entries so each range covers every department.
    ''' </summary>
    Private Sub LoadDepartment()
        Dim csDB As clsDB.clsDatabase
        Dim dt As ArrayList
        Dim sSQL As String
        Dim sDetail() As String
        Dim iIndex As Integer
        Dim iExtraWidth As Integer

        sSQL = "SELECT DeptDesc FROM Department ORDER BY DeptDesc"
        dt = New ArrayList

        ' Pixels added once to every department drop-down when the list is longer than 8 rows.
        iExtraWidth = 15

        csDB = New clsDB.clsDatabase
        csDB.DBServer = DBPath

        Try
            ' On a failed query the combos are left as they were. The Finally block still runs
            ' after this Return, so the connection is closed on this path too.
            If csDB.ExecuteSQLQuery(sSQL, dt) = False Then
                VB.MsgBox("Unable to load department.")
                LOG.WriteErrLog(0, "frmTimeAttd - LoadDepartment : Failed to retrieve info from Department table <" & sSQL & ">")
                Return
            End If

            ' The lists are cleared before refilling, so calling this method again does not
            ' duplicate entries.
            Me.cboTA_Rpt_MonthSumm_Department_From.Items.Clear()
            Me.cboTA_Rpt_MonthSumm_Department_To.Items.Clear()

            Me.cboTA_Rpt_Daily_Department_From.Items.Clear()
            Me.cboTA_Rpt_Daily_Department_To.Items.Clear()

            Me.cboTA_Rpt_Monthly_Dept_From.Items.Clear()
            Me.cboTA_Rpt_Monthly_Dept_To.Items.Clear()

            Me.cboTA_Rpt_TS_Department_From.Items.Clear()
            Me.cboTA_Rpt_TS_Department_To.Items.Clear()

            ' With no rows, the combos stay empty and no selection is made. Setting SelectedIndex
            ' to 0 on an empty combo would throw.
            If dt.Count > 0 Then
                ' The 15 pixels are added only while the width still reads 125. After one pass it
                ' reads 140 or more, so a later call does not widen it again. Only the
                ' month-summary From combo is checked, because all eight combos are changed
                ' together.
                If dt.Count > 8 And Me.cboTA_Rpt_MonthSumm_Department_From.DropDownWidth = 125 Then
                    Me.cboTA_Rpt_MonthSumm_Department_From.DropDownWidth += iExtraWidth
                    Me.cboTA_Rpt_MonthSumm_Department_To.DropDownWidth += iExtraWidth

                    Me.cboTA_Rpt_Daily_Department_From.DropDownWidth += iExtraWidth
                    Me.cboTA_Rpt_Daily_Department_To.DropDownWidth += iExtraWidth

                    Me.cboTA_Rpt_Monthly_Dept_From.DropDownWidth += iExtraWidth
                    Me.cboTA_Rpt_Monthly_Dept_To.DropDownWidth += iExtraWidth

                    Me.cboTA_Rpt_TS_Department_From.DropDownWidth += iExtraWidth
                    Me.cboTA_Rpt_TS_Department_To.DropDownWidth += iExtraWidth
                End If

                For iIndex = 0 To dt.Count - 1
                    ' Each row comes back as one string with its columns joined by "|". Only
                    ' DeptDesc is selected, so element 0 is the department name.
                    sDetail = VB.Split(dt.Item(iIndex), "|")
                    Me.cboTA_Rpt_MonthSumm_Department_From.Items.Add(sDetail(0))
                    Me.cboTA_Rpt_MonthSumm_Department_To.Items.Add(sDetail(0))

                    Me.cboTA_Rpt_Daily_Department_From.Items.Add(sDetail(0))
                    Me.cboTA_Rpt_Daily_Department_To.Items.Add(sDetail(0))

                    Me.cboTA_Rpt_Monthly_Dept_From.Items.Add(sDetail(0))
                    Me.cboTA_Rpt_Monthly_Dept_To.Items.Add(sDetail(0))

                    Me.cboTA_Rpt_TS_Department_From.Items.Add(sDetail(0))
                    Me.cboTA_Rpt_TS_Department_To.Items.Add(sDetail(0))


                    ' A rough pixel width of 5.6 per character, rounded by CInt. For example, a
                    ' 30-character name gives 168, which replaces a width of 140.
                    Dim iWidth As Integer = CInt(sDetail(0).Length * 5.6)
                    ' Widths only ever grow here. Once every row is seen, all eight combos share
                    ' the width of the longest name, or the earlier width if that is larger.
                    If Me.cboTA_Rpt_MonthSumm_Department_From.DropDownWidth < iWidth Then
                        Me.cboTA_Rpt_MonthSumm_Department_From.DropDownWidth = iWidth
                        Me.cboTA_Rpt_MonthSumm_Department_To.DropDownWidth = iWidth

                        Me.cboTA_Rpt_Daily_Department_From.DropDownWidth = iWidth
                        Me.cboTA_Rpt_Daily_Department_To.DropDownWidth = iWidth

                        Me.cboTA_Rpt_Monthly_Dept_From.DropDownWidth = iWidth
                        Me.cboTA_Rpt_Monthly_Dept_To.DropDownWidth = iWidth

                        Me.cboTA_Rpt_TS_Department_From.DropDownWidth = iWidth
                        Me.cboTA_Rpt_TS_Department_To.DropDownWidth = iWidth
                    End If
                Next

                ' From takes the first item and To the last. Because the query sorts by DeptDesc,
                ' the default text range spans every department.
                Me.cboTA_Rpt_MonthSumm_Department_From.SelectedIndex = 0
                Me.cboTA_Rpt_MonthSumm_Department_To.SelectedIndex = Me.cboTA_Rpt_MonthSumm_Department_To.Items.Count - 1

                Me.cboTA_Rpt_Daily_Department_From.SelectedIndex = 0
                Me.cboTA_Rpt_Daily_Department_To.SelectedIndex = Me.cboTA_Rpt_Daily_Department_To.Items.Count - 1

                Me.cboTA_Rpt_Monthly_Dept_From.SelectedIndex = 0
                Me.cboTA_Rpt_Monthly_Dept_To.SelectedIndex = Me.cboTA_Rpt_Monthly_Dept_To.Items.Count - 1

                Me.cboTA_Rpt_TS_Department_From.SelectedIndex = 0
                Me.cboTA_Rpt_TS_Department_To.SelectedIndex = Me.cboTA_Rpt_TS_Department_To.Items.Count - 1

            End If

        Catch ex As Exception
            ' Errors after the query are only logged. Any selections that were not reached stay
            ' unset.
            LOG.WriteErrLog(0, "frmTimeAttd - LoadDepartment : " & ex.Message)
        Finally
            ' The connection is closed on every path: success, the early Return, or an exception.
            csDB.Close()
        End Try
    End Sub
#End Region

#Region "Time Attendance - Timesheet On Enter"
    ''' <summary>
    ''' Fills the timesheet From/To unit combos with device tags and selects the first and last by
    ''' default.
    ''' </summary>
    Private Sub LoadDoorUnit()
        Dim csDB As clsDB.clsDatabase
        Dim dt As ArrayList
        Dim sSQL As String
        Dim sDetail() As String
        Dim iIndex As Integer

        ' Only devices that also appear in Reader are listed. Ordering by Reader.UNITNO makes the
        ' combo order match the UnitNo range that TimeSheetReport builds from these tags.
        sSQL = "SELECT TimeAttd_Device.DeviceTag " & _
                "FROM TimeAttd_Device " & _
                " Join Reader " & _
                "ON " & _
                " Reader.ReaderTag = TimeAttd_Device.DeviceTag " & _
                " ORDER BY Reader.UNITNO"
        dt = New ArrayList

        csDB = New clsDB.clsDatabase
        csDB.DBServer = DBPath

        Try
            If csDB.ExecuteSQLQuery(sSQL, dt) = False Then
                VB.MsgBox("Unable to load door unit.")
                LOG.WriteErrLog(0, "frmTimeAttd - LoadDoorUnit : Failed to retrieve info from Reader table <" & sSQL & ">")
                Return
            End If

            Me.cboTA_Rpt_TS_UnitFrom.Items.Clear()
            Me.cboTA_Rpt_TS_UnitTo.Items.Clear()

            If dt.Count > 0 Then
                For iIndex = 0 To dt.Count - 1
                    sDetail = VB.Split(dt.Item(iIndex), "|")
                    Me.cboTA_Rpt_TS_UnitFrom.Items.Add(sDetail(0))
                    Me.cboTA_Rpt_TS_UnitTo.Items.Add(sDetail(0))
                Next

                Me.cboTA_Rpt_TS_UnitFrom.SelectedIndex = 0
                ' Both unit combos receive the same rows, so the From combo's count also gives the
                ' last index of the To combo.
                Me.cboTA_Rpt_TS_UnitTo.SelectedIndex = Me.cboTA_Rpt_TS_UnitFrom.Items.Count - 1

            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmTimeAttd - LoadDoorUnit : " & ex.Message)
        Finally
            csDB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the staff-number and name range combos of the daily, monthly, timesheet and
    ''' month-summary tabs from one Personnel query. It widens their drop-downs and preselects full
    ''' ranges. Name combos are switched to sorted order after loading.
    ''' </summary>
    Private Sub LoadStaff_No_Name()
        Dim csDB As clsDB.clsDatabase
        Dim dt As ArrayList
        Dim sSQL As String
        Dim sDetail() As String
        Dim iIndex As Integer
        Dim iExtraWidth As Integer

        sSQL = "SELECT StaffNo, Name FROM Personnel ORDER BY StaffNo"
        dt = New ArrayList

        iExtraWidth = 15

        csDB = New clsDB.clsDatabase
        csDB.DBServer = DBPath

        Try
            If csDB.ExecuteSQLQuery(sSQL, dt) = False Then
                VB.MsgBox("Unable to load door unit.")
                LOG.WriteErrLog(0, "frmTimeAttd - LoadStaff_No_Name : Failed to retrieve info from ReadPersonneler table <" & sSQL & ">")
                Return
            End If

            Me.cboTA_Rpt_Daily_Name_From.Items.Clear()
            Me.cboTA_Rpt_Daily_Name_To.Items.Clear()

            Me.cboTA_Rpt_Daily_StaffNo_From.Items.Clear()
            Me.cboTA_Rpt_Daily_StaffNo_To.Items.Clear()

            Me.cboTA_Rpt_Monthly_StaffNo_From.Items.Clear()
            Me.cboTA_Rpt_Monthly_StaffNo_To.Items.Clear()

            Me.cboTA_Rpt_TS_Name_From.Items.Clear()
            Me.cboTA_Rpt_TS_Name_To.Items.Clear()

            Me.cboTA_Rpt_TS_StaffNo_From.Items.Clear()
            Me.cboTA_Rpt_TS_StaffNo_To.Items.Clear()

            Me.cboTA_Rpt_MonthSumm_StaffNo_From.Items.Clear()
            Me.cboTA_Rpt_MonthSumm_StaffNo_To.Items.Clear()

            If dt.Count > 0 Then
                ' Staff-number and name combos are widened separately, each group checked against
                ' its own 125 starting width, so one group can be widened without the other.
                If dt.Count > 8 And Me.cboTA_Rpt_Monthly_StaffNo_From.DropDownWidth = 125 Then
                    Me.cboTA_Rpt_Monthly_StaffNo_From.DropDownWidth += iExtraWidth
                    Me.cboTA_Rpt_Monthly_StaffNo_To.DropDownWidth += iExtraWidth

                    Me.cboTA_Rpt_Daily_StaffNo_From.DropDownWidth += iExtraWidth
                    Me.cboTA_Rpt_Daily_StaffNo_To.DropDownWidth += iExtraWidth

                    Me.cboTA_Rpt_TS_StaffNo_From.DropDownWidth += iExtraWidth
                    Me.cboTA_Rpt_TS_StaffNo_To.DropDownWidth += iExtraWidth

                    Me.cboTA_Rpt_MonthSumm_StaffNo_From.DropDownWidth += iExtraWidth
                    Me.cboTA_Rpt_MonthSumm_StaffNo_To.DropDownWidth += iExtraWidth
                End If

                If dt.Count > 8 And Me.cboTA_Rpt_Daily_Name_From.DropDownWidth = 125 Then
                    Me.cboTA_Rpt_Daily_Name_From.DropDownWidth += iExtraWidth
                    Me.cboTA_Rpt_Daily_Name_To.DropDownWidth += iExtraWidth

                    Me.cboTA_Rpt_TS_Name_From.DropDownWidth += iExtraWidth
                    Me.cboTA_Rpt_TS_Name_To.DropDownWidth += iExtraWidth
                End If

                For iIndex = 0 To dt.Count - 1
                    ' Element 0 is StaffNo and element 1 is Name, in the order of the SELECT list.
                    sDetail = VB.Split(dt.Item(iIndex), "|")
                    Me.cboTA_Rpt_Monthly_StaffNo_From.Items.Add(sDetail(0))
                    Me.cboTA_Rpt_Monthly_StaffNo_To.Items.Add(sDetail(0))

                    Me.cboTA_Rpt_Daily_StaffNo_From.Items.Add(sDetail(0))
                    Me.cboTA_Rpt_Daily_StaffNo_To.Items.Add(sDetail(0))

                    Me.cboTA_Rpt_Daily_Name_From.Items.Add(sDetail(1))
                    Me.cboTA_Rpt_Daily_Name_To.Items.Add(sDetail(1))

                    Me.cboTA_Rpt_TS_StaffNo_From.Items.Add(sDetail(0))
                    Me.cboTA_Rpt_TS_StaffNo_To.Items.Add(sDetail(0))

                    Me.cboTA_Rpt_TS_Name_From.Items.Add(sDetail(1))
                    Me.cboTA_Rpt_TS_Name_To.Items.Add(sDetail(1))

                    Me.cboTA_Rpt_MonthSumm_StaffNo_From.Items.Add(sDetail(0))
                    Me.cboTA_Rpt_MonthSumm_StaffNo_To.Items.Add(sDetail(0))

                    ' The staff-number width is worked out from sDetail(0) and the name width from
                    ' sDetail(1). The two groups never share a width.
                    Dim iWidth As Integer = CInt(sDetail(0).Length * 5.6)
                    If Me.cboTA_Rpt_Monthly_StaffNo_From.DropDownWidth < iWidth Then
                        Me.cboTA_Rpt_Monthly_StaffNo_From.DropDownWidth = iWidth
                        Me.cboTA_Rpt_Monthly_StaffNo_To.DropDownWidth = iWidth

                        Me.cboTA_Rpt_Daily_StaffNo_From.DropDownWidth = iWidth
                        Me.cboTA_Rpt_Daily_StaffNo_To.DropDownWidth = iWidth

                        Me.cboTA_Rpt_TS_StaffNo_From.DropDownWidth = iWidth
                        Me.cboTA_Rpt_TS_StaffNo_To.DropDownWidth = iWidth

                        Me.cboTA_Rpt_MonthSumm_StaffNo_From.DropDownWidth = iWidth
                        Me.cboTA_Rpt_MonthSumm_StaffNo_To.DropDownWidth = iWidth
                    End If
                    ' The same variable is reused for the name length. For example, a 25-character
                    ' name gives 140.
                    iWidth = CInt(sDetail(1).Length * 5.6)
                    If Me.cboTA_Rpt_Daily_Name_From.DropDownWidth < iWidth Then
                        Me.cboTA_Rpt_Daily_Name_From.DropDownWidth = iWidth
                        Me.cboTA_Rpt_Daily_Name_To.DropDownWidth = iWidth

                        Me.cboTA_Rpt_TS_Name_From.DropDownWidth = iWidth
                        Me.cboTA_Rpt_TS_Name_To.DropDownWidth = iWidth
                    End If
                Next

                ' Sorted is set only after all items are added, so the name combos are sorted
                ' alphabetically. The staff-number combos keep the StaffNo order from the query.
                Me.cboTA_Rpt_TS_Name_From.Sorted = True
                Me.cboTA_Rpt_TS_Name_To.Sorted = True

                Me.cboTA_Rpt_Daily_Name_From.Sorted = True
                Me.cboTA_Rpt_Daily_Name_To.Sorted = True

                Me.cboTA_Rpt_Monthly_StaffNo_From.SelectedIndex = 0
                Me.cboTA_Rpt_Monthly_StaffNo_To.SelectedIndex = Me.cboTA_Rpt_Monthly_StaffNo_To.Items.Count - 1

                Me.cboTA_Rpt_Daily_StaffNo_From.SelectedIndex = 0
                Me.cboTA_Rpt_Daily_StaffNo_To.SelectedIndex = Me.cboTA_Rpt_Daily_StaffNo_To.Items.Count - 1

                Me.cboTA_Rpt_Daily_Name_From.SelectedIndex = 0
                Me.cboTA_Rpt_Daily_Name_To.SelectedIndex = Me.cboTA_Rpt_Daily_Name_To.Items.Count - 1

                ' The remark combos are not filled in this method and must already hold items. If
                ' one is empty, this line throws, and the Catch skips the selections that follow.
                Me.cboTA_Rpt_Daily_Remarks_From.SelectedIndex = 0
                Me.cboTA_Rpt_Daily_Remarks_To.SelectedIndex = Me.cboTA_Rpt_Daily_Remarks_To.Items.Count - 1

                Me.cboTA_Rpt_TS_StaffNo_From.SelectedIndex = 0
                Me.cboTA_Rpt_TS_StaffNo_To.SelectedIndex = Me.cboTA_Rpt_TS_StaffNo_To.Items.Count - 1

                Me.cboTA_Rpt_TS_Name_From.SelectedIndex = 0
                Me.cboTA_Rpt_TS_Name_To.SelectedIndex = Me.cboTA_Rpt_TS_Name_To.Items.Count - 1

                Me.cboTA_Rpt_MonthSumm_StaffNo_From.SelectedIndex = 0
                Me.cboTA_Rpt_MonthSumm_StaffNo_To.SelectedIndex = Me.cboTA_Rpt_MonthSumm_StaffNo_To.Items.Count - 1
            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmTimeAttd - LoadStaff_No_Name : " & ex.Message)
        Finally
            csDB.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Looks up the UnitNo of a reader by its tag and returns the first column of the first
    ''' matching row. It returns "" when the query reports failure, and Nothing when no row matches
    ''' or an exception is caught.
    ''' </summary>
    Public Function GetReaderUnitNo(ByVal sReaderTag As String) As String
        Dim csDB As clsDB.clsDatabase
        Dim dt As New ArrayList
        Dim sSQL As String
        Dim sDetail() As String = Nothing

        ' The tag is trimmed and its single quotes are doubled so it stays inside the quoted
        ' literal.
        sSQL = "SELECT UnitNo FROM Reader WHERE ReaderTag = '" & VB.Replace(VB.Trim(sReaderTag), "'", "''") & "'"

        csDB = New clsDB.clsDatabase
        csDB.DBServer = DBPath
        Try
            If csDB.ExecuteSQLQuery(sSQL, dt) = False Then
                VB.MsgBox("Unable to load reader unit no from database", MsgBoxStyle.Exclamation)
                Return ""
            End If
            If dt.Count > 0 Then
                sDetail = VB.Split(dt.Item(0), "|")
                Return sDetail(0)
            End If
            ' When no reader has this tag, the caller gets Nothing. In TimeSheetReport that
            ' concatenates as an empty string, giving N'' as the bound.
            Return Nothing
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmLift - GetReaderUnitNo : " & ex.Message)
            Return Nothing
        Finally
            csDB.Close()
        End Try
    End Function

    ''' <summary>
    ''' Builds the timesheet query of raw transactions for the calendar's start date and shows it in
    ''' the modal report viewer. The query is filtered by unit, department, and either name or staff
    ''' number.
    ''' </summary>
    Private Sub TimeSheetReport()
        Dim rptForm As frmReport.frmReportViewer
        Dim sFilterDate As String
        Dim sSQL As String

        Try
            ' Only the first day of the calendar selection is used, as yyyyMMdd text to match
            ' TransDate.
            sFilterDate = Me.mtcTA_Rpt_Filter.SelectionRange.Start.ToString("yyyyMMdd")

            ' Each clause after QueryCtrlType_MFR begins with AND, so that text must leave the
            ' statement where an AND condition can follow. The unit combos hold device tags;
            ' GetReaderUnitNo turns each into a UnitNo so the range compares unit numbers. It runs
            ' one extra query per bound.
            sSQL = "SELECT Personnel.StaffNo, Personnel.Name, Department.DeptDesc, " & _
                        "TransRecord.TransDate, TransRecord.TransTime, " & _
                        "TransRecord.DevTag, TransRecord.TransCode " & _
                    "FROM TransRecord " & _
                        "INNER JOIN Reader " & _
                        "ON TransRecord.DevTag = Reader.ReaderTag " & _
                        "INNER JOIN Personnel " & _
                            "INNER JOIN Department " & _
                            "ON Personnel.DeptTag = Department.DeptTag " & _
                        "ON TransRecord.TransUser = Personnel.StaffNo " & _
                    Me.QueryCtrlType_MFR & _
                        " AND (Reader.UnitNo >= N'" & Me.GetReaderUnitNo(Me.cboTA_Rpt_TS_UnitFrom.Text) & _
                        "' AND Reader.UnitNo <= N'" & Me.GetReaderUnitNo(Me.cboTA_Rpt_TS_UnitTo.Text) & "') " & _
                        "AND TransRecord.TransDate = '" & sFilterDate & "' " & _
                        "AND (Department.DeptDesc >= N'" & VB.Replace(Me.cboTA_Rpt_TS_Department_From.Text, "'", "''") & _
                        "' AND Department.DeptDesc <= N'" & VB.Replace(Me.cboTA_Rpt_TS_Department_To.Text, "'", "''") & "')"

            ' Only one of the name or staff-number ranges applies, depending on the radio button.
            ' If neither is checked, no person filter is added.
            If Me.rdoTA_Rpt_TS_Name.Checked Then
                sSQL += "AND (Personnel.Name >= N'" & VB.Replace(Me.cboTA_Rpt_TS_Name_From.Text, "'", "''") & _
                        "' AND Personnel.Name <= N'" & VB.Replace(Me.cboTA_Rpt_TS_Name_To.Text, "'", "''") & "') "
            ElseIf Me.rdoTA_Rpt_TS_StaffNo.Checked Then
                sSQL += "AND (Personnel.StaffNo >= N'" & VB.Replace(Me.cboTA_Rpt_TS_StaffNo_From.Text, "'", "''") & _
                        "' AND Personnel.StaffNo <= N'" & VB.Replace(Me.cboTA_Rpt_TS_StaffNo_To.Text, "'", "''") & "') "
            End If

            ' The sort index picks the leading column, with date and time as tie-breakers. Any
            ' other index adds no ORDER BY.
            Select Case Me.cboTA_Rpt_TS_SortBy.SelectedIndex
                Case 0 'Name
                    sSQL += " ORDER BY Personnel.Name, TransRecord.TransDate, TransRecord.TransTime"
                Case 1 'Staff No
                    sSQL += " ORDER BY Personnel.StaffNo, TransRecord.TransDate, TransRecord.TransTime"
                Case 2 'Department
                    sSQL += " ORDER BY Department.DeptDesc, TransRecord.TransDate, TransRecord.TransTime"
            End Select

            ' rptForm stays Nothing until this line, so an error while building the query skips
            ' the viewer and its Dispose.
            rptForm = New frmReport.frmReportViewer
            rptForm.DBPath = Me.DBPath
            rptForm.CPersonnel = Me.CPersonnel
            rptForm.CPosition = Me.CPosition
            rptForm.CDepartment = Me.CDepartment
            rptForm.CStaff = Me.CStaff
            ' The query is passed to the viewer before ShowDialog, so the report is loaded when
            ' the dialog opens.
            rptForm.TimeSheetReport(sSQL)

            rptForm.ShowDialog(Me)

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmTimeAttd - TimeSheetReport : " & ex.Message)
        Finally
            ' Runs after the modal viewer closes, or after an exception, and releases the viewer
            ' form.
            If rptForm IsNot Nothing Then rptForm.Dispose()
        End Try
    End Sub

#End Region

#Region "Time Attendance - Daily On Enter"
    ''' <summary>
    ''' Builds the daily query over TimeAttd_Daily for the calendar's start date. It filters by
    ''' department and remark ranges, then by name or staff number, and shows the result in the
    ''' report viewer.
    ''' </summary>
    Private Sub DailyReport()
        Dim rptForm As frmReport.frmReportViewer
        Dim sSQL As String

        Try

            ' Every bound is typed combo text with quotes doubled, compared as inclusive text
            ' ranges. The remark range compares the Remarks column as text. The date is matched
            ' exactly as yyyyMMdd.
            sSQL = "SELECT TimeAttd_Daily.StaffNo, Personnel.Name, Department.DeptDesc, TimeAttd_Daily.SDate AS [Dates], " & _
                            "TimeAttd_Daily.SDay AS [Day], TimeAttd_Daily.WorkIn, TimeAttd_Daily.WorkOut, TimeAttd_Daily.WorkHours, " & _
                            "TimeAttd_Daily.WorkOT, TimeAttd_Daily.WorkShort, TimeAttd_Daily.Valid, TimeAttd_Daily.Absent, " & _
                            "TimeAttd_Daily.EarlyOut, TimeAttd_Daily.LateIn, TimeAttd_Daily.EarlyOut_LateIn, TimeAttd_Daily.Incomplete, " & _
                            "TimeAttd_Daily.StaffNo AS [TotalWorkHours], TimeAttd_Daily.StaffNo AS [TotalWorkOT], TimeAttd_Daily.StaffNo AS [TotalWorkShort], UsrModified,TimeAttd_Daily.Remarks " & _
                     "FROM Personnel INNER JOIN TimeAttd_Daily " & _
                            "ON Personnel.StaffNo = TimeAttd_Daily.StaffNo INNER JOIN Department " & _
                            "ON Personnel.DeptTag = Department.DeptTag " & _
                     "WHERE (Department.DeptDesc >= N'" & VB.Replace(Me.cboTA_Rpt_Daily_Department_From.Text, "'", "''") & _
                                "' AND Department.DeptDesc <= N'" & VB.Replace(Me.cboTA_Rpt_Daily_Department_To.Text, "'", "''") & "') " & _
                             "AND (TimeAttd_Daily.Remarks >= N'" & VB.Replace(Me.cboTA_Rpt_Daily_Remarks_From.Text, "'", "''") & _
                                "' AND TimeAttd_Daily.Remarks <= N'" & VB.Replace(Me.cboTA_Rpt_Daily_Remarks_To.Text, "'", "''") & "') " & _
                             "AND TimeAttd_Daily.SDate = '" & Me.mtcTA_Rpt_Filter.SelectionRange.Start.ToString("yyyyMMdd") & "' "

            ' Each added clause ends with a space, so the ORDER BY appended below needs no leading
            ' space.
            If Me.rdoTA_Rpt_Daily_Name.Checked Then
                sSQL += "AND (Personnel.Name >= N'" & VB.Replace(Me.cboTA_Rpt_Daily_Name_From.Text, "'", "''") & _
                        "' AND Personnel.Name <= N'" & VB.Replace(Me.cboTA_Rpt_Daily_Name_To.Text, "'", "''") & "') "
            ElseIf Me.rdoTA_Rpt_Daily_StaffNo.Checked Then
                sSQL += "AND (Personnel.StaffNo >= N'" & VB.Replace(Me.cboTA_Rpt_Daily_StaffNo_From.Text, "'", "''") & _
                        "' AND Personnel.StaffNo <= N'" & VB.Replace(Me.cboTA_Rpt_Daily_StaffNo_To.Text, "'", "''") & "') "
            End If

            ' Only indexes 0 to 2 add an ORDER BY, and date is the second key in each. Any other
            ' index leaves the rows unordered.
            Select Case Me.cboTA_Rpt_Daily_SortBy.SelectedIndex
                Case 0 'Name
                    sSQL += "ORDER BY Personnel.Name, TimeAttd_Daily.SDate"
                Case 1 'Staff No
                    sSQL += "ORDER BY Personnel.StaffNo, TimeAttd_Daily.SDate"
                Case 2 'Department
                    sSQL += "ORDER BY Department.DeptDesc, TimeAttd_Daily.SDate"
            End Select

            rptForm = New frmReport.frmReportViewer
            rptForm.DBPath = Me.DBPath
            rptForm.CPersonnel = Me.CPersonnel
            rptForm.CPosition = Me.CPosition
            rptForm.CDepartment = Me.CDepartment
            rptForm.CStaff = Me.CStaff
            ' The viewer gets the finished query text. Connection and caption fields are copied to
            ' it just before this call.
            rptForm.DailyReport(sSQL)

            rptForm.ShowDialog(Me)

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmTimeAttd - DailyReport : " & ex.Message)
        Finally
            If rptForm IsNot Nothing Then rptForm.Dispose()
        End Try
    End Sub
#End Region

End Class
