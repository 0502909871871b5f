' Maintains fire evacuation device groups. A tree lists each distinct group tag in
' FireEvacDeviceGroup, a grid shows the selected group's reader devices with their security
' status, and a combo box offers readers not yet in any group. On load, three parallel lists of
' reader tag, unit number and controller type are filled first, because the grid, the combo box,
' saving and the commands all translate between reader tags and unit numbers through them. A mode
' string set by SetControl (N new, E edit, D default) decides which controls are usable and which
' save path runs. Security commands go out per device through the host's SendCmd delegate, and
' ChangeStatus lets other threads update status cells.
Imports System.Threading
Imports clsLogs
Imports clsDB

Public Class frmEventSetup

    ''' <summary>
    ''' Host-supplied sink for outgoing command strings. It must be assigned before the Close button
    ''' or the security button is used, since both invoke it directly.
    ''' </summary>
    Public SendCmd As SendCmdDelegate
    Private LOG As New clsLogs.clsLogs
    Public DBPath As String
    Public User As String
    ''' <summary>
    ''' Row index of the grid's current device, not a column. CellClick sets it, and
    ''' PopulateEventDataGrid and RemSelectedEventInfo clamp it into 0..RowCount-1 before
    ''' reselecting a cell.
    ''' </summary>
    Private EventGrpCol As Integer
    ''' <summary>
    ''' Holds "N", "E" or "D" as last set by SetControl, and tsbtnSave_Click reads it to pick the
    ''' validation and save path.
    ''' </summary>
    Private CurMode As String
    ''' <summary>
    ''' Priority prefixes for outgoing commands; SendSecurity prepends PrioMed before the
    ''' comma-separated unit number.
    ''' </summary>
    Public PrioLow As String
    Public PrioMed As String
    Public PrioHgh As String
    Private mode As String

    Private NewDev As String = "N"   ' New Mode
    Private EditDev As String = "E"   ' Edit Mode
    Private DefaultDev As String = "D"   ' Default Mode
    ''' <summary>
    ''' Parallel lists filled together by LoadReaderTagList. Index i in each list describes the same
    ''' reader, so a tag found by ReaderTagList.IndexOf gives its unit number and controller type at
    ''' the same index.
    ''' </summary>
    Private ReaderTagList As New ArrayList
    Private UnitNoList As New ArrayList
    Private ControllerList As New ArrayList
    ''' <summary>
    ''' SQL fragments supplied by the host and spliced into queries. QueryCtrlType_MFR and
    ''' QueryCtrlType_MF come right after the FROM or JOIN clause and are followed by " AND ...", so
    ''' they must open a WHERE condition. The CP and L fragments follow "AND NOT" and must each be a
    ''' single condition.
    ''' </summary>
    Public QueryCtrlType_MFR As String
    Public QueryCtrlType_MF As String
    Public QueryCtrlType_CP As String
    Public QueryCtrlType_L As String

    Private FrmTitle As String = "MAIS 2 Client"

#Region "Forms Load & Close"
    Private Sub frmEventSetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Order matters: the reader lists must exist before LoadGrpTagInfo selects the first node,
        ' because that selection fills the grid and combo box, which look up tags and unit numbers
        ' in those lists.
        LoadReaderTagList()
        LoadGrpTagInfo()
        SetControl("D")

    End Sub

#End Region

