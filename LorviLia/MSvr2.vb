' Holds the server's shared state and loads it from the database: reader controllers, card
' records, per-bus queues and flags, and global anti-passback groups. PopulateDeviceList reads the
' Reader table into DeviceController, caps the count by licence, sets each reader's enable state,
' marks DeviceInUse and files each unit under its bus in BusUnitNo. It also collects the distinct
' terminal server tags that PopulateTerminalServer later turns into DeviceTerminalSvr entries, so
' it must run first. PopulateCardList fills CardRecords with staff names, and InitDevices and
' InitCardRecords reset those arrays. LoadGAPBList builds eight-slot anti-passback groups with
' per-group excluded cards, which ProcessGlobalAPB matches against each transaction.
Partial Module MSvr2

#Region "Data Type & Variable Declarations"

    Public MUID As Boolean
    Public MValidKey As Boolean
    Public MKeyID As String
    Public MLicense As String
    ''' <summary>
    ''' Read as digit flags by RetrieveDeviceEnableStatus: character 1 gates models 03/06/09 and
    ''' character 3 gates models 04/07/0A, and a "0" there disables the reader.
    ''' </summary>
    Public MModule As String

    Public AppPath As String
    Public Const MAppName As String = "MAIS Client-Server"
    Public Const MAppSEName As String = "MAIS Standalone"
    Public Const MAppNameMySQL As String = "MAIS Client-Server MySQL"
    Public Const MAppSID As String = "ITGSW01"
    Public Const MAppSIDSingle As String = "ITGSW02"
    Public Const MAppSIDMySQL As String = "ITGSW03"

    Public VisitorModule As Boolean

    Public Const MMsgTitle As String = "MAIS 2 Server"

    Public Const MMaxCards As Integer = 1000000
    Public Const MMaxBus As Integer = 8
    Public Const MMaxDevice As Integer = 128
    Public MaxCmdRetry As Integer = 3

    Public Const MInvalidIPAddr As String = "0.0.0.0"

    Public MLog As New cLogWritter
    Friend CardFormat As String                             'Store configuration of 26/34 cardcode format
    Public MSvrCfgParam As New ServerConfig.SvrParam
    Public mSQL As New MSSQLLib
    ''' <summary>
    ''' Indexed by logical unit number; InitDevices resets elements 1 to MMaxDevice, so element 0 is
    ''' never used as a reader.
    ''' </summary>
    Public DeviceController(MMaxDevice) As Door
    ''' <summary>
    ''' PopulateCardList writes from index 0, while InitCardRecords resets indexes 1 to MMaxCards
    ''' only.
    ''' </summary>
    Public CardRecords(MMaxCards) As Cards
    Public mProcActive As Boolean
    ''' <summary>
    ''' Sized by PopulateTerminalServer to TerminalSvrList.Count + 1 and filled from index 1.
    ''' </summary>
    Public DeviceTerminalSvr() As TerminalServer
    Public TotalTermSvr As Integer

    Public DeviceExists As Boolean
    Public DevicesEnable As Boolean
    Public TotalQCommand As Integer

    'Blindspot Elimination
    Public Const MaxGlobalAPBDevice As Integer = 8
    Public bGlobalAPB As Boolean
    ''' <summary>
    ''' First index is one AntiPassback row (group), second is one of MaxGlobalAPBDevice door slots.
    ''' </summary>
    Public GlobalAPBList(,) As GlobalAPBInfo

    'Card Auto Expired
    Private AutoUpdateDuration As Integer
    Private LastAutoUpdate As String

    Public AutoExpiryCardChecking As Boolean  ' The card expiry check will take around 1 min, so need flag to maintain in progress
    Private LastExpiryCardCheck As String

    ''' <summary>
    ''' Parallel to the first dimension of GlobalAPBList; an entry stays Nothing when its group has
    ''' no excluded cards or the lookup failed.
    ''' </summary>
    Private GAPBExcludeCardList() As ArrayList

    'Fire Evacuation Monitoring
    Public EnFireEvac As Boolean = False
    Public FireEvacDeviceGroup() As FireEvacDevice
    Private CPBayGroup() As CPBayDevice
    Public UpdateCPBayCounter As Boolean
    Public CPBayInf() As CPBayInfo

    'Door Polling
    Public DevicePrio_Door As Integer
    Public DevicePrio_CarPark As Integer
    Public DevicePrio_Lift As Integer

    Public Const SystemUser As String = "                   ITGSYS"

    Friend LACDevCheckCounter As Integer

    Public BusActivated(MMaxBus) As Boolean
    Public BusCommSettings(MMaxBus) As BusPortSettings
    Public CommandQ As New Queue
    Public CommandBufLowQ(MMaxBus) As Queue
    Public CommandBufMedQ(MMaxBus) As Queue
    Public CommandBufHghQ(MMaxBus) As Queue
    Public QDeviceCmd(MMaxDevice, 3) As Queue
    Public DeviceCommandQBuffer(MMaxBus) As ArrayList
    ''' <summary>
    ''' Indexed as (bus, physical unit 1 to 16); row and column 0 are not cleared by
    ''' ResetDeviceInUsed.
    ''' </summary>
    Public DeviceInUse(MMaxBus, 16) As Boolean
    Public CorruptedDataReceived(MMaxBus, 16) As Integer
    Public CurrentSendingDevice(MMaxBus) As Integer
    Public RcvDataQ As New Queue
    Public ClientDataBuffer As New Queue
    ''' <summary>
    ''' First argument goes to DeviceExists, second to DevicesEnable.
    ''' </summary>
    Public DelegSetSystemDeviceFlag As New DelegateSetSystemDevicesFlag(AddressOf SetSystemDeviceFlags)
    Private TerminalSvrList As New ArrayList
    Public DevicePriority(3) As String
    Public HPrioBuffer(MMaxBus) As ArrayList
    Public MPrioBuffer(MMaxBus) As ArrayList
    Public LPrioBuffer(MMaxBus) As ArrayList
    Public CurrHPrioDev(MMaxBus) As Integer
    Public CurrMPrioDev(MMaxBus) As Integer
    Public CurrLPrioDev(MMaxBus) As Integer
    Public UpdateAPBDevice(MMaxDevice) As Boolean
    Public SendCmdUser As String = ""
    Public CmdData As String = ""
    Public LogCorruptData_WhichBus As Integer = 0
    Public CurrentCmd1 As String = ""
    Public CurrentCmd2 As String = ""
    Public CurrentCmd3 As String = ""
    Public CurrentCmd4 As String = ""
    Public CurrentCmd5 As String = ""
    Public CurrentCmd6 As String = ""
    Public CurrentCmd7 As String = ""
    Public CurrentCmd8 As String = ""
    Public sPortOpen(MMaxBus) As Boolean
    ''' <summary>
    ''' Per-bus list of physical unit numbers (1 to 16); each entry must already be an ArrayList,
    ''' since ResetDeviceInUsed and PopulateDeviceList call Clear and Add on it.
    ''' </summary>
    Friend BusUnitNo(MMaxBus) As ArrayList
    ''' <summary>
    ''' Set to "SDI" by PopulateDeviceList for readers of model 04, 07 or 0A.
    ''' </summary>
    Friend LACDeviceVersion(MMaxBus, 16) As String

