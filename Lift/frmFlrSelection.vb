' Maintains the FlrSelection table, where each tag name owns a 64-floor mask stored as two
' 32-character strings of "0" and "1": Flr01 holds floors 1-32 and Flr02 holds floors 33-64. For
' display, PopulateFlrSelectionInfo loads every tag, GetDBFloors reads its two halves and
' GetFloorsValue compresses the mask into range text such as "1-3, 5". For saving,
' CheckValidFloorValues checks that text, and SetFloorsValue or SetLmtFloorsValue turns it back
' into a mask that SaveFloorSelection splits and writes. CurrentMode is shared state, set only by
' SetControl: "D" views, "N" adds and "E" edits, and the Save handler, SaveFloorSelection and the
' Enter handlers branch on it. DBPath, Lift and arrModule must be assigned before the form is
' shown, because the Shown handler calls SetControl("D"), which reads all three at once. Each
' successful add, update or delete also writes an AuditTrail row.
Imports cDB = clsDB.clsDatabase
Imports cLogs = clsLogs.clsLogs
Imports System.IO.StreamReader
Imports System.Text.Encoding
Imports LORVARENSecureClientConfig.LORVARENSecureClientConfig
Imports LORVARENSecureClientConfig.LORVARENSecureClientConfig.LORVARENCliParam
Public Class frmFlrSelection
    Private Log As New cLogs
    ''' <summary>
    ''' Database server passed to every clsDatabase instance this form creates and to the report
    ''' viewer.
    ''' </summary>
    Public DBPath As String
    Public User As String
    ''' <summary>
    ''' Codes checked in view mode: "LFT21" enables Add, "LFT22" enables Edit and "LFT23" enables
    ''' Delete. A missing code leaves that button disabled.
    ''' </summary>
    Public Lift As ArrayList
    ''' <summary>
    ''' Current form mode, "D", "N" or "E". It is written only by SetControl and read by the Save
    ''' handler, SaveFloorSelection and the textbox Enter handlers to choose between insert, update
    ''' and view behaviour.
    ''' </summary>
    Private CurrentMode As Char
    Private Const NullFloors As String = "00000000000000000000000000000000"
    Dim FrmTitle As String = "MAIS 2 Client"
    ''' <summary>
    ''' Module names: "Visitor" makes PopulateFlrSelectionInfo start hiding FS_Level tags above the
    ''' configured building floor, and "Demo" makes SaveFloorSelection accept only floors 1 and 2.
    ''' </summary>
    Public arrModule As New ArrayList
    ''' <summary>
    ''' Enters view mode once the form is visible, which also fills the grid. Lift must already hold
    ''' a list here, or the button checks in SetControl fail.
    ''' </summary>
    Private Sub frmFlrSelection_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        SetControl("D")
    End Sub

    ''' <summary>
    ''' Copies the clicked row's tag and its range text into the two textboxes. Delete and Edit then
    ''' act on whichever row was last clicked, or on the first row that PopulateFlrSelectionInfo
    ''' selected.
    ''' </summary>
    Private Sub dgvFlrSelection_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvFlrSelection.CellClick
        txtFlrSelection_Tag.Text = dgvFlrSelection.CurrentRow.Cells(0).Value.ToString
        txtFlrSelection_Floors.Text = dgvFlrSelection.CurrentRow.Cells(1).Value.ToString
    End Sub

    ''' <summary>
    ''' Deletes the tag shown in the textbox only after four gates, in order: built-in tag, empty
    ''' selection, use by a floor zone, then user confirmation. Only then is the row removed and the
    ''' grid reloaded.
    ''' </summary>
    Private Sub tsbtnFlrSelection_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnFlrSelection_Delete.Click
        ' Delete floor selection start
        If txtFlrSelection_Tag.Text.Length > 3 Then
            ' The length test above keeps Substring(0, 3) from throwing on short tags.
            ' "AllFloors", "NoFloors" and any tag starting with "FS_" in any letter case are
            ' built-in and refused here.
            If txtFlrSelection_Tag.Text = "AllFloors" Or txtFlrSelection_Tag.Text = "NoFloors" Or txtFlrSelection_Tag.Text.Substring(0, 3).ToUpper = "FS_" Then
                MsgBox("Default floor selection cannot be deleted", MsgBoxStyle.Exclamation, FrmTitle)
                Exit Sub
            End If
        End If
        ' Is there an items selected in the datagridview ?
        If txtFlrSelection_Tag.Text = "" Then
            MsgBox("No floor selection selected", MsgBoxStyle.Exclamation, FrmTitle)
            Exit Sub
        End If
        ' Is the selected floor selection used ?
        If IsFlrSelUsed(txtFlrSelection_Tag.Text) Then
            ' IsFlrSelUsed also returns True when its query fails or throws, so a database error
            ' ends up here and blocks the delete as well.
            MsgBox("Current floor selection is being used, delete will not be proceeded", MsgBoxStyle.Exclamation, FrmTitle)
            Exit Sub
        End If
        ' Ask the user if want to delete this actually
        If MsgBox("Confirm to delete floor selection <" & txtFlrSelection_Tag.Text & "> from the database?", MsgBoxStyle.YesNo, FrmTitle) = MsgBoxResult.Yes Then
            ' Delete the floor selection from database here
            DeleteFloorSelection(txtFlrSelection_Tag.Text)
            ' CurrentMode is already "D" here, because SetControl enables Delete only in view
            ' mode, so reloading the grid is enough.
            PopulateFlrSelectionInfo()
        End If
    End Sub

    ''' <summary>
    ''' Switches to add mode, which fills both textboxes with placeholder text that the Save handler
    ''' rejects if it is left unchanged.
    ''' </summary>
    Private Sub tsbtnFlrSelection_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnFlrSelection_Add.Click
        SetControl("N")
    End Sub

    ''' <summary>
    ''' Uses the same built-in tag guard as Delete. Passing it switches to edit mode, where only the
    ''' floors textbox is writable, so the tag stays the key for the UPDATE.
    ''' </summary>
    Private Sub tsbtnFlrSelection_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnFlrSelection_Edit.Click
        If txtFlrSelection_Tag.Text.Length > 3 Then
            If txtFlrSelection_Tag.Text = "AllFloors" Or txtFlrSelection_Tag.Text = "NoFloors" Or txtFlrSelection_Tag.Text.Substring(0, 3).ToUpper = "FS_" Then
                MsgBox("Default floor selection cannot be editted", MsgBoxStyle.Exclamation, FrmTitle)
                Exit Sub
            End If
        End If
        SetControl("E")
    End Sub

    ''' <summary>
    ''' Returns to view mode, which clears and reloads both textboxes and the grid, discarding any
    ''' unsaved text.
    ''' </summary>
    Private Sub tsbtnFlrSelection_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnFlrSelection_Cancel.Click
        SetControl("D")
    End Sub

    ''' <summary>
    ''' Validates in order: placeholder tag, placeholder floors, duplicate tag (add mode only),
    ''' floor range 1-64, then user confirmation. Each failure selects and focuses the offending
    ''' textbox and leaves the mode unchanged, so the user can correct the input and save again.
    ''' </summary>
    Private Sub tsbtnFlrSelection_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnFlrSelection_Save.Click
        Dim Msg As String
        Try
            Msg = ""
            ' Msg would stay empty in mode "D", but SetControl disables Save in view mode, so one
            ' of these two branches applies.
            If CurrentMode = "N" Then
                Msg = "Save new floor selection"
            ElseIf CurrentMode = "E" Then
                Msg = "Update current floor selection"
            End If
            If txtFlrSelection_Tag.Text = "<Floor Selection Tag Name>" Then
                MsgBox("Invalid floor selection tag name. Please enter a valid tag name", MsgBoxStyle.Exclamation, FrmTitle)
                txtFlrSelection_Tag.SelectAll()
                txtFlrSelection_Tag.Focus()
                Exit Sub
            End If
            If txtFlrSelection_Floors.Text = "<Floor Selection>" Then
                MsgBox("Invalid floor selection. Please enter a valid floor selection", MsgBoxStyle.Exclamation, FrmTitle)
                txtFlrSelection_Floors.SelectAll()
                txtFlrSelection_Floors.Focus()
                Exit Sub
            End If
            If CurrentMode = "N" Then
                ' CheckTagName returns True both for an existing tag and for a failed query, so a
                ' database error also blocks the insert. The check is skipped in edit mode because
                ' the tag there already exists.
                If CheckTagName(txtFlrSelection_Tag.Text) Then
                    MsgBox("Tag name is already in used. Please enter another tag name", MsgBoxStyle.Exclamation, FrmTitle)
                    txtFlrSelection_Tag.SelectAll()
                    txtFlrSelection_Tag.Focus()
                    Exit Sub
                End If
            End If
            ' This check always uses 1-64. The tighter demo limit of 1-2 is enforced later in
            ' SetLmtFloorsValue, which shows its own message and makes SaveFloorSelection write
            ' nothing.
            If Not CheckValidFloorValues(txtFlrSelection_Floors.Text) Then
                MsgBox("The floor selection values must be in the range of 1 - 64. Any value below 1 or above 64 will not be accepted.", MsgBoxStyle.Exclamation, FrmTitle)
                txtFlrSelection_Floors.SelectAll()
                txtFlrSelection_Floors.Focus()
                Exit Sub
            End If
            If MsgBox(Msg, MsgBoxStyle.YesNo, FrmTitle) = MsgBoxResult.Yes Then
                SaveFloorSelection()
                ' View mode is restored after SaveFloorSelection whether or not the database write
                ' succeeded, and the grid reload then shows what is actually stored.
                SetControl("D")
            End If
        Catch ex As Exception
            ' Exceptions raised during validation or saving are only logged; the user sees no
            ' message and the mode stays as it was.
            Log.WriteErrLog(cLogs.LogLevels.NORMAL, "frmFLrSelection() - tsbtnFlrSelection_Save_Click : " & ex.Message)
        End Try
    End Sub

    Private Sub tsbtnFlrSelection_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnFlrSelection_Close.Click
        ' Closing always reports OK to the caller.
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the floor selection report against the same database as a modal dialog and disposes it
    ''' once the viewer closes.
    ''' </summary>
    Private Sub tsbtnFlrSelection_Report_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnFlrSelection_Report.Click
        Dim FrmReportView As New frmReport.frmReportViewer()
        FrmReportView.DBPath = DBPath
        FrmReportView.WhichReport = frmReport.eReports.FloorSelection
        FrmReportView.ShowDialog(Me)
        FrmReportView.Dispose()
    End Sub

    ''' <summary>
    ''' Sets CurrentMode and then the read-only state, cursor and toolbar buttons for the given
    ''' mode: "D" views, "N" adds and "E" edits. Any other value changes only CurrentMode.
    ''' </summary>
    Private Sub SetControl(ByVal WhichFMode As Char)
        ' WhichFMode = D is Main, N is Add, E is Edit
        CurrentMode = WhichFMode
        Select Case WhichFMode
            Case "D"        ' View (Main Mode)
                ' Configure Textbox
                txtFlrSelection_Tag.ReadOnly = True
                txtFlrSelection_Tag.Cursor = Cursors.Default
                txtFlrSelection_Floors.ReadOnly = True
                ' Configure Toolstrip button for view mode
                If Lift.IndexOf("LFT21") >= 0 Then
                    tsbtnFlrSelection_Add.Enabled = True
                Else
                    tsbtnFlrSelection_Add.Enabled = False
                End If
                If Lift.IndexOf("LFT22") >= 0 Then
                    tsbtnFlrSelection_Edit.Enabled = True
                Else
                    tsbtnFlrSelection_Edit.Enabled = False
                End If
                If Lift.IndexOf("LFT23") >= 0 Then
                    tsbtnFlrSelection_Delete.Enabled = True
                Else
                    tsbtnFlrSelection_Delete.Enabled = False
                End If
                tsbtnFlrSelection_Report.Enabled = True
                tsbtnFlrSelection_Cancel.Enabled = False
                tsbtnFlrSelection_Save.Enabled = False
                tsbtnFlrSelection_Close.Enabled = True
                ' Configure refreshing information
                txtFlrSelection_Tag.Clear()
                txtFlrSelection_Floors.Clear()
                ' Populate Floor Selection Information
                Call PopulateFlrSelectionInfo()
            Case "N"        ' Add New Floor Selection
                ' Configure Textbox
                txtFlrSelection_Tag.ReadOnly = False
                txtFlrSelection_Tag.Cursor = Cursors.IBeam
                txtFlrSelection_Floors.ReadOnly = False
                ' These placeholder strings are the exact values the Save handler compares against
                ' to detect untouched fields.
                txtFlrSelection_Tag.Text = "<Floor Selection Tag Name>"
                txtFlrSelection_Floors.Text = "<Floor Selection>"
                ' Configure Toolstrip button for add mode
                tsbtnFlrSelection_Add.Enabled = False
                tsbtnFlrSelection_Edit.Enabled = False
                tsbtnFlrSelection_Delete.Enabled = False
                tsbtnFlrSelection_Report.Enabled = False
                tsbtnFlrSelection_Cancel.Enabled = True
                tsbtnFlrSelection_Save.Enabled = True
                tsbtnFlrSelection_Close.Enabled = False
                ' Configure refreshing information
                txtFlrSelection_Tag.Focus()
                txtFlrSelection_Tag.SelectAll()
            Case "E"
                ' Configure Textbox
                txtFlrSelection_Tag.ReadOnly = True
                txtFlrSelection_Tag.Cursor = Cursors.Default
                txtFlrSelection_Floors.ReadOnly = False
                ' Configure Toolstrip for edit mode
                tsbtnFlrSelection_Add.Enabled = False
                tsbtnFlrSelection_Edit.Enabled = False
                tsbtnFlrSelection_Delete.Enabled = False
                tsbtnFlrSelection_Report.Enabled = False
                tsbtnFlrSelection_Cancel.Enabled = True
                tsbtnFlrSelection_Save.Enabled = True
                tsbtnFlrSelection_Close.Enabled = False
        End Select
    End Sub

    ''' <summary>
    ''' Loads every tag into the grid with its range text, hides a consecutive run of FS_LevelNN
    ''' tags, then makes the first displayed row current and copies it into the textboxes. If the
    ''' query fails, a message is shown and the grid is left as it was; any exception is logged, and
    ''' the Finally block closes the connection in every case.
    ''' </summary>
    Private Sub PopulateFlrSelectionInfo()
        Dim Start As Integer
        Dim clsConfig As New LORVARENSecureClientConfig
        Dim ConfigParam As LORVARENSecureClientConfig.LORVARENCliParam

        ' The configuration is read from the application folder on every reload, though only the
        ' Visitor branch below uses it.
        ConfigParam = clsConfig.LoadConfigParam(Application.StartupPath)
        ' Both columns start out holding the tag. The second is later replaced with range text,
        ' and until then the tag it carries is the key passed to GetDBFloors.
        Dim SQlStr As String = "SELECT FlrSelTag AS [Tag Name], FlrSelTag AS [Floor Selection] FROM FlrSelection ORDER BY FlrSelTag"
        Dim DtsFlrSel As New DataSet
        Dim DB As New cDB
        DB.DBServer = DBPath
        Dim LastRow As Integer
        Dim I As Integer
        Dim j As Integer
        ' Start is the first FS_Level number to hide. With the Visitor module and a BuildingFloor
        ' of 10 it becomes 11, hiding FS_Level11, FS_Level12 and so on; without that module it is
        ' 0 + 1 = 1.
        If arrModule.IndexOf("Visitor") >= 0 Then
            Start = ConfigParam.BuildingFloor
        End If
        Start += 1
        Try
            If Not DB.ExecuteSQLTable(SQlStr, DtsFlrSel) Then
                MsgBox("Unable to retrieve floor selection information from the database", MsgBoxStyle.Exclamation, FrmTitle)
                Log.WriteErrLog(cLogs.LogLevels.NORMAL, "frmFlrSelection - PopulateFlrSelectionInfo : Failed to retrieve info from FlrSelection table <" & SQlStr & ">")
                Exit Sub
            Else
                With DtsFlrSel.Tables(0)
                    If .Rows.Count > 0 Then
                        LastRow = .Rows.Count - 1
                        For I = 0 To LastRow
                            For j = 0 To (.Columns.Count - 1)
                                'Change the tag name to floor selection 
                                If .Rows(I)(0).ToString.IndexOf("FS_Level" & String.Format("{0:00}", Start)) >= 0 Then
                                    Start += 1
                                    .Rows.RemoveAt(I)
                                    I -= 1
                                    LastRow -= 1
                                    Exit For
                                End If
                                ' Column 0 is only trimmed. Column 1 still holds the tag at this
                                ' point and is swapped for its range text, which costs one
                                ' GetDBFloors query per row.
                                If j = 1 Then
                                    .Rows(I)(j) = GetDBFloors(Trim(.Rows(I)(j)))
                                Else
                                    .Rows(I)(j) = Trim(.Rows(I)(j))
                                End If
                            Next
                            'exit when at last row
                            If I = LastRow Then Exit For
                        Next

                        ' The grid binds to the edited table, and its first displayed cell becomes
                        ' current so that the textboxes show the first remaining row.
                        dgvFlrSelection.DataSource = DtsFlrSel.Tables(0)
                        dgvFlrSelection.CurrentCell = dgvFlrSelection.FirstDisplayedCell

                        txtFlrSelection_Tag.Text = dgvFlrSelection.CurrentRow.Cells(0).Value.ToString
                        txtFlrSelection_Floors.Text = dgvFlrSelection.CurrentRow.Cells(1).Value.ToString
                    End If
                End With
            End If
        Catch ex As Exception
            Log.WriteErrLog(cLogs.LogLevels.NORMAL, "frmFlrSelection - PopulateFlrSelectionInfo : " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Looks up one tag's Flr01 and Flr02, joins them into a single 64-character mask and returns
    ''' its range text. If the query fails or finds no row, the initial string of 64 zeros is
    ''' returned as it is, not converted to range text.
    ''' </summary>
    Private Function GetDBFloors(ByVal FloorTag As String) As String
        Dim SqlStr As String
        Dim DtsFlrSel As New ArrayList
        Dim DB As New cDB
        Dim Flr As String = "0000000000000000000000000000000000000000000000000000000000000000"
        DB.DBServer = DBPath
        SqlStr = "SELECT Flr01, Flr02 FROM FlrSelection WHERE FlrSelTag = '" & SqlText(FloorTag) & "'"
        Try
            If Not DB.ExecuteSQLQuery(SqlStr, DtsFlrSel) Then
                MsgBox("Unable to retrieve floor values from database", MsgBoxStyle.Exclamation, FrmTitle)
                Log.WriteErrLog(cLogs.LogLevels.NORMAL, "frmFlrSelection - GetDBFloors : Failed to retrieve info from FlrSelection table <" & SqlStr & ">")
            Else
                If DtsFlrSel.Count > 0 Then
                    ' The first result entry is taken as one string whose columns are separated by
                    ' "|". Splitting it gives Flr01 and then Flr02, which are joined in floor
                    ' order.
                    Dim Params() As String = Split(CStr(DtsFlrSel(0)), "|")
                    Flr = GetFloorsValue(Params(0) + Params(1))
                End If
            End If
            Return Flr
        Catch ex As Exception
            Log.WriteErrLog(cLogs.LogLevels.NORMAL, "frmFlrSelection - PopulateFlrSelectionInfo : " & ex.Message)
            Return Flr
        Finally
            DB.Close()
        End Try
    End Function

    ''' <summary>
    ''' Turns a mask of "0" and "1" characters into range text. A "1" at 0-based position p means
    ''' floor p + 1, and runs of consecutive floors collapse into "a-b". For "1110100" the floors
    ''' are 1, 2, 3 and 5, giving "1-3, 5"; a mask with no "1" gives "0".
    ''' </summary>
    Private Function GetFloorsValue(ByVal FlrSel As String) As String
        Dim Flr As String = ""
        Dim arr As New ArrayList
        Dim I As Integer = 0
        Dim Status As String = ""
        Dim Diff As Integer
        Try
            ' Get all floor values start
            For I = 0 To (FlrSel.Length - 1)
                If FlrSel(I) = "1" Then
                    arr.Add(I + 1)
                End If
            Next I
            If (arr.Count = 0) Then
                ' Assigning the Integer 0 stores the string "0", and the loop below does not run
                ' for an empty list.
                Flr = 0
            End If
            For I = 0 To (arr.Count - 1)
                ' Status holds the last floor of the current run and is appended as "-Status" when
                ' the run breaks or the list ends; a floor with no neighbour is emitted on its
                ' own. Trace for 1, 2, 3, 5: "1", then Status 2, then Status 3, then the gap
                ' produces "1-3" and finally "1-3, 5".
                If I = 0 Then
                    Flr = arr(I).ToString
                Else
                    ' Floors are collected in ascending order, so Diff is at least 1. A Diff of 1
                    ' extends the run, and anything larger starts a new entry.
                    Diff = CInt(arr(I)) - CInt(arr(I - 1))
                    If Diff = 1 Then
                        Status = arr(I)
                        If I = (arr.Count - 1) Then
                            Flr = Flr & "-" & Status
                        End If
                    ElseIf Diff > 1 Then
                        If Status <> "" Then
                            Flr = Flr & "-" & Status
                            Status = ""
                        End If
                        Flr = Flr & ", " & arr(I)
                    End If
                End If
            Next
            Application.DoEvents()
            ' Get all floor values end
            Return Flr
        Catch ex As Exception
            Log.WriteErrLog(cLogs.LogLevels.NORMAL, "frmFlrSelection - GetFloorsValue : " & ex.Message)
            Return Flr
        End Try
    End Function

    ''' <summary>
    ''' Writes one AuditTrail row holding the date as yyyyMMdd, the time as HHmm, the user, the
    ''' message, the computer name, this form's name and the action. The INSERT names no columns, so
    ''' the values must follow the table's column order. A failure shows a message or is logged, and
    ''' it does not undo the change being audited.
    ''' </summary>
    Private Sub AuditTrail(ByVal Msg As String, ByVal ActionDone As String)
        ' user delete a floor selection tag name
        Dim CurrDate As String = DateTime.Now.ToString("yyyyMMdd")
        Dim CurrTime As String = DateTime.Now.ToString("HHmm")
        Dim SqlStr As String
        Dim DB As cDB
        Dim CompName As String = My.Computer.Name

        SqlStr = "INSERT INTO AuditTrail VALUES ('" & CurrDate & "', '" & CurrTime & "', '" & SqlText(User) & "', '" & SqlText(Msg) & "', '" & SqlText(CompName) & "', '" & "frmFlrSelection" & "', '" & SqlText(ActionDone) & "')"
        DB = New cDB()
        DB.DBServer = DBPath
        Try
            If Not DB.ExecuteSQLCommand(SqlStr) Then
                ' Insertion failed
                MsgBox("Unable to insert data into Audit Trail", MsgBoxStyle.Exclamation, FrmTitle)
                Log.WriteErrLog(cLogs.LogLevels.NORMAL, "frmFlrSelection - AuditTrail : Failed to insert info to AuditTrail table <" & SqlStr & ">")
            End If
        Catch ex As Exception
            Log.WriteErrLog(cLogs.LogLevels.NORMAL, "frmFlrSelection - AuditTrail : " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the row for the tag, then confirms to the user and records the deletion in
    ''' AuditTrail. Nothing is audited if the DELETE reports failure.
    ''' </summary>
    Private Sub DeleteFloorSelection(ByVal FlrSelTag As String)
        Dim SqlStr As String = "DELETE FROM FlrSelection WHERE FlrSelTag = '" & SqlText(FlrSelTag) & "'"
        Dim DB As New cDB
        DB.DBServer = DBPath
        Try
            If Not DB.ExecuteSQLCommand(SqlStr) Then
                MsgBox("Unable to delete the floor selection tag <" & FlrSelTag & "> from the database", MsgBoxStyle.Exclamation, FrmTitle)
                Log.WriteErrLog(cLogs.LogLevels.NORMAL, "frmFlrSelection - DeleteFloorSelection : Failed to delete info from FlrSelection table <" & SqlStr & ">")
            Else
                MsgBox("Floor Selection deleted successfully", MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
                ' Save information into audit trail table
                Call AuditTrail("User delete floor selection <" & FlrSelTag & ">", "Delete floor selection")
            End If
        Catch ex As Exception
            Log.WriteErrLog(cLogs.LogLevels.NORMAL, "frmFlrSelection - DeleteFloorSelection : " & ex.Message)
        Finally
            DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Converts the floors text to a mask, splits it into the Flr01 and Flr02 halves, and inserts
    ''' or updates according to CurrentMode, auditing on success. An empty mask means the converter
    ''' has already shown its own message, and nothing is written.
    ''' </summary>
    Private Sub SaveFloorSelection()
        Dim SqlStr As String = ""
        Dim FlrSelection As String
        Dim Flr01 As String
        Dim Flr02 As String
        If Me.arrModule.IndexOf("Demo") >= 0 Then
            FlrSelection = SetLmtFloorsValue(txtFlrSelection_Floors.Text)
        Else
            FlrSelection = SetFloorsValue(txtFlrSelection_Floors.Text)
        End If
        ' For a 64-character mask, Mid takes characters 1-32 and 33-64. The 2-character demo mask
        ' gives a 2-character Flr01 and an empty Flr02, because Mid starting past the end of the
        ' string returns an empty string.
        Flr01 = Mid(FlrSelection, 1, 32)
        Flr02 = Mid(FlrSelection, 33, 32)
        Dim DB As New cDB
        DB.DBServer = DBPath
        Try
            If Not FlrSelection = "" Then
                ' Add new floor selection into database start
                If CurrentMode = "N" Then
                    ' The new row takes five values in table order: the tag, the two halves and
                    ' two empty strings. The tag is trimmed both for storage and for the UPDATE
                    ' key.
                    SqlStr = "INSERT INTO FlrSelection VALUES ('" & SqlText(txtFlrSelection_Tag.Text.Trim) & "', '" & Flr01 & "', '" & Flr02 & "', '', '')"
                ElseIf CurrentMode = "E" Then
                    SqlStr = "UPDATE FlrSelection SET Flr01 = '" & Flr01 & "', Flr02 = '" & Flr02 & "' WHERE FlrSelTag = '" & SqlText(txtFlrSelection_Tag.Text.Trim) & "'"
                End If
                If Not DB.ExecuteSQLCommand(SqlStr) Then
                    ' Insertion failed
                    If CurrentMode = "N" Then
                        MsgBox("Unable to add new floor selection into the database", MsgBoxStyle.Exclamation, FrmTitle)
                        Log.WriteErrLog(cLogs.LogLevels.NORMAL, "frmFlrSelection - SaveFloorSelection : Failed to insert info to FlrSelection table <" & SqlStr & ">")
                    Else
                        MsgBox("Unable to update floor selection into the database", MsgBoxStyle.Exclamation, FrmTitle)
                        Log.WriteErrLog(cLogs.LogLevels.NORMAL, "frmFlrSelection - SaveFloorSelection : Failed to update info to FlrSelection table <" & SqlStr & ">")
                    End If
                Else
                    If CurrentMode = "N" Then
                        ' Save information into audit trail table
                        Call AuditTrail("Add new floor selection <" & txtFlrSelection_Tag.Text & ">", "Add New Floor Selection")
                    Else
                        Call AuditTrail("Updated floor selection <" & txtFlrSelection_Tag.Text & ">", "Updated Floor Selection")
                    End If

                End If
                ' Add new floor selection into database end
            End If
        Catch ex As Exception
            Log.WriteErrLog(cLogs.LogLevels.NORMAL, "frmFlrSelection - SaveFloorSelection : " & ex.Message)
        Finally
            DB.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Demo variant of SetFloorsValue with the same parsing, except that every number must be 1 or
    ''' 2 and the result is only two characters long: floor 1, then floor 2. An out-of-range value
    ''' or any parse error shows a message and returns "".
    ''' </summary>
    Private Function SetLmtFloorsValue(ByVal FlrValue As String) As String
        Dim str As String = ""
        Dim Floors(64) As Boolean
        Dim FlrCols() As String = Split(FlrValue, ",")
        Dim FlrFr As Integer
        Dim FlrTo As Integer
        Dim FlrSects() As String
        Try
            ' Get the floor in each of arrays start
            For i = 0 To FlrCols.Length - 1
                If InStr(FlrCols(i), "-") > 0 Then
                    'This is a range values
                    FlrSects = Split(FlrCols(i), "-")
                    FlrFr = CInt(FlrSects(0))
                    FlrTo = CInt(FlrSects(1))
                    If FlrFr < 1 Or FlrFr > 2 Or FlrTo < 1 Or FlrTo > 2 Then
                        MsgBox("Each numbers must in between 1 - 2 in demo version", MsgBoxStyle.OkOnly, FrmTitle)
                        Return ""
                    End If
                    For j = FlrFr To FlrTo
                        Floors(j) = True
                    Next
                Else
                    If CDbl(FlrCols(i)) < 1 Or CDbl(FlrCols(i)) > 2 Then
                        MsgBox("Each numbers must in between 1 - 2 demo version", MsgBoxStyle.OkOnly, FrmTitle)
                        Return ""
                    End If
                    Floors(CInt(FlrCols(i))) = True
                End If
            Next
            ' Get the floor in each of arrays end
        Catch ex As Exception
            MsgBox("Invalid Input", MsgBoxStyle.OkOnly, FrmTitle)
            Return ""
        End Try
        ' Build the string of floors start
        Application.DoEvents()
        For i = 1 To 2
            If Floors(i) = True Then
                str = str & "1"
            Else
                str = str & "0"
            End If
        Next
        ' Build the string of floors end
        Return str
    End Function

    ''' <summary>
    ''' Parses comma-separated floors and "a-b" ranges into a 64-character mask where character i is
    ''' "1" when floor i is selected. For "1-3,5" floors 1, 2, 3 and 5 are set, so the result is
    ''' "11101" followed by 59 zeros. A range whose start exceeds its end marks nothing, and an
    ''' empty item, such as the one after a trailing comma, throws and is reported as "Invalid
    ''' Input" with "" returned.
    ''' </summary>
    Private Function SetFloorsValue(ByVal FlrValue As String) As String
        Dim str As String = ""
        ' Index 0 is never set, so indices 1-64 map directly to floor numbers.
        Dim Floors(64) As Boolean
        Dim FlrCols() As String = Split(FlrValue, ",")
        Dim FlrFr As Integer
        Dim FlrTo As Integer
        Dim FlrSects() As String
        Try
            ' Get the floor in each of arrays start
            For i = 0 To FlrCols.Length - 1
                If InStr(FlrCols(i), "-") > 0 Then
                    'This is a range values
                    FlrSects = Split(FlrCols(i), "-")
                    FlrFr = CInt(FlrSects(0))
                    FlrTo = CInt(FlrSects(1))
                    If FlrFr < 1 Or FlrFr > 64 Or FlrTo < 1 Or FlrTo > 64 Then
                        MsgBox("Each numbers must in between 1 - 64", MsgBoxStyle.OkOnly, FrmTitle)
                        Return ""
                    End If
                    For j = FlrFr To FlrTo
                        Floors(j) = True
                    Next
                Else
                    ' A single value is range-checked as a Double and then converted to an array
                    ' index with CInt.
                    If CDbl(FlrCols(i)) < 1 Or CDbl(FlrCols(i)) > 64 Then
                        MsgBox("Each numbers must in between 1 - 64", MsgBoxStyle.OkOnly, FrmTitle)
                        Return ""
                    End If
                    Floors(CInt(FlrCols(i))) = True
                End If
            Next
            ' Get the floor in each of arrays end
        Catch ex As Exception
            MsgBox("Invalid Input", MsgBoxStyle.OkOnly, FrmTitle)
            Return ""
        End Try
        ' Build the string of floors start
        Application.DoEvents()
        For i = 1 To 64
            If Floors(i) = True Then
                str = str & "1"
            Else
                str = str & "0"
            End If
        Next
        ' Build the string of floors end
        Return str
    End Function

    ''' <summary>
    ''' Uses the same split rules as SetFloorsValue but builds no mask and shows no message. It
    ''' returns False if any item is outside 1-64 or fails to parse, for example an empty item from
    ''' ",," or a trailing comma.
    ''' </summary>
    Private Function CheckValidFloorValues(ByVal FloorSelection As String) As Boolean
        Dim IsValid As Boolean = True
        Dim FlrValues() As String
        Dim FrFlr As Integer
        Dim ToFlr As Integer
        Dim FrToFlr() As String
        FlrValues = Split(FloorSelection, ",")
        Try
            For i = 0 To FlrValues.Length - 1
                If InStr(FlrValues(i), "-") > 0 Then
                    'This is a range values
                    FrToFlr = Split(FlrValues(i), "-")
                    FrFlr = CInt(FrToFlr(0))
                    ToFlr = CInt(FrToFlr(1))
                    If FrFlr < 1 Or FrFlr > 64 Or ToFlr < 1 Or ToFlr > 64 Then
                        IsValid = False
                        Exit For
                    End If
                Else
                    If CDbl(FlrValues(i)) < 1 Or CDbl(FlrValues(i)) > 64 Then
                        IsValid = False
                        Exit For
                    End If
                End If
            Next
        Catch ex As Exception
            IsValid = False
        End Try
        Return IsValid
    End Function

    ''' <summary>
    ''' Returns True when a row with this tag already exists. A failed query also returns True, so
    ''' the caller refuses the tag, while an exception returns False.
    ''' </summary>
    Private Function CheckTagName(ByVal TagName As String) As Boolean
        Dim SqlStr As String
        Dim DtsFlrSel As New ArrayList
        Dim DB As New cDB
        Dim rtn As Boolean = False
        DB.DBServer = DBPath
        SqlStr = "SELECT FlrSelTag FROM FlrSelection WHERE FlrSelTag = '" & SqlText(TagName) & "'"
        Try
            If Not DB.ExecuteSQLQuery(SqlStr, DtsFlrSel) Then
                MsgBox("Unable to retrieve floor selection tag name information from database", MsgBoxStyle.Exclamation, FrmTitle)
                Log.WriteErrLog(cLogs.LogLevels.NORMAL, "frmFlrSelection - CheckTagName : Failed to retrieve info from FlrSelection table <" & SqlStr & ">")
                Return True
            Else
                If DtsFlrSel.Count > 0 Then
                    rtn = True
                End If
                Return rtn
            End If
        Catch ex As Exception
            Log.WriteErrLog(cLogs.LogLevels.NORMAL, "frmFlrSelection - CheckTagName : " & ex.Message)
            Return rtn
        Finally
            DB.Close()
        End Try
    End Function

    ''' <summary>
    ''' Returns True if any floor zone references the tag in one of its eight day columns, Monday to
    ''' Sunday plus holiday. A failed query or an exception also returns True, so the Delete handler
    ''' refuses to delete when the check cannot run.
    ''' </summary>
    Private Function IsFlrSelUsed(ByVal Tag As String) As Boolean
        Dim SafeTag As String = SqlText(Tag)
        Dim SqlStr As String = "SELECT FlrZoneTag FROM FlrZone WHERE MonFlrZone = '" & SafeTag & "' OR TueFlrZone = '" & SafeTag & "' OR WedFlrZone = '" & SafeTag & "' OR ThuFlrZone = '" & SafeTag & "' OR FriFlrZone = '" & SafeTag & "' OR SatFlrZone = '" & SafeTag & "' OR SunFlrZone = '" & SafeTag & "' OR HolFlrZone = '" & SafeTag & "'"
        Dim DtsFlrSel As New ArrayList
        Dim DB As New cDB
        DB.DBServer = DBPath
        Try
            If Not DB.ExecuteSQLQuery(SqlStr, DtsFlrSel) Then
                MsgBox("Unable to check current floor selection status", MsgBoxStyle.OkOnly, FrmTitle)
                Log.WriteErrLog(cLogs.LogLevels.NORMAL, "frmFlrSelection - IsFlrSelUsed : Failed to retrieve info from FlrZone table <" & SqlStr & ">")
                Return True
            Else
                If DtsFlrSel.Count > 0 Then
                    Return True
                Else
                    Return False
                End If
            End If
        Catch ex As Exception
            Log.WriteErrLog(cLogs.LogLevels.NORMAL, "frmFlrSelection - IsFlrSelUsed : " & ex.Message)
            Return True
        Finally
            DB.Close()
        End Try
    End Function

    ''' <summary>
    ''' In add or edit mode, entering the tag box selects its text so that typing replaces it; in
    ''' view mode the text is left alone.
    ''' </summary>
    Private Sub txtFlrSelection_Tag_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFlrSelection_Tag.Enter
        If CurrentMode = "E" Or CurrentMode = "N" Then
            txtFlrSelection_Tag.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Same rule as the tag box: the floors text is selected on entry only while adding or editing.
    ''' </summary>
    Private Sub txtFlrSelection_Floors_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFlrSelection_Floors.Enter
        If CurrentMode = "E" Or CurrentMode = "N" Then
            txtFlrSelection_Floors.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Blocks typing "|" in the tag name. "|" is the separator GetDBFloors splits query results on.
    ''' </summary>
    Private Sub txtBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFlrSelection_Tag.KeyPress
        Select Case e.KeyChar
            Case "|"
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Lets through digits, "," and "-" plus control keys such as Backspace. Every other printable
    ''' key, including space, is dropped, which matches the characters SetFloorsValue parses.
    ''' </summary>
    Private Sub txtBoxNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFlrSelection_Floors.KeyPress
        If IsNumeric(e.KeyChar) Then
            e.Handled = False
        ElseIf e.KeyChar = "," Or e.KeyChar = "-" Then
            e.Handled = False
        Else
            If Char.IsControl(e.KeyChar) = False Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the tag as soon as its whole text reads "FS_" in any letter case. Typing a name that
    ''' starts with that prefix passes through exactly "FS_", so such a name is cleared before it is
    ''' finished.
    ''' </summary>
    Private Sub txtFlrSelection_Tag_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFlrSelection_Tag.TextChanged
        If txtFlrSelection_Tag.Text.ToUpper = "FS_" Then
            MsgBox("The floor selection tag cannot be used as <FS_> is system value.", MsgBoxStyle.Critical, FrmTitle)
            txtFlrSelection_Tag.Text = ""
            txtFlrSelection_Tag.Focus()
        Else

        End If
    End Sub

    ''' <summary>
    ''' Double-clicking selects the whole floors text so it can be retyped.
    ''' </summary>
    Private Sub txtFlrSelection_Floors_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtFlrSelection_Floors.MouseDoubleClick
        txtFlrSelection_Floors.Focus()
        txtFlrSelection_Floors.SelectAll()
    End Sub

    ''' <summary>
    ''' Double-clicking selects the whole tag text so it can be retyped.
    ''' </summary>
    Private Sub txtFlrSelection_Tag_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtFlrSelection_Tag.MouseDoubleClick
        txtFlrSelection_Tag.Focus()
        txtFlrSelection_Tag.SelectAll()
    End Sub

    ' Doubles single quotes so a value can be placed inside a SQL string literal
    Private Function SqlText(ByVal Value As String) As String
        ' Every text placed in a SQL literal in this form goes through here. The exceptions are
        ' the fixed form name and the masks, date and time, which contain only digits.
        Return Replace(Value, "'", "''")
    End Function

End Class
