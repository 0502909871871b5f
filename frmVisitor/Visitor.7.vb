' Drives the visitor-records report filter on the Visitor form. Paired start and end controls are
' kept in order, the start and end combo boxes are filled with distinct values from
' Visitor_Records, and GenerateRecordsQuery builds a SQL string into the shared QueryString field
' from whichever filters are ticked. LoadVisitorRecordRpt has to run before the query is built,
' because the card, name, lift and door filters read SelectedItem from combos that only get their
' items there. Each populate method opens its own clsDatabase on DBPath and closes it in Finally.
' The toolbar handlers open a modal report viewer, handing it DBPath, arrModule and a report
' selector.
Imports System.Globalization
Imports clsLogs
Imports frmReport

Imports clsDB

Partial Public Class Visitor
    Inherits System.Windows.Forms.Form

#Region "Global Variables Declaration"

    'Public Database Path

    '<Form Title (Disaply Control DateTime)>
    '</Form Title (Disaply Control DateTime)>

    '<Form Privilege>
    '</Form Privilege>

#End Region

    'Declare a sub to communicate with Main Form
    Public Delegate Sub SendCmdDelegate(ByVal str As String)

#Region "Control Events"

    ''' <summary>
    ''' One handler serves four checkboxes and branches on sender.name, which is a late-bound lookup
    ''' on Object. Each checkbox enables or disables both the start and end combo of its own pair
    ''' together, so an unticked filter's range cannot be edited. The time, expiry date, return date
    ''' and return time checkboxes are not wired to this handler.
    ''' </summary>
    Private Sub chkVSRec_CardNo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkVSRec_Name.CheckedChanged, chkVSRec_LiftAcc.CheckedChanged, chkVSRec_CardNo.CheckedChanged, chkVSRec_DoorAcc.CheckedChanged
        Select Case sender.name
            Case "chkVSRec_CardNo"
                cbbVSRec_CardNoS.Enabled = chkVSRec_CardNo.Checked
                cbbVSRec_CardNoE.Enabled = chkVSRec_CardNo.Checked

            Case "chkVSRec_DoorAcc"
                cbbVSRec_DoorAccS.Enabled = chkVSRec_DoorAcc.Checked
                cbbVSRec_DoorAccE.Enabled = chkVSRec_DoorAcc.Checked

            Case "chkVSRec_LiftAcc"
                cbbVSRec_LiftAccS.Enabled = chkVSRec_LiftAcc.Checked
                cbbVSRec_LiftAccE.Enabled = chkVSRec_LiftAcc.Checked

            Case "chkVSRec_Name"
                cbbVSRec_NameS.Enabled = chkVSRec_Name.Checked
                cbbVSRec_NameE.Enabled = chkVSRec_Name.Checked
        End Select
    End Sub

    ''' <summary>
    ''' Keeps each start/end picker pair ordered. Moving a start past its end drags the end forward,
    ''' and moving an end before its start drags the start back. Example: if the start is moved two
    ''' days beyond the end, the end is set to that same value. Setting the other picker raises
    ''' ValueChanged again for it, but the values are then equal, so the comparison fails and
    ''' nothing further changes. For the time pickers the whole DateTime is compared, date part
    ''' included, while the query uses only HHmm.
    ''' </summary>
    Private Sub dtpVSRec_DateS_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpVSRec_DateE.ValueChanged, dtpVSRec_DateS.ValueChanged, dtpVSRec_TimeE.ValueChanged, dtpVSRec_TimeS.ValueChanged, dtpVSRec_RetTimeE.ValueChanged, dtpVSRec_RetTimeS.ValueChanged, dtpVSRec_RetDateE.ValueChanged, dtpVSRec_RetDateS.ValueChanged, dtpVSRec_ExpDateE.ValueChanged, dtpVSRec_ExpDateS.ValueChanged
        Dim DTFormat As DateTimeFormatInfo = New CultureInfo("en-US", False).DateTimeFormat

        Select Case sender.name
            Case "dtpVSRec_DateS"
                If DateTime.Compare(dtpVSRec_DateS.Value, dtpVSRec_DateE.Value) > 0 Then dtpVSRec_DateE.Value = dtpVSRec_DateS.Value

            Case "dtpVSRec_DateE"
                If DateTime.Compare(dtpVSRec_DateE.Value, dtpVSRec_DateS.Value) < 0 Then dtpVSRec_DateS.Value = dtpVSRec_DateE.Value

            Case "dtpVSRec_TimeS"
                If DateTime.Compare(dtpVSRec_TimeS.Value, dtpVSRec_TimeE.Value) > 0 Then dtpVSRec_TimeE.Value = dtpVSRec_TimeS.Value

            Case "dtpVSRec_TimeE"
                If DateTime.Compare(dtpVSRec_TimeE.Value, dtpVSRec_TimeS.Value) < 0 Then dtpVSRec_TimeS.Value = dtpVSRec_TimeE.Value

            Case "dtpVSRec_ExpDateS"
                If DateTime.Compare(dtpVSRec_ExpDateS.Value, dtpVSRec_ExpDateE.Value) > 0 Then dtpVSRec_ExpDateE.Value = dtpVSRec_ExpDateS.Value

            Case "dtpVSRec_ExpDateE"
                If DateTime.Compare(dtpVSRec_ExpDateE.Value, dtpVSRec_ExpDateS.Value) < 0 Then dtpVSRec_ExpDateS.Value = dtpVSRec_ExpDateE.Value

            Case "dtpVSRec_RetDateS"
                If DateTime.Compare(dtpVSRec_RetDateS.Value, dtpVSRec_RetDateE.Value) > 0 Then dtpVSRec_RetDateE.Value = dtpVSRec_RetDateS.Value

            Case "dtpVSRec_RetDateE"
                If DateTime.Compare(dtpVSRec_RetDateE.Value, dtpVSRec_RetDateS.Value) < 0 Then dtpVSRec_RetDateS.Value = dtpVSRec_RetDateE.Value

            Case "dtpVSRec_RetTimeS"
                If DateTime.Compare(dtpVSRec_RetTimeS.Value, dtpVSRec_RetTimeE.Value) > 0 Then dtpVSRec_RetTimeE.Value = dtpVSRec_RetTimeS.Value

            Case "dtpVSRec_RetTimeE"
                If DateTime.Compare(dtpVSRec_RetTimeE.Value, dtpVSRec_RetTimeS.Value) < 0 Then dtpVSRec_RetTimeS.Value = dtpVSRec_RetTimeE.Value
        End Select
    End Sub

    ''' <summary>
    ''' Applies the same ordering rule to combo indices. Both combos of a pair hold the same sorted
    ''' list, so index order matches value order. Example: CardNoE is at index 2 and the user picks
    ''' index 5 in CardNoS, so 5 &gt; 2 and CardNoE is moved to 5. That assignment re-enters this
    ''' handler with equal indices and stops there.
    ''' </summary>
    Private Sub cbbVSRec_CardNoS_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbbVSRec_LiftAccS.SelectedIndexChanged, cbbVSRec_NameE.SelectedIndexChanged, cbbVSRec_NameS.SelectedIndexChanged, cbbVSRec_CardNoE.SelectedIndexChanged, cbbVSRec_CardNoS.SelectedIndexChanged, cbbVSRec_DoorAccE.SelectedIndexChanged, cbbVSRec_DoorAccS.SelectedIndexChanged, cbbVSRec_LiftAccE.SelectedIndexChanged
        Select Case sender.name
            Case "cbbVSRec_CardNoS"
                If cbbVSRec_CardNoS.SelectedIndex > cbbVSRec_CardNoE.SelectedIndex Then cbbVSRec_CardNoE.SelectedIndex = cbbVSRec_CardNoS.SelectedIndex

            Case "cbbVSRec_CardNoE"
                If cbbVSRec_CardNoE.SelectedIndex < cbbVSRec_CardNoS.SelectedIndex Then cbbVSRec_CardNoS.SelectedIndex = cbbVSRec_CardNoE.SelectedIndex

            Case "cbbVSRec_NameS"
                If cbbVSRec_NameS.SelectedIndex > cbbVSRec_NameE.SelectedIndex Then cbbVSRec_NameE.SelectedIndex = cbbVSRec_NameS.SelectedIndex

            Case "cbbVSRec_NameE"
                If cbbVSRec_NameE.SelectedIndex < cbbVSRec_NameS.SelectedIndex Then cbbVSRec_NameS.SelectedIndex = cbbVSRec_NameE.SelectedIndex

            Case "cbbVSRec_LiftAccS"
                If cbbVSRec_LiftAccS.SelectedIndex > cbbVSRec_LiftAccE.SelectedIndex Then cbbVSRec_LiftAccE.SelectedIndex = cbbVSRec_LiftAccS.SelectedIndex

            Case "cbbVSRec_LiftAccE"
                If cbbVSRec_LiftAccE.SelectedIndex < cbbVSRec_LiftAccS.SelectedIndex Then cbbVSRec_LiftAccS.SelectedIndex = cbbVSRec_LiftAccE.SelectedIndex

            Case "cbbVSRec_DoorAccS"
                If cbbVSRec_DoorAccS.SelectedIndex > cbbVSRec_DoorAccE.SelectedIndex Then cbbVSRec_DoorAccE.SelectedIndex = cbbVSRec_DoorAccS.SelectedIndex

            Case "cbbVSRec_DoorAccE"
                If cbbVSRec_DoorAccE.SelectedIndex < cbbVSRec_DoorAccS.SelectedIndex Then cbbVSRec_DoorAccS.SelectedIndex = cbbVSRec_DoorAccE.SelectedIndex
        End Select
    End Sub

