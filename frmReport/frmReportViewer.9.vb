' Builds the report-viewer form's reports, one private routine per report. Some routines read a
' fixed table with a hard-coded query. The rest first show frmRptSort modally with a report number
' and, on OK, run the shared RptQuery string. Each routine fills a table in VelraVikDataSet,
' cleans or converts its cells in place, and binds that table to ReportViewer1 through a binding
' source and a named ReportDataSource. It then picks the embedded RDLC layout, refreshes and shows
' the form. Failures either abort and close the form or are written to the error log, and the
' database object is closed in every case.
Imports Microsoft.Reporting.WinForms
Imports clsLogs

Partial Public Class frmReportViewer
    Inherits System.Windows.Forms.Form

#Region "Reports Routine"

    ''' <summary>
    ''' Fills the CardType table with every card type and shows it in the card category layout, with
    ''' no sort dialog. The routine follows the same query, merge, trim, bind and show order used by
    ''' the other routines.
    ''' </summary>
    Private Sub CardCategoryReport()
        Dim strSQl As String
        Dim DT As DataTable
        Dim ReportDataSource As ReportDataSource
        Dim i, j As Integer
        Dim dbPortal As clsDB.clsDatabase

        ' Fixed query with no user input. The ORDER BY puts rows in CardType order before the
        ' report sees them.
        strSQl = "SELECT CardType, Description, TransColor FROM CardType ORDER BY CardType"

        ' A new database object is made per report and pointed at the form's DBPath. The Finally
        ' block closes it.
        dbPortal = New clsDB.clsDatabase
        dbPortal.DBServer = DBPath
        ReportDataSource = New ReportDataSource

        Try
            ' ExecuteSQLTable returns False on failure. The form then closes with Abort, and Exit
            ' Sub still runs the Finally block, so the connection is closed.
            If Not dbPortal.ExecuteSQLTable(strSQl, VelraVikDataSet.CardType.DataSet) Then
                MsgBox("Unable to query card type data from the database", MsgBoxStyle.Exclamation, "MAIS - Report Viewer")
                Me.DialogResult = System.Windows.Forms.DialogResult.Abort
                Me.Close()
                Exit Sub
            End If

            ' The query result is taken to be the last table in the dataset's Tables collection.
            ' Merging it into the typed CardType table moves its rows into the table the binding
            ' source reads.
            Call VelraVikDataSet.CardType.DataSet.Tables("CardType").Merge(VelraVikDataSet.CardType.DataSet.Tables(VelraVikDataSet.Tables.Count - 1))
            DT = VelraVikDataSet.CardType.DataSet.Tables("CardType")
            ' Each cell is trimmed in place, row by row and column by column. With zero rows the
            ' loop is skipped and the report renders empty.
            If DT.Rows.Count > 0 Then
                For i = 0 To DT.Rows.Count - 1
                    For j = 0 To DT.Columns.Count - 1
                        DT.Rows(i).Item(j) = Trim(DT.Rows(i).Item(j))
                    Next
                    ' Pumps the message loop once per row so the window keeps repainting during
                    ' large loads.
                    System.Windows.Forms.Application.DoEvents()
                Next
            End If

            ' Only the local reference is dropped. The table stays in VelraVikDataSet and remains
            ' bound.
            DT = Nothing

            ' The data source name must match the dataset name inside the RDLC, or the report
            ' cannot find its rows.
            ReportDataSource.Name = "VelraVikDataSet_CardType"
            ReportDataSource.Value = Me.CardTypeBindingSource
            Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource)
            ' Resource name of the layout compiled into the assembly. It must match the project's
            ' namespace plus the RDLC file name.
            Me.ReportViewer1.LocalReport.ReportEmbeddedResource = "frmReport.RptCardCategory.rdlc"

            Me.PositionBindingSource.DataSource = Me.VelraVikDataSet.CardType
            Me.Text = "Report : Card Category"

            ' The layout and data sources must be set before RefreshReport, or the viewer renders
            ' without them.
            Me.ReportViewer1.RefreshReport()
            Me.Show()
        Catch ex As Exception
            ' An exception is only logged with the routine name. The form is not closed here, so
            ' it stays in whatever state it reached.
            LOG.WriteErrLog(ErrorTypeEnum.DBEvent, "frmReportViewer - CardCategoryReport : " & ex.Message)
        Finally
            ' Runs on success, on the Abort path and after an exception, so each routine closes
            ' its database object exactly once.
            dbPortal.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Temporary card report: asks frmRptSort for the query, converts the date columns, and adds a
    ''' one-row CPTagResource table of labels as a second data source.
    ''' </summary>
    Private Sub TempCardReport()
        Dim DT As DataTable
        Dim ReportDataSource1 As New ReportDataSource
        Dim ReportDataSource2 As New ReportDataSource
        ' frmRptSort is configured through properties and shown modally. This routine reads its
        ' DialogResult and the shared RptQuery after it closes.
        Dim frmSort As New frmRptSort

        Dim i, j As Integer
        Dim dbPortal As clsDB.clsDatabase

        dbPortal = New clsDB.clsDatabase
        dbPortal.DBServer = DBPath

        frmSort.arrModule = arrModule
        frmSort.DBPath = DBPath
        ' Report number 6 tells frmRptSort which report it is sorting for. 7, 8 and 9 are used by
        ' the routines below.
        frmSort.SortWhichReport = 6
        frmSort.ShowDialog(Me)
        ' The sort form is disposed before its DialogResult is checked. The check below only reads
        ' the stored property value.
        frmSort.Dispose()

        Try
            ' Anything other than OK closes this form with Cancel. An OK with an empty RptQuery
            ' does nothing at all: the form is neither shown nor closed.
            If frmSort.DialogResult = Windows.Forms.DialogResult.OK Then

                If RptQuery <> "" Then

                    ' The result is read through DoorAccRpt.DataSet, but the merge below takes the
                    ' last table in VelraVikDataSet and moves it into TempCard.
                    If Not dbPortal.ExecuteSQLTable(RptQuery, VelraVikDataSet.DoorAccRpt.DataSet) Then
                        MsgBox("Unable to query door temporary card data from the database", MsgBoxStyle.Exclamation, "MAIS - Report Viewer")
                        Me.DialogResult = System.Windows.Forms.DialogResult.Abort
                        Me.Close()
                        Exit Sub
                    End If

                    Call VelraVikDataSet.TempCard.DataSet.Tables("TempCard").Merge(VelraVikDataSet.TempCard.DataSet.Tables(VelraVikDataSet.Tables.Count - 1))
                    DT = VelraVikDataSet.TempCard.DataSet.Tables("TempCard")
                    If DT.Rows.Count > 0 Then
                        For i = 0 To DT.Rows.Count - 1
                            For j = 0 To DT.Columns.Count - 1
                                ' Columns 0 and 3 are the date columns: they are trimmed first and
                                ' then passed through GetFormattedDate. Every other column is only
                                ' trimmed.
                                If j = 0 Or j = 3 Then ' For date 
                                    DT.Rows(i).Item(j) = GetFormattedDate(Trim(DT.Rows(i).Item(j)))
                                Else
                                    DT.Rows(i).Item(j) = Trim(DT.Rows(i).Item(j))
                                End If

                            Next
                            System.Windows.Forms.Application.DoEvents()
                        Next
                    End If

                    DT = Nothing

                    ' Adds a row whose first item is 1, then overwrites items 0 to 3 of row 0 with
                    ' the CPersonnel, CStaff, CDepartment and CPosition values. Row 0 is the new
                    ' row only when the table starts empty.
                    VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows.Add(New Object() {1})
                    VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows(0).Item(0) = CPersonnel
                    VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows(0).Item(1) = CStaff
                    VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows(0).Item(2) = CDepartment
                    VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows(0).Item(3) = CPosition

                    'This is important
                    ReportDataSource1.Name = "VelraVikDataSet_TempCard"
                    ' Each source is bound to a BindingSource rather than directly to a table. The
                    ' BindingSource is pointed at its table below, before the refresh.
                    ReportDataSource1.Value = Me.TempCardBindingSource
                    Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource1)

                    ' Second source for the same layout. Both names must exist as datasets in
                    ' RptTempCard.rdlc.
                    ReportDataSource2.Name = "VelraVikDataSet_CPTagResource"
                    ReportDataSource2.Value = Me.CPTagBindingSource
                    Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource2)
                    Me.ReportViewer1.LocalReport.ReportEmbeddedResource = "frmReport.RptTempCard.rdlc"

                    ' Sets both binding sources' tables before RefreshReport, so the viewer reads
                    ' the filled and relabelled data.
                    Me.TempCardBindingSource.DataSource = Me.VelraVikDataSet.TempCard
                    Me.CPTagBindingSource.DataSource = Me.VelraVikDataSet.CPTagResource
                    Me.Text = "Report : Temporary Card"

                    Me.ReportViewer1.RefreshReport()
                    Me.Show()

                End If
            Else
                ' The user cancelled the sort dialog, so the viewer closes with Cancel and no
                ' query is run.
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
                Me.Close()
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorTypeEnum.DBEvent, "frmReportViewer - TempCardReport : " & ex.Message)
        Finally
            dbPortal.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Card location report: sort dialog number 7, then date, time and area conversions on fixed
    ''' column positions before binding.
    ''' </summary>
    Private Sub CardLocationReport()
        Dim DT As DataTable
        Dim ReportDataSource As New ReportDataSource
        Dim i, j As Integer
        Dim frmSort As New frmRptSort

        Dim dbPortal As clsDB.clsDatabase

        dbPortal = New clsDB.clsDatabase
        dbPortal.DBServer = DBPath

        frmSort.arrModule = arrModule
        frmSort.DBPath = DBPath
        frmSort.SortWhichReport = 7
        frmSort.ShowDialog(Me)
        frmSort.Dispose()

        Try
            If frmSort.DialogResult = Windows.Forms.DialogResult.OK Then

                If RptQuery <> "" Then

                    ' On failure the form closes with Abort, as in the other routines.
                    If Not dbPortal.ExecuteSQLTable(RptQuery, VelraVikDataSet.CardLocation.DataSet) Then
                        MsgBox("Unable to query card location data from the database", MsgBoxStyle.Exclamation, "MAIS - Report Viewer")
                        Me.DialogResult = System.Windows.Forms.DialogResult.Abort
                        Me.Close()
                        Exit Sub
                    End If

                    Call VelraVikDataSet.CardLocation.DataSet.Tables("CardLocation").Merge(VelraVikDataSet.CardLocation.DataSet.Tables(VelraVikDataSet.Tables.Count - 1))
                    DT = VelraVikDataSet.CardLocation.DataSet.Tables("CardLocation")
                    If DT.Rows.Count > 0 Then
                        For i = 0 To DT.Rows.Count - 1
                            For j = 0 To DT.Columns.Count - 1
                                ' Column 1 is a date for GetFormattedDate, column 2 a time string
                                ' given to SetTimeDelimiter, and column 3 an area value replaced
                                ' by GetAreaDesc's result. Other columns are trimmed. Reordering
                                ' the sort form's SELECT would apply these conversions to the
                                ' wrong fields.
                                If j = 1 Then ' For date 
                                    DT.Rows(i).Item(j) = GetFormattedDate(Trim(DT.Rows(i).Item(j)))
                                ElseIf j = 2 Then
                                    DT.Rows(i).Item(j) = SetTimeDelimiter(Trim(DT.Rows(i).Item(j)))
                                ElseIf j = 3 Then
                                    DT.Rows(i).Item(j) = GetAreaDesc(Trim(DT.Rows(i).Item(j)))
                                Else
                                    DT.Rows(i).Item(j) = Trim(DT.Rows(i).Item(j))
                                End If

                            Next
                            System.Windows.Forms.Application.DoEvents()
                        Next
                    End If

                    DT = Nothing


                    ReportDataSource.Name = "VelraVikDataSet_CardLocation"
                    ReportDataSource.Value = Me.CardLocationBindingSource
                    Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource)
                    Me.ReportViewer1.LocalReport.ReportEmbeddedResource = "frmReport.RptCardLocation.rdlc"
                    ' The binding source gets its table after the data source is registered but
                    ' before the refresh.
                    Me.CardLocationBindingSource.DataSource = Me.VelraVikDataSet.CardLocation
                    Me.Text = "Report : Card Location"


                    Me.ReportViewer1.RefreshReport()
                    Me.Show()
                End If
            Else
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
                Me.Close()
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorTypeEnum.DBEvent, "frmReportViewer - CardLocationReport : " & ex.Message)
        Finally
            dbPortal.Close()
        End Try

    End Sub

    ''' <summary>
    ''' System user report: sort dialog number 8, then a plain trim of every cell. Unlike the other
    ''' dialog-driven routines, it passes no arrModule to frmRptSort.
    ''' </summary>
    Private Sub SystemUserReport()
        Dim DT As DataTable
        Dim ReportDataSource As New ReportDataSource
        Dim i, j As Integer
        Dim frmSort As New frmRptSort
        Dim dbPortal As clsDB.clsDatabase

        dbPortal = New clsDB.clsDatabase
        dbPortal.DBServer = DBPath

        frmSort.DBPath = DBPath
        frmSort.SortWhichReport = 8
        frmSort.ShowDialog(Me)
        frmSort.Dispose()

        Try
            If frmSort.DialogResult = Windows.Forms.DialogResult.OK Then

                ' An empty query after OK leaves the form untouched, the same as in the other
                ' sort-driven routines.
                If RptQuery <> "" Then

                    If Not dbPortal.ExecuteSQLTable(RptQuery, VelraVikDataSet.SystemUser.DataSet) Then
                        MsgBox("Unable to query system user data from the database", MsgBoxStyle.Exclamation, "MAIS - Report Viewer")
                        Me.DialogResult = System.Windows.Forms.DialogResult.Abort
                        Me.Close()
                        Exit Sub
                    End If

                    ' The same last-table merge pattern, here into SystemUser.
                    Call VelraVikDataSet.SystemUser.DataSet.Tables("SystemUser").Merge(VelraVikDataSet.SystemUser.DataSet.Tables(VelraVikDataSet.Tables.Count - 1))
                    DT = VelraVikDataSet.SystemUser.DataSet.Tables("SystemUser")
                    If DT.Rows.Count > 0 Then
                        For i = 0 To DT.Rows.Count - 1
                            For j = 0 To DT.Columns.Count - 1
                                ' No column gets special conversion. Every value is only trimmed.
                                DT.Rows(i).Item(j) = Trim(DT.Rows(i).Item(j))
                            Next
                            System.Windows.Forms.Application.DoEvents()
                        Next
                    End If

                    DT = Nothing


                    ReportDataSource.Name = "VelraVikDataSet_SystemUser"
                    ' SysUserBindingSource feeds the "VelraVikDataSet_SystemUser" dataset of
                    ' RptSysUser.rdlc.
                    ReportDataSource.Value = Me.SysUserBindingSource
                    Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource)
                    Me.ReportViewer1.LocalReport.ReportEmbeddedResource = "frmReport.RptSysUser.rdlc"
                    Me.SysUserBindingSource.DataSource = Me.VelraVikDataSet.SystemUser
                    Me.Text = "Report : System User"


                    Me.ReportViewer1.RefreshReport()
                    Me.Show()
                End If
            Else
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
                Me.Close()
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorTypeEnum.DBEvent, "frmReportViewer - SystemUserReport : " & ex.Message)
        Finally
            dbPortal.Close()
        End Try
    End Sub

    ''' <summary>
    ''' System group report: sort dialog number 9. Column 1 is replaced by the text
    ''' GetGroupFunctionText returns for it.
    ''' </summary>
    Private Sub SystemGroupReport()
        Dim DT As DataTable
        Dim ReportDataSource As New ReportDataSource
        Dim i, j As Integer
        Dim frmSort As New frmRptSort

        Dim dbPortal As clsDB.clsDatabase

        dbPortal = New clsDB.clsDatabase
        dbPortal.DBServer = DBPath

        frmSort.arrModule = arrModule
        frmSort.DBPath = DBPath
        frmSort.SortWhichReport = 9
        frmSort.ShowDialog(Me)
        frmSort.Dispose()

        Try
            If frmSort.DialogResult = Windows.Forms.DialogResult.OK Then

                If RptQuery <> "" Then

                    If Not dbPortal.ExecuteSQLTable(RptQuery, VelraVikDataSet.SystemGroup.DataSet) Then
                        MsgBox("Unable to query system group data from the database", MsgBoxStyle.Exclamation, "MAIS - Report Viewer")
                        Me.DialogResult = System.Windows.Forms.DialogResult.Abort
                        Me.Close()
                        Exit Sub
                    End If

                    Call VelraVikDataSet.SystemGroup.DataSet.Tables("SystemGroup").Merge(VelraVikDataSet.SystemGroup.DataSet.Tables(VelraVikDataSet.Tables.Count - 1))
                    DT = VelraVikDataSet.SystemGroup.DataSet.Tables("SystemGroup")
                    If DT.Rows.Count > 0 Then
                        For i = 0 To DT.Rows.Count - 1
                            For j = 0 To DT.Columns.Count - 1
                                ' Only column 1 is translated. Any other column keeps its trimmed
                                ' raw value.
                                If j = 1 Then
                                    DT.Rows(i).Item(j) = GetGroupFunctionText(Trim(DT.Rows(i).Item(j)))
                                Else
                                    DT.Rows(i).Item(j) = Trim(DT.Rows(i).Item(j))
                                End If

                            Next
                            System.Windows.Forms.Application.DoEvents()
                        Next
                    End If

                    DT = Nothing


                    ReportDataSource.Name = "VelraVikDataSet_SystemGroup"
                    ReportDataSource.Value = Me.SysGrpBindingSource
                    Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource)
                    Me.ReportViewer1.LocalReport.ReportEmbeddedResource = "frmReport.RptSysGroup.rdlc"

                    ' The binding source gets its table before RefreshReport, as in the other
                    ' routines.
                    Me.SysGrpBindingSource.DataSource = Me.VelraVikDataSet.SystemGroup
                    Me.Text = "Report : System Group"


                    Me.ReportViewer1.RefreshReport()
                    Me.Show()
                End If
            Else
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
                Me.Close()
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorTypeEnum.DBEvent, "frmReportViewer - SystemGroupReport : " & ex.Message)
        Finally
            dbPortal.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Area report from a fixed query over Area, ordered by AreaTag, with a trim of every cell and
    ''' no sort dialog.
    ''' </summary>
    Private Sub AreaReport()
        Dim strSQl As String
        Dim DT As DataTable
        Dim ReportDataSource As ReportDataSource
        Dim i, j As Integer
        Dim dbPortal As clsDB.clsDatabase

        strSQl = "SELECT AreaTag, AreaDesc, FlrPlanTag FROM Area ORDER BY AreaTag"


        dbPortal = New clsDB.clsDatabase
        dbPortal.DBServer = DBPath
        ReportDataSource = New ReportDataSource

        Try
            ' The fixed query runs immediately. There is no Cancel path here, only Abort on a
            ' failed query.
            If Not dbPortal.ExecuteSQLTable(strSQl, VelraVikDataSet.Area.DataSet) Then
                MsgBox("Unable to query area data from the database", MsgBoxStyle.Exclamation, "MAIS - Report Viewer")
                Me.DialogResult = System.Windows.Forms.DialogResult.Abort
                Me.Close()
                Exit Sub
            End If

            ' Moves the last table in the dataset into the typed Area table that AreaBindingSource
            ' reads.
            Call VelraVikDataSet.Area.DataSet.Tables("Area").Merge(VelraVikDataSet.Area.DataSet.Tables(VelraVikDataSet.Tables.Count - 1))
            DT = VelraVikDataSet.Area.DataSet.Tables("Area")
            If DT.Rows.Count > 0 Then
                For i = 0 To DT.Rows.Count - 1
                    For j = 0 To DT.Columns.Count - 1
                        DT.Rows(i).Item(j) = Trim(DT.Rows(i).Item(j))
                    Next
                    System.Windows.Forms.Application.DoEvents()
                Next
            End If

            DT = Nothing

            ReportDataSource.Name = "VelraVikDataSet_Area"
            ReportDataSource.Value = Me.AreaBindingSource
            Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource)
            Me.ReportViewer1.LocalReport.ReportEmbeddedResource = "frmReport.RptArea.rdlc"
            ' The binding source is pointed at the filled table just before the refresh, after the
            ' data source is registered.
            Me.AreaBindingSource.DataSource = Me.VelraVikDataSet.Area
            Me.Text = "Report : Area"


            Me.ReportViewer1.RefreshReport()
            Me.Show()
        Catch ex As Exception
            LOG.WriteErrLog(ErrorTypeEnum.DBEvent, "frmReportViewer - AreaReport : " & ex.Message)
        Finally
            dbPortal.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Timezone report over a fixed query: TZTag plus one value per weekday and one for holidays,
    ''' each cell trimmed as text.
    ''' </summary>
    Private Sub TimezoneReport()
        Dim strSQl As String
        Dim DT As DataTable
        Dim ReportDataSource As ReportDataSource
        Dim i, j As Integer
        Dim dbPortal As clsDB.clsDatabase

        ' The nine selected columns are what the trim loop walks by index. A column added here is
        ' trimmed the same way.
        strSQl = "SELECT TZTag, MonTmr, TueTmr, WedTmr, ThuTmr, FriTmr, SatTmr, SunTmr, HolTmr FROM Timezone ORDER BY TZTag"


        dbPortal = New clsDB.clsDatabase
        dbPortal.DBServer = DBPath
        ReportDataSource = New ReportDataSource

        Try
            If Not dbPortal.ExecuteSQLTable(strSQl, VelraVikDataSet.Timezone.DataSet) Then
                MsgBox("Unable to query timezone data from the database", MsgBoxStyle.Exclamation, "MAIS - Report Viewer")
                Me.DialogResult = System.Windows.Forms.DialogResult.Abort
                Me.Close()
                Exit Sub
            End If
            Call VelraVikDataSet.Timezone.DataSet.Tables("Timezone").Merge(VelraVikDataSet.Timezone.DataSet.Tables(VelraVikDataSet.Tables.Count - 1))
            DT = VelraVikDataSet.Timezone.DataSet.Tables("Timezone")
            If DT.Rows.Count > 0 Then
                For i = 0 To DT.Rows.Count - 1
                    For j = 0 To DT.Columns.Count - 1
                        DT.Rows(i).Item(j) = Trim(DT.Rows(i).Item(j))
                    Next
                    System.Windows.Forms.Application.DoEvents()
                Next
            End If

            DT = Nothing

            ReportDataSource.Name = "VelraVikDataSet_Timezone"
            ReportDataSource.Value = Me.TimezoneBindingSource
            Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource)
            Me.ReportViewer1.LocalReport.ReportEmbeddedResource = "frmReport.RptTimeZone.rdlc"
            Me.Text = "Report : Timezone"

            ' Here the form title is set before the binding. Binding still happens before
            ' RefreshReport, which is the order that matters.
            Me.TimezoneBindingSource.DataSource = Me.VelraVikDataSet.Timezone
            Me.ReportViewer1.RefreshReport()
            Me.Show()
        Catch ex As Exception
            LOG.WriteErrLog(ErrorTypeEnum.DBEvent, "frmReportViewer - TimezoneReport : " & ex.Message)
        Finally
            dbPortal.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Floor selection report: each row's Flr01 and Flr02 values are joined and converted by
    ''' GetFloorsValue into column 1. Only the tag column is otherwise cleaned.
    ''' </summary>
    Private Sub FloorSelectionReport()
        Dim strSQl As String
        Dim DT As DataTable
        Dim ReportDataSource As New ReportDataSource
        Dim i As Integer
        Dim dbPortal As clsDB.clsDatabase

        ' Four floor columns are selected, but the loop below reads only Flr01 and Flr02. Flr03
        ' and Flr04 are left exactly as the query returned them.
        strSQl = "SELECT FlrSelTag, Flr01, Flr02, Flr03, Flr04 FROM FlrSelection ORDER BY FlrSelTag"

        dbPortal = New clsDB.clsDatabase
        dbPortal.DBServer = DBPath
        Try
            If Not dbPortal.ExecuteSQLTable(strSQl, VelraVikDataSet.FlrSelection.DataSet) Then
                MsgBox("Unable to query floor selection data from the database", MsgBoxStyle.Exclamation, "MAIS - Report Viewer")
                Me.DialogResult = System.Windows.Forms.DialogResult.Abort
                Me.Close()
                Exit Sub
            End If
            Call VelraVikDataSet.FlrSelection.DataSet.Tables("FlrSelection").Merge(VelraVikDataSet.FlrSelection.DataSet.Tables(VelraVikDataSet.Tables.Count - 1))
            DT = VelraVikDataSet.FlrSelection.DataSet.Tables("FlrSelection")
            ' Unlike the other routines there is no inner column loop and no DoEvents per row.
            If DT.Rows.Count > 0 Then
                For i = 0 To DT.Rows.Count - 1

                    ' Trimmed Flr01 and trimmed Flr02 are concatenated before conversion. For
                    ' example, "AB " and " CD" become "ABCD" for GetFloorsValue, and the result
                    ' replaces Flr01 while Flr02 keeps its old value.
                    DT.Rows(i).Item(1) = GetFloorsValue(Trim(DT.Rows(i).Item(1)) & Trim(DT.Rows(i).Item(2)))

                    ' The tag column is trimmed after the floor conversion. The two steps touch
                    ' different columns, so their order does not matter.
                    DT.Rows(i).Item(0) = Trim(DT.Rows(i).Item(0))
                Next
            End If

            DT = Nothing

            ReportDataSource.Name = "VelraVikDataSet_FlrSelection"
            ReportDataSource.Value = Me.FlrSelectionBindingSource
            Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource)
            Me.ReportViewer1.LocalReport.ReportEmbeddedResource = "frmReport.RptFloorSelection.rdlc"
            Me.Text = "Report : Floor Selection"

            ' Binding before RefreshReport keeps the converted rows visible in
            ' RptFloorSelection.rdlc.
            Me.FlrSelectionBindingSource.DataSource = Me.VelraVikDataSet.FlrSelection
            Me.ReportViewer1.RefreshReport()
            Me.Show()
        Catch ex As Exception
            ' Logged with this routine's name, and the form is left open.
            LOG.WriteErrLog(ErrorTypeEnum.DBEvent, "frmReportViewer - FloorSelectionReport : " & ex.Message)
        Finally
            dbPortal.Close()
        End Try

    End Sub
#End Region

End Class
