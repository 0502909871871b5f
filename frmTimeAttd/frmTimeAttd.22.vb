' Attendance editor on the time-attendance form: it loads staff numbers, names, remark choices and
' one staff member's attendance rows for the picked date, and switches between a read-only "D"
' mode and an editable "E" mode. GetStaffAttd2 fills the grid and resets the per-row lists and the
' AttdEditValue and AttdEditValueChange arrays, so it must run before those arrays are read. Going
' back to "D" always reloads the grid from the database, which throws away any unsaved edits.
' Cancel, Update and the remarks link all end with that reload. Each query opens its own
' clsDatabase and closes it in Finally.
Partial Public Class frmTimeAttd
    Inherits System.Windows.Forms.Form

    Private Sub btnTA_AttdEditor_Cancel_Click(sender As System.Object, e As System.EventArgs) Handles btnTA_AttdEditor_Cancel.Click
        ' Only columns 1 to 3 (work in, work out, remarks) are checked for changes. The first
        ' changed cell prompts once and the method leaves at that point, so the user is never
        ' asked twice.
        For i = 0 To dgvTA_AttdEditor_Data.Rows.Count - 1
            For j = 1 To 3
                If AttdEditValueChange(i, j) = True Then
                    If MsgBox("Changes has made, continue discarding?", MsgBoxStyle.YesNo, "WELBETRA Client") = MsgBoxResult.No Then
                        Exit Sub
                    Else
                        ' Going back to "D" reloads the rows from the database, and that is how
                        ' the edits get discarded.
                        SetAttdEditorControl("D")
                        Exit Sub
                    End If
                End If
            Next
        Next

        SetAttdEditorControl("D")
    End Sub
    Private Sub btnTA_AttdEditor_Update_Click(sender As System.Object, e As System.EventArgs) Handles btnTA_AttdEditor_Update.Click
        ' UpdateAttdChanges runs only when the user confirms. The switch to "D" that follows then
        ' reloads the grid, so it shows what was saved.
        If MsgBox("Warning, this will change the actual transaction, continue?", MsgBoxStyle.YesNo, "WELBETRA Client") = MsgBoxResult.Yes Then
            UpdateAttdChanges()
            SetAttdEditorControl("D")
        End If
    End Sub
    Private Sub lnkAttd_AttdEditor_RemarksMngt_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAttd_AttdEditor_RemarksMngt.LinkClicked
        Dim frmRM As New frmRemarksManagment

        frmRM.DBPath = DBPath
        frmRM.User = User
        ' ShowDialog blocks until the remarks dialog closes. After that, the remark list and the
        ' grid are reloaded so that added or removed remarks show up.
        frmRM.ShowDialog(Me)
        frmRM.Dispose()
        LoadRemarks()
        GetStaffAttd2(cboTA_AttdEditor_StaffNo.Text)
    End Sub
    Private Sub SetAttdEditorControl(ByVal mode As Char)
        ' The mode is kept in CurrentAttdEditorMode. Any value other than "E" or "D" changes no
        ' controls here, but it still locks the three edit columns below.
        CurrentAttdEditorMode = mode

        Select Case mode
            Case "E"
                cboTA_AttdEditor_StaffNo.Enabled = False
                dtpTimeAttdEditor.Enabled = False
                ' The staff and date pickers are locked while editing, so the grid rows stay tied
                ' to the staff number and date they were loaded for. The date column stays
                ' read-only.
                dgvTA_AttdEditor_Data.ReadOnly = False
                colDate.ReadOnly = True
                btnTA_AttdEditor_Update.BringToFront()
                btnTA_AttdEditor_Cancel.BringToFront()
                lnkAttd_AttdEditor_RemarksMngt.Enabled = False

            Case "D"
                cboTA_AttdEditor_StaffNo.Enabled = True
                dtpTimeAttdEditor.Enabled = True
                dgvTA_AttdEditor_Data.ReadOnly = True
                btnTA_AttdEditor_Edit.BringToFront()
                btnTA_AttdEditor_Close.BringToFront()
                lnkAttd_AttdEditor_RemarksMngt.Enabled = True
                ' Rebuilds the grid for the current staff number and date, replacing any edited
                ' cell values.
                GetStaffAttd2(cboTA_AttdEditor_StaffNo.Text)

        End Select
        ' The designer makes these columns read-only; the grid's flag alone does not open them.
        For Each col As DataGridViewColumn In New DataGridViewColumn() {colWorkIN, colWorkOUT, colRemarks}
            col.ReadOnly = (mode <> "E")
        Next
    End Sub
    Private Sub StoreAllCurrentValue()

        ' Copies the current grid values of columns 1 to 3 into AttdEditValue by row index. This
        ' relies on GetStaffAttd2 having sized the array for the current rows.
        For i = 0 To dgvTA_AttdEditor_Data.Rows.Count - 1
            AttdEditValue(i, 1) = dgvTA_AttdEditor_Data.Rows(i).Cells(1).Value
            AttdEditValue(i, 2) = dgvTA_AttdEditor_Data.Rows(i).Cells(2).Value
            AttdEditValue(i, 3) = dgvTA_AttdEditor_Data.Rows(i).Cells(3).Value
        Next

    End Sub
    Private Sub LoadStaffNo()
        Dim SQLstr As String = "SELECT StaffNo FROM Personnel"
        Dim ResultArr As New ArrayList
        Dim DB As New clsDB.clsDatabase
        DB.DBServer = DBPath

        Try
            If Not DB.ExecuteSQLQuery(SQLstr, ResultArr) Then
                MsgBox("Unable to load staff no.", MsgBoxStyle.OkOnly, "WELBETRA Client")
            Else
                ' With zero rows the old combo items stay as they are. Otherwise the list is
                ' rebuilt and the first staff number is selected.
                If ResultArr.Count > 0 Then
                    Dim Str() As String

                    cboTA_AttdEditor_StaffNo.Items.Clear()
                    For i = 0 To ResultArr.Count - 1
                        ' Each result row comes back as a pipe-delimited string, and field 0 is
                        ' the first selected column.
                        Str = Split(ResultArr(i), "|")
                        cboTA_AttdEditor_StaffNo.Items.Add(Str(0))
                    Next
                    cboTA_AttdEditor_StaffNo.SelectedIndex = 0
                End If
            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmTimeAttd - LoadStaffNo : " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub
    Private Sub GetStaffname(ByVal StaffNo As String)
        ' Single quotes are doubled so that a staff number like O'Neil stays inside the SQL string
        ' literal.
        Dim SQLstr As String = "SELECT Name FROM Personnel WHERE StaffNo = '" & Replace(StaffNo, "'", "''") & "'"
        Dim ResultArr As New ArrayList
        Dim DB As New clsDB.clsDatabase
        DB.DBServer = DBPath

        Try
            If Not DB.ExecuteSQLQuery(SQLstr, ResultArr) Then
                MsgBox("Unable to get staff name", MsgBoxStyle.OkOnly, "WELBETRA Client")
                LOG.WriteErrLog(0, "frmTimeAttd - GetStaffname : " & _
                                "Failed to retrieve info from Personnel table <" & SQLstr & ">")
            Else
                ' When no staff member matches, the name box keeps its previous text.
                If ResultArr.Count > 0 Then
                    Dim Str() As String

                    Str = Split(ResultArr(0), "|")
                    txtTA_AttdEditor_Name.Text = Str(0)
                End If
            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmTimeAttd - GetStaffname : " & ex.Message)
        Finally
            DB.Close()
        End Try

    End Sub
    Public Sub LoadRemarks()
        Dim SQLstr As String = "SELECT Description FROM TimeAttd_Remarks"
        Dim ResultArr As New ArrayList
        Dim DB As New clsDB.clsDatabase
        DB.DBServer = DBPath

        Try
            If Not DB.ExecuteSQLQuery(SQLstr, ResultArr) Then
                MsgBox("Unable to load remarks", MsgBoxStyle.OkOnly, "WELBETRA Client")
                LOG.WriteErrLog(0, "frmTimeAttd - LoadRemarks : " & _
                                "Failed to retrieve info from TimeAttd_Remarks table <" & SQLstr & ">")
            Else
                If ResultArr.Count > 0 Then
                    Dim Str() As String

                    colRemarks.Items.Clear()
                    For i = 0 To ResultArr.Count - 1
                        Str = Split(ResultArr(i), "|")
                        ' Blank descriptions and duplicates are skipped. Sorting keeps the
                        ' drop-down alphabetical.
                        If colRemarks.Items.IndexOf(Str(0)) < 0 And Str(0) <> "" Then
                            colRemarks.Items.Add(Str(0))
                        End If
                    Next
                    colRemarks.Sorted = True
                End If
            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmTimeAttd - LoadRemarks : " & ex.Message)
        Finally
            DB.Close()
        End Try

    End Sub
    Private Sub GetStaffAttd(ByVal StaffNo As String)
    End Sub

    Private Sub GetStaffAttd2(ByVal StaffNo As String)
        Dim SQLstr As String
        ' The date is passed as an eight-digit year-month-day string to match how SDate is
        ' compared in the query.
        Dim SchdDate As String = dtpTimeAttdEditor.Value.ToString("yyyyMMdd")
        Dim ResultArr As ArrayList
        Dim DB As clsDB.clsDatabase

        SQLstr = "SELECT SDate, WorkIN, WorkOUT, Remarks, WorkHours, WorkOT, UsrModified FROM New_TimeAttd_DailyWork WHERE StaffNo = '" & Replace(StaffNo, "'", "''") & "' AND SDate = '" & SchdDate & "' ORDER BY WorkIn"

        ResultArr = New ArrayList
        DB = New clsDB.clsDatabase
        DB.DBServer = DBPath

        Try
            If Not DB.ExecuteSQLQuery(SQLstr, ResultArr) Then
                MsgBox("Unable to load staff's attendance", MsgBoxStyle.OkOnly, "WELBETRA Client")
                LOG.WriteErrLog(0, "frmTimeAttd - GetStaffAttd2 : " & _
                                "Failed to retrieve info from TimeAttd_Daily table <" & SQLstr & ">")
            Else
                ' The grid and the parallel lists are cleared only after a successful query, so a
                ' failed query leaves the old rows visible.
                dgvTA_AttdEditor_Data.Rows.Clear()
                CurrStaffTWorkHours.Clear()
                CurrStaffTWorkOT.Clear()
                IsModified.Clear()

                If ResultArr.Count > 0 Then
                    ' Adds all the rows at once. Row i then lines up with ResultArr(i) and with
                    ' item i of CurrStaffTWorkHours, CurrStaffTWorkOT and IsModified.
                    dgvTA_AttdEditor_Data.Rows.Add(ResultArr.Count)
                    dgvTA_AttdEditor_Data.Columns(0).DefaultCellStyle.BackColor = Color.Silver

                    LoadRemarks()

                    For i = 0 To ResultArr.Count - 1
                        Dim Str() As String
                        ' Fields follow the SELECT order: 0 SDate, 1 WorkIN, 2 WorkOUT, 3 Remarks,
                        ' 4 WorkHours, 5 WorkOT, 6 UsrModified. Column 0 shows the picker's text,
                        ' not SDate.
                        Str = ResultArr(i).ToString.Split("|")

                        dgvTA_AttdEditor_Data.Rows(i).Cells(0).Value = dtpTimeAttdEditor.Text
                        dgvTA_AttdEditor_Data.Rows(i).Cells(1).Value = Str(1)
                        dgvTA_AttdEditor_Data.Rows(i).Cells(2).Value = Str(2)
                        ' A combo-box cell whose value is missing from the column's Items raises a
                        ' grid data error. So any stored remark that is not in the list gets added
                        ' first.
                        If colRemarks.Items.IndexOf(Trim(Str(3))) < 0 Then
                            colRemarks.Items.Add(Trim(Str(3)))
                            StoreCurrentRemark(Trim(Str(3)))
                        End If
                        dgvTA_AttdEditor_Data.Rows(i).Cells(3).Value = Trim(Str(3))

                        CurrStaffTWorkHours.Add(Str(4))
                        CurrStaffTWorkOT.Add(Str(5))
                        IsModified.Add(Str(6))
                    Next

                    ' ReDim clears both arrays and sizes them Count+1 by 4. For 3 rows that gives
                    ' indices 0 to 3 in each dimension, covering rows 0 to 2 and columns 1 to 3.
                    ' With zero rows, the arrays keep their earlier size.
                    ReDim AttdEditValue(ResultArr.Count, 3)
                    ReDim AttdEditValueChange(ResultArr.Count, 3)
                End If
            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmTimeAttd - GetStaffAttd2 : " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

    Private Sub GetStaffWorkSchd(ByVal StaffNo As String, ByRef WorkSchd As Integer, ByRef SchdType As String)
        Dim SQLstr As String
        Dim ResultArr As New ArrayList
        Dim DB As New clsDB.clsDatabase
        DB.DBServer = DBPath

        SQLstr = "SELECT Personnel.WorkSchd_Set, TimeAttd_Schedule.Type " & _
                 "FROM Personnel INNER JOIN TimeAttd_Schedule ON Personnel.WorkSchd_Set = TimeAttd_Schedule.WorkSchd_Set " & _
                 "WHERE Personnel.StaffNo = '" & Replace(StaffNo, "'", "''") & "'"

        Try
            If Not DB.ExecuteSQLQuery(SQLstr, ResultArr) Then
                MsgBox("Unable to get staff's working schedule", MsgBoxStyle.OkOnly, "WELBETRA Client")
                LOG.WriteErrLog(0, "frmTimeAttd - GetStaffWorkSchd : " & _
                                "Failed to retrieve info from Personnel table <" & SQLstr & ">")
            Else
                If ResultArr.Count > 0 Then
                    Dim Str() As String

                    Str = Split(ResultArr(0), "|")
                    ' The ByRef outputs are changed only when a row is found. If CInt fails on a
                    ' non-numeric WorkSchd_Set, the exception is logged and both outputs keep the
                    ' caller's values.
                    WorkSchd = CInt(Str(0))
                    SchdType = Str(1)
                End If
            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmTimeAttd - GetStaffWorkSchd : " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

End Class
