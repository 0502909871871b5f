' Lets the user choose which timezones one door uses, and saves that choice into numbered slots in
' the ReaderTimezone table, with the timers those zones reference going into the ReaderTimer
' table. On load the form fills a checked list from the Timezone table and sets the timer slot
' limit from the door's controller type. It then reads the door's current slot assignments into
' DoorTZList and DoorTmrList. On save it first gathers the timers of every ticked zone into
' TmrList and checks them against the limit. Only then does it delete the door's non-default rows
' and reinsert them, keeping each tag in its old slot where it can. Rows in slots 01 and 02 and
' rows for the default tags are never read or deleted here, so slots are assigned from 03 up.
Imports clsDB
Imports System
Imports System.Data.SqlClient

Public Class frmDoorTZSelection
    ''' <summary>
    ''' Cast from Owner on load; it supplies DBPath and LOG to almost every query, so the form must
    ''' be shown with a frmDeviceSettings owner.
    ''' </summary>
    Dim fParent As frmDeviceSettings
    ''' <summary>
    ''' Timer tags gathered from the ticked zones, with no duplicates or empty tags. CheckDoorTimer
    ''' fills it, SaveDoorTZ tops it up, and SaveDoorTimer clears it at the end.
    ''' </summary>
    Dim TmrList As New ArrayList
    ''' <summary>
    ''' Indexed by timer slot number from 0 to LimitTmrSetNo, and only column 0 is used. From slot 3
    ''' up, each entry holds the tag stored in that slot, and an empty entry marks a free slot.
    ''' </summary>
    Dim DoorTmrList(,) As String
    ''' <summary>
    ''' Same layout for timezone slots, fixed at indexes 0 to 30.
    ''' </summary>
    Dim DoorTZList(,) As String
    ''' <summary>
    ''' Count of zones read from Timezone; the ItemCheck handler compares it with the list count to
    ''' tell when filling is complete.
    ''' </summary>
    Dim TotalTZ As Integer
    Public DoorTag As String
    ''' <summary>
    ''' Zone tags set by the caller before the form is shown; matching zones are ticked on load.
    ''' </summary>
    Public DoorTZ As New ArrayList
    ''' <summary>
    ''' Highest timer slot number, set to 10 or 80 by LimitSetNo.
    ''' </summary>
    Dim LimitTmrSetNo As Integer
    Public QueryCtrlType_MF As String
    Dim FrmTitle As String = "MAIS 2 Client"
    ''' <summary>
    ''' Module names set by the caller; when "IMXcess" is among them, A1–A3 doors get the stricter
    ''' limit in the list handlers.
    ''' </summary>
    Public arrModule As New ArrayList
    ''' <summary>
    ''' DBPath and User are used only by AuditTrail; every other query uses fParent.DBPath.
    ''' </summary>
    Public DBPath As String
    Public User As String
    Public LOG As New clsLogs.clsLogs


    Private Sub btnDoorTZSel_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDoorTZSel_Cancel.Click
        Me.Close()
    End Sub

    Private Sub btnDoorTZSel_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDoorTZSel_Save.Click
        ' Validation runs before any delete. A timer set that is over the limit or cannot be read
        ' leaves the database untouched and the form open.
        If CheckDoorTimer() = False Then Exit Sub
        ' On a failed save the form stays open so the user can try again.
        If (SaveDoorTZ() = True) Then Me.Close()

    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal, e.g. A'B becomes
    ''' A''B. Every query in the form builds its text this way.
    ''' </summary>
    Private Function SqlText(ByVal Value As String) As String
        Return Replace(Value, "'", "''")
    End Function

    ''' <summary>
    ''' Adds every Timezone tag to the list in tag order and ticks those found in DoorTZ. On a
    ''' failed query the list stays empty and TotalTZ stays 0.
    ''' </summary>
    Private Sub PopulateDoorTZ()
        Dim cmd As String = "SELECT TZTag FROM Timezone ORDER BY TZTag"
        Dim arrTZList As New ArrayList
        Dim DbTmp As New clsDatabase
        DbTmp.DBServer = fParent.DBPath

        Try
            If DbTmp.ExecuteSQLQuery(cmd, arrTZList) = False Then
                MsgBox("Unable to load timezone", MsgBoxStyle.OkOnly, FrmTitle)
                fParent.LOG.WriteErrLog(ErrorCode.ERROR_DBASE_FAILED_SELECT, "frmDoorTZSelection - PopulateDoorTZ : " & _
                                        "Failed to retrieve info from Timezone table <" & cmd & ">")
                Exit Sub
            End If
            If arrTZList.Count > 0 Then
                TotalTZ = arrTZList.Count
                For a As Integer = 0 To arrTZList.Count - 1
                    ' Each row comes back as fields joined by "|"; only the first field is used.
                    Dim tmpZone() As String = Split(arrTZList(a), "|")
                    clbDoorTZSel_TZ.Items.Add(tmpZone(0))
                    ' The index is offset by one because entry 0 is the select-all entry the
                    ' ItemCheck handler watches, so zone a sits at a+1.
                    If DoorTZ.IndexOf(tmpZone(0)) >= 0 Then clbDoorTZSel_TZ.SetItemCheckState(a + 1, CheckState.Checked)
                    Application.DoEvents()
                Next
            End If
        Catch ex As Exception
            fParent.LOG.WriteErrLog(ErrorCode.ERROR_DBASE_FAILED_SELECT, "frmDoorTZSelection - PopulateDoorTZ : " & ex.Message)
        Finally
            DbTmp.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Removes this door's timezone rows except those for the two default tags, so SaveDoorTZ can
    ''' reinsert the ticked set. On failure SaveDoorTZ stops before inserting anything.
    ''' </summary>
    Private Function ClearDoorTZ() As Boolean
        Dim cmd As String = "DELETE FROM ReaderTimezone WHERE ReaderTag = '" & SqlText(DoorTag) & "' AND NOT (TZTag = 'FreeAccTZ' OR TZTag = 'NoAccTZ')"
        Dim DbTmp As New clsDatabase
        DbTmp.DBServer = fParent.DBPath

        Try
            If DbTmp.ExecuteSQLCommand(cmd) = False Then
                MsgBox("Unable to clear door timezone, save would not proceed", MsgBoxStyle.OkOnly, FrmTitle)
                fParent.LOG.WriteErrLog(ErrorCode.ERROR_DBASE_FAILED_DELETE, "frmDoorTZSelection - ClearDoorTZ : " & _
                                        "Failed to delete info from ReaderTimezone table <" & cmd & ">")

                Return False
            End If

            Return True

        Catch ex As Exception
            fParent.LOG.WriteErrLog(ErrorCode.ERROR_DBASE_FAILED_DELETE, "frmDoorTZSelection - ClearDoorTZ : " & ex.Message)
            Return False
        Finally
            DbTmp.Close()
        End Try
    End Function

    ''' <summary>
    ''' Same as ClearDoorTZ for ReaderTimer, sparing FreeAccTimer and NoAccTimer.
    ''' </summary>
    Private Function ClearDoorTimer() As Boolean
        Dim cmd As String = "DELETE FROM ReaderTimer WHERE ReaderTag = '" & SqlText(DoorTag) & "' AND NOT (TimerTag = 'FreeAccTimer' OR TimerTag = 'NoAccTimer')"
        Dim DbTmp As New clsDatabase
        DbTmp.DBServer = fParent.DBPath

        Try
            If DbTmp.ExecuteSQLCommand(cmd) = False Then
                MsgBox("Unable to clear old door timer, save would not proceed", MsgBoxStyle.OkOnly, FrmTitle)
                fParent.LOG.WriteErrLog(ErrorCode.ERROR_DBASE_FAILED_DELETE, "frmDoorTZSelection - ClearDoorTimer : " & _
                                        "Failed to delete info from ReaderTimer tatble <" & cmd & ">")
                Return False
            End If

            Return True

        Catch ex As Exception
            fParent.LOG.WriteErrLog(ErrorCode.ERROR_DBASE_FAILED_DELETE, "frmDoorTZSelection - ClearDoorTimer : " & ex.Message)
            Return False
        Finally
            DbTmp.Close()
        End Try
    End Function

    ''' <summary>
    ''' Adds the eight day and holiday timer tags of one zone to TmrList, skipping empty tags and
    ''' ones already present. Only the first returned row is read. Returns False when the zone's
    ''' timers could not be read.
    ''' </summary>
    Private Function GetDoorTimer(ByVal TZTag As String) As Boolean
        Dim cmd As String = "SELECT MonTmr, TueTmr, WedTmr, ThuTmr, FriTmr, SatTmr, SunTmr, HolTmr FROM Timezone " & _
                            "WHERE TZTag = '" & SqlText(TZTag) & "'"
        Dim arrTmrList As New ArrayList
        Dim DbTmp As New clsDatabase
        DbTmp.DBServer = fParent.DBPath
        Try
            If DbTmp.ExecuteSQLQuery(cmd, arrTmrList) = False Then
                MsgBox("Unable to load timers", MsgBoxStyle.OkOnly, FrmTitle)
                fParent.LOG.WriteErrLog(ErrorCode.ERROR_DBASE_FAILED_SELECT, "frmDoorTZSelection - GetDoorTimer : " & _
                                        "Failed to retrieve info from Timezone table <" & cmd & ">")
                Return False
            End If

            If arrTmrList.Count > 0 Then
                ' The columns run Monday to Sunday, then holiday. A timer shared by several days
                ' or zones is added once.
                Dim Tmr() As String = Split(arrTmrList(0), "|")
                For a As Integer = 0 To Tmr.Length - 1
                    If TmrList.IndexOf(Tmr(a)) < 0 And Tmr(a) <> "" Then
                        TmrList.Add(Tmr(a))
                    End If
                    Application.DoEvents()
                Next
            End If
            ' A zone with no Timezone row also returns True and adds nothing.
            Return True
        Catch ex As Exception
            fParent.LOG.WriteErrLog(ErrorCode.ERROR_DBASE_FAILED_SELECT, "frmDoorTZSelection - GetDoorTimer : " & ex.Message)
            Return False
        Finally
            DbTmp.Close()
        End Try
    End Function

    ''' <summary>
    ''' Frees every timer slot from 03 to the limit whose tag is no longer in TmrList, so kept
    ''' timers keep their numbers and dropped ones leave room. It must run after TmrList is
    ''' complete; an empty TmrList frees every slot.
    ''' </summary>
    Private Sub CheckTmrChanges()
        For a As Integer = 3 To LimitTmrSetNo
            If TmrList.IndexOf(DoorTmrList(a, 0)) < 0 Then
                DoorTmrList(a, 0) = vbNullString
            End If
        Next
    End Sub

    ''' <summary>
    ''' This uses the same slot rule as SaveDoorTZ, over slots 03 to LimitTmrSetNo. For example, if
    ''' slot 03 holds T1, slot 04 is empty, slot 05 holds T2 and TmrList is T2, T3, then T2 stays in
    ''' 05 and T3 gets 04. Returns False when the old timers could not be cleared or a new one
    ''' could not be saved.
    ''' </summary>
    Private Function SaveDoorTimer() As Boolean
        Dim SetNo As Integer = LimitTmrSetNo

        Dim DbTmp As New clsDatabase
        DbTmp.DBServer = fParent.DBPath

        Try
            ' ClearDoorTimer opens its own connection; DbTmp here carries only the inserts.
            Dim Cleared As Boolean = ClearDoorTimer()
            If Cleared Then
                CheckTmrChanges()

                For a As Integer = 0 To TmrList.Count - 1
                    ' The default timers still have their rows because the delete skipped them, so
                    ' they are not reinserted.
                    If Not (TmrList(a) = "FreeAccTimer" Or TmrList(a) = "NoAccTimer") Then
                        ' When no slot matches and none is empty, SetNo stays at LimitTmrSetNo and
                        ' the timer is written to that last slot.
                        For b As Integer = 3 To LimitTmrSetNo
                            If DoorTmrList(b, 0) = TmrList(a) Then
                                SetNo = b
                                Exit For
                            ElseIf DoorTmrList(b, 0) = vbNullString Then
                                If SetNo > b Then
                                    SetNo = b
                                End If
                            End If

                            Application.DoEvents()
                        Next
                        ' No column list is given, so the values follow the table's column order:
                        ' slot, door, timer. The ReaderTimezone insert puts the door first.
                        Dim cmd As String = "INSERT INTO ReaderTimer VALUES ('" & _
                                                String.Format("{0:00}", SetNo) & "', '" & _
                                                SqlText(DoorTag) & "', '" & _
                                                SqlText(CStr(TmrList(a))) & "')"

                        If DbTmp.ExecuteSQLCommand(cmd) = False Then
                            MsgBox("Unable to save door timer", MsgBoxStyle.OkOnly, FrmTitle)
                            fParent.LOG.WriteErrLog(ErrorCode.ERROR_DBASE_FAILED_INSERT, "frmDoorTZSelection - SaveDoorTimer : " & _
                                                    "Failed to insert info to ReaderTimer table <" & cmd & ">")
                            Return False
                        End If

                        ' Recording the slot marks it as taken for later timers in this loop.
                        ' Resetting SetNo makes the next search start again from the top.
                        DoorTmrList(SetNo, 0) = TmrList(a)
                        SetNo = LimitTmrSetNo
                    End If
                Next
            End If

            ' The list is cleared even when the delete failed, so the next save gathers it again.
            TmrList.Clear()
            Return Cleared

        Catch ex As Exception
            fParent.LOG.WriteErrLog(ErrorCode.ERROR_DBASE_FAILED_INSERT, "frmDoorTZSelection - SaveDoorTimer : " & ex.Message)
            Return False
        Finally
            DbTmp.Close()
        End Try
    End Function

    ''' <summary>
    ''' Frees timezone slots 3 to 30 whose tag is not ticked now, so unticked zones give up their
    ''' slot numbers.
    ''' </summary>
    Private Sub CheckTZChanges()
        Try
            For b As Integer = 3 To 30
                ' A local declared inside a loop without an initializer keeps its value between
                ' outer passes. Each inner pass reassigns it, and with nothing ticked it keeps its
                ' first-pass False, so every slot is freed.
                Dim found As Boolean
                For Each x As Integer In clbDoorTZSel_TZ.CheckedIndices
                    If DoorTZList(b, 0) = clbDoorTZSel_TZ.Items(x).ToString Then
                        found = True
                        Exit For
                    End If
                    found = False
                Next
                If found = False Then DoorTZList(b, 0) = vbNullString
                Application.DoEvents()
            Next
        Catch ex As Exception
            fParent.LOG.WriteErrLog(ErrorCode.ERROR_DOOR_SCHEDULE_SETTING, "frmDoorTZSelection - SaveDoorTimer : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rewrites the door's timezone rows from the ticked list, then rewrites its timer rows through
    ''' SaveDoorTimer, then writes an audit record. Returns False at the first failing step.
    ''' </summary>
    Private Function SaveDoorTZ() As Boolean
        Dim SetNo As Integer = 30
        Dim DbTmp As New clsDatabase
        DbTmp.DBServer = fParent.DBPath
        Try
            If ClearDoorTZ() = True Then
                CheckTZChanges()
                For Each x As Integer In clbDoorTZSel_TZ.CheckedIndices
                    ' Default zones keep their undeleted rows, and "All" is the select-all entry,
                    ' not a zone.
                    If clbDoorTZSel_TZ.Items(x).ToString <> "FreeAccTZ" And clbDoorTZSel_TZ.Items(x).ToString <> "NoAccTZ" And clbDoorTZSel_TZ.Items(x).ToString <> "All" Then
                        ' Example: after CheckTZChanges slot 03 holds Z1, 04 is empty and 05 holds
                        ' Z2. Ticked Z2 finds 05 and keeps it. A new zone Z3 passes the empty 04
                        ' (SetNo goes from 30 to 4) and matches nothing, so it gets 04. With no
                        ' match and no empty slot, SetNo stays 30.
                        For b As Integer = 3 To 30
                            If DoorTZList(b, 0) = clbDoorTZSel_TZ.Items(x).ToString Then
                                SetNo = b
                                Exit For
                            ElseIf DoorTZList(b, 0) = vbNullString Then
                                'Need to check if SetNo+1 greater than current index
                                If SetNo > b Then
                                    SetNo = b
                                End If
                            End If
                        Next
                        ' The values follow the table's column order: door, two-digit slot, zone.
                        Dim cmd As String = "INSERT INTO ReaderTimezone VALUES ('" & _
                                            SqlText(DoorTag) & "', '" & _
                                            String.Format("{0:00}", SetNo) & "', '" & _
                                            SqlText(clbDoorTZSel_TZ.Items(x).ToString) & "')"

                        ' Each statement runs on its own, so when an insert fails the earlier
                        ' delete and inserts stay in the database.
                        If DbTmp.ExecuteSQLCommand(cmd) = False Then
                            MsgBox("Unable to save door timezone", MsgBoxStyle.OkOnly, FrmTitle)
                            fParent.LOG.WriteErrLog(ErrorCode.ERROR_DBASE_FAILED_DELETE, "frmDoorTZSelection - SaveDoorTZ : " & _
                                                    "Failed to delete info from ReaderTimer tatble <" & cmd & ">")
                            Return False
                        End If
                        DoorTZList(SetNo, 0) = clbDoorTZSel_TZ.Items(x).ToString
                        SetNo = 30
                        ' The return value is not checked. TmrList already holds these timers from
                        ' CheckDoorTimer and duplicates are skipped, so this only reads them
                        ' again.
                        GetDoorTimer(clbDoorTZSel_TZ.Items(x).ToString)
                    End If
                Next
                ' Timer rows are rewritten only after every zone row is in.
                If Not SaveDoorTimer() Then Return False
                Application.DoEvents()

                ' The audit runs after both tables are saved; its failure only shows a message and
                ' does not change the result.
                AuditTrail("Save Timezone for door <" & DoorTag & ">", "Timezone", "Modified Timezone")

                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            fParent.LOG.WriteErrLog(ErrorCode.ERROR_DOOR_SCHEDULE_SETTING, "frmDoorTZSelection - SaveDoorTZ : " & ex.Message)
            Return False
        Finally
            DbTmp.Close()
        End Try

    End Function

    ''' <summary>
    ''' Inserts an audit row stamped with the local date as yyyyMMdd and time as HHmmss. It uses
    ''' this form's own DBPath, User and LOG rather than the parent's, so the caller must set them.
    ''' </summary>
    Private Sub AuditTrail(ByVal Data As String, ByVal Form As String, ByVal Action As String)

        Dim ComputerName As String = My.Computer.Name

        Dim cmd As String = "INSERT INTO AuditTrail VALUES ('" & _
                            Date.Now.ToString("yyyyMMdd") & "', '" & _
                            Date.Now.ToString("HHmmss") & "', '" & _
                            SqlText(User) & "', '" & _
                            SqlText(Data) & "','" & _
                            SqlText(ComputerName) & "','" & _
                            SqlText(Form) & "','" & _
                            SqlText(Action) & "')"

        Dim DbTmp As New clsDatabase
        DbTmp.DBServer = DBPath
        Try
            If DbTmp.ExecuteSQLCommand(cmd) = False Then
                MsgBox("Unable to insert data into Audit Trail", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(ErrorCode.ERROR_DBASE_FAILED_INSERT, "frmMain - AuditTrail : " & _
                                        "Failed to insert info to AuditTrail table <" & cmd & ">")
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorCode.ERROR_DBASE_FAILED_INSERT, "frmDoorTZSelection - AuditTrail : " & ex.Message)
        Finally
            DbTmp.Close()
        End Try


    End Sub

    ''' <summary>
    ''' True when this door's row for the zone shares its slot and door with an Accessibility row.
    ''' It also returns True when the query fails or throws, so callers treat an unknown result as
    ''' in use.
    ''' </summary>
    Private Function TZUsed(ByVal TZTag As String) As Boolean
        Dim cmd As String = "SELECT ReaderTimezone.TZTag " & _
                  "FROM Accessibility INNER JOIN ReaderTimezone ON Accessibility.SetNo = ReaderTimezone.SetNo AND Accessibility.DoorTag = ReaderTimezone.ReaderTag " & _
                  "WHERE (ReaderTimezone.TZTag = '" & SqlText(TZTag) & "' AND ReaderTimezone.ReaderTag = '" & SqlText(DoorTag) & " ')"

        Dim arrAccess As New ArrayList
        Dim DbTmp As New clsDatabase
        DbTmp.DBServer = fParent.DBPath

        Try
            If DbTmp.ExecuteSQLQuery(cmd, arrAccess) = False Then
                MsgBox("Unable to check the existence of door timezone", MsgBoxStyle.OkOnly, FrmTitle)
                fParent.LOG.WriteErrLog(ErrorCode.ERROR_DBASE_FAILED_SELECT, "frmDoorTZSelection - TZUsed : " & _
                                     "Failed to retrieve info from Accessibility tatble <" & cmd & ">")
                Return True
            End If

            If arrAccess.Count > 0 Then
                Return True
            End If

            Return False


        Catch ex As Exception
            fParent.LOG.WriteErrLog(ErrorCode.ERROR_DBASE_FAILED_SELECT, "frmDoorTZSelection - TZUsed : " & ex.Message)
            Return True
        Finally
            DbTmp.Close()
        End Try

    End Function

    ''' <summary>
    ''' ItemCheck fires before the new state takes effect, so CheckedItems does not yet reflect the
    ''' item being changed.
    ''' </summary>
    Private Sub clbDoorTZSel_TZ_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles clbDoorTZSel_TZ.ItemCheck
        Try
            ' While PopulateDoorTZ is adding items, the count minus one stays below TotalTZ until
            ' the last zone is in, so checks made during filling mostly bypass this handler.
            If TotalTZ = sender.Items.count - 1 Then
                ' Index 0 selected means the user is acting on the select-all entry.
                If sender.SelectedIndex = 0 Then
                    If e.NewValue = CheckState.Checked And e.Index = 0 Then
                        ' Each zone other than the defaults costs one TZUsed query. Zones reported
                        ' as in use are skipped, so unticking entry 0 leaves them ticked.
                        For x As Integer = 1 To sender.Items.count - 1
                            If Not (clbDoorTZSel_TZ.Items(x).ToString = "FreeAccTZ" Or clbDoorTZSel_TZ.Items(x).ToString = "NoAccTZ") Then
                                If TZUsed(clbDoorTZSel_TZ.Items(x).ToString) = False Then
                                    ' SetItemChecked raises ItemCheck again for x. The selected
                                    ' index is still 0 and e.Index is not, so the nested call does
                                    ' nothing.
                                    sender.SetItemChecked(x, True)
                                End If
                            End If
                        Next
                    ElseIf e.NewValue = CheckState.Unchecked And e.Index = 0 Then
                        For x As Integer = 1 To sender.Items.count - 1
                            If Not (clbDoorTZSel_TZ.Items(x).ToString = "FreeAccTZ" Or clbDoorTZSel_TZ.Items(x).ToString = "NoAccTZ") Then
                                If TZUsed(clbDoorTZSel_TZ.Items(x).ToString) = False Then
                                    sender.SetItemChecked(x, False)
                                End If
                            End If
                        Next
                    End If
                Else
                    ' Unticking any zone also unticks the select-all entry.
                    If e.NewValue = CheckState.Unchecked And e.Index <> 0 Then
                        sender.SetItemChecked(0, False)
                    ElseIf e.NewValue = CheckState.Checked And e.Index <> 0 Then
                        ' Example: entry 0 plus 4 zones makes 5 items. With 3 zones already
                        ' ticked, 3 = 5 - 2, so ticking the fourth also ticks entry 0.
                        If sender.CheckedItems.count = sender.Items.count - 2 Then
                            sender.SetItemChecked(0, True)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            fParent.LOG.WriteErrLog(ErrorCode.ERROR_DOOR_SCHEDULE_SETTING, "frmDoorTZSelection - clbDoorTZSel_TZ_ItemCheck : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the same rules as SelectedIndexChanged for keyboard use: defaults and in-use zones
    ''' are ticked again, and the selected entry is unticked when a limit is passed.
    ''' </summary>
    Private Sub clbDoorTZSel_TZ_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles clbDoorTZSel_TZ.KeyPress
        If clbDoorTZSel_TZ.SelectedItem Is Nothing Then Exit Sub

        If clbDoorTZSel_TZ.SelectedItem.ToString = "FreeAccTZ" Or clbDoorTZSel_TZ.SelectedItem.ToString = "NoAccTZ" Then
            clbDoorTZSel_TZ.SetItemCheckState(clbDoorTZSel_TZ.SelectedIndex, CheckState.Checked)
            MsgBox("FreeAccTZ and NoAccTZ are default timezone, cannot be removed", MsgBoxStyle.OkOnly, FrmTitle)

        ElseIf TZUsed(clbDoorTZSel_TZ.SelectedItem.ToString) Then
            clbDoorTZSel_TZ.SetItemCheckState(clbDoorTZSel_TZ.SelectedIndex, CheckState.Checked)
            MsgBox("Timezone was being used, cannot be removed", MsgBoxStyle.OkOnly, FrmTitle)

        Else
            ' The count covers every ticked entry, the default zones included.
            If clbDoorTZSel_TZ.CheckedItems.Count > 30 Then
                clbDoorTZSel_TZ.SetItemCheckState(clbDoorTZSel_TZ.SelectedIndex, CheckState.Unchecked)
                MsgBox("Door maximum timezone is 30 sets", MsgBoxStyle.OkOnly, FrmTitle)
            End If
            ' VB And and Or do not short-circuit, so GetDevType's query runs three times on each
            ' pass, even without the IMXcess module.
            If arrModule.IndexOf("IMXcess") >= 0 And clbDoorTZSel_TZ.CheckedItems.Count > 10 And _
                (GetDevType(DoorTag) = "A1" Or GetDevType(DoorTag) = "A2" Or GetDevType(DoorTag) = "A3") Then
                clbDoorTZSel_TZ.SetItemCheckState(clbDoorTZSel_TZ.SelectedIndex, CheckState.Unchecked)
                MsgBox("IMX controller maximum timezone is 8 sets", MsgBoxStyle.OkOnly, FrmTitle)
            End If
        End If
    End Sub

    ''' <summary>
    ''' There is no check for a missing selection, so with none selected the first line throws and
    ''' the catch only logs it.
    ''' </summary>
    Private Sub clbDoorTZSel_TZ_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles clbDoorTZSel_TZ.SelectedIndexChanged
        Try
            If clbDoorTZSel_TZ.SelectedItem.ToString = "FreeAccTZ" Or clbDoorTZSel_TZ.SelectedItem.ToString = "NoAccTZ" Then
                clbDoorTZSel_TZ.SetItemCheckState(clbDoorTZSel_TZ.SelectedIndex, CheckState.Checked)
                MsgBox("FreeAccTZ and NoAccTZ are default timezone, cannot be removed", MsgBoxStyle.OkOnly, FrmTitle)
            ElseIf TZUsed(clbDoorTZSel_TZ.SelectedItem.ToString) Then
                clbDoorTZSel_TZ.SetItemCheckState(clbDoorTZSel_TZ.SelectedIndex, CheckState.Checked)
                MsgBox("Timezone was being used, cannot be removed", MsgBoxStyle.OkOnly, FrmTitle)
            Else

                If clbDoorTZSel_TZ.CheckedItems.Count > 30 Then
                    clbDoorTZSel_TZ.SetItemCheckState(clbDoorTZSel_TZ.SelectedIndex, CheckState.Unchecked)
                    MsgBox("Door maximum timezone is 30 sets", MsgBoxStyle.OkOnly, FrmTitle)
                End If

                If arrModule.IndexOf("IMXcess") >= 0 And clbDoorTZSel_TZ.CheckedItems.Count > 10 And _
                    (GetDevType(DoorTag) = "A1" Or GetDevType(DoorTag) = "A2" Or GetDevType(DoorTag) = "A3") Then
                    clbDoorTZSel_TZ.SetItemCheckState(clbDoorTZSel_TZ.SelectedIndex, CheckState.Unchecked)
                    MsgBox("IMX controller maximum timezone is 8 sets", MsgBoxStyle.OkOnly, FrmTitle)
                End If
            End If
        Catch ex As Exception
            ' This local LOG hides the form's field of the same name.
            Dim LOG As New clsLogs.clsLogs
            LOG.WriteErrLog(ErrorCode.ERROR_BUTTON_ACTION, "frmDoorTZSelection - clbDoorTZSel_TZ_SelectedIndexChanged : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Must run after LimitSetNo because the array is sized from LimitTmrSetNo; each call resets
    ''' DoorTmrList.
    ''' </summary>
    Private Sub GetCurrentDoorTmr()
        Dim cmd As String = "SELECT TimerTag, RdrTmrSetNo FROM ReaderTimer WHERE ReaderTag = '" & SqlText(DoorTag) & "' AND NOT (RdrTmrSetNo = '01' OR RdrTmrSetNo = '02')"
        Dim arrReader As New ArrayList
        Dim DbTmp As New clsDatabase
        DbTmp.DBServer = fParent.DBPath

        Try
            ReDim DoorTmrList((LimitTmrSetNo), 0)
            If DbTmp.ExecuteSQLQuery(cmd, arrReader) = False Then
                MsgBox("Unable to load door timer", MsgBoxStyle.OkOnly, FrmTitle)
                fParent.LOG.WriteErrLog(ErrorCode.ERROR_DBASE_FAILED_SELECT, "frmDoorTZSelection - GetCurrentDoorTmr : " & _
                                        "Failed to retrieve info from ReaderTag table <" & cmd & ">")
                Return
            End If

            If arrReader.Count > 0 Then
                For a As Integer = 0 To arrReader.Count - 1
                    Dim dataCollect() As String = Split(arrReader(a), "|")
                    ' A slot string such as "05" converts implicitly to index 5. A slot above
                    ' LimitTmrSetNo throws, is logged, and later rows are not read.
                    DoorTmrList(dataCollect(1), 0) = dataCollect(0)
                    Application.DoEvents()
                Next
            End If

            Application.DoEvents()

        Catch ex As Exception
            fParent.LOG.WriteErrLog(ErrorCode.ERROR_DBASE_FAILED_SELECT, "frmDoorTZSelection - GetCurrentDoorTmr : " & ex.Message)
        Finally
            DbTmp.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Resets DoorTZList and loads the door's zone tags by slot, from 03 up.
    ''' </summary>
    Private Sub GetCurrentDoorTZ()
        Dim cmd As String = "SELECT TZTag, SetNo FROM ReaderTimezone WHERE ReaderTag = '" & SqlText(DoorTag) & "' AND NOT (SetNo = '01' OR SetNo = '02')"
        Dim arrReader As New ArrayList
        Dim DbTmp As New clsDatabase
        DbTmp.DBServer = fParent.DBPath

        Try
            ReDim DoorTZList(30, 0) 'Default 30 slots (set01 = FreeAccTZ, set02 = NoAccTZ, set03 until 30 is 2008 box user)
            If DbTmp.ExecuteSQLQuery(cmd, arrReader) = False Then
                MsgBox("Unable to load door timezone", MsgBoxStyle.OkOnly, FrmTitle)
                fParent.LOG.WriteErrLog(ErrorCode.ERROR_DBASE_FAILED_SELECT, "frmDoorTZSelection - GetCurrentDoorTZ : " & _
                                        "Failed to retrieve info from ReaderTimezone table <" & cmd & ">")
                Return
            End If

            If arrReader.Count > 0 Then
                For a As Integer = 0 To arrReader.Count - 1
                    Dim dataCollect() As String = Split(arrReader(a), "|")
                    ' Same conversion as for timers; a slot above 30 throws and stops the load.
                    DoorTZList(dataCollect(1), 0) = dataCollect(0)
                    Application.DoEvents()
                Next
            End If

            Application.DoEvents()

        Catch ex As Exception
            fParent.LOG.WriteErrLog(ErrorCode.ERROR_DBASE_FAILED_SELECT, "frmDoorTZSelection - GetCurrentDoorTZ : " & ex.Message)
        Finally
            DbTmp.Close()
        End Try
    End Sub

    Private Sub frmDoorTZSelection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Owner is Nothing when the form is shown without one, and every later use of fParent then
        ' throws.
        fParent = Me.Owner
        ' PopulateDoorTZ reads DoorTZ, so the caller sets it first. LimitSetNo must come before
        ' GetCurrentDoorTmr.
        Call PopulateDoorTZ()
        Call LimitSetNo()
        Call GetCurrentDoorTmr()
        Call GetCurrentDoorTZ()
    End Sub

    ''' <summary>
    ''' Returns the trimmed ControllerType of the first matching Reader row. It returns Nothing when
    ''' the query fails, finds no row or throws.
    ''' </summary>
    Private Function GetDevType(ByVal DevTag As String) As String
        Dim Tmp() As String
        Dim CtrlType As String = Nothing
        Dim cmd As String = "SELECT ControllerType FROM Reader WHERE ReaderTag = '" & SqlText(DevTag.Trim()) & "'"
        Dim Db As New clsDB.clsDatabase
        Db.DBServer = fParent.DBPath
        Dim arrReader As New ArrayList

        Try
            If Db.ExecuteSQLQuery(cmd, arrReader) = False Then
                MsgBox("Unable to retrieve controller type from the database.", MsgBoxStyle.Critical, FrmTitle)
                Return CtrlType
            End If

            If arrReader.Count > 0 Then
                Tmp = Split(arrReader(0), "|")
                CtrlType = Tmp(0).Trim()
            End If
        Catch ex As Exception
            fParent.LOG.WriteErrLog(ErrorCode.ERROR_DBASE_FAILED_SELECT, "frmDoorTZSelection - GetDevType : " & ex.Message)
        Finally
            Db.Close()
        End Try

        Return CtrlType

    End Function

    ''' <summary>
    ''' Or does not short-circuit, so GetDevType queries three times here. A Nothing result compares
    ''' unequal to "A1", so doors of unknown type get 80.
    ''' </summary>
    Private Sub LimitSetNo()
        If GetDevType(DoorTag) = "A1" Or GetDevType(DoorTag) = "A2" Or GetDevType(DoorTag) = "A3" Then
            LimitTmrSetNo = 10
        Else
            LimitTmrSetNo = 80
        End If
    End Sub

    ''' <summary>
    ''' Builds TmrList from every ticked zone and frees unused timer slots. It rejects the save when
    ''' the number of distinct timers exceeds LimitTmrSetNo. On an exception the function ends
    ''' without a Return and so yields False.
    ''' </summary>
    Private Function CheckDoorTimer() As Boolean
        Try
            TmrList.Clear()
            ' Every ticked zone is read even after one fails, and the save is then blocked.
            Dim Loaded As Boolean = True
            For Each x As Integer In clbDoorTZSel_TZ.CheckedIndices
                If Not GetDoorTimer(clbDoorTZSel_TZ.Items(x).ToString) Then Loaded = False
            Next
            If Not Loaded Then Return False

            CheckTmrChanges()

            ' Default timers a zone references count toward the limit here even though they are
            ' never reinserted. With the limit at 10, eleven distinct timers are rejected.
            If TmrList.Count > LimitTmrSetNo Then
                ' Only 10 and 80 appear because those are the two values LimitSetNo sets.
                Select Case LimitTmrSetNo
                    Case 10
                        MsgBox("IMX controller<" & DoorTag & "> maximum timer is 8 sets", MsgBoxStyle.Critical, FrmTitle)
                    Case 80
                        MsgBox("Door controller<" & DoorTag & "> maximum timer is 80 sets", MsgBoxStyle.Critical, FrmTitle)
                End Select
                Return False
            End If

            Return True

        Catch ex As Exception
            fParent.LOG.WriteErrLog(ErrorCode.ERROR_DOOR_SCHEDULE_SETTING, "frmDoorTZSelection - SaveDoorTimer : " & ex.Message)
        End Try
    End Function

End Class
