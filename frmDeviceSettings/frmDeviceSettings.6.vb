' Builds controller commands for one reader from database settings and queues them through
' SendCmd, and holds small helpers for the device settings form. Each sender reads rows through
' clsDatabase, where each row comes back as one pipe-delimited string. It pads the unit number to
' three digits and sends a string made of QueuePrioMed, a comma, the unit number, a three-letter
' code and a payload. The timezone senders work in two stages: one query fetches eight timer tags
' (Monday to Sunday, then holiday), and then one query per tag fetches its start and end times,
' giving one command per day numbered 1 to 8. A failed query shows a message, logs the SQL and
' stops the method without sending anything more.
Imports System.Data.OleDb
Imports clsDB
Imports clsLogs.clsLogs

Partial Public Class frmDeviceSettings
    Inherits System.Windows.Forms.Form

#Region "New Device Setting - Left & Right Value"

    ''' <summary>
    ''' Sends the PET command with the push-button unlock flag, then one PTZ command per day built
    ''' from the timers of the push-button timezone linked to this reader.
    ''' </summary>
    Private Sub SendPushButton(ByVal ReaderUnitNo As String, ByVal UnlockPBTZ As String, ByVal UnlockPB As String, ByVal ReaderTag As String)
        Dim DevSetSQL = "SELECT Timezone.MonTmr, Timezone.TueTmr, Timezone.WedTmr, Timezone.ThuTmr, Timezone.FriTmr, Timezone.SatTmr, Timezone.SunTmr, Timezone.HolTmr" + _
                        " FROM ReaderTimezone INNER JOIN Timezone ON ReaderTimezone.TZTag = Timezone.TZTag WHERE ReaderTimezone.TZTag = '" + Replace(UnlockPBTZ, "'", "''") + _
                        "' AND ReaderTimezone.ReaderTag = '" + Replace(ReaderTag, "'", "''") + "'"
        Dim arrData As New ArrayList
        Dim strCmd As String = Nothing
        Dim arrDaysSuffix(7) As String
        Dim strUnitNo As String = ReaderUnitNo
        Dim db As New clsDatabase
        db.DBServer = DBPath
        ' Prefixing "0" turns a one-character flag into two characters, so "1" becomes "01"; a
        ' two-character value would grow to three.
        UnlockPB = "0" + UnlockPB
        Try
            ' ExecuteSQLQuery returns False on failure and fills arrData with one pipe-delimited
            ' string per row; only the first row is used below.
            If Not db.ExecuteSQLQuery(DevSetSQL, arrData) Then
                MsgBox("Unable to load timezone", MsgBoxStyle.Exclamation, "WELBETRA Client")
                LOG.WriteErrLog(ERROR_MSG, "frmDeviceSettings - SendPushButton : Failed to retrieve info from database <" + DevSetSQL + ">")
                Exit Try
            End If
            ' Short unit numbers get leading zeros, so "7" becomes "007"; numbers of three or more
            ' characters are used unchanged.
            If ReaderUnitNo.Length < 3 Then
                strUnitNo = ReaderUnitNo.PadLeft(3, "0")
            End If
            ' PET is sent as soon as the timezone query succeeds, even when it returns no rows, so
            ' the unlock flag can reach the controller with no day timers after it.
            strCmd = QueuePrioMed & "," & strUnitNo & "PET" & UnlockPB
            SendCmd(strCmd)
            If arrData.Count > 0 Then
                ' Columns keep their SELECT order, so indexes 0 to 6 hold the Monday to Sunday
                ' timer tags and index 7 holds the holiday timer tag.
                Dim TZItem() As String = Split(arrData(0), "|")
                arrDaysSuffix(0) = TZItem(0)
                arrDaysSuffix(1) = TZItem(1)
                arrDaysSuffix(2) = TZItem(2)
                arrDaysSuffix(3) = TZItem(3)
                arrDaysSuffix(4) = TZItem(4)
                arrDaysSuffix(5) = TZItem(5)
                arrDaysSuffix(6) = TZItem(6)
                arrDaysSuffix(7) = TZItem(7)
                For i As Integer = 0 To 7
                    DevSetSQL = "SELECT Timer.StartTime01, Timer.EndTime01 FROM Timer INNER JOIN ReaderTimer ON " + _
                                            "Timer.TimerTag = ReaderTimer.TimerTag WHERE " + _
                                            "ReaderTimer.TimerTag ='" + Replace(arrDaysSuffix(i), "'", "''") + "' AND ReaderTimer.ReaderTag = '" + _
                                            Replace(ReaderTag, "'", "''") + "'"
                    ' arrData is reused for each day; clearing it stops the previous day's row
                    ' from being read again when the next query returns nothing.
                    arrData.Clear()
                    ' The prefix is rebuilt on every pass so each day's command carries only its
                    ' own payload.
                    strCmd = QueuePrioMed & "," & strUnitNo & "PTZ"
                    If Not db.ExecuteSQLQuery(DevSetSQL, arrData) Then
                        MsgBox("Unable to retrieve set timer from database", MsgBoxStyle.Exclamation)
                        LOG.WriteErrLog(ERROR_MSG, "frmDeviceSettings - SendPushButton : Failed to retrieve info from Timer table <" + DevSetSQL + ">")
                        Exit Try
                    End If
                    ' A day whose timer tag has no matching ReaderTimer row is skipped, so the
                    ' controller can receive fewer than eight commands.
                    If arrData.Count > 0 Then
                        Dim TimerItem() As String = Split(arrData(0), "|")
                        ' i + 1 turns the zero-based loop index into day numbers 1 to 8, so for i
                        ' = 0 the payload is "1" followed by StartTime01 and then EndTime01.
                        strCmd &= (i + 1) & TimerItem(0) & TimerItem(1)
                        SendCmd(strCmd)
                    End If
                    ' Lets the form handle pending messages between day queries so the window
                    ' keeps responding during the loop.
                    Windows.Forms.Application.DoEvents()
                Next
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ERROR_MSG, "frmDeviceSettings - SendPushButton : " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same two-stage timezone lookup as SendPushButton but sends only the TPZ day
    ''' commands, with no setting command before them.
    ''' </summary>
    Private Sub SendPINDisableTZ(ByVal ReaderUnitNo As String, ByVal PINDisTZ As String, ByVal ReaderTag As String)
        Dim DevSetSQL = "SELECT Timezone.MonTmr, Timezone.TueTmr, Timezone.WedTmr, Timezone.ThuTmr, Timezone.FriTmr, Timezone.SatTmr, Timezone.SunTmr, Timezone.HolTmr" + _
                        " FROM ReaderTimezone INNER JOIN Timezone ON ReaderTimezone.TZTag = Timezone.TZTag WHERE ReaderTimezone.TZTag = '" + Replace(PINDisTZ, "'", "''") + _
                        "' AND ReaderTimezone.ReaderTag = '" + Replace(ReaderTag, "'", "''") + "'"
        Dim arrData As New ArrayList
        Dim arrDaysSuffix(7) As String
        Dim strCmd As String = Nothing
        Dim strUnitNo As String = ReaderUnitNo

        Dim db As New clsDatabase
        db.DBServer = DBPath

        Try
            If Not db.ExecuteSQLQuery(DevSetSQL, arrData) Then
                MsgBox("Unable to retrieve timezone from database.", MsgBoxStyle.Exclamation, "WELBETRA Client")
                LOG.WriteErrLog(ERROR_MSG, "frmDeviceSettings - SendPINDisableTZ(ReaderUnitNo, PINDisTZ, ReaderTag) : Failed to retrieve info from ReaderTimezone table <" + DevSetSQL + ">")
                Exit Try
            End If

            If arrData.Count > 0 Then
                Dim TZItem() As String = Split(arrData(0), "|")
                arrDaysSuffix(0) = TZItem(0)
                arrDaysSuffix(1) = TZItem(1)
                arrDaysSuffix(2) = TZItem(2)
                arrDaysSuffix(3) = TZItem(3)
                arrDaysSuffix(4) = TZItem(4)
                arrDaysSuffix(5) = TZItem(5)
                arrDaysSuffix(6) = TZItem(6)
                arrDaysSuffix(7) = TZItem(7)
                For i As Integer = 0 To 7
                    DevSetSQL = "SELECT Timer.StartTime01, Timer.EndTime01 FROM Timer INNER JOIN ReaderTimer ON " + _
                                      "Timer.TimerTag = ReaderTimer.TimerTag WHERE " + _
                                      "ReaderTimer.TimerTag ='" + Replace(arrDaysSuffix(i), "'", "''") + "' AND ReaderTimer.ReaderTag = '" + _
                                      Replace(ReaderTag, "'", "''") + "'"
                    arrData.Clear()
                    ' Padding is repeated on every pass and gives the same three-digit unit number
                    ' each time.
                    If ReaderUnitNo.Length < 3 Then
                        strUnitNo = ReaderUnitNo.PadLeft(3, "0")
                    End If
                    strCmd = QueuePrioMed & "," & strUnitNo & "TPZ"
                    If Not db.ExecuteSQLQuery(DevSetSQL, arrData) Then
                        MsgBox("Unable to retrieve set timer from database.", MsgBoxStyle.Exclamation, "WELBETRA Client")
                        LOG.WriteErrLog(ERROR_MSG, "frmDeviceSettings - SendPINDisableTZ(ReaderUnitNo, PINDisTZ, ReaderTag) : Failed to retrieve info from ReaderTimer table <" + DevSetSQL + ">")
                        Exit Try
                    End If
                    If arrData.Count > 0 Then
                        Dim TimerItem() As String = Split(arrData(0), "|")
                        ' "{0:0}" writes the day number with no padding, so days appear as "1"
                        ' through "8".
                        strCmd = strCmd & String.Format("{0:0}", i + 1) & TimerItem(0) & TimerItem(1)
                        SendCmd(strCmd)
                    End If

                    Windows.Forms.Application.DoEvents()
                Next
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ERROR_MSG, "frmDeviceSettings - SendPINDisableTZ(ReaderUnitNo, PINDisTZ, ReaderTag) : " + ex.Message)
        Finally
            ' Runs on every exit path, including Exit Try after a failed query and a caught
            ' exception.
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Sends the CUE command with the AutoLR value, then one TUZ command per day from the timers of
    ''' the given timezone for this reader.
    ''' </summary>
    Private Sub SendAutoTZLR(ByVal ReaderUnitNo As String, ByVal LRTZ As String, ByVal AutoLR As String, ByVal ReaderTag As String)
        Dim DevSetSQL = "SELECT Timezone.MonTmr, Timezone.TueTmr, Timezone.WedTmr, Timezone.ThuTmr, Timezone.FriTmr, Timezone.SatTmr, Timezone.SunTmr, Timezone.HolTmr" + _
                       " FROM ReaderTimezone INNER JOIN Timezone ON ReaderTimezone.TZTag = Timezone.TZTag WHERE ReaderTimezone.TZTag = '" + Replace(LRTZ, "'", "''") + _
                       "' AND ReaderTimezone.ReaderTag = '" + Replace(ReaderTag, "'", "''") + "'"
        Dim arrData As New ArrayList
        Dim strCmd As String = Nothing
        Dim arrDaysSuffix(7) As String
        Dim strUnitNo As String = ReaderUnitNo

        Dim db As New clsDatabase
        db.DBServer = DBPath
        Try

            If Not db.ExecuteSQLQuery(DevSetSQL, arrData) Then
                MsgBox("Unable to load timezone!", MsgBoxStyle.Exclamation, "WELBETRA Client")
                LOG.WriteErrLog(ERROR_MSG, "frmDeviceSettings -  SendAutoTZLR(ReaderUnitNo, LRTZ, AutoLR, ReaderTag) : Failed to retrieve info from ReaderTimezone table <" + DevSetSQL + ">")
                Exit Try
            End If
            If ReaderUnitNo.Length < 3 Then
                strUnitNo = ReaderUnitNo.PadLeft(3, "0")
            End If
            strCmd = QueuePrioMed & "," & strUnitNo & "CUE" & AutoLR

            ' As with PET, CUE goes out once the timezone query succeeds, whether or not it
            ' returned a row.
            SendCmd(strCmd)
            If arrData.Count > 0 Then
                Dim TZItem() As String = Split(arrData(0), "|")
                arrDaysSuffix(0) = TZItem(0)
                arrDaysSuffix(1) = TZItem(1)
                arrDaysSuffix(2) = TZItem(2)
                arrDaysSuffix(3) = TZItem(3)
                arrDaysSuffix(4) = TZItem(4)
                arrDaysSuffix(5) = TZItem(5)
                arrDaysSuffix(6) = TZItem(6)
                arrDaysSuffix(7) = TZItem(7)
                For i As Integer = 0 To 7
                    DevSetSQL = "SELECT Timer.StartTime01, Timer.EndTime01 FROM Timer INNER JOIN ReaderTimer ON " + _
                                            "Timer.TimerTag = ReaderTimer.TimerTag WHERE " + _
                                            "ReaderTimer.TimerTag ='" + Replace(arrDaysSuffix(i), "'", "''") + "' AND ReaderTimer.ReaderTag = '" + _
                                            Replace(ReaderTag, "'", "''") + "'"
                    arrData.Clear()
                    strCmd = QueuePrioMed & "," & strUnitNo & "TUZ"
                    If Not db.ExecuteSQLQuery(DevSetSQL, arrData) Then
                        MsgBox("Unable to retrieve set timer from database.", MsgBoxStyle.Exclamation, "WELBETRA Client")
                        LOG.WriteErrLog(ERROR_MSG, "frmDeviceSettings -  SendAutoTZLR(ReaderUnitNo, LRTZ, AutoLR, ReaderTag) : Failed to retrieve info from Timer table <" + DevSetSQL + ">")
                        Exit Try
                    End If
                    If arrData.Count > 0 Then
                        Dim TimerItem() As String = Split(arrData(0), "|")
                        ' In Visual Basic + binds tighter than &, so i + 1 is added before
                        ' concatenation: i = 2 appends "3", not "21".
                        strCmd = strCmd & i + 1 & TimerItem(0) & TimerItem(1)
                        SendCmd(strCmd)
                    End If

                    Windows.Forms.Application.DoEvents()
                Next
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ERROR_MSG, "frmDeviceSettings - SendAutoTZLR(ReaderUnitNo, LRTZ, AutoLR, ReaderTag) : " + ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Sends a single SKP command; the unit-number parameter itself is padded in place instead of a
    ''' copy.
    ''' </summary>
    Private Sub SendKeypadType(ByVal ReaderUnitNo As String, ByVal KeypadType As String)
        Dim strCmd As String
        Try
            If ReaderUnitNo.Length < 3 Then
                ReaderUnitNo = ReaderUnitNo.PadLeft(3, "0")
            End If
            strCmd = QueuePrioMed & "," & ReaderUnitNo & "SKP" & KeypadType
            SendCmd(strCmd)
        Catch ex As Exception
            LOG.WriteErrLog(ERROR_MSG, "frmDeviceSettings - SendKeypadType(ReaderUnitNo, KeypadType) : " + ex.Message)
        End Try
    End Sub


    Private Sub SendEvent(ByVal ReaderUnitNo As String, ByVal EventType As String, ByVal EventDuration As String)
        Try
            Dim strCmd As String = Nothing
            Dim strUnitNo As String = ReaderUnitNo
            ' A type of "00" or "0" is sent as "99", so type "0" with duration "05" gives the
            ' payload "9905".
            If EventType = "00" Or EventType = "0" Then
                EventType = "99"
            End If
            If ReaderUnitNo.Length < 3 Then
                strUnitNo = ReaderUnitNo.PadLeft(3, "0")
            End If


            strCmd = QueuePrioMed & "," & strUnitNo & "CEO" & EventType & EventDuration
            SendCmd(strCmd)
        Catch ex As Exception
            LOG.WriteErrLog(ERROR_MSG, "frmDeviceSettings - SendEvent(ReaderUnitNo, EventType, EventDuration) : " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sends a TDL command with OpenTime appended exactly as passed, with no formatting or range
    ''' check here.
    ''' </summary>
    Private Sub SendDoorOpenTime(ByVal OpenTime As String, ByVal ReaderUnitNo As String)
        Try
            Dim strCmd As String
            Dim strUnitNo As String = ReaderUnitNo
            If ReaderUnitNo.Length < 3 Then
                strUnitNo = ReaderUnitNo.PadLeft(3, "0")
            End If
            strCmd = QueuePrioMed & "," & strUnitNo & "TDL" & OpenTime
            SendCmd(strCmd)
        Catch ex As Exception
            LOG.WriteErrLog(ERROR_MSG, "frmDeviceSettings - SendDoorOpenTime(OpenTime, ReaderUnitNo) : " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sends one LFS command for each floor selection set linked to the lift, in the order the rows
    ''' are returned.
    ''' </summary>
    Private Sub SendLiftFloorSelection(ByVal ReaderTag As String, ByVal ReaderUnitNo As String)
        Dim strSQL = "SELECT LiftFlrSelection.LiftSelSetNo, FlrSelection.Flr01, FlrSelection.Flr02 " + _
                     "FROM LiftFlrSelection INNER JOIN FlrSelection ON LiftFlrSelection.FlrSelTag = FlrSelection.FlrSelTag WHERE LiftTag = '" + Replace(ReaderTag, "'", "''") + "'"
        Dim arrData As New ArrayList
        Dim strUnitNo As String = ReaderUnitNo

        Dim db As New clsDatabase
        db.DBServer = DBPath

        Try
            If Not db.ExecuteSQLQuery(strSQL, arrData) Then
                MsgBox("Unable to retrieve lift floor selection from database.", MsgBoxStyle.OkOnly, "WELBETRA Client")
                LOG.WriteErrLog(ERROR_MSG, "frmDeviceSettings - SendLiftFloorSelection(ReaderTag, ReaderUnitNo) : Failed to retrieve info from LiftFlrSelection table <" + strSQL + ">")
                Exit Try
            End If
            If ReaderUnitNo.Length < 3 Then
                strUnitNo = ReaderUnitNo.PadLeft(3, "0")
            End If

            If arrData.Count > 0 Then
                For i As Integer = 0 To arrData.Count - 1
                    Dim strFlr1 As String
                    Dim strFlr2 As String
                    Dim TZItem() As String = Split(arrData(i), "|")
                    ' When arrModule contains "Demo", the first floor field becomes the trimmed
                    ' first two characters of Flr02 followed by thirty zeros, and the second field
                    ' becomes 32 zeros; otherwise Flr01 and Flr02 are sent as stored.
                    If arrModule.IndexOf("Demo") >= 0 Then
                        strFlr1 = Mid(TZItem(2), 1, 2).Trim & "000000000000000000000000000000"
                        strFlr2 = "00000000000000000000000000000000"
                    Else
                        strFlr1 = TZItem(1)
                        strFlr2 = TZItem(2)
                    End If
                    ' The payload is the set number followed directly by the two floor fields,
                    ' with no separators.
                    Dim strCmd = QueuePrioMed & "," & strUnitNo & "LFS" & TZItem(0) & strFlr1 & strFlr2
                    SendCmd(strCmd)
                Next
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ERROR_MSG, "frmDeviceSettings - SendLiftFloorSelection(ReaderTag, ReaderUnitNo) : " + ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Sends one LFZ command per floor zone of the lift, turning each day's floor selection tag
    ''' into that lift's two-digit selection set number.
    ''' </summary>
    Private Sub SendLiftFloorZone(ByVal ReaderTag As String, ByVal ReaderUnitNo As String)
        Dim DevSetSQL = "SELECT LiftFlrZone.LiftZoneSetNo, FlrZone.MonFlrZone, FlrZone.TueFlrZone, FlrZone.WedFlrZone, FlrZone.ThuFlrZone," + _
                        " FlrZone.FriFlrZone, FlrZone.SatFlrZone, FlrZone.SunFlrZone, FlrZone.HolFlrZone" + _
                        " FROM LiftFlrZone INNER JOIN FlrZone ON LiftFlrZone.FlrZoneTag = FlrZone.FlrZoneTag WHERE LiftTag =  '" + Replace(ReaderTag, "'", "''") + "'"
        Dim arrData As New ArrayList
        Dim arrDaysSuffix(7) As String
        Dim strUnitNo As String = ReaderUnitNo
        Dim strZoneSetNo As String

        Dim db As New clsDatabase
        db.DBServer = DBPath

        Try
            If Not db.ExecuteSQLQuery(DevSetSQL, arrData) Then
                MsgBox("Unable to retrieve lift floor zone from database.", MsgBoxStyle.OkOnly, "WELBETRA Client")
                LOG.WriteErrLog(ERROR_MSG, "frmDeviceSettings - SendLiftFloorZone(ReaderTag, ReaderUnitNo) : Failed to retrieve info from LiftFlrZone table <" + DevSetSQL + ">")
                Exit Try
            End If
            If ReaderUnitNo.Length < 3 Then
                strUnitNo = ReaderUnitNo.PadLeft(3, "0")
            End If

            If arrData.Count > 0 Then
                For i As Integer = 0 To arrData.Count - 1
                    ' Each zone starts a fresh command, so payloads from earlier zones are never
                    ' carried over.
                    Dim strCmd As String = QueuePrioMed & "," & strUnitNo & "LFZ"
                    Dim TZItem() As String = Split(arrData(i), "|")
                    strZoneSetNo = TZItem(0)
                    ' TZItem(0) is the zone set number; TZItem(1) to TZItem(8) are the floor
                    ' selection tags for Monday to Sunday and then holiday.
                    arrDaysSuffix(0) = TZItem(1)
                    arrDaysSuffix(1) = TZItem(2)
                    arrDaysSuffix(2) = TZItem(3)
                    arrDaysSuffix(3) = TZItem(4)
                    arrDaysSuffix(4) = TZItem(5)
                    arrDaysSuffix(5) = TZItem(6)
                    arrDaysSuffix(6) = TZItem(7)
                    arrDaysSuffix(7) = TZItem(8)

                    ' Zones numbered above MaxLFZSetno are skipped without sending anything, and
                    ' their day lookups never run.
                    If strZoneSetNo > MaxLFZSetno Then
                        Continue For
                    End If

                    strCmd = strCmd & strZoneSetNo

                    For j As Integer = 0 To 7
                        ' Looks up the selection set number that this lift uses for the day's
                        ' floor selection tag.
                        DevSetSQL = "SELECT LiftSelSetNo FROM LiftFlrSelection WHERE FlrSelTag = '" + Replace(arrDaysSuffix(j), "'", "''") + "' AND LiftTag = '" + Replace(ReaderTag, "'", "''") + "'"
                        Dim FlrData As New ArrayList
                        ' A failed lookup leaves the whole method, so this zone and all later
                        ' zones go unsent.
                        If Not db.ExecuteSQLQuery(DevSetSQL, FlrData) Then
                            MsgBox("Unable to retrieve lift floor selection set from database.", MsgBoxStyle.OkOnly, "WELBETRA Client")
                            LOG.WriteErrLog(ERROR_MSG, "frmDeviceSettings - SendLiftFloorZone(ReaderTag, ReaderUnitNo) : Failed to retrieve info from LiftFlrSelection table <" + DevSetSQL + ">")
                            Exit Try
                        End If
                        ' A day with no matching selection adds nothing, so the command gets
                        ' shorter and the later days move left in the payload.
                        If FlrData.Count > 0 Then
                            Dim TZItem2() As String = Split(FlrData(0), "|")
                            ' Pads the set number to two digits, so "3" becomes "03"; zone "01"
                            ' with all eight days on set 3 gives "LFZ01" followed by "03" eight
                            ' times. CInt throws on non-numeric text, which the Catch below logs.
                            strCmd = strCmd & String.Format("{0:00}", CInt(TZItem2(0).Trim))
                        End If
                    Next
                    ' One command is sent per zone, only after all eight days have been appended.
                    SendCmd(strCmd)
                    Windows.Forms.Application.DoEvents()
                Next
            End If

        Catch ex As Exception
            LOG.WriteErrLog(ERROR_MSG, "frmDeviceSettings - SendLiftFloorZone(ReaderTag, ReaderUnitNo) : " + ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Takes the unit number from the form's text box instead of a parameter, queues ATX, then
    ''' writes an audit entry tagged with the device tag text.
    ''' </summary>
    Private Sub ClearAllTransaction()
        Dim strCmd As String
        Dim strUnitNo As String = Trim(txtDevSet_Param_UnitNo.Text)
        If strUnitNo.Length < 3 Then
            strUnitNo = strUnitNo.PadLeft(3, "0")
        End If
        strCmd = QueuePrioMed & "," & strUnitNo & "ATX"
        SendCmd(strCmd)
        AuditTrail("Device < " + txtDevSet_Param_Tag.Text.Trim + " >", "Device Parameter", "Clear Transaction")
    End Sub

    ''' <summary>
    ''' Takes the unit number from the form's text box, queues SCS, then writes an audit entry for
    ''' the cold start.
    ''' </summary>
    Private Sub ColdStartController()
        Dim strCmd As String
        Dim strUnitNo As String = Trim(txtDevSet_Param_UnitNo.Text)
        If strUnitNo.Length < 3 Then
            strUnitNo = strUnitNo.PadLeft(3, "0")
        End If
        strCmd = QueuePrioMed & "," & strUnitNo & "SCS"
        SendCmd(strCmd)
        AuditTrail("Device <" + txtDevSet_Param_Tag.Text.Trim + ">", "Device Parameter", "Cold Start")
    End Sub

#End Region

#Region "Checking data has been changed"
    ''' <summary>
    ''' Returns True when any of the six tracked reader-information fields is flagged in
    ''' RdrInfoChanged; OrElse stops at the first flag that is set.
    ''' </summary>
    Private Function ReaderInfoChanged() As Boolean
        ' Reader Information Tab 
        If RdrInfoChanged(ReaderInfoTabChange.ReaderName) = True OrElse RdrInfoChanged(ReaderInfoTabChange.Status) = True OrElse _
           RdrInfoChanged(ReaderInfoTabChange.DevConfig) = True OrElse RdrInfoChanged(ReaderInfoTabChange.Comment) = True OrElse _
           RdrInfoChanged(ReaderInfoTabChange.ControllerType) = True OrElse RdrInfoChanged(ReaderInfoTabChange.DoorNo) = True Then
            Return True
        Else : Return False
        End If

    End Function
#End Region

#Region "Finding the Timezone"

    ''' <summary>
    ''' Maps a type code to one of three combo boxes and returns the item's position there.
    ''' </summary>
    Private Function GetItemIndex(ByVal TypeOfItem As Integer, ByVal Item As String) As Integer
        Dim ItemIndex As Integer = 0
        Select Case TypeOfItem
            Case 8
                ' IndexOf returns -1 when the item is not in the list, while a type code other
                ' than 8, 10 or 24 leaves the result at 0.
                ItemIndex = cboDevSet_Param_LRTZ.Items.IndexOf(Item)
            Case 10
                ItemIndex = cboDevSet_Param_PDTZ.Items.IndexOf(Item)
            Case 24
                ItemIndex = cmbPushBtnTZ.Items.IndexOf(Item)
        End Select
        GetItemIndex = ItemIndex
    End Function
    ''' <summary>
    ''' Handles only type code 24 (the push-button timezone combo); every other code returns 0.
    ''' </summary>
    Private Function GetPBItemIndex(ByVal TypeOfItem As Integer, ByVal Item As String) As Integer
        Dim ItemIndex As Integer = 0
        Select Case TypeOfItem
            Case 24
                ItemIndex = cmbPushBtnTZ.Items.IndexOf(Item)
        End Select
        GetPBItemIndex = ItemIndex
    End Function
#End Region

#Region "Controller Type"
    ''' <summary>
    ''' Turns a hexadecimal controller code into its model label.
    ''' </summary>
    Private Function GetControllerTypeTag(ByVal ControllerType As String) As String
        Dim ControllerTypeTag As String = Nothing
        ' Parses the text as base 16, so "0A" becomes 10, which is stored back in the string
        ' parameter and then compared with the numeric cases. Text that is not valid hex throws,
        ' and nothing here catches it.
        ControllerType = Convert.ToInt32(ControllerType, 16)
        Select Case ControllerType
            Case 1
                ControllerTypeTag = "DAC 100"
            Case 2
                ControllerTypeTag = "DAC 200"
            Case 3
                ControllerTypeTag = "CPA 300"
            Case 4
                ControllerTypeTag = "LAC 500"
            Case 5
                ControllerTypeTag = "DAC 270"
            Case 6
                ControllerTypeTag = "CPA 370"
            Case 7
                ControllerTypeTag = "LAC 570"
            Case 8
                ControllerTypeTag = "IPD-1200"
            Case 9
                ControllerTypeTag = "IPC-1300"
            Case 10
                ControllerTypeTag = "IPL-1500"
        End Select
        ' Codes outside 1 to 10 match no case and return Nothing.
        Return ControllerTypeTag
    End Function

#End Region

End Class
