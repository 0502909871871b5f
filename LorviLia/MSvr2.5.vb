Imports System.Data.SqlClient
Imports System.Runtime.CompilerServices
Imports System.Threading

<Assembly: InternalsVisibleTo("Server.Tests")>
<Assembly: InternalsVisibleTo("Client.Tests")>

Partial Module MSvr2

#Region "Log levels, bus/queue names"
    ' The logger writes level 1 to the message log and level 2 to the error log.
    Public Enum EnLogType
        MessageLog = 1
        ErrorLog = 2
    End Enum
    ''' <summary>
    ''' LOG_LVL, LogType, LogLevel and LogTypeData all use only the values 1 and 2, so any of them
    ''' can be passed where the logger expects a plain 1 or 2.
    ''' </summary>
    Public Enum LOG_LVL
        Msg = 1
        ErrMsg = 2
    End Enum
    Public Enum LogType
        Network_Transmit = 1
        [Error] = 2
        ''' <summary>
        ''' Penting has the same value as [Error], so the two are interchangeable and both go to the
        ''' error log.
        ''' </summary>
        Penting = 2
    End Enum
    Public Enum LogLevel
        LOG_MSG = 1
        LOG_ERROR_MSG = 2
    End Enum
    Public Enum LogTypeData
        MessageLog = 1
        ErrorLog = 2
    End Enum
    ''' <summary>
    ''' Both constants are 2, so warnings and errors land in the same error log.
    ''' </summary>
    Public Const LOG_WARNING As Integer = 2
    Public Const LOG_ERROR As Integer = 2

    Public Enum enuBUS
        BUS_1 = 1
        BUS_2 = 2
        BUS_3 = 3
        BUS_4 = 4
        BUS_5 = 5
        BUS_6 = 6
        BUS_7 = 7
        BUS_8 = 8
    End Enum
    ' Logical unit offset of each bus (16 units a bus).
    Public Const BUS2_UNITNO As Integer = 16
    Public Const BUS3_UNITNO As Integer = 32
    Public Const BUS4_UNITNO As Integer = 48
    Public Const BUS5_UNITNO As Integer = 64
    Public Const BUS6_UNITNO As Integer = 80
    Public Const BUS7_UNITNO As Integer = 96
    ''' <summary>
    ''' Each offset is (bus - 1) * 16, the numbering GetLiftDeviceVersion and ConvertToSoftProtocal
    ''' use. Bus 8 therefore covers global units 113 to 128.
    ''' </summary>
    Public Const BUS8_UNITNO As Integer = 112

    ' Reader.CommType
    Public Enum enuComType
        RS232 = 1
        TCPIP_CLIENT = 2
        TCPIP_SERVER = 3
    End Enum
    ' The client command types SortClientCommand accepts.
    Public Enum PriorityLevelDir
        High = 1
        Medium = 3
        Low = 5
    End Enum
    ' The three QDeviceCmd slots of a unit (suffixes "|1", "|2", "|3").
    Public Enum DoorDir
        ''' <summary>
        ''' The values 1, 2 and 3 match the "|1", "|2" and "|3" suffixes, so each member names one
        ''' slot directly.
        ''' </summary>
        [exit] = 1
        escape = 2
        entry = 3
    End Enum
    Public Enum QueueType
        ''' <summary>
        ''' Normal is 3, the same value as Medium. GetLiftDeviceVersion queues its version requests
        ''' at this level.
        ''' </summary>
        Normal = PriorityLevelDir.Medium
    End Enum
    ''' <summary>
    ''' Q_FIRST_PRIO is 1 and Q_SECOND_PRIO is 3, taken from High and Medium, so they keep in step
    ''' with those enum values.
    ''' </summary>
    Public Const CONTROLLINGDEVICE As String = "1"
    Public Const UNCONTROLLINGDEVICE As String = "2"
    Public Const Q_FIRST_PRIO As Integer = PriorityLevelDir.High
    Public Const Q_SECOND_PRIO As Integer = PriorityLevelDir.Medium
    ' Terminator of every message to and from the clients.
    Public ReadOnly ControlM As String = ChrW(13)

    Public Structure MLicenseCurrent
        Public MValidKey As Boolean
        Public MKeyID As String
        Public MLicense As String
        Public MModule As String
        Public MVisitor As Boolean
        Public MAISDemo As Boolean
    End Structure
#End Region

#Region "Database"
    ' mSQL keeps one connection and reader per instance, so the threads take turns on it.
    Public Function DBQuery(ByVal Query As String, ByRef Result As ArrayList, ByVal ParamArray Params() As SqlParameter) As Boolean
        ' Return inside SyncLock still releases the lock. Any exception, including one from
        ' ExecuteSQLQuery, is written at level 2 together with the query text, and the function
        ' returns False.
        Try
            SyncLock mSQL
                Return mSQL.ExecuteSQLQuery(Query, Result, Params)
            End SyncLock
        Catch ex As Exception
            MLog.WriteLog(2, "<MSvr2 : DBQuery> Error : " & ex.Message & " <" & Query & ">")
            Return False
        End Try
    End Function

    Public Function DBCommand(ByVal Command As String) As Boolean
        ' Uses the same lock and error handling as DBQuery, but for a statement that returns no
        ' rows.
        Try
            SyncLock mSQL
                Return mSQL.ExecuteSQLCommand(Command)
            End SyncLock
        Catch ex As Exception
            MLog.WriteLog(2, "<MSvr2 : DBCommand> Error : " & ex.Message & " <" & Command & ">")
            Return False
        End Try
    End Function

    Public Function DBConnectionTest() As Boolean
        ' Runs without taking the mSQL lock. Any exception is reported only as False, with no log
        ' entry.
        Try
            Return mSQL.TestDatabaseConnection()
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Sub DBSetPath(ByVal DatabasePath As String)
        mSQL.DatabaseServer = DatabasePath
    End Sub

    ' Runs a statement whose values go in as @p0, @p1, ... through mSQL.
    Private Function DBCommandParams(ByVal Command As String, ByVal ParamArray Values() As Object) As Boolean
        Try
            ' An empty Values gives an empty array, because Params(-1) has no elements. Two values
            ' become @p0 and @p1, in the order they were passed.
            Dim Params(Values.Length - 1) As SqlParameter
            For i As Integer = 0 To Values.Length - 1
                Params(i) = New SqlParameter("@p" & i, Values(i))
            Next
            SyncLock mSQL
                Return mSQL.ExecuteSQLCommand(Command, Params)
            End SyncLock
        Catch ex As Exception
            MLog.WriteLog(2, "<MSvr2 : DBCommandParams> Error : " & ex.Message & " <" & Command & ">")
            Return False
        End Try
    End Function

    ' The values go in as @p0, @p1, ...
    Private Function AsParams(ByVal Values() As Object) As SqlParameter()
        ' Builds the same @p names as DBCommandParams, but only returns the array so that DBQuery
        ' can use it. For example, ("A", 5) gives @p0 = "A" and @p1 = 5.
        Return Array.ConvertAll(Enumerable.Range(0, Values.Length).ToArray, Function(i) New SqlParameter("@p" & i, Values(i)))
    End Function

    ''' <summary>
    ''' Each row arrives as one string with fields split by "|". This returns the first field of the
    ''' first row, trimmed.
    ''' </summary>
    Private Function FirstField(ByVal Query As String, ByVal ParamArray Values() As Object) As String
        Dim Rows As New ArrayList
        ' Nothing means the query failed and "" means it returned no rows, so callers can tell the
        ' two apart. Callers that compare the result with "1" treat both cases as not set.
        If Not DBQuery(Query, Rows, AsParams(Values)) Then Return Nothing
        If Rows.Count = 0 Then Return ""
        Return Split(CStr(Rows(0)), "|")(0).Trim
    End Function

    ' Same columns as the client's audit rows: date, time, user, data, computer, form, action.
    Public Sub AuditTrail(ByVal Description As String, ByVal ModuleName As String)
        ' Date and time are written as two separate strings, yyyyMMdd and HHmmss, and all seven
        ' values are bound as parameters.
        DBCommandParams("INSERT INTO AuditTrail VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6)", _
                        Now.ToString("yyyyMMdd"), Now.ToString("HHmmss"), SystemUser, Description, _
                        Environment.MachineName, MMsgTitle, ModuleName)
    End Sub

    ''' <summary>"-1" when it cannot be read; "1" means card numbers are held in decimal.</summary>
    Public Function GetCardNumberFormat() As String
        Dim Value As String = FirstField("SELECT CardNumberDigit FROM SystemInformation")
        ' Covers both a failed query (Nothing) and an empty value.
        If String.IsNullOrEmpty(Value) Then Return "-1"
        Return Value
    End Function

    Private Function ModelExists(ByVal ParamArray Models() As String) As Boolean
        ' Index 0 is skipped, because units are numbered from 1 in the global bus scheme. A model
        ' only counts when its unit is also active.
        For i As Integer = 1 To DeviceController.GetUpperBound(0)
            If DeviceController(i).DoorActive AndAlso Array.IndexOf(Models, DeviceController(i).DoorModel) >= 0 Then Return True
        Next
        Return False
    End Function

    Public Function IsDoorExists() As Boolean
        Return ModelExists("01", "02", "05", "08")
    End Function

    Public Function IsCarparkExists() As Boolean
        Return ModelExists("03", "06", "09")
    End Function

    Public Function IsLiftExists() As Boolean
        ' These are the same models that ConvertToSoftProtocal maps "RT" to "LRT" for.
        Return ModelExists("04", "07", "0A")
    End Function
