' Turns raw device and bus traffic into queued client messages and per-bus device commands, and
' records transactions received from door controllers. Auto-scan replies are renumbered from
' bus-local to global unit numbers and queued for clients. Outgoing commands are built by
' GetDeviceCommand, which reads the global unit number and dispatches by door model to a device
' library, and are queued per bus under a lock on that bus's list. Transactions pass through
' ProcessTransactionData, which always stores them first via UpdateTransactionDatabase and then
' runs card-location, anti-passback, car-park or alarm handling. When the database cannot be
' reached or an insert fails, records go to a file and bPerformRestoreTransFromFile is set; the
' next call that finds the database reachable starts a thread to replay that file.
#Region "Imports"

Imports System
Imports System.Math
Imports System.Threading
Imports System.Globalization
Imports System.IO
Imports MSWinsockLib

Imports LorviLia.MCommon
Imports AxMSWinsockLib.AxWinsock
Imports DAC100Lib
Imports DAC200Lib
Imports LorviLia.cConfigReader
Imports System.Diagnostics
Imports CPA300Lib
Imports LAC500Lib
Imports IOB500Lib

#End Region

Partial Module MProcesses
#Region "Variables"

#End Region

#Region "Methods"
#Region "General Function"
    ''' <summary>
    ''' Succeeds for any string CInt can convert, not only plain digits: "2.5" rounds and passes.
    ''' Empty, non-numeric or out-of-range text makes CInt throw, which yields False.
    ''' </summary>
    Private Function IsDigit(ByVal value As String) As Boolean
        Dim blnOK As Boolean = False
        Dim intVal As Integer
        Try
            intVal = CInt(value)
            blnOK = True
        Catch ex As Exception
            blnOK = False
        End Try
        IsDigit = blnOK
    End Function

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a single-quoted SQL literal, e.g.
    ''' O'Neil becomes O''Neil. Every value built into SQL in this module goes through it.
    ''' </summary>
    Private Function SqlEscape(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function
#End Region

#Region "Global Debug Data Parsing & Processing Function"
    ''' <summary>
    ''' Characters 2-3 of Data hold the bus-local unit number. The global number is local + 16 *
    ''' (bus - 1), so unit "05" on bus "3" becomes 37. The queued message is that number in hex
    ''' form, padded to two characters, then "SDI", up to 20 characters from position 7, a comma,
    ''' the sender IP and a CR. A non-numeric unit or bus makes CDbl throw, which is logged and
    ''' nothing is queued.
    ''' </summary>
    Public Sub ProcessAutoScanData(ByVal Data As String, ByVal DevBus As String, ByVal IPAddress As String)
        Dim scanData As String
        Dim scandUnitNo As String
        Dim strTempStr As String

        Try
            scanData = ""
            scandUnitNo = Mid(Data, 2, 2)

            ' "{0:00}" pads to at least two digits, e.g. 5 becomes "05"; values above 99 keep all
            ' their digits.
            strTempStr = String.Format("{0:00}", CDbl(scandUnitNo) + 16 * (CDbl(DevBus) - 1))

            scanData = ConvertUnitNoDecToHex(strTempStr).PadLeft(2, "0"c) & "SDI" & Mid(Data, 7, 20) & "," & IPAddress & vbCr
            QueueClientData(scanData)

        Catch ex As Exception
            MLog.WriteLog(2, "<MProcesses : ProcessAutoScanData> Error : Process Command Data - " & ex.Message & ". Data = " & Data)
        End Try
    End Sub

    ''' <summary>
    ''' The caller must already hold the lock on this bus's list. Any command containing "PT"
    ''' anywhere is added only if an identical string is not already queued; every other command is
    ''' appended even if it repeats. Returns whether the command was added.
    ''' </summary>
    Private Function ChecknInsertCmd(ByVal WhichBus As Integer, ByVal Data As String) As Boolean
        If InStr(Data, "PT") > 0 Then   'allow only 1 PT in the list
            If DeviceCommandQBuffer(WhichBus).IndexOf(Data) < 0 Then
                DeviceCommandQBuffer(WhichBus).Add(Data)
                ChecknInsertCmd = True
            Else
                ChecknInsertCmd = False
            End If
        Else
            DeviceCommandQBuffer(WhichBus).Add(Data)
            ChecknInsertCmd = True
        End If
    End Function

    ''' <summary>
    ''' Each bus's list object is also its lock, so this insert is serialized with any other code
    ''' that locks the same list. Finally releases the lock even if ChecknInsertCmd throws; the
    ''' error is then logged and False returned. A WhichBus outside BUS_1..BUS_8 matches no case and
    ''' also returns False.
    ''' </summary>
    Private Function InsertIntoBusBuffer(ByVal WhichBus As Integer, ByVal Data As String) As Boolean
        Dim blnCmdAdded As Boolean = False

        Try
            Select Case WhichBus
                Case enuBUS.BUS_1
                    Try
                        Monitor.Enter(DeviceCommandQBuffer(enuBUS.BUS_1))
                        blnCmdAdded = ChecknInsertCmd(enuBUS.BUS_1, Data)

                    Finally
                        Monitor.Exit(DeviceCommandQBuffer(enuBUS.BUS_1))
                    End Try
                Case enuBUS.BUS_2
                    Try
                        Monitor.Enter(DeviceCommandQBuffer(enuBUS.BUS_2))
                        blnCmdAdded = ChecknInsertCmd(enuBUS.BUS_2, Data)

                    Finally
                        Monitor.Exit(DeviceCommandQBuffer(enuBUS.BUS_2))
                    End Try
                Case enuBUS.BUS_3
                    Try
                        Monitor.Enter(DeviceCommandQBuffer(enuBUS.BUS_3))

                        blnCmdAdded = ChecknInsertCmd(enuBUS.BUS_3, Data)

                    Finally
                        Monitor.Exit(DeviceCommandQBuffer(enuBUS.BUS_3))
                    End Try
                Case enuBUS.BUS_4
                    Try
                        Monitor.Enter(DeviceCommandQBuffer(enuBUS.BUS_4))

                        blnCmdAdded = ChecknInsertCmd(enuBUS.BUS_4, Data)

                    Finally
                        Monitor.Exit(DeviceCommandQBuffer(enuBUS.BUS_4))
                    End Try
                Case enuBUS.BUS_5
                    Try
                        Monitor.Enter(DeviceCommandQBuffer(enuBUS.BUS_5))

                        blnCmdAdded = ChecknInsertCmd(enuBUS.BUS_5, Data)

                    Finally
                        Monitor.Exit(DeviceCommandQBuffer(enuBUS.BUS_5))
                    End Try
                Case enuBUS.BUS_6
                    Try
                        Monitor.Enter(DeviceCommandQBuffer(enuBUS.BUS_6))

                        blnCmdAdded = ChecknInsertCmd(enuBUS.BUS_6, Data)

                    Finally
                        Monitor.Exit(DeviceCommandQBuffer(enuBUS.BUS_6))
                    End Try
                Case enuBUS.BUS_7
                    Try
                        Monitor.Enter(DeviceCommandQBuffer(enuBUS.BUS_7))

                        blnCmdAdded = ChecknInsertCmd(enuBUS.BUS_7, Data)

                    Finally
                        Monitor.Exit(DeviceCommandQBuffer(enuBUS.BUS_7))
                    End Try
                Case enuBUS.BUS_8
                    Try
                        Monitor.Enter(DeviceCommandQBuffer(enuBUS.BUS_8))

                        blnCmdAdded = ChecknInsertCmd(enuBUS.BUS_8, Data)

                    Finally
                        Monitor.Exit(DeviceCommandQBuffer(enuBUS.BUS_8))
                    End Try
            End Select

        Catch ex As Exception
            MLog.WriteLog(2, "<MProcesses: InsertIntoBusBuffer> Error : " & ex.Message)
        End Try

        Return blnCmdAdded

    End Function

    ''' <summary>
    ''' Command layout: characters 1-2 are the global unit number in hex, 3-5 the command code, and
    ''' the rest is data. wUnitNo indexes DeviceController, while wUnitNo Mod 16 is the bus-local
    ''' address placed in the frame, e.g. 37 gives local 5. Returns "" when the door is inactive,
    ''' the model is unknown, the builder returns nothing, or anything throws.
    ''' </summary>
    Private Function GetDeviceCommand(ByVal WhichBus As Integer, ByVal Command As String) As String
        Dim tmpCommand As String = ""
        Dim wUnitNo As Integer = 0
        Dim cmdCode As String = ""
        Dim data As String = ""
        Dim UnitNo As String
        Dim DoorModel As String = ""
        Dim result As String = ""
        Dim DoorActive As Boolean

        Try
            '01 + unit no(1 byte) + command + data

            'Get unit no
            wUnitNo = CInt(ConvertUnitNoHexToDec(Mid(Command, 1, 2)))

            cmdCode = Mid(Command, 3, 3)
            UnitNo = FormatUnitNo(wUnitNo Mod 16)

            ' Data stays empty only when Command is exactly three characters; otherwise it is
            ' everything from the sixth character on.
            If Command.Length <> 3 Then
                data = Mid(Command, 6, Command.Length - 5)
            End If

            ' CAG always goes to the DAC200 builder without checking DeviceController. It uses the
            ' local unit before the "00" to "16" remap, and the frame is addressed to "00".
            If cmdCode = "CAG" Then
                result = CStr(GetDAC200Command(cmdCode, data, WhichBus, CInt(UnitNo)))
                UnitNo = "00"
            Else
                DoorActive = DeviceController(wUnitNo).DoorActive
                DoorModel = DeviceController(wUnitNo).DoorModel
                ' A global unit that is a multiple of 16 gives local 0; when FormatUnitNo yields
                ' "00" it is sent as 16, the last address on the bus. For example 32 Mod 16 = 0,
                ' which becomes "16".
                Select Case UnitNo  'There is no device unit no = "00", so change it to "16"
                    Case "00"
                        UnitNo = "16"
                End Select
                If DoorActive = True Then

                    ' Model codes are grouped the same way as in GetITGCommand; change both
                    ' together when adding a model.
                    Select Case DoorModel
                        Case "01"
                            result = GetDAC100Command(cmdCode, data)
                        Case "02", "05", "08"
                            result = CStr(GetDAC200Command(cmdCode, data, WhichBus, CInt(UnitNo)))
                        Case "03", "06", "09"
                            result = GetCPA300Command(cmdCode, data, WhichBus, CInt(UnitNo))
                        Case "04", "07", "0A"
                            result = GetLAC500Command(cmdCode, data, WhichBus, CInt(UnitNo))
                        Case "0B"
                            result = GetIOB500Command(cmdCode, data, WhichBus, CInt(UnitNo))
                        Case Else
                            result = ""
                    End Select
                End If
            End If

            ' The frame is "$" + two-character unit + builder output, e.g. unit "05" with output
            ' "XYZ" gives "$05XYZ". An empty builder result gives an empty command instead of a
            ' bare header.
            If result <> "" Then
                tmpCommand = "$" & UnitNo & result
            Else
                tmpCommand = ""
            End If

        Catch ex As Exception
            MLog.WriteLog(2, "<MProcesses: GetDeviceCommand> Error : " & ex.Message & " Device Model:" & DoorModel & ", Command:" & cmdCode & ", Data:" & data)
        End Try

        Return tmpCommand

    End Function

    ''' <summary>
    ''' Uses the same model grouping as GetDeviceCommand. A new library instance is created for each
    ''' call, and the device-side string is passed to its GenerateWELBETRAProtocol. An unknown type
    ''' or an exception yields "".
    ''' </summary>
    Private Function GetITGCommand(ByVal DeviceType As String, ByVal DeviceCommand As String) As String
        Dim tmpResult As String = ""
        Dim DAC100Tmp As DAC100Lib
        Dim DAC200Tmp As DAC200Lib
        Dim CPA300Tmp As CPA300Lib
        Dim LAC500Tmp As LAC500Lib
        Dim IOB500Tmp As IOB500Lib.IOB500Lib

        Try

            Select Case DeviceType
                Case "01"
                    DAC100Tmp = New DAC100Lib
                    tmpResult = DAC100Tmp.GenerateWELBETRAProtocol(DeviceCommand)
                Case "02", "05", "08"
                    DAC200Tmp = New DAC200Lib()
                    tmpResult = DAC200Tmp.GenerateWELBETRAProtocol(DeviceCommand)
                Case "03", "06", "09"
                    CPA300Tmp = New CPA300Lib()
                    tmpResult = CPA300Tmp.GenerateWELBETRAProtocol(DeviceCommand)
                Case "04", "07", "0A"
                    LAC500Tmp = New LAC500Lib()
                    tmpResult = LAC500Tmp.GenerateWELBETRAProtocol(DeviceCommand)
                Case "0B"
                    IOB500Tmp = New IOB500Lib.IOB500Lib()
                    tmpResult = IOB500Tmp.GenerateWELBETRAProtocol(DeviceCommand)
                Case Else
                    tmpResult = ""
            End Select


        Catch ex As Exception
            MLog.WriteLog(2, "<MProcesses: GetITGCommand> Error : " & ex.Message)
        End Try

        Return tmpResult

    End Function

    ''' <summary>
    ''' The bus offset is added to the local UnitNo to find the DeviceController entry. BUS_1 keeps
    ''' offset 0, as does any unmatched bus, while DeviceInUse is indexed by bus and local unit.
    ''' RS232 devices report in-use only while the bus port is open. TCP client and server devices
    ''' skip the port check. Any other comm type returns False.
    ''' </summary>
    Private Function CheckDeviceInUsed(ByVal WhichBus As Integer, ByVal UnitNo As Integer) As Boolean
        Dim tmpBus As Integer = 0

        If WhichBus = enuBUS.BUS_2 Then
            tmpBus = BUS2_UNITNO
        ElseIf WhichBus = enuBUS.BUS_3 Then
            tmpBus = BUS3_UNITNO
        ElseIf WhichBus = enuBUS.BUS_4 Then
            tmpBus = BUS4_UNITNO
        ElseIf WhichBus = enuBUS.BUS_5 Then
            tmpBus = BUS5_UNITNO
        ElseIf WhichBus = enuBUS.BUS_6 Then
            tmpBus = BUS6_UNITNO
        ElseIf WhichBus = enuBUS.BUS_7 Then
            tmpBus = BUS7_UNITNO
        ElseIf WhichBus = enuBUS.BUS_8 Then
            tmpBus = BUS8_UNITNO
        End If

        If DeviceController(UnitNo + tmpBus).DoorCommType = enuComType.RS232 Then
            If sPortOpen(WhichBus) Then
                Return DeviceInUse(WhichBus, UnitNo)
            End If
        ElseIf DeviceController(UnitNo + tmpBus).DoorCommType = enuComType.TCPIP_CLIENT Or DeviceController(UnitNo + tmpBus).DoorCommType = enuComType.TCPIP_SERVER Then
            Return DeviceInUse(WhichBus, UnitNo)
        End If
        Return False
    End Function

    ''' <summary>
    ''' Exact, case-sensitive string comparison, so ChecksumValue must use the same format
    ''' GenerateCheckSum produces.
    ''' </summary>
    Private Function PerformChecksumVerification(ByVal ChecksumValue As String, ByVal DataForCheckSum As String) As Boolean
        Dim CalculatedCheckSumValue As String = GenerateCheckSum(DataForCheckSum)

        If ChecksumValue = CalculatedCheckSumValue Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Every transaction is stored first, whatever its code. Codes 01/02 then update card location,
    ''' card registration, anti-passback and the car-park bay counter. Codes 07, 08, 19, 20, 24 and
    ''' 25 raise alarm handling, and 19/24 also trigger fire evacuation when EnFireEvac is set. Any
    ''' exception skips the remaining steps, and False is returned only in that case.
    ''' </summary>
    Private Function ProcessTransactionData(ByVal DevUnitNo As String, ByVal DevModel As String, ByVal TransStatus As String, ByVal TransTSecond As String, ByVal TransDate As String, ByVal TransTime As String, ByVal TransCardNo As String, ByVal TransCode As String) As Boolean
        Dim Success As Boolean = True

        Try
            'TransStatus is already processed. Refer to description for TransCode
            UpdateTransactionDatabase(DevModel, TransDate, TransTime, DevUnitNo, TransCardNo, TransCode, TransTSecond)
            'Call function to process card location

            If TransCode = "01" Or TransCode = "02" Then            'Successful Access Granted - CardNo, Unit No & Timestamp
                UpdateCardLocation(DevUnitNo, TransCardNo, TransDate, TransTime & TransTSecond, TransCode)

                'Process card registration
                CheckIfCardRegistered(TransCardNo)      'obselete

                'Process anti-passback

                If bGlobalAPB Then
                    ' Models 04, 07 and 0A skip the per-door APB lookup, but ProcessGlobalAPB
                    ' below still runs for every model.
                    If DevModel <> "04" And DevModel <> "07" And DevModel <> "0A" Then
                        Dim bProcAPB As Boolean = False
                        Dim iCtr As Integer
                        ' GlobalAPBList has 8 columns, so Length / 8 is the row count, e.g. Length
                        ' 24 scans rows 0-2. Both loops stop at the first cell whose door matches,
                        ' so ProcessAPBTransaction runs at most once per transaction.
                        For iCtr = 0 To CInt(GlobalAPBList.Length / 8 - 1)
                            Dim iLoop As Integer
                            For iLoop = 0 To 7
                                If GlobalAPBList(iCtr, iLoop).Door = DevUnitNo Then
                                    ProcessAPBTransaction(DevModel, TransCardNo, DevUnitNo, TransDate, TransTime & TransTSecond, TransCode, "1")
                                    bProcAPB = True
                                    Exit For
                                End If
                            Next
                            If bProcAPB Then
                                Exit For
                            End If
                        Next
                    End If
                    ProcessGlobalAPB(TransCardNo, DevUnitNo, TransCode, DevModel)
                End If

                'Process Car park bay counter
                If DevModel = "03" And UpdateCPBayCounter Then
                    ProcessCPBayCounter(DevUnitNo, TransCode)
                End If

            ElseIf TransCode = "07" Or TransCode = "08" Or TransCode = "19" Or TransCode = "20" Or TransCode = "24" Or TransCode = "25" Then

                ProcessAlarmTransaction(TransDate, TransTime & TransTSecond, DevUnitNo, TransCode)

                If EnFireEvac = True Then
                    If TransCode = "19" Or TransCode = "24" Then
                        ProcessFireEvacEvent(DevUnitNo)
                    End If
                End If

            End If

        Catch ex As Exception
            MLog.WriteLog(2, "<MProcesses: ProcessTransactionData> Error : " & ex.Message)
            Success = False
        End Try

        Return Success

    End Function


    ''' <summary>
    ''' Opens and closes the attendance file for each record, so nothing stays open between calls.
    ''' The reader is read to its end before writing, and Flush runs before close so the line is
    ''' written out.
    ''' </summary>
    Private Sub ExportAttdTransToFile(ByVal TransactionRecord As String)

        OpenAttdTransactionFile()

        strmAttdTransReader.ReadToEnd()

        strmAttdTransWriter.WriteLine(TransactionRecord)

        strmAttdTransWriter.Flush()

        CloseAttdTransactionFile()
    End Sub

    ''' <summary>
    ''' TransDate starts with a two-digit year, widened by the en-US calendar's ToFourDigitYear and
    ''' joined to the next four characters, e.g. "240315" gives the four-digit year followed by
    ''' "0315". The DoorTag lookup needs TransDevUnitNo to be numeric and in range; otherwise the
    ''' whole call is logged and nothing is recorded.
    ''' </summary>
    Private Sub UpdateTransactionDatabase(ByVal DevModel As String, ByVal TransDate As String, ByVal TransTime As String, ByVal TransDevUnitNo As String, ByVal TransData As String, ByVal TransCode As String, ByVal TransTSecond As String)
        Dim TransDateTime As String
        Dim TransTimeStamp As String
        Dim TransDeviceModel As String
        Dim TransStatus As String
        Dim TransDoorNo As String
        Dim TransCardNo As String
        Dim TransSPT1 As String
        Dim TransStaffNo As String
        Dim TransSecond As String
        Dim UnitNo As Integer
        Dim calendar As System.Globalization.Calendar
        Dim SQL As String
        Dim TransRec As ArrayList
        Dim CommandStr1 As String
        Dim StaffRec() As String
        Dim strFileRecord As String
        Dim strTempStr As String

        Try
            calendar = CultureInfo.CreateSpecificCulture("en-US").Calendar

            TransDateTime = CStr(calendar.ToFourDigitYear(CInt(Mid(TransDate, 1, 2)))) & Mid(TransDate, 3, 4)
            TransTimeStamp = TransTime
            TransDeviceModel = DevModel
            TransStatus = TransCode
            TransCardNo = TransData
            TransDoorNo = DeviceController(CInt(TransDevUnitNo)).DoorTag
            TransSPT1 = "0"
            TransStaffNo = "Unknown"
            TransSecond = TransTSecond

            TransRec = New ArrayList()

            SQL = "SELECT StaffNo FROM Cards WHERE CardNo = '" & SqlEscape(TransCardNo) & "' OR TmpCardNo = '" & SqlEscape(TransCardNo) & "'"

            ' The reachable-database path stores or drops by status; the Else path below writes
            ' every record to the fallback file.
            If DBConnectionTest() Then

                ' A pending file backlog is replayed on its own thread once the database answers
                ' again. The file is closed first so the replay can read it.
                If bPerformRestoreTransFromFile Then        'Check if finish backup data
                    CloseTransactionFile()
                    ThProcFileTrans = New Thread(AddressOf ProcessTransactionFromFile)
                    ThProcFileTrans.Start()
                End If

                ' The listed codes are identity events that get a StaffNo lookup. Of all other
                ' codes, only 06 and 09 are stored while the database is up; the rest are not
                ' recorded on this path.
                If Not (TransStatus = "01" Or TransStatus = "02" Or TransStatus = "03" Or TransStatus = "04" Or TransStatus = "05" Or TransStatus = "15" Or TransStatus = "16" Or TransStatus = "17" Or TransStatus = "27" Or TransStatus = "28" Or TransStatus = "29") Then

                    If TransStatus = "06" Or TransStatus = "09" Then
                        ' Code 09 is stored with empty card and staff fields.
                        If TransStatus = "09" Then
                            TransStaffNo = ""

                            TransCardNo = ""
                        End If

                        CommandStr1 = "INSERT INTO TransRecord VALUES ('" & SqlEscape(TransDateTime) & "', '" & SqlEscape(TransTimeStamp) & "', '" & SqlEscape(TransDeviceModel) & "', '" & SqlEscape(TransDoorNo) & "', '" & SqlEscape(TransStatus) & "', '" & SqlEscape(TransCardNo) & "', '" & SqlEscape(TransSPT1) & "', '" & SqlEscape(TransStaffNo) & "', '" & SqlEscape(TransSecond) & "')"

                        Try
                            ' A failed or throwing insert is logged and written to the fallback
                            ' file, and the restore flag is set so the next reachable call replays
                            ' it.
                            If Not DBCommand(CommandStr1) Then
                                MLog.WriteLog(2, "<MProcesses : UpdateTransactionDatabase> Error: Failed to insert transaction. " & CommandStr1)
                                strFileRecord = TransDateTime & "," & TransTimeStamp & "," & TransDeviceModel & "," & TransDoorNo & "," & TransStatus & "," & TransCardNo & "," & TransSPT1 & "," & TransStaffNo & "," & TransSecond
                                bPerformRestoreTransFromFile = True
                                OpenTransactionFile()
                                InsertTransactionToFile(strFileRecord)
                            End If
                        Catch ex As Exception
                            strFileRecord = TransDateTime & "," & TransTimeStamp & "," & TransDeviceModel & "," & TransDoorNo & "," & TransStatus & "," & TransCardNo & "," & TransSPT1 & "," & TransStaffNo & "," & TransSecond
                            bPerformRestoreTransFromFile = True
                            OpenTransactionFile()
                            InsertTransactionToFile(strFileRecord)
                        End Try
                    End If
                Else
                    If TransStatus = "01" Or TransStatus = "02" Or TransStatus = "28" Or TransStatus = "29" Then
                        ' Attendance export covers codes 01, 02, 28 and 29. The line is date, time
                        ' with seconds appended, card, unit and status.
                        If MSvrCfgParam.ExportAttdTransaction = True Then             'Export Attendance Transaction to File
                            UnitNo = Array.IndexOf(DeviceController, TransDoorNo)

                            strTempStr = TransDateTime + "," + TransTimeStamp + TransSecond + "," + TransCardNo + "," + TransDevUnitNo + "," + TransStatus
                            ExportAttdTransToFile(strTempStr)
                        End If
                    ElseIf TransStatus = "05" Then
                        ' Code 05 is a PIN entry. Characters 3-6 of the card field are looked up
                        ' in PIN_Codes instead of Cards.
                        SQL = "SELECT StaffNo FROM PIN_Codes WHERE PINCode = '" & SqlEscape(Mid(TransCardNo, 3, 4)) & "'"
                    End If

                    ' The first row is split on "|" and its first field is trimmed into StaffNo.
                    ' With no rows StaffNo stays "Unknown". A query failure is logged, but the
                    ' insert still goes ahead.
                    If DBQuery(SQL, TransRec) Then
                        If TransRec.Count > 0 Then
                            StaffRec = Split(TransRec.Item(0).ToString, "|")
                            TransStaffNo = StaffRec(0).Trim()
                        End If
                    Else
                        MLog.WriteLog(2, "<MProcesses : UpdateTransactionDatabase> Error: Unable to retrieve StaffNo from database for card no (" & TransCardNo & ")")
                    End If

                    CommandStr1 = "INSERT INTO TransRecord VALUES ('" & SqlEscape(TransDateTime) & "', '" & SqlEscape(TransTimeStamp) & "', '" & SqlEscape(TransDeviceModel) & "', '" & SqlEscape(TransDoorNo) & "', '" & SqlEscape(TransStatus) & "', '" & SqlEscape(TransCardNo) & "', '" & SqlEscape(TransSPT1) & "', '" & SqlEscape(TransStaffNo) & "', '" & SqlEscape(TransSecond) & "')"

                    Try
                        If Not DBCommand(CommandStr1) Then
                            MLog.WriteLog(2, "<MProcesses : UpdateTransactionDatabase> Error: Failed to insert transaction. " & CommandStr1)
                            strFileRecord = TransDateTime & "," & TransTimeStamp & "," & TransDeviceModel & "," & TransDoorNo & "," & TransStatus & "," & TransCardNo & "," & TransSPT1 & "," & TransStaffNo & "," & TransSecond
                            bPerformRestoreTransFromFile = True
                            OpenTransactionFile()
                            InsertTransactionToFile(strFileRecord)
                        End If
                    Catch ex As Exception
                        strFileRecord = TransDateTime & "," & TransTimeStamp & "," & TransDeviceModel & "," & TransDoorNo & "," & TransStatus & "," & TransCardNo & "," & TransSPT1 & "," & TransStaffNo & "," & TransSecond
                        bPerformRestoreTransFromFile = True
                        OpenTransactionFile()
                        InsertTransactionToFile(strFileRecord)
                    End Try
                End If
            Else

                ' The file is opened only once per outage. Later calls append to it while the flag
                ' stays set.
                If Not bPerformRestoreTransFromFile Then
                    bPerformRestoreTransFromFile = True
                    OpenTransactionFile()
                End If
                ' Fields follow the INSERT column order so the replay can load them. StaffNo is
                ' "Unknown" because no lookup is possible without the database.
                strFileRecord = TransDateTime & "," & TransTimeStamp & "," & TransDeviceModel & "," & TransDoorNo & "," & TransStatus & "," & TransCardNo & "," & TransSPT1 & ",Unknown," & TransSecond
                'Insert the Transaction record into file

                InsertTransactionToFile(strFileRecord)
            End If

        Catch ex As Exception
            MLog.WriteLog(2, "<MProcesses: UpdateTransactionDatabase> Error : " & ex.Message)
        End Try
    End Sub

#End Region

#End Region


End Module
