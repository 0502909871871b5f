' Moves access-control transactions between a local CSV backlog, dated export files and database
' tables, and keeps card, door and polling-queue state current. When a restore is flagged,
' transactions held in Data\data.csv are replayed into TransRecord; the file is then closed and
' moved into Data\Old, while InsertTransactionToFile appends to the same open stream in the
' meantime. The insert and update routines build SQL text with caller and lookup values passed
' through SqlText. Most of them find door tags by scanning DeviceController for a matching
' DoorUnitNo. Most failures are logged through MLog at level 2 and not rethrown. The queue helpers
' at the end change shared per-bus arrays and lists.
Imports LorviLia.TCPModule
Imports LorviLia.MSvr2
Imports LorviLia.ServerConfig
Imports LorviLia.LPR
Imports System.IO

Partial Module MProcesses

    ''' <summary>
    ''' Doubles each single quote so a value can sit inside a quoted SQL literal: it's becomes
    ''' it''s, which the database reads back as one quote.
    ''' </summary>
    Private Function SqlText(ByVal Value As String) As String
        Return Replace(Value, "'", "''")
    End Function

    ''' <summary>
    ''' Replays the backlog file into TransRecord. OpenTransactionFile runs on every call, even when
    ''' no restore is pending, so the streams stay open for InsertTransactionToFile.
    ''' </summary>
    Private Sub ProcessTransactionFromFile()

        Dim Line() As String
        Dim LineContent() As String
        Dim I As Integer
        Dim strSql As String
        Dim Pair() As String
        Dim ArrayList As ArrayList
        Dim strQuery As String

        OpenTransactionFile()

        ' The flag is cleared before the pass, so a restore requested while this pass runs is kept
        ' for the next call.
        Dim bRestore As Boolean = bPerformRestoreTransFromFile
        bPerformRestoreTransFromFile = False

        ' The loop runs at most once, because both the success path and the catch set bRestore to
        ' False.
        Do While bRestore

            Try
                ' Peek returns -1 at the end of the stream, so an empty file skips the replay and
                ' is neither closed nor moved here.
                If strmReader.Peek > 0 Then
                    ' Splitting on CR leaves the LF of each CrLf at the start of the next piece,
                    ' and the Trim on field 0 strips it. The piece after the final CrLf holds only
                    ' that LF, has one field, and is skipped.
                    Line = Split(strmReader.ReadToEnd, vbCr)
                    For I = 0 To Line.Length - 1
                        LineContent = Split(Line(I), ",")
                        ' Only rows with exactly nine comma-separated fields are inserted; other
                        ' rows are dropped without a log entry. A value containing a comma gives
                        ' ten fields, so that row is dropped.
                        If LineContent.Length = 9 Then
                            ' Field 5 is the card number. When field 7 reads "Unknown", the card
                            ' is matched against both CardNo and TmpCardNo, and the first column
                            ' of the first returned row replaces field 7.
                            If LineContent(7) = "Unknown" Then

                                strQuery = "SELECT StaffNo FROM Cards WHERE CardNo = '" & SqlText(LineContent(5)) & "' OR TmpCardNo = '" & SqlText(LineContent(5)) & "'"
                                ArrayList = New ArrayList
                                ' DBQuery fills the list with one pipe-delimited string per row.
                                ' If it fails or returns no row, field 7 stays "Unknown" and the
                                ' row is still inserted.
                                If DBQuery(strQuery, ArrayList) = False Then
                                    MLog.WriteLog(2, "<MProcesses: ProcessTransactionFromFile> Error: Unable to retrieve StaffNo from the database")
                                Else
                                    If ArrayList.Count > 0 Then
                                        Pair = Split(ArrayList.Item(0), "|")
                                        LineContent(7) = Pair(0).Trim
                                    End If
                                End If
                            End If

                            ' The INSERT names no columns, so the field order in the file must
                            ' match the TransRecord column order.
                            strSql = "INSERT INTO TransRecord VALUES ('" & SqlText(LineContent(0).Trim) & "', '" & SqlText(LineContent(1).Trim) & "', '" & SqlText(LineContent(2).Trim) & "', '" & SqlText(LineContent(3).Trim) & "', '" & SqlText(LineContent(4).Trim) & "', '" & SqlText(LineContent(5).Trim) & "', '" & SqlText(LineContent(6).Trim) & "', '" & SqlText(LineContent(7).Trim) & "', '" & SqlText(LineContent(8).Trim) & "')"
                            ' A failed insert is logged with the full statement and the loop moves
                            ' to the next row, so one bad row does not stop the replay.
                            If DBCommand(strSql) = False Then
                                MLog.WriteLog(2, "<MProcesses: ProcessTransactionFromFile> Error: Unable to insert record into database --> " & strSql)
                            End If
                        End If

                    Next I

                    ' The streams are closed first so the file handle is released before the move.
                    CloseTransactionFile()

                    If My.Computer.FileSystem.DirectoryExists(Application.StartupPath & "\Data\Old") = False Then
                        My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\Data\Old")
                    End If

                    ' The moved file is named yyyyMMdd_HHmmss.csv from the clock. The next
                    ' OpenTransactionFile call then creates a fresh empty data.csv.
                    My.Computer.FileSystem.MoveFile(Application.StartupPath & "\Data\data.csv", Application.StartupPath & "\Data\Old\" & Date.Now.ToString("yyyyMMdd") & "_" & Date.Now.ToString("HHmmss") & ".csv")

                End If

                bRestore = False

            Catch exp As Exception
                ' An exception ends the pass without moving the file. Rows inserted before the
                ' failure stay in the table while the file still holds them.
                MLog.WriteLog(2, "<MProcesses: ProcessTransactionFromFile> Error : " & exp.Message)
                bRestore = False
            End Try

        Loop

    End Sub

    ''' <summary>
    ''' Appends one record line to data.csv through the shared stream, so OpenTransactionFile must
    ''' have opened it first.
    ''' </summary>
    Private Sub InsertTransactionToFile(ByVal TransactionRecord As String)

        Try

            ' Keeps the reader's place; the shared stream is moved to the end only for this write.
            Dim ReadPos As Long = strmFile.Position
            strmFile.Seek(0, SeekOrigin.End)
            strmWriter.WriteLine(TransactionRecord)
            ' Flush must come before the position is restored. Otherwise the buffered text would
            ' be written at the reader's position instead of at the end.
            strmWriter.Flush()
            strmFile.Position = ReadPos

        Catch exp As Exception
            MLog.WriteLog(2, "<MProcesses : InsertTransactionToFile> Error : " & exp.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Opens data.csv in a Data folder beside the executable for reading and writing, creating the
    ''' folder and file when they are missing. On failure the error is logged and the stream fields
    ''' keep their earlier values.
    ''' </summary>
    Private Sub OpenTransactionFile()


        Try

            If My.Computer.FileSystem.DirectoryExists(Application.StartupPath & "\Data") = False Then
                My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\Data")
            End If

            ' CreateNew for a missing file and Open for an existing one together act like
            ' OpenOrCreate, and the stream starts at position 0 in both cases.
            If My.Computer.FileSystem.FileExists(Application.StartupPath & "\Data\data.csv") = False Then
                strmFile = New FileStream(Application.StartupPath & "\Data\data.csv", FileMode.CreateNew, FileAccess.ReadWrite)
            Else
                strmFile = New FileStream(Application.StartupPath & "\Data\data.csv", FileMode.Open, FileAccess.ReadWrite)
            End If


            ' Reader and writer share one FileStream and its position. InsertTransactionToFile
            ' appends at the end and then puts the position back for the reader.
            strmReader = New StreamReader(strmFile)
            strmWriter = New StreamWriter(strmFile)
            ' The replay splits on CR: lines end with CrLf on every platform.
            strmWriter.NewLine = vbCrLf
        Catch exp As Exception
            MLog.WriteLog(2, "<MProcesses : OpenTransactionFile> Error : " & exp.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The writer is closed first so its buffered text is flushed while the stream is still open.
    ''' Closing it also closes the shared FileStream, so the later Close and Dispose calls on
    ''' already closed objects do nothing further. Only the writer is tested for Nothing.
    ''' </summary>
    Private Sub CloseTransactionFile()

        Try

            If (Not (strmWriter) Is Nothing) Then

                strmWriter.Close()
                strmReader.Close()
                strmFile.Close()

                strmWriter.Dispose()
                strmReader.Dispose()
                strmFile.Dispose()

            End If

        Catch exp As Exception
            MLog.WriteLog(2, "<MProcesses : CloseTransactionFile> Error : " & exp.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Same open pattern as OpenTransactionFile, for an attendance file in the configured export
    ''' folder named yyyyMMdd_AttdTrans.csv, so each calendar day gets its own file. The writer
    ''' keeps the default NewLine here.
    ''' </summary>
    Private Sub OpenAttdTransactionFile()


        Try

            If My.Computer.FileSystem.DirectoryExists(MSvrCfgParam.PathSaveExportAttdTransFile) = False Then
                My.Computer.FileSystem.CreateDirectory(MSvrCfgParam.PathSaveExportAttdTransFile)
            End If

            If My.Computer.FileSystem.FileExists(MSvrCfgParam.PathSaveExportAttdTransFile & "\" & Now.Date.ToString("yyyyMMdd") & "_AttdTrans.csv") = False Then
                strmAttdTransFile = New FileStream(MSvrCfgParam.PathSaveExportAttdTransFile & "\" & Now.Date.ToString("yyyyMMdd") & "_AttdTrans.csv", FileMode.CreateNew, FileAccess.ReadWrite)
            Else
                strmAttdTransFile = New FileStream(MSvrCfgParam.PathSaveExportAttdTransFile & "\" & Now.Date.ToString("yyyyMMdd") & "_AttdTrans.csv", FileMode.Open, FileAccess.ReadWrite)
            End If


            strmAttdTransReader = New StreamReader(strmAttdTransFile)
            strmAttdTransWriter = New StreamWriter(strmAttdTransFile)
        Catch exp As Exception
            MLog.WriteLog(2, "<MProcesses : OpenAttdTransactionFile> Error : " & exp.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Counterpart of CloseTransactionFile for the attendance streams, with the same closing order
    ''' and the same single Nothing test.
    ''' </summary>
    Private Sub CloseAttdTransactionFile()

        Try

            If (Not (strmAttdTransWriter) Is Nothing) Then

                strmAttdTransWriter.Close()
                strmAttdTransReader.Close()
                strmAttdTransFile.Close()

                strmAttdTransWriter.Dispose()
                strmAttdTransReader.Dispose()
                strmAttdTransFile.Dispose()

            End If

        Catch exp As Exception
            MLog.WriteLog(2, "<MProcesses : CloseAttdTransactionFile> Error : " & exp.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Records where a card was last seen. The reader unit and direction give an area, which is
    ''' written with the transaction time into the card's CardLocation row.
    ''' </summary>
    Private Sub UpdateCardLocation(ByVal DevUnitNo As String, ByVal CardNo As String, ByVal TransDate As String, ByVal TransTime As String, ByVal TransCode As String)

        Dim Area() As String
        Dim Query As String = ""
        Dim ArrayList As New ArrayList
        Dim AreaTag As String = "Unknown"

        Try

            ' Code 01 reads the reader's AreaIn and code 02 its AreaOut. For any other code Query
            ' stays empty, and AreaTag stays "Unknown" unless DBQuery succeeds and returns a row.
            If TransCode = "01" Then
                Query = "SELECT AreaIn FROM Reader WHERE UnitNo = '" & SqlText(DevUnitNo) & "'"
            ElseIf TransCode = "02" Then
                Query = "SELECT AreaOut FROM Reader WHERE UnitNo = '" & SqlText(DevUnitNo) & "'"
            End If

            If DBQuery(Query, ArrayList) = False Then
                MLog.WriteLog(2, "<MProcesses : UpdateCardLocation> Error : Unable to retrieve area information from the database <" & Query & ">")
            Else
                If ArrayList.Count > 0 Then
                    Area = Split(ArrayList(0).ToString, "|")
                    AreaTag = Area(0)
                End If
            End If

            ' Mid(Date.Now.Year, 1, 2) turns the year into text and keeps its first two digits,
            ' the century, which goes in front of the two-digit-year TransDate, so yyMMdd becomes
            ' yyyyMMdd. The statement only updates and adds no row for a card missing from
            ' CardLocation.
            Query = "UPDATE CardLocation Set SDate = '" & Mid(Date.Now.Year, 1, 2) & SqlText(TransDate) & "', STime = '" & SqlText(TransTime) & "', AreaTag = '" & SqlText(AreaTag) & "' WHERE CardNo = '" & SqlText(CardNo) & "'"
            If DBCommand(Query) = False Then
                MLog.WriteLog(2, "<MProcesses : UpdateCardLocation> Error : Unable to update card location record <" & Query & ">")
            End If
        Catch exp As Exception
            MLog.WriteLog(2, "<MProcesses : UpdateCardLocation> Error : " & exp.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Logs an alarm into AlarmTriggeredList under the door tag of the device at index DevUnitNo.
    ''' </summary>
    Private Sub ProcessAlarmTransaction(ByVal TransDate As String, ByVal TransTime As String, ByVal DevUnitNo As String, ByVal TransCode As String)

        Dim DevTag As String
        Dim TransID As String
        Dim Command As String

        Try

            ' The ID is the unit number followed by the server's HHmmss: unit "3" at 14:05:09
            ' gives "3140509". Two alarms from one unit in the same second get the same ID.
            TransID = DevUnitNo & Date.Now.ToString("HHmmss")

            ' This indexes DeviceController directly by the unit number instead of searching
            ' DoorUnitNo, so the text must convert to a valid index.
            DevTag = DeviceController(DevUnitNo).DoorTag

            ' The date gets its century from the server clock as in UpdateCardLocation, and the
            ' last column is written as an empty string.
            Command = "INSERT INTO AlarmTriggeredList VALUES ('" & SqlText(TransID) & "', '" & Mid(Date.Now.Year, 1, 2) & SqlText(TransDate) & "', '" & SqlText(TransTime) & "', '" & SqlText(DevTag) & "', '" & SqlText(TransCode) & "', '')"
            If Not DBCommand(Command) Then
                MLog.WriteLog(2, "<MProcesses : ProcessAlarmTransaction>Error : Unable to update alarm transaction record <" & Command & ">")
            End If

        Catch exp As Exception
            MLog.WriteLog(2, "<MProcesses : ProcessAlarmTransaction> Error : " & exp.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Maps a card status letter to a two-character code: command 1 handles card user status and
    ''' command 2 duress status. Any other command, or a letter not listed for the chosen command,
    ''' yields "C0"; command 2 with "U", for example, gives "C0".
    ''' </summary>
    Private Function RetrieveMAISCardStatus(ByVal WhichCommand As Integer, ByVal CardStatus As String) As String

        RetrieveMAISCardStatus = ""

        Select Case (WhichCommand) 'Specify the command as in DAC200StructDefineCons

            Case 1 : Select Case CardStatus
                    ' card user
                    Case "U" : RetrieveMAISCardStatus = "CU"
                    Case "A" : RetrieveMAISCardStatus = "CA"
                    Case "F" : RetrieveMAISCardStatus = "CF"
                    Case Else : RetrieveMAISCardStatus = "C0"
                End Select

            Case 2 : Select Case CardStatus
                    ' duress card
                    Case "D" : RetrieveMAISCardStatus = "CD"
                    Case "N" : RetrieveMAISCardStatus = "CN"
                    Case Else : RetrieveMAISCardStatus = "C0"
                End Select

            Case Else : RetrieveMAISCardStatus = "C0"
        End Select

    End Function

    ''' <summary>
    ''' Records a door pulse set from the UI as a TransRecord row. Nothing happens while
    ''' DBConnectionTest reports no connection.
    ''' </summary>
    Private Sub UpdatePulseLockRelease(ByVal DevType As String, ByVal TransDate As String, ByVal TransTime As String, ByVal DevUnitNo As String, ByVal TransData As String, ByVal TransCode As String, ByVal TransUser As String)

        Dim Command As String
        Dim DevTag As String = ""
        Dim Count As Integer

        Try

            If DBConnectionTest() Then
                'Find the door tag in the MAIS 2 device list
                For Count = 1 To MMaxDevice
                    If DeviceController(Count).DoorUnitNo = DevUnitNo Then
                        DevTag = DeviceController(Count).DoorTag
                        Exit For
                    End If
                Next

                'UI has set the door to pulse (door unlocked). Saved the transaction as to log into the device.
                Command = "INSERT INTO TransRecord VALUES ('" & SqlText(TransDate) & "', '" & SqlText(TransTime) & "', '" & SqlText(DevType) & "', '" & SqlText(DevTag) & "', '" & SqlText(TransCode) & "', '" & SqlText(TransData) & "', '0', '" & SqlText(TransUser) & "', '" & String.Format("{0:00}", Now.Second) & "')"
                ' TransDate goes in unchanged, with no century added. UPDSTAT is '0', and the last
                ' column is the current second as two digits, so second 7 gives "07".
                If Not DBCommand(Command) Then
                    MLog.WriteLog(2, "<MProcesses : UpdatePulseLockRelease> Error : Unable to update record into table TransRecord. Query : " & Command)
                End If

            End If

        Catch exp As Exception
            MLog.WriteLog(2, "<MProcesses : UpdatePulseLockRelease> Error : " & exp.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the SkipAPB column of the card's Cards row as text. It falls back to "0" when the
    ''' query fails, finds no row or throws, so callers always get a value.
    ''' </summary>
    Private Function RetrieveCardSkipAPBValue(ByVal CardNo As String) As String

        Dim Query As String = "SELECT SkipAPB FROM Cards WHERE CardNo = '" & SqlText(CardNo) & "'"

        Dim ArrayList As New ArrayList

        Try
            If DBQuery(Query, ArrayList) = False Then
                MLog.WriteLog(2, "<MProcesses - RetrieveCardSkipAPBValue> : Unable to retrieve card skip APB value. Query : " & Query)
            Else

                If ArrayList.Count > 0 Then
                    Dim Record() As String = Split(ArrayList(0), "|")
                    Return Record(0)
                End If
            End If
        Catch exp As Exception
            MLog.WriteLog(2, "<MProcesses - RetrieveCardSkipAPBValue> : " & exp.Message)
        End Try

        Return "0"

    End Function

    ''' <summary>
    ''' Writes a device status event into TransRecord, with a four-digit-year date and the door tag
    ''' found for the unit, when the database connection test passes.
    ''' </summary>
    Private Sub ProcessStatusTransaction(ByVal DBTransDevType As String, ByVal DBTransDate As String, ByVal DBTransTime As String, ByVal TransactionDeviceUNo As String, ByVal DBTransData As String, ByVal DBTransCode As String, ByVal DBTransUser As String)

        Dim DevTag As String = ""
        Dim SQLCommand As String
        Dim Count As Integer
        Dim ServerDateYear As String
        Dim gregorian As Globalization.Calendar

        Try
            'DoorTag, TDate, TTime, TransCode from Event table
            'Door id - use unit no to retrieve the data from the door table
            'TransDate use yearnow append from transtime field

            gregorian = Globalization.CultureInfo.CreateSpecificCulture("en-US").Calendar
            ' Mid yields the first two characters as text, which VB converts to an Integer for
            ' ToFourDigitYear. The en-US Gregorian calendar then places it in its two-digit-year
            ' window. Non-numeric text throws and is logged by the catch, so nothing is inserted.
            ServerDateYear = gregorian.ToFourDigitYear(Mid(DBTransDate, 1, 2))

            If DBConnectionTest() Then
                'Find the door tag in the MAIS 2 device list
                For Count = 1 To MMaxDevice
                    If DeviceController(Count).DoorUnitNo = TransactionDeviceUNo Then
                        DevTag = DeviceController(Count).DoorTag
                        Exit For
                    End If
                Next

                'TransRecord Structure (TDATE, TTIME, DEVTYPE, DEVTAG, TRANSTYPE, TRANSDATA, UPDSTAT, LOGINID)

                SQLCommand = "INSERT INTO TransRecord VALUES ('" & Mid(ServerDateYear, 1, 2) & SqlText(DBTransDate) & "', '" & SqlText(DBTransTime) & "', '" & SqlText(DBTransDevType.ToString.PadLeft(2, "0"c)) & "', '" & SqlText(DevTag) & "', '" & SqlText(DBTransCode) & "', '" & SqlText(DBTransData) & "', '0', '" & SqlText(DBTransUser) & "', '" & String.Format("{0:00}", Now.Second) & "')"
                ' Only the century of ServerDateYear is kept and put in front of the whole
                ' DBTransDate. The device type is left-padded to two characters, so "5" becomes
                ' "05".
                If Not DBCommand(SQLCommand) Then
                    MLog.WriteLog(2, "<MProcesses - ProcessStatusTransaction> : Unable to save status transaction into database")
                End If

            End If

        Catch exp As Exception
            MLog.WriteLog(2, "<MProcesses - ProcessStatusTransaction> : " & exp.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Stores an anti-passback event in APBTransaction with a four-digit-year date, the unit's door
    ''' tag and the card's SkipAPB flag.
    ''' </summary>
    Friend Sub ProcessAPBTransaction(ByVal DevModel As String, ByVal CardNo As String, ByVal UnitNo As String, ByVal TransDate As String, ByVal TransTime As String, ByVal TransCode As String, ByVal IsDevDateTime As String)

        Dim SQLCommand As String = ""
        Dim DevTag As String
        Dim SkipAPBData As String
        Dim gregorian As Globalization.Calendar
        Dim ServerDateYear As String = ""
        Dim Count As Integer
        Dim sqlDate As String

        gregorian = Globalization.CultureInfo.CreateSpecificCulture("en-US").Calendar
        ' This conversion runs before the Try, so a TransDate whose first two characters are not a
        ' number raises its exception to the caller.
        ServerDateYear = gregorian.ToFourDigitYear(Mid(TransDate, 1, 2))
        ' sqlDate joins the four-digit year with characters 3 to 6, so a yyMMdd date becomes
        ' yyyyMMdd and any text past the sixth character is dropped.
        sqlDate = ServerDateYear & Mid(TransDate, 3, 4)

        DevTag = ""
        SkipAPBData = ""

        Try
            For Count = 1 To MMaxDevice
                If DeviceController(Count).DoorUnitNo = UnitNo Then
                    DevTag = DeviceController(Count).DoorTag
                    Exit For
                End If
            Next

            ' Gives "0" when the card is not found or the lookup fails, so the insert still runs.
            SkipAPBData = RetrieveCardSkipAPBValue(CardNo)

            SQLCommand = "INSERT INTO APBTransaction VALUES ('" & SqlText(sqlDate) & "', '" & SqlText(TransTime) & "', '" & SqlText(CardNo) & "', '" & SqlText(DevTag) & "', '" & SqlText(TransCode) & "', '" & SqlText(SkipAPBData) & "', '" & SqlText(IsDevDateTime) & "')"

            If Not DBCommand(SQLCommand) Then
                MLog.WriteLog(2, "<MProcesses - ProcessAPBTransaction> : Unable to save APB transaction. Command : " & SQLCommand)
            End If

        Catch exp As Exception
            MLog.WriteLog(2, "<MProcesses - ProcessAPBTransaction> : " & exp.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Sets SecurityStatus on the reader rows with this unit number. ControllerType &lt;= 'A%' is a
    ''' string ordering test in the database's collation, keeping rows whose type sorts at or before
    ''' that text; it is not a LIKE pattern. Both failure paths log the same message with the
    ''' statement.
    ''' </summary>
    Public Sub UpdateDeviceSecurityStatus(ByVal UnitNo As String, ByVal Status As Char)
        Dim SQLCommand As String = "UPDATE Reader SET SecurityStatus = '" & SqlText(CStr(Status)) & "' WHERE UnitNo = '" & SqlText(UnitNo) & "' AND ControllerType <= 'A%'"
        Try
            If Not DBCommand(SQLCommand) Then
                MLog.WriteLog(2, "<MProcesses - UpdateDeviceSecurityStatus> : Unable to update device security status. Command : " & SQLCommand)
            End If
        Catch exp As Exception
            MLog.WriteLog(2, "<MProcesses - UpdateDeviceSecurityStatus> : Unable to update device security status. Command : " & SQLCommand)
        End Try
    End Sub

    Private Sub ProcessIncrementPointer(ByVal IncPointer As Boolean, ByVal WhichBus As Integer, ByVal WhichUnit As Integer)
        ' Stores the flag for this bus and unit in the shared MovePntCmd array. The two setters
        ' below do the same for SendingCommand and ReplyFromDevice per bus.
        MovePntCmd(WhichBus, WhichUnit) = IncPointer
    End Sub

    Private Sub UpdatePollingStatus(ByVal WhichBus As Integer, ByVal Status As Boolean)
        SendingCommand(WhichBus) = Status
    End Sub

    Private Sub UpdatePollingReplyStatus(ByVal WhichBus As Integer, ByVal Status As Boolean)
        ReplyFromDevice(WhichBus) = Status
    End Sub

    ''' <summary>
    ''' Removes the entry at the bus's current index from the queue chosen by Prio: 1 high, 2
    ''' medium, 3 low. Any other value does nothing, and each queue keeps its own current-index
    ''' array.
    ''' </summary>
    Private Sub RemoveUnitQueueBuffer(ByVal WhichBus As Integer, ByVal Prio As Integer)
        Select Case (Prio)
            Case 1 : 'High Priority

                Try
                    HPrioBuffer(WhichBus).RemoveAt(CurrHPrioDev(WhichBus))
                    ' After RemoveAt the current index points at the entry that followed the
                    ' removed one. It goes back to 0 once it is past the new last entry.
                    ' Example: count 3, index 2 leaves count 2, and 2 >= 2 resets to 0. An
                    ' out-of-range index throws, is logged, and leaves the index unchanged.
                    If CurrHPrioDev(WhichBus) >= HPrioBuffer(WhichBus).Count Then
                        CurrHPrioDev(WhichBus) = 0
                    End If
                Catch exp As Exception
                    MLog.WriteLog(2, "<MProcesses : RemoveUnitQueueBuffer> Error : " & exp.Message & " High Prio : " & HPrioBuffer(WhichBus).Count & ", Index : " & CurrHPrioDev(WhichBus))
                End Try

            Case 2 : 'Medium Priority
                Try
                    ' The medium queue follows the same removal and reset rule as the high queue.
                    MPrioBuffer(WhichBus).RemoveAt(CurrMPrioDev(WhichBus))
                    If CurrMPrioDev(WhichBus) >= MPrioBuffer(WhichBus).Count Then
                        CurrMPrioDev(WhichBus) = 0
                    End If
                Catch exp As Exception
                    MLog.WriteLog(2, "<MProcesses : RemoveUnitQueueBuffer> Error : " & exp.Message & " Medium Prio : " & MPrioBuffer(WhichBus).Count & ", Index : " & CurrMPrioDev(WhichBus))
                End Try
            Case 3 : 'Low Priority

                Try
                    LPrioBuffer(WhichBus).RemoveAt(CurrLPrioDev(WhichBus))
                    ' Example: removing index 1 from three entries leaves two, and index 1 stays
                    ' and now names the former third entry.
                    If CurrLPrioDev(WhichBus) >= LPrioBuffer(WhichBus).Count Then
                        CurrLPrioDev(WhichBus) = 0
                    End If
                Catch exp As Exception
                    MLog.WriteLog(2, "<MProcesses : RemoveUnitQueueBuffer> Error : " & exp.Message & " Low Prio : " & LPrioBuffer(WhichBus).Count & ", Index : " & CurrLPrioDev(WhichBus))
                End Try
        End Select
    End Sub

    ''' <summary>
    ''' Builds the SDI device-information command through GetDAC100Command with empty data. The
    ''' function is declared without a return type, so it returns Object.
    ''' </summary>
    Friend Function GetDevInfoCmd()
        Return GetDAC100Command("SDI", "")
    End Function

    ''' <summary>
    ''' Adds a card number to Cards_Unregistered when it is in neither Cards nor Cards_Unregistered,
    ''' so a card seen many times is listed once. If the second lookup fails, nothing is inserted
    ''' and nothing is logged.
    ''' </summary>
    Private Sub CheckIfCardRegistered(ByVal CardNo As String)
        Dim Query As String = "SELECT CardNo FROM Cards WHERE CardNo = '" & SqlText(CardNo) & "'"
        Dim Command As String = "INSERT INTO Cards_Unregistered VALUES ('" & SqlText(CardNo) & "')"

        Dim ArrayList As New ArrayList

        Try
            If DBQuery(Query, ArrayList) Then
                'Not registered in the server
                If ArrayList.Count = 0 Then
                    Query = "SELECT CardNo FROM Cards_Unregistered WHERE CardNo = '" & SqlText(CardNo) & "'"
                    ' The list is reused, so it is cleared before the second query fills it.
                    ArrayList.Clear()
                    If DBQuery(Query, ArrayList) Then
                        'Not registered in card unregistered table
                        If ArrayList.Count = 0 Then
                            'Save the card number into the unregistered list
                            If Not DBCommand(Command) Then
                                MLog.WriteLog(2, "<MProcesses - CheckIfCardRegistered> : Unable to add unregistered cards to database : " & Command)
                            End If
                        End If
                    End If

                End If

            Else
                MLog.WriteLog(2, "<MProcesses - CheckIfCardRegistered> : Unable to check if card is registered : " & Command)
            End If
        Catch exp As Exception
            MLog.WriteLog(2, "<MProcesses - CheckIfCardRegistered> : Unable to check if card is registered and save the unregistered ones : " & Command)
        End Try
    End Sub

    ''' <summary>
    ''' Checks that a string is non-empty and made only of hexadecimal digits. "1aF" gives True,
    ''' "1g" stops at position 2 and gives False, and "" gives False.
    ''' </summary>
    Public Function IsHex(ByVal strInput As String) As Boolean

        If System.Text.Encoding.Unicode.GetByteCount(strInput) = 0 Then
            Return False 'String is either Nothing or 0 byte length, 
            'which is by definition not hex.
        End If
        Dim pos As Long
        ' Mid is 1-based, so the loop runs from 1 to Len. Each character is tested alone against
        ' the Like class of digits and letters in both cases.
        For pos = 1 To Len(strInput)
            If Not (Mid(strInput, CInt(pos), 1) Like "[0-9a-fA-F]") Then
                Return False 'One or more characters was not a hex digit.
            End If
        Next pos
        Return True
    End Function

End Module
