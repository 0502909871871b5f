' Drives the door-accessibility tab of the device settings form and a few holiday-tab buttons.
' Selecting an accessibility in the tree loads its description and its door/timezone pairs into
' the grid. The door list is filled with the readers that are not already in that grid. Selecting
' a door lists its timezones, and selecting a timezone fills the eight day nodes of the timer
' tree. Saving writes one Accessibility row per grid row and one per door left in the list. The
' grid, the door list, the timezone list and CurrentDoorAccMode are the state these methods share.
Imports System.Windows.Forms

Partial Public Class frmDeviceSettings
    Inherits System.Windows.Forms.Form

#Region "Door Accessibility - Load"

    ''' <summary>
    ''' Fills the door list with every reader tag returned by the query that does not already appear
    ''' in column 0 of the accessibility grid. The result depends on the grid's current contents, so
    ''' it reflects whatever LoadAccInfo last put there.
    ''' </summary>
    Private Sub LoadDoorUnit()
        Dim SQLQuery As String
        ' The QueryCtrlType_MF and QueryCtrlType_CP fragments are spliced into the SQL as they
        ' stand. In the ModIMX branch the CP fragment is negated and MF is not used.
        If Not ModIMX Then
            SQLQuery = "SELECT ReaderTag FROM Reader " & QueryCtrlType_MF & " OR " & QueryCtrlType_CP & " ORDER BY ReaderTag"
        Else
            SQLQuery = "SELECT ReaderTag FROM Reader WHERE  NOT " & QueryCtrlType_CP & " ORDER BY ReaderTag"
        End If

        Dim ReturnRecord As New ArrayList
        Dim bFound As Boolean = False
        Dim Data() As String

        Dim db As New clsDB.clsDatabase
        db.DBServer = DBPath

        Try
            If db.ExecuteSQLQuery(SQLQuery, ReturnRecord) = False Then
                MsgBox("Unable to load doors.")
                LOG.WriteErrLog(0, "frmDeviceSettings - LoadDoorUnit : Failed to retrieve info from Reader table <" & SQLQuery & ">")
                ' On a failed query the door list keeps its old items, because the Clear below is
                ' never reached. The Finally block still closes the connection.
                Exit Sub
            End If

            lstDevSet_DoorAcc_DoorUnit.Items.Clear()

            If ReturnRecord.Count > 0 Then
                For i As Integer = 0 To ReturnRecord.Count - 1
                    ' Each returned record is one pipe-delimited row, and Data(0) is the ReaderTag
                    ' column.
                    Data = Split(ReturnRecord.Item(i).ToString, "|")

                    ' This is a linear search of the grid for each reader. For example, readers
                    ' D1, D2 and D3 with D2 in the grid leave only D1 and D3 in the list.
                    If dgvDevSet_DoorAcc_Acc.RowCount > 0 Then
                        For j As Integer = 0 To dgvDevSet_DoorAcc_Acc.RowCount - 1
                            If Data(0) = dgvDevSet_DoorAcc_Acc.Rows(j).Cells(0).Value Then
                                bFound = True
                                Exit For
                            End If
                        Next
                    End If

                    If Not bFound Then lstDevSet_DoorAcc_DoorUnit.Items.Add(Data(0))
                    ' The flag must be reset for every reader. Without the reset, once one reader
                    ' matched, every later reader would also be skipped.
                    bFound = False
                    ' DoEvents keeps the form responsive during long loads, but other UI events
                    ' can run in the middle of this loop.
                    Application.DoEvents()
                Next
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmDeviceSettings - LoadDoorUnit : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Lists the timezone tags linked to the selected door and selects the first one. That
    ''' selection raises the timezone list's SelectedIndexChanged, which loads the timers. With no
    ''' door selected nothing happens.
    ''' </summary>
    Private Sub LoadTimezone()
        If Not lstDevSet_DoorAcc_DoorUnit.SelectedItem Is Nothing Then
            ' Single quotes in the tag are doubled so the value stays inside the SQL string
            ' literal.
            Dim SQLQuery As String = "SELECT TZTag FROM ReaderTimezone WHERE ReaderTag = '" & Replace(lstDevSet_DoorAcc_DoorUnit.SelectedItem.ToString, "'", "''") & "'"
            Dim ReturnRecord As New ArrayList
            Dim Data() As String

            Dim db As New clsDB.clsDatabase
            db.DBServer = DBPath

            Try
                If db.ExecuteSQLQuery(SQLQuery, ReturnRecord) = False Then
                    MsgBox("Unable to load timezone from database.")
                    LOG.WriteErrLog(0, "frmDeviceSettings - LoadTimezone : Failed to retrieve info from ReaderTimezone table <" & SQLQuery & ">")
                    Exit Sub
                End If

                lstDevSet_DoorAcc_TZ.Items.Clear()

                ' When no timezone is found the list stays empty with no selection, so the timer
                ' tree is left showing its previous contents.
                If ReturnRecord.Count > 0 Then
                    For i As Integer = 0 To ReturnRecord.Count - 1
                        Data = Split(ReturnRecord.Item(i).ToString, "|")
                        lstDevSet_DoorAcc_TZ.Items.Add(Data(0))
                    Next
                    lstDevSet_DoorAcc_TZ.SelectedIndex = 0
                End If
            Catch ex As Exception
                LOG.WriteErrLog(0, "frmDeviceSettings - LoadTimezone : " & ex.Message)
            Finally
                db.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Loads the door/timezone pairs for one accessibility tag into the grid. Rows whose timezone
    ''' is "NoAccTZ" are placed after all the others, while both groups keep the query's
    ''' TZTag-then-DoorTag order.
    ''' </summary>
    Private Sub LoadAccInfo(ByVal AccTag As String)
        Dim SQLQuery As String
        If Not ModIMX Then
            ' Rows are matched on both SetNo and door, so each Accessibility row yields the
            ' timezone whose set number it stores. The non-ModIMX form also joins Reader so the MF
            ' filter fragment can apply.
            SQLQuery = "SELECT Accessibility.DoorTag, ReaderTimezone.TZTag FROM Accessibility CROSS JOIN ReaderTimezone INNER JOIN Reader ON Accessibility.DoorTag = Reader.ReaderTag " & QueryCtrlType_MF & " AND Accessibility.SetNo = ReaderTimezone.SetNo AND Accessibility.DoorTag = ReaderTimezone.ReaderTag AND Accessibility.AccTag = '" & Replace(AccTag, "'", "''") & "' ORDER BY ReaderTimezone.TZTag, Accessibility.DoorTag "
        Else
            SQLQuery = "SELECT Accessibility.DoorTag, ReaderTimezone.TZTag FROM Accessibility CROSS JOIN ReaderTimezone WHERE Accessibility.SetNo = ReaderTimezone.SetNo AND Accessibility.DoorTag = ReaderTimezone.ReaderTag AND Accessibility.AccTag = '" & Replace(AccTag, "'", "''") & "' ORDER BY ReaderTimezone.TZTag, Accessibility.DoorTag"
        End If

        Dim ReturnRecord As New ArrayList
        Dim NoAccTZ(0, 1) As String
        Dim Data() As String

        Dim db As New clsDB.clsDatabase
        db.DBServer = DBPath

        Try
            If db.ExecuteSQLQuery(SQLQuery, ReturnRecord) = False Then
                MsgBox("Unable to load accessibility's door unit.")
                LOG.WriteErrLog(0, "frmDeviceSettings - LoadAccInfo : Failed to retrieve info Accessibility table <" & SQLQuery & ">")
                Exit Sub
            End If

            dgvDevSet_DoorAcc_Acc.Rows.Clear()

            If ReturnRecord.Count > 0 Then
                ' The holding array is sized to the full record count and indexed by i. Slots for
                ' ordinary rows therefore stay Nothing, and the second loop skips them.
                ReDim NoAccTZ(ReturnRecord.Count - 1, 1)

                For i As Integer = 0 To ReturnRecord.Count - 1
                    Data = Split(ReturnRecord.Item(i).ToString, "|")

                    ' For example, records (D1, NoAccTZ) and (D2, TZ1) produce the grid rows
                    ' D2/TZ1 and then D1/NoAccTZ.
                    If Data(1) = "NoAccTZ" Then
                        NoAccTZ(i, 0) = Data(0)
                        NoAccTZ(i, 1) = Data(1)
                    Else
                        dgvDevSet_DoorAcc_Acc.Rows.Add(Data(0), Data(1))
                    End If
                    Application.DoEvents()
                Next

                For j As Integer = 0 To ReturnRecord.Count - 1
                    ' In VB, Nothing compares equal to "", so the unused slots fail this test and
                    ' are not added.
                    If NoAccTZ(j, 0) <> "" Then
                        dgvDevSet_DoorAcc_Acc.Rows.Add(NoAccTZ(j, 0), NoAccTZ(j, 1))
                    End If
                    Application.DoEvents()
                Next
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmDeviceSettings - LoadAccInfo : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Puts the two start/end time pairs of one timer into top node iCnt of the timer tree, as
    ''' children of that node's first and second child nodes. The selected door is read without a
    ''' null check, so callers must ensure a door is selected. The tree must already have node iCnt
    ''' with two children.
    ''' </summary>
    Private Sub LoadTimersSet(ByVal TimerTag As String, ByVal iCnt As Integer)
        Dim SQLQuery As String = "SELECT Timer.StartTime01, Timer.EndTime01, Timer.StartTime02, Timer.EndTime02 FROM Timer INNER JOIN ReaderTimer ON Timer.TimerTag = ReaderTimer.TimerTag WHERE ReaderTimer.TimerTag = '" & Replace(TimerTag, "'", "''") & "' AND ReaderTimer.ReaderTag = '" & Replace(lstDevSet_DoorAcc_DoorUnit.SelectedItem.ToString, "'", "''") & "'"
        Dim ReturnRecord As New ArrayList
        Dim Data() As String

        Dim db As New clsDB.clsDatabase
        db.DBServer = DBPath

        Try
            If db.ExecuteSQLQuery(SQLQuery, ReturnRecord) = False Then
                MsgBox("Unable to load timer set from database.")
                LOG.WriteErrLog(0, "frmDeviceSettings - LoadTimerSet : Failed to retrieve info from Timer table <" & SQLQuery & ">")
                Exit Sub
            End If

            ' Old times are cleared before the query result is used. An empty result therefore
            ' leaves both sub-nodes blank rather than showing stale times.
            tvDevSet_DoorAcc_Timers.Nodes(iCnt).Nodes(0).Nodes.Clear()
            tvDevSet_DoorAcc_Timers.Nodes(iCnt).Nodes(1).Nodes.Clear()

            If ReturnRecord.Count > 0 Then
                ' Only the first matching row is used, with columns in the order StartTime01,
                ' EndTime01, StartTime02, EndTime02.
                Data = Split(ReturnRecord.Item(0).ToString, "|")
                tvDevSet_DoorAcc_Timers.Nodes(iCnt).Nodes(0).Nodes.Add("Start : " & Data(0))
                tvDevSet_DoorAcc_Timers.Nodes(iCnt).Nodes(0).Nodes.Add("End : " & Data(1))
                tvDevSet_DoorAcc_Timers.Nodes(iCnt).Nodes(1).Nodes.Add("Start : " & Data(2))
                tvDevSet_DoorAcc_Timers.Nodes(iCnt).Nodes(1).Nodes.Add("End : " & Data(3))
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmDeviceSettings - LoadTimersSet : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reads the eight timer tags for a timezone on the selected door and loads each one into the
    ''' timer tree. Column position maps to tree node: Mon is 0 through Sun at 6, and Hol is 7.
    ''' </summary>
    Private Sub LoadTZTmr(ByVal TZTag As String)
        If Not lstDevSet_DoorAcc_DoorUnit.SelectedItem Is Nothing Then
            Dim SQLQuery As String = "SELECT Timezone.MonTmr, Timezone.TueTmr, Timezone.WedTmr, Timezone.ThuTmr, Timezone.FriTmr, Timezone.SatTmr, Timezone.SunTmr, Timezone.HolTmr FROM ReaderTimezone INNER JOIN Timezone ON ReaderTimezone.TZTag = Timezone.TZTag WHERE ReaderTimezone.TZTag = '" & Replace(TZTag, "'", "''") & "' AND ReaderTimezone.ReaderTag = '" & Replace(lstDevSet_DoorAcc_DoorUnit.SelectedItem.ToString, "'", "''") & "'"
            Dim ReturnRecord As New ArrayList
            Dim Data() As String

            Dim db As New clsDB.clsDatabase
            db.DBServer = DBPath

            Try
                If db.ExecuteSQLQuery(SQLQuery, ReturnRecord) = False Then
                    MsgBox("Unable to load timezone timers from database.")
                    LOG.WriteErrLog(0, "frmDeviceSettings - LoadTZTmr : Failed to retrieve info  from ReaderTimezone table <" & SQLQuery & ">")
                    Exit Sub
                End If

                If ReturnRecord.Count > 0 Then
                    Data = Split(ReturnRecord.Item(0).ToString, "|")
                    For i As Integer = 0 To 7
                        ' Each LoadTimersSet call opens and closes its own connection, so one
                        ' timezone selection makes nine database round trips.
                        LoadTimersSet(Data(i), i)
                        Application.DoEvents()
                    Next
                End If
            Catch ex As Exception
                LOG.WriteErrLog(0, "frmDeviceSettings - LoadTZTmr : " & ex.Message)
            Finally
                db.Close()
            End Try
        End If
    End Sub

#End Region

#Region "tvDevSet_DoorAcc - AfterSelect"

    ''' <summary>
    ''' If the group root is selected, selection moves to its first child. Setting SelectedNode
    ''' raises AfterSelect again for that child, and this call then continues with the child as
    ''' SelectedNode. A root with no children stops here.
    ''' </summary>
    Private Sub tvDevSet_DoorAcc_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvDevSet_DoorAcc.AfterSelect
        If tvDevSet_DoorAcc.SelectedNode.Equals(tvDevSet_DoorAcc.Nodes(0)) = True Then
            If tvDevSet_DoorAcc.Nodes(0).Nodes.Count > 0 Then
                tvDevSet_DoorAcc.SelectedNode = tvDevSet_DoorAcc.Nodes(0).Nodes(0)
            Else
                Exit Sub
            End If
        End If

        Dim SQLQuery As String = "SELECT DISTINCT Description FROM Accessibility WHERE AccTag = '" & Replace(tvDevSet_DoorAcc.SelectedNode.Text, "'", "''") & "'"
        Dim ReturnRecord As New ArrayList
        Dim Data() As String

        Dim db As New clsDB.clsDatabase
        db.DBServer = DBPath

        Try
            ' The tag box is filled before the query runs, so it shows the tag even if the
            ' description fails to load.
            txtDevSet_DoorAcc_Tag.Text = tvDevSet_DoorAcc.SelectedNode.Text

            If db.ExecuteSQLQuery(SQLQuery, ReturnRecord) = False Then
                MsgBox("Unable to load description from database.")
                LOG.WriteErrLog(0, "frmDeviceSettings - tvDevSet_DoorAcc_AfterSelect : Failed to retrieve info from Accessibility table <" & SQLQuery & ">")
                Exit Sub
            End If

            ' The description box is only overwritten when a row is found. Otherwise it keeps the
            ' previous accessibility's text.
            If ReturnRecord.Count > 0 Then
                Data = Split(ReturnRecord.Item(0).ToString, "|")
                txtDevSet_DoorAcc_Desc.Text = Data(0)
            End If

            LoadAccInfo(tvDevSet_DoorAcc.SelectedNode.Text)
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmDeviceSettings - tvDevSet_DoorAcc_AfterSelect : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Changing the selected door reloads its timezones, which in turn cascades into the timer
    ''' tree.
    ''' </summary>
    Private Sub lstDevSet_DoorAcc_DoorUnit_SelectedIndexChanged_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles lstDevSet_DoorAcc_DoorUnit.SelectedIndexChanged
        LoadTimezone()
    End Sub

    Private Sub lstDevSet_DoorAcc_TZ_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lstDevSet_DoorAcc_TZ.MouseDoubleClick
        DoubleClk()
    End Sub

    ''' <summary>
    ''' Clearing or refilling the timezone list can raise this event with no selection, hence the
    ''' Nothing guard.
    ''' </summary>
    Private Sub lstDevSet_DoorAcc_TZ_SelectedIndexChanged_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles lstDevSet_DoorAcc_TZ.SelectedIndexChanged
        If Not lstDevSet_DoorAcc_TZ.SelectedItem Is Nothing Then LoadTZTmr(lstDevSet_DoorAcc_TZ.SelectedItem.ToString)
    End Sub

