' Drives the visitor form's two access editors: lift (floor) accessibility and time (door)
' accessibility. Each editor has a tree of tags under one root node. Selecting a tag loads its
' description and detail lists from the database, and the toolbar buttons switch the editor
' between new ("N"), edit ("E") and display ("D") states. The shared CMode value records that
' state, and the save and prompt code reads it to choose between inserting, updating and their
' messages. Each database method here creates its own clsDB.clsDatabase against DBPath, reads rows
' as pipe-delimited strings collected in an ArrayList, and closes the connection in a Finally
' block.
Partial Public Class Visitor
    Inherits System.Windows.Forms.Form

    Private Sub tvFlrAcc_VS_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvFlrAcc_VS.AfterSelect

        Dim strSQL As String
        Dim dblAccResult As ArrayList
        Dim DBClass As clsDB.clsDatabase
        Dim sRowItem() As String

        ' Choosing the root node moves the selection to its first child. Setting SelectedNode
        ' raises AfterSelect again for that child, and this call then carries on with the child as
        ' well. If the root has no children there is no tag to load.
        If tvFlrAcc_VS.SelectedNode.Equals(tvFlrAcc_VS.Nodes(0)) Then
            If tvFlrAcc_VS.Nodes(0).Nodes.Count > 0 Then
                tvFlrAcc_VS.SelectedNode = tvFlrAcc_VS.Nodes(0).Nodes(0)
            Else
                Exit Sub
            End If
        End If

        ' Apostrophes are doubled so the tag stays inside the SQL string literal. For example, a
        ' tag of A'B is sent as 'A''B'.
        strSQL = "SELECT DISTINCT Description FROM LiftAccessibility WHERE LiftAccTag = '" & Replace(tvFlrAcc_VS.SelectedNode.Text, "'", "''") & "'"
        dblAccResult = New ArrayList
        DBClass = New clsDB.clsDatabase
        DBClass.DBServer = DBPath

        Try
            ' The tag box is filled before the query, so it shows the selected tag even if the
            ' description lookup fails.
            txtFlrAccTag_VS.Text = tvFlrAcc_VS.SelectedNode.Text

            If DBClass.ExecuteSQLQuery(strSQL, dblAccResult) = False Then
                MsgBox("Unable to load description from database.")
                LOG.WriteErrLog(0, "Visitor - tvFlrAcc_VS_AfterSelect : Failed to retrieve info from LiftAccessibility table <" & strSQL & ">")
                Exit Sub
            End If

            ' Only the first returned row is used, and its first pipe-separated field is the
            ' description. With no rows, the description box keeps whatever text it already had.
            If dblAccResult.Count > 0 Then
                sRowItem = Split(dblAccResult.Item(0), "|")
                txtFlrAccDesc_VS.Text = sRowItem(0)
            End If

            Call LoadLiftAccInfo(tvFlrAcc_VS.SelectedNode.Text)

        Catch ex As Exception
            LOG.WriteErrLog(0, "Visitor - tvFlrAcc_VS_AfterSelect : " & ex.Message)

        Finally
            ' Finally also runs after the Exit Sub inside Try, so the connection is closed on
            ' success, on query failure and on an exception.
            DBClass.Close()
        End Try

    End Sub

    Private Sub lstboxLiftTag_VS_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstboxLiftTag_VS.SelectedIndexChanged

        ' Guards against a change that leaves nothing selected, such as removing the selected
        ' item, before the tag is passed to LoadLiftzone.
        If Not lstboxLiftTag_VS.SelectedItem = Nothing Then
            Call LoadLiftzone(lstboxLiftTag_VS.SelectedItem.ToString())
        End If

    End Sub

    ''' <summary>
    ''' The Add button and a double-click on the floor-zone list take the same path through
    ''' DoubleClk.
    ''' </summary>
    Private Sub btnFlrAccAdd_VS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFlrAccAdd_VS.Click, lstboxFZ_VS.DoubleClick
        Call DoubleClk()
    End Sub

    Private Sub btnFlrAccRemove_VS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFlrAccRemove_VS.Click

        Dim strLiftFlrRw As String

        Try
            ' The current row's first cell holds the lift tag. The tag is returned to the lift-tag
            ' list before its row is removed, so it can be picked again. A row whose first cell is
            ' empty is left in place.
            If dgvFlrAcc_VS.Rows.Count <> 0 Then
                strLiftFlrRw = dgvFlrAcc_VS.CurrentRow.Cells(0).Value.ToString

                If Not strLiftFlrRw = "" Then
                    lstboxLiftTag_VS.Items.Add(strLiftFlrRw)
                    dgvFlrAcc_VS.Rows.Remove(dgvFlrAcc_VS.CurrentRow)

                    If dgvFlrAcc_VS.Rows.Count > 0 Then
                        strLiftFlrRw = Trim(dgvFlrAcc_VS.CurrentRow.Cells(0).Value.ToString)
                    End If
                End If
            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "Visitor - btnFlrAccRemove_VS_Click : " & ex.Message)
        End Try

    End Sub

    Private Sub btnFlrAccEdit_VS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFlrAccEdit_VS.Click

        ' The length test has to run before Substring(0, 7), which would throw on text shorter
        ' than seven characters. For example, "FlrAcc_2" (8 characters) is blocked here. Tags of
        ' seven characters or fewer skip both default checks.
        If txtFlrAccTag_VS.Text.Length > 7 Then

            If txtFlrAccTag_VS.Text.Substring(0, 7) = "FlrAcc_" Or txtFlrAccTag_VS.Text.Trim = "FlrFreeAcc" Then
                MsgBox("The default floor accessibility <" & txtFlrAccTag_VS.Text & "> cannot be Editted.", MsgBoxStyle.Critical, FrmTitle)
                SetAccControl("D")
                Exit Sub
            End If
        End If
        SetAccControl("E")
    End Sub

    Private Sub btnFlrAccDel_VS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFlrAccDel_VS.Click

        ' Uses the same default-tag rule as Edit, so built-in tags can be neither edited nor
        ' deleted.
        If txtFlrAccTag_VS.Text.Length > 7 Then
            If txtFlrAccTag_VS.Text.Substring(0, 7) = "FlrAcc_" Or txtFlrAccTag_VS.Text.Trim = "FlrFreeAcc" Then
                MsgBox("The default floor accessibility <" & txtFlrAccTag_VS.Text & "> cannot be deleted.", MsgBoxStyle.Critical, FrmTitle)
                SetAccControl("D")
                Exit Sub
            End If
        End If

        ' The in-use check comes before the confirmation prompt, so a tag still in use never
        ' reaches the Yes/No question.
        If IsLiftAccUsed(tvFlrAcc_VS.SelectedNode.Text) Then
            MsgBox("The selected lift accessibility cannot be deleted because it is currently in used", MsgBoxStyle.Exclamation, FrmTitle)
            Exit Sub
        End If

        Dim msgboxRtn As Integer
        ' Any answer other than No falls through to the delete. After deleting, PopulateLiftAcc
        ' rebuilds the tree and the editor returns to display mode.
        msgboxRtn = MsgBox("Are you sure want to delete selected visitor lift accessibility <" & txtFlrAccTag_VS.Text & ">?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, FrmTitle)

        If msgboxRtn = MsgBoxResult.No Then
            SetAccControl("D")
            Exit Sub
        End If

        Call DeleteLiftAcc(tvFlrAcc_VS.SelectedNode.Text)
        Call PopulateLiftAcc()
        SetAccControl("D")
    End Sub

    Private Sub btnFlrAccSave_VS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFlrAccSave_VS.Click

        If txtFlrAccTag_VS.Text = "" Then
            MsgBox("The tag name for the lift accessibility can not be left empty. Please enter a tag name", MsgBoxStyle.Exclamation, FrmTitle)
            txtFlrAccTag_VS.Focus()
            Exit Sub
        End If

        ' Only a save in new mode checks for a duplicate tag. In any other mode, the save runs
        ' without this check.
        If CMode = "N" Then
            If IsLiftAccTagUsed(txtFlrAccTag_VS.Text) Then
                MsgBox("The tag name is currently is used. Please enter another tag name", MsgBoxStyle.Exclamation, FrmTitle)
                txtFlrAccTag_VS.SelectAll()
                txtFlrAccTag_VS.Focus()
                Exit Sub
            End If
        End If

        Call SaveVSLiftAccessibility()
        SetAccControl("D")

    End Sub

    Private Sub btnFlrAccCanc_VS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFlrAccCanc_VS.Click

        Dim strPrpt As String = Nothing
        ' The prompt wording follows the current mode. If the user answers No, the editor stays in
        ' its current mode with the entries kept. If the user answers Yes, SetAccControl("D")
        ' discards them.
        Select Case CMode
            Case "N"
                strPrpt = "Do you wish to cancel saving?"
            Case "E"
                strPrpt = "Do you wish to cancel updating?"
        End Select

        If MsgBox(strPrpt, MsgBoxStyle.YesNo, Me.FrmTitle) = MsgBoxResult.No Then
            Exit Sub
        Else
            Call SetAccControl("D")
        End If
    End Sub

    Private Sub btnFlrAccNew_VS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFlrAccNew_VS.Click
        Call SetAccControl("N")
    End Sub

    Private Sub txtFlrAccTag_VS_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFlrAccTag_VS.TextChanged

        ' The check runs on every text change and ignores case, so text that is exactly "flracc_"
        ' or "FLRACC_" is cleared. Typing a tag key by key passes through that exact text, so the
        ' prefix cannot be typed by hand. Text set all at once, such as "FlrAcc_1" from a tree
        ' selection, never equals the seven-character value. Clearing the box raises TextChanged
        ' again, but an empty string does not match.
        If txtFlrAccTag_VS.Text.ToUpper = "FLRACC_" Then
            MsgBox("The floor accessibility tag cannot be inserted as <FlrAcc_> is system value.", MsgBoxStyle.Critical, FrmTitle)
            txtFlrAccTag_VS.Text = ""
            txtFlrAccTag_VS.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Sets up the time-accessibility editor for one of three states and records it in CMode. "N"
    ''' unlocks every field and clears the controls. "E" keeps the tag locked and loads the lift
    ''' lists. "D" locks the fields, re-enables the tree and reloads it from the database.
    ''' </summary>
    Private Sub SetTimeAccControl(ByVal AccControl As Char)

        Select Case AccControl
            Case "N"
                tvTimeAcc_VS.Enabled = False
                txtTimeAccTag_VS.Enabled = True
                txtTimeAccDesc_VS.Enabled = True
                txtTZTag_VS.Enabled = True
                btnTZAdd_VS.Enabled = True
                lstNoAccLiftTag_VS.Enabled = True
                lstAccLiftTag_VS.Enabled = True

                tsbtnTimeAccNew_VS.Enabled = False
                tsbtnTimeAccEdit_VS.Enabled = False
                tsbtnTimeAccDel_VS.Enabled = False
                tsbtnTimeAccRpt_VS.Enabled = False
                tsbtnTimeAccSave_VS.Enabled = True
                tsbtnTimeAccCanc_VS.Enabled = True
                tsbtnTimeAccClose_VS.Enabled = False
                tsbtnTimeAccClose_VS.Visible = False

                pnlTimeAcc.Enabled = True
                CMode = "N"
                Call ClearControl()
                txtTimeAccTag_VS.Focus()

            Case "E"
                tvTimeAcc_VS.Enabled = False
                ' The tag stays locked in edit mode because SaveVSTimeAcc uses the tag text to
                ' clear and then rewrite that accessibility's rows.
                txtTimeAccTag_VS.Enabled = False
                txtTimeAccDesc_VS.Enabled = True
                txtTZTag_VS.Enabled = True
                btnTZAdd_VS.Enabled = True
                lstNoAccLiftTag_VS.Enabled = True
                lstAccLiftTag_VS.Enabled = True

                tsbtnTimeAccNew_VS.Enabled = False
                tsbtnTimeAccEdit_VS.Enabled = False
                tsbtnTimeAccDel_VS.Enabled = False
                tsbtnTimeAccRpt_VS.Enabled = False
                tsbtnTimeAccSave_VS.Enabled = True
                tsbtnTimeAccCanc_VS.Enabled = True
                tsbtnTimeAccClose_VS.Enabled = False
                tsbtnTimeAccClose_VS.Visible = False
                pnlTimeAcc.Enabled = True
                CMode = "E"
                Call PopulateTimeAccLiftTag()

                ' The move buttons are enabled only when their source list has a selection, so
                ' neither button starts with nothing to move.
                If lstNoAccLiftTag_VS.SelectedIndex >= 0 Then btnDevTagAdd_VS.Enabled = True Else btnDevTagAdd_VS.Enabled = False
                If lstAccLiftTag_VS.SelectedIndex >= 0 Then btnDevTagRemove_VS.Enabled = True Else btnDevTagRemove_VS.Enabled = False

            Case "D"
                tvTimeAcc_VS.Enabled = True
                txtTimeAccTag_VS.Enabled = False
                txtTimeAccDesc_VS.Enabled = False
                txtTZTag_VS.Enabled = False
                btnDevTagAdd_VS.Enabled = False
                btnDevTagRemove_VS.Enabled = False
                lstNoAccLiftTag_VS.Enabled = False
                lstAccLiftTag_VS.Enabled = False

                tsbtnTimeAccNew_VS.Enabled = True
                tsbtnTimeAccEdit_VS.Enabled = True
                tsbtnTimeAccDel_VS.Enabled = True
                tsbtnTimeAccRpt_VS.Enabled = True
                tsbtnTimeAccSave_VS.Enabled = False
                tsbtnTimeAccCanc_VS.Enabled = False
                tsbtnTimeAccClose_VS.Enabled = True
                tsbtnTimeAccClose_VS.Visible = True
                pnlTimeAcc.Enabled = False
                Call ClearControl()
                ' Selecting the first child here raises AfterSelect, which refills the fields that
                ' ClearControl just emptied. PopulateDoorAcc then clears and rebuilds the nodes
                ' and selects the first child again.
                If tvTimeAcc_VS.Nodes(0).Nodes.Count > 0 Then
                    tvTimeAcc_VS.SelectedNode = tvTimeAcc_VS.Nodes(0).Nodes(0)
                End If
                Call PopulateDoorAcc()
                ' CMode becomes "D" only after the tree reload, so any code run during the reload
                ' still sees the previous mode.
                CMode = "D"
        End Select

        ' Lets the form repaint the changed enabled and visible states before control returns to
        ' the caller.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Rebuilds the time-accessibility tree from every AccTag in Visitor_DoorAccessibility, one
    ''' child node per row under the root. The nodes are cleared before the query, so a failed query
    ''' leaves the root empty. Selecting the first child raises AfterSelect, which loads that tag's
    ''' details.
    ''' </summary>
    Private Sub PopulateDoorAcc()
        Dim strSQL As String
        Dim dblAccResult As ArrayList
        Dim DBClass As clsDB.clsDatabase

        DBClass = New clsDB.clsDatabase
        DBClass.DBServer = DBPath

        strSQL = "SELECT AccTag FROM Visitor_DoorAccessibility"
        dblAccResult = New ArrayList

        Try
            Dim sRowItem() As String

            tvTimeAcc_VS.Nodes(0).Nodes.Clear()
            If DBClass.ExecuteSQLQuery(strSQL, dblAccResult) = False Then
                MsgBox("Unable to retrieve visitor door accessibility tag from the database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(0, "Visitor - PopulateDoorAcc : Failed to retrieve info from Visitor_DoorAccessibility table <" & strSQL & ">")
                Exit Sub
            End If

            If dblAccResult.Count > 0 Then
                For c As Integer = 0 To dblAccResult.Count - 1
                    sRowItem = Split(dblAccResult.Item(c), "|")
                    tvTimeAcc_VS.Nodes(0).Nodes.Add(sRowItem(0))
                Next

                If tvTimeAcc_VS.Nodes(0).Nodes.Count > 0 Then
                    tvTimeAcc_VS.SelectedNode = tvTimeAcc_VS.Nodes(0).Nodes(0)
                End If

            Else
                MsgBox("There are no time accessibility found", MsgBoxStyle.Exclamation, FrmTitle)
            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "Visitor - PopulateDoorAcc : " & ex.Message)

        Finally
            DBClass.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Moves one lift tag between the two lists. ListBoxTag values in the range 1 to 2 move the
    ''' selected item from the no-access list to the access list, and values 3 to 4 move it back.
    ''' After a move, the first remaining item in the source list is selected, so repeated clicks
    ''' keep moving items.
    ''' </summary>
    Private Sub TimeAcc_DoubleClk(ByVal ListBoxTag As String)
        Try
            Select Case ListBoxTag
                Case 1 To 2
                    If lstNoAccLiftTag_VS.SelectedItem Is Nothing Then
                        MsgBox("There are no lift device exist!", MsgBoxStyle.Exclamation, FrmTitle)
                        lstboxLiftTag_VS.Focus()
                        Return
                    End If

                    lstAccLiftTag_VS.Items.Add(lstNoAccLiftTag_VS.SelectedItem.ToString)
                    lstNoAccLiftTag_VS.Items.Remove(lstNoAccLiftTag_VS.SelectedItem.ToString)

                    If Not lstNoAccLiftTag_VS.Items.Count = 0 Then
                        lstNoAccLiftTag_VS.SelectedIndex = 0
                    End If

                Case 3 To 4
                    lstNoAccLiftTag_VS.Items.Add(lstAccLiftTag_VS.SelectedItem.ToString)
                    lstAccLiftTag_VS.Items.Remove(lstAccLiftTag_VS.SelectedItem.ToString)

                    If Not lstAccLiftTag_VS.Items.Count = 0 Then
                        lstAccLiftTag_VS.SelectedIndex = 0
                    End If
            End Select

        Catch ex As Exception
            LOG.WriteErrLog(0, "Visitor - TimeAcc_DoubleClk : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the reader's time-zone set number as two digits, e.g. 3 gives "03" and 12 stays
    ''' "12". If the query fails, throws or finds no row for the door, it returns "01".
    ''' </summary>
    Private Function GetTZSetNo(ByVal TZTag As String, ByVal DoorTag As String) As String

        Dim strSQL As String
        Dim dblResult As ArrayList
        Dim DBClass As clsDB.clsDatabase
        Dim sRowItem() As String

        ' Both tags are escaped and must both match, so the set number belongs to that time zone
        ' on that particular reader.
        strSQL = "SELECT SetNo FROM ReaderTimezone WHERE TZTag = '" & Replace(TZTag, "'", "''") & "' AND ReaderTag = '" & Replace(DoorTag, "'", "''") & "'"
        dblResult = New ArrayList
        DBClass = New clsDB.clsDatabase
        DBClass.DBServer = DBPath

        Try
            If DBClass.ExecuteSQLQuery(strSQL, dblResult) = False Then
                MsgBox("Unable to get timezone set number", MsgBoxStyle.OkOnly, FrmTitle)
                GetTZSetNo = "01"
                Exit Function
            End If

            If dblResult.Count > 0 Then
                sRowItem = Split(dblResult.Item(0), "|")
                rslt = String.Format("{0:00}", CInt(sRowItem(0)))
                GetTZSetNo = rslt
            Else
                GetTZSetNo = "01"
            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "Visitor - GetTZSetNo : " & ex.Message)
            GetTZSetNo = "01"

        Finally
            DBClass.Close()
        End Try
    End Function

    ''' <summary>
    ''' Writes one time accessibility. In edit mode, the existing rows for the tag are cleared
    ''' first. Then, for each lift in the access list, a header row is ensured and one Accessibility
    ''' row is inserted. With an empty access list, nothing is inserted, intFail stays 0 and the
    ''' audit entry is still written.
    ''' </summary>
    Private Sub SaveVSTimeAcc()
        Dim DBClass As clsDB.clsDatabase
        Dim strQuery As String = Nothing
        Dim intFail As Integer = 0

        DBClass = New clsDB.clsDatabase
        DBClass.DBServer = DBPath

        Try
            If CMode = "E" Then
                ClearTimeAccessibility(txtTimeAccTag_VS.Text.Trim)
            End If

            For c As Integer = 0 To lstAccLiftTag_VS.Items.Count - 1
                'Perform insertion here
                strQuery = "IF (SELECT COUNT(*) FROM Visitor_DoorAccessibility WHERE AccTag ='" & Replace(txtTimeAccTag_VS.Text.Trim, "'", "''") & "' ) = 0 BEGIN INSERT INTO Visitor_DoorAccessibility VALUES ('" & Replace(txtTimeAccTag_VS.Text.Trim, "'", "''") & "') END "
                If DBClass.ExecuteSQLCommand(strQuery) = False Then
                    MsgBox("Unable to save the visitor time accessibility into the database.", MsgBoxStyle.Critical, FrmTitle)
                    LOG.WriteErrLog(0, "Visitor - SaveVSTimeAcc : Failed to insert info to Visitor_DoorAccessibility table <" & strQuery & ">")
                    ' A header failure stops the loop at once and skips both the summary message
                    ' and the audit entry. Rows inserted in earlier iterations stay in the table.
                    Exit Sub
                End If

                ' The set number is looked up per lift for the same time-zone tag, and falls back
                ' to "01" when none is found.
                Dim sTZSetNo As String = GetTZSetNo(txtTZTag_VS.Text.Trim(), lstAccLiftTag_VS.Items(c).ToString)
                ' The INSERT has no column list, so values go in by position: tag, door, set
                ' number, description.
                strQuery = "INSERT INTO Accessibility VALUES ('" & Replace(txtTimeAccTag_VS.Text.Trim, "'", "''") & "', '" & Replace(lstAccLiftTag_VS.Items(c).ToString.Trim, "'", "''") & "', '" & Replace(sTZSetNo, "'", "''") & "', '" & Replace(txtTimeAccDesc_VS.Text.Trim, "'", "''") & "') "
                ' Detail-row failures do not stop the loop. They are counted and reported once
                ' after all lifts have been tried.
                If DBClass.ExecuteSQLCommand(strQuery) = False Then intFail = intFail + 1

                Application.DoEvents()
            Next

            'If there is error in inserting and saving, show a error
            If intFail > 0 Then
                MsgBox("Unable to save the time accessibility into the database.", MsgBoxStyle.Critical, FrmTitle)

            Else
                If CMode = "N" Then
                    Call AuditTrail("User adds new Door Accessibility <" & txtTimeAccTag_VS.Text.Trim & ">", "Visitor door accessibility added")

                ElseIf CMode = "E" Then
                    Call AuditTrail("User edits Door Accessibility <" & txtTimeAccTag_VS.Text.Trim & ">", "Visitor door accessibility editted")
                End If
            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "Visitor - SaveTimeAcc : " & ex.Message)

        Finally
            DBClass.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the tag's header row first. If that fails, the detail rows are not touched. If the
    ''' header delete succeeds but the detail delete fails, the header stays deleted and no audit
    ''' entry is written.
    ''' </summary>
    Private Sub DeleteTimeAcc(ByVal strTimeAccTag As String)
        Dim DBClass As clsDB.clsDatabase
        Dim strQuery As String

        DBClass = New clsDB.clsDatabase
        DBClass.DBServer = DBPath

        Try
            strQuery = "DELETE FROM Visitor_DoorAccessibility WHERE AccTag = '" & Replace(strTimeAccTag.Trim, "'", "''") & "'"
            If DBClass.ExecuteSQLCommand(strQuery) = False Then
                MsgBox("Unable to delete " & strTimeAccTag.Trim & ">" & " from the database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(0, "Visitor - DeleteTimeAcc : Failed to delete info to Visitor_DoorAccessibility table <" & strQuery & ">")
                Exit Sub
            End If

            strQuery = "DELETE FROM Accessibility WHERE AccTag = '" & Replace(strTimeAccTag.Trim, "'", "''") & "'"
            If DBClass.ExecuteSQLCommand(strQuery) = False Then
                MsgBox("Unable to delete " & strTimeAccTag.Trim & ">" & " from the database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(0, "Visitor - DeleteTimeAcc : Failed to delete info to Accessibility table <" & strQuery & ">")
            Else
                Call AuditTrail("User deletes visitor time accessibility <" & strTimeAccTag.Trim & ">", "Visitor time accessibility deleted")
            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "Visitor - DeleteTimeAcc : " & ex.Message)

        Finally
            DBClass.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the two lift lists for one time accessibility. Rows whose time zone is "NoAccTZ" go to
    ''' the no-access list, and all other rows go to the access list. The time-zone box takes each
    ''' access row's zone in turn, so with the ordering by TZTag the last zone alphabetically wins.
    ''' For example, rows (L1, NoAccTZ) and (L2, TZ1) put L1 in the no-access list, L2 in the access
    ''' list and "TZ1" in the box.
    ''' </summary>
    Private Sub LoadTimeAccInfo(ByVal strTimeAcc As String)

        Dim DBClass As clsDB.clsDatabase
        Dim strSQL As String
        Dim rtnArr As ArrayList
        Dim sRowItem() As String

        DBClass = New clsDB.clsDatabase
        DBClass.DBServer = DBPath

        rtnArr = New ArrayList
        ' QueryCtrlType_MFR is spliced in right after the Reader join condition and before the
        ' "AND" conditions, so its text must read as a continuation of that ON clause. The SetNo
        ' and ReaderTag conditions pair each Accessibility row with its reader's matching
        ' time-zone row.
        strSQL = "SELECT Accessibility.DoorTag, ReaderTimezone.TZTag " &
                  "FROM " & "Accessibility CROSS JOIN ReaderTimezone INNER JOIN Reader ON Accessibility.DoorTag = Reader.ReaderTag " & QueryCtrlType_MFR & " AND Accessibility.SetNo = ReaderTimezone.SetNo " &
                  "AND Accessibility.DoorTag = ReaderTimezone.ReaderTag " &
                  "AND Accessibility.AccTag = '" & Replace(strTimeAcc, "'", "''") & "' ORDER BY ReaderTimezone.TZTag, Accessibility.DoorTag"

        Try
            ' Both lists are emptied before the query, so a failed query leaves them empty rather
            ' than showing the previous tag's lifts.
            lstNoAccLiftTag_VS.Items.Clear()
            lstAccLiftTag_VS.Items.Clear()

            If DBClass.ExecuteSQLQuery(strSQL, rtnArr) = False Then
                MsgBox("Unable to retrieve visitor lift tag from the database.", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(0, "Visitor - LoadTimeAccInfo : Failed to retrieve info from Accessibility table <" & strSQL & ">")
                Exit Sub
            End If

            If rtnArr.Count > 0 Then
                For c As Integer = 0 To rtnArr.Count - 1
                    sRowItem = Split(rtnArr.Item(0 + c), "|")

                    If sRowItem(1).Trim = "NoAccTZ" Then
                        lstNoAccLiftTag_VS.Items.Add(sRowItem(0).Trim)
                    Else
                        txtTZTag_VS.Text = sRowItem(1).Trim
                        lstAccLiftTag_VS.Items.Add(sRowItem(0).Trim)
                    End If
                    Application.DoEvents()
                Next
            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "Visitor - LoadTimeAccInfo : " & ex.Message)

        Finally
            DBClass.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Works like the floor-accessibility handler but reads Accessibility. The root-node redirect,
    ''' the escaped tag, the first-row-only description and the Finally close all behave the same
    ''' way. The handler then loads the lift lists through LoadTimeAccInfo.
    ''' </summary>
    Private Sub tvTimeAcc_VS_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvTimeAcc_VS.AfterSelect

        Dim strSQL As String
        Dim dblAccResult As ArrayList
        Dim DBClass As clsDB.clsDatabase
        Dim sRowItem() As String

        If tvTimeAcc_VS.SelectedNode.Equals(tvTimeAcc_VS.Nodes(0)) Then
            If tvTimeAcc_VS.Nodes(0).Nodes.Count > 0 Then
                tvTimeAcc_VS.SelectedNode = tvTimeAcc_VS.Nodes(0).Nodes(0)
            Else
                Exit Sub
            End If
        End If

        strSQL = "SELECT DISTINCT Description FROM Accessibility WHERE AccTag = '" & Replace(tvTimeAcc_VS.SelectedNode.Text, "'", "''") & "'"
        dblAccResult = New ArrayList
        DBClass = New clsDB.clsDatabase
        DBClass.DBServer = DBPath

        Try
            txtTimeAccTag_VS.Text = tvTimeAcc_VS.SelectedNode.Text

            If DBClass.ExecuteSQLQuery(strSQL, dblAccResult) = False Then
                MsgBox("Unable to load description from database.")
                LOG.WriteErrLog(0, "Visitor - tvTimeAcc_VS_AfterSelect : Failed to retrieve info from Accessibility table <" & strSQL & ">")
                Exit Sub
            End If

            If dblAccResult.Count > 0 Then
                sRowItem = Split(dblAccResult.Item(0), "|")
                txtTimeAccDesc_VS.Text = sRowItem(0)
            End If

            Call LoadTimeAccInfo(tvTimeAcc_VS.SelectedNode.Text)

        Catch ex As Exception
            LOG.WriteErrLog(0, "Visitor - tvTimeAcc_VS_AfterSelect : " & ex.Message)

        Finally
            DBClass.Close()
        End Try
    End Sub

End Class
