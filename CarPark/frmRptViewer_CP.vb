' Builds one of three car park reports in a form that stays hidden until the report is ready. The
' Shown handler hides the window and, based on WhichReport, calls one report method with RptQuery.
' Each report method points the database object at DBPath and fills a table of VelraVikDataSet. It
' then rewrites every cell in place using the date, time, transaction and name helpers, binds the
' table to ReportViewer1 through a ReportDataSource and calls Show. Callers set DBPath, RptQuery
' and WhichReport before the form is shown, and the C* fields as well for the cards report. A
' failed report query or an exception sets DialogResult to Abort and closes the form.
Imports System
Imports System.Data
Imports Microsoft.Reporting.WinForms
Imports Db_Class
Imports cLogs

''' <summary>
''' Report window that stays hidden while it loads. WhichReport picks one of three reports; each one
''' fills a table in VelraVikDataSet, reformats its rows in place, binds it to
''' ReportViewer1 and only then shows the form.
''' </summary>
Public Class frmRptViewer_CP
    ''' <summary>
    ''' Shared database object used by all three report methods. Each method sets DBServer on it
    ''' before querying. The Finally blocks of CP_CardsReport and CP_ActivityReport close it, and so
    ''' does the Finally block of GetName.
    ''' </summary>
    Private SQL As New clsDB.clsDatabase
    Private LOG As New clsLogs.clsLogs
    ''' <summary>
    ''' Caption used for every message box this form shows.
    ''' </summary>
    Private FrmTitle As String = "MAIS 2 Client"

    ''' <summary>
    ''' Query handed unchanged to the selected report method; its column order must match the
    ''' positions that the formatting loops expect.
    ''' </summary>
    Public RptQuery As String
    Public DBPath As String
    ''' <summary>
    ''' Besides 1 and 2, the value 3 selects CP_IncompProcDataReport.
    ''' </summary>
    Public WhichReport As Integer '1 - CP card report, 2 CP Activity Report
    ''' <summary>
    ''' CPersonnel, CStaff, CDepartment and CPosition are written only by CP_CardsReport, into
    ''' columns 0, 1, 2 and 3 of CPTagResource in that order.
    ''' </summary>
    Public CPersonnel As String '1 - include personnel cobo, =1-Yes,0-No
    Public CStaff As String  '2 - the selected staff
    Public CPosition As String  '3 - the selected position
    Public CDepartment As String '4 - the selected department
    Public CName As String

    'Processes CP data
    Public Sub CP_CardsReport(ByVal sQuery As String)

        ' DBPath must be set before the call, because the query runs against whatever server this
        ' assigns.
        SQL.DBServer = DBPath
        Try

            Dim CP_ARS As ReportDataSource = New ReportDataSource
            Dim CP_ARSTag As ReportDataSource = New ReportDataSource


            ' On failure the sub shows a message, logs the query, aborts and closes the form. The
            ' Finally block still runs on Exit Sub and closes SQL.
            If SQL.ExecuteSQLTable(sQuery, VelraVikDataSet.CP_CardRpt.DataSet) = False Then
                MsgBox("Unable to query car park cards data from the database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(0, "frmRptViewer - CP_CardsReport : Failed to retrieve info from CP_Card  table <" & sQuery & ">")
                Me.DialogResult = DialogResult.Abort
                Me.Close()
                Exit Sub
            End If

            ' Merge copies the rows of the dataset's last table into the typed CP_CardRpt table.
            ' The code takes the query result from that last position.
            VelraVikDataSet.CP_CardRpt.DataSet.Tables("CP_CardRpt").Merge(VelraVikDataSet.CP_CardRpt.DataSet.Tables(VelraVikDataSet.Tables.Count - 1))

            With VelraVikDataSet.CP_CardRpt.DataSet.Tables("CP_CardRpt")
                If .Rows.Count > 0 Then
                    Dim i As Integer
                    Dim iField As Integer

                    ' Walks every row and every column. Only the columns chosen by index are
                    ' reformatted; every other cell is just trimmed.
                    For i = 0 To .Rows.Count - 1
                        For iField = 0 To .Columns.Count - 1
                            ' Columns 1 and 2 hold yyyyMMdd text. GetFormatDateMonth rebuilds it
                            ' as day, month name and year separated by spaces, so a month part of
                            ' "03" prints as "Mar".
                            If iField = 1 Or iField = 2 Then
                                .Rows.Item(i).Item(iField) = GetFormatDateMonth(Trim(.Rows.Item(i).Item(iField)))
                            Else
                                .Rows.Item(i).Item(iField) = Trim(.Rows.Item(i).Item(iField))
                            End If
                        Next
                    Next
                End If
            End With

            'set variable values for Tag parameters
            VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows.Add(1)
            ' Rows.Add(1) stores 1 in the first column of a new row. These four lines then
            ' overwrite row 0 with the filter selections so the report can print them.
            VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows(0).Item(0) = Me.CPersonnel
            VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows(0).Item(1) = Me.CStaff
            VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows(0).Item(2) = Me.CDepartment
            VelraVikDataSet.CPTagResource.DataSet.Tables("CPTagResource").Rows(0).Item(3) = Me.CPosition

            ' The Name must match the dataset name used inside the embedded report definition, or
            ' the report finds no data. The binding source gets its DataSource on the lines after
            ' the resource is set, still before RefreshReport.
            CP_ARS.Name = "VelraVikDataSet_CP_CardRpt"
            CP_ARS.Value = Me.CP_CardRptBindingSource
            Me.ReportViewer1.LocalReport.DataSources.Add(CP_ARS)

            CP_ARSTag.Name = "VelraVikDataSet_CPTagResource"
            CP_ARSTag.Value = Me.CPTagBindingSource
            Me.ReportViewer1.LocalReport.DataSources.Add(CP_ARSTag)


            ' Resource path of the report definition embedded in the assembly, in namespace.file
            ' form.
            Me.ReportViewer1.LocalReport.ReportEmbeddedResource = "CarPark.rptCP_CardCust.rdlc"
            Me.CP_CardRptBindingSource.DataSource = Me.VelraVikDataSet.CP_CardRpt
            Me.CPTagBindingSource.DataSource = Me.VelraVikDataSet.CPTagResource
            Me.Text = "Report : Car Park Cards Report"

            ' Renders only now, after the tables have been rewritten and both data sources are
            ' attached.
            ReportViewer1.RefreshReport()

            ' Makes the form visible for the first time after the Shown handler hid it. The
            ' handler is already unhooked, so it does not run the report again.
            Me.Show()
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmRptViewer_CP - CP_CardsReport : " & ex.Message)
            MsgBox("Unable to load the car park cards report", MsgBoxStyle.Exclamation, FrmTitle)
            Me.DialogResult = DialogResult.Abort
            Me.Close()
        Finally
            SQL.Close()
        End Try
    End Sub

    'Processes CP data
    Public Sub CP_ActivityReport(ByVal sQuery As String)

        SQL.DBServer = DBPath
        Try
            Dim CP_ARS As ReportDataSource = New ReportDataSource
            ' Parallel arrays: Personnel(i) holds a staff number and PersonnelName(i) the matching
            ' name. They are used later to swap staff numbers in column 5 for names.
            Dim Personnel(1) As String
            Dim PersonnelName(1) As String
            Dim STRecord As New ArrayList
            ' Each returned record is one string of the form "StaffNo|Name". If this query fails
            ' the sub only logs and warns, and the report still runs without name lookup.
            If SQL.ExecuteSQLQuery("SELECT StaffNo, Name FROM Personnel", STRecord) = False Then
                MsgBox("Unable to get staff information", MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(0, "frmRptViewer - CP_ActivityReport : Failed to retrieve info from Personnel table <SELECT StaffNo, Name FROM Personnel>")
            Else
                If STRecord.Count > 0 Then
                    Personnel = New String(STRecord.Count) {}
                    PersonnelName = New String(STRecord.Count) {}
                    For i As Integer = 0 To STRecord.Count - 1
                        ' STR(0) is the staff number and STR(1) the name, split on the pipe with a
                        ' binary, case-sensitive comparison.
                        Dim STR() As String = Split(STRecord.Item(i), "|", , CompareMethod.Binary)
                        Personnel(i) = STR(0)
                        PersonnelName(i) = STR(1)
                    Next
                End If
            End If

            ' This query fills the dataset that owns CP_CardRpt. The next step takes the result
            ' from the last table of VelraVikDataSet, as the cards report does.
            If SQL.ExecuteSQLTable(sQuery, VelraVikDataSet.CP_CardRpt.DataSet) = False Then
                MsgBox("Unable to query car park activity data from the database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(0, "frmRptViewer - CP_ActivityReport : Failed to retrieve info from TransRecord table <" & sQuery & ">")
                Me.DialogResult = DialogResult.Abort
                Me.Close()
                Exit Sub
            End If

            VelraVikDataSet.CP_ActivityRpt.DataSet.Tables("CP_ActivityRpt").Merge(VelraVikDataSet.CP_ActivityRpt.DataSet.Tables(VelraVikDataSet.Tables.Count - 1))

            With VelraVikDataSet.CP_ActivityRpt.DataSet.Tables("CP_ActivityRpt")
                If .Rows.Count > 0 Then
                    Dim i As Integer
                    Dim iField As Integer
                    For i = 0 To .Rows.Count - 1
                        For iField = 0 To .Columns.Count - 1

                            ' Column 0 is yyyyMMdd text turned into dd-Mon-yyyy, so a month part
                            ' of "11" shows as "Nov" between hyphens.
                            If iField = 0 Then
                                .Rows.Item(i).Item(iField) = GetFormatDate(Trim(.Rows.Item(i).Item(iField)))
                            ElseIf iField = 1 Then
                                ' Column 1 joins the HHmm time with column 7's trimmed value, so
                                ' "0930" and "15" give "09:30:15". Column 7 is read here before
                                ' the loop reaches it and trims it.
                                .Rows.Item(i).Item(iField) = GetFormatTime(Trim(.Rows.Item(i).Item(iField))) & ":" & Trim(.Rows.Item(i).Item(7))
                            ElseIf iField = 3 Then
                                ' Column 3 holds the transaction code and column 4 its data. The
                                ' code is replaced by the readable name from GetTransaction.
                                Dim strTransType As String = GetTransaction(Trim(.Rows.Item(i).Item(iField)), Trim(.Rows.Item(i).Item(4)))
                                .Rows.Item(i).Item(iField) = strTransType
                                ' These device and alarm events carry no card or user, so columns
                                ' 4 and 5 are blanked. Because the loop runs left to right, column
                                ' 5 is cleared here before its own pass below.
                                If strTransType = "AC Fail" Or strTransType = "AC Back" Or strTransType = "Door Force Open Alarm" Or strTransType = "Push Button" _
                            Or strTransType = "Buffer Overwrite" Or strTransType = "Reset" Or strTransType = "Cold Start" Or strTransType = "Error Read" Or _
                            strTransType = "Zone Alarm" Or strTransType = "Interlock" Or strTransType = "Security On" Or strTransType = "Security Off" Or _
                            strTransType = "Zone 2 Alarm" Or strTransType = "Door Left Open Alarm" Then
                                    .Rows.Item(i).Item(4) = ""
                                    .Rows.Item(i).Item(5) = ""
                                End If
                            ElseIf iField = 5 Then
                                'Message to be displayed in the EVENT DESCRIPTION should have the username
                                Dim strTrType As String = Trim(.Rows.Item(i).Item(3))
                                ' By this point column 3 already holds the translated name, so
                                ' strTrType is a name such as "Pulse Lock Release", not a code. A
                                ' staff number found in Personnel is replaced by the name at the
                                ' same index.
                                If Array.IndexOf(Personnel, Trim(.Rows.Item(i).Item(iField))) >= 0 Then
                                    .Rows.Item(i).Item(iField) = PersonnelName(Array.IndexOf(Personnel, Trim(.Rows.Item(i).Item(iField))))
                                ElseIf InStr(strTrType, "Pulse Lock Release") > 0 Or InStr(strTrType, "Security") > 0 Or InStr(strTrType, "Card Database Checking") > 0 Or _
                                    (InStr(strTrType, "Anti-Passback") > 0 And strTrType <> "Anti-Passback Error") Then
                                    ' Covers pulse lock, security, card database checking and
                                    ' anti-passback events other than "Anti-Passback Error". For
                                    ' these, the value "ITGSYS" in column 5 is shown as "System".
                                    If Trim(.Rows.Item(i).Item(5)) = "ITGSYS" Then
                                        .Rows.Item(i).Item(5) = "System"
                                    Else
                                        .Rows.Item(i).Item(5) = Trim(.Rows.Item(i).Item(5))
                                    End If
                                    ' Anti-passback data of exactly 8 characters keeps its first
                                    ' 6, so "12345602" becomes "123456". For every other event in
                                    ' this branch column 4 is blanked.
                                    If InStr(strTrType, "Anti-Passback") > 0 And Trim(.Rows.Item(i).Item(4).ToString).Length = 8 Then
                                        .Rows.Item(i).Item(4) = Mid(Trim(.Rows.Item(i).Item(4)), 1, 6)
                                    Else
                                        .Rows.Item(i).Item(4) = ""
                                    End If
                                    ' Column 6 is cleared for every event in this branch.
                                    .Rows.Item(i).Item(6) = ""
                                Else
                                    ' An empty name means GetTransaction did not recognise the
                                    ' code. Such rows keep column 5, with "ITGSYS" shown as
                                    ' "System", and blank columns 4 and 6.
                                    If strTrType = "" Then
                                        If Trim(.Rows.Item(i).Item(5)) = "ITGSYS" Then
                                            .Rows.Item(i).Item(5) = "System"
                                        Else
                                            .Rows.Item(i).Item(5) = Trim(.Rows.Item(i).Item(5))
                                        End If
                                        .Rows.Item(i).Item(4) = ""
                                        .Rows.Item(i).Item(6) = ""
                                    Else
                                        ' A recognised event whose column 5 matched no staff
                                        ' number loses that value.
                                        .Rows.Item(i).Item(iField) = ""
                                    End If
                                End If
                            Else
                                ' DBNull is swapped for an empty string first so that Trim
                                ' receives a string value.
                                If .Rows.Item(i).Item(iField) Is DBNull.Value Then
                                    .Rows.Item(i).Item(iField) = ""
                                End If
                                .Rows.Item(i).Item(iField) = Trim(.Rows.Item(i).Item(iField))
                            End If
                        Next
                    Next
                End If
            End With

            CP_ARS.Name = "VelraVikDataSet_CP_ActivityRpt"
            CP_ARS.Value = Me.CP_ActivityRptBindingSource
            Me.ReportViewer1.LocalReport.DataSources.Add(CP_ARS)
            ' Needs the data source name set above to match the dataset name inside
            ' rptActivity.rdlc.
            Me.ReportViewer1.LocalReport.ReportEmbeddedResource = "CarPark.rptActivity.rdlc"
            Me.CP_ActivityRptBindingSource.DataSource = Me.VelraVikDataSet.CP_ActivityRpt
            Me.Text = "Report : Car Park Activity Report"

            ReportViewer1.RefreshReport()

            Me.Show()
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmRptViewer_CP - CP_ActivityReport : " & ex.Message)
            MsgBox("Unable to load the car park activity report", MsgBoxStyle.Exclamation, FrmTitle)
            Me.DialogResult = DialogResult.Abort
            Me.Close()
        Finally
            SQL.Close()
        End Try
    End Sub

    Private Sub frmRptViewer_CP_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Hide first so the empty window is not visible while the query and formatting run. Only a
        ' successful load calls Show. Mono raises Shown again on every Show after Hide, so the
        ' handler unhooks itself to run the report once.
        RemoveHandler Me.Shown, AddressOf frmRptViewer_CP_Shown
        Me.Hide()
        ' Any other WhichReport value runs no report, and the form stays hidden because nothing
        ' calls Show.
        Select Case WhichReport
            Case 1 : Me.CP_CardsReport(RptQuery)
            Case 2 : Me.CP_ActivityReport(RptQuery)
            Case 3 : Me.CP_IncompProcDataReport(RptQuery)
        End Select
    End Sub

    ''' <summary>
    ''' Expects yyyyMMdd text. It takes characters 7-8 as the day, 5-6 as the month number and 1-4
    ''' as the year, and joins them with hyphens.
    ''' </summary>
    Private Function GetFormatDate(ByVal sDate As String) As String
        GetFormatDate = Mid(sDate, 7, 2) & "-" & GetMonthString(Mid(sDate, 5, 2)) & "-" & Mid(sDate, 1, 4)
    End Function

    ''' <summary>
    ''' Same split as GetFormatDate but joined with spaces. It is declared without As, so it returns
    ''' the string as Object.
    ''' </summary>
    Private Function GetFormatDateMonth(ByVal sDate As String)
        GetFormatDateMonth = Mid(sDate, 7, 2) & " " & GetMonthString(Mid(sDate, 5, 2)) & " " & Mid(sDate, 1, 4)
    End Function

    Private Function GetMonthString(ByVal sMth As String) As String
        ' Index 0 is an empty string so that month numbers 1 to 12 index directly. Non-numeric
        ' text makes CInt throw, and 13 or more throws on the array index; either case ends in the
        ' calling report's Catch.
        Dim sMonthAry() As String = {"", "Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
        GetMonthString = sMonthAry(CInt(sMth))
    End Function

    Private Function GetFormatTime(ByVal sTime As String) As String
        ' Splits HHmm text into hours and minutes. Mid returns shorter pieces instead of throwing
        ' when the text is short.
        GetFormatTime = Mid(sTime, 1, 2) & ":" & Mid(sTime, 3, 2)
    End Function

    ''' <summary>
    ''' Turns a controller transaction code plus its data field into display text. Unknown codes and
    ''' unknown A4 data return an empty string, which CP_ActivityReport tests for.
    ''' </summary>
    Private Function GetTransaction(ByVal TransType As String, ByVal Data As String) As String
        Dim strTransName As String = ""
        ' Numeric codes go through CInt so leading zeros drop; for example "07" becomes "7" and
        ' matches the Case for 7.
        If IsNumeric(TransType) Then
            TransType = CStr(CInt(TransType))
        End If
        Select Case TransType
            Case 1 : strTransName = "Valid IN"
            Case 2 : strTransName = "Valid OUT"
            Case 3 : strTransName = "Invalid In"
            Case 4 : strTransName = "Invalid Out"
            Case 5 : strTransName = "Valid PIN"
            Case 6 : strTransName = "Invalid PIN"
            Case 7 : strTransName = "Door Force Open Alarm"
            Case 8 : strTransName = "Door Left Open Alarm"
            Case 9 : strTransName = "Push Button"
            Case 10 : strTransName = "Buffer Overwrite"
            Case 11 : strTransName = "Add Card"
            Case 12 : strTransName = "Delete Card"
            Case 13 : strTransName = "Reset"
            Case 14 : strTransName = "Cold Start"
            Case 15 : strTransName = "Wrong Timezone"
            Case 16 : strTransName = "Anti-Passback Error"
            Case 17 : strTransName = "Wrong Customer Code"
            Case 18 : strTransName = "Error Read"
            Case 19 : strTransName = "Zone Alarm"
            Case 20 : strTransName = "Duress Alarm"
            Case 21 : strTransName = "Security On"
            Case 22 : strTransName = "Security Off"
            Case 23 : strTransName = "Interlock"
            Case 24 : strTransName = "Zone 2 Alarm"
            Case 25 : strTransName = "AC Fail"
            Case 26 : strTransName = "AC Back"
            Case 27 : strTransName = "Card Expired"
            Case "A1" : strTransName = "Pulse Lock Release"
            Case "A2" : strTransName = "Pulse Lock Release 2"
            Case "A3"
                ' For A3, data "00" means checking is on; any other value, including an empty one,
                ' means off.
                If Data = "00" Then
                    strTransName = "Card Database Checking On"
                Else
                    strTransName = "Card Database Checking Off"
                End If
            Case "A4"
                ' An 8-character A4 data field is reduced to its last two characters, so data
                ' ending in "02" maps to "Update Card Anti-Passback Out".
                If Data.Length = 8 Then
                    Data = Mid(Data, 7, 2)
                End If
                Select Case Data
                    Case "00" : strTransName = "Reset Card Anti-Passback"
                    Case "01" : strTransName = "Update Card Anti-Passback In"
                    Case "02" : strTransName = "Update Card Anti-Passback Out"
                    Case "03" : strTransName = "Update Card Skip Anti-Passback"
                    Case "04" : strTransName = "Fail Reset Card Anti-Passback"
                    Case "05" : strTransName = "Fail Update Card Anti-Passback In"
                    Case "06" : strTransName = "Fail Update Card Anti-Passback Out"
                    Case "07" : strTransName = "Fail Update Card Skip Anti-Passback"
                    Case Else : strTransName = ""
                End Select
            Case Else : strTransName = ""
        End Select
        Return strTransName
    End Function

    'This function will use to retrieve the username of personnel
    Private Function GetName(ByVal sUser As String) As String
        Dim SQLRecord As New ArrayList
        ' Runs on its own database object, so the form's shared SQL object is not reused for the
        ' lookup. CP_IncompProcDataReport calls this once per row, so each row costs one query.
        Dim SQL_New As New clsDB.clsDatabase
        SQL_New.DBServer = DBPath
        Dim sSQL As String = "SELECT Name FROM Personnel WHERE StaffNo = '" & Replace(sUser, "'", "''") & "'"
        Dim sStaff As String = ""
        Try
            If SQL_New.ExecuteSQLQuery(sSQL, SQLRecord) = False Then
                MsgBox("Unable to retrieve staff name from database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(0, "frmRptViewer - GetName : Failed to retrieve info from Personnel table <" & sSQL & ">")
                Return ""
            End If

            If SQLRecord.Count > 0 Then
                Dim STR() As String = Split(SQLRecord.Item(0), "|", , CompareMethod.Binary)
                sStaff = Trim(STR(0))
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmRptViewer_CP - GetName : " & ex.Message)
        Finally
            ' Closes the form's shared SQL object, not SQL_New.
            SQL.Close()
        End Try
        Return sStaff
    End Function

    'this function will convert 0 , 1 into complete , incomplete
    Private Function GetStatusConvert(ByVal sStatus As String) As String
        ' Only the exact text "0" counts as Complete. Anything else, including an empty string,
        ' reports Incomplete.
        If sStatus = "0" Then
            sStatus = "Complete"
        Else
            sStatus = "Incomplete"
        End If
        Return sStatus
    End Function

    'Processes CP_IncomProcdata
    Public Sub CP_IncompProcDataReport(ByVal sQuery As String)
        Dim CP_ARS As ReportDataSource = New ReportDataSource
        Dim SQL_New As New clsDB.clsDatabase
        ' The report query runs on the shared SQL object, while the Finally block closes SQL_New.
        SQL.DBServer = DBPath
        Dim STRecord As New ArrayList
        Try

            If SQL.ExecuteSQLTable(sQuery, VelraVikDataSet.CP_IncompProcData.DataSet) = False Then
                MsgBox("Unable to query CP_IncompProcdata info from the database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(0, "frmRptViewer_CP - CP_IncompProcDataReport : Failed to retrieve info from CP_IncompProcData table <" & sQuery & ">")
                Me.DialogResult = DialogResult.Abort
                Me.Close()
                Exit Sub
            End If

            ' As in the other reports, the rows are taken from the dataset's last table and merged
            ' into the typed CP_IncompProcData table.
            VelraVikDataSet.CP_IncompProcData.DataSet.Tables("CP_IncompProcData").Merge(VelraVikDataSet.CP_IncompProcData.DataSet.Tables(VelraVikDataSet.Tables.Count - 1))

            With VelraVikDataSet.CP_IncompProcData.DataSet.Tables("CP_IncompProcData")
                If .Rows.Count > 0 Then
                    Dim i As Integer
                    Dim iField As Integer
                    For i = 0 To .Rows.Count - 1
                        For iField = 0 To .Columns.Count - 1
                            If iField = 0 Then
                                .Rows.Item(i).Item(iField) = GetFormatDate(Trim(.Rows.Item(i).Item(iField)))
                            ElseIf iField = 2 Then
                                ' Column 2 holds a staff number that is replaced by the name from
                                ' GetName. An unknown number leaves the cell empty.
                                .Rows.Item(i).Item(iField) = Trim(GetName(Trim(.Rows.Item(i).Item(iField))))
                            ElseIf iField = 4 Or iField = 5 Then
                                Dim strETime As String = ""
                                ' Columns 4 and 5 hold a two-character prefix followed by HHmmss.
                                ' The prefixes "00" and "01" both format the time, and "01" adds a
                                ' trailing space, so "01083015" becomes "08:30:15 ".
                                strETime = Mid(Trim(.Rows.Item(i).Item(iField)), 1, 2)
                                If strETime = "00" Then
                                    .Rows.Item(i).Item(iField) = Mid(Trim(.Rows.Item(i).Item(iField)), 3, 2) & ":" & Mid(Trim(.Rows.Item(i).Item(iField)), 5, 2) & ":" & Mid(Trim(.Rows.Item(i).Item(iField)), 7, 2)
                                ElseIf strETime = "01" Then
                                    .Rows.Item(i).Item(iField) = Mid(Trim(.Rows.Item(i).Item(iField)), 3, 2) & ":" & Mid(Trim(.Rows.Item(i).Item(iField)), 5, 2) & ":" & Mid(Trim(.Rows.Item(i).Item(iField)), 7, 2) & " "
                                ElseIf strETime = "" Then
                                    ' An empty value is shown as "-". A value with any other
                                    ' prefix is left exactly as stored, without even a trim.
                                    .Rows.Item(i).Item(iField) = "-"
                                End If
                            ElseIf iField = 6 Then
                                ' Column 6 holds the status flag, printed as Complete or
                                ' Incomplete.
                                .Rows.Item(i).Item(iField) = Trim(GetStatusConvert(Trim(.Rows.Item(i).Item(iField))))
                            Else
                                .Rows.Item(i).Item(iField) = Trim(.Rows.Item(i).Item(iField))
                            End If
                        Next
                        If i = .Rows.Count - 1 Then
                            Exit For
                        End If
                    Next
                End If
            End With

            CP_ARS.Name = "VelraVikDataSet_CP_IncompProcData"
            CP_ARS.Value = Me.CP_IncompProcDataBindingSource
            Me.ReportViewer1.LocalReport.DataSources.Add(CP_ARS)
            ' Uses the data source name set above, which must match the dataset name inside
            ' CP_IncompProcData.rdlc.
            Me.ReportViewer1.LocalReport.ReportEmbeddedResource = "CarPark.CP_IncompProcData.rdlc"
            Me.CP_IncompProcDataBindingSource.DataSource = Me.VelraVikDataSet.CP_IncompProcData
            Me.Text = "Report : CP_IncompProcData Report"

            ReportViewer1.RefreshReport()

            Me.Show()
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmRptViewer_CP - CP_IncompProcDataReport : " & ex.Message)
            MsgBox("Unable to load the CP_IncompProcData report", MsgBoxStyle.Exclamation, FrmTitle)
            Me.DialogResult = DialogResult.Abort
            Me.Close()
        Finally
            SQL_New.Close()
        End Try
    End Sub

End Class
