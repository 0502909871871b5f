' Turns card records into controller commands, converts between logical unit numbers and bus/unit
' pairs, computes checksums, and places commands into shared queues. ProcessCardCommand_SendCard
' reads a card's fields according to the unit's controller type and passes them to the matching
' ProcessCardCommand_ handler. The lift handler builds one "1,"-prefixed command per matching
' reader and enqueues it on CommandQ. QueueToBusBufferPriority puts a command on a per-device
' queue chosen by priority and records the device in a sorted per-bus list. Each shared collection
' is locked with Monitor.Enter/Exit only around the access that touches it.
Imports System.Threading
Imports ServerConfig.CConfig
Imports MSSQLLib.CDBConnection

Imports System.Drawing.Imaging
Imports System.Net.Sockets
Imports KeyLib.CKey

Partial Module MSvr2

#Region "Member Variables"

    ' Global Variables

#End Region

#Region "Process Card"

    ''' <summary>
    ''' For each lift reader, looks up the door set number and lift zone set number that the card's
    ''' access tag and lift access tag grant on that reader, and enqueues one command for that
    ''' reader when a match exists. Readers with no match are skipped. Returns False only when a
    ''' database query fails; otherwise it returns True, even if nothing was queued.
    ''' </summary>
    Friend Function ProcessCardCommand_Lift(ByVal CardNo As String, _
                                             ByVal Accessibility As String, _
                                             ByVal LiftAccessibility As String, _
                                             ByVal ExpiryDate As String, _
                                             ByVal UnitNo As String _
                                             ) As Boolean

        Dim result As Boolean = True
        Dim strSql As String = Nothing
        Dim data As String

        Dim LiftArrList As ArrayList = New ArrayList
        Dim DoorArrList As ArrayList = New ArrayList

        Dim i As Integer = 0
        Dim CommandBuff As String = ""
        Dim LiftTag As String
        Dim LiftUnitNo As String
        Dim Floor As String
        Dim SetNo As String
        Dim TimeValue As String = Nothing

        Dim stringSeparators(0) As Char

        ' An empty UnitNo selects every reader whose ControllerType is 04, 07 or 0A, in UnitNo
        ' order, so commands are queued in unit order. Otherwise only the named unit is used.
        If UnitNo = "" Then
            strSql = "SELECT ReaderTag, UnitNo FROM Reader WHERE ControllerType = '04' OR ControllerType = '07' OR ControllerType = '0A' ORDER BY UnitNo"
        Else
            ' Single quotes are doubled so the value stays inside the SQL string literal.
            strSql = "SELECT ReaderTag, UnitNo FROM Reader WHERE UnitNo = '" + Replace(UnitNo, "'", "''") + "'"
        End If

        ' Each row comes back as one string whose columns are joined by "|", which is why every
        ' row is split on that character below.
        If Not DBQuery(strSql, LiftArrList) Then
            MLog.WriteLog(2, "<MSvr2 : ProcessLiftAccessCommand> Error : Unable to retrieve reader information from database")
            Return False
        End If

        If LiftArrList.Count > 0 Then

            ' With CardFormat "1" the card number is converted to hex and left-padded to at least
            ' six characters, so "1A2B" becomes "001A2B". PadLeft never truncates a longer value.
            ' The conversion runs once, before the loop, so every reader receives the same card
            ' number.
            If MSvr2.CardFormat = "1" Then     'Standard classic card
                CardNo = ConvertCardNoDecToHex(CardNo)
                CardNo = CardNo.PadLeft(6, "0")
            End If

            For i = 0 To LiftArrList.Count - 1

                data = LiftArrList(i).ToString
                stringSeparators(0) = "|"
                Dim LiftTagArr() As String = data.Split(stringSeparators)
                LiftTag = LiftTagArr(0).Trim
                ' Column 0 is the reader tag used in the next query. Column 1 is the unit number,
                ' converted to hex form for the command header.
                LiftUnitNo = ConvertUnitNoDecToHex(LiftTagArr(1).Trim)

                SetNo = ""
                Floor = ""
                ' Mid is 1-based, so this takes six characters starting at the third. For example,
                ' "12345678" gives "345678". A shorter ExpiryDate yields fewer characters, and one
                ' shorter than three characters yields an empty string.
                TimeValue = Mid(ExpiryDate, 3, 6)

                ' The list is reused for every reader, so it must be cleared or rows from the
                ' previous reader would be read as this reader's result.
                DoorArrList.Clear()

                ' A row exists only if the reader appears both as a door in Accessibility under
                ' the card's access tag and as a lift in LiftAccessibility under the card's lift
                ' access tag. Sets numbered '02' are excluded.
                strSql = "SELECT DISTINCT" & _
                                " Accessibility.SetNo," & _
                                " LiftAccessibility.LiftZoneSetNo" & _
                         " FROM" & _
                                " Reader" & _
                                " INNER JOIN Accessibility" & _
                                " ON Reader.ReaderTag = Accessibility.DoorTag" & _
                                " INNER JOIN LiftAccessibility" & _
                                " ON Reader.ReaderTag = LiftAccessibility.LiftTag" & _
                         " WHERE" & _
                                " Reader.ReaderTag = '" & _
                                Replace(LiftTag, "'", "''") & _
                                "' AND" & _
                                " Accessibility.AccTag = '" & _
                                Replace(Accessibility, "'", "''") & _
                                "' AND" & _
                                " LiftAccessibility.LiftAccTag = '" & _
                                Replace(LiftAccessibility, "'", "''") & _
                                "' AND" & _
                                " Accessibility.SetNo <> '02'"

                If Not DBQuery(strSql, DoorArrList) Then
                    MLog.WriteLog(2, "<MSvr2 : ProcessLiftAccessCommand> Error : Unable to retrieve accessibility information from database")
                    Return False
                End If

                If DoorArrList.Count > 0 Then

                    ' Only the first returned row is used. Any other SetNo/LiftZoneSetNo pairs for
                    ' the same reader are ignored.
                    data = DoorArrList(0).ToString
                    stringSeparators(0) = "|"
                    Dim tempArr() As String = data.Split(stringSeparators)

                    SetNo = tempArr(0).Trim
                    Floor = tempArr(1).Trim

                    ' PadLeft(2) changes only one-character values, so "A" becomes "0A".
                    ' Two-character and longer unit numbers pass through unchanged.
                    If LiftUnitNo.Length < 3 Then
                        LiftUnitNo = LiftUnitNo.PadLeft(2, "0")
                    End If

                    'New Command Generation
                    CommandBuff = "1," + _
                                  LiftUnitNo + "CCA" + CardNo + TimeValue + SetNo + Floor

                    ' Command layout: "1," + unit + "CCA" + card + six-character time + SetNo +
                    ' Floor. For example, unit "0A", card "001A2B", time "345678", SetNo "01" and
                    ' Floor "03" give "1,0ACCA001A2B3456780103". CommandQ is shared with other
                    ' threads, so it is locked only for the enqueue. An enqueue error is logged
                    ' and the loop moves on to the next reader.
                    Try
                        Monitor.Enter(CommandQ)
                        CommandQ.Enqueue(CommandBuff)
                    Catch ex As Exception
                        MLog.WriteLog(2, "<MSvr2 : ProcessCardCommand_Lift> Error : " & ex.Message)
                    Finally
                        Monitor.Exit(CommandQ)
                    End Try
                End If

            Next

        End If

        Return result

    End Function

    ''' <summary>
    ''' Has no As clause, so it returns Object. It returns False when the card query fails and True
    ''' otherwise, including when the card is not found or the controller type is none of Lift,
    ''' CarPark or Door. CheckControllerType is evaluated again for each ElseIf branch.
    ''' </summary>
    Private Function ProcessCardCommand_SendCard(ByVal CardNo As String, ByVal UnitNo As String)

        Dim strSql As String = Nothing
        Dim TempArr() As String
        Dim ArrList As ArrayList = New ArrayList

        If CheckControllerType(UnitNo) = "Lift" Then

            strSql = "SELECT" & _
                         " AccTag," & _
                         " LiftAccTag," & _
                         " Expiry_Date" & _
                     " FROM" & _
                         " Cards" & _
                     " WHERE" & _
                         " CardNo = '" & Replace(CardNo, "'", "''") & "'"

            If Not DBQuery(strSql, ArrList) Then
                MLog.WriteLog(2, "<MSvr2 : ProcessCardCommand_SendCard> Error : Unable to retrieve information from database")
                Return False
            End If

            If ArrList.Count > 0 Then
                ' Columns arrive as AccTag, LiftAccTag, Expiry_Date and map in that order onto the
                ' lift handler's Accessibility, LiftAccessibility and ExpiryDate parameters. The
                ' UnitNo is passed through, so only that unit is targeted.
                TempArr = Split(ArrList(0), "|")

                ProcessCardCommand_Lift(CardNo, TempArr(0).Trim, TempArr(1).Trim, TempArr(2).Trim, UnitNo)
            End If

        ElseIf CheckControllerType(UnitNo) = "CarPark" Then

            strSql = "SELECT Cards.Accessibility, CP_Card.ExpiryDate, CP_Card.SkipAPB" & _
                     " FROM Cards INNER JOIN CP_Card ON" & _
                     " Cards.CardNo = CP_Card.CardNo" & _
                     " WHERE Cards.CardNo = '" & Replace(CardNo, "'", "''") & "'"

            If Not DBQuery(strSql, ArrList) Then
                MLog.WriteLog(2, "<MSvr2 : ProcessCardCommand_SendCard> Error : Unable to retrieve information from database")
                Return False
            End If

            If ArrList.Count > 0 Then
                TempArr = Split(ArrList(0), "|")

                ' The column order is rearranged for the car park handler: ExpiryDate (column 1),
                ' then SkipAPB (column 2), then Cards.Accessibility (column 0). A card with no
                ' CP_Card row returns no rows and is skipped.
                ProcessCardCommand_CarP(CardNo, TempArr(1).Trim, TempArr(2).Trim, TempArr(0).Trim, UnitNo)
            End If
        ElseIf CheckControllerType(UnitNo) = "Door" Then

            strSql = "SELECT AccTag, PIN, SkipAPB" & _
                     " FROM Cards" & _
                     " WHERE CardNo = '" & Replace(CardNo, "'", "''") & "'"

            If Not DBQuery(strSql, ArrList) Then
                MLog.WriteLog(2, "<MSvr2 : ProcessCardCommand_SendCard> Error : Unable to retrieve information from database")
                Return False
            End If

            If ArrList.Count > 0 Then
                TempArr = Split(ArrList(0), "|")
                ' AccTag, PIN and SkipAPB are passed in the same order they were selected.
                ProcessCardCommand_Door(CardNo, TempArr(0).Trim, TempArr(1).Trim, TempArr(2).Trim, UnitNo)
            End If

        End If

        Return True

    End Function

#End Region

#Region "Converter"

    ''' <summary>
    ''' Reads the first two characters of Data as a hex unit number, then splits the logical number
    ''' into a bus (1 to 8, sixteen units each) and a unit within that bus (1 to 16). For example,
    ''' logical 33 gives bus 3, unit 33 Mod 16 = 1, and logical 32 gives bus 2, unit 16.
    ''' </summary>
    Public Sub RetrievePhysicalUnitAndBus(ByVal Data As String, _
                                          ByRef BusID As Integer, _
                                          ByRef PhysicalUnitNo As Integer)

        Dim LogicalUnitNo As Integer

        Try
            LogicalUnitNo = CInt(ConvertUnitNoHexToDec(Left(Data, 2)))

            ' Logical 0 sets both outputs to 0. A negative number or one above MMaxDevice matches
            ' no branch, so BusID keeps whatever value the caller passed in.
            If LogicalUnitNo <> 0 Then

                If LogicalUnitNo >= 1 And LogicalUnitNo <= 16 Then
                    BusID = 1

                ElseIf LogicalUnitNo >= 17 And LogicalUnitNo <= 32 Then
                    BusID = 2

                ElseIf LogicalUnitNo >= 33 And LogicalUnitNo <= 48 Then
                    BusID = 3

                ElseIf LogicalUnitNo >= 49 And LogicalUnitNo <= 64 Then
                    BusID = 4

                ElseIf LogicalUnitNo >= 65 And LogicalUnitNo <= 80 Then
                    BusID = 5

                ElseIf LogicalUnitNo >= 81 And LogicalUnitNo <= 96 Then
                    BusID = 6

                ElseIf LogicalUnitNo >= 97 And LogicalUnitNo <= 112 Then
                    BusID = 7

                ElseIf LogicalUnitNo >= 113 And LogicalUnitNo <= MMaxDevice Then
                    BusID = 8

                End If

            Else
                BusID = 0
                PhysicalUnitNo = 0
            End If

            ' Mod 16 gives 0 for the last unit of each bus, so multiples of 16, and MMaxDevice,
            ' are mapped to unit 16 explicitly.
            If BusID = 0 And LogicalUnitNo = 0 Then
                PhysicalUnitNo = 0

            ElseIf LogicalUnitNo = 16 Or LogicalUnitNo = 32 Or LogicalUnitNo = 48 Or _
                    LogicalUnitNo = 64 Or LogicalUnitNo = 80 Or LogicalUnitNo = 96 Or _
                    LogicalUnitNo = 112 Or LogicalUnitNo = MMaxDevice Then
                PhysicalUnitNo = 16

            Else
                PhysicalUnitNo = LogicalUnitNo Mod 16
            End If

        Catch ex As Exception
            ' Any conversion error, such as non-hex input, zeroes both outputs so callers can
            ' treat bus 0 as invalid.
            MLog.WriteLog(2, "<MSvr2 : RetrievePhysicalUnitAndBus> Error : " & ex.Message)
            BusID = 0
            PhysicalUnitNo = 0
        End Try

    End Sub

    ''' <summary>
    ''' Same bus/unit split as above, starting from an integer. For example, 80 gives bus 5, unit
    ''' 16, and 81 gives bus 6, unit 1. Zero or negative input is logged and both outputs are set to
    ''' 0. Values above MMaxDevice leave both outputs unchanged.
    ''' </summary>
    Public Sub ConvertLogicalToPhysicalUnitNo(ByVal LogicalUnitNo As Integer, ByRef WhichBus As Integer, ByRef WhichUnit As Integer)

        Try
            If LogicalUnitNo > 0 Then
                If LogicalUnitNo >= 1 And LogicalUnitNo <= 16 Then
                    WhichBus = 1
                    If LogicalUnitNo = 16 Then
                        WhichUnit = 16
                    Else
                        WhichUnit = LogicalUnitNo Mod 16
                    End If
                ElseIf LogicalUnitNo >= 17 And LogicalUnitNo <= 32 Then
                    WhichBus = 2
                    If LogicalUnitNo = 32 Then
                        WhichUnit = 16
                    Else
                        WhichUnit = LogicalUnitNo Mod 16
                    End If
                ElseIf LogicalUnitNo >= 33 And LogicalUnitNo <= 48 Then
                    WhichBus = 3
                    If LogicalUnitNo = 48 Then
                        WhichUnit = 16
                    Else
                        WhichUnit = LogicalUnitNo Mod 16
                    End If
                ElseIf LogicalUnitNo >= 49 And LogicalUnitNo <= 64 Then
                    WhichBus = 4
                    If LogicalUnitNo = 64 Then
                        WhichUnit = 16
                    Else
                        WhichUnit = LogicalUnitNo Mod 16
                    End If
                ElseIf LogicalUnitNo >= 65 And LogicalUnitNo <= 80 Then
                    WhichBus = 5
                    If LogicalUnitNo = 80 Then
                        WhichUnit = 16
                    Else
                        WhichUnit = LogicalUnitNo Mod 16
                    End If
                ElseIf LogicalUnitNo >= 81 And LogicalUnitNo <= 96 Then
                    WhichBus = 6
                    If LogicalUnitNo = 96 Then
                        WhichUnit = 16
                    Else
                        WhichUnit = LogicalUnitNo Mod 16
                    End If
                ElseIf LogicalUnitNo >= 97 And LogicalUnitNo <= 112 Then
                    WhichBus = 7
                    If LogicalUnitNo = 112 Then
                        WhichUnit = 16
                    Else
                        WhichUnit = LogicalUnitNo Mod 16
                    End If
                ElseIf LogicalUnitNo >= 113 And LogicalUnitNo <= MMaxDevice Then
                    WhichBus = 8
                    If LogicalUnitNo = MMaxDevice Then
                        WhichUnit = 16
                    Else
                        WhichUnit = LogicalUnitNo Mod 16
                    End If
                End If

            Else
                MLog.WriteLog(2, "<MSvr2 : ConvertLogicalToPhysicalUnitNo> Error : Invalid logical unit no for argument --> " & LogicalUnitNo.ToString)
                WhichBus = 0
                WhichUnit = 0
            End If
        Catch ex As Exception
            MLog.WriteLog(2, "<MSvr2 : ConvertLogicalToPhysicalUnitNo> Error : " & ex.Message)
            WhichBus = 0
            WhichUnit = 0
        End Try

    End Sub

    ''' <summary>
    ''' Inverse of the split: logical = (bus - 1) * 16 + unit. For example, bus 3 with unit 1 gives
    ''' 33, and bus 2 with unit 16 gives 32. A bus outside 1 to 8 yields 0. WhichUnit is not
    ''' range-checked.
    ''' </summary>
    Public Sub ConvertPhysicalToLogicalUnitNo(ByVal WhichBus As Integer, ByVal WhichUnit As Integer, ByRef LogicalUnitNo As Integer)

        Select Case WhichBus
            Case 1
                LogicalUnitNo = WhichUnit
            Case 2
                LogicalUnitNo = WhichUnit + 16
            Case 3
                LogicalUnitNo = WhichUnit + 32
            Case 4
                LogicalUnitNo = WhichUnit + 48
            Case 5
                LogicalUnitNo = WhichUnit + 64
            Case 6
                LogicalUnitNo = WhichUnit + 80
            Case 7
                LogicalUnitNo = WhichUnit + 96
            Case 8
                LogicalUnitNo = WhichUnit + 112
            Case Else
                LogicalUnitNo = 0
        End Select

    End Sub

    ''' <summary>
    ''' Formats the number as at least two decimal digits: 7 gives "07", 123 gives "123" and -5
    ''' gives "-05". On error it returns an empty string.
    ''' </summary>
    Public Function FormatUnitNo(ByVal UnitNo As Integer) As String
        Dim ret As String
        Try
            ret = String.Format("{0:00}", UnitNo)
        Catch ex As Exception
            MLog.WriteLog(2, "<MProcesses : FormatUnitNo>Error : " & ex.Message & ">")
            ret = ""
        End Try
        Return ret
    End Function

