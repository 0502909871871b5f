' Edits a timezone record made of eight timer tags (Monday to Sunday plus holiday) in the Timezone
' table. When the timezone is already assigned to doors, it also rebuilds each door's ReaderTimer
' rows. The Shown handler loads an existing record in mode 2 or shows a placeholder tag in add
' mode, and UpdateSelection applies a chosen timer to one day. On OK the code validates the tag,
' finds doors through ReaderTimezone, checks that each door's distinct timers fit its controller's
' set limit, saves the timezone, then deletes and reinserts each door's timer slots, reusing old
' set numbers where it can. TmrList, DoorTmrList and LimitTmrSetNo are shared working state
' rebuilt per door, so GetCurrentDoorTimer, LimitSetNo, GetAllDoorTimer, GetPreviousDoorTmr and
' CheckTmrChanges must run in that order.
Imports clsLogs
Imports clsLogs.clsLogs
Imports clsDB

Public Class frmTZInfo
    ''' <summary>
    ''' Assigned to DBServer of every clsDatabase this form creates, so all reads and writes go to
    ''' the same database; each step opens its own connection and closes it in Finally.
    ''' </summary>
    Public DBPath As String
    ''' <summary>
    ''' 2 means edit an existing timezone; Shown treats any other value as add, while the OK handler
    ''' and SaveTZ act on 1 as add and 2 as update.
    ''' </summary>
    Public WhichMode As Integer
    ''' <summary>
    ''' In edit mode this is the record loaded on Shown; GetCurrentDoorTag also uses it, not the tag
    ''' text box, to find the doors.
    ''' </summary>
    Public TZTagInfo As String  'Timezone tag name to be updated

    Dim LOG As New clsLogs.clsLogs

    ''' <summary>
    ''' Placeholder shown in add mode; the OK handler rejects it, and the Leave handler puts it back
    ''' when the box is emptied.
    ''' </summary>
    Private Const EnterTZTag As String = "<Enter Timezone Tagname>"
    ''' <summary>
    ''' Distinct, non-empty timer tags for the door being processed; rebuilt per door by
    ''' CheckDoorTimer and SaveDoorTimer and read by CheckTmrChanges.
    ''' </summary>
    Dim TmrList As New ArrayList    'To hold all of the timer tag
    ''' <summary>
    ''' Filled by GetCurrentDoorTag, which clears it only when rows come back, so an empty result
    ''' leaves whatever it held before.
    ''' </summary>
    Dim DoorTagList As New ArrayList    'To hold the Door tag which is using the timezone tag name
    ''' <summary>
    ''' Slot map indexed by set number: element (n, 0) holds the timer tag in set n for the current
    ''' door; GetPreviousDoorTmr resizes it to 0..LimitTmrSetNo.
    ''' </summary>
    Dim DoorTmrList(,) As String    'To hold all the timer tags which is currently being used by the door
    Private FrmTitle As String = "MAIS 2 Client"
    ''' <summary>
    ''' Highest set number for the current door, set by LimitSetNo to 10 or 80; sets 1 and 2 are
    ''' kept apart, so a door can take LimitTmrSetNo - 2 timers.
    ''' </summary>
    Dim LimitTmrSetNo As Integer
    ''' <summary>
    ''' Written into the AuditTrail row as the user column.
    ''' </summary>
    Public User As String

    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a quoted SQL literal; for example it's
    ''' becomes it''s. Every statement in this form passes its values through here.
    ''' </summary>
    Private Function SQLSafe(ByVal Value As String) As String
        Return Replace(Value, "'", "''")
    End Function

    Private Sub frmTZInfo_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Edit mode loads the record and locks the tag, because the tag is the key the UPDATE in
        ' SaveTZ matches on.
        If WhichMode = 2 Then
            'Edit mode
            RetrieveTZInfo(TZTagInfo)
            txtTZInfo_Tag.ReadOnly = True
            ' A read-only TextBox takes the system control colour, so white keeps it looking like
            ' the other fields.
            txtTZInfo_Tag.BackColor = Color.White
            btnTZInfo_ModMon.Focus()
        Else
            'Add mode
            txtTZInfo_Tag.Text = EnterTZTag
            txtTZInfo_Tag.SelectAll()    'at start, when user tab into the textbox, all content will be selected
            txtTZInfo_Tag.Focus()
        End If
    End Sub

    Private Sub btnTZInfo_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTZInfo_Cancel.Click
        ' Setting the dialog result lets a caller using ShowDialog see Cancel; nothing is written
        ' to the database on this path.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' One handler serves all eight day timer boxes. It finds the sender by Name and enables that
    ''' day's modify button only while the timer text is non-empty, so text set by RetrieveTZInfo or
    ''' UpdateSelection updates the buttons too.
    ''' </summary>
    Private Sub txtTZInfo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTZInfo_TagHol.TextChanged, txtTZInfo_TagFri.TextChanged, txtTZInfo_TagMon.TextChanged, txtTZInfo_TagSat.TextChanged, txtTZInfo_TagSun.TextChanged, txtTZInfo_TagThu.TextChanged, txtTZInfo_TagTue.TextChanged, txtTZInfo_TagWed.TextChanged
        Dim CurrentTB As TextBox = DirectCast(sender, TextBox)

        If CurrentTB.Name = txtTZInfo_TagMon.Name Then
            If txtTZInfo_TagMon.Text <> "" Then
                btnTZInfo_ModMon.Enabled = True
            Else
                btnTZInfo_ModMon.Enabled = False
            End If
        ElseIf CurrentTB.Name = txtTZInfo_TagTue.Name Then
            If txtTZInfo_TagTue.Text <> "" Then
                btnTZInfo_ModTue.Enabled = True
            Else
                btnTZInfo_ModTue.Enabled = False
            End If
        ElseIf CurrentTB.Name = txtTZInfo_TagWed.Name Then
            If txtTZInfo_TagWed.Text <> "" Then
                btnTZInfo_ModWed.Enabled = True
            Else
                btnTZInfo_ModWed.Enabled = False
            End If
        ElseIf CurrentTB.Name = txtTZInfo_TagThu.Name Then
            If txtTZInfo_TagThu.Text <> "" Then
                btnTZInfo_ModThu.Enabled = True
            Else
                btnTZInfo_ModThu.Enabled = False
            End If
        ElseIf CurrentTB.Name = txtTZInfo_TagFri.Name Then
            If txtTZInfo_TagFri.Text <> "" Then
                btnTZInfo_ModFri.Enabled = True
            Else
                btnTZInfo_ModFri.Enabled = False
            End If
        ElseIf CurrentTB.Name = txtTZInfo_TagSat.Name Then
            If txtTZInfo_TagSat.Text <> "" Then
                btnTZInfo_ModSat.Enabled = True
            Else
                btnTZInfo_ModSat.Enabled = False
            End If
        ElseIf CurrentTB.Name = txtTZInfo_TagSun.Name Then
            If txtTZInfo_TagSun.Text <> "" Then
                btnTZInfo_ModSun.Enabled = True
            Else
                btnTZInfo_ModSun.Enabled = False
            End If
        ElseIf CurrentTB.Name = txtTZInfo_TagHol.Name Then
            If txtTZInfo_TagHol.Text <> "" Then
                btnTZInfo_ModHol.Enabled = True
            Else
                btnTZInfo_ModHol.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True when the tag appears in ReaderTimezone, meaning some door is assigned this
    ''' timezone. A failed query also returns True, so the caller shows its warning; an exception
    ''' returns False.
    ''' </summary>
    Private Function IsTZUsed(ByVal TZTag As String) As Boolean
        Dim SQLStr As String = "SELECT TZTag FROM ReaderTimezone WHERE TZTag = '" & SQLSafe(TZTag) & "'"
        Dim TZUsedList As New ArrayList
        Dim db As New clsDatabase
        db.DBServer = DBPath
        Try
            If db.ExecuteSQLQuery(SQLStr, TZUsedList) = False Then  'failed to insert the data
                MsgBox("Unable to check whether the current timezone is being used or not", MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(errLev.vError, "frmTZInfo - IsTZUsed : Failed to retrieve info from ReaderTimezone table <" & SQLStr & ">")
                Return True
            Else
                If TZUsedList.Count > 0 Then    'found the record
                    Return True
                Else
                    Return False
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(errLev.vError, "frmTZInfo - IsTZUsed : " & ex.Message)
            Return False
        Finally
            db.Close()
        End Try
    End Function

    ''' <summary>
    ''' Loads into DoorTagList the reader tags assigned to TZTagInfo. Each row comes back as one
    ''' string with fields joined by "|", as the Split calls show, so field 0 is the reader tag.
    ''' </summary>
    Private Sub GetCurrentDoorTag()
        Dim SQLStr As String = "SELECT ReaderTag FROM ReaderTimezone WHERE TZTag = '" & SQLSafe(TZTagInfo) & "'"
        Dim TZDoorTagList As New ArrayList
        Dim TempField() As String
        Dim db As New clsDatabase
        db.DBServer = DBPath
        Try
            If db.ExecuteSQLQuery(SQLStr, TZDoorTagList) = False Then  'failed to insert the data
                MsgBox("Unable to retrieve doors", MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(errLev.vError, "frmTZInfo - GetCurrentDoorTag : Failed to retrieve info from ReaderTimezone table <" & SQLStr & ">")
            Else
                If TZDoorTagList.Count > 0 Then    'found the record
                    DoorTagList.Clear()
                    For index As Integer = 0 To TZDoorTagList.Count - 1
                        TempField = Split(TZDoorTagList(index), "|")
                        DoorTagList.Add(TempField(0))
                    Next
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(errLev.vError, "frmTZInfo - GetCurrentDoorTag : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Adds a timer tag to TmrList once; used both for the form's own timers and for timers read
    ''' from the door's other timezones.
    ''' </summary>
    Private Sub AddDoorTimerProtection(ByVal DoorTimerTag As String)
        ' Duplicates are skipped by exact, case-sensitive match. An empty tag (a day with no
        ' timer) is no timer and is skipped.
        If TmrList.IndexOf(DoorTimerTag) < 0 And DoorTimerTag <> "" Then
            TmrList.Add(DoorTimerTag)
        End If
    End Sub

    ''' <summary>
    ''' Puts the form's eight day timers, trimmed, into TmrList, so the values on screen are counted
    ''' even before SaveTZ writes them.
    ''' </summary>
    Private Sub GetCurrentDoorTimer()
        AddDoorTimerProtection(txtTZInfo_TagMon.Text.Trim)
        AddDoorTimerProtection(txtTZInfo_TagTue.Text.Trim)
        AddDoorTimerProtection(txtTZInfo_TagWed.Text.Trim)
        AddDoorTimerProtection(txtTZInfo_TagThu.Text.Trim)
        AddDoorTimerProtection(txtTZInfo_TagFri.Text.Trim)
        AddDoorTimerProtection(txtTZInfo_TagSat.Text.Trim)
        AddDoorTimerProtection(txtTZInfo_TagSun.Text.Trim)
        AddDoorTimerProtection(txtTZInfo_TagHol.Text.Trim)
    End Sub

    ''' <summary>
    ''' Fills DoorTmrList with the door's current ReaderTimer rows keyed by set number, leaving out
    ''' sets 01 and 02. It must follow LimitSetNo, whose value sizes the array.
    ''' </summary>
    Private Sub GetPreviousDoorTmr(ByVal DoorTag As String)
        Dim SQLStr As String = "SELECT TimerTag, RdrTmrSetNo FROM ReaderTimer WHERE ReaderTag = '" & SQLSafe(DoorTag) & "' AND NOT (RdrTmrSetNo = '01' OR RdrTmrSetNo = '02')"
        Dim DoorTmrInfoList As New ArrayList
        Dim TempField() As String
        Dim db As New clsDatabase
        db.DBServer = DBPath

        Try
            ' ReDim without Preserve also empties the array, so every slot with no row stays
            ' Nothing and CheckTmrChanges and SaveDoorTimer see it as free.
            ReDim DoorTmrList(LimitTmrSetNo, 0)
            If db.ExecuteSQLQuery(SQLStr, DoorTmrInfoList) = False Then  'failed to insert the data
                MsgBox("Unable to load door timer", MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(errLev.vError, "frmTZInfo - GetPreviousDoorTmr : Failed to retrieve info from ReaderTimer table <" & SQLStr & ">")
            Else
                If DoorTmrInfoList.Count > 0 Then    'found the record
                    For index As Integer = 0 To DoorTmrInfoList.Count - 1
                        TempField = Split(DoorTmrInfoList(index), "|")
                        ' Example: a row "T5|04" gives CInt("04") = 4, so T5 goes into
                        ' DoorTmrList(4, 0). A set number above LimitTmrSetNo raises an exception
                        ' that is logged, and later rows are not read.
                        DoorTmrList(CInt(TempField(1)), 0) = TempField(0)
                    Next
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(errLev.vError, "frmTZInfo - GetPreviousDoorTmr : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the door's ReaderTimer rows other than FreeAccTimer and NoAccTimer, so SaveDoorTimer
    ''' can insert a fresh set. It has to run after GetPreviousDoorTmr, which reads the old set
    ''' numbers from those rows. On a failure or an exception it returns False, and SaveDoorTimer
    ''' skips that door.
    ''' </summary>
    Private Function ClearDoorTimer(ByVal DoorTag As String) As Boolean
        Dim SQLStr As String = "DELETE FROM ReaderTimer WHERE ReaderTag = '" & SQLSafe(DoorTag) & "' AND NOT (TimerTag = 'FreeAccTimer' OR TimerTag = 'NoAccTimer')"
        Dim db As New clsDatabase
        db.DBServer = DBPath
        Try
            If db.ExecuteSQLCommand(SQLStr) = False Then
                MsgBox("Unable to clear old door timer, save would not proceed", MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(errLev.vError, "frmTZInfo - ClearDoorTimer : Failed to delete info from ReaderTimer table <" & SQLStr & ">")
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            LOG.WriteErrLog(errLev.vError, "frmTZInfo - ClearDoorTimer : " & ex.Message)
            Return False
        Finally
            db.Close()
        End Try
    End Function
    Private Sub CheckTmrChanges()
        'Start from the 3rd integer, since the 1 and 2 were reserved for the "FreeAccTimer" and "NoAccTimer"
        'If the timer is no longer in the timer list, then assign this value as blank

        For index As Integer = 3 To LimitTmrSetNo
            ' Example with limit 10: slot 3 holds T1 and slot 4 holds T9, with TmrList = {T1, T5}.
            ' Slot 4 becomes Nothing while slot 3 keeps T1. IndexOf is an exact, case-sensitive
            ' match.
            If TmrList.IndexOf(DoorTmrList(index, 0)) < 0 Then
                DoorTmrList(index, 0) = Nothing
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes ReaderTimer rows for every door in DoorTagList. For each door it rebuilds TmrList and
    ''' the slot map, deletes the old rows, and then inserts one row per timer except FreeAccTimer
    ''' and NoAccTimer, choosing each set number by the scan below.
    ''' </summary>
    Private Sub SaveDoorTimer()
        'Declaration
        Dim SQLStr As String
        ' Starts at the last slot, which is also the fallback set number when the scan finds
        ' neither a matching slot nor an empty one.
        Dim WhichTmrSetNo As Integer = LimitTmrSetNo
        Dim db As New clsDatabase
        db.DBServer = DBPath
        Try
            For DoorCount As Integer = 0 To DoorTagList.Count - 1
                ' TmrList, LimitTmrSetNo and the slot map DoorTmrList are rebuilt for this door:
                ' the form's timers plus the timers of every timezone the door has.
                TmrList.Clear()
                GetCurrentDoorTimer()
                LimitSetNo(DoorTagList(DoorCount))
                GetAllDoorTimer(DoorTagList(DoorCount))
                GetPreviousDoorTmr(DoorTagList(DoorCount))
                WhichTmrSetNo = LimitTmrSetNo
                If ClearDoorTimer(DoorTagList(DoorCount)) = True Then
                    CheckTmrChanges()

                    For TimerCount As Integer = 0 To TmrList.Count - 1

                        ' FreeAccTimer and NoAccTimer are skipped because ClearDoorTimer left
                        ' their rows in place.
                        If Not (TmrList(TimerCount) = "FreeAccTimer" Or TmrList(TimerCount) = "NoAccTimer") Then
                            ' A slot already holding this timer wins and ends the scan; otherwise
                            ' the lowest empty slot is kept. Example with limit 10, slot 3 = T1,
                            ' slot 5 = T2, slots 4 and 6 to 10 empty: for T2, slot 4 is remembered
                            ' and then slot 5 matches, so the set is 05; for a new T3, slot 4 is
                            ' the lowest empty slot, so the set is 04.
                            For SetNo As Integer = 3 To LimitTmrSetNo
                                If DoorTmrList(SetNo, 0) = TmrList(TimerCount) Then
                                    ' Zero padding is applied only when the INSERT string is
                                    ' built, so 4 is written as "04".
                                    WhichTmrSetNo = SetNo
                                    Exit For
                                ElseIf DoorTmrList(SetNo, 0) = Nothing Then
                                    If WhichTmrSetNo > SetNo Then 'Make sure the next blank door timer after the set no 3 would not replace the unused timer in the same door
                                        WhichTmrSetNo = SetNo
                                    End If
                                End If
                            Next

                            ' The column order is set number, reader tag, timer tag.
                            SQLStr = "INSERT INTO ReaderTimer VALUES ('" & String.Format("{0:00}", WhichTmrSetNo) & "', '" & SQLSafe(DoorTagList(DoorCount)) & "', '" & SQLSafe(TmrList(TimerCount)) & "')" 'to insert to the databse
                            If db.ExecuteSQLCommand(SQLStr) = False Then    'failed to insert the data
                                MsgBox("Unable to save door timer", MsgBoxStyle.OkOnly, FrmTitle)
                                LOG.WriteErrLog(errLev.vError, "frmTZInfo - SaveDoorTimer : Failed to insert info to ReaderTimer table <" & SQLStr & ">")
                                ' An insert failure ends the whole save: later timers and doors
                                ' are not written and TmrList is not cleared, although Finally
                                ' still closes the connection.
                                Exit Sub
                            Else 'Successfully, set the timer tag for the current set no
                                ' Marking the slot as used stops a later timer of the same door
                                ' from taking it as empty, and resetting to the last slot restarts
                                ' the fallback for the next timer.
                                DoorTmrList(WhichTmrSetNo, 0) = TmrList(TimerCount)

                                WhichTmrSetNo = LimitTmrSetNo
                            End If
                        End If
                    Next
                End If
            Next
            ' TmrList is rebuilt for each door above and is emptied here, after every door has been
            ' written.
            TmrList.Clear()
        Catch ex As Exception
            LOG.WriteErrLog(errLev.vError, "frmTZInfo - SaveDoorTimer : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Runs in this order: confirm, validate the tag in add mode, warn if it is in use, find the
    ''' doors, check set limits, save the timezone, rewrite door timers, write the audit trail,
    ''' close with OK. A failed check or SaveTZ exits and leaves the dialog open. SaveDoorTimer
    ''' reports its own failures but does not stop the close.
    ''' </summary>
    Private Sub btnTZInfo_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTZInfo_OK.Click
        Try
            If MsgBox("Any changes made will be save or updated. Are you sure?", MsgBoxStyle.YesNo, FrmTitle) = MsgBoxResult.No Then
                Exit Sub
            End If

            If WhichMode = 1 Then 'Add mode
                If txtTZInfo_Tag.Text = EnterTZTag Or txtTZInfo_Tag.Text = "" Then  'If the user hasn't make any changes to the default tag name
                    MsgBox("Please enter a valid tag name for this timezone", MsgBoxStyle.Exclamation, FrmTitle)
                    txtTZInfo_Tag.SelectAll()
                    txtTZInfo_Tag.Focus()
                    Return
                ElseIf CheckTZTagExist(txtTZInfo_Tag.Text) = False Then
                    MsgBox("Another timezone has used this name, please enter another timezone tag name", MsgBoxStyle.Exclamation, FrmTitle)
                    txtTZInfo_Tag.SelectAll()
                    txtTZInfo_Tag.Focus()
                    Return
                End If
            End If

            ' This is only a warning; the save continues either way.
            If IsTZUsed(txtTZInfo_Tag.Text) = True Then
                MsgBox("Current timezone is being used by controller, please be sure to send down the settings for changes to take effect", MsgBoxStyle.OkOnly, FrmTitle)
            End If

            ' Uses TZTagInfo rather than the text box; in edit mode the two hold the same tag,
            ' since the box was filled from that record.
            GetCurrentDoorTag()

            ' With no doors assigned, only the Timezone row is written.
            If DoorTagList.Count = 0 Then

                'Add timer not use by  door yet
                If SaveTZ() = False Then Exit Sub
            Else

                ' CheckDoorTimer returns False when the user stops at an over-limit door or when
                ' an exception occurs, and in either case nothing is saved.
                If CheckDoorTimer() Then

                    If SaveTZ() = False Then Exit Sub
                    ' SaveDoorTimer rebuilds each door's timer list and slot map itself; it runs only
                    ' once CheckDoorTimer has passed every door.
                    SaveDoorTimer()
                Else
                    Exit Sub
                End If

            End If


            If WhichMode = 1 Then   'add mode
                AuditTrail("Save new Timezone <" & txtTZInfo_Tag.Text & ">", "Timezone", "Save New Timezone")
            Else
                AuditTrail("Edit Timezone <" & txtTZInfo_Tag.Text & ">", "Timezone", "Edit Timezone")
            End If
            ' Set before closing so a caller using ShowDialog sees OK only after a completed save.
            Me.DialogResult = Windows.Forms.DialogResult.OK

            Me.Close()
        Catch ex As Exception
            LOG.WriteErrLog(errLev.vError, "frmTZInfo - btnTZInfo_OK_Click : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when no Timezone row has this tag, meaning the name is free. A failed query
    ''' returns False, which blocks the add; an exception returns True.
    ''' </summary>
    Private Function CheckTZTagExist(ByVal TimezoneTagName As String) As Boolean
        Dim SQLStr As String = "SELECT TZTag FROM Timezone WHERE TZTag = '" & SQLSafe(TimezoneTagName) & "'"
        Dim TZInfoList As New ArrayList
        Dim db As New clsDatabase
        db.DBServer = DBPath
        Try
            If db.ExecuteSQLQuery(SQLStr, TZInfoList) = False Then  'failed to insert the data
                MsgBox("Unable to check the timezone information", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(errLev.vError, "frmTZInfo - CheckTZTagExist : Failed to retrieve info from Timezone table <" & SQLStr & ">")
                Return False
            Else
                If TZInfoList.Count > 0 Then    'found the record
                    Return False
                Else
                    Return True
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(errLev.vError, "frmTZInfo - CheckTZTagExist : " & ex.Message)
            Return True
        Finally
            db.Close()
        End Try
    End Function

    ''' <summary>
    ''' Writes the timezone: an INSERT of the tag and eight timers in add mode, or an UPDATE of the
    ''' eight timer columns keyed by tag in edit mode. Timer texts are saved as typed, without Trim.
    ''' </summary>
    Private Function SaveTZ() As Boolean
        Dim SQLStr As String = ""
        Dim db As New clsDatabase
        db.DBServer = DBPath
        Try
            'Save/Update the new information to db
            Select Case WhichMode
                Case 1  'Add mode
                    ' The VALUES order is tag, Monday through Sunday, then holiday, the same order
                    ' RetrieveTZInfo reads back.
                    SQLStr = "INSERT INTO Timezone VALUES ('" & SQLSafe(txtTZInfo_Tag.Text) & "', '" & SQLSafe(txtTZInfo_TagMon.Text) & "', '" & SQLSafe(txtTZInfo_TagTue.Text) & "', '" & SQLSafe(txtTZInfo_TagWed.Text) & "', '" & SQLSafe(txtTZInfo_TagThu.Text) & "', '" & SQLSafe(txtTZInfo_TagFri.Text) & "', '" & SQLSafe(txtTZInfo_TagSat.Text) & "', '" & SQLSafe(txtTZInfo_TagSun.Text) & "', '" & SQLSafe(txtTZInfo_TagHol.Text) & "')"
                Case 2  'Update mode
                    SQLStr = "UPDATE Timezone SET MonTmr = '" & SQLSafe(txtTZInfo_TagMon.Text) & "', TueTmr = '" & SQLSafe(txtTZInfo_TagTue.Text) & "', WedTmr = '" & SQLSafe(txtTZInfo_TagWed.Text) & "', ThuTmr = '" & SQLSafe(txtTZInfo_TagThu.Text) & "', FriTmr = '" & SQLSafe(txtTZInfo_TagFri.Text) & "', SatTmr = '" & SQLSafe(txtTZInfo_TagSat.Text) & "', SunTmr = '" & SQLSafe(txtTZInfo_TagSun.Text) & "', HolTmr = '" & SQLSafe(txtTZInfo_TagHol.Text) & "' WHERE TZTag = '" & SQLSafe(txtTZInfo_Tag.Text) & "'"
            End Select
            ' A failure is reported and returns False, so the caller writes no door timers and no
            ' audit trail, and the dialog stays open.
            If db.ExecuteSQLCommand(SQLStr) = False Then
                If WhichMode = 1 Then    'add mode
                    MsgBox("Unable to save timezone <" & txtTZInfo_Tag.Text & ">", MsgBoxStyle.Exclamation, FrmTitle)
                    LOG.WriteErrLog(errLev.vError, "frmTZInfo - SaveTZ : Failed to insert info to Timezone table <" & SQLStr & ">")
                Else
                    MsgBox("Unable to update timezone <" & txtTZInfo_Tag.Text & ">", MsgBoxStyle.Exclamation, FrmTitle)
                    LOG.WriteErrLog(errLev.vError, "frmTZInfo - SaveTZ : Failed to update info to Timezone table <" & SQLStr & ">")
                End If
                Return False
            End If
            Return True
        Catch ex As Exception
            LOG.WriteErrLog(errLev.vError, "frmTZInfo - SaveTZ : " & ex.Message)
            Return False
        Finally
            db.Close()
        End Try
    End Function

    ''' <summary>
    ''' Loads one timezone row into the tag box and the eight day boxes, then loads each day's
    ''' intervals. Field indexes 1 to 8 run Monday to Sunday and then holiday, which matches
    ''' WhichDay in RetrieveTimerInfo.
    ''' </summary>
    Private Sub RetrieveTZInfo(ByVal TimezoneTagInfo As String)
        Dim SQLStr As String = "SELECT TZTag, MonTmr, TueTmr, WedTmr, ThuTmr, FriTmr, SatTmr, SunTmr, HolTmr FROM Timezone WHERE TZTag = '" & SQLSafe(TimezoneTagInfo) & "'"
        Dim TZInfoList As New ArrayList
        Dim TZField() As String
        Dim db As New clsDatabase
        db.DBServer = DBPath
        Try
            If db.ExecuteSQLQuery(SQLStr, TZInfoList) = False Then  'failed to insert the data
                MsgBox("Unable to retrieve timezone information from database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(errLev.vError, "frmTZInfo - RetrieveTZInfo : Failed to retreive info from Timezone table <" & SQLStr & ">")
                Exit Sub
            Else
                If TZInfoList.Count > 0 Then    'found the record
                    ' Only the first row is used.
                    TZField = Split(TZInfoList(0), "|")
                    txtTZInfo_Tag.Text = Trim(TZField(0))
                    txtTZInfo_TagMon.Text = Trim(TZField(1))
                    txtTZInfo_TagTue.Text = Trim(TZField(2))
                    txtTZInfo_TagWed.Text = Trim(TZField(3))
                    txtTZInfo_TagThu.Text = Trim(TZField(4))
                    txtTZInfo_TagFri.Text = Trim(TZField(5))
                    txtTZInfo_TagSat.Text = Trim(TZField(6))
                    txtTZInfo_TagSun.Text = Trim(TZField(7))
                    txtTZInfo_TagHol.Text = Trim(TZField(8))

                    For WhichDay As Integer = 1 To 8
                        If RetrieveTimerInfo(WhichDay, Trim(TZField(WhichDay))) = False Then
                            MsgBox("Unable to retrieve timer <" & Trim(TZField(WhichDay)) & "> information from database", MsgBoxStyle.Exclamation, FrmTitle)
                        End If
                    Next
                Else
                    ' When the tag is not found, the tag box and interval boxes are cleared, but
                    ' the day timer boxes keep their text.
                    txtTZInfo_Tag.Text = ""
                    ResetTimerInfo()
                    MsgBox("Unable to get timezone <" & TimezoneTagInfo & "> information from database", MsgBoxStyle.Exclamation, FrmTitle)
                End If
            End If

        Catch ex As Exception
            LOG.WriteErrLog(errLev.vError, "frmTZInfo - RetrieveTZInfo : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Shows a timer's two intervals in the given day's boxes, each as start and end joined by "-".
    ''' It returns False when the query fails, no row matches or an exception occurs, leaving the
    ''' boxes unchanged. A WhichDay outside 1 to 8 changes nothing but still returns True.
    ''' </summary>
    Private Function RetrieveTimerInfo(ByVal WhichDay As Integer, ByVal TimerTag As String) As Boolean
        Dim SQLStr As String = "SELECT StartTime01, EndTime01, StartTime02, EndTime02 FROM Timer WHERE TimerTag = '" & SQLSafe(TimerTag) & "'"
        Dim TimerInfoList As New ArrayList
        Dim TimerField() As String
        Dim db As New clsDatabase
        db.DBServer = DBPath

        Try
            If db.ExecuteSQLQuery(SQLStr, TimerInfoList) = False Then  'failed to insert the data
                MsgBox("Unable to retrieve timer information for timer tag from database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(errLev.vError, "frmTZInfo - RetrieveTimerInfo : Failed to retrieve info from Timer table <" & SQLStr & ">")
                Return False
            Else
                If TimerInfoList.Count > 0 Then    'found the record
                    TimerField = Split(TimerInfoList(0), "|")

                    Select Case WhichDay
                        Case 1
                            txtTZInfo_Int1Mon.Text = Trim(TimerField(0)) & "-" & Trim(TimerField(1))
                            txtTZInfo_Int2Mon.Text = Trim(TimerField(2)) & "-" & Trim(TimerField(3))
                            Me.Refresh()
                        Case 2
                            txtTZInfo_Int1Tue.Text = Trim(TimerField(0)) & "-" & Trim(TimerField(1))
                            txtTZInfo_Int2Tue.Text = Trim(TimerField(2)) & "-" & Trim(TimerField(3))
                        Case 3
                            txtTZInfo_Int1Wed.Text = Trim(TimerField(0)) & "-" & Trim(TimerField(1))
                            txtTZInfo_Int2Wed.Text = Trim(TimerField(2)) & "-" & Trim(TimerField(3))
                        Case 4
                            txtTZInfo_Int1Thu.Text = Trim(TimerField(0)) & "-" & Trim(TimerField(1))
                            txtTZInfo_Int2Thu.Text = Trim(TimerField(2)) & "-" & Trim(TimerField(3))
                        Case 5
                            txtTZInfo_Int1Fri.Text = Trim(TimerField(0)) & "-" & Trim(TimerField(1))
                            txtTZInfo_Int2Fri.Text = Trim(TimerField(2)) & "-" & Trim(TimerField(3))
                        Case 6
                            txtTZInfo_Int1Sat.Text = Trim(TimerField(0)) & "-" & Trim(TimerField(1))
                            txtTZInfo_Int2Sat.Text = Trim(TimerField(2)) & "-" & Trim(TimerField(3))
                        Case 7
                            txtTZInfo_Int1Sun.Text = Trim(TimerField(0)) & "-" & Trim(TimerField(1))
                            txtTZInfo_Int2Sun.Text = Trim(TimerField(2)) & "-" & Trim(TimerField(3))
                        Case 8
                            txtTZInfo_Int1Hol.Text = Trim(TimerField(0)) & "-" & Trim(TimerField(1))
                            txtTZInfo_Int2Hol.Text = Trim(TimerField(2)) & "-" & Trim(TimerField(3))
                    End Select
                Else
                    Return False
                End If
            End If
            Return True
        Catch ex As Exception
            LOG.WriteErrLog(errLev.vError, "frmTZInfo - RetrieveTimerInfo : " & ex.Message)
            Return False
        Finally
            db.Close()
        End Try
    End Function

    ''' <summary>
    ''' Clears only the interval boxes; the day timer tag boxes are left untouched.
    ''' </summary>
    Private Sub ResetTimerInfo()
        txtTZInfo_Int1Mon.Clear()
        txtTZInfo_Int1Tue.Clear()
        txtTZInfo_Int1Wed.Clear()
        txtTZInfo_Int1Thu.Clear()
        txtTZInfo_Int1Fri.Clear()
        txtTZInfo_Int1Sat.Clear()
        txtTZInfo_Int1Sun.Clear()
        txtTZInfo_Int1Hol.Clear()

        txtTZInfo_Int2Mon.Clear()
        txtTZInfo_Int2Tue.Clear()
        txtTZInfo_Int2Wed.Clear()
        txtTZInfo_Int2Thu.Clear()
        txtTZInfo_Int2Fri.Clear()
        txtTZInfo_Int2Sat.Clear()
        txtTZInfo_Int2Sun.Clear()
        txtTZInfo_Int2Hol.Clear()
    End Sub

    ''' <summary>
    ''' In add mode, selecting all on entry or on click lets typing replace the placeholder at once.
    ''' </summary>
    Private Sub txtTZInfo_Tag_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTZInfo_Tag.Enter
        If WhichMode = 1 Then   'If add mode
            txtTZInfo_Tag.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Together with the check in the OK handler, this keeps an empty tag from ever being saved.
    ''' </summary>
    Private Sub txtTZInfo_Tag_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTZInfo_Tag.Leave
        If txtTZInfo_Tag.Text = "" Then
            txtTZInfo_Tag.Text = EnterTZTag    'gives a default field if user leaves the textbox empty
        End If
    End Sub

    Private Sub txtTZInfo_Tag_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtTZInfo_Tag.MouseClick
        If WhichMode = 1 Then   'If add mode
            txtTZInfo_Tag.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Inserts one AuditTrail row holding the date as yyyyMMdd, the time, user, description,
    ''' machine name, form and action, in that order. A failure shows a message and is logged but
    ''' does not stop the caller.
    ''' </summary>
    Private Sub AuditTrail(ByVal Data As String, ByVal Form As String, ByVal Action As String)
        Dim CompName As String = My.Computer.Name
        ' Date and time are stored as separate strings. For example, 14:05:09 on a given day gives
        ' "HHmmss" = "140509". CompName is the machine name, while User is the logged-in user.
        Dim strSQL As String = "INSERT INTO AuditTrail VALUES ('" & Date.Now.ToString("yyyyMMdd") & "', '" & Date.Now.ToString("HHmmss") & "', '" & SQLSafe(User) & "', '" & SQLSafe(Data) & "','" & SQLSafe(CompName) & "','" & SQLSafe(Form) & "','" & SQLSafe(Action) & "')"

        Dim db As New clsDatabase
        db.DBServer = DBPath
        Try
            If db.ExecuteSQLCommand(strSQL) = False Then
                MsgBox("Unable to insert data into Audit Trail", MsgBoxStyle.Critical, FrmTitle)
                LOG.WriteErrLog(errLev.vError, "frmMain - AuditTrail : Failed to insert info to AuditTrail table <" & strSQL & ">")
            End If
        Catch ex As Exception
            LOG.WriteErrLog(errLev.vError, "frmMain - AuditTrail : " & ex.Message)
        Finally
            db.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Opens the timer selector with mode 2 and day 0, the values used for changing every day at
    ''' once; the dialog is disposed once it closes.
    ''' </summary>
    Private Sub btnTZInfo_ModAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTZInfo_ModAll.Click
        Dim selFrm As New frmTZSelectTimer
        selFrm.DBPath = DBPath
        selFrm.WhichMode = 2
        selFrm.WhichDay = 0 'Indicates to modify all
        selFrm.ShowDialog(Me)
        selFrm.Dispose()
    End Sub

    ''' <summary>
    ''' Maps the button's Name to a day number, 1 for Monday through 8 for holiday, the same
    ''' numbering used by UpdateSelection and RetrieveTimerInfo. A name that matches none leaves 0,
    ''' the value the modify-all button sends.
    ''' </summary>
    Private Sub btnTZInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTZInfo_ModThu.Click, btnTZInfo_ModFri.Click, btnTZInfo_ModHol.Click, btnTZInfo_ModMon.Click, btnTZInfo_ModSat.Click, btnTZInfo_ModSun.Click, btnTZInfo_ModTue.Click, btnTZInfo_ModWed.Click
        Dim WhichDay As Integer = 0

        Dim CurrentBtn As Button = DirectCast(sender, Button)
        If CurrentBtn.Name = "btnTZInfo_ModMon" Then
            WhichDay = 1   '1 - Monday
        ElseIf CurrentBtn.Name = "btnTZInfo_ModTue" Then
            WhichDay = 2
        ElseIf CurrentBtn.Name = "btnTZInfo_ModWed" Then
            WhichDay = 3
        ElseIf CurrentBtn.Name = "btnTZInfo_ModThu" Then
            WhichDay = 4
        ElseIf CurrentBtn.Name = "btnTZInfo_ModFri" Then
            WhichDay = 5
        ElseIf CurrentBtn.Name = "btnTZInfo_ModSat" Then
            WhichDay = 6
        ElseIf CurrentBtn.Name = "btnTZInfo_ModSun" Then
            WhichDay = 7
        ElseIf CurrentBtn.Name = "btnTZInfo_ModHol" Then
            WhichDay = 8
        End If

        Dim selFrm As New frmTZSelectTimer
        selFrm.DBPath = DBPath
        selFrm.WhichMode = 1    'Sending the which mode to frmTimerSelect
        selFrm.WhichDay = WhichDay
        selFrm.ShowDialog(Me)
        selFrm.Dispose()
    End Sub

    ''' <summary>
    ''' Applies a chosen timer to one day. Setting the text fires TextChanged, which enables that
    ''' day's modify button, and the intervals are then reloaded; the result of RetrieveTimerInfo is
    ''' not checked. A day outside 1 to 8 changes no box.
    ''' </summary>
    Public Sub UpdateSelection(ByVal WhichDay As Integer, ByVal WhichTimer As String)
        Select Case WhichDay
            Case 1
                txtTZInfo_TagMon.Text = WhichTimer
            Case 2
                txtTZInfo_TagTue.Text = WhichTimer
            Case 3
                txtTZInfo_TagWed.Text = WhichTimer
            Case 4
                txtTZInfo_TagThu.Text = WhichTimer
            Case 5
                txtTZInfo_TagFri.Text = WhichTimer
            Case 6
                txtTZInfo_TagSat.Text = WhichTimer
            Case 7
                txtTZInfo_TagSun.Text = WhichTimer
            Case 8
                txtTZInfo_TagHol.Text = WhichTimer
        End Select
        RetrieveTimerInfo(WhichDay, WhichTimer)
    End Sub

    ''' <summary>
    ''' Blocks "|", "'" and "*" from being typed into the tag; "|" is the separator that row strings
    ''' are split on. KeyPress does not fire for pasted text, so this handler does not filter it.
    ''' </summary>
    Private Sub txtBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTZInfo_Tag.KeyPress
        If e.KeyChar = "|" Or e.KeyChar = "'" Or e.KeyChar = "*" Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Fills the caller's array in place with the door's timezone tags keyed by SetNo, skipping
    ''' sets 01 and 02. The caller sets the array's size; a SetNo above its bound raises an
    ''' exception that is logged, and later rows are not read.
    ''' </summary>
    Private Sub GetDoorTZ(ByVal DoorTag As String, ByRef DoorTZList(,) As String)
        Dim SQLStr As String = "SELECT TZTag, SetNo FROM ReaderTimezone WHERE ReaderTag = '" & SQLSafe(DoorTag) & "' AND NOT (SetNo = '01' OR SetNo = '02')"
        Dim DoorTZTmp As New ArrayList
        Dim TempField() As String
        Dim db As New clsDatabase
        db.DBServer = DBPath
        Try
            If db.ExecuteSQLQuery(SQLStr, DoorTZTmp) = False Then  'failed to insert the data
                MsgBox("Unable to load door timezone", MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(errLev.vError, "frmTZInfo - GetDoorTZ : Failed to retreive info from ReaderTimezone table <" & SQLStr & ">")
            Else
                If DoorTZTmp.Count > 0 Then    'found the record
                    For index As Integer = 0 To DoorTZTmp.Count - 1
                        TempField = Split(DoorTZTmp(index), "|")
                        ' Example: a row "TZ7|05" stores TZ7 at index 5.
                        DoorTZList(CInt(TempField(1)), 0) = TempField(0)
                    Next
                End If
            End If

        Catch ex As Exception
            LOG.WriteErrLog(errLev.vError, "frmTZInfo - GetDoorTZ : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Adds the eight timers of one timezone to TmrList through AddDoorTimerProtection, so
    ''' duplicates and empty days are skipped. Values are added as returned, without the Trim
    ''' applied to the form's boxes.
    ''' </summary>
    Private Sub GetTZTimerTag(ByVal TZTag As String)
        Dim SQLStr As String = "SELECT MonTmr, TueTmr, WedTmr, ThuTmr, FriTmr, SatTmr, SunTmr, HolTmr FROM Timezone WHERE TZTag = '" & SQLSafe(TZTag) & "'"
        Dim TzTagList As New ArrayList
        Dim TempField() As String
        Dim db As New clsDatabase
        db.DBServer = DBPath
        Try
            If db.ExecuteSQLQuery(SQLStr, TzTagList) = False Then  'failed to insert the data
                MsgBox("Unable to retrieve timezone information from database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(errLev.vError, "frmTZInfo - GetTZTimerTag : Failed to retreive info from Timezone table <" & SQLStr & ">")
            Else
                If TzTagList.Count > 0 Then    'found the record
                    TempField = TzTagList(0).ToString.Split("|")
                    For index As Integer = 0 To TempField.Length - 1
                        AddDoorTimerProtection(TempField(index))
                    Next
                End If
            End If

        Catch ex As Exception
            LOG.WriteErrLog(errLev.vError, "frmTZInfo - GetTZTimerTag : " & ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Collects into TmrList the timers of every timezone assigned to the door, using slots 0 to 30
    ''' of a local array.
    ''' </summary>
    Private Sub GetAllDoorTimer(ByVal DoorTag As String)
        Dim DoorTzList(30, 0) As String

        GetDoorTZ(DoorTag, DoorTzList)

        For i As Integer = 0 To 30
            ' In VB a string that is Nothing compares equal to "", so this holds only for slots
            ' that contain text.
            If DoorTzList(i, 0) <> "" Or DoorTzList(i, 0) <> Nothing Then
                Me.GetTZTimerTag(DoorTzList(i, 0))
            End If
        Next
    End Sub
    ''' <summary>
    ''' Returns the door's ControllerType from the Reader table, trimmed, or Nothing when the query
    ''' fails, finds no row or throws.
    ''' </summary>
    Private Function GetDevType(ByVal DevTag As String) As String
        Dim DevType As String = Nothing
        Dim arrList As New ArrayList
        Dim Fields() As String
        Dim SQLstr As String = "SELECT ControllerType FROM Reader WHERE ReaderTag = '" & SQLSafe(DevTag.Trim) & "'"

        Dim db As New clsDatabase
        db.DBServer = DBPath
        Try
            If db.ExecuteSQLQuery(SQLstr, arrList) = False Then
                MsgBox("Unable to retrieve controller type from the database.", MsgBoxStyle.Critical, FrmTitle)
                Return DevType
            End If

            If arrList.Count > 0 Then
                Fields = Split(arrList(0), "|")
                DevType = Fields(0).Trim
            End If
        Catch ex As Exception
            Dim LOG As New clsLogs.clsLogs
            LOG.WriteErrLog(errLev.vError, "frmTZInfo - GetDevType : " & ex.Message)
        Finally
            db.Close()
        End Try
        Return DevType
    End Function

    ''' <summary>
    ''' Controller types A1, A2 and A3 allow set numbers up to 10; any other type, including Nothing
    ''' from a failed lookup, allows 80. Each comparison calls GetDevType again, so the lookup can
    ''' run up to three times.
    ''' </summary>
    Private Sub LimitSetNo(ByVal DoorTag As String)
        If GetDevType(DoorTag) = "A1" Or GetDevType(DoorTag) = "A2" Or GetDevType(DoorTag) = "A3" Then
            LimitTmrSetNo = 10
        Else
            LimitTmrSetNo = 80
        End If
    End Sub

    ''' <summary>
    ''' Checks every door before anything is saved, using the same per-door rebuild as
    ''' SaveDoorTimer. A door fails when TmrList holds more than LimitTmrSetNo - 2 tags, since sets
    ''' 1 and 2 are kept apart. An exception returns the function's default, False.
    ''' </summary>
    Private Function CheckDoorTimer() As Boolean
        Try
            GetCurrentDoorTimer()

            For index As Integer = 0 To DoorTagList.Count - 1
                ' Each door is counted on its own: the form's timers plus its own timezones' timers.
                TmrList.Clear()
                GetCurrentDoorTimer()
                LimitSetNo(DoorTagList(index))
                GetAllDoorTimer(DoorTagList(index))

                GetPreviousDoorTmr(DoorTagList(index))
                CheckTmrChanges()


                ' Example: with limit 10, eight tags pass and nine prompt the user. FreeAccTimer
                ' or NoAccTimer found in a timezone count toward this total.
                If TmrList.Count > (LimitTmrSetNo - 2) Then

                    If LimitTmrSetNo = 10 Then
                        ' Yes moves on to the next door; No falls through to Return False, which
                        ' stops the save.
                        If MsgBox("The timer of IMX controller<" & DoorTagList(index) & "> cannot more than  8 sets." & vbCrLf & "Continue to save the current timezone ?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, FrmTitle) = MsgBoxResult.Yes Then

                            Continue For
                        End If
                    ElseIf LimitTmrSetNo = 80 Then
                        If MsgBox("The timer of door controller<" & DoorTagList(index) & "> cannot more than 80 sets." & vbCrLf & "Continue to save the current timezone ?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, FrmTitle) = MsgBoxResult.Yes Then

                            Continue For
                        End If

                    End If
                    Return False

                End If
            Next
            ' Every door passed (or the user chose to continue).
            Return True
        Catch ex As Exception
            LOG.WriteErrLog(errLev.vError, "frmTZInfo - CheckDoorTimer : " & ex.Message)
        End Try
    End Function

End Class
