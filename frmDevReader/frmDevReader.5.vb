' Builds reader configuration commands and passes each one to SendCmd. Every command has the same
' shape: QueuePrioMed, a comma, a unit number padded to at least three digits, a three-letter code
' and a payload. Some methods format the values they are given directly. Others query the database
' through SQL.ExecuteSQLQuery, split each returned row on "|" and send one command per row or per
' day. The timezone, PIN-disable and auto-lock-release methods need ReaderTimer rows for the same
' reader, because they look up timer set numbers or times by TimerTag together with ReaderTag.
' Most methods catch exceptions and log them through LOG. A database failure also shows a message
' box and ends the method, and commands already sent stay sent.
Imports clsDB.clsDatabase
Imports clsLogs.clsLogs
Imports Microsoft.VisualBasic.FileIO
Imports System.Runtime.InteropServices
Imports System.Threading
Partial Public Class frmDevReader
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Sends the reader's clock setting as TDT followed by one weekday digit and a twelve-digit
    ''' yyMMddHHmmss stamp, 13 characters in all.
    ''' </summary>
    Private Sub SendDateTime(ByVal ReaderUnitNo As String)
        Dim Returncmd As String
        Dim DayTime As String

        Try
            Returncmd = Nothing
            DayTime = Nothing
            ' With FirstDayOfWeek.Monday, Weekday returns 1 for Monday through 7 for Sunday, so
            ' the first payload character is always a single digit.
            DayTime = Weekday(Now, FirstDayOfWeek.Monday).ToString & DateTime.Now.ToString("yyMMddHHmmss")
            ' Pads short unit numbers with leading zeros, so "7" becomes "007"; numbers of three
            ' or more characters pass through unchanged. Every method below repeats this step.
            If ReaderUnitNo.Length < 3 Then ReaderUnitNo = ReaderUnitNo.PadLeft(3, "0")
            Returncmd = QueuePrioMed & "," & ReaderUnitNo & "TDT" & DayTime
            SendCmd(Returncmd)

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.WriteLog, "frmDevReader - SendDateTime : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sends the reader's timers: one TTX command first, then one TTM command per ReaderTimer row
    ''' joined to its Timer. When the reader has no timer rows, nothing is sent, not even TTX.
    ''' </summary>
    Private Sub SendTimer(ByVal ReaderTag As String, ByVal ReaderUnitNo As String)
        Dim StrSQL As String
        Dim arrList As ArrayList
        Dim Returncmd As String
        Dim strSplit() As String

        Try
            ' Doubling single quotes keeps a tag containing an apostrophe inside the SQL string
            ' literal.
            StrSQL = "SELECT ReaderTimer.RdrTmrSetNo, Timer.StartTime01, Timer.EndTime01, Timer.StartTime02, Timer.EndTime02 FROM ReaderTimer INNER JOIN Timer ON ReaderTimer.TimerTag = Timer.TimerTag WHERE ReaderTimer.ReaderTag = '" & Replace(ReaderTag, "'", "''") & "'"
            arrList = New ArrayList

            If ReaderUnitNo.Length < 3 Then ReaderUnitNo = ReaderUnitNo.PadLeft(3, "0")
            Returncmd = QueuePrioMed & "," & ReaderUnitNo & "TTX"

            ' On query failure the method stops before any command is sent.
            If Not SQL.ExecuteSQLQuery(StrSQL, arrList) Then
                MsgBox("Unable to retrieve timers from database.", MsgBoxStyle.OkOnly)
                LOG.WriteErrLog(ErrorLog.WriteLog, "frmDevReader - SendTimer : Failed to retrieve info from ReaderTimer table <" & StrSQL & ">")
                Exit Sub
            End If

            ' TTX goes out only when rows exist, and always ahead of the first TTM.
            If arrList.Count > 0 Then
                SendCmd(Returncmd)

                For ix As Integer = 0 To arrList.Count - 1
                    strSplit = Split(arrList.Item(ix), "|")
                    ' The set number, StartTime01, EndTime01, StartTime02 and EndTime02 are
                    ' concatenated with no separators, so each field's width is whatever the
                    ' database holds. A row with fewer than five fields throws into the Catch,
                    ' leaving earlier rows sent and later ones unsent.
                    Returncmd = QueuePrioMed & "," & ReaderUnitNo & "TTM" & strSplit(0) & strSplit(1) & strSplit(2) & strSplit(3) & strSplit(4)
                    SendCmd(Returncmd)
                Next
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.WriteLog, "frmDevReader - SendTimer : " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' For each timezone assigned to the reader, sends TTN, the set number, then the reader's
    ''' two-digit timer set number for each of eight day slots: Monday to Sunday, then holiday.
    ''' </summary>
    Private Sub SendTimezone(ByVal ReaderTag As String, ByVal ReaderUnitNo As String)
        Dim StrSQL, StrCmd, SetNo As String
        Dim arrList, ResultList As ArrayList
        Dim i, ix As Integer
        Dim TimerTag(), strSplit(), strRdrSplit() As String

        Try
            StrSQL = "SELECT ReaderTimezone.SetNo, Timezone.MonTmr, Timezone.TueTmr, Timezone.WedTmr, Timezone.ThuTmr, Timezone.FriTmr, " & _
                     "Timezone.SatTmr, Timezone.SunTmr, Timezone.HolTmr FROM ReaderTimezone INNER JOIN Timezone ON ReaderTimezone.TZTag = Timezone.TZTag " & _
                     "WHERE ReaderTimezone.ReaderTag = '" & Replace(ReaderTag, "'", "''") & "'"
            arrList = New ArrayList
            ' ReDim with upper bound 7 gives eight slots, indexes 0 to 7, one per day column
            ' selected above.
            ReDim TimerTag(7)
            StrCmd = ""
            If Not SQL.ExecuteSQLQuery(StrSQL, arrList) Then
                MsgBox("Unable to retrieve time zone from database.", MsgBoxStyle.OkOnly)
                LOG.WriteErrLog(ErrorLog.WriteLog, "frmDevReader - SendTimezone : Failed to retrieve info from ReaderTimezone table <" & StrSQL & ">")
                Exit Sub
            End If

            If arrList.Count > 0 Then

                For ix = 0 To arrList.Count - 1
                    ' StrCmd is rebuilt at the start of every row, so each timezone yields its own
                    ' command.
                    If ReaderUnitNo.Length < 3 Then ReaderUnitNo = ReaderUnitNo.PadLeft(3, "0")
                    StrCmd = QueuePrioMed & "," & ReaderUnitNo & "TTN"
                    strSplit = Split(arrList.Item(ix), "|")
                    SetNo = strSplit(0)
                    TimerTag(0) = strSplit(1)
                    TimerTag(1) = strSplit(2)
                    TimerTag(2) = strSplit(3)
                    TimerTag(3) = strSplit(4)
                    TimerTag(4) = strSplit(5)
                    TimerTag(5) = strSplit(6)
                    TimerTag(6) = strSplit(7)
                    TimerTag(7) = strSplit(8)
                    StrCmd = StrCmd & SetNo

                    ' Each day's TimerTag is looked up in ReaderTimer for this same reader, to
                    ' turn the tag into the set number the reader knows.
                    For i = 0 To 7
                        StrSQL = "SELECT RdrTmrSetNo FROM ReaderTimer WHERE TimerTag = '" & Replace(TimerTag(i), "'", "''") & "' AND ReaderTag = '" & Replace(ReaderTag, "'", "''") & "'"
                        ResultList = New ArrayList
                        If Not SQL.ExecuteSQLQuery(StrSQL, ResultList) Then
                            MsgBox("Unable to retrieve timer from database.", MsgBoxStyle.OkOnly)
                            LOG.WriteErrLog(ErrorLog.WriteLog, "frmDevReader - SendTimezone : Failed to retrieve info from ReaderTimer table <" & StrSQL & ">")
                            ' Exiting here skips the remaining timezones, but commands for earlier
                            ' rows have already been sent.
                            Exit Sub
                        End If
                        ' When the day's timer has no ReaderTimer row for this reader, nothing is
                        ' appended for that day.
                        If ResultList.Count > 0 Then
                            strRdrSplit = Split(ResultList.Item(0), "|")
                            ' Formats the set number as two digits, so "3" becomes "03". A
                            ' non-numeric value makes CInt throw, which is logged by the Catch.
                            StrCmd = StrCmd & String.Format("{0:00}", CInt(strRdrSplit(0).Trim))
                        End If
                    Next
                    SendCmd(StrCmd)
                Next
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.WriteLog, "frmDevReader - SendTimezone : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sends TDL with the door-open time exactly as passed in; no padding or validation is applied.
    ''' </summary>
    Private Sub SendDoorOpenTime(ByVal DoorOpenTime As String, ByVal ReaderUnitNo As String)
        Dim Returncmd As String

        Try
            If ReaderUnitNo.Length < 3 Then ReaderUnitNo = ReaderUnitNo.PadLeft(3, "0")
            Returncmd = QueuePrioMed & "," & ReaderUnitNo & "TDL" & DoorOpenTime
            SendCmd(Returncmd)
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.WriteLog, "frmDevReader - SendLockReleaseTime : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sends the lock release time. The code depends on the reader type currently selected in
    ''' cboDevRdr_RdrType, not on a parameter.
    ''' </summary>
    Private Sub SendLockReleaseTime(ByVal LockRelTime As String, ByVal ReaderUnitNo As String)
        Dim Returncmd As String

        Try
            If ReaderUnitNo.Length < 3 Then ReaderUnitNo = ReaderUnitNo.PadLeft(3, "0")
            ' A reader type that maps to "Lift" gets the LRT code; every other type gets TLT.
            If sReaderType(cboDevRdr_RdrType.SelectedItem) = "Lift" Then
                Returncmd = QueuePrioMed & "," & ReaderUnitNo & "LRT" & LockRelTime
            Else
                Returncmd = QueuePrioMed & "," & ReaderUnitNo & "TLT" & LockRelTime
            End If
            SendCmd(Returncmd)
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.WriteLog, "frmDevReader - SendLockReleaseTime : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sends CAU with the APB value unchanged as the payload.
    ''' </summary>
    Private Sub SendAPBEnable(ByVal ReaderUnitNo As String, ByVal APB As String)
        Dim Returncmd As String

        Try
            If ReaderUnitNo.Length < 3 Then ReaderUnitNo = ReaderUnitNo.PadLeft(3, "0")
            Returncmd = QueuePrioMed & "," & ReaderUnitNo & "CAU" & APB
            SendCmd(Returncmd)
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.WriteLog, "frmDevReader - SendAPBEnable : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sends CDX with the DoorSensor value unchanged as the payload.
    ''' </summary>
    Private Sub SendDisableDoorSensor(ByVal ReaderUnitNo As String, ByVal DoorSensor As String)
        Dim Returncmd As String

        Try
            If ReaderUnitNo.Length < 3 Then ReaderUnitNo = ReaderUnitNo.PadLeft(3, "0")
            Returncmd = QueuePrioMed & "," & ReaderUnitNo & "CDX" & DoorSensor
            SendCmd(Returncmd)
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.WriteLog, "frmDevReader - SendDisableDoorSensor : " & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Sends CCX with the CardDB value, then User right-aligned in a 25-character field.
    ''' </summary>
    Private Sub SendDisableCardDB(ByVal ReaderUnitNo As String, ByVal CardDB As String)
        Dim Returncmd, Str As String
        Dim i As Integer

        Try
            Str = ""
            ' The loop runs 25 - User.Length times. A five-character User gets 20 spaces, making
            ' 25 characters. A User of 25 or more characters gets no spaces.
            For i = 0 To 24 - User.Length
                Str = Str & " "
            Next
            If ReaderUnitNo.Length < 3 Then ReaderUnitNo = ReaderUnitNo.PadLeft(3, "0")
            Returncmd = QueuePrioMed & "," & ReaderUnitNo & "CCX" & CardDB & Str & User
            SendCmd(Returncmd)
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.WriteLog, "frmDevReader - SendDisableCardDB : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sends CPE with the CardPIN value unchanged as the payload.
    ''' </summary>
    Private Sub SendCardPIN(ByVal ReaderUnitNo As String, ByVal CardPIN As String)
        Dim Returncmd As String

        Try
            If ReaderUnitNo.Length < 3 Then ReaderUnitNo = ReaderUnitNo.PadLeft(3, "0")
            Returncmd = QueuePrioMed & "," & ReaderUnitNo & "CPE" & CardPIN
            SendCmd(Returncmd)
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.WriteLog, "frmDevReader - SendCardPIN : " & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Looks up the timezone PINDisTZ for this reader and takes its eight day timers from the first
    ''' row only. It then sends one TPZ command per day whose timer is linked to the reader,
    ''' carrying that timer's first start and end time.
    ''' </summary>
    Private Sub SendPINDisableTZ(ByVal ReaderTag As String, ByVal ReaderUnitNo As String, ByVal PINDisTZ As String)

        Dim Returncmd As String
        Dim arrList As ArrayList
        Dim Tag() As String
        Dim StrSQL As String
        Dim i As Integer
        Dim arrTmr() As String
        Try

            StrSQL = "SELECT Timezone.MonTmr, Timezone.TueTmr, Timezone.WedTmr, Timezone.ThuTmr, Timezone.FriTmr, Timezone.SatTmr, " &
                       "Timezone.SunTmr, Timezone.HolTmr FROM ReaderTimezone INNER JOIN Timezone ON ReaderTimezone.TZTag = Timezone.TZTag " &
                       "WHERE ReaderTimezone.TZTag = '" & Replace(PINDisTZ, "'", "''") & "' AND ReaderTimezone.ReaderTag = '" & Replace(ReaderTag, "'", "''") & "'"
            arrList = New ArrayList
            ' Eight slots, indexes 0 to 7, one per day column from the query.
            ReDim Tag(7)
            Returncmd = Nothing
            If Not SQL.ExecuteSQLQuery(StrSQL, arrList) Then
                MsgBox("Unable to retrieve timezone from database.", MsgBoxStyle.OkOnly)
                LOG.WriteErrLog(ErrorLog.WriteLog, "frmDevReader - SendPINNDisable : Failed to retrieve info from ReaderTimezone table <" & StrSQL & ">")
                Exit Sub
            End If

            If arrList.Count > 0 Then
                ' Only the first matching timezone row is used; any further rows are ignored.
                arrTmr = Split(arrList.Item(0), "|")
                Tag(0) = arrTmr(0)
                Tag(1) = arrTmr(1)
                Tag(2) = arrTmr(2)
                Tag(3) = arrTmr(3)
                Tag(4) = arrTmr(4)
                Tag(5) = arrTmr(5)
                Tag(6) = arrTmr(6)
                Tag(7) = arrTmr(7)

                If ReaderUnitNo.Length < 3 Then ReaderUnitNo = ReaderUnitNo.PadLeft(3, "0")

                For i = 0 To 7

                    StrSQL = "SELECT Timer.StartTime01, Timer.EndTime01 FROM Timer INNER JOIN ReaderTimer ON Timer.TimerTag = ReaderTimer.TimerTag" &
                                " WHERE ReaderTimer.TimerTag ='" & Replace(Tag(i), "'", "''") & "' AND ReaderTimer.ReaderTag = '" & Replace(ReaderTag, "'", "''") & "'"
                    ' arrList is reused for the per-day query. Tag already holds the copied timer
                    ' tags, so clearing the list loses nothing needed.
                    arrList.Clear()
                    ' The command prefix is rebuilt for every day, so a day with no timer leaves
                    ' no trace in the next command.
                    Returncmd = QueuePrioMed & "," & ReaderUnitNo & "TPZ"

                    If Not SQL.ExecuteSQLQuery(StrSQL, arrList) Then
                        MsgBox("Unable to retrieve set timer from database.", MsgBoxStyle.OkOnly)
                        LOG.WriteErrLog(ErrorLog.WriteLog, "frmDevReader - SendPINDisableTZ : Failed to retrieve info from ReaderTimer table <" & StrSQL & ">")
                        Exit Sub
                    End If

                    If arrList.Count > 0 Then
                        arrTmr = Split(arrList.Item(0), "|")
                        ' The day number i + 1 runs from 1 to 8 and formats as a single digit. It
                        ' is followed directly by StartTime01 and EndTime01.
                        Returncmd = Returncmd & String.Format("{0:0}", i + 1) & arrTmr(0) & arrTmr(1)

                        SendCmd(Returncmd)
                    End If

                Next
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.WriteLog, "frmDevReader - SendPINDisableTZ : " & ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Sends the CUE auto lock-release flag. It then sends one TUZ command per day timer of
    ''' timezone LRTZ, mirroring SendPINDisableTZ.
    ''' </summary>
    Private Sub SendAutoTZLR(ByVal ReaderTag As String, ByVal ReaderUnitNo As String, ByVal LRTZ As String, ByVal AutoLR As String)
        Dim Returncmd As String
        Dim arrList As ArrayList
        Dim Tag() As String
        Dim StrSQL As String
        Dim i As Integer
        Dim arrTmr() As String

        Try
            StrSQL = "SELECT Timezone.MonTmr, Timezone.TueTmr, Timezone.WedTmr, Timezone.ThuTmr, Timezone.FriTmr, Timezone.SatTmr, " &
                        "Timezone.SunTmr, Timezone.HolTmr FROM ReaderTimezone INNER JOIN Timezone ON ReaderTimezone.TZTag = Timezone.TZTag " &
                        "WHERE ReaderTimezone.TZTag = '" & Replace(LRTZ, "'", "''") & "' AND ReaderTimezone.ReaderTag = '" & Replace(ReaderTag, "'", "''") & "'"
            arrList = New ArrayList
            Returncmd = Nothing
            ReDim Tag(7)

            ' A failed timezone query ends the method before CUE is sent.
            If Not SQL.ExecuteSQLQuery(StrSQL, arrList) Then
                MsgBox("Unable to load timezone!", MsgBoxStyle.Exclamation, FrmTitle)
                LOG.WriteErrLog(ErrorLog.WriteLog, "frmDevReader - SendAutoTZLR : Failed to retrieve info from ReaderTimezone table <" & StrSQL & ">")
                Exit Sub
            End If
            If ReaderUnitNo.Length < 3 Then ReaderUnitNo = ReaderUnitNo.PadLeft(3, "0")
            Returncmd = QueuePrioMed & "," & ReaderUnitNo & "CUE" & AutoLR
            ' CUE goes out after a successful query even when the timezone has no rows, so the
            ' flag is set without any TUZ commands following.
            SendCmd(Returncmd)
            If arrList.Count > 0 Then
                arrTmr = Split(arrList.Item(0), "|")
                Tag(0) = arrTmr(0)
                Tag(1) = arrTmr(1)
                Tag(2) = arrTmr(2)
                Tag(3) = arrTmr(3)
                Tag(4) = arrTmr(4)
                Tag(5) = arrTmr(5)
                Tag(6) = arrTmr(6)
                Tag(7) = arrTmr(7)
                ' Days whose timer has no ReaderTimer row for this reader are skipped, so fewer
                ' than eight TUZ commands can follow.
                For i = 0 To 7

                    StrSQL = "SELECT Timer.StartTime01, Timer.EndTime01 FROM Timer INNER JOIN ReaderTimer ON Timer.TimerTag = ReaderTimer.TimerTag" &
                                " WHERE ReaderTimer.TimerTag ='" & Replace(Tag(i), "'", "''") & "' AND ReaderTimer.ReaderTag = '" & Replace(ReaderTag, "'", "''") & "'"
                    arrList.Clear()
                    Returncmd = QueuePrioMed & "," & ReaderUnitNo & "TUZ"
                    If Not SQL.ExecuteSQLQuery(StrSQL, arrList) Then
                        MsgBox("Unable to retrieve set timer from database.", MsgBoxStyle.OkOnly)
                        LOG.WriteErrLog(ErrorLog.WriteLog, "frmDevReader - SendAutoTZLR : Failed to retrieve innfo from Timer table <" & StrSQL & ">")
                        Exit Sub
                    End If

                    If arrList.Count > 0 Then
                        arrTmr = Split(arrList.Item(0), "|")

                        ' Concatenating i + 1 gives the same single digit, 1 to 8, that
                        ' SendPINDisableTZ produces with a format string.
                        Returncmd = Returncmd & (i + 1) & arrTmr(0) & arrTmr(1)
                        SendCmd(Returncmd)
                    End If
                Next

            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.WriteLog, "frmDevReader - SendAutoTZLR : " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Sends SKP with the keypad type unchanged as the payload.
    ''' </summary>
    Private Sub SendKeypadType(ByVal ReaderUnitNo As String, ByVal KeypadType As String)
        Dim Returncmd As String

        Try
            If ReaderUnitNo.Length < 3 Then ReaderUnitNo = ReaderUnitNo.PadLeft(3, "0")
            Returncmd = QueuePrioMed & "," & ReaderUnitNo & "SKP" & KeypadType
            SendCmd(Returncmd)
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.WriteLog, "frmDevReader - SendKeypadType : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sends CEO with the event type followed by the event duration.
    ''' </summary>
    Private Sub SendEvent(ByVal ReaderUnitNo As String, ByVal EventType As String, ByVal EventDuration As String)
        Dim Returncmd As String

        Try
            Returncmd = Nothing
            ' Only the exact strings "00" and "0" are replaced with "99"; other representations of
            ' zero, such as "000", pass through unchanged.
            If EventType = "00" Or EventType = "0" Then
                EventType = "99"
            End If
            If ReaderUnitNo.Length < 3 Then ReaderUnitNo = ReaderUnitNo.PadLeft(3, "0")
            Returncmd = QueuePrioMed & "," & ReaderUnitNo & "CEO" & EventType & EventDuration
            SendCmd(Returncmd)

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.WriteLog, "frmDevReader - SendEvent : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sends CPA with set number 01 and the PIN code stored for set "01". This method has no Try
    ''' block, so an exception from the query or the split reaches the caller.
    ''' </summary>
    Private Sub SendDuressAlarmPIN(ByVal UnitNo As String)
        Dim StrSQL As String
        Dim Returncmd As String
        Dim arrList As ArrayList

        StrSQL = "SELECT PINCode FROM PIN_Codes Where PIN_SetNo = '01'"
        arrList = New ArrayList

        ' A query failure is logged and shown, and nothing is sent. An empty result also sends
        ' nothing.
        If Not SQL.ExecuteSQLQuery(StrSQL, arrList) Then
            MsgBox("Unable to retrieve PINCode from database.", MsgBoxStyle.OkOnly)
            LOG.WriteErrLog(ErrorLog.WriteLog, "frmDevReader - SendDuressAlarmPIN :Failed to retrieve PINCode From database.")
        ElseIf arrList.Count > 0 Then
            ' Only the first row's PINCode is used.
            Dim arrPIN() As String = Split(arrList.Item(0), "|")
            If UnitNo.Length < 3 Then UnitNo = UnitNo.PadLeft(3, "0")
            Returncmd = QueuePrioMed & "," & UnitNo & "CPA" & "01" & arrPIN(0) & ""
            SendCmd(Returncmd)
        End If

    End Sub


    ''' <summary>
    ''' For each floor selection set linked to the lift, sends LFS followed by the set number and
    ''' two floor fields.
    ''' </summary>
    Private Sub SendLiftFloorSelection(ByVal ReaderTag As String, ByVal ReaderUnitNo As String)
        Dim StrSQL, ByName, ByNumb As String
        Dim StrCmd As String
        Dim arrList As ArrayList
        Dim ix As Integer

        Try

            StrSQL = "SELECT LiftFlrSelection.LiftSelSetNo, FlrSelection.Flr01, FlrSelection.Flr02 FROM LiftFlrSelection INNER JOIN FlrSelection ON LiftFlrSelection.FlrSelTag = FlrSelection.FlrSelTag" &
                        " WHERE LiftTag = '" & Replace(ReaderTag, "'", "''") & "'"
            arrList = New ArrayList
            If Not SQL.ExecuteSQLQuery(StrSQL, arrList) Then
                MsgBox("Unable to retrieve lift floor selection from database.", MsgBoxStyle.OkOnly)
                LOG.WriteErrLog(ErrorLog.WriteLog, "frmDevReader - SendLiftFloorSelection  : Failed to retrieve info from LiftFlrSelection table <" & StrSQL & ">")
                Exit Sub
            End If

            ' Without rows no command is sent, and the unit number is not padded.
            If arrList.Count > 0 Then
                Dim strSplit() As String
                If ReaderUnitNo.Length < 3 Then ReaderUnitNo = ReaderUnitNo.PadLeft(3, "0")

                For ix = 0 To arrList.Count - 1
                    strSplit = Split(arrList.Item(ix), "|")

                    ' When arrModule contains "Demo", the stored floor values are replaced before
                    ' sending.
                    If arrModule.IndexOf("Demo") >= 0 Then
                        ' Takes up to the first eight characters of Flr02, trims them and appends
                        ' 24 zeros. With eight characters this gives 32 characters, matching the
                        ' 32 zeros used for the second field.
                        ByName = Mid(strSplit(2), 1, 8).Trim & "000000000000000000000000"
                        ByNumb = "00000000000000000000000000000000"
                    Else
                        ' Outside demo mode, Flr01 and Flr02 are sent exactly as stored.
                        ByName = strSplit(1)
                        ByNumb = strSplit(2)

                    End If
                    StrCmd = QueuePrioMed & "," & ReaderUnitNo & "LFS" & strSplit(0) & ByName & ByNumb
                    SendCmd(StrCmd)
                Next

            End If

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLog.WriteLog, "frmDevReader - SendLiftFloorSelection : " & ex.Message)
        End Try
    End Sub

End Class
