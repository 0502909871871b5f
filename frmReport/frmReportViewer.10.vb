' Builds the local ReportViewer reports for floor zones, lift floor zones, lift accessibility,
' alarm acknowledgements, readers and terminal servers. Each report method fills a typed table of
' VelraVikDataSet, either from a fixed query or from RptQuery after a sort dialog closes with OK.
' It then rewrites that table's cells in place into display text using lookup helpers. Next it
' binds the table through a BindingSource to an embedded rdlc report, refreshes the viewer and
' shows the form. Every method opens its own clsDatabase and closes it in Finally. The four Get
' helpers at the end turn the reader report's stored codes into text.
Imports clsDB

Partial Public Class frmReportViewer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Needs no sort dialog: it always reports every floor zone ordered by tag, and each day or
    ''' holiday column becomes the tag joined to its floor text.
    ''' </summary>
    Private Sub FloorZoneReport()
        ' The rewrite loop below depends on this column order, because it treats column 0 as the
        ' tag and every later column as a floor-zone tag to expand.
        Dim strSQL As String = "SELECT FlrZoneTag, MonFlrZone, TueFlrZone, WedFlrZone, ThuFlrZone, " & _
                               "FriFlrZone, SatFlrZone, SunFlrZone, HolFlrZone " & _
                               "FROM FlrZone ORDER BY FlrZoneTag"

        Dim FZRptNameDataset As New Microsoft.Reporting.WinForms.ReportDataSource
        Dim db As New clsDB.clsDatabase
        ' The connection target must be set before ExecuteSQLTable is called, so this line stays
        ' ahead of the Try.
        db.DBServer = DBPath

        Try
            ' When ExecuteSQLTable returns False, the form closes with Abort. Exit Sub inside the
            ' Try still runs the Finally, so db.Close is reached on this path too.
            If Not db.ExecuteSQLTable(strSQL, VelraVikDataSet.Floorzone.DataSet) Then
                MsgBox("Unable to query floor zone data from the database", MsgBoxStyle.Exclamation, "MAIS - Report Viewer")
                Me.DialogResult = Windows.Forms.DialogResult.Abort
                Me.Close()
                Exit Sub
            End If

            ' A typed table's DataSet property returns the dataset that owns it, so both sides of
            ' this line index VelraVikDataSet.Tables. The rows of the table at its last index are
            ' copied into the typed Floorzone table that FlrZoneBindingSource shows.
            VelraVikDataSet.Floorzone.DataSet.Tables("Floorzone").Merge(VelraVikDataSet.Floorzone.DataSet.Tables(VelraVikDataSet.Tables.Count - 1))

            With VelraVikDataSet.Floorzone.DataSet.Tables("Floorzone")
                ' An empty result skips the rewrite and goes straight to binding, so the report
                ' renders with no rows instead of failing.
                If .Rows.Count > 0 Then
                    For row As Integer = 0 To .Rows.Count - 1
                        For col As Integer = 0 To .Columns.Count - 1
                            If col = 0 Then
                                ' Trim converts the cell to String, so a DBNull cell throws
                                ' InvalidCastException and control passes to the Catch below.
                                .Rows(row).Item(col) = Trim(.Rows(row).Item(col))   'FlrZoneTag

                            Else
                                Dim FlrTag As String = Trim(.Rows(row).Item(col))
                                ' Worked case: a cell holding " 12 " becomes "12 : " followed by
                                ' whatever GetFloorsValue returns for GetFloorSelection("12"). The
                                ' trimmed tag is kept so the report shows both the code and its
                                ' floors.
                                .Rows(row).Item(col) = FlrTag & " : " & GetFloorsValue(GetFloorSelection(FlrTag))

                            End If
                        Next
                        ' Runs once per row so the window keeps processing messages while a large
                        ' table is rewritten.
                        Application.DoEvents()
                    Next
                End If
            End With

            ' The ReportDataSource name must match the dataset name declared inside the embedded
            ' rdlc, or the report finds no data for its regions.
            FZRptNameDataset.Name = "VelraVikDataSet_Floorzone"
            FZRptNameDataset.Value = FlrZoneBindingSource
            ReportViewer1.LocalReport.DataSources.Add(FZRptNameDataset)

            ReportViewer1.LocalReport.ReportEmbeddedResource = "frmReport.RptFloorZone.rdlc"
            Me.Text = "Report : Floor Zone"

            ' The binding source is pointed at the rewritten table only after the data source is
            ' registered. RefreshReport then renders from the converted values.
            FlrZoneBindingSource.DataSource = VelraVikDataSet.Floorzone
            ReportViewer1.RefreshReport()

            ' The form is shown only when loading succeeds. After an exception, the error is
            ' logged and reported, and the form is closed with Abort.
            Me.Show()

        Catch ex As Exception
            ' Also reached by conversion errors raised inside the rewrite loop, not only by
            ' database or viewer failures.
            LOG.WriteErrLog(0, "frmReportViewer - FloorZoneReport : " & ex.Message)
            MsgBox("Unable to load the floor zone report", MsgBoxStyle.Exclamation, "MAIS - Report Viewer")
            Me.DialogResult = Windows.Forms.DialogResult.Abort
            Me.Close()

        Finally
            db.Close()

        End Try
    End Sub

    ''' <summary>
    ''' Uses the same fill, rewrite and bind sequence as FloorZoneReport, but first shows
    ''' frmRptSortLift in lift floor zone mode (WhichLiftReport 1), passing this form's
    ''' controller-type flags.
    ''' </summary>
    Private Sub LiftFloorZoneReport()
        Dim LiftFZRptNameDataset As New Microsoft.Reporting.WinForms.ReportDataSource
        Dim frmSortLift As New frmRptSortLift
        Dim db As New clsDB.clsDatabase

        db.DBServer = DBPath
        frmSortLift.DBPath = DBPath
        frmSortLift.arrModule = Me.arrModule
        frmSortLift.WhichLiftReport = 1 'For Lift Floor Zone Report
        frmSortLift.QueryCtrlType_L = Me.QueryCtrlType_L
        frmSortLift.QueryCtrlType_MF = Me.QueryCtrlType_MF
        frmSortLift.QueryCtrlType_MFR = Me.QueryCtrlType_MFR
        ' ShowDialog blocks until the sort form closes. This method never assigns RptQuery, so the
        ' query it runs afterwards is whatever that member holds at this point.
        frmSortLift.ShowDialog(Me)
        frmSortLift.Dispose()

        Try
            ' Only an OK result leads to a query. Any other result closes this form with Cancel.
            If frmSortLift.DialogResult = Windows.Forms.DialogResult.OK Then
                ' In Visual Basic, comparing with "" treats Nothing as equal, so a missing or
                ' empty query ends the method without showing or closing the form.
                If RptQuery <> "" Then
                    If db.ExecuteSQLTable(RptQuery, VelraVikDataSet.LiftFlrZone.DataSet) = False Then
                        MsgBox("Unable to query lift floor zone data from the database", MsgBoxStyle.Exclamation, "MAIS - Report Viewer")
                        Me.DialogResult = Windows.Forms.DialogResult.Abort
                        Me.Close()
                        ' Exit Try jumps to the Finally, so the connection is still closed after a
                        ' failed query.
                        Exit Try
                    End If

                    VelraVikDataSet.LiftFlrZone.DataSet.Tables("LiftFlrZone").Merge(VelraVikDataSet.LiftFlrZone.DataSet.Tables(VelraVikDataSet.Tables.Count - 1))

                    With VelraVikDataSet.LiftFlrZone.DataSet.Tables("LiftFlrZone")
                        If .Rows.Count > 0 Then
                            For row As Integer = 0 To .Rows.Count - 1
                                For col As Integer = 0 To .Columns.Count - 1
                                    ' Columns 3 to 10 are expanded through GetFloorSelection and
                                    ' GetFloorsValue without the tag prefix that FloorZoneReport
                                    ' adds. Every other column is only trimmed. The positions
                                    ' assume the column layout of the query in RptQuery.
                                    If col = 3 Or col = 4 Or col = 5 Or col = 6 Or col = 7 Or col = 8 Or col = 9 Or col = 10 Then
                                        .Rows(row).Item(col) = GetFloorsValue(GetFloorSelection(Trim(.Rows(row).Item(col))))

                                    Else
                                        .Rows(row).Item(col) = Trim(.Rows(row).Item(col))

                                    End If
                                Next
                                Application.DoEvents()
                            Next
                        End If
                    End With

                    LiftFZRptNameDataset.Name = "VelraVikDataSet_LiftFlrZone"
                    LiftFZRptNameDataset.Value = LiftFlrZoneBindingSource
                    ReportViewer1.LocalReport.DataSources.Add(LiftFZRptNameDataset)

                    ReportViewer1.LocalReport.ReportEmbeddedResource = "frmReport.RptLiftFlrZone.rdlc"

                    LiftFlrZoneBindingSource.DataSource = VelraVikDataSet.LiftFlrZone
                    Me.Text = "Report : Lift Floor Zone"

                    ReportViewer1.RefreshReport()

                    Me.Show()

                End If
            Else
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
            End If

        Catch ex As Exception
            ' Unlike FloorZoneReport, an exception here is only logged: no message box appears and
            ' the form is neither shown nor closed.
            LOG.WriteErrLog(0, "frmReportViewer - LiftFloorZoneReport : " & ex.Message)

        Finally
            db.Close()

        End Try
    End Sub

    ''' <summary>
    ''' Shows the lift sort dialog in accessibility mode (WhichLiftReport 2) and passes IsVisitorRpt
    ''' instead of the controller-type flags.
    ''' </summary>
    Private Sub LiftAccessibilityReport()
        Dim LiftAccRptNameDataset As New Microsoft.Reporting.WinForms.ReportDataSource
        Dim frmSortLift As New frmRptSortLift
        Dim db As New clsDB.clsDatabase

        db.DBServer = DBPath
        frmSortLift.DBPath = DBPath
        frmSortLift.arrModule = Me.arrModule
        frmSortLift.IsVisitorRpt = IsVisitorRpt
        frmSortLift.WhichLiftReport = 2 'For Lift Accessibility Report
        frmSortLift.ShowDialog(Me)
        frmSortLift.Dispose()

        Try
            If frmSortLift.DialogResult = Windows.Forms.DialogResult.OK Then
                If RptQuery <> "" Then
                    If db.ExecuteSQLTable(RptQuery, VelraVikDataSet.LiftAccessibility.DataSet) = False Then
                        MsgBox("Unable to query lift accessibility data from the database", MsgBoxStyle.Exclamation, "MAIS - Report Viewer")
                        Me.DialogResult = Windows.Forms.DialogResult.Abort
                        Me.Close()
                        Exit Try
                    End If

                    VelraVikDataSet.LiftAccessibility.DataSet.Tables("LiftAccessibility").Merge(VelraVikDataSet.LiftAccessibility.DataSet.Tables(VelraVikDataSet.Tables.Count - 1))

                    With VelraVikDataSet.LiftAccessibility.DataSet.Tables("LiftAccessibility")
                        If .Rows.Count > 0 Then
                            For row As Integer = 0 To .Rows.Count - 1

                                ' Trimmed columns 1 and 2 decide between two rewrite paths for
                                ' each row. Rows that pass IsFloorzoneExist get floor expansion;
                                ' the rest are filled from the number in column 2.
                                If IsFloorzoneExist(Trim(.Rows(row).Item(1)), Trim(.Rows(row).Item(2))) = True Then
                                    For col As Integer = 0 To .Columns.Count - 1

                                        If col = 4 Or col = 5 Or col = 6 Or col = 7 Or col = 8 _
                                       Or col = 9 Or col = 10 Or col = 11 Then
                                            ' Columns 4 to 11 are expanded here, one position to
                                            ' the right of the columns used in the lift floor zone
                                            ' report.
                                            .Rows(row).Item(col) = GetFloorsValue(GetFloorSelection(Trim(.Rows(row).Item(col))))

                                        Else
                                            .Rows(row).Item(col) = Trim(.Rows(row).Item(col))

                                        End If
                                    Next
                                Else
                                    ' The trimmed text is implicitly converted to a number before
                                    ' subtracting, so "75" gives 15. Text that is not numeric
                                    ' throws InvalidCastException, which the Catch logs.
                                    Dim LAccFlr As Integer = Trim(.Rows(row).Item(2)) - 60

                                    For col As Integer = 0 To .Columns.Count - 1
                                        Select Case col
                                            Case 0, 1, 3
                                                .Rows(row).Item(col) = Trim(.Rows(row).Item(col))
                                            Case 2
                                                ' Continuing the example, column 2 becomes "Prefix
                                                ' Floor 15" while columns 0, 1 and 3 are only
                                                ' trimmed.
                                                .Rows(row).Item(col) = "Prefix Floor " & LAccFlr
                                            Case Else
                                                ' Every column after 3 receives the same number, so
                                                ' a row whose column 2 held "75" shows 15 in each of
                                                ' those columns.
                                                .Rows(row).Item(col) = LAccFlr
                                        End Select
                                    Next
                                End If

                                Application.DoEvents()
                            Next
                        End If
                    End With

                    LiftAccRptNameDataset.Name = "VelraVikDataSet_LiftAccessibility"
                    LiftAccRptNameDataset.Value = LiftAccBindingSource
                    ReportViewer1.LocalReport.DataSources.Add(LiftAccRptNameDataset)

                    ReportViewer1.LocalReport.ReportEmbeddedResource = "frmReport.RptLiftAcc.rdlc"

                    LiftAccBindingSource.DataSource = VelraVikDataSet.LiftAccessibility

                    Me.Text = "Report : Lift Accessibility"

                    ReportViewer1.RefreshReport()

                    Me.Show()

                End If
            Else
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmReportViewer - LiftAccessibilityReport : " & ex.Message)

        Finally
            db.Close()

        End Try
    End Sub

    ''' <summary>
    ''' The acknowledgement sort dialog receives only QueryCtrlType_MFR, QueryCtrlType_MF and the
    ''' database path.
    ''' </summary>
    Private Sub AlarmAckReport()
        Dim RptNameDataset As New Microsoft.Reporting.WinForms.ReportDataSource
        Dim frmSortAck As New frmRptAlmAckSort
        Dim db As New clsDB.clsDatabase


        db.DBServer = DBPath
        frmSortAck.QueryCtrlType_MFR = Me.QueryCtrlType_MFR
        frmSortAck.QueryCtrlType_MF = Me.QueryCtrlType_MF
        frmSortAck.DBPath = DBPath
        frmSortAck.ShowDialog(Me)
        frmSortAck.Dispose()

        Try
            If frmSortAck.DialogResult = Windows.Forms.DialogResult.OK Then
                If RptQuery <> "" Then
                    ' The query goes through the LiftAccessibility table's DataSet while the rows
                    ' are merged into AlarmAcknowledgeList. Both are typed tables of
                    ' VelraVikDataSet, and the merge reads that dataset's last table.
                    If db.ExecuteSQLTable(RptQuery, VelraVikDataSet.LiftAccessibility.DataSet) = False Then
                        MsgBox("Unable to query alarm acknowledgement data from the database", MsgBoxStyle.Exclamation, "MAIS - Report Viewer")
                        Me.DialogResult = Windows.Forms.DialogResult.Abort
                        Me.Close()
                        Exit Try
                    End If

                    VelraVikDataSet.AlarmAcknowledgeList.DataSet.Tables("AlarmAcknowledgeList").Merge(VelraVikDataSet.AlarmAcknowledgeList.DataSet.Tables(VelraVikDataSet.Tables.Count - 1))

                    With VelraVikDataSet.AlarmAcknowledgeList.DataSet.Tables("AlarmAcknowledgeList")
                        If .Rows.Count > 0 Then
                            For row As Integer = 0 To .Rows.Count - 1
                                For col As Integer = 0 To .Columns.Count - 1
                                    If col = 0 Then
                                        ' Column 0 is replaced by the text GetFormattedDate
                                        ' returns for the trimmed cell.
                                        .Rows(row).Item(col) = GetFormattedDate(Trim(.Rows(row).Item(col)))

                                    ElseIf col = 1 Then
                                        ' Mid keeps at most the first five characters of the
                                        ' delimited time: "14:30:15" becomes "14:30", and a
                                        ' shorter string is kept whole.
                                        .Rows(row).Item(col) = Mid(SetTimeDelimiter(Trim(.Rows(row).Item(col))), 1, 5)

                                    ElseIf col = 3 Then
                                        ' GetTransaction is called with an empty second argument,
                                        ' the same way ReaderReport calls it for column 12.
                                        .Rows(row).Item(col) = GetTransaction(Trim(.Rows(row).Item(col)), "")

                                    ElseIf col = 4 Then
                                        ' Column 4 is replaced by the name GetSysUsersName returns
                                        ' for the trimmed cell.
                                        .Rows(row).Item(col) = GetSysUsersName(Trim(.Rows(row).Item(col)))

                                    ElseIf col = 7 Then
                                        ' A late-bound comparison: a value equal to 1 shows "Yes",
                                        ' and every other value, including 0 or 2, shows "No".
                                        If .Rows(row).Item(col) = 1 Then
                                            .Rows(row).Item(col) = "Yes"
                                        Else
                                            .Rows(row).Item(col) = "No"

                                        End If
                                    Else
                                        .Rows(row).Item(col) = Trim(.Rows(row).Item(col))

                                    End If
                                Next
                                Application.DoEvents()
                            Next
                        End If
                    End With

                    RptNameDataset.Name = "VelraVikDataSet_AlarmAcknowledgeList"
                    RptNameDataset.Value = AlarmAckListBindingSource
                    ReportViewer1.LocalReport.DataSources.Add(RptNameDataset)

                    ReportViewer1.LocalReport.ReportEmbeddedResource = "frmReport.RptAlarmAck.rdlc"

                    AlarmAckListBindingSource.DataSource = VelraVikDataSet.AlarmAcknowledgeList
                    Me.Text = "Report : Alarm Acknowledge List"

                    ReportViewer1.RefreshReport()

                    Me.Show()

                End If
            Else
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmReportViewer - AlarmAckReport : " & ex.Message)

        Finally
            db.Close()

        End Try
    End Sub

    ''' <summary>
    ''' Public, unlike the other report methods here, but it follows the same dialog, fill, rewrite
    ''' and bind sequence.
    ''' </summary>
    Public Sub ReaderReport()
        Dim ReaderDataSource As New Microsoft.Reporting.WinForms.ReportDataSource
        Dim db As New clsDB.clsDatabase
        db.DBServer = DBPath

        Dim frmSortReader As New frmRptSortReader
        frmSortReader.DBPath = DBPath
        frmSortReader.ShowDialog(Me)
        frmSortReader.Dispose()

        Try
            If frmSortReader.DialogResult = Windows.Forms.DialogResult.OK Then
                ' Tests only for Nothing, so an empty RptQuery still passes and reaches
                ' ExecuteSQLTable. The lift and alarm reports instead stop on an empty query.
                If RptQuery IsNot Nothing Then
                    If db.ExecuteSQLTable(RptQuery, VelraVikDataSet.Reader.DataSet) = False Then
                        MsgBox("Unable to query reader data from the database", MsgBoxStyle.Exclamation, "MAIS - Report Viewer")
                        Me.DialogResult = Windows.Forms.DialogResult.Abort
                        Me.Close()
                        Exit Try
                    End If

                    VelraVikDataSet.Reader.DataSet.Tables("Reader").Merge(VelraVikDataSet.Reader.DataSet.Tables(VelraVikDataSet.Tables.Count - 1))

                    With VelraVikDataSet.Reader.DataSet.Tables("Reader")
                        If .Rows.Count > 0 Then
                            For row As Integer = 0 To .Rows.Count - 1
                                For col As Integer = 0 To .Columns.Count - 1
                                    ' Column map: 2 is a hex controller code; 9 and 11 use
                                    ' GetStatus0 while 6, 8 and 10 use the reversed GetStatus1; 12
                                    ' is a transaction, 14 a keypad code and 18 a communication
                                    ' type.
                                    If col = 2 Then
                                        .Rows(row).Item(col) = GetControllerType(Trim(.Rows(row).Item(col)))

                                    ElseIf col = 9 Or col = 11 Then
                                        .Rows(row).Item(col) = GetStatus0(Trim(.Rows(row).Item(col)))

                                    ElseIf col = 6 Or col = 8 Or col = 10 Then
                                        .Rows(row).Item(col) = GetStatus1(Trim(.Rows(row).Item(col)))

                                    ElseIf col = 12 Then
                                        .Rows(row).Item(col) = GetTransaction(Trim(.Rows(row).Item(col)), "")

                                    ElseIf col = 14 Then
                                        .Rows(row).Item(col) = GetKeypadType(Trim(.Rows(row).Item(col)))

                                    ElseIf col = 18 Then
                                        .Rows(row).Item(col) = GetCommType(Trim(.Rows(row).Item(col)))

                                    Else
                                        .Rows(row).Item(col) = Trim(.Rows(row).Item(col))

                                    End If
                                Next
                                Application.DoEvents()
                            Next
                        End If
                    End With

                    ReaderDataSource.Name = "VelraVikDataSet_Reader"
                    ReaderDataSource.Value = ReaderBindingSource
                    ReportViewer1.LocalReport.DataSources.Add(ReaderDataSource)

                    ReportViewer1.LocalReport.ReportEmbeddedResource = "frmReport.RptReader.rdlc"
                    ReaderBindingSource.DataSource = VelraVikDataSet.Reader
                    Me.Text = "Report : Reader"

                    ReportViewer1.RefreshReport()

                    Me.Show()
                End If
            Else
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()

            End If

        Catch ex As Exception
            ' Logs through a new clsLogs instance rather than the shared LOG object that the other
            ' methods use.
            Dim clsLog As New clsLogs.clsLogs
            clsLog.WriteErrLog(0, "frmReportViewer - ReaderReport : " & ex.Message)

        Finally
            db.Close()

        End Try
    End Sub

    ''' <summary>
    ''' Runs a fixed query with no sort dialog. NOT LIKE with a trailing % excludes every terminal
    ''' server whose tag starts with "LAN/TCP".
    ''' </summary>
    Private Sub TerminalServerReaderReport()
        Dim TerminalServerReaderDataSource As New Microsoft.Reporting.WinForms.ReportDataSource
        Dim db As New clsDB.clsDatabase

        db.DBServer = DBPath

        Dim strSQL As String = "SELECT TermSvrTag, IPAddr, Description FROM TerminalServer WHERE TermSvrTag NOT LIKE  'LAN/TCP%'"

        Try
            If strSQL <> "" Then
                If db.ExecuteSQLTable(strSQL, VelraVikDataSet.TerminalServer.DataSet) = False Then
                    MsgBox("Unable to query terminal server data from the database", MsgBoxStyle.Exclamation, "MAIS - Report Viewer")
                    Me.DialogResult = Windows.Forms.DialogResult.Abort
                    Me.Close()
                    Exit Try
                End If

                VelraVikDataSet.TerminalServer.DataSet.Tables("TerminalServer").Merge(VelraVikDataSet.TerminalServer.DataSet.Tables(VelraVikDataSet.Tables.Count - 1))

                With VelraVikDataSet.TerminalServer.DataSet.Tables("TerminalServer")
                    If .Rows.Count > 0 Then
                        For row As Integer = 0 To .Rows.Count - 1
                            For col As Integer = 0 To .Columns.Count - 1
                                ' Every column is only trimmed; this table has no code columns to
                                ' translate.
                                .Rows(row).Item(col) = Trim(.Rows(row).Item(col))
                            Next
                            Application.DoEvents()
                        Next
                    End If
                End With

                TerminalServerReaderDataSource.Name = "VelraVikDataSet_TerminalServer"
                TerminalServerReaderDataSource.Value = TerminalServerBindingSource
                ReportViewer1.LocalReport.DataSources.Add(TerminalServerReaderDataSource)

                ReportViewer1.LocalReport.ReportEmbeddedResource = "frmReport.RptTerminalServerReader.rdlc"
                TerminalServerBindingSource.DataSource = VelraVikDataSet.TerminalServer
                Me.Text = "Report : Terminal Server"

                ReportViewer1.RefreshReport()

                Me.Show()

            End If

        Catch ex As Exception
            ' An exception is only logged, so the form stays neither shown nor closed.
            LOG.WriteErrLog(0, "frmReportViewer - TerminalServerReaderReport : " & ex.Message)

        Finally
            db.Close()

        End Try
    End Sub

    ''' <summary>
    ''' Reads the code as hexadecimal: "A1" gives 161 and "0A" gives 10, but "10" gives 16, which no
    ''' case maps. Unmapped codes return Nothing, and text that is not valid hex makes Convert throw
    ''' into the caller's Catch.
    ''' </summary>
    Private Function GetControllerType(ByVal Type As String) As String
        Dim CtrlType As String = Nothing

        ' Assigning the Integer back to the String parameter stores its decimal text, and CInt
        ' below converts that text back to a number for the Select.
        Type = Convert.ToInt32(Type, 16)

        Select Case CInt(Type)
            Case 1
                CtrlType = "DAC100"
            Case 2
                CtrlType = "DAC200"
            Case 3
                CtrlType = "CPA300"
            Case 4
                CtrlType = "LFT500"
            Case 5
                CtrlType = "DAC270"
            Case 6
                CtrlType = "CPA370"
            Case 7
                CtrlType = "LAC570"
            Case 8
                CtrlType = "IPD-1200:"
            Case 9
                CtrlType = "IPC-1300"
            Case 10
                CtrlType = "IPL-1500"
            Case 161
                CtrlType = "MFD200"
            Case 162
                CtrlType = "MFC300"
            Case 163
                CtrlType = "MFL500"
        End Select

        Return CtrlType

    End Function

    ''' <summary>
    ''' Unlike GetControllerType, the code is read as decimal. Values other than 1, 2 or 3 return
    ''' Nothing, and text that is not numeric makes CInt throw.
    ''' </summary>
    Private Function GetCommType(ByVal Type As String) As String
        Dim CommType As String = Nothing

        Select Case CInt(Type)
            Case 1
                CommType = "COM Port"
            Case 2
                CommType = "Terminal Server"
            Case 3
                CommType = "LAN/TCP"
        End Select

        Return CommType
    End Function

    ''' <summary>
    ''' Maps 0 to "Enable" and 1 to "Disable". GetStatus1 uses the opposite mapping, so the columns
    ''' the reader report sends to each function must not be swapped.
    ''' </summary>
    Private Function GetStatus0(ByVal Type As String) As String
        Dim StatusType As String = Nothing

        Select Case CInt(Type)
            Case 0
                StatusType = "Enable"
            Case 1
                StatusType = "Disable"
        End Select

        Return StatusType
    End Function

    ''' <summary>
    ''' The reverse of GetStatus0: 0 gives "Disable" and 1 gives "Enable". Any other value returns
    ''' Nothing.
    ''' </summary>
    Private Function GetStatus1(ByVal Type As String) As String
        Dim StatusType As String = Nothing

        Select Case CInt(Type)
            Case 0
                StatusType = "Disable"
            Case 1
                StatusType = "Enable"
        End Select

        Return StatusType
    End Function

    ''' <summary>
    ''' Compares text, not numbers, so only exactly "0" or "1" match. "00" or "1.0" return Nothing,
    ''' although the caller's Trim has already removed surrounding spaces.
    ''' </summary>
    Private Function GetKeypadType(ByVal Type As String) As String
        Dim KeypadType As String = Nothing

        Select Case Type
            Case "0"
                KeypadType = "default(Intego)"
            Case "1"
                KeypadType = "Rosslare AY-D19M"
        End Select

        Return KeypadType
    End Function

End Class
