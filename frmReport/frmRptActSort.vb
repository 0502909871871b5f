''' <summary>
''' Collects the options for a sorted activity report and turns them into one SQL query string for
''' the owning report viewer. On load it fills the range combo boxes from the database: readers,
''' cards, staff numbers and names, and departments. Range guards keep each start selection at or
''' before its end. When View is clicked, GenerateQuery builds a SELECT over TransRecord, Personnel
''' and Department. It adds one AND clause per ticked option, passes the text to the viewer's
''' RptQuery and closes with OK. DBPath and CStaff must be set before the form loads, because the
''' loaders and the staff labels read them.
''' </summary>
Public Class frmRptActSort

    ''' <summary>
    ''' Database server passed to every clsDatabase instance as DBServer before it runs a query; set
    ''' it before showing the form.
    ''' </summary>
    Public DBPath As String
    ''' <summary>
    ''' Shared database object used by the form load and the device loader; the other loaders create
    ''' and close their own local instance.
    ''' </summary>
    Dim SQL As clsDB.clsDatabase
    Dim LOG As clsLogs.clsLogs
    ''' <summary>
    ''' Report query text built by GenerateQuery and read by the View handler; Nothing means
    ''' building it failed.
    ''' </summary>
    Dim QueryString As String

    ''' <summary>
    ''' Staff numbers and names, each in the order its own query returned them; the staff combo
    ''' boxes are filled straight from these lists, so a combo index picks the matching list entry
    ''' in GenerateQuery.
    ''' </summary>
    Dim aStaffNo As ArrayList
    Dim aStaffName As ArrayList

    ''' <summary>
    ''' Text labels for transaction codes, in a fixed order.
    ''' </summary>
    Dim TransCode() As String

    ''' <summary>
    ''' CStaff is the caption word for staff, used to label the staff check box and both radio
    ''' buttons on load.
    ''' </summary>
    Public CPersonnel, CStaff As String
    Public CPosition As String
    Public CDepartment As String

    Public QueryDevType_CP As String
    ''' <summary>
    ''' Appended to the Reader query between the table name and ORDER BY, so it must be empty or a
    ''' complete WHERE clause.
    ''' </summary>
    Public QueryCtrlType_MF As String

    Dim FrmTitle As String

    ''' <summary>
    ''' Ready WHERE fragments on TransRecord.DevType: the standard one matches '01' or '02', and the
    ''' plus one also matches '03' and '08'.
    ''' </summary>
    Dim TransRcd_Std As String
    Dim TransRcd_Plus As String

    ''' <summary>
    ''' Creates the helpers and empty staff lists before InitializeComponent, so they exist before
    ''' any designer-wired event can fire.
    ''' </summary>
    Public Sub New()

        SQL = New clsDB.clsDatabase
        LOG = New clsLogs.clsLogs
        aStaffNo = New ArrayList
        aStaffName = New ArrayList

        TransCode = New String() {"Default", "Valid In", "Valid Out", "Invalid In", "Invalid Out", "Valid Pin", "Invalid Pin", _
                                  "Door Forced Open Alarm", "Door Left Open Alarm", "Push Button", "Buffer Overwrite", _
                                  "Add Card", "Delete Card", "Reset", "Cold Start", "Wrong Time Zone", "Antipassback Error", _
                                  "Wrong Customer Code", "Error Read", "Zone Alarm", "Duress Alarm", "Interlock", "Security On", _
                                  "Security Off", "Zone 2 Alarm", "AC Fail", "AC Back", "Card Expired", "Card DB Checking Off - Valid In", _
                                  "Card DB Checking Off - Valid Out"}

        FrmTitle = "MAIS 2 Client"

        TransRcd_Std = "TransRecord.DevType = '01' OR TransRecord.DevType = '02'"
        TransRcd_Plus = "TransRecord.DevType = '01' OR TransRecord.DevType = '02' OR TransRecord.DevType = '03' OR TransRecord.DevType = '08'"

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub btnRptActSort_View_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRptActSort_View.Click
        'build the query based on the selected options
        'and pass it to the report viewer that owns this form
        Dim RptViewer As frmReportViewer
        ' The form must be shown with a frmReportViewer as its Owner; CType throws on any other
        ' owner type, and a missing owner fails when RptQuery is set.
        RptViewer = CType(Owner, frmReportViewer)
        GenerateQuery()
        ' GenerateQuery sets QueryString to Nothing whenever it catches an exception, so this
        ' check is how a failed build reaches the user.
        If QueryString Is Nothing Then
            MsgBox("Unable to generate the report", MsgBoxStyle.OkOnly, FrmTitle)
            Exit Sub
        End If
        ' The viewer receives only the text; the OK result tells the caller that a new query is
        ' waiting.
        RptViewer.RptQuery = QueryString
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub


    Private Sub btnRptActSort_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRptActSort_Cancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Ticking "all" ticks every transaction type and locks the list; unticking clears every tick
    ''' and unlocks it. With an empty list the loop never runs and the list's Enabled state stays as
    ''' it was.
    ''' </summary>
    Private Sub chkRptActSort_AllTrans_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRptActSort_AllTrans.CheckedChanged
        Dim i As Integer

        ' Enabled is set inside the loop, so it changes only when the list has at least one item.
        For i = 0 To clbRptActSort_Trans.Items.Count - 1
            If chkRptActSort_AllTrans.Checked = True Then
                clbRptActSort_Trans.SetItemChecked(i, True)
                clbRptActSort_Trans.Enabled = False
            Else
                clbRptActSort_Trans.SetItemChecked(i, False)
                clbRptActSort_Trans.Enabled = Not chkRptActSort_AllTrans.Checked
            End If
        Next i
    End Sub

    Private Sub chkRptActSort_Time_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRptActSort_Time.CheckedChanged
        'to select a time range
        dtpRptActSort_STime.Enabled = chkRptActSort_Time.Checked
        dtpRptActSort_ETime.Enabled = chkRptActSort_Time.Checked
    End Sub

    Private Sub chkRptActSort_Tag_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRptActSort_Tag.CheckedChanged
        'to select multiple devices
        cboRptActSort_STag.Enabled = chkRptActSort_Tag.Checked
        cboRptActSort_ETag.Enabled = chkRptActSort_Tag.Checked
    End Sub

    Private Sub chkRptActSort_CardNo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRptActSort_CardNo.CheckedChanged
        'to select a range of card numbers
        cboRptActSort_SCardNo.Enabled = chkRptActSort_CardNo.Checked
        cboRptActSort_ECardNo.Enabled = chkRptActSort_CardNo.Checked
    End Sub

    Private Sub chkRptActSort_Department_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRptActSort_Department.CheckedChanged
        'to select a range of departments
        cboRptActSort_SDepartment.Enabled = chkRptActSort_Department.Checked
        cboRptActSort_EDepartment.Enabled = chkRptActSort_Department.Checked
    End Sub

    ''' <summary>
    ''' Used for every text value taken from a combo box, so a name such as O'Neil becomes O''Neil
    ''' inside the literal.
    ''' </summary>
    Private Function SqlText(ByVal Value As Object) As String
        'double the quotes so the value stays inside its literal
        SqlText = Replace(CStr(Value), "'", "''")
    End Function

    ''' <summary>
    ''' Starts from the date range, which always applies, and then appends one bracketed AND clause
    ''' for each ticked option. The clauses follow a fixed order: time, device, staff, card,
    ''' department and transaction codes. ORDER BY is always appended last.
    ''' </summary>
    Private Sub GenerateQuery()
        'build the sql query based on the selected options
        Dim aTransCode As ArrayList
        Dim Index As Integer
        Dim CriteriaType As String
        Dim EndType As String

        ' on any exception QueryString is cleared to Nothing after the error is logged, and the
        ' View click then keeps the form open instead of handing a query to the viewer.
        Try
            ' Dates are compared as yyyyMMdd text; fixed-width digits make text order match date
            ' order, so the range includes both end days.
            QueryString = "SELECT TransRecord.TransDate, TransRecord.TransTime, TransRecord.DevTag, " & _
                           "TransRecord.TransUser AS [StaffName], TransRecord.TransCode AS [ActivityType], TransRecord.TransData AS [CardNo], " & _
                           "TransRecord.TransUser as [StaffNo], Department.DeptDesc, " & _
                           "TransRecord.TransTSecond FROM TransRecord INNER JOIN Personnel ON Personnel.StaffNo = TransRecord.TransUser INNER JOIN Department ON Personnel.DeptTag = Department.DeptTag " & _
                           "WHERE (TransRecord.TransDate >= '" & dtpRptActSort_SDate.Value.ToString("yyyyMMdd") & "' AND " & _
                           "TransRecord.TransDate <= '" & dtpRptActSort_EDate.Value.ToString("yyyyMMdd") & "')"


            'set the selected time
            If chkRptActSort_Time.Checked = True Then
                ' Times are compared as HHmm text, so 00:00 to 23:59 becomes '0000' to '2359' and
                ' covers the whole day.
                QueryString = QueryString & " AND (TransRecord.TransTime >= '" & dtpRptActSort_STime.Value.ToString("HHmm") & "' AND " & _
                                            "TransRecord.TransTime <= '" & dtpRptActSort_ETime.Value.ToString("HHmm") & "')"
            End If

            'set the selected device tag
            If chkRptActSort_Tag.Checked = True Then
                ' Device tags are compared as text, so the range follows the string order of the
                ' tags rather than the combo positions.
                QueryString = QueryString & " AND (TransRecord.DevTag >= '" & SqlText(cboRptActSort_STag.Text) & "' AND " & _
                                            "TransRecord.DevTag <= '" & SqlText(cboRptActSort_ETag.Text) & "')"
            End If

            'set the selected personnel name
            If ChkStaff.Checked Then
                ' The staff range uses combo indexes to read the matching list. An index of -1,
                ' meaning nothing selected, makes ArrayList.Item throw, and the catch then clears
                ' QueryString.
                If RbtnStfNo.Checked Then
                    QueryString = QueryString & "AND (Personnel.StaffNO >= '" & SqlText(aStaffNo.Item(CboStartStaff.SelectedIndex)) & "' AND Personnel.StaffNO <= '" & SqlText(aStaffNo.Item(CboEndStaff.SelectedIndex)) & "')"
                ElseIf RbtnStfName.Checked Then
                    QueryString = QueryString & "AND (Personnel.Name >= '" & SqlText(aStaffName.Item(CboStartStaff.SelectedIndex)) & "' AND Personnel.Name <= '" & SqlText(aStaffName.Item(CboEndStaff.SelectedIndex)) & "')"
                End If
            End If

            'set the selected card no.
            If chkRptActSort_CardNo.Checked = True Then
                ' SelectedItem is used here instead of Text, so an empty card selection throws and
                ' the build fails.
                QueryString = QueryString & " AND (TransRecord.TransData >= '" & SqlText(cboRptActSort_SCardNo.SelectedItem.ToString) & "' AND " & _
                                            "TransRecord.TransData <= '" & SqlText(cboRptActSort_ECardNo.SelectedItem.ToString) & "')"
            End If

            'set the selected deparment
            If chkRptActSort_Department.Checked = True Then
                ' The combo is sorted by DeptDesc and the range compares DeptDesc, so it covers the
                ' departments shown between the two picked ones.
                QueryString = QueryString & " AND (Department.DeptDesc >= '" & SqlText(cboRptActSort_SDepartment.Text) & "' AND " & _
                                            "Department.DeptDesc <= '" & SqlText(cboRptActSort_EDepartment.Text) & "')"
            End If

            'check if the checkbox is not all checked 
            If chkRptActSort_AllTrans.Checked = False Then
                ' Used only when "all" is unticked; if no transaction type is ticked, the loop
                ' below adds nothing and no code filter is applied.
                aTransCode = New ArrayList(GetSelectedTrans())

                ' Pure vanilla OR statement construction
                For Index = 0 To aTransCode.Count - 1
                    CriteriaType = ""
                    EndType = ""

                    If Index = 0 Then
                        CriteriaType = " AND ("
                    Else
                        CriteriaType = " OR "
                    End If

                    If Index = aTransCode.Count - 1 Then
                        EndType = ")"
                    End If

                    QueryString = QueryString & CriteriaType & "TransRecord.TransCode = '" & aTransCode.Item(Index) & "'" & EndType
                Next Index
            End If

            ' TransTSecond breaks ties between records with the same date and minute, and DevTag
            ' orders records that share the same timestamp.
            QueryString = QueryString & " ORDER BY TransRecord.TransDate, TransRecord.TransTime, TransRecord.TransTSecond, TransRecord.DevTag"

        Catch ex As Exception
            LOG.WriteErrLog(ErrorType.General, "frmRptActSort - GenerateQuery : " & ex.Message)
            QueryString = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Fills both device combo boxes with reader tags sorted by ReaderTag and selects the first tag
    ''' in each. If the query fails, a message is shown and both boxes stay empty.
    ''' </summary>
    Private Sub PopulateDeviceIntoComboBox()
        Dim QueryString As String
        Dim RecordSet As ArrayList
        Dim ReaderTag() As String
        Dim i As Integer
        Dim ReturnArray() As String

        ' Uses the shared SQL object and does not close it here.
        SQL.DBServer = DBPath

        Try
            ' The extra clause text sits between the table name and ORDER BY, so its content
            ' decides which readers are listed.
            QueryString = "SELECT ReaderTag FROM Reader " & QueryCtrlType_MF & "  ORDER BY ReaderTag"
            RecordSet = New ArrayList

            cboRptActSort_STag.Items.Clear()
            cboRptActSort_ETag.Items.Clear()

            ' The combos were already cleared, so a failed query leaves them empty rather than
            ' showing stale tags.
            If SQL.ExecuteSQLQuery(QueryString, RecordSet) = False Then
                MsgBox("Unable to load devices", MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(ErrorType.General, "frmRptActSort - PopulateDeviceInfoComboBox : Failed to retrieve info from Reader table <" & QueryString & ">")
                Exit Sub
            End If

            If RecordSet.Count > 0 Then
                ReDim ReaderTag(RecordSet.Count - 1)

                For i = 0 To RecordSet.Count - 1
                    ' Each record arrives as one "|"-separated row; only the first field, trimmed,
                    ' is kept.
                    ReturnArray = Split(RecordSet.Item(i), "|")
                    ReaderTag(i) = Trim(ReturnArray(0))
                Next i

                ' Both boxes get the same array in the same order, so equal indexes mean equal
                ' tags, which the range guard relies on.
                cboRptActSort_STag.Items.AddRange(ReaderTag)
                cboRptActSort_ETag.Items.AddRange(ReaderTag)
                cboRptActSort_STag.SelectedIndex = 0
                cboRptActSort_ETag.SelectedIndex = 0
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorType.General, "frmRptActSort - PopulateDeviceIntoComboBox : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns a two-digit code for each ticked item: its position in the full list plus one, so
    ''' the third item (index 2) gives "03". IndexOf searches by text, so two items with the same
    ''' text both map to the first one. On an exception the codes collected so far are returned.
    ''' </summary>
    Private Function GetSelectedTrans() As ArrayList
        'pick the selected options
        GetSelectedTrans = New ArrayList
        Dim i As Integer

        Try
            With clbRptActSort_Trans
                For i = 0 To .CheckedItems.Count - 1
                    ' {0:00} pads to two digits, so position 9 gives "09" and position 12 gives
                    ' "12".
                    GetSelectedTrans.Add(String.Format("{0:00}", .Items.IndexOf(.CheckedItems(i).ToString) + 1))
                Next i
            End With

        Catch ex As Exception
            LOG.WriteErrLog(ErrorType.General, "frmRptActSort - GetSelectedTrans : " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' One handler guards several range pairs and picks the pair from the sender's name. When the
    ''' start moves past the end, the end is pulled up to it, and when the end moves before the
    ''' start, the start is pulled back. Setting the other control raises its own event, which then
    ''' finds the pair already in order. The staff combos reach this handler but have no case here;
    ''' their own handlers below keep their order.
    ''' </summary>
    Private Sub Sorting_Options_Protection_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpRptActSort_EDate.ValueChanged, _
                                                                                                                            dtpRptActSort_ETime.ValueChanged, _
                                                                                                                            dtpRptActSort_SDate.ValueChanged, _
                                                                                                                            dtpRptActSort_STime.ValueChanged, _
                                                                                                                            cboRptActSort_ECardNo.SelectedIndexChanged, _
                                                                                                                            cboRptActSort_ETag.SelectedIndexChanged, _
                                                                                                                            cboRptActSort_SCardNo.SelectedIndexChanged, _
                                                                                                                            cboRptActSort_STag.SelectedIndexChanged, _
                                                                                                                            CboEndStaff.SelectedIndexChanged, _
                                                                                                                            CboStartStaff.SelectedIndexChanged
        'keep the start of each range at or before its end
        Dim dtfi As System.Globalization.DateTimeFormatInfo
        Dim curDays As String
        Dim preDays As String
        Dim curMonthDays As String
        Dim preMonthDays As String

        Try
            ' en-US parsing fixes the text built below as hour:minute and month/day/year, whatever
            ' the machine's culture is.
            dtfi = New System.Globalization.CultureInfo("en-US", False).DateTimeFormat

            ' sender is late-bound Object, so Name is read at run time.
            Select Case sender.Name
                Case cboRptActSort_STag.Name
                    ' Device and card ranges are kept in order by index, which works because both
                    ' boxes in each pair hold the same list in the same order.
                    If cboRptActSort_STag.SelectedIndex > cboRptActSort_ETag.SelectedIndex Then
                        cboRptActSort_ETag.SelectedIndex = cboRptActSort_STag.SelectedIndex
                    End If

                Case cboRptActSort_ETag.Name
                    If cboRptActSort_ETag.SelectedIndex < cboRptActSort_STag.SelectedIndex Then
                        cboRptActSort_STag.SelectedIndex = cboRptActSort_ETag.SelectedIndex
                    End If

                Case dtpRptActSort_STime.Name
                    ' Compares hours first and then minutes. Example: start 14:10 and end 09:30
                    ' gives 14 >= 9 and 10 not > 30, so the end becomes 14:30. A start of 14:40
                    ' with the same end copies the start, giving an end of 14:40.
                    If dtpRptActSort_STime.Value.Hour >= dtpRptActSort_ETime.Value.Hour Then
                        If dtpRptActSort_STime.Value.Minute > dtpRptActSort_ETime.Value.Minute Then
                            dtpRptActSort_ETime.Value = dtpRptActSort_STime.Value
                        Else
                            ' The rebuilt time gets the current date from the conversion; only
                            ' hour and minute matter, because the query formats times as HHmm.
                            dtpRptActSort_ETime.Value = Convert.ToDateTime(dtpRptActSort_STime.Value.Hour & ":" & dtpRptActSort_ETime.Value.Minute, dtfi)
                        End If
                    End If

                Case dtpRptActSort_ETime.Name
                    If dtpRptActSort_ETime.Value.Hour <= dtpRptActSort_STime.Value.Hour Then
                        If dtpRptActSort_ETime.Value.Minute < dtpRptActSort_STime.Value.Minute Then
                            dtpRptActSort_STime.Value = dtpRptActSort_ETime.Value
                        Else
                            dtpRptActSort_STime.Value = Convert.ToDateTime(dtpRptActSort_ETime.Value.Hour & ":" & dtpRptActSort_STime.Value.Minute, dtfi)
                        End If
                    End If

                Case dtpRptActSort_SDate.Name
                    ' Runs only when the start year is at or after the end year, and in every
                    ' branch the end is moved into the start's year. Its month and day are raised
                    ' to the start's where they fall behind.
                    If dtpRptActSort_SDate.Value.Year >= dtpRptActSort_EDate.Value.Year Then
                        If dtpRptActSort_SDate.Value.Month > dtpRptActSort_EDate.Value.Month Then
                            If dtpRptActSort_SDate.Value.Day > dtpRptActSort_EDate.Value.Day Then
                                ' Start later in both month and day, so the end simply copies the
                                ' start.
                                dtpRptActSort_EDate.Value = dtpRptActSort_SDate.Value
                            Else
                                ' Start month is later but its day is not. The end takes the
                                ' start's month and keeps its own day, capped at that month's
                                ' length: an end day of 31 with a 30-day start month gives day 30.
                                curDays = DateTime.DaysInMonth(dtpRptActSort_SDate.Value.Year, dtpRptActSort_SDate.Value.Month)
                                If dtpRptActSort_EDate.Value.Day > curDays Then
                                    dtpRptActSort_EDate.Value = Convert.ToDateTime(dtpRptActSort_SDate.Value.Month & "/" & curDays & "/" & dtpRptActSort_SDate.Value.Year, dtfi)
                                Else
                                    dtpRptActSort_EDate.Value = Convert.ToDateTime(dtpRptActSort_SDate.Value.Month & "/" & dtpRptActSort_EDate.Value.Day & "/" & dtpRptActSort_SDate.Value.Year, dtfi)
                                End If
                            End If
                        ElseIf dtpRptActSort_SDate.Value.Month = dtpRptActSort_EDate.Value.Month Then
                            ' Same month with a later start day, so the end takes the start's day.
                            If dtpRptActSort_SDate.Value.Day > dtpRptActSort_EDate.Value.Day Then
                                dtpRptActSort_EDate.Value = Convert.ToDateTime(dtpRptActSort_EDate.Value.Month & "/" & dtpRptActSort_SDate.Value.Day & "/" & dtpRptActSort_SDate.Value.Year, dtfi)
                            Else
                                preDays = DateTime.DaysInMonth(dtpRptActSort_SDate.Value.Year, dtpRptActSort_SDate.Value.Month)
                                If dtpRptActSort_EDate.Value.Day > preDays Then
                                    dtpRptActSort_EDate.Value = Convert.ToDateTime(dtpRptActSort_EDate.Value.Month & "/" & preDays & "/" & dtpRptActSort_SDate.Value.Year, dtfi)
                                Else
                                    dtpRptActSort_EDate.Value = Convert.ToDateTime(dtpRptActSort_EDate.Value.Month & "/" & dtpRptActSort_EDate.Value.Day & "/" & dtpRptActSort_SDate.Value.Year, dtfi)
                                End If
                            End If
                        Else
                            ' Start month is earlier than the end month, so only the year moves;
                            ' the end keeps its month and day in the start's year.
                            dtpRptActSort_EDate.Value = Convert.ToDateTime(dtpRptActSort_EDate.Value.Month & "/" & dtpRptActSort_EDate.Value.Day & "/" & dtpRptActSort_SDate.Value.Year, dtfi)
                        End If
                    End If

                Case dtpRptActSort_EDate.Name
                    ' Mirror of the start case. When the end year is at or before the start year,
                    ' the start moves into the end's year and is pulled back to the end's month
                    ' and day where it lies past them.
                    If dtpRptActSort_EDate.Value.Year <= dtpRptActSort_SDate.Value.Year Then
                        If dtpRptActSort_EDate.Value.Month < dtpRptActSort_SDate.Value.Month Then
                            If dtpRptActSort_EDate.Value.Day < dtpRptActSort_SDate.Value.Day Then
                                ' End earlier in both month and day, so the start copies the end.
                                dtpRptActSort_SDate.Value = dtpRptActSort_EDate.Value
                            Else
                                curMonthDays = DateTime.DaysInMonth(dtpRptActSort_EDate.Value.Year, dtpRptActSort_EDate.Value.Month)
                                If dtpRptActSort_SDate.Value.Day > curMonthDays Then
                                    dtpRptActSort_SDate.Value = Convert.ToDateTime(dtpRptActSort_EDate.Value.Month & "/" & curMonthDays & "/" & dtpRptActSort_EDate.Value.Year, dtfi)
                                Else
                                    dtpRptActSort_SDate.Value = Convert.ToDateTime(dtpRptActSort_EDate.Value.Month & "/" & dtpRptActSort_SDate.Value.Day & "/" & dtpRptActSort_EDate.Value.Year, dtfi)
                                End If
                            End If
                        ElseIf dtpRptActSort_EDate.Value.Month = dtpRptActSort_SDate.Value.Month Then
                            If dtpRptActSort_EDate.Value.Day < dtpRptActSort_SDate.Value.Day Then
                                dtpRptActSort_SDate.Value = Convert.ToDateTime(dtpRptActSort_SDate.Value.Month & "/" & dtpRptActSort_EDate.Value.Day & "/" & dtpRptActSort_EDate.Value.Year, dtfi)
                            Else
                                preMonthDays = DateTime.DaysInMonth(dtpRptActSort_EDate.Value.Year, dtpRptActSort_EDate.Value.Month)
                                If dtpRptActSort_SDate.Value.Day > preMonthDays Then
                                    dtpRptActSort_SDate.Value = Convert.ToDateTime(dtpRptActSort_SDate.Value.Month & "/" & preMonthDays & "/" & dtpRptActSort_EDate.Value.Year, dtfi)
                                Else
                                    dtpRptActSort_SDate.Value = Convert.ToDateTime(dtpRptActSort_SDate.Value.Month & "/" & dtpRptActSort_SDate.Value.Day & "/" & dtpRptActSort_EDate.Value.Year, dtfi)
                                End If
                            End If
                        Else
                            ' End month is later than the start month, so the start only takes the
                            ' end's year and keeps its own month and day.
                            dtpRptActSort_SDate.Value = Convert.ToDateTime(dtpRptActSort_SDate.Value.Month & "/" & dtpRptActSort_SDate.Value.Day & "/" & dtpRptActSort_EDate.Value.Year, dtfi)
                        End If
                    End If

                Case cboRptActSort_SCardNo.Name
                    ' Card pair guarded by index, the same way as the device pair.
                    If cboRptActSort_SCardNo.SelectedIndex > cboRptActSort_ECardNo.SelectedIndex Then
                        cboRptActSort_ECardNo.SelectedIndex = cboRptActSort_SCardNo.SelectedIndex
                    End If

                Case cboRptActSort_ECardNo.Name
                    If cboRptActSort_ECardNo.SelectedIndex < cboRptActSort_SCardNo.SelectedIndex Then
                        cboRptActSort_SCardNo.SelectedIndex = cboRptActSort_ECardNo.SelectedIndex
                    End If

            End Select

        Catch ex As Exception
            LOG.WriteErrLog(ErrorType.General, "frmRptActSort - Sorting_Options_Protection_SelectedIndexChanged : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills both card combo boxes from the Cards table and selects the first card in each. It uses
    ''' its own database instance, which is always closed in Finally.
    ''' </summary>
    Private Sub LoadCardNo()
        ' load all card number into combobox and card number begin and end will be the 1st card number and last card number respectively
        Dim QueryString As String
        Dim RecordSet As ArrayList
        Dim CardNo() As String
        Dim i As Integer
        Dim ReturnArray() As String
        ' This local instance hides the shared SQL field within this method.
        Dim SQL As clsDB.clsDatabase

        QueryString = "SELECT CardNo FROM Cards ORDER BY CardNo"
        RecordSet = New ArrayList
        SQL = New clsDB.clsDatabase
        SQL.DBServer = DBPath

        Try
            cboRptActSort_SCardNo.Items.Clear()
            cboRptActSort_ECardNo.Items.Clear()

            If SQL.ExecuteSQLQuery(QueryString, RecordSet) = False Then
                MsgBox("Unable to load card no.", MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(ErrorType.General, "frmRptActSort - LoadCardNo : Failed to retrieve info from Cards table <" & QueryString & ">")
                Exit Sub
            End If

            If RecordSet.Count > 0 Then
                ReDim CardNo(RecordSet.Count - 1)

                For i = 0 To RecordSet.Count - 1
                    ReturnArray = Split(RecordSet.Item(i), "|")
                    CardNo(i) = Trim(ReturnArray(0))
                Next i

                ' card numbers keep the order the query returns, sorted by CardNo, so the
                ' positions the range guard compares follow the text the query compares.
                cboRptActSort_SCardNo.Items.AddRange(CardNo)
                cboRptActSort_ECardNo.Items.AddRange(CardNo)
                ' Both boxes start on the first card, so an untouched card range matches only that
                ' card.
                cboRptActSort_SCardNo.SelectedIndex = 0
                cboRptActSort_ECardNo.SelectedIndex = 0
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorType.General, "frmRptActSort - LoadCardNo : " & ex.Message)
        Finally
            ' Runs after the early Exit Sub and after any exception, so the connection never stays
            ' open here.
            SQL.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Loads every combo box and then sets the full-day time range. Any exception is logged and the
    ''' form still opens with whatever had loaded.
    ''' </summary>
    Private Sub frmRptActSort_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dtfi As System.Globalization.DateTimeFormatInfo
        Try
            ' DBPath must already be set, because the loaders called below read it.
            SQL.DBServer = DBPath
            ChkStaff.Text = CStaff
            RbtnStfNo.Text = CStaff & " No"
            RbtnStfName.Text = CStaff & " Name"
            ' Staff numbers load before names. Loading numbers ticks the number radio, which fills
            ' the staff combos from aStaffNo; aStaffName is filled afterwards and is used only
            ' when the name radio is chosen.
            PopulateDeviceIntoComboBox()
            LoadCardNo()
            PopulateStfNo_NameIntoCbb()
            populateStaffName_IntoCbb()
            PopulateDepartment()
            dtfi = New System.Globalization.CultureInfo("en-US", False).DateTimeFormat
            ' Starting at 00:00 and ending at 23:59 means a ticked time filter covers the whole
            ' day until the user narrows it.
            dtpRptActSort_STime.Value = Convert.ToDateTime("00:00", dtfi)
            dtpRptActSort_ETime.Value = Convert.ToDateTime("23:59", dtfi)

        Catch ex As Exception
            LOG.WriteErrLog(ErrorType.General, "frmRptActSort - frmRptActSort_Load : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by both staff radios. Only the radio that just became checked acts, so switching from
    ''' number to name refills the combos once, from the matching list.
    ''' </summary>
    Private Sub RbtnStfNo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RbtnStfNo.CheckedChanged, _
                                                                                                    RbtnStfName.CheckedChanged

        Try
            ' The radio being unchecked also raises this event, and it is skipped here.
            If sender.Checked = True Then
                CboStartStaff.Items.Clear()
                CboEndStaff.Items.Clear()
                If sender.Name = RbtnStfNo.Name Then
                    CboStartStaff.Items.AddRange(aStaffNo.ToArray)
                    CboEndStaff.Items.AddRange(aStaffNo.ToArray)
                ElseIf sender.name = RbtnStfName.Name Then
                    CboStartStaff.Items.AddRange(aStaffName.ToArray)
                    CboEndStaff.Items.AddRange(aStaffName.ToArray)
                End If

                ' The range defaults to the whole list, from first to last. An empty list makes
                ' setting index 0 throw, and the exception is logged.
                CboStartStaff.SelectedIndex = 0
                CboEndStaff.SelectedIndex = CboEndStaff.Items.Count - 1
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorType.General, "frmRptActSort - RbtnStfNo_CheckedChanged : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Appends each StaffNo from Personnel, in number order, to aStaffNo; the list is not cleared
    ''' first, so each call adds entries again. Checks the number radio only when at least one row
    ''' came back.
    ''' </summary>
    Private Sub PopulateStfNo_NameIntoCbb()
        'to popuate the no and name to the combo box
        Dim SQLQuery As String
        Dim RecordSet As ArrayList
        Dim LOG As clsLogs.clsLogs
        Dim SQL As clsDB.clsDatabase

        SQLQuery = "SELECT StaffNo FROM Personnel ORDER By StaffNo"
        SQL = New clsDB.clsDatabase
        SQL.DBServer = DBPath
        LOG = New clsLogs.clsLogs
        RecordSet = New ArrayList
        Try

            If SQL.ExecuteSQLQuery(SQLQuery, RecordSet) = False Then
                MsgBox("The staff info cannot be retrieve from database.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(ErrorType.General, "frmRptActSort - PopulateStfNo_NameInfo : Failed to retrieve info from Personnel <" & SQLQuery & ">")
                Exit Sub
            End If

            If RecordSet.Count > 0 Then
                For i = 0 To RecordSet.Count - 1
                    Dim ReturnArray() As String
                    ReturnArray = Split(RecordSet.Item(i), "|")

                    ' Keeps the untrimmed first field of the "|"-separated row, so the query
                    ' compares exactly the stored text.
                    aStaffNo.Add(ReturnArray(0))
                Next

                ' Checking the radio raises its CheckedChanged event, which copies aStaffNo into
                ' both staff combos.
                RbtnStfNo.Checked = True
            End If
        Catch ex As Exception
            LOG.WriteMsgLog(ErrorType.General, "frmRptActSort - PopulateStfNo_NameIntoCbb :" & ex.Message)
        Finally
            SQL.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Fills aStaffName with Personnel names in name order; unlike the number loader, it leaves the
    ''' radios and combos unchanged.
    ''' </summary>
    Private Sub populateStaffName_IntoCbb()
        Dim SQLQuery As String
        Dim RecordSet As ArrayList
        Dim LOG As clsLogs.clsLogs
        Dim SQL As clsDB.clsDatabase

        SQLQuery = "SELECT Name From Personnel Order By Name"
        SQL = New clsDB.clsDatabase
        SQL.DBServer = DBPath
        LOG = New clsLogs.clsLogs
        RecordSet = New ArrayList
        Try
            If SQL.ExecuteSQLQuery(SQLQuery, RecordSet) = False Then
                MsgBox("The staff info cannot be retrieve from database.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(ErrorType.General, "frmRptActSort - PopulateStfNo_NameInfo : Failed to retrieve info from Personnel <" & SQLQuery & ">")
                Exit Sub
            End If

            If RecordSet.Count > 0 Then
                For i = 0 To RecordSet.Count - 1
                    Dim ReturnArray() As String
                    ReturnArray = Split(RecordSet.Item(i), "|")

                    ' Names are sorted by their own query, so a name range compares Personnel.Name
                    ' and is not tied to the number order.
                    aStaffName.Add(ReturnArray(0))
                Next
            End If
        Catch ex As Exception
            LOG.WriteMsgLog(ErrorType.General, "frmRptActSort - PopulateStfNo_NameIntoCbb :" & ex.Message)
        Finally
            SQL.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fills both department combos with descriptions of departments that have at least one person,
    ''' sorted by DeptDesc. The start box selects the first entry and the end box the last, so the
    ''' range covers all of them by default.
    ''' </summary>
    Private Sub PopulateDepartment()
        Dim SQLQuery As String
        Dim RecordSet As ArrayList
        Dim LOG As clsLogs.clsLogs
        Dim SQL As clsDB.clsDatabase
        Dim arrDepartment As ArrayList

        ' DISTINCT runs over the tag and description pair, and the inner join drops departments
        ' with no personnel.
        SQLQuery = "SELECT DISTINCT Personnel.DeptTag, Department.DeptDesc " & _
                    "FROM Personnel INNER JOIN Department ON Personnel.DeptTag = Department.DeptTag " & _
                    "ORDER BY Department.DeptDesc"
        SQL = New clsDB.clsDatabase
        SQL.DBServer = DBPath
        LOG = New clsLogs.clsLogs
        RecordSet = New ArrayList
        arrDepartment = New ArrayList
        Try
            cboRptActSort_SDepartment.Items.Clear()
            cboRptActSort_EDepartment.Items.Clear()

            If SQL.ExecuteSQLQuery(SQLQuery, RecordSet) = False Then
                MsgBox("The staff info cannot be retrieve from database.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(ErrorType.General, "frmRptActSort - PopulateDepartment : Failed to retrieve info from Personnel <" & SQLQuery & ">")
                Exit Sub
            End If

            If RecordSet.Count > 0 Then
                For i = 0 To RecordSet.Count - 1
                    Dim ReturnArray() As String
                    ReturnArray = Split(RecordSet.Item(i), "|")

                    ' Field 1 is DeptDesc, the second column of the SELECT, which is the value
                    ' GenerateQuery compares.
                    arrDepartment.Add(ReturnArray(1))
                Next

                cboRptActSort_SDepartment.Items.AddRange(arrDepartment.ToArray)
                cboRptActSort_EDepartment.Items.AddRange(arrDepartment.ToArray)
                ' Start at the first entry and end at the last, so a ticked department filter with
                ' no changes keeps every listed department.
                cboRptActSort_SDepartment.SelectedIndex = 0
                cboRptActSort_EDepartment.SelectedIndex = cboRptActSort_EDepartment.Items.Count - 1
            End If
        Catch ex As Exception
            LOG.WriteMsgLog(ErrorType.General, "frmRptActSort - PopulateDepartment :" & ex.Message)
        Finally
            SQL.Close()
        End Try
    End Sub

#Region "Staff No."
    ''' <summary>
    ''' The staff panel holds the radios and range combos, and it is usable only while the staff
    ''' filter is ticked.
    ''' </summary>
    Private Sub ChkStaff_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkStaff.CheckedChanged
        If ChkStaff.Checked = True Then
            PnlStaff.Enabled = True

        Else
            PnlStaff.Enabled = False
        End If

    End Sub

    Private Sub CboEndStaff_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboEndStaff.SelectedIndexChanged
        ' Keeps the start at or before the end by index. Moving the start raises its own handler,
        ' which then finds the pair already in order.
        If CboStartStaff.SelectedIndex > CboEndStaff.SelectedIndex Then

            CboStartStaff.SelectedIndex = CboEndStaff.SelectedIndex
        End If
    End Sub

    Private Sub CboStartStaff_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboStartStaff.SelectedIndexChanged

        ' Mirror guard: a start placed after the end pulls the end up to the same index.
        If CboStartStaff.SelectedIndex > CboEndStaff.SelectedIndex Then

            CboEndStaff.SelectedIndex = CboStartStaff.SelectedIndex
        End If
    End Sub

#End Region

End Class
