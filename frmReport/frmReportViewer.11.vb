' Builds local reports in a viewer form that starts out hidden. The Shown handler picks a routine
' from WhichReport. Each routine fills one table of VelraVikDataSet through
' clsDatabase.ExecuteSQLTable and merges the data set's last table into that named table. It then
' rewrites the cells in place (trimming, reformatting dates, translating codes), binds the table
' to an embedded .rdlc report through a BindingSource and a named ReportDataSource, and shows the
' form. Two routines first open frmRptSort with a report number, go on only when it returns OK,
' and then read RptQuery; small helpers run their own queries for per-door card counts, holidays
' and car park cards.
Imports Microsoft.Reporting.WinForms

Partial Public Class frmReportViewer
    Inherits System.Windows.Forms.Form

    'Added 20150827 -> Development Station #938

    'For FrmReportSort (RptSort) - Visitor Module

    Private Sub FireEvacDeviceGroupReport()
        ' Lists each fire evacuation device group with its readers, joined on UnitNo and sorted by
        ' group tag; unlike the sort-dialog reports it builds its own query. A failed query or any
        ' exception closes the form with DialogResult Abort.
        Dim DB As New clsDB.clsDatabase
        DB.DBServer = DBPath
        Dim ReportDataSource As New ReportDataSource
        Dim sqlQuery As String = "SELECT FireEvacDeviceGroup.DevGrpTag, Reader.ReaderTag " & _
                                    "FROM FireEvacDeviceGroup " & _
                                    "INNER JOIN Reader ON FireEvacDeviceGroup.UnitNo = Reader.UnitNo " & _
                                    "ORDER BY FireEvacDeviceGroup.DevGrpTag"

        Dim arrList As New ArrayList
        Try
            If Not DB.ExecuteSQLTable(sqlQuery, Me.VelraVikDataSet.FireEvacDevGrpRpt.DataSet) Then
                MsgBox("Unable to query fire evacuate event data from the database.", MsgBoxStyle.Critical, FrmTitle)
                Me.DialogResult = Windows.Forms.DialogResult.Abort
                Me.Close()
            Else
                ' A DataTable's DataSet property is the set that holds it, so both sides refer to
                ' VelraVikDataSet; the rows of whatever table is last in that set are merged into
                ' the typed FireEvacDevGrpRpt table that the report reads.
                Me.VelraVikDataSet.FireEvacDevGrpRpt.DataSet.Tables("FireEvacDevGrpRpt").
                    Merge(Me.VelraVikDataSet.FireEvacDevGrpRpt.DataSet.Tables(VelraVikDataSet.Tables.Count - 1))

                With VelraVikDataSet.FireEvacDevGrpRpt.DataSet.Tables("FireEvacDevGrpRpt")
                    If .Rows.Count > 0 Then
                        ' Every cell of every row is trimmed in place; an empty table skips the
                        ' loop.
                        For RCtr = 0 To .Rows.Count - 1
                            For FCtr = 0 To .Columns.Count - 1
                                .Rows(RCtr).Item(FCtr) = Trim(.Rows(RCtr).Item(FCtr))
                            Next
                        Next
                    End If
                End With

                ' This name must match the data set name declared in the .rdlc file, or the report
                ' finds no data under it.
                ReportDataSource.Name = "VelraVikDataSet_FireEvacDevGrpRpt"
                ReportDataSource.Value = Me.FireEvacEventBindingSource
                ReportViewer1.LocalReport.DataSources.Add(ReportDataSource)
                ReportViewer1.LocalReport.ReportEmbeddedResource = "frmReport.FireEvacDevGrpRpt.rdlc"
                ' The binding source gets its data after the report data source was added; this
                ' works because ReportDataSource.Value holds a reference to this BindingSource
                ' object, and RefreshReport below reads it.
                Me.FireEvacEventBindingSource.DataSource = Me.VelraVikDataSet.FireEvacDevGrpRpt
                Me.Text = "Report : Fire Evacuate Device Group Report"
                Me.ReportViewer1.RefreshReport()
                ' The Shown handler hid the form, so this Show is what makes the finished report
                ' visible.
                Me.Show()
            End If
        Catch ex As Exception
            Dim LOG As New clsLogs.clsLogs
            LOG.WriteErrLog(0, "frmFireEvacReport - RptFireEvent " & ex.Message)
            MsgBox("Unable to load the fire evacuate device group report.", MsgBoxStyle.Critical, FrmTitle)
            Me.DialogResult = Windows.Forms.DialogResult.Abort
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Runs RptQuery as it stands when the routine starts, with no sort dialog, and lays out card
    ''' expiry extension history. A failed query closes the form with Abort, while an exception is
    ''' only logged; the connection is closed in either case.
    ''' </summary>
    Private Sub ExpiryDateExtension()
        Dim DB As New clsDB.clsDatabase
        DB.DBServer = DBPath

        Dim RpDataSource As New ReportDataSource

        Try
            If Not DB.ExecuteSQLTable(RptQuery, Me.VelraVikDataSet.ExpDateHist.DataSet) Then
                MsgBox("Unable to query extend card expiry date data from the database", MsgBoxStyle.Exclamation, FrmTitle)
                Me.DialogResult = Windows.Forms.DialogResult.Abort
                Me.Close()
            Else
                Me.VelraVikDataSet.ExpDateHist.DataSet.Tables("ExpDateHist").
                Merge(Me.VelraVikDataSet.ExpDateHist.DataSet.Tables(VelraVikDataSet.Tables.Count - 1))
                With VelraVikDataSet.ExpDateHist.DataSet.Tables("ExpDateHist")
                    If .Rows.Count > 0 Then
                        For RCtr = 0 To .Rows.Count - 1
                            For FCtr = 0 To .Columns.Count - 1
                                ' Nulls become empty strings here, which also keeps them out of
                                ' the date reformatting below.
                                If .Rows(RCtr).Item(FCtr) Is DBNull.Value Then
                                    .Rows(RCtr).Item(FCtr) = ""
                                ElseIf FCtr = 3 Or FCtr = 4 Then
                                    .Rows(RCtr).Item(FCtr) = _
                                    Mid(.Rows(RCtr).Item(FCtr), 7, 2) & "/" & Mid(.Rows(RCtr).Item(FCtr), 5, 2) & "/" & Mid(.Rows(RCtr).Item(FCtr), 1, 4)
                                End If
                                ' Trimming runs after the reformat, so it applies to every cell,
                                ' including rebuilt dates and emptied nulls.
                                .Rows(RCtr).Item(FCtr) = Trim(.Rows(RCtr).Item(FCtr))
                            Next
                        Next
                    End If
                End With

                RpDataSource.Name = "VelraVikDataSet_ExpDateHist"
                RpDataSource.Value = Me.ExtExpDateHistBindingSource
                ReportViewer1.LocalReport.DataSources.Add(RpDataSource)
                ReportViewer1.LocalReport.ReportEmbeddedResource = "frmReport.RptExtExpDate.rdlc"
                Me.Text = "Report : Card Extend Expiry Date Report"
                Me.ExtExpDateHistBindingSource.DataSource = Me.VelraVikDataSet.ExpDateHist
                Me.ReportViewer1.RefreshReport()
                Me.Show()
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmReportViewer_CP - ExpiryDateExtension : " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

    Private Sub frmReportViewer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    Private Sub frmReportViewer_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The form stays hidden while the sort dialog and the data load run. Each report routine
        ' shows it again only when loading succeeds, and unknown report numbers show it empty.
        ' Shown comes once per form; Mono raises it again on every Show after Hide, so the handler
        ' unhooks itself to run the report once.
        RemoveHandler Me.Shown, AddressOf frmReportViewer_Shown
        Me.Hide()
        Select Case WhichReport
            Case eReports.DoorTimer
                DoorTimerReport()
            Case eReports.Holiday
                HolidayReport()
            Case eReports.DoorTimezone
                DoorTimezoneReport()
            Case eReports.DoorAccessibility
                DoorAccessibilityReport()
            Case eReports.Position
                PositionReport()
            Case eReports.Department
                DepartmentReport()
            Case eReports.Personnel
                PersonnelReport()
            Case eReports.Card
                CardReport()
            Case eReports.CardCategory
                CardCategoryReport()
            Case eReports.TempCard
                TempCardReport()
            Case eReports.CardLocation
                CardLocationReport()
            Case eReports.SystemUser
                SystemUserReport()
            Case eReports.SystemGroup
                SystemGroupReport()
            Case eReports.Timer
                TimerReport()
            Case eReports.Area
                AreaReport()
            Case eReports.Audit
                AuditTrail()
            Case eReports.Activity
                ActivityReport()
            Case eReports.Timezone
                TimezoneReport()
            Case eReports.FloorSelection
                FloorSelectionReport()
            Case eReports.FloorZone
                FloorZoneReport()
            Case eReports.LiftFloorZone
                LiftFloorZoneReport()
            Case eReports.LiftAccessibility
                LiftAccessibilityReport()
            Case eReports.AlarmAck
                AlarmAckReport()
            Case eReports.Reader
                ReaderReport()
            Case eReports.ReaderTermSvr
                TerminalServerReaderReport()
            ' These two cases open no sort dialog: ExpiryDateExtension uses RptQuery as already
            ' set, and FireEvacDeviceGroupReport builds its own query.
            Case eReports.ExpDateExtension
                ExpiryDateExtension()
            Case eReports.FireEvacDevGrp
                FireEvacDeviceGroupReport()
            Case eReports.Device
                DevInfoReport()
            Case eReports.UnRegCardlist
                UnregCardListReport()
            Case eReports.APBTrans
                APBTrans()
            Case eReports.SecurityStatus
                SecurityStatusReport()
            Case Else
                Me.Show()
        End Select
    End Sub

    Private Sub FillByToolStripButton_Click(sender As Object, e As EventArgs)
        Try
        Catch ex As System.Exception
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try
    End Sub

    'Added 20150827 -> Development Station #938
    Private Sub GetCPAccess()
        ' Collects every card number in CP_Card into arslt_CP. ExecuteSQLQuery returns each row as
        ' a "|"-separated string, and only the first field is kept. Numbers are appended without
        ' clearing the list first, so a second call adds each number again. On query failure the
        ' list is left as it was, and the query text is written to the error log.
        Dim sqlQuery As String = "SELECT CardNo FROM CP_Card"
        Dim DB As New clsDB.clsDatabase
        DB.DBServer = DBPath
        Dim arrList As New ArrayList
        Dim arrRecord As String()

        Try
            If Not DB.ExecuteSQLQuery(sqlQuery, arrList) Then
                MsgBox("Unable to retrieve car park access from database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(0, "frmReportViewer - GetCPAccess  : Failed to retrieve info from CP_Card table <" & sqlQuery & ">")
            Else
                For ctr As Integer = 0 To arrList.Count - 1
                    arrRecord = Split(arrList(ctr), "|")
                    arslt_CP.Add(arrRecord(0))  'CardNo
                Next
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmReportViewer - GetCPAccess : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens frmRptSort as report 11, passing the module list and both controller type queries,
    ''' then runs RptQuery only if the dialog returns OK and RptQuery is not empty. Cancelling
    ''' closes this form with DialogResult Cancel; a failed query closes it with Abort.
    ''' </summary>
    Private Sub DevInfoReport()
        Dim DB As New clsDB.clsDatabase
        Dim rptSort As New frmRptSort
        DB.DBServer = DBPath
        Dim ReportDataSource As New ReportDataSource

        rptSort.DBPath = DBPath
        rptSort.SortWhichReport = 11
        rptSort.arrModule = arrModule
        rptSort.QueryCtrlType_MF = QueryCtrlType_MF
        rptSort.QueryCtrlType_MFR = QueryCtrlType_MFR
        rptSort.ShowDialog(Me)
        rptSort.Dispose()

        Try
            If rptSort.DialogResult = Windows.Forms.DialogResult.OK Then
                If Not RptQuery = "" Then
                    If Not DB.ExecuteSQLTable(RptQuery, Me.VelraVikDataSet.DevInfo.DataSet) Then
                        MsgBox("Unable to query reader data from the database", MsgBoxStyle.Exclamation, "MAIS - Report Viewer")
                        Me.DialogResult = Windows.Forms.DialogResult.Abort
                        Me.Close()
                    Else
                        Me.VelraVikDataSet.DevInfo.DataSet.Tables("DevInfo").
                        Merge(Me.VelraVikDataSet.DevInfo.DataSet.Tables(VelraVikDataSet.Tables.Count - 1))

                        With VelraVikDataSet.DevInfo.DataSet.Tables("DevInfo")

                            If .Rows.Count > 0 Then
                                For RCtr = 0 To .Rows.Count - 1
                                    For FCtr = 0 To .Columns.Count - 1
                                        ' Column 2 is replaced by its controller type before the
                                        ' loop reaches column 5, so the user-list call there
                                        ' receives the converted value rather than the raw one.
                                        If FCtr = 2 Then    'Controller
                                            .Rows(RCtr).Item(FCtr) = GetControllerType(Trim(.Rows(RCtr).Item(FCtr)))
                                        ElseIf FCtr = 5 Then    'User List
                                            ' Column 5 is overwritten with the card count for the
                                            ' door tag in column 0, costing one extra query per
                                            ' row.
                                            .Rows(RCtr).Item(FCtr) = DevUserList(Trim(.Rows(RCtr).Item(0)), Trim(.Rows(RCtr).Item(2))) 'Get user list, Door Tag and Ctrl Type
                                        Else
                                            .Rows(RCtr).Item(FCtr) = Trim(.Rows(RCtr).Item(FCtr))
                                        End If
                                    Next
                                    ' Each row can cost a database round trip, so pending window
                                    ' messages are processed between rows to keep the UI
                                    ' responding.
                                    Application.DoEvents()
                                Next
                            End If

                        End With

                        ReportDataSource.Name = "VelraVikDataSet_DevInfo"
                        ReportDataSource.Value = Me.DevInfoBindingSource
                        ReportViewer1.LocalReport.DataSources.Add(ReportDataSource)
                        ReportViewer1.LocalReport.ReportEmbeddedResource = "frmReport.RptDevInfo.rdlc"
                        Me.DoorAccBindingSource.DataSource = Me.VelraVikDataSet.DevInfo
                        Me.Text = "Report : Access Device(s) Info"
                        ReportViewer1.RefreshReport()
                        Me.Show()
                    End If
                End If
            Else
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmReportViewer - DevInfoReport : " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Counts the cards whose accessibility tag grants the given door, leaving out accessibility
    ''' entries with SetNo '02'. Single quotes in the door tag are doubled so the tag stays one
    ''' literal in the SQL text. The result is the first field of the first returned row, as text.
    ''' It stays "0" when the query fails or returns no row.
    ''' </summary>
    Private Function DevUserList(ByVal DoorTag As String, ByVal CtrlType As String) As String
        Dim sQuery As String = Nothing
        sQuery = "SELECT COUNT(CardNo) FROM Cards INNER JOIN Accessibility ON Cards.AccTag = Accessibility.AccTag  WHERE Accessibility.SetNo <> '02' and Accessibility.DoorTag ='" & Replace(DoorTag, "'", "''") & "'"
        Dim arrListCardCount As New ArrayList
        Dim arrRecCardCount() As String
        Dim DB As New clsDB.clsDatabase
        DB.DBServer = DBPath
        ' Assigning the number 0 to a String stores "0", the value returned when no count is read.
        Dim CardCount As String = 0

        Try
            If Not DB.ExecuteSQLQuery(sQuery, arrListCardCount) Then
                MsgBox("Unable to retrieve total card value.", MsgBoxStyle.Critical, FrmTitle)
                Return CardCount
            Else
                If arrListCardCount.Count > 0 Then
                    arrRecCardCount = Split(arrListCardCount(0), "|")
                    CardCount = arrRecCardCount(0)
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmRptSort - DevUserList : " & ex.Message)
        End Try
        Return CardCount
    End Function

    ''' <summary>
    ''' Follows the same flow as DevInfoReport, with frmRptSort opened as report 12, and produces
    ''' the unregistered card list.
    ''' </summary>
    Private Sub UnregCardListReport()
        Dim DB As New clsDB.clsDatabase
        Dim rptSort As New frmRptSort
        DB.DBServer = DBPath
        Dim ReportDataSource As New ReportDataSource

        rptSort.DBPath = DBPath
        rptSort.SortWhichReport = 12
        rptSort.arrModule = arrModule
        rptSort.QueryCtrlType_MF = QueryCtrlType_MF
        rptSort.QueryCtrlType_MFR = QueryCtrlType_MFR
        rptSort.ShowDialog(Me)
        rptSort.Dispose()

        Try
            If rptSort.DialogResult = Windows.Forms.DialogResult.OK Then
                If Not RptQuery = "" Then
                    If Not DB.ExecuteSQLTable(RptQuery, Me.VelraVikDataSet.UnRegCardList.DataSet) Then
                        MsgBox("Unable to query unregistered card list data from the database", MsgBoxStyle.Exclamation, "MAIS - Report Viewer")
                        Me.DialogResult = Windows.Forms.DialogResult.Abort
                        Me.Close()
                    Else
                        Me.VelraVikDataSet.UnRegCardList.DataSet.Tables("UnRegCardList").
                        Merge(Me.VelraVikDataSet.UnRegCardList.DataSet.Tables(VelraVikDataSet.Tables.Count - 1))

                        With VelraVikDataSet.UnRegCardList.DataSet.Tables("UnRegCardList")

                            If .Rows.Count > 0 Then
                                Dim Trans As String
                                For RCtr = 0 To .Rows.Count - 1
                                    For FCtr = 0 To .Columns.Count - 1
                                        If FCtr = 0 Then
                                            ' Column 0 is converted by GetFormattedDate after
                                            ' trimming.
                                            .Rows(RCtr).Item(FCtr) = GetFormattedDate(Trim(.Rows(RCtr).Item(FCtr)))
                                        ElseIf FCtr = 1 Then
                                            ' Column 1 becomes a time built from its own text
                                            ' followed by column 5's text. The loop has not
                                            ' reached column 5 yet, so that value is trimmed here
                                            ' inline.
                                            .Rows(RCtr).Item(FCtr) = SetTimeDelimiter(Trim(.Rows(RCtr).Item(FCtr)) & Trim(.Rows(RCtr).Item(FCtr + 4)))
                                        ElseIf FCtr = 4 Then
                                            ' Column 4 is translated by GetTransaction into a
                                            ' transaction name, which is also kept in Trans for
                                            ' the check below.
                                            Trans = GetTransaction(Trim(.Rows(RCtr).Item(FCtr)), "")
                                            .Rows(RCtr).Item(FCtr) = Trans
                                            ' For these 14 transaction names, columns 3 and 4 are
                                            ' both emptied. This clears the name just written to
                                            ' column 4 and overwrites column 3, which was already
                                            ' trimmed.
                                            If Trans = "AC Fail" Or Trans = "AC Back" Or Trans = "Door Force Open Alarm" Or Trans = "Push Button" Or Trans = "Buffer Overwrite" Or
                                                Trans = "Reset" Or Trans = "Cold Start" Or Trans = "Error Read" Or Trans = "Zone Alarm" Or Trans = "Interlock" Or Trans = "Security On" Or
                                                Trans = "Security Off" Or Trans = "Zone 2 Alarm" Or Trans = "Door Left Open Alarm" Then
                                                .Rows(RCtr).Item(3) = ""
                                                .Rows(RCtr).Item(4) = ""
                                            End If
                                        Else
                                            .Rows(RCtr).Item(FCtr) = Trim(.Rows(RCtr).Item(FCtr))
                                        End If
                                    Next
                                    Application.DoEvents()
                                Next
                            End If

                        End With

                        ReportDataSource.Name = "VelraVikDataSet_UnRegCardList"
                        ReportDataSource.Value = Me.UnRegBindingSource
                        ReportViewer1.LocalReport.DataSources.Add(ReportDataSource)
                        ReportViewer1.LocalReport.ReportEmbeddedResource = "frmReport.RptUnRegCardList.rdlc"
                        Me.UnRegBindingSource.DataSource = Me.VelraVikDataSet.UnRegCardList
                        Me.Text = "Report : Unregistered Card List"
                        ReportViewer1.RefreshReport()
                        Me.Show()
                    End If
                End If
            Else
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmReportViewer - UnregCardListReport : " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Maps visitor group function codes to display text. VST20 and VST30 both give "Floor
    ''' Accessibility", and any other code, including an empty one, comes back unchanged.
    ''' </summary>
    Private Function GetVisitorFunction(ByVal GrpFunc As String) As String
        Dim str As String = ""
        Select Case GrpFunc
            Case "VST00"
                str = "Visitor Module"
            Case "VST10"
                str = "Lift Timezone"
            Case "VST20"
                str = "Floor Accessibility"
            Case "VST30"
                str = "Floor Accessibility"
            Case "VST40"
                str = "Visitor Reports"
            Case Else
                str = GrpFunc
        End Select
        Return str
    End Function

    ''' <summary>
    ''' Appends each holiday's start date and tag to the two lists in parallel, in SDate order, so
    ''' index i of HolidayDate belongs with index i of HolidayList. The lists are not cleared first.
    ''' A failed query is only logged and leaves both lists unchanged.
    ''' </summary>
    Private Sub GetHoliday(ByRef HolidayList As ArrayList, ByRef HolidayDate As ArrayList)
        Dim sSql As String
        Dim vHAL() As String

        sSql = "SELECT SDate, HolidayTag FROM Holiday ORDER BY SDate"

        Dim arrList As New ArrayList
        Dim DB As New clsDB.clsDatabase
        DB.DBServer = DBPath
        Try
            If Not DB.ExecuteSQLQuery(sSql, arrList) Then
                LOG.WriteErrLog(0, "frmReportViewer - GetHoliday : Failed to load holiday")
            Else
                If arrList.Count > 0 Then
                    For Ctr = 0 To arrList.Count - 1
                        'SDate|HolidayTag
                        vHAL = arrList(Ctr).ToString.Split("|")
                        ' Each row must contain a "|"; a row without one makes the index 1 read
                        ' throw, which is caught and logged, leaving the lists partly filled.
                        HolidayDate.Add(vHAL(0))    'SDate
                        HolidayList.Add(vHAL(1))    'HOLIDAYTAG
                    Next
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmReportViewer - GetHoliday : " & ex.Message)
        End Try
    End Sub

End Class