#End Region

#Region "Report Related Procedures"

    '********************************************
    'Name:      LoadVisitorRecordRpt
    'Inputs:    None
    'Return:    None
    'Descript:  Populate the controls
    'Date:      2014-10-06
    'Remark:    None
    '********************************************
    Private Sub LoadVisitorRecordRpt()
        ' Each populate call catches and reports its own failures, so a failed query for one
        ' column does not stop the remaining combos from loading.
        PopulateVisitorCardNo()
        PopulateVisitorName()
        PopulateVisitorLiftAcc()
        PopulateVisitorTimeAcc()

    End Sub

    '********************************************
    'Name:      PopulateVisitorCardNo
    'Inputs:    None
    'Return:    None
    'Descript:  Populate the cbboxes
    'Date:      2014-12-03
    'Remark:    None
    '********************************************
    Private Sub PopulateVisitorCardNo()
        Dim db As clsDatabase
        Dim Ret As Boolean
        Dim SQLstr As String
        Dim arrResult As ArrayList
        Dim str() As String

        ' Every populate method uses a fresh connection object pointed at the form's DBPath and
        ' closes it in its own Finally block.
        db = New clsDatabase
        db.DBServer = DBPath

        SQLstr = "SELECT DISTINCT CardNo FROM Visitor_Records ORDER BY CardNo"
        arrResult = New ArrayList

        Try
            ' The loop below treats each arrResult entry as one row string and uses its first
            ' "|"-separated field as the column value.
            Ret = db.ExecuteSQLQuery(SQLstr, arrResult)

            If Ret = False Then
                ' On a failed query the user sees a message and the SQL text is logged. Exit Sub
                ' still passes through Finally, so db.Close runs.
                MsgBox("Unable to retrieve visitor card number from the database.", vbCritical, FrmTitle)
                LOG.WriteErrLog(ErrorCode.Log_SQLExecutedFailed, "Visitor - PopulateVisitorCardNo : Failed to retrieve info from Visitor_Records table <" & SQLstr & ">")
                Exit Sub
            End If

            ' An empty result leaves both combos without items and with SelectedIndex -1. If their
            ' filter is later ticked, the query builder gets Nothing from SelectedItem.
            If arrResult.Count > 0 Then
                For i As Integer = 0 To arrResult.Count - 1
                    str = Split(arrResult(i), "|")
                    ' Start and end combos receive identical lists in the database's sort order,
                    ' which the index-based ordering handler relies on. Items are appended without
                    ' clearing, so the lists are built once per load.
                    cbbVSRec_CardNoS.Items.Add(str(0).Trim)
                    cbbVSRec_CardNoE.Items.Add(str(0).Trim)
                Next

                ' Setting the start to 0 fires the ordering handler while the end is still -1.
                ' Because 0 > -1, the handler moves the end to 0 before the next line sets it
                ' again. Both combos start on the first value.
                cbbVSRec_CardNoS.SelectedIndex = 0
                cbbVSRec_CardNoE.SelectedIndex = 0
            End If

        Catch ex As Exception
            ' Unexpected exceptions are only logged, with no message box, unlike the failed-query
            ' path above.
            LOG.WriteErrLog(ErrorCode.Err_CatchError, "Visitor - PopulateVisitorCardNo : " & ex.Message)
        Finally
            ' Runs on every path, including the early Exit Sub and the Catch.
            db.Close()
        End Try
    End Sub

    '********************************************
    'Name:      PopulateVisitorName
    'Inputs:    None
    'Return:    None
    'Descript:  Populate the cbboxes
    'Date:      2014-12-03
    'Remark:    None
    '********************************************
    Private Sub PopulateVisitorName()
        Dim db As clsDatabase
        Dim Ret As Boolean
        Dim SQLstr As String
        Dim arrResult As ArrayList
        Dim str() As String

        db = New clsDatabase
        db.DBServer = DBPath

        ' Follows the card number pattern, selecting distinct visitor names in name order for the
        ' name range combos.
        SQLstr = "SELECT DISTINCT Name FROM Visitor_Records ORDER BY Name"
        arrResult = New ArrayList

        Try
            Ret = db.ExecuteSQLQuery(SQLstr, arrResult)

            If Ret = False Then
                MsgBox("Unable to retrieve visitor name from the database.", vbCritical, FrmTitle)
                LOG.WriteErrLog(ErrorCode.Log_SQLExecutedFailed, "Visitor - PopulateVisitorName : Failed to retrieve info from Visitor_Records table <" & SQLstr & ">")
                Exit Sub
            End If

            If arrResult.Count > 0 Then
                For i As Integer = 0 To arrResult.Count - 1
                    str = Split(arrResult(i), "|")
                    cbbVSRec_NameS.Items.Add(str(0).Trim)
                    cbbVSRec_NameE.Items.Add(str(0).Trim)
                Next

                cbbVSRec_NameS.SelectedIndex = 0
                cbbVSRec_NameE.SelectedIndex = 0
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorCode.Err_CatchError, "Visitor - PopulateVisitorName : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    '********************************************
    'Name:      PopulateVisitorLiftAcc
    'Inputs:    None
    'Return:    None
    'Descript:  Populate the cbboxes
    'Date:      2014-10-06
    'Remark:    None
    '********************************************
    Private Sub PopulateVisitorLiftAcc()
        Dim db As clsDatabase
        Dim Ret As Boolean
        Dim SQLstr As String
        Dim arrResult As ArrayList
        Dim str() As String

        db = New clsDatabase
        db.DBServer = DBPath

        ' Follows the same pattern for distinct lift access tags, which fill the lift access range
        ' combos.
        SQLstr = "SELECT DISTINCT LiftAccTag FROM Visitor_Records ORDER BY LiftAccTag"
        arrResult = New ArrayList

        Try
            Ret = db.ExecuteSQLQuery(SQLstr, arrResult)

            If Ret = False Then
                MsgBox("Unable to retrieve visitor lift accessibility tag from the database.", vbCritical, FrmTitle)
                LOG.WriteErrLog(ErrorCode.Log_SQLExecutedFailed, "Visitor - PopulateVisitorLiftAcc : Failed to retrieve info from Visitor_Records table <" & SQLstr & ">")
                Exit Sub
            End If

            If arrResult.Count > 0 Then
                For i As Integer = 0 To arrResult.Count - 1
                    str = Split(arrResult(i), "|")
                    cbbVSRec_LiftAccS.Items.Add(str(0).Trim)
                    cbbVSRec_LiftAccE.Items.Add(str(0).Trim)
                Next

                cbbVSRec_LiftAccS.SelectedIndex = 0
                cbbVSRec_LiftAccE.SelectedIndex = 0
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorCode.Err_CatchError, "Visitor - PopulateVisitorLiftAcc : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    '********************************************
    'Name:      PopulateVisitorTimeAcc
    'Inputs:    None
    'Return:    None
    'Descript:  Populate the cbboxes
    'Date:      2014-10-06
    'Remark:    None
    '********************************************
    Private Sub PopulateVisitorTimeAcc()
        Dim db As clsDatabase
        Dim Ret As Boolean
        Dim SQLstr As String
        Dim arrResult As ArrayList
        Dim str() As String

        db = New clsDatabase
        db.DBServer = DBPath

        ' Queries DoorAccTag and fills the DoorAcc range combos, following the same pattern as the
        ' other populate methods.
        SQLstr = "SELECT DISTINCT DoorAccTag FROM Visitor_Records ORDER BY DoorAccTag"
        arrResult = New ArrayList

        Try
            Ret = db.ExecuteSQLQuery(SQLstr, arrResult)

            If Ret = False Then
                MsgBox("Unable to retrieve visitor time accessibility tag from the database.", vbCritical, FrmTitle)
                LOG.WriteErrLog(ErrorCode.Log_SQLExecutedFailed, "Visitor - PopulateVisitorTimeAcc : Failed to retrieve info from Visitor_Records table <" & SQLstr & ">")
                Exit Sub
            End If

            If arrResult.Count > 0 Then
                For i As Integer = 0 To arrResult.Count - 1
                    str = Split(arrResult(i), "|")
                    cbbVSRec_DoorAccS.Items.Add(str(0).Trim)
                    cbbVSRec_DoorAccE.Items.Add(str(0).Trim)
                Next

                cbbVSRec_DoorAccS.SelectedIndex = 0
                cbbVSRec_DoorAccE.SelectedIndex = 0
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorCode.Err_CatchError, "Visitor - PopulateVisitorTimeAcc : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    '********************************************
    'Name:      GenerateRecordsQuery
    'Inputs:    None
    'Return:    None
    'Descript:  Create query string
    'Date:      2014-07-11
    'Remark:    None
    '********************************************
    Private Sub GenerateRecordsQuery()
        Try
            ' The register-date range is always applied. Dates are written as eight-digit yyyyMMdd
            ' text with the year first, so comparing them as strings gives chronological order.
            ' Both bounds are inclusive.
            QueryString = "SELECT RegisterDate, RegisterTime, CardNo, Name, LiftAccTag, DoorAccTag, ExpDate, ReturnDate, ReturnTime " & _
                          "FROM Visitor_Records " & _
                          "WHERE (RegisterDate >= '" & dtpVSRec_DateS.Value.ToString("yyyyMMdd") & "' AND RegisterDate <= '" & dtpVSRec_DateE.Value.ToString("yyyyMMdd") & "') "

            ' Every optional filter is appended with a leading AND and a trailing space, so
            ' clauses stay separated no matter which ones are ticked.
            If chkVSRec_Time.Checked = True Then
                ' HHmm is a four-digit, 24-hour value. For example, 9:05 am gives '0905' and 9:05
                ' pm gives '2105', so the string comparison matches clock order. The end minute is
                ' included.
                QueryString += "AND (RegisterTime >= '" & dtpVSRec_TimeS.Value.ToString("HHmm") & "' AND RegisterTime <= '" & dtpVSRec_TimeE.Value.ToString("HHmm") & "') "
            End If

            If chkVSRec_CardNo.Checked = True Then
                ' Bounds are trimmed, just as the combo items were when they were filled. Single
                ' quotes are doubled so a value containing an apostrophe stays inside its SQL
                ' string literal. If a combo has no selection, SelectedItem is Nothing and
                ' ToString throws, which lands in the Catch below.
                QueryString += "AND (CardNo >= '" & cbbVSRec_CardNoS.SelectedItem.ToString.Trim.Replace("'", "''") & "' AND CardNo <= '" & cbbVSRec_CardNoE.SelectedItem.ToString.Trim.Replace("'", "''") & "') "
            End If

            If chkVSRec_Name.Checked = True Then
                QueryString += "AND (Name >= '" & cbbVSRec_NameS.SelectedItem.ToString.Trim.Replace("'", "''") & "' AND Name <= '" & cbbVSRec_NameE.SelectedItem.ToString.Trim.Replace("'", "''") & "') "
            End If

            If chkVSRec_LiftAcc.Checked = True Then
                QueryString += "AND (LiftAccTag >=  '" & cbbVSRec_LiftAccS.SelectedItem.ToString.Trim.Replace("'", "''") & "' AND LiftAccTag <= '" & cbbVSRec_LiftAccE.SelectedItem.ToString.Trim.Replace("'", "''") & "') "
            End If

            If chkVSRec_DoorAcc.Checked = True Then
                QueryString += "AND (DoorAccTag >= '" & cbbVSRec_DoorAccS.SelectedItem.ToString.Trim.Replace("'", "''") & "' AND DoorAccTag <= '" & cbbVSRec_DoorAccE.SelectedItem.ToString.Trim.Replace("'", "''") & "') "
            End If

            If chkVSRec_ExpDate.Checked = True Then
                ' Expiry and return dates use the same yyyyMMdd text form and inclusive bounds as
                ' the register date.
                QueryString += "AND (ExpDate >= '" & dtpVSRec_ExpDateS.Value.ToString("yyyyMMdd") & "' AND ExpDate <= '" & dtpVSRec_ExpDateE.Value.ToString("yyyyMMdd") & "') "
            End If

            If ChkVSRec_ReturnDate.Checked = True Then
                QueryString += "AND (ReturnDate >= '" & dtpVSRec_RetDateS.Value.ToString("yyyyMMdd") & "' AND ReturnDate <= '" & dtpVSRec_RetDateE.Value.ToString("yyyyMMdd") & "') "
            End If

            If chkVSRec_ReturnTime.Checked = True Then
                QueryString += "AND (ReturnTime >= '" & dtpVSRec_RetTimeS.Value.ToString("HHmm") & "' AND ReturnTime <= '" & dtpVSRec_RetTimeE.Value.ToString("HHmm") & "') "
            End If

            ' Indexes 0 and 1 both sort by RegisterDate. Any other index, including -1 when
            ' nothing is selected, appends no ORDER BY, and the string then ends with the last
            ' filter's trailing space.
            Select Case cbbVSRec_Sorted.SelectedIndex

                Case Is = 0     'Date
                    QueryString += "ORDER BY RegisterDate"

                Case Is = 1     'Date
                    QueryString += "ORDER BY RegisterDate"

                Case Is = 2     'Card No
                    QueryString += "ORDER BY CardNo"

                Case Is = 3     'Name
                    QueryString += "ORDER BY Name"

                Case Is = 4     'LiftAcc
                    QueryString += "ORDER BY LiftAccTag"

                Case Is = 5     'DoorAcc
                    QueryString += "ORDER BY DoorAccTag"

                Case Is = 6     'ExpDate
                    QueryString += "ORDER BY ExpDate"

                Case Is = 7     'ReturnDate
                    QueryString += "ORDER BY ReturnDate"

                Case Is = 8     'ReturnTime
                    QueryString += "ORDER BY ReturnTime"

            End Select

        Catch ex As Exception
            ' The exception is logged and not rethrown. QueryString keeps whatever had been
            ' appended before the failing step, and the caller is not told.
            LOG.WriteErrLog(ErrorCode.Err_CatchError, "Visitor - GenerateQuery : " & ex.Message)
        End Try

    End Sub

