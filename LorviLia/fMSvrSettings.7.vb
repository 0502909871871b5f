' Validates card commands and applies them, first to the SQL Server card tables and then to the
' attached controllers: CA adds a card, CM modifies one and CU changes its expiry date.
' CheckCardCommandValues screens the fields through small lookup helpers and reports the first
' field that fails as a numeric ErrorParam. PerformCardCommandProcessing then writes the Cards row
' and hands the card to ProcessCardCommandDevice. That method routes the card to the door, carpark
' and lift functions. Each of these finds its readers by ControllerType codes and pushes one text
' command per reader onto the shared MSvr2.CommandQ while holding a Monitor lock on it.
Imports System.Threading
Imports TCPLib.Library_TCPIP
Imports MSSQLLib.Library_MSSQL
Imports IOB500Lib.Library_IOB500
Imports ServerConfig.Config
Imports DAC100.Library_DAC100
Imports DAC200.Library_DAC200
Imports CPA300.Library_CPA300
Imports LAC500.Library_LAC500
Imports System.Globalization
Imports System.Linq

Partial Public Class fMSvrSettings
    Inherits System.Windows.Forms.Form

    'Checks the value of CardNo, StaffNo, CardType, Accessibility, LiftAccessibility, PIN, StartDate, and ExpiryDate
    Private Function CheckCardCommandValues(ByVal Command As String, ByRef ErrorParam As Byte, ByVal CardNo As String, ByVal StaffNo As String, _
                                            ByVal StartDate As String, ByVal ExpiryDate As String, ByVal Accessibility As String, ByVal LiftAccessibility As String, _
                                            ByVal SkipAPB As String, ByVal PIN As String, ByVal CardType As String) As Boolean
        ' Checks run in a fixed order and stop at the first failure, whose code is left in
        ' ErrorParam: 1 card number, 2 staff, 3 access group, 4 lift group, 5 date, 6 SkipAPB
        ' flag, 7 card type, 8 PIN. A command other than CA, CM or CU passes with ErrorParam 0.
        Dim bGotValue As Boolean = True

        ' Reset first so that a passing record always reports 0, whatever the caller's variable
        ' held before.
        ErrorParam = 0

        ' For CA, the card number must not be on file yet, while the staff number and access group
        ' must already exist.
        If Command = "CA" Then
            If IsCardNoExists(CardNo) Then
                ErrorParam = 1
                bGotValue = False
            ElseIf Not IsStaffNoExists(StaffNo) Then
                ErrorParam = 2
                bGotValue = False
            ElseIf Not IsAccessibilityExists(Accessibility) Then
                ErrorParam = 3
                bGotValue = False
            ElseIf LiftAccessibility <> "" Then
                If Not IsLiftAccessibilityExists(LiftAccessibility) Then
                    ErrorParam = 4
                    bGotValue = False
                ElseIf Not (IsDateValid(StartDate) And IsDateValid(ExpiryDate)) Then
                    ErrorParam = 5
                    bGotValue = False
                ElseIf Not IsCardTypeExists(CardType) Then
                    ' Card type (7) is tested before SkipAPB (6), so a record bad in both reports
                    ' 7.
                    ErrorParam = 7
                    bGotValue = False
                ElseIf Not (SkipAPB = "1" Or SkipAPB = "0") Then
                    ErrorParam = 6
                    bGotValue = False
                ElseIf PIN = "" Then
                    ' With no PIN supplied, the last four characters of the card number are taken.
                    ' Mid is 1-based, so for a 10-character card number the start is 7 and
                    ' characters 7 to 10 are used.
                    PIN = Mid(CardNo, CardNo.Length - 3, 4)
                Else
                    ' A longer PIN is cut to its last four characters in the same way, so 123456
                    ' gives 3456. Only then is it tested as numeric.
                    If PIN.Length > 4 Then
                        PIN = Mid(PIN, PIN.Length - 3, 4)
                    End If

                    If Not IsPINValid(PIN) Then
                        ErrorParam = 8
                        bGotValue = False
                    End If
                End If
            Else
                If Not (IsDateValid(StartDate) And IsDateValid(ExpiryDate)) Then
                    ErrorParam = 5
                    bGotValue = False
                ElseIf Not IsCardTypeExists(CardType) Then
                    ErrorParam = 7
                    bGotValue = False
                ElseIf Not (SkipAPB = "1" Or SkipAPB = "0") Then
                    ErrorParam = 6
                    bGotValue = False
                ElseIf PIN = "" Then
                    PIN = Mid(CardNo, CardNo.Length - 3, 4)
                Else
                    If PIN.Length > 4 Then
                        PIN = Mid(PIN, PIN.Length - 3, 4)
                    End If

                    If Not IsPINValid(PIN) Then
                        ErrorParam = 8
                        bGotValue = False
                    End If
                End If
            End If
        ElseIf Command = "CM" Then
            ' CM requires the card to exist. Start date, card type and PIN are not checked,
            ' because the CM UPDATE in PerformCardCommandProcessing does not change those columns.
            If Not IsCardNoExists(CardNo) Then
                ErrorParam = 1
                bGotValue = False
            ElseIf Not IsStaffNoExists(StaffNo) Then
                ErrorParam = 2
                bGotValue = False
            ElseIf Not IsAccessibilityExists(Accessibility) Then
                ErrorParam = 3
                bGotValue = False
            ElseIf LiftAccessibility <> "" Then
                If Not IsLiftAccessibilityExists(LiftAccessibility) Then
                    ErrorParam = 4
                    bGotValue = False
                ElseIf Not IsDateValid(ExpiryDate) Then
                    ErrorParam = 5
                    bGotValue = False
                ElseIf Not (SkipAPB = "1" Or SkipAPB = "0") Then
                    ErrorParam = 6
                    bGotValue = False
                End If
            Else
                ' Without a lift group, CM checks only the expiry date and the SkipAPB flag.
                If Not IsDateValid(ExpiryDate) Then
                    ErrorParam = 5
                    bGotValue = False
                ElseIf Not (SkipAPB = "1" Or SkipAPB = "0") Then
                    ErrorParam = 6
                    bGotValue = False
                End If
            End If
        ElseIf Command = "CU" Then
            ' CU checks only that the card exists and that its new expiry date parses, matching
            ' the single column its UPDATE changes.
            If Not IsCardNoExists(CardNo) Then
                ErrorParam = 1
                bGotValue = False
            ElseIf Not IsDateValid(ExpiryDate) Then
                ErrorParam = 5
                bGotValue = False
            End If
        End If

        Return bGotValue
    End Function

    'Doubles single quotes so that a value can be placed inside a SQL string literal
    Private Function SqlText(ByVal Value As String) As String
        ' Nothing becomes an empty string so the quoted SQL built from it stays well formed.
        ' Otherwise each quote is doubled, so O'Neil becomes O''Neil.
        If Value Is Nothing Then
            Return ""
        End If

        Return Value.Replace("'", "''")
    End Function

    'Checks if CardNo exist in database
    Private Function IsCardNoExists(ByVal CardNo As String) As Boolean
        ' The result starts True and is cleared only when the query succeeds with no rows, so a
        ' failed query counts as an existing card. In a CA check, that failure reports ErrorParam
        ' 1.
        Dim bCardNoExists As Boolean = True
        Dim sQuery As String = "SELECT CardNo FROM Cards WHERE CardNo = '" & SqlText(CardNo) & "'"
        Dim GotResult As New ArrayList

        If MSvr2.DBQuery(sQuery, GotResult) Then
            If GotResult.Count = 0 Then
                bCardNoExists = False
            End If
        End If

        Return bCardNoExists
    End Function

    'Checks if StaffNo exist in database
    Private Function IsStaffNoExists(ByVal StaffNo As String) As Boolean
        ' The same pattern applies here: only a successful, empty result means the staff number is
        ' missing.
        Dim bStaffNoExists As Boolean = True
        Dim sQuery As String = "SELECT StaffNo FROM Personnel WHERE StaffNo = '" & SqlText(StaffNo) & "'"
        Dim GotResult As New ArrayList
        Dim aryResults() As String

        If MSvr2.DBQuery(sQuery, GotResult) Then
            If GotResult.Count = 0 Then
                bStaffNoExists = False
            End If
        End If

        Return bStaffNoExists
    End Function

    'Checks if Accessibility exist in database
    Private Function IsAccessibilityExists(ByVal Accessibility As String) As Boolean
        Dim bAccessibilityExists As Boolean = True
        Dim sQuery As String = "SELECT AccTag FROM Accessibility WHERE AccTag = '" & SqlText(Accessibility) & "'"
        Dim GotResult As New ArrayList

        ' A failed query leaves the result True, so a database error is not reported as ErrorParam
        ' 3.
        If MSvr2.DBQuery(sQuery, GotResult) Then
            If GotResult.Count = 0 Then
                bAccessibilityExists = False
            End If
        End If

        Return bAccessibilityExists
    End Function

    'Checks if LiftAccessibility exist in database
    Private Function IsLiftAccessibilityExists(ByVal LiftAccessibility As String) As Boolean
        Dim bLiftAccessibilityExists As Boolean = True
        Dim sQuery As String = "SELECT LiftAccTag FROM LiftAccessibility WHERE LiftAccTag = '" & SqlText(LiftAccessibility) & "'"
        Dim GotResult As New ArrayList

        ' Called only for a non-empty lift group; a failed query again counts as found.
        If MSvr2.DBQuery(sQuery, GotResult) Then
            If GotResult.Count = 0 Then
                bLiftAccessibilityExists = False
            End If
        End If

        Return bLiftAccessibilityExists
    End Function

    'Checks if CardType exist in database
    Private Function IsCardTypeExists(ByVal CardType As String) As Boolean
        Dim bCardTypeExists As Boolean = True
        Dim sQuery As String = "SELECT CardType FROM CardType WHERE CardType = '" & SqlText(CardType) & "'"
        Dim GotResult As New ArrayList

        ' Card types are matched exactly against the CardType table; a failed query counts as
        ' found.
        If MSvr2.DBQuery(sQuery, GotResult) Then
            If GotResult.Count = 0 Then
                bCardTypeExists = False
            End If
        End If

        Return bCardTypeExists
    End Function

    'Checks if Date is valid
    Private Function IsDateValid(ByVal DateToVerify As String) As Boolean
        Dim bDateValid As Boolean = True
        Dim d As DateTime
        Dim sFormats() As String
        Dim NewFormat(0) As String

        NewFormat(0) = "yyyyMMdd"
        sFormats = NewFormat

        ' Only the exact pattern yyyyMMdd in the invariant culture is accepted. The value must be
        ' eight digits forming a real calendar day, so month 13, a 31st in a 30-day month,
        ' separators, extra characters or Nothing all fail.
        If DateTime.TryParseExact(DateToVerify, sFormats, CultureInfo.InvariantCulture, Globalization.DateTimeStyles.NoCurrentDateDefault, d) = False Then
            bDateValid = False
        End If

        Return bDateValid
    End Function

    'Checks if PIN is valid (numeric value)
    Private Function IsPINValid(ByVal PIN As String) As Boolean
        Dim bPINValid As Boolean = True

        ' The test is VB's IsNumeric, which accepts any string convertible to a number rather than
        ' testing each character for a digit.
        If Not IsNumeric(PIN) Then
            bPINValid = False
        End If

        Return bPINValid
    End Function

    'Performs Card command process
    Private Sub PerformCardCommandProcessing(ByVal Command As String, ByVal CardNo As String, ByVal StaffNo As String, ByVal StartDate As String, _
                                                    ByVal ExpiryDate As String, ByVal Accessibility As String, ByVal LiftAccessibility As String, _
                                                    ByVal SkipAPB As String, ByVal PIN As String, ByVal CardType As String)
        Dim sQuery As String = ""
        Dim sQueryCard As String = ""

        ' Every value is quoted with SqlText. The CA INSERT names no columns, so its 14 values
        ' must stay in the Cards table's column order; the blank ninth value and the trailing '1',
        ' '1', '0', '0' are constants for a new card.
        Select Case (Command)
            Case "CA"
                sQuery = "INSERT INTO Cards VALUES ('" & SqlText(CardNo) & "', '" & SqlText(StaffNo) & "', '" & SqlText(PIN) & "', '" & SqlText(StartDate) & "', '" & SqlText(ExpiryDate) & "', '" & SqlText(Accessibility) & "', '" & _
                SqlText(LiftAccessibility) & "', '" & SqlText(CardType) & "', '', '" & SqlText(SkipAPB) & "', '1', '1', '0', '0')"
            Case "CM"
                ' CM rewrites staff, access groups, expiry and SkipAPB, but leaves PIN, start date
                ' and card type as stored.
                sQuery = "UPDATE Cards SET StaffNo = '" & SqlText(StaffNo) & "', AccTag = '" & SqlText(Accessibility) & "', LiftAccTag = '" & SqlText(LiftAccessibility) & "', Expiry_Date = '" & SqlText(ExpiryDate) & "', SkipAPB = '" & SqlText(SkipAPB) & "' WHERE CardNo = '" & SqlText(CardNo) & "'"
            Case "CU"
                sQuery = "UPDATE Cards SET Expiry_Date = '" & SqlText(ExpiryDate) & "' WHERE CardNo = '" & SqlText(CardNo) & "'"
        End Select

        ' Devices are touched only after the database write succeeds. The access checks in
        ' ProcessCardCommandDevice join on Cards.AccTag, so they need the row to hold the new
        ' values. Failures go to the card-command log at PathSaveCardCommand.
        If MSvr2.DBCommand(sQuery) = False Then
            If Command = "CA" Then
                MLog.WriteCardCommandLog(MSvr2.MSvrCfgParam.PathSaveCardCommand, 2, "<PerformCardCommandProcessing> Error : Add card <" & CardNo & "> information to database failed. Card will not be added to devices.")
            ElseIf Command = "CM" Then
                MLog.WriteCardCommandLog(MSvr2.MSvrCfgParam.PathSaveCardCommand, 2, "<PerformCardCommandProcessing> Error : Modify card <" & CardNo & "> information in database failed. Card settings will not be updated to devices.")
            ElseIf Command = "CU" Then
                MLog.WriteCardCommandLog(MSvr2.MSvrCfgParam.PathSaveCardCommand, 2, "<PerformCardCommandProcessing> Error : Update card <" & CardNo & "> information to database failed. Card expiry date will not be updated to devices")
            End If
        Else
            If Command = "CA" Then
                ProcessCardCommandDevice(CardNo, Accessibility, LiftAccessibility, StartDate, ExpiryDate, PIN, SkipAPB)
            ElseIf Command = "CM" Then
                ' After the UPDATE, the stored row already carries the new access groups, so the
                ' reload mainly supplies the stored PIN and start date. SkipAPB is not passed
                ' here, so the validated input value is kept. The card then goes through
                ' DeleteCardFromSystem before being pushed again.
                GetCardInfo(CardNo, Accessibility, LiftAccessibility, PIN, StartDate)
                DeleteCardFromSystem(CardNo)
                ProcessCardCommandDevice(CardNo, Accessibility, LiftAccessibility, StartDate, ExpiryDate, PIN, SkipAPB)
            ElseIf Command = "CU" Then
                ' CU validated only CardNo and ExpiryDate, so its access rights, PIN, start date
                ' and skip-APB setting are taken from the stored row.
                GetCardInfo(CardNo, Accessibility, LiftAccessibility, PIN, StartDate, SkipAPB)
                ProcessCardCommandDevice(CardNo, Accessibility, LiftAccessibility, StartDate, ExpiryDate, PIN, SkipAPB)
            End If
        End If
    End Sub

    Private Sub ProcessCardCommandDevice(ByVal CardNo As String, ByVal Accessibility As String, ByVal LiftAccessibility As String, ByVal StartDate As String, _
                                         ByVal ExpiryDate As String, ByVal PIN As String, ByVal SkipAPB As String)
        ' sQuery holds only a label for the log message; sQuery2 holds the SQL that is actually
        ' run.
        Dim sQuery As String = ""
        Dim sQuery2 As String = ""

        ' VB And does not short-circuit, so CardGotDoorAccess runs its query even when
        ' IsDoorExists is False. The door command is sent only when both are True.
        If MSvr2.IsDoorExists And CardGotDoorAccess(CardNo, Accessibility) Then
            ProcessCardCommand_Door(CardNo, Accessibility, PIN)
        End If

        If MSvr2.IsCarparkExists Then
            sQuery = ""
            sQuery2 = ""

            ' The CP_Card row follows carpark access. It is updated or inserted while the access
            ' group reaches a carpark reader, and deleted once it does not, for example after a CM
            ' that moves the card to a door-only group.
            If CardGotCPAccess(CardNo, Accessibility) Then
                If IsCardCPExist(CardNo) Then
                    sQuery = "Update CP_Card to database "
                    sQuery2 = "UPDATE CP_Card SET StartDate = '" & SqlText(StartDate) & "', ExpiryDate = '" & SqlText(ExpiryDate) & "' WHERE CardNo = '" & SqlText(CardNo) & "'"
                Else
                    sQuery = "Insert into CP_Card database"
                    ' The 11 values are positional, matching the CP_Card column order; SkipAPB is
                    ' the tenth.
                    sQuery2 = "INSERT INTO CP_Card VALUES ('" & SqlText(CardNo) & "', '" & SqlText(StartDate) & "', '" & SqlText(ExpiryDate) & "', '', '', '', '', '1', '', '" & _
                    SqlText(SkipAPB) & "', '0')"
                End If

                ' A failed CP_Card write is only logged, and the carpark controller commands are
                ' still queued afterwards.
                If Not (MSvr2.DBCommand(sQuery2)) Then
                    MLog.WriteLog(2, "<ProcessCardCommandDevice> Error : " & sQuery & " failed.")
                End If

                ProcessCardCommand_CarP(CardNo, ExpiryDate, SkipAPB, Accessibility)
            Else
                If IsCardCPExist(CardNo) Then
                    sQuery2 = "DELETE FROM CP_Card WHERE CardNo = '" & SqlText(CardNo) & "'"
                    If Not (MSvr2.DBCommand(sQuery2)) Then
                        MLog.WriteLog(2, "<ProcessCardCommandDevice> Error : Delete card information from CP_Card failed. Card No: " & CardNo)
                    End If
                End If
            End If
        End If

        ' Lift commands need a lift subsystem, a non-empty lift group and a true
        ' CardGotLiftAccess. All three are evaluated, because And does not short-circuit.
        If MSvr2.IsLiftExists And LiftAccessibility <> "" And CardGotLiftAccess(CardNo, Accessibility) Then
            ProcessCardCommand_Lift(CardNo, Accessibility, LiftAccessibility, ExpiryDate)
        End If
    End Sub

    Private Function ProcessCardCommand_Door(ByVal CardNo As String, ByVal Accessibility As String, ByVal PIN As String) As Boolean
        ' bGotDoor is never cleared, so False comes only from a failed query. Readers handled
        ' before that failure keep their queued commands.
        Dim bGotDoor As Boolean = True
        ' Controller types 01, 02, 05 and 08 form the door family, the same list CardGotDoorAccess
        ' tests.
        Dim sQuery As String = "SELECT ReaderTag, UnitNo FROM Reader WHERE ControllerType = '01' OR ControllerType = '02' OR ControllerType = '05' OR ControllerType ='08' ORDER BY UnitNo"
        Dim GotReader As New ArrayList
        Dim GotSetNo As New ArrayList
        Dim i As Integer = 0
        Dim sCmd As String = ""

        If Not MSvr2.DBQuery(sQuery, GotReader) Then
            MLog.WriteLog(2, "<MSvr2 : ProcessCardCommand_Door> Error :  Unable to retrieve information from database")
            Return False
        End If

        If GotReader.Count > 0 Then
            ' With CardFormat "1", the card number is sent in hex, left-padded to six characters,
            ' so a converted value F1C2 becomes 00F1C2. The conversion is done once, before the
            ' loop, so every reader receives the same form.
            If MSvr2.CardFormat = "1" Then
                CardNo = MSvr2.ConvertCardNoDecToHex(CardNo)
                CardNo = CardNo.PadLeft(6, "0"c)
            End If

            For i = 0 To GotReader.Count - 1
                ' Each row is one string with its columns joined by "|", in SELECT order:
                ' ReaderTag first, then UnitNo, which is converted to hex.
                Dim aryTemp() As String = GotReader.Item(i).ToString.Split("|"c)
                Dim ReaderTag As String = aryTemp(0).Trim
                Dim ReaderUnitNo As String = MSvr2.ConvertUnitNoDecToHex(aryTemp(1).Trim)
                Dim SetNo As String = ""

                GotSetNo.Clear()

                ' The set number comes from the access group's entry for this reader, excluding
                ' set 02. If several distinct set numbers come back, only the first is used; a
                ' reader with no entry gets no command.
                sQuery = "SELECT DISTINCT Accessibility.SetNo FROM Accessibility INNER JOIN Reader ON Reader.ReaderTag = Accessibility.DoorTag WHERE Reader.ReaderTag = '" & SqlText(ReaderTag) & "' AND Accessibility.AccTag = '" & SqlText(Accessibility) & "' AND Accessibility.SetNo <> '02'"
                If Not MSvr2.DBQuery(sQuery, GotSetNo) Then
                    MLog.WriteLog(2, "<MSvr2 : ProcessCardCommand_Door> Error : Unable to retrieve information from database")
                    Return False
                End If

                If GotSetNo.Count > 0 Then
                    Dim aryTemp2() As String = GotSetNo.Item(0).ToString.Split("|"c)
                    SetNo = aryTemp2(0).Trim

                    ' Unit numbers shorter than two characters get a leading zero, so A becomes
                    ' 0A. Values of two or more characters pass unchanged.
                    If ReaderUnitNo.Length < 3 Then
                        ReaderUnitNo = ReaderUnitNo.PadLeft(2, "0"c)
                    End If

                    ' For example, unit 0A, card 00F1C2, PIN 1234 and set 01 give the command
                    ' 1,0ACCA00F1C2123401.
                    sCmd = "1," & ReaderUnitNo & "CCA" & CardNo & PIN & SetNo

                    ' CommandQ is shared, so every enqueue here holds the Monitor lock on the
                    ' queue object itself. An enqueue error is logged and the loop continues with
                    ' the next reader.
                    Try
                        Monitor.Enter(MSvr2.CommandQ)
                        MSvr2.CommandQ.Enqueue(sCmd)
                    Catch ex As Exception
                        MLog.WriteLog(2, "<MSvr2 : ProcessCardCommand_Door> Error : " & ex.Message)
                    Finally
                        Monitor.Exit(MSvr2.CommandQ)
                    End Try
                End If
            Next
        End If

        Return bGotDoor
    End Function

    'send command to mcu to update card information
    Private Function ProcessCardCommand_CarP(ByVal CardNo As String, ByVal ExpiryDate As String, ByVal SkipAPB As String, ByVal Accessibility As String) As Boolean
        ' Unlike the door and lift functions, an empty carpark reader list returns False here, as
        ' does a failed query.
        Dim bGotReader As Boolean = True
        ' Carpark controllers are types 03, 06 and 09, matching CardGotCPAccess. This SELECT
        ' returns UnitNo first, so the array indices below are the reverse of the door and lift
        ' functions.
        Dim sQuery As String = "SELECT UnitNo, ReaderTag FROM Reader WHERE ControllerType = '03' OR ControllerType = '06' OR ControllerType = '09' ORDER BY UnitNo"
        Dim GotReader As New ArrayList
        Dim GotSetNo As New ArrayList
        Dim i As Integer = 0
        Dim sCmd As String

        If Not MSvr2.DBQuery(sQuery, GotReader) Then
            MLog.WriteLog(2, "<MSvr2 : ProcessCarParkAccessCommand> Error : Unable to retrieve information from database")
            Return False
        End If

        If GotReader.Count > 0 Then
            If MSvr2.CardFormat = "1" Then
                CardNo = MSvr2.ConvertCardNoDecToHex(CardNo)
                CardNo = CardNo.PadLeft(6, "0"c)
            End If

            For i = 0 To GotReader.Count - 1
                Dim aryTemp() As String = GotReader.Item(i).ToString.Split("|"c)
                Dim ReaderTag As String = aryTemp(1).Trim
                Dim ReaderUnitNo As String = MSvr2.ConvertUnitNoDecToHex(aryTemp(0).Trim)
                ' Mid(ExpiryDate, 3, 6) drops the century from yyyyMMdd, leaving a six-character
                ' yyMMdd value for the controller.
                Dim ExpiryDate1 As String = Mid(ExpiryDate, 3, 6)

                GotSetNo.Clear()
                sQuery = "SELECT DISTINCT Accessibility.SetNo FROM Accessibility INNER JOIN Reader ON Reader.ReaderTag = Accessibility.DoorTag WHERE Reader.ReaderTag = '" & SqlText(ReaderTag) & "' AND Accessibility.AccTag = '" & SqlText(Accessibility) & "' AND Accessibility.SetNo <> '02'"
                If Not MSvr2.DBQuery(sQuery, GotSetNo) Then
                    MLog.WriteLog(2, "<MSvr2 : ProcessCardCommand_CarP > Error : Unable to retrieve information from database")
                    Return False
                End If

                If GotSetNo.Count > 0 Then
                    Dim aryTemp2() As String = GotSetNo.Item(0).ToString.Split("|"c)

                    ' Only set number 01 produces carpark commands; any other set number for this
                    ' reader is skipped.
                    If aryTemp2(0).Trim = "01" Then
                        If ReaderUnitNo.Length < 3 Then
                            ReaderUnitNo = ReaderUnitNo.PadLeft(2, "0"c)
                        End If

                        ' The card record is CCA, the card number, the yyMMdd expiry and a fixed
                        ' 00. It is queued before the anti-passback command for the same reader.
                        sCmd = "1," & ReaderUnitNo & "CCA" & CardNo & ExpiryDate1 & "00"

                        Try
                            Monitor.Enter(MSvr2.CommandQ)
                            MSvr2.CommandQ.Enqueue(sCmd)
                        Catch ex As Exception
                            MLog.WriteLog(2, "<MSvr2 : ProcessCardCommand_CarP> Error : " & ex.Message)
                        Finally
                            Monitor.Exit(MSvr2.CommandQ)
                        End Try

                        ProcessCardCommand_CarPAPB(ReaderUnitNo, CardNo, SkipAPB)
                    End If
                End If
            Next
        Else
            bGotReader = False
        End If

        Return bGotReader
    End Function

    ''' <summary>
    ''' Queues a CAE anti-passback command for one carpark reader, with suffix 03 when SkipAPB is
    ''' "1" and 00 for any other value. ReaderUnitNo and CardNo arrive already padded and converted
    ''' by ProcessCardCommand_CarP.
    ''' </summary>
    Private Sub ProcessCardCommand_CarPAPB(ByVal ReaderUnitNo As String, ByVal CardNo As String, ByVal SkipAPB As String)
        Dim sCmd As String = Nothing

        If SkipAPB = "1" Then
            sCmd = "1," & ReaderUnitNo & "CAE" & CardNo & "03"
        Else
            sCmd = "1," & ReaderUnitNo & "CAE" & CardNo & "00"
        End If

        Try
            Monitor.Enter(MSvr2.CommandQ)
            MSvr2.CommandQ.Enqueue(sCmd)
        Catch ex As Exception
            MLog.WriteLog(2, "<MSvr2 : ProcessCardCommand_CarPAPB> Error : " & ex.Message)
        Finally
            Monitor.Exit(MSvr2.CommandQ)
        End Try
    End Sub

    Private Function ProcessCardCommand_Lift(ByVal CardNo As String, ByVal Accessibility As String, ByVal LiftAccessibility As String, ByVal ExpiryDate As String) As Boolean
        ' bGotReader is never cleared, so only a failed query returns False; having no lift
        ' readers still returns True.
        Dim bGotReader As Boolean = True
        ' Lift controllers are types 04, 07 and 0A, the only list in this class that includes a
        ' hex letter.
        Dim sQuery As String = "SELECT ReaderTag, UnitNo FROM Reader WHERE ControllerType = '04' OR ControllerType = '07' OR ControllerType = '0A' ORDER BY UnitNo"
        Dim GotReader As New ArrayList
        Dim GotSetNo As New ArrayList
        Dim i As Integer = 0
        Dim sCmd As String = ""

        If Not MSvr2.DBQuery(sQuery, GotReader) Then
            MLog.WriteLog(2, "<MSvr2 : ProcessLiftAccessCommand> Error : Unable to retrieve reader information from database")
            Return False
        End If

        If GotReader.Count > 0 Then
            If MSvr2.CardFormat = "1" Then
                CardNo = MSvr2.ConvertCardNoDecToHex(CardNo)
                CardNo = CardNo.PadLeft(6, "0"c)
            End If

            For i = 0 To GotReader.Count - 1
                Dim aryTemp() As String = GotReader.Item(i).ToString.Split("|"c)
                Dim ReaderTag As String = aryTemp(0).Trim
                Dim ReaderUnitNo As String = MSvr2.ConvertUnitNoDecToHex(aryTemp(1).Trim)
                Dim SetNo As String = ""
                Dim LiftZoneSetNo As String = ""
                Dim tmpExpiryDate As String = Mid(ExpiryDate, 3, 6)

                GotSetNo.Clear()
                ' Both joins are keyed on the same reader tag. A row exists only when the reader
                ' is in the card's access group, with a set other than 02, and also in its lift
                ' group. The first row supplies SetNo and LiftZoneSetNo.
                sQuery = "SELECT DISTINCT Accessibility.SetNo, LiftAccessibility.LiftZoneSetNo FROM Reader INNER JOIN Accessibility ON Reader.ReaderTag = Accessibility.DoorTag INNER JOIN LiftAccessibility ON Reader.ReaderTag = LiftAccessibility.LiftTag WHERE Reader.ReaderTag = '" & SqlText(ReaderTag) & "' " & _
                         "AND Accessibility.AccTag = '" & SqlText(Accessibility) & "' AND LiftAccessibility.LiftAccTag = '" & SqlText(LiftAccessibility) & "' AND Accessibility.SetNo <> '02'"

                If Not MSvr2.DBQuery(sQuery, GotSetNo) Then
                    MLog.WriteLog(2, "<MSvr2 : ProcessLiftAccessCommand> Error : Unable to retrieve accessibility information from database")
                    Return False
                End If

                If GotSetNo.Count > 0 Then
                    Dim aryTemp2() As String = GotSetNo.Item(0).ToString.Split("|"c)
                    SetNo = aryTemp2(0).Trim
                    ' The split relies on the SELECT order above: set number first, lift zone set
                    ' number second.
                    LiftZoneSetNo = aryTemp2(1).Trim

                    If ReaderUnitNo.Length < 3 Then
                        ReaderUnitNo = ReaderUnitNo.PadLeft(2, "0"c)
                    End If

                    ' The lift record is CCA, the card number, the yyMMdd expiry, the set number
                    ' and the lift zone set number; no PIN is sent to lifts.
                    sCmd = "1," & ReaderUnitNo & "CCA" & CardNo & tmpExpiryDate & SetNo & LiftZoneSetNo

                    Try
                        Monitor.Enter(MSvr2.CommandQ)
                        MSvr2.CommandQ.Enqueue(sCmd)
                    Catch ex As Exception
                        MLog.WriteLog(2, "<MSvr2 : ProcessCardCommand_Lift> Error : " & ex.Message)
                    Finally
                        Monitor.Exit(MSvr2.CommandQ)
                    End Try
                End If
            Next
        End If

        Return bGotReader
    End Function

    ''' <summary>
    ''' Copies the card's stored PIN, access groups, start date and, when supplied, SkipAPB into the
    ''' caller's variables. On a failed query or a missing row, every ByRef argument keeps its
    ''' incoming value.
    ''' </summary>
    Private Sub GetCardInfo(ByVal CardNo As String, ByRef Accessibility As String, ByRef LiftAccessibility As String, ByRef PIN As String, ByRef StartDate As String, Optional ByRef SkipAPB As String = Nothing)
        Dim sQuery As String = "SELECT PIN, AccTag, LiftAccTag, Start_Date, SkipAPB FROM Cards WHERE CardNo = '" & SqlText(CardNo) & "'"
        Dim GotResult As New ArrayList
        Dim aryResults() As String

        If (MSvr2.DBQuery(sQuery, GotResult) = False) Then
            MLog.WriteLog(2, "<MSvr2 : GetCardInfo> Error : Unable to retrieve card information from database")
            Exit Sub
        End If


        If GotResult.Count > 0 Then
            ' Fields arrive joined by "|" in SELECT order: PIN, AccTag, LiftAccTag, Start_Date,
            ' SkipAPB. Unlike the reader queries, they are not trimmed.
            aryResults = Split(GotResult.Item(0).ToString, "|")
            PIN = aryResults(0)
            Accessibility = aryResults(1)
            LiftAccessibility = aryResults(2)
            StartDate = aryResults(3)
            SkipAPB = aryResults(4)
        End If
    End Sub

    Private Function IsCardCPExist(ByVal CardNo As String) As Boolean
        ' A failed query is logged and treated as not found, the reverse of the lookup helpers
        ' used by CheckCardCommandValues. ProcessCardCommandDevice would then choose INSERT over
        ' UPDATE.
        Dim bCardCPExists As Boolean = True
        Dim sQuery As String = "SELECT CardNo FROM CP_Card WHERE CardNo = '" & SqlText(CardNo) & "'"
        Dim GetResult As New ArrayList

        If MSvr2.DBQuery(sQuery, GetResult) = False Then
            MLog.WriteLog(2, "<MSvr2 : IsCardCPExists> Error : Unable to retrieve CP_Card information from database")
            bCardCPExists = False
        Else
            If GetResult.Count <= 0 Then
                bCardCPExists = False
            End If
        End If

        Return bCardCPExists
    End Function

    ''' <summary>
    ''' Returns True when the card's stored AccTag equals Accessibility and that group has a set
    ''' other than 02 on at least one carpark reader. The test joins through Cards, so the row must
    ''' already hold that AccTag; a failed query gives False.
    ''' </summary>
    Private Function CardGotCPAccess(ByVal CardNo As String, ByVal Accessibility As String) As Boolean
        Dim bCardGotCP As Boolean = False
        Dim sQuery As String = "SELECT Reader.UnitNo FROM Accessibility INNER JOIN Cards ON Accessibility.AccTag = Cards.AccTag INNER JOIN Reader ON Accessibility.DoorTag = Reader.ReaderTag WHERE Cards.CardNo = '" & SqlText(CardNo) & _
                               "' AND (Reader.ControllerType = '03' OR Reader.ControllerType = '06' OR Reader.ControllerType = '09') AND Accessibility.AccTag = '" & SqlText(Accessibility) & "' AND Accessibility.SetNo <> '02'"
        Dim GotCP As New ArrayList

        If MSvr2.DBQuery(sQuery, GotCP) Then
            If GotCP.Count > 0 Then
                bCardGotCP = True
            End If
        End If

        Return bCardGotCP
    End Function

    ''' <summary>
    ''' Uses the same test as CardGotCPAccess for the door controller types that
    ''' ProcessCardCommand_Door sends to. A failed query or no matching row gives False, so no door
    ''' command is queued.
    ''' </summary>
    Private Function CardGotDoorAccess(ByVal CardNo As String, ByVal Accessibility As String) As Boolean
        Dim bCardGotDoor As Boolean = False
        Dim sQuery As String = "SELECT Reader.UnitNo FROM Accessibility INNER JOIN Cards ON Accessibility.AccTag = Cards.AccTag INNER JOIN Reader ON Accessibility.DoorTag = Reader.ReaderTag WHERE Cards.CardNo = '" & SqlText(CardNo) & _
                               "' AND (Reader.ControllerType = '01' OR Reader.ControllerType = '02' OR Reader.ControllerType = '05' OR Reader.ControllerType = '08') AND Accessibility.AccTag = '" & SqlText(Accessibility) & "' AND Accessibility.SetNo <> '02'"
        Dim GotDoor As New ArrayList

        If MSvr2.DBQuery(sQuery, GotDoor) Then
            If GotDoor.Count > 0 Then
                bCardGotDoor = True
            End If
        End If

        Return bCardGotDoor
    End Function
End Class
