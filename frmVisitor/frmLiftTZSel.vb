''' <summary>
''' Lets the user pick which timezones apply to one reader, named by DoorTag, from a checked list of
''' every tag in the Timezone table, and writes the choice to ReaderTimezone and the timers those
''' timezones use to ReaderTimer. On load it fills the list, pre-checking tags the caller put in
''' DoorTZ, then reads the reader's current timezone and timer slots into DoorTZList and
''' DoorTmrList, indexed by set number. Saving deletes the reader's rows except the free- and
''' no-access defaults, frees slots no longer wanted, then reinserts each selection into its old
''' slot or the lowest free one, gathering timers into TmrList as each timezone is saved. The list
''' handlers keep the leading All entry in step with the others and force default or in-use
''' timezones back to checked. Each database step opens its own clsDatabase on the owner's DBPath
''' and closes it in Finally.
''' </summary>
Public Class frmLiftTZSel

    ''' <summary>
    ''' Set from Me.Owner in the Load handler, so the form must be shown with a Visitor owner before
    ''' any database method runs, since every one reads fParent.DBPath.
    ''' </summary>
    Private fParent As Visitor
    ''' <summary>
    ''' Deduplicated timer tags gathered by GetDoorTimer from each timezone saved in one pass;
    ''' SaveDoorTimer writes them out and then clears the list.
    ''' </summary>
    Dim TmrList As New ArrayList
    ''' <summary>
    ''' Indexed by timer set number (0 to 80 after GetCurrentDoorTmr), column 0 holding the timer
    ''' tag in that slot; an empty entry marks a free slot.
    ''' </summary>
    Dim DoorTmrList(,) As String
    ''' <summary>
    ''' Same layout as DoorTmrList but for timezone set numbers, sized 0 to 30 by GetCurrentDoorTZ.
    ''' </summary>
    Dim DoorTZList(,) As String
    ''' <summary>
    ''' Number of rows read from Timezone; the ItemCheck handler compares it to the list count to
    ''' tell when loading has finished.
    ''' </summary>
    Dim TotalTZ As Integer
    Dim LOG As New clsLogs.clsLogs
    ''' <summary>
    ''' Set by the caller before showing the form; every query and insert is filtered by or written
    ''' with this reader tag.
    ''' </summary>
    Public DoorTag As String
    ''' <summary>
    ''' Filled by the caller with the timezone tags to show as already checked when the list is
    ''' populated.
    ''' </summary>
    Public DoorTZ As New ArrayList

    Dim FrmTitle As String = "MAIS 2 Client"

    'Escape single quotes for SQL text literals
    Private Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    'Exit Form
    Private Sub btnDoorTZSel_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLiftTZSel_Cancel.Click
        Me.Close()
    End Sub

    'Save
    Private Sub btnDoorTZSel_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLiftTZSel_Save.Click
        ' The form stays open when saving reports failure, so the user can retry or cancel.
        If SaveDoorTZ() Then Me.Close()
    End Sub

    'Load available timezone in Database
    Private Sub PopulateDoorTZ()
        ' Only the first field of each row is used; rows come back as pipe-separated text and are
        ' split below.
        Dim SQLstr As String = "SELECT TZTag FROM Timezone ORDER BY TZTag"
        Dim sqlresult As New ArrayList
        Dim temp() As String
        Dim DB As New clsDB.clsDatabase
        DB.DBServer = fParent.DBPath

        With DB
            Try
                If Not .ExecuteSQLQuery(SQLstr, sqlresult) Then
                    MsgBox("Unable to load timezone", vbOKOnly, FrmTitle)
                    LOG.WriteErrLog(ErrorSource.DB, "frmDoorTZSelection - PopulateDoorTZ : Failed to retrieve info from Timezone table <" & SQLstr & ">")
                    Exit Sub
                End If

                If sqlresult.Count > 0 Then
                    ' Set before items are added so the ItemCheck handler, which fires when
                    ' SetItemCheckState runs below, stays idle until the list is complete.
                    TotalTZ = sqlresult.Count

                    For i As Integer = 0 To sqlresult.Count - 1
                        temp = Split(sqlresult(i), "|")

                        ' Items are appended after an entry already at index 0, which the
                        ' ItemCheck handler treats as All, so timezone i sits at list index i + 1.
                        Me.clbLiftTZSel_TZ.Items.Add(temp(0))

                        If Me.DoorTZ.IndexOf(temp(0)) >= 0 Then
                            ' With 5 timezones TotalTZ is 5; while the third is being checked the
                            ' list holds 4 items, 4 - 1 is not 5, so the ItemCheck handler does
                            ' nothing.
                            Me.clbLiftTZSel_TZ.SetItemCheckState(i + 1, CheckState.Checked)
                        End If

                        ' Pumps the message queue so the form stays responsive while long lists
                        ' load; the same call appears in the other loops.
                        System.Windows.Forms.Application.DoEvents()
                    Next
                End If

            Catch ex As Exception
                LOG.WriteErrLog(ErrorSource.DB, "frmDoorTZSelection - PopulateDoorTZ : " & ex.Message)

            Finally
                .Close()

            End Try
        End With
    End Sub

    'Clear existing timezone in ReaderTimerzone(except FreeAcc & NoAcc)
    Private Function ClearDoorTZ() As Boolean
        ' The FreeAccTZ and NoAccTZ rows are kept, so only user-chosen timezones are rewritten by
        ' SaveDoorTZ.
        Dim SQLstr As String = "DELETE FROM ReaderTimezone WHERE ReaderTag = '" & SqlText(Me.DoorTag) & _
                                "' AND NOT (TZTag = 'FreeAccTZ' OR TZTag = 'NoAccTZ')"
        Dim DB As New clsDB.clsDatabase

        DB.DBServer = fParent.DBPath

        With DB
            Try
                ' A False return makes SaveDoorTZ skip all inserts, so the old rows are not partly
                ' replaced by the new ones.
                If Not .ExecuteSQLCommand(SQLstr) Then
                    MsgBox("Unable to clear door timezone, save would not proceed", vbOKOnly, FrmTitle)
                    LOG.WriteErrLog(ErrorSource.DB, "frmDoorTZSelection - ClearDoorTZ : Failed to delete info from ReaderTimezone table <" & SQLstr & ">")
                    Return False
                Else
                    Return True
                End If

            Catch ex As Exception
                LOG.WriteErrLog(ErrorSource.DB, "frmDoorTZSelection - ClearDoorTZ : " & ex.Message)
                Return False

            Finally
                .Close()

            End Try
        End With
    End Function

    'Clear existing timers in ReaderTimer(except FreeAcc & NoAcc)
    Private Function ClearDoorTimer() As Boolean
        ' Mirrors ClearDoorTZ for timers, keeping the FreeAccTimer and NoAccTimer rows.
        Dim SQLstr As String = "DELETE FROM ReaderTimer WHERE ReaderTag = '" & SqlText(Me.DoorTag) & _
                                "' AND NOT (TimerTag = 'FreeAccTimer' OR TimerTag = 'NoAccTimer')"
        Dim DB As New clsDB.clsDatabase

        DB.DBServer = fParent.DBPath

        With DB

            Try
                If Not .ExecuteSQLCommand(SQLstr) Then
                    MsgBox("Unable to clear old door timer, save would not proceed", vbOKOnly, FrmTitle)
                    LOG.WriteErrLog(ErrorSource.DB, "frmDoorTZSelection - ClearDoorTimer : Failed to delete info from ReaderTimer table <" & SQLstr & ">")
                    Return False
                Else
                    Return True

                End If

            Catch ex As Exception
                LOG.WriteErrLog(ErrorSource.DB, "frmDoorTZSelection - ClearDoorTimer : " & ex.Message)
                Return False

            Finally
                .Close()

            End Try
        End With
    End Function

    'To get new timer based on new timezone to be saved
    Private Sub GetDoorTimer(ByVal TZTag As String)
        ' The eight columns give the timer used on each weekday and on holidays for one timezone.
        Dim SQLstr As String = "SELECT MonTmr, TueTmr, WedTmr, ThuTmr, FriTmr, SatTmr, SunTmr, HolTmr FROM Timezone WHERE TZTag = '" & SqlText(TZTag) & "'"
        Dim sqlresult As New ArrayList
        Dim temp() As String
        Dim DB As New clsDB.clsDatabase

        DB.DBServer = fParent.DBPath

        With DB
            Try
                If Not .ExecuteSQLQuery(SQLstr, sqlresult) Then
                    MsgBox("Unable to load timers", vbOKOnly, FrmTitle)
                    LOG.WriteErrLog(ErrorSource.DB, "frmDoorTZSelection - GetDoorTimer : Failed to retrieve info from Timezone table <" & SQLstr & ">")
                    Exit Sub
                End If

                If sqlresult.Count > 0 Then
                    ' Only the first row is read, as TZTag is looked up by exact value.
                    temp = Split(sqlresult(0), "|")

                    For i As Integer = 0 To temp.Length - 1
                        'Only 1 timer is allowed toset into timerzone at 1 point of time
                        'Hence, add in the timer to another array list for saving purposw later
                        If Me.TmrList.IndexOf(temp(i)) < 0 And temp(i) <> "" Then
                            Me.TmrList.Add(temp(i))
                        End If

                        System.Windows.Forms.Application.DoEvents()
                    Next
                End If

            Catch ex As Exception
                LOG.WriteErrLog(ErrorSource.DB, "frmDoorTZSelection - GetDoorTimer : " & ex.Message)

            Finally
                .Close()

            End Try
        End With
    End Sub

    'Check if all the existing timers still exist in new timezone
    'If not, to set the old timer in ReaderTimer to null for replacement
    Private Sub CheckTmrChanges()
        ' Slots start at 3 because GetCurrentDoorTmr never loads set numbers 01 and 02; clearing
        ' an entry here frees it for reuse by SaveDoorTimer.
        For i As Integer = 3 To 80
            If TmrList.IndexOf(DoorTmrList(i, 0)) < 0 Then DoorTmrList(i, 0) = Nothing
        Next
    End Sub

    'Save new timer(s) into the database
    Private Sub SaveDoorTimer()
        ' Start value above every candidate slot, so the first free slot found lowers it.
        Dim TmrSetNo As Integer = 80
        Dim DB As New clsDB.clsDatabase
        Dim SQLstr As String

        DB.DBServer = fParent.DBPath

        With DB
            Try
                ' Timers are only reinserted once the old rows are deleted; CheckTmrChanges must
                ' run first so slots of dropped timers count as free.
                If ClearDoorTimer() Then
                    'Compare the TmrSetNo in ReaderTimer
                    CheckTmrChanges()

                    For i As Integer = 0 To TmrList.Count - 1
                        'only save a timer set if it is not FreeAccTmr or NoAccTmr, otherwise do not save it.

                        ' ###### FreeAccTmr & NoAccTmr will not be saved (they only serve as default fallback timers) #####
                        If Not (TmrList(i) = "FreeAccTimer" Or TmrList(i) = "NoAccTimer") Then
                            ' A match keeps a timer in the slot it held before; otherwise the
                            ' lowest free slot wins. With 3=T1, 4 empty, 5=T2: saving T2 sees 4
                            ' free, then matches 5 and uses 5; saving a new T3 uses 4. If nothing
                            ' matches and nothing is free, the start value 80 is used.
                            For j As Integer = 3 To 80
                                If DoorTmrList(j, 0) = TmrList(i) Then
                                    TmrSetNo = j
                                    Exit For
                                ElseIf DoorTmrList(j, 0) = Nothing Then
                                    If TmrSetNo > j Then TmrSetNo = j
                                End If
                                System.Windows.Forms.Application.DoEvents()
                            Next

                            ' Values follow the table's column order: two-digit set number such as
                            ' 04, reader tag, timer tag.
                            SQLstr = "INSERT INTO ReaderTimer VALUES ('" & String.Format("{0:00}", TmrSetNo) & "', '" & SqlText(Me.DoorTag) & "', '" & SqlText(CStr(TmrList(i))) & "')"

                            If Not .ExecuteSQLCommand(SQLstr) Then
                                MsgBox("Unable to save door timer", vbOKOnly, FrmTitle)
                                LOG.WriteErrLog(ErrorSource.DB, "frmDoorTZSelection - SaveDoorTimer : Failed to insert info to ReaderTimer table <" & SQLstr & ">")
                                Exit Sub
                            Else
                                ' Marking the slot taken stops the next timer in this loop from
                                ' choosing it, and the reset restores the start value for the next
                                ' search.
                                DoorTmrList(TmrSetNo, 0) = TmrList(i)
                                TmrSetNo = 80
                            End If
                        End If
                    Next
                End If

                ' Emptied so a later save on this form starts from only the timezones it saves.
                TmrList.Clear()

            Catch ex As Exception
                LOG.WriteErrLog(ErrorSource.DB, "frmDoorTZSelection - SaveDoorTimer : " & ex.Message)

            Finally
                .Close()
            End Try
        End With
    End Sub

    'Check if all the existing timezone still exist after the update
    'If not set the old timezone in ReaderTimezone to null so it can replaced with new one
    Private Sub CheckTZChanges()
        Dim found As Boolean
        Try
            ' Runs over the same slot range SaveDoorTZ searches; any stored timezone no longer
            ' checked is cleared so its slot can be reused.
            For i As Integer = 3 To 30
                For Each index As Integer In Me.clbLiftTZSel_TZ.CheckedIndices
                    If Me.DoorTZList(i, 0) = Me.clbLiftTZSel_TZ.Items(index).ToString Then
                        found = True
                        Exit For
                    End If
                Next

                If Not found Then
                    Me.DoorTZList(i, 0) = Nothing
                End If

                ' Reset per slot, otherwise one match would keep every later slot.
                found = False
                System.Windows.Forms.Application.DoEvents()
            Next

        Catch e As Exception
            LOG.WriteErrLog(ErrorSource.DB, "frmDoorTZSelection - CheckTZChanges : " & e.Message)
        End Try
    End Sub

    'Save new timezone into ReaderTimezone
    Private Function SaveDoorTZ() As Boolean
        ' Start value above every candidate slot, lowered by the first free slot found in the
        ' search below.
        Dim TZSetNo As Integer = 30
        Dim SQLstr As String
        Dim DB As New clsDB.clsDatabase
        Dim index As Integer

        DB.DBServer = fParent.DBPath

        With DB
            Try
                ' Order matters: delete old rows, free slots of unchecked timezones, then insert,
                ' so each kept timezone finds its previous set number.
                If ClearDoorTZ() Then
                    'To check for change on current reader timezone
                    CheckTZChanges()

                    ' The outer index variable is reused as the loop variable.
                    For Each index In Me.clbLiftTZSel_TZ.CheckedIndices

                        'Only save if TZ is not FreeAccTZ/NoAccTZ/All
                        '###### FreeAccTZ & NoAccTZ will not be saved (they only serve as default fallback timezones) #####
                        If Not (clbLiftTZSel_TZ.Items(index).ToString = "FreeAccTZ" Or clbLiftTZSel_TZ.Items(index).ToString = "NoAccTZ" Or clbLiftTZSel_TZ.Items(index).ToString = "All") Then
                            ' Same slot choice as SaveDoorTimer: reuse the slot already holding
                            ' this tag, else the lowest empty slot from 3 up; with no match and
                            ' none free, 30 is used.
                            For i As Integer = 3 To 30
                                If DoorTZList(i, 0) = clbLiftTZSel_TZ.Items(index).ToString Then
                                    TZSetNo = i
                                    Exit For
                                ElseIf DoorTZList(i, 0) = Nothing Then
                                    If TZSetNo > i Then TZSetNo = i
                                End If
                            Next

                            ' Column order here is reader tag, two-digit set number, timezone tag,
                            ' which differs from the ReaderTimer insert.
                            SQLstr = "INSERT INTO ReaderTimezone VALUES ('" & SqlText(Me.DoorTag) & "', '" & String.Format("{0:00}", TZSetNo) & "', '" & SqlText(clbLiftTZSel_TZ.Items(index).ToString) & "')"

                            If Not .ExecuteSQLCommand(SQLstr) Then
                                MsgBox("Unable to save door timezone", vbOKOnly, FrmTitle)
                                LOG.WriteErrLog(ErrorSource.DB, "frmDoorTZSelection - SaveDoorTZ : Failed to insert info to ReaderTimezone table <" & SQLstr & ">")
                                Return False
                            Else
                                ' Records the slot as taken for the rest of this loop, resets the
                                ' start value, and collects this timezone's timers for
                                ' SaveDoorTimer.
                                DoorTZList(TZSetNo, 0) = clbLiftTZSel_TZ.Items(index).ToString
                                TZSetNo = 30
                                GetDoorTimer(clbLiftTZSel_TZ.Items(index).ToString)
                            End If
                        End If
                    Next

                    'Update timer after saving timezone
                    SaveDoorTimer()

                    System.Windows.Forms.Application.DoEvents()
                    Return True

                Else
                    Return False
                End If

            Catch ex As Exception
                LOG.WriteErrLog(ErrorSource.DB, "frmDoorTZSelection - SaveDoorTZ : " & ex.Message)
                Return False

            Finally
                .Close()

            End Try
        End With
    End Function

    'Function to check if a particular timezone is being use before
    Private Function TZUsed(ByVal TZTag As String) As Boolean
        ' A timezone counts as used when an Accessibility row for this door refers to the set
        ' number it holds in ReaderTimezone.
        Dim SQLstr As String = "SELECT ReaderTimezone.TZTag " & _
                                "FROM Accessibility INNER JOIN ReaderTimezone ON Accessibility.SetNo = ReaderTimezone.SetNo AND Accessibility.DoorTag = ReaderTimezone.ReaderTag " & _
                                "WHERE (ReaderTimezone.TZTag = '" & SqlText(TZTag) & "' AND ReaderTimezone.ReaderTag = '" & SqlText(Me.DoorTag) & " ')"
        Dim sqlresult As New ArrayList
        Dim DB As New clsDB.clsDatabase
        DB.DBServer = fParent.DBPath

        With DB
            Try
                If Not .ExecuteSQLQuery(SQLstr, sqlresult) Then
                    MsgBox("Unable to check the existence of door timezone", vbOKOnly, FrmTitle)
                    LOG.WriteErrLog(ErrorSource.DB, "frmDoorTZSelection - TZUsed : Failed to retrieve info from Accessibility table <" & SQLstr & ">")
                    ' A failed query also returns True, as does an exception below, so callers
                    ' keep the timezone checked whenever usage cannot be confirmed.
                    Return True
                Else
                    If sqlresult.Count > 0 Then
                        Return True
                    Else
                        Return False
                    End If
                End If

            Catch ex As Exception
                LOG.WriteErrLog(ErrorSource.DB, "frmDoorTZSelection - TZUsed : " & ex.Message)
                Return True

            Finally
                .Close()

            End Try
        End With
    End Function

    ''' <summary>
    ''' Acts only once loading has finished, when the list holds TotalTZ timezones plus the entry at
    ''' index 0. ItemCheck fires before the new state is applied, and sender is used late-bound.
    ''' </summary>
    Private Sub clbDoorTZSel_TZ_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles clbLiftTZSel_TZ.ItemCheck
        'If selected timezone is all
        If Me.TotalTZ = sender.Items.Count - 1 Then
            'If select index = 0 (All)

            If sender.SelectedIndex = 0 Then

                'Only select "All" will check up all the timezone
                'If "All" is deselect it will uncheck only the free access and no access timezone if their not being used.
                If e.NewValue = CheckState.Checked And e.Index = 0 Then
                    ' FreeAccTZ, NoAccTZ and any timezone reported used by TZUsed are skipped.
                    ' Each SetItemChecked raises ItemCheck again with a non-zero index, which
                    ' matches neither branch here while the selection stays on index 0.
                    For i As Integer = 1 To sender.Items.Count - 1
                        If Not (clbLiftTZSel_TZ.Items(i).ToString = "FreeAccTZ" Or clbLiftTZSel_TZ.Items(i).ToString = "NoAccTZ") Then
                            If Not TZUsed(clbLiftTZSel_TZ.Items(i).ToString) Then sender.SetItemChecked(i, True)
                        End If
                    Next

                ElseIf e.NewValue = CheckState.Unchecked And e.Index = 0 Then
                    ' Unchecking All clears only timezones that are neither defaults nor in use;
                    ' those stay checked.
                    For i As Integer = 1 To sender.Items.Count - 1
                        If Not (clbLiftTZSel_TZ.Items(i).ToString = "FreeAccTZ" Or clbLiftTZSel_TZ.Items(i).ToString = "NoAccTZ") Then
                            If Not TZUsed(clbLiftTZSel_TZ.Items(i).ToString) Then sender.SetItemChecked(i, False)
                        End If
                    Next
                End If

            Else
                'If "All" is not selected, only unselect "ALL" would being
                If e.NewValue = CheckState.Unchecked And Not (e.Index = 0) Then
                    ' Unchecking any single timezone means not all are selected, so All is cleared
                    ' too.
                    sender.SetItemChecked(0, False)

                    'If total selected other than ALL is one less than the maximum TZ, select ALL automatically
                ElseIf e.NewValue = CheckState.Checked And Not (e.Index = 0) Then
                    ' CheckedItems does not yet include the item being checked. With All plus 5
                    ' timezones, Items.Count is 6; with 4 checked, checking the fifth gives 4 = 6
                    ' - 2, so All is checked.
                    If sender.CheckedItems.Count = sender.Items.Count - 2 Then
                        sender.SetItemChecked(0, True)
                    End If
                End If
            End If
        End If
    End Sub

    'Prevent user from unchecking free access, no access and used timezones
    Private Sub clbDoorTZSel_TZ_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clbLiftTZSel_TZ.SelectedIndexChanged
        'Only free access and no access timezone cant be remove
        If clbLiftTZSel_TZ.SelectedItem.ToString = "FreeAccTZ" Or clbLiftTZSel_TZ.SelectedItem.ToString = "NoAccTZ" Then
            ' Selecting an item undoes an uncheck of the defaults by forcing the check back on.
            clbLiftTZSel_TZ.SetItemCheckState(clbLiftTZSel_TZ.SelectedIndex, CheckState.Checked)
            MsgBox("FreeAccTZ and NoAccTZ are default timezone, cannot be removed", vbOKOnly, FrmTitle)

        Else
            ' TZUsed also returns True when its query fails, so such a timezone is put back to
            ' checked as well.
            If TZUsed(clbLiftTZSel_TZ.SelectedItem.ToString) Then
                clbLiftTZSel_TZ.SetItemCheckState(clbLiftTZSel_TZ.SelectedIndex, CheckState.Checked)
                MsgBox("Timezone was being used, cannot be removed", vbOKOnly, FrmTitle)

            ElseIf clbLiftTZSel_TZ.CheckedItems.Count > 30 Then 'Max 30TZ is allowed to be set into each reader timezone
                ' When more than 30 items are checked, the just-selected item is unchecked again.
                clbLiftTZSel_TZ.SetItemCheckState(clbLiftTZSel_TZ.SelectedIndex, CheckState.Unchecked)
                MsgBox("Door maximum timezone is 30 sets", vbOKOnly, FrmTitle)
            End If
        End If
    End Sub

    'To get current timer for the selected door lock and store into an array for comparison later
    Private Sub GetCurrentDoorTmr()
        ' Set numbers 01 and 02 are left out, so only slots 3 and up are loaded into DoorTmrList.
        Dim SQLstr As String = "SELECT TimerTag, RdrTmrSetNo FROM ReaderTimer WHERE ReaderTag = '" & SqlText(DoorTag) & "' AND NOT (RdrTmrSetNo = '01' OR RdrTmrSetNo = '02')"
        Dim sqlresult As New ArrayList
        Dim temp() As String
        Dim DB As New clsDB.clsDatabase
        DB.DBServer = fParent.DBPath

        With DB
            Try
                ' Sized before the query so CheckTmrChanges and SaveDoorTimer have an array to
                ' index even if loading fails.
                ReDim DoorTmrList(80, 0)

                If Not .ExecuteSQLQuery(SQLstr, sqlresult) Then
                    MsgBox("Unable to load door timer", vbOKOnly, FrmTitle)
                    LOG.WriteErrLog(ErrorSource.DB, "frmDoorTZSelection - GetCurrentDoorTmr : Failed to retrieve info from ReaderTimer table <" & SQLstr & ">")
                Else
                    If sqlresult.Count > 0 Then
                        For i = 0 To sqlresult.Count - 1
                            temp = Split(sqlresult(i), "|")
                            ' The set number text is converted to the array index, e.g. row T1|05
                            ' puts T1 in slot 5.
                            DoorTmrList(temp(1), 0) = temp(0)

                            System.Windows.Forms.Application.DoEvents()
                        Next
                    End If
                End If

            Catch e As Exception
                LOG.WriteErrLog(ErrorSource.DB, "frmDoorTZSelection - GetCurrentDoorTmr : " & e.Message)

            Finally
                .Close()

            End Try
        End With
    End Sub

    'To get current timezone for the selected door lock and store into an array for comparison later
    Private Sub GetCurrentDoorTZ()
        ' Like GetCurrentDoorTmr but for ReaderTimezone, again leaving out set numbers 01 and 02.
        Dim SQLstr As String = "SELECT TZTag, SetNo FROM ReaderTimezone WHERE ReaderTag = '" & SqlText(DoorTag) & "' AND NOT (SetNo = '01' OR SetNo = '02')"
        Dim sqlresult As New ArrayList
        Dim temp() As String
        Dim DB As New clsDB.clsDatabase
        DB.DBServer = fParent.DBPath

        With DB
            Try
                ' Sized up front so CheckTZChanges and SaveDoorTZ can index it even after a failed
                ' query.
                ReDim DoorTZList(30, 0)

                If Not .ExecuteSQLQuery(SQLstr, sqlresult) Then
                    MsgBox("Unable to load door timezone", vbOKOnly, FrmTitle)
                    LOG.WriteErrLog(ErrorSource.DB, "frmDoorTZSelection - GetCurrentDoorTZ : Failed to retrieve info from ReaderTimezone table <" & SQLstr & ">")
                Else
                    If sqlresult.Count > 0 Then
                        For i = 0 To sqlresult.Count - 1
                            temp = Split(sqlresult(i), "|")
                            ' Row Z1|07 puts Z1 in slot 7; the text set number becomes the array
                            ' index.
                            DoorTZList(temp(1), 0) = temp(0)

                            System.Windows.Forms.Application.DoEvents()
                        Next
                    End If
                End If

            Catch e As Exception
                LOG.WriteErrLog(ErrorSource.DB, "frmDoorTZSelection - GetCurrentDoorTZ : " & e.Message)

            Finally
                .Close()

            End Try
        End With
    End Sub

    Private Sub frmLiftTZSel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Owner must be assigned first, since every load step below builds its database connection
        ' from fParent.DBPath.
        fParent = Me.Owner
        PopulateDoorTZ()
        GetCurrentDoorTmr()
        GetCurrentDoorTZ()
    End Sub
End Class
