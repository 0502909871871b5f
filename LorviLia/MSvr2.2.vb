' Turns card and floor-release commands into database changes on the Cards, CP_Card and
' FloorRelease tables, and into text commands for the readers. The commands are placed on the
' shared CommandQ. PerformCardCommandProcessing and PerformDeviceInterfaceProcessing are the entry
' points: each writes the database first and builds device commands only after that write
' succeeds. ProcessCardCommandDevice sends one card out to door, car park and lift readers, and
' the CardGot*Access queries decide which of those branches run. Each enqueue is wrapped in
' Monitor.Enter/Exit on CommandQ, so it serializes with any other thread that locks the queue the
' same way.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Threading
Imports System.Net.Sockets
Imports TCPLib
Imports MSSQLLib
Imports ServerConfig

Partial Module MSvr2

    ''' <summary>
    ''' Finds the reader's ReaderTag by UnitNo and inverts FlrStatus one character at a time into
    ''' Floor01. The result is stored in FloorRelease, and then the whole inverted string is passed
    ''' to ProcessDeviceInterfaceCommand. A failed lookup, an exception or an unknown reader ends
    ''' the call before anything is written.
    ''' </summary>
    Friend Sub PerformDeviceInterfaceProcessing(ByVal Command As String, ByVal FlrStatus As String, ByVal UnitNo As String)
        Dim Sql As String = String.Empty
        Dim Query_Sql As String = "SELECT ReaderTag FROM Reader WHERE UnitNo = '" & EscapeSql(UnitNo) & "'"
        Dim Result As Boolean
        Dim QueryResult As New ArrayList
        Dim ReaderTagAsgn As String = String.Empty
        Dim Floor01 As String = String.Empty
        Dim Floor03 As String = String.Empty
        Dim Floor04 As String = String.Empty
        Dim QueryResult_F1_16() As String
        Dim i As Integer

        Try
            'Get and initialize reader information
            Result = DBQuery(Query_Sql, QueryResult)
            If Result = False Then
                MLog.WriteLog(2, "<MSvr2 : PerformDeviceInterfaceProcessing> Error : Failed to retrieve reader information from database.")
                Exit Sub
            End If
            ' If no reader matches UnitNo, nothing is saved and no device command is queued.
            If QueryResult.Count > 0 Then
                'For each entries in the query results
                QueryResult_F1_16 = Split(QueryResult.Item(0), "|")
                ' Only the first matching reader row is used. Its first "|"-separated field is
                ' trimmed and becomes the FloorRelease key.
                ReaderTagAsgn = Trim(QueryResult_F1_16(0))

                ' A "0" becomes "1" and any other character becomes "0", so "0120" gives "1001".
                ' An empty FlrStatus skips the loop and leaves Floor01 empty.
                For i = 1 To FlrStatus.Length
                    If Mid(FlrStatus, i, 1) = "0" Then
                        Floor01 = Floor01 & "1"
                    Else
                        Floor01 = Floor01 & "0"
                    End If
                Next
            Else
                Exit Sub
            End If
        Catch E As Exception
            ' Exceptions here go to the card command log, unlike the query failure above. No
            ' FloorRelease row is written afterwards.
            MLog.WriteCardCommandLog(MSvrCfgParam.PathSaveCardCommand, 2, "<PerformDeviceInterfaceProcessing> Error : " & E.Message)
            Exit Sub
        End Try

        'Generate sql
        Select Case Command
            Case "FR"
                ' IF EXISTS ... ELSE INSERT updates or inserts in one batch, and the INSERT relies
                ' on the table's column order. Floor01 is split across two columns: a 40-character
                ' string puts characters 1-32 in Floor01 and 33-40 in Floor02. Mid past the end
                ' returns "", so 32 characters or fewer leave Floor02 empty, and characters beyond
                ' 64 are not stored. Floor03 and Floor04 are always empty here.
                Sql = "IF EXISTS (SELECT * FROM FloorRelease WHERE ReaderTag = '" & EscapeSql(ReaderTagAsgn) & "') BEGIN UPDATE FloorRelease SET Floor01 = '" & Mid(Floor01, 1, 32) & "', Floor02 = '" & Mid(Floor01, 33, 32) & "', Floor03 = '" & Floor03 & "', Floor04 = '" & Floor04 & "' WHERE ReaderTag = '" & EscapeSql(ReaderTagAsgn) & "' END ELSE INSERT INTO FloorRelease VALUES ('" & EscapeSql(ReaderTagAsgn) & "', '" & Mid(Floor01, 1, 32) & "', '" & Mid(Floor01, 33, 32) & "', '" & Floor03 & "', '" & Floor04 & "')"
        End Select
        Result = DBCommand(Sql)
        If Result = False Then
            Select Case Command
                Case "FR"
                    MLog.WriteCardCommandLog(MSvrCfgParam.PathSaveCardCommand, 2, "<PerformDeviceInterfaceProcessing> Error : Failed to save floor release information into database")
            End Select
        Else
            Select Case Command
                Case "FR"
                    ' The device receives the full inverted string, even when the database kept
                    ' only its first 64 characters.
                    ProcessDeviceInterfaceCommand(Floor01, UnitNo)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Applies one card command: CA adds, CM modifies, CU changes the expiry date and CD deletes,
    ''' each by writing Cards first. CS skips the database. Device commands are built only after
    ''' DBCommand succeeds, so a failed write just logs and leaves the readers untouched.
    ''' </summary>
    Friend Sub PerformCardCommandProcessing(ByVal Command As String, ByVal CardNo As String, ByVal StaffNo As String, ByVal StartDate As String, ByVal ExpiryDate As String, ByVal Accessibility As String, ByVal LiftAccessibility As String, ByVal SkipAPB As String, ByVal PIN As String, ByVal CardType As String, ByVal UnitNo As String)
        Dim Result As Boolean
        Dim Sql As String = ""
        Dim Lift_Acc As String = ""

        Select Case Command
            Case "CA"
                ' The INSERT is positional, so the value order must match the Cards columns. The
                ' empty string and the four trailing constants are fixed starting values for
                ' columns the command does not supply.
                Sql = "INSERT INTO Cards VALUES ('" & EscapeSql(CardNo) & "', '" & EscapeSql(StaffNo) & "', '" & EscapeSql(PIN) & "', '" & EscapeSql(StartDate) & "', '" & EscapeSql(ExpiryDate) & "', '" & EscapeSql(Accessibility) & "', '" & EscapeSql(LiftAccessibility) & "', '" & EscapeSql(CardType) & "', '', '" & EscapeSql(SkipAPB) & "', '1', '1', '0', '0')"
            Case "CM"
                Sql = "UPDATE Cards SET StaffNo = '" & EscapeSql(StaffNo) & "', AccTag = '" & EscapeSql(Accessibility) & "', LiftAccTag = '" & EscapeSql(LiftAccessibility) & "', Expiry_Date = '" & EscapeSql(ExpiryDate) & "', SkipAPB = '" & EscapeSql(SkipAPB) & "' WHERE CardNo = '" & EscapeSql(CardNo) & "'"
            Case "CU"
                Sql = "UPDATE Cards SET Expiry_Date = '" & EscapeSql(ExpiryDate) & "' WHERE CardNo = '" & EscapeSql(CardNo) & "'"
            Case "CD"
                ' Two DELETE statements run in one batch, removing the card from both Cards and
                ' CP_Card.
                Sql = "DELETE FROM Cards WHERE CardNo = '" & EscapeSql(CardNo) & "' DELETE FROM CP_Card WHERE CardNo = '" & EscapeSql(CardNo) & "'"
            Case "CS"
                ' CS returns before DBCommand, so the database is not touched for it.
                ProcessCardCommand_SendCard(CardNo, UnitNo)
                Exit Sub
        End Select

        ' Only CA, CM, CU and CD reach this point, each carrying its generated statement.
        Result = DBCommand(Sql)
        If Result = False Then
            If Command = "CA" Then
                MLog.WriteCardCommandLog(MSvrCfgParam.PathSaveCardCommand, 2, "<PerformCardCommandProcessing> Error : Add card <" & CardNo & "> information to database failed. Card will not be added to devices.")
            ElseIf Command = "CM" Then
                MLog.WriteCardCommandLog(MSvrCfgParam.PathSaveCardCommand, 2, "<PerformCardCommandProcessing> Error : Modify card <" & CardNo & "> information in database failed. Card settings will not be updated to devices.")
            ElseIf Command = "CU" Then
                MLog.WriteCardCommandLog(MSvrCfgParam.PathSaveCardCommand, 2, "<PerformCardCommandProcessing> Error : Update card <" & CardNo & "> information to database failed. Card expiry date will not be updated to devices")
            ElseIf Command = "CD" Then
                MLog.WriteCardCommandLog(MSvrCfgParam.PathSaveCardCommand, 2, "<PerformCardCommandProcessing> Error : Delete card <" & CardNo & "> information from database failed. Card settings will not be updated to devices")
            End If
        Else
            If Command = "CA" Then
                ProcessCardCommandDevice(CardNo, Accessibility, LiftAccessibility, StartDate, ExpiryDate, PIN, SkipAPB)
            ElseIf Command = "CM" Then
                ' GetCardInfo runs after the UPDATE, so it reads back the row just written. For CM
                ' that keeps the new AccTag and LiftAccTag but fills PIN and StartDate from the
                ' database. For CU, all four values and SkipAPB come from the stored card, because
                ' CU only carries the expiry date.
                GetCardInfo(CardNo, Accessibility, LiftAccessibility, PIN, StartDate)
                ' A CCD delete is queued to every reader before the add commands. Readers that the
                ' card's new access no longer covers therefore end up without the card. The adds
                ' follow the deletes in queue order.
                DeleteCardFromSystem(CardNo)
                ProcessCardCommandDevice(CardNo, Accessibility, LiftAccessibility, StartDate, ExpiryDate, PIN, SkipAPB)
            ElseIf Command = "CU" Then
                ' CU queues no deletes first. It only re-sends the add commands with the new
                ' expiry date.
                GetCardInfo(CardNo, Accessibility, LiftAccessibility, PIN, StartDate, SkipAPB)
                ProcessCardCommandDevice(CardNo, Accessibility, LiftAccessibility, StartDate, ExpiryDate, PIN, SkipAPB)
            ElseIf Command = "CD" Then
                ' Only CCD commands are queued for CD; no add branch runs.
                DeleteCardFromSystem(CardNo)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Pushes a card's settings to each kind of device that exists. Door and lift helpers get
    ''' UnitNo "", so every reader of that kind is considered. The car park branch also keeps
    ''' CP_Card in step with access: it updates or inserts the row when the card has car park access
    ''' and deletes the row when it does not.
    ''' </summary>
    Private Sub ProcessCardCommandDevice(ByVal CardNo As String, ByVal Accessibility As String, ByVal LiftAccessibility As String, ByVal StartDate As String, ByVal ExpiryDate As String, ByVal PIN As String, ByVal SkipAPB As String)
        Dim LogCategory As String
        Dim Sql As String
        ' VB's And evaluates both operands, so the door-access query runs even when IsDoorExists
        ' is False. CardGotDoorAccess joins through Cards, so it only matches after the card's row
        ' holds this AccTag.
        If (IsDoorExists() And CardGotDoorAccess(CardNo, Accessibility)) Then
            ProcessCardCommand_Door(CardNo, Accessibility, PIN, SkipAPB, "")
        End If

        If IsCarparkExists() Then
            Dim AddCPResult As Boolean
            Sql = ""
            LogCategory = ""
            If CardGotCPAccess(CardNo, Accessibility) Then 'If card has carpark access
                ' IsCardCPExist also returns False when its query fails, and that case leads to
                ' the INSERT below.
                AddCPResult = IsCardCPExist(CardNo)
                If AddCPResult = True Then 'If the card is already in cp_card, update
                    LogCategory = "Update CP_Card to database "
                    Sql = "UPDATE CP_Card SET StartDate = '" & EscapeSql(StartDate) & "', ExpiryDate = '" & EscapeSql(ExpiryDate) & "' WHERE CardNo = '" & EscapeSql(CardNo) & "'"
                Else 'Card not in cp_card
                    LogCategory = "Insert into CP_Card database"
                    ' This positional INSERT fills the CP_Card columns in table order. The
                    ' constants are fixed values for the columns this command does not supply.
                    Sql = "INSERT INTO CP_Card VALUES ('" & EscapeSql(CardNo) & "', '" & EscapeSql(StartDate) & "', '" & EscapeSql(ExpiryDate) & "', '', '', '', '', '1', '', '" & EscapeSql(SkipAPB) & "', '0')"
                End If
                AddCPResult = DBCommand(Sql)
                If AddCPResult = False Then
                    MLog.WriteLog(2, "<ProcessCardCommandDevice> Error : " & LogCategory & " failed.")
                End If
                ' The device commands are queued even when the CP_Card write failed; that failure
                ' is only logged.
                ProcessCardCommand_CarP(CardNo, ExpiryDate, SkipAPB, Accessibility, "")
            Else 'If card do not has carpark access, delete from CP_Card
                ' Only the CP_Card row is removed here. This branch queues no device command.
                AddCPResult = IsCardCPExist(CardNo)
                If AddCPResult = True Then
                    Sql = "DELETE FROM CP_Card WHERE CardNo = '" & EscapeSql(CardNo) & "'"
                    AddCPResult = DBCommand(Sql)
                    If AddCPResult = False Then
                        MLog.WriteLog(2, "<ProcessCardCommandDevice> Error : Delete card information from CP_Card failed. Card No: " & CardNo)
                    End If
                End If
            End If
        End If

        ' An empty LiftAccessibility skips lift readers entirely, even when the access group
        ' reaches a lift controller.
        If (IsLiftExists() And (LiftAccessibility <> "") And CardGotLiftAccess(CardNo, Accessibility)) Then
            ProcessCardCommand_Lift(CardNo, Accessibility, LiftAccessibility, ExpiryDate, "")
        End If
    End Sub

    ''' <summary>
    ''' Reads the stored card and overwrites the ByRef arguments by position, in SELECT order: PIN,
    ''' AccTag, LiftAccTag, Start_Date, SkipAPB. If the query fails or finds no row, the arguments
    ''' keep the values the caller passed in. When SkipAPB is omitted, its assignment goes to the
    ''' optional's temporary and the caller sees no change.
    ''' </summary>
    Friend Sub GetCardInfo(ByVal CardNo As String, ByRef Accessibility As String, ByRef LiftAccessibility As String, ByRef PIN As String, ByRef StartDate As String, Optional ByRef SkipAPB As String = Nothing)
        Dim Result As Boolean
        Dim Sql As String = "SELECT PIN, AccTag, LiftAccTag, Start_Date, SkipAPB FROM Cards WHERE CardNo = '" & EscapeSql(CardNo) & "'"
        Dim Output As New ArrayList
        Dim QueryResult() As String

        Result = DBQuery(Sql, Output)
        If Result = False Then
            MLog.WriteLog(2, "<MSvr2 : GetCardInfo> Error : Unable to retrieve card information from database")
        Else
            If Output.Count > 0 Then
                ' Each row arrives as one string with its columns joined by "|". Only the first
                ' row is read.
                QueryResult = Split(Output(0).ToString(), "|")
                PIN = QueryResult(0)
                Accessibility = QueryResult(1)
                LiftAccessibility = QueryResult(2)
                StartDate = QueryResult(3)
                SkipAPB = QueryResult(4)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Queues a CCD delete for the card to every row in Reader, whatever its controller type, in
    ''' UnitNo order. If the query fails, nothing is queued and nothing is logged.
    ''' </summary>
    Friend Sub DeleteCardFromSystem(ByVal CardNo As String)
        Dim Result As Boolean
        Dim Sql As String = "SELECT ReaderTag, UnitNo FROM Reader ORDER BY UnitNo"
        Dim Output As New ArrayList
        Dim QueryResult() As String
        Dim i As Integer
        Dim UnitNo As String
        Dim Command As String = ""

        Result = DBQuery(Sql, Output)
        If Result = True Then
            ' When CardFormat is "1", the number goes through ConvertCardNoDecToHex and is
            ' zero-padded to six characters, so "1F4" becomes "0001F4". CardNo is ByVal, so the
            ' caller's value is unchanged.
            If CardFormat = "1" Then
                CardNo = ConvertCardNoDecToHex(CardNo)
                CardNo = CardNo.PadLeft(6, "0"c)
            End If
            For i = 0 To Output.Count - 1
                QueryResult = Output(i).ToString.Split("|"c)
                ' The second field is UnitNo, converted and padded to two characters. A unit "A"
                ' becomes "0A", giving the command "1,0ACCD0001F4".
                UnitNo = ConvertUnitNoDecToHex(QueryResult(1)).PadLeft(2, "0"c)
                Command = "1," & UnitNo & "CCD" & CardNo
                Try
                    ' Finally releases the lock even if Enqueue throws. A failure is logged and
                    ' the loop carries on with the next reader.
                    Monitor.Enter(CommandQ)
                    CommandQ.Enqueue(Command)
                Catch ex As Exception
                    MLog.WriteLog(2, "<MSvr2 : DeleteCardFromSystem> Error : " & ex.Message)
                Finally
                    Monitor.Exit(CommandQ)
                End Try
                ' Each reader adds a 100 ms pause, so 20 readers hold this loop about 2 seconds.
                ' On the window's thread DoEvents keeps the form's message loop running during that
                ' time; the card command thread only pauses.
                If System.Windows.Forms.Application.MessageLoop Then System.Windows.Forms.Application.DoEvents()
                System.Threading.Thread.Sleep(100)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the query succeeds and returns at least one row. A failed query reads
    ''' the same as an absent card.
    ''' </summary>
    Friend Function IsCardCPExist(ByVal CardNo As String) As Boolean
        Dim Result As Boolean
        Dim Sql As String = "SELECT CardNo FROM CP_Card WHERE CardNo = '" & EscapeSql(CardNo) & "'"
        Dim Output As New ArrayList

        IsCardCPExist = True

        Result = DBQuery(Sql, Output)
        If Result = False Then
            MLog.WriteLog(2, "<MSvr2 : IsCardCPExists> Error : Unable to retrieve CP_Card information from database")
            IsCardCPExist = False
        Else
            If Output.Count <= 0 Then
                IsCardCPExist = False
            End If
        End If
    End Function

    ''' <summary>
    ''' True when the card's access group reaches at least one reader of type 03, 06 or 09, with
    ''' SetNo '02' rows left out. The join through Cards means the stored AccTag must equal
    ''' Accessibility. A failed query returns False, the same as no access.
    ''' </summary>
    Friend Function CardGotCPAccess(ByVal CardNo As String, ByVal Accessibility As String) As Boolean
        Dim Sql As String = "SELECT Reader.UnitNo FROM Accessibility INNER JOIN Cards ON Accessibility.AccTag = Cards. AccTag INNER JOIN Reader ON Accessibility.DoorTag = Reader.ReaderTag WHERE Cards.CardNo = '" & EscapeSql(CardNo) & "' AND (Reader.ControllerType = '03' OR Reader.ControllerType = '06' OR Reader.ControllerType = '09') AND Accessibility.AccTag = '" & EscapeSql(Accessibility) & "' AND Accessibility.SetNo <> '02'"
        Dim QueryResult As New ArrayList

        'Initialization
        CardGotCPAccess = False

        If DBQuery(Sql, QueryResult) = True Then
            'If there is at least one car park controller for the card, the card has car park access
            If QueryResult.Count > 0 Then
                CardGotCPAccess = True
            End If
        End If
    End Function

    ''' <summary>
    ''' Uses the same query pattern as CardGotCPAccess, but matches reader types 01, 02, 05 and 08.
    ''' </summary>
    Friend Function CardGotDoorAccess(ByVal CardNo As String, ByVal Accessibility As String) As Boolean
        Dim Sql As String = "SELECT Reader.UnitNo FROM Accessibility INNER JOIN Cards ON Accessibility.AccTag = Cards. AccTag INNER JOIN Reader ON Accessibility.DoorTag = Reader.ReaderTag WHERE Cards.CardNo = '" & EscapeSql(CardNo) & "' AND (Reader.ControllerType = '01' OR Reader.ControllerType = '02' OR Reader.ControllerType = '05' OR Reader.ControllerType = '08') AND Accessibility.AccTag = '" & EscapeSql(Accessibility) & "' AND Accessibility.SetNo <> '02'"
        Dim QueryResult As New ArrayList

        'Initialization
        CardGotDoorAccess = False

        If DBQuery(Sql, QueryResult) = True Then
            'If there is at least one door controller for the card, the card has door access
            If QueryResult.Count > 0 Then
                CardGotDoorAccess = True
            End If
        End If
    End Function

    ''' <summary>
    ''' Uses the same query pattern again, this time matching lift reader types 04, 07 and 0A.
    ''' </summary>
    Friend Function CardGotLiftAccess(ByVal CardNo As String, ByVal Accessibility As String) As Boolean
        Dim Sql As String = "SELECT Reader.UnitNo FROM Accessibility INNER JOIN Cards ON Accessibility.AccTag = Cards.AccTag INNER JOIN Reader ON Accessibility.DoorTag = Reader.ReaderTag WHERE Cards.CardNo = '" & EscapeSql(CardNo) & "' AND (Reader.ControllerType = '04' OR Reader.ControllerType = '07' OR Reader.ControllerType = '0A') AND Accessibility.AccTag = '" & EscapeSql(Accessibility) & "' AND Accessibility.SetNo <> '02'"
        Dim QueryResult As New ArrayList

        'Initialization
        CardGotLiftAccess = False

        If DBQuery(Sql, QueryResult) = True Then
            'If there is at least one lift controller for the card, the card has lift access
            If QueryResult.Count > 0 Then
                CardGotLiftAccess = True
            End If
        End If
    End Function

    ''' <summary>
    ''' Maps a reader's ControllerType to "Door", "CarPark" or "Lift". It also counts A1, A2 and A3,
    ''' which the CardGot*Access queries and the per-kind reader queries do not include. It returns
    ''' Nothing when no reader row exists or the type is not listed.
    ''' </summary>
    Private Function CheckControllerType(ByVal UnitNo As String) As String
        Dim Result As Boolean
        Dim Sql As String = "SELECT ControllerType FROM Reader WHERE UnitNo = '" & EscapeSql(UnitNo) & "'"
        Dim Output As New ArrayList
        Dim ControllerType As String = Nothing
        Dim Scenario As String = Nothing
        Dim QueryResult() As String


        Result = DBQuery(Sql, Output)
        If Result = False Then
            MLog.WriteLog(2, "<MSvr2 : CheckControllerType> Error : Unable to retrieve information from database")
            Return False
        Else
            If Output.Count > 0 Then
                QueryResult = Split(Output(0), "|")
                ControllerType = QueryResult(0).Trim
                If ControllerType = "01" Or ControllerType = "02" Or ControllerType = "05" Or ControllerType = "08" Or ControllerType = "A1" Then
                    Scenario = "Door"
                ElseIf ControllerType = "03" Or ControllerType = "06" Or ControllerType = "09" Or ControllerType = "A2" Then
                    Scenario = "CarPark"
                ElseIf ControllerType = "04" Or ControllerType = "07" Or ControllerType = "0A" Or ControllerType = "A3" Then
                    Scenario = "Lift"
                End If
            End If

            Return Scenario
        End If
    End Function

    ''' <summary>
    ''' Queues a CCA add and then a CAE APB command for the card on each door reader. An empty
    ''' UnitNo means all readers of types 01, 02, 05 and 08; otherwise only that one reader is used.
    ''' Readers for which the access group has no Accessibility row get nothing. A query failure
    ''' returns False at once, and commands already queued for earlier readers stay queued.
    ''' </summary>
    Private Function ProcessCardCommand_Door(ByVal CardNo As String, ByVal Accessibility As String, ByVal PIN As String, ByVal SkipAPB As String, ByVal UnitNo As String) As Boolean
        Dim ReaderTag As String, ReaderUnitNo As String
        Dim Command As String = ""
        Dim Result As Boolean = True
        Dim Sql As String = Nothing
        Dim QueryResult As New ArrayList
        Dim DoorQueryResult As New ArrayList
        Dim QueryResult_F1_16() As String
        Dim i As Integer = 0
        Dim SetNo As String

        'Get information from reader
        If UnitNo = "" Then
            Sql = "SELECT ReaderTag, UnitNo FROM Reader WHERE ControllerType = '01' OR ControllerType = '02' OR ControllerType = '05' OR ControllerType ='08' ORDER BY UnitNo"
        Else
            Sql = "SELECT ReaderTag, UnitNo FROM Reader WHERE UnitNo = '" & EscapeSql(UnitNo) & "'"
        End If
        Result = DBQuery(Sql, QueryResult)
        If Result = False Then
            MLog.WriteLog(2, "<MSvr2 : ProcessCardCommand_Door> Error :  Unable to retrieve information from database")
            Return False
        End If
        If QueryResult.Count > 0 Then
            If CardFormat = "1" Then
                CardNo = ConvertCardNoDecToHex(CardNo)
                CardNo = CardNo.PadLeft(6, "0"c)
            End If

            For i = 0 To QueryResult.Count - 1 'For each entries in the query results
                QueryResult_F1_16 = QueryResult(i).ToString().Split("|"c)
                ReaderTag = QueryResult_F1_16(0).Trim
                ReaderUnitNo = ConvertUnitNoDecToHex(QueryResult_F1_16(1).Trim)
                SetNo = ""

                'Setup access privilege for doors
                DoorQueryResult.Clear()
                ' This query has no SetNo <> '02' filter, unlike the car park version. Only the
                ' first distinct SetNo returned is used.
                Sql = "SELECT DISTINCT Accessibility.SetNo FROM Accessibility INNER JOIN Reader ON Reader.ReaderTag = Accessibility.DoorTag WHERE Reader.ReaderTag = '" & EscapeSql(ReaderTag) & "' AND Accessibility.AccTag = '" & EscapeSql(Accessibility) & "'"
                Result = DBQuery(Sql, DoorQueryResult)
                If Result = False Then
                    MLog.WriteLog(2, "<MSvr2 : ProcessCardCommand_Door> Error : Unable to retrieve information from database")
                    Return False
                End If
                If DoorQueryResult.Count > 0 Then
                    Dim QueryTemp() As String
                    QueryTemp = DoorQueryResult(0).ToString.Split("|"c)
                    SetNo = QueryTemp(0).Trim
                    ' A unit such as "A" is padded to "0A". Units of three or more characters are
                    ' left as they are.
                    If ReaderUnitNo.Length < 3 Then
                        ReaderUnitNo = ReaderUnitNo.PadLeft(2, "0"c)
                    End If

                    ' With unit "0A", card "0001F4", PIN "1234" and SetNo "01", the command is
                    ' "1,0ACCA0001F4123401".
                    Command = "1," & ReaderUnitNo & "CCA" & CardNo & PIN & SetNo

                    Try
                        Monitor.Enter(CommandQ)
                        CommandQ.Enqueue(Command)
                    Catch ex As Exception
                        MLog.WriteLog(2, "<MSvr2 : ProcessCardCommand_Door> Error : " & ex.Message)
                    Finally
                        Monitor.Exit(CommandQ)
                    End Try

                    ' The APB command reuses the padded unit number and the converted card number.
                    ProcessCardCommand_CardAPB(ReaderUnitNo, CardNo, SkipAPB)

                End If
            Next
        End If

        Return Result
    End Function

    ''' <summary>
    ''' Car park version of the door routine. Its reader query returns UnitNo first and ReaderTag
    ''' second, the reverse of the door query. Only readers whose first SetNo for the access group
    ''' is "01" get commands. It returns False when no reader matches, while the door routine
    ''' returns True in that case.
    ''' </summary>
    Private Function ProcessCardCommand_CarP(ByVal CardNo As String, ByVal ExpiryDate As String, ByVal SkipAPB As String, ByVal Accessibility As String, ByVal UnitNo As String) As Boolean
        Dim Result As Boolean = True
        Dim Sql As String = Nothing
        Dim QueryResult As New ArrayList
        Dim Setno_rs As New ArrayList
        Dim ReaderTag As String, ReaderUnitNo As String, Expirydate_yymmdd As String
        Dim Command As String
        Dim i As Integer
        Dim QueryResult_F1_16() As String
        Dim Setno_rs_f() As String

        'Get information from reader
        If UnitNo = "" Then
            Sql = "SELECT UnitNo, ReaderTag FROM Reader WHERE ControllerType = '03' OR ControllerType = '06' OR ControllerType = '09' ORDER BY UnitNo"
        Else
            Sql = "SELECT UnitNo, ReaderTag FROM Reader WHERE UnitNo = '" & EscapeSql(UnitNo) & "'"
        End If

        Result = DBQuery(Sql, QueryResult)
        If Result = False Then
            MLog.WriteLog(2, "<MSvr2 : ProcessCarParkAccessCommand> Error : Unable to retrieve information from database")
            Return False
        End If
        If QueryResult.Count > 0 Then
            If CardFormat = "1" Then
                CardNo = ConvertCardNoDecToHex(CardNo)
                CardNo = CardNo.PadLeft(6, "0"c)
            End If

            For i = 0 To QueryResult.Count - 1   'For each entries in the query results
                QueryResult_F1_16 = QueryResult(i).ToString().Split("|"c)
                ReaderTag = QueryResult_F1_16(1).Trim
                ReaderUnitNo = ConvertUnitNoDecToHex(QueryResult_F1_16(0).Trim)
                ' Mid(ExpiryDate, 3, 6) takes characters 3 to 8. For a YYYYMMDD value this drops
                ' the century and leaves YYMMDD; a shorter string gives fewer characters.
                Expirydate_yymmdd = Mid(ExpiryDate, 3, 6)
                'Get Setno
                Setno_rs.Clear()
                Sql = "SELECT DISTINCT Accessibility.SetNo FROM Accessibility INNER JOIN Reader ON " & _
                      "Reader.ReaderTag = Accessibility.DoorTag WHERE Reader.ReaderTag = '" & EscapeSql(ReaderTag) & "' AND " & _
                      "Accessibility.AccTag = '" & EscapeSql(Accessibility) & "' AND Accessibility.SetNo <> '02'"

                Result = DBQuery(Sql, Setno_rs)
                If Result = False Then
                    MLog.WriteLog(2, "<MSvr2 : ProcessCardCommand_CarP > Error : Unable to retrieve information from database")
                    Return False
                End If

                If Setno_rs.Count > 0 Then
                    Setno_rs_f = Setno_rs(0).ToString.Split("|"c)
                    If Setno_rs_f(0).Trim = "01" Then
                        If ReaderUnitNo.Length < 3 Then
                            ReaderUnitNo = ReaderUnitNo.PadLeft(2, "0"c)
                        End If
                        ' The card number is followed by the six-character expiry and "00", so
                        ' unit "0A" and card "0001F4" give "1,0ACCA0001F4" plus YYMMDD plus "00".
                        Command = "1," & ReaderUnitNo & "CCA" & CardNo & Expirydate_yymmdd & "00"
                        Try
                            Monitor.Enter(CommandQ)
                            CommandQ.Enqueue(Command)
                        Catch ex As Exception
                            MLog.WriteLog(2, "<MSvr2 : ProcessCardCommand_CarP> Error : " & ex.Message)
                        Finally
                            Monitor.Exit(CommandQ)
                        End Try

                        ProcessCardCommand_CardAPB(ReaderUnitNo, CardNo, SkipAPB)
                    End If
                End If
            Next
        Else
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Queues a CAE command for one reader. The suffix is "03" when SkipAPB is "1" and "00" for any
    ''' other value, including empty. Unit "0A" with card "0001F4" and SkipAPB "1" gives
    ''' "1,0ACAE0001F403".
    ''' </summary>
    Friend Sub ProcessCardCommand_CardAPB(ByVal ReaderUnitNo As String, ByVal CardNo As String, ByVal SkipAPB As String)
        Dim Command As String = Nothing

        If SkipAPB = "1" Then
            Command = "1," & ReaderUnitNo & "CAE" & CardNo & "03"
        Else
            Command = "1," & ReaderUnitNo & "CAE" & CardNo & "00"
        End If

        Try
            Monitor.Enter(CommandQ)
            CommandQ.Enqueue(Command)
        Catch ex As Exception
            MLog.WriteLog(2, "<MSvr2 : ProcessCardCommand_CarPAPB> Error : " & ex.Message)
        Finally
            Monitor.Exit(CommandQ)
        End Try
    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value stays inside a SQL string literal: "a'b" becomes
    ''' "a''b". Nothing becomes an empty string, so the built SQL never contains a null.
    ''' </summary>
    Private Function EscapeSql(ByVal Value As String) As String
        If Value Is Nothing Then
            Return ""
        End If
        Return Value.Replace("'", "''")
    End Function

End Module
