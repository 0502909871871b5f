' Handles part of a reader settings form: it resets single Reader columns to '99' in the database,
' finds the current reader's position in the reader list, keeps the All checkbox in step with the
' setting checkboxes, and drives a checked list of PIN codes. It relies on shared class state such
' as DBPath, sReaderTag, Idx, arrModule, PINCodeChecked and StaffNo. A click on All calls
' selectAllDevSettings, and each box it changes raises CheckedChanged, which works out the All
' state again. In the PIN list, ItemCheck keeps a running count of checked codes, and MouseClick
' fills the code and staff-name boxes from the selected item.
Imports System.IO.Ports
Imports clsDB.clsDatabase
Imports clsDB
Imports Microsoft.Win32
Imports System.Data.Odbc
Imports clsLogs.clsLogs
Imports frmReport
Partial Public Class frmDeviceSettings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds one reader's setting values, fourteen in all, three kept as strings and the rest as
    ''' integers.
    ''' </summary>
    Private Structure DeviceSetting
            Dim KeypadType As Integer
            Dim LRT As String           'Lock Release Time
            Dim PDTZ As Integer
            Dim CardDBCheck As Integer
            Dim EnableLAPB As Integer
            Dim EventType As Integer
            Dim DoorOpenTime As String
            Dim EnableAutoLRTZ As Integer
            Dim AutoLRTZ As Integer
            Dim CardPIN As Integer
            Dim EnableDoorSensor As Integer
            Dim EventDuration As String 'How long you would like to confirm the door close event.
            Dim EnabledPushBtn As Integer
            Dim PushBtnTZ As Integer
    End Structure
    ''' <summary>
    ''' Mirrors DeviceSetting field for field, with one Boolean flag per setting.
    ''' </summary>
    Private Structure ChangesMade
        Dim bKeypadType As Boolean
        Dim bLRT As Boolean
        Dim bPDTZ As Boolean
        Dim bCardDBCheck As Boolean
        Dim bEnableLAPB As Boolean
        Dim bEventType As Boolean
        Dim bDoorOpenTime As Boolean
        Dim bEnableAutoLRTZ As Boolean
        Dim bAutoLRTZ As Boolean
        Dim bCardPIN As Boolean
        Dim bEnableDoorSensor As Boolean
        Dim bEventDuration As Boolean
        Dim benabledPushBtn As Boolean
        Dim bPushBtnTZ As Boolean
    End Structure
    Public Delegate Sub AreaDelegate(ByVal AreaTag As String, ByVal DevTag As String)
    Public Delegate Sub SendCmdDelegate(ByVal str As String)

    ''' <summary>
    ''' WhichCol picks the Reader column that gets the literal '99': 7 is LockReleaseTime, 16
    ''' EventType, 17 EventDuration and 20 DoorOpenTime; only the row whose ReaderTag matches is
    ''' updated.
    ''' </summary>
    Private Sub UpdateDevDefaultValue(ByVal WhichCol As Byte, ByVal ReaderTag As String)
        Dim sSQLQuery As String = Nothing
        Dim db As New clsDatabase
        db.DBServer = DBPath
        ' Doubling single quotes stops a tag such as A'1 from closing the SQL literal early; it is
        ' sent as 'A''1'.
        Dim sSafeTag As String = Replace(ReaderTag, "'", "''")
        Select Case WhichCol
            Case 7                'LRT
                sSQLQuery = "UPDATE Reader SET LockReleaseTime = '99' WHERE ReaderTag = '" & sSafeTag & "'"
            Case 16              'EventType
                sSQLQuery = "UPDATE Reader SET EventType = '99' WHERE ReaderTag = '" & sSafeTag & "'"
            Case 17                 'EventDuration
                sSQLQuery = "UPDATE Reader SET EventDuration = '99' WHERE ReaderTag = '" & sSafeTag & "'"
            Case 20             'DoorOpenTime
                sSQLQuery = "UPDATE Reader SET DoorOpenTime = '99' WHERE ReaderTag = '" & sSafeTag & "'"
        End Select

        Try
            ' A False return both shows a message box and logs the full statement, while an
            ' exception is only logged, with no message to the user.
            If Not db.ExecuteSQLCommand(sSQLQuery) Then
                MsgBox("Unable to update Default Value to the database.", MsgBoxStyle.Critical + Microsoft.VisualBasic.MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(clsLogs.clsLogs.LogType.DebugError, "frmDeviceSettings - UpdateDevDefaultValue : Failed to save info into Reader table <" & sSQLQuery & ">")
            End If
        Catch ex As Exception
            LOG.WriteErrLog(clsLogs.clsLogs.LogType.DebugError, "frmDeviceSettings - UpdateDevDefaultValue : " & ex.Message)
        Finally
            ' Closes the connection whether the update succeeded, returned False or threw.
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Sets Idx to the position of sReaderTag among the QueryCtrlType_MF readers ordered by UnitNo
    ''' (the rows LoadNavigatorDatasetReader binds). For example, with rows "A|..", "B|.." and sReaderTag "B", Idx becomes 1. If the tag appears more than
    ''' once, the last match wins. If it is not found, Idx keeps its old value.
    ''' </summary>
    Public Sub getUnitNoParam()
        ' QueryCtrlType_MF is placed between FROM Reader and ORDER BY as it stands, so it has to
        ' be a valid filter fragment or empty.
        Dim sSQLQuery As String = "SELECT ReaderTag FROM Reader " & QueryCtrlType_MF & " Order by UnitNo"
        Dim Params() As String
        Dim arrSQL As New ArrayList
        Dim db As New clsDB.clsDatabase
        Dim i As Integer
        db.DBServer = DBPath
        Try

            ' A failed query leaves Idx untouched and exits early.
            If Not db.ExecuteSQLQuery(sSQLQuery, arrSQL) Then
                MsgBox("Unable to read the reader list from the database.", MsgBoxStyle.Critical + Microsoft.VisualBasic.MsgBoxStyle.OkOnly, FrmTitle)
                LOG.WriteErrLog(0, "frmDeviceSettings - getUnitNoParam : Failed to read info from Reader table <" & sSQLQuery & ">")
                Exit Sub
            End If
            If arrSQL.Count > 0 Then
                For i = 0 To arrSQL.Count - 1
                    ' Each row comes back as pipe-separated columns; only the first, the
                    ' ReaderTag, is compared.
                    Params = Split(arrSQL.Item(i), "|")

                    If Params(0) = sReaderTag Then

                        Idx = i
                    End If
                Next


            Else

                ' An empty reader list resets Idx to 0, unlike a non-empty list without a match,
                ' which leaves Idx as it was.
                Idx = 0
            End If
        Catch ex As Exception
            MsgBox("Unable to read the reader list from the database.", MsgBoxStyle.Critical + Microsoft.VisualBasic.MsgBoxStyle.OkOnly, FrmTitle)
            LOG.WriteErrLog(0, "frmDeviceSettings - getUnitNoParam : " & ex.Message)
        End Try


    End Sub
    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    ''' <summary>
    ''' Using Click instead of CheckedChanged means only a user click spreads to the other boxes;
    ''' the recompute handler's own writes to chkDevSet_Dev_All.Checked raise no Click, so the two
    ''' handlers never call each other in a loop.
    ''' </summary>
    Private Sub chkDevSet_Dev_All_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDevSet_Dev_All.Click
        If Me.chkDevSet_Dev_All.Checked Then
            selectAllDevSettings(True)
        Else
            selectAllDevSettings(False)
        End If
    End Sub
    ''' <summary>
    ''' Each box that changes raises chkDevSet_Dev_All_CheckedChanged. For example, when checking
    ''' all, every pass before the last sets All to False, and the last pass sets it back to True.
    ''' </summary>
    Private Sub selectAllDevSettings(ByVal checkValue As Boolean)
        chkDevSet_Dev_ALRTZ.Checked = checkValue                        '1. Auto LRTZ
        chkDevSet_Dev_APDTZ.Checked = checkValue                    '2. After Pass Door Time Zone
        chkDevSet_Dev_CardCount.Checked = checkValue                '3. Cardcount
        chkDevSet_Dev_CardPIN.Checked = checkValue                  '4. card pin
        chkDevSet_Dev_Custcode.Checked = checkValue                 '5. Custcode
        chkDevSet_Dev_Date.Checked = checkValue                         '6. date
        chkDevSet_Dev_DBCheck.Checked = checkValue                  '7. DBCheck
        chkDevSet_Dev_DoorOT.Checked = checkValue                    '8. door open time
        chkDevSet_Dev_DoorTmr.Checked = checkValue                  '9. doortmr
        chkDevSet_Dev_DoorTZ.Checked = checkValue                   '10. door tz
        chkDevSet_Dev_Event.Checked = checkValue                       '11. event
        chkDevSet_Dev_LAP.Checked = checkValue                         '12. lap
        chkDevSet_Dev_LRT.Checked = checkValue                            '13. lrt
        chkDevSet_Dev_PIN.Checked = checkValue                            '14. pin
        chkDevSet_Dev_PushBtnTZ.Checked = checkValue             '15. pushbtn tz
        chkDevSet_Dev_ResetAPB.Checked = checkValue                  '16. reset apb
        chkDevSet_Dev_Sec.Checked = checkValue                            '17. sec
        ' A disabled Holiday box is left as it is, which matches the recompute, where a disabled
        ' Holiday box is ignored.
        If chkDevSet_Dev_Holiday.Enabled Then
            chkDevSet_Dev_Holiday.Checked = checkValue
        End If
        ' The lift boxes change only when one of these modules is listed, the same test
        ' LiftBoxesCounted applies when arrModule is not Nothing.
        If arrModule.IndexOf("Lift") >= 0 Or arrModule.IndexOf("Demo") >= 0 Or (arrModule.IndexOf("LiftLimit") >= 0) Then
            chkDevSet_Dev_LiftFlrSel.Checked = checkValue
            chkDevSet_Dev_LiftFlrZone.Checked = checkValue
        End If

    End Sub
    ''' <summary>
    ''' All stays checked only while every box is checked. Holiday counts only when it is enabled,
    ''' and both lift boxes count only when a Lift, Demo or LiftLimit module is present.
    ''' </summary>
    Private Sub chkDevSet_Dev_All_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDevSet_Dev_Sec.CheckedChanged, chkDevSet_Dev_Custcode.CheckedChanged, _
                chkDevSet_Dev_PIN.CheckedChanged, chkDevSet_Dev_LRT.CheckedChanged, chkDevSet_Dev_ALRTZ.CheckedChanged, _
                chkDevSet_Dev_APDTZ.CheckedChanged, chkDevSet_Dev_Holiday.CheckedChanged, chkDevSet_Dev_PushBtnTZ.CheckedChanged, chkDevSet_Dev_LiftFlrSel.CheckedChanged, chkDevSet_Dev_LiftFlrZone.CheckedChanged, _
                chkDevSet_Dev_ResetAPB.CheckedChanged, chkDevSet_Dev_LAP.CheckedChanged, chkDevSet_Dev_Event.CheckedChanged, _
                chkDevSet_Dev_Date.CheckedChanged, chkDevSet_Dev_CardPIN.CheckedChanged, chkDevSet_Dev_CardCount.CheckedChanged, _
                chkDevSet_Dev_DBCheck.CheckedChanged, chkDevSet_Dev_DoorOT.CheckedChanged, chkDevSet_Dev_DoorTmr.CheckedChanged, chkDevSet_Dev_DoorTZ.CheckedChanged
        ' The two branches differ only in whether chkDevSet_Dev_Holiday.Checked is part of the
        ' test. Example: Holiday enabled but unchecked and every other box checked gives All =
        ' False. And, not AndAlso, is used, so every operand is evaluated, including the
        ' LiftBoxesCounted call.
        If Not chkDevSet_Dev_Holiday.Enabled Then
            If Not (chkDevSet_Dev_ALRTZ.Checked And chkDevSet_Dev_APDTZ.Checked And chkDevSet_Dev_CardCount.Checked And _
            chkDevSet_Dev_CardPIN.Checked And chkDevSet_Dev_Custcode.Checked And chkDevSet_Dev_Date.Checked And _
            chkDevSet_Dev_DBCheck.Checked And chkDevSet_Dev_DoorOT.Checked And chkDevSet_Dev_DoorTmr.Checked And _
            chkDevSet_Dev_DoorTZ.Checked And chkDevSet_Dev_Event.Checked And chkDevSet_Dev_LAP.Checked And _
            (Not LiftBoxesCounted() Or (chkDevSet_Dev_LiftFlrSel.Checked And chkDevSet_Dev_LiftFlrZone.Checked)) And chkDevSet_Dev_LRT.Checked And _
            chkDevSet_Dev_PIN.Checked And chkDevSet_Dev_PushBtnTZ.Checked And chkDevSet_Dev_ResetAPB.Checked And _
            chkDevSet_Dev_Sec.Checked) Then
                chkDevSet_Dev_All.Checked = False
                Exit Sub
            End If
        Else
            If Not (chkDevSet_Dev_ALRTZ.Checked And chkDevSet_Dev_APDTZ.Checked And chkDevSet_Dev_CardCount.Checked And _
            chkDevSet_Dev_CardPIN.Checked And chkDevSet_Dev_Custcode.Checked And chkDevSet_Dev_Date.Checked And _
            chkDevSet_Dev_DBCheck.Checked And chkDevSet_Dev_DoorOT.Checked And chkDevSet_Dev_DoorTmr.Checked And _
            chkDevSet_Dev_DoorTZ.Checked And chkDevSet_Dev_Event.Checked And chkDevSet_Dev_Holiday.Checked And chkDevSet_Dev_LAP.Checked And _
            (Not LiftBoxesCounted() Or (chkDevSet_Dev_LiftFlrSel.Checked And chkDevSet_Dev_LiftFlrZone.Checked)) And chkDevSet_Dev_LRT.Checked And _
            chkDevSet_Dev_PIN.Checked And chkDevSet_Dev_PushBtnTZ.Checked And chkDevSet_Dev_ResetAPB.Checked And _
            chkDevSet_Dev_Sec.Checked) Then
                chkDevSet_Dev_All.Checked = False
                Exit Sub
            End If
        End If
        ' Reached only when no box that counts is unchecked.
        chkDevSet_Dev_All.Checked = True
    End Sub
    ''' <summary>
    ''' OrElse stops at a Nothing arrModule, so in that case the lift boxes count and IndexOf is
    ''' never called on Nothing.
    ''' </summary>
    Private Function LiftBoxesCounted() As Boolean
        Return arrModule Is Nothing OrElse (arrModule.IndexOf("Lift") >= 0 Or arrModule.IndexOf("Demo") >= 0 Or arrModule.IndexOf("LiftLimit") >= 0)
    End Function
    ''' <summary>
    ''' ItemCheck fires before the item's state changes, so GetItemChecked still reports the old
    ''' values here. While item 0 is the selected item, checking or unchecking it applies the same
    ''' state to every other item.
    ''' </summary>
    Private Sub clbPinCode_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles clbPinCode.ItemCheck
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Try

            ' The branch depends on which item is selected, not on which item's check is changing.
            If sender.SelectedIndex = 0 Then
                If e.NewValue = CheckState.Checked And e.Index = 0 Then
                    ' PINCodeChecked goes up once for every item from index 1 up that was not
                    ' already checked.
                    For i = 1 To sender.Items.Count - 1
                        ' Only items that were unchecked before are counted. Example: four items
                        ' with 1 and 3 already checked; checking item 0 adds one, for item 2.
                        If Not sender.GetItemChecked(i) Then PINCodeChecked = PINCodeChecked + 1
                        ' Each SetItemChecked call raises this handler again for item i.
                        ' SelectedIndex is still 0 and e.Index is not, so neither inner branch
                        ' matches and the count is not changed a second time.
                        sender.SetItemChecked(i, True)

                    Next
                ElseIf e.NewValue = CheckState.Unchecked And e.Index = 0 Then
                    For j = 1 To sender.Items.Count - 1
                        If sender.GetItemChecked(j) Then PINCodeChecked = PINCodeChecked - 1
                        sender.SetItemChecked(j, False)
                    Next
                End If
            Else

                ' When another item is selected, unchecking any item other than 0 also unchecks
                ' item 0 and lowers the count by one, and checking one raises it by one. The
                ' nested uncheck of item 0 raises this handler again with e.Index 0, which matches
                ' neither test, so the count moves only once.
                If e.NewValue = CheckState.Unchecked And e.Index <> 0 Then
                    sender.SetItemChecked(0, False)
                    PINCodeChecked = PINCodeChecked - 1
                ElseIf e.NewValue = CheckState.Checked And e.Index <> 0 Then
                    k = e.Index
                    PINCodeChecked = PINCodeChecked + 1
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub clbPinCode_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles clbPinCode.MouseClick
        Try
            ' With no selection, item 1 is selected first, so the code below runs as if item 1 had
            ' been clicked.
            If clbPinCode.SelectedItem = Nothing Then
                clbPinCode.SelectedItem = clbPinCode.Items(1).ToString
            End If
            If Not (clbPinCode.SelectedItem.Equals(clbPinCode.Items(0))) Then
                ' Mid takes the first four characters of the item text, so an item reading "1234
                ' ..." puts "1234" in the code box.
                txtDevSet_PIN_Code.Text = Mid(clbPinCode.SelectedItem.ToString, 1, 4)
                ' Item 1 is handled as the duress entry: StaffNo is cleared and the name box shows
                ' "Duress Alarm", with no user lookup.
                If clbPinCode.SelectedItem.Equals(clbPinCode.Items(1)) Then
                    StaffNo = ""
                    txtDevSet_PIN_StaffName.Clear()
                    txtDevSet_PIN_StaffName.Text = "Duress Alarm"
                Else
                    ' Any other item passes its four-character code to GetPINUserInfo to fill in
                    ' the user details.
                    GetPINUserInfo(txtDevSet_PIN_Code.Text)
                End If
            Else
                ' Clicking item 0 keeps item 0 selected but shows item 1's code and the duress
                ' label in the text boxes.
                If clbPinCode.Items.Count > 0 Then
                    clbPinCode.SelectedItem = clbPinCode.Items(0).ToString
                    txtDevSet_PIN_Code.Text = Mid(clbPinCode.Items(1).ToString, 1, 4)
                    StaffNo = ""
                    txtDevSet_PIN_StaffName.Clear()
                    txtDevSet_PIN_StaffName.Text = "Duress Alarm"
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
