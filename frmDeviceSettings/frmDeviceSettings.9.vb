' Builds text commands for the readers ticked in clbDevSet_Dev_Rdr and passes each one to the
' SendCmd delegate, with one method for each kind of reader setting. Each method opens its own
' clsDatabase on DBPath and walks the checked items. Most methods filter each reader through
' CheckReaderModule or CheckCmdCorrect, then read the setting from the Reader table or a joined
' table, and always close the database in a Finally block. Every command is QueuePrioMed, a comma,
' the unit number zero-padded to at least three characters, a three-letter code and a data part.
' The methods share nothing but the form's own members, so they can be called in any order.
Option Strict Off
Option Explicit On

Imports frmReport.frmReport

Partial Public Class frmDeviceSettings
    Inherits System.Windows.Forms.Form

#Region "Control message"

    ''' <summary>
    ''' Sends a CCX command built from the CardDatabase column to each checked reader that
    ''' CheckReaderModule accepts, with the output of GenerateUserCmdData appended to it.
    ''' </summary>
    Private Sub SendDisableCardDB()
        Dim result As Integer = 0
        Dim DB As New clsDB.clsDatabase

        DB.DBServer = Me.DBPath
        Try
            Dim sSQLCmd As String
            Dim arrCardDB As ArrayList
            Dim UnitNo As String
            Dim AddCmd As String
            Dim UnitNoC As String
            Dim arrData() As String
            Dim RdrIndex As Integer

            ' When every item in the list is checked, result becomes 1 and the loop starts at
            ' index 1, so the first checked entry is skipped. When only some items are checked,
            ' all of them are processed from index 0. With nothing checked, the loop body never
            ' runs.
            If Me.clbDevSet_Dev_Rdr.CheckedItems.Count = Me.clbDevSet_Dev_Rdr.Items.Count Then result = 1

            For RdrIndex = result To (Me.clbDevSet_Dev_Rdr.CheckedItems.Count - 1)
                Try

                    ' Readers that fail CheckReaderModule are passed over silently: no query is
                    ' run and no command is sent.
                    If CheckReaderModule(Me.clbDevSet_Dev_Rdr.CheckedItems(RdrIndex).ToString) = True Then

                        UnitNo = GetReaderUnitNo(Me.clbDevSet_Dev_Rdr.CheckedItems(RdrIndex).ToString)
                        ' The reader's unit number is put into the SQL text with its single quotes
                        ' doubled, so a value such as O'1 stays inside the string literal.
                        ' QueryCtrlType_MF supplies the WHERE clause that this AND extends.
                        sSQLCmd = "SELECT CardDatabase FROM Reader " & Me.QueryCtrlType_MF & " AND  UnitNo = '" & Replace(UnitNo, "'", "''") & "'"
                        arrCardDB = New ArrayList

                        ' A failed query shows a message box and logs the SQL, then moves on to
                        ' the next reader instead of stopping the whole run.
                        If DB.ExecuteSQLQuery(sSQLCmd, arrCardDB) = False Then
                            MsgBox("Unable to send card database checking", MsgBoxStyle.OkOnly, "MAIS Client")
                            LOG.WriteErrLog(0, "frmDeviceSettings - SendDiableCardDB : Failed to retrieve info from Reader table <" & sSQLCmd & ">")
                        Else
                            If arrCardDB.Count > 0 Then

                                ' Only the first row is used, and its first field is taken after
                                ' the row text is split on "|".
                                arrData = Split(CStr(arrCardDB(0)), "|")
                                UnitNoC = UnitNo

                                ' Short unit numbers are left-padded with zeros to three
                                ' characters, so "7" becomes "007". Unit numbers of three or more
                                ' characters pass through unchanged.
                                If UnitNo.Length < 3 Then
                                    UnitNoC = UnitNo.PadLeft(3, "0")
                                End If

                                ' The value is forced to at least two digits, so for unit "7" and
                                ' CardDatabase 5 the command is QueuePrioMed & ",007CCX05"
                                ' followed by the user data. If the value is not numeric, CInt
                                ' throws, and the catch below logs it and skips only this reader.
                                AddCmd = Me.QueuePrioMed & "," & UnitNoC & "CCX" & String.Format("{0:00}", CInt(arrData(0))) & GenerateUserCmdData()

                                Me.SendCmd.Invoke(AddCmd)

                            End If

                        End If

                    End If

                Catch ex As Exception
                    ' The inner catch confines a failure to one reader, so the loop goes on with
                    ' the next one.
                    LOG.WriteErrLog(0, "frmDevSettings - SendDisableCardDB : " & ex.Message)
                End Try
            Next RdrIndex

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmDevSettings - SendDisableCardDB : " & ex.Message)
        Finally
            ' The database is closed even when the outer Try fails.
            DB.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Sends a CPE command built from the CardPIN column to each checked reader that passes
    ''' CheckCmdCorrect. It uses the same skip-first rule, padding and per-reader error handling as
    ''' SendDisableCardDB.
    ''' </summary>
    Private Sub SendCardPIN()
        Dim result As Integer = 0
        Dim DB = New clsDB.clsDatabase
        DB.DBServer = Me.DBPath
        Try
            Dim RdrKey As String
            Dim sSQLCmd As String
            Dim arrCardPIN As ArrayList
            Dim UnitNo As String
            Dim AddCmd As String
            Dim UnitNoC As String
            Dim arrData() As String
            Dim RdrIndex As Integer

            If Me.clbDevSet_Dev_Rdr.CheckedItems.Count = Me.clbDevSet_Dev_Rdr.Items.Count Then result = 1

            For RdrIndex = result To (Me.clbDevSet_Dev_Rdr.CheckedItems.Count - 1)
                Try
                    RdrKey = Me.clbDevSet_Dev_Rdr.CheckedItems(RdrIndex).ToString
                    ' CheckCmdCorrect is given this method's name together with the reader tag.
                    ' Readers it rejects get no query and no command.
                    If CheckCmdCorrect("SendCardPIN", RdrKey) = True Then
                        UnitNo = GetReaderUnitNo(RdrKey)
                        sSQLCmd = "SELECT CardPIN FROM Reader " & Me.QueryCtrlType_MF & " AND   UnitNo = '" & Replace(UnitNo, "'", "''") & "'"
                        arrCardPIN = New ArrayList
                        If DB.ExecuteSQLQuery(sSQLCmd, arrCardPIN) = False Then
                            MsgBox("Unable to send card database checking", MsgBoxStyle.OkOnly, "MAIS Client")
                            LOG.WriteErrLog(0, "frmDeviceSettings - SendCardPIN : Failed to retrieve info from Reader table <" & sSQLCmd & ">")
                        Else
                            If arrCardPIN.Count > 0 Then
                                arrData = Split(CStr(arrCardPIN(0)), "|")
                                UnitNoC = UnitNo
                                If UnitNo.Length < 3 Then
                                    UnitNoC = UnitNo.PadLeft(3, "0")
                                End If
                                ' For unit "12" and CardPIN 1, the command ends in ",012CPE01". No
                                ' user data is appended here, unlike CCX.
                                AddCmd = Me.QueuePrioMed & "," & UnitNoC & "CPE" & String.Format("{0:00}", CInt(arrData(0)))
                                Me.SendCmd.Invoke(AddCmd)
                            End If

                        End If
                    End If
                Catch ex As Exception
                    LOG.WriteErrLog(0, "frmDevSettings - SendCardPIN : " & ex.Message)
                End Try
            Next RdrIndex

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmDevSettings - SendCardPIN : " & ex.Message)
        Finally
            DB.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Sends a CAU command built from the AntiPassback column to each checked reader that passes
    ''' CheckCmdCorrect. It follows the same query, padding and error handling pattern as the card
    ''' database and PIN methods.
    ''' </summary>
    Private Sub SendAPBEnable()

        Dim result As Integer = 0
        Dim DB As New clsDB.clsDatabase()
        DB.DBServer = Me.DBPath

        Try
            Dim RdrKey As String
            Dim sSQLCmd As String
            Dim arrAPB As ArrayList
            Dim UnitNo As String
            Dim AddCmd As String
            Dim UnitNoC As String
            Dim arrData() As String
            Dim RdrIndex As Integer

            If Me.clbDevSet_Dev_Rdr.CheckedItems.Count = Me.clbDevSet_Dev_Rdr.Items.Count Then result = 1

            For RdrIndex = result To (Me.clbDevSet_Dev_Rdr.CheckedItems.Count - 1)
                Try

                    RdrKey = Me.clbDevSet_Dev_Rdr.CheckedItems(RdrIndex).ToString

                    If CheckCmdCorrect("SendAPBEnable", RdrKey) = True Then

                        UnitNo = GetReaderUnitNo(RdrKey)


                        sSQLCmd = "SELECT AntiPassback FROM Reader " & Me.QueryCtrlType_MF & " AND  UnitNo = '" & Replace(UnitNo, "'", "''") & "'"
                        arrAPB = New ArrayList

                        If DB.ExecuteSQLQuery(sSQLCmd, arrAPB) = False Then
                            MsgBox("Unable to send card database checking", MsgBoxStyle.OkOnly, "MAIS Client")
                            LOG.WriteErrLog(0, "frmDeviceSettings - SendAPBEnable : Failed to retrieve in from Reader table <" & sSQLCmd & ">")
                        Else
                            If arrAPB.Count > 0 Then

                                arrData = Split(CStr(arrAPB(0)), "|")
                                UnitNoC = UnitNo

                                If UnitNo.Length < 3 Then
                                    UnitNoC = UnitNo.PadLeft(3, "0")
                                End If

                                ' For unit "3" and AntiPassback 1, the command ends in
                                ' ",003CAU01". A non-numeric value makes CInt throw, and only this
                                ' reader is skipped.
                                AddCmd = Me.QueuePrioMed & "," & UnitNoC & "CAU" & String.Format("{0:00}", CInt(arrData(0)))

                                Me.SendCmd.Invoke(AddCmd)

                            End If

                        End If

                    End If

                Catch ex As Exception
                    LOG.WriteErrLog(0, "frmDevSettings - SendAPBEnable : " & ex.Message)
                End Try
            Next RdrIndex

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmDevSettings - SendAPBEnable : " & ex.Message)
        Finally
            DB.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Sends a CEO command carrying the EventType and EventDuration columns to each checked reader
    ''' that passes CheckCmdCorrect.
    ''' </summary>
    Private Sub SendEvent()

        Dim result As Integer = 0
        Dim DB As New clsDB.clsDatabase
        DB.DBServer = Me.DBPath

        Try
            Dim RdrKey As String
            Dim sSQLCmd As String
            Dim arrEvent As ArrayList
            Dim UnitNo As String
            Dim UnitNo2 As String
            Dim AddCmd As String
            Dim arrData() As String
            Dim RdrIndex As Integer

            If Me.clbDevSet_Dev_Rdr.CheckedItems.Count = Me.clbDevSet_Dev_Rdr.Items.Count Then result = 1

            For RdrIndex = result To (Me.clbDevSet_Dev_Rdr.CheckedItems.Count - 1)
                Try
                    RdrKey = Me.clbDevSet_Dev_Rdr.CheckedItems(RdrIndex).ToString

                    If CheckCmdCorrect("SendEvent", RdrKey) = True Then

                        UnitNo2 = GetReaderUnitNo(RdrKey)
                        UnitNo = UnitNo2
                        sSQLCmd = "SELECT EventType, EventDuration FROM Reader " & Me.QueryCtrlType_MF & " AND  UnitNo = '" & Replace(UnitNo2, "'", "''") & "'"
                        arrEvent = New ArrayList

                        If DB.ExecuteSQLQuery(sSQLCmd, arrEvent) = False Then
                            MsgBox("Unable to send card database checking", MsgBoxStyle.OkOnly, "MAIS Client")
                            LOG.WriteErrLog(0, "frmDeviceSettings - SendEvent : Failed to retrieve info from Reader table <" & sSQLCmd & ">")
                        Else
                            If arrEvent.Count > 0 Then
                                arrData = Split(CStr(arrEvent(0)), "|")

                                ' UnitNo holds the padded copy, while UnitNo2 keeps the raw value
                                ' that was used in the SQL text.
                                If UnitNo2.Length < 3 Then UnitNo = UnitNo2.PadLeft(3, "0")
                                ' Both fields are trimmed and left-padded with zeros to two
                                ' characters without being converted to numbers. The row "3|15"
                                ' for unit "4" therefore gives ",004CEO0315". Longer values are
                                ' kept whole, and a row with fewer than two fields throws and
                                ' skips this reader.
                                AddCmd = Me.QueuePrioMed & "," & UnitNo & "CEO" & Trim(arrData(0)).PadLeft(2, "0") & Trim(arrData(1)).PadLeft(2, "0")

                                Me.SendCmd.Invoke(AddCmd)

                            End If
                        End If

                    End If

                Catch ex As Exception
                    LOG.WriteErrLog(0, "frmDevSettings - SendEvent : " & ex.Message)
                End Try
            Next RdrIndex

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmDevSettings - SendEvent : " & ex.Message)
        Finally
            DB.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Sends each checked reader that passes CheckCmdCorrect a TTX command, then one TTM command
    ''' for every ReaderTimer row joined to Timer for that reader.
    ''' </summary>
    Private Sub SendDoorTimer()

        Dim result As Integer = 0
        Dim DB = New clsDB.clsDatabase()

        DB.DBServer = Me.DBPath

        Try
            Dim RdrKey As String
            Dim sSQLCmd As String
            Dim arrDoorTimer As ArrayList
            Dim AddCmd As String
            Dim UnitNo As String
            Dim UnitNo2 As String
            Dim arrData() As String
            Dim RdrIndex As Integer

            If Me.clbDevSet_Dev_Rdr.CheckedItems.Count = Me.clbDevSet_Dev_Rdr.Items.Count Then result = 1

            ' This loop has no per-reader Try. An exception for one reader therefore ends the
            ' whole method through the outer catch, and the readers after it are not processed.
            For RdrIndex = result To (Me.clbDevSet_Dev_Rdr.CheckedItems.Count - 1)
                RdrKey = Me.clbDevSet_Dev_Rdr.CheckedItems(RdrIndex).ToString

                If CheckCmdCorrect("SendDoorTimer", RdrKey) = True Then
                    sSQLCmd = "SELECT ReaderTimer.RdrTmrSetNo, Timer.StartTime01, Timer.EndTime01, Timer.StartTime02, Timer.EndTime02 FROM ReaderTimer INNER JOIN Timer ON ReaderTimer.TimerTag = Timer.TimerTag WHERE ReaderTimer.ReaderTag = '" & Replace(RdrKey, "'", "''") & "'"
                    arrDoorTimer = New ArrayList
                    UnitNo = GetReaderUnitNo(RdrKey)
                    UnitNo2 = UnitNo
                    If UnitNo.Length < 3 Then
                        UnitNo2 = UnitNo.PadLeft(3, "0")
                    End If
                    ' The TTX command is built before the query runs but is only sent when at
                    ' least one timer row exists. A reader with no timers gets nothing.
                    AddCmd = Me.QueuePrioMed & "," & UnitNo2 & "TTX"

                    If DB.ExecuteSQLQuery(sSQLCmd, arrDoorTimer) = False Then
                        MsgBox("Unable to retrieve timers from database.", MsgBoxStyle.Exclamation, "MAIS Client")
                        LOG.WriteErrLog(0, "frmDeviceSettings - SendDoorTimer : Failed to retrieve info from ReaderTimer table <" & sSQLCmd & ">")
                        ' A query failure leaves the method at once, so no later reader is sent
                        ' its timers. The Finally block still closes the database.
                        Exit Sub
                    Else
                        If arrDoorTimer.Count > 0 Then
                            Me.SendCmd.Invoke(AddCmd)
                            For Count = 0 To arrDoorTimer.Count - 1
                                arrData = Split(CStr(arrDoorTimer(Count)), "|")
                                ' The five fields are joined exactly as the database returns them,
                                ' with no padding or trimming. The set number and the two start
                                ' and end times therefore have to be stored already in the width
                                ' the command needs.
                                AddCmd = Me.QueuePrioMed & "," & UnitNo2 & "TTM" & arrData(0) & arrData(1) & arrData(2) & arrData(3) & arrData(4)
                                Me.SendCmd.Invoke(AddCmd)
                            Next
                        End If
                    End If

                End If
                ' Lets the form handle pending window messages between readers during a long send.
                Application.DoEvents()
            Next RdrIndex

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmDeviceSettings - SendTimer : " & ex.Message)
        Finally
            DB.Close()
        End Try


    End Sub

    ''' <summary>
    ''' For each checked reader that passes CheckCmdCorrect, sends one TTN command per
    ''' ReaderTimezone row. Each command holds the row's first field followed by eight two-digit
    ''' timer set numbers, one for each timer tag in MonTmr through HolTmr.
    ''' </summary>
    Private Sub SendDoorTimezone()

        Dim result As Integer = 0
        Dim DB As New clsDB.clsDatabase
        DB.DBServer = Me.DBPath

        Try
            Dim RdrKey As String
            Dim sSQLCmd As String
            Dim arrDoorTimezone As ArrayList
            Dim arrData() As String
            Dim AddCmd As String
            Dim UserType As String
            Dim UnitNo As String
            Dim UnitNo2 As String

            Dim RdrIndex As Integer

            Dim arrData2() As String
            Dim arrTimerset As ArrayList

            If Me.clbDevSet_Dev_Rdr.CheckedItems.Count = Me.clbDevSet_Dev_Rdr.Items.Count Then result = 1

            For RdrIndex = result To (Me.clbDevSet_Dev_Rdr.CheckedItems.Count - 1)
                RdrKey = Me.clbDevSet_Dev_Rdr.CheckedItems(RdrIndex).ToString

                If CheckCmdCorrect("SendDoorTimezone", RdrKey) = True Then
                    sSQLCmd = "SELECT ReaderTimezone.SetNo, Timezone.MonTmr, Timezone.TueTmr, Timezone.WedTmr, Timezone.ThuTmr, Timezone.FriTmr, Timezone.SatTmr, Timezone.SunTmr, Timezone.HolTmr FROM ReaderTimezone INNER JOIN Timezone ON ReaderTimezone.TZTag = Timezone.TZTag WHERE ReaderTimezone.ReaderTag = '" & Replace(RdrKey, "'", "''") & "'"
                    arrDoorTimezone = New ArrayList
                    ' Eight slots, indexes 0 to 7, hold the timer tags in the column order of the
                    ' query. The array is declared inside the loop, so each reader starts with
                    ' fresh slots.
                    Dim arrTimer(7) As String
                    AddCmd = ""
                    UnitNo = GetReaderUnitNo(RdrKey)
                    UnitNo2 = UnitNo
                    If DB.ExecuteSQLQuery(sSQLCmd, arrDoorTimezone) = False Then
                        MsgBox("Unable to retrieve time zone from database.", MsgBoxStyle.Exclamation, "MAIS Client")
                        LOG.WriteErrLog(0, "frmDeviceSettings - SendDoorTimezone : Failed to retrieve info from ReaderTimezone table <" & sSQLCmd & ">")
                        Exit Sub
                    Else
                        If arrDoorTimezone.Count > 0 Then
                            For Count = 0 To arrDoorTimezone.Count - 1
                                ' The padded unit number is worked out again for every row. It
                                ' gives the same result each time, because UnitNo does not change
                                ' inside the loop.
                                If UnitNo.Length < 3 Then UnitNo2 = UnitNo.PadLeft(3, "0")
                                AddCmd = Me.QueuePrioMed & "," & UnitNo2 & "TTN"
                                arrData = Split(CStr(arrDoorTimezone(Count)), "|")
                                ' The first query column, ReaderTimezone.SetNo, directly follows
                                ' TTN without any padding.
                                UserType = arrData(0)
                                arrTimer(0) = arrData(1)
                                arrTimer(1) = arrData(2)
                                arrTimer(2) = arrData(3)
                                arrTimer(3) = arrData(4)
                                arrTimer(4) = arrData(5)
                                arrTimer(5) = arrData(6)
                                arrTimer(6) = arrData(7)
                                arrTimer(7) = arrData(8)

                                AddCmd = AddCmd & UserType

                                ' Each timer tag is mapped to this reader's RdrTmrSetNo with a
                                ' separate query. A failed query leaves the method, and the
                                ' Finally block still closes the database.
                                For Count2 = 0 To 7
                                    sSQLCmd = "SELECT RdrTmrSetNo FROM ReaderTimer WHERE TimerTag = '" & Replace(arrTimer(Count2), "'", "''") & "' AND ReaderTag = '" & Replace(RdrKey, "'", "''") & "'"
                                    arrTimerset = New ArrayList
                                    If DB.ExecuteSQLQuery(sSQLCmd, arrTimerset) = False Then
                                        MsgBox("Unable to retrieve timer from database.", MsgBoxStyle.Exclamation, "MAIS Client")
                                        LOG.WriteErrLog(0, "frmDeviceSettings - SendDoorTimezone : Failed to retrieve info from ReaderTimer table <" & sSQLCmd & ">")
                                        Exit Sub
                                    Else
                                        ' If no matching ReaderTimer row exists, the TTN for this
                                        ' row is logged and not sent.
                                        If arrTimerset.Count > 0 Then
                                            arrData2 = Split(CStr(arrTimerset(0)), "|")
                                            ' Each set number is trimmed, converted and written as
                                            ' at least two digits. SetNo "1" with set numbers 1 to
                                            ' 8 gives "TTN1" followed by "0102030405060708".
                                            AddCmd = AddCmd & String.Format("{0:00}", CInt(arrData2(0).Trim))
                                        Else
                                            LOG.WriteErrLog(0, "frmDeviceSettings - SendDoorTimezone : No ReaderTimer row found <" & sSQLCmd & ">")
                                            ' The half-built command is emptied, so the check
                                            ' below drops the whole TTN line rather than sending
                                            ' it with fewer than eight timers.
                                            AddCmd = ""
                                            Exit For
                                        End If
                                    End If
                                    Application.DoEvents()
                                Next Count2

                                ' Only complete commands are sent. A row with a missing timer
                                ' mapping has already been logged above.
                                If AddCmd <> "" Then Me.SendCmd.Invoke(AddCmd)

                            Next
                        End If
                    End If

                End If
            Next RdrIndex

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmDeviceSettings - SendTimezone : " & ex.Message)
        Finally
            DB.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Sends a TDL command built from the DoorOpenTime column to each checked reader that passes
    ''' CheckCmdCorrect.
    ''' </summary>
    Private Sub SendDoorOpenTime()

        Dim result As Integer = 0
        Dim arrRdrs As New ArrayList

        Dim DB As New clsDB.clsDatabase
        DB.DBServer = Me.DBPath

        Try
            Dim sSQLCmd As String
            Dim RdrKey As String
            Dim AddCmd As String
            Dim UnitNoC As String
            Dim UnitNo As String
            Dim arrData() As String
            Dim RdrIndex As Integer

            If Me.clbDevSet_Dev_Rdr.CheckedItems.Count = Me.clbDevSet_Dev_Rdr.Items.Count Then result = 1

            For RdrIndex = result To (Me.clbDevSet_Dev_Rdr.CheckedItems.Count - 1)
                Try
                    RdrKey = Me.clbDevSet_Dev_Rdr.CheckedItems(RdrIndex).ToString

                    If CheckCmdCorrect("SendDoorOpenTime", RdrKey) = True Then

                        ' This query finds the reader by ReaderTag alone, without the
                        ' QueryCtrlType_MF clause that the card, PIN, anti-passback and event
                        ' queries use.
                        sSQLCmd = "SELECT DoorOpenTime FROM Reader WHERE ReaderTag = '" & Replace(RdrKey, "'", "''") & "'"
                        ' A single ArrayList is reused for every reader, so it is cleared first to
                        ' stop rows left from the previous reader being read again.
                        arrRdrs.Clear()
                        If DB.ExecuteSQLQuery(sSQLCmd, arrRdrs) = False Then
                            MsgBox("Unable to retrieve door open time for the reader " & RdrKey, MsgBoxStyle.Exclamation, "MAIS Client")
                            LOG.WriteErrLog(0, "frmDeviceSettings - SendDoorOpenTime : Failed to retrieve info from Reader table <" & sSQLCmd & ">")
                            ' After a failed query the jump goes straight to the next reader,
                            ' which also skips the DoEvents call for this one.
                            GoTo nextrec
                        Else
                            If arrRdrs.Count > 0 Then
                                arrData = Split(CStr(arrRdrs(0)), "|")
                                AddCmd = ""
                                UnitNo = GetReaderUnitNo(RdrKey)
                                UnitNoC = UnitNo
                                If UnitNo.Length < 3 Then UnitNoC = UnitNo.PadLeft(3, "0")
                                ' For unit "25" and DoorOpenTime 8, the command ends in
                                ' ",025TDL08". Values of 100 or more give three digits.
                                AddCmd = Me.QueuePrioMed & "," & UnitNoC & "TDL" & String.Format("{0:00}", CInt(arrData(0)))
                                Me.SendCmd.Invoke(AddCmd)
                            End If
                        End If

                    End If
                Catch ex As Exception
                    LOG.WriteErrLog(0, "frmDevSettings - SendDoorOpenTime : " & ex.Message)
                End Try
                Application.DoEvents()
nextrec:
            Next RdrIndex

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmDevSettings - SendDoorOpenTime : " & ex.Message)
        Finally
            DB.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Sends the CAP command to each checked reader that passes CheckCmdCorrect. No setting is read
    ''' from the database for this command.
    ''' </summary>
    Private Sub SendResetCardsAPB()

        Dim result As Integer = 0
        Dim DB As New clsDB.clsDatabase

        DB.DBServer = Me.DBPath
        Try
            Dim RdrKey As String
            Dim AddCmd As String
            Dim UnitNo As String
            Dim UnitNoC As String
            Dim RdrIndex As Integer

            If Me.clbDevSet_Dev_Rdr.CheckedItems.Count = Me.clbDevSet_Dev_Rdr.Items.Count Then result = 1

            For RdrIndex = result To (Me.clbDevSet_Dev_Rdr.CheckedItems.Count - 1)
                Try
                    RdrKey = Me.clbDevSet_Dev_Rdr.CheckedItems(RdrIndex).ToString
                    If CheckCmdCorrect("SendResetCardsAPB", RdrKey) = True Then
                        UnitNo = GetReaderUnitNo(RdrKey)
                        UnitNoC = UnitNo
                        If UnitNo.Length < 3 Then UnitNoC = UnitNo.PadLeft(3, "0")
                        ' The command has no data part, so for unit "9" it ends in ",009CAP".
                        AddCmd = Me.QueuePrioMed & "," & UnitNoC & "CAP"
                        Me.SendCmd.Invoke(AddCmd)

                    End If
                Catch ex As Exception
                    LOG.WriteErrLog(0, "frmDevSettings - SendResetCardsAPB : " & ex.Message)
                End Try
                Application.DoEvents()
            Next RdrIndex

        Catch ex As Exception
            LOG.WriteErrLog(0, "frmDevSettings - SendResetCardsAPB : " & ex.Message)
        Finally
            DB.Close()
        End Try


    End Sub

    ''' <summary>
    ''' For each checked item, treated as a lift tag, sends one LFS command for every
    ''' LiftFlrSelection row joined to FlrSelection. Each command carries the selection set number
    ''' and two floor strings.
    ''' </summary>
    Private Sub SendLiftFloorSelection()

        Dim sSQLCmd As String = ""
        Dim arrCtrlLiftFloorSelection As New ArrayList
        Dim result As Integer = 0
        Dim AddCmd As Object
        Dim UnitNoC As String
        Dim UnitNo As String
        Dim arrData() As String
        Dim RdrIndex As Integer
        Dim Lift1Flr As String
        Dim Lift2Flr As String
        Dim DB As New clsDB.clsDatabase
        DB.DBServer = Me.DBPath
        Try
            If Me.clbDevSet_Dev_Rdr.CheckedItems.Count = Me.clbDevSet_Dev_Rdr.Items.Count Then result = 1
            ' Unlike the other senders, this loop does not call CheckCmdCorrect and has no
            ' per-reader Try. Any exception, for example a row with fewer than three fields, ends
            ' the whole method.
            For RdrIndex = result To (Me.clbDevSet_Dev_Rdr.CheckedItems.Count - 1)

                ' The checked item's text is matched against LiftTag with its single quotes
                ' doubled. A query failure is reported, and the loop moves on to the next item.
                sSQLCmd = "SELECT LiftFlrSelection.LiftSelSetNo, FlrSelection.Flr01, FlrSelection.Flr02 FROM LiftFlrSelection INNER JOIN FlrSelection ON LiftFlrSelection.FlrSelTag = FlrSelection.FlrSelTag WHERE LiftTag = '" & Replace(Me.clbDevSet_Dev_Rdr.CheckedItems(RdrIndex).ToString, "'", "''") & "'"

                arrCtrlLiftFloorSelection.Clear()
                If DB.ExecuteSQLQuery(sSQLCmd, arrCtrlLiftFloorSelection) = False Then
                    MsgBox("Unable to retrieve lift floor selection from database.", MsgBoxStyle.OkOnly, "MAIS Client")
                    LOG.WriteErrLog(0, "frmDeviceSettings - SendLiftFloorSelection : Failed to retrieve info from LiftFlrSelection table <" & sSQLCmd & ">")
                Else
                    If arrCtrlLiftFloorSelection.Count > 0 Then
                        Lift1Flr = " "
                        Lift2Flr = " "
                        For Count = 0 To arrCtrlLiftFloorSelection.Count - 1
                            arrData = Split(CStr(arrCtrlLiftFloorSelection(Count)), "|")
                            ' When arrModule.IndexOf finds "Lift" or "LiftLimit", the Flr01 and
                            ' Flr02 fields are sent as they are. Otherwise both floor strings are
                            ' built below.
                            If arrModule.IndexOf("Lift") >= 0 Or arrModule.IndexOf("LiftLimit") >= 0 Then
                                Lift1Flr = arrData(1)
                                Lift2Flr = arrData(2)
                            Else
                                ' Takes the first two characters of the third field (Flr02), trims
                                ' them and adds 30 zeros. "01xxxx" becomes "01" followed by 30
                                ' zeros, which is 32 characters, the same length as Lift2Flr. A
                                ' one-character result gives only 31 characters.
                                Lift1Flr = Mid(arrData(2), 1, 2).Trim + "000000000000000000000000000000"
                                Lift2Flr = "00000000000000000000000000000000"
                            End If
                            UnitNo = GetReaderUnitNo(Me.clbDevSet_Dev_Rdr.CheckedItems(RdrIndex).ToString)
                            UnitNoC = UnitNo
                            If UnitNo.Length < 3 Then UnitNoC = UnitNo.PadLeft(3, "0")
                            ' The set number is copied unpadded, so for unit "2" and set "1" the
                            ' command ends in ",002LFS1" followed by the two floor strings.
                            AddCmd = Me.QueuePrioMed & "," & UnitNoC & "LFS" & arrData(0) & Lift1Flr & Lift2Flr

                            Me.SendCmd.Invoke(AddCmd)

                        Next
                    End If
                End If
            Next RdrIndex
        Catch ex As Exception
            ' Because there is no inner catch, this handler also receives per-lift failures. It
            ' logs them and stops processing the remaining lifts.
            LOG.WriteErrLog(0, "frmDeviceSettings - SendLiftFloorSelection : " & ex.Message)
        Finally
            DB.Close()
        End Try

    End Sub

#End Region


End Class
