' Manages fire evacuation groups, each pairing a set of trigger (input) reader devices with a set
' of output reader devices, stored in the FireEvacGroup, FireEvacGroupConfig_Input and
' FireEvacGroupConfig_Output tables. SetControls switches the form between default, create and
' edit modes and records the mode in CrtMode, which the duplicate checks and audit messages later
' read. In default mode, choosing a group in the tree loads its description and both device grids.
' In create or edit mode, devices move from the available list into the grids, with at most 8
' inputs and 16 outputs. Saving an edit deletes the group's stored rows and then reinserts
' everything from the grids, so DeleteFireEvacGroup must succeed before SaveFireEvacGroup runs.
Option Explicit On

Imports clsDB

''' <summary>
''' The owner must set DBPath before showing the form, because Load already queries the database. It
''' must also assign SendCmd before the Close button is used. Each database method creates, uses and
''' closes its own clsDatabase, so no connection is held between calls.
''' </summary>
Public Class frmFireEvac

    'Public delegate and delegate object state
    Public Delegate Sub SendCmdDelegate(ByVal str As String)
    ''' <summary>
    ''' Assigned by the owner. This form invokes it once, from btnClose_Click, with a fixed command
    ''' string just before closing.
    ''' </summary>
    Public SendCmd As SendCmdDelegate

    ''' <summary>
    ''' Shared by every Catch block in this form, which writes code 0 and a message prefixed with
    ''' the form name, so exceptions are logged rather than shown to the user.
    ''' </summary>
    Dim LOG As New clsLogs.clsLogs
    ''' <summary>
    ''' Copied into DBServer on every clsDatabase this form creates. An unset value makes every
    ''' query in the form go to whatever DBServer defaults to.
    ''' </summary>
    Public DBPath As String
    ''' <summary>
    ''' Written as the user column of each AuditTrail row inserted by AuditTrail, after its quotes
    ''' are doubled by SqlText.
    ''' </summary>
    Public User As String
    Public PrioLow As String
    Public PrioMed As String
    Public PrioHgh As String
    Public QueryCtrlType_MFR As String
    Public QueryCtrlType_MF As String
    Public QueryCtrlType_CP As String
    Public QueryCtrlType_L As String

    ''' <summary>
    ''' Written only by SetControls. IsAlreadyTriggeredDevice and IsAlreadyOutputDevice treat "E"
    ''' specially so that the edited group's own stored rows do not block it. btnSaveGroup_Click
    ''' treats every mode other than "N" as edit, and the delete and save routines pick their audit
    ''' text from it.
    ''' </summary>
    Dim CrtMode As Char '"D" - Default view mode, "N" - Create mode, "E" - edit mode

    'Event delegate object state for Access Reader Information to be updated to main form
    Public Delegate Sub ChangeStatusDelegate(ByVal sDoorTag As String, ByVal sStatus As String)

    Public Sub ChangeStatus(ByVal DoorTag As String, ByVal Status As String)

    End Sub

    ''' <summary>
    ''' Runs once when the form opens; the form starts in default mode.
    ''' </summary>
    Private Sub frmFireEvac_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Keeps the message panel above the grids and list, so that setting its Visible property
        ' later is enough to show it over them.
        pnlMsg.BringToFront()
        ' Default mode fills the group tree and selects its first group. That selection raises
        ' AfterSelect, which fills the tag, description and both grids.
        SetControls("D")
    End Sub

    'Doubles single quotes so that a value can be placed inside a SQL string literal
    Private Function SqlText(ByVal Value As String) As String
        ' For example, O'Brien becomes O''Brien. Tags, descriptions, user names and unit numbers
        ' pass through here before they are concatenated into the SQL strings in this form.
        Return Replace(Value, "'", "''")
    End Function

    ''' <summary>
    ''' Sets CrtMode before anything else so the rest of the form sees the new mode. Create and edit
    ''' enable the same editing controls and differ mainly in how the tag box and grids are handled.
    ''' Default mode locks editing and reloads everything from the database.
    ''' </summary>
    Private Sub SetControls(ByVal State As Char)
        CrtMode = State
        Select Case State
            ' The tree is disabled so that AfterSelect cannot load another group over the one
            ' being entered.
            Case "N"    'Create Mode
                'enable fire evacuation group tag textbox
                tvFireEvacGroups.Enabled = False
                ' The tag is editable only in create mode. In edit mode it is the key under which
                ' the group is deleted and reinserted.
                txtFireEvacGroupTag.ReadOnly = False
                txtFireEvacGroupTag.Text = ""

                'enable fire evacuation description textbox
                txtFireEvacGroupDesc.ReadOnly = False
                txtFireEvacGroupDesc.Text = ""

                'enable fire evacuation input data grid view
                dgvFireEvacInput.ReadOnly = False

                'enable fire evacuation output data grid view
                dgvFireEvacOutput.ReadOnly = False

                'enable Available Device Listbox
                lstFireEvac_AvailDev.Enabled = True

                'enable device list selection buttons
                btnDevSelAll.Enabled = True

                'enable buttons that send triggering devices to input list
                btnAddToTriggeredDev.Enabled = True
                btnRemTriggerDev.Enabled = True

                'enable buttons that send devices to output list
                btnAddToOutput.Enabled = True
                btnRemoveFromOutput.Enabled = True

                'enable "Deselect All" button
                btnDevDeselAll.Enabled = True

                'disable base buttons
                btnCreateGroup.Enabled = False
                btnEditGroup.Enabled = False
                btnRemoveGroup.Enabled = False
                btnReport.Enabled = False
                ' Close is disabled so the form can leave create mode only through Save or Cancel,
                ' which both return it to default mode.
                btnClose.Enabled = False

                btnCancel.Enabled = True
                ' Cancel and Save are brought in front of any controls sharing their area. Default
                ' mode sends them back again.
                btnCancel.BringToFront()
                btnSaveGroup.Enabled = True
                btnSaveGroup.BringToFront()

                'Clear all values from textbox
                txtFireEvacGroupTag.Clear()
                txtFireEvacGroupTag.Clear()
                ' A new group starts with empty input and output grids.
                dgvFireEvacInput.Rows.Clear()
                dgvFireEvacOutput.Rows.Clear()

                'Retrieve all available devices that can be used for fire evacuation device
                RetrieveDevices()

                ' Remove-all only clears the grids, so it is enabled only while grid edits are
                ' allowed.
                btnRemAllOutDev.Enabled = True
                btnRemAllTrigDev.Enabled = True

            ' Edit mode keeps the tag, description and grid rows that AfterSelect loaded, so the
            ' user changes the existing configuration in place.
            Case "E"    'Edit mode
                'Disable
                tvFireEvacGroups.Enabled = False
                'Disable the fire evacuation group tag textbox
                txtFireEvacGroupTag.ReadOnly = True

                'Enable the fire evacuation description textbox
                txtFireEvacGroupDesc.ReadOnly = False

                'enable fire evacuation input data grid view
                dgvFireEvacInput.ReadOnly = False

                'enable fire evacuation output data grid view
                dgvFireEvacOutput.ReadOnly = False

                'enable Available Device Listbox
                lstFireEvac_AvailDev.Enabled = True

                'enable device list selection buttons
                btnDevSelAll.Enabled = True

                'enable buttons that send triggering devices to input list
                btnAddToTriggeredDev.Enabled = True
                btnRemTriggerDev.Enabled = True

                'enable buttons that send devices to output list
                btnAddToOutput.Enabled = True
                btnRemoveFromOutput.Enabled = True

                'enable "Deselect All" button
                btnDevDeselAll.Enabled = True

                'disable base buttons
                btnCreateGroup.Enabled = False
                btnEditGroup.Enabled = False
                btnRemoveGroup.Enabled = False
                btnReport.Enabled = False
                btnClose.Enabled = False

                btnCancel.Enabled = True
                btnCancel.BringToFront()
                btnSaveGroup.Enabled = True
                btnSaveGroup.BringToFront()

                'Populate available device information into listbox according to triggering or output device used
                RetrieveDevices()

                btnRemAllOutDev.Enabled = True
                btnRemAllTrigDev.Enabled = True
            ' Default mode is browse-only: the tree is enabled and all editing controls are
            ' locked.
            Case "D"   'Default mode
                'Disable the fire evacuation group tag textbox
                tvFireEvacGroups.Enabled = True
                txtFireEvacGroupTag.ReadOnly = True

                'Disable the fire evacuation description textbox
                txtFireEvacGroupDesc.ReadOnly = True

                'set fire evacuation input data grid view to read only
                dgvFireEvacInput.ReadOnly = True

                'set fire evacuation output data grid view to read only
                dgvFireEvacOutput.ReadOnly = True

                'disable Available Device Listbox
                lstFireEvac_AvailDev.Enabled = False

                'disable device list selection buttons
                btnDevSelAll.Enabled = False

                'disable buttons that send triggering devices to input list
                btnAddToTriggeredDev.Enabled = False
                btnRemTriggerDev.Enabled = False

                'disable buttons that send devices to output list
                btnAddToOutput.Enabled = False
                btnRemoveFromOutput.Enabled = False

                'disable "Deselect All" button
                btnDevDeselAll.Enabled = False

                'enable base buttons
                btnCreateGroup.Enabled = True
                btnEditGroup.Enabled = True
                btnRemoveGroup.Enabled = True
                btnReport.Enabled = True
                btnClose.Enabled = True

                ' Save and Cancel are disabled and sent behind the controls sharing their area,
                ' which reappear.
                btnCancel.Enabled = False
                btnCancel.SendToBack()
                btnSaveGroup.Enabled = False
                btnSaveGroup.SendToBack()

                'Clear all values from textbox
                txtFireEvacGroupTag.Clear()
                ' Fields are cleared before the reload so that an empty tree leaves blank fields
                ' instead of the last group's data.
                txtFireEvacGroupDesc.Clear()
                dgvFireEvacInput.Rows.Clear()
                ' The grids are emptied here and refilled by AfterSelect when a group node gets
                ' selected.
                dgvFireEvacOutput.Rows.Clear()

                ' Refresh fire evacuation group and device tag
                RetrieveFireEvacGroup()
                ' The form assumes the tree has a root node at Nodes(0), and the group nodes are
                ' its children.
                With tvFireEvacGroups
                    .Focus()
                    ' The count check guards against an empty group table, where Nodes(0).Nodes(0)
                    ' would throw.
                    If .Nodes(0).Nodes.Count > 0 Then
                        .SelectedNode = .Nodes(0).Nodes(0)
                    End If
                End With

                'Remove available devices information from listbox
                lstFireEvac_AvailDev.Items.Clear()

                btnRemAllOutDev.Enabled = False
                btnRemAllTrigDev.Enabled = False
        End Select
    End Sub

    ''' <summary>
    ''' Rebuilds the root's children with one node per FireEvacGroupTag, sorted by tag. Each result
    ''' row arrives as a string, and the tag is the text before its first "|". A message box appears
    ''' only when ExecuteSQLQuery returns False; a successful query with no rows just leaves the
    ''' root without children.
    ''' </summary>
    Private Sub RetrieveFireEvacGroup()
        Dim CmdStr As String = "SELECT FireEvacGroupTag FROM FireEvacGroup ORDER BY FireEvacGroupTag"
        Dim Result As New ArrayList
        Dim DB As New clsDatabase
        DB.DBServer = DBPath
        Dim info() As String = Nothing

        Try
            ' Cleared before the query, so old nodes disappear even when the query fails.
            tvFireEvacGroups.Nodes(0).Nodes.Clear()
            If DB.ExecuteSQLQuery(CmdStr, Result) = True Then
                'If recordset is not empty, retrieve all information from it and insert into treeview
                If Result.Count > 0 Then
                    ' One child node per returned row; an empty result adds none.
                    For i As Integer = 0 To Result.Count - 1
                        ' The VB Split function breaks the row at "|", and element 0 is the tag.
                        info = Split(CStr(Result(i)), "|")
                        tvFireEvacGroups.Nodes(0).Nodes.Add(info(0))
                    Next
                End If

                'Selects the first child node if available.
                If tvFireEvacGroups.Nodes(0).Nodes.Count > 0 Then tvFireEvacGroups.SelectedNode = tvFireEvacGroups.Nodes(0).Nodes(0)
            Else
                MsgBox("No fire evacuation configuration are found", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MAIS")
            End If
        Catch ex As Exception
            ' Exceptions, such as a missing root node, are logged and the tree is left in whatever
            ' state it had reached.
            LOG.WriteErrLog(0, "frmFireEvac - RetrieveFireEvacGroup : " & ex.Message)
        Finally
            ' Runs on every exit path, including after an exception.
            DB.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Loads the selected group into the form: its tag, its description, then its input and output
    ''' device grids.
    ''' </summary>
    Private Sub tvFireEvacGroups_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvFireEvacGroups.AfterSelect
        Dim DB As New clsDatabase
        Dim Result As New ArrayList
        Dim info() As String
        Dim CmdStr As String = ""

        DB.DBServer = DBPath
        'Keep from attempting to process 1st level tree nodes (group nodes)
        With tvFireEvacGroups
            ' Selecting the root node is redirected to its first child. Setting SelectedNode to a
            ' different node raises AfterSelect for that child as well, and this call then
            ' continues with the child as the selected node.
            If .SelectedNode.Equals(.Nodes(0)) Then
                If .Nodes(0).Nodes.Count > 0 Then
                    .SelectedNode = .Nodes(0).Nodes(0)
                Else
                    ' With no groups there is nothing to load, so the fields keep what they
                    ' already hold.
                    Exit Sub
                End If
            End If
        End With

        Try
            ' This text becomes the key that edit, delete and save later use.
            txtFireEvacGroupTag.Text = tvFireEvacGroups.SelectedNode.Text

            ' Looks up the description by exact tag match.
            CmdStr = "SELECT FireEvacGroupDesc FROM FireEvacGroup WHERE FireEvacGroupTag = '" & SqlText(tvFireEvacGroups.SelectedNode.Text) & "'"

            ' On failure both message boxes are shown and the handler returns without reloading
            ' the grids.
            If DB.ExecuteSQLQuery(CmdStr, Result) = False Then
                MsgBox("Failed to retrieve fire evacuation input point from database", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
                LOG.WriteErrLog(0, "frmFireEvac - Populate Fire Evacuation Input Points; Failed To Retrieve From Database")
                MsgBox("Unable to retrieve Fire Evacuation Group information from the database", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
                Exit Sub
            End If
            ' Only the first row is read. The tag is matched exactly, so at most one row is
            ' expected.
            If Result.Count > 0 Then
                info = Result.Item(0).ToString.Split(CType("|", Char))
                ' Trim removes any padding the stored value carries.
                txtFireEvacGroupDesc.Text = info(0).Trim
            End If

            'populate fire evacuation groups input points
            RetrieveFireEvacInputDevices(tvFireEvacGroups.SelectedNode.Text)

            'populate fire evacuation groups Output points
            RetrieveFireEvacOutputDevices(tvFireEvacGroups.SelectedNode.Text)
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmFireEvac - tvFireEvacGroups_AfterSelect : " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Shows the ReaderTag of every input device in a group. The config table stores unit numbers,
    ''' so the query joins it to Reader to turn each UnitNo into a tag. A failed query leaves the
    ''' grid empty without any message.
    ''' </summary>
    Private Sub RetrieveFireEvacInputDevices(ByVal WhichFireEvacGroup As String)
        Dim DB As New clsDatabase
        Dim CmdStr As String
        Dim Result As New ArrayList
        Dim info() As String = Nothing

        ' Because of the inner join, a stored UnitNo with no matching Reader row is not displayed.
        CmdStr = "SELECT Reader.ReaderTag FROM FireEvacGroupConfig_Input INNER JOIN " & _
                "Reader ON FireEvacGroupConfig_Input.DevInput_UnitNo = Reader.UnitNo " & _
                "WHERE (FireEvacGroupConfig_Input.FireEvacGroupTag = '" & SqlText(WhichFireEvacGroup) & "') " & _
                "ORDER BY Reader.ReaderTag "

        Try
            DB.DBServer = DBPath
            ' Cleared before the query so rows from a previously selected group never remain.
            dgvFireEvacInput.Rows.Clear()
            If DB.ExecuteSQLQuery(CmdStr, Result) = True Then
                If Result.Count > 0 Then
                    For i As Integer = 0 To Result.Count - 1
                        info = Result(i).ToString.Split(CType("|", Char))
                        ' Adding a row with one value fills column 0, the column every other
                        ' method in this form reads device tags from.
                        dgvFireEvacInput.Rows.Add(info(0))
                    Next
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmFireEvac - RetrieveFireEvacInputDevices : " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same as RetrieveFireEvacInputDevices, but for the output config table and the output grid.
    ''' </summary>
    Private Sub RetrieveFireEvacOutputDevices(ByVal WhichFireEvacGroup As String)
        Dim DB As New clsDatabase
        Dim CmdStr As String
        Dim Result As New ArrayList
        Dim info() As String = Nothing

        CmdStr = "SELECT Reader.ReaderTag FROM FireEvacGroupConfig_Output INNER JOIN " & _
                "Reader ON FireEvacGroupConfig_Output.DevOutput_UnitNo = Reader.UnitNo " & _
                "WHERE (FireEvacGroupConfig_Output.FireEvacGroupTag = '" & SqlText(WhichFireEvacGroup) & "') " & _
                "ORDER BY Reader.ReaderTag "

        Try
            DB.DBServer = DBPath
            ' Cleared first so the grid shows only the newly selected group's outputs.
            dgvFireEvacOutput.Rows.Clear()
            If DB.ExecuteSQLQuery(CmdStr, Result) = True Then
                If Result.Count > 0 Then
                    For i As Integer = 0 To Result.Count - 1
                        info = Result(i).ToString.Split(CType("|", Char))
                        ' Each tag goes into column 0, the column that DevAlreadySelected and
                        ' SaveFireEvacGroup read.
                        dgvFireEvacOutput.Rows.Add(info(0))
                    Next
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmFireEvac - RetrieveFireEvacOutputDevices : " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the available list with readers whose ControllerType is one of the four listed codes,
    ''' sorted by tag. A reader is left out only when it is a trigger in some group and also has at
    ''' least two output rows. VB's And does not short-circuit, so both checks run for every reader:
    ''' 50 readers cost 1 + 2 × 50 = 101 queries.
    ''' </summary>
    Private Sub RetrieveDevices()
        Dim CmdStr As String
        Dim DB As New clsDatabase
        Dim Result As New ArrayList
        Dim info() As String = Nothing

        CmdStr = "SELECT ReaderTag FROM Reader WHERE ControllerType In ('01','02','05','08') " & _
                "ORDER BY ReaderTag"
        DB.DBServer = DBPath
        ' Cleared before the query so a failed query leaves an empty list rather than stale
        ' entries.
        lstFireEvac_AvailDev.Items.Clear()

        Try
            If DB.ExecuteSQLQuery(CmdStr, Result) = True Then
                If Result.Count > 0 Then
                    For i As Integer = 0 To Result.Count - 1
                        info = Result(i).ToString.Split(CType("|", Char))
                        'Check whether the reader has been used for fire evacuation input; if yes - check whether it has been used for fire evacuation output;
                        '   if yes both - do not display it on list, if no - add it to list
                        If Not (IsDeviceUsedForFireEvacInput(info(0)) And IsDeviceUsedForFireEvacOutput(info(0))) Then
                            ' Trimmed here, so list items compare equal to the tag strings the
                            ' grids hold.
                            lstFireEvac_AvailDev.Items.Add(info(0).Trim)
                        End If
                    Next
                    lstFireEvac_AvailDev.SelectedIndex = 0
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmFireEvac - RetrieveDevices : " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Counts input config rows for the reader with this tag and returns False only when the count
    ''' is 0. IsUsed starts as True, so a failed query, an empty result or an exception all report
    ''' the device as used.
    ''' </summary>
    Private Function IsDeviceUsedForFireEvacInput(ByVal DeviceTag As String) As Boolean
        Dim IsUsed As Boolean = True
        Dim CmdStr As String = "SELECT COUNT(FireEvacGroupConfig_Input.DevInput_UnitNo) FROM " & _
                                "FireEvacGroupConfig_Input INNER JOIN Reader ON FireEvacGroupConfig_Input.DevInput_UnitNo = Reader.UnitNo " & _
                                "WHERE (Reader.ReaderTag = '" & SqlText(DeviceTag) & "')"
        Dim Result As New ArrayList
        Dim info() As String
        Dim DB As New clsDatabase

        DB.DBServer = DBPath

        Try
            If DB.ExecuteSQLQuery(CmdStr, Result) Then
                If Result.Count > 0 Then
                    info = Result(0).ToString.Split(CType("|", Char))
                    ' The count comes back as the first "|" field of the single result row, and
                    ' CInt converts it.
                    If CInt(info(0)) = 0 Then
                        IsUsed = False
                    End If
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmFireEvac - RetrieveFireEvacInputDevices : " & ex.Message)
        Finally
            DB.Close()
        End Try

        Return IsUsed

    End Function

    ''' <summary>
    ''' Returns False when the reader appears in fewer than two output config rows, so counts 0 and
    ''' 1 both give False and a count of 2 gives True. As in the input version, a failed query or an
    ''' exception leaves the True default.
    ''' </summary>
    Private Function IsDeviceUsedForFireEvacOutput(ByVal DeviceTag As String) As Boolean
        Dim IsUsed As Boolean = True
        Dim CmdStr As String = "SELECT COUNT(FireEvacGroupConfig_Output.DevOutput_UnitNo) FROM " & _
                                "FireEvacGroupConfig_Output INNER JOIN Reader ON FireEvacGroupConfig_Output.DevOutput_UnitNo = Reader.UnitNo " & _
                                "WHERE (Reader.ReaderTag = '" & SqlText(DeviceTag) & "')"
        Dim Result As New ArrayList
        Dim info() As String
        Dim DB As New clsDatabase

        DB.DBServer = DBPath

        Try
            If DB.ExecuteSQLQuery(CmdStr, Result) Then
                If Result.Count > 0 Then
                    info = Result(0).ToString.Split(CType("|", Char))
                    If CInt(info(0)) < 2 Then
                        IsUsed = False
                    End If
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmFireEvac - RetrieveFireEvacInputDevices : " & ex.Message)
        Finally
            DB.Close()
        End Try

        Return IsUsed

    End Function

    ''' <summary>
    ''' Moves the selected available devices into the input grid, at most 8 rows. A device that is a
    ''' trigger in another group is refused and listed in the message panel. An added device that is
    ''' also at its output limit is removed from the available list, since it has no role left to
    ''' offer. The grid is re-sorted at the end, except when the single-selection path exits early.
    ''' </summary>
    Private Sub MoveDeviceToTrigger()
        Dim idx As Integer = 0
        Dim j As Integer
        Dim AlreadyUsedDev As ArrayList
        Dim MultiUserDev As ArrayList
        Dim DeviceInfo As String
        Dim DevTag As String
        Dim Index As Integer

        If lstFireEvac_AvailDev.SelectedItems.Count = 0 Then Exit Sub

        ' This first check stops before anything is done when the grid is already full.
        If dgvFireEvacInput.RowCount >= 8 Then
            MsgBox("A fire evacuation group can only have 8 input devices.", MsgBoxStyle.Exclamation, "")
            Exit Sub
        End If

        ' The multi-selection path processes every selected item and reports refusals together at
        ' the end.
        If lstFireEvac_AvailDev.SelectedItems.Count > 1 Then
            ' Removals are collected and applied after the loop, because removing list items
            ' inside it would shift the SelectedItems collection being indexed by idx.
            AlreadyUsedDev = New ArrayList
            MultiUserDev = New ArrayList
            For idx = 0 To lstFireEvac_AvailDev.SelectedItems.Count - 1
                ' Checked on each pass: with 6 rows and 5 new selections, two are added, and the
                ' third pass sees 8 rows, shows the message and stops.
                If dgvFireEvacInput.RowCount >= 8 Then
                    MsgBox("A fire evacuation group can only have 8 input devices.", MsgBoxStyle.Exclamation, "")
                    Exit For
                End If
                ' List 0 means the input grid. A device already there is skipped without a message
                ' and does not count toward the limit.
                If DevAlreadySelected(lstFireEvac_AvailDev.SelectedItems(idx).ToString, 0) = True Then
                    Continue For
                End If

                ' Refused devices are only collected here and reported once after the loop.
                If IsAlreadyTriggeredDevice(lstFireEvac_AvailDev.SelectedItems(idx).ToString) = True Then
                    AlreadyUsedDev.Add(lstFireEvac_AvailDev.SelectedItems(idx).ToString)
                Else
                    dgvFireEvacInput.Rows.Add(lstFireEvac_AvailDev.SelectedItems(idx).ToString)
                    ' The device now holds the input role, so if it also has two output rows it is
                    ' queued for removal from the available list.
                    If IsDeviceUsedForFireEvacOutput(lstFireEvac_AvailDev.SelectedItems(idx).ToString) = True Then
                        MultiUserDev.Add(lstFireEvac_AvailDev.SelectedItems(idx).ToString)
                    End If
                End If
            Next
            If MultiUserDev.Count > 0 Then
                For j = 0 To MultiUserDev.Count - 1
                    ' Remove by value deletes the first list item equal to the tag.
                    lstFireEvac_AvailDev.Items.Remove(MultiUserDev(j).ToString)
                Next
            End If
            If AlreadyUsedDev.Count > 0 Then
                ' Builds a comma-separated list; for example A, B and C become "A, B, C".
                DeviceInfo = AlreadyUsedDev(0).ToString.Trim
                For idx = 1 To AlreadyUsedDev.Count - 1
                    DeviceInfo = DeviceInfo & ", " & AlreadyUsedDev(idx).ToString
                Next
                txtMsg.Text = "The following device is used by another fire evacuation group as trigger device : " & DeviceInfo & vbCrLf & "These devices can only be use for the fire evacuation output device."
                ' The panel stays visible until btnMsgOK_Click hides it.
                pnlMsg.Visible = True
            End If
        Else
            ' IndexOf looks up the selected item's text to get the list index used by RemoveAt
            ' below.
            Index = lstFireEvac_AvailDev.Items.IndexOf(lstFireEvac_AvailDev.SelectedItem.ToString)
            DevTag = lstFireEvac_AvailDev.Items(Index).ToString

            ' A device already in the input grid returns silently, which also skips the sort.
            If DevAlreadySelected(DevTag, 0) = True Then Exit Sub
            If IsAlreadyTriggeredDevice(DevTag) = True Then
                txtMsg.Text = DevTag & " is used by another fire evacuation group as the trigger device. This device can only be use for the fire evacuation output device."
                pnlMsg.Visible = True
            Else
                dgvFireEvacInput.Rows.Add(DevTag)
                If IsDeviceUsedForFireEvacOutput(DevTag) = True Then
                    ' Removes the device from the list only when, after joining the input grid, it
                    ' also has two output rows.
                    lstFireEvac_AvailDev.Items.RemoveAt(Index)
                End If
            End If
        End If
        ' Sorts the grid ascending by tag, so multi and single adds leave the same order.
        dgvFireEvacInput.Sort(dgvFireEvacInput.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
    End Sub

    ''' <summary>
    ''' Returns True when the device is already a trigger in a group that blocks it. In edit mode
    ''' only the first returned group tag is compared: if it equals the tag being edited, the
    ''' device's existing trigger row is this group's own and the device is allowed. In other modes,
    ''' any row blocks it. A failed query or an exception returns the False default.
    ''' </summary>
    Private Function IsAlreadyTriggeredDevice(ByVal DeviceTag As String) As Boolean
        Dim result As Boolean = False
        Dim info() As String
        Dim DB As New clsDatabase
        Dim CmdStr As String = "SELECT FireEvacGroupConfig_Input.FireEvacGroupTag FROM FireEvacGroupConfig_Input " & _
                                "INNER JOIN Reader ON Reader.UnitNo = FireEvacGroupConfig_Input.DevInput_UnitNo WHERE " & _
                                "(Reader.ReaderTag = '" & SqlText(DeviceTag) & "')"
        Dim ResultArr As New ArrayList

        Try
            DB.DBServer = DBPath

            If DB.ExecuteSQLQuery(CmdStr, ResultArr) Then
                If ResultArr.Count > 0 Then
                    'check whether group tag in the result set is equal to the current group tag
                    'if yes, then means this is the first time insertion; if no, already insert but just check on existing info
                    If CrtMode = "E" Then
                        info = ResultArr(0).ToString.Split(CType("|", Char))
                        ' Example: editing group A where the device is a trigger only in A returns
                        ' row "A". It matches, so the device is not reported as taken.
                        If info(0).Trim <> txtFireEvacGroupTag.Text Then
                            result = True
                        End If
                    Else
                        result = True
                    End If

                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmFireEvac - IsAlreadyTriggeredDevice : " & ex.Message)
        Finally
            DB.Close()
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Moves the selected available devices into the output grid, at most 16 rows. The
    ''' multi-selection path refuses devices with two or more output rows anywhere
    ''' (IsDeviceUsedForFireEvacOutput). The single path uses IsAlreadyOutputDevice, which in edit
    ''' mode ignores the edited group's own row. An added device that is also a trigger somewhere is
    ''' removed from the available list.
    ''' </summary>
    Private Sub MoveDeviceToOutput()
        Dim idx As Integer = 0
        Dim j As Integer
        Dim AlreadyUsedDev As ArrayList
        Dim MultiUserDev As ArrayList
        Dim DeviceInfo As String
        Dim DevTag As String
        Dim Index As Integer

        If lstFireEvac_AvailDev.SelectedItems.Count = 0 Then Exit Sub

        ' Stops at once when the output grid already holds 16 rows.
        If dgvFireEvacOutput.RowCount >= 16 Then
            MsgBox("A fire evacuation group can only have 16 output devices.", MsgBoxStyle.Exclamation, "")
            Exit Sub
        End If

        If lstFireEvac_AvailDev.SelectedItems.Count > 1 Then
            AlreadyUsedDev = New ArrayList
            MultiUserDev = New ArrayList
            For idx = 0 To lstFireEvac_AvailDev.SelectedItems.Count - 1
                ' Checked on each pass: with 15 rows and 3 new selections, one is added before the
                ' limit message appears.
                If dgvFireEvacOutput.RowCount >= 16 Then
                    MsgBox("A fire evacuation group can only have 16 output devices.", MsgBoxStyle.Exclamation, "")
                    Exit For
                End If
                ' List 1 means the output grid, so a device already there is skipped silently.
                If DevAlreadySelected(lstFireEvac_AvailDev.SelectedItems(idx).ToString, 1) = True Then
                    Continue For
                End If

                ' Two output rows anywhere in the database put the device in the refused list.
                If IsDeviceUsedForFireEvacOutput(lstFireEvac_AvailDev.SelectedItems(idx).ToString) = True Then
                    AlreadyUsedDev.Add(lstFireEvac_AvailDev.SelectedItems(idx).ToString)
                Else
                    dgvFireEvacOutput.Rows.Add(lstFireEvac_AvailDev.SelectedItems(idx).ToString)
                    ' The device now also has an output role; if it is a trigger anywhere, it is
                    ' queued for removal from the available list.
                    If IsDeviceUsedForFireEvacInput(lstFireEvac_AvailDev.SelectedItems(idx).ToString) = True Then
                        MultiUserDev.Add(lstFireEvac_AvailDev.SelectedItems(idx).ToString)
                    End If
                End If
            Next
            If MultiUserDev.Count > 0 Then
                For j = 0 To MultiUserDev.Count - 1
                    ' Removal happens after the loop so the SelectedItems indexing stays valid.
                    lstFireEvac_AvailDev.Items.Remove(MultiUserDev(j).ToString)
                Next
            End If
            If AlreadyUsedDev.Count > 0 Then
                ' The first tag is trimmed and the rest are appended after ", ".
                DeviceInfo = AlreadyUsedDev(0).ToString.Trim
                For idx = 1 To AlreadyUsedDev.Count - 1
                    DeviceInfo = DeviceInfo & ", " & AlreadyUsedDev(idx).ToString
                Next
                txtMsg.Text = "The following device has already been used by 2 other fire evacuation group as the output device : " & DeviceInfo & vbCrLf & "These devices can only be use for the fire evacuation input device."
                pnlMsg.Visible = True
            End If
        Else
            ' The index of the single selected item is needed for RemoveAt below.
            Index = lstFireEvac_AvailDev.Items.IndexOf(lstFireEvac_AvailDev.SelectedItem.ToString)
            DevTag = lstFireEvac_AvailDev.Items(Index).ToString

            ' A device already in the output grid returns without any message.
            If DevAlreadySelected(DevTag, 1) = True Then Exit Sub
            If IsAlreadyOutputDevice(DevTag) = True Then
                txtMsg.Text = DevTag & " has already been used by 2 other fire evacuation group as the output device. This device can only be use for the fire evacuation input device."
                pnlMsg.Visible = True
            Else
                dgvFireEvacOutput.Rows.Add(DevTag)
                If IsDeviceUsedForFireEvacInput(DevTag) = True Then
                    ' A device that is also a trigger somewhere has no role left and leaves the
                    ' available list.
                    lstFireEvac_AvailDev.Items.RemoveAt(Index)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True when the device has no output slot left for the group being built, given that
    ''' each device may be an output in at most two groups. Outside edit mode, two or more rows mean
    ''' True. In edit mode a single row always leaves room. With two or more rows, the device is
    ''' allowed only if one of them is the edited group's own row. A failed query or an exception
    ''' returns the False default.
    ''' </summary>
    Private Function IsAlreadyOutputDevice(ByVal DeviceTag As String) As Boolean
        Dim result As Boolean = False
        Dim info() As String
        Dim DB As New clsDatabase
        Dim CmdStr As String = "SELECT FireEvacGroupConfig_Output.FireEvacGroupTag FROM FireEvacGroupConfig_Output " & _
                                "INNER JOIN Reader ON Reader.UnitNo = FireEvacGroupConfig_Output.DevOutput_UnitNo WHERE " & _
                                "(Reader.ReaderTag = '" & SqlText(DeviceTag) & "')"
        Dim ResultArr As New ArrayList

        Try
            DB.DBServer = DBPath

            If DB.ExecuteSQLQuery(CmdStr, ResultArr) Then
                If ResultArr.Count > 0 Then
                    'check whether group tag in the result set is equal to the current group tag
                    'if yes, then means this is the first time insertion; if no, already insert but just check on existing info
                    If CrtMode = "E" Then
                        info = Nothing
                        ' Example while editing A: rows A and B give False at the first row. Rows
                        ' B and C give True after both are checked.
                        If ResultArr.Count > 1 Then
                            For i As Integer = 0 To ResultArr.Count - 1
                                info = ResultArr(i).ToString.Split(CType("|", Char))
                                If info(0) = txtFireEvacGroupTag.Text Then
                                    result = False
                                    Exit For
                                Else
                                    result = True
                                End If
                            Next
                        Else
                            'device is used as output device once only; there is room for one more use as output
                            result = False
                        End If
                    Else
                        ' In create mode one existing row returns False, leaving room for this new
                        ' group as the second user.
                        If ResultArr.Count > 1 Then
                            result = True
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmFireEvac - IsAlreadyTriggeredDevice : " & ex.Message)
        Finally
            DB.Close()
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Checks whether a tag is already in the input grid (WhichList 0) or the output grid (any
    ''' other value). It compares column 0 with an exact, case-sensitive string comparison.
    ''' </summary>
    Private Function DevAlreadySelected(ByVal WhichDev As String, ByVal WhichList As Integer) As Boolean
        Dim Result As Boolean = False
        If WhichList = 0 Then
            With dgvFireEvacInput
                For Each Row As DataGridViewRow In dgvFireEvacInput.Rows
                    If Row.Cells(0).Value.ToString = WhichDev Then
                        Result = True
                        Exit For
                    End If
                Next
            End With
        Else
            With dgvFireEvacOutput
                For Each Row As DataGridViewRow In dgvFireEvacOutput.Rows
                    If Row.Cells(0).Value.ToString = WhichDev Then
                        Result = True
                        Exit For
                    End If
                Next
            End With
        End If
        Return Result
    End Function

    ''' <summary>
    ''' Removes the selected input rows and puts their tags back in the available list if they are
    ''' not already there. A single selection uses the current cell and current row. A multiple
    ''' selection collects the tags first and then removes the rows.
    ''' </summary>
    Private Sub RemoveDeviceFromTrigger()
        Dim TriggerDev As String = ""
        Dim SelCount As Integer = 0
        Dim idx As Integer

        If dgvFireEvacInput.SelectedRows.Count = 0 Then Exit Sub
        SelCount = dgvFireEvacInput.SelectedRows.Count
        If SelCount = 1 Then
            TriggerDev = dgvFireEvacInput.CurrentCell.Value.ToString
            ' The check is needed because most added devices stay in the available list, and
            ' adding them again would make duplicates.
            If DevStillInList(TriggerDev) = False Then
                lstFireEvac_AvailDev.Items.Add(TriggerDev)
            End If

            dgvFireEvacInput.Rows.Remove(dgvFireEvacInput.CurrentRow)
        Else
            ' Tags are read before any row is removed, because removing rows changes SelectedRows.
            For idx = 0 To SelCount - 1
                TriggerDev = dgvFireEvacInput.SelectedRows(idx).Cells(0).Value.ToString
                If DevStillInList(TriggerDev) = False Then
                    lstFireEvac_AvailDev.Items.Add(TriggerDev)
                End If
            Next
            ' Always removes SelectedRows(0) until none remain, which avoids indexing a collection
            ' that shrinks with every removal.
            While dgvFireEvacInput.SelectedRows.Count > 0
                dgvFireEvacInput.Rows.Remove(dgvFireEvacInput.SelectedRows(0))
            End While
        End If
    End Sub

    ''' <summary>
    ''' Same as RemoveDeviceFromTrigger, but for the output grid.
    ''' </summary>
    Private Sub RemoveDeviceFromOutput()
        Dim OutputDev As String = ""
        Dim SelCount As Integer = 0
        Dim idx As Integer

        If dgvFireEvacOutput.SelectedRows.Count = 0 Then Exit Sub
        SelCount = dgvFireEvacOutput.SelectedRows.Count
        If SelCount = 1 Then
            OutputDev = dgvFireEvacOutput.CurrentCell.Value.ToString
            ' Only returns the tag to the list if it is not already there.
            If DevStillInList(OutputDev) = False Then
                lstFireEvac_AvailDev.Items.Add(OutputDev)
            End If

            dgvFireEvacOutput.Rows.Remove(dgvFireEvacOutput.CurrentRow)
        Else
            For idx = 0 To SelCount - 1
                OutputDev = dgvFireEvacOutput.SelectedRows(idx).Cells(0).Value.ToString
                If DevStillInList(OutputDev) = False Then
                    lstFireEvac_AvailDev.Items.Add(OutputDev)
                End If
            Next

            ' Repeatedly removes the first selected row, so the shrinking collection is never
            ' indexed past its end.
            While dgvFireEvacOutput.SelectedRows.Count > 0
                dgvFireEvacOutput.Rows.Remove(dgvFireEvacOutput.SelectedRows(0))
            End While
        End If
    End Sub

    ''' <summary>
    ''' ListBox item IndexOf compares with Equals. The items are strings, so this is an exact match
    ''' on the tag.
    ''' </summary>
    Private Function DevStillInList(ByVal DeviceTag As String) As Boolean
        Dim result As Boolean = False
        If lstFireEvac_AvailDev.Items.IndexOf(DeviceTag) > -1 Then
            result = True
        End If
        Return result
    End Function

    ''' <summary>
    ''' Inserts one AuditTrail row by column position: an eight-digit yyyyMMdd date, a six-digit
    ''' HHmmss time, the user, the description, the machine name, the fixed form name and the
    ''' action. For example, 2:05:09 PM is stored as 140509. A failed insert shows a critical
    ''' message and logs the full SQL.
    ''' </summary>
    Private Sub AuditTrail(ByVal Desc As String, ByVal Action As String)
        Dim Result As New ArrayList
        Dim DB As New clsDatabase
        Dim CmdStr As String


        CmdStr = "INSERT INTO AuditTrail VALUES ('" & Now.ToString("yyyyMMdd") & "', '" & Now.ToString("HHmmss") & _
            "', '" & SqlText(User) & "', '" & SqlText(Desc) & "', '" & My.Computer.Name & "', 'frmFireEvac', '" & SqlText(Action) & "')"

        DB.DBServer = DBPath

        Try
            If DB.ExecuteSQLCommand(CmdStr) = False Then
                MsgBox("Unable to insert data into Audit Trail", MsgBoxStyle.Critical, "Fire Evacuation")
                LOG.WriteErrLog(0, "frmFireEvac - AuditTrail : Failed to insert info to AuditTrail table <" & CmdStr & ">")
                ' Exit Sub inside Try still runs Finally, so the connection is closed.
                Exit Sub
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmFireEvac - AuditTrail : " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Deletes a group in this order: save its input and output unit numbers, delete the input
    ''' rows, delete the output rows, then delete the group row. If a later delete fails, the saved
    ''' rows are reinserted so the group stays as it was. Both callers pass
    ''' txtFireEvacGroupTag.Text, so the saved rows (read by the text box value) and the deleted
    ''' rows (matched by the parameter) refer to the same group.
    ''' </summary>
    Private Function DeleteFireEvacGroup(ByVal FireEvacGroup As String) As Boolean
        Dim result As Boolean = True
        Dim DevUnitNoList As New ArrayList
        Dim DB As New clsDatabase
        Dim InputDev As New ArrayList
        Dim OutputDev As New ArrayList
        Dim CmdStr As String = ""
        Dim info() As String = Nothing
        Dim idx As Integer = 0

        DB.DBServer = DBPath
        Try
            'backup current fire evacuation group information
            CmdStr = "SELECT DevInput_UnitNo FROM FireEvacGroupConfig_Input WHERE FireEvacGroupTag = '" & SqlText(txtFireEvacGroupTag.Text) & "' ORDER BY DevInput_UnitNo"
            ' This copy of the input unit numbers is what the restore steps below reinsert.
            If DB.ExecuteSQLQuery(CmdStr, DevUnitNoList) = False Then
                MsgBox("Failed to retrieve Fire Evacuation Group Input devices from database", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
                Return False
            End If

            If DevUnitNoList.Count > 0 Then
                For idx = 0 To DevUnitNoList.Count - 1
                    info = DevUnitNoList(idx).ToString.Split(CType("|", Char))
                    InputDev.Add(info(0))
                Next
            End If

            ' The list is reused for the output query, so it is emptied first.
            DevUnitNoList.Clear()
            CmdStr = "SELECT DevOutput_UnitNo FROM FireEvacGroupConfig_Output WHERE FireEvacGroupTag = '" & SqlText(txtFireEvacGroupTag.Text) & "' ORDER BY DevOutput_UnitNo"
            If DB.ExecuteSQLQuery(CmdStr, DevUnitNoList) = False Then
                MsgBox("Failed to retrieve Fire Evacuation Group Output devices from database", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
                Return False
            End If

            If DevUnitNoList.Count > 0 Then
                For idx = 0 To DevUnitNoList.Count - 1
                    info = DevUnitNoList(idx).ToString.Split(CType("|", Char))
                    OutputDev.Add(info(0))
                Next
            End If

            ' Both device lists are now saved, so deletion can begin.
            DevUnitNoList.Clear()

            'delete fire evacuation group information from database
            CmdStr = "DELETE FROM FireEvacGroupConfig_Input WHERE FireEvacGroupTag = '" & SqlText(FireEvacGroup) & "'"
            ' Nothing has been deleted yet at this point, so returning False leaves the database
            ' unchanged.
            If DB.ExecuteSQLCommand(CmdStr) = False Then
                MsgBox("Failed to delete Fire Evacuation Group Input devices from the database. Delete will be stop.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
                Return False
            End If

            CmdStr = "DELETE FROM FireEvacGroupConfig_Output WHERE FireEvacGroupTag = '" & SqlText(FireEvacGroup) & "'"
            If DB.ExecuteSQLCommand(CmdStr) = False Then
                MsgBox("Failed to delete Fire Evacuation Group Input devices from the database. Delete will be stop after restoring input devices", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")

                'if failure occurs, then reinsert the removed data back into database
                For idx = 0 To InputDev.Count - 1
                    info = InputDev(idx).ToString.Split(CType("|", Char))
                    CmdStr = "INSERT INTO FireEvacGroupConfig_Input VALUES ('" & SqlText(FireEvacGroup) & "', '" & SqlText(info(0)) & "')"
                    If DB.ExecuteSQLCommand(CmdStr) = False Then
                        MsgBox("Failed to restore Fire Evacuation Input Devices, delete will be stop.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
                        Return False
                    End If
                Next
                ' Returns False even when the restore succeeded, because the delete did not
                ' complete.
                Return False
            End If

            ' The group row is deleted last, so a failure here requires restoring both device
            ' tables.
            CmdStr = "DELETE FROM FireEvacGroup WHERE FireEvacGroupTag = '" & SqlText(FireEvacGroup) & "'"
            If DB.ExecuteSQLCommand(CmdStr) = False Then
                MsgBox("Failed to delete Fire Evacuation Group Information. Delete will be stop after restoring both input and output devices for this Fire Evacuation Group", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")

                'if failure occurs, then reinsert the removed data back into database
                For idx = 0 To InputDev.Count - 1
                    info = InputDev(idx).ToString.Split(CType("|", Char))
                    CmdStr = "INSERT INTO FireEvacGroupConfig_Input VALUES ('" & SqlText(FireEvacGroup) & "', '" & SqlText(info(0)) & "')"
                    If DB.ExecuteSQLCommand(CmdStr) = False Then
                        MsgBox("Failed to restore Fire Evacuation Input Devices, delete will be stop.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
                        Return False
                    End If
                Next
                ' The outputs are reinserted after the inputs. A failure stops at once, leaving
                ' any rows restored so far in place.
                For idx = 0 To OutputDev.Count - 1
                    info = OutputDev(idx).ToString.Split(CType("|", Char))
                    CmdStr = "INSERT INTO FireEvacGroupConfig_Output VALUES ('" & SqlText(FireEvacGroup) & "', '" & SqlText(info(0)) & "')"
                    If DB.ExecuteSQLCommand(CmdStr) = False Then
                        MsgBox("Failed to restore Fire Evacuation Output Devices, delete will be stop.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
                        Return False
                    End If
                Next
                Return False
            End If

            ' Default mode means a user-requested delete. Edit mode means the first half of a
            ' save, so the audit text records the group as cleared for editing.
            If CrtMode = "D" Then
                AuditTrail("Fire Evacuation Group <" & FireEvacGroup & "> deleted", "Fire Evacuation Group Deleted")
            ElseIf CrtMode = "E" Then
                AuditTrail("Fire Evacuation Group <" & FireEvacGroup & "> clear for editting", "Fire Evacuation Group Modify")
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmFireEvac - IsAlreadyTriggeredDevice : " & ex.Message)
        Finally
            DB.Close()
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Returns True only when the query succeeds and finds a row with this exact tag. A failed
    ''' query or an exception returns False, so btnSaveGroup_Click goes on to save.
    ''' </summary>
    Private Function IsFireEvacGroupExists(ByVal FireEvacGroup As String) As Boolean
        Dim CmdStr As String = "SELECT FireEvacGroupTag FROM FireEvacGroup WHERE FireEvacGroupTag = '" & SqlText(FireEvacGroup) & "'"
        Dim Result As New ArrayList
        Dim GroupExists As Boolean = False
        Dim DB As New clsDatabase

        Try
            DB.DBServer = DBPath
            'IF return result has any record ie. the passed through FireEvacGroup aleady exists, return true
            If DB.ExecuteSQLQuery(CmdStr, Result) Then
                If Result.Count > 0 Then GroupExists = True
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmFireEvac - IsFireEvacGroupExists : " & ex.Message)
        Finally
            DB.Close()
        End Try

        Return GroupExists

    End Function

    ''' <summary>
    ''' Looks up a reader's UnitNo by tag and returns it trimmed. It returns an empty string when
    ''' the tag is not found or the query fails, and SaveFireEvacGroup inserts whatever it gets.
    ''' </summary>
    Private Function RetrieveDevUno(ByVal DevTag As String) As String
        Dim DevUno As String = ""
        Dim CmdStr As String = "SELECT UnitNo FROM Reader WHERE ReaderTag = '" & SqlText(DevTag) & "'"
        Dim DB As New clsDatabase
        Dim Result As New ArrayList
        Dim info() As String

        Try
            DB.DBServer = DBPath

            If DB.ExecuteSQLQuery(CmdStr, Result) Then
                If Result.Count > 0 Then
                    info = Result(0).ToString.Split(CType("|", Char))
                    DevUno = info(0).Trim
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmFireEvac - RetrieveDevUno : " & ex.Message)
        Finally
            DB.Close()
        End Try

        Return DevUno
    End Function

    ''' <summary>
    ''' Writes the grids to the database: input rows first, then output rows, and the group row
    ''' last, so the group row appears only after all device rows were written. Each device row
    ''' needs its own RetrieveDevUno query to turn the tag into a unit number. On a failure the
    ''' config rows already written under this tag are deleted and False is returned. The audit
    ''' entry is written only when the group row insert succeeds.
    ''' </summary>
    Private Function SaveFireEvacGroup() As Boolean
        Dim RetVal As Boolean = True
        Dim CmdStr As String = ""
        Dim CmdStr_Undo As String = ""
        Dim DB As New clsDatabase
        Dim idx As Integer = 0

        Try
            DB.DBServer = DBPath

            'insert into fire evacuation input device table
            For idx = 0 To dgvFireEvacInput.RowCount - 1
                ' Positional insert of (group tag, unit number).
                CmdStr = "INSERT INTO FireEvacGroupConfig_Input VALUES ('" & SqlText(txtFireEvacGroupTag.Text) & "', " & _
                            "'" & SqlText(RetrieveDevUno(dgvFireEvacInput.Rows(idx).Cells(0).Value.ToString)) & "')"
                If DB.ExecuteSQLCommand(CmdStr) = False Then
                    MsgBox("Failed to save input device <" & dgvFireEvacInput.Rows(idx).Cells(0).Value.ToString & "> to the database. Saving of Fire Evacuation Group <" & txtFireEvacGroupTag.Text & "> terminated", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
                    ' Deletes all input rows for this tag, including the ones inserted earlier in
                    ' this loop.
                    CmdStr_Undo = "DELETE FROM FireEvacGroupConfig_Input WHERE FireEvacGroupTag = '" & SqlText(txtFireEvacGroupTag.Text) & "'"
                    If DB.ExecuteSQLCommand(CmdStr_Undo) = False Then
                        LOG.WriteErrLog(0, "frmFireEvac - SaveFireEvacGroup : Failed to remove input device after create failure")
                    End If
                    RetVal = False
                    ' Exit Try jumps to Finally, skipping the output loop, the group row and the
                    ' audit entry.
                    Exit Try
                End If
            Next

            'insert into fire evacuation output device table
            For idx = 0 To dgvFireEvacOutput.RowCount - 1
                CmdStr = "INSERT INTO FireEvacGroupConfig_Output VALUES ('" & SqlText(txtFireEvacGroupTag.Text) & "', " & _
                            "'" & SqlText(RetrieveDevUno(dgvFireEvacOutput.Rows(idx).Cells(0).Value.ToString)) & "')"
                If DB.ExecuteSQLCommand(CmdStr) = False Then
                    MsgBox("Failed to save output device <" & dgvFireEvacOutput.Rows(idx).Cells(0).Value.ToString & "> to the database. Saving of Fire Evacuation Group <" & txtFireEvacGroupTag.Text & "> terminated", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
                    ' By this point every input row was written, so both tables are cleaned for
                    ' this tag.
                    CmdStr_Undo = "DELETE FROM FireEvacGroupConfig_Input WHERE FireEvacGroupTag = '" & SqlText(txtFireEvacGroupTag.Text) & "'"
                    If DB.ExecuteSQLCommand(CmdStr_Undo) = False Then
                        LOG.WriteErrLog(0, "frmFireEvac - SaveFireEvacGroup : Failed to remove input device after create failure")
                    End If
                    CmdStr_Undo = "DELETE FROM FireEvacGroupConfig_Output WHERE FireEvacGroupTag = '" & SqlText(txtFireEvacGroupTag.Text) & "'"
                    If DB.ExecuteSQLCommand(CmdStr_Undo) = False Then
                        LOG.WriteErrLog(0, "frmFireEvac - SaveFireEvacGroup : Failed to remove output device after create failure")
                    End If
                    RetVal = False
                    ' Leaves through Finally without writing the group row.
                    Exit Try
                End If
            Next

            'insert into fire evacuation group setup table
            CmdStr = "INSERT INTO FireEvacGroup VALUES ('" & SqlText(txtFireEvacGroupTag.Text) & "', '" & SqlText(txtFireEvacGroupDesc.Text) & "')"
            If DB.ExecuteSQLCommand(CmdStr) = False Then
                MsgBox("Failed to save Fire Evacuation Group <" & txtFireEvacGroupTag.Text & ">", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")

                ' Without a group row, the config rows just written would have no group, so they
                ' are deleted.
                CmdStr_Undo = "DELETE FROM FireEvacGroupConfig_Input WHERE FireEvacGroupTag = '" & SqlText(txtFireEvacGroupTag.Text) & "'"
                If DB.ExecuteSQLCommand(CmdStr_Undo) = False Then
                    LOG.WriteErrLog(0, "frmFireEvac - SaveFireEvacGroup : Failed to remove input device after create failure")
                End If

                CmdStr_Undo = "DELETE FROM FireEvacGroupConfig_Output WHERE FireEvacGroupTag = '" & SqlText(txtFireEvacGroupTag.Text) & "'"
                If DB.ExecuteSQLCommand(CmdStr_Undo) = False Then
                    LOG.WriteErrLog(0, "frmFireEvac - SaveFireEvacGroup : Failed to remove output device after create failure")
                End If
                RetVal = False
            Else
                ' The audit text depends on the mode: create records "created", edit records
                ' "updated".
                If CrtMode = "N" Then
                    AuditTrail("Fire Evacuation Group <" & txtFireEvacGroupTag.Text & "> created", "Fire Evacuation Group created")
                ElseIf CrtMode = "E" Then
                    AuditTrail("Fire Evacuation Group <" & txtFireEvacGroupTag.Text & "> updated", "Fire Evacuation Group updated")
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmFireEvac - SaveFireEvacGroup : " & ex.Message)
            ' Any exception, including one from RetrieveDevUno or a grid cell, makes the save
            ' report failure.
            RetVal = False
        Finally
            DB.Close()
        End Try

        Return RetVal
    End Function

    ''' <summary>
    ''' Sends the fixed command through the owner's delegate and then closes the form. SendCmd must
    ''' already be assigned.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        SendCmd("XCCRFE")
        Me.Close()
    End Sub

    Private Sub btnCreateGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateGroup.Click
        ' Create mode clears the fields and fills the available list.
        SetControls("N")
    End Sub

    Private Sub btnEditGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditGroup.Click
        ' An empty tag means no group is loaded, which happens when the tree has no groups.
        If txtFireEvacGroupTag.Text = "" Then
            MsgBox("There is no Fire Evacuation Group available to be editted. Please create a new group.", MsgBoxStyle.Information)
        Else
            SetControls("E")
        End If

    End Sub

    ''' <summary>
    ''' Nothing is written during create or edit until Save, so Cancel discards grid changes.
    ''' Default mode then reloads the tree and the first group from the database.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        'Remove all device information from listbox
        lstFireEvac_AvailDev.Items.Clear()
        'Restore fire evacuation main control screen back to default mode
        SetControls("D")
    End Sub

    Private Sub btnDevSelAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDevSelAll.Click
        'Select all devices from listbox to insert into target listbox
        Dim i As Integer
        ' On an empty list the upper bound is -1, and the loop does not run.
        For i = 0 To lstFireEvac_AvailDev.Items.Count - 1
            ' Selecting every item makes MoveDeviceToTrigger and MoveDeviceToOutput take their
            ' multi-selection path.
            Me.lstFireEvac_AvailDev.SetSelected(i, True)
        Next i
    End Sub

    Private Sub btnDevDeselAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDevDeselAll.Click
        'Clear all device selection from listbox
        Dim i As Integer

        For i = 0 To lstFireEvac_AvailDev.Items.Count - 1
            ' Loops over every index and clears its selection.
            Me.lstFireEvac_AvailDev.SetSelected(i, False)
        Next i
    End Sub

    Private Sub btnAddToTriggeredDev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddToTriggeredDev.Click
        ' Limits and duplicate checks are handled inside MoveDeviceToTrigger.
        MoveDeviceToTrigger()
    End Sub

    Private Sub btnMsgOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMsgOK.Click
        'close the message mode
        txtMsg.Text = ""
        ' Hides the panel that the move methods show with refused devices.
        pnlMsg.Visible = False
    End Sub

    Private Sub btnAddToOutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddToOutput.Click
        ' Limits and duplicate checks are handled inside MoveDeviceToOutput.
        MoveDeviceToOutput()
    End Sub

    Private Sub btnRemTriggerDev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemTriggerDev.Click
        ' Removes the selected input rows and returns their tags to the available list.
        RemoveDeviceFromTrigger()
    End Sub

    Private Sub btnRemoveFromOutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveFromOutput.Click
        ' Removes the selected output rows and returns their tags to the available list.
        RemoveDeviceFromOutput()
    End Sub

    Private Sub btnRemoveGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveGroup.Click
        ' Answering No leaves the database and form unchanged.
        If MsgBox("Delete Fire Evacuation Group <" & txtFireEvacGroupTag.Text & "> from database?", MsgBoxStyle.YesNo, "") = MsgBoxResult.No Then Exit Sub

        ' CrtMode is "D" here, so a successful delete is audited as a deletion.
        If DeleteFireEvacGroup(txtFireEvacGroupTag.Text) = False Then
            MsgBox("Failed to delete fire evacuation group <" & txtFireEvacGroupTag.Text & "> from database", MsgBoxStyle.Exclamation, "Fire Evacuation")
        End If

        ' Runs whether or not the delete succeeded, so the reloaded tree shows whether the group
        ' is still there.
        SetControls("D")
    End Sub

    ''' <summary>
    ''' Validates and then saves. Create mode checks for a non-blank tag, an unused tag and at least
    ''' one input and one output device before inserting. Every other mode is treated as edit: it
    ''' checks the device counts, deletes the stored group, then reinserts it from the grids.
    ''' </summary>
    Private Sub btnSaveGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveGroup.Click
        Dim infmsg As String = ""
        Dim infBstyle As MsgBoxStyle = MsgBoxStyle.OkOnly

        ' Save is enabled only in create and edit modes, so the Else branch handles edit.
        If CrtMode = "N" Then   'Under create new fire evacuation group mode, conduct checks before saving into database
            If txtFireEvacGroupTag.Text = "" Then
                MsgBox("Fire Evacuation Group Tag is blank. Please insert a tag for this group", MsgBoxStyle.Exclamation, "")
                txtFireEvacGroupTag.Focus()
                Exit Sub
            End If

            ' A new tag must not match an existing group, because SaveFireEvacGroup inserts rows
            ' without checking.
            If IsFireEvacGroupExists(txtFireEvacGroupTag.Text) = True Then
                MsgBox("There is a Fire Evacuation Group by that tag name already, please choose another or select edit to modify it", MsgBoxStyle.Exclamation, "")
                txtFireEvacGroupTag.Focus()
                txtFireEvacGroupTag.SelectAll()
                Exit Sub
            End If

            ' A group needs at least one trigger device.
            If dgvFireEvacInput.Rows.Count = 0 Then
                MsgBox("There must be at least one input devices selected. Please select one to continue", MsgBoxStyle.Exclamation, "")
                lstFireEvac_AvailDev.Focus()
                Exit Sub
            End If

            ' A group needs at least one output device.
            If dgvFireEvacOutput.Rows.Count = 0 Then
                MsgBox("There must be at least one output devices selected. Please select one to continue", MsgBoxStyle.Exclamation, "")
                lstFireEvac_AvailDev.Focus()
                Exit Sub
            End If

            ' Success and failure each set the text and style of the closing message box.
            If SaveFireEvacGroup() = True Then
                infmsg = "New fire evacuation group created successfully"
                infBstyle = MsgBoxStyle.Information
            Else
                infmsg = "New fire evacuation group failed to create"
                infBstyle = MsgBoxStyle.Exclamation

            End If
        Else    'Under edit existing fire evacuation group mode
            ' The same device-count rules apply when editing.
            If dgvFireEvacInput.Rows.Count = 0 Then
                MsgBox("There must be at least one input devices selected. Please select one to continue", MsgBoxStyle.Exclamation, "")
                lstFireEvac_AvailDev.Focus()
                Exit Sub
            End If

            If dgvFireEvacOutput.Rows.Count = 0 Then
                MsgBox("There must be at least one output devices selected. Please select one to continue", MsgBoxStyle.Exclamation, "")
                lstFireEvac_AvailDev.Focus()
                Exit Sub
            End If

            'Remove all fire evacuation group input and output configuration from database
            If DeleteFireEvacGroup(txtFireEvacGroupTag.Text) = False Then
                ' The group is not saved again, because its old rows could not be fully cleared.
                MsgBox("Failed to clear old fire group information from the database, unable to update the fire group information", MsgBoxStyle.Exclamation, "")
            Else
                'if delete is successful, then insert the newly selected input and output devices for the fire evacuation group into database
                If SaveFireEvacGroup() = True Then
                    infmsg = "Fire evacuation group updated successfully"
                    infBstyle = MsgBoxStyle.Information
                Else
                    infmsg = "Fire evacuation group failed to be updated"
                    infBstyle = MsgBoxStyle.Exclamation

                End If
            End If
        End If

        ' After the result is shown, default mode reloads the tree and selects its first group,
        ' which may not be the group just saved.
        MsgBox(infmsg, infBstyle, "")
        SetControls("D")
    End Sub

    Private Sub btnRemAllTrigDev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemAllTrigDev.Click
        ' Clears the whole input grid. Nothing is returned to the available list and nothing is
        ' written until Save.
        dgvFireEvacInput.Rows.Clear()
    End Sub

    Private Sub btnRemAllOutDev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemAllOutDev.Click
        ' Clears the whole output grid. The database changes only when Save runs.
        dgvFireEvacOutput.Rows.Clear()
    End Sub
End Class