#End Region

#Region "Check Sum"

    ''' <summary>
    ''' Adds the character code of every character, keeps the sum Mod 256 and returns it as two
    ''' uppercase hex digits. For example, "AB" gives 65 + 66 = 131, which is "83". An empty string
    ''' gives "00".
    ''' </summary>
    Public Function GenerateCheckSum(ByVal Data As String) As String

        Dim temp As Integer = 0
        Dim i As Integer = 0
        Dim CheckSum As String = ""

        Try
            i = 1
            Do Until i > Data.Length
                temp = temp + Asc(Mid(Data, i, 1))
                i = i + 1
            Loop

            'Generate Checksum (= Total ASCII Value(%)256) 
            'Data = (Command + Checksum) With Hex format
            CheckSum = Hex(temp Mod 256)
            ' Hex omits leading zeros, so a sum of 10 gives "A", which is padded here to "0A" to
            ' keep the checksum at two characters.
            If CheckSum.Length = 1 Then
                CheckSum = "0" + CheckSum
            End If

        Catch ex As Exception
            MLog.WriteLog(2, "<MSvr2 : GenerateCheckSum> Error : " & ex.Message)
            CheckSum = "00"
        End Try

        Return CheckSum

    End Function

#End Region

#Region "Broadcasting"

    ''' <summary>
    ''' The device key is the command's first two characters, converted from hex by
    ''' ConvertUnitNoHexToDec. High priority uses the DoorDir.exit queue with suffix "|1", Medium
    ''' uses escape with "|2", and Low uses entry with "|3". Any other priority queues nothing. The
    ''' device is then added once to that bus's sorted priority list.
    ''' </summary>
    Public Sub QueueToBusBufferPriority(ByVal WhichBus As Integer, ByVal WhichPriority As Integer, ByVal Command As String)

        Dim dev As String
        Dim Hdev As String
        Dim Mdev As String
        Dim Ldev As String

        Try
            dev = ConvertUnitNoHexToDec(Mid(Command, 1, 2))

            Select Case WhichPriority
                Case PriorityLevelDir.High
                    Try
                        Monitor.Enter(QDeviceCmd(dev, DoorDir.exit))
                        QDeviceCmd(dev, DoorDir.exit).Enqueue(Command + "|1")
                    Finally
                        Monitor.Exit(QDeviceCmd(dev, DoorDir.exit))
                    End Try

                    Try
                        Monitor.Enter(HPrioBuffer(WhichBus))
                        ' The current-device index points at a position in the list. Adding a
                        ' device and sorting can shift positions, so the device at the current
                        ' index is remembered first and found again afterwards, keeping the index
                        ' on the same device. If the list was empty, the index becomes 0, which is
                        ' the new device. Devices are strings, so Sort uses string order.
                        If HPrioBuffer(WhichBus).IndexOf(dev) < 0 Then
                            Hdev = ""
                            If HPrioBuffer(WhichBus).Count > 0 Then
                                Hdev = HPrioBuffer(WhichBus)(CurrHPrioDev(WhichBus))
                            End If
                            HPrioBuffer(WhichBus).Add(dev)
                            HPrioBuffer(WhichBus).Sort()

                            If Hdev = "" Then
                                CurrHPrioDev(WhichBus) = 0
                            Else
                                CurrHPrioDev(WhichBus) = HPrioBuffer(WhichBus).IndexOf(Hdev)
                            End If
                        End If
                    Finally
                        Monitor.Exit(HPrioBuffer(WhichBus))
                    End Try

                Case PriorityLevelDir.Medium
                    Try
                        Monitor.Enter(QDeviceCmd(dev, DoorDir.escape))
                        QDeviceCmd(dev, DoorDir.escape).Enqueue(Command + "|2")
                    Finally
                        Monitor.Exit(QDeviceCmd(dev, DoorDir.escape))
                    End Try

                    Try
                        Monitor.Enter(MPrioBuffer(WhichBus))
                        ' Same registration as the high-priority case, using the medium list and
                        ' CurrMPrioDev.
                        If MPrioBuffer(WhichBus).IndexOf(dev) < 0 Then
                            Mdev = ""
                            If MPrioBuffer(WhichBus).Count > 0 Then
                                Mdev = MPrioBuffer(WhichBus)(CurrMPrioDev(WhichBus))
                            End If
                            MPrioBuffer(WhichBus).Add(dev)
                            MPrioBuffer(WhichBus).Sort()

                            If Mdev = "" Then
                                CurrMPrioDev(WhichBus) = 0
                            Else
                                CurrMPrioDev(WhichBus) = MPrioBuffer(WhichBus).IndexOf(Mdev)
                            End If
                        End If
                    Finally
                        Monitor.Exit(MPrioBuffer(WhichBus))
                    End Try


                Case PriorityLevelDir.Low
                    Try
                        Monitor.Enter(QDeviceCmd(dev, DoorDir.entry))
                        QDeviceCmd(dev, DoorDir.entry).Enqueue(Command + "|3")
                    Finally
                        Monitor.Exit(QDeviceCmd(dev, DoorDir.entry))
                    End Try

                    Try
                        Monitor.Enter(LPrioBuffer(WhichBus))
                        ' Same registration as the high-priority case, using the low list and
                        ' CurrLPrioDev.
                        If LPrioBuffer(WhichBus).IndexOf(dev) < 0 Then
                            Ldev = ""
                            If LPrioBuffer(WhichBus).Count > 0 Then
                                Ldev = LPrioBuffer(WhichBus)(CurrLPrioDev(WhichBus))
                            End If

                            LPrioBuffer(WhichBus).Add(dev)
                            LPrioBuffer(WhichBus).Sort()

                            If Ldev = "" Then
                                CurrLPrioDev(WhichBus) = 0
                            Else
                                CurrLPrioDev(WhichBus) = LPrioBuffer(WhichBus).IndexOf(Ldev)
                            End If
                        End If
                    Finally
                        Monitor.Exit(LPrioBuffer(WhichBus))
                    End Try

            End Select

        Catch ex As Exception
            ' Any error, such as a bus or device index out of range, is logged and not rethrown. A
            ' command already enqueued before the error stays in its device queue.
            MLog.WriteLog(2, "<MSvr2 : QueueToBusBufferPriority> Error : " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Appends client data to the shared ClientDataBuffer under its lock. Errors are logged and the
    ''' lock is released in Finally.
    ''' </summary>
    Public Sub QueueClientData(ByVal ClientData As String)

        Try

            Monitor.Enter(ClientDataBuffer)
            ClientDataBuffer.Enqueue(ClientData)

        Catch ex As Exception
            MLog.WriteLog(2, "<MSvr2 : QueueClientData> Error : " & ex.Message)
        Finally
            Monitor.Exit(ClientDataBuffer)
        End Try


    End Sub

#End Region

#Region "Misc."

    ''' <summary>
    ''' A positive IncreaseBy is added as given. Zero, the default, or a negative value adds 1, so
    ''' -3 still adds 1. An Integer overflow raises an exception, which is logged, and the value is
    ''' left unchanged.
    ''' </summary>
    Public Sub IncreaseCount(ByRef ValueToIncrease As Integer, Optional ByVal IncreaseBy As Integer = 0)

        Try
            If IncreaseBy > 0 Then
                ValueToIncrease = ValueToIncrease + IncreaseBy
            Else
                ValueToIncrease = ValueToIncrease + 1
            End If

        Catch ex As Exception
            MLog.WriteLog(2, "<MSvr2 : IncreaseCount> Error : " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Mirrors IncreaseCount: a positive DecreaseBy is subtracted, otherwise 1 is. Overflow below
    ''' Integer.MinValue is logged and leaves the value unchanged.
    ''' </summary>
    Public Sub DecreaseCount(ByRef ValueToDecrease As Integer, Optional ByVal DecreaseBy As Integer = 0)

        Try
            If DecreaseBy > 0 Then
                ValueToDecrease = ValueToDecrease - DecreaseBy
            Else
                ValueToDecrease = ValueToDecrease - 1
            End If

        Catch ex As Exception
            MLog.WriteLog(2, "<MSvr2 : DecreaseCount> Error : " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Decrements TotalQCommand but never below zero. No lock is taken here.
    ''' </summary>
    Public Sub DecreaseCommandCount()

        Try
            If TotalQCommand > 0 Then
                TotalQCommand = TotalQCommand - 1
            End If
        Catch ex As Exception
            MLog.WriteLog(2, "<MSvr2 : DecreaseCommandCount> Error : " & ex.Message)
        End Try

    End Sub

#End Region

End Module
