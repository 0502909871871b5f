' Builds and displays one of seven reports in this form's ReportViewer: personnel, department,
' position, holiday, door timer, door timezone and door accessibility. Each method follows the
' same path. Some methods first show frmRptSort modally. Each then runs a query through
' clsDatabase into VelraVikDataSet, merges the result into the matching typed table and rewrites
' every cell in place. Finally it registers named ReportDataSource objects backed by binding
' sources, picks the embedded RDLC and refreshes. Personnel and the three door reports run the
' shared RptQuery after the dialog returns OK, while department, position and holiday use fixed
' SELECT statements. A failed query closes the form with Abort; other exceptions are only logged,
' and the connection is closed in Finally on every exit.
Partial Public Class frmReportViewer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Personnel report: on OK from frmRptSort, it runs RptQuery, trims every cell, replaces
    ''' several columns with text from lookup helpers, then binds the rows together with the shared
    ''' caption row.
    ''' </summary>
    Private Sub PersonnelReport()
        Dim DBCon As clsDB.clsDatabase
        Dim ReportDataSource1 As New Microsoft.Reporting.WinForms.ReportDataSource
        Dim ReportDataSource2 As New Microsoft.Reporting.WinForms.ReportDataSource
        Dim frmSort As frmRptSort
        frmSort = New frmRptSort
        DBCon = New clsDB.clsDatabase

        DBCon.DBServer = DBPath
        ' The dialog receives the module list, database path and Enum_case.Personnel, so it knows
        ' which report it is building the selection for.
        frmSort.arrModule = arrModule
        frmSort.DBPath = DBPath
        frmSort.SortWhichReport = Enum_case.Personnel

        ' ShowDialog blocks until the dialog closes; RptQuery is read only after this point, so
        ' anything the dialog contributes must be in place by then.
        frmSort.ShowDialog(Me)
        frmSort.Dispose()

        Try
            ' Any result other than OK closes the viewer with Cancel without querying; DBCon is
            ' still closed in Finally.
            If frmSort.DialogResult = Windows.Forms.DialogResult.OK Then
                'run query to obtain data from database
                If Not DBCon.ExecuteSQLTable(RptQuery, VelraVikDataSet.Personnel.DataSet) Then
                    ' A failed query closes the form with Abort, which lets the caller tell a
                    ' failure apart from a cancel; Exit Sub inside Try still runs the Finally
                    ' block, so the connection is closed.
                    MsgBox("Unable to query personnel data from the database", MsgBoxStyle.Exclamation, "MAIS - Report Viewer")
                    Me.DialogResult = Windows.Forms.DialogResult.Abort
                    Me.Close()
                    Exit Sub
                End If

                Dim tblPersonnel As DataTable
                Dim intCntRow, intCntCol As Integer

                'translate data
                VelraVikDataSet.Personnel.DataSet.Tables("Personnel").Merge(VelraVikDataSet.Personnel.DataSet.Tables(VelraVikDataSet.Tables.Count - 1))
                ' The Merge on the previous line copies the rows of the data set's last table into
                ' the typed Personnel table; tblPersonnel is only a shorter reference to that
                ' typed table, whose rows are edited in place and are what PersonnelBindingSource
                ' later hands to the report.
                tblPersonnel = VelraVikDataSet.Personnel.DataSet.Tables("Personnel")

                ' With zero rows the loops are skipped and the report is still bound and shown,
                ' just empty.
                If tblPersonnel.Rows.Count > 0 Then
                    For intCntRow = 0 To tblPersonnel.Rows.Count - 1
                        ' Columns are chosen by position, not by name, so the column order of
                        ' RptQuery's result must match the indexes tested below; inserting or
                        ' reordering a selected column shifts every translation.
                        For intCntCol = 0 To tblPersonnel.Columns.Count - 1
                            ' A DBNull cell cannot be converted to String for Trim, so it is left
                            ' as it is.
                            If IsDBNull(tblPersonnel.Rows(intCntRow)(intCntCol)) Then
                                ' nothing to translate
                            ElseIf intCntCol = 2 Or intCntCol = 10 Then
                                ' Columns 2 and 10 are trimmed and passed through
                                ' GetFormattedDate, and the returned text replaces the stored
                                ' value in the same cell.
                                tblPersonnel.Rows(intCntRow)(intCntCol) = GetFormattedDate(Trim(tblPersonnel.Rows(intCntRow)(intCntCol)))
                            ElseIf intCntCol = 8 Then
                                ' Column 8 is trimmed, looked up through GetDeptDesc, and the
                                ' returned description is trimmed again before it overwrites the
                                ' cell.
                                tblPersonnel.Rows(intCntRow)(intCntCol) = Trim(GetDeptDesc(Trim(tblPersonnel.Rows(intCntRow)(intCntCol))))
                            ElseIf intCntCol = 9 Then
                                ' Column 9 goes through the same trim, lookup, trim steps, using
                                ' GetPostDesc.
                                tblPersonnel.Rows(intCntRow)(intCntCol) = Trim(GetPostDesc(Trim(tblPersonnel.Rows(intCntRow)(intCntCol))))
                            ElseIf intCntCol = 12 Then
                                ' Column 12 is replaced by GetScheduleName's result for the
                                ' trimmed value; unlike columns 8 and 9, that result is not
                                ' trimmed again.
                                tblPersonnel.Rows(intCntRow)(intCntCol) = GetScheduleName(Trim(tblPersonnel.Rows(intCntRow)(intCntCol)))
                            Else
                                ' Every other non-null column is only stripped of leading and
                                ' trailing spaces.
                                tblPersonnel.Rows(intCntRow)(intCntCol) = Trim(tblPersonnel.Rows(intCntRow)(intCntCol))
                            End If
                        Next
                        ' DoEvents once per row lets the window repaint and handle input while a
                        ' long table is processed; queued UI events can therefore run while the
                        ' table is only partly translated.
                        System.Windows.Forms.Application.DoEvents()
                    Next
                End If

                ' Only the local reference is cleared; the typed table keeps its translated rows
                ' for binding.
                tblPersonnel = Nothing

                ' Rows.Add(1) appends a row whose first column starts as 1. The next four lines
                ' overwrite columns 0 to 3 of row 0 with CPersonnel, CStaff, CDepartment and
                ' CPosition, and the report reads these captions through CPTagBindingSource.
                VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows.Add(1)
                VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows(0)(0) = CPersonnel
                VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows(0)(1) = CStaff
                VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows(0)(2) = CDepartment
                VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows(0)(3) = CPosition

                ' Each ReportDataSource Name must equal a dataset name declared inside the RDLC,
                ' or the local report cannot find its data when it renders.
                ReportDataSource1.Name = "VelraVikDataSet_Personnel"
                ' The data source holds the binding source object itself, so the DataSource
                ' assigned to PersonnelBindingSource further down is what the report reads at
                ' RefreshReport.
                ReportDataSource1.Value = Me.PersonnelBindingSource
                Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource1)

                ' A second source carries the one-row caption table alongside the personnel rows.
                ReportDataSource2.Name = "VelraVikDataSet_CPTagResource"
                ReportDataSource2.Value = Me.CPTagBindingSource
                Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource2)

                ' The resource name is the root namespace followed by the RDLC file name; renaming
                ' or moving the file means changing this string.
                Me.ReportViewer1.LocalReport.ReportEmbeddedResource = "frmReport.RptPersonnelCust.rdlc"

                ' The binding sources are pointed at the typed tables after the data sources are
                ' added; this works because RefreshReport, called next, is when the report reads
                ' the translated rows.
                Me.PersonnelBindingSource.DataSource = Me.VelraVikDataSet.Personnel
                Me.CPTagBindingSource.DataSource = Me.VelraVikDataSet.CPTagResource
                Me.Text = "Report : Personnel"
                Me.ReportViewer1.RefreshReport()

                ' The window is shown only after the report is refreshed, so it opens with data
                ' already loaded.
                Me.Show()
            Else
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
            End If
        Catch myerror As Exception
            ' The exception is only logged with the method name as prefix; the form is neither
            ' closed nor given a DialogResult here, and Me.Show is skipped if the failure came
            ' before it.
            LOG.WriteErrLog(clsDB.enuErrType.Generalization, "frmReportViewer - PersonnelReport : " & myerror.Message)
        Finally
            ' Runs on every exit path, including the Abort branch, the cancel branch and any
            ' caught exception.
            DBCon.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Department report: no sort dialog, a fixed query listing every department, trim-only cell
    ''' cleanup, then the same caption row as the personnel report.
    ''' </summary>
    Private Sub DepartmentReport()
        Dim strSelect As String = ""
        Dim DBCon As New clsDB.clsDatabase

        ' ORDER BY DeptTag sets the row order the report receives; the loops below keep that
        ' order.
        strSelect = "SELECT DeptTag, DeptDesc FROM Department ORDER BY DeptTag"
        DBCon.DBServer = DBPath

        'Pass the CPTag of the personnel module (StaffId, Name, etc.) as well as the data into the report
        Dim ReportDataSource1 As New Microsoft.Reporting.WinForms.ReportDataSource
        Dim ReportDataSource2 As New Microsoft.Reporting.WinForms.ReportDataSource
        Try
            ' A failed query takes the same Abort path as the personnel report, and Finally still
            ' closes DBCon.
            If Not DBCon.ExecuteSQLTable(strSelect, VelraVikDataSet.Department.DataSet) Then
                MsgBox("Unable to query department data from the database", MsgBoxStyle.Exclamation, "MAIS - Report Viewer")
                Me.DialogResult = Windows.Forms.DialogResult.Abort
                Me.Close()
                Exit Sub
            End If

            Dim tblDepartment As DataTable
            Dim intCntRow, intCntCol As Integer

            'translate data
            VelraVikDataSet.Department.DataSet.Tables("Department").Merge(VelraVikDataSet.Department.DataSet.Tables(VelraVikDataSet.Tables.Count - 1))
            ' Same merge pattern: the data set's last table is merged into the typed Department
            ' table, which the loops then edit in place.
            tblDepartment = VelraVikDataSet.Department.DataSet.Tables("Department")

            If tblDepartment.Rows.Count > 0 Then
                For intCntRow = 0 To tblDepartment.Rows.Count - 1
                    For intCntCol = 0 To tblDepartment.Columns.Count - 1
                        ' Only trimming happens here; DeptTag and DeptDesc are stored back without
                        ' any lookup.
                        tblDepartment.Rows(intCntRow)(intCntCol) = Trim(tblDepartment.Rows(intCntRow)(intCntCol))
                    Next
                    System.Windows.Forms.Application.DoEvents()
                Next
            End If

            tblDepartment = Nothing

            ' The caption row is filled exactly as in the personnel report, so the department
            ' layout can print the same captions.
            VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows.Add(1)
            VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows(0)(0) = CPersonnel
            VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows(0)(1) = CStaff
            VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows(0)(2) = CDepartment
            VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows(0)(3) = CPosition

            ReportDataSource1.Name = "VelraVikDataSet_Department"
            ReportDataSource1.Value = Me.DepartmentBindingSource
            Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource1)

            ReportDataSource2.Name = "VelraVikDataSet_CPTagResource"
            ReportDataSource2.Value = Me.CPTagBindingSource
            Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource2)

            ' RptDepartment.rdlc must declare datasets named VelraVikDataSet_Department and
            ' VelraVikDataSet_CPTagResource to match the two names above.
            Me.ReportViewer1.LocalReport.ReportEmbeddedResource = "frmReport.RptDepartment.rdlc"

            Me.DepartmentBindingSource.DataSource = Me.VelraVikDataSet.Department
            Me.CPTagBindingSource.DataSource = Me.VelraVikDataSet.CPTagResource
            Me.Text = "Report : Department"
            ReportViewer1.RefreshReport()
            ' There is no cancel path here; the form is shown as soon as the query succeeds and
            ' the rows are trimmed.
            Me.Show()

        Catch myerror As Exception
            LOG.WriteErrLog(clsDB.enuErrType.Generalization, "frmReportViewer - DepartmentReport : " & myerror.Message)
        Finally
            DBCon.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Position report: identical in structure to the department report, but reading the Position
    ''' table ordered by PostTag.
    ''' </summary>
    Private Sub PositionReport()
        Dim strSelect As String = ""
        Dim DBCon As New clsDB.clsDatabase

        strSelect = "SELECT PostTag, PostDesc FROM Position ORDER BY PostTag"
        DBCon.DBServer = DBPath

        'Pass the CPTag of the personnel module (StaffId, Name, etc.) as well as the data into the report
        Dim ReportDataSource1 As New Microsoft.Reporting.WinForms.ReportDataSource
        Dim ReportDataSource2 As New Microsoft.Reporting.WinForms.ReportDataSource
        Try
            ' On failure, the form closes with Abort before any binding is done.
            If Not DBCon.ExecuteSQLTable(strSelect, VelraVikDataSet.Position.DataSet) Then
                MsgBox("Unable to query position data from the database", MsgBoxStyle.Exclamation, "MAIS - Report Viewer")
                Me.DialogResult = Windows.Forms.DialogResult.Abort
                Me.Close()
                Exit Sub
            End If

            Dim tblPosition As DataTable
            Dim intCntRow, intCntCol As Integer

            'translate data
            VelraVikDataSet.Position.DataSet.Tables("Position").Merge(VelraVikDataSet.Position.DataSet.Tables(VelraVikDataSet.Tables.Count - 1))
            tblPosition = VelraVikDataSet.Position.DataSet.Tables("Position")

            If tblPosition.Rows.Count > 0 Then
                For intCntRow = 0 To tblPosition.Rows.Count - 1
                    For intCntCol = 0 To tblPosition.Columns.Count - 1
                        ' Trim-only cleanup; PostTag and PostDesc are not translated.
                        tblPosition.Rows(intCntRow)(intCntCol) = Trim(tblPosition.Rows(intCntRow)(intCntCol))
                    Next
                    System.Windows.Forms.Application.DoEvents()
                Next
            End If

            tblPosition = Nothing


            ' The same four-caption row is written to row 0 of CPTagResource for this layout.
            VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows.Add(1)
            VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows(0)(0) = CPersonnel
            VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows(0)(1) = CStaff
            VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows(0)(2) = CDepartment
            VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows(0)(3) = CPosition

            ReportDataSource1.Name = "VelraVikDataSet_Position"
            ReportDataSource1.Value = Me.PositionBindingSource
            Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource1)

            ReportDataSource2.Name = "VelraVikDataSet_CPTagResource"
            ReportDataSource2.Value = Me.CPTagBindingSource
            Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource2)

            ' RptPosition.rdlc must declare VelraVikDataSet_Position and
            ' VelraVikDataSet_CPTagResource as its dataset names.
            Me.ReportViewer1.LocalReport.ReportEmbeddedResource = "frmReport.RptPosition.rdlc"

            Me.PositionBindingSource.DataSource = Me.VelraVikDataSet.Position
            Me.CPTagBindingSource.DataSource = Me.VelraVikDataSet.CPTagResource
            Me.Text = "Report : Position"
            ReportViewer1.RefreshReport()
            Me.Show()

        Catch myerror As Exception
            LOG.WriteErrLog(clsDB.enuErrType.Generalization, "frmReportViewer - PositionReport : " & myerror.Message)
        Finally
            DBCon.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Holiday report: a fixed query, a single data source with no caption table, and a rewrite of
    ''' the date column into day-and-month text.
    ''' </summary>
    Private Sub HolidayReport()
        Dim strSelect As String = ""
        Dim ReportDataSource1 As New Microsoft.Reporting.WinForms.ReportDataSource
        Dim DBCon As New clsDB.clsDatabase

        ' Aliasing SDate as sDate fixes the result column's name; the loop below relies only on
        ' its position, index 1.
        strSelect = "SELECT HolidayTag, SDate AS sDate, Description FROM Holiday ORDER BY SDate"
        DBCon.DBServer = DBPath

        Try
            If Not DBCon.ExecuteSQLTable(strSelect, VelraVikDataSet.Holiday.DataSet) Then
                MsgBox("Unable to query holiday data from the database", MsgBoxStyle.Exclamation, "MAIS - Report Viewer")
                Me.DialogResult = Windows.Forms.DialogResult.Abort
                Me.Close()
                Exit Sub
            End If

            Dim tblHoliday As DataTable
            Dim intCntRow, intCntCol As Integer
            Dim tmpStrVar As String

            'translate data
            VelraVikDataSet.Holiday.DataSet.Tables("Holiday").Merge(VelraVikDataSet.Holiday.DataSet.Tables(VelraVikDataSet.Tables.Count - 1))
            tblHoliday = VelraVikDataSet.Holiday.DataSet.Tables("Holiday")

            If tblHoliday.Rows.Count > 0 Then
                For intCntRow = 0 To tblHoliday.Rows.Count - 1
                    For intCntCol = 0 To tblHoliday.Columns.Count - 1
                        ' Column 1 holds SDate. For a trimmed value "0525", Mid(…,3,2) gives "25"
                        ' and CInt(Mid(…,1,2)) gives 5, so the cell becomes "25 " followed by
                        ' GetMonth(5). If the first two characters are not numeric, CInt throws;
                        ' the exception is caught and logged, and the report is not shown.
                        If intCntCol = 1 Then
                            tmpStrVar = Trim(tblHoliday.Rows(intCntRow)(intCntCol))
                            tmpStrVar = Mid(tmpStrVar, 3, 2) & " " & GetMonth(CInt(Mid(tmpStrVar, 1, 2)))
                            tblHoliday.Rows(intCntRow)(intCntCol) = tmpStrVar
                        Else
                            ' Every other column is trimmed only.
                            tblHoliday.Rows(intCntRow)(intCntCol) = Trim(tblHoliday.Rows(intCntRow)(intCntCol))
                        End If
                    Next
                    System.Windows.Forms.Application.DoEvents()
                Next
            End If

            tblHoliday = Nothing

            ' This is the only data source; RptHoliday.rdlc does not receive the caption table.
            ReportDataSource1.Name = "VelraVikDataSet_Holiday"
            ReportDataSource1.Value = Me.HolidayBindingSource
            Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource1)

            Me.ReportViewer1.LocalReport.ReportEmbeddedResource = "frmReport.RptHoliday.rdlc"

            Me.HolidayBindingSource.DataSource = Me.VelraVikDataSet.Holiday
            Me.Text = "Report : Holiday"
            ReportViewer1.RefreshReport()

            Me.Show()
        Catch myerror As Exception
            LOG.WriteErrLog(clsDB.enuErrType.Generalization, "frmReportViewer - HolidayReport : " & myerror.Message)
        Finally
            DBCon.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Door timer report: frmRptSort is opened with Enum_case.DoorTimers, and RptQuery is run only
    ''' when the dialog returns OK and RptQuery is not empty.
    ''' </summary>
    Private Sub DoorTimerReport()
        Dim DBCon As clsDB.clsDatabase
        Dim ReportDataSource1 As New Microsoft.Reporting.WinForms.ReportDataSource
        Dim frmSort As frmRptSort
        frmSort = New frmRptSort
        DBCon = New clsDB.clsDatabase

        DBCon.DBServer = DBPath
        frmSort.arrModule = arrModule
        frmSort.DBPath = DBPath
        ' Only the module list, path and report kind go to the dialog; the visitor and
        ' control-type settings used by the other door reports are not passed here.
        frmSort.SortWhichReport = Enum_case.DoorTimers

        frmSort.ShowDialog(Me)
        frmSort.Dispose()

        Try
            If frmSort.DialogResult = Windows.Forms.DialogResult.OK Then
                ' When the dialog returns OK but RptQuery is empty, nothing inside runs: the form
                ' is neither shown nor closed, and only the Finally block executes.
                If RptQuery <> "" Then
                    'run query to obtain data from database
                    If Not DBCon.ExecuteSQLTable(RptQuery, VelraVikDataSet.DoorTimer.DataSet) Then
                        MsgBox("Unable to query door timer data from the database", MsgBoxStyle.Exclamation, "MAIS - Report Viewer")
                        Me.DialogResult = Windows.Forms.DialogResult.Abort
                        Me.Close()
                        Exit Sub
                    End If

                    Dim tblDoorTimer As DataTable
                    Dim intCntRow, intCntCol As Integer

                    'translate data
                    VelraVikDataSet.DoorTimer.DataSet.Tables("DoorTimer").Merge(VelraVikDataSet.DoorTimer.DataSet.Tables(VelraVikDataSet.Tables.Count - 1))
                    tblDoorTimer = VelraVikDataSet.DoorTimer.DataSet.Tables("DoorTimer")

                    If tblDoorTimer.Rows.Count > 0 Then
                        For intCntRow = 0 To tblDoorTimer.Rows.Count - 1
                            For intCntCol = 0 To tblDoorTimer.Columns.Count - 1
                                ' Every column is trimmed only; no lookups are applied to door
                                ' timer rows.
                                tblDoorTimer.Rows(intCntRow)(intCntCol) = Trim(tblDoorTimer.Rows(intCntRow)(intCntCol))
                            Next
                            System.Windows.Forms.Application.DoEvents()
                        Next
                    End If

                    tblDoorTimer = Nothing

                    ReportDataSource1.Name = "VelraVikDataSet_DoorTimer"
                    ReportDataSource1.Value = Me.DoorTimerBindingSource
                    Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource1)

                    ' RptDoorTimer.rdlc must declare a dataset named VelraVikDataSet_DoorTimer.
                    Me.ReportViewer1.LocalReport.ReportEmbeddedResource = "frmReport.RptDoorTimer.rdlc"

                    Me.DoorTimerBindingSource.DataSource = Me.VelraVikDataSet.DoorTimer
                    Me.Text = "Report : Door Timer"
                    ReportViewer1.RefreshReport()
                    Me.Show()
                End If
            Else
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
            End If
        Catch myerror As Exception
            LOG.WriteErrLog(clsDB.enuErrType.Generalization, "frmReportViewer - DoorTimerReport : " & myerror.Message)
        Finally
            DBCon.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Door timezone report: it follows the door timer flow, but the rows go to the ReaderTimezone
    ''' table and eight timer columns are translated.
    ''' </summary>
    Private Sub DoorTimezoneReport()
        Dim DBCon As clsDB.clsDatabase
        Dim ReportDataSource1 As New Microsoft.Reporting.WinForms.ReportDataSource
        Dim frmSort As frmRptSort
        frmSort = New frmRptSort
        DBCon = New clsDB.clsDatabase

        DBCon.DBServer = DBPath
        frmSort.DBPath = DBPath
        ' The visitor flag and the four QueryCtrlType values are copied onto the dialog before
        ' ShowDialog so its selection can use them; this method does not read them again.
        frmSort.IsVisitorRpt = IsVisitorRpt
        frmSort.SortWhichReport = Enum_case.DoorTimezone
        frmSort.QueryCtrlType_L = QueryCtrlType_L
        frmSort.QueryCtrlType_MF = QueryCtrlType_MF
        frmSort.QueryCtrlType_MFR = QueryCtrlType_MFR
        frmSort.QueryCtrlType_CP = QueryCtrlType_CP
        frmSort.arrModule = arrModule

        frmSort.ShowDialog(Me)
        frmSort.Dispose()

        Try
            If frmSort.DialogResult = Windows.Forms.DialogResult.OK Then
                If RptQuery <> "" Then
                    'run query to obtain data from database
                    If Not DBCon.ExecuteSQLTable(RptQuery, VelraVikDataSet.ReaderTimezone.DataSet) Then
                        MsgBox("Unable to query door timezone data from the database", MsgBoxStyle.Exclamation, "MAIS - Report Viewer")
                        Me.DialogResult = Windows.Forms.DialogResult.Abort
                        Me.Close()
                        Exit Sub
                    End If

                    Dim tblDoorTZ As DataTable
                    Dim intCntRow, intCntCol As Integer

                    'translate data
                    VelraVikDataSet.ReaderTimezone.DataSet.Tables("ReaderTimezone").Merge(VelraVikDataSet.ReaderTimezone.DataSet.Tables(VelraVikDataSet.Tables.Count - 1))
                    tblDoorTZ = VelraVikDataSet.ReaderTimezone.DataSet.Tables("ReaderTimezone")

                    If tblDoorTZ.Rows.Count > 0 Then
                        For intCntRow = 0 To tblDoorTZ.Rows.Count - 1
                            For intCntCol = 0 To tblDoorTZ.Columns.Count - 1
                                ' Columns 3 to 10 are eight consecutive slots. Each is passed to
                                ' GetTimezoneTimers with its index minus 2, so column 3 becomes
                                ' slot 1 and column 10 becomes slot 8, and the helper's result
                                ' replaces the raw value.
                                If intCntCol = 3 Or intCntCol = 4 Or intCntCol = 5 Or intCntCol = 6 Or intCntCol = 7 Or intCntCol = 8 Or intCntCol = 9 Or intCntCol = 10 Then
                                    tblDoorTZ.Rows(intCntRow)(intCntCol) = GetTimezoneTimers(intCntCol - 2, Trim(tblDoorTZ.Rows(intCntRow)(intCntCol)))
                                Else
                                    ' Columns 0 to 2, and any beyond 10, are trimmed only.
                                    tblDoorTZ.Rows(intCntRow)(intCntCol) = Trim(tblDoorTZ.Rows(intCntRow)(intCntCol))
                                End If
                            Next
                            System.Windows.Forms.Application.DoEvents()
                        Next
                    End If

                    tblDoorTZ = Nothing

                    ReportDataSource1.Name = "VelraVikDataSet_ReaderTimezone"
                    ReportDataSource1.Value = Me.ReaderTimezoneBindingSource
                    Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource1)

                    ' RptDoorTZ.rdlc must declare a dataset named VelraVikDataSet_ReaderTimezone.
                    Me.ReportViewer1.LocalReport.ReportEmbeddedResource = "frmReport.RptDoorTZ.rdlc"

                    Me.ReaderTimezoneBindingSource.DataSource = Me.VelraVikDataSet.ReaderTimezone
                    Me.Text = "Report : Door Timezone"
                    ReportViewer1.RefreshReport()
                    Me.Show()
                End If
            Else
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
            End If
        Catch myerror As Exception
            LOG.WriteErrLog(clsDB.enuErrType.Generalization, "frmReportViewer - DoorTimezoneReport : " & myerror.Message)
        Finally
            DBCon.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Door accessibility report: the dialog gets QueryCtrlType_MFR, QueryCtrlType_L, the module
    ''' list, path and visitor flag, and the results go to the DoorAccRpt table.
    ''' </summary>
    Private Sub DoorAccessibilityReport()
        Dim DBCon As clsDB.clsDatabase
        Dim ReportDataSource1 As New Microsoft.Reporting.WinForms.ReportDataSource
        Dim frmSort As frmRptSort
        frmSort = New frmRptSort
        DBCon = New clsDB.clsDatabase

        DBCon.DBServer = DBPath
        frmSort.QueryCtrlType_MFR = QueryCtrlType_MFR
        frmSort.QueryCtrlType_L = QueryCtrlType_L
        frmSort.arrModule = arrModule
        frmSort.DBPath = DBPath
        frmSort.IsVisitorRpt = IsVisitorRpt
        frmSort.SortWhichReport = Enum_case.DoorAcc

        frmSort.ShowDialog(Me)
        frmSort.Dispose()

        Try
            If frmSort.DialogResult = Windows.Forms.DialogResult.OK Then
                ' As in the other dialog-driven door reports, an empty RptQuery after OK leaves
                ' the form neither shown nor closed.
                If RptQuery <> "" Then

                    'run query to obtain data from database
                    If Not DBCon.ExecuteSQLTable(RptQuery, VelraVikDataSet.DoorAccRpt.DataSet) Then
                        MsgBox("Unable to query door timezone data from the database", MsgBoxStyle.Exclamation, "MAIS - Report Viewer")
                        Me.DialogResult = Windows.Forms.DialogResult.Abort
                        Me.Close()
                        Exit Sub
                    End If

                    Dim tblDoorAcc As DataTable
                    Dim intCntRow, intCntCol As Integer

                    'translate data
                    VelraVikDataSet.DoorAccRpt.DataSet.Tables("DoorAccRpt").Merge(VelraVikDataSet.DoorAccRpt.DataSet.Tables(VelraVikDataSet.Tables.Count - 1))
                    tblDoorAcc = VelraVikDataSet.DoorAccRpt.DataSet.Tables("DoorAccRpt")

                    If tblDoorAcc.Rows.Count > 0 Then
                        For intCntRow = 0 To tblDoorAcc.Rows.Count - 1
                            For intCntCol = 0 To tblDoorAcc.Columns.Count - 1
                                ' These are the same eight slots as in the timezone report, one
                                ' column further right. Columns 4 to 11 minus 3 give slots 1 to 8,
                                ' so column 4 maps to 1 and column 11 to 8.
                                If intCntCol = 4 Or intCntCol = 5 Or intCntCol = 6 Or intCntCol = 7 Or intCntCol = 8 Or intCntCol = 9 Or intCntCol = 10 Or intCntCol = 11 Then
                                    tblDoorAcc.Rows(intCntRow)(intCntCol) = GetTimezoneTimers(intCntCol - 3, Trim(tblDoorAcc.Rows(intCntRow)(intCntCol)))
                                Else
                                    ' Columns 0 to 3, and any beyond 11, are only trimmed.
                                    tblDoorAcc.Rows(intCntRow)(intCntCol) = Trim(tblDoorAcc.Rows(intCntRow)(intCntCol))
                                End If
                            Next
                            System.Windows.Forms.Application.DoEvents()
                        Next
                    End If

                    tblDoorAcc = Nothing

                    ReportDataSource1.Name = "VelraVikDataSet_DoorAccRpt"
                    ReportDataSource1.Value = Me.DoorAccBindingSource
                    Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource1)

                    ' RptDoorAcc.rdlc must declare a dataset named VelraVikDataSet_DoorAccRpt to
                    ' match the source added above.
                    Me.ReportViewer1.LocalReport.ReportEmbeddedResource = "frmReport.RptDoorAcc.rdlc"

                    Me.DoorAccBindingSource.DataSource = Me.VelraVikDataSet.DoorAccRpt
                    Me.Text = "Report : Door Accessibility"
                    ReportViewer1.RefreshReport()
                    Me.Show()
                End If
            Else
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
            End If
        Catch myerror As Exception
            LOG.WriteErrLog(clsDB.enuErrType.Generalization, "frmReportViewer - DoorAccessibilityReport : " & myerror.Message)
        Finally
            ' The connection is closed here whether the report was shown, cancelled, aborted or
            ' stopped by an exception.
            DBCon.Close()
        End Try
    End Sub

End Class
