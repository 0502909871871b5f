''' <summary>
''' Lets the user choose which floor zones the lift named by CurrentLiftTag may use, and rewrites
''' that lift's zone and floor-selection rows in the database at DBPath. On load it fills the
''' checked list from the FlrZone table, reads the lift's stored zone and floor-selection set
''' numbers into two slot arrays, and builds the visitor tag lists that saving leaves alone. On OK
''' it deletes the lift's non-default, non-visitor rows, frees slots no longer wanted, and inserts
''' each checked zone into the slot it already holds or the lowest free one, gathering each zone's
''' floor selections into LiftFlr so they are saved the same way afterwards. DBPath, CurrentLiftTag,
''' Liftzone and arrModule must be set before the form loads, since the load handler reads them.
''' </summary>
Public Class frmLiftzoneSelect
    Dim LOG As New clsLogs.clsLogs()
    ''' <summary>
    ''' Server given to every clsDB.clsDatabase the form opens.
    ''' </summary>
    Public DBPath As String
    ''' <summary>
    ''' Lift being edited; escaped with SqlText and used to filter every row read or deleted and to
    ''' tag every row inserted.
    ''' </summary>
    Public CurrentLiftTag As String
    ''' <summary>
    ''' Zone tags the caller marks as already assigned; PopulateFlrZone checks each one that appears
    ''' in the list.
    ''' </summary>
    Public Liftzone As New ArrayList
    Public Mode As Char
    ''' <summary>
    ''' Floor-selection tags gathered by RetrieveFlrSelection for each saved zone, without
    ''' duplicates or blanks; SaveLiftFSelection inserts them and then clears the list.
    ''' </summary>
    Private LiftFlr As New ArrayList
    ''' <summary>
    ''' Floor-selection slot table indexed by set number from 0 to MaxFlrSetNo; only column 0 is
    ''' used, holding the tag in that slot or Nothing when the slot is free.
    ''' </summary>
    Private LiftFlrSelList(,) As String
    ''' <summary>
    ''' Zone slot table, same layout as LiftFlrSelList, filled by GetCurrentLiftFlrZone and updated
    ''' as zones are saved.
    ''' </summary>
    Private LiftFlrZoneList(,) As String
    ''' <summary>
    ''' With more than UserMaxFlrSetNo zones it becomes count minus 60 plus BuildingFloor; for
    ''' example 70 zones and BuildingFloor 10 give 20.
    ''' </summary>
    Private TotalFZ As Integer

    ''' <summary>
    ''' Visitor floor-selection tags FS_Level01 to FS_Level30; slots holding them are never freed.
    ''' </summary>
    Dim sFlrSelection As New ArrayList
    ''' <summary>
    ''' Visitor zone tags FZ_VisitorLV01 to FZ_VisitorLV30; they are left out of bulk checking and
    ''' never inserted by SaveLiftFloorZone.
    ''' </summary>
    Dim sFlrZone As New ArrayList

    ''' <summary>
    ''' Highest set number the slot searches use, the starting value of each search, and the cap
    ''' shown in the limit message.
    ''' </summary>
    Dim UserMaxFlrSetNo As Integer = 60
    ''' <summary>
    ''' Upper bound of both slot arrays, so set numbers read from the database up to 90 fit.
    ''' </summary>
    Dim MaxFlrSetNo As Integer = 90

    ''' <summary>
    ''' Enabled module names from the caller; containing "Visitor" changes which visitor zones are
    ''' listed and how the zone limit is counted.
    ''' </summary>
    Public arrModule As New ArrayList

    '--------------------------------------------------
    '   1ST LOAD
    '--------------------------------------------------
    Private Sub frmLiftzoneSelect_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load all available floorzone
        PopulateFlrZone()
        ' Get current STD FS settings to an array
        GetCurrentLiftFlrSel()
        ' Get current STD FZ settings to an array
        GetCurrentLiftFlrZone()
        ' Get default Visitor settings
        GetDefVisitorValue()
    End Sub

    ''' <summary>
    ''' Doubles each single quote so a value fits inside a quoted SQL literal; Lift 'A' becomes Lift
    ''' ''A''.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    ''' <summary>
    ''' Builds the list as "All" first, then "NoFloorZone", then the other tags in FlrZone order,
    ''' hiding a run of visitor zones and checking the zones named in Liftzone.
    ''' </summary>
    Private Sub PopulateFlrZone()

        Dim CliConfig As New LORVARENSecureClientConfig
        Dim CliParam As LORVARENSecureClientConfig.LORVARENCliParam

        ' Only BuildingFloor from the client configuration is used here.
        CliParam = CliConfig.LoadConfigParam(Application.StartupPath)


        Dim strSQL As String = "SELECT FlrZoneTag FROM FlrZone ORDER BY FlrZoneTag"
        Dim arrFlrZone As New ArrayList
        Dim db As New clsDB.clsDatabase
        Dim idx_fz As Integer
        Dim FLZ_Tag() As String
        Dim index_val As Integer

        db.DBServer = DBPath

        idx_fz = 0

        If arrModule.IndexOf("Visitor") >= 0 Then
            idx_fz = CliParam.BuildingFloor
        End If

        ' idx_fz is the first visitor number to hide: 1 without the Visitor module, BuildingFloor
        ' + 1 with it, so BuildingFloor 5 gives 6 and FZ_VisitorLV01 to FZ_VisitorLV05 stay
        ' listed.
        idx_fz = idx_fz + 1

        Try
            clbLiftzoneSelect.Items.Clear()
            ' Index 0 is always "All"; the ItemCheck handler treats it as the select-all box.
            clbLiftzoneSelect.Items.Add("All")

            If Not db.ExecuteSQLQuery(strSQL, arrFlrZone) Then
                MsgBox("Unable to retrieve the floor zone information from the database", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MAIS Client")
                LOG.WriteErrLog(ITGlogs.LORVARENException.ExceptionType.clsDB, "frmLiftzoneSelect - PopulateFlrZone : Failed to retrieve info from FlrZone table <" & strSQL & ">")
            Else
                If arrFlrZone.Count > 0 Then
                    If arrFlrZone.Count > UserMaxFlrSetNo Then
                        ' Example: 75 zones and BuildingFloor 8 give 75 - 60 + 8 = 23.
                        TotalFZ = arrFlrZone.Count - UserMaxFlrSetNo + CliParam.BuildingFloor
                    Else
                        TotalFZ = arrFlrZone.Count
                    End If
                    For index_val = 0 To arrFlrZone.Count - 1
                        ' Rows come back as pipe-joined columns; only the first piece, the tag, is
                        ' used.
                        FLZ_Tag = Strings.Split(arrFlrZone(index_val), "|")
                        If FLZ_Tag(0) = "NoFloorZone" Then
                            ' NoFloorZone goes to position 1, just after All, wherever it falls in
                            ' the sorted result.
                            clbLiftzoneSelect.Items.Insert(1, FLZ_Tag(0))
                        Else

                            ' Visitor tags are hidden one number at a time: each match advances
                            ' idx_fz, so the sorted FZ_VisitorLV06, 07, 08 are all skipped, but a
                            ' gap in the numbering stops the hiding and later visitor tags are
                            ' listed.
                            If FLZ_Tag(0).Trim.IndexOf("FZ_VisitorLV" & String.Format("{0:00}", idx_fz)) >= 0 Then
                                idx_fz = idx_fz + 1

                            Else
                                clbLiftzoneSelect.Items.Add(FLZ_Tag(0))
                            End If


                        End If

                        ' Only tags that are both in Liftzone and present in the list are checked,
                        ' so a hidden visitor zone is never checked; each check raises ItemCheck,
                        ' which may also change the All box.
                        If Liftzone.IndexOf(FLZ_Tag(0)) >= 0 AndAlso clbLiftzoneSelect.Items.IndexOf(FLZ_Tag(0)) >= 0 Then
                            clbLiftzoneSelect.SetItemChecked(clbLiftzoneSelect.Items.IndexOf(FLZ_Tag(0)), True)
                        End If

                    Next

                End If

            End If
        Catch ex As Exception
            LOG.WriteErrLog(ITGlogs.LORVARENException.ExceptionType.clsDB, "frmLiftzoneSelect - PopulateFlrZone : " & ex.Message)
        Finally
            ' Closes the connection on every path, including a failed query or an exception.
            db.Close()
        End Try
    End Sub

    '--------------------------------------------------
    '   CANCEL
    '--------------------------------------------------
    Private Sub btnLiftzoneSelect_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLiftzoneSelect_Cancel.Click
        ' Cancel writes nothing to the database.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    '--------------------------------------------------
    '   SAVE SETTINGS
    '--------------------------------------------------
    Private Sub btnLiftzoneSelect_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLiftzoneSelect_OK.Click
        ' Answering No leaves the form open with nothing changed.
        If MsgBox("Save changes?", MsgBoxStyle.YesNo, "MAIS Client") = MsgBoxResult.No Then
            '   Do nothing
        Else
            '   Clear previous settings
            If Not ClearLiftSettings() Then
                ' If the user continues after a failed clear, new rows are inserted next to any
                ' old rows that were not deleted.
                If MsgBox("Unable to clear previous lift settings, do you wish to continue saving the new settings?", MsgBoxStyle.YesNo, "MAIS Client") = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
            '----------------------------------------
            '   Save new settings
            SaveSettings()

            ' OK is reported even when a save step failed, because SaveSettings returns no result
            ' and its steps only log and show a message.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            MsgBox("Make sure to resend the new setting to all cards for changes to take effect!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            Me.Close()
        End If
    End Sub
#Region "Save settings"
    ''' <summary>
    ''' Order matters: SaveLiftFloorZone fills LiftFlr through RetrieveFlrSelection, and
    ''' SaveLiftFSelection then saves and empties that list.
    ''' </summary>
    Private Sub SaveSettings()
        SaveLiftFloorZone()
        SaveLiftFSelection()
    End Sub
    ''' <summary>
    ''' Frees slots 3 to 60 whose zone is no longer checked, so SaveLiftFloorZone can reuse them.
    ''' Visitor zones kept by ClearLiftZone keep their slots. With nothing checked the inner loop
    ''' never runs and found stays False, freeing every other slot.
    ''' </summary>
    Private Sub CheckLiftFlrZoneChanges()
        ' Set for each slot by the inner loop, which compares the slot's tag with the text of
        ' every checked item.
        Dim found As Boolean
        Try


            For i As Integer = 3 To UserMaxFlrSetNo
                For Each index As Integer In clbLiftzoneSelect.CheckedIndices
                    If LiftFlrZoneList(i, 0) = clbLiftzoneSelect.Items(index).ToString Then
                        found = True
                        Exit For
                    Else
                        found = False
                    End If
                Next
                ' Empty slots hold Nothing, match nothing and simply stay Nothing.
                If found = False And sFlrZone.IndexOf(LiftFlrZoneList(i, 0)) < 0 Then LiftFlrZoneList(i, 0) = Nothing
            Next

        Catch ex As Exception
            LOG.WriteErrLog(ITGlogs.LORVARENException.ExceptionType.clsDB, "frmLiftzoneSelect - CheckLiftFlrZoneChanges : " & ex.Message)

        End Try

    End Sub
    ''' <summary>
    ''' Inserts one LiftFlrZone row per checked zone and collects that zone's floor selections;
    ''' slots are taken from 3 to UserMaxFlrSetNo.
    ''' </summary>
    Private Sub SaveLiftFloorZone()
        ' Reset to 60 after each insert, so every search starts high and keeps the lowest free
        ' slot it meets.
        Dim setnumindex As Integer = UserMaxFlrSetNo
        Dim db As New clsDB.clsDatabase
        Dim strSQL As String


        db.DBServer = DBPath
        Try
            ' Must run first so slots of zones the user unchecked count as free in the search
            ' below.
            CheckLiftFlrZoneChanges()

            'Save lift zone info
            For Each selectedindex As Integer In clbLiftzoneSelect.CheckedIndices
                ' All, AllFloorZone, NoFloorZone and visitor zones are not inserted; ClearLiftZone
                ' keeps the stored default and visitor rows.
                If Not (clbLiftzoneSelect.Items(selectedindex).ToString = "AllFloorZone" Or clbLiftzoneSelect.Items(selectedindex).ToString = "NoFloorZone" Or clbLiftzoneSelect.Items(selectedindex).ToString = "All" Or sFlrZone.IndexOf(clbLiftzoneSelect.Items(selectedindex).ToString) >= 0) Then
                    '   Get available set number
                    For i As Integer = 3 To UserMaxFlrSetNo
                        ' A slot already holding this zone wins at once; otherwise the lowest free
                        ' slot is kept. Example: slots 3 and 4 hold other zones and 5 is free, so
                        ' setnumindex ends at 5.
                        If LiftFlrZoneList(i, 0) = clbLiftzoneSelect.Items(selectedindex).ToString Then
                            ' The formatted text is converted back to Integer on assignment, so
                            ' "07" becomes 7.
                            setnumindex = String.Format("{0:00}", i)
                            Exit For
                        ElseIf LiftFlrZoneList(i, 0) = Nothing Then
                            If setnumindex > i Then setnumindex = i
                        End If
                    Next
                    '   Insert information to LiftFlrZone table                    
                    strSQL = "INSERT INTO LiftFlrZone VALUES ('" & SqlText(CurrentLiftTag) & "', '" & String.Format("{0:00}", setnumindex) & "', '" & SqlText(clbLiftzoneSelect.Items(selectedindex).ToString) & "')"

                    ' Values go in table column order as lift tag, two-digit set number, zone tag.
                    ' On failure the method stops, leaving earlier zones saved and later zones,
                    ' with their floor selections, unsaved.
                    If Not db.ExecuteSQLCommand(strSQL) Then
                        MsgBox("Unable to save changes to the lift zone", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MAIS Client")
                        LOG.WriteErrLog(ITGlogs.LORVARENException.ExceptionType.clsDB, "frmLiftzoneSelect - SaveLiftFloorZone : Failed to insert info to LiftFlrZone table <" & strSQL & ">")
                        Exit Sub
                    Else

                        ' Recording the slot stops a later checked zone from taking the same free
                        ' slot during this save.
                        LiftFlrZoneList(setnumindex, 0) = clbLiftzoneSelect.Items(selectedindex).ToString
                        setnumindex = UserMaxFlrSetNo
                        ' Adds this zone's floor selections to LiftFlr for SaveLiftFSelection.
                        RetrieveFlrSelection(clbLiftzoneSelect.Items(selectedindex).ToString)

                    End If

                End If

            Next
        Catch ex As Exception
            LOG.WriteErrLog(ITGlogs.LORVARENException.ExceptionType.clsDB, "frmLiftzoneSelect - SaveLiftFloorZone : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Reads the eight day and holiday floor-selection columns of one zone and appends each new,
    ''' non-empty tag to LiftFlr.
    ''' </summary>
    Private Sub RetrieveFlrSelection(ByVal WhichFloorZone As String)
        Dim strSQL As String = "SELECT MonFlrZone, TueFlrZone, WedFlrZone, ThuFlrZone, FriFlrZone, SatFlrZone, SunFlrZone, HolFlrZone FROM FlrZone WHERE FlrZoneTag = '" & SqlText(WhichFloorZone) & "'"
        Dim arrFlrZone As New ArrayList
        Dim db As New clsDB.clsDatabase

        db.DBServer = DBPath
        Try
            If Not db.ExecuteSQLQuery(strSQL, arrFlrZone) Then
                MsgBox("Unable to retrieve floor selection information from database", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MAIS Client")
                LOG.WriteErrLog(ITGlogs.LORVARENException.ExceptionType.clsDB, "frmLiftzoneSelect - RetrieveFlrSelection : Failed to retrieve info from FlrZone table <" & strSQL & ">")
                Exit Sub
            Else
                If arrFlrZone.Count > 0 Then
                    ' Only the first row is read; the loop bound of Length - 2 leaves out the last
                    ' split piece.
                    Dim CurrentValue() As String = Strings.Split(arrFlrZone(0), "|")
                    For i As Integer = 0 To CurrentValue.Length - 2
                        ' Blank columns and tags already collected from another zone are skipped,
                        ' so each floor selection is inserted once.
                        If LiftFlr.IndexOf(CurrentValue(i)) < 0 And CurrentValue(i) <> "" Then
                            LiftFlr.Add(CurrentValue(i))
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ITGlogs.LORVARENException.ExceptionType.clsDB, "frmLiftzoneSelect - RetrieveFlrSelection : " & ex.Message)
            Exit Sub
        Finally
            db.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Frees slots 3 to 40 whose floor selection is not in LiftFlr; it has to run after the zones
    ''' are saved, since LiftFlr is only filled then. Visitor floor selections kept by
    ''' ClearLiftFloorSelection keep their slots.
    ''' </summary>
    Private Sub CheckLiftFlrSelChanges()
        For i As Integer = 3 To 40
            ' A slot is kept when its tag is still used by a saved zone or is a visitor floor
            ' selection.
            If LiftFlr.IndexOf(LiftFlrSelList(i, 0)) < 0 And sFlrSelection.IndexOf(LiftFlrSelList(i, 0)) < 0 Then
                LiftFlrSelList(i, 0) = Nothing
            End If

        Next
    End Sub
    ''' <summary>
    ''' Inserts one LiftFlrSelection row per tag in LiftFlr, reusing the slot the tag holds or the
    ''' lowest free slot from 3 to 60, then empties LiftFlr.
    ''' </summary>
    Private Sub SaveLiftFSelection()
        Dim setnumindex As Integer = UserMaxFlrSetNo
        Dim db As New clsDB.clsDatabase
        Dim strSQL As String

        db.DBServer = DBPath
        Try
            ' Frees slots of floor selections no longer used before the slot search.
            CheckLiftFlrSelChanges()
            For i As Integer = 0 To LiftFlr.Count - 1
                ' AllFloors and NoFloors rows survive ClearLiftFloorSelection, so they are not
                ' inserted again.
                If Not (LiftFlr.Item(i) = "AllFloors" Or LiftFlr.Item(i) = "NoFloors") Then
                    '   Get available set number
                    For j As Integer = 3 To UserMaxFlrSetNo
                        ' Same search as for zones: a held slot wins at once, otherwise the lowest
                        ' free slot is kept.
                        If LiftFlrSelList(j, 0) = LiftFlr(i) Then
                            setnumindex = String.Format("{0:00}", j)
                            Exit For
                        ElseIf LiftFlrSelList(j, 0) = Nothing Then
                            If setnumindex > j Then setnumindex = j
                        End If
                    Next
                    '   Insert info to LiftFlrSelection
                    strSQL = "INSERT INTO LiftFlrSelection VALUES ('" & SqlText(CurrentLiftTag) & "', '" & SqlText(CStr(LiftFlr(i))) & "', '" & String.Format("{0:00}", setnumindex) & "')"

                    ' Column order here is lift tag, floor-selection tag, set number, unlike
                    ' LiftFlrZone where the set number comes second.
                    If Not db.ExecuteSQLCommand(strSQL) Then
                        MsgBox("Unable to save lift floor selection", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MAIS Client")
                        LOG.WriteErrLog(ITGlogs.LORVARENException.ExceptionType.clsDB, "frmLiftzoneSelect - SaveLiftFSelection : Failed to insert info to LiftFlrSelection table <" & strSQL & ">")
                        Exit Sub
                    Else
                        ' Recording the slot keeps the next tag from landing in the same free
                        ' slot.
                        LiftFlrSelList(setnumindex, 0) = LiftFlr(i)
                        setnumindex = UserMaxFlrSetNo
                    End If

                End If


            Next
            ' Reached only when the loop finishes; the failure exit and the exception path skip
            ' it.
            LiftFlr.Clear()
        Catch ex As Exception
            LOG.WriteErrLog(ITGlogs.LORVARENException.ExceptionType.clsDB, "frmLiftzoneSelect - SaveLiftFSelection : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub
#End Region

#Region "Clear settings"
    ''' <summary>
    ''' Deletes the lift's old zone rows, then its old floor-selection rows. A zone failure asks
    ''' whether to go on; a floor-selection failure always returns False and leaves the decision to
    ''' the caller's prompt.
    ''' </summary>
    Private Function ClearLiftSettings() As Boolean
        'Clear lift zone
        If Not ClearLiftZone() Then
            If MsgBox("Unable to clear previous lift zone setting. Do you wish to continue?", MsgBoxStyle.YesNo, "MAIS Client") = MsgBoxResult.No Then
                Return False
            End If
        End If

        'clear lift floor selection
        If Not ClearLiftFloorSelection() Then
            MsgBox("Unable to clear previous lift floor selection setting", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "MAIS Client")
            Return False
        End If

        Return True
    End Function
    ''' <summary>
    ''' Deletes the lift's LiftFlrZone rows except AllFloorZone, NoFloorZone and FZ_VisitorLV01 to
    ''' FZ_VisitorLV30, so default and visitor rows persist across saves.
    ''' </summary>
    Private Function ClearLiftZone() As Boolean
        Dim strSQL As String
        Dim strSQL_Add As String = Nothing
        Dim db As New clsDB.clsDatabase

        db.DBServer = DBPath
        Try
            For i As Integer = 1 To 30
                ' Each pass adds one OR term; i = 3 adds OR FlrZoneTag = 'FZ_VisitorLV03'.
                strSQL_Add = strSQL_Add & " OR FlrZoneTag = '" & "FZ_VisitorLV" & String.Format("{0:00}", i) & "' "
            Next
            ' The NOT wraps the whole OR group, so a row is deleted only when its tag matches none
            ' of the kept tags.
            strSQL = "DELETE FROM LiftFlrZone WHERE LiftTag = '" & SqlText(CurrentLiftTag) & "' AND NOT (FlrZoneTag = 'AllFloorZone' OR FlrZoneTag = 'NoFloorZone' " & strSQL_Add & " )"

            If Not db.ExecuteSQLCommand(strSQL) Then
                LOG.WriteErrLog(ITGlogs.LORVARENException.ExceptionType.clsDB, "frmLiftzoneSelect - ClearLiftZone : Failed to delete info from LiftFlrZone table <" & strSQL & ">")
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ITGlogs.LORVARENException.ExceptionType.clsDB, "frmLiftzoneSelect - ClearLiftZone : " & ex.Message)
            Return False
        Finally
            db.Close()
        End Try
    End Function
    ''' <summary>
    ''' Same pattern for LiftFlrSelection, keeping AllFloors, NoFloors and the FS_Level tags.
    ''' </summary>
    Private Function ClearLiftFloorSelection() As Boolean
        Dim strSQL As String
        Dim strSQL_Add As String = Nothing
        Dim db As New clsDB.clsDatabase

        db.DBServer = DBPath
        Try
            ' Starts at 0, so FS_Level00 through FS_Level30, 31 tags, are kept.
            For i As Integer = 0 To 30
                strSQL_Add = strSQL_Add & " OR FlrSelTag = '" & "FS_Level" & String.Format("{0:00}", i) & "' "
            Next
            strSQL = "DELETE FROM LiftFlrSelection WHERE LiftTag = '" & SqlText(CurrentLiftTag) & "' AND NOT (FlrSelTag = 'AllFloors' OR FlrSelTag = 'NoFloors' " & strSQL_Add & " )"

            If Not db.ExecuteSQLCommand(strSQL) Then
                LOG.WriteErrLog(ITGlogs.LORVARENException.ExceptionType.clsDB, "frmLiftzoneSelect - ClearLiftFloorSelection : Failed to delete info from LiftFlrSelection table <" & strSQL & ">")
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ITGlogs.LORVARENException.ExceptionType.clsDB, "frmLiftzoneSelect - ClearLiftFloorSelection : " & ex.Message)
            Return False
        Finally
            db.Close()
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Keeps the All box and the zone boxes in step; ItemCheck fires before the new state applies,
    ''' so CheckedItems here does not yet include the change.
    ''' </summary>
    Private Sub clbLiftzoneSelect_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles clbLiftzoneSelect.ItemCheck

        Dim i As Integer

        Try
            ' The bulk branch runs only when All is the selected row; SelectedIndex and
            ' SetItemChecked are called late-bound on sender.
            If sender.SelectedIndex = 0 Then
                If e.NewValue = CheckState.Checked And e.Index = 0 Then
                    ' Bulk checking skips defaults, visitor zones and zones in use; the nested
                    ' ItemCheck each SetItemChecked raises does nothing, since SelectedIndex is
                    ' still 0 and e.Index is not 0.
                    For i = 1 To sender.Items.Count - 1
                        If Not (clbLiftzoneSelect.Items(i).ToString = "AllFloorZone" Or clbLiftzoneSelect.Items(i).ToString = "NoFloorZone" Or sFlrZone.IndexOf(clbLiftzoneSelect.Items(i)) >= 0) Then
                            If Not FlrZoneInUsed(clbLiftzoneSelect.Items(i).ToString) Then
                                sender.SetItemChecked(i, True)
                            End If

                        End If
                    Next 'Select all
                ElseIf e.NewValue = CheckState.Unchecked And e.Index = 0 Then  'deselect all
                    ' In-use zones are left checked by the bulk uncheck.
                    For i = 1 To sender.Items.Count - 1
                        If Not (clbLiftzoneSelect.Items(i).ToString = "AllFloorZone" Or clbLiftzoneSelect.Items(i).ToString = "NoFloorZone" Or sFlrZone.IndexOf(clbLiftzoneSelect.Items(i).ToString) >= 0) Then
                            If Not FlrZoneInUsed(clbLiftzoneSelect.Items(i).ToString) Then
                                sender.SetItemChecked(i, False)
                            End If

                        End If
                    Next
                End If
            Else
                ' Unchecking any zone clears the All box.
                If (e.NewValue = CheckState.Unchecked And e.Index <> 0) Then
                    sender.SetItemChecked(0, False)
                ElseIf (e.NewValue = CheckState.Checked And e.Index <> 0) Then
                    ' The list holds All plus the zones and the count excludes this item, so
                    ' Items.Count - 2 checked means every other zone is checked. Example: 6 items,
                    ' All unchecked, 4 zones checked, checking the fifth checks All.
                    If sender.CheckedItems.Count = sender.Items.Count - 2 Then
                        sender.SetItemChecked(0, True)
                    Else
                        sender.SetItemChecked(0, False)
                    End If

                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ITGlogs.LORVARENException.ExceptionType.clsDB, "frmLiftzoneSelect - clbLiftzoneSelect_ItemCheck : " & ex.Message)
        End Try
        
    End Sub
   
    ''' <summary>
    ''' Each key press reapplies the default, in-use and limit rules to the selected item.
    ''' </summary>
    Private Sub clbLiftzoneSelect_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles clbLiftzoneSelect.KeyPress
        Try
            clbLiftzoneSelectCtrl()
        Catch ex As Exception
            LOG.WriteErrLog(ITGlogs.LORVARENException.ExceptionType.clsDB, "frmLiftzoneSelect - clbLiftzoneSelect_KeyPress : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Each selection change, such as a click, reapplies the same rules.
    ''' </summary>
    Private Sub clbLiftzoneSelect_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clbLiftzoneSelect.SelectedIndexChanged
        Try
            clbLiftzoneSelectCtrl()
        Catch ex As Exception
            LOG.WriteErrLog(ITGlogs.LORVARENException.ExceptionType.clsDB, "frmLiftzoneSelect() - clbLiftzoneSelect_SelectedIndexChanged : " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' True when this lift has a LiftFlrZone row for the zone whose set number also appears in
    ''' LiftAccessibility for the same lift. A failed query or exception also returns True, so
    ''' callers keep the zone checked.
    ''' </summary>
    Private Function FlrZoneInUsed(ByVal WhichFlrZone As String) As Boolean

        Dim strSQL As String = "SELECT LiftFlrZone.FlrZoneTag FROM LiftFlrZone INNER JOIN LiftAccessibility ON LiftFlrZone.LiftZoneSetNo = LiftAccessibility.LiftZoneSetNo AND LiftFlrZone.LiftTag = LiftAccessibility.LiftTag WHERE LiftFlrZone.FlrZoneTag = '" & SqlText(WhichFlrZone) & "' AND LiftFlrZone.LiftTag = '" & SqlText(CurrentLiftTag) & "'"
        Dim arrFlrZone As New ArrayList
        Dim db As New clsDB.clsDatabase

        db.DBServer = DBPath
        Try
            If Not db.ExecuteSQLQuery(strSQL, arrFlrZone) Then
                MsgBox("Unable to retrieve lift floor zone information from the database", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MAIS Client")
                LOG.WriteErrLog(ITGlogs.LORVARENException.ExceptionType.clsDB, "frmLiftzoneSelect - FlrZoneInUsed : Failed to retrieve info from LiftFlrZone table <" & strSQL & ">")
                Return True
            Else
                If arrFlrZone.Count > 0 Then
                    Return True 'This FlrZone is being used
                Else
                    Return False
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ITGlogs.LORVARENException.ExceptionType.clsDB, "frmLiftzoneSelect - FlrZoneInUsed : " & ex.Message)
            Return True
        Finally
            db.Close()
        End Try

    End Function
    ''' <summary>
    ''' Resets LiftFlrSelList to 91 empty slots and stores each of the lift's floor selections at
    ''' its set number, leaving out sets 01 and 02.
    ''' </summary>
    Private Sub GetCurrentLiftFlrSel()

        Dim strSQL As String = "SELECT FlrSelTag, LiftSelSetNo FROM LiftFlrSelection WHERE LiftTag = '" & SqlText(CurrentLiftTag) & "' AND NOT (LiftSelSetNo = '01' OR LiftSelSetNo = '02')"
        Dim arrFlrSel As New ArrayList
        Dim info() As String
        Dim db As New clsDB.clsDatabase

        db.DBServer = DBPath
        Try
            ReDim LiftFlrSelList(MaxFlrSetNo, 0)
            If Not db.ExecuteSQLQuery(strSQL, arrFlrSel) Then
                MsgBox("Unable to load lift floor selection", MsgBoxStyle.OkOnly, "MAIS Client")
                LOG.WriteErrLog(ITGlogs.LORVARENException.ExceptionType.clsDB, "frmLiftzoneSelect - GetCurrentLiftFlrSel : Failed to retrieve info from LiftFlrSelection table <" & strSQL & ">")
            Else
                If arrFlrSel.Count > 0 Then
                    For i As Integer = 0 To arrFlrSel.Count - 1
                        info = Strings.Split(arrFlrSel(i), "|")
                        ' The text set number becomes the index, so "07" fills slot 7; a number
                        ' above 90 throws, is logged, and the rest of the rows are not read.
                        LiftFlrSelList(info(1), 0) = info(0)

                    Next

                End If

            End If
        Catch ex As Exception
            LOG.WriteErrLog(ITGlogs.LORVARENException.ExceptionType.clsDB, "frmLiftzoneSelect - GetCurrentLiftFlrSel : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Same as GetCurrentLiftFlrSel for LiftFlrZone, filling LiftFlrZoneList.
    ''' </summary>
    Private Sub GetCurrentLiftFlrZone()

        Dim strSQL As String = "SELECT FlrZoneTag, LiftZoneSetNo FROM LiftFlrZone WHERE LiftTag = '" & SqlText(CurrentLiftTag) & "' AND NOT (LiftZoneSetNo = '01' OR LiftZoneSetNo = '02')"
        Dim arrFlrZone As New ArrayList
        Dim info() As String
        Dim db As New clsDB.clsDatabase

        db.DBServer = DBPath
        Try
            ReDim LiftFlrZoneList(MaxFlrSetNo, 0)
            If Not db.ExecuteSQLQuery(strSQL, arrFlrZone) Then
                MsgBox("Unable to load lift floor zone", MsgBoxStyle.OkOnly, "MAIS Client")
                LOG.WriteErrLog(ITGlogs.LORVARENException.ExceptionType.clsDB, "frmLiftzoneSelect - GetCurrentLiftFlrZone : Failed to retrieve info from LiftFlrZone table <" & strSQL & ">")
            Else
                If arrFlrZone.Count > 0 Then
                    For i As Integer = 0 To arrFlrZone.Count - 1
                        info = Strings.Split(arrFlrZone(i), "|")
                        ' The set number text becomes the slot index, as in GetCurrentLiftFlrSel.
                        LiftFlrZoneList(info(1), 0) = info(0)
                    Next
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ITGlogs.LORVARENException.ExceptionType.clsDB, "frmLiftzoneSelect - GetCurrentLiftFlrZone : " & ex.Message)
        Finally
            db.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Fills sFlrSelection and sFlrZone with the 30 visitor tags each; these are the names the
    ''' free, save and bulk-check steps leave alone.
    ''' </summary>
    Private Sub GetDefVisitorValue()
        Dim CliConfig As New LORVARENSecureClientConfig
        Dim CliParam As LORVARENSecureClientConfig.LORVARENCliParam
        Dim ind As Integer

        CliParam = CliConfig.LoadConfigParam(Application.StartupPath)
        ind = CliParam.BuildingFloor

        For i As Integer = 1 To 30

            sFlrSelection.Add("FS_Level" & String.Format("{0:00}", i))
            sFlrZone.Add("FZ_VisitorLV" & String.Format("{0:00}", i))

        Next

    End Sub

    ''' <summary>
    ''' Rules for the selected item: defaults and in-use zones are forced back to checked, and a
    ''' check that breaks the zone limit is undone; a Nothing SelectedItem throws and is logged by
    ''' the calling handler.
    ''' </summary>
    Private Sub clbLiftzoneSelectCtrl()
        If clbLiftzoneSelect.SelectedItem.ToString = "AllFloorZone" Or clbLiftzoneSelect.SelectedItem.ToString = "NoFloorZone" Then
            clbLiftzoneSelect.SetItemChecked(clbLiftzoneSelect.SelectedIndex, True)
            MsgBox("Default settings cannot be removed", MsgBoxStyle.Exclamation, "MAIS Client")
        Else
            If FlrZoneInUsed(clbLiftzoneSelect.SelectedItem.ToString) Then
                clbLiftzoneSelect.SetItemChecked(clbLiftzoneSelect.SelectedIndex, True)
                MsgBox("Selected floorzone is being used by this lift therefore cannot be removed", MsgBoxStyle.Exclamation, "MAIS Client")
            Else
                If arrModule.IndexOf("Visitor") >= 0 Then
                    Dim CliConfig As New LORVARENSecureClientConfig
                    Dim CliParam As LORVARENSecureClientConfig.LORVARENCliParam
                    Dim ind As Integer

                    CliParam = CliConfig.LoadConfigParam(Application.StartupPath)
                    ' With Visitor, BuildingFloor checked items are discounted first:
                    ' BuildingFloor 5 and 67 checked give 62, above 61, so the item is unchecked.
                    ind = clbLiftzoneSelect.CheckedItems.Count - CliParam.BuildingFloor
                    If ind > UserMaxFlrSetNo + 1 Then
                        clbLiftzoneSelect.SetItemChecked(clbLiftzoneSelect.SelectedIndex, False)
                        MsgBox("The maximum floor zone is " & UserMaxFlrSetNo, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "MAIS Client")
                    End If

                Else

                    ' Without Visitor, more than 61 checked items, UserMaxFlrSetNo plus one,
                    ' unchecks the selected item.
                    If clbLiftzoneSelect.CheckedItems.Count > UserMaxFlrSetNo + 1 Then
                        clbLiftzoneSelect.SetItemChecked(clbLiftzoneSelect.SelectedIndex, False)
                        MsgBox("The maximum floor zone is " & UserMaxFlrSetNo, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "MAIS Client")
                    End If
                End If

            End If
        End If
    End Sub
End Class
