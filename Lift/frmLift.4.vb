' Maintains lift accessibility tags, each stored as a set of rows in the LiftAccessibility table
' pairing the tag with a lift, a zone set number and a shared description. Selecting a tag in the
' tree fills the tag and description boxes and the lift/zone grid; Save checks the tag, deletes
' the tag's existing rows when editing, then inserts one row per listed lift and one per grid row.
' Floor entries named "Prefix Floor N" for N from 1 to 30 are stored as set numbers 61 to 90 and
' turned back into that text on load. Each database routine creates its own clsDatabase pointed at
' DBPath and closes it in Finally, and deletes and saves each add a row to AuditTrail.
Imports clsDB

Partial Public Class frmLift
    Inherits System.Windows.Forms.Form


#Region "LIFT ACCESSIBILITY CONFIG"

    ''' <summary>
    ''' Removes every LiftAccessibility row for the tag; a reported failure shows a message and logs
    ''' the SQL, while an exception is only logged.
    ''' </summary>
    Private Sub DeleteLiftAcc(ByVal WhichLiftAcc As String)
        Dim sSQL As String
        Dim oDB As clsDatabase

        ' Single quotes are doubled so the tag stays one SQL literal, e.g. A'B becomes 'A''B'; the
        ' same quoting is used by every statement built here.
        sSQL = "DELETE FROM LiftAccessibility " & _
               "WHERE LiftAccTag = '" & Replace(WhichLiftAcc, "'", "''") & "'"

        oDB = New clsDatabase
        oDB.DBServer = DBPath

        Try
            If Not oDB.ExecuteSQLCommand(sSQL) Then
                MsgBox("Unable to remove the selected lift accessibility from the database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(0, "frmLift - DeleteLiftAcc : Failed to delete info from LiftAccessibility table <" & sSQL & ">")
            Else
                ' The audit entry is written only when the delete reports success. An exception
                ' thrown by the delete skips it.
                AuditTrail("Lift Accessibility <" & WhichLiftAcc & ">", "Lift Accessibility", "Delete Lift Accessibility")
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmLift - DeleteLiftAcc : " & ex.Message)
        Finally
            oDB.Close()
        End Try
    End Sub

    Private Sub btnLiftAcc_Save_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLiftAcc_Save.Click
        ' An empty tag is rejected before any database work.
        If txtLiftAcc_Tag.Text = "" Then
            MsgBox("The tag name for the lift accessibility can not be left empty. Please enter a tag name", MsgBoxStyle.Exclamation, FrmTitle)
            txtLiftAcc_Tag.Focus()
            Exit Sub
        End If

        ' The duplicate check runs only in mode "N"; in edit mode the tag already owns rows, which
        ' the save replaces. Because IsLiftAccTagUsed returns True on a query failure, a database
        ' error also blocks a new save as if the tag were taken.
        If WhichFMode = "N" Then
            If IsLiftAccTagUsed(txtLiftAcc_Tag.Text) Then
                MsgBox("The tag name is currently is used. Please enter another tag name", MsgBoxStyle.Exclamation, FrmTitle)
                txtLiftAcc_Tag.SelectAll()
                txtLiftAcc_Tag.Focus()
                Exit Sub
            End If
        End If

        ' SaveLiftAccessibility returns no status and reports its own errors, so SetControl("D"c)
        ' runs whether or not the rows were written.
        SaveLiftAccessibility()
        Me.SetControl("D"c)
    End Sub

    ''' <summary>
    ''' Any returned row means the tag exists. A failed query or an exception also returns True, so
    ''' callers treat an error as "in use" rather than allowing a possible duplicate.
    ''' </summary>
    Private Function IsLiftAccTagUsed(ByVal LiftAccTag As String) As Boolean
        Dim sSQL As String
        Dim oDB As clsDatabase
        Dim sAns As New ArrayList

        sSQL = "SELECT LiftAccTag " & _
               "FROM LiftAccessibility " & _
               "WHERE LiftAccTag = '" & Replace(LiftAccTag, "'", "''") & "'"

        oDB = New clsDatabase
        oDB.DBServer = DBPath
        Try
            If Not oDB.ExecuteSQLQuery(sSQL, sAns) Then
                MsgBox("Unable to retrieve lift accessibility information from the database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(0, "frmLift - IsLiftAccTagUsed : Failed to retrieve info from LiftAccessibility table <" & sSQL & ">")
                Return True
            Else
                If sAns.Count > 0 Then
                    Return True
                Else
                    Return False
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmLift - IsLiftAccTagUsed : " & ex.Message)
            Return True
        Finally
            oDB.Close()
        End Try
    End Function

    ''' <summary>
    ''' All inserts share one clsDatabase instance. Each row holds tag, lift, set number and
    ''' description, and the description is repeated on every row of the tag.
    ''' </summary>
    Private Sub SaveLiftAccessibility()
        Dim I As Integer = 0
        Dim ErrCnt As Integer
        Dim sSQL As String
        Dim oDB As clsDatabase
        Dim WhichLiftAcc As String = txtLiftAcc_Tag.Text
        Dim WhichLift As String = ""
        Dim WhichLiftZone As String = ""
        Dim WhichSetNo As String = ""
        Dim LiftZone() As String
        Dim Flr As Integer

        ErrCnt = 0
        oDB = New clsDatabase
        oDB.DBServer = DBPath

        Try
            ' Edit replaces the tag's settings: every row for the tag is deleted, then all rows
            ' are inserted again. The save stops if the old rows could not be removed.
            If WhichFMode = "E" Then
                If Not ClearLiftAccessibility(txtLiftAcc_Tag.Text) Then Exit Sub
            End If
            ' Each lift in the list gets a row using the set number of its "NoFloorZone" zone;
            ' when the lookup finds nothing or fails, the row is still inserted with an empty set
            ' number.
            For I = 0 To lstLiftAcc_Lift.Items.Count - 1
                WhichLift = lstLiftAcc_Lift.Items(I).ToString
                WhichLiftZone = "NoFloorZone"
                WhichSetNo = RetrieveLiftZoneSetNo(WhichLift, WhichLiftZone)

                sSQL = "INSERT INTO LiftAccessibility VALUES ('" & Replace(WhichLiftAcc, "'", "''") & "', '" & Replace(WhichLift, "'", "''") & "', '" & Replace(WhichSetNo, "'", "''") & "', '" & Replace(txtLiftAcc_Desc.Text, "'", "''") & "')"

                ' A failed insert is counted and the loop goes on, so some rows can be saved while
                ' others are not.
                If Not oDB.ExecuteSQLCommand(sSQL) Then
                    ErrCnt = ErrCnt + 1
                End If
            Next

            'Handle for FLOOR
            For I = 0 To dgvLiftAcc_Info.RowCount - 1
                ' Column 0 holds the lift and column 1 the zone name; a cell with no value makes
                ' ToString throw, which ends the save in the Catch after earlier inserts have
                ' already run.
                WhichLift = dgvLiftAcc_Info.Rows(I).Cells(0).Value.ToString
                WhichLiftZone = dgvLiftAcc_Info.Rows(I).Cells(1).Value.ToString

                If Mid(WhichLiftZone, 1, 12) = "Prefix Floor" Then
                    ' Mid from position Length-1 takes the last two characters, e.g. "Prefix Floor
                    ' 5" gives " 5" and CInt makes 5, while "Prefix Floor 12" gives 12. Text whose
                    ' last two characters are not a number throws and ends the save.
                    Flr = CInt(Mid(WhichLiftZone, WhichLiftZone.Length - 1))
                    If Flr >= 1 And Flr <= 30 Then
                        ' The floor is offset by 60 and padded to two digits, e.g. floor 5 becomes
                        ' "65" and floor 30 becomes "90", the range LoadLiftAccInfo reads back.
                        ' Other floor numbers fall back to the LiftFlrZone lookup.
                        WhichSetNo = String.Format("{0:00}", Flr + 60)
                    Else
                        WhichSetNo = RetrieveLiftZoneSetNo(WhichLift, WhichLiftZone)
                    End If
                Else
                    WhichSetNo = RetrieveLiftZoneSetNo(WhichLift, WhichLiftZone)
                End If

                sSQL = "INSERT INTO LiftAccessibility VALUES ('" & Replace(WhichLiftAcc, "'", "''") & "', '" & Replace(WhichLift, "'", "''") & "', '" & Replace(WhichSetNo, "'", "''") & "', '" & Replace(txtLiftAcc_Desc.Text, "'", "''") & "')"

                If Not oDB.ExecuteSQLCommand(sSQL) Then
                    ErrCnt = ErrCnt + 1
                End If
            Next

            ' The audit row is written even when some inserts failed.
            If WhichFMode = "E" Then
                AuditTrail("Edit Lift Accessibility <" & WhichLiftAcc & ">", "LiftAccessibility", "Edit Lift Accessibility")
            Else
                AuditTrail("Save Lift Accessibilty <" & WhichLiftAcc & ">", "Lift Accessibility", "Save Lift Accessibility")
            End If

            ' The logged SQL is the last statement built in the loops, not necessarily one that
            ' failed.
            If ErrCnt > 0 Then
                MsgBox("There were " & ErrCnt.ToString & " lift accessibility configuration that is unable to be saved into the database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(0, "frmFlrZone_SelectFlr - SaveLiftAccessibility : Failed to insert info to LiftAccessibility table <" & sSQL & ">")
            End If
        Catch ex As Exception
            MsgBox("Unable to save the lift accessibility configuration into the database", MsgBoxStyle.Exclamation, FrmTitle)
            LOG.WriteErrLog(0, "frmLift - SaveLiftAccessibility : " & ex.Message)
        Finally
            oDB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns False when the delete fails or throws.
    ''' </summary>
    Private Function ClearLiftAccessibility(ByVal WhichLiftAccessibility As String) As Boolean
        Dim sSQL As String
        Dim oDB As clsDatabase

        ' Same delete as DeleteLiftAcc, but with no audit entry and a result the caller uses to
        ' stop the save.
        sSQL = "DELETE FROM LiftAccessibility " & _
               "WHERE LiftAccTag = '" & Replace(WhichLiftAccessibility, "'", "''") & "'"

        oDB = New clsDatabase
        oDB.DBServer = DBPath

        Try
            If Not oDB.ExecuteSQLCommand(sSQL) Then
                MsgBox("Unable to remove all the previous lift accessibility <" & WhichLiftAccessibility & "> from the database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(0, "frmFlrZone_SelectFlr - SaveLiftAccessibility : Failed to delete info from LiftAccessibility table <" & sSQL & ">")
                Return False
            End If
            Return True
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmLift - ClearLiftAccessibility : " & ex.Message)
            Return False
        Finally
            oDB.Close()
        End Try
    End Function

    ''' <summary>
    ''' Looks up the set number for a lift and zone in LiftFlrZone. Result rows come back as
    ''' "|"-separated text, and the first field of the first row is used. No row, a failed query or
    ''' an exception all return an empty string.
    ''' </summary>
    Private Function RetrieveLiftZoneSetNo(ByVal WhichLift As String, ByVal WhichLiftZone As String) As String
        Dim RetrieveDetail() As String
        Dim SetNo As String = ""
        Dim sSQL As String
        Dim oDB As clsDatabase
        Dim sAns As New ArrayList


        sSQL = "SELECT LiftZoneSetNo " & _
               "FROM LiftFlrZone " & _
               "WHERE LiftTag = '" & Replace(WhichLift, "'", "''") & "' AND FlrZoneTag = '" & Replace(WhichLiftZone, "'", "''") & "'"

        oDB = New clsDatabase
        oDB.DBServer = DBPath

        Try
            If Not oDB.ExecuteSQLQuery(sSQL, sAns) Then
                MsgBox("Unable to retrieve lift zone set no from database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(0, "frmFlrZone_SelectFlr - RetrieveLiftZoneSetNo : Failed to retrieve info from LiftFlrZone table <" & sSQL & ">")
                Return SetNo
            End If

            If sAns.Count > 0 Then
                RetrieveDetail = Split(sAns.Item(0), "|")
                SetNo = RetrieveDetail(0)
            End If

            Return SetNo
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmLift - RetrieveLiftZoneSetNo : " & ex.Message)
            Return SetNo
        Finally
            oDB.Close()
        End Try
    End Function

    ''' <summary>
    ''' Inserts date (yyyyMMdd), time (HHmmss), user, data, computer name, form and action. A
    ''' failure is only shown and logged, so the caller's own work stands either way.
    ''' </summary>
    Private Sub AuditTrail(ByVal Data As String, ByVal Form As String, ByVal Action As String)
        Dim sSQL As String
        Dim oDB As clsDatabase
        Dim CompName As String = My.Computer.Name

        sSQL = "INSERT INTO AuditTrail VALUES ('" & Now.ToString("yyyyMMdd") & "', '" & Now.ToString("HHmmss") & "', '" & Replace(User, "'", "''") & "', '" & Replace(Data, "'", "''") & "','" & Replace(CompName, "'", "''") & "','" & Replace(Form, "'", "''") & "','" & Replace(Action, "'", "''") & "')"

        oDB = New clsDatabase
        oDB.DBServer = DBPath

        Try
            If Not oDB.ExecuteSQLCommand(sSQL) Then
                MsgBox("Unable to insert data into Audit Trail", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(0, "frmMain - AuditTrail : Failed to insert info to AuditTrail table <" & sSQL & ">")
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmMain - AuditTrail : " & ex.Message)
        Finally
            oDB.Close()
        End Try
    End Sub

    Private Sub tvLiftAcc_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvLiftAcc.AfterSelect
        Dim sSQL As String
        Dim oDB As clsDatabase
        Dim sAns As New ArrayList
        Dim Detail() As String

        ' Selecting the root moves the selection to its first child and loads that tag; a root
        ' with no children loads nothing.
        If tvLiftAcc.SelectedNode.Equals(tvLiftAcc.Nodes(0)) Then
            If tvLiftAcc.Nodes(0).Nodes.Count > 0 Then
                tvLiftAcc.SelectedNode = tvLiftAcc.Nodes(0).Nodes(0)
            Else
                Exit Sub
            End If
        End If

        ' Save writes the same description on every row of a tag, so DISTINCT normally yields one
        ' value, and the first is used.
        sSQL = "SELECT DISTINCT Description " & _
               "FROM LiftAccessibility " & _
               "WHERE LiftAccTag = '" & Replace(tvLiftAcc.SelectedNode.Text, "'", "''") & "'"

        oDB = New clsDatabase
        oDB.DBServer = DBPath

        Try
            ' The tag box is filled before the query, so it shows the selected tag even if the
            ' description cannot be loaded.
            txtLiftAcc_Tag.Text = tvLiftAcc.SelectedNode.Text

            If Not oDB.ExecuteSQLQuery(sSQL, sAns) Then
                MsgBox("Unable to load description from database.")
                LOG.WriteErrLog(0, "frmFlrZone_SelectFlr - tvLiftAcc_AfterSelect : Failed to retrieve info from LiftAccessibility table <" & sSQL & ">")
                Exit Sub
            End If

            If sAns.Count > 0 Then
                Detail = Split(sAns.Item(0), "|")

                txtLiftAcc_Desc.Text = Detail(0)
            End If

            LoadLiftAccInfo(tvLiftAcc.SelectedNode.Text)
            tvLiftAcc_FlrSel.CollapseAll()
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmLift - tvLiftAcc_AfterSelect : " & ex.Message)
        Finally
            oDB.Close()
        End Try
    End Sub

    Private Sub LoadLiftAccInfo(ByVal LiftAccTag As String)
        Dim sSQL As String
        Dim oDB As clsDatabase
        Dim sAns As New ArrayList
        Dim Detail() As String
        Dim I As Integer


        ' Joining on both lift and set number recovers the zone name for each stored row, ordered
        ' by lift.
        sSQL = "SELECT LiftAccessibility.LiftTag, LiftFlrZone.FlrZoneTag " & _
               "FROM LiftAccessibility CROSS JOIN LiftFlrZone " & _
               "WHERE LiftAccessibility.LiftZoneSetNo = LiftFlrZone.LiftZoneSetNo " & _
               "AND LiftAccessibility.LiftTag = LiftFlrZone.LiftTag " & _
               "AND LiftAccessibility.LiftAccTag = '" & Replace(LiftAccTag, "'", "''") & "' " & _
               "ORDER BY LiftAccessibility.LiftTag"

        oDB = New clsDatabase
        oDB.DBServer = DBPath

        Try

            If Not oDB.ExecuteSQLQuery(sSQL, sAns) Then
                MsgBox("Unable to load accessibility's door unit.")
                LOG.WriteErrLog(0, "frmFlrZone_SelectFlr - LoadLiftAccInfo : Failed to retrieve info from LiftAccessibility table <" & sSQL & ">")
                Exit Sub
            End If

            ' The grid is cleared only after the first query succeeds; on failure the previous
            ' rows stay visible.
            dgvLiftAcc_Info.Rows.Clear()
            If sAns.Count > 0 Then
                For I = 0 To sAns.Count - 1
                    Detail = Split(sAns.Item(I), "|")

                    ' Zones whose name contains "FZ_VisitorLV" are left out of the grid. A result
                    ' row without a "|" makes Detail(1) throw, which is logged and ends the load.
                    If Trim(Detail(1)).IndexOf("FZ_VisitorLV") < 0 Then dgvLiftAcc_Info.Rows.Add(Detail(0), Detail(1))
                Next
            End If

            'Handle for FLOOR
            sSQL = "SELECT LiftTag, LiftZoneSetNo " & _
                   "FROM LiftAccessibility " & _
                   "WHERE LiftAccTag = '" & Replace(LiftAccTag, "'", "''") & "' AND LiftZoneSetNo >= 61 AND LiftZoneSetNo <= 90 " & _
                   "ORDER BY LiftTag"

            ' The list is reused for the second query, so it is emptied first to keep the join
            ' rows from being read again.
            sAns.Clear()
            If Not oDB.ExecuteSQLQuery(sSQL, sAns) Then
                MsgBox("Unable to load accessibility's door unit.")
                LOG.WriteErrLog(0, "frmFlrZone_SelectFlr - LoadLiftAccInfo : Failed to retrieve info from LiftAccessibility table <" & sSQL & ">")
                Exit Sub
            End If

            If sAns.Count > 0 Then
                For I = 0 To sAns.Count - 1
                    Detail = Split(sAns.Item(I), "|")
                    ' Set numbers 61 to 90 are shown as floors, e.g. 65 becomes "Prefix Floor 5",
                    ' the text SaveLiftAccessibility parses back into 65. Detail(1) - 60 relies on
                    ' implicit conversion of the string to a number.
                    dgvLiftAcc_Info.Rows.Add(Detail(0), "Prefix Floor " & CInt(Detail(1) - 60))
                Next
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmLift - LoadLiftAccInfo : " & ex.Message)
        Finally
            oDB.Close()
        End Try
    End Sub

    Private Sub dgvLiftzone_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvLiftzone.CellDoubleClick
        ' The dialog opens for the lift in the first cell of the current row and is disposed once
        ' it closes.
        If dgvLiftzone.RowCount > 0 Then
            Dim fDetail As New frmLiftzoneDetails

            fDetail.DBPath = DBPath
            fDetail.LiftTag = dgvLiftzone.CurrentRow.Cells(0).Value.ToString
            fDetail.ShowDialog(Me)
            fDetail.Dispose()
        End If
    End Sub

    Private Sub txtBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
        txtLiftAcc_Desc.KeyPress, _
        txtLiftAcc_Tag.KeyPress

        ' Blocks typing "|", "'" and "*" in the tag and description boxes; "|" is the field
        ' separator that query results are split on.
        If e.KeyChar = "|" Or e.KeyChar = "'" Or e.KeyChar = "*" Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtLiftAcc_Tag_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLiftAcc_Tag.TextChanged
        ' Only the exact text "FLRACC_", in any case, is refused; longer tags that begin with it
        ' are accepted. Clearing the box raises TextChanged again with empty text, which does not
        ' match.
        If txtLiftAcc_Tag.Text.ToUpper = "FLRACC_" Then
            MsgBox("The floor accessibility tag cannot be inserted as <FlrAcc_> is system value.", MsgBoxStyle.Critical, FrmTitle)
            txtLiftAcc_Tag.Text = ""
            txtLiftAcc_Tag.Focus()
        Else

        End If
    End Sub

    'Visitor Accessibility
    Private Sub IsVisitorLiftAccExisted()
        ' Adds the trimmed first field of every Visitor_LiftAccessibility row to sLiftAcc, without
        ' clearing that list first.
        Dim oDB As New clsDatabase

        oDB.DBServer = DBPath

        Dim sSQL As String = "SELECT LiftAccTag FROM Visitor_LiftAccessibility"
        Dim sAns As New ArrayList

        Try
            If Not oDB.ExecuteSQLQuery(sSQL, sAns) Then
                MsgBox("Unable to retrieve lift accessibility tag from the database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(0, "frmLift - IsVisitorLiftAccExisted : Failed to retrieve info from Visitor_LiftAccessibility table <" & sSQL & ">")
            Else

                If sAns.Count > 0 Then
                    For I As Integer = 0 To sAns.Count - 1
                        Dim Ans() As String = Split(sAns.Item(I), "|")
                        sLiftAcc.Add(Ans(0).Trim)
                    Next
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmLift() - IsVisitorLiftAcc: " & ex.Message)
        Finally
            oDB.Close()
        End Try
    End Sub

    Private Sub dgvLiftAcc_Info_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvLiftAcc_Info.CellClick
        ' Rows with no zone value are ignored; otherwise the zone in column 1 loads the floor
        ' tree, which is then expanded.
        If dgvLiftAcc_Info.CurrentRow Is Nothing OrElse dgvLiftAcc_Info.CurrentRow.Cells(1).Value Is Nothing Then Exit Sub
        LoadFloorSelection(dgvLiftAcc_Info.CurrentRow.Cells(1).Value.ToString)
        tvLiftAcc_FlrSel.ExpandAll()
    End Sub

    Private Sub clbFlrRel_Floor_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles clbFlrRel_Floor.ItemCheck
        Try
            ' Item 0 acts as "all floors". When item 0 is selected, checking or unchecking it sets
            ' every other item to match; the nested ItemCheck events this raises still see
            ' SelectedIndex 0 and an index other than 0, so they do nothing. Otherwise, unchecking
            ' any floor clears item 0.
            If sender.SelectedIndex = 0 Then

                If e.NewValue = CheckState.Checked And e.Index = 0 Then
                    For I As Integer = 1 To sender.Items.Count - 1
                        sender.SetItemChecked(I, True)
                    Next
                ElseIf e.NewValue = CheckState.Unchecked And e.Index = 0 Then
                    For I As Integer = 1 To sender.Items.Count - 1
                        sender.SetItemChecked(I, False)
                    Next
                End If

            Else
                If e.NewValue = CheckState.Unchecked And e.Index <> 0 Then
                    sender.SetItemChecked(0, False)
                ElseIf e.NewValue = CheckState.Checked And e.Index <> 0 Then
                    ' ItemCheck fires before the new state is applied, so CheckedItems excludes
                    ' the item being checked. With 5 items (all plus 4 floors) and 3 floors
                    ' checked, checking the fourth sees a count of 3 = 5 - 2, so item 0 is checked
                    ' as well.
                    If sender.CheckedItems.Count = sender.Items.Count - 2 Then
                        sender.SetItemChecked(0, True)
                    End If
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmLift - clbFlrRel_Floor_ItemCheck : " & ex.Message)
        End Try
    End Sub

    Private Sub btnFlrRel_Send_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFlrRel_Send.Click
        ' Nothing happens with no floors checked; with floors checked, at least one lift tag must
        ' also be checked before sending.
        If clbFlrRel_Floor.CheckedItems.Count = 0 Then Exit Sub
        If clbFlrRel_LiftTag.CheckedItems.Count = 0 And clbFlrRel_Floor.CheckedItems.Count > 0 Then
            MsgBox("No Devices are selected to send! Please select one or more", MsgBoxStyle.Exclamation, FrmTitle)
            Exit Sub
        End If


        SendIndividualFloorRelease()
    End Sub

    Private Sub btnFlrRel_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFlrRel_Close.Click
        ' Closes the whole form, not just the floor release section.
        Me.Close()
    End Sub

#End Region

End Class
