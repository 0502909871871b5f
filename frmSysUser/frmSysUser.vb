Imports frmReport

''' <summary>
''' Form that lists every row of the SystemUser table in a grid and lets the operator add, edit or
''' delete users and clear a user's login row. SetControl switches the form between three modes, and
''' TsSave_Click, SaveSysUser and the cancel check branch on the current mode.
''' </summary>
Public Class frmSysUser
    'CLASS DECLARAIONS
    '******************************************************************
    Private sSysUsrTmp(6) As String
    ''' <summary>
    ''' Per-field changed flags, indexed like sSysUsrTmp. Each field's handler sets its flag when
    ''' the field differs from its snapshot slot. SetControl clears all the flags, and
    ''' SysUsrRecordChanges reads them.
    ''' </summary>
    Private bSysUsr(6) As Boolean
    ''' <summary>
    ''' Holds fModeNew, fModeEdit or fModeDefault as last passed to SetControl. TsSave_Click and
    ''' SaveSysUser use it to choose between the duplicate check, the INSERT and the UPDATE.
    ''' </summary>
    Private fCurrentMode As Char
    '******************************************************************
    'CLASS OBJECTS
    '******************************************************************
    Private SQL As clsDB.clsDatabase = New clsDB.clsDatabase
    Private LOG As clsLogs.clsLogs = New clsLogs.clsLogs
    '******************************************************************
    'CLASS CONSTANT DECLARATIONS
    '******************************************************************
    Public Const fModeNew = "N"
    Public Const fModeEdit = "E"
    Public Const fModeDefault = "D"
    '*****************************************************************

    '******************************************************************
    'GLOBAL VARIABLES DECLARATIONS
    '******************************************************************
    Public DBPath As String
    ''' <summary>
    ''' Logged-in user name. It is used to look up the caller's system group (for the admin-edit
    ''' rule and the Reset button) and is written as the actor in every audit trail row.
    ''' </summary>
    Public CrtUser As String
    ''' <summary>
    ''' Permission codes for the logged-in user. In default mode SetControl enables New, Edit and
    ''' Delete only when this list contains SYS21, SYS22 and SYS23 respectively, so the list must be
    ''' set before the form is shown.
    ''' </summary>
    Public Sys As ArrayList
    Public sUsername As String
    Private FrmTitle As String = "MAIS 2 Client"
    '******************************************************************

    Private Sub frmSysUser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load only points the database object at DBPath. The grid and the group list are filled
        ' later in the Shown handler, so DBPath must be assigned before the form loads.
        Try
            SQL.DBServer = DBPath
        Catch ex As Exception
            LOG.WriteErrLog(gbErrCode.UnexpectedError, "frmSysUser - frmSysUsr_Load: " & ex.Message)
        End Try
    End Sub

#Region "SYSTEM USER MODULE"
    ''' <summary>
    ''' Asks for confirmation only when SysUsrRecordChanges reports a changed field. After that,
    ''' everything typed is dropped by reloading the grid from the database, reselecting the first
    ''' row and returning to default mode.
    ''' </summary>
    Private Sub TsCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsCancel.Click
        Try
            If SysUsrRecordChanges() Then
                If MsgBox("Changes has been made, cancel without saving?", MsgBoxStyle.YesNo, FrmTitle) = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
            PopulateSysUsrGrp()
            MoveToFirstRowOnGrid()
            SetControl(fModeDefault)
        Catch ex As Exception
            LOG.WriteErrLog(gbErrCode.UnexpectedError, "frmSysUsrr - TsCancel_Click : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Close hides the form and Dispose then frees its controls, so this instance cannot be shown
    ''' again.
    ''' </summary>
    Private Sub TsClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsClose.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Deletion works in two stages. First, the user shown in the text box is looked up in
    ''' SystemUserLogin, and any matching row blocks the delete. Then DeleteSysUser removes the user
    ''' taken from the grid's current row, which in default mode is the same user because selecting
    ''' a row loads its details into the boxes.
    ''' </summary>
    Private Sub TsDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsDelete.Click
        Dim SysUsrArr As ArrayList
        Dim Query As String
        Dim Temp() As String
        Try
            If MsgBox("Delete selected system user?", MsgBoxStyle.YesNo, FrmTitle) = MsgBoxResult.No Then
                Exit Sub
            End If
            ' SystemUserLogin holds a row per logged-in user. TsReset_Click deletes such rows,
            ' which is how an administrator can clear a stale login so that the user can then be
            ' deleted.
            Query = "SELECT SystemUser FROM SystemUserLogin WHERE SystemUser = '" & SqlText(txtSysUsr_UsrName.Text) & "'"
            SysUsrArr = New ArrayList
            If SQL.ExecuteSQLQuery(Query, SysUsrArr) Then
                If SysUsrArr.Count > 0 Then
                    ' The query returns rows as strings with columns separated by "|". With a
                    ' single selected column, element 0 is the SystemUser value.
                    Temp = Split(CType(SysUsrArr.Item(0), String), "|")
                    If txtSysUsr_UsrName.Text = Temp(0) Then
                        MsgBox("Username is logged in, unable to delete user", MsgBoxStyle.Exclamation, FrmTitle)
                        Exit Sub
                    End If
                End If
            End If

            ' Cell 0 is the User Name column, because PopulateSysUsrGrp selects Username first.
            ' DeleteSysUser asks for a second confirmation and refuses the "admin" row.
            DeleteSysUser(dgvSysUsr.CurrentRow.Cells(0).Value)
            PopulateSysUsrGrp()
            MoveToFirstRowOnGrid()
        Catch ex As Exception
            LOG.WriteErrLog(gbErrCode.UnexpectedError, "frmSysUser - TsDelete_Click: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order, each exiting at the first failure: new-mode duplicate name
    ''' against the grid, required user name, required name, a non-empty password matching its
    ''' confirmation, and a Yes/No confirmation for the mode. Only after all of these does
    ''' SaveSysUser write, followed by a reload.
    ''' </summary>
    Private Sub TsSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsSave.Click
        Dim i As Integer
        Dim sName As String
        Try
            For i = 0 To dgvSysUsr.RowCount - 1
                ' The grid check applies only to new users. In edit mode the user name box is
                ' disabled, so the name cannot change.
                If fCurrentMode = fModeNew Then
                    sName = dgvSysUsr.Rows(i).Cells(0).Value
                    ' The upper-case comparison makes the test case-insensitive. Typing "ADMIN"
                    ' while the grid holds "admin" compares "ADMIN" to "ADMIN" and is rejected.
                    ' The check uses the grid's trimmed values, not the database; SaveSysUser
                    ' repeats it against the table.
                    If dgvSysUsr.Rows(i).Cells(0).Value = txtSysUsr_UsrName.Text Or sName.ToUpper = txtSysUsr_UsrName.Text.ToUpper Then
                        MsgBox("The specified name already exists. Please specify another username.")
                        txtSysUsr_UsrName.Clear()
                        txtSysUsr_UsrName.Focus()
                        Exit Sub
                    End If
                End If
            Next

            If txtSysUsr_UsrName.Text = "" Then
                MsgBox("User name is a required field and cannot be left empty. Please enter a valid user name", _
                    MsgBoxStyle.Exclamation, FrmTitle)
                txtSysUsr_UsrName.Focus()
                Exit Sub
            End If
            If txtSysUsr_Name.Text = "" Then
                MsgBox("Name of the user is a required field and cannot be left empty. Please enter a valid name", _
                    MsgBoxStyle.Exclamation, FrmTitle)
                txtSysUsr_Name.Focus()
                Exit Sub
            End If

            ' A password is required in both modes. In edit mode LoadSystemUserInfo copies the
            ' stored password into both boxes, so saving without touching them passes this check.
            If txtSysUsr_Pwd.Text <> "" Then
                If txtSysUsr_Pwd.Text <> txtSysUsr_ConPwd.Text Then
                    MsgBox("The password and the confirmation password is different. Please enter again!", _
                        MsgBoxStyle.Exclamation, FrmTitle)
                    txtSysUsr_Pwd.Clear()
                    txtSysUsr_ConPwd.Clear()
                    txtSysUsr_Pwd.Focus()
                    Exit Sub
                End If
            Else
                MsgBox("Please give a password for the current system user.")
                txtSysUsr_Pwd.Focus()
                Exit Sub
            End If

            If txtSysUsr_Pwd.Text <> txtSysUsr_ConPwd.Text Then
                MsgBox("The password and the confirmation password are different. Please enter the password " & _
                    "again and make sure it is case sensitive", MsgBoxStyle.Exclamation, FrmTitle)
                txtSysUsr_Pwd.SelectAll()
                txtSysUsr_Pwd.Focus()
                Exit Sub
            End If

            If fCurrentMode = fModeNew Then
                If MsgBox("Are you sure you want to add this user?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            End If
            If fCurrentMode = fModeEdit Then
                If MsgBox("Are you sure you want to edit this user?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            End If

            ' SaveSysUser reports failures only by message box and returns nothing. The reload and
            ' the switch back to default mode below therefore run whether or not the write
            ' succeeded.
            SaveSysUser()
            PopulateSysUsrGrp()
            MoveToFirstRowOnGrid()
            SetControl(fModeDefault)
        Catch ex As Exception
            LOG.WriteErrLog(gbErrCode.UnexpectedError, "frmSysUser - TsSave_Click : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Any cell click loads the clicked row's user into the input boxes. The grid is disabled in
    ''' new and edit modes, so this runs only in default mode.
    ''' </summary>
    Private Sub dgvSysUsr_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSysUsr.CellClick
        LoadSystemUserInfo(dgvSysUsr.CurrentRow.Cells(0).Value)
    End Sub

    Private Sub TsNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsNew.Click
        SetControl(fModeNew)
    End Sub

    ''' <summary>
    ''' Returns the SysGroupTag of the given user, read from the first column of the first matching
    ''' row. An empty string comes back when no row matches, the query fails or an exception is
    ''' caught.
    ''' </summary>
    Private Function GetUsrSysGrp(ByVal user As String) As String
        SQL.DBServer = DBPath
        Try
            Dim Query As String
            Dim SysUsrArr As ArrayList
            Dim Temp() As String
            Try
                Query = "SELECT SysGroupTag FROM SystemUser WHERE Username = '" & SqlText(user) & "'"
                SysUsrArr = New ArrayList
                If Not SQL.ExecuteSQLQuery(Query, SysUsrArr) Then
                    MsgBox("Unable to retrieve current user's system group", MsgBoxStyle.OkOnly, FrmTitle)
                    LOG.WriteErrLog(gbErrCode.UnexpectedError, "frmSysUser - GeteUsrSysGrp : Failed to retrieve info from SystemUser table <" & Query & ">")
                Else
                    If SysUsrArr.Count > 0 Then
                        Temp = Split(CType(SysUsrArr.Item(0), String), "|")
                        ' The Finally block below still runs before this value reaches the caller.
                        Return Temp(0)
                    End If
                End If
            Catch ex As Exception
                LOG.WriteErrLog(gbErrCode.UnexpectedError, "frmSysUser - GetUsrSysGrp : " & ex.Message)
            End Try
        Finally
            ' Runs on every exit path, including the early Return above and the caught exceptions.
            SQL.Close()
        End Try
        Return ""
    End Function

    Private Sub TsEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsEdit.Click
        ' Only the "admin" account is guarded here. Its edit mode is allowed only when the
        ' logged-in user's group tag is exactly "Administrator"; any other row can be edited by
        ' anyone who has the Edit button.
        If txtSysUsr_UsrName.Text = "admin" Then
            If GetUsrSysGrp(CrtUser) <> "Administrator" Then
                MsgBox("Only user with administrator power is allowed to edit user <admin>", MsgBoxStyle.OkOnly, FrmTitle)
                Exit Sub
            End If
        End If
        SetControl(fModeEdit)
    End Sub

    Private Sub frmSysUsr_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' The order matters. The group combobox must be filled before SetControl, because
        ' SetControl's default branch selects the first grid row, and LoadSystemUserInfo then
        ' picks the group by finding its text among the combobox items.
        Try
            PopulateSysUsrGrp()
            PopulateSysGrpCombobox()
            EnableUserReset()
            SetControl(fModeDefault)
        Catch ex As Exception
            LOG.WriteErrLog(gbErrCode.UnexpectedError, "frmSysUser - frmSysUsr_Shown : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the input boxes to SystemUser as an INSERT in new mode or an UPDATE in edit mode,
    ''' passing every value through SqlText. On success it adds an audit trail row and shows a
    ''' confirmation.
    ''' </summary>
    Private Sub SaveSysUser()
        Dim Query As String
        Dim SysUser As String
        Try
            Query = ""
            ' Key for the UPDATE. The user name box is disabled in edit mode, so the grid's
            ' current row identifies the record being edited.
            SysUser = dgvSysUsr.CurrentRow.Cells(0).Value
            ' A database check on top of the grid check in TsSave_Click. It uses the trimmed name,
            ' so " bob" is looked up as "bob". Because And evaluates both sides, the query also
            ' runs in edit mode, but only the new-mode case can exit.
            If CheckUsrName(Trim(txtSysUsr_UsrName.Text)) And fCurrentMode = fModeNew Then
                MsgBox("User name already exists, please use another", MsgBoxStyle.Exclamation, FrmTitle)
                Exit Sub
            End If
            If fCurrentMode = fModeNew Then
                ' With no column list, the five values must follow the table's column order. That
                ' order is user name, name, password, group and description, the same order
                ' LoadSystemUserInfo reads back at indices 0 to 4.
                Query = "INSERT INTO SystemUser " & _
                        "VALUES ('" & _
                        SqlText(txtSysUsr_UsrName.Text) & "', '" & _
                        SqlText(txtSysUsr_Name.Text) & "', '" & _
                        SqlText(txtSysUsr_Pwd.Text) & "', '" & _
                        SqlText(cboSysUsr_SysGrp.Text) & "', '" & _
                        SqlText(txtSysUsr_Desc.Text) & "')"
            ElseIf fCurrentMode = fModeEdit Then
                ' The user name is not in the SET list, so edit mode can change every field except
                ' the key.
                Query = "UPDATE SystemUser " & _
                        "SET Name = '" & SqlText(txtSysUsr_Name.Text) & "', " & _
                        "Password = '" & SqlText(txtSysUsr_Pwd.Text) & "', " & _
                        "SysGroupTag = '" & SqlText(cboSysUsr_SysGrp.Text) & "', " & _
                        "Description = '" & SqlText(txtSysUsr_Desc.Text) & "' " & _
                        "WHERE UserName = '" & SqlText(SysUser) & "'"
            End If
            If Not SQL.ExecuteSQLCommand(Query) Then
                If fCurrentMode = fModeNew Then
                    MsgBox("Unable to save new system user record into the database", MsgBoxStyle.Exclamation, FrmTitle)
                    LOG.WriteErrLog(gbErrCode.UnexpectedError, "frmSysUser - SaveSysUser : Failed to insert info to SystemUser table")
                ElseIf fCurrentMode = fModeEdit Then
                    MsgBox("Unable to update system user record into the database", MsgBoxStyle.Exclamation, FrmTitle)
                    LOG.WriteErrLog(gbErrCode.UnexpectedError, "frmSysUser - SaveSysUser : Failed to update info to SystemUser table")
                End If
            Else
                If fCurrentMode = fModeNew Then
                    ' Create and edit log the display name from the Name box, while DeleteSysUser
                    ' logs the user name.
                    AuditTrail(WhichMode:=0, sUser:=txtSysUsr_Name.Text, Action:="Create new system user")
                ElseIf fCurrentMode = fModeEdit Then
                    AuditTrail(WhichMode:=1, sUser:=txtSysUsr_Name.Text, Action:="Modify system user information")
                End If

                MsgBox("Save successful!", MsgBoxStyle.Exclamation, FrmTitle)
            End If

        Catch ex As Exception
            LOG.WriteErrLog(gbErrCode.UnexpectedError, "frmSysUser - SaveSysUser : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when SystemUser already has a row with this exact UserName. A failed query
    ''' shows a message and returns False. An exception ends the function without a Return, which
    ''' yields the Boolean default, False.
    ''' </summary>
    Private Function CheckUsrName(ByVal sUsrName As String) As Boolean
        Dim Query As String
        Dim SysUsrArr As ArrayList
        Try
            Query = "SELECT UserName FROM SystemUser WHERE UserName = '" & SqlText(sUsrName) & "'"
            SysUsrArr = New ArrayList
            If SQL.ExecuteSQLQuery(Query, SysUsrArr) Then
                If SysUsrArr.Count > 0 Then
                    Return True
                Else
                    Return False
                End If
            Else
                MsgBox("Unable to check record exists", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(gbErrCode.UnexpectedError, "frmSysUser - CheckUsrName : Failed to retrieve info from SystemUser table <" & Query & ">")
                Return False
            End If
        Catch ex As Exception
            LOG.WriteErrLog(gbErrCode.UnexpectedError, "frmSysUser - CheckUsrName : " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Stores the mode, sets which inputs and toolstrip buttons are enabled, then snapshots the
    ''' fields and clears the change flags. New mode clears the boxes, and default mode reloads the
    ''' grid, so the snapshot always reflects what the mode starts with.
    ''' </summary>
    Private Sub SetControl(ByVal fMode As Char)
        Try
            fCurrentMode = fMode
            Select Case fMode
                Case fModeNew
                    txtSysUsr_UsrName.Text = ""
                    txtSysUsr_Name.Text = ""
                    txtSysUsr_Pwd.Text = ""
                    txtSysUsr_ConPwd.Text = ""
                    txtSysUsr_Desc.Text = ""

                    txtSysUsr_UsrName.Enabled = True
                    txtSysUsr_Name.Enabled = True
                    txtSysUsr_Pwd.Enabled = True
                    txtSysUsr_ConPwd.Enabled = True
                    txtSysUsr_Desc.Enabled = True
                    cboSysUsr_SysGrp.Enabled = True
                    ' While adding or editing, the grid is locked so that the current row, which
                    ' SaveSysUser uses as the UPDATE key, cannot move.
                    dgvSysUsr.Enabled = False

                    TsNew.Enabled = False
                    TsEdit.Enabled = False
                    TsDelete.Enabled = False
                    TsReport.Enabled = False
                    TsSave.Enabled = True
                    TsClose.Enabled = False
                    TsCancel.Enabled = True

                    ' This throws when the group list is empty. The Catch then skips the snapshot
                    ' and the flag reset at the end of this method.
                    cboSysUsr_SysGrp.SelectedIndex = 0

                Case fModeEdit
                    dgvSysUsr.Enabled = False
                    ' The user name is the key in SaveSysUser's UPDATE, so it stays read-only
                    ' while editing.
                    txtSysUsr_UsrName.Enabled = False
                    txtSysUsr_Name.Enabled = True
                    txtSysUsr_Pwd.Enabled = True
                    txtSysUsr_ConPwd.Enabled = True
                    txtSysUsr_Desc.Enabled = True

                    TsNew.Enabled = False
                    TsEdit.Enabled = False
                    TsDelete.Enabled = False
                    TsReport.Enabled = False
                    TsSave.Enabled = True
                    TsClose.Enabled = False
                    TsCancel.Enabled = True

                    ' The "admin" account keeps its system group. Together with the check in
                    ' TsEdit_Click, this stops its group from being changed through the form.
                    If dgvSysUsr.CurrentRow.Cells(0).Value = "admin" Then
                        cboSysUsr_SysGrp.Enabled = False
                    Else
                        cboSysUsr_SysGrp.Enabled = True
                    End If


                Case fModeDefault
                    ' ArrayList.IndexOf returns -1 when the code is absent. A user whose list
                    ' holds only SYS22 therefore gets Edit enabled but not New or Delete.
                    If Sys.IndexOf("SYS21") >= 0 Then TsNew.Enabled = True Else TsNew.Enabled = False
                    If Sys.IndexOf("SYS22") >= 0 Then TsEdit.Enabled = True Else TsEdit.Enabled = False
                    If Sys.IndexOf("SYS23") >= 0 Then TsDelete.Enabled = True Else TsDelete.Enabled = False

                    dgvSysUsr.Enabled = True
                    txtSysUsr_UsrName.Enabled = False
                    txtSysUsr_Name.Enabled = False
                    txtSysUsr_Pwd.Enabled = False
                    txtSysUsr_ConPwd.Enabled = False
                    cboSysUsr_SysGrp.Enabled = False
                    txtSysUsr_Desc.Enabled = False

                    TsReport.Enabled = True
                    TsSave.Enabled = False
                    TsClose.Enabled = True
                    TsCancel.Enabled = False

                    ' Returning to default mode always reloads from the database and reselects the
                    ' first row, so the boxes show stored values rather than anything typed before
                    ' Save or Cancel.
                    PopulateSysUsrGrp()
                    MoveToFirstRowOnGrid()

            End Select
            ' The fields as they stand now are what Cancel compares against.
            GetCurrentInfo()
            ' Clearing the flags after the snapshot makes SysUsrRecordChanges start at False in
            ' every mode.
            Array.Clear(bSysUsr, 0, bSysUsr.Length)
        Catch ex As Exception
            LOG.WriteErrLog(gbErrCode.UnexpectedError, "frmSysUser - SetControl : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the grid from SystemUser sorted by user name. The column aliases become the grid
    ''' headers.
    ''' </summary>
    Private Sub PopulateSysUsrGrp()
        Dim Query As String
        Dim SysUsrGrp As System.Data.DataSet
        Dim i As Integer
        Dim j As Integer
        Try
            Query = "SELECT Username as [User Name], " & _
                    "Name, " & _
                    "SysGroupTag as [System Group], " & _
                    "Description " & _
                    "FROM SystemUser " & _
                    "ORDER BY Username"

            SysUsrGrp = New DataSet
            If SQL.ExecuteSQLTable(Query, SysUsrGrp) Then
                With SysUsrGrp.Tables(0)
                    If .Rows.Count > 0 Then
                        For i = 0 To .Rows.Count - 1
                            For j = 0 To .Columns.Count - 1
                                ' Every cell is trimmed before binding, so a stored "admin   "
                                ' shows as "admin". The exact "admin" comparisons in SetControl
                                ' and DeleteSysUser, and the duplicate check in TsSave_Click,
                                ' compare against these trimmed values.
                                .Rows(i).Item(j) = Trim(.Rows(i).Item(j))
                            Next
                        Next
                    End If
                End With

                ' Binding the new table replaces the previous contents. Callers follow this with
                ' MoveToFirstRowOnGrid to load a row into the boxes.
                dgvSysUsr.DataSource = SysUsrGrp.Tables(0)
            Else
                MsgBox("Unable to load data from database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(gbErrCode.UnexpectedError, "frmSysUser - PopulateSysUsrGrp : Failed to retrieve info from SystemUser table <" & Query & ">")
                Exit Sub
            End If
        Catch ex As Exception
            LOG.WriteErrLog(gbErrCode.UnexpectedError, "frmSysUser - PopulateSysUsrGrd : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the group list with the distinct SysGroupTag values from SystemGroup in sorted order,
    ''' trimmed, and selects the first item. Setting SelectedIndex to 0 throws when the table is
    ''' empty, and the Catch logs it.
    ''' </summary>
    Private Sub PopulateSysGrpCombobox()
        Dim Query As String
        Dim SysUsrArr As ArrayList
        Dim i As Integer
        Dim SysGrp() As String
        Try
            Query = "SELECT DISTINCT SysGroupTag FROM SystemGroup ORDER BY SysGroupTag"
            SysUsrArr = New ArrayList
            cboSysUsr_SysGrp.Items.Clear()
            If SQL.ExecuteSQLQuery(Query, SysUsrArr) Then
                If SysUsrArr.Count > 0 Then
                    For i = 0 To SysUsrArr.Count - 1
                        ' Element 0 of each "|"-separated row is the single selected column.
                        SysGrp = Split(SysUsrArr.Item(i), "|")
                        cboSysUsr_SysGrp.Items.Add(Trim(SysGrp(0)))
                    Next
                End If
                cboSysUsr_SysGrp.SelectedIndex = 0
            Else
                MsgBox("Unable to load data from database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(gbErrCode.UnexpectedError, "frmSysUser - PopulateSysGrpCombobox : Failed to retrieve info from SystemUser table <" & Query & ">")
                Exit Sub
            End If
        Catch ex As Exception
            LOG.WriteErrLog(gbErrCode.UnexpectedError, "frmSysUser - PopulateSysGrpCombobox() : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The "admin" test reads the grid's current row rather than the argument. TsDelete_Click
    ''' passes the value from that same row, so both refer to one user.
    ''' </summary>
    Private Sub DeleteSysUser(ByVal UserName As String)
        Dim Query As String
        Try
            If dgvSysUsr.CurrentRow.Cells(0).Value = "admin" Then
                MsgBox("Cannot delete default system user.")
                Exit Sub
            End If
            If Not (dgvSysUsr.CurrentRow.Cells(0).Value = "admin") Then
                ' A second confirmation, after the one in TsDelete_Click.
                If MsgBox("Are you sure you want to delete this user?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
                Query = "DELETE FROM SystemUser WHERE UserName = '" & SqlText(UserName) & "'"
                If Not SQL.ExecuteSQLCommand(Query) Then
                    MsgBox("Unable to delete record", MsgBoxStyle.Exclamation, FrmTitle)
                    LOG.WriteErrLog(gbErrCode.UnexpectedError, "frmSysUser - DeleteSysUser : Failed to delete info from SystemUser table <" & Query & ">")
                    Exit Sub
                End If
                'AUDIT TRAIL ENTRY HERE
                AuditTrail(WhichMode:=2, sUser:=UserName, Action:="Remove system user")
            End If
        Catch ex As Exception
            LOG.WriteErrLog(gbErrCode.UnexpectedError, "frmSysUser - DeleteSysUser : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Selects a row and loads its user into the input boxes. An empty grid leaves the boxes as
    ''' they are.
    ''' </summary>
    Private Sub MoveToFirstRowOnGrid()
        Try
            If dgvSysUsr.RowCount > 0 Then
                ' The two-argument If returns the first displayed cell when there is one and
                ' otherwise falls back to row 0, cell 0. After a reload this is normally the
                ' top-left cell.
                dgvSysUsr.CurrentCell = If(dgvSysUsr.FirstDisplayedCell, dgvSysUsr.Rows(0).Cells(0))
                LoadSystemUserInfo(dgvSysUsr.CurrentRow.Cells(0).Value)
            End If
        Catch ex As Exception
            LOG.WriteErrLog(gbErrCode.UnexpectedError, "frmSysUser - MoveToFirstRowOnGrid : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the user's SystemUser row and splits it on "|" into user name, name, password, group
    ''' and description, at indices 0 to 4.
    ''' </summary>
    Private Sub LoadSystemUserInfo(ByVal SysUsrName As String)
        Try
            Dim Query As String
            Dim SysUsrArr As ArrayList
            Dim Temp() As String

            Query = "SELECT * FROM SystemUser WHERE Username = '" & SqlText(SysUsrName) & "'"
            SysUsrArr = New ArrayList
            If SQL.ExecuteSQLQuery(Query, SysUsrArr) Then
                If SysUsrArr.Count > 0 Then
                    ' When no row matches, Temp stays Nothing, so the assignments below throw into
                    ' the Catch and the boxes keep their previous values.
                    Temp = Split(SysUsrArr.Item(0), "|")
                End If
            Else
                MsgBox("Unable to load record from database.", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(gbErrCode.UnexpectedError, "frmSysUser - LoadSystemUserInfo : Failed to retrieve info from SystemUser table <" & Query & ">")
                Exit Sub
            End If
            txtSysUsr_UsrName.Text = Temp(0)
            txtSysUsr_Name.Text = Temp(1)
            txtSysUsr_Pwd.Text = Temp(2)
            ' The stored password fills both password boxes so that the match check in
            ' TsSave_Click passes while the password is unchanged.
            txtSysUsr_ConPwd.Text = Temp(2)
            ' This needs an exact text match among the combobox items. When the tag matches no
            ' item, IndexOf returns -1 and the combobox is left with no selection.
            cboSysUsr_SysGrp.SelectedIndex = cboSysUsr_SysGrp.Items.IndexOf(Temp(3))
            txtSysUsr_Desc.Text = Temp(4)

        Catch ex As Exception
            LOG.WriteErrLog(gbErrCode.UnexpectedError, "frmSysUser - LoadSystemUserInfo : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the current field values into sSysUsrTmp, using the same slot numbers as the change
    ''' handlers. Slot 4 stores SelectedText, the property cboSysUsr_SysGrp_SelectedValueChanged
    ''' compares against.
    ''' </summary>
    Private Sub GetCurrentInfo()
        Try
            sSysUsrTmp(0) = txtSysUsr_Name.Text
            sSysUsrTmp(1) = txtSysUsr_UsrName.Text
            sSysUsrTmp(2) = txtSysUsr_Pwd.Text
            sSysUsrTmp(3) = txtSysUsr_ConPwd.Text
            sSysUsrTmp(4) = cboSysUsr_SysGrp.SelectedText
            sSysUsrTmp(5) = txtSysUsr_Desc.Text

        Catch ex As Exception
            LOG.WriteErrLog(gbErrCode.UnexpectedError, "frmSysUser - GetCurrentInfo " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when any of the six change flags is set. The nonzero Integer converts to True
    ''' in the If test. An exception ends the function without a Return, which yields False.
    ''' </summary>
    Private Function SysUsrRecordChanges() As Boolean
        Try
            Dim iCnt As Integer = 0
            If bSysUsr(0) = True Then
                iCnt = 1
            ElseIf bSysUsr(1) = True Then
                iCnt = 1
            ElseIf bSysUsr(2) = True Then
                iCnt = 1
            ElseIf bSysUsr(3) = True Then
                iCnt = 1
            ElseIf bSysUsr(4) = True Then
                iCnt = 1
            ElseIf bSysUsr(5) = True Then
                iCnt = 1
            End If
            If iCnt Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            LOG.WriteErrLog(gbErrCode.UnexpectedError, "frmSysUser - SysUsrRecordChanges : " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' A flag follows the latest value, not the history. With "Ann" in the snapshot, leaving the
    ''' box with "Anna" sets the flag to True, and changing it back to "Ann" and leaving again sets
    ''' it to False.
    ''' </summary>
    Private Sub txtSysUsr_Name_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSysUsr_Name.Leave
        Try
            If sSysUsrTmp(0) <> txtSysUsr_Name.Text Then
                bSysUsr(0) = True
            Else
                bSysUsr(0) = False
            End If
        Catch ex As Exception
            LOG.WriteErrLog(gbErrCode.UnexpectedError, "frmSysUser - txtSysUsr_Name_Leave: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Same comparison as the name handler, against snapshot slot 1.
    ''' </summary>
    Private Sub txtSysUsr_UsrName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSysUsr_UsrName.Leave
        Try
            If sSysUsrTmp(1) <> txtSysUsr_UsrName.Text Then
                bSysUsr(1) = True
            Else
                bSysUsr(1) = False
            End If
        Catch ex As Exception
            LOG.WriteErrLog(gbErrCode.UnexpectedError, "frmSysUser - txtSysUsr_UsrName_Leave: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same comparison, against snapshot slot 2.
    ''' </summary>
    Private Sub txtSysUsr_Pwd_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSysUsr_Pwd.Leave
        Try
            If sSysUsrTmp(2) <> txtSysUsr_Pwd.Text Then
                bSysUsr(2) = True
            Else
                bSysUsr(2) = False
            End If
        Catch ex As Exception
            LOG.WriteErrLog(gbErrCode.UnexpectedError, "frmSysUser - txtSysUsr_Pwd_Leave: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same comparison, against snapshot slot 3.
    ''' </summary>
    Private Sub txtSysUsr_ConPwd_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSysUsr_ConPwd.Leave
        Try
            If sSysUsrTmp(3) <> txtSysUsr_ConPwd.Text Then
                bSysUsr(3) = True
            Else
                bSysUsr(3) = False
            End If
        Catch ex As Exception
            LOG.WriteErrLog(gbErrCode.UnexpectedError, "frmSysUser -  txtSysUsr_ConPwd_Leave: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on every selection change, including those made by code in SetControl and
    ''' LoadSystemUserInfo, and not only when the box loses focus.
    ''' </summary>
    Private Sub cboSysUsr_SysGrp_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSysUsr_SysGrp.SelectedValueChanged
        Try
            If sSysUsrTmp(4) <> cboSysUsr_SysGrp.SelectedText Then
                bSysUsr(4) = True
            Else
                bSysUsr(4) = False
            End If
        Catch ex As Exception
            LOG.WriteErrLog(gbErrCode.UnexpectedError, "frmSysUser -  cboSysUsr_SysGrp_SelectedValueChanged: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same comparison, against snapshot slot 5.
    ''' </summary>
    Private Sub txtSysUsr_Desc_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSysUsr_Desc.Leave
        Try
            If sSysUsrTmp(5) <> txtSysUsr_Desc.Text Then
                bSysUsr(5) = True
            Else
                bSysUsr(5) = False
            End If
        Catch ex As Exception
            LOG.WriteErrLog(gbErrCode.UnexpectedError, "frmSysUser -  txtSysUsr_Desc_Leave: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the same group combobox, but takes its values from the tags already used in SystemUser
    ''' rather than from the SystemGroup table, and does not sort them.
    ''' </summary>
    Private Sub PopulateUsernameCombobox()
        Dim Query As String
        Dim SysUsrArr As ArrayList
        Dim i As Integer
        Dim SysGrp() As String
        Try
            Query = "SELECT DISTINCT SysGroupTag FROM SystemUser"
            SysUsrArr = New ArrayList
            cboSysUsr_SysGrp.Items.Clear()
            If SQL.ExecuteSQLQuery(Query, SysUsrArr) Then
                If SysUsrArr.Count > 0 Then
                    For i = 0 To SysUsrArr.Count - 1
                        SysGrp = Split(SysUsrArr.Item(i), "|")
                        cboSysUsr_SysGrp.Items.Add(Trim(SysGrp(0)))
                    Next
                End If
                cboSysUsr_SysGrp.SelectedIndex = 0
            Else
                MsgBox("Unable to load data from database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(gbErrCode.UnexpectedError, "frmSysUser - PopulateUsernameCombobox : Failed to retrieve info from SystemUser table <" & Query & ">")
                Exit Sub
            End If
        Catch ex As Exception
            LOG.WriteErrLog(gbErrCode.UnexpectedError, "frmSysUsr - PopulateUsernameCombobox : " & ex.Message)
        End Try
    End Sub

#End Region

    Private Sub txtSysUsr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSysUsr_UsrName.TextChanged, txtSysUsr_Pwd.TextChanged, txtSysUsr_Name.TextChanged, txtSysUsr_ConPwd.TextChanged, cboSysUsr_SysGrp.TextChanged

    End Sub

    Private Sub TsReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsReport.Click
        ' The viewer gets the same database server and the SystemUsers report.
        Dim SystemUserReport As New frmReportViewer
        SystemUserReport.DBPath = SQL.DBServer
        SystemUserReport.WhichReport = frmReport.eReports.SystemUsers
        SystemUserReport.ShowDialog(Me)
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here once
        ' the dialog returns.
        SystemUserReport.Dispose()
    End Sub

    ''' <summary>
    ''' Inserts one AuditTrail row in this order: date as yyyyMMdd, time as 24-hour HHmm (half past
    ''' two in the afternoon is 1430), the logged-in user, a description, the computer name, the
    ''' form name and the action text.
    ''' </summary>
    Private Sub AuditTrail(ByVal WhichMode As Integer, ByVal sUser As String, ByVal Action As String)
        Dim Query As String
        Dim sComputer As String
        Dim ModDate As String
        Dim ModTime As String

        sComputer = My.Computer.Name
        ModDate = Date.Now.ToString("yyyyMMdd")
        ModTime = Date.Now.ToString("HHmm")

        Query = "INSERT INTO AuditTrail " & _
                "VALUES ('" & _
                ModDate & "', '" & _
                ModTime & "', '" & _
                SqlText(CrtUser) & "', '"

        Try
            ' Callers pass 0 for create, 1 for edit and 2 for delete. For example, 2 with user
            ' "bob" yields "Delete system user (bob)".
            Select Case WhichMode
                Case 0
                    Query = Query & "Save new system user (" & SqlText(sUser) & ")', '"
                Case 1
                    Query = Query & "Editted system user (" & SqlText(sUser) & ")', '"
                Case 2
                    Query = Query & "Delete system user (" & SqlText(sUser) & ")', '"
            End Select

            Query = Query & sComputer & "', '" & _
                        "frmSysUser" & "', '" & _
                        Action & _
                    "')"

            ' A failed audit insert is reported and logged but does not undo the change it
            ' describes.
            If Not SQL.ExecuteSQLCommand(Query) Then
                MsgBox("Unable to insert system user data into Audit Trail", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(gbErrCode.UnexpectedError, "frmSysUser - AuditTrail : Failed to insert info to AuditTrail table <" & Query & ">")
            End If
        Catch ex As Exception
            LOG.WriteErrLog(gbErrCode.UnexpectedError, "frmSysUser - AuditTrail : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Hides the Reset button first and shows it only when the logged-in user's group tag is
    ''' exactly "Administrator". A failed query or a missing row leaves it hidden. There is no Try
    ''' block here, so an exception goes to the Catch in frmSysUsr_Shown.
    ''' </summary>
    Private Sub EnableUserReset()
        'Check and see if current user is an administrator level
        'If so then enable user reset in the toolstrip
        Dim Query As String
        Dim ResultArr As ArrayList
        Dim Temp() As String

        Query = "SELECT SysGroupTag FROM SystemUser WHERE Username = '" & SqlText(CrtUser) & "'"
        ResultArr = New ArrayList

        TsReset.Visible = False

        If SQL.ExecuteSQLQuery(Query, ResultArr) Then
            If ResultArr.Count > 0 Then
                Temp = Split(ResultArr.Item(0), "|")
                If Temp(0) = "Administrator" Then
                    TsReset.Visible = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Removes the selected grid user's SystemUserLogin row, which TsDelete_Click treats as a
    ''' logged-in marker. The name is trimmed before the lookup.
    ''' </summary>
    Private Sub TsReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsReset.Click
        Dim Query As String
        Try
            If MsgBox("This will reset the selected user logged into the system. Do you want to continue to reset?", MsgBoxStyle.YesNo, FrmTitle) = MsgBoxResult.Yes Then
                Query = "DELETE FROM SystemUserLogin WHERE SystemUser ='" & SqlText(Trim(dgvSysUsr.CurrentRow.Cells(0).Value)) & "'"
                If Not SQL.ExecuteSQLCommand(Query) Then
                    MsgBox("Unable to reset the user login", MsgBoxStyle.Exclamation, FrmTitle)
                    LOG.WriteErrLog(gbErrCode.UnexpectedError, "frmSysUser - TsReset_Click : Failed to delete info to SystemuserLogin table <" & Query & ">")
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(gbErrCode.UnexpectedError, "frmSysUser - TsReset_Click : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Blocks three characters as they are typed into the text boxes. "|" is the column separator
    ''' the form splits query rows on, and "'" is the SQL string quote.
    ''' </summary>
    Private Sub txtBox_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtSysUsr_Desc.KeyPress, _
                                                                                                       txtSysUsr_Name.KeyPress, _
                                                                                                       txtSysUsr_Pwd.KeyPress, _
                                                                                                       txtSysUsr_ConPwd.KeyPress, _
                                                                                                       txtSysUsr_UsrName.KeyPress
        'Restricting user from entering following characters
        If e.KeyChar = "|" Or e.KeyChar = "'" Or e.KeyChar = "*" Then
            e.Handled = True
        End If
    End Sub

    'Doubles single quotes so a value can be placed inside a quoted SQL literal
    Private Function SqlText(ByVal Value As String) As String
        ' For example, O'Neil becomes O''Neil, which the SQL literal reads back as O'Neil.
        Return Replace(Value, "'", "''")
    End Function

End Class
