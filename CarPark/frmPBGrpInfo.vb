''' <summary>
''' Windows Forms editor for parking bay groups. Each group is a tag that links reader unit numbers
''' through rows in the CP_Bay_Group table. On load it caches the filtered readers as parallel tag
''' and unit lists, fills the tree with distinct group tags, and shows the selected group's reader
''' tags in the grid. SetControl switches between default ("D"), new ("N") and edit ("E") modes, and
''' CurMode records which save path to take. Grid edits stay in memory until Save: new mode inserts
''' each row, while edit mode deletes the group's rows and reinserts them. Both paths go through
''' SavePBInfo, which maps reader tags back to unit numbers through the cached lists.
''' </summary>
Public Class frmPBGrpInfo

    Public Delegate Sub SendCmdDelegate(ByVal str As String)

    Public SendCmd As SendCmdDelegate
    ''' <summary>
    ''' Shared error log written by every catch block and failed query in this form.
    ''' </summary>
    Private LOG As New clsLogs.clsLogs
    Public DBPath As String
    ''' <summary>
    ''' Grid row index of the last clicked cell. PopulatePBDataGrid and RemSelectedPBInfo clamp it
    ''' into the row range before using it as the current cell.
    ''' </summary>
    Private PBGrpCol As Integer
    ''' <summary>
    ''' Holds NewDev or EditDev while an add or edit is in progress. tsbtnSave_Click reads it to
    ''' choose between plain inserts and delete-then-reinsert.
    ''' </summary>
    Private CurMode As String
    Public PrioLow As String
    Public PrioMed As String
    Public PrioHgh As String
    ''' <summary>
    ''' Mode codes passed to SetControl. The event handlers pass the literals "N", "E" and "D", so
    ''' these values must keep matching those literals.
    ''' </summary>
    Private NewDev As String = "N"
    Private EditDev As String = "E"
    Private DefaultDev As String = "D"
    ''' <summary>
    ''' Parallel lists filled at the same index by LoadReaderTagList: ReaderTagList(i) is the tag of
    ''' the reader whose unit number is UnitNoList(i). Lookups use IndexOf on one list and Item on
    ''' the other.
    ''' </summary>
    Private ReaderTagList As New ArrayList
    Private UnitNoList As New ArrayList
    Private ControllerList As New ArrayList
    Public QueryCtrlType_CP As String
    Public QueryCtrltype_MF As String
    Private FrmTitle As String = "MAIS 2 Client"

    Private Sub frmPBGrpInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The reader lists must be filled before anything maps unit numbers to tags.
        ' LoadGrpTagInfo then selects the first node, which raises AfterSelect and fills the grid.
        LoadReaderTagList()
        LoadGrpTagInfo()
        Call SetControl("D")
    End Sub

    Private Sub tvPBGrpTag_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvPBGrpTag.AfterSelect
        ' Each tree selection reloads the grid from the database, dropping any unsaved rows.
        Call PopulatePBDataGrid(tvPBGrpTag.SelectedNode.Text.Trim)
        Call SetControl("D")
    End Sub

    Private Sub dgvPBInfo_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPBInfo.CellClick
        If dgvPBInfo.RowCount > 0 Then
            PBGrpCol = dgvPBInfo.CurrentCell.RowIndex
            ' txtGrpTag is enabled only in new mode. Skipping LoadPBInfo there keeps it from
            ' overwriting the tag the user is typing with the selected node's text.
            If Not txtGrpTag.Enabled Then Call LoadPBInfo()
        End If
    End Sub

    Private Sub tsbtnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnNew.Click
        ' Blanks the tag and device inputs. SetControl("N") then clears the grid columns so the
        ' new group starts with no rows.
        txtGrpTag.Text = ""
        cboDevice.Text = ""
        Call SetControl("N")
    End Sub

    Private Sub tsbtnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnEdit.Click
        ' The group named "Default" is protected here and in tsbtnDelete_Click. The match is
        ' case-sensitive after trimming.
        If tvPBGrpTag.SelectedNode IsNot Nothing AndAlso tvPBGrpTag.SelectedNode.Text.Trim = "Default" Then
            MsgBox("The Default parking bay group tag  cannot be edited.", MsgBoxStyle.Critical, FrmTitle)
        Else
            If tvPBGrpTag.Nodes.Count = 0 Then
                MsgBox("There is nothing to be edited", , FrmTitle)
            Else
                Call SetControl("E")
            End If
        End If

    End Sub

    Private Sub tsbtnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnDelete.Click
        If tvPBGrpTag.SelectedNode IsNot Nothing AndAlso tvPBGrpTag.SelectedNode.Text.Trim = "Default" Then
            MsgBox("The Default parking bay group tag  cannot be deleted.", MsgBoxStyle.Critical, FrmTitle)
        Else
            If tvPBGrpTag.Nodes.Count = 0 Then
                MsgBox("There is nothing to be deleted", , FrmTitle)
            Else
                If MsgBox("This group of parking bay will be deleted permenantly. Continue to process?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, FrmTitle) = MsgBoxResult.Yes Then
                    ' DelGrpPBInfo also refreshes the grid for the removed tag, which now returns
                    ' no rows. LoadGrpTagInfo then rebuilds the tree and reselects its first node.
                    Call DelGrpPBInfo(tvPBGrpTag.SelectedNode.Text.Trim)
                    Call LoadGrpTagInfo()
                    Call SetControl("D")
                End If

            End If
        End If

    End Sub

    Private Sub tsbtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnCancel.Click
        If MsgBox("Cancel without saved. Continue to process?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, FrmTitle) = MsgBoxResult.Yes Then
            If tvPBGrpTag.Nodes.Count > 0 Then
                ' Discards in-memory grid edits by reloading the selected group's rows from the
                ' database.
                Call PopulatePBDataGrid(tvPBGrpTag.SelectedNode.Text)
            Else
                Call ClearTextBox()
            End If
            Call SetControl("D")
        End If

    End Sub

    Private Sub tsbtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnSave.Click
        Dim i As Integer

        ' A group is saved only with at least one device row. An empty group would leave no
        ' CP_Bay_Group rows, so its tag would disappear from the tree.
        If (CurMode = EditDev Or CurMode = NewDev) And dgvPBInfo.RowCount = 0 Then
            MsgBox("Please add at least 1 device to the group.", MsgBoxStyle.Exclamation, FrmTitle)
            Return
        End If

        If CurMode = NewDev Then
            ' The duplicate check trims and upper-cases both sides. For example, a typed "levela "
            ' matches an existing node "LevelA", and the save is refused.
            For i = 0 To tvPBGrpTag.Nodes.Count - 1
                If txtGrpTag.Text.Trim.ToUpper = tvPBGrpTag.Nodes(i).Text.Trim.ToUpper Then
                    MsgBox("The current group tag is already existed.", MsgBoxStyle.Critical, FrmTitle)
                    txtGrpTag.Enabled = True
                    txtGrpTag.Focus()
                    txtGrpTag.SelectAll()
                    Exit Sub
                End If
            Next i
        End If
        ' Writes the grid to the database, then reloads the tree so a new tag appears. The reload
        ' also reselects the first group.
        Call CurrentMode(CurMode)
        Call LoadGrpTagInfo()
        Call SetControl("D")

    End Sub

    Private Sub tsbtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnClose.Click
        ' Dispose follows Close so the form's controls are released at once.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnAddDev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddDev.Click
        Call AddSelectedPBInfo()
    End Sub

    Private Sub btnDelDev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelDev.Click
        Call RemSelectedPBInfo()
    End Sub

    Private Sub btnChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChange.Click
        Call ChgSelectedPBInfo()
    End Sub

    Private Sub SetControl(ByVal mode As String)
        Select Case mode
            Case NewDev
                tvPBGrpTag.Enabled = False
                tsbtnNew.Enabled = False
                tsbtnEdit.Enabled = False
                tsbtnDelete.Enabled = False
                tsbtnClose.Enabled = False
                tsbtnReport.Enabled = False
                tsbtnCancel.Enabled = True
                tsbtnSave.Enabled = True
                txtGrpTag.Enabled = True
                cboDevice.Enabled = True
                ' Removing the columns also removes every row. AddSelectedPBInfo re-adds the
                ' single "Device Tag" column when the first device is added.
                dgvPBInfo.Columns.Clear()
                tvPBGrpTag.Enabled = False
                lblAddDel.Visible = True
                btnAddDev.Visible = True
                btnDelDev.Visible = True
                btnChange.Visible = True
                lblDevice.Visible = True
                cboDevice.Visible = True
                ' Refills the device list with readers not yet in any group, so the user can only
                ' pick unassigned units.
                LoadComboBoxDevice()
                CurMode = NewDev
                txtGrpTag.Focus()

            Case EditDev
                tvPBGrpTag.Enabled = False
                tsbtnNew.Enabled = False
                tsbtnEdit.Enabled = False
                tsbtnDelete.Enabled = False
                tsbtnClose.Enabled = False
                tsbtnReport.Enabled = False
                tsbtnSave.Enabled = True
                tsbtnCancel.Enabled = True
                ' In edit mode the tag stays locked. GetInfo_DgvCol uses the tag text as the key
                ' to delete and reinsert the group's rows.
                txtGrpTag.Enabled = False
                cboDevice.Enabled = True
                dgvPBInfo.Enabled = True
                lblAddDel.Visible = True
                btnAddDev.Visible = True
                btnDelDev.Visible = True
                btnChange.Visible = True
                lblDevice.Visible = True
                cboDevice.Visible = True
                ' The combo box lists only readers not assigned to any group, including the group
                ' being edited. Its current members appear only in the grid.
                LoadComboBoxDevice()
                CurMode = EditDev

            Case DefaultDev
                tvPBGrpTag.Enabled = True
                tsbtnNew.Enabled = True
                tsbtnEdit.Enabled = True
                tsbtnDelete.Enabled = True
                tsbtnClose.Enabled = True
                tsbtnReport.Enabled = True
                tsbtnSave.Enabled = False
                tsbtnCancel.Enabled = False
                txtGrpTag.Enabled = False
                ' Default mode hides and disables the add, remove and change controls, so the grid
                ' is view-only until New or Edit is pressed.
                cboDevice.Enabled = False
                dgvPBInfo.Enabled = True
                tvPBGrpTag.Enabled = True
                lblAddDel.Visible = False
                btnAddDev.Visible = False
                btnDelDev.Visible = False
                btnChange.Visible = False
                lblDevice.Visible = False
                cboDevice.Visible = False

        End Select

    End Sub

    ''' <summary>
    ''' Reloads the group tree from the distinct tags in CP_Bay_Group.
    ''' </summary>
    Private Sub LoadGrpTagInfo()
        Dim clsDB As New clsDB.clsDatabase
        Dim SQLstr As String
        Dim results As New ArrayList
        Dim Info() As String
        Dim i As Integer

        SQLstr = "SELECT DISTINCT DevGrpTag FROM CP_Bay_Group"

        clsDB.DBServer = DBPath

        Try
            ' The tree is cleared before the query, so a failed query leaves an empty tree
            ' rather than stale groups.
            tvPBGrpTag.Nodes.Clear()

            If clsDB.ExecuteSQLQuery(SQLstr, results) = False Then
                MsgBox("Unable to retrieve parking bay group tag from database.", vbOKOnly + vbCritical, FrmTitle)
                LOG.WriteErrLog(0, "frmPBGrpInfo - LoadGrpTagInfo : Failed to retrieve info from CP_Bay_Group table <" & SQLstr & ">")
                Exit Sub
            End If

            If results.Count > 0 Then
                For i = 0 To results.Count - 1
                    Info = Split(results.Item(i), "|")
                    ' ExecuteSQLQuery returns each row as one string with "|" between columns.
                    ' Element 0 is the DevGrpTag value.
                    tvPBGrpTag.Nodes.Add(Info(0))
                Next
            End If

            If tvPBGrpTag.Nodes.Count > 0 Then
                ' Setting SelectedNode raises AfterSelect, so the first group's grid is loaded as
                ' a side effect.
                tvPBGrpTag.SelectedNode = tvPBGrpTag.Nodes.Item(0)
            Else
                Call ClearTextBox()
            End If


        Catch ex As Exception
            LOG.WriteErrLog(0, "frmPBGrpInfo - LoadGrpTagInfo : " & ex.Message)

        Finally
            clsDB.Close()

        End Try

    End Sub

    Private Sub PopulatePBDataGrid(ByVal GrpTag As String)
        Dim clsdb As New clsDB.clsDatabase
        Dim results As New ArrayList
        Dim SQLstr As String
        Dim Info() As String
        Dim Index As Integer


        ' Joins group rows to Reader so the grid shows reader tags rather than unit numbers.
        ' Quotes in the tag are doubled for the SQL literal.
        SQLstr = "SELECT Reader.ReaderTag AS [Device Tag] FROM CP_Bay_Group INNER JOIN Reader ON CP_Bay_Group.DevUnitNo = Reader.UnitNo WHERE DevGrpTag = '" & Replace(GrpTag, "'", "''") & "'"

        clsdb.DBServer = DBPath

        Try
            ' Only rows are cleared here. The column is kept, or created below if new mode removed
            ' it.
            dgvPBInfo.Rows.Clear()

            If dgvPBInfo.ColumnCount < 1 Then
                dgvPBInfo.Columns.Add("DeviceTag", "Device Tag")
            End If

            If clsdb.ExecuteSQLQuery(SQLstr, results) = False Then
                MsgBox("Unable to retrieve parking bay info from database.", vbOKOnly + vbCritical, FrmTitle)
                LOG.WriteErrLog(0, "frmPBGrpInfo - PopulatePBDataGrid : Failed to retrieve info from CP_Bay_Group table <" & SQLstr & ">")
                Exit Sub
            End If

            If results.Count > 0 Then
                For Index = 0 To results.Count - 1
                    Info = Split(results.Item(Index), "|")
                    dgvPBInfo.Rows.Add(Info(0))
                Next Index
            End If

            If dgvPBInfo.RowCount > 0 Then
                ' Clamps the remembered row into range. For example, with PBGrpCol = 5 and three
                ' rows it becomes 2, and a negative value becomes 0.
                If PBGrpCol >= dgvPBInfo.RowCount Then
                    PBGrpCol = dgvPBInfo.RowCount - 1
                ElseIf PBGrpCol < 0 Then
                    PBGrpCol = 0
                End If
                dgvPBInfo.CurrentCell = dgvPBInfo.Item(0, PBGrpCol)
            End If
            ' Refreshes the tag text box and the total count whether or not the group returned
            ' rows.
            Call LoadPBInfo()

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmPBGrpInfo - PopulatePBDataGrid : " & ex.Message)

        Finally
            clsdb.Close()

        End Try

    End Sub

    Private Sub LoadComboBoxDevice()
        Dim clsDB As New clsDB.clsDatabase
        Dim results As New ArrayList
        Dim Info() As String
        Dim Index As Integer
        Dim SQLStr As String

        ' QueryCtrltype_MF is appended straight after "FROM Reader", so it must begin the WHERE
        ' clause; QueryCtrlType_CP is joined to it with AND. EXCEPT removes every unit number
        ' already present in CP_Bay_Group.
        SQLStr = "SELECT UnitNo FROM Reader " & QueryCtrltype_MF & " AND " & QueryCtrlType_CP & " " & _
        " EXCEPT (SELECT DevUnitNo FROM CP_Bay_Group) "

        clsDB.DBServer = DBPath

        Try
            cboDevice.Items.Clear()

            If clsDB.ExecuteSQLQuery(SQLStr, results) = False Then
                MsgBox("Unable to retrieve UnitNo from database.", vbOKOnly + vbCritical, FrmTitle)
                LOG.WriteErrLog(0, "frmPBGrpInfo - LoadComboboxDevice : Failed to retrieve info from Reader table <" & SQLStr & ">")
                Exit Sub
            End If

            If results.Count > 0 Then
                For Index = 0 To results.Count - 1
                    Info = Split(results.Item(Index), "|")
                    ' Turns each returned unit number into its reader tag through the parallel
                    ' lists. This relies on the same filter having loaded that unit in
                    ' LoadReaderTagList.
                    cboDevice.Items.Add(ReaderTagList.Item(UnitNoList.IndexOf(Info(0))))
                Next Index
            End If

            If cboDevice.Items.Count > 0 Then
                cboDevice.SelectedIndex = 0
            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmPBGrpInfo() - LoadComboBoxDevice() " & ex.Message)

        Finally
            clsDB.Close()

        End Try

    End Sub

    Private Sub LoadPBInfo()

        If tvPBGrpTag.Nodes.Count > 0 Then
            ' The tag shown is the tree's selected node, not the grid row. Grid clicks therefore
            ' only reset the device choice and the total.
            txtGrpTag.Text = tvPBGrpTag.SelectedNode.Text

            If cboDevice.Items.Count > 0 Then
                cboDevice.SelectedIndex = 0
            End If
            Call TotalDevInUsed()
        End If

    End Sub

    Private Sub TotalDevInUsed()
        Dim clsDB As New clsDB.clsDatabase
        Dim SQLstr As String
        Dim results As New ArrayList

        ' No WHERE clause: the total counts CP_Bay_Group rows across all groups, not just the
        ' selected one.
        SQLstr = "SELECT DevUnitNo FROM CP_Bay_Group"

        clsDB.DBServer = DBPath

        Try
            If clsDB.ExecuteSQLQuery(SQLstr, results) = False Then
                MsgBox("Unable to count the total device(s) in used from database.", vbOKOnly + vbCritical, FrmTitle)
                LOG.WriteErrLog(0, "frmPBGrpInfo - TotalDevInUsed : Failed to retrieve info from CP_Bay_Group table <" & SQLstr & ">")
                Exit Sub
            End If
            ' The count of returned rows, one per assigned unit, is shown as text.
            txtTotalDev.Text = results.Count

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmPBGrpInfo - TotalDevInUsed : " & ex.Message)

        Finally
            clsDB.Close()

        End Try

    End Sub

    Private Sub CurrentMode(ByVal CurMode As String)
        Dim RowCounter As Integer

        Select Case CurMode

            Case NewDev

                'Save All Data in DataGrid View
                For RowCounter = 0 To dgvPBInfo.RowCount - 1
                    ' Each grid cell holds a reader tag, and SavePBInfo converts it to a unit
                    ' number before inserting.
                    Call SavePBInfo(txtGrpTag.Text.Trim, dgvPBInfo.Rows.Item(RowCounter).Cells(0).Value)
                Next RowCounter


            Case EditDev

                Call GetInfo_DgvCol()

        End Select
    End Sub

    Private Sub GetInfo_DgvCol()
        Dim clsdb As New clsDB.clsDatabase
        Dim SQLStr As String
        Dim RowCounter As Integer
        Dim ReaderTag As String

        ' Edit saves by replacing the whole group: every row for the tag is deleted first, then
        ' each grid row is reinserted. Units removed from the grid are therefore dropped from the
        ' group.
        SQLStr = "DELETE FROM CP_Bay_Group WHERE DevGrpTag = '" & Replace(txtGrpTag.Text.Trim, "'", "''") & "'"
        clsdb.DBServer = DBPath

        Try
            Call clsdb.ExecuteSQLCommand(SQLStr)
            ' This connection is closed before the loop because each SavePBInfo call opens and
            ' closes its own connection.
            Call clsdb.Close()

            For RowCounter = 0 To dgvPBInfo.RowCount - 1
                ReaderTag = dgvPBInfo.Rows.Item(RowCounter).Cells(0).Value
                Call SavePBInfo(txtGrpTag.Text.Trim, ReaderTag)
                ' Lets the form repaint between inserts when the group is large.
                Application.DoEvents()
            Next RowCounter

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmPBSetup - GetDelInfo_DgvCol : " & ex.Message)
        End Try

    End Sub

    Private Sub SavePBInfo(ByVal GrpTag As String, ByVal ReaderTag As String)
        Dim clsDB As clsDB.clsDatabase
        Dim SQLstr As String
        Dim ReaderUnitNo As String

        ' Reverse lookup: ReaderTag's index in ReaderTagList selects the unit number at the same
        ' index in UnitNoList. This runs before the Try block.
        ReaderUnitNo = UnitNoList.Item(ReaderTagList.IndexOf(ReaderTag))

        clsDB = New clsDB.clsDatabase

        ' The insert runs only when the unit is in no group. For example, if unit U7 already
        ' belongs to group B, saving it under group A inserts nothing and reports no error. Edit
        ' mode deletes the group's own rows first, so its units pass this check.
        SQLstr = "IF (SELECT COUNT(*) FROM CP_Bay_Group WHERE DevUnitNo = '" & Replace(ReaderUnitNo.Trim, "'", "''") & "')=0" & _
                    " BEGIN INSERT INTO CP_Bay_Group VALUES ('" & Replace(GrpTag.Trim, "'", "''") & "', '" & Replace(ReaderUnitNo.Trim, "'", "''") & "') END"

        clsDB.DBServer = DBPath

        Try
            If clsDB.ExecuteSQLCommand(SQLstr) = False Then
                MsgBox("Unable to save data to database.", vbOKOnly + vbCritical, FrmTitle)
                LOG.WriteErrLog(0, "frmPBGrpInfo - SavePBInfo : Failed to insert info to CP_Bay_Group table <" & SQLstr & ">")
                Exit Sub
            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmPBSetup - SavePBInfo : " & ex.Message)

        Finally
            clsDB.Close()

        End Try

    End Sub

    Private Sub DelGrpPBInfo(ByVal GrpTag As String)
        Dim clsDB As clsDB.clsDatabase
        Dim SQLstr As String

        clsDB = New clsDB.clsDatabase

        SQLstr = "DELETE FROM CP_Bay_Group WHERE DevGrpTag = '" & Replace(GrpTag.Trim, "'", "''") & "'"

        clsDB.DBServer = DBPath

        Try
            If clsDB.ExecuteSQLCommand(SQLstr) = False Then
                MsgBox("Unable to delete data from database.", vbOKOnly + vbCritical, FrmTitle)
                LOG.WriteErrLog(0, "frmPBGrpInfo - DelGrpPBInfo : Failed to delete info from CP_Bay_Group table <" & SQLstr & ">")
                Exit Sub
            End If

            ' Clears the grid before repopulating it for the selected node, whose rows were just
            ' deleted.
            dgvPBInfo.Rows.Clear()
            Call PopulatePBDataGrid(tvPBGrpTag.SelectedNode.Text.Trim)

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmPBSetup - DelGrpPBInfo : " & ex.Message)

        Finally
            clsDB.Close()

        End Try

    End Sub

    Private Sub DelSelectedPBInfo(ByVal UnitNo As String)
        Dim clsDB As clsDB.clsDatabase
        Dim SQLstr As String
        Dim results As New ArrayList

        clsDB = New clsDB.clsDatabase

        SQLstr = "DELETE FROM CP_Bay_Group WHERE DevUnitNo <> '" & Replace(UnitNo.Trim, "'", "''") & "'"

        clsDB.DBServer = DBPath

        Try
            If clsDB.ExecuteSQLQuery(SQLstr, results) = False Then
                MsgBox("Unable to delete data from database.", vbOKOnly + vbCritical, FrmTitle)
                LOG.WriteErrLog(0, "frmPBGrpInfo - DelSelectPBInfo : Failed to delete info from CP_Bay_Group table <" & SQLstr & ">")
                Exit Sub
            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmPBSetup - DelSelectedPBInfo : " & ex.Message)


        End Try

    End Sub

    Private Sub AddSelectedPBInfo()
        Dim Found As Boolean
        Dim RowCounter As Integer

        Try
            'User not enable to add data if the devices's group tag is empty
            If txtGrpTag.Text = Nothing Then
                MsgBox("The group tag cannot be blank.", MsgBoxStyle.Critical, FrmTitle)
                txtGrpTag.Focus()
                Exit Sub
            End If

            'User not enable to add data if the device's unit no has not selected yet
            If cboDevice.Text = Nothing Then
                MsgBox("Please select a device.", MsgBoxStyle.Critical, FrmTitle)
                cboDevice.Focus()
                Exit Sub
            End If

            ' New mode removes all grid columns, so the column is recreated before the first row
            ' is added.
            If dgvPBInfo.ColumnCount < 1 Then
                dgvPBInfo.Columns.Add("DeviceTag", "Device Tag")
            End If

            'Checking the current selected unit no has be added to the table before
            If dgvPBInfo.RowCount > 0 Then

                For RowCounter = 0 To dgvPBInfo.RowCount - 1
                    ' The combo box text is compared exactly with each grid cell, so the same
                    ' reader cannot be added twice.
                    If cboDevice.Text = dgvPBInfo.Rows.Item(RowCounter).Cells(0).Value Then
                        Found = True
                        Exit For
                    End If
                Next RowCounter

            Else
                Found = False

            End If

            'the current selected unit no has not added before, then add it
            If Found = False Then
                dgvPBInfo.Rows.Add(cboDevice.Text.Trim)
                'Remove the added unity no from combobox device item
                cboDevice.Items.Remove(cboDevice.Text)

                If cboDevice.Items.Count > 0 Then
                    cboDevice.SelectedIndex = 0
                End If

            End If

            ' Assigning Nothing to a Boolean sets it to False.
            Found = Nothing

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmPBSetup - AddSelectedPBInfo : " & ex.Message)

        End Try

    End Sub

    Private Sub RemSelectedPBInfo()
        Dim ReaderTag As String

        Try
            If dgvPBInfo.RowCount <> 0 Then
                ReaderTag = Trim(dgvPBInfo.CurrentRow.Cells(0).Value)
                'Only able to transfer the unit no backto the combobox if is not empty
                'Add the unitno energy back into combobox device item
                If ReaderTag <> "" Then
                    ' The removed reader goes back into the combo box so it can be added again
                    ' before saving. The database is only changed on Save.
                    cboDevice.Items.Add(ReaderTag)
                    'Remove the unit no from datagridview
                    'The unit no is exiting from the datagridview
                    dgvPBInfo.Rows.Remove(dgvPBInfo.CurrentRow)

                    'When deleting the last row of the table, the next current cell will be undifine, so need to specifie the new current cell.
                    If PBGrpCol >= dgvPBInfo.RowCount Then
                        ' Example: with three rows and PBGrpCol = 2, removing a row leaves two
                        ' rows, so PBGrpCol becomes 1 and the new last row becomes current.
                        PBGrpCol = dgvPBInfo.RowCount - 1
                    End If

                    dgvPBInfo.CurrentCell = dgvPBInfo.Item(0, PBGrpCol)

                    ' Shows the newly current row's tag in the combo box text.
                    cboDevice.Text = dgvPBInfo.CurrentRow.Cells(0).Value
                End If

            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmPBSetup - RemSelectedPBInfo : " & ex.Message)

        End Try

    End Sub

    Private Sub ChgSelectedPBInfo()
        Dim i As Integer
        Dim ReaderTag As String

        Try
            'Checking the current selected unit no has be added to the table before.
            For i = 0 To dgvPBInfo.RowCount - 1
                ' A swap is refused if the chosen reader is already in the grid.
                If cboDevice.Text = dgvPBInfo.Rows.Item(i).Cells(0).Value Then
                    MsgBox("There current unit number '" & cboDevice.Text & "' has been used.", MsgBoxStyle.Critical, FrmTitle)
                    Exit Sub
                End If
            Next i

            'If the datagridview has row.
            If dgvPBInfo.RowCount <> 0 Then
                ReaderTag = Trim(dgvPBInfo.CurrentRow.Cells(0).Value)
                'Only able to transfer the unit no backto the combobox if is not empty.
                If cboDevice.Text.Trim <> "" Then
                    'Add the unitno energy back into combobox device item.
                    cboDevice.Items.Add(ReaderTag)
                    'Replace the unit no from datagridview.
                    'The unit no is exiting from the datagridview.
                    dgvPBInfo.CurrentRow.Cells(0).Value = cboDevice.Text.Trim
                    'Remove the new unit no from combobox device item
                    cboDevice.Items.Remove(dgvPBInfo.CurrentRow.Cells(0).Value)
                Else
                    MsgBox("Please select a device.", MsgBoxStyle.Critical, FrmTitle)

                End If
            End If

            If cboDevice.Items.Count > 0 Then
                cboDevice.SelectedIndex = 0
            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmPBSetup - ChgSelectedPBInfo : " & ex.Message)

        End Try

    End Sub

    Private Sub LoadReaderTagList()
        Dim clsdb As New clsDB.clsDatabase
        Dim SQLstring As String
        Dim results As New ArrayList
        Dim Info() As String
        Dim Index As Integer

        ' Uses the same Reader filter as LoadComboBoxDevice, so every unit number offered there
        ' has a matching entry in the parallel lists.
        SQLstring = "SELECT ReaderTag, UnitNo, ControllerType FROM Reader " & QueryCtrltype_MF & " AND  " & _
                    QueryCtrlType_CP

        clsdb.DBServer = DBPath

        Try
            If clsdb.ExecuteSQLQuery(SQLstring, results) = False Then
                MsgBox("Unable to load reader unit no", vbOKOnly, FrmTitle)
                LOG.WriteErrLog(0, "frmPBGrpInfo - LoadReaderTagList : Failed to retrieve info from Reader table <" & SQLstring & ">")
                Exit Sub
            End If

            If results.Count > 0 Then
                For Index = 0 To results.Count - 1
                    Info = Split(results.Item(Index), "|")
                    ' Columns 0, 1 and 2 of each "|"-joined row are the reader tag, unit number
                    ' and controller type, added at the same index in all three lists.
                    ReaderTagList.Add(Info(0))
                    UnitNoList.Add(Info(1))
                    ControllerList.Add(Info(2))
                Next Index
            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmPBSetup - LoadReaderTagList : " & ex.Message)

        Finally
            clsdb.Close()

        End Try

    End Sub

    Private Sub ClearTextBox()
        txtGrpTag.Clear()
        ' Resets the total to "0" together with the tag when no group exists to show.
        txtTotalDev.Text = "0"
    End Sub

    Private Sub txtBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGrpTag.KeyPress
        ' Blocks "|" because result rows are split on it, so a tag containing it would be cut at
        ' Info(0). Blocks the single quote, which SQL string literals use as their delimiter.
        If e.KeyChar = "|" Or e.KeyChar = "'" Then
            e.Handled = True
        End If
    End Sub

End Class