#Region "Event Handler"

    ''' <summary>
    ''' Fires on any selection change, including the programmatic selection of the first node in
    ''' LoadGrpTagInfo. It reloads the grid, the group text and the total count, then sets the
    ''' security button from the group's stored statuses.
    ''' </summary>
    Private Sub tvEventGrpTag_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvEventGrpTag.AfterSelect

        PopulateEventDataGrid(tvEventGrpTag.SelectedNode.Text.Trim)
        LoadEventInfo()
        CheckSecurity(tvEventGrpTag.SelectedNode.Text.Trim)
        SetControl("D")

    End Sub

    Private Sub dgvEventInfo_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvEventInfo.CellClick

        ' Guards against clicks on an empty grid, where CurrentCell has no row to read.
        If dgvEventInfo.RowCount > 0 Then
            EventGrpCol = dgvEventInfo.CurrentCell.RowIndex
            LoadEventInfo()
        End If

    End Sub

#End Region

#Region "Toolbar"

    ''' <summary>
    ''' Clears the inputs before switching to New mode. SetControl("N") also clears the grid
    ''' columns, so the group starts with no devices.
    ''' </summary>
    Private Sub tsbtnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnNew.Click

        txtGrpTag.Text = ""
        cboDevice.Text = ""
        SetControl("N")

    End Sub

    Private Sub tsbtnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnEdit.Click

        If tvEventGrpTag.Nodes.Count = 0 Then
            MsgBox("There is nothing to be edited", MsgBoxStyle.OkOnly, FrmTitle)
            Exit Sub
        End If

        SetControl("E")

    End Sub

    Private Sub tsbtnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnDelete.Click

        If tvEventGrpTag.Nodes.Count = 0 Then
            MsgBox("There is nothing to be deleted", MsgBoxStyle.OkOnly, FrmTitle)
            Exit Sub
        End If

        ' The group is deleted only on Yes. After the delete, the tree is rebuilt so the removed
        ' tag disappears and the first remaining group is selected.
        If MsgBox("This group of fire evacualate event will be deleted permenantly. Continue to process?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, FrmTitle) = MsgBoxResult.Yes Then
            DelGrpEventInfo(tvEventGrpTag.SelectedNode.Text.Trim)
            LoadGrpTagInfo()
            SetControl("D")
        End If

    End Sub

    Private Sub tsbtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnCancel.Click
        ' Discards unsaved grid edits by reloading the selected group from the database. With no
        ' groups at all, only the text boxes are reset.
        If MsgBox("Cancel without saved. Continue to process?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, FrmTitle) = MsgBoxResult.Yes Then
            If tvEventGrpTag.Nodes.Count > 0 Then
                PopulateEventDataGrid(tvEventGrpTag.SelectedNode.Text)
                LoadEventInfo()
            Else
                ClearTextBox()
            End If

            SetControl("D")
        End If

    End Sub

    Private Sub tsbtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnSave.Click
        Dim I As Integer

        ' A group must hold at least one device before it can be saved in New or Edit mode.
        If (CurMode = "E" Or CurMode = "N") And dgvEventInfo.RowCount = 0 Then
            MsgBox("Please add at least 1 device to the group.", MsgBoxStyle.Exclamation, FrmTitle)
            Exit Sub
        End If

        'Check if the Group Tag already exists during New Mode
        If CurMode = "N" Then
            ' In New mode, the tag is compared against every tree node after trimming and
            ' upper-casing, so "Exit A" and " exit a" count as the same tag.
            For I = 0 To tvEventGrpTag.Nodes.Count - 1
                If txtGrpTag.Text.Trim.ToUpper = tvEventGrpTag.Nodes(I).Text.Trim.ToUpper Then
                    MsgBox("The current group tag is already existed.", MsgBoxStyle.Critical, FrmTitle)
                    txtGrpTag.Enabled = True
                    txtGrpTag.Focus()
                    txtGrpTag.SelectAll()
                    Exit Sub
                End If
            Next
        End If

        ' Writes the grid to the database. New mode inserts each row; Edit mode deletes the
        ' group's rows and then reinserts them from the grid.
        CurrentMode(CurMode)

        ' Rebuilding the tree selects the first node, so after a save the view moves to the first
        ' group rather than staying on the one just saved.
        LoadGrpTagInfo()
        CheckSecurity(tvEventGrpTag.SelectedNode.Text.Trim)
        SetControl("D")

    End Sub

    Private Sub tsbtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnClose.Click
        ' Tells the host through SendCmd that the form is closing, then closes. This throws if
        ' SendCmd was never assigned.
        SendCmd.Invoke("XCCRFE")
        Me.Close()
    End Sub

#End Region

#Region "Button Click"

    Private Sub btnAddDev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddDev.Click

        AddSelectedEventInfo()

    End Sub

    Private Sub btnDelDev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelDev.Click

        RemSelectedEventInfo()

    End Sub

    Private Sub btnChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChange.Click

        ChgSelectedEventInfo()

    End Sub


#End Region

    ''' <summary>
    ''' Switches the form between modes. N and E lock the tree and the navigation buttons, enable
    ''' Save and Cancel, show the device add, delete and change controls, and refill the combo box.
    ''' D does the reverse. Only N clears the grid's columns and leaves the group tag editable, so
    ''' an existing group's tag cannot be renamed in Edit mode.
    ''' </summary>
    Private Sub SetControl(ByVal mode As String)
        Select Case mode
            Case "N"
                tvEventGrpTag.Enabled = False
                tsbtnNew.Enabled = False
                tsbtnEdit.Enabled = False
                tsbtnDelete.Enabled = False
                tsbtnClose.Enabled = False
                tsbtnReport.Enabled = False
                tsbtnCancel.Enabled = True
                tsbtnSave.Enabled = True
                btnSecurity.Enabled = False
                txtGrpTag.Enabled = True
                cboDevice.Enabled = True
                dgvEventInfo.Columns.Clear()

                tvEventGrpTag.Enabled = False

                lblAddDel.Visible = True
                btnAddDev.Visible = True
                btnDelDev.Visible = True
                btnChange.Visible = True
                lblDevice.Visible = True
                cboDevice.Visible = True

                ' The combo box is refilled on entering N or E so it lists only readers that are
                ' not already stored in any group.
                LoadComboBoxDevice()
                CurMode = "N"
                txtGrpTag.Focus()

            Case "E"
                tvEventGrpTag.Enabled = False
                tsbtnNew.Enabled = False
                tsbtnEdit.Enabled = False
                tsbtnDelete.Enabled = False
                tsbtnClose.Enabled = False
                tsbtnReport.Enabled = False
                tsbtnSave.Enabled = True
                tsbtnCancel.Enabled = True
                btnSecurity.Enabled = False
                txtGrpTag.Enabled = False
                cboDevice.Enabled = True
                dgvEventInfo.Enabled = True

                lblAddDel.Visible = True
                btnAddDev.Visible = True
                btnDelDev.Visible = True
                btnChange.Visible = True
                lblDevice.Visible = True
                cboDevice.Visible = True
                LoadComboBoxDevice()
                CurMode = "E"

            Case "D"
                tvEventGrpTag.Enabled = True
                tsbtnNew.Enabled = True
                tsbtnEdit.Enabled = True
                tsbtnDelete.Enabled = True
                tsbtnClose.Enabled = True
                tsbtnReport.Enabled = True
                tsbtnSave.Enabled = False
                tsbtnCancel.Enabled = False
                btnSecurity.Enabled = True
                txtGrpTag.Enabled = False
                cboDevice.Enabled = False
                dgvEventInfo.Enabled = True

                tvEventGrpTag.Enabled = True

                lblAddDel.Visible = False
                btnAddDev.Visible = False
                btnDelDev.Visible = False
                btnChange.Visible = False
                lblDevice.Visible = False
                cboDevice.Visible = False

        End Select
    End Sub

#Region "Populate Data"

    Private Sub LoadGrpTagInfo()   ' Load Group Tag into Treeview Grp Tag
        Dim DB As New clsDB.clsDatabase
        DB.DBServer = DBPath
        Dim sSQL As String
        Dim alList As ArrayList
        Dim arrStr() As String
        Dim I As Integer

        ' Each distinct DevGrpTag becomes one tree node. Query rows come back as pipe-joined
        ' strings, so field 0 is the tag.
        sSQL = "SELECT DISTINCT DevGrpTag FROM FireEvacDeviceGroup"
        alList = New ArrayList

        Try
            tvEventGrpTag.Nodes.Clear()

            If Not DB.ExecuteSQLQuery(sSQL, alList) Then
                MsgBox("Unable to retrieve event group tag from database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(0, "frmEventSetup - LoadGrpTagInfo ; Failed to retrieve info from FireEvaccDeviceGroup table <" & sSQL & ">")
                Exit Sub
            End If

            If alList.Count > 0 Then
                For I = 0 To alList.Count - 1
                    arrStr = Strings.Split(CStr(alList.Item(I)), "|")
                    tvEventGrpTag.Nodes.Add(arrStr(0))
                Next I
            End If

            If tvEventGrpTag.Nodes.Count > 0 Then
                ' Selecting the first node raises AfterSelect, which fills the grid and sets the
                ' security button. With no groups, the text boxes are reset instead.
                tvEventGrpTag.SelectedNode = tvEventGrpTag.Nodes(0)
            Else
                ClearTextBox()
            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmEventSetup - LoadGrpTagInfo : " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub


    Private Sub PopulateEventDataGrid(ByVal GrpTag As String)
        Dim DB As New clsDB.clsDatabase
        Dim arrStr() As String
        Dim I As Integer  'Counter
        Dim alList As New ArrayList
        Dim sSQL As String
        ' Lists the readers in the group, ordered by reader tag, with their stored SecurityStatus.
        ' Quotes in the tag are doubled so the literal stays well formed.
        sSQL = "SELECT Reader.ReaderTag AS [Device Tag], Reader.SecurityStatus FROM FireEvacDeviceGroup" &
            " INNER JOIN Reader ON FireEvacDeviceGroup.UnitNo = Reader.UnitNo " & QueryCtrlType_MFR & " AND DevGrpTag = '" & Replace(GrpTag, "'", "''") & "' ORDER BY Reader.ReaderTag"

        DB.DBServer = DBPath

        Try
            dgvEventInfo.Rows.Clear()

            ' Columns are added only when missing. SetControl("N") clears them, so they are
            ' recreated here or in AddSelectedEventInfo.
            If dgvEventInfo.ColumnCount <= 1 Then
                dgvEventInfo.Columns.Add("DeviceTag", "Device Tag")
                dgvEventInfo.Columns.Add("SecurityStatus", "Security Status")
            End If

            If Not DB.ExecuteSQLQuery(sSQL, alList) Then
                MsgBox("Unable to retrieve fire event info from database.", MsgBoxStyle.Critical, FrmTitle)
                Exit Sub
            End If

            If alList.Count > 0 Then
                For I = 0 To alList.Count - 1
                    arrStr = Strings.Split(CStr(alList.Item(I)), "|")

                    ' A stored status of "0" is shown as ON and "1" as OFF, which matches
                    ' SendSecurity sending SSC00 for ON and SSC01 for OFF. Any other value adds no
                    ' row for that device and raises a message and a log entry for each such row.
                    If arrStr(1) = "0" Then
                        'color green for SC = 0
                        dgvEventInfo.Rows(dgvEventInfo.Rows.Add(arrStr(0), "ON")).Cells(1).Style.BackColor = Color.YellowGreen
                    ElseIf arrStr(1) = "1" Then
                        'color red for SC = 1
                        dgvEventInfo.Rows(dgvEventInfo.Rows.Add(arrStr(0), "OFF")).Cells(1).Style.BackColor = Color.FireBrick
                    Else
                        MsgBox("Unable to update security status", MsgBoxStyle.Critical, FrmTitle)
                        LOG.WriteErrLog(0, "frmEventSetup - PopulateEventDataGrid : Unable to retrieve security status info <" & sSQL & ">")
                    End If

                Next
            End If

            If dgvEventInfo.RowCount > 0 Then
                ' Keeps the remembered row inside the new row range. For example, EventGrpCol 5
                ' with 3 loaded rows becomes 2, so the previous position survives when possible.
                If EventGrpCol >= dgvEventInfo.RowCount Then
                    EventGrpCol = dgvEventInfo.RowCount - 1
                ElseIf EventGrpCol < 0 Then
                    EventGrpCol = 0
                End If

                dgvEventInfo.CurrentCell = dgvEventInfo(0, EventGrpCol)
            End If

        Catch ex As Exception
            Dim LOG As New clsLogs.clsLogs
            LOG.WriteErrLog(0, "frmEventSetup - PopulateEventDataGrid : " & ex.Message)

        Finally
            DB.Close()
        End Try

    End Sub


    Private Sub LoadComboBoxDevice()
        Dim sSQL As String
        Dim DB As New clsDB.clsDatabase

        ' Offers only readers of the allowed controller types whose UnitNo appears in no group, so
        ' a unit can be placed in at most one group.
        sSQL = "SELECT ReaderTag, UnitNo, ControllerType FROM Reader " & QueryCtrlType_MF & " AND NOT " & QueryCtrlType_CP & " AND NOT " & QueryCtrlType_L & " AND Reader.UnitNo NOT IN (SELECT UnitNo FROM FireEvacDeviceGroup)"
        DB.DBServer = DBPath
        Dim alList As New ArrayList
        Dim strArr() As String
        Dim I As Integer

        Try
            cboDevice.Items.Clear()
            If Not DB.ExecuteSQLQuery(sSQL, alList) Then
                MsgBox("Unable to retrieve UnitNo from database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(0, "frmEventSetup - LoadComboBoxDevice : Failed to retrieve info from Reader table <" & sSQL & ">")
                Exit Sub
            End If

            If alList.Count > 0 Then
                For I = 0 To alList.Count - 1
                    strArr = Strings.Split(CStr(alList.Item(I)), "|")
                    ' The display text is the reader tag taken from the parallel lists by unit
                    ' number (field 1), so a unit missing from UnitNoList makes the index -1 and
                    ' throws, and the catch below logs the error.
                    cboDevice.Items.Add(ReaderTagList.Item(UnitNoList.IndexOf(strArr(1))))   '0 is ReaderTag, 1 is UnitNo, 2 is ControllerType
                Next
            End If

        Catch ex As Exception
            Dim LOG As New clsLogs.clsLogs
            LOG.WriteErrLog(0, "frmEventSetup - LoadUnitNo : " & ex.Message)

        Finally
            DB.Close()
        End Try
    End Sub

    Private Sub LoadEventInfo()

        If tvEventGrpTag.Nodes.Count > 0 Then
            txtGrpTag.Text = tvEventGrpTag.SelectedNode.Text
            ' Resets the combo box to its first remaining device whenever a group is shown.
            If cboDevice.Items.Count > 0 Then
                cboDevice.SelectedIndex = 0
            End If

            Call TotalDevInUsed()

        End If
    End Sub


#End Region

#Region "Function"

    Private Sub TotalDevInUsed()
        Dim sSQL As String
        Dim alList As New ArrayList
        Dim DB As New clsDatabase

        ' Counts every row in FireEvacDeviceGroup, which is every grouped device across all
        ' groups, not just the selected group.
        sSQL = "SELECT UnitNo FROM FireEvacDeviceGroup"
        DB.DBServer = DBPath

        Try
            If Not DB.ExecuteSQLQuery(sSQL, alList) Then
                MsgBox("Unable to count the total device(s) in used from database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(0, "frmEventSetup - TotalDevInUsed : Failed to retrieve info from FireEvacDeviceGroup table <" & sSQL & ">")
                Exit Sub
            End If

            txtTotalDev.Text = alList.Count

        Catch ex As Exception
            Dim LOG As New clsLogs.clsLogs
            LOG.WriteErrLog(0, "frmEventSetup - TotalDevInUsed : " & ex.Message)

        Finally
            DB.Close()
        End Try

    End Sub


    Private Sub CurrentMode(ByVal CurMode As String)
        Dim I As Integer

        Select Case CurMode
            Case "N"
                ' In New mode, each grid row's reader tag is inserted under the typed group tag,
                ' one command per device.
                For I = 0 To dgvEventInfo.RowCount - 1
                    SaveEventInfo(txtGrpTag.Text.Trim, dgvEventInfo.Rows(I).Cells(0).Value)
                Next
            Case "E"
                GetInfo_DgvCol()
        End Select
    End Sub

    Private Sub GetInfo_DgvCol()
        Dim DB As New clsDB.clsDatabase
        Dim DevReader As String
        Dim sSQL As String

        ' Edit mode replaces the group's membership wholesale: all of its rows are deleted first,
        ' then each grid row is reinserted. If an insert fails after the delete, the group is left
        ' with only the rows saved so far.
        sSQL = "DELETE FROM FireEvacDeviceGroup WHERE DevGrpTag = '" & Replace(txtGrpTag.Text.Trim, "'", "''") & "'"
        DB.DBServer = DBPath
        Dim I As Integer

        Try
            DB.ExecuteSQLCommand(sSQL)
            DB.Close()

            For I = 0 To dgvEventInfo.RowCount - 1
                DevReader = dgvEventInfo.Rows(I).Cells(0).Value
                SaveEventInfo(txtGrpTag.Text.Trim, DevReader)
                ' Lets the UI repaint between per-device database round trips.
                Application.DoEvents()
            Next
        Catch ex As Exception
            Dim LOG As New clsLogs.clsLogs
            LOG.WriteErrLog(0, "frmEventSetup - GetDelInfo_DgvCol : " & ex.Message)
        End Try
    End Sub

    Private Sub SaveEventInfo(ByVal GrpTag As String, ByVal ReaderTag As String)
        Dim DB As clsDB.clsDatabase
        Dim sSQL As String
        Dim UnitNo As String

        ' The reader tag must be in ReaderTagList. Its index picks the matching unit number from
        ' the parallel UnitNoList.
        UnitNo = UnitNoList(ReaderTagList.IndexOf(ReaderTag))
        DB = New clsDB.clsDatabase
        ' The insert runs only when this UnitNo appears in no group, so a device already grouped
        ' elsewhere is skipped silently. That still counts as success, and an audit row is
        ' written.
        sSQL = "IF (SELECT COUNT(*) FROM FireEvacDeviceGroup WHERE UnitNo = '" & UnitNo.Trim & "')=0 BEGIN INSERT INTO FireEvacDeviceGroup VALUES ('" & Replace(GrpTag.Trim, "'", "''") & "', '" & UnitNo.Trim & "') END"
        DB.DBServer = DBPath
        Try
            If Not DB.ExecuteSQLCommand(sSQL) Then
                MsgBox("Unable to save data to database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(0, "frmEventSetup - SaveEventInfo : Failed to insert info to FireEvacDeviceGroup table <" & sSQL & ">")
                Exit Sub
            Else
                ' One audit entry is written per device saved, each reading "Group <tag> created",
                ' including in Edit mode.
                AuditTrail("Group <" & GrpTag & "> created", "Fire Evacution", "Create Event Group")
            End If

        Catch ex As Exception
            Dim LOG As New clsLogs.clsLogs
            LOG.WriteErrLog(0, "frmEventSetup - SaveEventInfo : " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

    Private Sub DelGrpEventInfo(ByVal GrpTag As String)
        Dim DB As New clsDB.clsDatabase
        Dim sSQL As String

        ' Removes every membership row for the tag in one statement, freeing those units to appear
        ' in the combo box again.
        sSQL = "DELETE FROM FireEvacDeviceGroup WHERE DevGrpTag = '" & Replace(GrpTag.Trim, "'", "''") & "'"
        DB.DBServer = DBPath

        Try
            If Not DB.ExecuteSQLCommand(sSQL) Then
                MsgBox("Unable to delete data from database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(0, "frmEventSetup - DelGrpEventInfo : Failed to delete info from FireEvacDeviceGroup table <" & sSQL & ">")
                Exit Sub
            Else
                AuditTrail("Group <" & GrpTag & "> deleted", "Fire Evacution", "Event Group Deleted")
                dgvEventInfo.Rows.Clear()
                ' The tree has not been rebuilt yet, so this reloads the still-selected, now empty
                ' group. The caller then rebuilds the tree.
                PopulateEventDataGrid(tvEventGrpTag.SelectedNode.Text.Trim)
                LoadEventInfo()
            End If

        Catch ex As Exception
            Dim LOG As New clsLogs.clsLogs
            LOG.WriteErrLog(0, "frmEventSetup - DelGrpEventInfo : " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

    Private Sub DelSelectedEventInfo(ByVal UnitNo As String)
        Dim sSQL As String
        Dim alList As ArrayList
        Dim DB As New clsDB.clsDatabase
        sSQL = "DELETE FROM FireEvacDeviceGroup WHERE UnitNo <> '" & Replace(UnitNo.Trim, "'", "''") & "'"
        DB.DBServer = DBPath
        alList = New ArrayList
        Try
            If Not DB.ExecuteSQLQuery(sSQL, alList) Then
                MsgBox("Unable to delete data from database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(0, "frmEventSetup - DelSelectedEventInfo : Failed to delete info from FireEvacDeviceGroup table <" & sSQL & ">")
                Exit Sub
            End If
        Catch ex As Exception
            Dim LOG As New clsLogs.clsLogs
            LOG.WriteErrLog(0, "frmEventSetup - DelSelectedEventInfo : " & ex.Message)
        End Try
    End Sub

    Private Sub AddSelectedEventInfo()
        Dim found As Boolean
        Dim I As Integer

        Try
            ' Both a group tag and a device choice are needed before a row can be added.
            If txtGrpTag.Text = Nothing Then
                MsgBox("The group tag cannot be blank.", MsgBoxStyle.Critical, FrmTitle)
                txtGrpTag.Focus()
                Exit Sub
            End If

            If cboDevice.Text = Nothing Then
                MsgBox("Please select a device.", MsgBoxStyle.Critical, FrmTitle)
                cboDevice.Focus()
                Exit Sub
            End If

            If dgvEventInfo.ColumnCount < 1 Then
                dgvEventInfo.Columns.Add("DeviceTag", "Device Tag")
                dgvEventInfo.Columns.Add("SecurityStatus", "Security Status")
            End If

            If dgvEventInfo.RowCount > 0 Then
                For I = 0 To dgvEventInfo.RowCount - 1
                    ' A device already in the grid is not added again. Otherwise it moves from the
                    ' combo box into the grid, and the combo box advances to its first remaining
                    ' item.
                    If cboDevice.Text = dgvEventInfo.Rows(I).Cells(0).Value Then
                        found = True
                        Exit For
                    End If
                Next
            Else
                found = False
            End If

            If Not found Then
                dgvEventInfo.Rows.Add(cboDevice.Text.Trim)
                cboDevice.Items.Remove(cboDevice.Text)
                If cboDevice.Items.Count > 0 Then
                    cboDevice.SelectedIndex = 0
                End If
            End If

            found = False

        Catch ex As Exception
            Dim LOG As New clsLogs.clsLogs
            LOG.WriteErrLog(0, "frmEventSetup - AddSelectedEventInfo : " & ex.Message)
        End Try

    End Sub

    Private Sub RemSelectedEventInfo()

        Dim DevDoor As String

        Try
            If dgvEventInfo.RowCount <> 0 Then

                ' Moves the current row's device back into the combo box so it can be chosen
                ' again, then removes the row. Nothing is written to the database until Save.
                DevDoor = Trim(dgvEventInfo.CurrentRow.Cells(0).Value)
                If DevDoor <> "" Then

                    cboDevice.Items.Add(DevDoor)
                    dgvEventInfo.Rows.Remove(dgvEventInfo.CurrentRow)
                    ' Only the upper bound is clamped. For example, 3 rows with EventGrpCol 2
                    ' become 2 rows and EventGrpCol becomes 1. An empty grid gives -1, which the
                    ' RowCount check below keeps from being used.
                    If EventGrpCol >= dgvEventInfo.RowCount Then
                        EventGrpCol = dgvEventInfo.RowCount - 1
                    End If

                    If dgvEventInfo.RowCount > 0 Then
                        dgvEventInfo.CurrentCell = dgvEventInfo(0, EventGrpCol)
                        cboDevice.Text = DevDoor
                    End If

                End If

            End If

        Catch ex As Exception
            Dim LOG As New clsLogs.clsLogs
            LOG.WriteErrLog(0, "frmEventSetup - RemSelectedEventInfo : " & ex.Message)
        End Try

    End Sub

    Private Sub ChgSelectedEventInfo()
        Dim DevDoor As String
        Dim I As Integer
        Try
            ' The replacement device must not already be in the grid. This check runs before the
            ' empty-selection check.
            For I = 0 To dgvEventInfo.RowCount - 1
                If cboDevice.Text = dgvEventInfo.Rows(I).Cells(0).Value Then
                    MsgBox("There current unit number '" & cboDevice.Text & "' has been used.", MsgBoxStyle.Critical, FrmTitle)
                    Exit Sub
                End If
            Next

            If dgvEventInfo.RowCount <> 0 Then
                DevDoor = Trim(dgvEventInfo.CurrentRow.Cells(0).Value)
                If cboDevice.Text.Trim <> "" Then
                    ' Swaps the current row's device for the combo box choice: the old tag returns
                    ' to the combo box and the new tag is taken out of it.
                    cboDevice.Items.Add(DevDoor)
                    dgvEventInfo.CurrentRow.Cells(0).Value = cboDevice.Text.Trim
                    cboDevice.Items.Remove(dgvEventInfo.CurrentRow.Cells(0).Value)
                Else
                    MsgBox("Please select a device.", MsgBoxStyle.Critical, FrmTitle)
                End If
            End If

            If cboDevice.Items.Count > 0 Then
                cboDevice.SelectedIndex = 0
            End If

        Catch ex As Exception
            Dim LOG As New clsLogs.clsLogs
            LOG.WriteErrLog(0, "frmEventSetup - ChgSelectedEventInfo : " & ex.Message)
        End Try
    End Sub

    Private Sub LoadReaderTagList()
        Dim sSQL As String
        Dim alList As ArrayList
        Dim DB As clsDB.clsDatabase

        DB = New clsDB.clsDatabase

        ' The same controller-type filter as LoadComboBoxDevice, but without excluding grouped
        ' units, so every reader shown in any group can be resolved.
        sSQL = "SELECT ReaderTag, UnitNo, ControllerType FROM Reader " & QueryCtrlType_MF & " AND NOT " & QueryCtrlType_CP & " AND NOT " & QueryCtrlType_L
        alList = New ArrayList
        DB.DBServer = DBPath
        ' The lists are cleared together before the query, so a failed query leaves all three
        ' empty rather than out of step.
        ReaderTagList.Clear()
        UnitNoList.Clear()
        ControllerList.Clear()

        Try

            If Not DB.ExecuteSQLQuery(sSQL, alList) Then
                MsgBox("Unable to load reader unit no", MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(0, "frmEventSetup - LoadReaderTagList : Failed to retrieve info from Reader table <" & sSQL & ">")
            Else
                If alList.Count > 0 Then
                    Dim strArr() As String
                    For I As Integer = 0 To alList.Count - 1
                        ' Each row is ReaderTag|UnitNo|ControllerType, matching the column order
                        ' of the SELECT.
                        strArr = Split(CStr(alList.Item(I)), "|")
                        ReaderTagList.Add(strArr(0))  '0 index is ReaderTag based on query
                        UnitNoList.Add(strArr(1))  '1 index is UnitNo based on query
                        ControllerList.Add(strArr(2))
                    Next I
                End If
            End If

        Catch ex As Exception
            Dim LOG As New clsLogs.clsLogs
            LOG.WriteErrLog(0, "frmEventSetup - LoadReaderTagList : " & ex.Message)
        Finally
            DB.Close()
        End Try

    End Sub

    Private Sub ClearTextBox()

        txtGrpTag.Clear()
        ' Resets the total count to "0", the state shown when no group exists.
        txtTotalDev.Text = "0"

    End Sub

    Private Sub SendSecurity(ByVal SecurityStatus As String)
        Dim strMsg As String
        Dim I As Integer
        Dim UnitNo As String
        Dim ControllerType As String

        Try
            strMsg = Nothing 'form the command

            For I = 0 To dgvEventInfo.RowCount - 1

                ' Each grid row's reader tag is mapped to its unit number, which is left-padded to
                ' three digits. For example, "7" becomes "007", while "123" stays unchanged.
                UnitNo = UnitNoList(ReaderTagList.IndexOf(dgvEventInfo.Rows(I).Cells(0).Value))

                If UnitNo.Length < 3 Then
                    UnitNo = UnitNo.PadLeft(3, "0")
                End If

                ControllerType = ControllerList(ReaderTagList.IndexOf(dgvEventInfo.Rows(I).Cells(0).Value))

                ' Commands are sent only for controller types 01, 02, 05 and 08. Devices of other
                ' types are skipped, as is each audit entry for them.
                If ControllerType.Trim = "01" Or ControllerType = "02" Or ControllerType = "05" Or ControllerType = "08" Then

                    Select Case SecurityStatus

                        Case "ON"
                            ' The command is PrioMed, a comma, the 3-digit unit, SSC00 for ON or
                            ' SSC01 for OFF, and then the user field padded to 25 characters.
                            strMsg = PrioMed & "," & UnitNo & "SSC00" & GenerateUserCmdData()
                            AuditTrail("Security ON for device <" & UnitNo & ">", "Fire Evacution", "Security ON")
                        Case "OFF"
                            strMsg = PrioMed & "," & UnitNo & "SSC01" & GenerateUserCmdData()
                            AuditTrail("Security OFF for device <" & UnitNo & ">", "Fire Evacution", "Security OFF")
                    End Select

                    SendCmd.Invoke(strMsg)

                End If
            Next
        Catch ex As Exception
            Dim LOG As New clsLogs.clsLogs
            LOG.WriteErrLog(0, "frmEventSetup() - SendSecurity() : " & ex.Message)
        End Try

    End Sub

#End Region

#Region "Event Part"
    Private Sub txtBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGrpTag.KeyPress
        ' Blocks the pipe, which splits result fields, and the single quote, which delimits SQL
        ' literals, from being typed into the group tag.
        If e.KeyChar = "|" Or e.KeyChar = "'" Then
            e.Handled = True
        End If

    End Sub

#End Region

#Region "Report"

    Private Sub tsbtnReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnReport.Click
        ' Opens the group report modally and disposes of the viewer once it closes.
        Dim frm As New frmReport.frmReportViewer
        frm.DBPath = DBPath

        frm.WhichReport = frmReport.eReports.FireEvacDevGrp
        frm.ShowDialog(Me)
        frm.Dispose()

    End Sub

#End Region

    Private Sub btnSecurity_Click(sender As System.Object, e As System.EventArgs) Handles btnSecurity.Click

        ' The button text names the command the next click will send. Clicking "Security ON" sends
        ' ON to the group's devices and relabels the button "Security OFF", and the reverse for
        ' OFF.
        If btnSecurity.Text = "Security ON" Then
            btnSecurity.Text = "Security OFF"
            btnSecurity.FlatStyle = FlatStyle.Popup
            btnSecurity.BackColor = Color.Linen
            SendSecurity("ON")
        ElseIf btnSecurity.Text = "Security OFF" Then
            btnSecurity.Text = "Security ON"
            btnSecurity.FlatStyle = FlatStyle.Standard
            btnSecurity.BackColor = Color.FromKnownColor(KnownColor.Control)
            SendSecurity("OFF")
        End If

    End Sub

    Private Sub CheckSecurity(ByVal DevGrpTag As String)
        Dim DB As clsDatabase
        Dim sSQL As String
        Dim alList As ArrayList

        ' Looks for group members whose stored SecurityStatus is '1', which the grid shows as OFF.
        sSQL = "SELECT Reader.SecurityStatus FROM Reader INNER JOIN FireEvacDeviceGroup ON Reader.UnitNo = FireEvacDeviceGroup.UnitNo  " & QueryCtrlType_MFR & " AND (FireEvacDeviceGroup.DevGrpTag = '" & Replace(DevGrpTag, "'", "''") & "') AND Reader.SecurityStatus = '1'"

        DB = New clsDatabase
        DB.DBServer = DBPath
        alList = New ArrayList

        If Not DB.ExecuteSQLQuery(sSQL, alList) Then
            MsgBox("Unable to retrieve security status info from the database.", MsgBoxStyle.Critical, FrmTitle)
        Else
            ' When no member is OFF, the button offers "Security OFF"; when at least one is OFF,
            ' it offers "Security ON".
            If alList.Count <= 0 Then
                btnSecurity.Text = "Security OFF"
                btnSecurity.FlatStyle = FlatStyle.Popup
                btnSecurity.BackColor = Color.Linen
            Else
                btnSecurity.Text = "Security ON"
                btnSecurity.FlatStyle = FlatStyle.Standard
                btnSecurity.BackColor = Color.FromKnownColor(KnownColor.Control)
            End If
        End If

    End Sub

    Private Sub AuditTrail(ByVal Data As String, ByVal Form As String, ByVal Action As String)
        Dim DB As clsDB.clsDatabase
        Dim aString As String
        Dim ComputerName As String

        ComputerName = My.Computer.Name
        ' The date is stored as yyyyMMdd and the time as HHmmss. Only User and Data have their
        ' quotes doubled; the computer name, form and action are inserted as given.
        aString = "INSERT INTO AuditTrail VALUES ('" & DateTime.Now.ToString("yyyyMMdd") & "', '" & DateTime.Now.ToString("HHmmss") & "', '" & Replace(User, "'", "''") & "', '" & Replace(Data, "'", "''") & "','" & ComputerName & "','" & Form & "','" & Action & "')"

        DB = New clsDB.clsDatabase
        DB.DBServer = DBPath

        Try
            If Not DB.ExecuteSQLCommand(aString) Then
                MsgBox("Unable to insert data into Audit Trail", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(0, "frmMain - AuditTrail : Failed to insert info to AuditTrail table <" & aString & ">")
                Exit Sub
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmMain - AuditTrail : " & ex.Message)
        Finally
            DB.Close()
        End Try

    End Sub

    Private Function GenerateUserCmdData() As String
        Dim strUserCmdData As String = ""

        ' Left-pads User with spaces to 25 characters. For example, a 5-character user gets loop
        ' indexes 0..19, which is 20 spaces plus 5 characters. A user of 25 or more characters
        ' gets no padding.
        For I As Integer = 0 To 24 - User.Length
            strUserCmdData = strUserCmdData & " "
        Next

        strUserCmdData = strUserCmdData & User
        Return strUserCmdData

    End Function

    ''' <summary>
    ''' Safe to call from any thread. Off the UI thread, it re-posts itself with BeginInvoke and
    ''' returns after a short pause. On the UI thread, it sets the status text of every grid row
    ''' whose device tag matches. Only "ON" and "OFF" change the cell colour; other values update
    ''' the text but leave the colour as it was.
    ''' </summary>
    Public Sub ChangeStatus(ByVal DoorTag As String, ByVal Status As String)
        Dim myChangeStatusDelegate As ChangeStatusDelegate
        Dim I As Integer

        Try
            If Me.InvokeRequired Then
                myChangeStatusDelegate = New ChangeStatusDelegate(AddressOf ChangeStatus)
                Me.BeginInvoke(myChangeStatusDelegate, DoorTag, Status)
                Application.DoEvents()
                Threading.Thread.Sleep(50)
            Else
                For I = 0 To dgvEventInfo.Rows.Count - 1
                    If dgvEventInfo.Rows(I).Cells(0).Value = DoorTag Then
                        dgvEventInfo.Rows(I).Cells(1).Value = Status

                        If Status = "ON" Then
                            'dgv cell color green to ON
                            dgvEventInfo.Rows(I).Cells(1).Style.BackColor = Color.YellowGreen
                        ElseIf Status = "OFF" Then
                            'dgv cell color red to OFF
                            dgvEventInfo.Rows(I).Cells(1).Style.BackColor = Color.FireBrick
                        End If

                    End If
                    Application.DoEvents()
                Next
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmEventSetup - ChangeStatus : " & ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Matches ChangeStatus's signature so ChangeStatus can post itself to the UI thread.
    ''' </summary>
    Public Delegate Sub ChangeStatusDelegate(ByVal sDoorTag As String, ByVal sStatus As String)
    ''' <summary>
    ''' Signature the host must supply for SendCmd: one command string per call.
    ''' </summary>
    Public Delegate Sub SendCmdDelegate(ByVal str As String)


End Class