#End Region

#Region "Features"
    ' Queues a command for one logical unit as a client would ("type,UUccc<data>").
    Private Sub QueueUnitCommand(ByVal UnitNo As String, ByVal Code As String, ByVal Data As String)
        ' The Finally releases the queue lock even when Enqueue throws. For example, unit "19",
        ' code "CPR" and data "X" enqueue "1,13CPRX".
        Monitor.Enter(CommandQ)
        Try
            CommandQ.Enqueue("1," & ConvertUnitNoDecToHex(UnitNo).PadLeft(2, "0"c) & Code & Data)
        Finally
            Monitor.Exit(CommandQ)
        End Try
    End Sub

    Private Function CardForDevice(ByVal CardNo As String) As String
        ' In decimal mode the card is turned into unpadded hex and then padded to six digits, e.g.
        ' "255" gives "0000FF". Input that cannot be converted becomes "000000".
        If CardFormat = "1" Then Return ConvertCardNoDecToHex(CardNo).PadLeft(6, "0"c)
        Return CardNo
    End Function

    Private Function Rows(ByVal Query As String, ByVal ParamArray Values() As Object) As List(Of String())
        Dim Data As New ArrayList
        Dim L As New List(Of String())
        ' A failed query and a query with no rows both give an empty list. Every field is trimmed
        ' after the "|" split.
        If DBQuery(Query, Data, AsParams(Values)) Then
            For Each r As Object In Data
                L.Add(Array.ConvertAll(Split(CStr(r), "|"), Function(s) s.Trim))
            Next
        End If
        Return L
    End Function

    '--- Fire evacuation
    Public Function IsEnFireEvac() As Boolean
        Return FirstField("SELECT EnableFireEvac FROM SystemInformation") = "1"
    End Function

    Public Sub LoadFireEvacDeviceGroup()
        Dim Groups = Rows("SELECT FireEvacGroupTag FROM FireEvacGroup")
        ' With no groups, List(-1) is an empty array, so FireEvacDeviceGroup ends up empty rather
        ' than Nothing.
        Dim List(Groups.Count - 1) As FireEvacDevice
        For g As Integer = 0 To Groups.Count - 1
            Dim Tag As String = Groups(g)(0)
            List(g).FireEvacGroup = Groups(g)(0)
            List(g).TriggerDev = Rows("SELECT DevInput_UnitNo FROM FireEvacGroupConfig_Input WHERE FireEvacGroupTag = @p0", Tag).ConvertAll(Function(r) r(0)).ToArray
            List(g).OutputDev = Rows("SELECT DevOutput_UnitNo FROM FireEvacGroupConfig_Output WHERE FireEvacGroupTag = @p0", Tag).ConvertAll(Function(r) r(0)).ToArray
        Next
        ' The whole array is replaced in one assignment, so readers see either the old groups or
        ' the new ones, never a partly filled list.
        FireEvacDeviceGroup = List
    End Sub

    ''' <summary>A fire input on DevUnitNo releases the doors of every group it triggers.</summary>
    Public Sub ProcessFireEvacEvent(ByVal DevUnitNo As String)
        If FireEvacDeviceGroup Is Nothing Then Exit Sub
        For Each Grp As FireEvacDevice In FireEvacDeviceGroup
            ' Val compares the numbers, so the strings "05" and "5" match the same unit.
            If Array.Exists(Grp.TriggerDev, Function(u) Val(u) = Val(DevUnitNo)) Then
                MLog.WriteLog(1, "<MSvr2 : ProcessFireEvacEvent> Fire evacuation group " & Grp.FireEvacGroup & " triggered by unit " & DevUnitNo)
                For Each OutUnit As String In Grp.OutputDev
                    ' CInt(Val(...)) removes leading zeros. QueueUnitCommand then converts the
                    ' decimal number to two-digit hex.
                    QueueUnitCommand(CInt(Val(OutUnit)).ToString, "CPR", SystemUser)
                Next
            End If
        Next
    End Sub

    '--- Car park bay counter
    Public Function IsEnableCPBayCounter() As Boolean
        Return FirstField("SELECT EnableCPBayCounter FROM SystemInformation") = "1"
    End Function

    ''' <summary>Loads CP_Info for one group, or for all groups when DevGrpTag is "".</summary>
    Public Sub LoadCPBayInfo(ByVal DevGrpTag As String)
        Dim Sql As String = "SELECT DevGrpTag, Total_CarPark, Reserved, CurrentIn, Exceeded FROM CP_Info"
        ' The @p0 parameter is always bound, even when the WHERE clause is left out.
        If DevGrpTag <> "" Then Sql &= " WHERE DevGrpTag = @p0"
        Dim Data = Rows(Sql, DevGrpTag)
        ' The array has at least one element, so a query with no rows still yields one blank
        ' entry.
        Dim Info(Math.Max(Data.Count, 1) - 1) As CPBayInfo
        ' When only one group is loaded, the existing array is updated in place. A tag that is not
        ' already in CPBayInf gives i = -1 and is skipped.
        If DevGrpTag <> "" AndAlso CPBayInf IsNot Nothing Then Info = CPBayInf
        For Each r In Data
            Dim i As Integer = If(DevGrpTag = "", Data.IndexOf(r), Array.FindIndex(Info, Function(x) x.DevGrpTag = r(0)))
            If i < 0 Then Continue For
            Info(i).DevGrpTag = r(0)
            Info(i).TotalCP = CInt(Val(r(1)))
            Info(i).Reserved = CInt(Val(r(2)))
            Info(i).CurrentIn = CInt(Val(r(3)))
            Info(i).Exceeded = CInt(Val(r(4)))
            ' For example, Total 100, Reserved 10 and CurrentIn 95 give Available -5.
            Info(i).Available = Info(i).TotalCP - Info(i).Reserved - Info(i).CurrentIn
        Next
        CPBayInf = Info
    End Sub

    Public Sub LoadCPBayGroup()
        Dim Data = Rows("SELECT DevGrpTag, DevUnitNo FROM CP_Bay_Group ORDER BY DevGrpTag")
        Dim L As New List(Of CPBayDevice)
        For Each r In Data
            Dim i As Integer = L.FindIndex(Function(x) x.GrpTag = r(0))
            If i < 0 Then
                L.Add(New CPBayDevice With {.GrpTag = r(0), .UnitNo = New ArrayList})
                i = L.Count - 1
            End If
            ' Unit numbers are stored as boxed Integers. ProcessCPBayCounter must also pass an
            ' Integer, or ArrayList.Contains will not find them.
            L(i).UnitNo.Add(CInt(Val(r(1))))
        Next
        CPBayGroup = L.ToArray
    End Sub

    ''' <summary>A valid in (01) takes a bay of the reader's group, a valid out (02) frees one.</summary>
    Public Sub ProcessCPBayCounter(ByVal DevUnitNo As String, ByVal TransCode As String)
        If CPBayGroup Is Nothing OrElse CPBayInf Is Nothing Then Exit Sub
        For Each Grp As CPBayDevice In CPBayGroup
            ' A unit can belong to more than one group, and each group it belongs to is counted.
            If Not Grp.UnitNo.Contains(CInt(Val(DevUnitNo))) Then Continue For
            Dim i As Integer = Array.FindIndex(CPBayInf, Function(x) x.DevGrpTag = Grp.GrpTag)
            If i < 0 Then Continue For
            SyncLock CPBayInf
                If TransCode = "01" Then
                    CPBayInf(i).CurrentIn += 1
                ElseIf TransCode = "02" And CPBayInf(i).CurrentIn > 0 Then
                    CPBayInf(i).CurrentIn -= 1
                Else
                    Continue For
                End If
                CPBayInf(i).Available = CPBayInf(i).TotalCP - CPBayInf(i).Reserved - CPBayInf(i).CurrentIn
                ' Exceeded is the overflow past capacity. For example, Available -5 gives Exceeded
                ' 5, and any Available of zero or more gives 0.
                CPBayInf(i).Exceeded = Math.Max(0, -CPBayInf(i).Available)
                ' The database write happens inside the lock, so the stored counts follow the same
                ' order as the in-memory changes.
                DBCommandParams("UPDATE CP_Info SET CurrentIn = @p0, Exceeded = @p1 WHERE DevGrpTag = @p2", _
                                CStr(CPBayInf(i).CurrentIn), CStr(CPBayInf(i).Exceeded), Grp.GrpTag)
            End SyncLock
        Next
    End Sub

    '--- Automatic date/time update of the units
    Public Sub UpdateAutoDateTimeValues(ByRef Enable As Boolean)
        Dim Data = Rows("SELECT AutoUpdateEnable, Duration, LastUpdate FROM UpdateDateTime")
        ' Enable stays False when the table has no rows. Only the first row is read.
        Enable = False
        If Data.Count = 0 Then Exit Sub
        Enable = (Data(0)(0) = "1")
        AutoUpdateDuration = CInt(Val(Data(0)(1)))
        LastAutoUpdate = Data(0)(2)
    End Sub

    ''' <summary>Sends the date and time to every active unit once Duration days have passed.</summary>
    Public Sub PerformAutoUpdateDate()
        Dim Enable As Boolean
        UpdateAutoDateTimeValues(Enable)
        If Not Enable Then Exit Sub
        Dim Last As Date
        ' The check is skipped when LastUpdate is empty or is not a yyyyMMdd date, so the units
        ' are updated. For example, Duration 7 with 3 days passed exits, and 7 days passed sends.
        If Date.TryParseExact(Mid(LastAutoUpdate, 1, 8), "yyyyMMdd", Nothing, Globalization.DateTimeStyles.None, Last) AndAlso _
           (Today - Last).TotalDays < AutoUpdateDuration Then Exit Sub
        For i As Integer = 1 To DeviceController.GetUpperBound(0)
            If DeviceController(i).DoorActive Then
                ' Weekday counts Monday as 1, and the six date-time pairs follow it, so the
                ' payload is 13 characters.
                QueueUnitCommand(i.ToString, "TDT", Weekday(Now, FirstDayOfWeek.Monday).ToString & Now.ToString("yyMMddHHmmss"))
            End If
        Next
        ' The stamp is saved only after every command has been queued. The next call then waits
        ' another Duration days.
        LastAutoUpdate = Today.ToString("yyyyMMdd")
        DBCommandParams("UPDATE UpdateDateTime SET LastUpdate = @p0", LastAutoUpdate)
    End Sub

    '--- Card expiry
    Public Sub LoadAutoExpiryCardCheckingValues()
        Dim Data = Rows("SELECT CardExpDateCheck, CardExpDateLastCheck FROM SystemInformation")
        AutoExpiryCardChecking = Data.Count > 0 AndAlso Data(0)(0) = "1"
        LastExpiryCardCheck = If(Data.Count > 0, Data(0)(1), "")
    End Sub

    Public Sub PerformCardExpiryCheck()
        ' When checking is off, ProcessExpiredCards exits without recording the date, so the same
        ' test runs again on the next call.
        If LastExpiryCardCheck <> Today.ToString("yyyyMMdd") Then ProcessExpiredCards()
    End Sub

    ''' <summary>Removes the cards whose expiry date has passed from every unit, once each.</summary>
    Public Sub ProcessExpiredCards()
        If Not AutoExpiryCardChecking Then Exit Sub
        Dim TodayStr As String = Today.ToString("yyyyMMdd")
        ' Dates stored as yyyyMMdd strings sort in calendar order, so "<" compares them correctly.
        ' Cards that have already been handled carry ExpiryCheckBit = 1 and are left out.
        For Each r In Rows("SELECT CardNo FROM Cards WHERE Expiry_Date < @p0 AND Expiry_Date <> '' AND (ExpiryCheckBit IS NULL OR ExpiryCheckBit = 0)", TodayStr)
            DeleteCardFromSystem(r(0))
            ' Marking each card after its removal keeps it from being removed again on later days.
            DBCommandParams("UPDATE Cards SET ExpiryCheckBit = 1 WHERE CardNo = @p0", r(0))
            MLog.WriteLog(1, "<MSvr2 : ProcessExpiredCards> Expired card removed from the units : " & r(0))
        Next
        LastExpiryCardCheck = TodayStr
        DBCommandParams("UPDATE SystemInformation SET CardExpDateLastCheck = @p0", TodayStr)
    End Sub

    '--- Global anti-passback
    ''' <summary>Sets the cards marked SkipAPB to "skip anti-passback" on every global APB door.</summary>
    Public Sub ProccessSkipAPBCard()
        If GlobalAPBList Is Nothing Then Exit Sub
        Dim Cards = Rows("SELECT CardNo FROM Cards WHERE SkipAPB = '1'")
        For Each Door As GlobalAPBInfo In GlobalAPBList
            ' For Each visits every element of GlobalAPBList whatever its rank. Empty or zero door
            ' entries are skipped.
            If String.IsNullOrEmpty(Door.Door) OrElse Val(Door.Door) = 0 Then Continue For
            For Each c In Cards
                ' "03" is the APB state meaning skip. Every SkipAPB card is queued to each door,
                ' so the number of commands is doors times cards.
                QueueUnitCommand(CInt(Val(Door.Door)).ToString, "CAE", CardForDevice(c(0)) & "03" & SystemUser)
            Next
        Next
    End Sub

    ''' <summary>True when the card is excluded from the group or marked SkipAPB.</summary>
    Public Function CardSkipAPB(ByVal CardNo As String, ByVal GroupIndex As Integer, ByVal DevModel As String) As Boolean
        ' The in-memory exclude list for the group is checked first, and the database is queried
        ' only when the card is not in it.
        If GAPBExcludeCardList IsNot Nothing AndAlso GroupIndex <= GAPBExcludeCardList.GetUpperBound(0) AndAlso _
           GAPBExcludeCardList(GroupIndex) IsNot Nothing AndAlso GAPBExcludeCardList(GroupIndex).Contains(CardNo) Then Return True
        Return FirstField("SELECT SkipAPB FROM Cards WHERE CardNo = @p0", CardNo) = "1"
    End Function

    ''' <summary>
    ''' After a swipe at slot DoorSlot of group GroupIndex, the other doors of the group learn the
    ''' card's new side: "01"/"IN" set it inside (01), "02"/"OUT" outside (02).
    ''' </summary>
    Public Sub UpdateDeviceGlobalAPB_New(ByVal CardNo As String, ByVal GroupIndex As Integer, ByVal DoorSlot As Integer, ByVal Direction As String, ByVal DevModel As String)
        ' Any Direction other than "01" or "IN" counts as outside, so "02", "OUT" and unknown
        ' values all give "02".
        Dim APB As String = If(Direction = "01" Or Direction = "IN", "01", "02")
        For Slot As Integer = 0 To MaxGlobalAPBDevice - 1
            Dim Door As String = GlobalAPBList(GroupIndex, Slot).Door
            ' The door that was swiped is skipped, because it already knows the card's side.
            If Slot = DoorSlot OrElse String.IsNullOrEmpty(Door) OrElse Val(Door) = 0 Then Continue For
            QueueUnitCommand(CInt(Val(Door)).ToString, "CAE", CardForDevice(CardNo) & APB & SystemUser)
        Next
    End Sub

    '--- Device interface (floor release)
    Public Sub ProcessDeviceInterfaceCommand(ByVal FloorStatus As String, ByVal UnitNo As String)
        ' The floor status is made exactly 64 characters, cut off or padded on the right with "0".
        ' For example, "101" gets 61 zeros added.
        QueueUnitCommand(UnitNo, "SUI", Mid(FloorStatus, 1, 64).PadRight(64, "0"c) & SystemUser)
    End Sub
#End Region

End Module
