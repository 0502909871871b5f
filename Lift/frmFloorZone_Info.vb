''' <summary>
''' Dialog for adding (WhichMode 1) or modifying (WhichMode 2) one floor zone. DBPath, WhichMode and
''' FlrZoneTag must be set before the form loads. Day numbers 1 to 8 mean Monday to Sunday, then
''' Holiday, throughout this class.
''' </summary>
Public Class frmFloorZone_Info

    'User declaration
    Public DBPath As String 'Holds database path
    Public WhichMode As Integer 'Holds mode, 1: Add new; 2: Modify
    Public FlrZoneTag As String 'Holds the floor zone tag - pass by parent form

    Private LOG As New clsLogs.clsLogs 'Collects all log functions

    Private LiftTagList As New ArrayList 'Holds the list of lift tags which use the floor zone
    Private FlrSelectionList As New ArrayList 'Holds the list of all current selection take from all daily selections
    ''' <summary>
    ''' First index is the lift selection set number (column), 0 to 40; only the second index 0 is
    ''' used. Slots 1 and 2 are never filled here because sets 01 and 02 are excluded when loading.
    ''' </summary>
    Private LiftFlrSelectionList(,) As String 'Holds the list of all floor selecitons for one lift
    Private FrmTitle As String = "MAIS 2 Client" 'Holds the form title

    Private Sub frmFloorZone_Info_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The tag box is locked when modifying because its text is the WHERE key of the UPDATE in
        ' SaveFlrZoneInfo.
        If WhichMode = 2 Then
            txtFloorZone_Tag.Enabled = False
            LoadFlrZoneInfo()
        End If

    End Sub

    Private Sub LoadFlrZoneInfo()
        'This routine loads all floor zone info

        Dim sSql As String = "SELECT FlrZoneTag, MonFlrZone, TueFlrZone, WedFlrZone, " & _
                                    "ThuFlrZone, FriFlrZone, SatFlrZone, SunFlrZone, " & _
                                    "HolFlrZone FROM FlrZone WHERE FlrZoneTag = '" & SqlText(FlrZoneTag) & "'"
        Dim RecordSet As New ArrayList
        Dim MyDB As New clsDB.clsDatabase
        Dim FlrZoneInfo() As String
        Dim i As Integer

        With MyDB
            .DBServer = DBPath
        End With

        Try
            If Not MyDB.ExecuteSQLQuery(sSql, RecordSet) Then
                'Failed to retrieve info from FlrZone table
                MsgBox("Unable to retrieve floor zone information from database", vbExclamation, FrmTitle)
                LOG.WriteErrLog(0, "frmFloorZone_Info - LoadFlrZoneInfo : " & _
                                "Failed to retrieve info from FlrZone table <" & sSql & ">")
                Exit Sub
            End If

            If RecordSet.Count > 0 Then
                ' Fields come back pipe-separated in SELECT order, so index 1 to 8 lines up with
                ' day number 1 to 8.
                FlrZoneInfo = Split(RecordSet(0), "|")
                txtFloorZone_Tag.Text = Trim(FlrZoneInfo(0))
                txtFloorZone_MonFlrSelTag.Text = Trim(FlrZoneInfo(1))
                txtFloorZone_TueFlrSelTag.Text = Trim(FlrZoneInfo(2))
                txtFloorZone_WedFlrSelTag.Text = Trim(FlrZoneInfo(3))
                txtFloorZone_ThuFlrSelTag.Text = Trim(FlrZoneInfo(4))
                txtFloorZone_FriFlrSelTag.Text = Trim(FlrZoneInfo(5))
                txtFloorZone_SatFlrSelTag.Text = Trim(FlrZoneInfo(6))
                txtFloorZone_SunFlrSelTag.Text = Trim(FlrZoneInfo(7))
                txtFloorZone_HolFlrSelTag.Text = Trim(FlrZoneInfo(8))

                'Loads the daily and holiday list of floor selection
                For i = 1 To 8
                    LoadFloorSelInfo(i, Trim(FlrZoneInfo(i)))
                Next
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmFloorZone_Info - LoadFlrZoneInfo : " & ex.Message)
        Finally
            MyDB.Close()
        End Try
    End Sub

    Private Sub LoadFloorSelInfo(ByVal WhichDay As Integer, ByVal FlrSelTag As String)
        'This routine loads the detail of floor selection - each day

        Dim sSql As String = "SELECT Flr01, Flr02 FROM FlrSelection " & _
                             "WHERE FlrSelTag = '" & SqlText(FlrSelTag) & "'"
        Dim RecordSet As New ArrayList
        Dim MyDB As New clsDB.clsDatabase
        Dim FlrSelection() As String

        With MyDB
            .DBServer = DBPath
        End With

        Try
            If Not MyDB.ExecuteSQLQuery(sSql, RecordSet) Then
                MsgBox("Unable to retrieve floor selection information from the database", vbExclamation, FrmTitle)
                LOG.WriteErrLog(0, "frmFloorZone_Info - LoadFloorSelInfo : " & _
                    "Failed to retrieve info from FlrSelection table <" & sSql & ">")
                Exit Sub
            End If

            ' With no matching FlrSelection row the day's floors box keeps its previous text.
            If RecordSet.Count > 0 Then
                FlrSelection = Split(Trim(RecordSet(0)), "|")

                Select Case (WhichDay)
                    Case 1
                        ' Flr01 and Flr02 are joined into one flag string, so the first character
                        ' of Flr02 numbers the floor right after the last character of Flr01.
                        txtFloorZone_FloorsMon.Text = GetFloorsValue(FlrSelection(0) & FlrSelection(1))
                    Case 2
                        txtFloorZone_FloorsTue.Text = GetFloorsValue(FlrSelection(0) & FlrSelection(1))
                    Case 3
                        txtFloorZone_FloorsWed.Text = GetFloorsValue(FlrSelection(0) & FlrSelection(1))
                    Case 4
                        txtFloorZone_FloorsThu.Text = GetFloorsValue(FlrSelection(0) & FlrSelection(1))
                    Case 5
                        txtFloorZone_FloorsFri.Text = GetFloorsValue(FlrSelection(0) & FlrSelection(1))
                    Case 6
                        txtFloorZone_FloorsSat.Text = GetFloorsValue(FlrSelection(0) & FlrSelection(1))
                    Case 7
                        txtFloorZone_FloorsSun.Text = GetFloorsValue(FlrSelection(0) & FlrSelection(1))
                    Case 8
                        txtFloorZone_FloorsHol.Text = GetFloorsValue(FlrSelection(0) & FlrSelection(1))
                End Select
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmFloorZone_Info - LoadFloorSelInfo : " & ex.Message)
        Finally
            MyDB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Each character position is a floor, numbered from 1, and only "1" counts as selected.
    ''' Example: "00000110110" gives floors 6, 7, 9, 10, shown as "6-7, 9-10". No selected floor
    ''' gives "0".
    ''' </summary>
    Private Function GetFloorsValue(ByVal FlrSel As String) As String
        'This routine convert the floor selection (i.e. 00000110110) into string representation (i.e. 6-7, 9-10)
        'The end detail is shown to end user instead of boolean input

        Dim ReturnValue As String = "0"
        Dim TmpList As New ArrayList
        Dim i As Integer = 0
        Dim LastEndFloor As String = ""
        Dim FloorGap As Integer

        Try
            'This code will retrieve the list of floors (eg. 1, 2, 5, 7)
            For i = 0 To (FlrSel.Length - 1)
                If FlrSel(i) = "1" Then TmpList.Add(i + 1)
            Next

            If TmpList.Count = 0 Then ReturnValue = 0

            'This code takes the list (1, 2, 5, 7) and convert it into (1-2, 5, 7)
            For i = 0 To TmpList.Count - 1
                If i = 0 Then
                    ReturnValue = TmpList(i).ToString
                Else
                    ' A gap of 1 extends the current run. A larger gap closes the run, if one is
                    ' open, and starts a new item. Example: 1, 2, 5, 7 gives "1-2, 5, 7".
                    FloorGap = CInt(TmpList(i)) - CInt(TmpList(i - 1))
                    If FloorGap = 1 Then
                        'Floor is next to each other (eg. 1, 2 or 4, 5)
                        LastEndFloor = TmpList(i)
                        ' The last floor closes an open run here, because no later gap will.
                        If i = (TmpList.Count - 1) Then ReturnValue = ReturnValue & "-" & LastEndFloor
                    ElseIf FloorGap > 1 Then
                        'There is gap between the floors (eg. 2, 5)
                        If LastEndFloor <> "" Then
                            ReturnValue = ReturnValue & "-" & LastEndFloor
                            LastEndFloor = "" 'Reset the last end floor as next iteration might have several floors contains together
                        End If
                        ReturnValue = ReturnValue & ", " & TmpList(i) 'Display until the last floor in that series as new series going to be started
                    End If
                End If
            Next

            'Return the value according to the list
            Return ReturnValue

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmFloorZone_Info - GetFloorsValue : " & ex.Message)
            'Return the default value
            Return ReturnValue
        End Try
    End Function

    Private Sub btnFloorZone_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFloorZone_Cancel.Click
        If MsgBox("Cancel changes made?", MsgBoxStyle.YesNo, FrmTitle) = MsgBoxResult.Yes Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Both the zone row and the lift columns must save before the dialog returns OK.
    ''' </summary>
    Private Sub btnFloorZone_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFloorZone_OK.Click
        Dim strMSg As String = ""
        Select Case (WhichMode)
            Case 1
                strMSg = "Save new floor zone?"
            Case 2
                strMSg = "Update floor zone?"
        End Select

        ' Only a fully empty tag is rejected; a tag of spaces passes.
        If txtFloorZone_Tag.Text = "" Then
            'Floor zone tag cannot be empty
            MsgBox("The floor zone tag cannot be blank!", vbCritical, FrmTitle)
        Else
            ' Answering No closes the dialog and discards the edits, not just the prompt.
            If MsgBox(strMSg, MsgBoxStyle.YesNo, FrmTitle) = MsgBoxResult.No Then
                'Close the window if user selects No
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
            Else
                ' The zone row is written first because the lift rebuild reads FlrZone back from
                ' the database for every zone on each lift, including this one. If it fails, no
                ' lift is touched.
                If Not SaveFlrZoneInfo() Then
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Else
                    If SaveLiftFloorSelection() Then Me.DialogResult = Windows.Forms.DialogResult.OK
                End If

                Me.Close()
            End If
        End If
    End Sub

    Private Function SaveFlrZoneInfo() As Boolean
        'This code will save the information into database

        Dim sSql As String = ""
        Dim MyDB As New clsDB.clsDatabase

        With MyDB
            .DBServer = DBPath
        End With

        Try
            'Prepare the SQL command
            Select Case (WhichMode)
                Case 1
                    sSql = "INSERT INTO FlrZone VALUES ('" & SqlText(txtFloorZone_Tag.Text) & "', '" & _
                                                             SqlText(txtFloorZone_MonFlrSelTag.Text) & "', '" & _
                                                             SqlText(txtFloorZone_TueFlrSelTag.Text) & "', '" & _
                                                             SqlText(txtFloorZone_WedFlrSelTag.Text) & "', '" & _
                                                             SqlText(txtFloorZone_ThuFlrSelTag.Text) & "', '" & _
                                                             SqlText(txtFloorZone_FriFlrSelTag.Text) & "', '" & _
                                                             SqlText(txtFloorZone_SatFlrSelTag.Text) & "', '" & _
                                                             SqlText(txtFloorZone_SunFlrSelTag.Text) & "', '" & _
                                                             SqlText(txtFloorZone_HolFlrSelTag.Text) & "')"
                Case 2
                    sSql = "UPDATE FlrZone SET MonFlrZone = '" & SqlText(txtFloorZone_MonFlrSelTag.Text) & "', " & _
                                               "TueFlrZone = '" & SqlText(txtFloorZone_TueFlrSelTag.Text) & "', " & _
                                               "WedFlrZone = '" & SqlText(txtFloorZone_WedFlrSelTag.Text) & "', " & _
                                               "ThuFlrZone = '" & SqlText(txtFloorZone_ThuFlrSelTag.Text) & "', " & _
                                               "FriFlrZone = '" & SqlText(txtFloorZone_FriFlrSelTag.Text) & "', " & _
                                               "SatFlrZone = '" & SqlText(txtFloorZone_SatFlrSelTag.Text) & "', " & _
                                               "SunFlrZone = '" & SqlText(txtFloorZone_SunFlrSelTag.Text) & "', " & _
                                               "HolFlrZone = '" & SqlText(txtFloorZone_HolFlrSelTag.Text) & "' " & _
                                           "WHERE FlrZoneTag = '" & SqlText(txtFloorZone_Tag.Text) & "'"
            End Select

            If Not MyDB.ExecuteSQLCommand(sSql) Then
                If WhichMode = 1 Then
                    MsgBox("Unable to save new floor zone information into database", vbExclamation, FrmTitle)
                    LOG.WriteErrLog(0, "frmFloorZone_Info - SaveFlrZoneInfo : " & _
                         "Failed to insert info to FlrSelection table <" & sSql & ">")
                Else
                    MsgBox("Unable to update floor zone information", vbExclamation, FrmTitle)
                    LOG.WriteErrLog(0, "frmFloorZone_Info - SaveFlrZoneInfo : " & _
                        "Failed to update info to FlrSelection table <" & sSql & ">")
                End If


                'Failed to insert info to FlrSelection table
                Return False
            End If

            Return True

        Catch ex As Exception
            ' No Return here, so an exception makes the function return False.
            LOG.WriteErrLog(0, "frmFloorZone_Info - SaveFlrZoneInfo : " & ex.Message)
        Finally
            MyDB.Close()
        End Try
    End Function

    ''' <summary>
    ''' LiftTagList is replaced only when rows come back. On a failed query or no rows it keeps its
    ''' earlier contents.
    ''' </summary>
    Private Sub GetCurrentLiftTag()
        'This routine will get list of lift tag which use this floor zone
        'All lift of same tag will need to refresh the floor selection

        Dim sSql As String = "SELECT LiftTag FROM LiftFlrZone WHERE FlrZoneTag = '" & SqlText(FlrZoneTag) & "'"
        Dim RecordSet As New ArrayList
        Dim MyDB As New clsDB.clsDatabase
        Dim RecInfo() As String
        Dim i As Integer

        With MyDB
            .DBServer = DBPath
        End With

        Try
            If Not MyDB.ExecuteSQLQuery(sSql, RecordSet) Then
                MsgBox("Unable to retrieve lift", vbOKOnly, FrmTitle)
                LOG.WriteErrLog(0, "frmFloorZone_Info - GetCurrentLiftTag : " & _
                    "Failed to retrieve info frrom LiftFlrZone table <" & sSql & ">")
                Exit Sub
            End If

            If RecordSet.Count > 0 Then
                'During loading clear all current lift tag in the list
                LiftTagList.Clear()

                For i = 0 To (RecordSet.Count - 1)
                    RecInfo = Split(RecordSet(i), "|")
                    LiftTagList.Add(RecInfo(0))
                Next
            End If
            Exit Sub

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmFloorZone_Info - GetCurrentLiftTag : " & ex.Message)
        Finally
            MyDB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Adds a tag only once; the match is exact and case-sensitive.
    ''' </summary>
    Private Sub AddFlrSelectionProtection(ByVal FlrSelTag As String)
        'Adds the FlrSel of floor zone into the list of protection

        If FlrSelectionList.IndexOf(FlrSelTag) < 0 Then FlrSelectionList.Add(FlrSelTag)
    End Sub

    Private Sub GetCurrentLiftFlrSelection()
        'Get the list of floor selection used in this floor zone

        AddFlrSelectionProtection(txtFloorZone_MonFlrSelTag.Text.Trim)
        AddFlrSelectionProtection(txtFloorZone_TueFlrSelTag.Text.Trim)
        AddFlrSelectionProtection(txtFloorZone_WedFlrSelTag.Text.Trim)
        AddFlrSelectionProtection(txtFloorZone_ThuFlrSelTag.Text.Trim)
        AddFlrSelectionProtection(txtFloorZone_FriFlrSelTag.Text.Trim)
        AddFlrSelectionProtection(txtFloorZone_SatFlrSelTag.Text.Trim)
        AddFlrSelectionProtection(txtFloorZone_SunFlrSelTag.Text.Trim)
        AddFlrSelectionProtection(txtFloorZone_HolFlrSelTag.Text.Trim)
    End Sub

    ''' <summary>
    ''' Snapshot of the lift's used set numbers, taken before ClearLiftFloorSelection deletes the
    ''' rows. The in-memory copy is what decides which columns are reused or free.
    ''' </summary>
    Private Sub GetPreviousLiftFlrSelection(ByVal LiftTag As String)
        'Get the lift floor selection set with exclusion of the default 01-02
        'This record set will be used to identify column to be used for new set during insertion

        Dim sSql As String = "SELECT FlrSelTag, LiftSelSetNo FROM LiftFlrSelection " & _
                             "WHERE LiftTag = '" & SqlText(LiftTag) & "' AND " & _
                             "NOT (LiftSelSetNo = '01' OR LiftSelSetNo = '02')"
        Dim RecordSet As New ArrayList
        Dim MyDB As New clsDB.clsDatabase
        Dim RecInfo() As String
        Dim i As Integer

        With MyDB
            .DBServer = DBPath
        End With

        Try
            ' Reset before the query so each lift starts from an empty slot array, even when the
            ' query fails. Set numbers must be 0 to 40; a higher one throws and is logged, leaving
            ' the array partly filled.
            ReDim LiftFlrSelectionList(40, 0)
            If Not MyDB.ExecuteSQLQuery(sSql, RecordSet) Then
                MsgBox("Unable to load lift floor selection", vbOKOnly, FrmTitle)
                LOG.WriteErrLog(0, "frmFloorZone_Info - GetPreviousLiftFlrSelection : " & _
                    "Failed to retrieve info frrom LiftFlrSeletion table <" & sSql & ">")
                Exit Sub
            End If

            If RecordSet.Count > 0 Then
                For i = 0 To (RecordSet.Count - 1)
                    RecInfo = Split(RecordSet(i), "|")
                    ' The set number text becomes the slot index, e.g. "07" fills slot 7. The slot
                    ' holds the first selected column of the row.
                    LiftFlrSelectionList(RecInfo(1), 0) = RecInfo(0)
                Next
            End If
            Exit Sub

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmFloorZone_Info - GetPreviousLiftFlrSelection : " & ex.Message)
        Finally
            MyDB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Deletes by FlrSelTag, keeping the AllFloors and NoFloors rows. Returns False on failure; the
    ''' caller then skips this lift and moves to the next.
    ''' </summary>
    Private Function ClearLiftFloorSelection(ByVal LiftTag As String) As Boolean
        'Remove all existing user-based floor selection before replacing with the current records if any
        'The exclusion of default daily selection is done at delete time as well
        'Only the current layout needs to be removed prior to adding new one in order

        Dim sSql As String = "DELETE FROM LiftFlrSelection " & _
                             "WHERE LiftTag = '" & SqlText(LiftTag) & "' AND " & _
                             "NOT (FlrSelTag = 'AllFloors' OR FlrSelTag = 'NoFloors')"
        Dim MyDB As New clsDB.clsDatabase

        With MyDB
            .DBServer = DBPath
        End With

        Try
            If Not MyDB.ExecuteSQLCommand(sSql) Then
                'Failed to delete info from LiftFlrSelection table
                MsgBox("Unable to clear old lift floor selection, save would not proceed", vbOKOnly, FrmTitle)
                LOG.WriteErrLog(0, "frmFloorZone_Info - ClearLiftFloorSelection : " & _
                    "Failed to delete info from LiftFlrSeletion table <" & sSql & ">")
                Return False
            Else
                Return True
            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmFloorZone_Info - GetPreviousLiftFlrSelection : " & ex.Message)
            Return False
        Finally
            MyDB.Close()
        End Try
    End Function

    ''' <summary>
    ''' Must run after GetPreviousLiftFlrSelection and after FlrSelectionList is complete. Otherwise
    ''' slots still in use would be freed and written over.
    ''' </summary>
    Private Sub CheckFlrSelectionChanges()
        'Removes all floor zone settings that no longer used in the floor zone
        'This is being done in 2 stages
        'Stage 1 is to clear (set to blank) the column that no longer present in list of door timer used
        'Stage 2 is to add the new setting to blank column (which might be the one that is cleared from previous stage)
        'This part is the stage 1 (clear a column)

        Dim x As Integer = 3

        'Start at 3, as 01 and 02 are default and will always exist
        For x = 3 To 40
            ' A slot whose value is not in FlrSelectionList becomes free (Nothing) for the insert
            ' stage.
            If FlrSelectionList.IndexOf(LiftFlrSelectionList(x, 0)) < 0 Then LiftFlrSelectionList(x, 0) = Nothing
        Next
    End Sub

    Private Function SaveLiftFloorSelection() As Boolean
        'This routine will replace all lift floor zone setting in the database
        'Each door hardware will be refreshed whenever floor zone is modified (add/remove/modified)

        Dim iLiftColumn As Integer = 40 'This holds the least column number for current layout
        Dim MyDB As New clsDB.clsDatabase
        Dim x, y, i As Integer

        With MyDB
            .DBServer = DBPath
        End With

        Try
            Dim sSql As String

            ' With no lift tags the loop does nothing and the function still returns True.
            GetCurrentLiftTag() 'Get list of lift of current layout

            'Get current list of lift selection - to be used as replacement for all
            'This will allow to delete all lift setting and add replace all
            GetCurrentLiftFlrSelection()

            For x = 0 To (LiftTagList.Count - 1)

                ' Order matters. This adds the tags of every floor zone on the lift, so columns
                ' shared with other zones survive CheckFlrSelectionChanges. Then the snapshot is
                ' taken, then the rows are deleted. Tags gathered for earlier lifts stay in the
                ' list for later lifts in this loop.
                GetAllLiftFloorSelection(LiftTagList(x)) 'Get all lift floor selection
                GetPreviousLiftFlrSelection(LiftTagList(x)) 'Get existing lift selection
                'Clear all current layout prior to adding
                'Notes:
                'This has no effect on the record set created above
                'So, it can be used to manipulate to identify the right column to be written
                If ClearLiftFloorSelection(LiftTagList(x)) Then
                    'Remove all current layout setting that no longer used
                    CheckFlrSelectionChanges()

                    'Add the new setting
                    For y = 0 To (FlrSelectionList.Count - 1)
                        'Creates the setting
                        If Not (FlrSelectionList(y) = "AllFloors" Or FlrSelectionList(y) = "NoFloors") Then
                            ' Columns 01 and 02 are never chosen. AllFloors and NoFloors were
                            ' skipped just above, since the delete kept their rows.
                            For i = 3 To 40 'From first setting to 40 (except for the default value 01,02)

                                ' The match test comes before the free test and exits the loop, so
                                ' an existing column wins over a lower free one. Example: slot 3
                                ' is free and slot 6 holds the tag, so 6 is used.
                                If LiftFlrSelectionList(i, 0) = FlrSelectionList(y) Then
                                    'Find the duplicate: Use the existing column 
                                    iLiftColumn = i
                                    Exit For
                                End If

                                ' In VB an empty string also equals Nothing, so "" slots count as
                                ' free. The lowest free slot is kept; e.g. with 3 used and 4 and 5
                                ' free, 4 is chosen.
                                If LiftFlrSelectionList(i, 0) = Nothing Then
                                    'Find new row
                                    'If it already discovered a column, find least row number
                                    If iLiftColumn > i Then
                                        iLiftColumn = i
                                    End If
                                End If
                            Next i

                            'Inserts into relevant column
                            sSql = "INSERT INTO LiftFlrSelection VALUES ('" & SqlText(LiftTagList(x)) & "', '" & _
                                             SqlText(FlrSelectionList(y)) & "', '" & String.Format("{0:00}", iLiftColumn) & "')"

                            ' The set number is written with two digits, e.g. 4 as "04", the same
                            ' format as the '01' and '02' tests.
                            If Not MyDB.ExecuteSQLCommand(sSql) Then
                                MsgBox("Unable to save door timer", vbOKOnly, FrmTitle)
                                LOG.WriteErrLog(0, "frmFloorZone_Info - SaveLiftFloorSelection : " & _
                                    "Failed to insert info to LiftFlrSeletion table <" & sSql & ">")
                                ' Leaves the function returning False with the remaining tags and
                                ' lifts unsaved.
                                Exit Function
                            Else
                                ' Marks the column as taken so the next tag for this lift does not
                                ' land on the same free slot.
                                LiftFlrSelectionList(iLiftColumn, 0) = FlrSelectionList(y)
                                iLiftColumn = 40
                            End If
                        End If
                    Next
                End If
                ' Lets the form process pending messages between lifts; other UI events can run
                ' during the save.
                System.Windows.Forms.Application.DoEvents()
            Next
            ' Cleared only after all lifts, so the next save gathers the tags again from scratch.
            FlrSelectionList.Clear()
            Return True

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmFloorZone_Info - SaveLiftFloorSelection : " & ex.Message)
            Return False
        Finally
            MyDB.Close()
        End Try
    End Function

    ''' <summary>
    ''' WhichDay is a String compared with numeric cases by VB conversion. It must be numeric, or
    ''' the call to LoadFloorSelInfo throws. Setting the tag fires TextChanged, which may enable OK.
    ''' </summary>
    Public Sub UpdateFloorZone(ByVal WhichDay As String, ByVal WhichFloorSelection As String)
        'This routine updates the details in the text boxes
        'The automatic call will populates the details of floor selecion

        Select Case (WhichDay)
            Case 1
                txtFloorZone_MonFlrSelTag.Text = WhichFloorSelection
            Case 2
                txtFloorZone_TueFlrSelTag.Text = WhichFloorSelection
            Case 3
                txtFloorZone_WedFlrSelTag.Text = WhichFloorSelection
            Case 4
                txtFloorZone_ThuFlrSelTag.Text = WhichFloorSelection
            Case 5
                txtFloorZone_FriFlrSelTag.Text = WhichFloorSelection
            Case 6
                txtFloorZone_SatFlrSelTag.Text = WhichFloorSelection
            Case 7
                txtFloorZone_SunFlrSelTag.Text = WhichFloorSelection
            Case 8
                txtFloorZone_HolFlrSelTag.Text = WhichFloorSelection
        End Select

        LoadFloorSelInfo(WhichDay, WhichFloorSelection)
    End Sub

    ''' <summary>
    ''' Sends the day number 1 to 8 for the clicked button to the child form in mode 1. Any other
    ''' sender leaves it 0.
    ''' </summary>
    Private Sub btnFloorZone_ModifyDaily_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFloorZone_ModifyWed.Click, _
                btnFloorZone_ModifyTue.Click, btnFloorZone_ModifyThu.Click, btnFloorZone_ModifySun.Click, _
                btnFloorZone_ModifySat.Click, btnFloorZone_ModifyMon.Click, btnFloorZone_ModifyHol.Click, _
                btnFloorZone_ModifyFri.Click

        Dim WhichDay As Integer = 0
        Dim FlrZone_Modify As frmFlrZone_SelectFlr
        Dim btnClicked As Button = CType(sender, Button)


        Select Case btnClicked.Name
            Case btnFloorZone_ModifyMon.Name
                WhichDay = 1
            Case btnFloorZone_ModifyTue.Name
                WhichDay = 2
            Case btnFloorZone_ModifyWed.Name
                WhichDay = 3
            Case btnFloorZone_ModifyThu.Name
                WhichDay = 4
            Case btnFloorZone_ModifyFri.Name
                WhichDay = 5
            Case btnFloorZone_ModifySat.Name
                WhichDay = 6
            Case btnFloorZone_ModifySun.Name
                WhichDay = 7
            Case btnFloorZone_ModifyHol.Name
                WhichDay = 8
        End Select

        FlrZone_Modify = New frmFlrZone_SelectFlr
        With FlrZone_Modify
            .DBPath = DBPath 'Assign database path to child form
            .WhichMode = 1
            .WhichDay = WhichDay
            .ShowDialog(Me) 'Display child form
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Mode 2 with day 0, unlike the single-day buttons.
    ''' </summary>
    Private Sub btnFloorZone_ModifyAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFloorZone_ModifyAll.Click
        Dim FlrZone_Modify = New frmFlrZone_SelectFlr

        With FlrZone_Modify
            .DBPath = DBPath 'Assign database path to child form
            .WhichMode = 2
            .WhichDay = 0
            .ShowDialog(Me) 'Display child form
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Enables OK only once all eight day tags are non-empty; this handler never disables it.
    ''' </summary>
    Private Sub txtFloorZone_DailyFlrSelTag_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFloorZone_MonFlrSelTag.TextChanged, _
                txtFloorZone_TueFlrSelTag.TextChanged, txtFloorZone_WedFlrSelTag.TextChanged, _
                txtFloorZone_ThuFlrSelTag.TextChanged, txtFloorZone_SatFlrSelTag.TextChanged, _
                txtFloorZone_SunFlrSelTag.TextChanged, txtFloorZone_HolFlrSelTag.TextChanged, txtFloorZone_FriFlrSelTag.TextChanged

        'Fool proof to ensure all floor selections are filled prior to saving
        If Not (txtFloorZone_MonFlrSelTag.Text = "" Or _
            txtFloorZone_TueFlrSelTag.Text = "" Or _
            txtFloorZone_WedFlrSelTag.Text = "" Or _
            txtFloorZone_ThuFlrSelTag.Text = "" Or _
            txtFloorZone_FriFlrSelTag.Text = "" Or _
            txtFloorZone_SatFlrSelTag.Text = "" Or _
            txtFloorZone_SunFlrSelTag.Text = "" Or _
            txtFloorZone_HolFlrSelTag.Text = "") Then
            btnFloorZone_OK.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' "|" is the field separator in returned rows and "'" is the SQL string quote. Only typed keys
    ''' are filtered here.
    ''' </summary>
    Private Sub txtBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtFloorZone_Tag.KeyPress
        'Prevent special character such as apostrophe

        Select Case e.KeyChar
            Case "|"
                e.Handled = True
            Case "'"
                e.Handled = True
            Case "*"
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Fills LiftFZList by zone set number, skipping 01 and 02. The caller's array bounds the set
    ''' numbers; a larger one throws and is logged.
    ''' </summary>
    Public Sub GetLiftFZ(ByVal LiftTag As String, ByRef LiftFZList(,) As String)
        'This routine will get the list of floor zone used by the lift
        'This routine is not same as other function, which will return the reference of columns used by that floor zone, instead of using the details

        Dim sSql As String = "SELECT FlrZoneTag, LiftZoneSetNo FROM LiftFlrZone WHERE LiftTag = '" & SqlText(LiftTag) & "' " & _
                             "AND NOT (LiftZoneSetNo = '01' OR LiftZoneSetNo = '02')"
        Dim RecordSet As New ArrayList
        Dim MyDB As New clsDB.clsDatabase
        Dim RecInfo() As String
        Dim i As Integer

        With MyDB
            .DBServer = DBPath
        End With

        Try
            If Not MyDB.ExecuteSQLQuery(sSql, RecordSet) Then
                MsgBox("Unable to load lift floorzone", vbOKOnly, FrmTitle)
                LOG.WriteErrLog(0, "frmFloorZone_Info - ClearLiftFloorSelection : " & _
                    "Failed to retrieve info from LiftFlrZone table <" & sSql & ">")
                Exit Sub
            End If

            If RecordSet.Count > 0 Then
                For i = 0 To (RecordSet.Count - 1)
                    RecInfo = Split(RecordSet(i), "|")
                    LiftFZList(RecInfo(1), 0) = RecInfo(0) 'Get the reference
                Next
            End If
        Catch ex As Exception
            LOG.WriteErrLog(0, "frmFloorZone_Info - GetLiftFZ : " & ex.Message)
        Finally
            MyDB.Close()
        End Try
    End Sub

    Private Sub GetFZFlrSelTag(ByVal LiftFZTag As String)
        'This routine gets the reference of floor zone details and add to the list

        Dim sSql As String = "SELECT MonFlrZone, TueFlrZone, WedFlrZone, ThuFlrZone, FriFlrZone, " & _
                             "SatFlrZone, SunFlrZone, HolFlrZone FROM FlrZone " & _
                             "WHERE FlrZoneTag = '" & SqlText(LiftFZTag) & "'"
        Dim RecordSet As New ArrayList
        Dim MyDB As New clsDB.clsDatabase
        Dim RecInfo() As String
        Dim i As Integer

        With MyDB
            .DBServer = DBPath
        End With

        Try
            If Not MyDB.ExecuteSQLQuery(sSql, RecordSet) Then
                MsgBox("Unable to retrieve floor zone information from database", vbExclamation, FrmTitle)
                LOG.WriteErrLog(0, "frmFloorZone_Info - GetFZFlrSelTag : " & _
                    "Failed to retrieve info from FlrZone table <" & sSql & ">")
                Exit Sub
            End If

            If RecordSet.Count > 0 Then
                ' All eight day tags of the zone join the list, each only once.
                RecInfo = (RecordSet(0).ToString.Split("|"))
                For i = 0 To RecInfo.Length - 1
                    AddFlrSelectionProtection(RecInfo(i))
                Next i
            End If

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmFloorZone_Info - GetFZFlrSelTag : " & ex.Message)
        Finally
            MyDB.Close()
        End Try
    End Sub

    Private Sub GetAllLiftFloorSelection(ByVal LiftTag As String)
        'This routine get all door timer assigned for a lift
        'It gets the list of floor zone reference on the lists from routine below and for each floor zone, it filters the column reference of floor selection to be retrieved.

        Dim LiftFZSettings(30, 0) As String
        Dim i As Integer

        GetLiftFZ(LiftTag, LiftFZSettings) 'Get all range of floor zone used
        For i = 0 To 30
            'If the reference contains actual value, get further column reference for floor selection
            If LiftFZSettings(i, 0) <> "" Or _
                LiftFZSettings(i, 0) <> Nothing Then GetFZFlrSelTag(LiftFZSettings(i, 0))
        Next
    End Sub

    ''' <summary>
    ''' Compares the whole text, so it triggers when "FZ_" is the complete entry in any case. A tag
    ''' with FZ_ followed by more text, or inside it, passes.
    ''' </summary>
    Private Sub txtFloorZone_Tag_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFloorZone_Tag.TextChanged
        'Prevents FZ_ as the beginning of lift tag
        If txtFloorZone_Tag.Text.ToUpper = "FZ_" Then
            MsgBox("The floor zone tag cannot be used as <FZ_> is system value.", MsgBoxStyle.Critical, FrmTitle)
            txtFloorZone_Tag.Text = ""
            txtFloorZone_Tag.Focus()
        End If

    End Sub

    Private Function SqlText(ByVal Value As String) As String
        'Doubles the apostrophes so the value stays inside its SQL string literal
        Return Replace(Value, "'", "''")
    End Function
End Class
