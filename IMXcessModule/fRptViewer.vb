''' <summary>
''' Shows one of six card reports in a ReportViewer, chosen by ReportType and filled from
''' ReportQuery against the database at DBPath. The caller sets those three public fields before
''' showing the form; Load hands DBPath to the shared cDB connection, and FormClosed closes it. On
''' first Shown the form hides itself and runs the matching Report_* routine. Each routine runs the
''' query into a typed table of dsIMX, rewrites every cell into display text, binds the table to an
''' embedded RDLC report and shows the form again. Any failure logs the error, shows a message and
''' closes the form with DialogResult Abort through AbortReport.
''' </summary>
Public Class fRptViewer

    ''' <summary>
    ''' Database connection shared by every query in this form, including the per-row staff-name
    ''' lookups; its server is set in Load and it is closed in FormClosed.
    ''' </summary>
    Private cDB As New clsDB.clsDatabase
    ''' <summary>
    ''' Must be set before the form loads, because Load copies it into cDB.DBServer and all queries
    ''' run after that.
    ''' </summary>
    Public DBPath As String
    ''' <summary>
    ''' Selects the report: 1 issued, 2 blocked, 3 history, 4 registered user cards, 5 registered
    ''' management cards, 6 floor selection; any other value leaves an empty viewer.
    ''' </summary>
    Public ReportType As Integer
    ''' <summary>
    ''' SQL run as-is by whichever report routine is chosen; its column order must match the fixed
    ''' column indexes that routine formats.
    ''' </summary>
    Public ReportQuery As String

    Private Sub fRptViewer_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Also runs after AbortReport closes the form, so the connection is closed on failure
        ' paths as well.
        cDB.Close()
    End Sub

    Private Sub fRptViewer_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Load runs before Shown, so the server is set before any report query runs.
        cDB.DBServer = DBPath
    End Sub

    Private Sub fRptViewer_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Shown comes once per form; Mono raises it again on every Show after Hide, so the handler
        ' unhooks itself to load the report once.
        RemoveHandler Me.Shown, AddressOf fRptViewer_Shown
        ' The form stays hidden while the query runs and cells are formatted; each report routine
        ' shows it again only after RefreshReport succeeds.
        Me.Hide()
        Select Case (ReportType)
            Case 1 : Call Report_CardIssued() 'Card Issued
            Case 2 : Call Report_CardBlocked() 'Card Blocked
            Case 3 : Call Report_CardHistory() 'Card History
            Case 4 : Call Report_RegisteredUserCards() 'Registered Cards (User)
            Case 5 : Call Report_RegisteredMgmtCards() 'Registered Cards (Management)
            Case 6 : Call Report_FloorSelection() 'Floor Level Selection

            ' An unknown ReportType loads no report and just shows the blank viewer, with no Abort
            ' result.
            Case Else : Me.Show()
        End Select
    End Sub

    ''' <summary>
    ''' Shows msg, then closes the viewer with DialogResult Abort so the caller can tell the report
    ''' did not load.
    ''' </summary>
    Private Sub AbortReport(ByVal msg As String)
        MsgBox(msg, MsgBoxStyle.Exclamation, "")
        Me.DialogResult = Windows.Forms.DialogResult.Abort
        ' Closing here raises FormClosed, which closes cDB, so callers need no cleanup after an
        ' Abort result.
        Me.Close()
    End Sub

    Private Sub Report_CardIssued()
        Dim ReportDS As New Microsoft.Reporting.WinForms.ReportDataSource
        Dim row, col As Integer
        Dim ds As DataTable

        Try
            ' A False return means the query failed; the form aborts before touching the table or
            ' the viewer.
            If Not cDB.ExecuteSQLTable(ReportQuery, dsIMX.IMX_Cards.DataSet) Then
                AbortReport("Failed to retrieve card information from database for the report")
                Exit Sub
            End If

            'Change data value to be displayed into report
            dsIMX.IMX_Cards.DataSet.Tables("IMX_Cards").Merge(dsIMX.IMX_Cards.DataSet.Tables(dsIMX.Tables.Count - 1))
            ' The merge just before this line has copied the rows from the table at index
            ' dsIMX.Tables.Count - 1 into IMX_Cards, so that named table is the one formatted
            ' below and bound to the report.
            ds = dsIMX.IMX_Cards.DataSet.Tables("IMX_Cards")
            ' With no rows the loop is skipped and the report still renders, with an empty body.
            If ds.Rows.Count > 0 Then
                For row = 0 To ds.Rows.Count - 1
                    ' Column indexes are fixed by position: 0 date, 1 time, 2 card type code, 4
                    ' staff ID, and every other column is trimmed.
                    For col = 0 To ds.Columns.Count - 1
                        ' DBNull cells become empty strings so the report shows a blank instead of
                        ' a null.
                        If Not IsDBNull(ds.Rows(row).Item(col)) Then
                            If col = 0 Then
                                ds.Rows(row).Item(col) = mIMXcess.RetrieveDateWithFormat(ds.Rows(row).Item(col))
                            ElseIf col = 1 Then
                                ds.Rows(row).Item(col) = mIMXcess.RetrieveTimeWithFormat(ds.Rows(row).Item(col))
                            ElseIf col = 2 Then
                                ds.Rows(row).Item(col) = mIMXcess.RetrieveCardTypeDesc(ds.Rows(row).Item(col))
                            ElseIf col = 4 Then
                                ' Replaces the staff ID with the staff name, running one Personnel
                                ' query per row; an unknown ID or a failed lookup leaves the cell
                                ' empty.
                                ds.Rows(row).Item(col) = RetrieveStaffName(ds.Rows(row).Item(col))
                            Else
                                ds.Rows(row).Item(col) = Trim(ds.Rows(row).Item(col))
                            End If
                        Else
                            ds.Rows(row).Item(col) = ""
                        End If
                    Next
                Next
            End If
            ds = Nothing

            'Set data set source for report
            ReportDS.Name = "dsIMXcess_IMX_Cards"
            ' The data source name must equal the dataset name defined inside the RDLC, or the
            ' report cannot find its rows.
            ReportDS.Value = dsIMX.IMX_Cards
            rvwIMXcessModule.LocalReport.DataSources.Add(ReportDS)

            'Populate data into rdlc report
            rvwIMXcessModule.LocalReport.ReportEmbeddedResource = "IMXcessModule.rIMX_IssuedCards.rdlc"
            Me.Text = "WELBETRA IMXcess Module Report : Card Issued Report"
            ' The report definition and data source are both set before the refresh, so it renders
            ' with the formatted rows.
            rvwIMXcessModule.RefreshReport()

            ' Reaching this line means success; the form stays open as a normal viewer.
            Me.Show()
        Catch ex As Exception
            ' Anything thrown while formatting or binding, such as a formatter rejecting a cell
            ' value, ends here: it is logged, then the form closes with Abort.
            mLog.WriteErrLog(0, "fRptViewer - Report_CardIssued : " & ex.Message)
            AbortReport(ex.Message)
        End Try
    End Sub

    Private Sub Report_CardBlocked()
        Dim ReportDS As New Microsoft.Reporting.WinForms.ReportDataSource
        Dim row, col As Integer
        Dim ds As DataTable

        Try
            ' Same flow as Report_CardIssued, but on the IMX_BlockCards table, which has two
            ' date/time pairs.
            If Not cDB.ExecuteSQLTable(ReportQuery, dsIMX.IMX_BlockCards.DataSet) Then
                AbortReport("Failed to retrieve blocked card information from database for the report")
                Exit Sub
            End If

            'Change data value to be displayed into report
            dsIMX.IMX_BlockCards.DataSet.Tables("IMX_BlockCards").Merge(dsIMX.IMX_BlockCards.DataSet.Tables(dsIMX.Tables.Count - 1))
            ds = dsIMX.IMX_BlockCards.DataSet.Tables("IMX_BlockCards")
            If ds.Rows.Count > 0 Then
                For row = 0 To ds.Rows.Count - 1
                    For col = 0 To ds.Columns.Count - 1
                        If Not IsDBNull(ds.Rows(row).Item(col)) Then
                            ' Columns 0 and 2 are dates, 1 and 3 are times, 4 is the card type and
                            ' 6 is the staff ID; columns 5 and 7 onward are only trimmed.
                            If col = 0 Or col = 2 Then
                                ds.Rows(row).Item(col) = mIMXcess.RetrieveDateWithFormat(ds.Rows(row).Item(col))
                            ElseIf col = 1 Or col = 3 Then
                                ds.Rows(row).Item(col) = mIMXcess.RetrieveTimeWithFormat(ds.Rows(row).Item(col))
                            ElseIf col = 4 Then
                                ds.Rows(row).Item(col) = mIMXcess.RetrieveCardTypeDesc(ds.Rows(row).Item(col))
                            ElseIf col = 6 Then
                                ds.Rows(row).Item(col) = RetrieveStaffName(ds.Rows(row).Item(col))
                            Else
                                ds.Rows(row).Item(col) = Trim(ds.Rows(row).Item(col))
                            End If
                        Else
                            ds.Rows(row).Item(col) = ""
                        End If
                    Next
                Next
            End If
            ds = Nothing

            'Set data set source for report
            ReportDS.Name = "dsIMXcess_IMX_BlockCards"
            ReportDS.Value = dsIMX.IMX_BlockCards
            rvwIMXcessModule.LocalReport.DataSources.Add(ReportDS)

            'Populate data into rdlc report
            rvwIMXcessModule.LocalReport.ReportEmbeddedResource = "IMXcessModule.rIMX_BlockedCards.rdlc"
            Me.Text = "WELBETRA IMXcess Module Report : Card Blocked Report"
            rvwIMXcessModule.RefreshReport()

            Me.Show()
        Catch ex As Exception
            mLog.WriteErrLog(0, "fRptViewer - Report_CardBlocked : " & ex.Message)
            AbortReport(ex.Message)
        End Try
    End Sub

    Private Sub Report_CardHistory()
        Dim ReportDS As New Microsoft.Reporting.WinForms.ReportDataSource
        Dim row, col As Integer
        Dim ds As DataTable

        Try
            ' Same flow again, on IMX_CardsHistory, with four date/time pairs per row.
            If Not cDB.ExecuteSQLTable(ReportQuery, dsIMX.IMX_CardsHistory.DataSet) Then
                AbortReport("Failed to retrieve card history information from database for the report")
                Exit Sub
            End If

            'Change data value to be displayed into report
            dsIMX.IMX_CardsHistory.DataSet.Tables("IMX_CardsHistory").Merge(dsIMX.IMX_CardsHistory.DataSet.Tables(dsIMX.Tables.Count - 1))
            ds = dsIMX.IMX_CardsHistory.DataSet.Tables("IMX_CardsHistory")
            If ds.Rows.Count > 0 Then
                For row = 0 To ds.Rows.Count - 1
                    For col = 0 To ds.Columns.Count - 1
                        ' Unlike the other reports, empty strings are also skipped and rewritten
                        ' as empty; AndAlso keeps the text comparison from running on a DBNull
                        ' cell.
                        If Not IsDBNull(ds.Rows(row).Item(col)) AndAlso Not ds.Rows(row).Item(col) = "" Then
                            ' Dates in columns 0, 6, 9 and 12 use the short date format, and
                            ' columns 1, 7, 10 and 13 hold the matching times; for example, column
                            ' 9 goes through RetrieveDateWithShortFormat and column 10 through
                            ' RetrieveTimeWithFormat.
                            If col = 0 Or col = 6 Or col = 9 Or col = 12 Then
                                ds.Rows(row).Item(col) = mIMXcess.RetrieveDateWithShortFormat(ds.Rows(row).Item(col))
                            ElseIf col = 1 Or col = 7 Or col = 10 Or col = 13 Then
                                ds.Rows(row).Item(col) = mIMXcess.RetrieveTimeWithFormat(ds.Rows(row).Item(col))
                            ElseIf col = 2 Then
                                ds.Rows(row).Item(col) = mIMXcess.RetrieveCardTypeDesc(ds.Rows(row).Item(col))
                            ElseIf col = 4 Then
                                ' Column 4 holds the staff ID here too, so each history row costs
                                ' one extra Personnel query.
                                ds.Rows(row).Item(col) = RetrieveStaffName(ds.Rows(row).Item(col))
                            Else
                                ds.Rows(row).Item(col) = Trim(ds.Rows(row).Item(col))
                            End If
                        Else
                            ds.Rows(row).Item(col) = ""
                        End If
                    Next
                Next
            End If
            ds = Nothing

            'Set data set source for report
            ReportDS.Name = "dsIMXcess_IMX_CardsHistory"
            ReportDS.Value = dsIMX.IMX_CardsHistory
            rvwIMXcessModule.LocalReport.DataSources.Add(ReportDS)

            'Populate data into rdlc report
            rvwIMXcessModule.LocalReport.ReportEmbeddedResource = "IMXcessModule.rIMX_CardsHistory.rdlc"
            Me.Text = "WELBETRA IMXcess Module Report : Card History Report"
            rvwIMXcessModule.RefreshReport()

            Me.Show()
        Catch ex As Exception
            mLog.WriteErrLog(0, "fRptViewer - Report_CardHistory : " & ex.Message)
            AbortReport(ex.Message)
        End Try
    End Sub

    Private Sub Report_RegisteredUserCards()
        Dim ReportDS As New Microsoft.Reporting.WinForms.ReportDataSource
        Dim row, col As Integer
        Dim ds As DataTable

        Try
            ' Same flow, on Registered_Cards, with no lookups or date formatting.
            If Not cDB.ExecuteSQLTable(ReportQuery, dsIMX.Registered_Cards.DataSet) Then
                AbortReport("Failed to retrieve registered user card information from database for the report")
                Exit Sub
            End If

            'Change data value to be displayed into report
            dsIMX.Registered_Cards.DataSet.Tables("Registered_Cards").Merge(dsIMX.Registered_Cards.DataSet.Tables(dsIMX.Tables.Count - 1))
            ds = dsIMX.Registered_Cards.DataSet.Tables("Registered_Cards")
            If ds.Rows.Count > 0 Then
                For row = 0 To ds.Rows.Count - 1
                    For col = 0 To ds.Columns.Count - 1
                        If Not IsDBNull(ds.Rows(row).Item(col)) Then
                            ' Every non-null cell is only trimmed, so the report shows the stored
                            ' values without padding.
                            ds.Rows(row).Item(col) = Trim(ds.Rows(row).Item(col))
                        Else
                            ds.Rows(row).Item(col) = ""
                        End If
                    Next
                Next
            End If
            ds = Nothing

            'Set data set source for report
            ReportDS.Name = "dsIMXcess_Registered_Cards"
            ReportDS.Value = dsIMX.Registered_Cards
            rvwIMXcessModule.LocalReport.DataSources.Add(ReportDS)

            'Populate data into rdlc report
            rvwIMXcessModule.LocalReport.ReportEmbeddedResource = "IMXcessModule.rIMX_RegUserCards.rdlc"
            Me.Text = "WELBETRA IMXcess Module Report : Registered User Cards Report"
            rvwIMXcessModule.RefreshReport()

            Me.Show()
        Catch ex As Exception
            mLog.WriteErrLog(0, "fRptViewer - Report_RegisteredUserCards : " & ex.Message)
            AbortReport(ex.Message)
        End Try
    End Sub

    Private Sub Report_RegisteredMgmtCards()
        Dim ReportDS As New Microsoft.Reporting.WinForms.ReportDataSource
        Dim row, col As Integer
        Dim ds As DataTable

        Try
            ' Same flow as the registered user report, on Registered_MgmtCards.
            If Not cDB.ExecuteSQLTable(ReportQuery, dsIMX.Registered_MgmtCards.DataSet) Then
                AbortReport("Failed to retrieve registered management card information from database for the report")
                Exit Sub
            End If

            'Change data value to be displayed into report
            dsIMX.Registered_MgmtCards.DataSet.Tables("Registered_MgmtCards").Merge(dsIMX.Registered_MgmtCards.DataSet.Tables(dsIMX.Tables.Count - 1))
            ds = dsIMX.Registered_MgmtCards.DataSet.Tables("Registered_MgmtCards")
            If ds.Rows.Count > 0 Then
                For row = 0 To ds.Rows.Count - 1
                    For col = 0 To ds.Columns.Count - 1
                        If Not IsDBNull(ds.Rows(row).Item(col)) Then
                            ' As in the user report, values are only trimmed and nulls become
                            ' empty strings.
                            ds.Rows(row).Item(col) = Trim(ds.Rows(row).Item(col))
                        Else
                            ds.Rows(row).Item(col) = ""
                        End If
                    Next
                Next
            End If
            ds = Nothing

            'Set data set source for report
            ReportDS.Name = "dsIMXcess_Registered_MgmtCards"
            ReportDS.Value = dsIMX.Registered_MgmtCards
            rvwIMXcessModule.LocalReport.DataSources.Add(ReportDS)

            'Populate data into rdlc report
            rvwIMXcessModule.LocalReport.ReportEmbeddedResource = "IMXcessModule.rIMX_RegMgmtCards.rdlc"
            Me.Text = "WELBETRA IMXcess Module Report : Registered Management Cards Report"
            rvwIMXcessModule.RefreshReport()

            Me.Show()
        Catch ex As Exception
            mLog.WriteErrLog(0, "fRptViewer - Report_RegisteredMgmtCards : " & ex.Message)
            AbortReport(ex.Message)
        End Try
    End Sub

    Private Sub Report_FloorSelection()
        Dim ReportDS As New Microsoft.Reporting.WinForms.ReportDataSource
        Dim row, col As Integer
        Dim ds As DataTable

        Try
            ' Same flow, on IMX_FlrSelection.
            If Not cDB.ExecuteSQLTable(ReportQuery, dsIMX.IMX_FlrSelection.DataSet) Then
                AbortReport("Failed to retrieve card floor selection information from database for the report")
                Exit Sub
            End If

            'Change data value to be displayed into report
            dsIMX.IMX_FlrSelection.DataSet.Tables("IMX_FlrSelection").Merge(dsIMX.IMX_FlrSelection.DataSet.Tables(dsIMX.Tables.Count - 1))
            ds = dsIMX.IMX_FlrSelection.DataSet.Tables("IMX_FlrSelection")
            If ds.Rows.Count > 0 Then
                For row = 0 To ds.Rows.Count - 1
                    For col = 0 To ds.Columns.Count - 1
                        If Not IsDBNull(ds.Rows(row).Item(col)) Then
                            If col = 2 Then
                                ' Column 2 is trimmed first and then rewritten by
                                ' mIMXcess.ConvertBinaryToValues; every other non-null column is
                                ' trimmed.
                                ds.Rows(row).Item(col) = mIMXcess.ConvertBinaryToValues(Trim(ds.Rows(row).Item(col)))
                            Else
                                ds.Rows(row).Item(col) = Trim(ds.Rows(row).Item(col))
                            End If
                            ds.Rows(row).Item(col) = Trim(ds.Rows(row).Item(col))
                        Else
                            ds.Rows(row).Item(col) = ""
                        End If
                    Next
                Next
            End If
            ds = Nothing

            'Set data set source for report
            ReportDS.Name = "dsIMXcess_IMX_FlrSelection"
            ReportDS.Value = dsIMX.IMX_FlrSelection
            rvwIMXcessModule.LocalReport.DataSources.Add(ReportDS)

            'Populate data into rdlc report
            rvwIMXcessModule.LocalReport.ReportEmbeddedResource = "IMXcessModule.rIMX_FlrSelection.rdlc"
            Me.Text = "WELBETRA IMXcess Module Report : Card Floor Selection Report"
            rvwIMXcessModule.RefreshReport()

            Me.Show()
        Catch ex As Exception
            mLog.WriteErrLog(0, "fRptViewer - Report_FloorSelection : " & ex.Message)
            AbortReport(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the Personnel name for a staff number and returns an empty string when none is
    ''' found or the lookup fails, so the calling report keeps rendering.
    ''' </summary>
    Private Function RetrieveStaffName(ByVal StaffID As String) As String
        Dim Name, sSQL As String
        Dim ResultList As ArrayList
        Name = ""

        ' Single quotes in the ID are doubled so the value stays a valid string literal inside the
        ' SQL; for example, an ID of A'1 is sent as 'A''1'.
        sSQL = "SELECT Name FROM Personnel WHERE StaffNo = '" & Replace(StaffID, "'", "''") & "'"
        ResultList = New ArrayList

        Try
            ' A failed query shows a message and logs the SQL but does not return early;
            ' ResultList is then checked, and an empty list leaves Name as an empty string.
            If Not cDB.ExecuteSQLQuery(sSQL, ResultList) Then
                ' This runs once per looked-up row, so a database failure during a large report
                ' raises one message box per row.
                MsgBox("Failed to retrieve staff information from database", MsgBoxStyle.Exclamation, "")
                mLog.WriteErrLog(0, "fRptViewer - RetrieveStaffName : Failed to retrieve staff information <" & sSQL & ">")
            End If

            If ResultList.Count > 0 Then
                ' Only the first result entry is used; its text up to the first '|' is taken and
                ' trimmed as the name, so when two staff records share a StaffNo the first one
                ' returned wins.
                Name = ResultList.Item(0).ToString.Split("|"c)(0).Trim
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "")
            mLog.WriteErrLog(0, "fRptViewer - RetrieveStaffName : " & ex.Message)
            ' On any exception the name falls back to empty, so the report shows a blank cell
            ' rather than aborting.
            Name = ""
        End Try

        Return Name
    End Function

End Class