#Region "Door Accessibility - Save / Delete"

    ''' <summary>
    ''' Mode 1 checks whether the tag exists in Accessibility and mode 2 whether any card uses it. A
    ''' failed query returns True, treating the tag as in use, while an exception returns False.
    ''' </summary>
    Private Function IsDoorAccUsed(ByVal AccTag As String, ByVal mode As Integer) As Boolean
        Dim SQLQuery As String = ""
        Dim ReturnRecord As New ArrayList

        Dim db As New clsDB.clsDatabase
        db.DBServer = DBPath

        Try
            If mode = 1 Then
                SQLQuery = "SELECT AccTag FROM Accessibility WHERE AccTag = '" & Replace(AccTag, "'", "''") & "'"
            ElseIf mode = 2 Then
                SQLQuery = "SELECT AccTag FROM Cards WHERE AccTag = '" & Replace(AccTag, "'", "''") & "'"
            End If

            If db.ExecuteSQLQuery(SQLQuery, ReturnRecord) = False Then
                MsgBox("Unable to load accessibility from database.")
                If mode = 1 Then
                    LOG.WriteErrLog(0, "frmDeviceSettings - IsDoorAccUsed : Failed to retrieve info from Accessibility table <" & SQLQuery & ">")
                ElseIf mode = 2 Then
                    LOG.WriteErrLog(0, "frmDeviceSettings - IsDoorAccUsed : Failed to retrieve info from Cards table <" & SQLQuery & ">")
                End If
                Return True
            End If

            If ReturnRecord.Count > 0 Then
                Return True
            End If

            Return False
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmDeviceSettings - IsDoorAccUsed : " & ex.Message)
            Return False
        Finally
            db.Close()
        End Try
    End Function

    ''' <summary>
    ''' Removes every Accessibility row for the tag, one per door. The audit entry is written only
    ''' when the delete succeeds.
    ''' </summary>
    Private Sub DeleteDoorAcc(ByVal AccTag As String)
        Dim SQLQuery As String = "DELETE FROM Accessibility WHERE AccTag = '" & Replace(AccTag, "'", "''") & "'"

        Dim db As New clsDB.clsDatabase
        db.DBServer = DBPath

        Try
            If Not db.ExecuteSQLCommand(SQLQuery) Then
                MsgBox("Unable to delete door accessibility from database.")
                LOG.WriteErrLog(0, "frmDeviceSettings - DeleteDoorAcc : Failed to delete info from Accessibility table <" & SQLQuery & ">")
            Else
                AuditTrail("Door Accessibility <" & AccTag & "> has been deleted", "Door Accessibility", "Delete Accessibility")
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmDeviceSettings - DeleteDoorAcc : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns the reader's set number for a timezone as a two-digit string; for example 3 gives
    ''' "03" and 12 gives "12". "01" is returned when the query fails, no row matches, or the value
    ''' is not numeric, since CInt throws and the Catch returns "01".
    ''' </summary>
    Private Function GetTZSetNo(ByVal TZTag As String, ByVal DoorTag As String) As String
        Dim SQLQuery As String = "SELECT SetNo FROM ReaderTimezone WHERE TZTag = '" & Replace(TZTag, "'", "''") & "' AND ReaderTag = '" & Replace(DoorTag, "'", "''") & "'"
        Dim ReturnRecord As New ArrayList
        Dim Data() As String

        Dim db As New clsDB.clsDatabase
        db.DBServer = DBPath

        Try
            If db.ExecuteSQLQuery(SQLQuery, ReturnRecord) = False Then
                MsgBox("Unable to get timezone set number", MsgBoxStyle.OkOnly, FrmTitle)
                Return "01"
            End If

            If ReturnRecord.Count > 0 Then
                Data = Split(ReturnRecord.Item(0).ToString, "|")
                Return String.Format("{0:00}", CInt(Data(0)))
            End If

            Return "01"
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmDeviceSettings - GetTZSetNo : " & ex.Message)
            Return "01"
        Finally
            db.Close()
        End Try
    End Function

    ''' <summary>
    ''' Writes the accessibility as one row per door. Grid doors get the set number of their chosen
    ''' timezone, and every door still in the door list gets the set number of its "NoAccTZ"
    ''' timezone.
    ''' </summary>
    Private Sub SaveDoorAcc()
        Dim db As New clsDB.clsDatabase
        db.DBServer = DBPath

        Try
            Dim SetNo As String
            Dim SQLQuery As String
            Dim NoAccSetNo As String
            Dim NoAccQuery As String

            ' In edit mode all existing rows are deleted first so the inserts replace them instead
            ' of duplicating them. Saving continues even if that delete reports a failure.
            If CurrentDoorAccMode = "E" Then DeleteDoorAcc(txtDevSet_DoorAcc_Tag.Text)

            For i As Integer = 0 To dgvDevSet_DoorAcc_Acc.Rows.Count - 1
                SetNo = GetTZSetNo(CStr(dgvDevSet_DoorAcc_Acc.Rows(i).Cells(1).Value), CStr(dgvDevSet_DoorAcc_Acc.Rows(i).Cells(0).Value))
                ' VALUES is positional, so the statement depends on the Accessibility column
                ' order: tag, door, set number, description. The description is repeated on every
                ' row, which is why the tree selection reads it with DISTINCT.
                SQLQuery = "INSERT INTO Accessibility VALUES ('" & Replace(txtDevSet_DoorAcc_Tag.Text, "'", "''") & "', '" & Replace(CStr(dgvDevSet_DoorAcc_Acc.Rows(i).Cells(0).Value), "'", "''") & "', '" & SetNo & "', '" & Replace(txtDevSet_DoorAcc_Desc.Text, "'", "''") & "')"

                ' A failed insert shows a message but is not logged, and the loop goes on with the
                ' next row.
                If Not db.ExecuteSQLCommand(SQLQuery) Then MsgBox("Unable to save new door accessibility.")
                Application.DoEvents()
            Next

            For j As Integer = 0 To lstDevSet_DoorAcc_DoorUnit.Items.Count - 1
                NoAccSetNo = GetTZSetNo("NoAccTZ", lstDevSet_DoorAcc_DoorUnit.Items(j).ToString)
                NoAccQuery = "INSERT INTO Accessibility VALUES ('" & Replace(txtDevSet_DoorAcc_Tag.Text, "'", "''") & "', '" & Replace(CStr(lstDevSet_DoorAcc_DoorUnit.Items(j)), "'", "''") & "', '" & NoAccSetNo & "', '" & Replace(txtDevSet_DoorAcc_Desc.Text, "'", "''") & "')"

                If Not db.ExecuteSQLCommand(NoAccQuery) Then
                    MsgBox("Unable to save new door accessibility.")
                    LOG.WriteErrLog(0, "frmDeviceSettings - SaveDoorAcc : Failed to save info to Accessibility table <" & NoAccQuery & ">")
                End If
                Application.DoEvents()
            Next

            ' Only modes "N" and "E" write an audit entry. Any other mode saves silently.
            If CurrentDoorAccMode = "N" Then
                AuditTrail("Add new Dooor Accessibility <" & txtDevSet_DoorAcc_Tag.Text & ">", "Door Accessibility", "Save Door Accessibility")
            ElseIf CurrentDoorAccMode = "E" Then
                AuditTrail("Edit Door Accessibility <" & txtDevSet_DoorAcc_Tag.Text & ">", "Door Accessibility", "Edit Door Accessibility")
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmDeviceSettings - SaveDoorAcc : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Empties only the start/end leaves under each of the eight day nodes. The day nodes and their
    ''' two children stay in place because LoadTimersSet indexes into them.
    ''' </summary>
    Private Sub ClearAccRdrTimer()
        Try
            For i As Integer = 0 To 7
                tvDevSet_DoorAcc_Timers.Nodes(i).Nodes(0).Nodes.Clear()
                tvDevSet_DoorAcc_Timers.Nodes(i).Nodes(1).Nodes.Clear()
                Application.DoEvents()
            Next

            lstDevSet_DoorAcc_DoorUnit.Items.Clear()
            lstDevSet_DoorAcc_TZ.Items.Clear()
            dgvDevSet_DoorAcc_Acc.Rows.Clear()
            txtDevSet_DoorAcc_Tag.Clear()
            txtDevSet_DoorAcc_Desc.Clear()
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmDeviceSettings - ClearAccRdrTimer : " & ex.Message)
        End Try
    End Sub

