' Decodes one comma-separated reply from a device controller on bus DevBus, builds the matching
' line for the client and keeps the bus's polling state moving. The first Try reads the two-digit
' unit and the three-character command from the second field. It maps the physical unit to a
' logical one, offset by 16 per bus, and the command to an internal code, and marks anything it
' cannot read for the corrupted-data path. The second Try splits the payload by its length, checks
' the checksum when a transaction count is present, and builds a per-command line that is handed
' to QueueClientData. Shared state such as DevColdStart, CurrentSendingDevice, CurrMPUnitNo,
' CorruptedDataReceived, SendCmdUser and CmdData is read and reset along the way, and the Finally
' block passes the pointer decision to ProcessIncrementPointer.
Imports System
Imports System.Math
Imports Microsoft.VisualBasic.DateAndTime
Imports Microsoft.VisualBasic

Partial Module MProcesses

    ''' <summary>
    ''' Data must hold at least two comma-separated fields, and only the second is parsed. DevBus is
    ''' 1-based, since logical unit numbers are offset by 16 * (DevBus - 1). IPAddress is used only
    ''' in the SDI reply.
    ''' </summary>
    Public Sub ProcessDeviceData(ByVal Data As String, ByVal DevBus As Integer, ByVal IPAddress As String)
        ' Set True only in three cases: a poll transaction was handled, a poll reply failed its
        ' checksum, or the corrupted-data counter tripped. The Finally block passes it to
        ' ProcessIncrementPointer.
        Dim pOldCmd As Boolean = False

        Dim Cmd As String = ""

        Dim pData As String = ""
        Dim pUnitNo As String = ""
        Dim pCmd As String = ""
        Dim pLUnitNo As String = ""
        Dim gData As String = ""
        Dim ChecksumOK As Boolean
        Dim pTimeHex As String
        Dim TransactCount As String = ""
        Dim pOrigTransactData As String = ""
        Dim DeviceModel As String = "00"
        Dim Result As String = ""
        Dim pRcvCmd As String = ""
        Dim DataReply As String = ""
        Dim TOFlag As Boolean = False
        ' Despite its name, True marks the reply as unreadable or invalid, and it routes the
        ' second stage to the "XX" corrupted-data branch.
        Dim NoErrorOnDevice As Boolean = False
        ' Cleared only for a two-character status that repeats the stored door status or is not
        ' numeric, so that no client line is queued for it.
        Dim pRequestDataSave As Boolean = True
        Try

            Dim RcvParts() As String = Split(Data, ",")
            Dim RcvPart As String = ""
            Dim pos As Integer = 0

            ' Index 1 throws if Data has no comma, and the Catch below then marks the reply as
            ' corrupted.
            RcvPart = RcvParts(1).Trim
            ' The search starts at position 2, so a '$' already in the first position is left
            ' where it is.
            pos = InStr(2, RcvPart, "$")

            If pos > 0 Then '- found, extract data until exclamation mark
                ' Keeps from the '$' to the end minus two characters. Example: with length 12 and
                ' '$' at 3, it takes 12 - 4 = 8 characters, positions 3 to 10.
                RcvPart = Mid(RcvPart, pos, RcvPart.Length - (pos + 1))
            Else
                ' Makes sure the frame starts with '$', so that the fixed offsets below line up:
                ' unit at 2-3, command at 4-6, data from 7.
                If InStr(RcvPart, "$") = 0 Then
                    RcvPart = "$" & RcvPart
                End If
            End If

            ' A non-numeric unit pair leaves both unit strings empty, which later forces the
            ' corrupted path.
            pUnitNo = Mid(RcvPart, 2, 2)

            If Not IsNumeric(pUnitNo) Then
                pUnitNo = ""
                pLUnitNo = ""
            Else
                Dim pPhysicalUnitNo As Integer = CInt(pUnitNo)
                Dim pLogicalUnitNo As Integer = 0
                ' The logical number is read back from pLogicalUnitNo after this call.
                ConvertPhysicalToLogicalUnitNo(DevBus, pPhysicalUnitNo, pLogicalUnitNo)


                ' A logical number of 0, or one above the last unit listed for this bus plus the
                ' bus offset, falls back to the device currently being polled. Example: bus 2 with
                ' CurrentSendingDevice 3 gives 3 + 16 = "19".
                If pLogicalUnitNo = 0 Or (pLogicalUnitNo > (BusUnitNo(DevBus)((BusUnitNo(DevBus).Count - 1)) + (16 * (DevBus - 1)))) Then
                    pLUnitNo = String.Format("{0:00}", CurrentSendingDevice(DevBus) + (16 * (DevBus - 1)))
                Else
                    pLUnitNo = String.Format("{0:00}", pLogicalUnitNo)
                End If
            End If

            ' The DoorModel of the logical unit decides how GetITGCommand reads the command code,
            ' and it is echoed in every reply line.
            If pLUnitNo <> "" Then
                DeviceModel = DeviceController(CInt(pLUnitNo)).DoorModel
            Else
                DeviceModel = "00"
            End If


            pCmd = Mid(RcvPart, 4, 3)


            ' "2PT" maps straight to PollTransactCmd with no model lookup. Other codes go through
            ' GetITGCommand, where an empty result means the code is unknown for this model.
            If pCmd = "2PT" Then
                pRcvCmd = PollTransactCmd
            Else
                pRcvCmd = GetITGCommand(DeviceModel, pCmd)
            End If


            ' With no usable unit or command, the unit at the head of this bus's command queue
            ' (characters 2-3, or 0 if the queue is empty) is taken as the sender. The reply then
            ' becomes "DRX" on the corrupted path.
            If pLUnitNo = "" Or pRcvCmd = "" Then
                NoErrorOnDevice = True
                pRcvCmd = "DRX"

                Dim pUnitQ As Integer = 0
                If DeviceCommandQBuffer(DevBus).Count > 0 Then
                    pUnitQ = CInt(Mid(DeviceCommandQBuffer(DevBus)(0).ToString, 2, 2))
                End If
                ConvertPhysicalToLogicalUnitNo(DevBus, pUnitQ, pLUnitNo)
                ' pUnitNo here is not zero-padded, for example "5". Later code uses it only
                ' through CInt.
                pUnitNo = CStr(pUnitQ)

                ' Re-padded to the two-digit form that the other lookups and reply lines use.
                pLUnitNo = String.Format("{0:00}", CInt(pLUnitNo))
                DeviceModel = DeviceController(CInt(pLUnitNo)).DoorModel
            End If

            ' The payload is everything after the '$', the unit and the command, starting at
            ' position 7. Its length picks the parsing branch below.
            gData = Mid(RcvPart, 7, RcvPart.Length - 6)

        Catch Ex As Exception
            ' Any parse failure above sends the reply down the corrupted-data path instead of
            ' ending the call.
            NoErrorOnDevice = True
            MLog.WriteLog(LogType.Error, "<MProcesses : ProcessDeviceData> Error : Proccess Command Origin - " + Ex.Message)

        End Try


        Try

            If Not NoErrorOnDevice Then

                ' Branches on payload length. Lengths 6, 12, 22 and 24 end in a two-character
                ' transaction count, which feeds the checksum check together with DataReply.
                If gData.Length = 1 Then
                    Result = Mid(gData, 1, 1)


                ElseIf gData.Length = 2 Then
                    ' "TO" on its own leaves Result empty, so the generic "TO" line is built
                    ' later.
                    If gData = "TO" Then
                        TOFlag = True

                    ElseIf gData = "RQ" Then
                        ' "RQ" clears the command, so none of the reply branches below builds a
                        ' line.
                        pRcvCmd = ""
                    ElseIf IsNumeric(gData) Then
                        Result = gData
                        ' Only a changed status is stored and forwarded. An equal status turns
                        ' pRequestDataSave off and nothing is queued.
                        If gData <> DeviceController(CInt(pLUnitNo)).PrevDoorStatus Then

                            'Save Door Status in Device Informations
                            DeviceController(CInt(pLUnitNo)).PrevDoorStatus = gData
                        Else
                            pRequestDataSave = False

                        End If
                    Else
                        pRequestDataSave = False
                    End If

                ElseIf gData.Length = 6 Then '- 2 Parameters : Result + Count
                    Result = Mid(gData, 1, 4)
                    TransactCount = Mid(gData, 5, 2)
                    DataReply = Result

                ElseIf gData.Length = 8 Then
                    If InStr(gData, "TO") > 0 Then 'Touch TXT
                        ' Takes characters 3 to 8, the six characters after a leading "TO", and
                        ' sets TOFlag. These payloads carry no count, so they reach the touch
                        ' branch below.
                        Result = Mid(gData, 3, gData.Length - 2)
                        TOFlag = True


                    Else
                        ' Without "TO", only the last two characters are kept.
                        Result = Mid(gData, 7, 2)

                    End If

                ElseIf gData.Length = 12 Then '- 2 Parameters : Result + Count
                    Result = Mid(gData, 1, 10)
                    TransactCount = Mid(gData, 11, 2)
                    DataReply = Result

                ElseIf gData.Length = 22 Then '- 2 Parameters : Result + Count
                    Result = Mid(gData, 1, 20)
                    TransactCount = Mid(gData, 21, 2)
                    DataReply = Result

                ElseIf gData.Length = 24 Then '- 2 Parameters : Result + Count - CS_UNITNO_CMD_DATA_CNT
                    ' The layout is a 2-character command, a 20-character result and a 2-character
                    ' count. DataReply joins command and result for the checksum before the
                    ' rewrite below can change Result.
                    Cmd = Mid(gData, 1, 2)
                    Result = Mid(gData, 3, 20)
                    TransactCount = Mid(gData, 23, 2)
                    DataReply = Cmd + Result


                    '20100921 - check for invalid transaction number return by device contoller
                    If InStr(Result, "FFF") > 0 Then

                        ' Both CDbl calls run because And does not short-circuit, so characters
                        ' 19-20 must be numeric or the outer Catch logs the reply. When characters
                        ' 14-18 are not numeric and 19-20 lie in 3 to 99, characters 14-18 become
                        ' "00000". Example: a result ending "FFFFF05" keeps the "05" and zeroes
                        ' the five characters before it.
                        If Not IsNumeric(Mid(Result, 14, 5)) And CDbl(Mid(Result, 19, 2)) >= 3 And CDbl(Mid(Result, 19, 2)) <= 99 Then
                            Result = Mid(Result, 1, 13) + "00000" + Mid(Result, 19, 2)

                        Else
                            ' Any other "FFF" reply is treated as corrupted. Clearing
                            ' TransactCount skips the checksum and routes the reply to the "XX"
                            ' branch.
                            NoErrorOnDevice = True
                            Result = ""
                            pRcvCmd = "DRX"
                            TransactCount = ""
                        End If
                    End If

                Else
                    ' Other lengths carry no count, so no checksum runs and the whole payload
                    ' becomes the result.
                    TransactCount = ""
                    Result = Mid(gData, 1, gData.Length)
                    Cmd = ""
                End If
            Else
                TransactCount = ""
                Result = ""
                Cmd = ""
            End If

            ' For a unit still in cold start, a poll reply is turned into "SCS" and the flag is
            ' cleared. Clearing TransactCount sends it to the "SCS" line below. Any other reply
            ' queues a priority-5 poll for the unit instead.
            If pUnitNo <> "" AndAlso DevColdStart(DevBus, CInt(pUnitNo)) Then
                If pRcvCmd = PollTransactCmd Then
                    pRcvCmd = "SCS"
                    DevColdStart(DevBus, CInt(pUnitNo)) = False
                    TransactCount = ""
                Else
                    QueueToBusBufferPriority(DevBus, 5, ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) & PollTransactCmd)
                End If

            End If

            ' Twelve digits, two each for year, month, day, hour, minute and second. It is
            ' appended to most reply lines and sliced for SSC.
            pTimeHex = DateTime.Now.ToString("yyMMddHHmmss")


            ChecksumOK = True
            ' Only replies that carry a count are checksum-verified. All others go to the Else
            ' branch further down.
            If TransactCount <> "" Then

                '- If Data is available, check checksum, if checksum failed, 
                If PerformChecksumVerification(TransactCount, DataReply) Then

                    ' Result is 20 characters: transaction number (1-2), card hex (3-8), date
                    ' (9-12), time field (13-18) and type (19-20).
                    If pRcvCmd = PollTransactCmd Then

                        'Transaction format for polling command : 
                        'TransactionNo + CardHexNumber + HexDate + HexTime + TransactionType

                        Dim pTransactionNo As String = Mid(Result, 1, 2)
                        Dim pCardHexNo As String = Mid(Result, 3, 6)
                        Dim pDate As String = Mid(Result, 9, 4)
                        Dim pTime As String = Mid(Result, 13, 6)
                        Dim pTType As String = Mid(Result, 19, 2)
                        Dim pCardNo = ""

                        If CardFormat = "1" And pTType <> "05" Then
                            ' The card number is taken from characters 13-18. It is converted from
                            ' hex to decimal when CardFormat is "1", unless the type is "05".
                            pCardNo = ConvertCardNoHexToDec(pTime)
                        Else
                            pCardNo = pTime
                        End If


                        ' A transaction number that is not digits, or falls outside 1 to 59, is
                        ' sent on as "00".
                        If Not IsDigit(pTransactionNo) Then
                            pTransactionNo = "00"
                        Else
                            If (CDbl(pTransactionNo) <= 0) Or (CDbl(pTransactionNo) >= 60) Then
                                pTransactionNo = "00"
                            End If
                        End If


                        ' When ProcessTransactionData accepts the record, pOldCmd and CurrMPUnitNo
                        ' tell ProcessIncrementPointer in the Finally block to act for this unit.
                        If ProcessTransactionData(pLUnitNo, DeviceModel, Cmd, pTransactionNo, pCardHexNo, pDate, pCardNo, pTType) Then
                            pOldCmd = True
                            CurrMPUnitNo(DevBus) = pUnitNo
                        End If

                        ' The client line carries the unit in hex and places the transaction
                        ' number after the date, unlike the received order.
                        pOrigTransactData = ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) + DeviceModel + pRcvCmd + Cmd + pCardHexNo + pDate + pTransactionNo + pTime + pTType + ControlM

                        ' The polling cursor follows the unit that actually answered. Example: bus
                        ' 2 with pLUnitNo "19" stores 19 - 16 = 3.
                        If pLUnitNo <> String.Format("{0:00}", CurrentSendingDevice(DevBus) + (16 * (DevBus - 1))) Then
                            CurrentSendingDevice(DevBus) = CInt(pLUnitNo) - (16 * (DevBus - 1))
                        End If

                    ElseIf pRcvCmd = "CCT" Then

                        Dim pCCTData As String = Mid(Result, 1, 4)

                        pOrigTransactData = ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) + DeviceModel + pRcvCmd + "OK" + Result + pTimeHex + ControlM


                    ElseIf pRcvCmd = "APD" Or pRcvCmd = "SFI" Then
                        pOrigTransactData = ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) + DeviceModel + pRcvCmd + Result + pTimeHex + ControlM

                    ElseIf pRcvCmd = "CAE" Then

                        ' The card number is the one stored for this bus and physical unit, not
                        ' one read from the reply.
                        Dim pCardNo As String = DevCurrentCardNo(DevBus, CInt(pUnitNo))

                        ' Reverses the three two-character pairs at the start of Result, so
                        ' "abcdef" becomes "efcdab". The time then comes from characters 7-10.
                        Dim pDate As String = Mid(Result, 5, 2) + Mid(Result, 3, 2) + Mid(Result, 1, 2)
                        Dim pTime As String = Mid(Result, 7, 4)

                        Dim pStates As String = "1"
                        ' Built before the override below, so the client line keeps the device's
                        ' values. The override affects only the anti-passback call.
                        Dim pCardStatus As String = pDate & pTime & "00"

                        Dim pCardNoDec As String = ""

                        If gData = "" Then
                            pDate = DateTime.Now.ToString("yyMMdd")
                            pTime = DateTime.Now.ToString("HHmm") + "00"
                            pStates = "0"
                        End If

                        If CardFormat = "1" Then
                            pCardNoDec = ConvertCardNoHexToDec(pCardNo)
                        Else
                            pCardNoDec = pCardNo
                        End If

                        ' UpdateAPBDevice is a one-shot flag per logical unit. It is cleared
                        ' before ProcessAPBTransaction runs with type "03".
                        If UpdateAPBDevice(CInt(pLUnitNo)) Then
                            UpdateAPBDevice(CInt(pLUnitNo)) = False
                            ProcessAPBTransaction(DeviceModel, pCardNoDec, pLUnitNo, pDate, pTime, "03", pStates)
                        End If


                        pOrigTransactData = ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) + DeviceModel + pRcvCmd + "OK" + pCardStatus + pCardNo + SendCmdUser + ControlM
                        ' SendCmdUser and CmdData hold the pending command's extra data. They are
                        ' cleared once used so that the next reply does not repeat them.
                        SendCmdUser = ""
                        CmdData = ""


                    ElseIf pRcvCmd = "SDI" Then

                        'LAC POSITION
                        If LACDevCheckCounter > 0 Then
                            ' While LACDevCheckCounter is positive, an SDI reply only stores
                            ' characters 7-9 as the unit's version and queues nothing.
                            LACDeviceVersion(DevBus, CInt(pUnitNo)) = Mid(Result, 7, 3)
                        Else
                            pOrigTransactData = ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) + DeviceModel + pRcvCmd + Result + "," + IPAddress + ControlM

                        End If

                    End If

                    ' A verified reply from a unit still in cold start also queues its own "SCSOK"
                    ' line directly, in addition to any line built above.
                    If DevColdStart(DevBus, CInt(pUnitNo)) Then
                        DevColdStart(DevBus, CInt(pUnitNo)) = False
                        QueueClientData(ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) & DeviceModel & "SCSOK" & pTimeHex & ControlM)
                    End If

                Else
                    'Corrupted Data

                    Dim strQData As String = ""

                    ' On a failed checksum, a poll reply still requests pointer handling for this
                    ' unit, just as on success. SDI and ADP are queued again at priority 5
                    ' instead.
                    If pRcvCmd = PollTransactCmd Then
                        pOldCmd = True
                        CurrMPUnitNo(DevBus) = pUnitNo
                        ChecksumOK = False

                    ElseIf pRcvCmd = "SDI" Then
                        strQData = "SDI"
                        ChecksumOK = True
                    ElseIf pRcvCmd = "ADP" Then
                        strQData = "ADP"
                        ChecksumOK = True

                    End If

                    If strQData <> "" Then
                        QueueToBusBufferPriority(DevBus, 5, ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) & strQData)
                    End If
                End If


            Else
                Dim strQData As String = ""
                ' When the unit is still in cold start, a touch reply skips this branch and falls
                ' to the command branch below, which handles cold start.
                If TOFlag AndAlso Not DevColdStart(DevBus, CInt(pUnitNo)) Then
                    strQData = "TO"

                    ' A six-character result is the card from an eight-character "TO" payload. It
                    ' is sent with the time stamp and may trigger an anti-passback record of type
                    ' "04" stamped with the current date and time.
                    If Result.Length = 6 Then

                        If IsNumeric(Result) Or IsHex(Result) Then
                            Dim CardNo As String = Result
                            pOrigTransactData = ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) + DeviceModel + pRcvCmd + strQData + pTimeHex + CardNo + ControlM

                            'UPDATE
                            If UpdateAPBDevice(CInt(pLUnitNo)) Then

                                ' The client line above keeps the raw card, and only the
                                ' anti-passback call receives the decimal form.
                                If CardFormat = "1" Then
                                    CardNo = ConvertCardNoHexToDec(CardNo)
                                End If

                                UpdateAPBDevice(CInt(pLUnitNo)) = False
                                ProcessAPBTransaction(DeviceModel, CardNo, pLUnitNo, Now.ToString("yyMMdd"), Now.ToString("HHmm"), "04", "0")
                            End If
                        End If

                    ElseIf Result.Length = 8 Then

                        If IsNumeric(Result) Or IsHex(Result) Then

                            ' The formatted line is kept in Result, and pOrigTransactData is not
                            ' set in this branch.
                            Result = ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) + DeviceModel + pRcvCmd + strQData + pTimeHex + Result + ControlM

                            If pRcvCmd = "CAE" Then
                                Dim pCurrentDate As String
                                pCurrentDate = String.Format("{0:00}", CInt(CDbl(Mid(Result, 7)) + 4))
                                Dim pCardno As String = Mid(Result, 1, 6)

                                If CardFormat = "1" Then
                                    pCardno = ConvertCardNoHexToDec(pCardno)
                                End If
                            End If

                        End If

                    Else
                        ' Covers the bare "TO" payload and any other result length.
                        pOrigTransactData = ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) + DeviceModel + pRcvCmd + strQData + pTimeHex + ControlM

                    End If

                    If pRcvCmd = PollTransactCmd Or pRcvCmd = MovePointerCmd Then
                        ChecksumOK = False
                    End If

                ElseIf NoErrorOnDevice Then
                    ' On the corrupted path, the command last sent on this bus (CurrentCmd1 to
                    ' CurrentCmd5 for buses 1 to 5) is read for the log and then cleared.
                    strQData = "XX"
                    NoErrorOnDevice = False
                    Dim prevcmdcode As String = ""
                    Select Case DevBus - 1
                        Case 0 : prevcmdcode = CurrentCmd1 : CurrentCmd1 = ""
                        Case 1 : prevcmdcode = CurrentCmd2 : CurrentCmd2 = ""
                        Case 2 : prevcmdcode = CurrentCmd3 : CurrentCmd3 = ""
                        Case 3 : prevcmdcode = CurrentCmd4 : CurrentCmd4 = ""
                        Case 4 : prevcmdcode = CurrentCmd5 : CurrentCmd5 = ""
                        Case Else
                    End Select
                    ' A LogCorruptData_WhichBus value of 0 logs corrupted replies from every bus.
                    ' Any other value logs only that bus.
                    If LogCorruptData_WhichBus = 0 Then
                        'Log all commands from all Bus
                        MLog.WriteLog(LogType.Error, "<MProcesses : ProcessDeviceData> : Corrupted Data. Unit No:" & pLUnitNo & ", Device Model:" & DeviceModel & ", Command:" & prevcmdcode & ", Data:" & Data)
                    ElseIf LogCorruptData_WhichBus = DevBus Then
                        MLog.WriteLog(LogType.Error, "<MProcesses : ProcessDeviceData> : Corrupted Data. Unit No:" & pLUnitNo & ", Device Model:" & DeviceModel & ", Command:" & prevcmdcode & ", Data:" & Data)
                    End If
                    ' A counter kept per bus and per polled device. Below 3 it is only advanced
                    ' and nothing is queued. At 3 it is reset, pointer handling is requested, and
                    ' an "XX" line goes out for the polled device carrying the command set
                    ' earlier, normally "DRX".
                    If CorruptedDataReceived(DevBus, CInt(CurrentSendingDevice(DevBus))) = 3 Then
                        pOldCmd = True
                        CorruptedDataReceived(DevBus, CInt(CurrentSendingDevice(DevBus))) = 0
                        pLUnitNo = String.Format("{0:00}", CurrentSendingDevice(DevBus) + (16 * (DevBus - 1)))
                        ' A reply whose unit could not be read leaves pUnitNo empty, and the
                        ' device being polled then takes the pointer move.
                        CurrMPUnitNo(DevBus) = If(pUnitNo <> "", pUnitNo, CStr(CurrentSendingDevice(DevBus)))
                        pOrigTransactData = ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) & DeviceModel & pRcvCmd & strQData & pTimeHex & ControlM
                    Else
                        IncreaseCount(CorruptedDataReceived(DevBus, CInt(CurrentSendingDevice(DevBus))), 0)
                    End If

                ElseIf pRcvCmd <> "" Then
                    ' Same cold-start rule as above: a poll reply becomes "SCS" and clears the
                    ' flag, and any other reply first queues a priority-5 poll.
                    If DevColdStart(DevBus, CInt(pUnitNo)) Then
                        If pRcvCmd = PollTransactCmd Then
                            pRcvCmd = "SCS"
                            DevColdStart(DevBus, CInt(pUnitNo)) = False
                        Else
                            QueueToBusBufferPriority(DevBus, 5, ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) & PollTransactCmd)
                        End If

                    End If
                    ' "OK" is the status in every acknowledgement built below unless a branch
                    ' replaces it.
                    strQData = "OK"


                    If pRcvCmd = "SCS" And Not DevColdStart(DevBus, CInt(pUnitNo)) Then
                        pOrigTransactData = ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) & DeviceModel & pRcvCmd & strQData & pTimeHex & ControlM

                    ElseIf pRcvCmd = "TDT" Then
                        pOrigTransactData = ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) & DeviceModel & pRcvCmd & strQData & pTimeHex & ControlM
                    ElseIf pRcvCmd = "TTZ" Then

                        pOrigTransactData = ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) & DeviceModel & pRcvCmd & strQData & pTimeHex & ControlM

                    ElseIf pRcvCmd = "CCA" Or pRcvCmd = "CAX" Then

                        ' RetrieveMAISCardStatus turns Result into the status field, with mode 1
                        ' for CCA and CAX and mode 2 for CCD. The card number comes from the
                        ' stored current card.
                        Dim pCardStatus As String = RetrieveMAISCardStatus(1, Result)
                        Dim pCardNo As String = DevCurrentCardNo(DevBus, CInt(pUnitNo))
                        pOrigTransactData = ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) & DeviceModel & pRcvCmd & pCardStatus & pTimeHex & pCardNo & ControlM

                    ElseIf pRcvCmd = "CCD" Then

                        Dim pCardStatus As String = RetrieveMAISCardStatus(2, Result)
                        Dim pCardNo As String = DevCurrentCardNo(DevBus, CInt(pUnitNo))

                        pOrigTransactData = ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) & DeviceModel & pRcvCmd & pCardStatus & pTimeHex & pCardNo & ControlM

                    ElseIf pRcvCmd = "CCR" Then
                        'Will be send by IOB, send by Server only after request command (RQ)
                        'When request data saved has changed - Data Area Updated (DAU)
                    ElseIf pRcvCmd = "CCC" Then
                        pOrigTransactData = ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) & DeviceModel & pRcvCmd & strQData & pTimeHex & ControlM

                    ElseIf pRcvCmd = PollTransactCmd Then

                        ' A poll reply without a count forwards its raw result with no time stamp.
                        strQData = Result
                        pOrigTransactData = ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) & DeviceModel & pRcvCmd & strQData & ControlM

                    ElseIf pRcvCmd = MovePointerCmd Then
                        ' A move-pointer acknowledgement builds no line, and the Finally block
                        ' also skips its polling updates.
                        ChecksumOK = False

                    ElseIf pRcvCmd = "APE" Then
                        pOrigTransactData = ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) & DeviceModel & pRcvCmd & strQData & pTimeHex & ControlM


                    ElseIf pRcvCmd = "ATA" Then

                    ElseIf pRcvCmd = "ATX" Then
                        pOrigTransactData = ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) & DeviceModel & pRcvCmd & strQData & pTimeHex & ControlM

                    ElseIf pRcvCmd = "CPR" Then
                        ' The commands that carry a user field (CPR, CP2, CCX, SSC and SUI) append
                        ' SendCmdUser, then clear it together with CmdData.
                        pOrigTransactData = ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) & DeviceModel & pRcvCmd & strQData & pTimeHex & SendCmdUser + ControlM

                        SendCmdUser = ""
                        CmdData = ""


                    ElseIf pRcvCmd = "CP2" Then
                        pOrigTransactData = ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) & DeviceModel & pRcvCmd & strQData & pTimeHex & SendCmdUser + ControlM
                        SendCmdUser = ""
                        CmdData = ""

                    ElseIf pRcvCmd = "TLT" Then
                        pOrigTransactData = ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) & DeviceModel & pRcvCmd & strQData & pTimeHex & ControlM

                    ElseIf pRcvCmd = "LRT" Then
                        pOrigTransactData = ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) & DeviceModel & pRcvCmd & strQData & pTimeHex & ControlM

                    ElseIf pRcvCmd = "TDL" Then
                        pOrigTransactData = ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) & DeviceModel & pRcvCmd & strQData & pTimeHex & ControlM

                    ElseIf pRcvCmd = "CAU" Then
                        pOrigTransactData = ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) & DeviceModel & pRcvCmd & strQData & pTimeHex & ControlM


                    ElseIf pRcvCmd = "SSE" Then
                    ElseIf pRcvCmd = "SSF" Then
                    ElseIf pRcvCmd = "THO" Then
                        pOrigTransactData = ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) & DeviceModel & pRcvCmd & strQData & pTimeHex & ControlM


                    ElseIf pRcvCmd = "CAR" Then
                        pOrigTransactData = ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) & DeviceModel & pRcvCmd & strQData & pTimeHex & ControlM

                    ElseIf pRcvCmd = "CDX" Then
                        pOrigTransactData = ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) & DeviceModel & pRcvCmd & strQData & pTimeHex & ControlM

                    ElseIf pRcvCmd = "TTX" Then
                        pOrigTransactData = ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) & DeviceModel & pRcvCmd & strQData & pTimeHex & ControlM

                    ElseIf pRcvCmd = "THX" Then
                        pOrigTransactData = ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) & DeviceModel & pRcvCmd & strQData & pTimeHex & ControlM

                    ElseIf pRcvCmd = "CCX" Then
                        pOrigTransactData = ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) & DeviceModel & pRcvCmd & strQData & pTimeHex & SendCmdUser + ControlM
                        'Response
                        SendCmdUser = ""
                        CmdData = ""

                    ElseIf pRcvCmd = "CPE" Then
                        'APE Response

                        pOrigTransactData = ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) & DeviceModel & pRcvCmd & strQData & pTimeHex & ControlM

                    ElseIf pRcvCmd = "TPZ" Then
                        pOrigTransactData = ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) & DeviceModel & pRcvCmd & strQData & pTimeHex & ControlM

                    ElseIf pRcvCmd = "SCC" Then
                        pOrigTransactData = ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) & DeviceModel & pRcvCmd & strQData & pTimeHex & ControlM

                    ElseIf pRcvCmd = "CPA" Then
                        pOrigTransactData = ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) & DeviceModel & pRcvCmd & strQData & pTimeHex & ControlM

                    ElseIf pRcvCmd = "CPX" Then
                        pOrigTransactData = ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) & DeviceModel & pRcvCmd & strQData & pTimeHex & ControlM

                    ElseIf pRcvCmd = "TUZ" Then
                        pOrigTransactData = ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) & DeviceModel & pRcvCmd & strQData & pTimeHex & ControlM

                    ElseIf pRcvCmd = "CUE" Then
                        pOrigTransactData = ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) & DeviceModel & pRcvCmd & strQData & pTimeHex & ControlM

                    ElseIf pRcvCmd = "CEO" Then
                        pOrigTransactData = ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) & DeviceModel & pRcvCmd & strQData & pTimeHex & ControlM

                    ElseIf pRcvCmd = "SSC" Then
                        pOrigTransactData = ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) & DeviceModel & pRcvCmd & strQData & pTimeHex & SendCmdUser + ControlM

                        ' CmdData is read here and on the next line before both are cleared. The
                        ' status record takes the first six time-stamp digits as the date and the
                        ' next four as hour and minute, with type "A5".
                        ProcessStatusTransaction(DeviceModel, Mid(pTimeHex, 1, 6), Mid(pTimeHex, 7, 4), pLUnitNo, CmdData, "A5", Trim(SendCmdUser))
                        ' The second character of CmdData is the security state passed on.
                        UpdateDeviceSecurityStatus(pLUnitNo, CChar(Mid(CmdData, 2, 1)))

                        SendCmdUser = ""
                        CmdData = ""

                    ElseIf pRcvCmd = "SKP" Then
                        pOrigTransactData = ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) & DeviceModel & pRcvCmd & strQData & pTimeHex & ControlM

                    ElseIf pRcvCmd = "TTM" Then
                        pOrigTransactData = ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) & DeviceModel & pRcvCmd & strQData & pTimeHex & ControlM

                    ElseIf pRcvCmd = "TTN" Then
                        pOrigTransactData = ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) & DeviceModel & pRcvCmd & strQData & pTimeHex & ControlM

                    ElseIf pRcvCmd = "LFZ" Then
                        pOrigTransactData = ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) & DeviceModel & pRcvCmd & strQData & pTimeHex & ControlM

                    ElseIf pRcvCmd = "LFS" Then
                        pOrigTransactData = ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) & DeviceModel & pRcvCmd & strQData & pTimeHex & ControlM

                    ElseIf pRcvCmd = "CAP" Then
                        pOrigTransactData = ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) & DeviceModel & pRcvCmd & strQData & pTimeHex & ControlM

                    ElseIf pRcvCmd = "CIA" Then
                        pOrigTransactData = ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) & DeviceModel & pRcvCmd & strQData & pTimeHex & ControlM

                    ElseIf pRcvCmd = "CFT" Then
                        pOrigTransactData = ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) & DeviceModel & pRcvCmd & strQData & pTimeHex & ControlM

                    ElseIf pRcvCmd = "PET" Then
                        pOrigTransactData = ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) & DeviceModel & pRcvCmd & strQData & pTimeHex & ControlM

                    ElseIf pRcvCmd = "PTZ" Then
                        pOrigTransactData = ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) & DeviceModel & pRcvCmd & strQData & pTimeHex & ControlM

                    ElseIf pRcvCmd = "CAE" Then
                        Dim pCardNo As String = DevCurrentCardNo(DevBus, CInt(pUnitNo))
                        pOrigTransactData = ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) & DeviceModel & pRcvCmd & strQData & pTimeHex & pCardNo & ControlM

                    ElseIf pRcvCmd = "SUI" Then
                        pOrigTransactData = ConvertUnitNoDecToHex(pLUnitNo).PadLeft(2, "0"c) & DeviceModel & pRcvCmd & strQData & pTimeHex & SendCmdUser + ControlM
                        SendCmdUser = ""
                        CmdData = ""

                    End If

                End If
            End If

            ' Nothing is queued when no line was built, or when a repeated door status turned
            ' pRequestDataSave off.
            If pOrigTransactData <> "" And pRequestDataSave Then
                QueueClientData(pOrigTransactData)

            End If

        Catch ex As Exception
            ' Errors here are logged with the raw Data, and the Finally block still runs.
            MLog.WriteLog(LogType.Error, "<MProcesses : ProcessDeviceData> Error : Process Command Data - " + ex.Message + ". Data = " + Data)

        Finally
            ' Runs after success and after errors alike, except for a move-pointer reply, so the
            ' bus keeps polling.
            If pRcvCmd <> MovePointerCmd Then

                UpdatePollingStatus(DevBus, True)
                UpdatePollingReplyStatus(DevBus, True)
                ' When this call did not set CurrMPUnitNo, it keeps its last value on this bus.
                ProcessIncrementPointer(pOldCmd, DevBus, CInt(CurrMPUnitNo(DevBus)))

            End If

        End Try

    End Sub

End Module
