''' <summary>
''' Maintains global anti-passback groups: named sets of reader devices stored as rows of the
''' AntiPassback table, each row holding up to eight door unit numbers with an In and an Out type
''' code per door. SetControl moves the form between display, new and edit modes. Display mode fills
''' the tree from the table, and selecting a node loads that group's devices into the grid through
''' LoadGAPBGroup. Saving converts the grid rows back into unit numbers and IN/OUT codes and writes
''' an INSERT or an UPDATE, chosen by CurrentMode, then returns to display mode. Queries go through
''' one shared database object pointed at DBPath on load, and their rows come back as fields joined
''' with "|". Each successful save or delete is also written to the audit trail.
''' </summary>
Public Class frmGAPB

    Public DBPath As String
    Public User As String
    Public SelCarParkRdr As New ArrayList
    ''' <summary>
    ''' Chooses which reader controller types are offered and how In/Out clicks behave; "Door", "CP"
    ''' and "Door_CP" are the values acted on, and GetGroupMode overwrites it from the loaded
    ''' group's first device.
    ''' </summary>
    Public Mode As String
    ''' <summary>
    ''' Row count for a new group's grid, passed to CreateRows once the new-group dialog returns OK.
    ''' </summary>
    Public Number As Integer
    ''' <summary>
    ''' Highest slot index of a group; SaveGAPB pads its lists up to this index, so 7 yields the
    ''' eight Door/InType/OutType slots the statements write.
    ''' </summary>
    Public MaxDev As Integer = 7
    ''' <summary>
    ''' Shared database object whose server is set from DBPath in the Load handler, so no query
    ''' through it may run before the form loads.
    ''' </summary>
    Private SQL As New clsDB.clsDatabase
    Private LOG As New clsLogs.clsLogs
    ''' <summary>
    ''' Mode last passed to SetControl ("N", "E" or "D"). SaveGAPB reads it to choose between INSERT
    ''' and UPDATE, and IsDevUsed reads it to decide whether to exclude the group being edited.
    ''' </summary>
    Private CurrentMode As Char
    Private InColor As Color = Color.Aqua
    Private OutColor As Color = Color.LightSeaGreen
    ''' <summary>
    ''' List of codes checked in display mode; New, Edit and Delete are enabled only when "GAP10",
    ''' "GAP20" and "GAP30" respectively are present.
    ''' </summary>
    Public GAPB As ArrayList
    ''' <summary>
    ''' SQL fragments spliced into Reader queries. The _MF value follows "FROM Reader " and is
    ''' followed by " AND ", so it must open the WHERE clause, while _D and _CP are conditions
    ''' appended after it.
    ''' </summary>
    Public QueryCtrlType_D As String
    Public QueryCtrlType_CP As String
    Public QueryCtrlType_MF As String
    Public CStaff As String
    Public arrModule As New ArrayList
    Private FrmTitle As String = "MAIS 2 Client"


    Private Sub btnGAPB_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub btnGAPB_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub btnGAPB_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub btnGAPB_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub


    Private Sub btnGAPB_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub btnGAPB_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a quoted SQL literal; for example a'b
    ''' becomes a''b.
    ''' </summary>
    Private Function SqlStr(ByVal Value As String) As String
        Return Replace(Value, "'", "''")
    End Function

    ''' <summary>
    ''' Rebuilds the grid with val rows labelled "Device 1" onward, each defaulting to IN in the In
    ''' column and OUT in the Out column; with val = 3 that gives Device 1 to Device 3, all IN/OUT.
    ''' A val of 0 makes Rows.Add throw, which is caught and logged, leaving the grid empty.
    ''' </summary>
    Private Sub CreateRows(ByVal val As Integer)
        Try
            dgvGAPB_Dev.Rows.Clear()
            dgvGAPB_Dev.Rows.Add(val)
            For i As Integer = 0 To val - 1
                dgvGAPB_Dev.Rows(i).HeaderCell.Value = "Device " & CStr(i + 1)
                dgvGAPB_Dev.Rows(i).Cells(1).Value = "IN"
                dgvGAPB_Dev.Rows(i).Cells(2).Value = "OUT"
            Next
            ' These are column defaults only; later toggles set per-cell colours that override
            ' them.
            colINList.DefaultCellStyle.BackColor = InColor
            colOUTList.DefaultCellStyle.BackColor = OutColor
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevel.Errors, "frmGAPB - CreateRows : " & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Fills the device combo column with reader tags whose controller type matches Mode. For
    ''' "Door_CP" the two conditions are ORed inside parentheses so they bind before the AND with
    ''' the _MF filter. When the query fails, the list keeps its previous items.
    ''' </summary>
    Private Sub LoadDGVcboDev()
        Try
            Dim QueryString1 As String = "SELECT ReaderTag FROM Reader " & QueryCtrlType_MF & " AND "
            Dim dbResult As New ArrayList
            If Mode = "Door" Then
                QueryString1 &= QueryCtrlType_D
            ElseIf Mode = "CP" Then
                QueryString1 &= QueryCtrlType_CP
            ElseIf Mode = "Door_CP" Then
                QueryString1 &= "(" & QueryCtrlType_D & " OR " & QueryCtrlType_CP & ")"
            End If
            If Not SQL.ExecuteSQLQuery(QueryString1, dbResult) Then
                MsgBox("Unable to load device", MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(ErrorLevel.Errors, "frmGAPB  - LoadDGVcboDev : Failed to retrieve info  from Reader table <" & QueryString1 & ">")
                Exit Sub
            End If

            DoorTag.Items.Clear()
            If dbResult.Count > 0 Then
                Dim tmpArr() As String
                For j As Integer = 0 To dbResult.Count - 1
                    ' Only the first "|"-separated field of each row is the tag.
                    tmpArr = Split(CStr(dbResult(j)), "|")
                    DoorTag.Items.Add(tmpArr(0))
                Next
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevel.Errors, "frmGAPB - LoadDGVcboDev : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Switches between display ("D"), new ("N") and edit ("E") modes by toggling the toolbar
    ''' buttons, the name box, the grid and the tree. The grid and the tree are never enabled
    ''' together, so a tree selection cannot reload the grid in the middle of an edit.
    ''' </summary>
    Private Sub SetControl(ByVal mode As Char)
        Try
            ' Recorded before the new-group dialog is shown, so the value is "N" even if that
            ' dialog is then cancelled.
            CurrentMode = mode

            Select Case mode
                Case "N"c
                    Dim myNew As New frmNewGAPB
                    myNew.arrModule = arrModule
                    ' Only an OK result switches to new mode; on cancel the controls keep their
                    ' display-mode state.
                    If myNew.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        txtGAPB_Name.Enabled = True
                        tsbtnGAPB_New.Enabled = False
                        tsbtnGAPB_Edit.Enabled = False
                        tsbtnGAPB_Del.Enabled = False
                        tsbtnGAPB_Save.Enabled = True
                        tsbtnGAPB_Cancel.Visible = True
                        tsbtnGAPB_Close.Visible = False
                        dgvGAPB_Dev.Enabled = True
                        tvGAPB.Enabled = False

                        ' Rows are created first so that LoadDGVcboDev fills the combo list the
                        ' new rows use. The name box is cleared because display mode left the
                        ' selected group's tag in it.
                        CreateRows(Number)
                        LoadDGVcboDev()
                        txtGAPB_Name.Clear()
                        txtGAPB_Name.Focus()
                        tsbtnGAPB_ExcludeCard.Enabled = False
                    End If
                    myNew.Dispose()
                Case "E"c
                    ' The name stays read-only while editing because SaveGAPB's UPDATE finds the
                    ' row by the tag in this box.
                    txtGAPB_Name.Enabled = False
                    tsbtnGAPB_New.Enabled = False
                    tsbtnGAPB_Edit.Enabled = False
                    tsbtnGAPB_Del.Enabled = False
                    tsbtnGAPB_Save.Enabled = True
                    tsbtnGAPB_Cancel.Visible = True
                    tsbtnGAPB_Close.Visible = False
                    dgvGAPB_Dev.Enabled = True
                    tvGAPB.Enabled = False
                    tsbtnGAPB_ExcludeCard.Enabled = False
                Case "D"c
                    txtGAPB_Name.Enabled = False
                    txtGAPB_Name.Clear()
                    tsbtnGAPB_Save.Enabled = False
                    tsbtnGAPB_Close.Visible = True
                    tsbtnGAPB_Cancel.Visible = False
                    dgvGAPB_Dev.Enabled = False
                    tvGAPB.Enabled = True
                    tsbtnGAPB_ExcludeCard.Enabled = True

                    ' Each of New, Edit and Delete depends on its own code being present in GAPB.
                    If GAPB.IndexOf("GAP10") >= 0 Then
                        tsbtnGAPB_New.Enabled = True
                    Else
                        tsbtnGAPB_New.Enabled = False
                    End If
                    If GAPB.IndexOf("GAP20") >= 0 Then
                        tsbtnGAPB_Edit.Enabled = True
                    Else
                        tsbtnGAPB_Edit.Enabled = False
                    End If
                    If GAPB.IndexOf("GAP30") >= 0 Then
                        tsbtnGAPB_Del.Enabled = True
                    Else
                        tsbtnGAPB_Del.Enabled = False
                    End If

                    ' Reloading the tree reselects the first group, which refills the grid and
                    ' name through AfterSelect and discards any unsaved edits.
                    LoadTV_GAPB()
            End Select

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevel.Errors, "frmGAPB - SetControl : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the children of the root title node from every group tag, in tag order; the root
    ''' node Nodes(0) must already exist.
    ''' </summary>
    Private Sub LoadTV_GAPB()
        Try
            Dim QueryString1 As String = "SELECT AntiPassbackTag FROM AntiPassback ORDER BY AntiPassbackTag"
            Dim dbResult As New ArrayList
            If Not SQL.ExecuteSQLQuery(QueryString1, dbResult) Then
                MsgBox("Unable to load global anti passback groups.", MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(ErrorLevel.Errors, "frmGAPB - LoadTV_GAPB : Failed to retrieve info from AntiPassback table <" & QueryString1 & ">")
                Exit Sub
            End If

            tvGAPB.Nodes(0).Nodes.Clear()
            If dbResult.Count > 0 Then
                Dim tmpArr() As String
                For j As Integer = 0 To dbResult.Count - 1
                    tmpArr = Split(CStr(dbResult(j)), "|")
                    tvGAPB.Nodes(0).Nodes.Add(tmpArr(0))
                Next
                ' Selecting the first group raises AfterSelect, which loads that group into the
                ' grid.
                tvGAPB.SelectedNode = tvGAPB.Nodes(0).FirstNode
            Else
                ' With no groups nothing gets selected, so the grid and name are cleared here
                ' instead.
                dgvGAPB_Dev.Rows.Clear()
                txtGAPB_Name.Clear()
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevel.Errors, "frmGAPB - LoadTV_GAPB : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Maps a stored unit number to its reader tag for display, using only the first matching row.
    ''' It returns an empty string when the query fails, throws, or finds no reader.
    ''' </summary>
    Private Function GetDoorTag(ByVal UnitNo As String) As String
        Try
            Dim QueryString1 As String = "SELECT ReaderTag FROM Reader " & QueryCtrlType_MF & " AND  UnitNo = '" & SqlStr(UnitNo) & "'"
            Dim dbResult As New ArrayList
            If Not SQL.ExecuteSQLQuery(QueryString1, dbResult) Then
                MsgBox("Unable to get door tag", MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(ErrorLevel.Errors, "frmGAPB - GetDoorTag : Failed to retrieve info from Reader table <" & QueryString1 & ">")
                Return ""
            End If

            If dbResult.Count > 0 Then
                Dim tmpArr() As String = Split(CStr(dbResult(0)), "|")
                Return tmpArr(0)
            End If
            Return ""
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevel.Errors, "frmGAPB - GetDoorTag : " & ex.Message)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Inverse of GetDoorTag: looks up the reader's unit number and formats it with at least two
    ''' digits, so "3" becomes "03", the same text SaveGAPB stores in the Door columns. An empty
    ''' result or a non-numeric value raises an exception that is caught, giving an empty string.
    ''' </summary>
    Private Function GetUnitNo(ByVal ReaderTag As String) As String
        Try
            Dim QueryString1 As String = "SELECT UnitNo FROM Reader " & QueryCtrlType_MF & " AND  ReaderTag = '" & SqlStr(ReaderTag) & "'"
            Dim dbResult As New ArrayList
            If Not SQL.ExecuteSQLQuery(QueryString1, dbResult) Then
                MsgBox("Unable to load unit no.", MsgBoxStyle.OkOnly, FrmTitle)
                Return ""
            End If

            Dim tmpArr() As String = Split(CStr(dbResult(0)), "|")
            Return String.Format("{0:00}", CInt(tmpArr(0)))
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevel.Errors, "frmGAPB - GetUnitNo : " & ex.Message)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Loads the selected group's row. Its 24 fields come back as Door, InType, OutType triples, so
    ''' door n sits at index 3(n-1) and its two type codes at the next two indexes.
    ''' </summary>
    Private Sub LoadGAPBGroup()
        Try
            Dim QueryString1 As String = "SELECT Door01, InType01, OutType01, Door02, InType02, OutType02, Door03, InType03, OutType03" & _
                                         ", Door04, InType04, OutType04, Door05, InType05, OutType05, Door06, InType06, OutType06" & _
                                         ", Door07, InType07, OutType07, Door08, InType08, OutType08" & _
                                         " FROM AntiPassback WHERE AntiPassbackTag = '" & SqlStr(tvGAPB.SelectedNode.Text) & "' ORDER BY AntiPassbackTag"
            Dim dbResult As New ArrayList
            Dim iCount As Integer = 0
            If Not SQL.ExecuteSQLQuery(QueryString1, dbResult) Then
                MsgBox("Unable to load global anti passback groups.", MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(ErrorLevel.Errors, "frmGAPB - LoadGAPBGroup : Failed to retrieve info from AntiPassback table <" & QueryString1 & ">")
                Exit Sub
            End If

            If dbResult.Count > 0 Then
                Dim tmpArr() As String = Split(CStr(dbResult(0)), "|")
                ' Counts filled doors by testing every third field. For example, Door01="03",
                ' Door02="07" and Door03 to Door08 blank gives 2 rows. Rows are then read from the
                ' front, which matches SaveGAPB writing filled doors ahead of blank ones.
                For i As Integer = 0 To tmpArr.Length - 1
                    If tmpArr(i) <> "" And i Mod 3 = 0 Then
                        iCount += 1
                    End If
                Next
                CreateRows(iCount)
                ' The combo list is replaced with only this group's tags so each cell value is a
                ' valid item. Edit mode does not reload the list, so while editing it offers these
                ' tags alone.
                DoorTag.Items.Clear()

                Dim tmpDoor As String
                For i As Integer = 0 To iCount - 1
                    tmpDoor = GetDoorTag(tmpArr(i * 3))
                    If DoorTag.Items.IndexOf(tmpDoor) < 0 Then
                        DoorTag.Items.Add(tmpDoor)
                    End If

                    dgvGAPB_Dev.Rows(i).Cells(0).Value = tmpDoor

                    ' "01" is shown as IN and any other code as OUT, each with its matching
                    ' colour.
                    If tmpArr(i * 3 + 1) = "01" Then
                        dgvGAPB_Dev.Rows(i).Cells(1).Value = "IN"
                        dgvGAPB_Dev.Rows(i).Cells(1).Style.BackColor = InColor
                    Else
                        dgvGAPB_Dev.Rows(i).Cells(1).Value = "OUT"
                        dgvGAPB_Dev.Rows(i).Cells(1).Style.BackColor = OutColor
                    End If

                    If tmpArr(i * 3 + 2) = "01" Then
                        dgvGAPB_Dev.Rows(i).Cells(2).Value = "IN"
                        dgvGAPB_Dev.Rows(i).Cells(2).Style.BackColor = InColor
                    Else
                        dgvGAPB_Dev.Rows(i).Cells(2).Value = "OUT"
                        dgvGAPB_Dev.Rows(i).Cells(2).Style.BackColor = OutColor
                    End If

                Next

                ' The first door's controller type decides Mode, which governs how In/Out clicks
                ' behave when this group is edited.
                GetGroupMode(tmpArr(0))
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevel.Errors, "frmGAPB - LoadGAPBGroup : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sets Mode from the controller-type code of the reader with this unit number. Codes 01, 02,
    ''' 05 and 08 give "Door"; 03, 06 and 09 give "CP"; any other code, or no matching reader,
    ''' leaves Mode unchanged. It uses its own database object, which is closed in Finally whether
    ''' or not the query succeeds.
    ''' </summary>
    Private Sub GetGroupMode(ByVal UnitNo As String)
        Dim QueryString1 As String = "SELECT ControllerType FROM Reader " & QueryCtrlType_MF & " AND  UnitNo = '" & SqlStr(UnitNo) & "'"
        Dim dbResult As New ArrayList
        Dim tmpSQL As New clsDB.clsDatabase
        tmpSQL.DBServer = DBPath
        Try
            If Not tmpSQL.ExecuteSQLQuery(QueryString1, dbResult) Then
                MsgBox("Unable to get group mode", MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(ErrorLevel.Errors, "frmGAPB - GetGroupMode : Failed to retrieve info from Reader table <" & QueryString1 & ">")
                Exit Sub
            End If

            If dbResult.Count > 0 Then
                Dim tmpArr() As String
                tmpArr = Split(CStr(dbResult(0)), "|")
                If tmpArr(0) = "01" Or tmpArr(0) = "02" Or tmpArr(0) = "05" Or tmpArr(0) = "08" Then
                    Mode = "Door"
                ElseIf tmpArr(0) = "03" Or tmpArr(0) = "06" Or tmpArr(0) = "09" Then
                    Mode = "CP"
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevel.Errors, "frmGAPB - GetGroupMode : " & ex.Message)
        Finally
            tmpSQL.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Converts the grid into three parallel lists of unit number, In code and Out code. Rows with
    ''' no device are skipped, so filled doors are packed into the lowest slots.
    ''' </summary>
    Private Sub SaveGAPB()
        Dim DoorUnitNo As New ArrayList
        Dim InType As New ArrayList
        Dim OutType As New ArrayList
        Dim QueryString As String = ""

        Try
            For i As Integer = 0 To dgvGAPB_Dev.Rows.Count - 1
                If dgvGAPB_Dev.Rows(i).Cells(0).Value <> "" Then

                    DoorUnitNo.Add(GetUnitNo(CStr(dgvGAPB_Dev.Rows(i).Cells(0).Value)))
                    ' IN is stored as "01" and anything else as "02"; LoadGAPBGroup reverses this
                    ' mapping.
                    If dgvGAPB_Dev.Rows(i).Cells(1).Value = "IN" Then
                        InType.Add("01")
                    Else
                        InType.Add("02")
                    End If

                    If dgvGAPB_Dev.Rows(i).Cells(2).Value = "IN" Then
                        OutType.Add("01")
                    Else
                        OutType.Add("02")
                    End If

                End If
            Next

            ' Pads every list to MaxDev + 1 entries so that indexes 0 to 7 below always exist.
            ' With 3 devices, i runs from 3 to 7 and adds 5 blanks; with 8 or more devices the
            ' loop adds nothing and only the first eight are written.
            For i As Integer = DoorUnitNo.Count To MaxDev
                DoorUnitNo.Add("")
                InType.Add("")
                OutType.Add("")
            Next

            ' The INSERT lists its values without column names, so it depends on the table's
            ' column order being tag, Door01-08, InType01-08, OutType01-08. That differs from the
            ' Door/In/Out triple order that LoadGAPBGroup names explicitly.
            If CStr(CurrentMode) = "N" Then
                QueryString = "INSERT INTO AntiPassback VALUES ('" & SqlStr(txtGAPB_Name.Text) & "', '" & _
                DoorUnitNo(0) & "', '" & DoorUnitNo(1) & "', '" & DoorUnitNo(2) & "', '" & DoorUnitNo(3) & "', '" & _
                DoorUnitNo(4) & "', '" & DoorUnitNo(5) & "', '" & DoorUnitNo(6) & "', '" & DoorUnitNo(7) & "', '" & _
                InType(0) & "', '" & InType(1) & "', '" & InType(2) & "', '" & InType(3) & "', '" & InType(4) & "', '" & InType(5) & "', '" & InType(6) & "', '" & InType(7) & "', '" & _
                OutType(0) & "', '" & OutType(1) & "', '" & OutType(2) & "', '" & OutType(3) & "', '" & OutType(4) & "', '" & OutType(5) & "', '" & OutType(6) & "', '" & OutType(7) & "')"
            ElseIf CStr(CurrentMode) = "E" Then
                ' Edit mode updates the row named in the read-only name box and rewrites all eight
                ' slots, so devices removed from the grid become blank.
                QueryString = "UPDATE AntiPassback SET Door01 = '" & DoorUnitNo(0) & "', Door02 = '" & DoorUnitNo(1) & _
                "', Door03 = '" & DoorUnitNo(2) & "', Door04 = '" & DoorUnitNo(3) & "', Door05 = '" & DoorUnitNo(4) & _
                "', Door06 = '" & DoorUnitNo(5) & "', Door07 = '" & DoorUnitNo(6) & "', Door08 = '" & DoorUnitNo(7) & _
                "', InType01 = '" & InType(0) & "', InType02 = '" & InType(1) & "', InType03 = '" & InType(2) & _
                "', InType04 = '" & InType(3) & "', InType05 = '" & InType(4) & "', InType06 = '" & InType(5) & _
                "', InType07 = '" & InType(6) & "', InType08 = '" & InType(7) & "', OutType01 = '" & OutType(0) & _
                "', OutType02 = '" & OutType(1) & "', OutType03 = '" & OutType(2) & "', OutType04 = '" & OutType(3) & _
                "', OutType05 = '" & OutType(4) & "', OutType06 = '" & OutType(5) & "', OutType07 = '" & OutType(6) & _
                "', OutType08 = '" & OutType(7) & "' WHERE AntiPassbackTag = '" & SqlStr(txtGAPB_Name.Text) & "'"
            End If


            ' The audit entry and success message follow only a successful command. On failure the
            ' problem is reported here, and the caller still returns to display mode.
            If Not SQL.ExecuteSQLCommand(QueryString) Then
                MsgBox("Unable to save", MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(ErrorLevel.Errors, "frmGAPB - SaveGAPB : Failed to save info to AntiPassback table <" & QueryString & ">")
                Exit Sub
            End If

            AuditTrail("Saves/Update Global Anti Passback Group <" & txtGAPB_Name.Text & ">", "Global Anti Passback", "Add/Edit GAPB")

            If CStr(CurrentMode) = "E" Then
                MsgBox("Global Anti Passback updated successfully.", MsgBoxStyle.Information, Nothing)
            Else
                MsgBox("New Global Anti Passback group saved successfully.", MsgBoxStyle.Information, Nothing)
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevel.Errors, "frmGAPB - SaveGAPB : " & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Reports whether a group tag already exists. A failed query counts as existing, which blocks
    ''' the save, while an exception returns False and lets the save proceed.
    ''' </summary>
    Private Function CheckGAPB(ByVal GAPBTag As String) As Boolean
        Dim QueryString1 As String = "SELECT AntiPassbackTag FROM AntiPassback WHERE AntiPassbackTag = '" & SqlStr(GAPBTag) & "'"
        Dim dbResult As New ArrayList
        Try
            If Not SQL.ExecuteSQLQuery(QueryString1, dbResult) Then
                MsgBox("Unable to check global anti passback tag", MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(ErrorLevel.Errors, "frmGAPB - CheckGAPB : Failed to retrieve info from AntiPassback table <" & QueryString1 & ">")
                Return True
            End If

            If dbResult.Count > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevel.Errors, "frmGAPB - CheckGAPB : " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Deletes the group named by the selected tree node. It must run before LoadTV_GAPB rebuilds
    ''' the tree, because the node text is read here and again for the audit entry.
    ''' </summary>
    Private Sub DeleteGAPB()
        Dim QueryString1 As String = "DELETE FROM AntiPassback WHERE AntiPassbackTag = '" & SqlStr(tvGAPB.SelectedNode.Text) & "'"
        Try
            If Not SQL.ExecuteSQLCommand(QueryString1) Then
                MsgBox("Unable to delete global anti passback group.", MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(ErrorLevel.Errors, "frmGAPB - DeleteGAPB : Failed to delete info from AntiPassback table <" & QueryString1 & ">")
                Exit Sub
            End If

            AuditTrail("Delete Anti Passback Group <" & tvGAPB.SelectedNode.Text & ">", "Global Anti Passback", "Delete GAPB")

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevel.Errors, "frmGAPB - DeleteGAPB : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles the In or Out cell of a row on click; header clicks (row -1) and the device column
    ''' are ignored. In CP mode each cell flips on its own, so a row may read IN/IN. In Door mode
    ''' the other cell in the row is set to the opposite value, keeping the pair IN/OUT or OUT/IN.
    ''' For any other Mode, clicks change nothing.
    ''' </summary>
    Private Sub dgvGAPB_Dev_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGAPB_Dev.CellClick
        Try
            If e.RowIndex >= 0 And (e.ColumnIndex = 1 Or e.ColumnIndex = 2) Then
                If Mode = "CP" Then
                    If dgvGAPB_Dev.CurrentCell.Value = "IN" Then
                        dgvGAPB_Dev.CurrentCell.Value = "OUT"
                        dgvGAPB_Dev.CurrentCell.Style.BackColor = OutColor
                    ElseIf dgvGAPB_Dev.CurrentCell.Value = "OUT" Then
                        dgvGAPB_Dev.CurrentCell.Value = "IN"
                        dgvGAPB_Dev.CurrentCell.Style.BackColor = InColor
                    End If
                ElseIf Mode = "Door" Then
                    If dgvGAPB_Dev.CurrentCell.Value = "IN" Then
                        dgvGAPB_Dev.CurrentCell.Value = "OUT"
                        dgvGAPB_Dev.CurrentCell.Style.BackColor = OutColor

                        ' Column 1 is In and column 2 is Out, so the partner cell is one column to
                        ' the right or to the left.
                        If e.ColumnIndex = 1 Then
                            dgvGAPB_Dev.Rows(e.RowIndex).Cells(e.ColumnIndex + 1).Value = "IN"
                            dgvGAPB_Dev.Rows(e.RowIndex).Cells(e.ColumnIndex + 1).Style.BackColor = InColor
                        ElseIf e.ColumnIndex = 2 Then
                            dgvGAPB_Dev.Rows(e.RowIndex).Cells(e.ColumnIndex - 1).Value = "IN"
                            dgvGAPB_Dev.Rows(e.RowIndex).Cells(e.ColumnIndex - 1).Style.BackColor = InColor
                        End If

                    ElseIf dgvGAPB_Dev.CurrentCell.Value = "OUT" Then
                        dgvGAPB_Dev.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = "IN"
                        dgvGAPB_Dev.CurrentCell.Style.BackColor = InColor

                        If e.ColumnIndex = 1 Then
                            dgvGAPB_Dev.Rows(e.RowIndex).Cells(e.ColumnIndex + 1).Value = "OUT"
                            dgvGAPB_Dev.Rows(e.RowIndex).Cells(e.ColumnIndex + 1).Style.BackColor = OutColor
                        ElseIf e.ColumnIndex = 2 Then
                            dgvGAPB_Dev.Rows(e.RowIndex).Cells(e.ColumnIndex - 1).Value = "OUT"
                            dgvGAPB_Dev.Rows(e.RowIndex).Cells(e.ColumnIndex - 1).Style.BackColor = OutColor
                        End If
                    End If

                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevel.Errors, "frmGAPB - dgvGAPB_Dev_CellClick : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Checks all eight Door columns of every group for the given unit number. In edit mode the
    ''' group being edited is excluded, so its own devices don't count as shared. Any failure
    ''' returns True.
    ''' </summary>
    Private Function IsDevUsed(ByVal DevTag As String) As Boolean
        Dim QueryString1 As String = "SELECT * FROM AntiPassback WHERE (Door01 = '" & SqlStr(DevTag) & "' OR Door02 = '" & SqlStr(DevTag) & "' OR Door03 = '" & _
                                     SqlStr(DevTag) & "' OR Door04 = '" & SqlStr(DevTag) & "' OR Door05 = '" & SqlStr(DevTag) & "' OR Door06 = '" & SqlStr(DevTag) & _
                                     "' OR Door07 = '" & SqlStr(DevTag) & "' OR Door08 = '" & SqlStr(DevTag) & "')"
        Dim dbResult As New ArrayList
        Try
            If CStr(CurrentMode) = "E" Then
                QueryString1 = QueryString1 & " AND AntiPassbackTag <> '" & SqlStr(txtGAPB_Name.Text) & "'"
            End If
            If Not SQL.ExecuteSQLQuery(QueryString1, dbResult) Then
                MsgBox("Unable to check whether a device has been used", MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(ErrorLevel.Errors, "frmGAPB - IsDevUsed : Failed to retrieve info from AntiPassback table <" & QueryString1 & ">")
                Return True
            End If
            If dbResult.Count > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevel.Errors, "frmGAPB - IsDevUsed : " & ex.Message)
            Return True
        End Try
    End Function

    ''' <summary>
    ''' After a device is chosen, rejects it by blanking the current cell if another row already
    ''' holds the same tag. It then warns, without blocking, when another stored group uses the same
    ''' unit number.
    ''' </summary>
    Private Sub dgvGAPB_Dev_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGAPB_Dev.CellEndEdit
        Try
            For i As Integer = 0 To dgvGAPB_Dev.Rows.Count - 1
                If i <> dgvGAPB_Dev.CurrentRow.Index Then
                    If dgvGAPB_Dev.Rows(i).Cells(0).Value = dgvGAPB_Dev.CurrentRow.Cells(0).Value Then
                        MsgBox("The device which you select has already been selected", MsgBoxStyle.OkOnly, FrmTitle)
                        dgvGAPB_Dev.CurrentRow.Cells(0).Value = ""
                        Exit Sub
                    End If
                End If
            Next

            ' Door columns hold unit numbers, so the tag is converted before the lookup. Because
            ' IsDevUsed returns True on any failure, a failed check also shows the warning.
            If IsDevUsed(GetUnitNo(CStr(dgvGAPB_Dev.CurrentRow.Cells(0).Value))) Then
                MsgBox("Warning : Sharing a device with another global anti-passback groups might cause some unforeseeable consequences", MsgBoxStyle.OkOnly, FrmTitle)
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevel.Errors, "frmGAPB - dgvGAPB_Dev_CellEndEdit : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the root title node from being shown as a group: selecting it moves the selection to
    ''' the first group, or clears the grid and name when there are none.
    ''' </summary>
    Private Sub tvGAPB_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvGAPB.AfterSelect
        Try
            If (tvGAPB.SelectedNode.Equals(tvGAPB.Nodes(0))) Then
                If (tvGAPB.Nodes(0).Nodes.Count > 0) Then
                    ' This assignment raises AfterSelect again for the child, and the rest of this
                    ' call then also reads the child node.
                    tvGAPB.SelectedNode = tvGAPB.Nodes(0).Nodes(0)
                Else
                    dgvGAPB_Dev.Rows.Clear()
                    txtGAPB_Name.Clear()
                    Exit Sub
                End If
            End If
            ' The name box carries the tag that SaveGAPB's UPDATE and IsDevUsed rely on.
            txtGAPB_Name.Text = tvGAPB.SelectedNode.Text
            LoadGAPBGroup()

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevel.Errors, "frmGAPB - tvGAPB_AfterSelect : " & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Writes one AuditTrail row, in positional order: date (yyyyMMdd), time (HHmmss), user,
    ''' description, computer name, form and action. It uses a separate database object closed in
    ''' Finally. A failed insert only shows a message and logs it, and callers carry on.
    ''' </summary>
    Private Sub AuditTrail(ByVal Data As String, ByVal Form As String, ByVal Action As String)
        Dim CurrentPC As String = My.Computer.Name
        Dim QueryString As String = "INSERT INTO AuditTrail VALUES ('" & Date.Now.ToString("yyyyMMdd") & "', '" & Date.Now.ToString("HHmmss") & "', '" & _
                                    SqlStr(User) & "', '" & SqlStr(Data) & "','" & SqlStr(CurrentPC) & "','" & SqlStr(Form) & "','" & SqlStr(Action) & "')"

        Dim tmpDB As New clsDB.clsDatabase
        tmpDB.DBServer = DBPath
        Try
            If Not tmpDB.ExecuteSQLCommand(QueryString) Then
                MsgBox("Unable to insert data into Audit Trail", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(ErrorLevel.Errors, "frmMain - AuditTrail : Failed to insert info to AuditTrail table <" & QueryString & ">")
                Exit Sub
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevel.Errors, "frmMain - AuditTrail : " & ex.Message)
        Finally
            tmpDB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Points the shared database object at DBPath before anything queries, then enters display
    ''' mode, which fills the tree.
    ''' </summary>
    Private Sub frmGAPB_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        SQL.DBServer = DBPath
        SetControl("D"c)

    End Sub

    '*********** Block the field separator in the group name
    Private Sub txtBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGAPB_Name.KeyPress

        If CStr(e.KeyChar) = "|" Then
            e.Handled = True
        End If

    End Sub

    Private Sub tsbtnGAPB_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnGAPB_New.Click
        SetControl("N"c)
    End Sub

    ''' <summary>
    ''' Editing needs a real group selected; the root title node is refused.
    ''' </summary>
    Private Sub tsbtnGAPB_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnGAPB_Edit.Click
        If tvGAPB.SelectedNode IsNot Nothing Then
            If (tvGAPB.SelectedNode.Equals(tvGAPB.Nodes(0))) Then
                MsgBox("Group title cannot be edited", MsgBoxStyle.OkOnly, FrmTitle)
            Else
                SetControl("E"c)
            End If
        End If
    End Sub

    Private Sub tsbtnGAPB_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnGAPB_Close.Click
        Me.Close()
        ' Dispose follows Close so the form's resources are released at once rather than left to
        ' the caller.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Validates in order: the name is not blank, the tag is unused (new mode only, since edit
    ''' keeps the tag), and at least two devices are chosen. Only then does it save and return to
    ''' display mode.
    ''' </summary>
    Private Sub tsbtnGAPB_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnGAPB_Save.Click

        Dim EffectCount As Integer = 0

        If txtGAPB_Name.Text = "" Then
            MsgBox("Please do not left any blank value.", MsgBoxStyle.OkOnly, FrmTitle)
            txtGAPB_Name.Focus()
            Exit Sub
        End If
        If CStr(CurrentMode) = "N" Then
            If CheckGAPB(txtGAPB_Name.Text) Then
                MsgBox("Group Tag has already existed.", MsgBoxStyle.OkOnly, FrmTitle)
                txtGAPB_Name.Focus()
                txtGAPB_Name.Clear()
                Exit Sub
            End If
        End If

        ' Rows with no device don't count; for example, three rows with one left empty give 2,
        ' which is enough to save.
        For i As Integer = 0 To dgvGAPB_Dev.Rows.Count - 1
            If dgvGAPB_Dev.Rows(i).Cells(0).Value <> "" Then
                EffectCount += 1
            End If
        Next

        If EffectCount < 2 Then
            MsgBox("Each group should have at least 2 devices", MsgBoxStyle.OkOnly, FrmTitle)
            Exit Sub
        End If

        ' Display mode follows even when SaveGAPB reports a failure, and the tree reload then
        ' shows what is actually stored.
        SaveGAPB()
        SetControl("D"c)

    End Sub

    Private Sub tsbtnGAPB_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnGAPB_Cancel.Click
        SetControl("D"c)
    End Sub

    Private Sub tsbtnGAPB_Del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnGAPB_Del.Click

        If tvGAPB.SelectedNode IsNot Nothing Then
            If (tvGAPB.SelectedNode.Equals(tvGAPB.Nodes(0))) Then
                MsgBox("Group title cannot be deleted", MsgBoxStyle.OkOnly, FrmTitle)
            Else
                If MsgBox("Are you sure you want to delete, continue?", MsgBoxStyle.YesNo, FrmTitle) = MsgBoxResult.Yes Then
                    ' Both deletes read the selected node's text, so they must run before
                    ' LoadTV_GAPB replaces the tree nodes. The excluded-card rows are removed even
                    ' if the group delete failed.
                    DeleteGAPB()
                    DeleteExcludedCard()
                    LoadTV_GAPB()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens the excluded-card dialog for the selected group, passing the database path, trimmed
    ''' tag, user, reader filter and CStaff. The button is enabled only in display mode.
    ''' </summary>
    Private Sub tsbtnGAPB_ExcludeCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnGAPB_ExcludeCard.Click
        Dim ExcludeForm As New frmExcludeCard
        ExcludeForm.DBPath = DBPath
        ExcludeForm.GrpTag = Trim(tvGAPB.SelectedNode.Text)
        ExcludeForm.User = User
        ExcludeForm.QueryCtrlType_MF = QueryCtrlType_MF
        ExcludeForm.CStaff = CStaff
        ExcludeForm.ShowDialog(Me)
        ExcludeForm.Dispose()
    End Sub

    ''' <summary>
    ''' Removes the excluded-card rows tied to the selected group tag and records the removal in the
    ''' audit trail only when the delete succeeds.
    ''' </summary>
    Private Sub DeleteExcludedCard()

        Dim QueryString1 As String = "DELETE FROM AntiPassback_ExcludeCard WHERE AntiPassbackTag = '" & SqlStr(tvGAPB.SelectedNode.Text) & "'"
        Try
            If Not SQL.ExecuteSQLCommand(QueryString1) Then
                MsgBox("Unable to delete global anti passback excluded card group.", MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(ErrorLevel.Errors, "frmGAPB - DeleteExcludedCard : Failed to delete info from AntiPassback_ExcludeCard table <" & QueryString1 & ">")
                Exit Sub
            End If

            AuditTrail("Delete Global Anti Passback excluded card group <" & tvGAPB.SelectedNode.Text & ">", "Global Anti Passback", "Delete Exclude Card Group")

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLevel.Errors, "frmGAPB - DeleteExcludedCard : " & ex.Message)
        End Try

    End Sub
End Class
