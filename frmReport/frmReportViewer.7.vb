' Builds the Timer and Cards reports in a ReportViewer and supplies helpers that turn stored codes
' into readable text. Each report method fills a typed dataset table through
' clsDB.clsDatabase.ExecuteSQLTable and then trims or translates its cells row by row. It then
' registers a ReportDataSource under the name the embedded RDLC expects, binds the binding source,
' and refreshes and shows the form; if the query fails it sets DialogResult to Abort and closes.
' The three lookup helpers each set DBPath on a new database object, run one query with single
' quotes doubled, and close it in Finally. GetTransaction and GetFloorsValue work only on their
' arguments, mapping an event code to a label and a floor bit string to a compact range list.
Partial Public Class frmReportViewer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps a two-character transaction type code to its display label; Data is consulted only for
    ''' codes A3, A4 and A5.
    ''' </summary>
    Private Function GetTransaction(ByVal TransType As String, ByVal Data As String) As String
        ' This "" is what any TransType not listed below returns.
        GetTransaction = ""

        Select Case TransType
            Case "00"
                GetTransaction = "Default"

            Case "01"
                GetTransaction = "Valid IN"

            Case "02"
                GetTransaction = "Valid OUT"

            Case "03"
                GetTransaction = "Invalid In"

            Case "04"
                GetTransaction = "Invalid Out"

            Case "05"
                GetTransaction = "Valid PIN"

            Case "06"
                GetTransaction = "Invalid PIN"

            Case "07"
                GetTransaction = "Door Force Open Alarm"

            Case "08"
                GetTransaction = "Door Left Open Alarm"

            Case "09"
                GetTransaction = "Push Button"

            Case "10"
                GetTransaction = "Buffer Overwrite"

            Case "11"
                GetTransaction = "Add Card"

            Case "12"
                GetTransaction = "Delete Card"

            Case "13"
                GetTransaction = "Reset"

            Case "14"
                GetTransaction = "Cold Start"

            Case "15"
                GetTransaction = "Wrong Timezone"

            Case "16"
                GetTransaction = "Anti-Passback Error"

            Case "17"
                GetTransaction = "Wrong Customer Code"

            Case "18"
                GetTransaction = "Error Read"

            Case "19"
                GetTransaction = "Zone Alarm"

            Case "20"
                GetTransaction = "Duress Alarm"

            Case "21"
                GetTransaction = "Interlock"

            Case "22"
                GetTransaction = "Security ON"

            Case "23"
                GetTransaction = "Security OFF"

            Case "24"
                GetTransaction = "Zone 2 Alarm"

            Case "25"
                GetTransaction = "AC Fail"

            Case "26"
                GetTransaction = "AC Back"

            Case "27"
                GetTransaction = "Card Expired"

            Case "28"
                GetTransaction = "Valid IN - Card DB Checking OFF"

            Case "29"
                GetTransaction = "Valid OUT - Card DB Checking OFF"

            Case "A1"
                GetTransaction = "Pulse Lock Release"

            Case "A2"
                GetTransaction = "Pulse Lock Release 2"

            Case "A3"
                ' Only the exact string "00" gives the On label; any other Data, including "",
                ' gives the Off label.
                If Data = "00" Then
                    GetTransaction = "Card Database Checking On"
                Else
                    GetTransaction = "Card Database Checking Off"
                End If

            Case "A4"
                ' An 8-character Data carries the sub-code in its last two characters. Mid is
                ' 1-based, so Mid(Data, 7, 2) takes characters 7 and 8; for example, "00000003"
                ' becomes "03" and maps to Reset Card Skip Anti-Passback. Data of any other length
                ' is matched as it stands.
                If Data.Length = 8 Then
                    Data = Mid(Data, 7, 2)
                End If
                Select Case Data
                    Case "00"
                        GetTransaction = "Reset Card Anti-Passback"

                    Case "01"
                        GetTransaction = "Reset Card Anti-Passback In"

                    Case "02"
                        GetTransaction = "Reset Card Anti-Passback Out"

                    Case "03"
                        GetTransaction = "Reset Card Skip Anti-Passback"

                    Case "04"
                        GetTransaction = "Fail Reset Card Anti-Passback"

                    Case "05"
                        GetTransaction = "Fail Update Card Anti-Passback In"

                    Case "06"
                        GetTransaction = "Fail Update Card Anti-Passback Out"

                    Case "07"
                        GetTransaction = "Fail Update Card Skip Anti-Passback"

                    ' Sub-codes outside 00 to 07 give "".
                    Case Else
                        GetTransaction = ""
                End Select

            Case "A5"
                ' Same rule as A3: only "00" means On.
                If Data = "00" Then
                    GetTransaction = "Security On"
                Else
                    GetTransaction = "Security Off"
                End If
        End Select

        Return GetTransaction
    End Function

    ''' <summary>
    ''' Turns a floor bit string, where character i being "1" selects floor i+1, into a list that
    ''' collapses runs of consecutive floors. Empty input gives "". For example, "1110100" selects
    ''' floors 1, 2, 3 and 5 and returns "1-3, 5".
    ''' </summary>
    Private Function GetFloorsValue(ByVal FlrSel As String) As String
        Dim Selected_Flr As String = ""
        Dim arrSelected_Flr As New ArrayList
        Dim FlrIdx As Integer = 0
        Dim strTemp As String = ""
        Dim intTemp As Integer

        If FlrSel = "" Then
            Return Selected_Flr
        End If
        For FlrIdx = 0 To FlrSel.Length - 1
            If FlrSel(FlrIdx) = "1" Then
                arrSelected_Flr.Add(FlrIdx + 1)
            End If
        Next

        ' No floor selected: assigning Integer 0 to the String yields "0", and the loop below does
        ' not run.
        If arrSelected_Flr.Count = 0 Then
            Selected_Flr = 0
        End If
        ' strTemp holds the latest floor of the currently open run of consecutive floors. It is
        ' written out as "-n" only when a gap or the final item closes that run.
        For FlrIdx = 0 To arrSelected_Flr.Count - 1
            If FlrIdx = 0 Then
                Selected_Flr = arrSelected_Flr(FlrIdx).ToString
            Else
                ' For the last item, the run is extended only if one is already open. "111" gives
                ' "1-3", but "11" reaches index 1 with strTemp still "" and so gives "1, 2".
                If FlrIdx = arrSelected_Flr.Count - 1 Then
                    intTemp = CInt(arrSelected_Flr(FlrIdx)) - CInt(arrSelected_Flr(FlrIdx - 1))
                    If strTemp <> "" AndAlso intTemp = 1 Then
                        Selected_Flr = Selected_Flr & "-" & arrSelected_Flr(FlrIdx)
                        strTemp = ""
                    Else
                        If strTemp <> "" Then
                            Selected_Flr = Selected_Flr & "-" & strTemp
                            strTemp = ""
                        End If
                        Selected_Flr = Selected_Flr & ", " & arrSelected_Flr(FlrIdx)
                    End If
                Else
                    ' For a middle item, a step of 1 just extends the run. A larger step first
                    ' closes any open run and then starts a new comma-separated entry. Steps are
                    ' never 0 or negative because floors were added in ascending index order.
                    intTemp = CInt(arrSelected_Flr(FlrIdx)) - CInt(arrSelected_Flr(FlrIdx - 1))
                    If intTemp = 1 Then
                        strTemp = arrSelected_Flr(FlrIdx)
                    Else
                        If intTemp > 1 Then
                            If strTemp <> "" Then
                                Selected_Flr = Selected_Flr & "-" & strTemp
                                strTemp = ""
                            End If
                            Selected_Flr = Selected_Flr & ", " & arrSelected_Flr(FlrIdx)
                        End If
                    End If
                End If
            End If
            ' DoEvents keeps the form responsive while the list is built, letting queued UI events
            ' run between items.
            Application.DoEvents()
        Next

        Return Selected_Flr
    End Function

    ''' <summary>
    ''' Returns the Flr01 value for a floor selection tag. It returns "" when no row matches, when
    ''' the query fails (logged together with the SQL) or when an exception is thrown.
    ''' </summary>
    Private Function GetFloorSelection(ByVal FlrSelectionTag As String) As String
        Dim strsql As String
        Dim arrSelection As ArrayList = Nothing
        Dim db As New clsDB.clsDatabase
        Dim arr_string() As String

        GetFloorSelection = ""
        ' Single quotes are doubled so that a tag containing ' stays inside the SQL string
        ' literal.
        strsql = "SELECT Flr01 FROM FlrSelection WHERE FlrSelTag = '" & Replace(FlrSelectionTag, "'", "''") & "'"

        arrSelection = New ArrayList

        db.DBServer = DBPath
        Try
            If db.ExecuteSQLQuery(strsql, arrSelection) Then
                If arrSelection.Count > 0 Then
                    ' As the Split shows, rows come back as "|"-separated strings; only the first
                    ' field of the first row is used.
                    arr_string = Split(arrSelection(0), "|")
                    GetFloorSelection = arr_string(0)
                End If
            Else
                LOG.WriteErrLog(0, "frmReportViewer - GetFloorSelection : Failed to retrieve info from FlrSelection table <" & strsql & ">")
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmReportViewer - GetFloorSelection : " & ex.Message)
            GetFloorSelection = ""
        Finally
            ' Finally closes the database on every path, including the failure and exception
            ' paths.
            db.Close()
        End Try
    End Function

    ''' <summary>
    ''' Checks whether LiftFlrZone links the lift to the floor zone. The result starts True and
    ''' becomes False only when the query succeeds and returns no rows; a failed query or an
    ''' exception is logged and still yields True.
    ''' </summary>
    Private Function IsFloorzoneExist(ByVal LiftTag As String, ByVal FlrZoneTag As String) As Boolean
        Dim strsql As String
        Dim arrSelection As ArrayList = Nothing
        Dim db As New clsDB.clsDatabase

        IsFloorzoneExist = True
        strsql = "SELECT FlrZoneTag FROM LiftFlrZone WHERE LiftTag = '" & Replace(LiftTag, "'", "''") & "' AND FlrZoneTag = '" & Replace(FlrZoneTag, "'", "''") & "'"

        arrSelection = New ArrayList

        db.DBServer = DBPath
        Try
            If db.ExecuteSQLQuery(strsql, arrSelection) Then
                If arrSelection.Count = 0 Then
                    IsFloorzoneExist = False
                End If
            Else
                LOG.WriteErrLog(0, "frmReportViewer - GetFloorSelection : Failed to retrieve info from FlrSelection table <" & strsql & ">")
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmReportViewer - GetFloorSelection : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Function

    ''' <summary>
    ''' Looks up the display name for a login. No matching row or an exception returns ""; a failed
    ''' query returns the login itself.
    ''' </summary>
    Private Function GetSysUsersName(ByVal UsrName As String) As String
        Dim strsql As String = "SELECT Name FROM SystemUser WHERE Username = '" & Replace(UsrName, "'", "''") & "'"
        Dim arrSysUser As New ArrayList
        Dim strSysUser As String = ""
        Dim arrSysUsers() As String
        Dim db As New clsDB.clsDatabase

        db.DBServer = DBPath
        Try
            ' When the query fails, the user is shown a message box and the login itself comes
            ' back in place of a name.
            If db.ExecuteSQLQuery(strsql, arrSysUser) = False Then
                MsgBox("Unable to retrieve system user's name from the database", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MAIS Client - Report")
                strSysUser = UsrName
                GetSysUsersName = strSysUser
                Exit Function
            End If

            ' With several matches, only the first field of the first row is used; with zero rows
            ' strSysUser stays "".
            If arrSysUser.Count > 0 Then
                arrSysUsers = Split(arrSysUser(0), "|")
                strSysUser = arrSysUsers(0)
            End If

            GetSysUsersName = strSysUser
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmReportViewer - GetSysUsersName : " & ex.Message)
            GetSysUsersName = ""
        Finally
            db.Close()
        End Try

    End Function

    ''' <summary>
    ''' Fills the Timer table with every timer's tag and its four start/end time pairs, ordered by
    ''' tag, then trims each cell, binds the table and shows the form. Exceptions are only logged,
    ''' leaving the form unshown.
    ''' </summary>
    Private Sub TimerReport()
        Dim SQLString As String = "SELECT TimerTag, StartTime01, EndTime01, StartTime02, EndTime02, StartTime03, EndTime03, StartTime04, EndTime04 FROM Timer ORDER BY TimerTag"
        Dim db As New clsDB.clsDatabase
        Dim rptdatasource As New Microsoft.Reporting.WinForms.ReportDataSource

        db.DBServer = DBPath
        Try
            If Not db.ExecuteSQLTable(SQLString, VelraVikDataSet.Timer.DataSet) Then
                MsgBox("Unable to query timer data from the database", MsgBoxStyle.Exclamation, "MAIS - Report Viewer")
                Me.DialogResult = Windows.Forms.DialogResult.Abort
                Me.Close()
                Exit Sub
            End If

            ' Merges the table at the highest index in the dataset's Tables collection into the
            ' Timer table that the report binds to.
            VelraVikDataSet.Timer.DataSet.Tables("Timer").Merge(VelraVikDataSet.Timer.DataSet.Tables(VelraVikDataSet.Tables.Count - 1))
            With VelraVikDataSet.Timer.DataSet.Tables("Timer")
                If .Rows.Count > 0 Then
                    Dim intRow, intCol As Integer
                    For intRow = 0 To .Rows.Count - 1
                        For intCol = 0 To .Columns.Count - 1
                            ' Every cell is replaced by its trimmed text, so the report prints
                            ' values without surrounding spaces.
                            .Rows(intRow).Item(intCol) = Trim(.Rows(intRow).Item(intCol))
                        Next
                        Application.DoEvents()
                    Next
                End If
            End With

            ' This name must match the dataset name inside the embedded RDLC, or the local report
            ' cannot find its data.
            rptdatasource.Name = "VelraVikDataSet_Timer"
            rptdatasource.Value = TimerBindingSource
            ReportViewer1.LocalReport.DataSources.Add(rptdatasource)

            ReportViewer1.LocalReport.ReportEmbeddedResource = "frmReport.RptTimer.rdlc"
            Me.Text = "Report : Timer"
            ' The binding source is pointed at the filled table after the data source is
            ' registered; RefreshReport then renders with that data.
            TimerBindingSource.DataSource = VelraVikDataSet.Timer

            ReportViewer1.RefreshReport()
            Me.Show()
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmReportViewer - TimerReport : " & ex.Message)
        Finally
            db.Close()
        End Try

    End Sub

    ''' <summary>
    ''' A modal sort dialog (SortWhichReport = 5) runs first, and its OK result decides whether
    ''' RptQuery is executed. Cancel closes this form with DialogResult Cancel. Rows are then
    ''' cleaned, translated and filtered by control-point access before two data sources are bound.
    ''' </summary>
    Private Sub CardReport()

        Dim db As New clsDB.clsDatabase
        Dim dsource_Cards As New Microsoft.Reporting.WinForms.ReportDataSource
        Dim dsource_CP As New Microsoft.Reporting.WinForms.ReportDataSource
        Dim MyfrmRptSort As New frmRptSort


        db.DBServer = DBPath

        MyfrmRptSort.arrModule = arrModule
        MyfrmRptSort.DBPath = DBPath
        MyfrmRptSort.SortWhichReport = 5

        ' The dialog is disposed here, but its DialogResult and CPAcc are still read from the same
        ' object below.
        MyfrmRptSort.ShowDialog(Me)
        MyfrmRptSort.Dispose()

        Try
            ' GetCPAccess runs before the OK check, so it is called even when the dialog was
            ' cancelled. arslt_CP is searched below for each row's column 0 value.
            GetCPAccess()
            If MyfrmRptSort.DialogResult = DialogResult.OK Then
                If Not db.ExecuteSQLTable(RptQuery, VelraVikDataSet.CardsReport.DataSet) Then
                    MsgBox("Unable to query card data from the database", MsgBoxStyle.Exclamation, "MAIS - Report Viewer")
                    Me.DialogResult = Windows.Forms.DialogResult.Abort
                    Me.Close()
                    Exit Sub
                End If

                VelraVikDataSet.Personnel.DataSet.Tables("CardsReport").Merge(VelraVikDataSet.CardsReport.DataSet.Tables(VelraVikDataSet.Tables.Count - 1))
                ' Columns are handled by index: 5 and 6 become formatted dates, 3 and 4 become
                ' department and position descriptions, 0 drives the access filter and column 9,
                ' and all others are trimmed.
                With VelraVikDataSet.CardsReport.DataSet.Tables("CardsReport")
                    If .Rows.Count > 0 Then
                        Dim intRow, intCol As Integer
                        For intRow = 0 To .Rows.Count - 1
                            For intCol = 0 To .Columns.Count - 1
                                If intCol = 5 Or intCol = 6 Then
                                    .Rows(intRow).Item(intCol) = GetFormattedDate(Trim(.Rows(intRow).Item(intCol)))
                                Else
                                    If intCol = 3 Then
                                        .Rows(intRow).Item(intCol) = Trim(GetDeptDesc(Trim(.Rows(intRow).Item(intCol))))
                                    Else
                                        If intCol = 4 Then
                                            .Rows(intRow).Item(intCol) = Trim(GetPostDesc(Trim(.Rows(intRow).Item(intCol))))
                                        Else
                                            If intCol = 0 Then
                                                ' "Access" keeps only cards found in arslt_CP and
                                                ' marks them Yes; "NoAccess" keeps only cards not
                                                ' found and marks them No. Nothing, which VB string
                                                ' comparison also matches for "", keeps every card
                                                ' with Yes or No. Any other CPAcc value keeps the
                                                ' row and leaves column 9 as queried.
                                                If MyfrmRptSort.CPAcc = "Access" Then
                                                    If arslt_CP.IndexOf(Trim(.Rows(intRow).Item(intCol))) >= 0 Then
                                                        .Rows(intRow).Item(9) = "Yes"
                                                    Else
                                                        ' After RemoveAt, the next row slides into this
                                                        ' index. intRow is therefore stepped back and the
                                                        ' column loop is left, so the outer Next revisits
                                                        ' the same index, which now holds the following row.
                                                        .Rows.RemoveAt(intRow)
                                                        intRow = intRow - 1
                                                        Exit For
                                                    End If
                                                ElseIf MyfrmRptSort.CPAcc = "NoAccess" Then
                                                    If arslt_CP.IndexOf(Trim(.Rows(intRow).Item(intCol))) >= 0 Then
                                                        .Rows.RemoveAt(intRow)
                                                        intRow = intRow - 1
                                                        Exit For

                                                    Else
                                                        .Rows(intRow).Item(9) = "No"
                                                    End If
                                                ElseIf MyfrmRptSort.CPAcc = Nothing Then
                                                    If arslt_CP.IndexOf(Trim(.Rows(intRow).Item(intCol))) >= 0 Then
                                                        .Rows(intRow).Item(9) = "Yes"
                                                    Else
                                                        .Rows(intRow).Item(9) = "No"
                                                    End If
                                                End If
                                            Else
                                                .Rows(intRow).Item(intCol) = Trim(.Rows(intRow).Item(intCol))
                                            End If
                                        End If
                                    End If
                                End If
                            Next
                            Application.DoEvents()

                            ' The For bound was fixed when the loop started, so removals would
                            ' carry intRow past the end of the shrunken table; this exit stops at
                            ' the current last row. With 3 rows, removing row 2 sets intRow to 1,
                            ' which equals Rows.Count - 1. If every row is removed, intRow and
                            ' Rows.Count - 1 are both -1, so the loop also ends.
                            If intRow = .Rows.Count - 1 Then Exit For
                        Next
                    End If
                End With

                ' A row is added so that Rows(0) exists. Its first four columns are then set to
                ' CPersonnel, CStaff, CDepartment and CPosition, which reach the report through
                ' the CPTagResource data source.
                VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows.Add(New Object() {1})
                VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows(0).Item(0) = CPersonnel
                VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows(0).Item(1) = CStaff
                VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows(0).Item(2) = CDepartment
                VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows(0).Item(3) = CPosition

                ' Both data source names must match the dataset names in RptCards.rdlc, as in
                ' TimerReport.
                dsource_Cards.Name = "VelraVikDataSet_CardsReport"
                dsource_Cards.Value = CardsBindingSource
                ReportViewer1.LocalReport.DataSources.Add(dsource_Cards)

                dsource_CP.Name = "VelraVikDataSet_CPTagResource"
                dsource_CP.Value = CPTagBindingSource
                ReportViewer1.LocalReport.DataSources.Add(dsource_CP)

                ReportViewer1.LocalReport.ReportEmbeddedResource = "frmReport.RptCards.rdlc"

                CardsBindingSource.DataSource = VelraVikDataSet.CardsReport
                CPTagBindingSource.DataSource = Me.VelraVikDataSet.CPTagResource

                Me.Text = "Report : Cards"
                ReportViewer1.RefreshReport()
                Me.Show()
            Else
                ' Cancel on the sort dialog closes this form without running the card query.
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmReportViewer - CardsReport : " & ex.Message)
        Finally
            db.Close()
        End Try

    End Sub


End Class