#End Region

#Region "Populate Device Information"


    ''' <summary>
    ''' Rebuilds reader state from the Reader table; each row is assumed to be a pipe-delimited
    ''' string with UnitNo, ReaderTag, ControllerType, CommType and TermSvrTag in that order.
    ''' </summary>
    Public Sub PopulateDeviceList()

        Const ModuleID As String = "<MSvr2 : PopulateDeviceList>"
        Dim Query As String = "SELECT UnitNo, ReaderTag, ControllerType, CommType, TermSvrTag FROM Reader ORDER BY UnitNo"
        Dim resData As New ArrayList
        Dim acData() As String
        Dim iLoop As Integer
        Dim TotalDevice As Integer
        Dim Door As String
        Dim TermSvr As String
        Dim StrDevModel As String
        Dim BusID As Integer
        Dim PhysicalUnitNo As Integer


        Try

            ' Clearing first keeps readers removed from the table from staying in use and stops
            ' BusUnitNo from collecting duplicates on a repeated call.
            ResetDeviceInUsed()

            If Not DBQuery(Query, resData) Then
                MsgBox("Unable to populate reader list. Query of reader information failed", MsgBoxStyle.Exclamation, MMsgTitle)
                MLog.WriteLog(2, ModuleID & " Error : Query of reader information failed")
                Return
            End If


            iLoop = 0
            If resData.Count > 0 Then
                ' TotalDevice is the last row index kept. Without a valid key it is capped at 3
                ' (four readers); licence 6 caps it at 7 (eight readers). Rows come ordered by
                ' UnitNo, so the lowest unit numbers are kept: 10 rows with no key gives indexes 0
                ' to 3 only.
                TotalDevice = resData.Count - 1
                If MValidKey = False Then
                    If TotalDevice > 3 Then
                        TotalDevice = 3
                    End If
                Else
                    ' A non-numeric MLicense throws here, and the catch below then ends the whole
                    ' population.
                    If CDbl(MLicense) = 6 Then
                        If TotalDevice > 7 Then
                            TotalDevice = 7
                        End If
                    End If
                End If

                TerminalSvrList.Clear()

                'Go thru the buffer and unpack the record
                For iLoop = 0 To TotalDevice

                    acData = Split(resData(iLoop), "|", , CompareMethod.Binary)

                    ' The unit number text is used directly as the array index, so a non-numeric
                    ' or out-of-range value throws and stops the loop.
                    Door = acData(0).Trim
                    DeviceController(Door).DoorUnitNo = Door
                    DeviceController(Door).DoorTag = acData(1).Trim
                    DeviceController(Door).DoorModel = acData(2).Trim
                    DeviceController(Door).DoorCommType = CInt(acData(3).Trim)

                    StrDevModel = DeviceController(Door).DoorModel
                    'Get physical unit number and bus number when refresh device status, otherwise sending db command failed
                    Select Case StrDevModel

                        Case "04", "07", "0A"
                            ' Reset per reader so a lookup that sets nothing lands on index 0
                            ' rather than on the previous reader's bus and unit.
                            BusID = 0
                            PhysicalUnitNo = 0

                            RetrievePhysicalUnitAndBus(ConvertUnitNoDecToHex(DeviceController(Door).DoorUnitNo), BusID, PhysicalUnitNo)
                            LACDeviceVersion(BusID, PhysicalUnitNo) = "SDI"

                    End Select

                    TermSvr = acData(4).Trim
                    DeviceController(Door).TermSvrTag = TermSvr

                    ' Empty tags are skipped and each tag is kept once; the final count sizes
                    ' DeviceTerminalSvr.
                    If TermSvr <> "" And Not TerminalSvrList.Contains(TermSvr) Then
                        TerminalSvrList.Add(TermSvr)
                    End If

                    ' A failure is only logged; the reader is still filed, using whatever
                    ' DoorActive RetrieveDeviceEnableStatus left.
                    If RetrieveDeviceEnableStatus(DeviceController(Door).DoorUnitNo, DeviceController(Door).DoorTag) = False Then
                        MLog.WriteLog(2, ModuleID & " Error : Retrieve device enable status failed")
                    End If

                    ' Only active readers raise DeviceExists and are marked in use; inactive ones
                    ' are explicitly cleared.
                    If DeviceController(Door).DoorActive Then
                        DeviceExists = True
                        SetDeviceInUsed(DeviceController(Door).DoorUnitNo, True)
                    Else
                        SetDeviceInUsed(DeviceController(Door).DoorUnitNo, False)
                    End If

                    ' Sixteen logical units per bus: bus = (unit - 1) \ 16 + 1 and physical unit =
                    ' unit - 16 * (bus - 1). Unit 40 goes to bus 3 as physical unit 8. Active and
                    ' inactive readers are both filed, and units outside 1 to 128 are not filed at
                    ' all.
                    Select Case CInt(Door)

                        Case 1 To 16
                            BusUnitNo(1).Add(CInt(Door))

                        Case 17 To 32
                            BusUnitNo(2).Add(CInt(Door) - 16)

                        Case 33 To 48
                            BusUnitNo(3).Add(CInt(Door) - 32)

                        Case 49 To 64
                            BusUnitNo(4).Add(CInt(Door) - 48)

                        Case 65 To 80
                            BusUnitNo(5).Add(CInt(Door) - 64)

                        Case 81 To 96
                            BusUnitNo(6).Add(CInt(Door) - 80)

                        Case 97 To 112
                            BusUnitNo(7).Add(CInt(Door) - 96)

                        Case 113 To MMaxDevice
                            BusUnitNo(8).Add(CInt(Door) - 112)

                    End Select

                    ' Each row runs a database query, so the message loop is pumped to keep the UI
                    ' responsive.
                    Application.DoEvents()

                Next
                TotalTermSvr = TerminalSvrList.Count
                ' If DeviceExists is still False after the loop, no active reader was found, and
                ' the flags become DeviceExists False, DevicesEnable True.
                If Not DeviceExists Then
                    DelegSetSystemDeviceFlag.Invoke(False, True)
                End If


            Else
                ' An empty Reader table sets DeviceExists True and DevicesEnable False.
                DelegSetSystemDeviceFlag.Invoke(True, False)

            End If

            ' Buses with no filed readers are switched off; buses with readers keep their existing
            ' BusActivated value.
            For iLoop = 1 To MMaxBus
                If BusUnitNo(iLoop).Count = 0 Then BusActivated(iLoop) = False
            Next

        Catch ex As Exception
            MLog.WriteLog(2, ModuleID & " Error : " + ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Resolves the tags gathered by PopulateDeviceList into IP address and unit entries; called
    ''' before that, TerminalSvrList is empty and nothing is stored.
    ''' </summary>
    Public Sub PopulateTerminalServer()

        Const ModuleID As String = "<MSvr2 : PopulateTerminalServer>"
        ' Runs outside the Try and discards any previous entries; slot 0 stays unused so entries
        ' run from 1 to Count.
        ReDim DeviceTerminalSvr(TerminalSvrList.Count)
        ' The join returns one row per reader, so a terminal server serving several readers
        ' appears once per reader; only its first row takes a slot.
        Dim Query As String = "SELECT TerminalServer.TermSvrTag, TerminalServer.IPAddr, Reader.UnitNo FROM TerminalServer INNER JOIN Reader ON TerminalServer.TermSvrTag = Reader.TermSvrTag"
        Dim resData As New ArrayList
        Dim acData() As String
        Dim DevIdx As Integer
        Dim iLoop As Integer
        Dim FoundTSIdx As Integer
        Dim FoundTSTag As Boolean


        Try
            'Retrieve terminal server setting and populate the available terminal
            If Not DBQuery(Query, resData) Then
                MLog.WriteLog(2, "MSvr2 : <PopulateTerminalServer> Error : Unable to retrieve Terminal Server information from the database")
                Return
            End If

            'Go thru the buffer and unpack the record
            DevIdx = 1
            If resData.Count > 0 Then
                For iLoop = 0 To resData.Count - 1

                    acData = Split(resData(iLoop), "|", , CompareMethod.Binary)
                    FoundTSTag = False
                    ' Linear search with trimmed text on both sides, since the database values may
                    ' carry padding.
                    For FoundTSIdx = 0 To TerminalSvrList.Count - 1
                        If acData(0).Trim = TerminalSvrList(FoundTSIdx).ToString.Trim Then
                            FoundTSTag = True
                            Exit For
                        End If
                    Next

                    ' Rows whose tag was not collected by PopulateDeviceList, or whose terminal
                    ' server already has a slot, are skipped and do not advance DevIdx.
                    If FoundTSTag AndAlso Not Array.Exists(DeviceTerminalSvr, Function(t) t.TermSvrTag = acData(0).Trim) Then
                        With DeviceTerminalSvr(DevIdx)
                            .TermSvrTag = acData(0).Trim
                            .IP = acData(1).Trim
                            ' The stored unit is from the first joined row seen for this server,
                            ' not necessarily its lowest unit.
                            .UnitNo = acData(2).Trim
                        End With

                        DevIdx = DevIdx + 1
                    End If
                Next
            End If

        Catch ex As Exception
            MLog.WriteLog(2, ModuleID & " Error : " + ex.Message)
        End Try

    End Sub


    'Retrieve current device enable status
    Private Function RetrieveDeviceEnableStatus(ByVal WhichDeviceUnit As Integer, ByVal WhichDeviceTag As String) As Boolean
        ' Returns False when the licence module digit disables the model or the query fails, and
        ' sets DoorActive to match. An exception, such as an empty MModule making CDbl fail, is
        ' logged, and Result keeps the value it had at that point.
        Const ModuleID As String = "<MSvr2 : RetrieveDeviceEnableStatus>"
        Dim Query As String = "SELECT DevEnable FROM FloorDeviceMap WHERE DeviceTag = '" + Replace(WhichDeviceTag, "'", "''") + "'"
        Dim ResultRecord As New ArrayList
        Dim DeviceActive As Boolean
        Dim AcData() As String
        Dim Result As Boolean = True


        Try
            ' Starts True so models outside both Case lists skip the module check and go straight
            ' to the query.
            DeviceActive = True

            'If Device has been set to Inactive, set enable state to FALSE
            Select Case CStr(DeviceController(WhichDeviceUnit).DoorModel)

                Case "03", "06", "09"
                    If CDbl(Mid(MModule, 1, 1)) = 0 Then
                        Result = False
                        DeviceActive = False
                        DeviceController(WhichDeviceUnit).DoorActive = False
                    End If


                    ' 04 07 0A
                Case "04", "07", "0A"
                    If CDbl(Mid(MModule, 3, 1)) = 0 Then
                        Result = False
                        DeviceActive = False
                        DeviceController(WhichDeviceUnit).DoorActive = False
                    End If

            End Select

            ' A reader with no FloorDeviceMap row counts as enabled; with a row, DevEnable is
            ' converted implicitly to Boolean, and a value that will not convert throws, leaving
            ' DoorActive unchanged.
            If DeviceActive = True Then
                Result = DBQuery(Query, ResultRecord)
                If Result Then
                    If ResultRecord.Count > 0 Then
                        AcData = Split(ResultRecord(0), "|", , CompareMethod.Binary)
                        DeviceActive = AcData(0).Trim
                        DeviceController(WhichDeviceUnit).DoorActive = DeviceActive
                    Else
                        DeviceController(WhichDeviceUnit).DoorActive = True
                    End If
                Else
                    ' A failed query marks the reader inactive and returns False.
                    DeviceController(WhichDeviceUnit).DoorActive = False
                End If
            End If

        Catch ex As Exception
            MLog.WriteLog(2, ModuleID & " Error : " + ex.Message)
        End Try

        Return Result


    End Function

    ''' <summary>
    ''' Invoked through DelegSetSystemDeviceFlag from PopulateDeviceList.
    ''' </summary>
    Private Sub SetSystemDeviceFlags(ByVal boolDeviceExists As Boolean, ByVal boolDevicesEnabled As Boolean)

        DeviceExists = boolDeviceExists
        DevicesEnable = boolDevicesEnabled

    End Sub

    ''' <summary>
    ''' Maps the logical unit to (bus, physical unit) and records the in-use flag there.
    ''' </summary>
    Private Sub SetDeviceInUsed(ByVal WhichUnitNo As Integer, ByVal InUsed As Boolean)
        Const ModuleID As String = "<MSvr2 : SetDeviceInUsed>"
        Dim BusID As Integer = 0
        Dim PhysicalUnitNo As Integer = 0
        Try

            ConvertLogicalToPhysicalUnitNo(WhichUnitNo, BusID, PhysicalUnitNo)
            ' Zero in either index means no mapping was found, so nothing is written rather than
            ' touching row or column 0.
            If BusID = 0 Or PhysicalUnitNo = 0 Then Exit Try

            ' Indexed bus first, physical unit second, the same as in UpdateReaderStatus.
            DeviceInUse(BusID, PhysicalUnitNo) = InUsed
        Catch ex As Exception
            MLog.WriteLog(2, ModuleID & " Error : " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the in-use grid for buses 1 to MMaxBus and units 1 to 16 and empties each bus's unit
    ''' list; each BusUnitNo entry must already exist.
    ''' </summary>
    Public Sub ResetDeviceInUsed()

        'Reset active status
        For StartBusIdx As Integer = 1 To MMaxBus
            For StartUnitNoIdx As Integer = 1 To 16
                DeviceInUse(StartBusIdx, StartUnitNoIdx) = False
            Next
            BusUnitNo(StartBusIdx).Clear()
        Next

    End Sub

    ' Update Connected Reader Information
    Public Sub UpdateReaderStatus(ByVal WhichUnit As String, ByVal Status As String)
        ' Status "00" means disconnected and "01" connected; any other value leaves ConnectState
        ' False and is treated as disconnected.
        Const ModuleID As String = "<MSvr2 : UpdateReaderStatus>"
        Dim ConnectState As Boolean = False

        Dim BusID As Integer = 0
        Dim PhysicalUnitNo As Integer = 0

        Try
            If Status = "00" Then
                ConnectState = False
            ElseIf Status = "01" Then
                ConnectState = True
            End If

            ' There is no zero check as in SetDeviceInUsed, so a lookup that leaves BusID or
            ' PhysicalUnitNo at 0 writes to that index.
            RetrievePhysicalUnitAndBus(ConvertUnitNoDecToHex(WhichUnit), BusID, PhysicalUnitNo)
            DeviceController(CInt(WhichUnit)).DoorActive = ConnectState
            DeviceInUse(BusID, PhysicalUnitNo) = ConnectState


        Catch ex As Exception
            MLog.WriteLog(2, ModuleID & " Error : " + ex.Message)
        End Try
    End Sub
#End Region

#Region "Populate Card Info"


    ''' <summary>
    ''' Loads every card with its owner's name. There is no Try here, so exceptions reach the
    ''' caller, and slots past the current row count keep whatever they held before.
    ''' </summary>
    Public Sub PopulateCardList()

        Const ModuleID As String = "<MSvr2 : PopulateReaderList>"
        Dim Query As String = "SELECT CardNo, StaffNo FROM Cards ORDER BY CardNo"
        Dim resData As New ArrayList
        Dim acData() As String
        Dim cardRcd As Cards
        Dim iLoop As Integer
        Dim StaffName As String


        If DBQuery(Query, resData) = False Then
            MLog.WriteLog(2, ModuleID & " Error : Retrieve card information failed")
            MsgBox("Unable to retrieve card information from the database", MsgBoxStyle.Exclamation, MMsgTitle)
            Return
        End If

        'Go thru the buffer and unpack the record
        If resData.Count > 0 Then
            For iLoop = 0 To resData.Count - 1

                acData = Split(resData(iLoop), "|", , CompareMethod.Binary)
                StaffName = ""
                cardRcd = Nothing

                ' A failed name lookup is only logged; the card is still stored with an empty
                ' name.
                If Not RetrieveStaffName(acData(1).Trim, StaffName) Then
                    MLog.WriteLog(2, ModuleID & " Error : Unable to retrieve staffname from database with staffno (" & acData(1).Trim & ")")
                End If

                ' Row i is stored at CardRecords(i) starting from 0, within the MMaxCards + 1
                ' elements the array is declared with.
                With CardRecords(iLoop)
                    .CardNo = acData(0).Trim
                    .StaffNo = acData(1).Trim
                    .StaffName = StaffName
                End With

            Next

        End If
    End Sub

    ''' <summary>
    ''' Returns whether the query ran. StaffName becomes "" when no Personnel row matches and is
    ''' left untouched when the query fails, so callers pre-set it.
    ''' </summary>
    Private Function RetrieveStaffName(ByVal StaffNo As String, ByRef StaffName As String) As Boolean

        Const ModuleID As String = "<MSvr2 : RetrieveStaffName>"
        Dim Query As String = "SELECT Personnel.Name FROM Personnel WHERE Personnel.StaffNo = '" + Replace(StaffNo, "'", "''") + "'"
        Dim resData As New ArrayList
        Dim acData() As String
        Dim bReturn As Boolean = False


        Try

            bReturn = DBQuery(Query, resData)

            If bReturn Then
                If resData.Count > 0 Then
                    acData = Split(resData(0), "|", , CompareMethod.Binary)
                    StaffName = acData(0).Trim
                Else
                    StaffName = ""
                End If
            End If

        Catch ex As Exception
            MLog.WriteLog(2, ModuleID & " Error : " + ex.Message)
        End Try

        Return bReturn

    End Function

#End Region

#Region "Initialized Device and Card Related Variable and Data"

    ''' <summary>
    ''' Resets readers 1 to MMaxDevice to an empty, inactive state with transaction index "00";
    ''' element 0 is not touched.
    ''' </summary>
    Public Sub InitDevices()

        Dim iLoop As Integer

        'Door object
        For iLoop = 1 To MMaxDevice
            With DeviceController(iLoop)
                .DoorUnitNo = 0
                .DoorTag = ""
                .DoorModel = 0
                .DoorActive = False
                .DoorCommType = 0
                .TermSvrTag = ""
                .DoorTransIdx = "00"
            End With
        Next

    End Sub

    ''' <summary>
    ''' Resets indexes 1 to MMaxCards with placeholder numbers. Index 0 is not reset although
    ''' PopulateCardList writes there, and the message loop is pumped on each of the million
    ''' iterations.
    ''' </summary>
    Public Sub InitCardRecords()

        Dim iLoop As Integer


        'Card object
        For iLoop = 1 To MMaxCards
            With CardRecords(iLoop)
                .CardNo = "000000"
                .StaffNo = "000000"
                .StaffName = ""
            End With
            Application.DoEvents()
        Next

    End Sub

#End Region

#Region "Global APB functions"

    ''' <summary>
    ''' Fills the excluded-card list at Index, which must lie within the bounds LoadGAPBList gave
    ''' GAPBExcludeCardList. Only the first field of each row is kept. A failed query or no rows
    ''' leave the entry Nothing, and exceptions are swallowed without logging.
    ''' </summary>
    Private Sub LoadExcludeCardList(ByVal GAPBTag As String, ByVal Index As Integer)
        Const ModuleID As String = "<MSvr2 : LoadExcludeCardList>"
        Dim strSQL As String
        Dim lstData As ArrayList
        Dim strArr() As String
        Dim i As Integer

        strSQL = "SELECT CardNo FROM AntiPassback_ExcludeCard WHERE AntiPassbackTag = " & "'" & Replace(GAPBTag, "'", "''") & "'"
        lstData = New ArrayList

        Try
            If Not DBQuery(strSQL, lstData) Then
                MLog.WriteLog(2, ModuleID & " : Unable to load exclude card list. Cmd : " & strSQL)
                Return
            End If

            If lstData.Count > 0 Then
                GAPBExcludeCardList(Index) = New ArrayList
                For i = 0 To lstData.Count - 1
                    strArr = lstData.Item(i).ToString.Split("|"c)
                    GAPBExcludeCardList(Index).Add(strArr(0))
                Next
            End If

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Reloads all anti-passback groups. A failed query returns early and keeps the previous lists,
    ''' while success discards them through ReDim.
    ''' </summary>
    Public Sub LoadGAPBList()

        Const ModuleID As String = "<MSvr2 : LoadGAPBList>"
        Dim strSQL As String
        Dim lstData As ArrayList
        Dim strArr() As String
        Dim i As Integer


        ' Field 0 is the group tag, fields 1 to 8 the doors, 9 to 16 the In types and 17 to 24 the
        ' Out types, each mapped to slots 0 to 7 below.
        strSQL = "SELECT AntiPassbackTag, Door01, Door02, Door03, Door04, Door05, Door06, Door07, Door08, " & _
                       "InType01, InType02, InType03, InType04, InType05, InType06, InType07, InType08, " & _
                       "OutType01, OutType02, OutType03, OutType04, OutType05, OutType06, OutType07, OutType08 FROM AntiPassback"
        lstData = New ArrayList


        Try
            If Not DBQuery(strSQL, lstData) Then
                MLog.WriteLog(2, ModuleID & " : Unable to load global antipassback list")
                Return
            End If

            If lstData.Count > 0 Then
                ReDim GlobalAPBList(lstData.Count - 1, MaxGlobalAPBDevice - 1)
                ReDim GAPBExcludeCardList(lstData.Count - 1)

                For i = 0 To lstData.Count - 1
                    strArr = Split(lstData.Item(i), "|", , CompareMethod.Binary)
                    GlobalAPBList(i, 0).Door = strArr(1)
                    GlobalAPBList(i, 1).Door = strArr(2)
                    GlobalAPBList(i, 2).Door = strArr(3)
                    GlobalAPBList(i, 3).Door = strArr(4)
                    GlobalAPBList(i, 4).Door = strArr(5)
                    GlobalAPBList(i, 5).Door = strArr(6)
                    GlobalAPBList(i, 6).Door = strArr(7)
                    GlobalAPBList(i, 7).Door = strArr(8)

                    GlobalAPBList(i, 0).InType = strArr(9)
                    GlobalAPBList(i, 1).InType = strArr(10)
                    GlobalAPBList(i, 2).InType = strArr(11)
                    GlobalAPBList(i, 3).InType = strArr(12)
                    GlobalAPBList(i, 4).InType = strArr(13)
                    GlobalAPBList(i, 5).InType = strArr(14)
                    GlobalAPBList(i, 6).InType = strArr(15)
                    GlobalAPBList(i, 7).InType = strArr(16)

                    GlobalAPBList(i, 0).OutType = strArr(17)
                    GlobalAPBList(i, 1).OutType = strArr(18)
                    GlobalAPBList(i, 2).OutType = strArr(19)
                    GlobalAPBList(i, 3).OutType = strArr(20)
                    GlobalAPBList(i, 4).OutType = strArr(21)
                    GlobalAPBList(i, 5).OutType = strArr(22)
                    GlobalAPBList(i, 6).OutType = strArr(23)
                    GlobalAPBList(i, 7).OutType = strArr(24)

                    LoadExcludeCardList(strArr(0), i)
                Next
            Else
                ' With no rows, a one-element array is kept instead of Nothing; ProcessGlobalAPB's
                ' loop bound then rounds to -1 and scans no group.
                ReDim GlobalAPBList(0, 0)
                ReDim GAPBExcludeCardList(0)
            End If

        Catch ex As Exception
            MLog.WriteLog(2, ModuleID & " : " + ex.Message)
            Return
        End Try

    End Sub

    ''' <summary>
    ''' True only when the first SystemInformation row holds "1" in GlobalAPB; a query failure, no
    ''' rows or an exception all give False.
    ''' </summary>
    Friend Function IsEnableGAPB() As Boolean
        Const ModuleID As String = "<MSvr2 : EnableCardAutoExpired>"
        IsEnableGAPB = False


        Dim lstData As New ArrayList
        Dim strSQL As String
        Dim strArr() As String

        strSQL = "SELECT GlobalAPB FROM SystemInformation"

        Try
            If DBQuery(strSQL, lstData) Then
                If lstData.Count > 0 Then
                    strArr = Split(lstData.Item(0), "|", , CompareMethod.Binary)
                    If strArr(0) = "1" Then IsEnableGAPB = True
                End If
            End If
        Catch ex As Exception
            MLog.WriteLog(2, ModuleID & " : " & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' For each group slot whose Door equals DevUnitNo as text, and whose card CardSkipAPB does not
    ''' exempt, it calls UpdateDeviceGlobalAPB_New. A TransCode matching both In and Out types
    ''' passes "01" when TransCode is "01", else "02"; matching only In passes "IN"; matching only
    ''' Out passes "OUT"; matching neither does nothing. A door listed in several groups or slots is
    ''' handled once per match.
    ''' </summary>
    Public Sub ProcessGlobalAPB(ByVal CardNo As String, ByVal DevUnitNo As String, ByVal TransCode As String, ByVal DevModel As String)
        Const ModuleID As String = "<MSvr2 : ProcessGlobalAPB>"
        Dim GroupIndex, DoorSlot As Integer

        Try        'Quit if there is no APBlist previously loaded
            If GlobalAPBList Is Nothing Then Exit Sub

            ' Length is groups times 8, so n groups give n - 1: 3 groups gives 24 / 8 - 1 = 2. The
            ' one-element empty array gives 1 / 8 - 1 = -0.875, which converts to -1, so the loop
            ' does not run.
            For GroupIndex = 0 To (GlobalAPBList.Length / 8 - 1)

                For DoorSlot = 0 To 7
                    ' Compared as text, so DevUnitNo must be in the same format as the Door values
                    ' stored from the AntiPassback table.
                    If GlobalAPBList(GroupIndex, DoorSlot).Door = DevUnitNo Then
                        If CardSkipAPB(CardNo, GroupIndex, DevModel) = False Then
                            If GlobalAPBList(GroupIndex, DoorSlot).InType = TransCode Then
                                If GlobalAPBList(GroupIndex, DoorSlot).OutType = TransCode Then
                                    If TransCode = "01" Then
                                        UpdateDeviceGlobalAPB_New(CardNo, GroupIndex, DoorSlot, "01", DevModel)
                                    Else
                                        UpdateDeviceGlobalAPB_New(CardNo, GroupIndex, DoorSlot, "02", DevModel)
                                    End If
                                Else
                                    UpdateDeviceGlobalAPB_New(CardNo, GroupIndex, DoorSlot, "IN", DevModel)
                                End If
                            Else
                                If GlobalAPBList(GroupIndex, DoorSlot).OutType = TransCode Then
                                    UpdateDeviceGlobalAPB_New(CardNo, GroupIndex, DoorSlot, "OUT", DevModel)
                                End If
                            End If
                        End If
                    End If
                Next
            Next
        Catch ex As Exception
            MLog.WriteLog(2, ModuleID & " : " & ex.Message)
        End Try

    End Sub

#End Region

End Module