#End Region

#Region "Report Trigger"

    '********************************************
    'Name:      tsbtnTimeAccRpt_VS_Click
    'Inputs:    None
    'Return:    None
    'Descript:  Redirect to Time Accessibility Of A Visitor Card
    'Date:      2014-08-10
    'Remark:    None
    '********************************************
    Private Sub tsbtnTimeAccRpt_VS_Click(sender As System.Object, e As System.EventArgs) Handles tsbtnTimeAccRpt_VS.Click
        ' Each report handler builds a new viewer, passes the database path, the visitor flag, the
        ' module list and a report selector, then shows it modally. A form shown with ShowDialog
        ' is not disposed when it closes, so Dispose runs after the dialog returns.
        Dim RptFrm As New frmReportViewer
        RptFrm.DBPath = DBPath
        RptFrm.IsVisitorRpt = True
        RptFrm.arrModule = arrModule
        RptFrm.WhichReport = frmReport.eReports.RPT_VISITOR_TIMEACC
        RptFrm.ShowDialog(Me)
        RptFrm.Dispose()
    End Sub

    '********************************************
    'Name:      btnFlrAccRpt_VS_Click
    'Inputs:    None
    'Return:    None
    'Descript:  Redirect to Floor Accessibility
    'Date:      2014-08-10
    'Remark:    None
    '********************************************
    Private Sub btnFlrAccRpt_VS_Click(sender As System.Object, e As System.EventArgs) Handles btnFlrAccRpt_VS.Click
        Dim RptFrm As New frmReportViewer
        RptFrm.DBPath = DBPath
        RptFrm.IsVisitorRpt = True
        RptFrm.arrModule = arrModule
        ' Same setup as the time access report, but selects the visitor floor access report.
        RptFrm.WhichReport = frmReport.eReports.RPT_VISITOR_FLRACC
        RptFrm.ShowDialog(Me)
        RptFrm.Dispose()
    End Sub

    '********************************************
    'Name:      tsbtnLiftTZRpt_VS_Click
    'Inputs:    None
    'Return:    None
    'Descript:  Redirect to Lift Accessibility Of A Visitor Card
    'Date:      2014-08-10
    'Remark:    None
    '********************************************
    Private Sub tsbtnLiftTZRpt_VS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnLiftTZRpt_VS.Click
        Dim RptFrm As New frmReportViewer
        RptFrm.DBPath = DBPath
        RptFrm.IsVisitorRpt = True
        RptFrm.arrModule = arrModule
        ' The lift report also receives QueryCtrlType_L from this form, which the other two report
        ' handlers do not pass.
        RptFrm.QueryCtrlType_L = QueryCtrlType_L
        RptFrm.WhichReport = frmReport.eReports.RPT_VISITOR_LIFTACC_CTRLTYPE
        RptFrm.ShowDialog(Me)
        RptFrm.Dispose()
    End Sub

#End Region

End Class