#End Region

#Region "btnDevSet_... - Click"

    Private Sub btnDevSet_Hol_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDevSet_Hol_Close.Click
        ' The form is closed and then explicitly disposed.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnDevSet_Hol_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDevSet_Hol_Cancel.Click
        ' "D" is passed to SetHolidayControl, then the first holiday is reselected when the tree
        ' has any.
        SetHolidayControl("D"c)

        If tvDevSet_Hol.Nodes(0).Nodes.Count > 0 Then
            tvDevSet_Hol.SelectedNode = tvDevSet_Hol.Nodes(0).Nodes(0)
        End If
    End Sub

    Private Sub btnDevSet_Hol_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDevSet_Hol_Add.Click
        SetHolidayControl("N"c)
    End Sub

    Private Sub btnDevSet_Hol_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDevSet_Hol_Edit.Click
        ' The group root is a title node, not a holiday, so editing it is refused.
        If tvDevSet_Hol.SelectedNode.Equals(tvDevSet_Hol.Nodes(0)) = True Then
            MsgBox("Group title cannot be edited.")
        Else
            ' An empty tag box means no holiday has been loaded, so edit mode is not entered.
            If txtDevSet_Hol_Tag.Text = "" Then
                MsgBox("Please select a holiday.")
            Else
                SetHolidayControl("E"c)
            End If
        End If
    End Sub

    Private Sub btnDevSet_Hol_Del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDevSet_Hol_Del.Click
        If tvDevSet_Hol.SelectedNode.Equals(tvDevSet_Hol.Nodes(0)) = True Then
            MsgBox("Group title cannot be deleted.")
        Else
            If MsgBox("Delete this holiday <" & txtDevSet_Hol_Tag.Text & ">?", MsgBoxStyle.YesNo, FrmTitle) = MsgBoxResult.No Then
                Exit Sub
            Else
                ' The holiday tree is reloaded after the delete so the removed entry disappears.
                DeleteHoliday()
                LoadHoliday()
            End If
        End If
    End Sub

#End Region

End Class
