' Adds or edits a timezone (a tag that names one timer per weekday plus holidays), then rewrites
' the reader timer slots of every door that uses it. The caller sets DBPath, WhichMode and, for
' modify, TZTagInfo before showing the form; in modify mode the Shown event loads the stored row.
' UpdateSelection is the public entry that puts a chosen timer on a day and shows its two
' intervals. On OK the Timezone row is saved first; SaveDoorTimer then rebuilds ReaderTimer rows
' for each door. To do this it calls helpers in a fixed order that share the TmrList and
' DoorTmrList fields. Each database helper opens its own clsDatabase on DBPath, passes text values
' through SQLText and closes the connection in Finally.
Imports clsLogs.clsLogs

Public Class frmTZInfo_VS
    ''' <summary>
    ''' Copied into DBServer of every clsDatabase this form creates, so it must be set before the
    ''' form is shown, because Shown may query at once.
    ''' </summary>
    Public DBPath As String                         ' Database path
    ''' <summary>
    ''' Shown treats every value other than 2 as add mode, while the OK checks and SaveTZ act only
    ''' on exactly 1 or exactly 2.
    ''' </summary>
    Public WhichMode As Integer                     ' 1 - to add new TZ ; 2 - modify existing timezone
    ''' <summary>
    ''' Loaded in modify mode by Shown, and used by GetCurrentDoorTag to choose which doors
    ''' SaveDoorTimer rewrites; the text box is not consulted for that.
    ''' </summary>
    Public TZTagInfo As String                      ' Timezone tag
    Private LOG As New clsLogs.clsLogs              'Define log class

    ''' <summary>
    ''' Restored by the Leave handler when the box is emptied, and rejected on OK in add mode, so it
    ''' can never be stored as a tag.
    ''' </summary>
    Private Const EnterTZTag As String = "<Enter Timezone Tagname>" ' Message box to display

    ''' <summary>
    ''' Rebuilt for each door inside SaveDoorTimer. AddDoorTimerProtection keeps each tag once, and
    ''' the list may hold "", FreeAccTimer or NoAccTimer, which the insert loop skips.
    ''' </summary>
    Private TmrList As New ArrayList                ' List to hold doors timer which are updated or not to be removed
    ''' <summary>
    ''' Filled by GetCurrentDoorTag and walked by SaveDoorTimer, one door at a time.
    ''' </summary>
    Private DoorTagList As New ArrayList            ' List to hold the doors that are updated due to TZ settings overwrite
    ''' <summary>
    ''' The row index is the reader timer set number and only column 0 is used; slots 3 to 80 are
    ''' managed here, and Nothing marks a slot as free for a new timer.
    ''' </summary>
    Private DoorTmrList(,) As String               ' Current timers being used by the doors
    Private FrmTitle As String = "MAIS 2 Client"    'Form header

    Private Sub frmTZInfo_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        'Add new Timezone : DB Server will generate the TZTag name automatically
        'Modify Timezone  : DB Server will have the timezone tag name, it will not allow the user to overwrite the value to
        '                   be changed
        If WhichMode = 2 Then
            ' Filling the day boxes raises TextChanged, which enables the Mod button of each day
            ' that has a timer.
            RetrieveTZInfo(TZTagInfo)
            ' The tag is the key in the UPDATE's WHERE clause, so it is locked; a white background
            ' keeps the read-only box looking like the others.
            txtTZInfo_Tag.ReadOnly = True
            txtTZInfo_Tag.BackColor = Color.White
            btnTZInfo_ModMon.Focus()
        Else
            ' The placeholder is selected so the first keystroke replaces it.
            txtTZInfo_Tag.Text = EnterTZTag
            txtTZInfo_Tag.SelectAll()
            txtTZInfo_Tag.Focus()
        End If
    End Sub

    Private Sub btnTZInfo_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTZInfo_Cancel.Click
        ' Lets a ShowDialog caller see that nothing was saved.
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub txtTZInfo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTZInfo_TagMon.TextChanged, txtTZInfo_TagTue.TextChanged, txtTZInfo_TagWed.TextChanged, txtTZInfo_TagThu.TextChanged, txtTZInfo_TagFri.TextChanged, txtTZInfo_TagSat.TextChanged, txtTZInfo_TagSun.TextChanged, txtTZInfo_TagHol.TextChanged
        ' One handler serves all eight day tag boxes; the sender's Name picks which Mod button to
        ' toggle, and an empty box disables it.
        Dim WhichText As TextBox = CType(sender, TextBox)

        'Enable modify buton once the text is changed, no need to change the modify button to enable at the reset timer function
        If WhichText.Name = txtTZInfo_TagMon.Name Then
            If txtTZInfo_TagMon.Text <> "" Then
                btnTZInfo_ModMon.Enabled = True
            Else
                btnTZInfo_ModMon.Enabled = False
            End If
        ElseIf WhichText.Name = txtTZInfo_TagTue.Name Then
            If txtTZInfo_TagTue.Text <> "" Then
                btnTZInfo_ModTue.Enabled = True
            Else
                btnTZInfo_ModTue.Enabled = False
            End If
        ElseIf WhichText.Name = txtTZInfo_TagWed.Name Then
            If txtTZInfo_TagWed.Text <> "" Then
                btnTZInfo_ModWed.Enabled = True
            Else
                btnTZInfo_ModWed.Enabled = False
            End If
        ElseIf WhichText.Name = txtTZInfo_TagThu.Name Then
            If txtTZInfo_TagThu.Text <> "" Then
                btnTZInfo_ModThu.Enabled = True
            Else
                btnTZInfo_ModThu.Enabled = False
            End If
        ElseIf WhichText.Name = txtTZInfo_TagFri.Name Then
            If txtTZInfo_TagFri.Text <> "" Then
                btnTZInfo_ModFri.Enabled = True
            Else
                btnTZInfo_ModFri.Enabled = False
            End If
        ElseIf WhichText.Name = txtTZInfo_TagSat.Name Then
            If txtTZInfo_TagSat.Text <> "" Then
                btnTZInfo_ModSat.Enabled = True
            Else
                btnTZInfo_ModSat.Enabled = False
            End If
        ElseIf WhichText.Name = txtTZInfo_TagSun.Name Then
            If txtTZInfo_TagSun.Text <> "" Then
                btnTZInfo_ModSun.Enabled = True
            Else
                btnTZInfo_ModSun.Enabled = False
            End If
        ElseIf WhichText.Name = txtTZInfo_TagHol.Name Then
            If txtTZInfo_TagHol.Text <> "" Then
                btnTZInfo_ModHol.Enabled = True
            Else
                btnTZInfo_ModHol.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Example: a value of A'B becomes A''B, which the database reads back as A'B.
    ''' </summary>
    Private Function SQLText(ByVal Value As String) As String
        ' Double the single quotes so the value stays inside its SQL string literal
        Return Replace(Value, "'", "''")
    End Function

    ''' <summary>
    ''' Returns True when any ReaderTimezone row refers to the tag, meaning some door has this
    ''' timezone assigned.
    ''' </summary>
    Private Function IsTZUsed(ByVal TZTag As String) As Boolean
        Dim sSQL As String = "SELECT TZTag " & _
                             "FROM ReaderTimezone " & _
                             "WHERE TZTag = '" & SQLText(TZTag) & "'"
        Dim dbconn As New clsDB.clsDatabase
        Dim LData As New ArrayList

        dbconn.DBServer = DBPath

        Try
            If dbconn.ExecuteSQLQuery(sSQL, LData) = False Then
                MsgBox("Unable to check whether the current timezone is being used or not", MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(LogFlag.errNum, "frmTZInfo - IsTZUsed : " & "Failed to retrieve info from ReaderTimezone table <" & sSQL & ">")
                ' A failed query counts as in use, so OK still shows the reminder to send the
                ' settings down.
                Return True
            Else
                If LData.Count > 0 Then
                    Return True
                Else
                    Return False
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(LogFlag.errNum, "frmTZInfo - IsTZUsed : " & ex.Message)
            ' An exception is logged and counts as not in use, so no reminder appears.
            Return False
        Finally
            dbconn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Collects the ReaderTag of every door assigned to TZTagInfo into DoorTagList; a failure only
    ''' shows a message or writes the log.
    ''' </summary>
    Private Sub GetCurrentDoorTag()
        Dim sSQL As String = "SELECT ReaderTag " & _
                             "FROM ReaderTimezone " & _
                             "WHERE TZTag = '" & SQLText(TZTagInfo) & "'"      ' To get all doors which use this timezone as their access timezone
        Dim dbconn As New clsDB.clsDatabase
        Dim LData As New ArrayList
        Dim i As Integer
        Dim DoorTagInfo() As String

        dbconn.DBServer = DBPath

        Try
            If dbconn.ExecuteSQLQuery(sSQL, LData) = False Then
                MsgBox("Unable to retrieve doors", MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(LogFlag.errNum, "frmTZInfo - GetCurrentDoorTag : " & "Failed to retrieve info from ReaderTimezone table <" & sSQL & ">")
                Exit Sub
            Else
                If LData.Count > 0 Then
                    DoorTagList.Clear()
                    For i = 0 To LData.Count - 1
                        ' Each result row arrives as one string with its columns joined by "|", so
                        ' field 0 is the ReaderTag.
                        DoorTagInfo = Split(CStr(LData(i)), "|")
                        DoorTagList.Add(DoorTagInfo(0))
                    Next
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(LogFlag.errNum, "frmTZInfo - GetCurrentDoorTag : " & ex.Message)
            Exit Sub
        Finally
            dbconn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' IndexOf compares each entry in turn and keeps TmrList free of duplicates; an empty tag is
    ''' added once, like any other tag.
    ''' </summary>
    Private Sub AddDoorTimerProtection(ByVal DoorTimerTag As String)
        If TmrList.IndexOf(DoorTimerTag) < 0 Then
            TmrList.Add(DoorTimerTag)
        End If
    End Sub

    ''' <summary>
    ''' Seeds TmrList with the timers now in the form, trimmed; a day with no timer adds "".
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
    ''' Rebuilds DoorTmrList from the door's ReaderTimer rows, with set numbers 01 and 02 left out,
    ''' so that SaveDoorTimer can reuse the set number each timer already held.
    ''' </summary>
    Private Sub GetPreviousDoorTmr(ByVal DoorTag As String)
        Dim sSQL As String = "SELECT TimerTag, RdrTmrSetNo " & _
                             "FROM ReaderTimer " & _
                             "WHERE ReaderTag = '" & SQLText(DoorTag) & "' AND " & _
                             "NOT (RdrTmrSetNo = '01' OR RdrTmrSetNo = '02')"       ' To get timer list used by door
        Dim dbconn As New clsDB.clsDatabase
        Dim LData As New ArrayList
        Dim i As Integer
        Dim DoorTmrInfo() As String

        dbconn.DBServer = DBPath

        Try
            ' The array is reallocated on every call, so slots from the previous door never leak
            ' into this one.
            ReDim DoorTmrList(80, 0) 'Original declare as 0 to 79, because of the setno is goes as 01 to 80

            If dbconn.ExecuteSQLQuery(sSQL, LData) = False Then
                MsgBox("Unable to load door timer", MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(LogFlag.errNum, "frmTZInfo - GetPreviousDoorTmr : " & "Failed to retrieve info from ReaderTimer table <" & sSQL & ">")
                Exit Sub
            Else
                If LData.Count > 0 Then
                    For i = 0 To LData.Count - 1
                        DoorTmrInfo = Split(CStr(LData(i)), "|")
                        ' Set number text such as "07" converts to index 7. A number above 80
                        ' raises an exception that the Catch below logs, and the remaining rows
                        ' are then left unread.
                        DoorTmrList(CType(DoorTmrInfo(1), Integer), 0) = DoorTmrInfo(0)
                    Next
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(LogFlag.errNum, "frmTZInfo - GetPreviousDoorTmr : " & ex.Message)
            Exit Sub
        Finally
            dbconn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every ReaderTimer row of the door except its FreeAccTimer and NoAccTimer rows,
    ''' whatever set they sit in. False tells SaveDoorTimer to skip the inserts for this door and
    ''' move on to the next.
    ''' </summary>
    Private Function ClearDoorTimer(ByVal DoorTag As String) As Boolean
        Dim sSQL As String = "DELETE FROM ReaderTimer " & _
                             "WHERE ReaderTag = '" & SQLText(DoorTag) & "' AND " & _
                             "NOT (TimerTag = 'FreeAccTimer' OR TimerTag = 'NoAccTimer')"  ' To remove access setting for door but not free access and no access time
        Dim dbconn As New clsDB.clsDatabase

        dbconn.DBServer = DBPath

        Try
            If dbconn.ExecuteSQLCommand(sSQL) = False Then
                MsgBox("Unable to clear old door timer, save would not proceed", MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(LogFlag.errNum, "frmTZInfo - ClearDoorTimer : " & "Failed to retrieve info from ReaderTimer table <" & sSQL & ">")
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            LOG.WriteErrLog(LogFlag.errNum, "frmTZInfo - ClearDoorTimer : " & ex.Message)
            Return False
        Finally
            dbconn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Example: with slot 3 holding T_A, slot 5 holding T_B and TmrList containing only T_B, slot 3
    ''' becomes Nothing and free, while slot 5 keeps T_B so the insert reuses set 05.
    ''' </summary>
    Private Sub CheckTmrChanges()
        ' To remove the setting from door which are not timers list, not recommend removing all door timer
        For i As Integer = 3 To 80
            If TmrList.IndexOf(DoorTmrList(i, 0)) < 0 Then
                DoorTmrList(i, 0) = Nothing
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes each of the door's timezone tags into DoorTZList at the row given by its set number,
    ''' and skips sets 01 and 02. The caller sizes the array, so rows it never fills stay empty.
    ''' </summary>
    Private Sub GetDoorTZ(ByVal DoorTag As String, ByRef DoorTZList(,) As String)
        Dim sSQL As String = "SELECT TZTag, SetNo " & _
                             "FROM ReaderTimezone " & _
                             "WHERE ReaderTag = '" & SQLText(DoorTag) & "' AND " & _
                             "NOT (SetNo = '01' OR SetNo = '02')"
        Dim dbconn As New clsDB.clsDatabase
        Dim LData As New ArrayList
        Dim i As Integer
        Dim DoorTZInfo() As String

        dbconn.DBServer = DBPath

        Try
            If dbconn.ExecuteSQLQuery(sSQL, LData) = False Then
                MsgBox("Unable to load door timezone", MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(LogFlag.errNum, "frmTZInfo - GetDoorTZ : " & "Failed to retrieve info from ReaderTimezone table <" & sSQL & ">")
                Exit Sub
            Else
                If LData.Count > 0 Then
                    For i = 0 To LData.Count - 1
                        DoorTZInfo = Split(CStr(LData(i)), "|")
                        ' A set number beyond the caller's upper bound throws; the Catch logs it
                        ' and stops filling.
                        DoorTZList(CType(DoorTZInfo(1), Integer), 0) = DoorTZInfo(0)
                    Next
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(LogFlag.errNum, "frmTZInfo - GetDoorTZ : " & ex.Message)
            Exit Sub
        Finally
            dbconn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Adds the eight day timers (Monday to Sunday, then holiday) of one timezone to TmrList.
    ''' </summary>
    Private Sub GetTZTimerTag(ByVal TZTag As String)
        Dim sSQL As String = "SELECT MonTmr, TueTmr, WedTmr, ThuTmr, FriTmr, SatTmr, SunTmr, HolTmr " & _
                             "FROM Timezone " & _
                             "WHERE TZTag = '" & SQLText(TZTag) & "'"        ' give all possible timer list used in the the door
        Dim dbconn As New clsDB.clsDatabase
        Dim LData As New ArrayList
        Dim i As Integer
        Dim strAry() As String              ' To hold the array of month to sunday timer and holiday
        Dim delimiter() As Char = {"|"c}    ' Separator if there is more that one tag name

        dbconn.DBServer = DBPath

        Try
            If dbconn.ExecuteSQLQuery(sSQL, LData) = False Then
                MsgBox("Unable to retrieve timezone information from database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(LogFlag.errNum, "frmTZInfo - GetTZTimerTag : " & "Failed to retrieve info from Timezone table <" & sSQL & ">")
                Exit Sub
            Else
                If LData.Count > 0 Then
                    ' Only the first row is read; its columns come joined by "|", and empty day
                    ' columns become "" entries.
                    strAry = LData(0).ToString.Split(delimiter)
                    For i = 0 To strAry.Length - 1
                        AddDoorTimerProtection(strAry(i))   ' Insert the timer tag to the list if they are not already exist
                    Next
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(LogFlag.errNum, "frmTZInfo - GetTZTimerTag : " & ex.Message)
            Exit Sub
        Finally
            dbconn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Gathers into TmrList every timer used by any timezone the door has in sets 03 and above, by
    ''' calling GetDoorTZ and then GetTZTimerTag once for each timezone found.
    ''' </summary>
    Private Sub GetAllDoorTimer(ByVal DoorTag As String)
        ' Rows 0 to 30 exist, and the loop below reads all of them.
        Dim AllTZTag(30, 0) As String
        Dim i As Integer

        'Get all possible timer for the door
        'To get all door timezone
        ' Then call back to the function again to add all the possible timer tag list
        GetDoorTZ(DoorTag, AllTZTag)
        ' Rows that GetDoorTZ left empty are skipped, so only assigned sets cause a Timezone
        ' lookup.
        For i = 0 To 30
            If (AllTZTag(i, 0) <> "" Or AllTZTag(i, 0) <> Nothing) Then
                GetTZTimerTag(AllTZTag(i, 0))
            End If
        Next
    End Sub

    ''' <summary>
    ''' For each door using this timezone, it works out the timers the door needs and reads the set
    ''' numbers they held. It then deletes the old rows and inserts one ReaderTimer row per needed
    ''' timer. A timer keeps its old set number when it had one; otherwise it takes the lowest free
    ''' slot from 3 to 80.
    ''' </summary>
    Private Sub SaveDoorTimer()
        Dim sSQL As String
        Dim i, j, k, TmrPosn As Integer
        Dim dbconn As New clsDB.clsDatabase

        ' Acts as the fallback slot: when no matching or free slot turns up in 3 to 80, the timer
        ' is written to set 80.
        TmrPosn = 80 'Max lengths possible
        dbconn.DBServer = DBPath

        Try
            ' Fills DoorTagList from TZTagInfo before the loop reads it.
            GetCurrentDoorTag()
            ' TmrList is cleared before each door, so timers gathered for one door do not carry
            ' over to the doors after it.
            For i = 0 To DoorTagList.Count - 1
                TmrList.Clear()
                ' TmrList receives the form's timers first, then every timer of every timezone on
                ' the door, so the door keeps the timers its other timezones need.
                GetCurrentDoorTimer()
                'Get all possible timer for the door
                GetAllDoorTimer(CType(DoorTagList(i), String))

                'Get the previous door setting to check any change
                GetPreviousDoorTmr(CType(DoorTagList(i), String))   ' To get door original access timer settings

                'Remove previous door setting
                If ClearDoorTimer(CType(DoorTagList(i), String)) = True Then
                    ' The slot map now holds only timers still needed; every other slot is free
                    ' for reuse.
                    CheckTmrChanges()                               ' To remove the door timer that are no longer exist

                    'Insert new door setting
                    For j = 0 To TmrList.Count - 1
                        ' FreeAccTimer and NoAccTimer rows survived ClearDoorTimer, and "" comes
                        ' from days with no timer, so none of these is inserted.
                        If Not (TmrList(j) = "FreeAccTimer" Or TmrList(j) = "NoAccTimer" Or TmrList(j) = "") Then
                            ' Example: slot 3 is free, slot 4 is free and slot 5 holds T_B. For
                            ' T_B, k=3 gives TmrPosn 3, k=4 leaves it at 3, and k=5 matches and
                            ' sets 5. For a new T_C no slot matches, so TmrPosn ends at 3, the
                            ' lowest free slot.
                            For k = 3 To 80
                                ' To use the original timer if it exist in the timer list
                                ' If the new lists of timer are not exist then it check for the empty or previous door timer
                                ' Find a empty position that is smaller the next loop would be faster to find
                                If DoorTmrList(k, 0) = TmrList(j) Then
                                    TmrPosn = k
                                    Exit For
                                ElseIf DoorTmrList(k, 0) = Nothing Then
                                    If TmrPosn > k Then
                                        TmrPosn = k
                                    End If
                                End If
                            Next

                            ' The values go in the order set number, reader tag, timer tag. The
                            ' set number is padded to two digits (3 becomes "03") to match the
                            ' '01'/'02' text compared in the queries.
                            sSQL = "INSERT INTO ReaderTimer VALUES ('" & String.Format("{0:00}", TmrPosn) & "', '" & SQLText(CStr(DoorTagList(i))) & "', '" & SQLText(CStr(TmrList(j))) & "')"
                            If dbconn.ExecuteSQLCommand(sSQL) = False Then
                                MsgBox("Unable to save door timer", MsgBoxStyle.OkOnly, FrmTitle)
                                LOG.WriteErrLog(LogFlag.errNum, "frmTZInfo - SaveDoorTimer : " & "Failed to retrieve info from ReaderTimer table <" & sSQL & ">")
                                ' Leaves the method at once; any remaining timers and doors are
                                ' not written, and Finally still closes the connection.
                                Exit Sub
                            Else
                                ' Marks the slot as taken, so the next timer for this door cannot
                                ' land on the same free set.
                                DoorTmrList(TmrPosn, 0) = CType(TmrList(j), String)
                                ' Each timer's search starts again from the fallback value.
                                TmrPosn = 80 'Reset the position
                            End If
                        End If
                    Next j
                End If
            Next i

            ' Empties the shared list once all doors are done.
            TmrList.Clear()
        Catch ex As Exception
            LOG.WriteErrLog(LogFlag.errNum, "frmTZInfo - SaveDoorTimer : " & ex.Message)
            Exit Sub
        Finally
            dbconn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Runs in this order: confirm, validate the tag in add mode, warn if the timezone is in use,
    ''' save the timezone, then rewrite door timers.
    ''' </summary>
    Private Sub btnTZInfo_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTZInfo_OK.Click
        Try
            'Verify info before saving
            If MsgBox("Any changes made will be save or updated. Are you sure?", MsgBoxStyle.YesNo, FrmTitle) = MsgBoxResult.No Then
                Exit Sub
            Else
                If WhichMode = 1 Then
                    ' Both the placeholder and an empty box are refused, since either would become
                    ' the stored key.
                    If txtTZInfo_Tag.Text = EnterTZTag Or txtTZInfo_Tag.Text = "" Then
                        MsgBox("Please enter a valid tag name for this timezone", MsgBoxStyle.Exclamation, FrmTitle)
                        txtTZInfo_Tag.SelectAll()
                        txtTZInfo_Tag.Focus()
                        Exit Sub
                    ElseIf Not CheckTZTagExist(txtTZInfo_Tag.Text) Then
                        MsgBox("Another timezone has used this name, please enter another timezone tag name", MsgBoxStyle.Exclamation, FrmTitle)
                        txtTZInfo_Tag.SelectAll()
                        txtTZInfo_Tag.Focus()
                        Exit Sub
                    End If
                End If

                ' Only a warning; the save continues either way.
                If IsTZUsed(txtTZInfo_Tag.Text) Then
                    MsgBox("Current timezone is being used by controller, please be sure to send down the settings for changes to take effect", MsgBoxStyle.OkOnly, FrmTitle)
                End If

                ' SaveTZ must come first, because GetTZTimerTag inside SaveDoorTimer reads the day
                ' timers back from the Timezone table.
                SaveTZ()
                SaveDoorTimer()                 ' To update the door timer when save changes

                ' Both save routines report their own errors and return nothing, so the dialog
                ' closes with OK once they return.
                DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        Catch ex As Exception
            ' An exception is only logged, and the form stays open.
            LOG.WriteErrLog(LogFlag.errNum, "frmTZInfo - btnTZInfo_OK_Click : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when no Timezone row has this tag, that is, when the name is free to use.
    ''' </summary>
    Private Function CheckTZTagExist(ByVal TimezoneTagName As String) As Boolean
        'To check another timezone tag that has the same name
        Dim sSQL As String = "SELECT TZTag " & _
                             "FROM Timezone " & _
                             "WHERE TZTag = '" & SQLText(TimezoneTagName) & "'"
        Dim LData As New ArrayList
        Dim dbconn As New clsDB.clsDatabase

        dbconn.DBServer = DBPath

        Try
            If dbconn.ExecuteSQLQuery(sSQL, LData) = False Then
                MsgBox("Unable to check the timezone information", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(LogFlag.errNum, "frmTZInfo - CheckTZTagExist : " & "Failed to retrieve info from Timezone table <" & sSQL & ">")
                ' A failed query returns False, which makes OK treat the name as taken.
                Return False
            Else
                If LData.Count > 0 Then
                    Return False            'Find the Timezone Tag Name is used by other timezone
                Else
                    Return True
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(LogFlag.errNum, "frmTZInfo - CheckTZTagExist : " & ex.Message)
            ' An exception is logged and returns True, which lets OK go on with the save.
            Return True
        Finally
            dbconn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Mode 1 inserts both a Visitor_Timezone row and a Timezone row for the tag; mode 2 updates
    ''' the eight day timers of the existing row.
    ''' </summary>
    Private Sub SaveTZ()
        Dim sSQL As String = ""
        Dim dbconn As New clsDB.clsDatabase
        Dim sSQLClass As String = ""

        dbconn.DBServer = DBPath        'Set the path whereby the DB Server located

        Try
            'To save the timezone with the tagname entered by the user
            Select Case WhichMode
                Case 1                      ' Add new timezone tag
                    ' VALUES is positional: the tag, then the Monday to Sunday and holiday timers,
                    ' in the column order of the Timezone table.
                    sSQL = "INSERT INTO Timezone VALUES ('" & _
                            SQLText(txtTZInfo_Tag.Text) & "', '" & _
                            SQLText(txtTZInfo_TagMon.Text) & "', '" & _
                            SQLText(txtTZInfo_TagTue.Text) & "', '" & _
                            SQLText(txtTZInfo_TagWed.Text) & "', '" & _
                            SQLText(txtTZInfo_TagThu.Text) & "', '" & _
                            SQLText(txtTZInfo_TagFri.Text) & "', '" & _
                            SQLText(txtTZInfo_TagSat.Text) & "', '" & _
                            SQLText(txtTZInfo_TagSun.Text) & "', '" & _
                            SQLText(txtTZInfo_TagHol.Text) & "')"

                    ' Inserted before the Timezone row; if it fails, only a message is shown and
                    ' the Timezone insert still runs.
                    sSQLClass = "INSERT INTO Visitor_Timezone VALUES ('" & _
                            SQLText(txtTZInfo_Tag.Text) & "')"

                    If dbconn.ExecuteSQLCommand(sSQLClass) = False Then
                        MsgBox("Unable to save visitor timezone <" & txtTZInfo_Tag.Text & ">", MsgBoxStyle.Exclamation, FrmTitle)
                    End If

                Case 2                      ' Modify the timezone info
                    ' Matches on the tag box, which Shown made read-only in modify mode, so the
                    ' key cannot change.
                    sSQL = "UPDATE Timezone SET " & _
                            "MonTmr = '" & SQLText(txtTZInfo_TagMon.Text) & "', " & _
                            "TueTmr = '" & SQLText(txtTZInfo_TagTue.Text) & "', " & _
                            "WedTmr = '" & SQLText(txtTZInfo_TagWed.Text) & "', " & _
                            "ThuTmr = '" & SQLText(txtTZInfo_TagThu.Text) & "', " & _
                            "FriTmr = '" & SQLText(txtTZInfo_TagFri.Text) & "', " & _
                            "SatTmr = '" & SQLText(txtTZInfo_TagSat.Text) & "', " & _
                            "SunTmr = '" & SQLText(txtTZInfo_TagSun.Text) & "', " & _
                            "HolTmr = '" & SQLText(txtTZInfo_TagHol.Text) & "' " & _
                            "WHERE TZTag = '" & SQLText(txtTZInfo_Tag.Text) & "'"
            End Select

            ' Executes the main statement built for either mode; a failure shows a message and
            ' writes the log, and nothing is returned to the caller.
            If dbconn.ExecuteSQLCommand(sSQL) = False Then
                If WhichMode = 1 Then
                    MsgBox("Unable to save timezone <" & txtTZInfo_Tag.Text & ">", MsgBoxStyle.Exclamation, FrmTitle)
                    LOG.WriteErrLog(LogFlag.errNum, "frmTZInfo - SaveTZ : " & "Failed to insert info to Visitor_Timezone table <" & sSQLClass & ">")
                Else
                    MsgBox("Unable to update timezone <" & txtTZInfo_Tag.Text & ">", MsgBoxStyle.Exclamation, FrmTitle)
                    LOG.WriteErrLog(LogFlag.errNum, "frmTZInfo - SaveTZ : " & "Failed to update info to Visitor_Timezone table <" & sSQL & ">")
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(LogFlag.errNum, "frmTZInfo - SaveTZ : " & ex.Message)
        Finally
            dbconn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Loads the tag and day timers into the boxes, then fills each day's interval boxes through
    ''' RetrieveTimerInfo.
    ''' </summary>
    Private Sub RetrieveTZInfo(ByVal TimezoneTagInfo As String)
        Dim sSQL As String = "SELECT TZTag, MonTmr, TueTmr, WedTmr, ThuTmr, FriTmr, SatTmr, SunTmr, HolTmr " & _
                             "FROM Timezone " & _
                             "WHERE TZTag = '" & SQLText(TimezoneTagInfo) & "'"
        Dim dbconn As New clsDB.clsDatabase
        Dim LData As New ArrayList
        Dim strAry() As String
        Dim i As Integer

        dbconn.DBServer = DBPath

        Try
            If dbconn.ExecuteSQLQuery(sSQL, LData) = False Then
                MsgBox("Unable to retrieve timezone information from database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(LogFlag.errNum, "frmTZInfo - RetrieveTZInfo : " & "Failed to retrieve info from Timezone table <" & sSQL & ">")
                Exit Sub
            Else
                If LData.Count > 0 Then
                    ' Field order follows the SELECT: 0 is the tag, and 1 to 8 are Monday through
                    ' Sunday, then holiday.
                    strAry = Split(CStr(LData(0)), "|")

                    txtTZInfo_Tag.Text = Trim(strAry(0))
                    txtTZInfo_TagMon.Text = Trim(strAry(1))
                    txtTZInfo_TagTue.Text = Trim(strAry(2))
                    txtTZInfo_TagWed.Text = Trim(strAry(3))
                    txtTZInfo_TagThu.Text = Trim(strAry(4))
                    txtTZInfo_TagFri.Text = Trim(strAry(5))
                    txtTZInfo_TagSat.Text = Trim(strAry(6))
                    txtTZInfo_TagSun.Text = Trim(strAry(7))
                    txtTZInfo_TagHol.Text = Trim(strAry(8))

                    ' i is both the array index and the day number RetrieveTimerInfo expects (1 is
                    ' Monday, 8 is holiday); empty days are skipped without a lookup.
                    For i = 1 To 8
                        If Trim(strAry(i)) <> "" AndAlso RetrieveTimerInfo(i, Trim(strAry(i))) = False Then
                            MsgBox("Unable to retrieve timer <" & Trim(strAry(i)) & "> information from database", MsgBoxStyle.Exclamation, FrmTitle)
                        End If
                    Next i
                Else
                    ' No row matched: the tag and the interval boxes are cleared, while the day
                    ' tag boxes keep whatever they held.
                    txtTZInfo_Tag.Text = ""
                    ResetTimerInfo()
                    MsgBox("Unable to get timezone <" & TimezoneTagInfo & "> information from database", MsgBoxStyle.Exclamation, FrmTitle)
                End If
            End If
        Catch ex As Exception
            LOG.WriteErrLog(LogFlag.errNum, "frmTZInfo - RetrieveTZInfo : " & ex.Message)
        Finally
            dbconn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Looks up a timer's two start/end pairs and shows them in the interval boxes of the given
    ''' day. Returns False if the query fails, the timer has no row, or an exception occurs.
    ''' </summary>
    Private Function RetrieveTimerInfo(ByVal WhichDay As Integer, ByVal TimerTag As String) As Boolean
        Dim sSQL As String = "SELECT StartTime01, EndTime01, StartTime02, EndTime02 " & _
                             "FROM Timer " & _
                             "WHERE TimerTag = '" & SQLText(TimerTag) & "'"
        Dim dbconn As New clsDB.clsDatabase
        Dim LData As New ArrayList
        Dim strAry() As String

        dbconn.DBServer = DBPath

        Try
            If dbconn.ExecuteSQLQuery(sSQL, LData) = False Then
                MsgBox("Unable to retrieve timer information for timer tag from database", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(LogFlag.errNum, "frmTZInfo - RetrieveTimerInfo : " & "Failed to retrieve info from Timer table <" & sSQL & ">")
                Return False
            Else
                If LData.Count > 0 Then
                    strAry = Split(CStr(LData(0)), "|")

                    Select Case WhichDay
                        Case 1      'Monday
                            ' Example: a row of 08:00|12:00|13:00|17:00 shows as 08:00-12:00 and
                            ' 13:00-17:00.
                            txtTZInfo_Int1Mon.Text = Trim(strAry(0)) & "-" & Trim(strAry(1))
                            txtTZInfo_Int2Mon.Text = Trim(strAry(2)) & "-" & Trim(strAry(3))
                            Me.Refresh()
                        Case 2      'Tuesday
                            txtTZInfo_Int1Tue.Text = Trim(strAry(0)) & "-" & Trim(strAry(1))
                            txtTZInfo_Int2Tue.Text = Trim(strAry(2)) & "-" & Trim(strAry(3))
                        Case 3      'Wednesday
                            txtTZInfo_Int1Wed.Text = Trim(strAry(0)) & "-" & Trim(strAry(1))
                            txtTZInfo_Int2Wed.Text = Trim(strAry(2)) & "-" & Trim(strAry(3))
                        Case 4      'Thursday
                            txtTZInfo_Int1Thu.Text = Trim(strAry(0)) & "-" & Trim(strAry(1))
                            txtTZInfo_Int2Thu.Text = Trim(strAry(2)) & "-" & Trim(strAry(3))
                        Case 5      'Friday
                            txtTZInfo_Int1Fri.Text = Trim(strAry(0)) & "-" & Trim(strAry(1))
                            txtTZInfo_Int2Fri.Text = Trim(strAry(2)) & "-" & Trim(strAry(3))
                        Case 6      'Saturday
                            txtTZInfo_Int1Sat.Text = Trim(strAry(0)) & "-" & Trim(strAry(1))
                            txtTZInfo_Int2Sat.Text = Trim(strAry(2)) & "-" & Trim(strAry(3))
                        Case 7      'Sunday
                            txtTZInfo_Int1Sun.Text = Trim(strAry(0)) & "-" & Trim(strAry(1))
                            txtTZInfo_Int2Sun.Text = Trim(strAry(2)) & "-" & Trim(strAry(3))
                        Case 8      'Holiday
                            txtTZInfo_Int1Hol.Text = Trim(strAry(0)) & "-" & Trim(strAry(1))
                            txtTZInfo_Int2Hol.Text = Trim(strAry(2)) & "-" & Trim(strAry(3))
                    End Select
                Else
                    ' No Timer row has this tag; RetrieveTZInfo then shows its own message.
                    Return False
                End If

                ' Returned whenever a row was found, even when WhichDay lies outside 1 to 8 and no
                ' box is set.
                Return True
            End If
        Catch ex As Exception
            LOG.WriteErrLog(LogFlag.errNum, "frmTZInfo - RetrieveTimerInfo : " & ex.Message)
            Return False
        Finally
            dbconn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Clears only the interval boxes; the day tag boxes and the Mod buttons they control are left
    ''' alone.
    ''' </summary>
    Private Sub ResetTimerInfo()
        ' Clear all text fields if no timezone info is returned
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

    Private Sub txtTZInfo_Tag_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTZInfo_Tag.Enter
        'Disable the text selection for view mode
        If WhichMode = 1 Then
            ' In modify mode the tag is read-only, so it is not selected.
            txtTZInfo_Tag.SelectAll()
        End If
    End Sub

    Private Sub txtTZInfo_Tag_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTZInfo_Tag.Leave
        ' Puts the placeholder back so an empty box never looks like a valid tag; OK rejects the
        ' placeholder in add mode.
        If txtTZInfo_Tag.Text = "" Then
            txtTZInfo_Tag.Text = EnterTZTag
        End If
    End Sub

    Private Sub txtTZInfo_Tag_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtTZInfo_Tag.MouseClick
        If WhichMode = 1 Then
            txtTZInfo_Tag.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Opens the timer selector modally with day 0, and disposes of it after it closes.
    ''' </summary>
    Private Sub btnTZInfo_ModAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTZInfo_ModAll.Click
        'To assign all the days into the particular timezone
        Dim frmTZSelTmr As New frmTZSelectTimer_VS
        frmTZSelTmr.DBPath = DBPath
        frmTZSelTmr.WhichMode = 2                   'All Modes
        frmTZSelTmr.WhichDay = 0                    'All days
        frmTZSelTmr.ShowDialog(Me)
        frmTZSelTmr.Dispose()
    End Sub

    ''' <summary>
    ''' One handler serves all eight day Mod buttons; the button's Name gives the day number passed
    ''' to the selector.
    ''' </summary>
    Private Sub btnTZInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTZInfo_ModMon.Click, btnTZInfo_ModTue.Click, btnTZInfo_ModWed.Click, btnTZInfo_ModThu.Click, btnTZInfo_ModFri.Click, btnTZInfo_ModSat.Click, btnTZInfo_ModSun.Click, btnTZInfo_ModHol.Click

        ' Stays 0 if the Name matches none of the eight buttons.
        Dim WhichDay As Integer = 0
        Dim WhichBtn As Button = CType(sender, Button)

        If WhichBtn.Name = "btnTZInfo_ModMon" Then
            WhichDay = 1            ' Monday
        ElseIf WhichBtn.Name = "btnTZInfo_ModTue" Then
            WhichDay = 2            ' Tuesday
        ElseIf WhichBtn.Name = "btnTZInfo_ModWed" Then
            WhichDay = 3            ' Wednesday
        ElseIf WhichBtn.Name = "btnTZInfo_ModThu" Then
            WhichDay = 4            ' Thursday
        ElseIf WhichBtn.Name = "btnTZInfo_ModFri" Then
            WhichDay = 5            ' Friday
        ElseIf WhichBtn.Name = "btnTZInfo_ModSat" Then
            WhichDay = 6            ' Saturday
        ElseIf WhichBtn.Name = "btnTZInfo_ModSun" Then
            WhichDay = 7            ' Sunday
        ElseIf WhichBtn.Name = "btnTZInfo_ModHol" Then
            WhichDay = 8            ' Holiday
        End If

        Dim frmTZSelTmr As New frmTZSelectTimer_VS
        frmTZSelTmr.DBPath = DBPath
        frmTZSelTmr.WhichMode = 1   ' Modify mode
        frmTZSelTmr.WhichDay = WhichDay
        frmTZSelTmr.ShowDialog(Me)
        frmTZSelTmr.Dispose()
    End Sub

    ''' <summary>
    ''' Day numbers follow the same scheme as RetrieveTimerInfo: 1 is Monday through 7 is Sunday,
    ''' and 8 is holiday. Setting a box's Text raises TextChanged, which enables that day's Mod
    ''' button.
    ''' </summary>
    Public Sub UpdateSelection(ByVal WhichDay As Integer, ByVal WhichTimer As String)
        ' After select the timer.. set back the timer selected to the correct day
        Select Case WhichDay
            Case 1      'Monday
                txtTZInfo_TagMon.Text = WhichTimer
            Case 2      'Tuesday
                txtTZInfo_TagTue.Text = WhichTimer
            Case 3      'Wednesday
                txtTZInfo_TagWed.Text = WhichTimer
            Case 4      'Thursday
                txtTZInfo_TagThu.Text = WhichTimer
            Case 5      'Friday
                txtTZInfo_TagFri.Text = WhichTimer
            Case 6      'Saturday
                txtTZInfo_TagSat.Text = WhichTimer
            Case 7      'Sunday
                txtTZInfo_TagSun.Text = WhichTimer
            Case 8      'Holiday
                txtTZInfo_TagHol.Text = WhichTimer
        End Select

        ' The result is ignored, so if the timer has no row, the day's interval boxes keep their
        ' old text.
        RetrieveTimerInfo(WhichDay, WhichTimer)
    End Sub

    ''' <summary>
    ''' "|" is the separator that query rows are split on, so a tag containing it would break
    ''' parsing when read back; the quote and "*" are refused as well.
    ''' </summary>
    Private Sub txtBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTZInfo_Tag.KeyPress
        ' To restrict users from entering the following characters
        If e.KeyChar = "|" Or e.KeyChar = "'" Or e.KeyChar = "*" Then
            e.Handled = True
        End If
    End Sub
End Class
