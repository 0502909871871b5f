' Loads a file of card commands, checks each one against the database, applies it to the card
' tables and turns it into controller messages for door and car-park readers, with lift work
' handed on to other code. ReadCardCommandFromFile fills the shared CardCommandList and raises
' GotCardCmd only after the last line is in. A polling loop in ProcessCardCommand waits for that
' flag and then runs every line through CheckCardCommandValues, PerformCardCommandProcessing and
' ProcessCardCommandDevice, in that order. When the batch is done, the loop clears the list, drops
' the flag, deletes the file and re-enables the timer. Door and car-park messages go into the
' shared CommandQ under a lock.
Imports System.Data.OleDb
Imports System.Net.Sockets
Imports LorviLia.TCPLib.frmTCPLib
Imports System.Threading
Imports System.Collections.Concurrent
Imports IOB500Lib.frmIOBLib

Partial Public Class fMSvr2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each line of the file becomes one raw command string appended to CardCommandList, after any
    ''' lines already there. GotCardCmd is set inside the lock and only after the whole file is
    ''' read, so the worker never starts on a half-loaded batch. If the read fails part way, a
    ''' message box is shown and the error is logged, the lines read so far stay in the list, and
    ''' this call leaves GotCardCmd unchanged.
    ''' </summary>
    Private Sub ReadCardCommandFromFile(ByVal CardCommandFilePath As String)
        Dim ErrFlg As Boolean = False
        Dim CardCmdFileSR As System.IO.StreamReader = Nothing
        SyncLock (CardCommandList)
            Try
                Dim CardCmdFilePath As String = System.IO.Path.GetDirectoryName(CardCommandFilePath)
                ' CardCmdFileStrm is a form field rather than a local. A missing file, or one that
                ' cannot be opened for read and write, throws here and ends up in the Catch.
                CardCmdFileStrm = New System.IO.FileStream(CardCommandFilePath, IO.FileMode.Open, IO.FileAccess.ReadWrite)
                CardCmdFileSR = New IO.StreamReader(CardCmdFileStrm)
                Dim ReadString As String = CardCmdFileSR.ReadLine
                While (ReadString IsNot Nothing)
                    CardCommandList.Add(ReadString)
                    ReadString = CardCmdFileSR.ReadLine
                    ' The pause is paid for every line while the lock is held, so a 500-line file
                    ' takes at least five seconds to load.
                    Thread.Sleep(10)
                End While
                If CardCommandList.Count > 0 Then GotCardCmd = True
            Catch ex As Exception
                ErrFlg = True
                MsgBox(ex.Message, MsgBoxStyle.Critical, Title:="MAIS Card Command")
                MLog.WriteCardCommandLog(MSvrCfgParam.PathSaveCardCommand, 2, "<Read Command File>" & ex.Message)
            Finally
                ' Either object may still be Nothing if the exception came before it was created,
                ' which is why each one is checked before it is closed.
                If Not CardCmdFileSR Is Nothing Then
                    CardCmdFileSR.Close()
                    CardCmdFileSR.Dispose()
                End If
                If Not CardCmdFileStrm Is Nothing Then
                    CardCmdFileStrm.Close()
                    CardCmdFileStrm.Dispose()
                End If
            End Try
        End SyncLock
        ' With no batch for ProcessCardCommand (an empty file, or one that could not be opened or
        ' read), the timer that the tick turned off is turned on again, so a later tick tries again.
        If Not GotCardCmd Then ReenableCardCmdTimer()
    End Sub

    ''' <summary>
    ''' The path is the configured folder, a backslash and the configured file name. If the delete
    ''' fails, the error is only logged and the file stays, so the next timer tick reads and applies
    ''' the same commands again.
    ''' </summary>
    Private Sub DeleteCardCommandFile()
        If IO.File.Exists(MSvrCfgParam.PathSaveCardCommand & "\" & MSvrCfgParam.CardCommandFilename) = True Then
            Try
                IO.File.Delete(MSvrCfgParam.PathSaveCardCommand & "\" & MSvrCfgParam.CardCommandFilename)
            Catch ex As Exception
                MLog.WriteCardCommandLog(MSvrCfgParam.PathSaveCardCommand, 2, "<DeleteCardCommandFile> Error : Delete processed card command file failed. Exception : " & ex.Message)
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Runs as a long-lived worker until mProcActive turns False. It checks GotCardCmd every 100 ms
    ''' and handles one whole batch each time the flag is up.
    ''' </summary>
    Private Sub ProcessCardCommand()
        Dim Arr() As String = Nothing
        Dim CardNo As String
        Dim StaffNo As String = ""
        Dim StartDate As String = ""
        Dim ExpiryDate As String = ""
        Dim Accessibility As String = ""
        Dim LiftAccessibility As String = ""
        Dim SkipAPB As String = ""
        Dim PIN As String = ""
        Dim CardType As String = ""
        Dim i As Integer = 0
        CardNo = ""

        Do While mProcActive = True
            While GotCardCmd = True
                ' The list is read here without locking it. This depends on
                ' ReadCardCommandFromFile having raised GotCardCmd only after it finished adding
                ' lines.
                For i = 0 To CardCommandList.Count - 1
                    ' Fields are separated by '|' and field 0 is the command code. For example,
                    ' "CU|123|<expiry>" gives Arr(0) = "CU", Arr(1) = "123" and Arr(2) = the
                    ' expiry.
                    Arr = CardCommandList.Item(i).Split("|"c)
                    ' A short line gets empty fields up to the ten of CA. Each command's last field
                    ' is required, so the checks below reject the line and the batch goes on.
                    ReDim Preserve Arr(Math.Max(Arr.Length - 1, 9))
                    ' Field layouts by code. CU: card, expiry. CM: card, staff, expiry,
                    ' accessibility, lift accessibility, skip-APB. CA: card, staff, PIN, start,
                    ' expiry, accessibility, lift accessibility, card type, skip-APB.
                    Select Case Arr(0)
                        Case "CU" 'Update Card Expiry Date
                            CardNo = Arr(1)
                            ExpiryDate = Arr(2)
                        Case "CM" 'Modify Card Details
                            CardNo = Arr(1)
                            StaffNo = Arr(2)
                            ExpiryDate = Arr(3)
                            Accessibility = Arr(4)
                            LiftAccessibility = Arr(5)
                            SkipAPB = Arr(6)
                        Case "CA" 'Add Card
                            CardNo = Arr(1)
                            StaffNo = Arr(2)
                            PIN = Arr(3)
                            StartDate = Arr(4)
                            ExpiryDate = Arr(5)
                            Accessibility = Arr(6)
                            LiftAccessibility = Arr(7)
                            CardType = Arr(8)
                            SkipAPB = Arr(9)
                        Case Else
                            MLog.WriteCardCommandLog(MSvrCfgParam.PathSaveCardCommand, 2, "<Process Command> Invalid Command : " & CardCommandList.Item(i))
                    End Select

                    ' Card numbers are brought to at least six characters. An empty one becomes
                    ' "000000", "123" becomes "000123", and "1234567" is kept as it is.
                    If CardNo = "" Then
                        CardNo = "000000"
                    Else
                        If CardNo.Length < 6 Then
                            CardNo = CardNo.PadLeft(6, "0"c)
                        End If
                    End If

                    Dim ErrParam As Byte = 0
                    Dim ErrMsg As String = ""
                    ' PIN is passed ByRef, so a PIN that CheckCardCommandValues derived or
                    ' shortened for a CA line is the value handed on to
                    ' PerformCardCommandProcessing.
                    If CheckCardCommandValues(Arr(0), ErrParam, CardNo, StaffNo, StartDate, ExpiryDate, Accessibility, LiftAccessibility, SkipAPB, PIN, CardType) = True Then
                        PerformCardCommandProcessing(Arr(0), CardNo, StaffNo, StartDate, ExpiryDate, Accessibility, LiftAccessibility, SkipAPB, PIN, CardType)
                    Else
                        ' The code numbers mean the same field for every command, with one
                        ' exception: code 1 means "card not found" for CU and CM but "card already
                        ' present" for CA.
                        If Arr(0) = "CU" Then
                            If ErrParam = 1 Then
                                ErrMsg = "<Process Command> Card no. does not exist : " & CardNo
                            ElseIf ErrParam = 5 Then
                                ErrMsg = "<Process Command> Invalid expiry date : " & ExpiryDate
                            End If
                        ElseIf Arr(0) = "CM" Then
                            If ErrParam = 1 Then
                                ErrMsg = "<Process Command> Card no. does not exist : " & CardNo
                            ElseIf ErrParam = 2 Then
                                ErrMsg = "<Process Command> Staff no. does not exist : " & StaffNo
                            ElseIf ErrParam = 3 Then
                                ErrMsg = "<Process Command> Accessibility does not exist : " & Accessibility
                            ElseIf ErrParam = 4 Then
                                ErrMsg = "<Process Command> Lift Accessibility does not exist : " & LiftAccessibility
                            ElseIf ErrParam = 5 Then
                                ErrMsg = "<Process Command> Invalid expiry date : " & ExpiryDate
                            ElseIf ErrParam = 6 Then
                                ErrMsg = "<Process Command> Skip Antipassback value incorrect : " & SkipAPB
                            End If
                        ElseIf Arr(0) = "CA" Then
                            If ErrParam = 1 Then
                                ErrMsg = "<Process Command> Card no. already exist in database : " & CardNo
                            ElseIf ErrParam = 2 Then
                                ErrMsg = "<Process Command> Staff no. does not exist : " & StaffNo
                            ElseIf ErrParam = 3 Then
                                ErrMsg = "<Process Command> Accessibility does not exist : " & Accessibility
                            ElseIf ErrParam = 4 Then
                                ErrMsg = "<Process Command> Lift Accessibility does not exist : " & LiftAccessibility
                            ElseIf ErrParam = 5 Then
                                ErrMsg = "<Process Command> Invalid expiry date : " & ExpiryDate
                            ElseIf ErrParam = 6 Then
                                ErrMsg = "<Process Command> Skip Antipassback value incorrect : " & SkipAPB
                            ElseIf ErrParam = 7 Then
                                ErrMsg = "<Process Command> Card Type does not exist : " & CardType
                            ElseIf ErrParam = 8 Then
                                ErrMsg = "<Process Command> PIN is incorrect : " & PIN
                            End If
                        End If
                        ' A rejected line is only logged to the card-command log, and the loop
                        ' moves on to the next line of the batch.
                        MLog.WriteCardCommandLog(MSvrCfgParam.PathSaveCardCommand, 2, ErrMsg)
                    End If
                Next
                ' The list is cleared before GotCardCmd is dropped, so the next file read starts
                ' from an empty list and this batch is not replayed.
                CardCommandList.Clear()

                GotCardCmd = False
                ' The file is deleted before the timer is re-enabled, so the next tick does not
                ' find and re-read the batch that was just applied.
                DeleteCardCommandFile()
                ReenableCardCmdTimer()
            End While
            Thread.Sleep(100)
        Loop
    End Sub

    ''' <summary>
    ''' Runs the checks for one command in a fixed order, and the first one that fails sets
    ''' ErrorParam and stops the rest. Codes: 1 card, 2 staff, 3 accessibility, 4 lift
    ''' accessibility, 5 date, 6 skip-APB, 7 card type, 8 PIN. Returns True only when no check
    ''' failed.
    ''' </summary>
    Private Function CheckCardCommandValues(ByVal Command As String, ByRef ErrorParam As Byte, ByVal CardNo As String, ByVal StaffNo As String, ByVal StartDate As String, ByVal ExpiryDate As String, ByVal Accessibility As String, ByVal LiftAccessibility As String, ByVal SkipAPB As String, ByRef PIN As String, ByVal CardType As String) As Boolean
        Dim GotCardInfoError As Boolean = False
        ErrorParam = 0

        ' For CA the order is: card must be new, staff must exist, accessibility must exist, then
        ' the lift accessibility if one is given, both dates, card type, skip-APB, and last the
        ' PIN.
        If Command = "CA" Then
            If IsCardNoExists(CardNo) = True Then
                ErrorParam = 1
                GotCardInfoError = True
            ElseIf IsStaffNoExists(StaffNo) = False Then
                ErrorParam = 2
                GotCardInfoError = True
            ElseIf IsAccessibilityExists(Accessibility) = False Then
                ErrorParam = 3
                GotCardInfoError = True
            ElseIf LiftAccessibility <> "" Then
                If IsLiftAccessibilityExists(LiftAccessibility) = False Then
                    ErrorParam = 4
                    GotCardInfoError = True
                ElseIf (IsDateValid(StartDate) = False) Or (IsDateValid(ExpiryDate) = False) Then
                    ErrorParam = 5
                    GotCardInfoError = True
                ElseIf IsCardTypeExists(CardType) = False Then
                    ErrorParam = 7
                    GotCardInfoError = True
                ElseIf (SkipAPB <> "1") And (SkipAPB <> "0") Then
                    ErrorParam = 6
                    GotCardInfoError = True
                ElseIf PIN = "" Then
                    ' With no PIN given, the last four characters of the padded card number are
                    ' used. "00012345" has length 8, so Mid starts at 5 and gives "2345". A PIN
                    ' derived this way does not go through IsPINValid.
                    PIN = Mid(CardNo, CardNo.Length - 3, 4)
                Else
                    ' A PIN longer than four characters keeps only its last four, so "123456"
                    ' becomes "3456". A PIN of four or fewer characters is kept whole, and then it
                    ' must pass IsPINValid.
                    If PIN.Length > 4 Then PIN = Mid(PIN, PIN.Length - 3, 4)
                    If IsPINValid(PIN) = False Then
                        ErrorParam = 8
                        GotCardInfoError = True
                    End If
                End If
            ElseIf (IsDateValid(StartDate) = False) Or (IsDateValid(ExpiryDate) = False) Then
                ErrorParam = 5
                GotCardInfoError = True
            ElseIf IsCardTypeExists(CardType) = False Then
                ErrorParam = 7
                GotCardInfoError = True
            ElseIf (SkipAPB <> "1") And (SkipAPB <> "0") Then
                ErrorParam = 6
                GotCardInfoError = True
            ElseIf PIN = "" Then
                PIN = Mid(CardNo, CardNo.Length - 3, 4)
            Else
                If PIN.Length > 4 Then PIN = Mid(PIN, PIN.Length - 3, 4)
                If IsPINValid(PIN) = False Then
                    ErrorParam = 8
                    GotCardInfoError = True
                End If
            End If
        ElseIf Command = "CM" Then
            ' CM checks neither the start date, the card type nor the PIN. Its card must already
            ' exist.
            If IsCardNoExists(CardNo) = False Then
                ErrorParam = 1
                GotCardInfoError = True
            ElseIf IsStaffNoExists(StaffNo) = False Then
                ErrorParam = 2
                GotCardInfoError = True
            ElseIf IsAccessibilityExists(Accessibility) = False Then
                ErrorParam = 3
                GotCardInfoError = True
            ElseIf LiftAccessibility <> "" Then
                If IsLiftAccessibilityExists(LiftAccessibility) = False Then
                    ErrorParam = 4
                    GotCardInfoError = True
                ElseIf IsDateValid(ExpiryDate) = False Then
                    ErrorParam = 5
                    GotCardInfoError = True
                ElseIf (SkipAPB <> "1") And (SkipAPB <> "0") Then
                    ErrorParam = 6
                    GotCardInfoError = True
                End If
            ElseIf IsDateValid(ExpiryDate) = False Then
                ErrorParam = 5
                GotCardInfoError = True
            ElseIf (SkipAPB <> "1") And (SkipAPB <> "0") Then
                ErrorParam = 6
                GotCardInfoError = True
            End If
        ElseIf Command = "CU" Then
            ' CU checks only that the card exists and that the expiry parses.
            If IsCardNoExists(CardNo) = False Then
                ErrorParam = 1
                GotCardInfoError = True
            ElseIf IsDateValid(ExpiryDate) = False Then
                ErrorParam = 5
                GotCardInfoError = True
            End If
        End If

        Return Not GotCardInfoError
    End Function

    ''' <summary>
    ''' Exist starts as True and becomes False only when the query succeeds and returns no rows. A
    ''' failed query therefore counts as "present": for CA that rejects the add with code 1, while
    ''' for CM and CU it lets the line go on to the next check.
    ''' </summary>
    Private Function IsCardNoExists(ByVal CardNo As String) As Boolean
        Dim Exist As Boolean = True
        Dim SQLCmd As String = "SELECT CardNo FROM Cards WHERE CardNo = '" & SQLEscape(CardNo) & "'"
        Dim ArrList As New ArrayList
        If DBQuery(SQLCmd, ArrList) = True Then
            If ArrList.Count = 0 Then
                Exist = False
            End If
        End If
        Return Exist
    End Function

    ''' <summary>
    ''' Same pattern as IsCardNoExists, run against Personnel.StaffNo. A failed query counts as
    ''' present.
    ''' </summary>
    Private Function IsStaffNoExists(ByVal StaffNo As String) As Boolean
        Dim Exist As Boolean = True
        Dim SQLCmd As String = "SELECT StaffNo FROM Personnel WHERE StaffNo = '" & SQLEscape(StaffNo) & "'"
        Dim ArrList As New ArrayList
        Dim TempArray() As String = Nothing
        If DBQuery(SQLCmd, ArrList) = True Then
            If ArrList.Count = 0 Then
                Exist = False
            End If
        End If
        Return Exist
    End Function

    ''' <summary>
    ''' Same pattern, run against Accessibility.AccTag. A failed query counts as present.
    ''' </summary>
    Private Function IsAccessibilityExists(ByVal Accessibility As String) As Boolean
        Dim Exist As Boolean = True
        Dim SQLCmd As String = "SELECT AccTag FROM Accessibility WHERE AccTag = '" & SQLEscape(Accessibility) & "'"
        Dim ArrList As New ArrayList
        If DBQuery(SQLCmd, ArrList) = True Then
            If ArrList.Count = 0 Then
                Exist = False
            End If
        End If
        Return Exist
    End Function

    ''' <summary>
    ''' Same pattern, run against LiftAccessibility.LiftAccTag. It is only called for a non-empty
    ''' value.
    ''' </summary>
    Private Function IsLiftAccessibilityExists(ByVal LiftAccessibility As String) As Boolean
        Dim Exist As Boolean = True
        Dim SQLCmd As String = "SELECT LiftAccTag FROM LiftAccessibility WHERE LiftAccTag = '" & SQLEscape(LiftAccessibility) & "'"
        Dim ArrList As New ArrayList
        If DBQuery(SQLCmd, ArrList) = True Then
            If ArrList.Count = 0 Then
                Exist = False
            End If
        End If
        Return Exist
    End Function

    ''' <summary>
    ''' Same pattern, run against the CardType table. A failed query counts as present.
    ''' </summary>
    Private Function IsCardTypeExists(ByVal CardType As String) As Boolean
        Dim Exist As Boolean = True
        Dim SQLCmd As String = "SELECT CardType FROM CardType WHERE CardType = '" & SQLEscape(CardType) & "'"
        Dim ArrList As New ArrayList
        If DBQuery(SQLCmd, ArrList) = True Then
            If ArrList.Count = 0 Then
                Exist = False
            End If
        End If
        Return Exist
    End Function

    ''' <summary>
    ''' The text must be exactly eight characters in year-month-day order with a real calendar day.
    ''' Separators, a month of 13 or a day past the end of the month fail, and so does Nothing.
    ''' </summary>
    Private Function IsDateValid(ByVal DateToVerify As String) As Boolean
        Dim Valid As Boolean = True
        Dim FormatArr() As String = {"yyyyMMdd"}
        Dim tempDate As DateTime
        If DateTime.TryParseExact(DateToVerify, FormatArr, System.Globalization.CultureInfo.InvariantCulture, System.Globalization.DateTimeStyles.NoCurrentDateDefault, tempDate) = False Then
            Valid = False
        End If
        Return Valid
    End Function

    ''' <summary>
    ''' Accepts whatever IsNumeric parses as a number. The caller has already cut the PIN to at most
    ''' four characters.
    ''' </summary>
    Private Function IsPINValid(ByVal PIN As String) As Boolean
        Dim Valid As Boolean = True
        If IsNumeric(PIN) = False Then
            Valid = False
        End If
        Return Valid
    End Function

    ''' <summary>
    ''' Writes the command to the Cards table first and pushes it to devices only if that write
    ''' succeeds. A failed write is logged with a message for that command, and no device command is
    ''' sent.
    ''' </summary>
    Private Sub PerformCardCommandProcessing(ByVal Command As String, ByVal CardNo As String, ByVal StaffNo As String, ByVal StartDate As String, ByVal ExpiryDate As String, ByVal Accessibility As String, ByVal LiftAccessibility As String, ByVal SkipAPB As String, ByVal PIN As String, ByVal CardType As String)
        Dim SQLCmd As String = ""
        Dim ErrMsg As String = ""
        Dim CmdType As String = Command
        Select Case CmdType
            Case "CA"
                ' The INSERT has no column list, so the fourteen values must stay in the table's
                ' column order. The blank after CardType and the trailing '1', '1', '0', '0' fill
                ' the columns that a CA line does not supply.
                SQLCmd = "INSERT INTO Cards VALUES ('" & SQLEscape(CardNo) & "', '" & SQLEscape(StaffNo) & "', '" & SQLEscape(PIN) & "', '" & SQLEscape(StartDate) & "', '" & SQLEscape(ExpiryDate) & "', '" & SQLEscape(Accessibility) & "', '" & SQLEscape(LiftAccessibility) & "', '" & SQLEscape(CardType) & "', '', '" & SQLEscape(SkipAPB) & "', '1', '1', '0', '0')"
            Case "CM"
                SQLCmd = "UPDATE Cards SET StaffNo = '" & SQLEscape(StaffNo) & "', AccTag = '" & SQLEscape(Accessibility) & "', LiftAccTag = '" & SQLEscape(LiftAccessibility) & "', Expiry_Date = '" & SQLEscape(ExpiryDate) & "', SkipAPB = '" & SQLEscape(SkipAPB) & "' WHERE CardNo = '" & SQLEscape(CardNo) & "'"
            Case "CU"
                SQLCmd = "UPDATE Cards SET Expiry_Date = '" & SQLEscape(ExpiryDate) & "' WHERE CardNo = '" & SQLEscape(CardNo) & "'"
        End Select

        If DBCommand(SQLCmd) = False Then
            Select Case Command
                Case "CA"
                    MLog.WriteCardCommandLog(MSvrCfgParam.PathSaveCardCommand, 2, "<PerformCardCommandProcessing> Error : Add card <" & CardNo & "> information to database failed. Card will not be added to devices.")
                Case "CM"
                    MLog.WriteCardCommandLog(MSvrCfgParam.PathSaveCardCommand, 2, "<PerformCardCommandProcessing> Error : Modify card <" & CardNo & "> information in database failed. Card settings will not be updated to devices.")
                Case "CU"
                    MLog.WriteCardCommandLog(MSvrCfgParam.PathSaveCardCommand, 2, "<PerformCardCommandProcessing> Error : Update card <" & CardNo & "> information to database failed. Card expiry date will not be updated to devices")
            End Select
            Exit Sub
        End If

        ' CA pushes the values it was given straight to the devices. CM and CU first pass their
        ' locals through GetCardInfo, and CM also calls DeleteCardFromSystem, before the same
        ' device push.
        If Command = "CA" Then
            ProcessCardCommandDevice(CardNo, Accessibility, LiftAccessibility, StartDate, ExpiryDate, PIN, SkipAPB)
        ElseIf Command = "CM" Then
            GetCardInfo(CardNo, Accessibility, LiftAccessibility, PIN, StartDate)
            DeleteCardFromSystem(CardNo)
            ProcessCardCommandDevice(CardNo, Accessibility, LiftAccessibility, StartDate, ExpiryDate, PIN, SkipAPB)
        ElseIf Command = "CU" Then
            ' Only CU hands SkipAPB to GetCardInfo, since a CU line sets no skip flag of its own.
            GetCardInfo(CardNo, Accessibility, LiftAccessibility, PIN, StartDate, SkipAPB)
            ProcessCardCommandDevice(CardNo, Accessibility, LiftAccessibility, StartDate, ExpiryDate, PIN, SkipAPB)
        End If
    End Sub

    ''' <summary>
    ''' Handles doors, car park and lift separately, and each part runs only if that kind of device
    ''' exists. The return values of the door and car-park routines are not checked here.
    ''' </summary>
    Private Sub ProcessCardCommandDevice(ByVal CardNo As String, ByVal Accessibility As String, ByVal LiftAccessibility As String, ByVal StartDate As String, ByVal ExpiryDate As String, ByVal PIN As String, ByVal SkipAPB As String)
        If IsDoorExists() And CardGotDoorAccess(CardNo, Accessibility) Then
            ProcessCardCommand_Door(CardNo, Accessibility, PIN)
        End If

        If IsCarparkExists() Then
            Dim SQLCmd As String = ""
            Dim CPSQLCmd As String = ""
            If CardGotCPAccess(CardNo, Accessibility) Then
                ' The CP_Card row is updated if the card already has one and inserted otherwise.
                ' The INSERT is positional too, with eleven values in the table's column order.
                If IsCardCPExist(CardNo) Then
                    CPSQLCmd = "Update CP_Card to database "
                    SQLCmd = "UPDATE CP_Card SET StartDate = '" & SQLEscape(StartDate) & "', ExpiryDate = '" & SQLEscape(ExpiryDate) & "' WHERE CardNo = '" & SQLEscape(CardNo) & "'"
                Else
                    CPSQLCmd = "Insert into CP_Card database"
                    SQLCmd = "INSERT INTO CP_Card VALUES ('" & SQLEscape(CardNo) & "', '" & SQLEscape(StartDate) & "', '" & SQLEscape(ExpiryDate) & "', '', '', '', '', '1', '', '" & SQLEscape(SkipAPB) & "', '0')"
                End If
                ' A failed CP_Card write is only logged, and the car-park readers are still sent
                ' the command after it.
                If DBCommand(SQLCmd) = False Then
                    MLog.WriteLog(2, "<ProcessCardCommandDevice> Error : " & CPSQLCmd & " failed.")
                End If
                ProcessCardCommand_CarP(CardNo, ExpiryDate, SkipAPB, Accessibility)
            Else
                ' When the card no longer has car-park access, any CP_Card row it has is deleted.
                ' No reader command is sent in that case.
                If IsCardCPExist(CardNo) Then
                    SQLCmd = "DELETE FROM CP_Card WHERE CardNo = '" & SQLEscape(CardNo) & "'"
                    If DBCommand(SQLCmd) = False Then
                        MLog.WriteLog(2, "<ProcessCardCommandDevice> Error : Delete card information from CP_Card failed. Card No: " & CardNo)
                    End If
                End If
            End If
        End If

        ' The lift is only updated when a lift exists, the command carries a lift accessibility
        ' and CardGotLiftAccess agrees.
        If IsLiftExists() And (LiftAccessibility <> "") And CardGotLiftAccess(CardNo, Accessibility) Then
            ProcessCardCommand_Lift(CardNo, Accessibility, LiftAccessibility, ExpiryDate, "")
        End If
    End Sub

    ''' <summary>
    ''' Sends one command to each door reader whose door appears in the card's accessibility. It
    ''' returns False when a query fails and True otherwise, even when no reader matched.
    ''' </summary>
    Private Function ProcessCardCommand_Door(ByVal CardNo As String, ByVal Accessibility As String, ByVal PIN As String) As Boolean
        Dim SQLcmd As String
        Dim RetMsg As String
        Dim RetVal As Boolean = True
        ' Readers with controller types 01, 02, 05 and 08 count as door readers. Sorting by UnitNo
        ' makes the commands go into the queue in unit order.
        SQLcmd = "SELECT ReaderTag, UnitNo FROM Reader WHERE ControllerType = '01' OR ControllerType = '02' OR ControllerType = '05' OR ControllerType ='08' ORDER BY UnitNo"
        Dim ArrList1 As New ArrayList
        Dim ArrList2 As New ArrayList
        Dim n As Integer = 0
        RetMsg = ""
        If DBQuery(SQLcmd, ArrList1) = False Then
            MLog.WriteLog(2, "<MSvr2 : ProcessCardCommand_Door> Error :  Unable to retrieve information from database")
            RetVal = False
        ElseIf ArrList1.Count > 0 Then
            ' The card number is converted once, before the loop, because the same value is used
            ' in every reader's message.
            If CardFormat = "1" Then
                CardNo = ConvertCardNoDecToHex(CardNo)
                CardNo = CardNo.PadLeft(6, "0"c)
            End If
            For n = 0 To ArrList1.Count - 1
                ' Each result row is read as the SELECT's columns joined by '|', so index 0 is
                ' ReaderTag and index 1 is UnitNo.
                Dim TempArray() As String = ArrList1(n).ToString.Split("|"c)
                Dim ReaderTag As String = TempArray(0).Trim
                Dim ControllerID As String = ConvertUnitNoDecToHex(TempArray(1).Trim)
                Dim SetNo As String = ""
                ArrList2.Clear()
                SQLcmd = "SELECT DISTINCT Accessibility.SetNo FROM Accessibility INNER JOIN Reader ON Reader.ReaderTag = Accessibility.DoorTag WHERE Reader.ReaderTag = '" & SQLEscape(ReaderTag) & "' AND Accessibility.AccTag = '" & SQLEscape(Accessibility) & "'"
                ' A failed lookup stops the whole loop, so the readers after it get no command.
                ' Exit Function returns the function's default value, False.
                If DBQuery(SQLcmd, ArrList2) = False Then
                    MLog.WriteLog(2, "<MSvr2 : ProcessCardCommand_Door> Error : Unable to retrieve information from database")
                    RetVal = False
                    Exit Function
                End If
                ' A reader with no set for this accessibility is skipped. When there are several
                ' rows, only the first SetNo is used.
                If ArrList2.Count > 0 Then
                    Dim TempArray2() As String = ArrList2(0).ToString.Split("|"c)
                    SetNo = TempArray2(0).Trim
                    ' A one-character hex ID gets a leading zero ("A" becomes "0A"). IDs of two
                    ' characters are left as they are.
                    If ControllerID.Length < 3 Then
                        ControllerID = ControllerID.PadLeft(2, "0"c)
                    End If
                    ' The message is "1," followed by the controller ID, "CCA", the card number,
                    ' the PIN and the set number. For example, ID "0A", card "012345", PIN "2345"
                    ' and set "01" give "1,0ACCA012345234501".
                    RetMsg = "1," & ControllerID & "CCA" & CardNo & PIN & SetNo
                    Try
                        ' CommandQ is shared with the code that sends the messages, so each
                        ' enqueue is done under its lock.
                        SyncLock (CommandQ)
                            CommandQ.Enqueue(RetMsg)
                        End SyncLock
                    Catch Ex As Exception
                        MLog.WriteLog(2, "<MSvr2 : ProcessCardCommand_Door> Error : " & Ex.Message)
                    End Try
                End If
            Next
        End If
        Return RetVal
    End Function

    ''' <summary>
    ''' Sends the card and its expiry to car-park readers of types 03, 06 and 09, then sets the
    ''' card's anti-passback on each reader that got a message. Returns False when there are no such
    ''' readers or a query fails.
    ''' </summary>
    Private Function ProcessCardCommand_CarP(ByVal CardNo As String, ByVal ExpiryDate As String, ByVal SkipAPB As String, ByVal Accessibility As String) As Boolean
        Dim SQLcmd As String
        Dim n As Integer
        Dim CSN As String
        Dim ReaderTag As String
        Dim TestStr As String
        Dim RetVal As Boolean = True
        SQLcmd = "SELECT UnitNo, ReaderTag FROM Reader WHERE ControllerType = '03' OR ControllerType = '06' OR ControllerType = '09' ORDER BY UnitNo"
        Dim ArrList1 As New ArrayList
        Dim ArrList2 As New ArrayList
        If DBQuery(SQLcmd, ArrList1) = False Then
            MLog.WriteLog(2, "<MSvr2 : ProcessCarParkAccessCommand> Error : Unable to retrieve information from database")
            Return False
        End If
        If ArrList1.Count > 0 Then
            If CardFormat = "1" Then
                CardNo = ConvertCardNoDecToHex(CardNo)
                CardNo = CardNo.PadLeft(6, "0"c)
            End If
            For n = 0 To ArrList1.Count - 1
                Dim TempArray() As String = ArrList1(n).ToString.Split("|"c)
                ReaderTag = TempArray(1).Trim
                CSN = ConvertUnitNoDecToHex(TempArray(0).Trim)
                ' Characters 3 to 8 of an eight-character yyyyMMdd expiry give yyMMdd, which is
                ' the date form used in the car-park message.
                TestStr = Mid(ExpiryDate, 3, 6)
                ArrList2.Clear()
                ' Set 02 is left out of the lookup, and below only a first row with set "01" leads
                ' to a message. A reader with any other set gets nothing.
                SQLcmd = "SELECT DISTINCT Accessibility.SetNo FROM Accessibility INNER JOIN Reader ON Reader.ReaderTag = Accessibility.DoorTag WHERE Reader.ReaderTag = '" & SQLEscape(ReaderTag) & "' AND Accessibility.AccTag = '" & SQLEscape(Accessibility) & "' AND Accessibility.SetNo <> '02'"
                If DBQuery(SQLcmd, ArrList2) = False Then
                    MLog.WriteLog(2, "<MSvr2 : ProcessCardCommand_CarP > Error : Unable to retrieve information from database")
                    RetVal = False
                    Exit Function
                End If
                If ArrList2.Count > 0 Then
                    Dim TempArray2() As String = ArrList2(0).ToString.Split("|"c)
                    If TempArray2(0).Trim = "01" Then
                        If CSN.Length < 3 Then
                            CSN = CSN.PadLeft(2, "0"c)
                        End If
                        ' The message is "1," followed by the unit ID, "CCA", the card number, the
                        ' six-digit expiry and "00". For example, ID "0C", card "012345" and
                        ' expiry digits "YYMMDD" give "1,0CCCA012345YYMMDD00".
                        Dim RetMsg As String = "1," & CSN & "CCA" & CardNo & TestStr & "00"
                        Try
                            SyncLock (CommandQ)
                                CommandQ.Enqueue(RetMsg)
                            End SyncLock
                        Catch Ex As Exception
                            MLog.WriteLog(2, "<MSvr2 : ProcessCardCommand_CarP> Error : " & Ex.Message)
                        End Try
                        ' This runs once for each reader that received a message, and it uses that
                        ' reader's padded ID and the card number already converted to the card
                        ' format.
                        ProcessCardCommand_CardAPB(CSN, CardNo, SkipAPB)
                    End If
                End If
            Next
        Else
            Return False
        End If
        Return RetVal
    End Function

    ''' <summary>
    ''' Doubles every single quote so that a value cannot end its quoted SQL literal, so "O'Neil"
    ''' becomes "O''Neil".
    ''' </summary>
    Private Function SQLEscape(ByVal Value As String) As String
        Return Replace(Value, "'", "''")
    End Function

End Class
