' Pushes reader settings from the database to the readers checked in clbDevSet_Dev_Rdr: holiday
' dates, customer codes, lock release time, the timer slots of two time zones, PIN codes and the
' security option. Every method follows the same path: open its own clsDatabase on DBPath, read
' rows that ExecuteSQLQuery returns as one "|"-separated string per row, and turn them into text
' commands of the form QueuePrioMed, a comma, a three-digit unit number, a command code and a
' payload, each handed to SendCmd. Most methods ask CheckCmdCorrect, with a method-specific key
' and the reader tag, whether a reader gets a command. Where a method sends several commands to
' one reader, a fixed lead command (THX, CUE, CPX) goes before the per-row ones.
Imports System.Threading
Imports System.Data.Common

Partial Public Class frmDeviceSettings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends every Holiday row to each checked reader, numbered by its position in HolidayTag
    ''' order.
    ''' </summary>
    Private Sub SendHoliday()
        Dim CheckAll As Integer = 0
        Dim StrSQLHol As String = "SELECT SDate FROM Holiday ORDER BY HolidayTag"
        Dim ArrLisHoliday As New ArrayList
        Dim objDatabase2 As New clsDB.clsDatabase
        Dim ArrTemp() As String
        Dim UnitNo As String
        Dim HolidayCmd As String = Nothing
        Dim y As Integer, RdrIndex As Integer, SendReaderNo As String

        'Load holiday date from database
        objDatabase2.DBServer = DBPath
        Try
            If Not objDatabase2.ExecuteSQLQuery(StrSQLHol, ArrLisHoliday) Then
                MsgBox("Unable to load holiday from database.", MsgBoxStyle.Exclamation, "MAIS Client")
                LOG.WriteErrLog(ErrorLogEnum.PROC_EX, "frmDevSettings - SendHoliday : " & _
                                "Failed to retrieve info from Holiday table <" & _
                                StrSQLHol & ">")
                Exit Sub
            End If

            ' When every list item is checked, CheckAll becomes 1 and each loop below starts at
            ' the second checked item, so the first one is passed over; with only some items
            ' checked, the loops start at index 0.
            If clbDevSet_Dev_Rdr.CheckedItems.Count = clbDevSet_Dev_Rdr.Items.Count Then
                CheckAll = 1
            End If

            ' With no holiday rows, no command at all is sent, not even the THX one.
            If ArrLisHoliday.Count > 0 Then
                'Clear All Dates
                For RdrIndex = CheckAll To clbDevSet_Dev_Rdr.CheckedItems.Count - 1
                    UnitNo = GetReaderUnitNo(clbDevSet_Dev_Rdr.CheckedItems.Item(RdrIndex).ToString)
                    SendReaderNo = UnitNo
                    ' Unit numbers shorter than three characters are left-padded with zeros, so
                    ' "7" becomes "007"; a longer one such as "1234" is sent as it is.
                    If UnitNo.Length < 3 Then SendReaderNo = UnitNo.PadLeft(3, "0")
                    ' This THX command goes to every reader the loop visits, without the
                    ' CheckCmdCorrect test used for the THO commands below.
                    HolidayCmd = QueuePrioMed & "," & SendReaderNo & "THX"
                    SendCmd(HolidayCmd)
                Next
                ' Holidays form the outer loop, so holiday 01 goes to all readers before holiday
                ' 02 goes to any, and CheckCmdCorrect runs once per holiday per reader.
                For y = 0 To ArrLisHoliday.Count - 1
                    For RdrIndex = CheckAll To clbDevSet_Dev_Rdr.CheckedItems.Count - 1
                        Dim ReaderTag As String = clbDevSet_Dev_Rdr.CheckedItems.Item(RdrIndex).ToString

                        If Not CheckCmdCorrect("SendHoliday", ReaderTag) Then Continue For

                        ' Only the first column, SDate, is selected, so ArrTemp(0) holds the date
                        ' text.
                        ArrTemp = Split(ArrLisHoliday.Item(y), "|")
                        UnitNo = GetReaderUnitNo(ReaderTag)
                        SendReaderNo = UnitNo
                        If UnitNo.Length < 3 Then SendReaderNo = UnitNo.PadLeft(3, "0")

                        ' The slot number is y + 1 in two digits, so the first row is "01" and the
                        ' twelfth "12". The payload takes characters 3-4 of the date text and then
                        ' characters 1-2, so a date text beginning "1225" yields "2512".
                        HolidayCmd = QueuePrioMed & "," & SendReaderNo & "THO" & String.Format("{0:00}", y + 1) & _
                        Mid(ArrTemp(0), 3, 2) & Mid(ArrTemp(0), 1, 2)
                        SendCmd(HolidayCmd)
                    Next
                Next
            End If

        Catch ex As Exception
            ' An exception here ends the whole send, so readers and holidays after the failing one
            ' get nothing.
            LOG.WriteErrLog(ErrorLogEnum.PROC_EX, "frmDevSettings - SendHoliday : " & ex.Message)
        Finally
            ' Runs on every exit, including the Exit Sub after a failed query, so the connection
            ' is always closed.
            objDatabase2.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Sends the eight customer codes of the first SystemInformation row to each checked reader
    ''' that passes CheckReaderModule.
    ''' </summary>
    Private Sub SendCustcode()
        Dim CheckAll As Integer = 0
        Dim i As Integer

        Dim arrListCC As New ArrayList
        Dim ArrTemp() As String
        Dim UnitNo As String

        Dim RdrIndex As Integer
        Dim CCCommand As String
        Dim SendReaderNo As String
        Dim StrSQLCusCode As String = "SELECT CustCode01, CustCode02, CustCode03, CustCode04, " & _
                                      "CustCode05, CustCode06, CustCode07, CustCode08 FROM SystemInformation"

        Dim objDatabase2 As New clsDB.clsDatabase

        'Load customer code from database
        objDatabase2.DBServer = DBPath
        Try
            If clbDevSet_Dev_Rdr.CheckedItems.Count = clbDevSet_Dev_Rdr.Items.Count Then
                CheckAll = 1
            End If

            If Not objDatabase2.ExecuteSQLQuery(StrSQLCusCode, arrListCC) Then
                MsgBox("Unable to load customer code from database.", MsgBoxStyle.Exclamation, "MAIS Client")
                LOG.WriteErrLog(ErrorLogEnum.PROC_EX, "frmDevSettings - SendCustcode : " & _
                                "Failed to retrieve info from SystemInfomation table <" & _
                                StrSQLCusCode & ">")
                Exit Sub
            End If
            ' Only arrListCC.Item(0) is used, so any further rows are ignored.
            If arrListCC.Count > 0 Then
                For RdrIndex = CheckAll To clbDevSet_Dev_Rdr.CheckedItems.Count - 1

                    ' Code number i runs 1 to 8 and picks column i - 1, so i = 3 sends CustCode03
                    ' with the prefix "SCC3". CheckReaderModule is asked again for each of the
                    ' eight codes.
                    For i = 1 To 8
                        If CheckReaderModule(clbDevSet_Dev_Rdr.CheckedItems.Item(RdrIndex).ToString) Then
                            ArrTemp = Split(arrListCC.Item(0), "|")
                            UnitNo = GetReaderUnitNo(clbDevSet_Dev_Rdr.CheckedItems.Item(RdrIndex).ToString)
                            SendReaderNo = UnitNo
                            If UnitNo.Length < 3 Then SendReaderNo = UnitNo.PadLeft(3, "0")
                            CCCommand = QueuePrioMed & "," & SendReaderNo & "SCC" & i & ArrTemp(i - 1)
                            SendCmd(CCCommand)
                        End If
                    Next
                    ' Lets the form handle pending window messages between readers while the
                    ' commands are queued.
                    Application.DoEvents()
                Next
            End If
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLogEnum.PROC_EX, "frmDevSettings - SendCustcode : " & ex.Message)
        Finally
            objDatabase2.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reads each checked reader's LockReleaseTime and sends it with a command code that depends on
    ''' which CheckCmdCorrect key the reader accepts.
    ''' </summary>
    Private Sub SendLockReleaseTime()
        Dim CheckAll As Integer = 0
        Dim arrListLRT As New ArrayList
        Dim DatabaseObj As New clsDB.clsDatabase
        Dim TimeInSeconds As String()
        Dim StrSQL As String, ReaderTag As String, SendReaderNo As String, SendCmdLRT As String
        Dim UnitNo As String

        Dim RdrIndex As Integer

        'Load lock release time from database
        DatabaseObj.DBServer = DBPath
        Try
            If clbDevSet_Dev_Rdr.CheckedItems.Count = clbDevSet_Dev_Rdr.Items.Count Then
                CheckAll = 1
            End If

            ' Each reader has its own Try, so a failure on one reader is logged and the loop goes
            ' on to the next.
            For RdrIndex = CheckAll To clbDevSet_Dev_Rdr.CheckedItems.Count - 1
                Try
                    ' Single quotes in the tag are doubled so the tag stays inside the SQL string
                    ' literal, e.g. A'B becomes A''B.
                    StrSQL = "SELECT LockReleaseTime FROM Reader " & QueryCtrlType_MF & " AND ReaderTag = '" & Replace(clbDevSet_Dev_Rdr.CheckedItems.Item(RdrIndex).ToString, "'", "''") & "'"
                    ' Clearing first means a failed query leaves the list empty, so that reader is
                    ' skipped below instead of receiving the previous reader's value.
                    arrListLRT.Clear()
                    ' Unlike the other methods, a failed query here shows a message but does not
                    ' exit; the loop moves on.
                    If Not DatabaseObj.ExecuteSQLQuery(StrSQL, arrListLRT) Then
                        MsgBox("Unable to retrieve lock release time for the reader " & _
                               clbDevSet_Dev_Rdr.CheckedItems.Item(RdrIndex).ToString, _
                               MsgBoxStyle.Exclamation, "MAIS Client")

                        LOG.WriteErrLog(ErrorLogEnum.PROC_EX, "frmDeviceSettings - SendLockReleaseTime : " & _
                                        "Failed to retrieve info from Reader table <" & _
                                        StrSQL & ">")
                    End If

                    If arrListLRT.Count > 0 Then
                        TimeInSeconds = Split(arrListLRT(0), "|")

                        SendCmdLRT = ""
                        ReaderTag = clbDevSet_Dev_Rdr.CheckedItems.Item(RdrIndex).ToString

                        UnitNo = GetReaderUnitNo(clbDevSet_Dev_Rdr.CheckedItems.Item(RdrIndex).ToString)
                        SendReaderNo = UnitNo
                        If UnitNo.Length < 3 Then SendReaderNo = UnitNo.PadLeft(3, "0")

                        ' The keys are tried in order: "SendLockReleaseTime_L" gives an LRT
                        ' command, and otherwise either "SendLockReleaseTime_CP" or
                        ' "SendLockReleaseTime" gives a TLT command. A reader that matches none
                        ' keeps an empty command and is sent nothing.
                        If CheckCmdCorrect("SendLockReleaseTime_L", ReaderTag) Then
                            ' The value goes through CInt and two-digit formatting, so 5 becomes
                            ' "05" and 120 stays "120". Text that is not a number throws and is
                            ' caught by the per-reader Catch.
                            SendCmdLRT = QueuePrioMed & "," & SendReaderNo & "LRT" & String.Format("{0:00}", CInt(TimeInSeconds(0)))

                        ElseIf CheckCmdCorrect("SendLockReleaseTime_CP", ReaderTag) Then
                            SendCmdLRT = QueuePrioMed & "," & SendReaderNo & "TLT" & String.Format("{0:00}", CInt(TimeInSeconds(0)))

                        ElseIf CheckCmdCorrect("SendLockReleaseTime", ReaderTag) Then
                            SendCmdLRT = QueuePrioMed & "," & SendReaderNo & "TLT" & String.Format("{0:00}", CInt(TimeInSeconds(0)))

                        End If

                        If SendCmdLRT <> "" Then SendCmd(SendCmdLRT)
                    End If

                Catch ex As Exception
                    LOG.WriteErrLog(ErrorLogEnum.PROC_EX, "frmDevSettings - SendLockReleaseTime : " & ex.Message)
                End Try
                Application.DoEvents()
            Next

        Catch ex As Exception
            LOG.WriteErrLog(ErrorLogEnum.PROC_EX, "frmDevSettings - SendLockReleaseTime() : " & ex.Message)
        Finally
            DatabaseObj.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Sends each checked reader its Enable_ATZLR flag and then the start and end times of the
    ''' eight day timers in the time zone named by Reader.ATZ_LockRelease.
    ''' </summary>
    Private Sub SendAutoTZLR()
        Dim CheckAll As Integer = 0
        Dim arrListATZLR As New ArrayList
        Dim ArrTemp() As String
        Dim UnitNo As String
        Dim ATZLRCmd As String = Nothing
        Dim strSQLRdrTZ As String
        Dim RdrIndex As Integer, i As Integer, StrSQLTimer As String
        Dim TZName(7) As String
        Dim SendReaderNo As String
        Dim ObjDb As New clsDB.clsDatabase

        'Load timezone from database
        ObjDb.DBServer = DBPath
        Try
            If clbDevSet_Dev_Rdr.CheckedItems.Count = clbDevSet_Dev_Rdr.Items.Count Then
                CheckAll = 1
            End If

            For RdrIndex = CheckAll To clbDevSet_Dev_Rdr.CheckedItems.Count - 1
                Try
                    ' Readers for which CheckCmdCorrect rejects the "SendAutoTZLR" key get neither
                    ' the CUE command nor any TUZ command.
                    If CheckCmdCorrect("SendAutoTZLR", clbDevSet_Dev_Rdr.CheckedItems.Item(RdrIndex).ToString) Then
                        strSQLRdrTZ = "SELECT Reader.Enable_ATZLR, Timezone.MonTmr, Timezone.TueTmr, " & _
                                    "Timezone.WedTmr, Timezone.ThuTmr, Timezone.FriTmr, Timezone.SatTmr, " & _
                                    "Timezone.SunTmr, Timezone.HolTmr " & _
                                    "FROM ReaderTimezone " & _
                                    "INNER JOIN Reader " & _
                                    "ON ReaderTimezone.ReaderTag = Reader.ReaderTag " & _
                                    "AND ReaderTimezone.TZTag = Reader.ATZ_LockRelease " & _
                                    "INNER JOIN Timezone ON ReaderTimezone.TZTag = Timezone.TZTag " & QueryCtrlType_MFR & _
                                    " AND  Reader.ReaderTag = '" & _
                                    Replace(clbDevSet_Dev_Rdr.CheckedItems.Item(RdrIndex).ToString, "'", "''") & "'"

                        arrListATZLR.Clear()
                        If Not ObjDb.ExecuteSQLQuery(strSQLRdrTZ, arrListATZLR) Then
                            MsgBox("Unable to load timezone!", MsgBoxStyle.Exclamation, "MAIS Client")
                            LOG.WriteErrLog(ErrorLogEnum.PROC_EX, "frmDeviceSettings - SendAutoTZLR : " & _
                                            "Failed to retrieve info from ReaderTimezone table <" & _
                                            strSQLRdrTZ & ">")
                            ' Exit Sub stops all remaining readers and timer slots, not just this
                            ' reader; the Finally still closes the database.
                            Exit Sub
                        End If

                        If arrListATZLR.Count > 0 Then
                            ' Column 0 is Enable_ATZLR and columns 1 to 8 are the Mon to Sun and
                            ' Hol timer tags, in the order of the SELECT.
                            ArrTemp = Split(arrListATZLR(0), "|")
                            UnitNo = GetReaderUnitNo(clbDevSet_Dev_Rdr.CheckedItems.Item(RdrIndex).ToString)
                            SendReaderNo = UnitNo
                            If UnitNo.Length < 3 Then SendReaderNo = SendReaderNo.PadLeft(3, "0")
                            ' The flag is sent before any timer, formatted to two digits, so a
                            ' flag of 1 is sent as "CUE01".
                            ATZLRCmd = QueuePrioMed & "," & SendReaderNo & "CUE" & String.Format("{0:00}", CInt(ArrTemp(0)))
                            SendCmd(ATZLRCmd)

                            ' The tags are copied out because ArrTemp is overwritten by each timer
                            ' query in the loop below.
                            TZName(0) = ArrTemp(1)
                            TZName(1) = ArrTemp(2)
                            TZName(2) = ArrTemp(3)
                            TZName(3) = ArrTemp(4)
                            TZName(4) = ArrTemp(5)
                            TZName(5) = ArrTemp(6)
                            TZName(6) = ArrTemp(7)
                            TZName(7) = ArrTemp(8)

                            ' Slot i + 1 follows the column order, so 1 is Monday, 7 is Sunday and
                            ' 8 is the holiday timer.
                            For i = 0 To 7
                                StrSQLTimer = "SELECT Timer.StartTime01, Timer.EndTime01 FROM Timer " & _
                                              "INNER JOIN ReaderTimer ON Timer.TimerTag = " & _
                                              "ReaderTimer.TimerTag WHERE ReaderTimer.TimerTag ='" & _
                                              Replace(TZName(i), "'", "''") & "' AND ReaderTimer.ReaderTag = '" & _
                                              Replace(clbDevSet_Dev_Rdr.CheckedItems.Item(RdrIndex).ToString, "'", "''") & "'"
                                ' The list is cleared before each timer query so an empty result
                                ' leaves Count at 0, and that slot is then not sent.
                                arrListATZLR.Clear()
                                ATZLRCmd = QueuePrioMed & "," & SendReaderNo & "TUZ"
                                If Not ObjDb.ExecuteSQLQuery(StrSQLTimer, arrListATZLR) Then
                                    MsgBox("Unable to retrieve set timer from database.", MsgBoxStyle.Exclamation, "MAIS Client")
                                    LOG.WriteErrLog(ErrorLogEnum.PROC_EX, "frmDeviceSettings - SendAutoTZLR : " & _
                                                    "Failed to retrieve info from Timer table <" & _
                                                    StrSQLTimer & ">")
                                    Exit Sub
                                End If

                                If arrListATZLR.Count > 0 Then
                                    ArrTemp = Split(arrListATZLR(0), "|")
                                    ' In VB, + binds tighter than &, so i + 1 is added before
                                    ' joining: i = 0 gives "TUZ1" followed by StartTime01 and then
                                    ' EndTime01.
                                    ATZLRCmd = ATZLRCmd & i + 1 & ArrTemp(0) & ArrTemp(1)
                                    SendCmd(ATZLRCmd)
                                End If
                                Application.DoEvents()
                            Next
                        End If
                    End If
                Catch ex As Exception
                    LOG.WriteErrLog(ErrorLogEnum.PROC_EX, "frmDevSettings - SendAutoTZLR : " & ex.Message)
                End Try
            Next
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLogEnum.PROC_EX, "frmDevSettings - SendAutoTZLR : " & ex.Message)
        Finally
            ObjDb.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Works like SendAutoTZLR but sends TPZ commands and no enable flag. Its query takes the
    ''' time zone from Reader.ATZ_PIN.
    ''' </summary>
    Private Sub SendPINDisableTZ()
        ' Unlike SendAutoTZLR, there is no leading enable column, so the eight timer tags start at
        ' column 0.
        Dim CheckAll As Integer = 0
        Dim arrListPINTZ As New ArrayList
        Dim ArrTemp() As String
        Dim UnitNo As String
        Dim PINTZCmd As String = Nothing
        Dim strSQLRdrTZ As String
        Dim RdrIndex As Integer, i As Integer, StrSQLTimer As String
        Dim TZName(7) As String
        Dim SendReaderNo As String
        Dim ObjDb As New clsDB.clsDatabase

        'Load timezone from database
        ObjDb.DBServer = DBPath
        Try
            If clbDevSet_Dev_Rdr.CheckedItems.Count = clbDevSet_Dev_Rdr.Items.Count Then
                CheckAll = 1
            End If

            ' As in SendAutoTZLR, each reader has its own Try, but a failed query exits the whole
            ' method.
            For RdrIndex = CheckAll To clbDevSet_Dev_Rdr.CheckedItems.Count - 1
                Try
                    If CheckCmdCorrect("SendPINDisableTZ", clbDevSet_Dev_Rdr.CheckedItems.Item(RdrIndex).ToString) Then
                        strSQLRdrTZ = "SELECT Timezone.MonTmr, Timezone.TueTmr, " & _
                                    "Timezone.WedTmr, Timezone.ThuTmr, Timezone.FriTmr, Timezone.SatTmr, " & _
                                    "Timezone.SunTmr, Timezone.HolTmr " & _
                                    "FROM ReaderTimezone " & _
                                    "INNER JOIN Reader " & _
                                    "ON ReaderTimezone.ReaderTag = Reader.ReaderTag " & _
                                    "AND ReaderTimezone.TZTag = Reader.ATZ_PIN " & _
                                    "INNER JOIN Timezone ON ReaderTimezone.TZTag = Timezone.TZTag " & QueryCtrlType_MFR & _
                                    " AND Reader.ReaderTag = '" & _
                                    Replace(clbDevSet_Dev_Rdr.CheckedItems.Item(RdrIndex).ToString, "'", "''") & "'"

                        arrListPINTZ.Clear()
                        If Not ObjDb.ExecuteSQLQuery(strSQLRdrTZ, arrListPINTZ) Then
                            MsgBox("Unable to load timezone!", MsgBoxStyle.Exclamation, "MAIS Client")
                            LOG.WriteErrLog(ErrorLogEnum.PROC_EX, "frmDeviceSettings - SendPINDisableTZ : " & _
                                            "Failed to retrieve info from ReaderTimezone table <" & _
                                            strSQLRdrTZ & ">")
                            Exit Sub
                        End If

                        ' When the reader has no row for its ATZ_PIN time zone, nothing is sent to
                        ' it.
                        If arrListPINTZ.Count > 0 Then
                            ArrTemp = Split(arrListPINTZ(0), "|")

                            TZName(0) = ArrTemp(0)
                            TZName(1) = ArrTemp(1)
                            TZName(2) = ArrTemp(2)
                            TZName(3) = ArrTemp(3)
                            TZName(4) = ArrTemp(4)
                            TZName(5) = ArrTemp(5)
                            TZName(6) = ArrTemp(6)
                            TZName(7) = ArrTemp(7)

                            For i = 0 To 7
                                StrSQLTimer = "SELECT Timer.StartTime01, Timer.EndTime01 FROM Timer " & _
                                              "INNER JOIN ReaderTimer ON Timer.TimerTag = " & _
                                              "ReaderTimer.TimerTag WHERE ReaderTimer.TimerTag ='" & _
                                              Replace(TZName(i), "'", "''") & "' AND ReaderTimer.ReaderTag = '" & _
                                              Replace(clbDevSet_Dev_Rdr.CheckedItems.Item(RdrIndex).ToString, "'", "''") & "'"
                                arrListPINTZ.Clear()

                                ' The unit number is worked out again for each of the eight slots,
                                ' although the reader does not change inside this loop.
                                UnitNo = GetReaderUnitNo(clbDevSet_Dev_Rdr.CheckedItems.Item(RdrIndex).ToString)
                                SendReaderNo = UnitNo
                                If UnitNo.Length < 3 Then SendReaderNo = UnitNo.PadLeft(3, "0")

                                PINTZCmd = QueuePrioMed & "," & SendReaderNo & "TPZ"
                                If Not ObjDb.ExecuteSQLQuery(StrSQLTimer, arrListPINTZ) Then
                                    MsgBox("Unable to retrieve set timer from database.", MsgBoxStyle.Exclamation, "MAIS Client")
                                    LOG.WriteErrLog(ErrorLogEnum.PROC_EX, "frmDeviceSettings - SendPINDisable : " & _
                                                    "Failed to retrieve info from ReaderTime table <" & _
                                                    StrSQLTimer & ">")
                                    Exit Sub
                                End If

                                If arrListPINTZ.Count > 0 Then
                                    ArrTemp = Split(arrListPINTZ(0), "|")

                                    ' "{0:0}" gives a single digit, so the slots run TPZ1 to TPZ8,
                                    ' each followed by the start time and then the end time.
                                    PINTZCmd = PINTZCmd & String.Format("{0:0}", i + 1) & ArrTemp(0) & ArrTemp(1)

                                    SendCmd(PINTZCmd)
                                End If
                                Application.DoEvents()
                            Next
                        End If
                    End If
                Catch ex As Exception
                    LOG.WriteErrLog(ErrorLogEnum.PROC_EX, "frmDevSettings - SendPINDisableTZ : " & ex.Message)
                End Try
                Application.DoEvents()
            Next
        Catch ex As Exception
            LOG.WriteErrLog(ErrorLogEnum.PROC_EX, "frmDevSettings - SendPINDisableTZ : " & ex.Message)
        Finally
            ObjDb.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Sends each checked reader a CPX command and then one CPA command per PIN_Codes row, in
    ''' PIN_SetNo order.
    ''' </summary>
    Private Sub SendPINCode()
        Dim CheckAll As Integer = 0
        Dim PINCode As String
        Dim StrSQLPIN As String = "SELECT PIN_SetNo, PINCode FROM PIN_Codes ORDER BY PIN_SetNo"
        Dim PINCodeCmd As String = ""
        Dim arrListPIN As New ArrayList
        Dim ArrTemp() As String
        Dim UnitNo As String
        Dim PIN_Index As Integer
        Dim i As Integer
        Dim SendReaderNo As String

        Dim objDatabase2 As New clsDB.clsDatabase

        'Load PIN codes from database
        objDatabase2.DBServer = DBPath
        Try
            If Not objDatabase2.ExecuteSQLQuery(StrSQLPIN, arrListPIN) Then
                MsgBox("Unable to retrieve PIN codes from database.", MsgBoxStyle.Exclamation, "MAIS Client")
                LOG.WriteErrLog(ErrorLogEnum.PROC_EX, "frmDeviceSettings - SendPINCode : " & _
                                "Failed to retrieve info from PIN_Codes table <" & _
                                StrSQLPIN & ">")
                Exit Sub
            End If

            If clbDevSet_Dev_Rdr.CheckedItems.Count = clbDevSet_Dev_Rdr.Items.Count Then
                CheckAll = 1
            End If

            ' With no PIN rows, no reader gets anything, not even the CPX command.
            If arrListPIN.Count > 0 Then
                For i = CheckAll To clbDevSet_Dev_Rdr.CheckedItems.Count - 1
                    ' PINCode holds the checked item's text, which is used as the reader tag for
                    ' CheckCmdCorrect and GetReaderUnitNo.
                    PINCode = clbDevSet_Dev_Rdr.CheckedItems.Item(i).ToString

                    If CheckCmdCorrect("SendPINCode", PINCode) Then
                        UnitNo = GetReaderUnitNo(PINCode)
                        SendReaderNo = UnitNo
                        If UnitNo.Length < 3 Then SendReaderNo = UnitNo.PadLeft(3, "0")

                        ' CPX goes to the reader before any of its CPA commands, so each reader
                        ' gets its full sequence before the next reader starts.
                        PINCodeCmd = QueuePrioMed & "," & SendReaderNo & "CPX"
                        SendCmd(PINCodeCmd)

                        For PIN_Index = 0 To arrListPIN.Count - 1
                            ArrTemp = Split(arrListPIN.Item(PIN_Index), "|")
                            ' Each CPA payload is PIN_SetNo followed directly by PINCode, with no
                            ' separator between them.
                            PINCodeCmd = QueuePrioMed & "," & SendReaderNo & "CPA" & ArrTemp(0) & ArrTemp(1)
                            SendCmd(PINCodeCmd)
                        Next
                    End If
                Next
            End If

        Catch ex As Exception
            ' One exception ends the method, so readers after the failing one get no PIN commands.
            LOG.WriteErrLog(ErrorLogEnum.PROC_EX, "frmDevSettings - SendPINCode : " & ex.Message)
        Finally
            objDatabase2.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Sends the security option chosen in cboDevSet_Dev_Sec_OnOff, together with the text from
    ''' GenerateUserCmdData, to each checked reader that accepts the "SendSecurity" key.
    ''' </summary>
    Private Sub SendSecurity()
        Dim CheckAll As Integer = 0
        Dim strSQL As String
        Dim strCommand As String

        If clbDevSet_Dev_Rdr.CheckedItems.Count = clbDevSet_Dev_Rdr.Items.Count Then
            CheckAll = 1
        End If

        ' There is no database connection here; each reader has its own Try, and DoEvents runs
        ' after every reader, whether or not it was sent a command.
        For i As Integer = CheckAll To clbDevSet_Dev_Rdr.CheckedItems.Count - 1
            Try
                Dim DeviceTag As String = clbDevSet_Dev_Rdr.CheckedItems.Item(i).ToString

                If CheckCmdCorrect("SendSecurity", DeviceTag) Then
                    strSQL = "SELECT CardDatabase FROM Reader " & QueryCtrlType_MF & " AND  UnitNo = ''"
                    Dim UnitNo As String = GetReaderUnitNo(DeviceTag)
                    Dim SendReaderNo As String = UnitNo
                    If UnitNo.Length < 3 Then SendReaderNo = UnitNo.PadLeft(3, "0")
                    ' The option is sent as the combo box index in two digits, so the second entry
                    ' becomes "SSC01", followed by the text from GenerateUserCmdData.
                    strCommand = QueuePrioMed & "," & SendReaderNo & "SSC" & String.Format("{0:00}", cboDevSet_Dev_Sec_OnOff.SelectedIndex) & GenerateUserCmdData()
                    SendCmd(strCommand)
                End If

            Catch ex As Exception
                LOG.WriteErrLog(ErrorLogEnum.PROC_EX, "frmDevSettings - SendSecurity : " & ex.Message)
            End Try
            Application.DoEvents()
        Next
    End Sub

End Class
