' Manages the visitor side of this form: time accessibility tags that bind a timezone to a list of
' lift readers, a grid of each lift reader's timezones, tab permissions when the form is shown,
' and the SQL for the visitor activity report. Database reads go through
' clsDatabase.ExecuteSQLQuery, which fills an ArrayList with "|"-delimited rows that are split,
' keeping the needed columns. Shared form state ties the handlers together. CMode ("N" new, "E"
' edit) and CurrentTZTag, set when editing starts, steer the timezone picker and the save check.
' The parallel lists aCardNo_VS and aName_VS, filled by PopulateNameIntoCbb, are later read by
' GenerateActivityQuery to build QueryString.
Imports clsDB
Imports clsLogs

Partial Public Class Visitor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True when the tag already exists in Accessibility or Visitor_DoorAccessibility. It
    ''' also returns True when either query fails or throws, so a lookup error blocks a save rather
    ''' than allowing a possible duplicate.
    ''' </summary>
    Private Function IsDoorAccUsed(ByVal AccTag As String) As Boolean
        Dim sSQL As String = ""
        ' Single quotes are doubled so the tag is a valid SQL string literal. The same WHERE
        ' clause serves both lookups.
        Dim where As String = "WHERE AccTag = '" & Replace(AccTag, "'", "''") & "'"
        Dim alDoorTags As New ArrayList

        Dim DbCon As New clsDatabase
        DbCon.DBServer = DBPath

        Try
            ' Check whether the door accessibility tag were used in "Accessibility" 
            sSQL = "SELECT AccTag FROM Accessibility " & where
            If Not DbCon.ExecuteSQLQuery(sSQL, alDoorTags) Then
                MsgBox("Unable to load accessibility from database.")
                Return True
            Else
                ' Any matching row means the tag is taken, so the second table is not queried.
                If alDoorTags.Count > 0 Then
                    Return True
                End If
            End If

            ' Check whether the door accessibility tag were used in "Visitor_DoorAccessibility" 
            sSQL = "SELECT AccTag FROM Visitor_DoorAccessibility " & where
            If Not DbCon.ExecuteSQLQuery(sSQL, alDoorTags) Then
                MsgBox("Unable to load visitor accessibility from database.")
                LOG.WriteErrLog(LogType.ErrorLog, "Visitor - IsDoorAccUsed : " & "Failed to retrieve info from Visitor_DoorAccessibility table <" & sSQL & ">")
                Return True
            Else
                ' This count is only reached after the first query returned no rows, so any rows
                ' here come from Visitor_DoorAccessibility.
                If alDoorTags.Count > 0 Then
                    Return True
                End If
            End If

            ' Reached only when both queries succeeded and neither found the tag.
            Return False
        Catch ex As Exception
            LOG.WriteErrLog(LogType.ErrorLog, "Visitor - IsDoorAccUsed : " & ex.Message)
            Return True
        Finally
            ' The Finally block closes the connection on every exit path, including the early
            ' Returns above.
            DbCon.Close()
        End Try
    End Function

    ''' <summary>
    ''' Setting the text raises txtTZTag_VS_TextChanged, which enables or disables pnlTimeAcc in new
    ''' or edit mode.
    ''' </summary>
    Public Sub SelectTimezone(ByVal strTimezone As String)
        txtTZTag_VS.Text = strTimezone
    End Sub

    Private Sub ClearTimeAccessibility(ByVal strTimeAccessibility As String)
        Dim sSQL As String = ""
        Dim DbCon As New clsDatabase
        DbCon.DBServer = DBPath

        Try
            ' Each DELETE runs independently, so a failure on the first table still lets the
            ' second table be cleared.
            sSQL = "DELETE FROM Accessibility WHERE AccTag = '" & Replace(strTimeAccessibility, "'", "''") & "'"
            If Not DbCon.ExecuteSQLCommand(sSQL) Then
                MsgBox("Unable to remove all the previous lift accessibility <" & strTimeAccessibility & "> from the database", MsgBoxStyle.Exclamation, FrmTitle)
            End If

            sSQL = "DELETE FROM Visitor_DoorAccessibility WHERE AccTag = '" & Replace(strTimeAccessibility, "'", "''") & "'"
            If Not DbCon.ExecuteSQLCommand(sSQL) Then
                MsgBox("Unable to remove all the previous lift accessibility <" & strTimeAccessibility & "> from the database", MsgBoxStyle.Exclamation, FrmTitle)
            End If
        Catch ex As Exception
            LOG.WriteErrLog(LogType.ErrorLog, "Visitor() - ClearTimeAccessibility() : " & ex.Message)
        Finally
            DbCon.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fills lstNoAccLiftTag_VS with the lift readers linked to the chosen timezone, leaving out
    ''' any already in lstAccLiftTag_VS. The two lists therefore never share a tag.
    ''' </summary>
    Private Sub PopulateTimeAccLiftTag()
        ' DISTINCT stops a reader linked to the timezone through several rows from appearing
        ' twice. Only readers whose ControllerType is one of the three listed codes are included.
        Dim sSQL As String = "SELECT DISTINCT ReaderTimezone.ReaderTag FROM ReaderTimezone INNER JOIN Reader ON ReaderTimezone.ReaderTag = Reader.ReaderTag WHERE (Reader.ControllerType = '04' or Reader.ControllerType = '07' or Reader.ControllerType ='0A') AND ReaderTimezone.TZTag = '" & Replace(txtTZTag_VS.Text.Trim, "'", "''") & " ' ORDER BY ReaderTimezone.ReaderTag"

        Dim Rows() As String
        Dim alLiftTags As New ArrayList

        Dim DbCon As New clsDatabase
        DbCon.DBServer = DBPath
        Try
            If Not DbCon.ExecuteSQLQuery(sSQL, alLiftTags) Then
                MsgBox("Unable to retrieve lift devices from the database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(LogType.ErrorLog, "Visitor - PopulateTimeAccLiftTag : " & "Failed to retrieve info from ReaderTimezone table <" & sSQL & ">")
                Exit Sub
            End If

            ' When the timezone has no lift readers, the available list is still cleared so that
            ' readers from a previous timezone do not remain.
            If alLiftTags.Count <= 0 Then
                MsgBox("There are no lift devices available", MsgBoxStyle.Exclamation, FrmTitle)
                lstNoAccLiftTag_VS.Items.Clear()
                Exit Sub
            End If

            lstNoAccLiftTag_VS.Items.Clear()
            For idx As Integer = 0 To alLiftTags.Count - 1
                ' Only the first column, the reader tag, is used.
                Rows = Split(alLiftTags(idx), "|", -1, vbBinaryCompare)

                Dim foundDuplicate As Boolean = False

                ' Example: the query returns L01, L02 and L03, and the access list already holds
                ' L02. The available list then receives L01 and L03.
                If (lstAccLiftTag_VS.Items.Count > 0) Then
                    For idx2 As Integer = 0 To lstAccLiftTag_VS.Items.Count - 1
                        If (Rows(0) = lstAccLiftTag_VS.Items(idx2).ToString()) Then
                            foundDuplicate = True
                            Exit For
                        End If
                    Next
                End If

                If (Not foundDuplicate) Then
                    lstNoAccLiftTag_VS.Items.Add(Rows(0))
                End If
                foundDuplicate = False
            Next

            ' Selecting the first item fires SelectedIndexChanged, which enables the add button.
            If lstNoAccLiftTag_VS.Items.Count > 0 Then
                lstNoAccLiftTag_VS.SelectedIndex = 0
            End If

        Catch ex As Exception
            LOG.WriteErrLog(LogType.ErrorLog, "Visitor - PopulateTimeAccLiftTag : " & ex.Message)
        Finally
            DbCon.Close()
        End Try

    End Sub

    Private Sub btnTZAdd_VS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTZAdd_VS.Click
        Dim frm As New frmSelectTZTag

        frm.DBPath = DBPath

        ' The list is refreshed only when the picker closes with Abort; any other result leaves
        ' both lists untouched.
        If frm.ShowDialog(Me) = Windows.Forms.DialogResult.Abort Then
            If CMode = "E" Then
                ' If the user selects another timezone tag when editting the time accessibility
                If CurrentTZTag <> txtTZTag_VS.Text Then
                    lstAccLiftTag_VS.Items.Clear()
                    PopulateTimeAccLiftTag()
                    frm.Dispose()
                    Exit Sub
                End If
            End If

            ' Otherwise the access list is kept, and PopulateTimeAccLiftTag excludes its entries
            ' from the available list.
            If txtTZTag_VS.Text <> "" Then
                PopulateTimeAccLiftTag()
            End If
        End If
        frm.Dispose()
    End Sub

    Private Sub tsbtnTimeAccSave_VS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnTimeAccSave_VS.Click
        If txtTimeAccTag_VS.Text = "" Then
            MsgBox("The time accessibility tag cannot be blank", MsgBoxStyle.Critical, FrmTitle)
            txtTimeAccTag_VS.Focus()
            Exit Sub
        End If

        If txtTZTag_VS.Text = "" Then
            MsgBox("The timezone tag cannot be blank", MsgBoxStyle.Critical, FrmTitle)
            btnDevTagAdd_VS.Focus()
            Exit Sub
        End If

        If lstAccLiftTag_VS.Items.Count = 0 Then
            MsgBox("The <Lift Tag (Access)> cannot be blank.", MsgBoxStyle.Critical, FrmTitle)
            Exit Sub
        End If

        ' The uniqueness check runs only for new tags; in edit mode the tag keeps its existing
        ' name.
        If CMode = "N" Then
            If IsDoorAccUsed(txtTimeAccTag_VS.Text.Trim) = True Then
                MsgBox("The specified time accessibility tag <" & txtTimeAccTag_VS.Text & "> has been used.", MsgBoxStyle.Critical, FrmTitle)
                txtTimeAccTag_VS.Focus()
                txtTimeAccTag_VS.SelectAll()
                Exit Sub
            End If
        End If

        ' Saving happens only after all three required fields are checked; the form then returns
        ' to display mode.
        SaveVSTimeAcc()
        SetTimeAccControl("D"c)
    End Sub

    Private Sub tsbtnTimeAccCanc_VS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnTimeAccCanc_VS.Click
        SetTimeAccControl("D"c)
    End Sub

    Private Sub tsbtnTimeAccDel_VS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnTimeAccDel_VS.Click
        If txtTimeAccTag_VS.Text.Trim = "VST_TimeAcc" Then
            MsgBox("The default time accessibility <VST_TimeAcc> cannot be deleted.", MsgBoxStyle.Critical, FrmTitle)
            SetTimeAccControl("D"c)
            Exit Sub
        End If

        ' A tag still referenced elsewhere (checked through the AccTag column) cannot be deleted,
        ' and the form stays in its current mode.
        If IsLiftAccUsed(tvTimeAcc_VS.SelectedNode.Text, "AccTag") Then
            MsgBox("The selected time accessibility <" & tvTimeAcc_VS.SelectedNode.Text & "> cannot be deleted because it is currently in used", MsgBoxStyle.Exclamation, FrmTitle)
            Exit Sub
        End If

        If MsgBox("Are you sure want to delete the selected visitor time accessibility <" & txtTimeAccTag_VS.Text & ">?", vbQuestion + vbYesNo, FrmTitle) = vbNo Then
            SetTimeAccControl("D"c)
            Exit Sub
        End If

        ' The deletion uses the tree node's text, while the confirmation prompt shows the text box
        ' value.
        DeleteTimeAcc(tvTimeAcc_VS.SelectedNode.Text.Trim)
        PopulateDoorAcc()
        SetTimeAccControl("D"c)

    End Sub

    Private Sub tsbtnTimeAccAdd_VS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnTimeAccNew_VS.Click
        SetTimeAccControl("N"c)
    End Sub

    Private Sub tsbtnTimeAccEdit_VS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnTimeAccEdit_VS.Click
        If txtTimeAccTag_VS.Text = "VST_TimeAcc" Then
            MsgBox("The default visitor time accessibility<" & txtTimeAccTag_VS.Text & "> cannot be editted.", MsgBoxStyle.Critical, FrmTitle)
            SetTimeAccControl("D"c)
            Exit Sub
        End If

        SetTimeAccControl("E"c)
        ' Recording the timezone at the start of the edit lets btnTZAdd_VS_Click detect a later
        ' change and reset the access list.
        CurrentTZTag = txtTZTag_VS.Text.Trim
    End Sub

    ''' <summary>
    ''' A single handler serves both list double-clicks and both buttons, mapping the sender's name
    ''' to a code from 1 to 4. Because sender is Object, the name is resolved at run time. A sender
    ''' with an unlisted name leaves the code at 0, which is passed as "0".
    ''' </summary>
    Private Sub lstNoAccLiftTag_VS_DoubleClick(sender As Object, e As EventArgs) Handles lstAccLiftTag_VS.DoubleClick, lstNoAccLiftTag_VS.DoubleClick, btnDevTagRemove_VS.Click, btnDevTagAdd_VS.Click
        Dim clickTimeAcc As Integer

        Select Case sender.name
            Case "lstNoAccLiftTag_VS"
                clickTimeAcc = 1
            Case "btnDevTagAdd_VS"
                clickTimeAcc = 2
            Case "lstAccLiftTag_VS"
                clickTimeAcc = 3
            Case "btnDevTagRemove_VS"
                clickTimeAcc = 4
        End Select

        TimeAcc_DoubleClk(CStr(clickTimeAcc))
    End Sub

    ''' <summary>
    ''' Each button is enabled only while its own list has a selection, and both are rechecked
    ''' whenever either list's selection changes.
    ''' </summary>
    Private Sub lstNoAccLiftTag_VS_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstAccLiftTag_VS.SelectedIndexChanged, lstNoAccLiftTag_VS.SelectedIndexChanged
        If lstNoAccLiftTag_VS.SelectedItem = Nothing Then
            btnDevTagAdd_VS.Enabled = False
        Else
            btnDevTagAdd_VS.Enabled = True
        End If

        If lstAccLiftTag_VS.SelectedItem = Nothing Then
            btnDevTagRemove_VS.Enabled = False
        Else
            btnDevTagRemove_VS.Enabled = True
        End If

    End Sub

    Private Sub txtTZTag_VS_TextChanged(sender As Object, e As EventArgs) Handles txtTZTag_VS.TextChanged
        ' Outside new and edit modes the panel's enabled state is not changed here.
        If CMode = "N" Or CMode = "E" Then
            If txtTZTag_VS.Text = "" Then
                pnlTimeAcc.Enabled = False
            Else
                pnlTimeAcc.Enabled = True
            End If
        End If
    End Sub

    Private Sub LoadDoorTZ()
        Dim sSQL As String
        Dim value() As String
        Dim alTemp As New ArrayList
        Dim DbCon As New clsDB.clsDatabase

        DbCon.DBServer = DBPath

        ' The reader filter is assembled from the QueryCtrlType_MF and QueryCtrlType_L fragments
        ' joined with AND.
        sSQL = "SELECT ReaderTag FROM Reader " & QueryCtrlType_MF & " AND  " & QueryCtrlType_L & " ORDER BY ReaderTag"

        Try
            ' The grid is cleared before reloading, so a repeat load (such as after an edit) does
            ' not duplicate rows.
            dgvLiftTZ_VS.Rows.Clear()

            If DbCon.ExecuteSQLQuery(sSQL, alTemp) = False Then
                MsgBox("Unable to load doors.", vbOKOnly, FrmTitle)
                LOG.WriteErrLog(LogType.ErrorLog, "Visitor - LoadDoorTZ : " & "Failed to retrieve info from Reader table <" & sSQL & ">")
                Exit Sub
            End If

            If alTemp.Count > 0 Then
                For i = 0 To alTemp.Count - 1
                    value = Split(alTemp(i), "|", -1, vbBinaryCompare)

                    ' Each reader triggers its own timezone query and connection in GetRdrTZ,
                    ' which adds that reader's grid row.
                    Call GetRdrTZ(value(0))

                    ' DoEvents lets the window repaint and handle input between the per-reader
                    ' queries.
                    System.Windows.Forms.Application.DoEvents()
                Next
            End If

        Catch ex As Exception
            LOG.WriteErrLog(LogType.ErrorLog, "Visitor - LoadDoorTZ : " & ex.Message)
        Finally
            DbCon.Close()
        End Try
    End Sub

    Private Sub GetRdrTZ(ByVal ReaderTag As String)
        Dim sSQL As String
        Dim value() As String
        Dim alTemp As New ArrayList
        Dim DbCon As New clsDatabase
        Dim DoorTZs As String

        ' Ordering by SetNo makes the joined list follow the reader's set order.
        sSQL = "SELECT TZTag FROM ReaderTimezone WHERE ReaderTag = '" & Replace(ReaderTag, "'", "''") & "' ORDER BY SetNo"
        DoorTZs = ""

        DbCon.DBServer = DBPath

        Try
            If DbCon.ExecuteSQLQuery(sSQL, alTemp) = False Then
                MsgBox("Unable to load door timezone", vbOKOnly, FrmTitle)
                LOG.WriteErrLog(LogType.ErrorLog, "Visitor - GetRdrTZ : " & "Failed to retrieve info from ReaderTimezone table <" & sSQL & ">")
                Exit Sub
            End If

            ' A reader with no timezone rows gets no grid row at all.
            If alTemp.Count > 0 Then
                For i = 0 To alTemp.Count - 1
                    value = Split(alTemp.Item(i), "|", -1, vbBinaryCompare)

                    If i = 0 Then
                        DoorTZs = value(0)
                    Else
                        ' Timezones are joined with ", ". For example, TZ1 and TZ3 give "TZ1,
                        ' TZ3". The details and edit views split on this same separator.
                        DoorTZs = DoorTZs & ", " & value(0)
                    End If
                Next

                Call InsertToDoorTZDGV(ReaderTag, DoorTZs)
            End If

        Catch ex As Exception
            LOG.WriteErrLog(LogType.ErrorLog, "Visitor - GetRdrTZ : " & ex.Message)
        Finally
            DbCon.Close()
        End Try
    End Sub

    Private Sub InsertToDoorTZDGV(ByVal ReaderTag As String, ByVal DoorTZs As String)
        dgvLiftTZ_VS.Rows.Add(ReaderTag, DoorTZs)
    End Sub

    Private Sub ViewLiftTZDetails()
        Try
            If dgvLiftTZ_VS.RowCount > 0 Then
                Dim details As frmLiftTZDetails = New frmLiftTZDetails
                ' Splitting on ", " reverses the join in GetRdrTZ, so the details form receives
                ' one entry per timezone of the current row.
                Dim DoorTZs() As String = Split(dgvLiftTZ_VS.CurrentRow().Cells(1).Value, ", ", -1, vbBinaryCompare)
                For i As Integer = 0 To DoorTZs.Length - 1
                    details.DoorTZ.Add(DoorTZs(i))
                Next
                details.DoorTag = dgvLiftTZ_VS.CurrentRow().Cells(0).Value
                details.ShowDialog(Me)
                details.Dispose()
            Else
                MsgBox("There is nothing to be shown", vbOKOnly, FrmTitle)
            End If
        Catch ex As Exception
            LOG.WriteErrLog(LogType.ErrorLog, "Visitor - btnDevSet_DoorTZ_Details_Click : " & ex.Message)
        End Try
    End Sub

    Private Sub tsbtnLiftTZEdit_VS_Click(sender As Object, e As EventArgs) Handles tsbtnLiftTZEdit_VS.Click
        Try
            ' With an empty grid nothing happens; no message is shown, unlike the details view.
            If dgvLiftTZ_VS.RowCount > 0 Then
                Dim frm As frmLiftTZSel = New frmLiftTZSel
                Dim row() As String
                frm.DoorTag = dgvLiftTZ_VS.CurrentRow().Cells(0).Value
                row = Split(dgvLiftTZ_VS.CurrentRow().Cells(1).Value, ", ", -1, vbBinaryCompare)
                For i As Integer = 0 To row.Length - 1
                    frm.DoorTZ.Add(row(i))
                Next
                frm.ShowDialog(Me)
                frm.Dispose()
                ' The grid is reloaded after the selection dialog closes so that it shows any
                ' saved changes.
                LoadDoorTZ()
            End If
        Catch ex As Exception
            LOG.WriteErrLog(LogType.ErrorLog, "Visitor - btnDevSet_DoorTZ_Edit_Click : " & ex.Message)
        End Try
    End Sub

    Private Sub tsbtnLiftTZDetail_VS_Click(sender As Object, e As EventArgs) Handles tsbtnLiftTZDetail_VS.Click
        ViewLiftTZDetails()
    End Sub

    Private Sub dgvLiftTZ_VS_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvLiftTZ_VS.CellDoubleClick
        ViewLiftTZDetails()
    End Sub

    Private Sub Visitor_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Each tab stays enabled only if its permission code (VST10 to VST40) appears in Visitor.
        If Visitor.IndexOf("VST10") < 0 Then
            tabLiftTZ_VS.Enabled = False
        End If
        If Visitor.IndexOf("VST20") < 0 Then
            tabTimeAcc_VS.Enabled = False
        End If
        If Visitor.IndexOf("VST30") < 0 Then
            tabFlrAcc_VS.Enabled = False
        End If
        If Visitor.IndexOf("VST40") < 0 Then
            tabViewRpt_VS.Enabled = False
        End If

        ' Selecting tab 0 when it is already selected would not change the index, so the handler
        ' is called directly to load that tab's content.
        If SelTab = 0 Then
            Call tcVisitor_SelectedIndexChanged(SelTab, e)
        Else
            tcVisitor.SelectTab(SelTab)
        End If

    End Sub

    ' ===================================================================================================
    ' -------------- View Report LoadVisitorActRpt ------------- VST 40 ----------------
    ' ===================================================================================================
    Private Sub LoadVisitorActRpt()
        Dim DbCon As New clsDatabase
        DbCon.DBServer = DBPath
        PopulateDeviceIntoComboBox()
        PopulateNameIntoCbb()
        PopulateCardNo()

        ' Parsing with the en-US format keeps "00:00" and "23:59" independent of the user's
        ' regional settings. The default time range covers the whole day.
        Dim TimeFormats As Globalization.DateTimeFormatInfo = New Globalization.CultureInfo("en-US", False).DateTimeFormat

        dtpRptActSort_STime.Value = Convert.ToDateTime("00:00", TimeFormats)
        dtpRptActSort_ETime.Value = Convert.ToDateTime("23:59", TimeFormats)
    End Sub

    Private Sub PopulateNameIntoCbb()
        ' Row(0) is the card number and Row(1) the name. Both are appended to aCardNo_VS and
        ' aName_VS at the same index, which GenerateActivityQuery relies on to map a name to its
        ' card.
        Dim sSQL As String = "SELECT CardNo, Name FROM Visitor_Records"
        Dim Row() As String
        Dim DbCon As New clsDatabase
        Dim LOG As New clsLogs.clsLogs
        Dim alStaff As New ArrayList

        DbCon.DBServer = DBPath

        Try
            If DbCon.ExecuteSQLQuery(sSQL, alStaff) = False Then
                MsgBox("The staff info cannot be retrieve from database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(LogType.ErrorLog, "Visitor - PopulateNameIntoCbb : " & "Failed to retrieve info from Visitor_Records table <" & sSQL & ">")
                Exit Sub
            End If

            If alStaff.Count > 0 Then
                For idx As Integer = 0 To alStaff.Count - 1
                    Row = Split(alStaff(idx), "|", -1, vbBinaryCompare)
                    CbbStfName.Items.Add(Row(1))

                    aCardNo_VS.Add(Row(0))
                    aName_VS.Add(Row(1))
                Next

                ' The first name is selected only when at least one record was loaded, because
                ' setting index 0 on an empty combo box would throw.
                CbbStfName.SelectedIndex = 0
            End If

        Catch ex As Exception
            LOG.WriteMsgLog(LogType.ErrorLog, "Visitor - PopulateNameIntoCbb :" & ex.Message)
        Finally
            DbCon.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Builds QueryString from the report filter controls. The date range is always applied, and
    ''' each checked option appends one more AND condition.
    ''' </summary>
    Private Sub GenerateActivityQuery()
        Try
            ' Dates are formatted as yyyyMMdd text, so string comparison matches chronological
            ' order. The join on Cards keeps only transactions whose TransData matches a card
            ' number.
            QueryString = "SELECT TransDate, TransTime, DevTag, TransUser AS [VisitorName], TransCode AS [ActivityType], TransData AS [CardNo], Cards.StaffNo" & _
                          " FROM TransRecord INNER JOIN Cards ON TransRecord.TransData = Cards.CardNo" & _
                          " WHERE (TransDate >= '" & dtpRptActSort_SDate.Value.ToString("yyyyMMdd") & "'" & _
                          " AND TransDate <= '" & dtpRptActSort_EDate.Value.ToString("yyyyMMdd") & "') AND DevType <> '3' "

            If chkRptActSort_Time.Checked Then
                ' Times use HHmm with a 24-hour clock. For example, 9:05 PM becomes "2105", so the
                ' text bounds compare correctly.
                QueryString = QueryString & " AND (TransTime >= '" & dtpRptActSort_STime.Value.ToString("HHmm") & "'" & _
                                            " AND TransTime <= '" & dtpRptActSort_ETime.Value.ToString("HHmm") & "')"
            End If

            If chkRptActSort_Tag.Checked Then
                QueryString = QueryString & " AND (DevTag >= '" & Replace(cboRptActSort_STag.Text, "'", "''") & "'" & _
                                            " AND DevTag <= '" & Replace(cboRptActSort_ETag.Text, "'", "''") & "')"
            End If

            If ChkStaff.Checked Then
                ' The combo text is mapped to its card through the loaded names. A name that is not
                ' loaded is used as typed, so the staff filter is still applied.
                Dim staffIdx As Integer = aName_VS.IndexOf(CbbStfName.Text.Trim)
                Dim staffValue As String = CbbStfName.Text.Trim
                ' For example, if the typed name is at index 2 of aName_VS, TransUser is compared
                ' with aCardNo_VS(2) rather than with the name.
                If staffIdx >= 0 Then staffValue = CStr(aCardNo_VS(staffIdx))
                QueryString += " AND (TransUser = '" & Replace(staffValue, "'", "''") & "')"
            End If

            If chkRptActSort_CardNo.Checked Then
                ' Card numbers are trimmed before quoting, so stray spaces in either combo box do
                ' not change the range.
                QueryString = QueryString & " AND (TransData >= '" & Replace(Trim(cboRptActSort_SCardNo.Text), "'", "''") & "'" & _
                                            " AND TransData <= '" & Replace(Trim(cboRptActSort_ECardNo.Text), "'", "''") & "') "
            End If

            ' The selected transaction codes form one parenthesised OR group. For example, codes A
            ' and B give " AND (TransCode = 'A' OR TransCode = 'B')". If no codes are selected,
            ' nothing is appended and every type is included.
            If Not chkRptActSort_AllTrans.Checked Then
                Dim alTransType As New ArrayList(GetSelectedTrans)
                Dim JoinText As String
                Dim CloseText As String

                For i = 0 To alTransType.Count - 1
                    JoinText = ""
                    CloseText = ""

                    If i = 0 Then
                        JoinText = " AND ("
                    Else
                        JoinText = " OR "
                    End If

                    ' With a single code, the opening " AND (" and the closing ")" are both added
                    ' in the same pass.
                    If i = (alTransType.Count - 1) Then
                        CloseText = ")"
                    End If

                    QueryString = QueryString & JoinText & "TransCode = '" & alTransType(i) & "'" & CloseText
                Next
            End If

            ' ORDER BY must come after every condition, so it is appended last.
            QueryString = QueryString & " ORDER BY TransDate, TransTime, DevTag"

        Catch ex As Exception
            ' If an exception occurs, QueryString keeps whatever was built before the failure.
            LOG.WriteErrLog(LogType.ErrorLog, "Visitor - GenerateQuery : " & ex.Message)
        End Try
    End Sub

End Class
