' Drives the Department and Position maintenance panels of the cards form. Each panel runs as a
' small state machine keyed by a mode character held in fCurrentDepartmentMode or
' fCurrentPositionMode: "N" for a new entry, "E" for editing the loaded entry and "D" for
' browsing. SetDepartmentControl and SetPositionControl switch the controls to match each mode. In
' "D" mode the Add, Edit and Delete buttons are enabled only when the Card string contains the
' matching CRD code, and the grid is reloaded from the database. Selecting a grid row copies its
' tag and description into the text boxes; Save validates them, checks new tags for duplicates
' against the grid, hands them to SaveDeptInfo or SavePostInfo and returns to "D" mode.
Partial Public Class frmCards
    Inherits System.Windows.Forms.Form

#Region "Departments Control"
    Private Sub tsbtnDepartment_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnDepartment_Add.Click
        ' Switches the panel into new-entry mode, which clears and enables both text boxes and
        ' locks every button except Save and Cancel.
        SetDepartmentControl("N"c)
    End Sub

    Private Sub tsbtnDepartment_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnDepartment_Close.Click
        ' Closes the form and then disposes it explicitly, so nothing on the form may be used
        ' after this handler returns.
        Me.Close() : Me.Dispose()
    End Sub

    Private Sub tsbtnDepartment_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnDepartment_Cancel.Click
        ' Asks for confirmation only when something would be lost: in "N" mode if either box has
        ' text, in "E" mode if either box differs from sCurrentDeptTag or sCurrentDeptDesc.
        ' Answering No leaves the mode unchanged; otherwise "D" mode reloads the grid and the
        ' selected row overwrites the boxes.
        If fCurrentDepartmentMode = "N" Then
            If Not txtDept_DeptID.Text = "" Or Not txtDept_DeptDesc.Text = "" Then
                If MsgBox("Discard new entry?", MsgBoxStyle.YesNo, "Discard Changes") = MsgBoxResult.No Then Exit Sub
            End If
        ElseIf fCurrentDepartmentMode = "E" Then
            If Not txtDept_DeptID.Text = sCurrentDeptTag Or Not txtDept_DeptDesc.Text = sCurrentDeptDesc Then
                If MsgBox("Discard changes?", MsgBoxStyle.YesNo, "Discard changes") = MsgBoxResult.No Then Exit Sub
            End If
        End If
        SetDepartmentControl("D"c)
    End Sub

    Private Sub tsbtnDepartment_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnDepartment_Save.Click
        Dim sTmp As String = Nothing
        Dim bFound As Boolean = False
        Dim db As New clsDB.clsDatabase
        db.DBServer = DBPath
        Try
            ' Whitespace-only input counts as empty here; the text passed on later is not trimmed.
            If Trim(txtDept_DeptID.Text) = "" Then
                MsgBox("Department tag is a required field and cannot be left empty. Please enter a valid department tag", MsgBoxStyle.Exclamation, FrmTitle)
                txtDept_DeptID.SelectAll() : txtDept_DeptID.Focus()
                Exit Sub
            End If

            If Trim(txtDept_DeptDesc.Text) = "" Then
                MsgBox("Department description is a required field and cannot be left empty. Please enter a valid department description", MsgBoxStyle.Exclamation, FrmTitle)
                txtDept_DeptDesc.SelectAll() : txtDept_DeptDesc.Focus()
                Exit Sub
            End If

            ' The duplicate check runs only for new entries, because in "E" mode the tag box is
            ' disabled and the tag cannot change.
            If fCurrentDepartmentMode = "N" Then
                ' Scans the tags already bound in column 0 of the grid rather than querying the
                ' database, so it sees only the rows the current Condition loaded. A match is
                ' either exact equality or equality after ToUpper, e.g. typing "hr" when the grid
                ' holds "HR" counts as taken.
                For RowCnt As Integer = 0 To dgvDept_Info.RowCount - 1 Step 1
                    sTmp = CStr(dgvDept_Info.Rows(RowCnt).Cells(0).Value)
                    If txtDept_DeptID.Text = dgvDept_Info.Rows(RowCnt).Cells(0).Value Or txtDept_DeptID.Text.ToUpper = sTmp.ToUpper Then
                        bFound = True : Exit For
                    End If
                Next
                If bFound = False Then
                    SaveDeptInfo("N", txtDept_DeptID.Text, txtDept_DeptDesc.Text)
                Else
                    ' On a duplicate the tag box is cleared and the panel stays in "N" mode so the
                    ' user can type another tag.
                    MsgBox("The specified name for Department Tag has been used. Please use another name for Department Tag.")
                    txtDept_DeptID.Clear() : txtDept_DeptID.Focus() : Exit Sub
                End If
                bFound = False

            ElseIf fCurrentDepartmentMode = "E" Then
                SaveDeptInfo("E", txtDept_DeptID.Text, txtDept_DeptDesc.Text)
            End If
            ' Returning to "D" mode reloads the grid, so the saved row appears and the buttons are
            ' gated again by the Card permissions.
            SetDepartmentControl("D"c)
        Catch ex As Exception
            ' Any exception, including one thrown by SaveDeptInfo, is logged and leaves the panel
            ' in its current mode because the SetDepartmentControl call is skipped.
            LOG.WriteErrLog(ActionLogType.Department, "frmCard - tsbtnDepartment_Save_Click: " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    Private Sub tsbtnDepartment_Report_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnDepartment_Report.Click
        ' Passes the database path, the caption words and the query settings to the report viewer,
        ' shows it modally over this form and disposes it once the dialog closes.
        Dim frmReportViewer As New frmReport.frmReportViewer

        With frmReportViewer
            .WhichReport = frmReport.eReports.Department
            .DBPath = DBPath
            .CPersonnel = CPersonnel
            .CPosition = CPosition
            .CStaff = CStaff
            .CDepartment = CDepartment
            .QueryCtrlType_L = QueryCtrlType_L
            .QueryDevType_CP = QueryDevType_CP
            .QueryCtrlType_MF = QueryCtrlType_MF
            .QueryCtrlType_MFR = QueryCtrlType_MFR

            .ShowDialog(Me)
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Central mode switch for the department panel. The mode is stored first so that Cancel and
    ''' Save can read it; any character other than "N", "E" or "D" stores the mode but changes no
    ''' control.
    ''' </summary>
    Private Sub SetDepartmentControl(ByVal mode As Char)
        Try
            fCurrentDepartmentMode = mode
            Select Case mode
                Case "N"c
                    dgvDept_Info.Enabled = Not True
                    txtDept_DeptID.Enabled = True
                    txtDept_DeptDesc.Enabled = True
                    tsbtnDepartment_Add.Enabled = Not True
                    tsbtnDepartment_Edit.Enabled = Not True
                    tsbtnDepartment_Del.Enabled = Not True
                    tsbtnDepartment_Report.Enabled = Not True
                    tsbtnDelDept.Enabled = Not True
                    tsbtnDept_Sort.Enabled = Not True
                    tsbtnDepartment_Close.Enabled = Not True
                    tsbtnDepartment_Cancel.Enabled = True
                    tsbtnDepartment_Save.Enabled = True

                    txtDept_DeptID.Text = ""
                    txtDept_DeptID.Focus()
                    txtDept_DeptDesc.Text = ""

                ' Edit keeps the tag box disabled so only the description can change; the boxes
                ' keep the values loaded from the selected row.
                Case "E"c
                    dgvDept_Info.Enabled = Not True
                    txtDept_DeptID.Enabled = Not True
                    txtDept_DeptDesc.Enabled = True
                    tsbtnDepartment_Add.Enabled = Not True
                    tsbtnDepartment_Edit.Enabled = Not True
                    tsbtnDepartment_Del.Enabled = Not True
                    tsbtnDepartment_Report.Enabled = Not True
                    tsbtnDelDept.Enabled = Not True
                    tsbtnDept_Sort.Enabled = Not True
                    tsbtnDepartment_Save.Enabled = True
                    tsbtnDepartment_Close.Enabled = Not True
                    tsbtnDepartment_Cancel.Enabled = True

                ' Browse mode re-enables the grid and the navigation buttons; Add, Edit and Delete
                ' are each gated separately on their own permission code.
                Case "D"c
                    dgvDept_Info.Enabled = True
                    txtDept_DeptID.Enabled = Not True
                    txtDept_DeptDesc.Enabled = Not True
                    tsbtnDepartment_Report.Enabled = True
                    ' Set True here, but PopulateDeptDataGrid below resets it from the row count,
                    ' so it ends up disabled when the grid is empty.
                    tsbtnDelDept.Enabled = True
                    tsbtnDept_Sort.Enabled = True
                    tsbtnDepartment_Save.Enabled = Not True
                    tsbtnDepartment_Close.Enabled = True
                    tsbtnDepartment_Cancel.Enabled = Not True

                    ' Card is searched as a plain substring, so the codes CRD31, CRD32 and CRD33
                    ' grant Add, Edit and Delete independently of each other.
                    If Card.IndexOf("CRD31") >= 0 Then
                        tsbtnDepartment_Add.Enabled = True
                    Else
                        tsbtnDepartment_Add.Enabled = Not True
                    End If

                    If Card.IndexOf("CRD32") >= 0 Then
                        tsbtnDepartment_Edit.Enabled = True
                    Else
                        tsbtnDepartment_Edit.Enabled = Not True
                    End If

                    If Card.IndexOf("CRD33") >= 0 Then
                        tsbtnDepartment_Del.Enabled = True
                    Else
                        tsbtnDepartment_Del.Enabled = Not True
                    End If

                    ' Reloads using the form's Condition, which also reselects the row at DeptCol
                    ' and refills the text boxes.
                    PopulateDeptDataGrid(Condition)

                    btn_Refresh.Visible = False
                    PnlSearch_Cards.Visible = False
            End Select
        Catch ex As Exception
            LOG.WriteErrLog(ActionLogType.Department, "frmtCards - SetDepartmentControl : " & ex.Message)
        End Try
    End Sub

#Region "Department sub-routines"
    ''' <summary>
    ''' Copies column 0 (tag) and column 1 (description) of the current row into the text boxes; if
    ''' there is no current row, the exception is logged and the boxes keep their old values.
    ''' </summary>
    Private Sub LoadDepartmentInfo()
        Try
            txtDept_DeptID.Text = CStr(dgvDept_Info.CurrentRow.Cells(0).Value)
            txtDept_DeptDesc.Text = CStr(dgvDept_Info.CurrentRow.Cells(1).Value)
        Catch ex As Exception
            LOG.WriteErrLog(ActionLogType.Department, "frmtCards - LoadDepartmentInfo : " & ex.Message)
        End Try
    End Sub

#End Region

#Region "Department Control's events"
    Private Sub dgvDept_Info_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDept_Info.CellClick
        If dgvDept_Info.RowCount > 0 Then
            ' DeptCol holds a row index; remembering it lets PopulateDeptDataGrid reselect the
            ' same row after a reload.
            DeptCol = dgvDept_Info.CurrentCell.RowIndex
            LoadDepartmentInfo()
        End If
    End Sub

    ''' <summary>
    ''' Handles both KeyDown and KeyUp, reloading the current row each time so the text boxes track
    ''' keyboard navigation through the grid.
    ''' </summary>
    Private Sub dgvDept_Info_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvDept_Info.KeyDown, dgvDept_Info.KeyUp
        If dgvDept_Info.RowCount > 0 Then
            DeptCol = dgvDept_Info.CurrentCell.RowIndex
            LoadDepartmentInfo()
        End If
    End Sub
#End Region

#Region "Database Action - Department"
    ''' <summary>
    ''' Reports whether any Personnel row references the tag. Single quotes are doubled so that a
    ''' tag such as R'D stays inside the SQL string literal.
    ''' </summary>
    Private Function IsDeptUsed(ByVal DeptTag As String) As Boolean
        Dim sSQL As String = "SELECT DeptTag FROM Personnel WHERE DeptTag = '" & Replace(DeptTag, "'", "''") & "'"
        Dim alData As New ArrayList
        Dim bFound As Boolean = False
        Dim db As New clsDB.clsDatabase
        db.DBServer = DBPath
        Try
            ' A failed query is reported to the user and logged, then the function returns False.
            If db.ExecuteSQLQuery(sSQL, alData) = False Then
                MsgBox("Unable to retrieve department information from Personnel", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(ActionLogType.Department, "frmCards - IsDeptUsed : Failed to retrieve info from Personnel table <" & sSQL & ">")
                Return False
            End If

            If alData.Count > 0 Then bFound = True Else bFound = False
            Return bFound
        Catch ex As Exception
            ' After a caught exception, control reaches End Function, so the function returns the
            ' Boolean default, False.
            LOG.WriteErrLog(ActionLogType.Department, "frmtCards - IsDeptUsed : " & ex.Message)
        Finally
            db.Close()
        End Try

    End Function

    ''' <summary>
    ''' Condition is appended verbatim after FROM Department, so it must be empty or a complete
    ''' clause such as WHERE or ORDER BY. The column headers are built from CDepartment, e.g. "Dept
    ''' Tag" when CDepartment is "Dept".
    ''' </summary>
    Public Sub PopulateDeptDataGrid(ByVal Condition As String)
        Dim q As String = "SELECT DeptTag as [" & CDepartment & " Tag], DeptDesc as [" & CDepartment & " Description] FROM Department " & Condition
        Dim dset As New DataSet

        Dim db As New clsDB.clsDatabase
        db.DBServer = DBPath
        Try
            ' On a failed query the grid keeps its previous data source.
            If db.ExecuteSQLTable(q, dset) = False Then
                MsgBox("Error retrieving data from database", MsgBoxStyle.Exclamation, FrmTitle)
                Exit Sub
            End If
            With dset.Tables(0)
                If .Rows.Count > 0 Then
                    ' Trims every cell of the fetched table before binding, so the grid, the text
                    ' boxes and the duplicate check in Save all see tags without surrounding
                    ' spaces.
                    For RowCnt As Integer = 0 To .Rows.Count - 1
                        For ColCnt As Integer = 0 To .Columns.Count - 1
                            .Rows(RowCnt).Item(ColCnt) = Trim(.Rows(RowCnt).Item(ColCnt))
                        Next
                    Next

                    tsbtnDelDept.Enabled = True
                Else
                    tsbtnDelDept.Enabled = False
                End If
            End With

            dgvDept_Info.DataSource = dset.Tables(0)
            If dgvDept_Info.RowCount <= 0 Then Exit Sub
            ' Clamps the remembered row to the last row when the table has shrunk, e.g. DeptCol 5
            ' with 3 rows becomes 2; a DeptCol of 0 stays on the first row.
            If DeptCol >= dgvDept_Info.RowCount And DeptCol <> 0 Then DeptCol = dgvDept_Info.RowCount - 1
            ' CurrentCell must be set before LoadDepartmentInfo, because that method reads
            ' CurrentRow.
            dgvDept_Info.CurrentCell = dgvDept_Info.Item(0, DeptCol)
            LoadDepartmentInfo()

        Catch ex As Exception
            LOG.WriteErrLog(ActionLogType.Department, "frmCards - PopulateDeptDataGrid : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub
#End Region

#End Region

#Region "Positions Control"
    ''' <summary>
    ''' Same flow as the department Save: validate both fields, check new tags for duplicates in the
    ''' grid, save through SavePostInfo, then reload.
    ''' </summary>
    Private Sub tsbtnPosition_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnPosition_Save.Click
        ' Upper-cased once, so the loop can compare it with each upper-cased grid tag for a
        ' case-insensitive duplicate match.
        Dim Tmp As String = txtPost_PostID.Text.ToUpper
        Dim sTmp As String = Nothing
        Dim bFound As Boolean = False

        Dim db As New clsDB.clsDatabase
        db.DBServer = DBPath
        Try
            If Trim(txtPost_PostID.Text) = "" Then
                MsgBox("Position tag is a required field and cannot be left empty. Please enter a valid position tag", MsgBoxStyle.Exclamation, FrmTitle)
                txtPost_PostID.SelectAll() : txtPost_PostID.Focus()
                Exit Sub
            End If

            If Trim(txtPost_PostDesc.Text) = "" Then
                MsgBox("Position description is a required field and cannot be left empty. Please enter a valid position description", MsgBoxStyle.Exclamation, FrmTitle)
                txtPost_PostDesc.SelectAll() : txtPost_PostDesc.Focus()
                Exit Sub
            End If

            If fCurrentPositionMode = "N" Then
                For RowCnt As Integer = 0 To dgvPost.RowCount - 1 Step 1
                    sTmp = CStr(dgvPost.Rows(RowCnt).Cells(0).Value)
                    sTmp = sTmp.ToUpper

                    If txtPost_PostID.Text = dgvPost.Rows(RowCnt).Cells(0).Value Or Tmp = sTmp Then
                        bFound = True : Exit For
                    End If
                Next
                If bFound = False Then
                    SavePostInfo("N", txtPost_PostID.Text, txtPost_PostDesc.Text)
                Else
                    MsgBox("The specified name for Position Tag has been used. Please use another name for Position Tag.")
                    txtPost_PostID.Clear() : txtPost_PostID.Focus()
                    Exit Sub
                End If
                bFound = False

            ElseIf fCurrentPositionMode = "E" Then
                SavePostInfo("E", txtPost_PostID.Text, txtPost_PostDesc.Text)
            End If

            ' The grid is loaded with Condition here and then again by SetPositionControl("D"),
            ' which passes Nothing, so the list shown afterwards has no filter applied.
            PopulateDataGridPosition(Condition)
            SetPositionControl("D"c)

        Catch ex As Exception
            LOG.WriteErrLog(ActionLogType.Department, "frmCards - tsbtnPosition_Save_Click : " & ex.Message)
        Finally
            db.Close()
        End Try

    End Sub

    Private Sub tsbtnPosition_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnPosition_Add.Click
        SetPositionControl("N"c)
    End Sub

    ''' <summary>
    ''' Deletion goes through the frmDelProcess dialog, which is told the part is "Position".
    ''' DeletePostInfo runs only if the dialog returns OK and reports StartDelPart as "Position".
    ''' </summary>
    Private Sub tsbtnPosition_Del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnPosition_Del.Click
        Dim frmPart As New frmDelProcess
        frmPart.GetProcessPart = "Position"
        If frmPart.ShowDialog = Windows.Forms.DialogResult.OK Then
            If frmPart.StartDelPart = "Position" Then DeletePostInfo()
        End If
        frmPart.Dispose()
    End Sub

    Private Sub tsbtnPosition_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnPosition_Edit.Click
        Try
            ' Edit requires a loaded tag; an empty tag box means no row has been selected.
            If txtPost_PostID.Text = "" Then MsgBox("Please select a position.") : Exit Sub
            SetPositionControl("E"c)
        Catch ex As Exception
            LOG.WriteErrLog(ActionLogType.Department, "frmCards - tsbtnPosition_Edit_Click(): " & ex.Message)
        End Try
    End Sub

    Private Sub tsbtnPosition_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnPosition_Close.Click
        Me.Close() : Me.Dispose()
    End Sub

    ''' <summary>
    ''' Unlike the department report, only the database path and the caption words are passed before
    ''' the viewer is shown modally.
    ''' </summary>
    Private Sub tsbtnPosition_Report_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnPosition_Report.Click
        Dim frmReportViewer As New frmReport.frmReportViewer

        With frmReportViewer
            .DBPath = DBPath
            .WhichReport = frmReport.eReports.Position
            .CPersonnel = CPersonnel
            .CPosition = CPosition
            .CStaff = CStaff
            .CDepartment = CDepartment
            .ShowDialog(Me)
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Mirrors the department Cancel, but compares against sCurrentTag and sCurrentDesc in "E"
    ''' mode.
    ''' </summary>
    Private Sub tsbtnPosition_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnPosition_Cancel.Click
        If fCurrentPositionMode = "N" Then
            If Not txtPost_PostID.Text = "" Or Not txtPost_PostDesc.Text = "" Then
                If MsgBox("Discard new entry?", MsgBoxStyle.YesNo, "Discard?") = MsgBoxResult.No Then Exit Sub
            End If
        ElseIf fCurrentPositionMode = "E" Then
            If Not txtPost_PostID.Text = sCurrentTag Or Not txtPost_PostDesc.Text = sCurrentDesc Then
                If MsgBox("Discard changes?", MsgBoxStyle.YesNo, "Discard?") = MsgBoxResult.No Then Exit Sub
            End If
        End If
        SetPositionControl("D"c)
    End Sub


#Region "Database Actions - Position"
    Public Sub PopulateDataGridPosition(ByVal Condition As String)
        ' Column aliases use single quotes here, with headers built from CPosition. Condition is
        ' appended verbatim, and a Condition of Nothing concatenates as an empty string, so no
        ' clause is added.
        Dim q As String = "SELECT PostTag as '" & CPosition & " Tag', PostDesc as '" & CPosition & " Description' FROM Position " & Condition
        Dim dset As New DataSet
        Dim db As New clsDB.clsDatabase
        db.DBServer = DBPath
        Try
            If Not db.ExecuteSQLTable(q, dset) Then
                MsgBox("Error retrieving data from database", MsgBoxStyle.Exclamation, FrmTitle)
                Exit Sub
            End If
            With dset.Tables(0)
                If .Rows.Count > 0 Then
                    For RowCnt As Integer = 0 To .Rows.Count - 1
                        For ColCnt As Integer = 0 To .Columns.Count - 1
                            .Rows(RowCnt).Item(ColCnt) = Trim(.Rows(RowCnt).Item(ColCnt))
                        Next
                    Next
                    tsbtnDelPost.Enabled = True
                Else
                    tsbtnDelPost.Enabled = False
                End If
            End With

            dgvPost.DataSource = dset.Tables(0)
            If dgvPost.RowCount <= 0 Then Exit Sub
            ' Same clamp as the department grid: a PostCol past the end moves to the last row.
            If PostCol >= dgvPost.RowCount And PostCol <> 0 Then PostCol = dgvPost.RowCount - 1
            dgvPost.CurrentCell = dgvPost.Item(0, PostCol)
            LoadPostInfo()
        Catch ex As Exception
            LOG.WriteErrLog(ActionLogType.Department, "frmCards - PopulateDataGridPosition : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Mode switch for the position panel, parallel to SetDepartmentControl but gated on CRD41,
    ''' CRD42 and CRD43.
    ''' </summary>
    Private Sub SetPositionControl(ByVal mode As Char)
        Try
            fCurrentPositionMode = mode
            Select Case mode
                Case "N"c
                    dgvPost.Enabled = Not True
                    txtPost_PostID.Enabled = True
                    txtPost_PostDesc.Enabled = True
                    tsbtnPosition_Save.Enabled = True
                    tsbtnPosition_Add.Enabled = Not True
                    tsbtnPosition_Edit.Enabled = Not True
                    tsbtnPosition_Del.Enabled = Not True
                    tsbtnPosition_Report.Enabled = Not True
                    tsbtnDelPost.Enabled = Not True
                    tsbtnPost_Sorting.Enabled = Not True
                    tsbtnPosition_Cancel.Enabled = True
                    tsbtnPosition_Close.Enabled = Not True

                    txtPost_PostID.Text = ""
                    txtPost_PostID.Focus()
                    txtPost_PostDesc.Text = ""
                Case "E"c
                    dgvPost.Enabled = Not True
                    txtPost_PostID.Enabled = Not True
                    txtPost_PostDesc.Enabled = True
                    tsbtnPosition_Save.Enabled = True
                    tsbtnPosition_Add.Enabled = Not True
                    tsbtnPosition_Edit.Enabled = Not True
                    tsbtnPosition_Del.Enabled = Not True
                    tsbtnPosition_Report.Enabled = Not True
                    tsbtnDelPost.Enabled = Not True
                    tsbtnPost_Sorting.Enabled = Not True

                    tsbtnPosition_Cancel.Enabled = True
                    tsbtnPosition_Close.Enabled = Not True
                Case "D"c
                    dgvPost.Enabled = True
                    txtPost_PostID.Enabled = Not True
                    txtPost_PostDesc.Enabled = Not True
                    tsbtnPosition_Report.Enabled = True
                    ' Enabled here and then recomputed from the row count by
                    ' PopulateDataGridPosition below.
                    tsbtnDelPost.Enabled = True
                    tsbtnPost_Sorting.Enabled = True
                    tsbtnPosition_Save.Enabled = Not True
                    tsbtnPosition_Cancel.Enabled = Not True
                    tsbtnPosition_Close.Enabled = True

                    If Card.IndexOf("CRD41") >= 0 Then
                        tsbtnPosition_Add.Enabled = True
                    Else
                        tsbtnPosition_Add.Enabled = Not True
                    End If
                    If Card.IndexOf("CRD42") >= 0 Then
                        tsbtnPosition_Edit.Enabled = True
                    Else
                        tsbtnPosition_Edit.Enabled = Not True
                    End If
                    If Card.IndexOf("CRD43") >= 0 Then
                        tsbtnPosition_Del.Enabled = True
                    Else
                        tsbtnPosition_Del.Enabled = Not True
                    End If

                    ' Browse mode always reloads the position grid without a condition.
                    PopulateDataGridPosition(Nothing)

                    btn_Refresh.Visible = False
                    PnlSearch_Cards.Visible = False

            End Select
        Catch ex As Exception
            LOG.WriteErrLog(ActionLogType.Department, "frmCards - SetPositionControl : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when a Personnel row references the position tag; quotes in the tag are
    ''' doubled. A failed query or a caught exception yields False.
    ''' </summary>
    Private Function IsPositionUsed(ByVal PositionTag As String) As Boolean
        Dim strSQL As String = "SELECT PostTag FROM Personnel WHERE PostTag = '" & Replace(PositionTag, "'", "''") & "'"
        Dim booFound As Boolean = False

        Dim alData As New ArrayList
        Dim db As New clsDB.clsDatabase
        db.DBServer = DBPath
        Try
            If Not db.ExecuteSQLQuery(strSQL, alData) = True Then
                MsgBox("Unable to retrieve Position information from Personnel", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(ActionLogType.Department, "frmCards - IsPositionUsed : Failed to retrieve info from Personnel table <" & strSQL & ">")
                Return False
            End If

            If alData.Count > 0 Then booFound = True Else booFound = False
            Return booFound
        Catch ex As Exception
            LOG.WriteErrLog(ActionLogType.Department, "frmCards - IsPositionUsed : " & ex.Message)
        Finally
            db.Close()
        End Try

    End Function

    ''' <summary>
    ''' Deletes by tag, with quotes doubled. Only a successful command writes the audit entry and
    ''' refreshes the grid; a failure is shown to the user and logged.
    ''' </summary>
    Private Sub DeletePosition(ByVal PostTag As String)
        Dim sSQL As String = "DELETE FROM Position WHERE PostTag = '" & Replace(PostTag, "'", "''") & "'"
        Dim db As New clsDB.clsDatabase
        db.DBServer = DBPath
        Try
            If Not db.ExecuteSQLCommand(sSQL) Then
                MsgBox("Unable to delete " & PostTag & " from database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(ActionLogType.Department, "frmCards - DeletePosition : Failed to delete info from Position table <" & sSQL & ">")
            Else
                AuditTrail(ActionLogType.PositionTag, DatabaseActionType.Delete, PostTag)
                PopulateDataGridPosition(Condition)
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ActionLogType.Department, "frmCards - DeletePosition : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub
#End Region

#Region "Position - subroutines"
    ''' <summary>
    ''' Unlike LoadDepartmentInfo, this trims the cell values again before showing them.
    ''' </summary>
    Private Sub LoadPostInfo()
        Try
            txtPost_PostID.Text = Trim(CStr(dgvPost.CurrentRow.Cells(0).Value))
            txtPost_PostDesc.Text = Trim(CStr(dgvPost.CurrentRow.Cells(1).Value))
        Catch ex As Exception
            LOG.WriteErrLog(ActionLogType.Department, "frmCards - LoadPostInfo : " & ex.Message)
        End Try
    End Sub

#End Region
#End Region

End Class
